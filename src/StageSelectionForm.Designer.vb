<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StageSelectionForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Public _toolTip As System.Windows.Forms.ToolTip
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me._toolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BottomPanel = New System.Windows.Forms.Panel
        Me.AllAxesCheckBox = New System.Windows.Forms.CheckBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.BodyPanel = New System.Windows.Forms.Panel
        Me.picTarget = New System.Windows.Forms.Panel
        Me.SettingsDataGridView = New System.Windows.Forms.DataGridView
        Me.ErrorProviderControl = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BottomPanel.SuspendLayout()
        Me.BodyPanel.SuspendLayout()
        Me.picTarget.SuspendLayout()
        CType(Me.SettingsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProviderControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BottomPanel
        '
        Me.BottomPanel.Controls.Add(Me.AllAxesCheckBox)
        Me.BottomPanel.Controls.Add(Me.cmdSave)
        Me.BottomPanel.Controls.Add(Me.cmdCancel)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomPanel.Location = New System.Drawing.Point(0, 444)
        Me.BottomPanel.Name = "BottomPanel"
        Me.BottomPanel.Size = New System.Drawing.Size(585, 40)
        Me.BottomPanel.TabIndex = 2
        '
        'AllAxesCheckBox
        '
        Me.AllAxesCheckBox.AutoSize = True
        Me.AllAxesCheckBox.Location = New System.Drawing.Point(27, 12)
        Me.AllAxesCheckBox.Name = "chkAllAxes"
        Me.AllAxesCheckBox.Size = New System.Drawing.Size(213, 18)
        Me.AllAxesCheckBox.TabIndex = 2
        Me.AllAxesCheckBox.Text = "１軸の設定をすべての軸に適用"
        Me.AllAxesCheckBox.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(257, 6)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(97, 33)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "設定(&S)"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(354, 6)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(97, 33)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "取消(&C)"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'BodyPanel
        '
        Me.BodyPanel.Controls.Add(Me.picTarget)
        Me.BodyPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BodyPanel.Location = New System.Drawing.Point(0, 0)
        Me.BodyPanel.Name = "BodyPanel"
        Me.BodyPanel.Size = New System.Drawing.Size(585, 444)
        Me.BodyPanel.TabIndex = 1
        '
        'picTarget
        '
        Me.picTarget.BackColor = System.Drawing.SystemColors.Control
        Me.picTarget.Controls.Add(Me.SettingsDataGridView)
        Me.picTarget.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTarget.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTarget.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTarget.Location = New System.Drawing.Point(0, 0)
        Me.picTarget.Name = "picTarget"
        Me.picTarget.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTarget.Size = New System.Drawing.Size(585, 444)
        Me.picTarget.TabIndex = 1
        Me.picTarget.TabStop = True
        '
        'SettingsDataGridView
        '
        Me.SettingsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SettingsDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SettingsDataGridView.Location = New System.Drawing.Point(0, 0)
        Me.SettingsDataGridView.Name = "SettingsDataGridView"
        Me.SettingsDataGridView.RowTemplate.Height = 24
        Me.SettingsDataGridView.Size = New System.Drawing.Size(585, 444)
        Me.SettingsDataGridView.TabIndex = 34
        '
        'ErrorProviderControl
        '
        Me.ErrorProviderControl.ContainerControl = Me
        '
        'StageSelectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(585, 484)
        Me.Controls.Add(Me.BodyPanel)
        Me.Controls.Add(Me.BottomPanel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "frmAutoSettingLocation", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = My.MySettings.Default.frmAutoSettingLocation
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCP310AutoSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ステージ選択"
        Me.BottomPanel.ResumeLayout(False)
        Me.BottomPanel.PerformLayout()
        Me.BodyPanel.ResumeLayout(False)
        Me.picTarget.ResumeLayout(False)
        CType(Me.SettingsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProviderControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents BottomPanel As System.Windows.Forms.Panel
    Private WithEvents cmdSave As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents BodyPanel As System.Windows.Forms.Panel
    Private WithEvents picTarget As System.Windows.Forms.Panel
    Friend WithEvents ErrorProviderControl As System.Windows.Forms.ErrorProvider
    Private WithEvents SettingsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents AllAxesCheckBox As System.Windows.Forms.CheckBox
End Class
