''' <summary>
''' Edits a device's port, timeout and stop timeout. Load fills the port list and copies the
''' device's values into the controls. Any edit sets isDirty and enables Save. Save validates both
''' timeouts, writes the values back and closes with an OK result. Closing while dirty asks whether
''' to save, and the device reference is dropped once the form has closed.
''' </summary>
Friend Class ConnectionSettingsForm
	Inherits System.Windows.Forms.Form
	Dim isDirty As Boolean = False
	Private device As IPlanTable

	Private Sub ShowSettings()
		FormHelpers.SelectComboItem(cmbDeviceConnect, CType(device, IWindowHost).PortName)
		txtTimeOut.Text = CStr(device.TimeOut)
		txtStopTimeOut.Text = CStr(device.StopTimeOut)
	End Sub

	Private Sub ApplySettings()
		' The port number comes from removing ProtocolHelper.COM from the combo text and parsing
		' what is left, so the item text must hold only that prefix and digits. A non-numeric
		' remainder makes CInt throw, and the save handler catches that and shows it.
		device.SetPortNumber(CInt(cmbDeviceConnect.Text.Replace(ProtocolHelper.COM, "")))
		device.TimeOut = CInt(txtTimeOut.Text)
		device.StopTimeOut = CInt(txtStopTimeOut.Text)
  End Sub

  Private Function InputValueValidateCheck() As Boolean
    Dim myResult As Boolean = False
    ' Or rather than OrElse runs both checks, so each text box gets its own provider mark. A True
    ' result from either check stops the save.
    myResult = myResult Or FormHelpers.ValidateControlWithProvider(txtTimeOut, ValidationRule.Positive, InputErrorProvider)
    myResult = myResult Or FormHelpers.ValidateControlWithProvider(txtStopTimeOut, ValidationRule.Positive, InputErrorProvider)
    InputValueValidateCheck = myResult
  End Function

	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		Try
      If InputValueValidateCheck() Then Exit Sub

			ApplySettings()
			' The flag is cleared before Close so FormClosing does not ask about saving again.
			isDirty = False
			Me.DialogResult = System.Windows.Forms.DialogResult.OK
			Me.Close()

		Catch ex As Exception
      FormHelpers.ShowError(Name & " cmdSave_Click", ex)
		End Try
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Try
			' Clearing the flag lets Cancel close the form without the unsaved-changes prompt.
			isDirty = False
			Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
			Me.Close()

		Catch ex As Exception
      FormHelpers.ShowError(Name & " cmdCancel_Click", ex)
		End Try
	End Sub

	Private Sub Pub_RecordChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbDeviceConnect.SelectedIndexChanged, txtTimeOut.TextChanged, txtStopTimeOut.TextChanged
		isDirty = True
		If Not cmdSave.Enabled Then cmdSave.Enabled = True
	End Sub

  Private Sub Pub_GotFocusTXT(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTimeOut.Enter, txtStopTimeOut.Enter
    CType(eventSender, System.Windows.Forms.TextBox).SelectAll()
  End Sub

	Private Sub frmCP310_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    Try
      'サイズ
      Me.ClientSize = My.Settings.frmCP310ClientSize

      ' The port list is filled before ShowSettings so that the device's current port can be
      ' selected in it.
      ProtocolHelper.FillPortList(cmbDeviceConnect, CType(device, IWindowHost).PortName)
      ShowSettings()
      ' ShowSettings fires the change handlers, so the flag and the save button are reset after it; a
      ' freshly loaded form counts as unchanged.
      cmdSave.Enabled = False
      isDirty = False
    Catch ex As Exception
      FormHelpers.ShowError(Name & " Load", ex)
    End Try
  End Sub

  Private Sub frmCP310_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
    Try
      If isDirty Then
        Select Case MessageBox.Show(My.Resources.ResourceStrings.SystemSettingsIsDirty, My.Resources.ResourceStrings.DirtyDialogCaption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
          ' Yes takes the same path as the Save button. No falls through and closes without
          ' saving.
          Case DialogResult.Yes
            cmdSave_Click(cmdSave, New System.EventArgs)
            ' A refused or failed save leaves the flag set, and the form stays open.
            e.Cancel = isDirty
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
      ' Only a normal window's size is stored, so a maximized or minimized size never becomes the
      ' size used at the next load.
      If Me.WindowState = FormWindowState.Normal Then My.Settings.frmCP310ClientSize = ClientSize
    Catch ex As Exception
      FormHelpers.LogError(Name & " FormClosed", ex)
    Finally
      Me.device = Nothing
    End Try
  End Sub

  Public Sub New(ByVal device As IPlanTable)
    MyBase.New()

    'この呼び出しは、Windows フォーム デザイナで必要です。
    InitializeComponent()

    'InitializeComponent()呼び出しの後で初期化を追加します。
    Me.device = device

  End Sub
End Class
