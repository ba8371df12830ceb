' Cancel only sets the shared AppState.StopRequested flag; stopping is left to whatever code reads
' that flag.
Option Strict Off
Option Explicit On
Partial Friend Class ExecutionProgressForm
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Try
			AppState.StopRequested = True
		Catch ex As Exception
			FormHelpers.ShowError(Me.Name & " cmdCancel_Click", ex)
		End Try
	End Sub
End Class
