<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VersionDialog
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cmdOK = New System.Windows.Forms.Button
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel
        Me.lblFirmwareVersionGuest2 = New System.Windows.Forms.Label
        Me.LabelGuest2 = New System.Windows.Forms.Label
        Me.lblFirmwareVersionGuest1 = New System.Windows.Forms.Label
        Me.LabelGuest1 = New System.Windows.Forms.Label
        Me.lblFirmwareVersion = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.MainLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdOK)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 187)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(367, 44)
        Me.Panel2.TabIndex = 3
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(137, 6)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(97, 33)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'MainLayout
        '
        Me.MainLayout.BackColor = System.Drawing.SystemColors.Window
        Me.MainLayout.ColumnCount = 2
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.MainLayout.Controls.Add(Me.lblFirmwareVersionGuest2, 1, 4)
        Me.MainLayout.Controls.Add(Me.LabelGuest2, 0, 4)
        Me.MainLayout.Controls.Add(Me.lblFirmwareVersionGuest1, 1, 3)
        Me.MainLayout.Controls.Add(Me.LabelGuest1, 0, 3)
        Me.MainLayout.Controls.Add(Me.lblFirmwareVersion, 1, 2)
        Me.MainLayout.Controls.Add(Me.Label2, 0, 2)
        Me.MainLayout.Controls.Add(Me.lblVersion, 1, 1)
        Me.MainLayout.Controls.Add(Me.Label1, 0, 1)
        Me.MainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayout.Location = New System.Drawing.Point(0, 0)
        Me.MainLayout.Name = "TableLayoutPanel1"
        Me.MainLayout.RowCount = 5
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.MainLayout.Size = New System.Drawing.Size(367, 187)
        Me.MainLayout.TabIndex = 4
        '
        'lblFirmwareVersionGuest2
        '
        Me.lblFirmwareVersionGuest2.BackColor = System.Drawing.SystemColors.Window
        Me.lblFirmwareVersionGuest2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirmwareVersionGuest2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFirmwareVersionGuest2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFirmwareVersionGuest2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFirmwareVersionGuest2.Location = New System.Drawing.Point(223, 143)
        Me.lblFirmwareVersionGuest2.Name = "lblFirmwareVersionGuest2"
        Me.lblFirmwareVersionGuest2.Padding = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lblFirmwareVersionGuest2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirmwareVersionGuest2.Size = New System.Drawing.Size(141, 44)
        Me.lblFirmwareVersionGuest2.TabIndex = 15
        Me.lblFirmwareVersionGuest2.Text = "バージョン"
        '
        'LabelGuest2
        '
        Me.LabelGuest2.BackColor = System.Drawing.SystemColors.Window
        Me.LabelGuest2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelGuest2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelGuest2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelGuest2.Location = New System.Drawing.Point(3, 143)
        Me.LabelGuest2.Name = "LabelGuest2"
        Me.LabelGuest2.Padding = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.LabelGuest2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGuest2.Size = New System.Drawing.Size(214, 44)
        Me.LabelGuest2.TabIndex = 14
        Me.LabelGuest2.Text = "ファームウエアのバージョン (GUEST 2)"
        Me.LabelGuest2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFirmwareVersionGuest1
        '
        Me.lblFirmwareVersionGuest1.BackColor = System.Drawing.SystemColors.Window
        Me.lblFirmwareVersionGuest1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirmwareVersionGuest1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFirmwareVersionGuest1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFirmwareVersionGuest1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFirmwareVersionGuest1.Location = New System.Drawing.Point(223, 102)
        Me.lblFirmwareVersionGuest1.Name = "lblFirmwareVersionGuest1"
        Me.lblFirmwareVersionGuest1.Padding = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lblFirmwareVersionGuest1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirmwareVersionGuest1.Size = New System.Drawing.Size(141, 41)
        Me.lblFirmwareVersionGuest1.TabIndex = 13
        Me.lblFirmwareVersionGuest1.Text = "バージョン"
        '
        'LabelGuest1
        '
        Me.LabelGuest1.BackColor = System.Drawing.SystemColors.Window
        Me.LabelGuest1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelGuest1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelGuest1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelGuest1.Location = New System.Drawing.Point(3, 102)
        Me.LabelGuest1.Name = "LabelGuest1"
        Me.LabelGuest1.Padding = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.LabelGuest1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGuest1.Size = New System.Drawing.Size(214, 41)
        Me.LabelGuest1.TabIndex = 12
        Me.LabelGuest1.Text = "ファームウエアのバージョン (GUEST 1)"
        Me.LabelGuest1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFirmwareVersion
        '
        Me.lblFirmwareVersion.BackColor = System.Drawing.SystemColors.Window
        Me.lblFirmwareVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirmwareVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFirmwareVersion.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFirmwareVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFirmwareVersion.Location = New System.Drawing.Point(223, 61)
        Me.lblFirmwareVersion.Name = "lblFirmwareVersion"
        Me.lblFirmwareVersion.Padding = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lblFirmwareVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirmwareVersion.Size = New System.Drawing.Size(141, 41)
        Me.lblFirmwareVersion.TabIndex = 11
        Me.lblFirmwareVersion.Text = "バージョン"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(214, 41)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "ファームウエアのバージョン "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.SystemColors.Window
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVersion.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblVersion.Location = New System.Drawing.Point(223, 20)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Padding = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(141, 41)
        Me.lblVersion.TabIndex = 9
        Me.lblVersion.Text = "バージョン"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(3, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(214, 41)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "アプリケーションのバージョン "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmVersion
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(367, 231)
        Me.Controls.Add(Me.MainLayout)
        Me.Controls.Add(Me.Panel2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(258, 265)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVersion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CP-700 Tool バージョン情報"
        Me.Panel2.ResumeLayout(False)
        Me.MainLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MainLayout As System.Windows.Forms.TableLayoutPanel
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents lblFirmwareVersion As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents lblVersion As System.Windows.Forms.Label
    Private WithEvents lblFirmwareVersionGuest2 As System.Windows.Forms.Label
    Private WithEvents lblFirmwareVersionGuest1 As System.Windows.Forms.Label
    Private WithEvents LabelGuest1 As System.Windows.Forms.Label
    Private WithEvents LabelGuest2 As System.Windows.Forms.Label
End Class
