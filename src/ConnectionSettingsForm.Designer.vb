<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConnectionSettingsForm
#Region "Windows フォーム デザイナーで生成されたコード "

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
	Public ToolTips As System.Windows.Forms.ToolTip
	Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdSave As System.Windows.Forms.Button
    Private WithEvents TopPanel As System.Windows.Forms.Panel
    Private WithEvents cmbDeviceConnect As System.Windows.Forms.ComboBox
    Private WithEvents txtTimeOut As System.Windows.Forms.TextBox
    Private WithEvents txtStopTimeOut As System.Windows.Forms.TextBox
    Private WithEvents lblDeviceConnect As System.Windows.Forms.Label
    Private WithEvents lblStopTimeOutUnit As System.Windows.Forms.Label
    Private WithEvents lblStopTimeOut As System.Windows.Forms.Label
    Private WithEvents lblTimeOut As System.Windows.Forms.Label
    Private WithEvents lblTimeOutUnit As System.Windows.Forms.Label
    Private WithEvents BottomPanel As System.Windows.Forms.Panel
    Friend WithEvents InputErrorProvider As System.Windows.Forms.ErrorProvider
    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。
    'コード エディタを使用して変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTips = New System.Windows.Forms.ToolTip(components)
        Me.BottomPanel = New System.Windows.Forms.Panel
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.TopPanel = New System.Windows.Forms.Panel
        Me.cmbDeviceConnect = New System.Windows.Forms.ComboBox
        Me.txtTimeOut = New System.Windows.Forms.TextBox
        Me.txtStopTimeOut = New System.Windows.Forms.TextBox
        Me.lblDeviceConnect = New System.Windows.Forms.Label
        Me.lblStopTimeOutUnit = New System.Windows.Forms.Label
        Me.lblStopTimeOut = New System.Windows.Forms.Label
        Me.lblTimeOut = New System.Windows.Forms.Label
        Me.lblTimeOutUnit = New System.Windows.Forms.Label
        Me.InputErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BottomPanel.SuspendLayout()
        Me.TopPanel.SuspendLayout()
        CType(Me.InputErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BottomPanel
        '
        Me.BottomPanel.Controls.Add(Me.cmdCancel)
        Me.BottomPanel.Controls.Add(Me.cmdSave)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomPanel.Location = New System.Drawing.Point(0, 118)
        Me.BottomPanel.Name = "BottomPanel"
        Me.BottomPanel.Size = New System.Drawing.Size(341, 41)
        Me.BottomPanel.TabIndex = 2
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(105, 5)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(97, 33)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "取消(&C)"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(8, 5)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(97, 33)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "適用(&S)"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'TopPanel
        '
        Me.TopPanel.Controls.Add(Me.cmbDeviceConnect)
        Me.TopPanel.Controls.Add(Me.txtTimeOut)
        Me.TopPanel.Controls.Add(Me.txtStopTimeOut)
        Me.TopPanel.Controls.Add(Me.lblDeviceConnect)
        Me.TopPanel.Controls.Add(Me.lblStopTimeOutUnit)
        Me.TopPanel.Controls.Add(Me.lblStopTimeOut)
        Me.TopPanel.Controls.Add(Me.lblTimeOut)
        Me.TopPanel.Controls.Add(Me.lblTimeOutUnit)
        Me.TopPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopPanel.Name = "TopPanel"
        Me.TopPanel.Size = New System.Drawing.Size(341, 118)
        Me.TopPanel.TabIndex = 0
        '
        'cmbDeviceConnect
        '
        Me.cmbDeviceConnect.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDeviceConnect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbDeviceConnect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDeviceConnect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbDeviceConnect.Location = New System.Drawing.Point(120, 11)
        Me.cmbDeviceConnect.Name = "cmbDeviceConnect"
        Me.cmbDeviceConnect.Size = New System.Drawing.Size(145, 22)
        Me.cmbDeviceConnect.TabIndex = 1
        '
        'txtTimeOut
        '
        Me.txtTimeOut.AcceptsReturn = True
        Me.txtTimeOut.BackColor = System.Drawing.SystemColors.Window
        Me.txtTimeOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTimeOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTimeOut.Location = New System.Drawing.Point(169, 51)
        Me.txtTimeOut.MaxLength = 5
        Me.txtTimeOut.Multiline = True
        Me.txtTimeOut.Name = "txtTimeOut"
        Me.txtTimeOut.Size = New System.Drawing.Size(65, 20)
        Me.txtTimeOut.TabIndex = 4
        Me.txtTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStopTimeOut
        '
        Me.txtStopTimeOut.AcceptsReturn = True
        Me.txtStopTimeOut.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopTimeOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopTimeOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopTimeOut.Location = New System.Drawing.Point(169, 75)
        Me.txtStopTimeOut.MaxLength = 5
        Me.txtStopTimeOut.Multiline = True
        Me.txtStopTimeOut.Name = "txtStopTimeOut"
        Me.txtStopTimeOut.Size = New System.Drawing.Size(65, 20)
        Me.txtStopTimeOut.TabIndex = 7
        Me.txtStopTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDeviceConnect
        '
        Me.lblDeviceConnect.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblDeviceConnect.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeviceConnect.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDeviceConnect.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblDeviceConnect.Location = New System.Drawing.Point(9, 11)
        Me.lblDeviceConnect.Name = "lblDeviceConnect"
        Me.lblDeviceConnect.Size = New System.Drawing.Size(107, 21)
        Me.lblDeviceConnect.TabIndex = 0
        Me.lblDeviceConnect.Text = "接続先 "
        Me.lblDeviceConnect.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStopTimeOutUnit
        '
        Me.lblStopTimeOutUnit.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblStopTimeOutUnit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStopTimeOutUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopTimeOutUnit.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStopTimeOutUnit.Location = New System.Drawing.Point(234, 75)
        Me.lblStopTimeOutUnit.Name = "lblStopTimeOutUnit"
        Me.lblStopTimeOutUnit.Size = New System.Drawing.Size(31, 20)
        Me.lblStopTimeOutUnit.TabIndex = 0
        Me.lblStopTimeOutUnit.Text = "秒"
        '
        'lblStopTimeOut
        '
        Me.lblStopTimeOut.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblStopTimeOut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStopTimeOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopTimeOut.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStopTimeOut.Location = New System.Drawing.Point(9, 75)
        Me.lblStopTimeOut.Name = "lblStopTimeOut"
        Me.lblStopTimeOut.Size = New System.Drawing.Size(158, 20)
        Me.lblStopTimeOut.TabIndex = 6
        Me.lblStopTimeOut.Text = "停止確認タイムアウト "
        Me.lblStopTimeOut.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTimeOut
        '
        Me.lblTimeOut.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblTimeOut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTimeOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimeOut.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblTimeOut.Location = New System.Drawing.Point(9, 51)
        Me.lblTimeOut.Name = "lblTimeOut"
        Me.lblTimeOut.Size = New System.Drawing.Size(158, 20)
        Me.lblTimeOut.TabIndex = 3
        Me.lblTimeOut.Text = "命令タイムアウト "
        Me.lblTimeOut.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTimeOutUnit
        '
        Me.lblTimeOutUnit.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblTimeOutUnit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTimeOutUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimeOutUnit.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblTimeOutUnit.Location = New System.Drawing.Point(234, 51)
        Me.lblTimeOutUnit.Name = "lblTimeOutUnit"
        Me.lblTimeOutUnit.Size = New System.Drawing.Size(31, 20)
        Me.lblTimeOutUnit.TabIndex = 5
        Me.lblTimeOutUnit.Text = "秒"
        '
        'InputErrorProvider
        '
        Me.InputErrorProvider.ContainerControl = Me
        '
        'ConnectionSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(341, 159)
        Me.Controls.Add(Me.TopPanel)
        Me.Controls.Add(Me.BottomPanel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", Global.CP700Tool.My.MySettings.Default, "frmCP310Location", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = Global.CP700Tool.My.MySettings.Default.frmCP310Location
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCP310"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "接続設定"
        Me.BottomPanel.ResumeLayout(False)
        Me.TopPanel.ResumeLayout(False)
        Me.TopPanel.PerformLayout()
        CType(Me.InputErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
