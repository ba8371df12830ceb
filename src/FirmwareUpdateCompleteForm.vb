' Closes this form when OK is clicked, with no other action.
Option Strict Off
Option Explicit On
Partial Friend Class FirmwareUpdateCompleteForm
	Inherits System.Windows.Forms.Form
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub
End Class
