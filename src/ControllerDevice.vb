Imports System.IO.Ports

''' <summary>
''' What the CP-700 and the CP-310 share: the serial link, the command protocol, the parameter
''' table, programs and the settings kept in cp700tool.ini. A guest unit is a device object of the
''' same model that talks through its host's port, each command prefixed with "@unit,".
''' Every command is one line ending in the delimiter and gets a one-line reply: "OK", the value
''' asked for, or "ERR..." when the controller refuses it. Program text and firmware data are sent
''' after the command line has been acknowledged.
''' </summary>
Friend MustInherit Class ControllerDevice
    Implements IWindowHost, IPlanTable, ISerialSettings

#Region "プロトコル"
    ''' <summary>
    ''' Query treats any reply that does not start with ReplyError as success, so ReplyOk is checked
    ''' exactly only after text has been sent, in SendText.
    ''' </summary>
    Public Const ReplyOk As String = "OK"
    Public Const ReplyError As String = "ERR"
    Public Const GuestPrefix As String = "@"
    ''' <summary>
    ''' Ends program text, both ways.
    ''' </summary>
    Public Shared ReadOnly TextEnd As String = Chr(4)

    ''' <summary>
    ''' The status reply is compared whole against the status letters below; GetStatus treats every
    ''' non-empty reply except InterlockStatus as Ok.
    ''' </summary>
    Public Const StatusCommand As String = "!:"       ' → R 待機 / B 動作中 / I インターロック
    Public Const PositionCommand As String = "Q:"     ' → 各軸のパルス位置 "p1,p2,p3"
    Public Const VersionCommand As String = "V:"      ' → ファームウエアバージョン
    Public Const ParamReadCommand As String = "MR:"   ' → 全パラメータ "v0,v1,..."
    Public Const ParamWriteCommand As String = "MW:"  ' MW:v0,v1,...
    Public Const ParamInitCommand As String = "MI:"
    ''' <summary>
    ''' Program numbers go out in hexadecimal, one below the number the rest of the program uses, so
    ''' WriteProgram(11, ...) sends "WP:A".
    ''' </summary>
    Public Const ProgramWriteCommand As String = "WP:" ' WP:n → OK, then text & TextEnd → OK
    Public Const ProgramReadCommand As String = "RP:"  ' RP:n[E] → text & TextEnd
    Public Const ProgramRunCommand As String = "GP:"   ' GP:n[E][S]
    Public Const ProgramStopCommand As String = "SP:"
    Public Const ProgramPauseCommand As String = "PP:"
    Public Const ProgramResumeCommand As String = "CP:"
    Public Const ProgramNextCommand As String = "NP:"
    ''' <summary>
    ''' GetRunningLine passes this number on as it comes; RunProgramFile stops polling when it
    ''' equals ProtocolHelper.ProgramEndedLine and gives up on any other negative value.
    ''' </summary>
    Public Const ProgramLineCommand As String = "LP:"  ' → 実行中の行番号, -2 終了, -1 実行できない行
    Public Const ServoCommand As String = "SV:"        ' SV: → 1/0, SV:1 / SV:0
    Public Const InterpolationCommand As String = "IP:" ' IP: → 1/0, IP:1 / IP:0

    ''' <summary>
    ''' The flags go straight after the hexadecimal program number: StartProgram(3, True, True)
    ''' sends "GP:2ES" and ReadExternalProgram(3, ...) sends "RP:2E".
    ''' </summary>
    Public Const ExternalFlag As String = "E"
    Public Const StepFlag As String = "S"
    Public Const ReadyStatus As String = "R"
    Public Const BusyStatus As String = "B"
    Public Const InterlockStatus As String = "I"

    ''' <summary>
    ''' Bytes of program text one program number holds.
    ''' </summary>
    Public Const ProgramSizeLimit As Integer = 8000
#End Region

    ''' <summary>
    ''' Nothing for the main unit, which owns the port; a guest keeps its host here and reaches the
    ''' port and the connection settings only through Main.
    ''' </summary>
    Private ReadOnly host As ControllerDevice
    ''' <summary>
    ''' 0 for the main unit and 1 upward for guests; it picks the command prefix in Query, the axis
    ''' name suffix, and the unit's place in DisplayName and IsVisible.
    ''' </summary>
    Private ReadOnly unitNo As Integer
    ''' <summary>
    ''' Created only when there is no host, so a guest holds Nothing here and every port access goes
    ''' through Main.serial.
    ''' </summary>
    Private ReadOnly serial As SerialPort
    ''' <summary>
    ''' Filled by SetGuestCount, on the main unit when loading settings; a guest's own list stays
    ''' empty, so a call that walks guests covers only the unit it is made on.
    ''' </summary>
    Private ReadOnly guests As New List(Of ControllerDevice)
    ''' <summary>
    ''' Three entries, added in the constructor in X, Y, Z order; axes.Count is the stride that
    ''' turns a flat axis index into a unit and an axis.
    ''' </summary>
    Private ReadOnly axes As New List(Of IPlanItem)

    ''' <summary>
    ''' Query, IsPortOpen and the settings properties read these through Main, so the main unit's
    ''' values govern the link for its guests as well.
    ''' </summary>
    Private portNo As Integer = 1
    Private baud As Integer = 9600
    Private parityCode As String = "N"
    Private dataBitCount As Integer = 8
    Private stopBitCount As Double = 1
    Private handshakeMode As Handshake = Handshake.None
    ''' <summary>
    ''' Ends every command and, unless Query is given another terminator, every reply; the settings
    ''' file stores it through FormatLineEnding and reads it back with ParseLineEnding.
    ''' </summary>
    Private lineEnding As String = vbCrLf
    ''' <summary>
    ''' Seconds allowed for one reply in Query and SendText; Configure, TimeOut and the settings
    ''' file change it on Main.
    ''' </summary>
    Private commandTimeOut As Integer = 5
    ''' <summary>
    ''' Seconds WaitUntilStopped keeps polling before it reports a time-out; exposed as StopTimeOut.
    ''' </summary>
    Private waitTimeOut As Integer = AxisConstants.DefaultWaitSeconds

    ''' <summary>
    ''' Set by TestConnection and cleared by Close; IsOnline also needs the port to be open, so a
    ''' closed port makes the unit offline whatever this flag holds.
    ''' </summary>
    Private online As Boolean = False
    ''' <summary>
    ''' True only after every unit's parameters were read in one ReadParameters call; a later failed
    ''' read sets it back to False.
    ''' </summary>
    Private parametersLoaded As Boolean = False
    Private lastError As String = ""
    ''' <summary>
    ''' Starts as the table's defaults and is overwritten in place by ReadParameters; SetItemValue
    ''' edits it locally and WriteParameters sends it joined by commas.
    ''' </summary>
    Private ReadOnly values() As String = ParameterTable.GetDefaults()
    Private ReadOnly names() As String = ParameterTable.GetNames()

    Protected Sub New(ByVal hostDevice As ControllerDevice, ByVal unit As Integer)
        host = hostDevice
        unitNo = unit
        ' The port is named from the default number at construction; IsPortOpen renames it from
        ' portNo before each open, so a later change of number still takes effect.
        If host Is Nothing Then serial = New SerialPort(ProtocolHelper.COM & portNo)
        ' Guest axes carry the unit number after their letter, so unit 2 gets X2, Y2 and Z2 while
        ' the main unit's are plain X, Y and Z.
        Dim suffix As String = If(unit = 0, "", CStr(unit))
        axes.Add(CreateAxis(1, "X" & suffix))
        axes.Add(CreateAxis(2, "Y" & suffix))
        axes.Add(CreateAxis(3, "Z" & suffix))
    End Sub

    Public MustOverride ReadOnly Property DeviceName As String Implements IWindowHost.DeviceName
    Protected MustOverride Function CreateAxis(ByVal id As Integer, ByVal name As String) As IPlanItem
    Protected MustOverride Function CreateGuest(ByVal unit As Integer) As ControllerDevice
    Protected MustOverride Function SaveAxis(ByVal axis As IPlanItem, ByVal fileNumber As Integer) As Boolean
    Protected MustOverride Function LoadAxis(ByVal axis As IPlanItem, ByVal fileNumber As Integer) As Boolean
    Protected MustOverride Function WriteFirmware(ByVal fileName As String) As Boolean

    ''' <summary>
    ''' The unit that owns the port and the connection settings.
    ''' </summary>
    Protected ReadOnly Property Main As ControllerDevice
        Get
            ' host when it is set, this object otherwise, so on the main unit Main is the unit
            ' itself.
            Return If(host, Me)
        End Get
    End Property

    Protected Sub SetError(ByVal message As String)
        lastError = message
    End Sub

#Region "通信"
    ''' <summary>
    ''' Sends one command and returns its reply without the delimiter, or Nothing when the port is
    ''' closed, the reply times out or the controller answers with an error; ErrorMessage says why.
    ''' </summary>
    Public Function Query(ByVal command As String, Optional ByVal terminator As String = Nothing, Optional ByVal allowEvents As Boolean = False) As String
        Try
            ' Checking opens a closed port with Main's current settings, so a command is never
            ' sent without that attempt first.
            If Not IsPortOpen Then Return Nothing
            Dim port As SerialPort = Main.serial
            ' Bytes left from an earlier exchange are dropped so that the reply read below belongs
            ' to this command.
            SerialPortHelper.DiscardBuffers(port)
            Dim prefix As String = If(unitNo = 0, "", GuestPrefix & unitNo & ",")
            ' The prefix is this unit's own, while port, delimiter and time-out come from Main, so
            ' a guest's command travels over its host's link.
            If Not SerialPortHelper.WriteAndWait(port, prefix & command & Main.lineEnding) Then
                lastError = "[" & command & "] " & SerialPortHelper.LastError
                Return Nothing
            End If
            ' A caller can pass another terminator, as ReadProgram does with TextEnd so that
            ' multi-line program text is read as one reply.
            Dim reply As String = SerialPortHelper.ReadUntilTerminator(port, If(terminator, Main.lineEnding), Main.commandTimeOut, allowEvents)
            ' The helper reports a time-out or read failure through its LastError, not through the
            ' returned text, so that is checked before the reply is looked at.
            If SerialPortHelper.LastError.Length > 0 Then
                lastError = "[" & command & "] " & SerialPortHelper.LastError
                Return Nothing
            End If
            ' A refusal keeps the whole reply in the message, with the command in brackets in
            ' front of it.
            If reply.StartsWith(ReplyError) Then
                lastError = "[" & command & "] " & reply
                Return Nothing
            End If
            ' Success clears the last message, so Kind returns to Ok after a good exchange.
            lastError = ""
            Return reply
        Catch ex As Exception
            ' Exceptions from the port become a Nothing result, so callers only test the return
            ' value and read ErrorMessage.
            lastError = "[" & command & "] " & ex.Message
            Return Nothing
        End Try
    End Function

    Public Function SendCommand(ByVal command As String) As Boolean
        ' Any reply that is not an error counts as success, not only ReplyOk.
        Return Query(command) IsNot Nothing
    End Function

    ''' <summary>
    ''' Sends text after its command has been acknowledged, in pieces with progress when it is long.
    ''' </summary>
    Protected Function SendText(ByVal command As String, ByVal text As String, ByVal progressForm As ExecutionProgressForm) As Boolean
        ' The command line must be acknowledged before the text goes out; on refusal Query has
        ' already set the message.
        If Not SendCommand(command) Then Return False
        ' TextEnd is appended so the controller knows where the text stops; the progress form may
        ' be Nothing.
        If Not SerialPortHelper.WriteChunked(Main.serial, text & TextEnd, progressForm) Then
            lastError = SerialPortHelper.LastError
            Return False
        End If
        ' A second reply must arrive after the text and must be exactly ReplyOk; this read passes
        ' True for allowEvents, as the program reads do.
        Dim reply As String = SerialPortHelper.ReadUntilTerminator(Main.serial, Main.lineEnding, Main.commandTimeOut, True)
        If reply <> ReplyOk Then
            ' The helper's own error wins when it has one; otherwise the controller's reply is
            ' quoted.
            lastError = "[" & command & "] " & If(SerialPortHelper.LastError.Length > 0, SerialPortHelper.LastError, reply)
            Return False
        End If
        Return True
    End Function

    Public Function IsUnitReady(ByVal id As Integer) As Boolean
        ' Only an exact ReadyStatus reply counts; BusyStatus, InterlockStatus and a failed query
        ' all give False.
        Return Query(StatusCommand) = ReadyStatus
    End Function

    ''' <summary>
    ''' Pulse position of axis 1 to 3 as the controller counts it; throws when it cannot be read.
    ''' </summary>
    Public Function GetPulseCount(ByVal id As Integer) As Integer
        ' The reply holds one comma-separated count per axis, e.g. "120,-40,0"; id 2 picks the
        ' second field and returns -40, so id must be 1 to 3.
        Dim reply As String = Query(PositionCommand)
        If reply Is Nothing Then Throw New InvalidOperationException(lastError)
        Return CInt(reply.Split(","c)(id - 1))
    End Function

    Public Sub SetGuestCount(ByVal count As Integer)
        ' Existing guests are dropped together with their parameter values, and a fresh guest is
        ' built for each number from 1 to count; 0 leaves none.
        guests.Clear()
        For unit As Integer = 1 To count
            guests.Add(CreateGuest(unit))
        Next
    End Sub

    ''' <summary>
    ''' Runs the action on this unit, then on each guest in order, stopping at the first False so
    ''' that later units are left untouched.
    ''' </summary>
    Private Function ForEachUnit(ByVal action As Func(Of ControllerDevice, Boolean)) As Boolean
        If Not action(Me) Then Return False
        For Each guest As ControllerDevice In guests
            If Not action(guest) Then
                ' A guest's failure message is copied here, so the unit the call was made on
                ' reports it through ErrorMessage.
                lastError = guest.lastError
                Return False
            End If
        Next
        Return True
    End Function
#End Region

#Region "IWindowHost"
    Public ReadOnly Property DisplayName As String Implements IWindowHost.DisplayName
        Get
            ' Unit 2, for example, shows as DeviceName, a space, ProtocolHelper.DevPrefix and "2";
            ' the main unit shows only DeviceName.
            Return If(unitNo = 0, DeviceName, DeviceName & " " & ProtocolHelper.DevPrefix & unitNo)
        End Get
    End Property

    Public ReadOnly Property PortName As String Implements IWindowHost.PortName
        Get
            ' Built from Main's port number, so a guest names its host's port; IsPortOpen gives
            ' the port this name before opening it.
            Return ProtocolHelper.COM & Main.portNo
        End Get
    End Property

    Public ReadOnly Property IsPortOpen As Boolean Implements IWindowHost.IsPortOpen
        Get
            Dim m As ControllerDevice = Main
            ' Opening happens inside this getter, so every Query tries again to open a closed
            ' port.
            If Not m.serial.IsOpen Then
                m.serial.PortName = PortName
                If Not SerialPortHelper.OpenPort(m.serial, m.baud, m.parityCode, m.dataBitCount, m.stopBitCount, m.handshakeMode) Then
                    ' A failed open is recorded on the unit that asked, which may be a guest, and
                    ' the result below is then False.
                    lastError = SerialPortHelper.LastError
                End If
            End If
            Return m.serial.IsOpen
        End Get
    End Property

    Public ReadOnly Property IsOnline As Boolean Implements IWindowHost.IsOnline
        Get
            ' Needs both the flag set by TestConnection and an open port; a guest answers from its
            ' host.
            Return Main.online AndAlso Main.serial.IsOpen
        End Get
    End Property

    Public ReadOnly Property PortState As IWindowHost.ProcessState Implements IWindowHost.PortState
        Get
            Return If(Main.serial.IsOpen, IWindowHost.ProcessState.Running, IWindowHost.ProcessState.Idle)
        End Get
    End Property

    Public Function GetUnitNo() As Integer Implements IWindowHost.GetUnitNo
        Return unitNo
    End Function

    ''' <summary>
    ''' The terminal's send: the typed line goes out as a command and comes back with its reply.
    ''' </summary>
    Public Function SendTerminalLine(ByVal text As String) As String Implements IWindowHost.SendTerminalLine
        Dim reply As String = Query(text)
        ' The terminal gets the typed line, then the reply or, on failure, the error text in its
        ' place, each followed by a line break.
        Return text & vbCrLf & If(reply, lastError) & vbCrLf
    End Function

    Public Function CreateConfigForm() As Form Implements IWindowHost.CreateConfigForm
        Return New ConnectionSettingsForm(Me)
    End Function

    Public Function CreateRemoteForm() As Form Implements IWindowHost.CreateRemoteForm
        Return New MainForm2(Me)
    End Function

    Public Sub Close() Implements IWindowHost.Close
        ' Only the main unit has a port, so on a guest this just clears the guest's own flag,
        ' while IsOnline reads the main unit's flag.
        online = False
        If serial IsNot Nothing Then SerialPortHelper.ClosePort(serial)
    End Sub

    ''' <summary>
    ''' Writes the connection settings, the guest count and every unit's axes into the open
    ''' settings file; LoadDeviceSettings reads them back in the same order.
    ''' </summary>
    Public Function SaveDeviceSettings(ByVal fileNumber As Integer) As Boolean Implements IWindowHost.SaveDeviceSettings
        Try
            ' Each entry is a key with a value; the order matters because LoadDeviceSettings must
            ' meet the guest count before any axis.
            WriteLine(fileNumber, ProtocolHelper.COMPortNo, portNo)
            WriteLine(fileNumber, ProtocolHelper.COMSpeed, baud)
            WriteLine(fileNumber, ProtocolHelper.COMParity, parityCode)
            WriteLine(fileNumber, ProtocolHelper.COMDatabit, dataBitCount)
            WriteLine(fileNumber, ProtocolHelper.COMStopbit, stopBitCount)
            WriteLine(fileNumber, ProtocolHelper.COMHandshaking, CInt(handshakeMode))
            WriteLine(fileNumber, ProtocolHelper.Delimiter, ProtocolHelper.FormatLineEnding(lineEnding))
            WriteLine(fileNumber, ProtocolHelper.CommandTimeOut, commandTimeOut)
            WriteLine(fileNumber, AxisConstants.AxisStopTimeOutKey, waitTimeOut)
            WriteLine(fileNumber, ProtocolHelper.DevUnitNo, guests.Count)
            ' Axes go out unit by unit, each after an AxisBeginMarker; TrueForAll and ForEachUnit
            ' both stop at the first axis that fails to save.
            Dim ok As Boolean = ForEachUnit(Function(unit) unit.axes.TrueForAll(Function(axis)
                                                                                      WriteLine(fileNumber, AxisConstants.AxisBeginMarker, "")
                                                                                      Return SaveAxis(axis, fileNumber)
                                                                                  End Function))
            ' The end tag is written even after a failed axis, so a reader still finds where this
            ' device's block stops.
            WriteLine(fileNumber, ProtocolHelper.DeviceEndTag, "")
            Return ok
        Catch ex As Exception
            lastError = ex.Message
            Return False
        End Try
    End Function

    Public Function LoadDeviceSettings(ByVal fileNumber As Integer) As Boolean Implements IWindowHost.LoadDeviceSettings
        Try
            Dim key As String = ""
            Dim value As String = ""
            Dim axisIndex As Integer = 0
            ' Key and value pairs are read until the end tag or the end of the file; unknown keys
            ' are skipped.
            Do Until EOF(fileNumber)
                Input(fileNumber, key)
                Input(fileNumber, value)
                Select Case key
                    Case ProtocolHelper.COMPortNo
                        portNo = CInt(value)
                    Case ProtocolHelper.COMSpeed
                        baud = CInt(value)
                    Case ProtocolHelper.COMParity
                        parityCode = value
                    Case ProtocolHelper.COMDatabit
                        dataBitCount = CInt(value)
                    Case ProtocolHelper.COMStopbit
                        stopBitCount = CDbl(value)
                    Case ProtocolHelper.COMHandshaking
                        handshakeMode = CType(CInt(value), Handshake)
                    Case ProtocolHelper.Delimiter
                        lineEnding = ProtocolHelper.ParseLineEnding(value)
                    Case ProtocolHelper.CommandTimeOut
                        commandTimeOut = CInt(value)
                    Case AxisConstants.AxisStopTimeOutKey
                        waitTimeOut = CInt(value)
                    Case ProtocolHelper.DevUnitNo
                        ' Building the guests here throws away any guest axes loaded before, which
                        ' is why the count is saved ahead of the axes.
                        SetGuestCount(CInt(value))
                    Case AxisConstants.AxisBeginMarker
                        ' Axes come unit by unit, three to a unit.
                        Dim unit As ControllerDevice = GetUnit(axisIndex \ axes.Count)
                        If Not LoadAxis(unit.axes(axisIndex Mod axes.Count), fileNumber) Then Return False
                        axisIndex += 1
                    ' Stopping at the end tag leaves the file at the first entry after this
                    ' device's block.
                    Case ProtocolHelper.DeviceEndTag
                        Exit Do
                End Select
            Loop
            Return True
        Catch ex As Exception
            ' A value that does not convert, e.g. a non-numeric port number, ends the load here
            ' with the conversion message.
            lastError = ex.Message
            Return False
        End Try
    End Function

    Public Sub ShowMessage(ByVal message As String) Implements IWindowHost.ShowMessage
        MsgBox(message, MsgBoxStyle.Exclamation, DisplayName)
    End Sub

    Public ReadOnly Property Kind As IWindowHost.MessageKind Implements IWindowHost.Kind
        Get
            ' Any recorded message counts as an error, including the interlock notice GetStatus
            ' sets.
            Return If(lastError.Length > 0, IWindowHost.MessageKind.Error, IWindowHost.MessageKind.Ok)
        End Get
    End Property

    Public ReadOnly Property Title As String Implements IWindowHost.Title
        Get
            Return FormatAxisName(Me)
        End Get
    End Property

    Public ReadOnly Property Description As String Implements IWindowHost.Description
        Get
            ' Built from Main's settings, so a guest describes its host's link.
            Return BuildSerialSettingText(Main.baud, Main.parityCode, Main.dataBitCount, Main.stopBitCount, Main.handshakeMode)
        End Get
    End Property

    Public ReadOnly Property IsOpen As Boolean Implements IWindowHost.IsOpen
        Get
            Return Main.serial.IsOpen
        End Get
    End Property

    Public ReadOnly Property IsSelected As Boolean Implements IWindowHost.IsSelected
        Get
            ' Compared with Main, so a guest of the selected device counts as selected too.
            Return AppState.Device Is Main
        End Get
    End Property

    Public ReadOnly Property IsVisible As Boolean Implements IWindowHost.IsVisible
        Get
            ' The main unit, 0, is always visible; guest n only while the host has at least n
            ' guests.
            Return unitNo <= Main.guests.Count
        End Get
    End Property

    Public Function TryGetText(ByRef text As String) As Boolean Implements IWindowHost.TryGetText
        ' The last message comes back through text, and the result says whether there was one.
        text = lastError
        Return lastError.Length > 0
    End Function

    Public Function IsReady() As Boolean Implements IWindowHost.IsReady
        ' IsBusy queries the controller, so this sends a status command whenever the unit is
        ' online.
        Return IsOnline AndAlso Not IsBusy()
    End Function

    Public Sub Refresh() Implements IWindowHost.Refresh
        lastError = ""
    End Sub

    Public Function GetForm() As Form Implements IWindowHost.GetForm
        Return AppState.OwnerForm
    End Function

    Public Function GetOwnerForm() As Form Implements IWindowHost.GetOwnerForm
        Return AppState.OwnerForm
    End Function

    Public Function CanOpen(ByVal index As Integer) As Boolean Implements IWindowHost.CanOpen
        Return index > 0
    End Function
#End Region

#Region "ISerialSettings"
    Public ReadOnly Property Port As SerialPort Implements ISerialSettings.Port
        Get
            ' Every setting here comes from Main, so a guest reports its host's link.
            Return Main.serial
        End Get
    End Property

    Public ReadOnly Property BaudRate As Integer Implements ISerialSettings.BaudRate
        Get
            Return Main.baud
        End Get
    End Property

    Public ReadOnly Property DataBits As Integer Implements ISerialSettings.DataBits
        Get
            Return Main.dataBitCount
        End Get
    End Property

    Public ReadOnly Property Parity As String Implements ISerialSettings.Parity
        Get
            Return Main.parityCode
        End Get
    End Property

    Private ReadOnly Property SerialTimeout As Double Implements ISerialSettings.Timeout
        Get
            Return Main.commandTimeOut
        End Get
    End Property

    Public ReadOnly Property Handshake As Handshake Implements ISerialSettings.Handshake
        Get
            Return Main.handshakeMode
        End Get
    End Property

    Public Sub Configure(ByVal baudRate As Integer, ByVal dataBits As Integer, ByVal timeout As Double, ByVal parity As String, ByVal handshake As Handshake) Implements ISerialSettings.Configure
        With Main
            .baud = baudRate
            .dataBitCount = dataBits
            ' CInt rounds to the nearest whole second, halves to even: 2.5 becomes 2 and 3.5
            ' becomes 4.
            .commandTimeOut = CInt(timeout)
            .parityCode = parity
            .handshakeMode = handshake
            ' Closing makes the next IsPortOpen open the port again with these values.
            .Close()
        End With
    End Sub
#End Region

#Region "IPlanTable 接続・軸"
    ''' <summary>
    ''' Axes from 1: the unit's own, then those of its guests, three to a unit.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As IPlanItem Implements IPlanTable.Item
        Get
            ' Index is 1-based across all units: index 5 becomes flat index 4, which UnitOf maps
            ' to the first guest, and 4 Mod 3 = 1 picks its second axis.
            Return UnitOf(index - 1).axes((index - 1) Mod axes.Count)
        End Get
    End Property

    ''' <summary>
    ''' The unit that holds the axis at a 0-based index across this unit and its guests.
    ''' </summary>
    Private Function UnitOf(ByVal axisIndex As Integer) As ControllerDevice
        ' Flat indexes 0 to 2 are this unit's own; 3 to 5 belong to guests(0), 6 to 8 to
        ' guests(1), and so on.
        Return If(axisIndex < axes.Count, Me, guests(axisIndex \ axes.Count - 1))
    End Function

    Public ReadOnly Property AxesCount As Integer Implements IPlanTable.AxesCount
        Get
            ' Three axes per unit times the unit and its guests, so two guests give 9.
            Return axes.Count * (1 + guests.Count)
        End Get
    End Property

    Public ReadOnly Property ErrorMessage As String Implements IPlanTable.ErrorMessage
        Get
            Return lastError
        End Get
    End Property

    Public ReadOnly Property MonitorAvailable As Boolean Implements IPlanTable.MonitorAvailable
        Get
            Return IsOnline
        End Get
    End Property

    Public Property TimeOut As Integer Implements IPlanTable.TimeOut
        Get
            Return Main.commandTimeOut
        End Get
        Set(ByVal value As Integer)
            ' Both time-outs live on Main, so setting them on a guest changes the host.
            Main.commandTimeOut = value
        End Set
    End Property

    Public Property StopTimeOut As Integer Implements IPlanTable.StopTimeOut
        Get
            Return Main.waitTimeOut
        End Get
        Set(ByVal value As Integer)
            Main.waitTimeOut = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the COM port number; the port is opened again under the new name when next used.
    ''' </summary>
    Public Function SetPortNumber(ByVal portNo As Integer) As Boolean Implements IPlanTable.SetPortNumber
        ' Numbers below 1 are refused and change nothing.
        If portNo < 1 Then Return False
        With Main
            ' The parameter hides the field of the same name, so the field is reached through
            ' Main; the port is closed first and reopened under the new name by the next
            ' IsPortOpen.
            .Close()
            .portNo = portNo
        End With
        Return True
    End Function

    ''' <summary>
    ''' The connection test: every unit must answer; an interlocked controller still counts as
    ''' connected.
    ''' </summary>
    Public Function TestConnection() As IPlanTable.ResultCode Implements IPlanTable.TestConnection
        ' The main unit is asked first; guests are asked in order only while no unit has failed.
        Dim result As IPlanTable.ResultCode = GetStatus()
        For Each guest As ControllerDevice In guests
            If result = IPlanTable.ResultCode.Failed Then Exit For
            ' An interlocked guest leaves the result unchanged, so Interlock is returned only when
            ' the main unit reports it; a failing guest's message is copied here.
            If guest.GetStatus() = IPlanTable.ResultCode.Failed Then
                lastError = guest.lastError
                result = IPlanTable.ResultCode.Failed
            End If
        Next
        ' Interlock still counts as online; only Failed leaves the unit offline.
        online = result <> IPlanTable.ResultCode.Failed
        Return result
    End Function

    Public Function GetStatus() As IPlanTable.ResultCode Implements IPlanTable.GetStatus
        ' Visual Basic treats Nothing as equal to the empty string when comparing strings, so an
        ' empty reply also falls into the Failed case.
        Select Case Query(StatusCommand)
            Case Nothing
                Return IPlanTable.ResultCode.Failed
            Case InterlockStatus
                ' The interlock notice is kept as the message, so Kind reports Error although the
                ' result is not Failed.
                lastError = My.Resources.ResourceStrings.StcInterlock
                Return IPlanTable.ResultCode.Interlock
            Case Else
                Return IPlanTable.ResultCode.Ok
        End Select
    End Function

    ''' <summary>
    ''' True while the controller or one of its guests is busy: an axis moving, a program running or
    ''' firmware arriving.
    ''' </summary>
    Public Function IsBusy() As Boolean Implements IPlanTable.IsBusy
        ' Offline, nothing is sent; otherwise this unit is asked first, and the guests, each
        ' through its own IsBusy, only when it is not busy.
        Return IsOnline AndAlso (Query(StatusCommand) = BusyStatus OrElse guests.Exists(Function(guest) guest.IsBusy()))
    End Function

    ''' <summary>
    ''' Waits until the controller has finished moving, at most StopTimeOut seconds.
    ''' </summary>
    Public Function WaitUntilStopped(Optional ByVal dataCount As Integer = 0, Optional ByVal fileCount As Integer = 0) As Boolean Implements IPlanTable.WaitUntilStopped
        ' The deadline is StopTimeOut seconds from now, taken from Main.
        Dim deadline As Date = Now.AddSeconds(StopTimeOut)
        Do
            Dim reply As String = Query(StatusCommand)
            ' A failed status query ends the wait at once with Query's message.
            If reply Is Nothing Then Return False
            ' Any reply but BusyStatus, InterlockStatus included, counts as stopped.
            If reply <> BusyStatus Then Return True
            If Now > deadline Then
                lastError = SerialPortHelper.CommErrorTimeOutMessage
                Return False
            End If
            ' Polls every 50 ms and lets the window process events between polls.
            Threading.Thread.Sleep(50)
            Application.DoEvents()
        Loop
    End Function

    Public Function ReadPositions(ByVal positions() As Double) As Boolean Implements IPlanTable.ReadPositions
        Try
            ' Fills at most as many entries as the array has and as there are axes; extra entries
            ' keep their values. Item is 1-based, hence i + 1.
            For i As Integer = 0 To Math.Min(positions.Length, AxesCount) - 1
                positions(i) = Item(i + 1).GetPosition()
            Next
            Return True
        Catch ex As Exception
            ' A failure in any axis's GetPosition stops the loop; entries filled before it keep
            ' their new values.
            lastError = ex.Message
            Return False
        End Try
    End Function

    Public Function ReadPositions(ByRef first As Double, ByRef second As Double) As Boolean Implements IPlanTable.ReadPositions
        ' A two-entry array, so only the first two axes are read.
        Dim positions(1) As Double
        If Not ReadPositions(positions) Then Return False
        first = positions(0) : second = positions(1)
        Return True
    End Function

    Public Function ReadPositions(ByRef first As Double, ByRef second As Double, ByRef third As Double) As Boolean Implements IPlanTable.ReadPositions
        Dim positions(2) As Double
        If Not ReadPositions(positions) Then Return False
        first = positions(0) : second = positions(1) : third = positions(2)
        Return True
    End Function

    ''' <summary>
    ''' Homes every axis.
    ''' </summary>
    Public Function ReturnAllAxesHome(Optional ByVal force As Boolean = False) As Boolean Implements IPlanTable.ReturnAllAxesHome
        ' Axes are homed one at a time from 1 to AxesCount, guests' included; All stops at the
        ' first axis that fails.
        Return Enumerable.Range(1, AxesCount).All(Function(i) Item(i).ReturnHome(force))
    End Function

    ''' <summary>
    ''' False stops every axis at once.
    ''' </summary>
    Public Function SetEnabled(ByVal enabled As Boolean, Optional ByVal force As Boolean = False) As Boolean Implements IPlanTable.SetEnabled
        ' Enabling sends nothing and returns True.
        If enabled Then Return True
        ' Stopping goes through the first axis's StopDrive, with force turning its second argument
        ' off.
        Return axes(0).StopDrive(True, Not force)
    End Function

    Public Function GetGuestCount() As Integer Implements IPlanTable.GetGuestCount
        ' Answers for the main unit, whichever unit is asked.
        Return Main.guests.Count
    End Function

    ''' <summary>
    ''' 0 is the main unit, 1 and 2 the guests.
    ''' </summary>
    Public Function GetUnit(ByVal unitNo As Integer) As IPlanTable Implements IPlanTable.GetUnit
        ' Resolved through Main, so a guest returns its host for 0 and its siblings for other
        ' numbers; unit n is guests(n - 1).
        If unitNo = 0 Then Return Main
        Return Main.guests(unitNo - 1)
    End Function

    Public Function GetFirmwareVersion() As String Implements IPlanTable.GetFirmwareVersion
        ' On failure the error text is returned in place of the version, so a caller tells them
        ' apart through Kind or ErrorMessage.
        Return If(Query(VersionCommand), lastError)
    End Function

    Public Function GetDistancesPerPulse() As List(Of Double) Implements IPlanTable.GetDistancesPerPulse
        ' Distance of one pulse for each axis, from the lead and the division in the parameters.
        Dim result As New List(Of Double)
        Try
            For i As Integer = 0 To AxesCount - 1
                Dim unit As ControllerDevice = UnitOf(i)
                ' Flat index 4, for example, lies in the first guest and is its axis 2.
                Dim axis As Integer = i Mod axes.Count + 1
                ' Lead and division come from that unit's local parameter copy, so they reflect
                ' the last ReadParameters or edits, not the controller.
                Dim lead As Double = CDbl(unit.values(ParameterTable.AxisItemIndex(axis, ParameterTable.LeadOffset)))
                Dim division As Double = CDbl(unit.values(ParameterTable.AxisItemIndex(axis, ParameterTable.DivisionOffset)))
                ' Lead divided by StepsPerTurn times division: lead 10 with division 2 gives 10 /
                ' (2 × StepsPerTurn).
                result.Add(lead / (ParameterTable.StepsPerTurn * division))
            Next
        Catch ex As Exception
            ' A value that is not a number stops the loop, and the list then holds only the axes
            ' before it.
            lastError = ex.Message
        End Try
        Return result
    End Function

    Public Function IsModified() As Boolean Implements IPlanTable.IsModified
        Return False
    End Function

    Public Function IsLocked() As Boolean Implements IPlanTable.IsLocked
        Return GetStatus() = IPlanTable.ResultCode.Interlock
    End Function

    Public Function IsServoOn() As Boolean Implements IPlanTable.IsServoOn
        Dim servo As Boolean = False
        ' A failed read and a servo that is off both give False.
        Return TryGetServo(servo) AndAlso servo
    End Function

    Public Function IsStopped() As Boolean Implements IPlanTable.IsStopped
        Return Not IsBusy()
    End Function

    Public Function GetRowCount() As Integer Implements IPlanTable.GetRowCount
        Return RowCount
    End Function

    Public Function TryGetSize(ByRef rows As Integer, ByRef columns As Integer) As Boolean Implements IPlanTable.TryGetSize
        ' The parameter table is shown as one column with a row per parameter.
        rows = RowCount
        columns = 1
        Return True
    End Function

    Public Function SetSpan(ByVal start As Integer, ByVal count As Integer, Optional ByVal force As Boolean = False) As Boolean Implements IPlanTable.SetSpan
        Return False
    End Function

    Public Function ResetSpan(ByVal start As Integer, ByVal count As Integer, Optional ByVal force As Boolean = False) As Boolean Implements IPlanTable.ResetSpan
        Return False
    End Function

    Public Function IsInRange(ByVal minimum As Double, ByVal maximum As Double) As Boolean Implements IPlanTable.IsInRange
        Dim positions(axes.Count - 1) As Double
        ' One entry per axis of a unit, so only the first three axes are checked; both bounds are
        ' inclusive, and a failed read gives False, which makes IsOutOfRange True.
        Return ReadPositions(positions) AndAlso Array.TrueForAll(positions, Function(p) p >= minimum AndAlso p <= maximum)
    End Function

    Public Function IsOutOfRange(ByVal minimum As Double, ByVal maximum As Double) As Boolean Implements IPlanTable.IsOutOfRange
        Return Not IsInRange(minimum, maximum)
    End Function

    Public Function SetValues(ByVal positions() As Double, ByVal count As Integer) As Boolean Implements IPlanTable.SetValues
        ' Only this unit's own axes are set, at most three, stopping at the first that fails.
        For i As Integer = 0 To Math.Min(count, axes.Count) - 1
            If Not axes(i).SetCurrentPosition(positions(i)) Then Return False
        Next
        Return True
    End Function

    Public Function FillValues(ByVal positions() As Double, ByVal count As Integer) As Boolean Implements IPlanTable.FillValues
        For i As Integer = 0 To Math.Min(count, axes.Count) - 1
            ' The same walk as SetValues, but each axis moves to the given absolute position.
            If Not axes(i).MoveAbsoluteDistance(positions(i)) Then Return False
        Next
        Return True
    End Function

    Public Function Commit() As Boolean Implements IPlanTable.Commit
        ' Sends the local parameter copies of every unit to the controllers.
        Return WriteParameters()
    End Function

    Public Function SetFlagAt(ByVal value As Boolean, ByVal row As Integer, ByVal column As Integer) As Boolean Implements IPlanTable.SetFlagAt
        Return False
    End Function
#End Region

#Region "IPlanTable パラメータ"
    Public ReadOnly Property RowCount As Integer Implements IPlanTable.RowCount
        Get
            Return values.Length
        End Get
    End Property

    Public Function GetItemName(ByVal row As Integer) As String Implements IPlanTable.GetItemName
        Return names(row - 1)
    End Function

    Public Function GetItemValue(ByVal row As Integer) As String Implements IPlanTable.GetItemValue
        Return values(row)
    End Function

    Public Sub SetItemValue(ByVal row As Integer, ByVal value As String) Implements IPlanTable.SetItemValue
        ' Only the local copy changes; nothing reaches the controller until WriteParameters or
        ' Commit.
        values(row) = value
    End Sub

    Public Function GetDefaultValues() As String() Implements IPlanTable.GetDefaultValues
        Return ParameterTable.GetDefaults()
    End Function

    ''' <summary>
    ''' The origin direction of each axis is picked from a list.
    ''' </summary>
    Public Function BindGrid(ByVal grid As DataGridView, ByVal column As Integer) As Boolean Implements IPlanTable.BindGrid
        For axis As Integer = 1 To axes.Count
            Dim cell As New DataGridViewComboBoxCell
            cell.Items.AddRange("POS", "NEG")
            ' The DataGridView indexer takes column first, then row; the row is the table's index
            ' of that axis's direction entry.
            grid(column, ParameterTable.AxisItemIndex(axis, ParameterTable.DirectionOffset)) = cell
        Next
        Return True
    End Function

    ''' <summary>
    ''' Reads the parameters of every unit from the controller.
    ''' </summary>
    Public Function ReadParameters() As Boolean Implements IPlanTable.ReadParameters
        parametersLoaded = ForEachUnit(Function(unit)
                                 ' Each unit asks through its own Query, so a guest's request
                                 ' carries its prefix.
                                 Dim reply As String = unit.Query(ParamReadCommand)
                                 If reply Is Nothing Then Return False
                                 Dim read() As String = reply.Split(","c)
                                 ' The reply must hold one field per parameter, N - 1 commas for a
                                 ' table of N; otherwise it is quoted in the error and nothing is
                                 ' copied.
                                 If read.Length <> unit.values.Length Then
                                     unit.lastError = "[" & ParamReadCommand & "] " & reply
                                     Return False
                                 End If
                                 ' Fields are copied as strings into the existing array, unparsed.
                                 read.CopyTo(unit.values, 0)
                                 Return True
                             End Function)
        Return parametersLoaded
    End Function

    ''' <summary>
    ''' Writes the parameters of every unit to the controller.
    ''' </summary>
    Public Function WriteParameters() As Boolean Implements IPlanTable.WriteParameters
        ' Values 10, 2 and POS, for example, go out as "MW:10,2,POS", one command per unit.
        Return ForEachUnit(Function(unit) unit.SendCommand(ParamWriteCommand & String.Join(",", unit.values)))
    End Function

    ''' <summary>
    ''' Returns every unit's parameters to the controller's defaults and reads them back.
    ''' </summary>
    Public Function InitializeParameters() As Boolean Implements IPlanTable.InitializeParameters
        ' AndAlso skips the read-back when any unit refuses the reset, so the local copies keep
        ' their old values.
        Return ForEachUnit(Function(unit) unit.SendCommand(ParamInitCommand)) AndAlso ReadParameters()
    End Function

    Public Function HasParameters() As Boolean Implements IPlanTable.HasParameters
        Return parametersLoaded
    End Function

#End Region

#Region "IPlanTable プログラム"
    Public Function GetProgramSizeLimit(ByVal planNo As Integer) As Integer Implements IPlanTable.GetProgramSizeLimit
        Return ProgramSizeLimit
    End Function

    ''' <summary>
    ''' Program numbers come as the main window counts them, 1 to 16 for the controller's 0 to F.
    ''' </summary>
    Public Function WriteProgram(ByVal planNo As Integer, ByVal text As String) As Boolean Implements IPlanTable.WriteProgram
        Return SendText(ProgramWriteCommand & Hex(planNo - 1), text, Nothing)
    End Function

    Public Function ReadProgram(ByVal planNo As Integer) As String Implements IPlanTable.ReadProgram
        ' TextEnd replaces the delimiter as terminator; a failure returns an empty string, so
        ' ErrorMessage tells it apart from an empty program.
        Return If(Query(ProgramReadCommand & Hex(planNo - 1), TextEnd, True), "")
    End Function

    ''' <summary>
    ''' Reads a program from external storage and keeps a copy in the given file.
    ''' </summary>
    Public Function ReadExternalProgram(ByVal planNo As Integer, ByVal copyPath As String) As String Implements IPlanTable.ReadExternalProgram
        Dim text As String = If(Query(ProgramReadCommand & Hex(planNo - 1) & ExternalFlag, TextEnd, True), "")
        ' The copy starts with AppState.PlanMarker on its own line and replaces any existing file;
        ' nothing is written when no text came back.
        If text.Length > 0 Then My.Computer.FileSystem.WriteAllText(copyPath, AppState.PlanMarker & vbCrLf & text, False)
        Return text
    End Function

    Public Function StartProgram(ByVal planNo As Integer, ByVal external As Boolean, ByVal stepMode As Boolean) As Boolean Implements IPlanTable.StartProgram
        Return SendCommand(ProgramRunCommand & Hex(planNo - 1) & If(external, ExternalFlag, "") & If(stepMode, StepFlag, ""))
    End Function

    Public Function StopProgram() As Boolean Implements IPlanTable.StopProgram
        Return SendCommand(ProgramStopCommand)
    End Function

    Public Function PauseProgram() As Boolean Implements IPlanTable.PauseProgram
        Return SendCommand(ProgramPauseCommand)
    End Function

    Public Function ResumeProgram() As Boolean Implements IPlanTable.ResumeProgram
        Return SendCommand(ProgramResumeCommand)
    End Function

    Public Function StepProgram() As Boolean Implements IPlanTable.StepProgram
        Return SendCommand(ProgramNextCommand)
    End Function

    ''' <summary>
    ''' The line now running, ProgramEndedLine once the program has ended, -1 when it can't be read or
    ''' the controller reports a line it could not run; ErrorMessage then says why.
    ''' </summary>
    Public Function GetRunningLine() As Integer Implements IPlanTable.GetRunningLine
        Dim reply As String = Query(ProgramLineCommand)
        If reply Is Nothing Then Return -1
        ' A reply that is not a number raises an exception here.
        Dim stepNo As Integer = CInt(reply)
        ' -1 is returned as it came, with a message naming the failed line.
        If stepNo = -1 Then lastError = "[" & ProgramLineCommand & "] " & My.Resources.ResourceStrings.ProgramRunNg
        Return stepNo
    End Function

    Public Sub DiscardBuffers() Implements IPlanTable.DiscardBuffers
        ' Opens the port first if needed, as IsPortOpen does.
        If IsPortOpen Then SerialPortHelper.DiscardBuffers(Main.serial)
    End Sub

    ''' <summary>
    ''' Runs a program file of any size: the parts that PlanFile cuts go in turn to program holders
    ''' 0 and 1, each run to its end before the next, until the file is done or Cancel is pressed.
    ''' </summary>
    Public Function RunProgramFile(ByVal fileName As String) As Boolean Implements IPlanTable.RunProgramFile
        Dim progress As New ExecutionProgressForm
        Try
            ' The file is cut into pieces no larger than the program size limit.
            Dim parts() As String = PlanFile.CutPlanFile(fileName, GetProgramSizeLimit(0))
            progress.Show(AppState.OwnerForm)
            progress.StatusProgressBar.Maximum = parts.Length
            For i As Integer = 0 To parts.Length - 1
                Dim text As String = PlanFile.ReadPlanFile(parts(i))
                If text.Length = 0 Then
                    lastError = PlanFile.LastPlanError
                    Return False
                End If
                progress.StatusLabel.Text = String.Format("{0} / {1}", i + 1, parts.Length)
                ' Parts alternate between holders: part 0 is written as "WP:0" and run as "GP:0",
                ' part 1 uses holder 1, part 2 goes back to 0; StartProgram subtracts one, hence i
                ' Mod 2 + 1.
                If Not SendText(ProgramWriteCommand & Hex(i Mod 2), text, progress) OrElse Not StartProgram(i Mod 2 + 1, False, False) Then Return False
                Do
                    Application.DoEvents()
                    ' A stop request ends the run and returns whether StopProgram was accepted.
                    If AppState.StopRequested Then Return StopProgram()
                    Threading.Thread.Sleep(100)
                    Dim stepNo As Integer = GetRunningLine()
                    ' The next part is written only after this one has ended.
                    If stepNo = ProtocolHelper.ProgramEndedLine Then Exit Do
                    ' Any other negative line, -1 included, ends the run with its message.
                    If stepNo < 0 Then Return False
                Loop
                progress.StatusProgressBar.Value = i + 1
            Next
            Return True
        Catch ex As Exception
            lastError = ex.Message
            Return False
        Finally
            ' Closes the progress form on every exit, the early returns inside the loop included.
            progress.Close()
        End Try
    End Function

    Public Function TryGetServo(ByRef servoOn As Boolean) As Boolean Implements IPlanTable.TryGetServo
        Dim reply As String = Query(ServoCommand)
        ' Only the reply "1" means on; the result says whether a reply came at all.
        servoOn = reply = "1"
        Return reply IsNot Nothing
    End Function

    Public Function SetServo(ByVal servoOn As Boolean) As Boolean Implements IPlanTable.SetServo
        Return SendCommand(ServoCommand & If(servoOn, "1", "0"))
    End Function

    Public Function TryGetInterpolation(ByRef interpolation As Boolean) As Boolean Implements IPlanTable.TryGetInterpolation
        Dim reply As String = Query(InterpolationCommand)
        interpolation = reply = "1"
        Return reply IsNot Nothing
    End Function

    Public Function SetInterpolation(ByVal interpolation As Boolean) As Boolean Implements IPlanTable.SetInterpolation
        Return SendCommand(InterpolationCommand & If(interpolation, "1", "0"))
    End Function

    ''' <summary>
    ''' Writes a firmware file to the controller.
    ''' </summary>
    Public Function UpdateFirmware(ByVal fileName As String) As Boolean Implements IPlanTable.UpdateFirmware
        Try
            ' The model's own firmware writer does the work; an exception from it becomes False
            ' with its message.
            Return WriteFirmware(fileName)
        Catch ex As Exception
            lastError = ex.Message
            Return False
        End Try
    End Function
#End Region

End Class
