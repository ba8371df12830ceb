Partial Friend Class MainForm2
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me._components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm2))
		Me._toolTip = New System.Windows.Forms.ToolTip(Me._components)
		Me.ClickButton10 = New System.Windows.Forms.Button
		Me.ClickButton11 = New System.Windows.Forms.Button
		Me.ClickButton12 = New System.Windows.Forms.Button
		Me.ClickButton16 = New System.Windows.Forms.Button
		Me.ClickButton17 = New System.Windows.Forms.Button
		Me.ClickButton18 = New System.Windows.Forms.Button
		Me.ClickButton19 = New System.Windows.Forms.Button
		Me.ClickButton20 = New System.Windows.Forms.Button
		Me.ClickButton21 = New System.Windows.Forms.Button
		Me.ClickButton28 = New System.Windows.Forms.Button
		Me.ClickButton29 = New System.Windows.Forms.Button
		Me.ClickButton30 = New System.Windows.Forms.Button
		Me.cmdReturnHEx = New System.Windows.Forms.Button
		Me.ActionButton5 = New System.Windows.Forms.Button
		Me.ActionButton6 = New System.Windows.Forms.Button
		Me.ActionButton7 = New System.Windows.Forms.Button
		Me.ActionButton11 = New System.Windows.Forms.Button
		Me.ActionButton12 = New System.Windows.Forms.Button
		Me.ActionButton13 = New System.Windows.Forms.Button
		Me.ClickButton04 = New System.Windows.Forms.Button
		Me.ClickButton05 = New System.Windows.Forms.Button
		Me.ClickButton06 = New System.Windows.Forms.Button
		Me.ClickButton102 = New System.Windows.Forms.Button
		Me.ClickButton112 = New System.Windows.Forms.Button
		Me.ClickButton122 = New System.Windows.Forms.Button
		Me.ClickButton162 = New System.Windows.Forms.Button
		Me.ClickButton172 = New System.Windows.Forms.Button
		Me.ClickButton182 = New System.Windows.Forms.Button
		Me.cmdExcelNewBook = New System.Windows.Forms.Button
		Me.cmdExcelOpenBook = New System.Windows.Forms.Button
		Me.ClickButton1 = New System.Windows.Forms.Button
		Me.ClickButton2 = New System.Windows.Forms.Button
		Me.ClickButton3 = New System.Windows.Forms.Button
		Me.cmdOutputXYZ = New System.Windows.Forms.Button
		Me.ModeGroupBox = New System.Windows.Forms.GroupBox
		Me.ModeRadioButton1 = New System.Windows.Forms.RadioButton
		Me.ModeRadioButton2 = New System.Windows.Forms.RadioButton
		Me.PollTimer = New System.Windows.Forms.Timer(Me._components)
		Me.ExcelOpenDialog = New System.Windows.Forms.OpenFileDialog
		Me.ClickButton7 = New System.Windows.Forms.Button
		Me.ClickButton8 = New System.Windows.Forms.Button
		Me.ClickButton9 = New System.Windows.Forms.Button
		Me.ValidatedTextBox1 = New System.Windows.Forms.TextBox
		Me.HoldButton1 = New System.Windows.Forms.Button
		Me.HoldButton2 = New System.Windows.Forms.Button
		Me.HoldButton3 = New System.Windows.Forms.Button
		Me.HoldButton4 = New System.Windows.Forms.Button
		Me.HoldButton5 = New System.Windows.Forms.Button
		Me.HoldButton6 = New System.Windows.Forms.Button
		Me.HoldButton7 = New System.Windows.Forms.Button
		Me.HoldButton8 = New System.Windows.Forms.Button
		Me.HoldButton9 = New System.Windows.Forms.Button
		Me.HoldButton10 = New System.Windows.Forms.Button
		Me.HoldButton11 = New System.Windows.Forms.Button
		Me.HoldButton12 = New System.Windows.Forms.Button
		Me.HoldButton13 = New System.Windows.Forms.Button
		Me.HoldButton14 = New System.Windows.Forms.Button
		Me.HoldButton15 = New System.Windows.Forms.Button
		Me.HoldButton16 = New System.Windows.Forms.Button
		Me.ClickButton13 = New System.Windows.Forms.Button
		Me.ClickButton14 = New System.Windows.Forms.Button
		Me.ClickButton15 = New System.Windows.Forms.Button
		Me.ValidatedTextBox2 = New System.Windows.Forms.TextBox
		Me.ValidatedTextBox3 = New System.Windows.Forms.TextBox
		Me.ClickButton22 = New System.Windows.Forms.Button
		Me.ClickButton23 = New System.Windows.Forms.Button
		Me.ClickButton24 = New System.Windows.Forms.Button
		Me.ClickButton25 = New System.Windows.Forms.Button
		Me.ClickButton26 = New System.Windows.Forms.Button
		Me.ClickButton27 = New System.Windows.Forms.Button
		Me.ValidatedTextBox4 = New System.Windows.Forms.TextBox
		Me.HoldButton17 = New System.Windows.Forms.Button
		Me.HoldButton18 = New System.Windows.Forms.Button
		Me.PadButton1 = New System.Windows.Forms.Button
		Me.PadButton2 = New System.Windows.Forms.Button
		Me.PadButton3 = New System.Windows.Forms.Button
		Me.PadButton4 = New System.Windows.Forms.Button
		Me.PadButton5 = New System.Windows.Forms.Button
		Me.PadButton6 = New System.Windows.Forms.Button
		Me.PadButton7 = New System.Windows.Forms.Button
		Me.PadButton8 = New System.Windows.Forms.Button
		Me.PadButton9 = New System.Windows.Forms.Button
		Me.PadButton10 = New System.Windows.Forms.Button
		Me.PadButton11 = New System.Windows.Forms.Button
		Me.PadButton12 = New System.Windows.Forms.Button
		Me.PadButton13 = New System.Windows.Forms.Button
		Me.PadButton14 = New System.Windows.Forms.Button
		Me.DisplayLabel1 = New System.Windows.Forms.Label
		Me.DisplayLabel2 = New System.Windows.Forms.Label
		Me.DisplayLabel3 = New System.Windows.Forms.Label
		Me.DisplayLabel4 = New System.Windows.Forms.Label
		Me.DisplayLabel5 = New System.Windows.Forms.Label
		Me.DisplayLabel6 = New System.Windows.Forms.Label
		Me.DisplayLabel7 = New System.Windows.Forms.Label
		Me.DisplayLabel8 = New System.Windows.Forms.Label
		Me.DisplayLabel9 = New System.Windows.Forms.Label
		Me.DisplayLabel10 = New System.Windows.Forms.Label
		Me.ActionButton2 = New System.Windows.Forms.Button
		Me.ActionButton3 = New System.Windows.Forms.Button
		Me.ActionButton4 = New System.Windows.Forms.Button
		Me.InputBox1 = New System.Windows.Forms.TextBox
		Me.PadButton15 = New System.Windows.Forms.Button
		Me.PadButton16 = New System.Windows.Forms.Button
		Me.PadButton17 = New System.Windows.Forms.Button
		Me.PadButton18 = New System.Windows.Forms.Button
		Me.PadButton19 = New System.Windows.Forms.Button
		Me.PadButton20 = New System.Windows.Forms.Button
		Me.PadButton21 = New System.Windows.Forms.Button
		Me.PadButton22 = New System.Windows.Forms.Button
		Me.DisplayLabel11 = New System.Windows.Forms.Label
		Me.DisplayLabel12 = New System.Windows.Forms.Label
		Me.ActionButton8 = New System.Windows.Forms.Button
		Me.ActionButton9 = New System.Windows.Forms.Button
		Me.ActionButton10 = New System.Windows.Forms.Button
		Me.InputBox2 = New System.Windows.Forms.TextBox
		Me.PadButton23 = New System.Windows.Forms.Button
		Me.PadButton24 = New System.Windows.Forms.Button
		Me.PadButton25 = New System.Windows.Forms.Button
		Me.PadButton26 = New System.Windows.Forms.Button
		Me.PadButton27 = New System.Windows.Forms.Button
		Me.PadButton28 = New System.Windows.Forms.Button
		Me.MouseKey01 = New System.Windows.Forms.Button
		Me.MouseKey02 = New System.Windows.Forms.Button
		Me.StatusLabel01 = New System.Windows.Forms.Label
		Me.StatusLabel02 = New System.Windows.Forms.Label
		Me.ClickButton01 = New System.Windows.Forms.Button
		Me.ClickButton02 = New System.Windows.Forms.Button
		Me.ClickButton03 = New System.Windows.Forms.Button
		Me.InputTextBox01 = New System.Windows.Forms.TextBox
		Me.MouseKey03 = New System.Windows.Forms.Button
		Me.MouseKey04 = New System.Windows.Forms.Button
		Me.MouseKey05 = New System.Windows.Forms.Button
		Me.MouseKey06 = New System.Windows.Forms.Button
		Me.MouseKey07 = New System.Windows.Forms.Button
		Me.MouseKey08 = New System.Windows.Forms.Button
		Me.MouseKey09 = New System.Windows.Forms.Button
		Me.MouseKey10 = New System.Windows.Forms.Button
		Me.StatusLabel03 = New System.Windows.Forms.Label
		Me.StatusLabel04 = New System.Windows.Forms.Label
		Me.ClickButton07 = New System.Windows.Forms.Button
		Me.ClickButton08 = New System.Windows.Forms.Button
		Me.ClickButton09 = New System.Windows.Forms.Button
		Me.InputTextBox02 = New System.Windows.Forms.TextBox
		Me.MouseKey11 = New System.Windows.Forms.Button
		Me.MouseKey12 = New System.Windows.Forms.Button
		Me.MouseKey13 = New System.Windows.Forms.Button
		Me.MouseKey14 = New System.Windows.Forms.Button
		Me.MouseKey15 = New System.Windows.Forms.Button
		Me.MouseKey16 = New System.Windows.Forms.Button
		Me.MouseKey17 = New System.Windows.Forms.Button
		Me.MouseKey18 = New System.Windows.Forms.Button
		Me.StatusLabel05 = New System.Windows.Forms.Label
		Me.StatusLabel06 = New System.Windows.Forms.Label
		Me.ClickButton132 = New System.Windows.Forms.Button
		Me.ClickButton142 = New System.Windows.Forms.Button
		Me.ClickButton152 = New System.Windows.Forms.Button
		Me.InputTextBox03 = New System.Windows.Forms.TextBox
		Me.MouseKey19 = New System.Windows.Forms.Button
		Me.MouseKey20 = New System.Windows.Forms.Button
		Me.MouseKey21 = New System.Windows.Forms.Button
		Me.MouseKey22 = New System.Windows.Forms.Button
		Me.MouseKey23 = New System.Windows.Forms.Button
		Me.MouseKey24 = New System.Windows.Forms.Button
		Me.MouseKey25 = New System.Windows.Forms.Button
		Me.MouseKey26 = New System.Windows.Forms.Button
		Me.SetPosition3Button = New System.Windows.Forms.Button
		Me.SetPosition4Button = New System.Windows.Forms.Button
		Me.SetPosition5Button = New System.Windows.Forms.Button
		Me.SetPosition6Button = New System.Windows.Forms.Button
		Me.SetPosition7Button = New System.Windows.Forms.Button
		Me.SetPosition8Button = New System.Windows.Forms.Button
		Me.DirectionLabel0 = New System.Windows.Forms.Label
		Me.DirectionLabel1 = New System.Windows.Forms.Label
		Me.DirectionLabel3 = New System.Windows.Forms.Label
		Me.DirectionLabel2 = New System.Windows.Forms.Label
		Me.DirectionLabel5 = New System.Windows.Forms.Label
		Me.DirectionLabel4 = New System.Windows.Forms.Label
		Me.DirectionLabel11 = New System.Windows.Forms.Label
		Me.DirectionLabel10 = New System.Windows.Forms.Label
		Me.DirectionLabel9 = New System.Windows.Forms.Label
		Me.DirectionLabel8 = New System.Windows.Forms.Label
		Me.DirectionLabel7 = New System.Windows.Forms.Label
		Me.DirectionLabel6 = New System.Windows.Forms.Label
		Me.DirectionLabel17 = New System.Windows.Forms.Label
		Me.DirectionLabel16 = New System.Windows.Forms.Label
		Me.DirectionLabel15 = New System.Windows.Forms.Label
		Me.DirectionLabel14 = New System.Windows.Forms.Label
		Me.DirectionLabel13 = New System.Windows.Forms.Label
		Me.DirectionLabel12 = New System.Windows.Forms.Label
		Me.ModeGroupBox.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdReturnH3
		'
		Me.ClickButton10.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton10.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton10.Enabled = False
		Me.ClickButton10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton10.Image = CType(resources.GetObject("cmdReturnH3.Image"), System.Drawing.Image)
		Me.ClickButton10.Location = New System.Drawing.Point(676, 91)
		Me.ClickButton10.Name = "cmdReturnH3"
		Me.ClickButton10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton10.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton10.TabIndex = 67
		Me._toolTip.SetToolTip(Me.ClickButton10, "機械原点復帰")
		Me.ClickButton10.UseVisualStyleBackColor = False
		'
		'cmdReturnR3
		'
		Me.ClickButton11.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton11.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton11.Enabled = False
		Me.ClickButton11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton11.Image = CType(resources.GetObject("cmdReturnR3.Image"), System.Drawing.Image)
		Me.ClickButton11.Location = New System.Drawing.Point(639, 91)
		Me.ClickButton11.Name = "cmdReturnR3"
		Me.ClickButton11.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton11.TabIndex = 66
		Me._toolTip.SetToolTip(Me.ClickButton11, "座標0へ移動")
		Me.ClickButton11.UseVisualStyleBackColor = False
		'
		'cmdReset3
		'
		Me.ClickButton12.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton12.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton12.Enabled = False
		Me.ClickButton12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton12.Image = CType(resources.GetObject("cmdReset3.Image"), System.Drawing.Image)
		Me.ClickButton12.Location = New System.Drawing.Point(602, 91)
		Me.ClickButton12.Name = "cmdReset3"
		Me.ClickButton12.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton12.TabIndex = 65
		Me._toolTip.SetToolTip(Me.ClickButton12, "論理原点設定")
		Me.ClickButton12.UseVisualStyleBackColor = False
		'
		'cmdReturnH2
		'
		Me.ClickButton16.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton16.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton16.Enabled = False
		Me.ClickButton16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton16.Image = CType(resources.GetObject("cmdReturnH2.Image"), System.Drawing.Image)
		Me.ClickButton16.Location = New System.Drawing.Point(256, 431)
		Me.ClickButton16.Name = "cmdReturnH2"
		Me.ClickButton16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton16.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton16.TabIndex = 49
		Me._toolTip.SetToolTip(Me.ClickButton16, "機械原点復帰")
		Me.ClickButton16.UseVisualStyleBackColor = False
		'
		'cmdReturnR2
		'
		Me.ClickButton17.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton17.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton17.Enabled = False
		Me.ClickButton17.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton17.Image = CType(resources.GetObject("cmdReturnR2.Image"), System.Drawing.Image)
		Me.ClickButton17.Location = New System.Drawing.Point(219, 431)
		Me.ClickButton17.Name = "cmdReturnR2"
		Me.ClickButton17.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton17.TabIndex = 48
		Me._toolTip.SetToolTip(Me.ClickButton17, "座標0へ移動")
		Me.ClickButton17.UseVisualStyleBackColor = False
		'
		'cmdReset2
		'
		Me.ClickButton18.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton18.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton18.Enabled = False
		Me.ClickButton18.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton18.Image = CType(resources.GetObject("cmdReset2.Image"), System.Drawing.Image)
		Me.ClickButton18.Location = New System.Drawing.Point(182, 431)
		Me.ClickButton18.Name = "cmdReset2"
		Me.ClickButton18.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton18.TabIndex = 47
		Me._toolTip.SetToolTip(Me.ClickButton18, "論理原点設定")
		Me.ClickButton18.UseVisualStyleBackColor = False
		'
		'cmdReset1
		'
		Me.ClickButton19.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton19.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton19.Enabled = False
		Me.ClickButton19.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton19.Image = CType(resources.GetObject("cmdReset1.Image"), System.Drawing.Image)
		Me.ClickButton19.Location = New System.Drawing.Point(182, 261)
		Me.ClickButton19.Name = "cmdReset1"
		Me.ClickButton19.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton19.TabIndex = 29
		Me._toolTip.SetToolTip(Me.ClickButton19, "論理原点設定")
		Me.ClickButton19.UseVisualStyleBackColor = False
		'
		'cmdReturnR1
		'
		Me.ClickButton20.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton20.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton20.Enabled = False
		Me.ClickButton20.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton20.Image = CType(resources.GetObject("cmdReturnR1.Image"), System.Drawing.Image)
		Me.ClickButton20.Location = New System.Drawing.Point(219, 261)
		Me.ClickButton20.Name = "cmdReturnR1"
		Me.ClickButton20.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton20.TabIndex = 30
		Me._toolTip.SetToolTip(Me.ClickButton20, "座標0へ移動")
		Me.ClickButton20.UseVisualStyleBackColor = False
		'
		'cmdReturnH1
		'
		Me.ClickButton21.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton21.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton21.Enabled = False
		Me.ClickButton21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton21.Image = CType(resources.GetObject("cmdReturnH1.Image"), System.Drawing.Image)
		Me.ClickButton21.Location = New System.Drawing.Point(256, 261)
		Me.ClickButton21.Name = "cmdReturnH1"
		Me.ClickButton21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton21.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton21.TabIndex = 31
		Me._toolTip.SetToolTip(Me.ClickButton21, "機械原点復帰")
		Me.ClickButton21.UseVisualStyleBackColor = False
		'
		'cmdReturnH0
		'
		Me.ClickButton28.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton28.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton28.Enabled = False
		Me.ClickButton28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton28.Image = CType(resources.GetObject("cmdReturnH0.Image"), System.Drawing.Image)
		Me.ClickButton28.Location = New System.Drawing.Point(256, 91)
		Me.ClickButton28.Name = "cmdReturnH0"
		Me.ClickButton28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton28.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton28.TabIndex = 13
		Me._toolTip.SetToolTip(Me.ClickButton28, "機械原点復帰")
		Me.ClickButton28.UseVisualStyleBackColor = False
		'
		'cmdReturnR0
		'
		Me.ClickButton29.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton29.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton29.Enabled = False
		Me.ClickButton29.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton29.Image = CType(resources.GetObject("cmdReturnR0.Image"), System.Drawing.Image)
		Me.ClickButton29.Location = New System.Drawing.Point(219, 91)
		Me.ClickButton29.Name = "cmdReturnR0"
		Me.ClickButton29.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton29.TabIndex = 12
		Me._toolTip.SetToolTip(Me.ClickButton29, "座標0へ移動")
		Me.ClickButton29.UseVisualStyleBackColor = False
		'
		'cmdReset0
		'
		Me.ClickButton30.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton30.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton30.Enabled = False
		Me.ClickButton30.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton30.Image = CType(resources.GetObject("cmdReset0.Image"), System.Drawing.Image)
		Me.ClickButton30.Location = New System.Drawing.Point(182, 91)
		Me.ClickButton30.Name = "cmdReset0"
		Me.ClickButton30.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton30.TabIndex = 11
		Me._toolTip.SetToolTip(Me.ClickButton30, "論理原点設定")
		Me.ClickButton30.UseVisualStyleBackColor = False
		'
		'cmdReturnHEx
		'
		Me.cmdReturnHEx.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReturnHEx.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReturnHEx.Enabled = False
		Me.cmdReturnHEx.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReturnHEx.Image = CType(resources.GetObject("cmdReturnHEx.Image"), System.Drawing.Image)
		Me.cmdReturnHEx.Location = New System.Drawing.Point(366, 511)
		Me.cmdReturnHEx.Name = "cmdReturnHEx"
		Me.cmdReturnHEx.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReturnHEx.Size = New System.Drawing.Size(44, 47)
		Me.cmdReturnHEx.TabIndex = 163
		Me._toolTip.SetToolTip(Me.cmdReturnHEx, "全軸機械原点復帰")
		Me.cmdReturnHEx.UseVisualStyleBackColor = False
		'
		'cmdReturnH4
		'
		Me.ActionButton5.BackColor = System.Drawing.SystemColors.Control
		Me.ActionButton5.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActionButton5.Enabled = False
		Me.ActionButton5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ActionButton5.Image = CType(resources.GetObject("cmdReturnH4.Image"), System.Drawing.Image)
		Me.ActionButton5.Location = New System.Drawing.Point(676, 261)
		Me.ActionButton5.Name = "cmdReturnH4"
		Me.ActionButton5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ActionButton5.Size = New System.Drawing.Size(35, 35)
		Me.ActionButton5.TabIndex = 85
		Me._toolTip.SetToolTip(Me.ActionButton5, "機械原点復帰")
		Me.ActionButton5.UseVisualStyleBackColor = False
		'
		'cmdReturnR4
		'
		Me.ActionButton6.BackColor = System.Drawing.SystemColors.Control
		Me.ActionButton6.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActionButton6.Enabled = False
		Me.ActionButton6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ActionButton6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ActionButton6.Image = CType(resources.GetObject("cmdReturnR4.Image"), System.Drawing.Image)
		Me.ActionButton6.Location = New System.Drawing.Point(639, 261)
		Me.ActionButton6.Name = "cmdReturnR4"
		Me.ActionButton6.Size = New System.Drawing.Size(35, 35)
		Me.ActionButton6.TabIndex = 84
		Me._toolTip.SetToolTip(Me.ActionButton6, "座標0へ移動")
		Me.ActionButton6.UseVisualStyleBackColor = False
		'
		'cmdReset4
		'
		Me.ActionButton7.BackColor = System.Drawing.SystemColors.Control
		Me.ActionButton7.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActionButton7.Enabled = False
		Me.ActionButton7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ActionButton7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ActionButton7.Image = CType(resources.GetObject("cmdReset4.Image"), System.Drawing.Image)
		Me.ActionButton7.Location = New System.Drawing.Point(602, 261)
		Me.ActionButton7.Name = "cmdReset4"
		Me.ActionButton7.Size = New System.Drawing.Size(35, 35)
		Me.ActionButton7.TabIndex = 83
		Me._toolTip.SetToolTip(Me.ActionButton7, "論理原点設定")
		Me.ActionButton7.UseVisualStyleBackColor = False
		'
		'cmdReturnH5
		'
		Me.ActionButton11.BackColor = System.Drawing.SystemColors.Control
		Me.ActionButton11.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActionButton11.Enabled = False
		Me.ActionButton11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ActionButton11.Image = CType(resources.GetObject("cmdReturnH5.Image"), System.Drawing.Image)
		Me.ActionButton11.Location = New System.Drawing.Point(676, 431)
		Me.ActionButton11.Name = "cmdReturnH5"
		Me.ActionButton11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ActionButton11.Size = New System.Drawing.Size(35, 35)
		Me.ActionButton11.TabIndex = 103
		Me._toolTip.SetToolTip(Me.ActionButton11, "機械原点復帰")
		Me.ActionButton11.UseVisualStyleBackColor = False
		'
		'cmdReturnR5
		'
		Me.ActionButton12.BackColor = System.Drawing.SystemColors.Control
		Me.ActionButton12.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActionButton12.Enabled = False
		Me.ActionButton12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ActionButton12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ActionButton12.Image = CType(resources.GetObject("cmdReturnR5.Image"), System.Drawing.Image)
		Me.ActionButton12.Location = New System.Drawing.Point(639, 431)
		Me.ActionButton12.Name = "cmdReturnR5"
		Me.ActionButton12.Size = New System.Drawing.Size(35, 35)
		Me.ActionButton12.TabIndex = 102
		Me._toolTip.SetToolTip(Me.ActionButton12, "座標0へ移動")
		Me.ActionButton12.UseVisualStyleBackColor = False
		'
		'cmdReset5
		'
		Me.ActionButton13.BackColor = System.Drawing.SystemColors.Control
		Me.ActionButton13.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActionButton13.Enabled = False
		Me.ActionButton13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ActionButton13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ActionButton13.Image = CType(resources.GetObject("cmdReset5.Image"), System.Drawing.Image)
		Me.ActionButton13.Location = New System.Drawing.Point(602, 431)
		Me.ActionButton13.Name = "cmdReset5"
		Me.ActionButton13.Size = New System.Drawing.Size(35, 35)
		Me.ActionButton13.TabIndex = 101
		Me._toolTip.SetToolTip(Me.ActionButton13, "論理原点設定")
		Me.ActionButton13.UseVisualStyleBackColor = False
		'
		'cmdReturnH6
		'
		Me.ClickButton04.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton04.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton04.Enabled = False
		Me.ClickButton04.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton04.Image = CType(resources.GetObject("cmdReturnH6.Image"), System.Drawing.Image)
		Me.ClickButton04.Location = New System.Drawing.Point(1093, 91)
		Me.ClickButton04.Name = "cmdReturnH6"
		Me.ClickButton04.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton04.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton04.TabIndex = 121
		Me._toolTip.SetToolTip(Me.ClickButton04, "機械原点復帰")
		Me.ClickButton04.UseVisualStyleBackColor = False
		'
		'cmdReturnR6
		'
		Me.ClickButton05.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton05.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton05.Enabled = False
		Me.ClickButton05.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton05.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton05.Image = CType(resources.GetObject("cmdReturnR6.Image"), System.Drawing.Image)
		Me.ClickButton05.Location = New System.Drawing.Point(1056, 91)
		Me.ClickButton05.Name = "cmdReturnR6"
		Me.ClickButton05.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton05.TabIndex = 120
		Me._toolTip.SetToolTip(Me.ClickButton05, "座標0へ移動")
		Me.ClickButton05.UseVisualStyleBackColor = False
		'
		'cmdReset6
		'
		Me.ClickButton06.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton06.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton06.Enabled = False
		Me.ClickButton06.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton06.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton06.Image = CType(resources.GetObject("cmdReset6.Image"), System.Drawing.Image)
		Me.ClickButton06.Location = New System.Drawing.Point(1019, 91)
		Me.ClickButton06.Name = "cmdReset6"
		Me.ClickButton06.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton06.TabIndex = 119
		Me._toolTip.SetToolTip(Me.ClickButton06, "論理原点設定")
		Me.ClickButton06.UseVisualStyleBackColor = False
		'
		'cmdReturnH7
		'
		Me.ClickButton102.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton102.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton102.Enabled = False
		Me.ClickButton102.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton102.Image = CType(resources.GetObject("cmdReturnH7.Image"), System.Drawing.Image)
		Me.ClickButton102.Location = New System.Drawing.Point(1093, 261)
		Me.ClickButton102.Name = "cmdReturnH7"
		Me.ClickButton102.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton102.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton102.TabIndex = 139
		Me._toolTip.SetToolTip(Me.ClickButton102, "機械原点復帰")
		Me.ClickButton102.UseVisualStyleBackColor = False
		'
		'cmdReturnR7
		'
		Me.ClickButton112.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton112.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton112.Enabled = False
		Me.ClickButton112.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton112.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton112.Image = CType(resources.GetObject("cmdReturnR7.Image"), System.Drawing.Image)
		Me.ClickButton112.Location = New System.Drawing.Point(1056, 261)
		Me.ClickButton112.Name = "cmdReturnR7"
		Me.ClickButton112.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton112.TabIndex = 138
		Me._toolTip.SetToolTip(Me.ClickButton112, "座標0へ移動")
		Me.ClickButton112.UseVisualStyleBackColor = False
		'
		'cmdReset7
		'
		Me.ClickButton122.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton122.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton122.Enabled = False
		Me.ClickButton122.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton122.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton122.Image = CType(resources.GetObject("cmdReset7.Image"), System.Drawing.Image)
		Me.ClickButton122.Location = New System.Drawing.Point(1019, 261)
		Me.ClickButton122.Name = "cmdReset7"
		Me.ClickButton122.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton122.TabIndex = 137
		Me._toolTip.SetToolTip(Me.ClickButton122, "論理原点設定")
		Me.ClickButton122.UseVisualStyleBackColor = False
		'
		'cmdReturnH8
		'
		Me.ClickButton162.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton162.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton162.Enabled = False
		Me.ClickButton162.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton162.Image = CType(resources.GetObject("cmdReturnH8.Image"), System.Drawing.Image)
		Me.ClickButton162.Location = New System.Drawing.Point(1093, 431)
		Me.ClickButton162.Name = "cmdReturnH8"
		Me.ClickButton162.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton162.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton162.TabIndex = 157
		Me._toolTip.SetToolTip(Me.ClickButton162, "機械原点復帰")
		Me.ClickButton162.UseVisualStyleBackColor = False
		'
		'cmdReturnR8
		'
		Me.ClickButton172.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton172.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton172.Enabled = False
		Me.ClickButton172.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton172.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton172.Image = CType(resources.GetObject("cmdReturnR8.Image"), System.Drawing.Image)
		Me.ClickButton172.Location = New System.Drawing.Point(1056, 431)
		Me.ClickButton172.Name = "cmdReturnR8"
		Me.ClickButton172.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton172.TabIndex = 156
		Me._toolTip.SetToolTip(Me.ClickButton172, "座標0へ移動")
		Me.ClickButton172.UseVisualStyleBackColor = False
		'
		'cmdReset8
		'
		Me.ClickButton182.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton182.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton182.Enabled = False
		Me.ClickButton182.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton182.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton182.Image = CType(resources.GetObject("cmdReset8.Image"), System.Drawing.Image)
		Me.ClickButton182.Location = New System.Drawing.Point(1019, 431)
		Me.ClickButton182.Name = "cmdReset8"
		Me.ClickButton182.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton182.TabIndex = 155
		Me._toolTip.SetToolTip(Me.ClickButton182, "論理原点設定")
		Me.ClickButton182.UseVisualStyleBackColor = False
		'
		'cmdExcelNewBook
		'
		Me.cmdExcelNewBook.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExcelNewBook.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExcelNewBook.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExcelNewBook.Location = New System.Drawing.Point(186, 40)
		Me.cmdExcelNewBook.Name = "cmdExcelNewBook"
		Me.cmdExcelNewBook.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExcelNewBook.Size = New System.Drawing.Size(81, 28)
		Me.cmdExcelNewBook.TabIndex = 61
		Me.cmdExcelNewBook.Text = "新規(&N)"
		Me._toolTip.SetToolTip(Me.cmdExcelNewBook, "出力用に新しいExcelファイルを開きます。")
		Me.cmdExcelNewBook.UseVisualStyleBackColor = False
		'
		'cmdExcelOpenBook
		'
		Me.cmdExcelOpenBook.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExcelOpenBook.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExcelOpenBook.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExcelOpenBook.Location = New System.Drawing.Point(99, 40)
		Me.cmdExcelOpenBook.Name = "cmdExcelOpenBook"
		Me.cmdExcelOpenBook.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExcelOpenBook.Size = New System.Drawing.Size(81, 28)
		Me.cmdExcelOpenBook.TabIndex = 58
		Me.cmdExcelOpenBook.Text = "開く(&O)"
		Me._toolTip.SetToolTip(Me.cmdExcelOpenBook, "出力用に既存のExcelファイルを開きます。")
		Me.cmdExcelOpenBook.UseVisualStyleBackColor = False
		'
		'cmdSetPosition2
		'
		Me.ClickButton1.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton1.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton1.Enabled = False
		Me.ClickButton1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton1.Location = New System.Drawing.Point(336, 431)
		Me.ClickButton1.Name = "cmdSetPosition2"
		Me.ClickButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton1.Size = New System.Drawing.Size(74, 35)
		Me.ClickButton1.TabIndex = 51
		Me.ClickButton1.Text = "座標置換"
		Me.ClickButton1.UseVisualStyleBackColor = False
		'
		'cmdSetPosition1
		'
		Me.ClickButton2.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton2.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton2.Enabled = False
		Me.ClickButton2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton2.Location = New System.Drawing.Point(336, 261)
		Me.ClickButton2.Name = "cmdSetPosition1"
		Me.ClickButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton2.Size = New System.Drawing.Size(74, 35)
		Me.ClickButton2.TabIndex = 33
		Me.ClickButton2.Text = "座標置換"
		Me.ClickButton2.UseVisualStyleBackColor = False
		'
		'cmdSetPosition0
		'
		Me.ClickButton3.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton3.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton3.Enabled = False
		Me.ClickButton3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ClickButton3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton3.Location = New System.Drawing.Point(336, 91)
		Me.ClickButton3.Name = "cmdSetPosition0"
		Me.ClickButton3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton3.Size = New System.Drawing.Size(74, 35)
		Me.ClickButton3.TabIndex = 15
		Me.ClickButton3.Text = "座標置換"
		Me.ClickButton3.UseVisualStyleBackColor = False
		'
		'cmdOutputXYZ
		'
		Me.cmdOutputXYZ.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOutputXYZ.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOutputXYZ.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOutputXYZ.Location = New System.Drawing.Point(289, 559)
		Me.cmdOutputXYZ.Name = "cmdOutputXYZ"
		Me.cmdOutputXYZ.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOutputXYZ.Size = New System.Drawing.Size(121, 33)
		Me.cmdOutputXYZ.TabIndex = 164
		Me.cmdOutputXYZ.Text = "座標出力(&O)"
		Me.cmdOutputXYZ.UseVisualStyleBackColor = False
		'
		'fraOutputTo
		'
		Me.ModeGroupBox.BackColor = System.Drawing.SystemColors.Control
		Me.ModeGroupBox.Controls.Add(Me.cmdExcelNewBook)
		Me.ModeGroupBox.Controls.Add(Me.cmdExcelOpenBook)
		Me.ModeGroupBox.Controls.Add(Me.ModeRadioButton1)
		Me.ModeGroupBox.Controls.Add(Me.ModeRadioButton2)
		Me.ModeGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ModeGroupBox.Location = New System.Drawing.Point(12, 511)
		Me.ModeGroupBox.Name = "fraOutputTo"
		Me.ModeGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ModeGroupBox.Size = New System.Drawing.Size(274, 81)
		Me.ModeGroupBox.TabIndex = 162
		Me.ModeGroupBox.TabStop = False
		Me.ModeGroupBox.Text = "出力先"
		'
		'optOutputTo1
		'
		Me.ModeRadioButton1.BackColor = System.Drawing.SystemColors.Control
		Me.ModeRadioButton1.Cursor = System.Windows.Forms.Cursors.Default
		Me.ModeRadioButton1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ModeRadioButton1.Location = New System.Drawing.Point(8, 48)
		Me.ModeRadioButton1.Name = "optOutputTo1"
		Me.ModeRadioButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ModeRadioButton1.Size = New System.Drawing.Size(81, 20)
		Me.ModeRadioButton1.TabIndex = 57
		Me.ModeRadioButton1.TabStop = True
		Me.ModeRadioButton1.Text = "Excel"
		Me.ModeRadioButton1.UseVisualStyleBackColor = False
		'
		'optOutputTo0
		'
		Me.ModeRadioButton2.BackColor = System.Drawing.SystemColors.Control
		Me.ModeRadioButton2.Checked = True
		Me.ModeRadioButton2.Cursor = System.Windows.Forms.Cursors.Default
		Me.ModeRadioButton2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ModeRadioButton2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ModeRadioButton2.Location = New System.Drawing.Point(8, 22)
		Me.ModeRadioButton2.Name = "optOutputTo0"
		Me.ModeRadioButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ModeRadioButton2.Size = New System.Drawing.Size(89, 20)
		Me.ModeRadioButton2.TabIndex = 56
		Me.ModeRadioButton2.TabStop = True
		Me.ModeRadioButton2.Text = "CP700Tool"
		Me.ModeRadioButton2.UseVisualStyleBackColor = False
		'
		'tmrDummy
		'
		Me.PollTimer.Interval = 1
		'
		'cmdStop3
		'
		Me.ClickButton7.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton7.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton7.Enabled = False
		Me.ClickButton7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton7.Image = CType(resources.GetObject("cmdStop3.Image"), System.Drawing.Image)
		Me.ClickButton7.Location = New System.Drawing.Point(713, 91)
		Me.ClickButton7.Name = "cmdStop3"
		Me.ClickButton7.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton7.TabIndex = 68
		Me.ClickButton7.UseVisualStyleBackColor = False
		'
		'cmdBlockMove7
		'
		Me.ClickButton8.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton8.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton8.Enabled = False
		Me.ClickButton8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton8.Image = CType(resources.GetObject("cmdBlockMove7.Image"), System.Drawing.Image)
		Me.ClickButton8.Location = New System.Drawing.Point(562, 91)
		Me.ClickButton8.Name = "cmdBlockMove7"
		Me.ClickButton8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton8.Size = New System.Drawing.Size(34, 35)
		Me.ClickButton8.TabIndex = 64
		Me.ClickButton8.UseVisualStyleBackColor = False
		'
		'cmdBlockMove6
		'
		Me.ClickButton9.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton9.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton9.Enabled = False
		Me.ClickButton9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton9.Image = CType(resources.GetObject("cmdBlockMove6.Image"), System.Drawing.Image)
		Me.ClickButton9.Location = New System.Drawing.Point(432, 91)
		Me.ClickButton9.Name = "cmdBlockMove6"
		Me.ClickButton9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton9.Size = New System.Drawing.Size(34, 35)
		Me.ClickButton9.TabIndex = 63
		Me.ClickButton9.UseVisualStyleBackColor = False
		'
		'txtBlockMoveSize3
		'
		Me.ValidatedTextBox1.AcceptsReturn = True
		Me.ValidatedTextBox1.BackColor = System.Drawing.SystemColors.Window
		Me.ValidatedTextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ValidatedTextBox1.Enabled = False
		Me.ValidatedTextBox1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ValidatedTextBox1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ValidatedTextBox1.Location = New System.Drawing.Point(469, 91)
		Me.ValidatedTextBox1.MaxLength = 7
		Me.ValidatedTextBox1.Multiline = True
		Me.ValidatedTextBox1.Name = "txtBlockMoveSize3"
		Me.ValidatedTextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ValidatedTextBox1.Size = New System.Drawing.Size(91, 34)
		Me.ValidatedTextBox1.TabIndex = 62
		Me.ValidatedTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cmdMoveB15
		'
		Me.HoldButton1.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton1.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton1.Enabled = False
		Me.HoldButton1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton1.Image = CType(resources.GetObject("cmdMoveB15.Image"), System.Drawing.Image)
		Me.HoldButton1.Location = New System.Drawing.Point(713, 40)
		Me.HoldButton1.Name = "cmdMoveB15"
		Me.HoldButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton1.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton1.TabIndex = 61
		Me.HoldButton1.UseVisualStyleBackColor = False
		'
		'cmdMoveB14
		'
		Me.HoldButton2.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton2.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton2.Enabled = False
		Me.HoldButton2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton2.Image = CType(resources.GetObject("cmdMoveB14.Image"), System.Drawing.Image)
		Me.HoldButton2.Location = New System.Drawing.Point(676, 40)
		Me.HoldButton2.Name = "cmdMoveB14"
		Me.HoldButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton2.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton2.TabIndex = 60
		Me.HoldButton2.UseVisualStyleBackColor = False
		'
		'cmdMoveB13
		'
		Me.HoldButton3.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton3.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton3.Enabled = False
		Me.HoldButton3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton3.Image = CType(resources.GetObject("cmdMoveB13.Image"), System.Drawing.Image)
		Me.HoldButton3.Location = New System.Drawing.Point(639, 40)
		Me.HoldButton3.Name = "cmdMoveB13"
		Me.HoldButton3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton3.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton3.TabIndex = 59
		Me.HoldButton3.UseVisualStyleBackColor = False
		'
		'cmdMoveB12
		'
		Me.HoldButton4.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton4.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton4.Enabled = False
		Me.HoldButton4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton4.Image = CType(resources.GetObject("cmdMoveB12.Image"), System.Drawing.Image)
		Me.HoldButton4.Location = New System.Drawing.Point(602, 40)
		Me.HoldButton4.Name = "cmdMoveB12"
		Me.HoldButton4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton4.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton4.TabIndex = 58
		Me.HoldButton4.UseVisualStyleBackColor = False
		'
		'cmdMoveF15
		'
		Me.HoldButton5.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton5.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton5.Enabled = False
		Me.HoldButton5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton5.Image = CType(resources.GetObject("cmdMoveF15.Image"), System.Drawing.Image)
		Me.HoldButton5.Location = New System.Drawing.Point(432, 40)
		Me.HoldButton5.Name = "cmdMoveF15"
		Me.HoldButton5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton5.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton5.TabIndex = 54
		Me.HoldButton5.UseVisualStyleBackColor = False
		'
		'cmdMoveF14
		'
		Me.HoldButton6.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton6.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton6.Enabled = False
		Me.HoldButton6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton6.Image = CType(resources.GetObject("cmdMoveF14.Image"), System.Drawing.Image)
		Me.HoldButton6.Location = New System.Drawing.Point(469, 40)
		Me.HoldButton6.Name = "cmdMoveF14"
		Me.HoldButton6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton6.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton6.TabIndex = 55
		Me.HoldButton6.UseVisualStyleBackColor = False
		'
		'cmdMoveF13
		'
		Me.HoldButton7.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton7.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton7.Enabled = False
		Me.HoldButton7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton7.Image = CType(resources.GetObject("cmdMoveF13.Image"), System.Drawing.Image)
		Me.HoldButton7.Location = New System.Drawing.Point(506, 40)
		Me.HoldButton7.Name = "cmdMoveF13"
		Me.HoldButton7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton7.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton7.TabIndex = 56
		Me.HoldButton7.UseVisualStyleBackColor = False
		'
		'cmdMoveF12
		'
		Me.HoldButton8.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton8.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton8.Enabled = False
		Me.HoldButton8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton8.Image = CType(resources.GetObject("cmdMoveF12.Image"), System.Drawing.Image)
		Me.HoldButton8.Location = New System.Drawing.Point(543, 40)
		Me.HoldButton8.Name = "cmdMoveF12"
		Me.HoldButton8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton8.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton8.TabIndex = 57
		Me.HoldButton8.UseVisualStyleBackColor = False
		'
		'cmdMoveB11
		'
		Me.HoldButton9.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton9.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton9.Enabled = False
		Me.HoldButton9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton9.Image = CType(resources.GetObject("cmdMoveB11.Image"), System.Drawing.Image)
		Me.HoldButton9.Location = New System.Drawing.Point(293, 382)
		Me.HoldButton9.Name = "cmdMoveB11"
		Me.HoldButton9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton9.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton9.TabIndex = 43
		Me.HoldButton9.UseVisualStyleBackColor = False
		'
		'cmdMoveB10
		'
		Me.HoldButton10.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton10.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton10.Enabled = False
		Me.HoldButton10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton10.Image = CType(resources.GetObject("cmdMoveB10.Image"), System.Drawing.Image)
		Me.HoldButton10.Location = New System.Drawing.Point(256, 382)
		Me.HoldButton10.Name = "cmdMoveB10"
		Me.HoldButton10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton10.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton10.TabIndex = 42
		Me.HoldButton10.UseVisualStyleBackColor = False
		'
		'cmdMoveB9
		'
		Me.HoldButton11.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton11.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton11.Enabled = False
		Me.HoldButton11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton11.Image = CType(resources.GetObject("cmdMoveB9.Image"), System.Drawing.Image)
		Me.HoldButton11.Location = New System.Drawing.Point(219, 382)
		Me.HoldButton11.Name = "cmdMoveB9"
		Me.HoldButton11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton11.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton11.TabIndex = 41
		Me.HoldButton11.UseVisualStyleBackColor = False
		'
		'cmdMoveB8
		'
		Me.HoldButton12.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton12.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton12.Enabled = False
		Me.HoldButton12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton12.Image = CType(resources.GetObject("cmdMoveB8.Image"), System.Drawing.Image)
		Me.HoldButton12.Location = New System.Drawing.Point(182, 382)
		Me.HoldButton12.Name = "cmdMoveB8"
		Me.HoldButton12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton12.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton12.TabIndex = 40
		Me.HoldButton12.UseVisualStyleBackColor = False
		'
		'cmdMoveF11
		'
		Me.HoldButton13.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton13.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton13.Enabled = False
		Me.HoldButton13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton13.Image = CType(resources.GetObject("cmdMoveF11.Image"), System.Drawing.Image)
		Me.HoldButton13.Location = New System.Drawing.Point(12, 382)
		Me.HoldButton13.Name = "cmdMoveF11"
		Me.HoldButton13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton13.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton13.TabIndex = 36
		Me.HoldButton13.UseVisualStyleBackColor = False
		'
		'cmdMoveF10
		'
		Me.HoldButton14.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton14.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton14.Enabled = False
		Me.HoldButton14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton14.Image = CType(resources.GetObject("cmdMoveF10.Image"), System.Drawing.Image)
		Me.HoldButton14.Location = New System.Drawing.Point(49, 382)
		Me.HoldButton14.Name = "cmdMoveF10"
		Me.HoldButton14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton14.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton14.TabIndex = 37
		Me.HoldButton14.UseVisualStyleBackColor = False
		'
		'cmdMoveF9
		'
		Me.HoldButton15.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton15.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton15.Enabled = False
		Me.HoldButton15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton15.Image = CType(resources.GetObject("cmdMoveF9.Image"), System.Drawing.Image)
		Me.HoldButton15.Location = New System.Drawing.Point(86, 382)
		Me.HoldButton15.Name = "cmdMoveF9"
		Me.HoldButton15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton15.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton15.TabIndex = 38
		Me.HoldButton15.UseVisualStyleBackColor = False
		'
		'cmdMoveF8
		'
		Me.HoldButton16.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton16.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton16.Enabled = False
		Me.HoldButton16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton16.Image = CType(resources.GetObject("cmdMoveF8.Image"), System.Drawing.Image)
		Me.HoldButton16.Location = New System.Drawing.Point(123, 382)
		Me.HoldButton16.Name = "cmdMoveF8"
		Me.HoldButton16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton16.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton16.TabIndex = 39
		Me.HoldButton16.UseVisualStyleBackColor = False
		'
		'cmdStop2
		'
		Me.ClickButton13.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton13.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton13.Enabled = False
		Me.ClickButton13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton13.Image = CType(resources.GetObject("cmdStop2.Image"), System.Drawing.Image)
		Me.ClickButton13.Location = New System.Drawing.Point(293, 431)
		Me.ClickButton13.Name = "cmdStop2"
		Me.ClickButton13.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton13.TabIndex = 50
		Me.ClickButton13.UseVisualStyleBackColor = False
		'
		'cmdBlockMove5
		'
		Me.ClickButton14.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton14.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton14.Enabled = False
		Me.ClickButton14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton14.Image = CType(resources.GetObject("cmdBlockMove5.Image"), System.Drawing.Image)
		Me.ClickButton14.Location = New System.Drawing.Point(142, 431)
		Me.ClickButton14.Name = "cmdBlockMove5"
		Me.ClickButton14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton14.Size = New System.Drawing.Size(34, 35)
		Me.ClickButton14.TabIndex = 46
		Me.ClickButton14.UseVisualStyleBackColor = False
		'
		'cmdBlockMove4
		'
		Me.ClickButton15.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton15.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton15.Enabled = False
		Me.ClickButton15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton15.Image = CType(resources.GetObject("cmdBlockMove4.Image"), System.Drawing.Image)
		Me.ClickButton15.Location = New System.Drawing.Point(12, 431)
		Me.ClickButton15.Name = "cmdBlockMove4"
		Me.ClickButton15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton15.Size = New System.Drawing.Size(34, 35)
		Me.ClickButton15.TabIndex = 45
		Me.ClickButton15.UseVisualStyleBackColor = False
		'
		'txtBlockMoveSize2
		'
		Me.ValidatedTextBox2.AcceptsReturn = True
		Me.ValidatedTextBox2.BackColor = System.Drawing.SystemColors.Window
		Me.ValidatedTextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ValidatedTextBox2.Enabled = False
		Me.ValidatedTextBox2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ValidatedTextBox2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ValidatedTextBox2.Location = New System.Drawing.Point(49, 431)
		Me.ValidatedTextBox2.MaxLength = 7
		Me.ValidatedTextBox2.Multiline = True
		Me.ValidatedTextBox2.Name = "txtBlockMoveSize2"
		Me.ValidatedTextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ValidatedTextBox2.Size = New System.Drawing.Size(91, 34)
		Me.ValidatedTextBox2.TabIndex = 44
		Me.ValidatedTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtBlockMoveSize1
		'
		Me.ValidatedTextBox3.AcceptsReturn = True
		Me.ValidatedTextBox3.BackColor = System.Drawing.SystemColors.Window
		Me.ValidatedTextBox3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ValidatedTextBox3.Enabled = False
		Me.ValidatedTextBox3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ValidatedTextBox3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ValidatedTextBox3.Location = New System.Drawing.Point(49, 261)
		Me.ValidatedTextBox3.MaxLength = 7
		Me.ValidatedTextBox3.Multiline = True
		Me.ValidatedTextBox3.Name = "txtBlockMoveSize1"
		Me.ValidatedTextBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ValidatedTextBox3.Size = New System.Drawing.Size(91, 34)
		Me.ValidatedTextBox3.TabIndex = 26
		Me.ValidatedTextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cmdBlockMove2
		'
		Me.ClickButton22.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton22.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton22.Enabled = False
		Me.ClickButton22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton22.Image = CType(resources.GetObject("cmdBlockMove2.Image"), System.Drawing.Image)
		Me.ClickButton22.Location = New System.Drawing.Point(12, 261)
		Me.ClickButton22.Name = "cmdBlockMove2"
		Me.ClickButton22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton22.Size = New System.Drawing.Size(34, 35)
		Me.ClickButton22.TabIndex = 27
		Me.ClickButton22.UseVisualStyleBackColor = False
		'
		'cmdBlockMove3
		'
		Me.ClickButton23.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton23.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton23.Enabled = False
		Me.ClickButton23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton23.Image = CType(resources.GetObject("cmdBlockMove3.Image"), System.Drawing.Image)
		Me.ClickButton23.Location = New System.Drawing.Point(142, 261)
		Me.ClickButton23.Name = "cmdBlockMove3"
		Me.ClickButton23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton23.Size = New System.Drawing.Size(34, 35)
		Me.ClickButton23.TabIndex = 28
		Me.ClickButton23.UseVisualStyleBackColor = False
		'
		'cmdStop1
		'
		Me.ClickButton24.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton24.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton24.Enabled = False
		Me.ClickButton24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton24.Image = CType(resources.GetObject("cmdStop1.Image"), System.Drawing.Image)
		Me.ClickButton24.Location = New System.Drawing.Point(293, 261)
		Me.ClickButton24.Name = "cmdStop1"
		Me.ClickButton24.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton24.TabIndex = 32
		Me.ClickButton24.UseVisualStyleBackColor = False
		'
		'cmdStop0
		'
		Me.ClickButton25.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton25.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton25.Enabled = False
		Me.ClickButton25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton25.Image = CType(resources.GetObject("cmdStop0.Image"), System.Drawing.Image)
		Me.ClickButton25.Location = New System.Drawing.Point(293, 91)
		Me.ClickButton25.Name = "cmdStop0"
		Me.ClickButton25.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton25.TabIndex = 14
		Me.ClickButton25.UseVisualStyleBackColor = False
		'
		'cmdBlockMove1
		'
		Me.ClickButton26.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton26.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton26.Enabled = False
		Me.ClickButton26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton26.Image = CType(resources.GetObject("cmdBlockMove1.Image"), System.Drawing.Image)
		Me.ClickButton26.Location = New System.Drawing.Point(142, 91)
		Me.ClickButton26.Name = "cmdBlockMove1"
		Me.ClickButton26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton26.Size = New System.Drawing.Size(34, 35)
		Me.ClickButton26.TabIndex = 10
		Me.ClickButton26.UseVisualStyleBackColor = False
		'
		'cmdBlockMove0
		'
		Me.ClickButton27.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton27.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton27.Enabled = False
		Me.ClickButton27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton27.Image = CType(resources.GetObject("cmdBlockMove0.Image"), System.Drawing.Image)
		Me.ClickButton27.Location = New System.Drawing.Point(12, 91)
		Me.ClickButton27.Name = "cmdBlockMove0"
		Me.ClickButton27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton27.Size = New System.Drawing.Size(34, 35)
		Me.ClickButton27.TabIndex = 9
		Me.ClickButton27.UseVisualStyleBackColor = False
		'
		'txtBlockMoveSize0
		'
		Me.ValidatedTextBox4.AcceptsReturn = True
		Me.ValidatedTextBox4.BackColor = System.Drawing.SystemColors.Window
		Me.ValidatedTextBox4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ValidatedTextBox4.Enabled = False
		Me.ValidatedTextBox4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ValidatedTextBox4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ValidatedTextBox4.Location = New System.Drawing.Point(49, 91)
		Me.ValidatedTextBox4.MaxLength = 7
		Me.ValidatedTextBox4.Multiline = True
		Me.ValidatedTextBox4.Name = "txtBlockMoveSize0"
		Me.ValidatedTextBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ValidatedTextBox4.Size = New System.Drawing.Size(91, 34)
		Me.ValidatedTextBox4.TabIndex = 8
		Me.ValidatedTextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cmdMoveF0
		'
		Me.HoldButton17.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton17.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton17.Enabled = False
		Me.HoldButton17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton17.Image = CType(resources.GetObject("cmdMoveF0.Image"), System.Drawing.Image)
		Me.HoldButton17.Location = New System.Drawing.Point(123, 40)
		Me.HoldButton17.Name = "cmdMoveF0"
		Me.HoldButton17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton17.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton17.TabIndex = 3
		Me.HoldButton17.UseVisualStyleBackColor = False
		'
		'cmdMoveF1
		'
		Me.HoldButton18.BackColor = System.Drawing.SystemColors.Control
		Me.HoldButton18.Cursor = System.Windows.Forms.Cursors.Default
		Me.HoldButton18.Enabled = False
		Me.HoldButton18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HoldButton18.Image = Global.CP700Tool.My.Resources.ResourceStrings.L2SpeedImage
		Me.HoldButton18.Location = New System.Drawing.Point(86, 40)
		Me.HoldButton18.Name = "cmdMoveF1"
		Me.HoldButton18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HoldButton18.Size = New System.Drawing.Size(37, 47)
		Me.HoldButton18.TabIndex = 2
		Me.HoldButton18.UseVisualStyleBackColor = False
		'
		'cmdMoveF2
		'
		Me.PadButton1.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton1.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton1.Enabled = False
		Me.PadButton1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton1.Image = Global.CP700Tool.My.Resources.ResourceStrings.L3SpeedImage
		Me.PadButton1.Location = New System.Drawing.Point(49, 40)
		Me.PadButton1.Name = "cmdMoveF2"
		Me.PadButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton1.Size = New System.Drawing.Size(37, 47)
		Me.PadButton1.TabIndex = 1
		Me.PadButton1.UseVisualStyleBackColor = False
		'
		'cmdMoveF3
		'
		Me.PadButton2.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton2.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton2.Enabled = False
		Me.PadButton2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton2.Image = Global.CP700Tool.My.Resources.ResourceStrings.L4SpeedImage
		Me.PadButton2.Location = New System.Drawing.Point(12, 40)
		Me.PadButton2.Name = "cmdMoveF3"
		Me.PadButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton2.Size = New System.Drawing.Size(37, 47)
		Me.PadButton2.TabIndex = 0
		Me.PadButton2.UseVisualStyleBackColor = False
		'
		'cmdMoveB0
		'
		Me.PadButton3.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton3.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton3.Enabled = False
		Me.PadButton3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton3.Image = CType(resources.GetObject("cmdMoveB0.Image"), System.Drawing.Image)
		Me.PadButton3.Location = New System.Drawing.Point(182, 40)
		Me.PadButton3.Name = "cmdMoveB0"
		Me.PadButton3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton3.Size = New System.Drawing.Size(37, 47)
		Me.PadButton3.TabIndex = 4
		Me.PadButton3.UseVisualStyleBackColor = False
		'
		'cmdMoveB1
		'
		Me.PadButton4.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton4.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton4.Enabled = False
		Me.PadButton4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton4.Image = CType(resources.GetObject("cmdMoveB1.Image"), System.Drawing.Image)
		Me.PadButton4.Location = New System.Drawing.Point(219, 40)
		Me.PadButton4.Name = "cmdMoveB1"
		Me.PadButton4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton4.Size = New System.Drawing.Size(37, 47)
		Me.PadButton4.TabIndex = 5
		Me.PadButton4.UseVisualStyleBackColor = False
		'
		'cmdMoveB2
		'
		Me.PadButton5.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton5.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton5.Enabled = False
		Me.PadButton5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton5.Image = CType(resources.GetObject("cmdMoveB2.Image"), System.Drawing.Image)
		Me.PadButton5.Location = New System.Drawing.Point(256, 40)
		Me.PadButton5.Name = "cmdMoveB2"
		Me.PadButton5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton5.Size = New System.Drawing.Size(37, 47)
		Me.PadButton5.TabIndex = 6
		Me.PadButton5.UseVisualStyleBackColor = False
		'
		'cmdMoveB3
		'
		Me.PadButton6.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton6.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton6.Enabled = False
		Me.PadButton6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton6.Image = CType(resources.GetObject("cmdMoveB3.Image"), System.Drawing.Image)
		Me.PadButton6.Location = New System.Drawing.Point(293, 40)
		Me.PadButton6.Name = "cmdMoveB3"
		Me.PadButton6.Size = New System.Drawing.Size(37, 47)
		Me.PadButton6.TabIndex = 7
		Me.PadButton6.UseVisualStyleBackColor = False
		'
		'cmdMoveF7
		'
		Me.PadButton7.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton7.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton7.Enabled = False
		Me.PadButton7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton7.Image = CType(resources.GetObject("cmdMoveF7.Image"), System.Drawing.Image)
		Me.PadButton7.Location = New System.Drawing.Point(12, 211)
		Me.PadButton7.Name = "cmdMoveF7"
		Me.PadButton7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton7.Size = New System.Drawing.Size(37, 47)
		Me.PadButton7.TabIndex = 18
		Me.PadButton7.UseVisualStyleBackColor = False
		'
		'cmdMoveF6
		'
		Me.PadButton8.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton8.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton8.Enabled = False
		Me.PadButton8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton8.Image = CType(resources.GetObject("cmdMoveF6.Image"), System.Drawing.Image)
		Me.PadButton8.Location = New System.Drawing.Point(49, 211)
		Me.PadButton8.Name = "cmdMoveF6"
		Me.PadButton8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton8.Size = New System.Drawing.Size(37, 47)
		Me.PadButton8.TabIndex = 19
		Me.PadButton8.UseVisualStyleBackColor = False
		'
		'cmdMoveF5
		'
		Me.PadButton9.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton9.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton9.Enabled = False
		Me.PadButton9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton9.Image = CType(resources.GetObject("cmdMoveF5.Image"), System.Drawing.Image)
		Me.PadButton9.Location = New System.Drawing.Point(86, 211)
		Me.PadButton9.Name = "cmdMoveF5"
		Me.PadButton9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton9.Size = New System.Drawing.Size(37, 47)
		Me.PadButton9.TabIndex = 20
		Me.PadButton9.UseVisualStyleBackColor = False
		'
		'cmdMoveF4
		'
		Me.PadButton10.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton10.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton10.Enabled = False
		Me.PadButton10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton10.Image = CType(resources.GetObject("cmdMoveF4.Image"), System.Drawing.Image)
		Me.PadButton10.Location = New System.Drawing.Point(123, 211)
		Me.PadButton10.Name = "cmdMoveF4"
		Me.PadButton10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton10.Size = New System.Drawing.Size(37, 47)
		Me.PadButton10.TabIndex = 21
		Me.PadButton10.UseVisualStyleBackColor = False
		'
		'cmdMoveB4
		'
		Me.PadButton11.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton11.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton11.Enabled = False
		Me.PadButton11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton11.Image = CType(resources.GetObject("cmdMoveB4.Image"), System.Drawing.Image)
		Me.PadButton11.Location = New System.Drawing.Point(182, 211)
		Me.PadButton11.Name = "cmdMoveB4"
		Me.PadButton11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton11.Size = New System.Drawing.Size(37, 47)
		Me.PadButton11.TabIndex = 22
		Me.PadButton11.UseVisualStyleBackColor = False
		'
		'cmdMoveB5
		'
		Me.PadButton12.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton12.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton12.Enabled = False
		Me.PadButton12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton12.Image = CType(resources.GetObject("cmdMoveB5.Image"), System.Drawing.Image)
		Me.PadButton12.Location = New System.Drawing.Point(219, 211)
		Me.PadButton12.Name = "cmdMoveB5"
		Me.PadButton12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton12.Size = New System.Drawing.Size(37, 47)
		Me.PadButton12.TabIndex = 23
		Me.PadButton12.UseVisualStyleBackColor = False
		'
		'cmdMoveB6
		'
		Me.PadButton13.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton13.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton13.Enabled = False
		Me.PadButton13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton13.Image = CType(resources.GetObject("cmdMoveB6.Image"), System.Drawing.Image)
		Me.PadButton13.Location = New System.Drawing.Point(256, 211)
		Me.PadButton13.Name = "cmdMoveB6"
		Me.PadButton13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton13.Size = New System.Drawing.Size(37, 47)
		Me.PadButton13.TabIndex = 24
		Me.PadButton13.UseVisualStyleBackColor = False
		'
		'cmdMoveB7
		'
		Me.PadButton14.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton14.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton14.Enabled = False
		Me.PadButton14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton14.Image = CType(resources.GetObject("cmdMoveB7.Image"), System.Drawing.Image)
		Me.PadButton14.Location = New System.Drawing.Point(293, 211)
		Me.PadButton14.Name = "cmdMoveB7"
		Me.PadButton14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton14.Size = New System.Drawing.Size(37, 47)
		Me.PadButton14.TabIndex = 25
		Me.PadButton14.UseVisualStyleBackColor = False
		'
		'lblUnit2
		'
		Me.DisplayLabel1.BackColor = System.Drawing.SystemColors.Window
		Me.DisplayLabel1.Cursor = System.Windows.Forms.Cursors.Default
		Me.DisplayLabel1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DisplayLabel1.Location = New System.Drawing.Point(252, 471)
		Me.DisplayLabel1.Name = "lblUnit2"
		Me.DisplayLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DisplayLabel1.Size = New System.Drawing.Size(78, 27)
		Me.DisplayLabel1.TabIndex = 53
		'
		'lblPosition2
		'
		Me.DisplayLabel2.BackColor = System.Drawing.SystemColors.Window
		Me.DisplayLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.DisplayLabel2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DisplayLabel2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DisplayLabel2.Location = New System.Drawing.Point(12, 471)
		Me.DisplayLabel2.Name = "lblPosition2"
		Me.DisplayLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DisplayLabel2.Size = New System.Drawing.Size(232, 27)
		Me.DisplayLabel2.TabIndex = 52
		Me.DisplayLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblPosition1
		'
		Me.DisplayLabel3.BackColor = System.Drawing.SystemColors.Window
		Me.DisplayLabel3.Cursor = System.Windows.Forms.Cursors.Default
		Me.DisplayLabel3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DisplayLabel3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DisplayLabel3.Location = New System.Drawing.Point(12, 301)
		Me.DisplayLabel3.Name = "lblPosition1"
		Me.DisplayLabel3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DisplayLabel3.Size = New System.Drawing.Size(232, 27)
		Me.DisplayLabel3.TabIndex = 34
		Me.DisplayLabel3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblUnit1
		'
		Me.DisplayLabel4.BackColor = System.Drawing.SystemColors.Window
		Me.DisplayLabel4.Cursor = System.Windows.Forms.Cursors.Default
		Me.DisplayLabel4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DisplayLabel4.Location = New System.Drawing.Point(252, 301)
		Me.DisplayLabel4.Name = "lblUnit1"
		Me.DisplayLabel4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DisplayLabel4.Size = New System.Drawing.Size(78, 27)
		Me.DisplayLabel4.TabIndex = 35
		'
		'lblUnit0
		'
		Me.DisplayLabel5.BackColor = System.Drawing.SystemColors.Window
		Me.DisplayLabel5.Cursor = System.Windows.Forms.Cursors.Default
		Me.DisplayLabel5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DisplayLabel5.Location = New System.Drawing.Point(252, 131)
		Me.DisplayLabel5.Name = "lblUnit0"
		Me.DisplayLabel5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DisplayLabel5.Size = New System.Drawing.Size(78, 27)
		Me.DisplayLabel5.TabIndex = 17
		'
		'lblPosition0
		'
		Me.DisplayLabel6.BackColor = System.Drawing.SystemColors.Window
		Me.DisplayLabel6.Cursor = System.Windows.Forms.Cursors.Default
		Me.DisplayLabel6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DisplayLabel6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DisplayLabel6.Location = New System.Drawing.Point(12, 131)
		Me.DisplayLabel6.Name = "lblPosition0"
		Me.DisplayLabel6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DisplayLabel6.Size = New System.Drawing.Size(232, 27)
		Me.DisplayLabel6.TabIndex = 16
		Me.DisplayLabel6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblUnit3
		'
		Me.DisplayLabel7.BackColor = System.Drawing.SystemColors.Window
		Me.DisplayLabel7.Cursor = System.Windows.Forms.Cursors.Default
		Me.DisplayLabel7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DisplayLabel7.Location = New System.Drawing.Point(672, 131)
		Me.DisplayLabel7.Name = "lblUnit3"
		Me.DisplayLabel7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DisplayLabel7.Size = New System.Drawing.Size(78, 27)
		Me.DisplayLabel7.TabIndex = 71
		'
		'lblPosition3
		'
		Me.DisplayLabel8.BackColor = System.Drawing.SystemColors.Window
		Me.DisplayLabel8.Cursor = System.Windows.Forms.Cursors.Default
		Me.DisplayLabel8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DisplayLabel8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DisplayLabel8.Location = New System.Drawing.Point(432, 131)
		Me.DisplayLabel8.Name = "lblPosition3"
		Me.DisplayLabel8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DisplayLabel8.Size = New System.Drawing.Size(232, 27)
		Me.DisplayLabel8.TabIndex = 70
		Me.DisplayLabel8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblUnit4
		'
		Me.DisplayLabel9.BackColor = System.Drawing.SystemColors.Window
		Me.DisplayLabel9.Cursor = System.Windows.Forms.Cursors.Default
		Me.DisplayLabel9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DisplayLabel9.Location = New System.Drawing.Point(672, 301)
		Me.DisplayLabel9.Name = "lblUnit4"
		Me.DisplayLabel9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DisplayLabel9.Size = New System.Drawing.Size(78, 27)
		Me.DisplayLabel9.TabIndex = 89
		'
		'lblPosition4
		'
		Me.DisplayLabel10.BackColor = System.Drawing.SystemColors.Window
		Me.DisplayLabel10.Cursor = System.Windows.Forms.Cursors.Default
		Me.DisplayLabel10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DisplayLabel10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DisplayLabel10.Location = New System.Drawing.Point(432, 301)
		Me.DisplayLabel10.Name = "lblPosition4"
		Me.DisplayLabel10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DisplayLabel10.Size = New System.Drawing.Size(232, 27)
		Me.DisplayLabel10.TabIndex = 88
		Me.DisplayLabel10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdStop4
		'
		Me.ActionButton2.BackColor = System.Drawing.SystemColors.Control
		Me.ActionButton2.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActionButton2.Enabled = False
		Me.ActionButton2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ActionButton2.Image = CType(resources.GetObject("cmdStop4.Image"), System.Drawing.Image)
		Me.ActionButton2.Location = New System.Drawing.Point(713, 261)
		Me.ActionButton2.Name = "cmdStop4"
		Me.ActionButton2.Size = New System.Drawing.Size(35, 35)
		Me.ActionButton2.TabIndex = 86
		Me.ActionButton2.UseVisualStyleBackColor = False
		'
		'cmdBlockMove9
		'
		Me.ActionButton3.BackColor = System.Drawing.SystemColors.Control
		Me.ActionButton3.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActionButton3.Enabled = False
		Me.ActionButton3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ActionButton3.Image = CType(resources.GetObject("cmdBlockMove9.Image"), System.Drawing.Image)
		Me.ActionButton3.Location = New System.Drawing.Point(562, 261)
		Me.ActionButton3.Name = "cmdBlockMove9"
		Me.ActionButton3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ActionButton3.Size = New System.Drawing.Size(34, 35)
		Me.ActionButton3.TabIndex = 82
		Me.ActionButton3.UseVisualStyleBackColor = False
		'
		'cmdBlockMove8
		'
		Me.ActionButton4.BackColor = System.Drawing.SystemColors.Control
		Me.ActionButton4.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActionButton4.Enabled = False
		Me.ActionButton4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ActionButton4.Image = CType(resources.GetObject("cmdBlockMove8.Image"), System.Drawing.Image)
		Me.ActionButton4.Location = New System.Drawing.Point(432, 261)
		Me.ActionButton4.Name = "cmdBlockMove8"
		Me.ActionButton4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ActionButton4.Size = New System.Drawing.Size(34, 35)
		Me.ActionButton4.TabIndex = 81
		Me.ActionButton4.UseVisualStyleBackColor = False
		'
		'txtBlockMoveSize4
		'
		Me.InputBox1.AcceptsReturn = True
		Me.InputBox1.BackColor = System.Drawing.SystemColors.Window
		Me.InputBox1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.InputBox1.Enabled = False
		Me.InputBox1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.InputBox1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.InputBox1.Location = New System.Drawing.Point(469, 261)
		Me.InputBox1.MaxLength = 7
		Me.InputBox1.Multiline = True
		Me.InputBox1.Name = "txtBlockMoveSize4"
		Me.InputBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.InputBox1.Size = New System.Drawing.Size(91, 34)
		Me.InputBox1.TabIndex = 80
		Me.InputBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cmdMoveB19
		'
		Me.PadButton15.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton15.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton15.Enabled = False
		Me.PadButton15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton15.Image = CType(resources.GetObject("cmdMoveB19.Image"), System.Drawing.Image)
		Me.PadButton15.Location = New System.Drawing.Point(713, 211)
		Me.PadButton15.Name = "cmdMoveB19"
		Me.PadButton15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton15.Size = New System.Drawing.Size(37, 47)
		Me.PadButton15.TabIndex = 79
		Me.PadButton15.UseVisualStyleBackColor = False
		'
		'cmdMoveB18
		'
		Me.PadButton16.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton16.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton16.Enabled = False
		Me.PadButton16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton16.Image = CType(resources.GetObject("cmdMoveB18.Image"), System.Drawing.Image)
		Me.PadButton16.Location = New System.Drawing.Point(676, 211)
		Me.PadButton16.Name = "cmdMoveB18"
		Me.PadButton16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton16.Size = New System.Drawing.Size(37, 47)
		Me.PadButton16.TabIndex = 78
		Me.PadButton16.UseVisualStyleBackColor = False
		'
		'cmdMoveB17
		'
		Me.PadButton17.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton17.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton17.Enabled = False
		Me.PadButton17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton17.Image = CType(resources.GetObject("cmdMoveB17.Image"), System.Drawing.Image)
		Me.PadButton17.Location = New System.Drawing.Point(639, 211)
		Me.PadButton17.Name = "cmdMoveB17"
		Me.PadButton17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton17.Size = New System.Drawing.Size(37, 47)
		Me.PadButton17.TabIndex = 77
		Me.PadButton17.UseVisualStyleBackColor = False
		'
		'cmdMoveB16
		'
		Me.PadButton18.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton18.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton18.Enabled = False
		Me.PadButton18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton18.Image = CType(resources.GetObject("cmdMoveB16.Image"), System.Drawing.Image)
		Me.PadButton18.Location = New System.Drawing.Point(602, 211)
		Me.PadButton18.Name = "cmdMoveB16"
		Me.PadButton18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton18.Size = New System.Drawing.Size(37, 47)
		Me.PadButton18.TabIndex = 76
		Me.PadButton18.UseVisualStyleBackColor = False
		'
		'cmdMoveF19
		'
		Me.PadButton19.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton19.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton19.Enabled = False
		Me.PadButton19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton19.Image = CType(resources.GetObject("cmdMoveF19.Image"), System.Drawing.Image)
		Me.PadButton19.Location = New System.Drawing.Point(432, 211)
		Me.PadButton19.Name = "cmdMoveF19"
		Me.PadButton19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton19.Size = New System.Drawing.Size(37, 47)
		Me.PadButton19.TabIndex = 72
		Me.PadButton19.UseVisualStyleBackColor = False
		'
		'cmdMoveF18
		'
		Me.PadButton20.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton20.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton20.Enabled = False
		Me.PadButton20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton20.Image = CType(resources.GetObject("cmdMoveF18.Image"), System.Drawing.Image)
		Me.PadButton20.Location = New System.Drawing.Point(469, 211)
		Me.PadButton20.Name = "cmdMoveF18"
		Me.PadButton20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton20.Size = New System.Drawing.Size(37, 47)
		Me.PadButton20.TabIndex = 73
		Me.PadButton20.UseVisualStyleBackColor = False
		'
		'cmdMoveF17
		'
		Me.PadButton21.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton21.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton21.Enabled = False
		Me.PadButton21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton21.Image = CType(resources.GetObject("cmdMoveF17.Image"), System.Drawing.Image)
		Me.PadButton21.Location = New System.Drawing.Point(506, 211)
		Me.PadButton21.Name = "cmdMoveF17"
		Me.PadButton21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton21.Size = New System.Drawing.Size(37, 47)
		Me.PadButton21.TabIndex = 74
		Me.PadButton21.UseVisualStyleBackColor = False
		'
		'cmdMoveF16
		'
		Me.PadButton22.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton22.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton22.Enabled = False
		Me.PadButton22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton22.Image = CType(resources.GetObject("cmdMoveF16.Image"), System.Drawing.Image)
		Me.PadButton22.Location = New System.Drawing.Point(543, 211)
		Me.PadButton22.Name = "cmdMoveF16"
		Me.PadButton22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton22.Size = New System.Drawing.Size(37, 47)
		Me.PadButton22.TabIndex = 75
		Me.PadButton22.UseVisualStyleBackColor = False
		'
		'lblUnit5
		'
		Me.DisplayLabel11.BackColor = System.Drawing.SystemColors.Window
		Me.DisplayLabel11.Cursor = System.Windows.Forms.Cursors.Default
		Me.DisplayLabel11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DisplayLabel11.Location = New System.Drawing.Point(672, 471)
		Me.DisplayLabel11.Name = "lblUnit5"
		Me.DisplayLabel11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DisplayLabel11.Size = New System.Drawing.Size(78, 27)
		Me.DisplayLabel11.TabIndex = 107
		'
		'lblPosition5
		'
		Me.DisplayLabel12.BackColor = System.Drawing.SystemColors.Window
		Me.DisplayLabel12.Cursor = System.Windows.Forms.Cursors.Default
		Me.DisplayLabel12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DisplayLabel12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DisplayLabel12.Location = New System.Drawing.Point(432, 471)
		Me.DisplayLabel12.Name = "lblPosition5"
		Me.DisplayLabel12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DisplayLabel12.Size = New System.Drawing.Size(232, 27)
		Me.DisplayLabel12.TabIndex = 106
		Me.DisplayLabel12.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdStop5
		'
		Me.ActionButton8.BackColor = System.Drawing.SystemColors.Control
		Me.ActionButton8.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActionButton8.Enabled = False
		Me.ActionButton8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ActionButton8.Image = CType(resources.GetObject("cmdStop5.Image"), System.Drawing.Image)
		Me.ActionButton8.Location = New System.Drawing.Point(713, 431)
		Me.ActionButton8.Name = "cmdStop5"
		Me.ActionButton8.Size = New System.Drawing.Size(35, 35)
		Me.ActionButton8.TabIndex = 104
		Me.ActionButton8.UseVisualStyleBackColor = False
		'
		'cmdBlockMove11
		'
		Me.ActionButton9.BackColor = System.Drawing.SystemColors.Control
		Me.ActionButton9.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActionButton9.Enabled = False
		Me.ActionButton9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ActionButton9.Image = CType(resources.GetObject("cmdBlockMove11.Image"), System.Drawing.Image)
		Me.ActionButton9.Location = New System.Drawing.Point(562, 431)
		Me.ActionButton9.Name = "cmdBlockMove11"
		Me.ActionButton9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ActionButton9.Size = New System.Drawing.Size(34, 35)
		Me.ActionButton9.TabIndex = 100
		Me.ActionButton9.UseVisualStyleBackColor = False
		'
		'cmdBlockMove10
		'
		Me.ActionButton10.BackColor = System.Drawing.SystemColors.Control
		Me.ActionButton10.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActionButton10.Enabled = False
		Me.ActionButton10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ActionButton10.Image = CType(resources.GetObject("cmdBlockMove10.Image"), System.Drawing.Image)
		Me.ActionButton10.Location = New System.Drawing.Point(432, 431)
		Me.ActionButton10.Name = "cmdBlockMove10"
		Me.ActionButton10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ActionButton10.Size = New System.Drawing.Size(34, 35)
		Me.ActionButton10.TabIndex = 99
		Me.ActionButton10.UseVisualStyleBackColor = False
		'
		'txtBlockMoveSize5
		'
		Me.InputBox2.AcceptsReturn = True
		Me.InputBox2.BackColor = System.Drawing.SystemColors.Window
		Me.InputBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.InputBox2.Enabled = False
		Me.InputBox2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.InputBox2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.InputBox2.Location = New System.Drawing.Point(469, 431)
		Me.InputBox2.MaxLength = 7
		Me.InputBox2.Multiline = True
		Me.InputBox2.Name = "txtBlockMoveSize5"
		Me.InputBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.InputBox2.Size = New System.Drawing.Size(91, 34)
		Me.InputBox2.TabIndex = 98
		Me.InputBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cmdMoveB23
		'
		Me.PadButton23.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton23.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton23.Enabled = False
		Me.PadButton23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton23.Image = CType(resources.GetObject("cmdMoveB23.Image"), System.Drawing.Image)
		Me.PadButton23.Location = New System.Drawing.Point(713, 382)
		Me.PadButton23.Name = "cmdMoveB23"
		Me.PadButton23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton23.Size = New System.Drawing.Size(37, 47)
		Me.PadButton23.TabIndex = 97
		Me.PadButton23.UseVisualStyleBackColor = False
		'
		'cmdMoveB22
		'
		Me.PadButton24.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton24.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton24.Enabled = False
		Me.PadButton24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton24.Image = CType(resources.GetObject("cmdMoveB22.Image"), System.Drawing.Image)
		Me.PadButton24.Location = New System.Drawing.Point(676, 382)
		Me.PadButton24.Name = "cmdMoveB22"
		Me.PadButton24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton24.Size = New System.Drawing.Size(37, 47)
		Me.PadButton24.TabIndex = 96
		Me.PadButton24.UseVisualStyleBackColor = False
		'
		'cmdMoveB21
		'
		Me.PadButton25.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton25.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton25.Enabled = False
		Me.PadButton25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton25.Image = CType(resources.GetObject("cmdMoveB21.Image"), System.Drawing.Image)
		Me.PadButton25.Location = New System.Drawing.Point(639, 382)
		Me.PadButton25.Name = "cmdMoveB21"
		Me.PadButton25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton25.Size = New System.Drawing.Size(37, 47)
		Me.PadButton25.TabIndex = 95
		Me.PadButton25.UseVisualStyleBackColor = False
		'
		'cmdMoveB20
		'
		Me.PadButton26.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton26.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton26.Enabled = False
		Me.PadButton26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton26.Image = CType(resources.GetObject("cmdMoveB20.Image"), System.Drawing.Image)
		Me.PadButton26.Location = New System.Drawing.Point(602, 382)
		Me.PadButton26.Name = "cmdMoveB20"
		Me.PadButton26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton26.Size = New System.Drawing.Size(37, 47)
		Me.PadButton26.TabIndex = 94
		Me.PadButton26.UseVisualStyleBackColor = False
		'
		'cmdMoveF23
		'
		Me.PadButton27.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton27.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton27.Enabled = False
		Me.PadButton27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton27.Image = CType(resources.GetObject("cmdMoveF23.Image"), System.Drawing.Image)
		Me.PadButton27.Location = New System.Drawing.Point(432, 382)
		Me.PadButton27.Name = "cmdMoveF23"
		Me.PadButton27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton27.Size = New System.Drawing.Size(37, 47)
		Me.PadButton27.TabIndex = 90
		Me.PadButton27.UseVisualStyleBackColor = False
		'
		'cmdMoveF22
		'
		Me.PadButton28.BackColor = System.Drawing.SystemColors.Control
		Me.PadButton28.Cursor = System.Windows.Forms.Cursors.Default
		Me.PadButton28.Enabled = False
		Me.PadButton28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PadButton28.Image = CType(resources.GetObject("cmdMoveF22.Image"), System.Drawing.Image)
		Me.PadButton28.Location = New System.Drawing.Point(469, 382)
		Me.PadButton28.Name = "cmdMoveF22"
		Me.PadButton28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PadButton28.Size = New System.Drawing.Size(37, 47)
		Me.PadButton28.TabIndex = 91
		Me.PadButton28.UseVisualStyleBackColor = False
		'
		'cmdMoveF21
		'
		Me.MouseKey01.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey01.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey01.Enabled = False
		Me.MouseKey01.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey01.Image = CType(resources.GetObject("cmdMoveF21.Image"), System.Drawing.Image)
		Me.MouseKey01.Location = New System.Drawing.Point(506, 382)
		Me.MouseKey01.Name = "cmdMoveF21"
		Me.MouseKey01.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey01.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey01.TabIndex = 92
		Me.MouseKey01.UseVisualStyleBackColor = False
		'
		'cmdMoveF20
		'
		Me.MouseKey02.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey02.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey02.Enabled = False
		Me.MouseKey02.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey02.Image = CType(resources.GetObject("cmdMoveF20.Image"), System.Drawing.Image)
		Me.MouseKey02.Location = New System.Drawing.Point(543, 382)
		Me.MouseKey02.Name = "cmdMoveF20"
		Me.MouseKey02.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey02.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey02.TabIndex = 93
		Me.MouseKey02.UseVisualStyleBackColor = False
		'
		'lblUnit6
		'
		Me.StatusLabel01.BackColor = System.Drawing.SystemColors.Window
		Me.StatusLabel01.Cursor = System.Windows.Forms.Cursors.Default
		Me.StatusLabel01.ForeColor = System.Drawing.SystemColors.WindowText
		Me.StatusLabel01.Location = New System.Drawing.Point(1089, 131)
		Me.StatusLabel01.Name = "lblUnit6"
		Me.StatusLabel01.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StatusLabel01.Size = New System.Drawing.Size(78, 27)
		Me.StatusLabel01.TabIndex = 125
		'
		'lblPosition6
		'
		Me.StatusLabel02.BackColor = System.Drawing.SystemColors.Window
		Me.StatusLabel02.Cursor = System.Windows.Forms.Cursors.Default
		Me.StatusLabel02.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.StatusLabel02.ForeColor = System.Drawing.SystemColors.WindowText
		Me.StatusLabel02.Location = New System.Drawing.Point(849, 131)
		Me.StatusLabel02.Name = "lblPosition6"
		Me.StatusLabel02.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StatusLabel02.Size = New System.Drawing.Size(232, 27)
		Me.StatusLabel02.TabIndex = 124
		Me.StatusLabel02.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdStop6
		'
		Me.ClickButton01.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton01.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton01.Enabled = False
		Me.ClickButton01.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton01.Image = CType(resources.GetObject("cmdStop6.Image"), System.Drawing.Image)
		Me.ClickButton01.Location = New System.Drawing.Point(1130, 91)
		Me.ClickButton01.Name = "cmdStop6"
		Me.ClickButton01.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton01.TabIndex = 122
		Me.ClickButton01.UseVisualStyleBackColor = False
		'
		'cmdBlockMove13
		'
		Me.ClickButton02.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton02.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton02.Enabled = False
		Me.ClickButton02.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton02.Image = CType(resources.GetObject("cmdBlockMove13.Image"), System.Drawing.Image)
		Me.ClickButton02.Location = New System.Drawing.Point(979, 91)
		Me.ClickButton02.Name = "cmdBlockMove13"
		Me.ClickButton02.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton02.Size = New System.Drawing.Size(34, 35)
		Me.ClickButton02.TabIndex = 118
		Me.ClickButton02.UseVisualStyleBackColor = False
		'
		'cmdBlockMove12
		'
		Me.ClickButton03.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton03.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton03.Enabled = False
		Me.ClickButton03.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton03.Image = CType(resources.GetObject("cmdBlockMove12.Image"), System.Drawing.Image)
		Me.ClickButton03.Location = New System.Drawing.Point(849, 91)
		Me.ClickButton03.Name = "cmdBlockMove12"
		Me.ClickButton03.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton03.Size = New System.Drawing.Size(34, 35)
		Me.ClickButton03.TabIndex = 117
		Me.ClickButton03.UseVisualStyleBackColor = False
		'
		'txtBlockMoveSize6
		'
		Me.InputTextBox01.AcceptsReturn = True
		Me.InputTextBox01.BackColor = System.Drawing.SystemColors.Window
		Me.InputTextBox01.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.InputTextBox01.Enabled = False
		Me.InputTextBox01.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.InputTextBox01.ForeColor = System.Drawing.SystemColors.WindowText
		Me.InputTextBox01.Location = New System.Drawing.Point(886, 91)
		Me.InputTextBox01.MaxLength = 7
		Me.InputTextBox01.Multiline = True
		Me.InputTextBox01.Name = "txtBlockMoveSize6"
		Me.InputTextBox01.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.InputTextBox01.Size = New System.Drawing.Size(91, 34)
		Me.InputTextBox01.TabIndex = 116
		Me.InputTextBox01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cmdMoveB27
		'
		Me.MouseKey03.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey03.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey03.Enabled = False
		Me.MouseKey03.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey03.Image = CType(resources.GetObject("cmdMoveB27.Image"), System.Drawing.Image)
		Me.MouseKey03.Location = New System.Drawing.Point(1130, 40)
		Me.MouseKey03.Name = "cmdMoveB27"
		Me.MouseKey03.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey03.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey03.TabIndex = 115
		Me.MouseKey03.UseVisualStyleBackColor = False
		'
		'cmdMoveB26
		'
		Me.MouseKey04.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey04.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey04.Enabled = False
		Me.MouseKey04.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey04.Image = CType(resources.GetObject("cmdMoveB26.Image"), System.Drawing.Image)
		Me.MouseKey04.Location = New System.Drawing.Point(1093, 40)
		Me.MouseKey04.Name = "cmdMoveB26"
		Me.MouseKey04.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey04.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey04.TabIndex = 114
		Me.MouseKey04.UseVisualStyleBackColor = False
		'
		'cmdMoveB25
		'
		Me.MouseKey05.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey05.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey05.Enabled = False
		Me.MouseKey05.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey05.Image = CType(resources.GetObject("cmdMoveB25.Image"), System.Drawing.Image)
		Me.MouseKey05.Location = New System.Drawing.Point(1056, 40)
		Me.MouseKey05.Name = "cmdMoveB25"
		Me.MouseKey05.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey05.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey05.TabIndex = 113
		Me.MouseKey05.UseVisualStyleBackColor = False
		'
		'cmdMoveB24
		'
		Me.MouseKey06.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey06.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey06.Enabled = False
		Me.MouseKey06.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey06.Image = CType(resources.GetObject("cmdMoveB24.Image"), System.Drawing.Image)
		Me.MouseKey06.Location = New System.Drawing.Point(1019, 40)
		Me.MouseKey06.Name = "cmdMoveB24"
		Me.MouseKey06.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey06.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey06.TabIndex = 112
		Me.MouseKey06.UseVisualStyleBackColor = False
		'
		'cmdMoveF27
		'
		Me.MouseKey07.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey07.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey07.Enabled = False
		Me.MouseKey07.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey07.Image = CType(resources.GetObject("cmdMoveF27.Image"), System.Drawing.Image)
		Me.MouseKey07.Location = New System.Drawing.Point(849, 40)
		Me.MouseKey07.Name = "cmdMoveF27"
		Me.MouseKey07.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey07.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey07.TabIndex = 108
		Me.MouseKey07.UseVisualStyleBackColor = False
		'
		'cmdMoveF26
		'
		Me.MouseKey08.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey08.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey08.Enabled = False
		Me.MouseKey08.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey08.Image = CType(resources.GetObject("cmdMoveF26.Image"), System.Drawing.Image)
		Me.MouseKey08.Location = New System.Drawing.Point(886, 40)
		Me.MouseKey08.Name = "cmdMoveF26"
		Me.MouseKey08.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey08.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey08.TabIndex = 109
		Me.MouseKey08.UseVisualStyleBackColor = False
		'
		'cmdMoveF25
		'
		Me.MouseKey09.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey09.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey09.Enabled = False
		Me.MouseKey09.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey09.Image = CType(resources.GetObject("cmdMoveF25.Image"), System.Drawing.Image)
		Me.MouseKey09.Location = New System.Drawing.Point(923, 40)
		Me.MouseKey09.Name = "cmdMoveF25"
		Me.MouseKey09.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey09.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey09.TabIndex = 110
		Me.MouseKey09.UseVisualStyleBackColor = False
		'
		'cmdMoveF24
		'
		Me.MouseKey10.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey10.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey10.Enabled = False
		Me.MouseKey10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey10.Image = CType(resources.GetObject("cmdMoveF24.Image"), System.Drawing.Image)
		Me.MouseKey10.Location = New System.Drawing.Point(960, 40)
		Me.MouseKey10.Name = "cmdMoveF24"
		Me.MouseKey10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey10.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey10.TabIndex = 111
		Me.MouseKey10.UseVisualStyleBackColor = False
		'
		'lblUnit7
		'
		Me.StatusLabel03.BackColor = System.Drawing.SystemColors.Window
		Me.StatusLabel03.Cursor = System.Windows.Forms.Cursors.Default
		Me.StatusLabel03.ForeColor = System.Drawing.SystemColors.WindowText
		Me.StatusLabel03.Location = New System.Drawing.Point(1089, 301)
		Me.StatusLabel03.Name = "lblUnit7"
		Me.StatusLabel03.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StatusLabel03.Size = New System.Drawing.Size(78, 27)
		Me.StatusLabel03.TabIndex = 143
		'
		'lblPosition7
		'
		Me.StatusLabel04.BackColor = System.Drawing.SystemColors.Window
		Me.StatusLabel04.Cursor = System.Windows.Forms.Cursors.Default
		Me.StatusLabel04.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.StatusLabel04.ForeColor = System.Drawing.SystemColors.WindowText
		Me.StatusLabel04.Location = New System.Drawing.Point(849, 301)
		Me.StatusLabel04.Name = "lblPosition7"
		Me.StatusLabel04.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StatusLabel04.Size = New System.Drawing.Size(232, 27)
		Me.StatusLabel04.TabIndex = 142
		Me.StatusLabel04.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdStop7
		'
		Me.ClickButton07.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton07.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton07.Enabled = False
		Me.ClickButton07.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton07.Image = CType(resources.GetObject("cmdStop7.Image"), System.Drawing.Image)
		Me.ClickButton07.Location = New System.Drawing.Point(1130, 261)
		Me.ClickButton07.Name = "cmdStop7"
		Me.ClickButton07.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton07.TabIndex = 140
		Me.ClickButton07.UseVisualStyleBackColor = False
		'
		'cmdBlockMove15
		'
		Me.ClickButton08.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton08.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton08.Enabled = False
		Me.ClickButton08.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton08.Image = CType(resources.GetObject("cmdBlockMove15.Image"), System.Drawing.Image)
		Me.ClickButton08.Location = New System.Drawing.Point(979, 261)
		Me.ClickButton08.Name = "cmdBlockMove15"
		Me.ClickButton08.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton08.Size = New System.Drawing.Size(34, 35)
		Me.ClickButton08.TabIndex = 136
		Me.ClickButton08.UseVisualStyleBackColor = False
		'
		'cmdBlockMove14
		'
		Me.ClickButton09.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton09.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton09.Enabled = False
		Me.ClickButton09.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton09.Image = CType(resources.GetObject("cmdBlockMove14.Image"), System.Drawing.Image)
		Me.ClickButton09.Location = New System.Drawing.Point(849, 261)
		Me.ClickButton09.Name = "cmdBlockMove14"
		Me.ClickButton09.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton09.Size = New System.Drawing.Size(34, 35)
		Me.ClickButton09.TabIndex = 135
		Me.ClickButton09.UseVisualStyleBackColor = False
		'
		'txtBlockMoveSize7
		'
		Me.InputTextBox02.AcceptsReturn = True
		Me.InputTextBox02.BackColor = System.Drawing.SystemColors.Window
		Me.InputTextBox02.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.InputTextBox02.Enabled = False
		Me.InputTextBox02.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.InputTextBox02.ForeColor = System.Drawing.SystemColors.WindowText
		Me.InputTextBox02.Location = New System.Drawing.Point(886, 261)
		Me.InputTextBox02.MaxLength = 7
		Me.InputTextBox02.Multiline = True
		Me.InputTextBox02.Name = "txtBlockMoveSize7"
		Me.InputTextBox02.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.InputTextBox02.Size = New System.Drawing.Size(91, 34)
		Me.InputTextBox02.TabIndex = 134
		Me.InputTextBox02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cmdMoveB31
		'
		Me.MouseKey11.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey11.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey11.Enabled = False
		Me.MouseKey11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey11.Image = CType(resources.GetObject("cmdMoveB31.Image"), System.Drawing.Image)
		Me.MouseKey11.Location = New System.Drawing.Point(1130, 211)
		Me.MouseKey11.Name = "cmdMoveB31"
		Me.MouseKey11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey11.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey11.TabIndex = 133
		Me.MouseKey11.UseVisualStyleBackColor = False
		'
		'cmdMoveB30
		'
		Me.MouseKey12.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey12.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey12.Enabled = False
		Me.MouseKey12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey12.Image = CType(resources.GetObject("cmdMoveB30.Image"), System.Drawing.Image)
		Me.MouseKey12.Location = New System.Drawing.Point(1093, 211)
		Me.MouseKey12.Name = "cmdMoveB30"
		Me.MouseKey12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey12.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey12.TabIndex = 132
		Me.MouseKey12.UseVisualStyleBackColor = False
		'
		'cmdMoveB29
		'
		Me.MouseKey13.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey13.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey13.Enabled = False
		Me.MouseKey13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey13.Image = CType(resources.GetObject("cmdMoveB29.Image"), System.Drawing.Image)
		Me.MouseKey13.Location = New System.Drawing.Point(1056, 211)
		Me.MouseKey13.Name = "cmdMoveB29"
		Me.MouseKey13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey13.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey13.TabIndex = 131
		Me.MouseKey13.UseVisualStyleBackColor = False
		'
		'cmdMoveB28
		'
		Me.MouseKey14.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey14.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey14.Enabled = False
		Me.MouseKey14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey14.Image = CType(resources.GetObject("cmdMoveB28.Image"), System.Drawing.Image)
		Me.MouseKey14.Location = New System.Drawing.Point(1019, 211)
		Me.MouseKey14.Name = "cmdMoveB28"
		Me.MouseKey14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey14.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey14.TabIndex = 130
		Me.MouseKey14.UseVisualStyleBackColor = False
		'
		'cmdMoveF31
		'
		Me.MouseKey15.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey15.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey15.Enabled = False
		Me.MouseKey15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey15.Image = CType(resources.GetObject("cmdMoveF31.Image"), System.Drawing.Image)
		Me.MouseKey15.Location = New System.Drawing.Point(849, 211)
		Me.MouseKey15.Name = "cmdMoveF31"
		Me.MouseKey15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey15.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey15.TabIndex = 126
		Me.MouseKey15.UseVisualStyleBackColor = False
		'
		'cmdMoveF30
		'
		Me.MouseKey16.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey16.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey16.Enabled = False
		Me.MouseKey16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey16.Image = CType(resources.GetObject("cmdMoveF30.Image"), System.Drawing.Image)
		Me.MouseKey16.Location = New System.Drawing.Point(886, 211)
		Me.MouseKey16.Name = "cmdMoveF30"
		Me.MouseKey16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey16.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey16.TabIndex = 127
		Me.MouseKey16.UseVisualStyleBackColor = False
		'
		'cmdMoveF29
		'
		Me.MouseKey17.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey17.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey17.Enabled = False
		Me.MouseKey17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey17.Image = CType(resources.GetObject("cmdMoveF29.Image"), System.Drawing.Image)
		Me.MouseKey17.Location = New System.Drawing.Point(923, 211)
		Me.MouseKey17.Name = "cmdMoveF29"
		Me.MouseKey17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey17.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey17.TabIndex = 128
		Me.MouseKey17.UseVisualStyleBackColor = False
		'
		'cmdMoveF28
		'
		Me.MouseKey18.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey18.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey18.Enabled = False
		Me.MouseKey18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey18.Image = CType(resources.GetObject("cmdMoveF28.Image"), System.Drawing.Image)
		Me.MouseKey18.Location = New System.Drawing.Point(960, 211)
		Me.MouseKey18.Name = "cmdMoveF28"
		Me.MouseKey18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey18.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey18.TabIndex = 129
		Me.MouseKey18.UseVisualStyleBackColor = False
		'
		'lblUnit8
		'
		Me.StatusLabel05.BackColor = System.Drawing.SystemColors.Window
		Me.StatusLabel05.Cursor = System.Windows.Forms.Cursors.Default
		Me.StatusLabel05.ForeColor = System.Drawing.SystemColors.WindowText
		Me.StatusLabel05.Location = New System.Drawing.Point(1089, 471)
		Me.StatusLabel05.Name = "lblUnit8"
		Me.StatusLabel05.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StatusLabel05.Size = New System.Drawing.Size(78, 27)
		Me.StatusLabel05.TabIndex = 161
		'
		'lblPosition8
		'
		Me.StatusLabel06.BackColor = System.Drawing.SystemColors.Window
		Me.StatusLabel06.Cursor = System.Windows.Forms.Cursors.Default
		Me.StatusLabel06.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.StatusLabel06.ForeColor = System.Drawing.SystemColors.WindowText
		Me.StatusLabel06.Location = New System.Drawing.Point(849, 471)
		Me.StatusLabel06.Name = "lblPosition8"
		Me.StatusLabel06.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StatusLabel06.Size = New System.Drawing.Size(232, 27)
		Me.StatusLabel06.TabIndex = 160
		Me.StatusLabel06.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdStop8
		'
		Me.ClickButton132.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton132.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton132.Enabled = False
		Me.ClickButton132.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton132.Image = CType(resources.GetObject("cmdStop8.Image"), System.Drawing.Image)
		Me.ClickButton132.Location = New System.Drawing.Point(1130, 431)
		Me.ClickButton132.Name = "cmdStop8"
		Me.ClickButton132.Size = New System.Drawing.Size(35, 35)
		Me.ClickButton132.TabIndex = 158
		Me.ClickButton132.UseVisualStyleBackColor = False
		'
		'cmdBlockMove17
		'
		Me.ClickButton142.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton142.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton142.Enabled = False
		Me.ClickButton142.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton142.Image = CType(resources.GetObject("cmdBlockMove17.Image"), System.Drawing.Image)
		Me.ClickButton142.Location = New System.Drawing.Point(979, 431)
		Me.ClickButton142.Name = "cmdBlockMove17"
		Me.ClickButton142.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton142.Size = New System.Drawing.Size(34, 35)
		Me.ClickButton142.TabIndex = 154
		Me.ClickButton142.UseVisualStyleBackColor = False
		'
		'cmdBlockMove16
		'
		Me.ClickButton152.BackColor = System.Drawing.SystemColors.Control
		Me.ClickButton152.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClickButton152.Enabled = False
		Me.ClickButton152.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClickButton152.Image = CType(resources.GetObject("cmdBlockMove16.Image"), System.Drawing.Image)
		Me.ClickButton152.Location = New System.Drawing.Point(849, 431)
		Me.ClickButton152.Name = "cmdBlockMove16"
		Me.ClickButton152.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClickButton152.Size = New System.Drawing.Size(34, 35)
		Me.ClickButton152.TabIndex = 153
		Me.ClickButton152.UseVisualStyleBackColor = False
		'
		'txtBlockMoveSize8
		'
		Me.InputTextBox03.AcceptsReturn = True
		Me.InputTextBox03.BackColor = System.Drawing.SystemColors.Window
		Me.InputTextBox03.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.InputTextBox03.Enabled = False
		Me.InputTextBox03.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.InputTextBox03.ForeColor = System.Drawing.SystemColors.WindowText
		Me.InputTextBox03.Location = New System.Drawing.Point(886, 431)
		Me.InputTextBox03.MaxLength = 7
		Me.InputTextBox03.Multiline = True
		Me.InputTextBox03.Name = "txtBlockMoveSize8"
		Me.InputTextBox03.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.InputTextBox03.Size = New System.Drawing.Size(91, 34)
		Me.InputTextBox03.TabIndex = 152
		Me.InputTextBox03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cmdMoveB35
		'
		Me.MouseKey19.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey19.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey19.Enabled = False
		Me.MouseKey19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey19.Image = CType(resources.GetObject("cmdMoveB35.Image"), System.Drawing.Image)
		Me.MouseKey19.Location = New System.Drawing.Point(1130, 382)
		Me.MouseKey19.Name = "cmdMoveB35"
		Me.MouseKey19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey19.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey19.TabIndex = 151
		Me.MouseKey19.UseVisualStyleBackColor = False
		'
		'cmdMoveB34
		'
		Me.MouseKey20.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey20.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey20.Enabled = False
		Me.MouseKey20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey20.Image = CType(resources.GetObject("cmdMoveB34.Image"), System.Drawing.Image)
		Me.MouseKey20.Location = New System.Drawing.Point(1093, 382)
		Me.MouseKey20.Name = "cmdMoveB34"
		Me.MouseKey20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey20.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey20.TabIndex = 150
		Me.MouseKey20.UseVisualStyleBackColor = False
		'
		'cmdMoveB33
		'
		Me.MouseKey21.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey21.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey21.Enabled = False
		Me.MouseKey21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey21.Image = CType(resources.GetObject("cmdMoveB33.Image"), System.Drawing.Image)
		Me.MouseKey21.Location = New System.Drawing.Point(1056, 382)
		Me.MouseKey21.Name = "cmdMoveB33"
		Me.MouseKey21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey21.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey21.TabIndex = 149
		Me.MouseKey21.UseVisualStyleBackColor = False
		'
		'cmdMoveB32
		'
		Me.MouseKey22.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey22.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey22.Enabled = False
		Me.MouseKey22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey22.Image = CType(resources.GetObject("cmdMoveB32.Image"), System.Drawing.Image)
		Me.MouseKey22.Location = New System.Drawing.Point(1019, 382)
		Me.MouseKey22.Name = "cmdMoveB32"
		Me.MouseKey22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey22.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey22.TabIndex = 148
		Me.MouseKey22.UseVisualStyleBackColor = False
		'
		'cmdMoveF35
		'
		Me.MouseKey23.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey23.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey23.Enabled = False
		Me.MouseKey23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey23.Image = CType(resources.GetObject("cmdMoveF35.Image"), System.Drawing.Image)
		Me.MouseKey23.Location = New System.Drawing.Point(849, 382)
		Me.MouseKey23.Name = "cmdMoveF35"
		Me.MouseKey23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey23.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey23.TabIndex = 144
		Me.MouseKey23.UseVisualStyleBackColor = False
		'
		'cmdMoveF34
		'
		Me.MouseKey24.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey24.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey24.Enabled = False
		Me.MouseKey24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey24.Image = CType(resources.GetObject("cmdMoveF34.Image"), System.Drawing.Image)
		Me.MouseKey24.Location = New System.Drawing.Point(886, 382)
		Me.MouseKey24.Name = "cmdMoveF34"
		Me.MouseKey24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey24.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey24.TabIndex = 145
		Me.MouseKey24.UseVisualStyleBackColor = False
		'
		'cmdMoveF33
		'
		Me.MouseKey25.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey25.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey25.Enabled = False
		Me.MouseKey25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey25.Image = CType(resources.GetObject("cmdMoveF33.Image"), System.Drawing.Image)
		Me.MouseKey25.Location = New System.Drawing.Point(923, 382)
		Me.MouseKey25.Name = "cmdMoveF33"
		Me.MouseKey25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey25.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey25.TabIndex = 146
		Me.MouseKey25.UseVisualStyleBackColor = False
		'
		'cmdMoveF32
		'
		Me.MouseKey26.BackColor = System.Drawing.SystemColors.Control
		Me.MouseKey26.Cursor = System.Windows.Forms.Cursors.Default
		Me.MouseKey26.Enabled = False
		Me.MouseKey26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MouseKey26.Image = CType(resources.GetObject("cmdMoveF32.Image"), System.Drawing.Image)
		Me.MouseKey26.Location = New System.Drawing.Point(960, 382)
		Me.MouseKey26.Name = "cmdMoveF32"
		Me.MouseKey26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MouseKey26.Size = New System.Drawing.Size(37, 47)
		Me.MouseKey26.TabIndex = 147
		Me.MouseKey26.UseVisualStyleBackColor = False
		'
		'cmdSetPosition3
		'
		Me.SetPosition3Button.BackColor = System.Drawing.SystemColors.Control
		Me.SetPosition3Button.Cursor = System.Windows.Forms.Cursors.Default
		Me.SetPosition3Button.Enabled = False
		Me.SetPosition3Button.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SetPosition3Button.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SetPosition3Button.Location = New System.Drawing.Point(756, 91)
		Me.SetPosition3Button.Name = "cmdSetPosition3"
		Me.SetPosition3Button.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SetPosition3Button.Size = New System.Drawing.Size(74, 35)
		Me.SetPosition3Button.TabIndex = 69
		Me.SetPosition3Button.Text = "座標置換"
		Me.SetPosition3Button.UseVisualStyleBackColor = False
		'
		'cmdSetPosition4
		'
		Me.SetPosition4Button.BackColor = System.Drawing.SystemColors.Control
		Me.SetPosition4Button.Cursor = System.Windows.Forms.Cursors.Default
		Me.SetPosition4Button.Enabled = False
		Me.SetPosition4Button.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SetPosition4Button.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SetPosition4Button.Location = New System.Drawing.Point(756, 261)
		Me.SetPosition4Button.Name = "cmdSetPosition4"
		Me.SetPosition4Button.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SetPosition4Button.Size = New System.Drawing.Size(74, 35)
		Me.SetPosition4Button.TabIndex = 87
		Me.SetPosition4Button.Text = "座標置換"
		Me.SetPosition4Button.UseVisualStyleBackColor = False
		'
		'cmdSetPosition5
		'
		Me.SetPosition5Button.BackColor = System.Drawing.SystemColors.Control
		Me.SetPosition5Button.Cursor = System.Windows.Forms.Cursors.Default
		Me.SetPosition5Button.Enabled = False
		Me.SetPosition5Button.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SetPosition5Button.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SetPosition5Button.Location = New System.Drawing.Point(756, 431)
		Me.SetPosition5Button.Name = "cmdSetPosition5"
		Me.SetPosition5Button.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SetPosition5Button.Size = New System.Drawing.Size(74, 35)
		Me.SetPosition5Button.TabIndex = 105
		Me.SetPosition5Button.Text = "座標置換"
		Me.SetPosition5Button.UseVisualStyleBackColor = False
		'
		'cmdSetPosition6
		'
		Me.SetPosition6Button.BackColor = System.Drawing.SystemColors.Control
		Me.SetPosition6Button.Cursor = System.Windows.Forms.Cursors.Default
		Me.SetPosition6Button.Enabled = False
		Me.SetPosition6Button.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SetPosition6Button.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SetPosition6Button.Location = New System.Drawing.Point(1173, 91)
		Me.SetPosition6Button.Name = "cmdSetPosition6"
		Me.SetPosition6Button.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SetPosition6Button.Size = New System.Drawing.Size(74, 35)
		Me.SetPosition6Button.TabIndex = 123
		Me.SetPosition6Button.Text = "座標置換"
		Me.SetPosition6Button.UseVisualStyleBackColor = False
		'
		'cmdSetPosition7
		'
		Me.SetPosition7Button.BackColor = System.Drawing.SystemColors.Control
		Me.SetPosition7Button.Cursor = System.Windows.Forms.Cursors.Default
		Me.SetPosition7Button.Enabled = False
		Me.SetPosition7Button.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SetPosition7Button.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SetPosition7Button.Location = New System.Drawing.Point(1173, 261)
		Me.SetPosition7Button.Name = "cmdSetPosition7"
		Me.SetPosition7Button.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SetPosition7Button.Size = New System.Drawing.Size(74, 35)
		Me.SetPosition7Button.TabIndex = 141
		Me.SetPosition7Button.Text = "座標置換"
		Me.SetPosition7Button.UseVisualStyleBackColor = False
		'
		'cmdSetPosition8
		'
		Me.SetPosition8Button.BackColor = System.Drawing.SystemColors.Control
		Me.SetPosition8Button.Cursor = System.Windows.Forms.Cursors.Default
		Me.SetPosition8Button.Enabled = False
		Me.SetPosition8Button.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SetPosition8Button.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SetPosition8Button.Location = New System.Drawing.Point(1173, 431)
		Me.SetPosition8Button.Name = "cmdSetPosition8"
		Me.SetPosition8Button.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SetPosition8Button.Size = New System.Drawing.Size(74, 35)
		Me.SetPosition8Button.TabIndex = 159
		Me.SetPosition8Button.Text = "座標置換"
		Me.SetPosition8Button.UseVisualStyleBackColor = False
		'
		'lblDirection0
		'
		Me.DirectionLabel0.AutoSize = True
		Me.DirectionLabel0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel0.Location = New System.Drawing.Point(12, 10)
		Me.DirectionLabel0.Name = "lblDirection0"
		Me.DirectionLabel0.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel0.TabIndex = 165
		Me.DirectionLabel0.Text = "－"
		'
		'lblDirection1
		'
		Me.DirectionLabel1.AutoSize = True
		Me.DirectionLabel1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel1.Location = New System.Drawing.Point(291, 10)
		Me.DirectionLabel1.Name = "lblDirection1"
		Me.DirectionLabel1.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel1.TabIndex = 166
		Me.DirectionLabel1.Text = "＋"
		'
		'lblDirection3
		'
		Me.DirectionLabel3.AutoSize = True
		Me.DirectionLabel3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel3.Location = New System.Drawing.Point(711, 10)
		Me.DirectionLabel3.Name = "lblDirection3"
		Me.DirectionLabel3.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel3.TabIndex = 168
		Me.DirectionLabel3.Text = "＋"
		'
		'lblDirection2
		'
		Me.DirectionLabel2.AutoSize = True
		Me.DirectionLabel2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel2.Location = New System.Drawing.Point(432, 10)
		Me.DirectionLabel2.Name = "lblDirection2"
		Me.DirectionLabel2.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel2.TabIndex = 167
		Me.DirectionLabel2.Text = "－"
		'
		'lblDirection5
		'
		Me.DirectionLabel5.AutoSize = True
		Me.DirectionLabel5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel5.Location = New System.Drawing.Point(1128, 10)
		Me.DirectionLabel5.Name = "lblDirection5"
		Me.DirectionLabel5.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel5.TabIndex = 170
		Me.DirectionLabel5.Text = "＋"
		'
		'lblDirection4
		'
		Me.DirectionLabel4.AutoSize = True
		Me.DirectionLabel4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel4.Location = New System.Drawing.Point(849, 10)
		Me.DirectionLabel4.Name = "lblDirection4"
		Me.DirectionLabel4.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel4.TabIndex = 169
		Me.DirectionLabel4.Text = "－"
		'
		'lblDirection11
		'
		Me.DirectionLabel11.AutoSize = True
		Me.DirectionLabel11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel11.Location = New System.Drawing.Point(1128, 181)
		Me.DirectionLabel11.Name = "lblDirection11"
		Me.DirectionLabel11.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel11.TabIndex = 176
		Me.DirectionLabel11.Text = "＋"
		'
		'lblDirection10
		'
		Me.DirectionLabel10.AutoSize = True
		Me.DirectionLabel10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel10.Location = New System.Drawing.Point(849, 181)
		Me.DirectionLabel10.Name = "lblDirection10"
		Me.DirectionLabel10.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel10.TabIndex = 175
		Me.DirectionLabel10.Text = "－"
		'
		'lblDirection9
		'
		Me.DirectionLabel9.AutoSize = True
		Me.DirectionLabel9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel9.Location = New System.Drawing.Point(711, 181)
		Me.DirectionLabel9.Name = "lblDirection9"
		Me.DirectionLabel9.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel9.TabIndex = 174
		Me.DirectionLabel9.Text = "＋"
		'
		'lblDirection8
		'
		Me.DirectionLabel8.AutoSize = True
		Me.DirectionLabel8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel8.Location = New System.Drawing.Point(432, 181)
		Me.DirectionLabel8.Name = "lblDirection8"
		Me.DirectionLabel8.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel8.TabIndex = 173
		Me.DirectionLabel8.Text = "－"
		'
		'lblDirection7
		'
		Me.DirectionLabel7.AutoSize = True
		Me.DirectionLabel7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel7.Location = New System.Drawing.Point(291, 181)
		Me.DirectionLabel7.Name = "lblDirection7"
		Me.DirectionLabel7.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel7.TabIndex = 172
		Me.DirectionLabel7.Text = "＋"
		'
		'lblDirection6
		'
		Me.DirectionLabel6.AutoSize = True
		Me.DirectionLabel6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel6.Location = New System.Drawing.Point(12, 181)
		Me.DirectionLabel6.Name = "lblDirection6"
		Me.DirectionLabel6.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel6.TabIndex = 171
		Me.DirectionLabel6.Text = "－"
		'
		'lblDirection17
		'
		Me.DirectionLabel17.AutoSize = True
		Me.DirectionLabel17.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel17.Location = New System.Drawing.Point(1128, 352)
		Me.DirectionLabel17.Name = "lblDirection17"
		Me.DirectionLabel17.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel17.TabIndex = 182
		Me.DirectionLabel17.Text = "＋"
		'
		'lblDirection16
		'
		Me.DirectionLabel16.AutoSize = True
		Me.DirectionLabel16.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel16.Location = New System.Drawing.Point(849, 352)
		Me.DirectionLabel16.Name = "lblDirection16"
		Me.DirectionLabel16.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel16.TabIndex = 181
		Me.DirectionLabel16.Text = "－"
		'
		'lblDirection15
		'
		Me.DirectionLabel15.AutoSize = True
		Me.DirectionLabel15.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel15.Location = New System.Drawing.Point(711, 352)
		Me.DirectionLabel15.Name = "lblDirection15"
		Me.DirectionLabel15.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel15.TabIndex = 180
		Me.DirectionLabel15.Text = "＋"
		'
		'lblDirection14
		'
		Me.DirectionLabel14.AutoSize = True
		Me.DirectionLabel14.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel14.Location = New System.Drawing.Point(432, 352)
		Me.DirectionLabel14.Name = "lblDirection14"
		Me.DirectionLabel14.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel14.TabIndex = 179
		Me.DirectionLabel14.Text = "－"
		'
		'lblDirection13
		'
		Me.DirectionLabel13.AutoSize = True
		Me.DirectionLabel13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel13.Location = New System.Drawing.Point(291, 352)
		Me.DirectionLabel13.Name = "lblDirection13"
		Me.DirectionLabel13.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel13.TabIndex = 178
		Me.DirectionLabel13.Text = "＋"
		'
		'lblDirection12
		'
		Me.DirectionLabel12.AutoSize = True
		Me.DirectionLabel12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DirectionLabel12.Location = New System.Drawing.Point(12, 352)
		Me.DirectionLabel12.Name = "lblDirection12"
		Me.DirectionLabel12.Size = New System.Drawing.Size(39, 27)
		Me.DirectionLabel12.TabIndex = 177
		Me.DirectionLabel12.Text = "－"
		'
		'frmSTRemote
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(1260, 599)
		Me.Controls.Add(Me.DirectionLabel17)
		Me.Controls.Add(Me.DirectionLabel16)
		Me.Controls.Add(Me.DirectionLabel15)
		Me.Controls.Add(Me.DirectionLabel14)
		Me.Controls.Add(Me.DirectionLabel13)
		Me.Controls.Add(Me.DirectionLabel12)
		Me.Controls.Add(Me.DirectionLabel11)
		Me.Controls.Add(Me.DirectionLabel10)
		Me.Controls.Add(Me.DirectionLabel9)
		Me.Controls.Add(Me.DirectionLabel8)
		Me.Controls.Add(Me.DirectionLabel7)
		Me.Controls.Add(Me.DirectionLabel6)
		Me.Controls.Add(Me.DirectionLabel5)
		Me.Controls.Add(Me.DirectionLabel4)
		Me.Controls.Add(Me.DirectionLabel3)
		Me.Controls.Add(Me.DirectionLabel2)
		Me.Controls.Add(Me.DirectionLabel1)
		Me.Controls.Add(Me.DirectionLabel0)
		Me.Controls.Add(Me.SetPosition8Button)
		Me.Controls.Add(Me.SetPosition7Button)
		Me.Controls.Add(Me.SetPosition6Button)
		Me.Controls.Add(Me.SetPosition5Button)
		Me.Controls.Add(Me.SetPosition4Button)
		Me.Controls.Add(Me.SetPosition3Button)
		Me.Controls.Add(Me.StatusLabel05)
		Me.Controls.Add(Me.StatusLabel06)
		Me.Controls.Add(Me.ClickButton132)
		Me.Controls.Add(Me.ClickButton142)
		Me.Controls.Add(Me.ClickButton152)
		Me.Controls.Add(Me.InputTextBox03)
		Me.Controls.Add(Me.ClickButton162)
		Me.Controls.Add(Me.ClickButton172)
		Me.Controls.Add(Me.ClickButton182)
		Me.Controls.Add(Me.MouseKey19)
		Me.Controls.Add(Me.MouseKey20)
		Me.Controls.Add(Me.MouseKey21)
		Me.Controls.Add(Me.MouseKey22)
		Me.Controls.Add(Me.MouseKey23)
		Me.Controls.Add(Me.MouseKey24)
		Me.Controls.Add(Me.MouseKey25)
		Me.Controls.Add(Me.MouseKey26)
		Me.Controls.Add(Me.StatusLabel03)
		Me.Controls.Add(Me.StatusLabel04)
		Me.Controls.Add(Me.ClickButton07)
		Me.Controls.Add(Me.ClickButton08)
		Me.Controls.Add(Me.ClickButton09)
		Me.Controls.Add(Me.InputTextBox02)
		Me.Controls.Add(Me.ClickButton102)
		Me.Controls.Add(Me.ClickButton112)
		Me.Controls.Add(Me.ClickButton122)
		Me.Controls.Add(Me.MouseKey11)
		Me.Controls.Add(Me.MouseKey12)
		Me.Controls.Add(Me.MouseKey13)
		Me.Controls.Add(Me.MouseKey14)
		Me.Controls.Add(Me.MouseKey15)
		Me.Controls.Add(Me.MouseKey16)
		Me.Controls.Add(Me.MouseKey17)
		Me.Controls.Add(Me.MouseKey18)
		Me.Controls.Add(Me.StatusLabel01)
		Me.Controls.Add(Me.StatusLabel02)
		Me.Controls.Add(Me.ClickButton01)
		Me.Controls.Add(Me.ClickButton02)
		Me.Controls.Add(Me.ClickButton03)
		Me.Controls.Add(Me.InputTextBox01)
		Me.Controls.Add(Me.ClickButton04)
		Me.Controls.Add(Me.ClickButton05)
		Me.Controls.Add(Me.ClickButton06)
		Me.Controls.Add(Me.MouseKey03)
		Me.Controls.Add(Me.MouseKey04)
		Me.Controls.Add(Me.MouseKey05)
		Me.Controls.Add(Me.MouseKey06)
		Me.Controls.Add(Me.MouseKey07)
		Me.Controls.Add(Me.MouseKey08)
		Me.Controls.Add(Me.MouseKey09)
		Me.Controls.Add(Me.MouseKey10)
		Me.Controls.Add(Me.DisplayLabel11)
		Me.Controls.Add(Me.DisplayLabel12)
		Me.Controls.Add(Me.ActionButton8)
		Me.Controls.Add(Me.ActionButton9)
		Me.Controls.Add(Me.ActionButton10)
		Me.Controls.Add(Me.InputBox2)
		Me.Controls.Add(Me.ActionButton11)
		Me.Controls.Add(Me.ActionButton12)
		Me.Controls.Add(Me.ActionButton13)
		Me.Controls.Add(Me.PadButton23)
		Me.Controls.Add(Me.PadButton24)
		Me.Controls.Add(Me.PadButton25)
		Me.Controls.Add(Me.PadButton26)
		Me.Controls.Add(Me.PadButton27)
		Me.Controls.Add(Me.PadButton28)
		Me.Controls.Add(Me.MouseKey01)
		Me.Controls.Add(Me.MouseKey02)
		Me.Controls.Add(Me.DisplayLabel9)
		Me.Controls.Add(Me.DisplayLabel10)
		Me.Controls.Add(Me.ActionButton2)
		Me.Controls.Add(Me.ActionButton3)
		Me.Controls.Add(Me.ActionButton4)
		Me.Controls.Add(Me.InputBox1)
		Me.Controls.Add(Me.ActionButton5)
		Me.Controls.Add(Me.ActionButton6)
		Me.Controls.Add(Me.ActionButton7)
		Me.Controls.Add(Me.PadButton15)
		Me.Controls.Add(Me.PadButton16)
		Me.Controls.Add(Me.PadButton17)
		Me.Controls.Add(Me.PadButton18)
		Me.Controls.Add(Me.PadButton19)
		Me.Controls.Add(Me.PadButton20)
		Me.Controls.Add(Me.PadButton21)
		Me.Controls.Add(Me.PadButton22)
		Me.Controls.Add(Me.DisplayLabel7)
		Me.Controls.Add(Me.DisplayLabel8)
		Me.Controls.Add(Me.ClickButton7)
		Me.Controls.Add(Me.ClickButton8)
		Me.Controls.Add(Me.ClickButton9)
		Me.Controls.Add(Me.ValidatedTextBox1)
		Me.Controls.Add(Me.ClickButton10)
		Me.Controls.Add(Me.ClickButton11)
		Me.Controls.Add(Me.ClickButton12)
		Me.Controls.Add(Me.HoldButton1)
		Me.Controls.Add(Me.HoldButton2)
		Me.Controls.Add(Me.HoldButton3)
		Me.Controls.Add(Me.HoldButton4)
		Me.Controls.Add(Me.HoldButton5)
		Me.Controls.Add(Me.HoldButton6)
		Me.Controls.Add(Me.HoldButton7)
		Me.Controls.Add(Me.HoldButton8)
		Me.Controls.Add(Me.HoldButton9)
		Me.Controls.Add(Me.HoldButton10)
		Me.Controls.Add(Me.HoldButton11)
		Me.Controls.Add(Me.HoldButton12)
		Me.Controls.Add(Me.HoldButton13)
		Me.Controls.Add(Me.HoldButton14)
		Me.Controls.Add(Me.HoldButton15)
		Me.Controls.Add(Me.HoldButton16)
		Me.Controls.Add(Me.ClickButton13)
		Me.Controls.Add(Me.ClickButton14)
		Me.Controls.Add(Me.ClickButton15)
		Me.Controls.Add(Me.ValidatedTextBox2)
		Me.Controls.Add(Me.ClickButton16)
		Me.Controls.Add(Me.ClickButton17)
		Me.Controls.Add(Me.ClickButton18)
		Me.Controls.Add(Me.ClickButton19)
		Me.Controls.Add(Me.ClickButton20)
		Me.Controls.Add(Me.ClickButton21)
		Me.Controls.Add(Me.ValidatedTextBox3)
		Me.Controls.Add(Me.ClickButton22)
		Me.Controls.Add(Me.ClickButton23)
		Me.Controls.Add(Me.ClickButton24)
		Me.Controls.Add(Me.ClickButton25)
		Me.Controls.Add(Me.ClickButton26)
		Me.Controls.Add(Me.ClickButton27)
		Me.Controls.Add(Me.ValidatedTextBox4)
		Me.Controls.Add(Me.ClickButton28)
		Me.Controls.Add(Me.ClickButton29)
		Me.Controls.Add(Me.ClickButton30)
		Me.Controls.Add(Me.HoldButton17)
		Me.Controls.Add(Me.HoldButton18)
		Me.Controls.Add(Me.PadButton1)
		Me.Controls.Add(Me.PadButton2)
		Me.Controls.Add(Me.PadButton3)
		Me.Controls.Add(Me.PadButton4)
		Me.Controls.Add(Me.PadButton5)
		Me.Controls.Add(Me.PadButton6)
		Me.Controls.Add(Me.PadButton7)
		Me.Controls.Add(Me.PadButton8)
		Me.Controls.Add(Me.PadButton9)
		Me.Controls.Add(Me.PadButton10)
		Me.Controls.Add(Me.PadButton11)
		Me.Controls.Add(Me.PadButton12)
		Me.Controls.Add(Me.PadButton13)
		Me.Controls.Add(Me.PadButton14)
		Me.Controls.Add(Me.cmdReturnHEx)
		Me.Controls.Add(Me.DisplayLabel1)
		Me.Controls.Add(Me.DisplayLabel2)
		Me.Controls.Add(Me.DisplayLabel3)
		Me.Controls.Add(Me.DisplayLabel4)
		Me.Controls.Add(Me.DisplayLabel5)
		Me.Controls.Add(Me.DisplayLabel6)
		Me.Controls.Add(Me.ClickButton1)
		Me.Controls.Add(Me.ClickButton2)
		Me.Controls.Add(Me.ClickButton3)
		Me.Controls.Add(Me.cmdOutputXYZ)
		Me.Controls.Add(Me.ModeGroupBox)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", Global.CP700Tool.My.MySettings.Default, "frmSTRemoteLocation", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.KeyPreview = True
		Me.Location = Global.CP700Tool.My.MySettings.Default.frmSTRemoteLocation
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSTRemote"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "リモート操作"
		Me.ModeGroupBox.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
