' Stand-in for the CP-700/CP-310 controller, not the controller: one unit (0 = main, 1 and 2 =
' guests) with its three axes, parameter table, programs, servo and interpolation flags, and the
' program it is running.
Friend Class Unit
    Public ReadOnly Number As Integer
    Public ReadOnly Axes() As Axis = {Nothing, New Axis, New Axis, New Axis}   ' 1 to 3
    Public Params() As String = ParameterTable.GetDefaults()
    Public ReadOnly Programs(15) As String
    Public ReadOnly ExternalPrograms(15) As String
    Public Servo As Boolean = True
    Public Interpolation As Boolean = False
    Public FirmwareBytes As Long = -1
    Public FirmwareArriving As Boolean = False
    Public Run As ProgramRun = Nothing
    ''' <summary>Set when a program ended on a line it could not parse: LP: answers -1 once.</summary>
    Public RunFailed As Boolean = False

    Public Sub New(ByVal unitNumber As Integer)
        Number = unitNumber
        For i As Integer = 0 To 15
            Programs(i) = ""
            ExternalPrograms(i) = ""
        Next
        ExternalPrograms(0) = "1,G90,,,,,,," & vbCrLf &
                              "2,G00,1000,500,,,,,100" & vbCrLf &
                              "3,END,,,,,,," & vbCrLf
    End Sub

    Public Function IsBusy(ByVal now As Double) As Boolean
        If Run IsNot Nothing OrElse FirmwareArriving Then Return True
        For n As Integer = 1 To 3
            If Axes(n).IsMoving(now) Then Return True
        Next
        Return False
    End Function

    Public Function Positions(ByVal now As Double) As String
        Return Axes(1).Position(now) & "," & Axes(2).Position(now) & "," & Axes(3).Position(now)
    End Function

    Public Sub StopAxes(ByVal now As Double)
        For n As Integer = 1 To 3
            Axes(n).StopNow(now)
        Next
    End Sub

    ''' <summary>G: starts every pending move of the unit.</summary>
    Public Sub StartPending(ByVal now As Double)
        For n As Integer = 1 To 3
            Dim a As Axis = Axes(n)
            If a.HasPending Then
                a.MoveTo(If(a.PendingAbsolute, a.PendingValue, a.Position(now) + a.PendingValue), now)
                a.HasPending = False
            End If
        Next
    End Sub

    ''' <summary>False when the text has no program line.</summary>
    Public Function StartProgram(ByVal text As String, ByVal stepMode As Boolean) As Boolean
        Dim program As New ProgramRun(text, stepMode)
        If program.Lines.Count = 0 Then Return False
        RunFailed = False
        Run = program
        Return True
    End Function

    Public Sub EndProgram(ByVal failed As Boolean, ByVal now As Double)
        If failed Then StopAxes(now)
        Run = Nothing
        RunFailed = failed
    End Sub

    ''' <summary>LP: the 1-based line running, -1 once after a failed line, else -2.</summary>
    Public Function ProgramLine() As Integer
        If Run IsNot Nothing Then Return Run.Index + 1
        If RunFailed Then
            RunFailed = False
            Return -1
        End If
        Return -2
    End Function

    Public Sub Tick(ByVal now As Double)
        If Run IsNot Nothing Then Run.Tick(Me, now)
    End Sub
End Class

''' <summary>
''' A program being run, one line at a time: a line is CSV "number,command,X,Y,Z,R,OUT,SPEED,WAIT,...";
''' numbers in X, Y, Z move axes 1 to 3 (absolute after G90, the default; relative after G91), the
''' line is done when the motion is done and WAIT ms have passed; END, M02 and M30 end the program;
''' other commands just go on. Empty lines and lines starting with "[" are not program lines.
''' </summary>
Friend Class ProgramRun
    Private Enum Phase
        Start
        Moving
        Waiting
    End Enum

    Public ReadOnly Lines As New List(Of String)
    Public Index As Integer = 0
    Public ReadOnly StepMode As Boolean
    Public Paused As Boolean = False
    Public WaitingNext As Boolean = False

    Private incremental As Boolean = False
    Private state As Phase = Phase.Start
    Private ReadOnly targets(3) As Long?
    Private waitMs As Double = 0
    Private waitUntil As Double = 0
    Private pausedWaitLeft As Double = 0

    Public Sub New(ByVal text As String, ByVal stepMode As Boolean)
        Me.StepMode = stepMode
        For Each line As String In text.Split({vbCr(0), vbLf(0)})
            Dim t As String = line.Trim()
            If t.Length > 0 AndAlso Not t.StartsWith("[") Then Lines.Add(t)
        Next
    End Sub

    Public Sub Pause(ByVal unit As Unit, ByVal now As Double)
        If Paused Then Return
        Paused = True
        unit.StopAxes(now)
        pausedWaitLeft = Math.Max(0, waitUntil - now)
    End Sub

    Public Sub [Resume](ByVal unit As Unit, ByVal now As Double)
        If Not Paused Then Return
        Paused = False
        If state = Phase.Moving Then
            For n As Integer = 1 To 3
                If targets(n).HasValue Then unit.Axes(n).MoveTo(targets(n).Value, now)
            Next
        ElseIf state = Phase.Waiting Then
            waitUntil = now + pausedWaitLeft
        End If
    End Sub

    Public Sub NextLine()
        If WaitingNext Then
            WaitingNext = False
            Index += 1
            state = Phase.Start
        End If
    End Sub

    Public Sub Tick(ByVal unit As Unit, ByVal now As Double)
        If Paused OrElse WaitingNext Then Return
        If Index >= Lines.Count Then
            unit.EndProgram(False, now)
            Return
        End If
        Select Case state
            Case Phase.Start
                If Not StartLine(unit, Lines(Index), now) Then
                    Console.Error.WriteLine("stand-in: unit {0}: program line {1} not understood: {2}", unit.Number, Index + 1, Lines(Index))
                    unit.EndProgram(True, now)
                End If
            Case Phase.Moving
                For n As Integer = 1 To 3
                    If unit.Axes(n).IsMoving(now) Then Return
                Next
                state = Phase.Waiting
                waitUntil = now + waitMs / 1000.0
            Case Phase.Waiting
                If now < waitUntil Then Return
                If StepMode AndAlso Index < Lines.Count - 1 Then
                    WaitingNext = True
                Else
                    Index += 1
                    state = Phase.Start
                    If Index >= Lines.Count Then unit.EndProgram(False, now)
                End If
        End Select
    End Sub

    ''' <summary>Starts one line; False when it can't be parsed. An ending command ends the run.</summary>
    Private Function StartLine(ByVal unit As Unit, ByVal line As String, ByVal now As Double) As Boolean
        Dim fields() As String = line.Split(","c)
        Dim number As Integer
        If fields.Length < 2 OrElse Not Integer.TryParse(fields(0).Trim(), number) Then Return False
        Dim command As String = fields(1).Trim().ToUpperInvariant()
        Select Case command
            Case "END", "M02", "M30"
                unit.EndProgram(False, now)
                Return True
            Case "G90"
                incremental = False
            Case "G91"
                incremental = True
        End Select
        For n As Integer = 1 To 3
            targets(n) = Nothing
            Dim text As String = If(fields.Length > n + 1, fields(n + 1).Trim(), "")
            If text.Length = 0 Then Continue For
            Dim value As Double
            If Not Double.TryParse(text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, value) Then Return False
            Dim pulses As Long = CLng(Math.Round(value))
            targets(n) = If(incremental, unit.Axes(n).Position(now) + pulses, pulses)
        Next
        waitMs = 0
        If fields.Length > 8 Then Double.TryParse(fields(8).Trim(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, waitMs)
        waitMs = Math.Max(0, waitMs)
        For n As Integer = 1 To 3
            If targets(n).HasValue Then unit.Axes(n).MoveTo(targets(n).Value, now)
        Next
        state = Phase.Moving
        Return True
    End Function
End Class
