' Stand-in for the CP-700/CP-310 controller, not the controller: one axis of a unit.
'
' A move runs at the speed (F, pulses/s) the axis had when it started, without acceleration, so a
' move of p pulses takes p / F seconds; the position is worked out from the clock whenever it is
' asked for.
Friend Class Axis
    Public Const DefaultSpeed As Long = 5000

    Public StartSpeed As Long = 1000
    Public Speed As Long = DefaultSpeed
    Public Rate As Long = 150
    Public Hold As Boolean = False

    ' A move set by M: or A: and started by G:.
    Public HasPending As Boolean = False
    Public PendingAbsolute As Boolean = False
    Public PendingValue As Long = 0

    Private fromPos As Long = 0
    Private toPos As Long = 0
    Private startedAt As Double = 0
    Private moveSpeed As Double = DefaultSpeed
    Private moving As Boolean = False

    Public Function Position(ByVal now As Double) As Long
        If Not moving Then Return fromPos
        Dim distance As Long = Math.Abs(toPos - fromPos)
        Dim travelled As Double = moveSpeed * (now - startedAt)
        If travelled >= distance Then
            fromPos = toPos
            moving = False
            Return fromPos
        End If
        Return fromPos + Math.Sign(toPos - fromPos) * CLng(Math.Floor(travelled))
    End Function

    Public Function IsMoving(ByVal now As Double) As Boolean
        Position(now)
        Return moving
    End Function

    Public Sub MoveTo(ByVal target As Long, ByVal now As Double)
        fromPos = Position(now)
        toPos = target
        startedAt = now
        moveSpeed = Math.Max(1, Speed)
        moving = toPos <> fromPos
    End Sub

    ''' <summary>Freezes the axis where it is.</summary>
    Public Sub StopNow(ByVal now As Double)
        fromPos = Position(now)
        toPos = fromPos
        moving = False
    End Sub

    ''' <summary>Renames the current position (R:, RC:); a move under way keeps going.</summary>
    Public Sub SetPosition(ByVal value As Long, ByVal now As Double)
        Dim delta As Long = value - Position(now)
        fromPos += delta
        toPos += delta
    End Sub
End Class
