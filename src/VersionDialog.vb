' Shows the application version and, when the device reports online, the firmware versions of the
' device and of up to two guest units. When the device is offline, the firmware label shows a
' not-connected placeholder and the guest rows are hidden. All fields are filled on load, and any
' exception while reading them goes to FormHelpers.ShowError instead of stopping the form.
#Region "MainClass"
Friend Class VersionDialog
    Inherits System.Windows.Forms.Form

#Region "Private"
    Private Sub cmdOK_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
    Private Sub Form_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Me.lblVersion.Text = My.Application.Info.Version.ToString()

            If AppState.Device.IsOnline Then

                ' The cast assumes the online device implements IPlanTable; otherwise the
                ' InvalidCastException lands in the Catch below.
                Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
                Me.lblFirmwareVersion.Text = device.GetFirmwareVersion()

                ' Units are read from index 1. A guest count of 1 fills only the first guest row, and a
                ' count of 2 or more shows units 1 and 2, ignoring any further ones.
                Select Case device.GetGuestCount()
                    ' With no guests, both guest rows are hidden, matching the offline layout.
                    Case 0
                        LabelGuest1.Visible = False
                        lblFirmwareVersionGuest1.Visible = False
                        Me.LabelGuest2.Visible = False
                        Me.lblFirmwareVersionGuest2.Visible = False
                    Case 1
                        lblFirmwareVersionGuest1.Text = device.GetUnit(1).GetFirmwareVersion()
                        Me.LabelGuest2.Visible = False
                        Me.lblFirmwareVersionGuest2.Visible = False
                    Case Else
                        lblFirmwareVersionGuest1.Text = device.GetUnit(1).GetFirmwareVersion()
                        Me.lblFirmwareVersionGuest2.Text = device.GetUnit(2).GetFirmwareVersion()
                End Select

            Else
                lblFirmwareVersion.Text = "(未接続)"
                LabelGuest1.Visible = False
                lblFirmwareVersionGuest1.Visible = False
                Me.LabelGuest2.Visible = False
                lblFirmwareVersionGuest2.Visible = False
            End If

        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " " & "Form_Load", ex)
        End Try
    End Sub
#End Region

End Class
#End Region
