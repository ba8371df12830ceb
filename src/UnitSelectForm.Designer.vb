<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class UnitSelectForm
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
    Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Private WithEvents BottomPanel As System.Windows.Forms.Panel
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents MillimetreOption As System.Windows.Forms.RadioButton
    Friend WithEvents MicrometreOption As System.Windows.Forms.RadioButton
    Friend WithEvents CentimetreOption As System.Windows.Forms.RadioButton
    Friend WithEvents UnitSelectLabel As System.Windows.Forms.Label
    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.BottomPanel = New System.Windows.Forms.Panel
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.MillimetreOption = New System.Windows.Forms.RadioButton
        Me.MicrometreOption = New System.Windows.Forms.RadioButton
        Me.CentimetreOption = New System.Windows.Forms.RadioButton
        Me.UnitSelectLabel = New System.Windows.Forms.Label
        Me.BottomPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'BottomPanel
        '
        Me.BottomPanel.Controls.Add(Me.cmdCancel)
        Me.BottomPanel.Controls.Add(Me.cmdOk)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomPanel.Location = New System.Drawing.Point(0, 200)
        Me.BottomPanel.Name = "BottomPanel"
        Me.BottomPanel.Size = New System.Drawing.Size(334, 41)
        Me.BottomPanel.TabIndex = 4
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(231, 5)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(97, 33)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "取消(&C)"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(134, 5)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(97, 33)
        Me.cmdOk.TabIndex = 0
        Me.cmdOk.Text = "決定(&O)"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'MillimetreOption
        '
        Me.MillimetreOption.AutoSize = True
        Me.MillimetreOption.Checked = True
        Me.MillimetreOption.Location = New System.Drawing.Point(106, 65)
        Me.MillimetreOption.Name = "optUNITmm"
        Me.MillimetreOption.Size = New System.Drawing.Size(45, 18)
        Me.MillimetreOption.TabIndex = 1
        Me.MillimetreOption.TabStop = True
        Me.MillimetreOption.Text = "mm"
        Me.MillimetreOption.UseVisualStyleBackColor = True
        '
        'MicrometreOption
        '
        Me.MicrometreOption.AutoSize = True
        Me.MicrometreOption.Location = New System.Drawing.Point(106, 108)
        Me.MicrometreOption.Name = "optUNITum"
        Me.MicrometreOption.Size = New System.Drawing.Size(49, 18)
        Me.MicrometreOption.TabIndex = 2
        Me.MicrometreOption.TabStop = True
        Me.MicrometreOption.Text = "μm"
        Me.MicrometreOption.UseVisualStyleBackColor = True
        '
        'CentimetreOption
        '
        Me.CentimetreOption.AutoSize = True
        Me.CentimetreOption.Location = New System.Drawing.Point(106, 151)
        Me.CentimetreOption.Name = "optUNITcm"
        Me.CentimetreOption.Size = New System.Drawing.Size(42, 18)
        Me.CentimetreOption.TabIndex = 3
        Me.CentimetreOption.TabStop = True
        Me.CentimetreOption.Text = "cm"
        Me.CentimetreOption.UseVisualStyleBackColor = True
        '
        'UnitSelectLabel
        '
        Me.UnitSelectLabel.AutoSize = True
        Me.UnitSelectLabel.Location = New System.Drawing.Point(80, 24)
        Me.UnitSelectLabel.Name = "lblUnitSelect"
        Me.UnitSelectLabel.Size = New System.Drawing.Size(181, 14)
        Me.UnitSelectLabel.TabIndex = 0
        Me.UnitSelectLabel.Text = "表示単位を選択してください。"
        '
        'UnitSelectForm
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(334, 241)
        Me.Controls.Add(Me.UnitSelectLabel)
        Me.Controls.Add(Me.CentimetreOption)
        Me.Controls.Add(Me.MicrometreOption)
        Me.Controls.Add(Me.MillimetreOption)
        Me.Controls.Add(Me.BottomPanel)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.5!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUnitSelect"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.BottomPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
