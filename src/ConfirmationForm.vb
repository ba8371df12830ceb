Option Strict Off
Option Explicit On
Partial Friend Class ConfirmationForm
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Enter also lands here, because OK is the AcceptButton and carries DialogResult.OK.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.Close()
	End Sub

	''' <summary>
	''' Esc and the close box end with Cancel as well, which the caller treats as not confirmed.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Close()
	End Sub
End Class
