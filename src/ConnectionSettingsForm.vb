Friend Class ConnectionSettingsForm
	Inherits System.Windows.Forms.Form
	Dim ReocordChanged As Boolean = False
	Private objCP700Device As IPlanTable

	Private Sub Dspdate()
		Dim MyObjCP700Device As IWindowHost = CType(objCP700Device, IWindowHost)
		FormHelpers.SelectComboItem(cmbDeviceConnect, MyObjCP700Device.PortName)
		txtTimeOut.Text = CStr(objCP700Device.TimeOut)
		txtStopTimeOut.Text = CStr(objCP700Device.StopTimeOut)
	End Sub

	Private Sub SetDate()
		' The port prefix is stripped and the rest must be an integer, or CInt throws and neither
		' timeout is written.
		objCP700Device.SetPortNumber(CInt(cmbDeviceConnect.Text.Replace(ProtocolHelper.COM, "")))
		objCP700Device.TimeOut = CInt(txtTimeOut.Text)
		objCP700Device.StopTimeOut = CInt(txtStopTimeOut.Text)
  End Sub

  ''' <summary>
  ''' Returns True when any field fails; both checks always run so each box gets its own error mark.
  ''' </summary>
  Private Function InputValueValidateCheck() As Boolean
    Dim myResult As Boolean = False
    myResult = myResult Or FormHelpers.ValidateControlWithProvider(txtTimeOut, ValidationRule.Positive, InputErrorProvider)
    myResult = myResult Or FormHelpers.ValidateControlWithProvider(txtStopTimeOut, ValidationRule.Positive, InputErrorProvider)
    InputValueValidateCheck = myResult
  End Function

	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		Try
      ' True here means invalid input: the dialog stays open with nothing written.
      If InputValueValidateCheck() Then Exit Sub

			SetDate()
			' Cleared before Close so FormClosing does not ask about discarding again.
			ReocordChanged = False
			Me.DialogResult = System.Windows.Forms.DialogResult.OK
			Me.Close()

		Catch ex As Exception
      FormHelpers.ShowError(Name & " cmdSave_Click", ex)
		End Try
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Try
			' Cleared so FormClosing discards edits without asking.
			ReocordChanged = False
			Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
			Me.Close()

		Catch ex As Exception
      FormHelpers.ShowError(Name & " cmdCancel_Click", ex)
		End Try
	End Sub

	Private Sub Pub_RecordChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbDeviceConnect.SelectedIndexChanged, txtTimeOut.TextChanged, txtStopTimeOut.TextChanged
		ReocordChanged = True
		If Not cmdSave.Enabled Then cmdSave.Enabled = True
	End Sub

  Private Sub Pub_GotFocusTXT(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTimeOut.Enter, txtStopTimeOut.Enter
    CType(eventSender, System.Windows.Forms.TextBox).SelectAll()
  End Sub

	Private Sub frmCP310_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    Try
      'サイズ
      Me.ClientSize = My.Settings.frmCP310ClientSize

      ProtocolHelper.FillPortList(cmbDeviceConnect, CType(objCP700Device, IWindowHost).PortName)
      Dspdate()
      ' Dspdate fires the change handlers, so the flag and the save button are reset after it; a
      ' freshly loaded form counts as unchanged.
      cmdSave.Enabled = False
      ReocordChanged = False
    Catch ex As Exception
      FormHelpers.ShowError(Name & " Load", ex)
    End Try
  End Sub

  Private Sub frmCP310_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
    Try
      If ReocordChanged Then
        Select Case MessageBox.Show(My.Resources.ResourceStrings.SystemSettingsIsDirty, My.Resources.ResourceStrings.DirtyDialogCaption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
          Case DialogResult.Yes
            cmdSave_Click(cmdSave, New System.EventArgs)
            ' A refused or failed save leaves the flag set, and the form stays open.
            e.Cancel = ReocordChanged
          Case DialogResult.Cancel
            e.Cancel = True
        End Select
      End If
    Catch ex As Exception
      FormHelpers.LogError(Name & " FormClosing", ex)
    End Try
  End Sub

  Private Sub frmCP310_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
    Try
      ' Size is stored only in the normal state, so a maximized or minimized size is never saved.
      If Me.WindowState = FormWindowState.Normal Then My.Settings.frmCP310ClientSize = ClientSize
    Catch ex As Exception
      FormHelpers.LogError(Name & " FormClosed", ex)
    Finally
      Me.objCP700Device = Nothing
    End Try
  End Sub

  Public Sub New(ByVal MyObjCP700Device As IPlanTable)
    MyBase.New()

    'この呼び出しは、Windows フォーム デザイナで必要です。
    InitializeComponent()

    'InitializeComponent()呼び出しの後で初期化を追加します。
    Me.objCP700Device = MyObjCP700Device

  End Sub
End Class
