' Stand-in for the CP-700/CP-310 controller, not the controller: what arrives on the serial line.
'
' Commands are lines ending in CR, LF or CR LF, each answered with one line ending in CR LF ("OK",
' a value or "ERR:..."). "@n," in front sends a command to guest unit n (1 or 2). After WP: and
' FW: the text that follows up to Chr(4) is taken as data. "F:ROM{name}" comes without a line
' ending: it is taken once 100 ms pass with nothing more, answered "Started", and everything that
' follows is firmware until 1 s passes with nothing arriving; then "OK".
Imports System.Text.RegularExpressions

Friend Class Station
    Private Const RomCommandIdle As Double = 0.1
    Private Const RomDataIdle As Double = 1.0
    Private Const TextIdle As Double = 5.0
    Private Const Eot As Char = ChrW(4)

    Private Enum Mode
        Line
        Text
        Rom
    End Enum

    Public ReadOnly Units() As Unit = {New Unit(0), New Unit(1), New Unit(2)}
    Private ReadOnly model As String
    Private ReadOnly interlock As Boolean
    Private ReadOnly verbose As Boolean
    Private ReadOnly send As Action(Of String)

    Private state As Mode = Mode.Line
    Private ReadOnly buffer As New Text.StringBuilder
    Private skipLf As Boolean = False
    Private lastByteAt As Double = 0
    Private dataUnit As Unit = Nothing       ' the unit receiving text or ROM firmware
    Private dataProgram As Integer = -1      ' program number after WP:, -1 for FW: firmware
    Private dataLength As Long = 0
    Private romBytes As Long = 0

    Public Sub New(ByVal modelName As String, ByVal interlocked As Boolean, ByVal logTraffic As Boolean, ByVal output As Action(Of String))
        model = modelName
        interlock = interlocked
        verbose = logTraffic
        send = output
    End Sub

    Public Sub Feed(ByVal data() As Byte, ByVal count As Integer, ByVal now As Double)
        lastByteAt = now
        For i As Integer = 0 To count - 1
            Dim c As Char = ChrW(data(i))
            If skipLf Then
                skipLf = False
                If c = vbLf Then Continue For
            End If
            Select Case state
                Case Mode.Line
                    If c = vbCr OrElse c = vbLf Then
                        skipLf = c = vbCr
                        Dim line As String = buffer.ToString()
                        buffer.Clear()
                        If line.Trim().Length > 0 Then HandleLine(line.Trim(), now)
                    Else
                        buffer.Append(c)
                    End If
                Case Mode.Text
                    If c = Eot Then
                        FinishText()
                    Else
                        buffer.Append(c)
                    End If
                Case Mode.Rom
                    romBytes += 1
            End Select
        Next
    End Sub

    ''' <summary>Called often: time-outs of the serial line, and the units' motion and programs.</summary>
    Public Sub Idle(ByVal now As Double)
        Dim quiet As Double = now - lastByteAt
        Select Case state
            Case Mode.Line
                If quiet >= RomCommandIdle AndAlso buffer.Length > 0 AndAlso IsRomCommand(buffer.ToString()) Then
                    Dim line As String = buffer.ToString().Trim()
                    buffer.Clear()
                    HandleLine(line, now)
                End If
            Case Mode.Text
                If quiet >= TextIdle Then
                    Log("text after WP:/FW: not ended by Chr(4) within " & TextIdle & " s")
                    dataUnit.FirmwareArriving = False
                    buffer.Clear()
                    state = Mode.Line
                    Reply("ERR:text not ended")
                End If
            Case Mode.Rom
                If quiet >= RomDataIdle Then
                    Log("ROM firmware: " & romBytes & " bytes")
                    dataUnit.FirmwareArriving = False
                    dataUnit.FirmwareBytes = romBytes
                    state = Mode.Line
                    Reply("OK")
                End If
        End Select
        For Each u As Unit In Units
            u.Tick(now)
        Next
    End Sub

    Private Shared Function IsRomCommand(ByVal line As String) As Boolean
        Return Regex.IsMatch(line, "^\s*(@\d+,)?F:ROM")
    End Function

    Private Sub HandleLine(ByVal line As String, ByVal now As Double)
        If verbose Then Log("<< " & line)
        Dim unit As Unit = Units(0)
        Dim command As String = line
        Dim prefix As Match = Regex.Match(line, "^@(\d+),")
        If prefix.Success Then
            Dim n As Integer = CInt(prefix.Groups(1).Value)
            If n > 2 Then
                Reply("ERR:no unit " & n)
                Return
            End If
            unit = Units(n)
            command = line.Substring(prefix.Length)
        End If
        If command.StartsWith("F:ROM") Then
            romBytes = 0
            dataUnit = unit
            unit.FirmwareArriving = True
            state = Mode.Rom
            Reply("Started")
            Return
        End If
        Dim raw As Boolean = False
        Dim answer As String = Execute(unit, command, now, raw)
        If raw Then
            If verbose Then Log(">> " & answer.Replace(vbCrLf, "\r\n").Replace(Eot, "<EOT>"))
            send(answer)
        Else
            Reply(answer)
        End If
    End Sub

    Private Sub FinishText()
        Dim text As String = buffer.ToString()
        buffer.Clear()
        state = Mode.Line
        If dataProgram >= 0 Then
            dataUnit.Programs(dataProgram) = text
            Log("unit " & dataUnit.Number & ": program " & Hex(dataProgram) & " stored, " & text.Length & " bytes")
            Reply("OK")
        Else
            dataUnit.FirmwareArriving = False
            If text.Length = dataLength Then
                dataUnit.FirmwareBytes = text.Length
                Log("unit " & dataUnit.Number & ": firmware " & text.Length & " bytes")
                Reply("OK")
            Else
                Reply("ERR:firmware length " & text.Length & ", expected " & dataLength)
            End If
        End If
    End Sub

    Private Sub Reply(ByVal answer As String)
        If verbose Then Log(">> " & answer)
        send(answer & vbCrLf)
    End Sub

    Private Shared Sub Log(ByVal message As String)
        Console.Error.WriteLine("stand-in: " & message)
    End Sub

    Private Function Execute(ByVal unit As Unit, ByVal command As String, ByVal now As Double, ByRef raw As Boolean) As String
        Dim colon As Integer = command.IndexOf(":"c)
        If colon < 0 Then Return "ERR:unknown command"
        Dim head As String = command.Substring(0, colon + 1)
        Dim arg As String = command.Substring(colon + 1)
        Dim m As Match
        Select Case head
            Case "D:"
                m = Regex.Match(arg, "^([1-3])S(\d+)F(\d+)R(\d+)$")
                If Not m.Success Then Return "ERR:bad argument"
                If CLng(m.Groups(3).Value) < 1 Then Return "ERR:speed 0"
                With unit.Axes(CInt(m.Groups(1).Value))
                    .StartSpeed = CLng(m.Groups(2).Value)
                    .Speed = CLng(m.Groups(3).Value)
                    .Rate = CLng(m.Groups(4).Value)
                End With
                Return "OK"
            Case "M:", "A:"
                m = Regex.Match(arg, "^([1-3])([+-])P(\d+)$")
                If Not m.Success Then Return "ERR:bad argument"
                With unit.Axes(CInt(m.Groups(1).Value))
                    .HasPending = True
                    .PendingAbsolute = head = "A:"
                    .PendingValue = If(m.Groups(2).Value = "-", -1, 1) * CLng(m.Groups(3).Value)
                End With
                Return "OK"
            Case "G:"
                If arg.Length > 0 Then Return "ERR:bad argument"
                If interlock Then Return "ERR:interlock"
                unit.StartPending(now)
                Return "OK"
            Case "L:"
                If arg = "E" Then
                    unit.StopAxes(now)
                    If unit.Run IsNot Nothing Then unit.EndProgram(False, now)
                    Return "OK"
                End If
                If Not Regex.IsMatch(arg, "^[1-3]$") Then Return "ERR:bad argument"
                unit.Axes(CInt(arg)).StopNow(now)
                Return "OK"
            Case "C:"
                m = Regex.Match(arg, "^([1-3])([01])$")
                If Not m.Success Then Return "ERR:bad argument"
                unit.Axes(CInt(m.Groups(1).Value)).Hold = m.Groups(2).Value = "1"
                Return "OK"
            Case "R:"
                If Not Regex.IsMatch(arg, "^[1-3]$") Then Return "ERR:bad argument"
                unit.Axes(CInt(arg)).SetPosition(0, now)
                Return "OK"
            Case "RC:"
                m = Regex.Match(arg, "^([1-3])([+-])P(\d+)$")
                If Not m.Success Then Return "ERR:bad argument"
                unit.Axes(CInt(m.Groups(1).Value)).SetPosition(If(m.Groups(2).Value = "-", -1, 1) * CLng(m.Groups(3).Value), now)
                Return "OK"
            Case "H:"
                ' Both sides end at the origin; "-" only says where the search comes from.
                m = Regex.Match(arg, "^([1-3])-?$")
                If Not m.Success Then Return "ERR:bad argument"
                If interlock Then Return "ERR:interlock"
                unit.Axes(CInt(m.Groups(1).Value)).MoveTo(0, now)
                Return "OK"
            Case "!:"
                If arg.Length > 0 Then Return "ERR:bad argument"
                If interlock Then Return "I"
                Return If(unit.IsBusy(now), "B", "R")
            Case "Q:"
                If arg.Length > 0 Then Return "ERR:bad argument"
                Return unit.Positions(now)
            Case "V:"
                If arg.Length > 0 Then Return "ERR:bad argument"
                Return model & " Ver1.00 Unit" & unit.Number & If(unit.FirmwareBytes >= 0, " (fw " & unit.FirmwareBytes & " bytes)", "")
            Case "MR:"
                If arg.Length > 0 Then Return "ERR:bad argument"
                Return String.Join(",", unit.Params)
            Case "MW:"
                Dim values() As String = arg.Split(","c)
                If values.Length <> unit.Params.Length Then Return "ERR:parameter count " & values.Length & ", expected " & unit.Params.Length
                unit.Params = values
                Return "OK"
            Case "MI:"
                If arg.Length > 0 Then Return "ERR:bad argument"
                unit.Params = ParameterTable.GetDefaults()
                Return "OK"
            Case "WP:"
                If Not Regex.IsMatch(arg, "^[0-9A-Fa-f]$") Then Return "ERR:bad argument"
                StartText(unit, Convert.ToInt32(arg, 16), 0)
                Return "OK"
            Case "RP:"
                m = Regex.Match(arg, "^([0-9A-Fa-f])(E?)$")
                If Not m.Success Then Return "ERR:bad argument"
                Dim number As Integer = Convert.ToInt32(m.Groups(1).Value, 16)
                raw = True
                Return If(m.Groups(2).Value = "E", unit.ExternalPrograms(number), unit.Programs(number)) & Eot
            Case "GP:"
                m = Regex.Match(arg, "^([0-9A-Fa-f])(E?)(S?)$")
                If Not m.Success Then Return "ERR:bad argument"
                If interlock Then Return "ERR:interlock"
                If unit.Run IsNot Nothing Then Return "ERR:program running"
                Dim number As Integer = Convert.ToInt32(m.Groups(1).Value, 16)
                Dim text As String = If(m.Groups(2).Value = "E", unit.ExternalPrograms(number), unit.Programs(number))
                If Not unit.StartProgram(text, m.Groups(3).Value = "S") Then Return "ERR:program " & m.Groups(1).Value & " is empty"
                Return "OK"
            Case "PP:", "CP:", "NP:", "SP:"
                If arg.Length > 0 Then Return "ERR:bad argument"
                Dim run As ProgramRun = unit.Run
                If run IsNot Nothing Then
                    Select Case head
                        Case "PP:" : run.Pause(unit, now)
                        Case "CP:" : run.Resume(unit, now)
                        Case "NP:" : run.NextLine()
                        Case "SP:"
                            unit.StopAxes(now)
                            unit.EndProgram(False, now)
                    End Select
                End If
                Return "OK"
            Case "LP:"
                If arg.Length > 0 Then Return "ERR:bad argument"
                Return CStr(unit.ProgramLine())
            Case "SV:", "IP:"
                Select Case arg
                    Case ""
                        Return If(If(head = "SV:", unit.Servo, unit.Interpolation), "1", "0")
                    Case "0", "1"
                        If head = "SV:" Then unit.Servo = arg = "1" Else unit.Interpolation = arg = "1"
                        Return "OK"
                    Case Else
                        Return "ERR:bad argument"
                End Select
            Case "FW:"
                If Not Regex.IsMatch(arg, "^\d{1,9}$") Then Return "ERR:bad argument"
                StartText(unit, -1, CLng(arg))
                unit.FirmwareArriving = True
                Return "OK"
            Case Else
                Return "ERR:unknown command"
        End Select
    End Function

    Private Sub StartText(ByVal unit As Unit, ByVal program As Integer, ByVal length As Long)
        dataUnit = unit
        dataProgram = program
        dataLength = length
        buffer.Clear()
        state = Mode.Text
    End Sub
End Class
