''' <summary>
''' Cancel sets the shared AppState.StopRequested flag for any work that polls it, and closes the
''' form with an OK result only when the form is shown modally.
''' </summary>
Friend Class FirmwareUpdateForm
	Inherits System.Windows.Forms.Form

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Try
            AppState.StopRequested = True
            If Modal Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Close()
            End If

        Catch ex As Exception
            FormHelpers.ShowError(Name & " cmdCancel_Click", ex)
        End Try
    End Sub
End Class
