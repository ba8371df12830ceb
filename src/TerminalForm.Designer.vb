<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class TerminalForm
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナにより生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Private WithEvents cmdExit As System.Windows.Forms.Button
    Private WithEvents txtSendData As System.Windows.Forms.TextBox
    Private WithEvents lblSendData As System.Windows.Forms.Label
    Private WithEvents txtReceiveData As System.Windows.Forms.TextBox
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.cmdExit = New System.Windows.Forms.Button
        Me.txtSendData = New System.Windows.Forms.TextBox
        Me.lblSendData = New System.Windows.Forms.Label
        Me.txtReceiveData = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmdExit, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSendData, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSendData, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtReceiveData, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(651, 419)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(511, 382)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(137, 33)
        Me.cmdExit.TabIndex = 6
        Me.cmdExit.Text = "閉じる(&X)"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'txtSendData
        '
        Me.txtSendData.AcceptsReturn = True
        Me.txtSendData.BackColor = System.Drawing.SystemColors.Window
        Me.txtSendData.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSendData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSendData.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSendData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSendData.Location = New System.Drawing.Point(93, 3)
        Me.txtSendData.MaxLength = 0
        Me.txtSendData.Name = "txtSendData"
        Me.txtSendData.Size = New System.Drawing.Size(555, 22)
        Me.txtSendData.TabIndex = 1
        '
        'lblSendData
        '
        Me.lblSendData.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblSendData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSendData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSendData.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblSendData.Location = New System.Drawing.Point(3, 0)
        Me.lblSendData.Name = "lblSendData"
        Me.lblSendData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSendData.Size = New System.Drawing.Size(84, 32)
        Me.lblSendData.TabIndex = 0
        Me.lblSendData.Text = "送信文字列 "
        Me.lblSendData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtReceiveData
        '
        Me.txtReceiveData.AcceptsReturn = True
        Me.txtReceiveData.BackColor = System.Drawing.SystemColors.Window
        Me.txtReceiveData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtReceiveData, 2)
        Me.txtReceiveData.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReceiveData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtReceiveData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReceiveData.Location = New System.Drawing.Point(3, 35)
        Me.txtReceiveData.MaxLength = 0
        Me.txtReceiveData.Multiline = True
        Me.txtReceiveData.Name = "txtReceiveData"
        Me.txtReceiveData.ReadOnly = True
        Me.txtReceiveData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReceiveData.Size = New System.Drawing.Size(645, 341)
        Me.txtReceiveData.TabIndex = 2
        '
        'TerminalForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(651, 419)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", Global.CP700Tool.My.MySettings.Default, "frmTerminalLocation", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = Global.CP700Tool.My.MySettings.Default.frmTerminalLocation
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTerminal"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ターミナル"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
