''' <summary>
''' CP-310: axes are AxisController objects. Firmware (.rom) goes through RomFirmwareWriter.
''' </summary>
Friend Class Cp310Device
    Inherits ControllerDevice

    ''' <summary>
    ''' Makes a main unit with no host and unit 0; guest units are made only through the private
    ''' constructor below, from CreateGuest.
    ''' </summary>
    Public Sub New()
        MyBase.New(Nothing, 0)
    End Sub

    Private Sub New(ByVal host As ControllerDevice, ByVal unit As Integer)
        MyBase.New(host, unit)
    End Sub

    Public Overrides ReadOnly Property DeviceName As String
        Get
            Return "CP-310"
        End Get
    End Property

    Protected Overrides Function CreateAxis(ByVal id As Integer, ByVal name As String) As IPlanItem
        Return New AxisController(Me, id, name)
    End Function

    Protected Overrides Function CreateGuest(ByVal unit As Integer) As ControllerDevice
        ' A guest is always another CP-310 with this device as its host.
        Return New Cp310Device(Me, unit)
    End Function

    Protected Overrides Function SaveAxis(ByVal axis As IPlanItem, ByVal fileNumber As Integer) As Boolean
        ' The cast throws InvalidCastException for any axis that is not an AxisController;
        ' CreateAxis always makes one.
        Return CType(axis, AxisController).SaveSettings(fileNumber)
    End Function

    Protected Overrides Function LoadAxis(ByVal axis As IPlanItem, ByVal fileNumber As Integer) As Boolean
        Return CType(axis, AxisController).LoadSettings(fileNumber)
    End Function

    Protected Overrides Function WriteFirmware(ByVal fileName As String) As Boolean
        ' With the port closed, nothing is read or sent. Otherwise the file is read as ASCII text
        ' and the writer gets only its name without the folder. On failure, the writer's own
        ' message is used before the generic resource string.
        If Not IsPortOpen Then Return False
        Dim writer As New RomFirmwareWriter(Port, IO.Path.GetFileName(fileName))
        If writer.WriteRomData(My.Computer.FileSystem.ReadAllText(fileName, System.Text.Encoding.ASCII)) Then Return True
        SetError(If(writer.ErrorMessage.Length > 0, writer.ErrorMessage, My.Resources.ResourceStrings.Cp310FmuError))
        Return False
    End Function
End Class
