Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Friend Class ProgramFileConfirmForm
#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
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
    Public HelpToolTip As System.Windows.Forms.ToolTip
    Public ProgramFileDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents cmdGetFileName As System.Windows.Forms.Button
    Private WithEvents txtFileName As System.Windows.Forms.TextBox
    Private WithEvents lblMessage As System.Windows.Forms.Label
    Private WithEvents Picture1 As System.Windows.Forms.Panel
    Private WithEvents cmdD0 As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents Label1 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(components)
        Me.ProgramFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.cmdGetFileName = New System.Windows.Forms.Button
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.Picture1 = New System.Windows.Forms.Panel
        Me.lblMessage = New System.Windows.Forms.Label
        Me.cmdD0 = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdGetFileName
        '
        Me.cmdGetFileName.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGetFileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGetFileName.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdGetFileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGetFileName.Location = New System.Drawing.Point(464, 160)
        Me.cmdGetFileName.Name = "cmdGetFileName"
        Me.cmdGetFileName.Size = New System.Drawing.Size(33, 49)
        Me.cmdGetFileName.TabIndex = 0
        Me.cmdGetFileName.Text = "..."
        Me.cmdGetFileName.UseVisualStyleBackColor = False
        '
        'txtFileName
        '
        Me.txtFileName.AcceptsReturn = True
        Me.txtFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFileName.Location = New System.Drawing.Point(8, 160)
        Me.txtFileName.MaxLength = 0
        Me.txtFileName.Multiline = True
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(457, 49)
        Me.txtFileName.TabIndex = 5
        Me.txtFileName.TabStop = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Picture1.Controls.Add(Me.lblMessage)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(505, 129)
        Me.Picture1.TabIndex = 3
        Me.Picture1.TabStop = True
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblMessage.Location = New System.Drawing.Point(16, 24)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(465, 89)
        Me.lblMessage.TabIndex = 4
        Me.lblMessage.Text = "　プログラム分割実行は、大容量のプログラムを内部プログラムホルダ0番と1番を利用してプログラム" & _
            "を分割しながら運転する機能です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　内部プログラムホルダ0番と1番の内容を書き替えますので、プログラム" & _
            "が保存されている場合はファイル保存していください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cmdD0
        '
        Me.cmdD0.BackColor = System.Drawing.SystemColors.Control
        Me.cmdD0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdD0.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdD0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdD0.Location = New System.Drawing.Point(272, 214)
        Me.cmdD0.Name = "cmdD0"
        Me.cmdD0.Size = New System.Drawing.Size(108, 33)
        Me.cmdD0.TabIndex = 1
        Me.cmdD0.Text = "実行(&G)"
        Me.cmdD0.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(384, 214)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(108, 33)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "中止(&C)"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label1.Location = New System.Drawing.Point(8, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(489, 25)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = " 実行するプログラム・ファイル名"
        '
        'ProgramFileConfirmForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(505, 252)
        Me.Controls.Add(Me.cmdGetFileName)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdD0)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(13, 105)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDoPlanConfirm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "プログラム分割実行"
        Me.Picture1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
