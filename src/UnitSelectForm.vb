''' <summary>
''' Dialog for choosing a unit: OK and Cancel each set DialogResult and close the form, and the
''' caller then reads SelectedUnit to get the choice. SelectedUnit checks the millimetre option
''' first, then the micrometre option, and returns the centimetre constant whenever neither is
''' checked, so a unit is always returned.
''' </summary>
Friend Class UnitSelectForm
    Public Function SelectedUnit() As String
        If MillimetreOption.Checked = True Then
            SelectedUnit = AxisConstants.UnitMillimeter
        ElseIf MicrometreOption.Checked = True Then
            SelectedUnit = AxisConstants.UnitMicrometer
        Else
            SelectedUnit = AxisConstants.UnitCentimeter
        End If
    End Function

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Try
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " cmdOk_Click", ex)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Try
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " cmdCancel_Click", ex)
        End Try
    End Sub
End Class
