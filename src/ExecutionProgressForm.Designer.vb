Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Friend Class ExecutionProgressForm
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
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents Picture1 As System.Windows.Forms.Panel
	Friend WithEvents StatusProgressBar As System.Windows.Forms.ProgressBar
	Friend WithEvents SecondaryProgressBar As System.Windows.Forms.ProgressBar
	Friend WithEvents SecondaryStatusLabel As System.Windows.Forms.Label
	Friend WithEvents StatusLabel As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.HelpToolTip = New System.Windows.Forms.ToolTip(components)
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.Picture1 = New System.Windows.Forms.Panel
		Me.SecondaryStatusLabel = New System.Windows.Forms.Label
		Me.StatusLabel = New System.Windows.Forms.Label
		Me.StatusProgressBar = New System.Windows.Forms.ProgressBar
		Me.SecondaryProgressBar = New System.Windows.Forms.ProgressBar
		Me.Picture1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(160, 216)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(108, 33)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.Text = "中止(&C)"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Picture1.Controls.Add(Me.SecondaryStatusLabel)
		Me.Picture1.Controls.Add(Me.StatusLabel)
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(273, 137)
		Me.Picture1.TabIndex = 0
		Me.Picture1.TabStop = True
		'
		'SecondaryStatusLabel
		'
		Me.SecondaryStatusLabel.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.SecondaryStatusLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.SecondaryStatusLabel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SecondaryStatusLabel.ForeColor = System.Drawing.SystemColors.ControlLight
		Me.SecondaryStatusLabel.Location = New System.Drawing.Point(16, 72)
		Me.SecondaryStatusLabel.Name = "lblStatus2"
		Me.SecondaryStatusLabel.Size = New System.Drawing.Size(241, 57)
		Me.SecondaryStatusLabel.TabIndex = 5
		Me.SecondaryStatusLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'StatusLabel
		'
		Me.StatusLabel.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.StatusLabel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.StatusLabel.ForeColor = System.Drawing.SystemColors.ControlLight
		Me.StatusLabel.Location = New System.Drawing.Point(16, 8)
		Me.StatusLabel.Name = "lblStatus"
		Me.StatusLabel.Size = New System.Drawing.Size(241, 57)
		Me.StatusLabel.TabIndex = 1
		Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'StatusProgressBar
		'
		Me.StatusProgressBar.Location = New System.Drawing.Point(0, 144)
		Me.StatusProgressBar.Name = "prgStatus"
		Me.StatusProgressBar.Size = New System.Drawing.Size(273, 33)
		Me.StatusProgressBar.TabIndex = 3
		'
		'SecondaryProgressBar
		'
		Me.SecondaryProgressBar.Location = New System.Drawing.Point(0, 176)
		Me.SecondaryProgressBar.Name = "prgStatus2"
		Me.SecondaryProgressBar.Size = New System.Drawing.Size(273, 33)
		Me.SecondaryProgressBar.TabIndex = 4
		'
		'ExecutionProgressForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(273, 252)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.StatusProgressBar)
		Me.Controls.Add(Me.SecondaryProgressBar)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(622, 206)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDoPlan"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "プログラム分割実行"
		Me.TopMost = True
		Me.Picture1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
