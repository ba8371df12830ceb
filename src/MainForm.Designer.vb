Option Strict On
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
#Region "Windows フォーム デザイナで生成されたコード "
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
	' Windows フォーム デザイナで必要です。	
	Public WithEvents ControlPanel As System.Windows.Forms.Panel
	Private components As System.ComponentModel.IContainer
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPause = New System.Windows.Forms.Button()
        Me.cmdWriteToDevice = New System.Windows.Forms.Button()
        Me.cmdStartPlan = New System.Windows.Forms.Button()
        Me.cmdReadFromDevice = New System.Windows.Forms.Button()
        Me.cmdRemote = New System.Windows.Forms.Button()
        Me.cmdDeviceConfig = New System.Windows.Forms.Button()
        Me.cmdTerminal = New System.Windows.Forms.Button()
        Me.cmdQuit = New System.Windows.Forms.Button()
        Me.PlanTargetTabControl = New System.Windows.Forms.TabControl()
        Me.InnerStorageTabPage = New System.Windows.Forms.TabPage()
        Me.ExternalStorageTabPage = New System.Windows.Forms.TabPage()
        Me.fraPlanNumber = New System.Windows.Forms.Panel()
        Me.optPlanNumber15 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber14 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber13 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber12 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber11 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber10 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber9 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber8 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber3 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber2 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber1 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber0 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber4 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber5 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber6 = New System.Windows.Forms.RadioButton()
        Me.optPlanNumber7 = New System.Windows.Forms.RadioButton()
        Me.cmdInit = New System.Windows.Forms.Button()
        Me.cmdAxesSetting = New System.Windows.Forms.Button()
        Me.ControlPanel = New System.Windows.Forms.Panel()
        Me.chkPlanStep = New System.Windows.Forms.CheckBox()
        Me.cmdConnectTest = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BodyPanel = New System.Windows.Forms.Panel()
        Me.EditTabControl = New System.Windows.Forms.TabControl()
        Me.ParamTabPage = New System.Windows.Forms.TabPage()
        Me.MEMSWDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Guest1TabPage = New System.Windows.Forms.TabPage()
        Me.MEMSWDataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Guest2TabPage = New System.Windows.Forms.TabPage()
        Me.MEMSWDataGridView3 = New System.Windows.Forms.DataGridView()
        Me.PlanTabPage = New System.Windows.Forms.TabPage()
        Me.PlanDataGridView = New System.Windows.Forms.DataGridView()
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
        Me.MessageStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dlgFileOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.mnuEditAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditDeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditInsertPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditRenumber = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditJump = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileBar1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileWriteROMData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileBar2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDevice = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeviceConnectTest = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeviceBar2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeviceModelsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cp700MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cp700x2MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cp700x3MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cp310MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeviceDeviceConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeviceAxesSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeviceAutoConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeviceBar1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDeviceRemote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeviceTerminal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditItemBar1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditItemBar2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditItemBar3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeviceCountMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeviceCount1MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeviceCount2MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeviceCount3MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolFileDo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolBar1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ServoOnMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InterpolationMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanTargetTabControl.SuspendLayout()
        Me.fraPlanNumber.SuspendLayout()
        Me.ControlPanel.SuspendLayout()
        Me.BodyPanel.SuspendLayout()
        Me.EditTabControl.SuspendLayout()
        Me.ParamTabPage.SuspendLayout()
        CType(Me.MEMSWDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Guest1TabPage.SuspendLayout()
        CType(Me.MEMSWDataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Guest2TabPage.SuspendLayout()
        CType(Me.MEMSWDataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PlanTabPage.SuspendLayout()
        CType(Me.PlanDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusBar1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdPause
        '
        Me.cmdPause.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPause.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPause.Enabled = False
        Me.cmdPause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPause.Location = New System.Drawing.Point(6, 104)
        Me.cmdPause.Name = "cmdPause"
        Me.cmdPause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPause.Size = New System.Drawing.Size(140, 34)
        Me.cmdPause.TabIndex = 4
        Me.cmdPause.Text = "プログラム一時停止"
        Me.ToolTip1.SetToolTip(Me.cmdPause, "プログラムを一時停止/再開します。")
        Me.cmdPause.UseVisualStyleBackColor = True
        '
        'cmdWriteToDevice
        '
        Me.cmdWriteToDevice.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWriteToDevice.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWriteToDevice.Enabled = False
        Me.cmdWriteToDevice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWriteToDevice.Location = New System.Drawing.Point(6, 4)
        Me.cmdWriteToDevice.Name = "cmdWriteToDevice"
        Me.cmdWriteToDevice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWriteToDevice.Size = New System.Drawing.Size(70, 34)
        Me.cmdWriteToDevice.TabIndex = 0
        Me.cmdWriteToDevice.Text = "書込(&S)"
        Me.ToolTip1.SetToolTip(Me.cmdWriteToDevice, "コントローラに送信します。")
        Me.cmdWriteToDevice.UseVisualStyleBackColor = True
        '
        'cmdStartPlan
        '
        Me.cmdStartPlan.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStartPlan.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStartPlan.Enabled = False
        Me.cmdStartPlan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStartPlan.Location = New System.Drawing.Point(6, 70)
        Me.cmdStartPlan.Name = "cmdStartPlan"
        Me.cmdStartPlan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStartPlan.Size = New System.Drawing.Size(140, 34)
        Me.cmdStartPlan.TabIndex = 3
        Me.cmdStartPlan.Text = "プログラム実行(&G)"
        Me.ToolTip1.SetToolTip(Me.cmdStartPlan, "コントローラでプログラムを実行します。")
        Me.cmdStartPlan.UseVisualStyleBackColor = True
        '
        'cmdReadFromDevice
        '
        Me.cmdReadFromDevice.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReadFromDevice.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReadFromDevice.Enabled = False
        Me.cmdReadFromDevice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReadFromDevice.Location = New System.Drawing.Point(76, 4)
        Me.cmdReadFromDevice.Name = "cmdReadFromDevice"
        Me.cmdReadFromDevice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReadFromDevice.Size = New System.Drawing.Size(70, 34)
        Me.cmdReadFromDevice.TabIndex = 1
        Me.cmdReadFromDevice.Text = "読込(&L)"
        Me.ToolTip1.SetToolTip(Me.cmdReadFromDevice, "コントローラから受信します。")
        Me.cmdReadFromDevice.UseVisualStyleBackColor = True
        '
        'cmdRemote
        '
        Me.cmdRemote.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemote.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemote.Enabled = False
        Me.cmdRemote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemote.Location = New System.Drawing.Point(6, 446)
        Me.cmdRemote.Name = "cmdRemote"
        Me.cmdRemote.Size = New System.Drawing.Size(140, 34)
        Me.cmdRemote.TabIndex = 11
        Me.cmdRemote.Text = "リモート操作(&R)"
        Me.ToolTip1.SetToolTip(Me.cmdRemote, "リモート操作画面を表示します。")
        Me.cmdRemote.UseVisualStyleBackColor = True
        '
        'cmdDeviceConfig
        '
        Me.cmdDeviceConfig.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeviceConfig.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeviceConfig.Enabled = False
        Me.cmdDeviceConfig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeviceConfig.Location = New System.Drawing.Point(6, 344)
        Me.cmdDeviceConfig.Name = "cmdDeviceConfig"
        Me.cmdDeviceConfig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeviceConfig.Size = New System.Drawing.Size(140, 34)
        Me.cmdDeviceConfig.TabIndex = 8
        Me.cmdDeviceConfig.Text = "接続設定(&M)"
        Me.ToolTip1.SetToolTip(Me.cmdDeviceConfig, "コントローラの接続設定を行います。")
        Me.cmdDeviceConfig.UseVisualStyleBackColor = True
        '
        'cmdTerminal
        '
        Me.cmdTerminal.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTerminal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTerminal.Enabled = False
        Me.cmdTerminal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTerminal.Location = New System.Drawing.Point(6, 480)
        Me.cmdTerminal.Name = "cmdTerminal"
        Me.cmdTerminal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTerminal.Size = New System.Drawing.Size(140, 34)
        Me.cmdTerminal.TabIndex = 12
        Me.cmdTerminal.Text = "ターミナル(&A)"
        Me.ToolTip1.SetToolTip(Me.cmdTerminal, "ターミナル画面を表示します。")
        Me.cmdTerminal.UseVisualStyleBackColor = True
        '
        'cmdQuit
        '
        Me.cmdQuit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQuit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQuit.Location = New System.Drawing.Point(6, 514)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQuit.Size = New System.Drawing.Size(140, 34)
        Me.cmdQuit.TabIndex = 13
        Me.cmdQuit.Text = "終了(&X)"
        Me.ToolTip1.SetToolTip(Me.cmdQuit, "アプリケーションを終了します。")
        Me.cmdQuit.UseVisualStyleBackColor = True
        '
        'PlanTargetTabControl
        '
        Me.PlanTargetTabControl.Controls.Add(Me.InnerStorageTabPage)
        Me.PlanTargetTabControl.Controls.Add(Me.ExternalStorageTabPage)
        Me.PlanTargetTabControl.Location = New System.Drawing.Point(9, 142)
        Me.PlanTargetTabControl.Name = "tbsPlanTarget"
        Me.PlanTargetTabControl.SelectedIndex = 0
        Me.PlanTargetTabControl.Size = New System.Drawing.Size(133, 27)
        Me.PlanTargetTabControl.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.PlanTargetTabControl, "プログラムの保存場所")
        '
        'InnerStorageTabPage
        '
        Me.InnerStorageTabPage.Location = New System.Drawing.Point(4, 24)
        Me.InnerStorageTabPage.Name = "InnerStorageTabPage"
        Me.InnerStorageTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.InnerStorageTabPage.Size = New System.Drawing.Size(125, 0)
        Me.InnerStorageTabPage.TabIndex = 0
        Me.InnerStorageTabPage.Text = "内部"
        Me.InnerStorageTabPage.UseVisualStyleBackColor = True
        '
        'ExternalStorageTabPage
        '
        Me.ExternalStorageTabPage.Location = New System.Drawing.Point(4, 24)
        Me.ExternalStorageTabPage.Name = "ExternalStorageTabPage"
        Me.ExternalStorageTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ExternalStorageTabPage.Size = New System.Drawing.Size(125, 0)
        Me.ExternalStorageTabPage.TabIndex = 1
        Me.ExternalStorageTabPage.Text = "外部"
        Me.ExternalStorageTabPage.UseVisualStyleBackColor = True
        '
        'fraPlanNumber
        '
        Me.fraPlanNumber.BackColor = System.Drawing.SystemColors.Control
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber15)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber14)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber13)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber12)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber11)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber10)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber9)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber8)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber3)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber2)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber1)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber0)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber4)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber5)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber6)
        Me.fraPlanNumber.Controls.Add(Me.optPlanNumber7)
        Me.fraPlanNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraPlanNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPlanNumber.Location = New System.Drawing.Point(3, 173)
        Me.fraPlanNumber.Name = "fraPlanNumber"
        Me.fraPlanNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPlanNumber.Size = New System.Drawing.Size(137, 134)
        Me.fraPlanNumber.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.fraPlanNumber, "プログラム番号")
        '
        'optPlanNumber15
        '
        Me.optPlanNumber15.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber15.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber15.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber15.Location = New System.Drawing.Point(102, 102)
        Me.optPlanNumber15.Name = "optPlanNumber15"
        Me.optPlanNumber15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber15.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber15.TabIndex = 15
        Me.optPlanNumber15.Text = "F"
        Me.optPlanNumber15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber15, "プログラム番号")
        Me.optPlanNumber15.UseVisualStyleBackColor = True
        '
        'optPlanNumber14
        '
        Me.optPlanNumber14.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber14.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber14.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber14.Location = New System.Drawing.Point(70, 102)
        Me.optPlanNumber14.Name = "optPlanNumber14"
        Me.optPlanNumber14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber14.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber14.TabIndex = 14
        Me.optPlanNumber14.Text = "E"
        Me.optPlanNumber14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber14, "プログラム番号")
        Me.optPlanNumber14.UseVisualStyleBackColor = True
        '
        'optPlanNumber13
        '
        Me.optPlanNumber13.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber13.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber13.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber13.Location = New System.Drawing.Point(38, 102)
        Me.optPlanNumber13.Name = "optPlanNumber13"
        Me.optPlanNumber13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber13.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber13.TabIndex = 13
        Me.optPlanNumber13.Text = "D"
        Me.optPlanNumber13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber13, "プログラム番号")
        Me.optPlanNumber13.UseVisualStyleBackColor = True
        '
        'optPlanNumber12
        '
        Me.optPlanNumber12.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber12.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber12.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber12.Location = New System.Drawing.Point(6, 102)
        Me.optPlanNumber12.Name = "optPlanNumber12"
        Me.optPlanNumber12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber12.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber12.TabIndex = 12
        Me.optPlanNumber12.Text = "C"
        Me.optPlanNumber12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber12, "プログラム番号")
        Me.optPlanNumber12.UseVisualStyleBackColor = True
        '
        'optPlanNumber11
        '
        Me.optPlanNumber11.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber11.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber11.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber11.Location = New System.Drawing.Point(102, 72)
        Me.optPlanNumber11.Name = "optPlanNumber11"
        Me.optPlanNumber11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber11.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber11.TabIndex = 11
        Me.optPlanNumber11.Text = "B"
        Me.optPlanNumber11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber11, "プログラム番号")
        Me.optPlanNumber11.UseVisualStyleBackColor = True
        '
        'optPlanNumber10
        '
        Me.optPlanNumber10.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber10.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber10.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber10.Location = New System.Drawing.Point(70, 72)
        Me.optPlanNumber10.Name = "optPlanNumber10"
        Me.optPlanNumber10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber10.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber10.TabIndex = 10
        Me.optPlanNumber10.Text = "A"
        Me.optPlanNumber10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber10, "プログラム番号")
        Me.optPlanNumber10.UseVisualStyleBackColor = True
        '
        'optPlanNumber9
        '
        Me.optPlanNumber9.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber9.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber9.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber9.Location = New System.Drawing.Point(38, 72)
        Me.optPlanNumber9.Name = "optPlanNumber9"
        Me.optPlanNumber9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber9.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber9.TabIndex = 9
        Me.optPlanNumber9.Text = "9"
        Me.optPlanNumber9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber9, "プログラム番号")
        Me.optPlanNumber9.UseVisualStyleBackColor = True
        '
        'optPlanNumber8
        '
        Me.optPlanNumber8.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber8.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber8.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber8.Location = New System.Drawing.Point(6, 72)
        Me.optPlanNumber8.Name = "optPlanNumber8"
        Me.optPlanNumber8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber8.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber8.TabIndex = 8
        Me.optPlanNumber8.Text = "8"
        Me.optPlanNumber8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber8, "プログラム番号")
        Me.optPlanNumber8.UseVisualStyleBackColor = True
        '
        'optPlanNumber3
        '
        Me.optPlanNumber3.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber3.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber3.Location = New System.Drawing.Point(102, 11)
        Me.optPlanNumber3.Name = "optPlanNumber3"
        Me.optPlanNumber3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber3.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber3.TabIndex = 3
        Me.optPlanNumber3.Text = "3"
        Me.optPlanNumber3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber3, "プログラム番号")
        Me.optPlanNumber3.UseVisualStyleBackColor = True
        '
        'optPlanNumber2
        '
        Me.optPlanNumber2.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber2.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber2.Location = New System.Drawing.Point(70, 11)
        Me.optPlanNumber2.Name = "optPlanNumber2"
        Me.optPlanNumber2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber2.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber2.TabIndex = 2
        Me.optPlanNumber2.Text = "2"
        Me.optPlanNumber2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber2, "プログラム番号")
        Me.optPlanNumber2.UseVisualStyleBackColor = True
        '
        'optPlanNumber1
        '
        Me.optPlanNumber1.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber1.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber1.Location = New System.Drawing.Point(38, 11)
        Me.optPlanNumber1.Name = "optPlanNumber1"
        Me.optPlanNumber1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber1.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber1.TabIndex = 1
        Me.optPlanNumber1.Text = "1"
        Me.optPlanNumber1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber1, "プログラム番号")
        Me.optPlanNumber1.UseVisualStyleBackColor = True
        '
        'optPlanNumber0
        '
        Me.optPlanNumber0.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber0.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber0.Location = New System.Drawing.Point(6, 11)
        Me.optPlanNumber0.Name = "optPlanNumber0"
        Me.optPlanNumber0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber0.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber0.TabIndex = 0
        Me.optPlanNumber0.Text = "0"
        Me.optPlanNumber0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber0, "プログラム番号")
        Me.optPlanNumber0.UseVisualStyleBackColor = True
        '
        'optPlanNumber4
        '
        Me.optPlanNumber4.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber4.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber4.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber4.Location = New System.Drawing.Point(6, 40)
        Me.optPlanNumber4.Name = "optPlanNumber4"
        Me.optPlanNumber4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber4.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber4.TabIndex = 4
        Me.optPlanNumber4.Text = "4"
        Me.optPlanNumber4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber4, "プログラム番号")
        Me.optPlanNumber4.UseVisualStyleBackColor = True
        '
        'optPlanNumber5
        '
        Me.optPlanNumber5.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber5.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber5.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber5.Location = New System.Drawing.Point(38, 40)
        Me.optPlanNumber5.Name = "optPlanNumber5"
        Me.optPlanNumber5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber5.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber5.TabIndex = 5
        Me.optPlanNumber5.Text = "5"
        Me.optPlanNumber5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber5, "プログラム番号")
        Me.optPlanNumber5.UseVisualStyleBackColor = True
        '
        'optPlanNumber6
        '
        Me.optPlanNumber6.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber6.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber6.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber6.Location = New System.Drawing.Point(70, 40)
        Me.optPlanNumber6.Name = "optPlanNumber6"
        Me.optPlanNumber6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber6.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber6.TabIndex = 6
        Me.optPlanNumber6.Text = "6"
        Me.optPlanNumber6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber6, "プログラム番号")
        Me.optPlanNumber6.UseVisualStyleBackColor = True
        '
        'optPlanNumber7
        '
        Me.optPlanNumber7.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanNumber7.BackColor = System.Drawing.SystemColors.Control
        Me.optPlanNumber7.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlanNumber7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlanNumber7.Location = New System.Drawing.Point(102, 40)
        Me.optPlanNumber7.Name = "optPlanNumber7"
        Me.optPlanNumber7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlanNumber7.Size = New System.Drawing.Size(29, 26)
        Me.optPlanNumber7.TabIndex = 7
        Me.optPlanNumber7.Text = "7"
        Me.optPlanNumber7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.optPlanNumber7, "プログラム番号")
        Me.optPlanNumber7.UseVisualStyleBackColor = True
        '
        'cmdInit
        '
        Me.cmdInit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInit.Enabled = False
        Me.cmdInit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInit.Location = New System.Drawing.Point(6, 412)
        Me.cmdInit.Name = "cmdInit"
        Me.cmdInit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInit.Size = New System.Drawing.Size(140, 34)
        Me.cmdInit.TabIndex = 10
        Me.cmdInit.Text = "パラメータ初期化(&I)"
        Me.ToolTip1.SetToolTip(Me.cmdInit, "コントローラのパラメータを初期値にします。")
        Me.cmdInit.UseVisualStyleBackColor = True
        '
        'cmdAxesSetting
        '
        Me.cmdAxesSetting.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAxesSetting.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAxesSetting.Enabled = False
        Me.cmdAxesSetting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAxesSetting.Location = New System.Drawing.Point(6, 378)
        Me.cmdAxesSetting.Name = "cmdAxesSetting"
        Me.cmdAxesSetting.Size = New System.Drawing.Size(140, 34)
        Me.cmdAxesSetting.TabIndex = 9
        Me.cmdAxesSetting.Text = "リモート設定(&L)"
        Me.ToolTip1.SetToolTip(Me.cmdAxesSetting, "軸の分解能や表示単位を設定します。")
        Me.cmdAxesSetting.UseVisualStyleBackColor = True
        '
        'ControlPanel
        '
        Me.ControlPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ControlPanel.Controls.Add(Me.cmdAxesSetting)
        Me.ControlPanel.Controls.Add(Me.chkPlanStep)
        Me.ControlPanel.Controls.Add(Me.PlanTargetTabControl)
        Me.ControlPanel.Controls.Add(Me.cmdPause)
        Me.ControlPanel.Controls.Add(Me.cmdWriteToDevice)
        Me.ControlPanel.Controls.Add(Me.cmdStartPlan)
        Me.ControlPanel.Controls.Add(Me.cmdReadFromDevice)
        Me.ControlPanel.Controls.Add(Me.cmdConnectTest)
        Me.ControlPanel.Controls.Add(Me.cmdRemote)
        Me.ControlPanel.Controls.Add(Me.cmdDeviceConfig)
        Me.ControlPanel.Controls.Add(Me.cmdTerminal)
        Me.ControlPanel.Controls.Add(Me.cmdQuit)
        Me.ControlPanel.Controls.Add(Me.fraPlanNumber)
        Me.ControlPanel.Controls.Add(Me.cmdInit)
        Me.ControlPanel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ControlPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.ControlPanel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ControlPanel.Location = New System.Drawing.Point(708, 26)
        Me.ControlPanel.Name = "Frame1"
        Me.ControlPanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ControlPanel.Size = New System.Drawing.Size(149, 564)
        Me.ControlPanel.TabIndex = 1
        '
        'chkPlanStep
        '
        Me.chkPlanStep.AutoSize = True
        Me.chkPlanStep.Location = New System.Drawing.Point(13, 45)
        Me.chkPlanStep.Name = "chkPlanStep"
        Me.chkPlanStep.Size = New System.Drawing.Size(101, 18)
        Me.chkPlanStep.TabIndex = 2
        Me.chkPlanStep.Text = "ステップ実行"
        Me.chkPlanStep.UseVisualStyleBackColor = True
        '
        'cmdConnectTest
        '
        Me.cmdConnectTest.BackColor = System.Drawing.SystemColors.Control
        Me.cmdConnectTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdConnectTest.Enabled = False
        Me.cmdConnectTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdConnectTest.Location = New System.Drawing.Point(6, 310)
        Me.cmdConnectTest.Name = "cmdConnectTest"
        Me.cmdConnectTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdConnectTest.Size = New System.Drawing.Size(140, 34)
        Me.cmdConnectTest.TabIndex = 7
        Me.cmdConnectTest.Text = "接続テスト(&T)"
        Me.cmdConnectTest.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'BodyPanel
        '
        Me.BodyPanel.BackColor = System.Drawing.SystemColors.Control
        Me.BodyPanel.Controls.Add(Me.EditTabControl)
        Me.BodyPanel.Cursor = System.Windows.Forms.Cursors.Default
        Me.BodyPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BodyPanel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BodyPanel.Location = New System.Drawing.Point(0, 26)
        Me.BodyPanel.Name = "BodyPanel"
        Me.BodyPanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BodyPanel.Size = New System.Drawing.Size(708, 564)
        Me.BodyPanel.TabIndex = 0
        Me.BodyPanel.TabStop = True
        '
        'EditTabControl
        '
        Me.EditTabControl.Controls.Add(Me.ParamTabPage)
        Me.EditTabControl.Controls.Add(Me.Guest1TabPage)
        Me.EditTabControl.Controls.Add(Me.Guest2TabPage)
        Me.EditTabControl.Controls.Add(Me.PlanTabPage)
        Me.EditTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EditTabControl.Location = New System.Drawing.Point(0, 0)
        Me.EditTabControl.Name = "tbsEditTarget"
        Me.EditTabControl.SelectedIndex = 0
        Me.EditTabControl.Size = New System.Drawing.Size(708, 564)
        Me.EditTabControl.TabIndex = 0
        '
        'ParamTabPage
        '
        Me.ParamTabPage.Controls.Add(Me.MEMSWDataGridView1)
        Me.ParamTabPage.Location = New System.Drawing.Point(4, 24)
        Me.ParamTabPage.Name = "MEMSWTabPage1"
        Me.ParamTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ParamTabPage.Size = New System.Drawing.Size(700, 536)
        Me.ParamTabPage.TabIndex = 0
        Me.ParamTabPage.Text = "パラメータ"
        Me.ParamTabPage.UseVisualStyleBackColor = True
        '
        'MEMSWDataGridView1
        '
        Me.MEMSWDataGridView1.AllowUserToAddRows = False
        Me.MEMSWDataGridView1.AllowUserToDeleteRows = False
        Me.MEMSWDataGridView1.BackgroundColor = System.Drawing.Color.LemonChiffon
        Me.MEMSWDataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.MEMSWDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MEMSWDataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MEMSWDataGridView1.Location = New System.Drawing.Point(3, 3)
        Me.MEMSWDataGridView1.Name = "MEMSWDataGridView1"
        Me.MEMSWDataGridView1.RowTemplate.Height = 21
        Me.MEMSWDataGridView1.Size = New System.Drawing.Size(694, 530)
        Me.MEMSWDataGridView1.TabIndex = 2
        '
        'Guest1TabPage
        '
        Me.Guest1TabPage.Controls.Add(Me.MEMSWDataGridView2)
        Me.Guest1TabPage.Location = New System.Drawing.Point(4, 24)
        Me.Guest1TabPage.Name = "MEMSWTabPage2"
        Me.Guest1TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.Guest1TabPage.Size = New System.Drawing.Size(700, 536)
        Me.Guest1TabPage.TabIndex = 2
        Me.Guest1TabPage.Text = "パラメータGUEST1"
        Me.Guest1TabPage.UseVisualStyleBackColor = True
        '
        'MEMSWDataGridView2
        '
        Me.MEMSWDataGridView2.AllowUserToAddRows = False
        Me.MEMSWDataGridView2.AllowUserToDeleteRows = False
        Me.MEMSWDataGridView2.BackgroundColor = System.Drawing.Color.LemonChiffon
        Me.MEMSWDataGridView2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.MEMSWDataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MEMSWDataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MEMSWDataGridView2.Location = New System.Drawing.Point(3, 3)
        Me.MEMSWDataGridView2.Name = "MEMSWDataGridView2"
        Me.MEMSWDataGridView2.RowTemplate.Height = 21
        Me.MEMSWDataGridView2.Size = New System.Drawing.Size(694, 530)
        Me.MEMSWDataGridView2.TabIndex = 4
        '
        'Guest2TabPage
        '
        Me.Guest2TabPage.Controls.Add(Me.MEMSWDataGridView3)
        Me.Guest2TabPage.Location = New System.Drawing.Point(4, 24)
        Me.Guest2TabPage.Name = "MEMSWTabPage3"
        Me.Guest2TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.Guest2TabPage.Size = New System.Drawing.Size(700, 536)
        Me.Guest2TabPage.TabIndex = 3
        Me.Guest2TabPage.Text = "パラメータGUEST2"
        Me.Guest2TabPage.UseVisualStyleBackColor = True
        '
        'MEMSWDataGridView3
        '
        Me.MEMSWDataGridView3.AllowUserToAddRows = False
        Me.MEMSWDataGridView3.AllowUserToDeleteRows = False
        Me.MEMSWDataGridView3.BackgroundColor = System.Drawing.Color.LemonChiffon
        Me.MEMSWDataGridView3.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.MEMSWDataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MEMSWDataGridView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MEMSWDataGridView3.Location = New System.Drawing.Point(3, 3)
        Me.MEMSWDataGridView3.Name = "MEMSWDataGridView3"
        Me.MEMSWDataGridView3.RowTemplate.Height = 21
        Me.MEMSWDataGridView3.Size = New System.Drawing.Size(694, 530)
        Me.MEMSWDataGridView3.TabIndex = 3
        '
        'PlanTabPage
        '
        Me.PlanTabPage.Controls.Add(Me.PlanDataGridView)
        Me.PlanTabPage.Location = New System.Drawing.Point(4, 24)
        Me.PlanTabPage.Name = "PlanTabPage"
        Me.PlanTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.PlanTabPage.Size = New System.Drawing.Size(700, 536)
        Me.PlanTabPage.TabIndex = 1
        Me.PlanTabPage.Text = "プログラム"
        Me.PlanTabPage.UseVisualStyleBackColor = True
        '
        'PlanDataGridView
        '
        Me.PlanDataGridView.AllowUserToAddRows = False
        Me.PlanDataGridView.AllowUserToDeleteRows = False
        Me.PlanDataGridView.BackgroundColor = System.Drawing.Color.LemonChiffon
        Me.PlanDataGridView.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.PlanDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PlanDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlanDataGridView.Location = New System.Drawing.Point(3, 3)
        Me.PlanDataGridView.Name = "PlanDataGridView"
        Me.PlanDataGridView.RowTemplate.Height = 21
        Me.PlanDataGridView.Size = New System.Drawing.Size(694, 530)
        Me.PlanDataGridView.TabIndex = 3
        '
        'StatusBar1
        '
        Me.StatusBar1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MessageStatusLabel})
        Me.StatusBar1.Location = New System.Drawing.Point(0, 590)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(857, 22)
        Me.StatusBar1.TabIndex = 2
        '
        'MessageStatusLabel
        '
        Me.MessageStatusLabel.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.MessageStatusLabel.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.MessageStatusLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.MessageStatusLabel.Name = "MessageStatusLabel"
        Me.MessageStatusLabel.Size = New System.Drawing.Size(842, 22)
        Me.MessageStatusLabel.Spring = True
        Me.MessageStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mnuEditAdd
        '
        Me.mnuEditAdd.Name = "mnuEditAdd"
        Me.mnuEditAdd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuEditAdd.Size = New System.Drawing.Size(216, 22)
        Me.mnuEditAdd.Text = "行追加(&A)"
        '
        'mnuEditInsert
        '
        Me.mnuEditInsert.Name = "mnuEditInsert"
        Me.mnuEditInsert.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuEditInsert.Size = New System.Drawing.Size(216, 22)
        Me.mnuEditInsert.Text = "行挿入(&I)"
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEditCut.Size = New System.Drawing.Size(216, 22)
        Me.mnuEditCut.Text = "行切り取り(&X)"
        '
        'mnuEditDeleteAll
        '
        Me.mnuEditDeleteAll.Name = "mnuEditDeleteAll"
        Me.mnuEditDeleteAll.Size = New System.Drawing.Size(216, 22)
        Me.mnuEditDeleteAll.Text = "全ての行を削除(&D)"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(216, 22)
        Me.mnuEditCopy.Text = "行複写(&C)"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEditPaste.Size = New System.Drawing.Size(216, 22)
        Me.mnuEditPaste.Text = "行貼り付け(&P)"
        '
        'mnuEditInsertPaste
        '
        Me.mnuEditInsertPaste.Name = "mnuEditInsertPaste"
        Me.mnuEditInsertPaste.Size = New System.Drawing.Size(216, 22)
        Me.mnuEditInsertPaste.Text = "行挿入貼り付け(&S)"
        '
        'mnuEditRenumber
        '
        Me.mnuEditRenumber.Name = "mnuEditRenumber"
        Me.mnuEditRenumber.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuEditRenumber.Size = New System.Drawing.Size(216, 22)
        Me.mnuEditRenumber.Text = "行番号整理(&N)"
        '
        'mnuEditJump
        '
        Me.mnuEditJump.Name = "mnuEditJump"
        Me.mnuEditJump.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.mnuEditJump.Size = New System.Drawing.Size(216, 22)
        Me.mnuEditJump.Text = "指定行へジャンプ"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuDevice, Me.mnuEdit, Me.mnuTool, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(857, 26)
        Me.MainMenu1.TabIndex = 3
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.mnuFileSaveAs, Me.mnuFileBar1, Me.mnuFileWriteROMData, Me.mnuFileBar2, Me.mnuFileQuit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(85, 22)
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(249, 22)
        Me.mnuFileOpen.Text = "開く(&O)..."
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(249, 22)
        Me.mnuFileSaveAs.Text = "名前を付けて保存(&S)..."
        '
        'mnuFileBar1
        '
        Me.mnuFileBar1.Name = "mnuFileBar1"
        Me.mnuFileBar1.Size = New System.Drawing.Size(246, 6)
        '
        'mnuFileWriteROMData
        '
        Me.mnuFileWriteROMData.Name = "mnuFileWriteROMData"
        Me.mnuFileWriteROMData.Size = New System.Drawing.Size(249, 22)
        Me.mnuFileWriteROMData.Text = "ファームウエア更新(&U)"
        '
        'mnuFileBar2
        '
        Me.mnuFileBar2.Name = "mnuFileBar2"
        Me.mnuFileBar2.Size = New System.Drawing.Size(246, 6)
        '
        'mnuFileQuit
        '
        Me.mnuFileQuit.Name = "mnuFileQuit"
        Me.mnuFileQuit.Size = New System.Drawing.Size(249, 22)
        Me.mnuFileQuit.Text = "終了(&X)"
        '
        'mnuDevice
        '
        Me.mnuDevice.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeviceConnectTest, Me.mnuDeviceBar2, Me.DeviceModelsMenu, Me.mnuDeviceDeviceConfig, Me.mnuDeviceAxesSetting, Me.mnuDeviceAutoConfig, Me.mnuDeviceBar1, Me.mnuDeviceRemote, Me.mnuDeviceTerminal})
        Me.mnuDevice.Name = "mnuDevice"
        Me.mnuDevice.Size = New System.Drawing.Size(63, 22)
        Me.mnuDevice.Text = "機器(&D)"
        '
        'mnuDeviceConnectTest
        '
        Me.mnuDeviceConnectTest.Name = "mnuDeviceConnectTest"
        Me.mnuDeviceConnectTest.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuDeviceConnectTest.Size = New System.Drawing.Size(201, 22)
        Me.mnuDeviceConnectTest.Text = "接続テスト(&T)"
        '
        'mnuDeviceBar2
        '
        Me.mnuDeviceBar2.Name = "mnuDeviceBar2"
        Me.mnuDeviceBar2.Size = New System.Drawing.Size(198, 6)
        '
        'DeviceModelsMenu
        '
        Me.DeviceModelsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cp700MenuItem, Me.Cp700x2MenuItem, Me.Cp700x3MenuItem, Me.Cp310MenuItem})
        Me.DeviceModelsMenu.Name = "mnuDeviceDeviceModels"
        Me.DeviceModelsMenu.Size = New System.Drawing.Size(201, 22)
        Me.DeviceModelsMenu.Text = "機種"
        '
        'Cp700MenuItem
        '
        Me.Cp700MenuItem.Name = "mnuDeviceDeviceModelCP700"
        Me.Cp700MenuItem.Size = New System.Drawing.Size(160, 22)
        Me.Cp700MenuItem.Text = "CP-700"
        '
        'Cp700x2MenuItem
        '
        Me.Cp700x2MenuItem.Name = "mnuDeviceDeviceModelCP7002"
        Me.Cp700x2MenuItem.Size = New System.Drawing.Size(160, 22)
        Me.Cp700x2MenuItem.Text = "CP-700（2台）"
        '
        'Cp700x3MenuItem
        '
        Me.Cp700x3MenuItem.Name = "mnuDeviceDeviceModelCP7003"
        Me.Cp700x3MenuItem.Size = New System.Drawing.Size(160, 22)
        Me.Cp700x3MenuItem.Text = "CP-700（3台）"
        '
        'Cp310MenuItem
        '
        Me.Cp310MenuItem.Name = "mnuDeviceDeviceModelCP310"
        Me.Cp310MenuItem.Size = New System.Drawing.Size(160, 22)
        Me.Cp310MenuItem.Text = "CP-310"
        '
        'mnuDeviceDeviceConfig
        '
        Me.mnuDeviceDeviceConfig.Name = "mnuDeviceDeviceConfig"
        Me.mnuDeviceDeviceConfig.Size = New System.Drawing.Size(201, 22)
        Me.mnuDeviceDeviceConfig.Text = "接続設定..."
        '
        'mnuDeviceAxesSetting
        '
        Me.mnuDeviceAxesSetting.Name = "mnuDeviceAxesSetting"
        Me.mnuDeviceAxesSetting.Size = New System.Drawing.Size(201, 22)
        Me.mnuDeviceAxesSetting.Text = "リモート設定..."
        '
        'mnuDeviceAutoConfig
        '
        Me.mnuDeviceAutoConfig.Name = "mnuDeviceAutoConfig"
        Me.mnuDeviceAutoConfig.Size = New System.Drawing.Size(201, 22)
        Me.mnuDeviceAutoConfig.Text = "ステージ選択(&S)"
        '
        'mnuDeviceBar1
        '
        Me.mnuDeviceBar1.Name = "mnuDeviceBar1"
        Me.mnuDeviceBar1.Size = New System.Drawing.Size(198, 6)
        '
        'mnuDeviceRemote
        '
        Me.mnuDeviceRemote.Name = "mnuDeviceRemote"
        Me.mnuDeviceRemote.Size = New System.Drawing.Size(201, 22)
        Me.mnuDeviceRemote.Text = "リモート操作(&R)"
        '
        'mnuDeviceTerminal
        '
        Me.mnuDeviceTerminal.Name = "mnuDeviceTerminal"
        Me.mnuDeviceTerminal.Size = New System.Drawing.Size(201, 22)
        Me.mnuDeviceTerminal.Text = "ターミナル(&H)"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditAdd, Me.mnuEditInsert, Me.mnuEditCut, Me.mnuEditDeleteAll, Me.mnuEditItemBar1, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditInsertPaste, Me.mnuEditItemBar2, Me.mnuEditRenumber, Me.mnuEditJump, Me.mnuEditItemBar3, Me.DeviceCountMenu})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(61, 22)
        Me.mnuEdit.Text = "編集(&E)"
        '
        'mnuEditItemBar1
        '
        Me.mnuEditItemBar1.Name = "mnuEditItemBar1"
        Me.mnuEditItemBar1.Size = New System.Drawing.Size(213, 6)
        '
        'mnuEditItemBar2
        '
        Me.mnuEditItemBar2.Name = "mnuEditItemBar2"
        Me.mnuEditItemBar2.Size = New System.Drawing.Size(213, 6)
        '
        'mnuEditItemBar3
        '
        Me.mnuEditItemBar3.Name = "mnuEditItemBar3"
        Me.mnuEditItemBar3.Size = New System.Drawing.Size(213, 6)
        '
        'DeviceCountMenu
        '
        Me.DeviceCountMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeviceCount1MenuItem, Me.DeviceCount2MenuItem, Me.DeviceCount3MenuItem})
        Me.DeviceCountMenu.Name = "mnuEditDeviceCount"
        Me.DeviceCountMenu.Size = New System.Drawing.Size(216, 22)
        Me.DeviceCountMenu.Text = "コントローラ数"
        '
        'DeviceCount1MenuItem
        '
        Me.DeviceCount1MenuItem.Name = "mnuEditDeviceCount1"
        Me.DeviceCount1MenuItem.Size = New System.Drawing.Size(119, 22)
        Me.DeviceCount1MenuItem.Text = "1台"
        '
        'DeviceCount2MenuItem
        '
        Me.DeviceCount2MenuItem.Name = "mnuEditDeviceCount2"
        Me.DeviceCount2MenuItem.Size = New System.Drawing.Size(119, 22)
        Me.DeviceCount2MenuItem.Text = "2台"
        Me.DeviceCount2MenuItem.Visible = False
        '
        'DeviceCount3MenuItem
        '
        Me.DeviceCount3MenuItem.Name = "mnuEditDeviceCount3"
        Me.DeviceCount3MenuItem.Size = New System.Drawing.Size(119, 22)
        Me.DeviceCount3MenuItem.Text = "2台/3台"
        '
        'mnuTool
        '
        Me.mnuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolFileDo, Me.mnuToolBar1, Me.ServoOnMenuItem, Me.InterpolationMenuItem})
        Me.mnuTool.Name = "mnuTool"
        Me.mnuTool.Size = New System.Drawing.Size(74, 22)
        Me.mnuTool.Text = "ツール(&T)"
        '
        'mnuToolFileDo
        '
        Me.mnuToolFileDo.Name = "mnuToolFileDo"
        Me.mnuToolFileDo.Size = New System.Drawing.Size(203, 22)
        Me.mnuToolFileDo.Text = "プログラム分割実行(&D)"
        '
        'mnuToolBar1
        '
        Me.mnuToolBar1.Name = "mnuToolBar1"
        Me.mnuToolBar1.Size = New System.Drawing.Size(200, 6)
        '
        'ServoOnMenuItem
        '
        Me.ServoOnMenuItem.Name = "mnuToolServoOn"
        Me.ServoOnMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ServoOnMenuItem.Text = "サーボオン（全軸）"
        '
        'InterpolationMenuItem
        '
        Me.InterpolationMenuItem.Name = "mnuToolInterpolation"
        Me.InterpolationMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.InterpolationMenuItem.Text = "高精度補間（全軸）"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpVersion})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(75, 22)
        Me.mnuHelp.Text = "ヘルプ(&H)"
        '
        'mnuHelpVersion
        '
        Me.mnuHelpVersion.Name = "mnuHelpVersion"
        Me.mnuHelpVersion.Size = New System.Drawing.Size(178, 22)
        Me.mnuHelpVersion.Text = "バージョン情報(&V)"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(857, 612)
        Me.Controls.Add(Me.BodyPanel)
        Me.Controls.Add(Me.ControlPanel)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", Global.CP700Tool.My.MySettings.Default, "frmMainLocation", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = Global.CP700Tool.My.MySettings.Default.frmMainLocation
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CP-700 Tool"
        Me.PlanTargetTabControl.ResumeLayout(False)
        Me.fraPlanNumber.ResumeLayout(False)
        Me.ControlPanel.ResumeLayout(False)
        Me.ControlPanel.PerformLayout()
        Me.BodyPanel.ResumeLayout(False)
        Me.EditTabControl.ResumeLayout(False)
        Me.ParamTabPage.ResumeLayout(False)
        CType(Me.MEMSWDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Guest1TabPage.ResumeLayout(False)
        CType(Me.MEMSWDataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Guest2TabPage.ResumeLayout(False)
        CType(Me.MEMSWDataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PlanTabPage.ResumeLayout(False)
        CType(Me.PlanDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusBar1.ResumeLayout(False)
        Me.StatusBar1.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Private WithEvents dlgFileOpen As System.Windows.Forms.OpenFileDialog
    Private WithEvents dlgFileSave As System.Windows.Forms.SaveFileDialog
    Private WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents Timer1 As System.Windows.Forms.Timer
    Private WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
    Private WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileBar1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFileWriteROMData As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileBar2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFileQuit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDeviceConnectTest As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDeviceBar2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuDeviceDeviceConfig As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDeviceAutoConfig As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDeviceBar1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuDeviceRemote As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDeviceTerminal As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDevice As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditAdd As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditInsert As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditDeleteAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditItemBar1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditInsertPaste As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditItemBar2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuEditRenumber As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditJump As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuToolFileDo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuHelpVersion As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cmdPause As System.Windows.Forms.Button
    Private WithEvents cmdWriteToDevice As System.Windows.Forms.Button
    Private WithEvents cmdStartPlan As System.Windows.Forms.Button
    Private WithEvents cmdReadFromDevice As System.Windows.Forms.Button
    Private WithEvents cmdConnectTest As System.Windows.Forms.Button
    Private WithEvents cmdRemote As System.Windows.Forms.Button
    Private WithEvents cmdDeviceConfig As System.Windows.Forms.Button
    Private WithEvents cmdTerminal As System.Windows.Forms.Button
    Private WithEvents cmdQuit As System.Windows.Forms.Button
    Private WithEvents cmdInit As System.Windows.Forms.Button
    Private WithEvents BodyPanel As System.Windows.Forms.Panel
    Private WithEvents fraPlanNumber As Panel
    Friend WithEvents EditTabControl As TabControl
    Friend WithEvents ParamTabPage As TabPage
    Friend WithEvents PlanTabPage As TabPage
    Friend WithEvents InnerStorageTabPage As TabPage
    Friend WithEvents ExternalStorageTabPage As TabPage
    Friend WithEvents MessageStatusLabel As ToolStripStatusLabel
    Private WithEvents optPlanNumber15 As RadioButton
    Private WithEvents optPlanNumber14 As RadioButton
    Private WithEvents optPlanNumber13 As RadioButton
    Private WithEvents optPlanNumber12 As RadioButton
    Private WithEvents optPlanNumber11 As RadioButton
    Private WithEvents optPlanNumber10 As RadioButton
    Private WithEvents optPlanNumber9 As RadioButton
    Private WithEvents optPlanNumber8 As RadioButton
    Private WithEvents optPlanNumber3 As RadioButton
    Private WithEvents optPlanNumber2 As RadioButton
    Private WithEvents optPlanNumber1 As RadioButton
    Private WithEvents optPlanNumber0 As RadioButton
    Private WithEvents optPlanNumber4 As RadioButton
    Private WithEvents optPlanNumber5 As RadioButton
    Private WithEvents optPlanNumber6 As RadioButton
    Private WithEvents optPlanNumber7 As RadioButton
    Private WithEvents mnuEditItemBar3 As ToolStripSeparator
    Friend WithEvents DeviceCountMenu As ToolStripMenuItem
    Friend WithEvents DeviceCount1MenuItem As ToolStripMenuItem
    Friend WithEvents DeviceCount2MenuItem As ToolStripMenuItem
    Friend WithEvents DeviceCount3MenuItem As ToolStripMenuItem
    Private WithEvents PlanDataGridView As DataGridView
    Private WithEvents MEMSWDataGridView1 As DataGridView
    Friend WithEvents Guest1TabPage As TabPage
    Friend WithEvents Guest2TabPage As TabPage
    Private WithEvents MEMSWDataGridView3 As DataGridView
    Private WithEvents MEMSWDataGridView2 As DataGridView
    Friend WithEvents DeviceModelsMenu As ToolStripMenuItem
    Friend WithEvents Cp700MenuItem As ToolStripMenuItem
    Friend WithEvents Cp700x2MenuItem As ToolStripMenuItem
    Friend WithEvents Cp700x3MenuItem As ToolStripMenuItem
    Friend WithEvents Cp310MenuItem As ToolStripMenuItem
    Private WithEvents mnuTool As ToolStripMenuItem
    Private WithEvents mnuToolBar1 As ToolStripSeparator
    Friend WithEvents ServoOnMenuItem As ToolStripMenuItem
    Private WithEvents chkPlanStep As CheckBox
    Friend WithEvents PlanTargetTabControl As TabControl
    Friend WithEvents InterpolationMenuItem As ToolStripMenuItem
    Private WithEvents cmdAxesSetting As Button
    Private WithEvents mnuDeviceAxesSetting As ToolStripMenuItem
#End Region
End Class
