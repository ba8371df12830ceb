Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetPositionForm
#Region "Windows フォーム デザイナで生成されたコード"
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        Me.InitializeComponent()
    End Sub

    'Windows フォームはコンポーネント一覧をクリーンアップするために dispose をオーバーロードします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Private WithEvents BottomPanel As System.Windows.Forms.Panel
    Private WithEvents BodyPanel As System.Windows.Forms.Panel
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdDo As System.Windows.Forms.Button
    Private WithEvents txtPosition2 As System.Windows.Forms.TextBox
    Private WithEvents txtPosition1 As System.Windows.Forms.TextBox
    Private WithEvents txtPosition0 As System.Windows.Forms.TextBox
    Private WithEvents lblFromTo2 As System.Windows.Forms.Label
    Private WithEvents lblFromTo1 As System.Windows.Forms.Label
    Private WithEvents lblFromTo0 As System.Windows.Forms.Label
    Private WithEvents lblAxisName2 As System.Windows.Forms.Label
    Private WithEvents lblAxisName1 As System.Windows.Forms.Label
    Private WithEvents lblAxisName0 As System.Windows.Forms.Label
    Private WithEvents lblUnit2 As System.Windows.Forms.Label
    Private WithEvents lblPosition2 As System.Windows.Forms.Label
    Private WithEvents lblUnit1 As System.Windows.Forms.Label
    Private WithEvents lblPosition1 As System.Windows.Forms.Label
    Private WithEvents lblUnit0 As System.Windows.Forms.Label
    Private WithEvents lblPosition0 As System.Windows.Forms.Label
    Private WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents InputErrorProvider As System.Windows.Forms.ErrorProvider
    Private WithEvents BodyPanel3 As System.Windows.Forms.Panel
    Private WithEvents txtPosition8 As System.Windows.Forms.TextBox
    Private WithEvents txtPosition7 As System.Windows.Forms.TextBox
    Private WithEvents txtPosition6 As System.Windows.Forms.TextBox
    Private WithEvents lblFromTo8 As System.Windows.Forms.Label
    Private WithEvents lblFromTo7 As System.Windows.Forms.Label
    Private WithEvents lblFromTo6 As System.Windows.Forms.Label
    Private WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents lblUnit8 As System.Windows.Forms.Label
    Private WithEvents lblPosition8 As System.Windows.Forms.Label
    Private WithEvents lblUnit7 As System.Windows.Forms.Label
    Private WithEvents lblPosition7 As System.Windows.Forms.Label
    Private WithEvents lblUnit6 As System.Windows.Forms.Label
    Private WithEvents lblPosition6 As System.Windows.Forms.Label
    Private WithEvents BodyPanel2 As System.Windows.Forms.Panel
    Private WithEvents txtPosition5 As System.Windows.Forms.TextBox
    Private WithEvents txtPosition4 As System.Windows.Forms.TextBox
    Private WithEvents txtPosition3 As System.Windows.Forms.TextBox
    Private WithEvents lblFromTo5 As System.Windows.Forms.Label
    Private WithEvents lblFromTo4 As System.Windows.Forms.Label
    Private WithEvents lblFromTo3 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents lblUnit5 As System.Windows.Forms.Label
    Private WithEvents lblPosition5 As System.Windows.Forms.Label
    Private WithEvents lblUnit4 As System.Windows.Forms.Label
    Private WithEvents lblPosition4 As System.Windows.Forms.Label
    Private WithEvents lblUnit3 As System.Windows.Forms.Label
    Private WithEvents lblPosition3 As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdDo = New System.Windows.Forms.Button()
        Me.BodyPanel = New System.Windows.Forms.Panel()
        Me.txtPosition2 = New System.Windows.Forms.TextBox()
        Me.txtPosition1 = New System.Windows.Forms.TextBox()
        Me.txtPosition0 = New System.Windows.Forms.TextBox()
        Me.lblFromTo2 = New System.Windows.Forms.Label()
        Me.lblFromTo1 = New System.Windows.Forms.Label()
        Me.lblFromTo0 = New System.Windows.Forms.Label()
        Me.lblAxisName2 = New System.Windows.Forms.Label()
        Me.lblAxisName1 = New System.Windows.Forms.Label()
        Me.lblAxisName0 = New System.Windows.Forms.Label()
        Me.lblUnit2 = New System.Windows.Forms.Label()
        Me.lblPosition2 = New System.Windows.Forms.Label()
        Me.lblUnit1 = New System.Windows.Forms.Label()
        Me.lblPosition1 = New System.Windows.Forms.Label()
        Me.lblUnit0 = New System.Windows.Forms.Label()
        Me.lblPosition0 = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.InputErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BodyPanel2 = New System.Windows.Forms.Panel()
        Me.txtPosition5 = New System.Windows.Forms.TextBox()
        Me.txtPosition4 = New System.Windows.Forms.TextBox()
        Me.txtPosition3 = New System.Windows.Forms.TextBox()
        Me.lblFromTo5 = New System.Windows.Forms.Label()
        Me.lblFromTo4 = New System.Windows.Forms.Label()
        Me.lblFromTo3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblUnit5 = New System.Windows.Forms.Label()
        Me.lblPosition5 = New System.Windows.Forms.Label()
        Me.lblUnit4 = New System.Windows.Forms.Label()
        Me.lblPosition4 = New System.Windows.Forms.Label()
        Me.lblUnit3 = New System.Windows.Forms.Label()
        Me.lblPosition3 = New System.Windows.Forms.Label()
        Me.BodyPanel3 = New System.Windows.Forms.Panel()
        Me.txtPosition8 = New System.Windows.Forms.TextBox()
        Me.txtPosition7 = New System.Windows.Forms.TextBox()
        Me.txtPosition6 = New System.Windows.Forms.TextBox()
        Me.lblFromTo8 = New System.Windows.Forms.Label()
        Me.lblFromTo7 = New System.Windows.Forms.Label()
        Me.lblFromTo6 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblUnit8 = New System.Windows.Forms.Label()
        Me.lblPosition8 = New System.Windows.Forms.Label()
        Me.lblUnit7 = New System.Windows.Forms.Label()
        Me.lblPosition7 = New System.Windows.Forms.Label()
        Me.lblUnit6 = New System.Windows.Forms.Label()
        Me.lblPosition6 = New System.Windows.Forms.Label()
        Me.BottomPanel.SuspendLayout()
        Me.BodyPanel.SuspendLayout()
        CType(Me.InputErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BodyPanel2.SuspendLayout()
        Me.BodyPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'BottomPanel
        '
        Me.BottomPanel.Controls.Add(Me.cmdCancel)
        Me.BottomPanel.Controls.Add(Me.cmdDo)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomPanel.Location = New System.Drawing.Point(0, 395)
        Me.BottomPanel.Name = "BottomPanel"
        Me.BottomPanel.Size = New System.Drawing.Size(481, 47)
        Me.BottomPanel.TabIndex = 1
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(361, 8)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(97, 33)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "取消(&C)"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdDo
        '
        Me.cmdDo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDo.Location = New System.Drawing.Point(264, 8)
        Me.cmdDo.Name = "cmdDo"
        Me.cmdDo.Size = New System.Drawing.Size(97, 33)
        Me.cmdDo.TabIndex = 0
        Me.cmdDo.Text = "設定(&S)"
        Me.cmdDo.UseVisualStyleBackColor = False
        '
        'BodyPanel
        '
        Me.BodyPanel.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.BodyPanel.Controls.Add(Me.txtPosition2)
        Me.BodyPanel.Controls.Add(Me.txtPosition1)
        Me.BodyPanel.Controls.Add(Me.txtPosition0)
        Me.BodyPanel.Controls.Add(Me.lblFromTo2)
        Me.BodyPanel.Controls.Add(Me.lblFromTo1)
        Me.BodyPanel.Controls.Add(Me.lblFromTo0)
        Me.BodyPanel.Controls.Add(Me.lblAxisName2)
        Me.BodyPanel.Controls.Add(Me.lblAxisName1)
        Me.BodyPanel.Controls.Add(Me.lblAxisName0)
        Me.BodyPanel.Controls.Add(Me.lblUnit2)
        Me.BodyPanel.Controls.Add(Me.lblPosition2)
        Me.BodyPanel.Controls.Add(Me.lblUnit1)
        Me.BodyPanel.Controls.Add(Me.lblPosition1)
        Me.BodyPanel.Controls.Add(Me.lblUnit0)
        Me.BodyPanel.Controls.Add(Me.lblPosition0)
        Me.BodyPanel.Controls.Add(Me.lblMessage)
        Me.BodyPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.BodyPanel.Location = New System.Drawing.Point(0, 0)
        Me.BodyPanel.Name = "BodyPanel"
        Me.BodyPanel.Size = New System.Drawing.Size(481, 165)
        Me.BodyPanel.TabIndex = 0
        '
        'txtPosition2
        '
        Me.txtPosition2.AcceptsReturn = True
        Me.txtPosition2.BackColor = System.Drawing.SystemColors.Window
        Me.txtPosition2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPosition2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPosition2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPosition2.Location = New System.Drawing.Point(320, 131)
        Me.txtPosition2.MaxLength = 0
        Me.txtPosition2.Name = "txtPosition2"
        Me.txtPosition2.Size = New System.Drawing.Size(129, 23)
        Me.txtPosition2.TabIndex = 15
        Me.txtPosition2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPosition1
        '
        Me.txtPosition1.AcceptsReturn = True
        Me.txtPosition1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPosition1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPosition1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPosition1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPosition1.Location = New System.Drawing.Point(320, 99)
        Me.txtPosition1.MaxLength = 0
        Me.txtPosition1.Name = "txtPosition1"
        Me.txtPosition1.Size = New System.Drawing.Size(129, 23)
        Me.txtPosition1.TabIndex = 10
        Me.txtPosition1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPosition0
        '
        Me.txtPosition0.AcceptsReturn = True
        Me.txtPosition0.BackColor = System.Drawing.SystemColors.Window
        Me.txtPosition0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPosition0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPosition0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPosition0.Location = New System.Drawing.Point(320, 67)
        Me.txtPosition0.MaxLength = 0
        Me.txtPosition0.Name = "txtPosition0"
        Me.txtPosition0.Size = New System.Drawing.Size(129, 23)
        Me.txtPosition0.TabIndex = 5
        Me.txtPosition0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFromTo2
        '
        Me.lblFromTo2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblFromTo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromTo2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo2.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblFromTo2.Location = New System.Drawing.Point(280, 131)
        Me.lblFromTo2.Name = "lblFromTo2"
        Me.lblFromTo2.Size = New System.Drawing.Size(33, 25)
        Me.lblFromTo2.TabIndex = 14
        Me.lblFromTo2.Text = "→"
        '
        'lblFromTo1
        '
        Me.lblFromTo1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblFromTo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromTo1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo1.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblFromTo1.Location = New System.Drawing.Point(280, 99)
        Me.lblFromTo1.Name = "lblFromTo1"
        Me.lblFromTo1.Size = New System.Drawing.Size(33, 25)
        Me.lblFromTo1.TabIndex = 9
        Me.lblFromTo1.Text = "→"
        '
        'lblFromTo0
        '
        Me.lblFromTo0.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblFromTo0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromTo0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo0.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblFromTo0.Location = New System.Drawing.Point(280, 67)
        Me.lblFromTo0.Name = "lblFromTo0"
        Me.lblFromTo0.Size = New System.Drawing.Size(33, 25)
        Me.lblFromTo0.TabIndex = 4
        Me.lblFromTo0.Text = "→"
        '
        'lblAxisName2
        '
        Me.lblAxisName2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblAxisName2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAxisName2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAxisName2.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblAxisName2.Location = New System.Drawing.Point(8, 136)
        Me.lblAxisName2.Name = "lblAxisName2"
        Me.lblAxisName2.Size = New System.Drawing.Size(65, 25)
        Me.lblAxisName2.TabIndex = 11
        Me.lblAxisName2.Text = "第３軸 "
        Me.lblAxisName2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAxisName1
        '
        Me.lblAxisName1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblAxisName1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAxisName1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAxisName1.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblAxisName1.Location = New System.Drawing.Point(8, 104)
        Me.lblAxisName1.Name = "lblAxisName1"
        Me.lblAxisName1.Size = New System.Drawing.Size(65, 25)
        Me.lblAxisName1.TabIndex = 6
        Me.lblAxisName1.Text = "第２軸 "
        Me.lblAxisName1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAxisName0
        '
        Me.lblAxisName0.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblAxisName0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAxisName0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAxisName0.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblAxisName0.Location = New System.Drawing.Point(8, 72)
        Me.lblAxisName0.Name = "lblAxisName0"
        Me.lblAxisName0.Size = New System.Drawing.Size(65, 25)
        Me.lblAxisName0.TabIndex = 1
        Me.lblAxisName0.Text = "第１軸 "
        Me.lblAxisName0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnit2
        '
        Me.lblUnit2.BackColor = System.Drawing.SystemColors.Window
        Me.lblUnit2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUnit2.Location = New System.Drawing.Point(219, 131)
        Me.lblUnit2.Name = "lblUnit2"
        Me.lblUnit2.Size = New System.Drawing.Size(52, 22)
        Me.lblUnit2.TabIndex = 13
        '
        'lblPosition2
        '
        Me.lblPosition2.BackColor = System.Drawing.SystemColors.Window
        Me.lblPosition2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosition2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPosition2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPosition2.Location = New System.Drawing.Point(88, 131)
        Me.lblPosition2.Name = "lblPosition2"
        Me.lblPosition2.Size = New System.Drawing.Size(129, 22)
        Me.lblPosition2.TabIndex = 12
        Me.lblPosition2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnit1
        '
        Me.lblUnit1.BackColor = System.Drawing.SystemColors.Window
        Me.lblUnit1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUnit1.Location = New System.Drawing.Point(219, 99)
        Me.lblUnit1.Name = "lblUnit1"
        Me.lblUnit1.Size = New System.Drawing.Size(52, 22)
        Me.lblUnit1.TabIndex = 8
        '
        'lblPosition1
        '
        Me.lblPosition1.BackColor = System.Drawing.SystemColors.Window
        Me.lblPosition1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosition1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPosition1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPosition1.Location = New System.Drawing.Point(88, 99)
        Me.lblPosition1.Name = "lblPosition1"
        Me.lblPosition1.Size = New System.Drawing.Size(129, 22)
        Me.lblPosition1.TabIndex = 7
        Me.lblPosition1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnit0
        '
        Me.lblUnit0.BackColor = System.Drawing.SystemColors.Window
        Me.lblUnit0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUnit0.Location = New System.Drawing.Point(219, 67)
        Me.lblUnit0.Name = "lblUnit0"
        Me.lblUnit0.Size = New System.Drawing.Size(52, 22)
        Me.lblUnit0.TabIndex = 3
        '
        'lblPosition0
        '
        Me.lblPosition0.BackColor = System.Drawing.SystemColors.Window
        Me.lblPosition0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosition0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPosition0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPosition0.Location = New System.Drawing.Point(88, 67)
        Me.lblPosition0.Name = "lblPosition0"
        Me.lblPosition0.Size = New System.Drawing.Size(129, 22)
        Me.lblPosition0.TabIndex = 2
        Me.lblPosition0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblMessage.Location = New System.Drawing.Point(16, 19)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(345, 25)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "現在の座標位置を置換します。"
        '
        'InputErrorProvider
        '
        Me.InputErrorProvider.ContainerControl = Me
        '
        'BodyPanel2
        '
        Me.BodyPanel2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.BodyPanel2.Controls.Add(Me.txtPosition5)
        Me.BodyPanel2.Controls.Add(Me.txtPosition4)
        Me.BodyPanel2.Controls.Add(Me.txtPosition3)
        Me.BodyPanel2.Controls.Add(Me.lblFromTo5)
        Me.BodyPanel2.Controls.Add(Me.lblFromTo4)
        Me.BodyPanel2.Controls.Add(Me.lblFromTo3)
        Me.BodyPanel2.Controls.Add(Me.Label4)
        Me.BodyPanel2.Controls.Add(Me.Label5)
        Me.BodyPanel2.Controls.Add(Me.Label6)
        Me.BodyPanel2.Controls.Add(Me.lblUnit5)
        Me.BodyPanel2.Controls.Add(Me.lblPosition5)
        Me.BodyPanel2.Controls.Add(Me.lblUnit4)
        Me.BodyPanel2.Controls.Add(Me.lblPosition4)
        Me.BodyPanel2.Controls.Add(Me.lblUnit3)
        Me.BodyPanel2.Controls.Add(Me.lblPosition3)
        Me.BodyPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BodyPanel2.Location = New System.Drawing.Point(0, 165)
        Me.BodyPanel2.Name = "BodyPanel2"
        Me.BodyPanel2.Size = New System.Drawing.Size(481, 116)
        Me.BodyPanel2.TabIndex = 2
        '
        'txtPosition5
        '
        Me.txtPosition5.AcceptsReturn = True
        Me.txtPosition5.BackColor = System.Drawing.SystemColors.Window
        Me.txtPosition5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPosition5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPosition5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPosition5.Location = New System.Drawing.Point(320, 78)
        Me.txtPosition5.MaxLength = 0
        Me.txtPosition5.Name = "txtPosition5"
        Me.txtPosition5.Size = New System.Drawing.Size(129, 23)
        Me.txtPosition5.TabIndex = 15
        Me.txtPosition5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPosition4
        '
        Me.txtPosition4.AcceptsReturn = True
        Me.txtPosition4.BackColor = System.Drawing.SystemColors.Window
        Me.txtPosition4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPosition4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPosition4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPosition4.Location = New System.Drawing.Point(320, 46)
        Me.txtPosition4.MaxLength = 0
        Me.txtPosition4.Name = "txtPosition4"
        Me.txtPosition4.Size = New System.Drawing.Size(129, 23)
        Me.txtPosition4.TabIndex = 10
        Me.txtPosition4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPosition3
        '
        Me.txtPosition3.AcceptsReturn = True
        Me.txtPosition3.BackColor = System.Drawing.SystemColors.Window
        Me.txtPosition3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPosition3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPosition3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPosition3.Location = New System.Drawing.Point(320, 14)
        Me.txtPosition3.MaxLength = 0
        Me.txtPosition3.Name = "txtPosition3"
        Me.txtPosition3.Size = New System.Drawing.Size(129, 23)
        Me.txtPosition3.TabIndex = 5
        Me.txtPosition3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFromTo5
        '
        Me.lblFromTo5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblFromTo5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromTo5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo5.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblFromTo5.Location = New System.Drawing.Point(280, 78)
        Me.lblFromTo5.Name = "lblFromTo5"
        Me.lblFromTo5.Size = New System.Drawing.Size(33, 25)
        Me.lblFromTo5.TabIndex = 14
        Me.lblFromTo5.Text = "→"
        '
        'lblFromTo4
        '
        Me.lblFromTo4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblFromTo4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromTo4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo4.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblFromTo4.Location = New System.Drawing.Point(280, 46)
        Me.lblFromTo4.Name = "lblFromTo4"
        Me.lblFromTo4.Size = New System.Drawing.Size(33, 25)
        Me.lblFromTo4.TabIndex = 9
        Me.lblFromTo4.Text = "→"
        '
        'lblFromTo3
        '
        Me.lblFromTo3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblFromTo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromTo3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo3.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblFromTo3.Location = New System.Drawing.Point(280, 14)
        Me.lblFromTo3.Name = "lblFromTo3"
        Me.lblFromTo3.Size = New System.Drawing.Size(33, 25)
        Me.lblFromTo3.TabIndex = 4
        Me.lblFromTo3.Text = "→"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label4.Location = New System.Drawing.Point(8, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 25)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "第６軸 "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label5.Location = New System.Drawing.Point(8, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 25)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "第５軸 "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label6.Location = New System.Drawing.Point(8, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 25)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "第４軸 "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnit5
        '
        Me.lblUnit5.BackColor = System.Drawing.SystemColors.Window
        Me.lblUnit5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUnit5.Location = New System.Drawing.Point(219, 78)
        Me.lblUnit5.Name = "lblUnit5"
        Me.lblUnit5.Size = New System.Drawing.Size(52, 22)
        Me.lblUnit5.TabIndex = 13
        '
        'lblPosition5
        '
        Me.lblPosition5.BackColor = System.Drawing.SystemColors.Window
        Me.lblPosition5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosition5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPosition5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPosition5.Location = New System.Drawing.Point(88, 78)
        Me.lblPosition5.Name = "lblPosition5"
        Me.lblPosition5.Size = New System.Drawing.Size(129, 22)
        Me.lblPosition5.TabIndex = 12
        Me.lblPosition5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnit4
        '
        Me.lblUnit4.BackColor = System.Drawing.SystemColors.Window
        Me.lblUnit4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUnit4.Location = New System.Drawing.Point(219, 46)
        Me.lblUnit4.Name = "lblUnit4"
        Me.lblUnit4.Size = New System.Drawing.Size(52, 22)
        Me.lblUnit4.TabIndex = 8
        '
        'lblPosition4
        '
        Me.lblPosition4.BackColor = System.Drawing.SystemColors.Window
        Me.lblPosition4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosition4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPosition4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPosition4.Location = New System.Drawing.Point(88, 46)
        Me.lblPosition4.Name = "lblPosition4"
        Me.lblPosition4.Size = New System.Drawing.Size(129, 22)
        Me.lblPosition4.TabIndex = 7
        Me.lblPosition4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnit3
        '
        Me.lblUnit3.BackColor = System.Drawing.SystemColors.Window
        Me.lblUnit3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUnit3.Location = New System.Drawing.Point(219, 14)
        Me.lblUnit3.Name = "lblUnit3"
        Me.lblUnit3.Size = New System.Drawing.Size(52, 22)
        Me.lblUnit3.TabIndex = 3
        '
        'lblPosition3
        '
        Me.lblPosition3.BackColor = System.Drawing.SystemColors.Window
        Me.lblPosition3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosition3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPosition3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPosition3.Location = New System.Drawing.Point(88, 14)
        Me.lblPosition3.Name = "lblPosition3"
        Me.lblPosition3.Size = New System.Drawing.Size(129, 22)
        Me.lblPosition3.TabIndex = 2
        Me.lblPosition3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BodyPanel3
        '
        Me.BodyPanel3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.BodyPanel3.Controls.Add(Me.txtPosition8)
        Me.BodyPanel3.Controls.Add(Me.txtPosition7)
        Me.BodyPanel3.Controls.Add(Me.txtPosition6)
        Me.BodyPanel3.Controls.Add(Me.lblFromTo8)
        Me.BodyPanel3.Controls.Add(Me.lblFromTo7)
        Me.BodyPanel3.Controls.Add(Me.lblFromTo6)
        Me.BodyPanel3.Controls.Add(Me.Label16)
        Me.BodyPanel3.Controls.Add(Me.Label17)
        Me.BodyPanel3.Controls.Add(Me.Label18)
        Me.BodyPanel3.Controls.Add(Me.lblUnit8)
        Me.BodyPanel3.Controls.Add(Me.lblPosition8)
        Me.BodyPanel3.Controls.Add(Me.lblUnit7)
        Me.BodyPanel3.Controls.Add(Me.lblPosition7)
        Me.BodyPanel3.Controls.Add(Me.lblUnit6)
        Me.BodyPanel3.Controls.Add(Me.lblPosition6)
        Me.BodyPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.BodyPanel3.Location = New System.Drawing.Point(0, 281)
        Me.BodyPanel3.Name = "BodyPanel3"
        Me.BodyPanel3.Size = New System.Drawing.Size(481, 116)
        Me.BodyPanel3.TabIndex = 3
        '
        'txtPosition8
        '
        Me.txtPosition8.AcceptsReturn = True
        Me.txtPosition8.BackColor = System.Drawing.SystemColors.Window
        Me.txtPosition8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPosition8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPosition8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPosition8.Location = New System.Drawing.Point(320, 78)
        Me.txtPosition8.MaxLength = 0
        Me.txtPosition8.Name = "txtPosition8"
        Me.txtPosition8.Size = New System.Drawing.Size(129, 23)
        Me.txtPosition8.TabIndex = 15
        Me.txtPosition8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPosition7
        '
        Me.txtPosition7.AcceptsReturn = True
        Me.txtPosition7.BackColor = System.Drawing.SystemColors.Window
        Me.txtPosition7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPosition7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPosition7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPosition7.Location = New System.Drawing.Point(320, 46)
        Me.txtPosition7.MaxLength = 0
        Me.txtPosition7.Name = "txtPosition7"
        Me.txtPosition7.Size = New System.Drawing.Size(129, 23)
        Me.txtPosition7.TabIndex = 10
        Me.txtPosition7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPosition6
        '
        Me.txtPosition6.AcceptsReturn = True
        Me.txtPosition6.BackColor = System.Drawing.SystemColors.Window
        Me.txtPosition6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPosition6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPosition6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPosition6.Location = New System.Drawing.Point(320, 14)
        Me.txtPosition6.MaxLength = 0
        Me.txtPosition6.Name = "txtPosition6"
        Me.txtPosition6.Size = New System.Drawing.Size(129, 23)
        Me.txtPosition6.TabIndex = 5
        Me.txtPosition6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFromTo8
        '
        Me.lblFromTo8.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblFromTo8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromTo8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo8.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblFromTo8.Location = New System.Drawing.Point(280, 78)
        Me.lblFromTo8.Name = "lblFromTo8"
        Me.lblFromTo8.Size = New System.Drawing.Size(33, 25)
        Me.lblFromTo8.TabIndex = 14
        Me.lblFromTo8.Text = "→"
        '
        'lblFromTo7
        '
        Me.lblFromTo7.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblFromTo7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromTo7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo7.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblFromTo7.Location = New System.Drawing.Point(280, 46)
        Me.lblFromTo7.Name = "lblFromTo7"
        Me.lblFromTo7.Size = New System.Drawing.Size(33, 25)
        Me.lblFromTo7.TabIndex = 9
        Me.lblFromTo7.Text = "→"
        '
        'lblFromTo6
        '
        Me.lblFromTo6.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblFromTo6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromTo6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo6.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblFromTo6.Location = New System.Drawing.Point(280, 14)
        Me.lblFromTo6.Name = "lblFromTo6"
        Me.lblFromTo6.Size = New System.Drawing.Size(33, 25)
        Me.lblFromTo6.TabIndex = 4
        Me.lblFromTo6.Text = "→"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label16.Location = New System.Drawing.Point(8, 83)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 25)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "第９軸 "
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label17.Location = New System.Drawing.Point(8, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 25)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "第８軸 "
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label18.Location = New System.Drawing.Point(8, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 25)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "第７軸 "
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnit8
        '
        Me.lblUnit8.BackColor = System.Drawing.SystemColors.Window
        Me.lblUnit8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUnit8.Location = New System.Drawing.Point(219, 78)
        Me.lblUnit8.Name = "lblUnit8"
        Me.lblUnit8.Size = New System.Drawing.Size(52, 22)
        Me.lblUnit8.TabIndex = 13
        '
        'lblPosition8
        '
        Me.lblPosition8.BackColor = System.Drawing.SystemColors.Window
        Me.lblPosition8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosition8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPosition8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPosition8.Location = New System.Drawing.Point(88, 78)
        Me.lblPosition8.Name = "lblPosition8"
        Me.lblPosition8.Size = New System.Drawing.Size(129, 22)
        Me.lblPosition8.TabIndex = 12
        Me.lblPosition8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnit7
        '
        Me.lblUnit7.BackColor = System.Drawing.SystemColors.Window
        Me.lblUnit7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUnit7.Location = New System.Drawing.Point(219, 46)
        Me.lblUnit7.Name = "lblUnit7"
        Me.lblUnit7.Size = New System.Drawing.Size(52, 22)
        Me.lblUnit7.TabIndex = 8
        '
        'lblPosition7
        '
        Me.lblPosition7.BackColor = System.Drawing.SystemColors.Window
        Me.lblPosition7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosition7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPosition7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPosition7.Location = New System.Drawing.Point(88, 46)
        Me.lblPosition7.Name = "lblPosition7"
        Me.lblPosition7.Size = New System.Drawing.Size(129, 22)
        Me.lblPosition7.TabIndex = 7
        Me.lblPosition7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnit6
        '
        Me.lblUnit6.BackColor = System.Drawing.SystemColors.Window
        Me.lblUnit6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUnit6.Location = New System.Drawing.Point(219, 14)
        Me.lblUnit6.Name = "lblUnit6"
        Me.lblUnit6.Size = New System.Drawing.Size(52, 22)
        Me.lblUnit6.TabIndex = 3
        '
        'lblPosition6
        '
        Me.lblPosition6.BackColor = System.Drawing.SystemColors.Window
        Me.lblPosition6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosition6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPosition6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPosition6.Location = New System.Drawing.Point(88, 14)
        Me.lblPosition6.Name = "lblPosition6"
        Me.lblPosition6.Size = New System.Drawing.Size(129, 22)
        Me.lblPosition6.TabIndex = 2
        Me.lblPosition6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmSetPosition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(481, 442)
        Me.Controls.Add(Me.BodyPanel3)
        Me.Controls.Add(Me.BodyPanel2)
        Me.Controls.Add(Me.BodyPanel)
        Me.Controls.Add(Me.BottomPanel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(13, 105)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetPosition"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "座標置換"
        Me.BottomPanel.ResumeLayout(False)
        Me.BodyPanel.ResumeLayout(False)
        Me.BodyPanel.PerformLayout()
        CType(Me.InputErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BodyPanel2.ResumeLayout(False)
        Me.BodyPanel2.PerformLayout()
        Me.BodyPanel3.ResumeLayout(False)
        Me.BodyPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
