''' <summary>
''' CP-700: axes are DriveAxis objects; one or two more CP-700 units can be joined as guests.
''' Firmware (.mot / .sdm) goes as text after "FW:" with its length, acknowledged when all of it
''' has arrived.
''' </summary>
Friend Class Cp700Device
    Inherits ControllerDevice

    Public Const FirmwareCommand As String = "FW:"

    Public Sub New()
        MyBase.New(Nothing, 0)
    End Sub

    Private Sub New(ByVal host As ControllerDevice, ByVal unit As Integer)
        MyBase.New(host, unit)
    End Sub

    Public Overrides ReadOnly Property DeviceName As String
        Get
            Return "CP-700"
        End Get
    End Property

    Protected Overrides Function CreateAxis(ByVal id As Integer, ByVal name As String) As IPlanItem
        Return New DriveAxis(Me, id, name)
    End Function

    Protected Overrides Function CreateGuest(ByVal unit As Integer) As ControllerDevice
        Return New Cp700Device(Me, unit)
    End Function

    Protected Overrides Function SaveAxis(ByVal axis As IPlanItem, ByVal fileNumber As Integer) As Boolean
        Return CType(axis, DriveAxis).SaveSettings(fileNumber)
    End Function

    Protected Overrides Function LoadAxis(ByVal axis As IPlanItem, ByVal fileNumber As Integer) As Boolean
        Return CType(axis, DriveAxis).LoadSettings(fileNumber)
    End Function

    Protected Overrides Function WriteFirmware(ByVal fileName As String) As Boolean
        Dim data As String = My.Computer.FileSystem.ReadAllText(fileName, System.Text.Encoding.ASCII)
        Return SendText(FirmwareCommand & data.Length, data, Nothing)
    End Function
End Class
