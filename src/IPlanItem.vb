Friend Interface IPlanItem

    ReadOnly Property Parent As IPlanTable

    ReadOnly Property Label As String

    Sub SetLabel(value As String)

    Property Text As String

    Function IsValid() As Boolean

    ''' <summary>
    ''' Positions are passed as Integer here, while scale, speed and limit are Double.
    ''' </summary>
    Sub SetPosition(xPos As Integer, yPos As Integer, zPos As Integer)

    Sub SetMode(mode As PlanItemMode)

    Function GetMode() As PlanItemMode

    ''' <summary>
    ''' Positions come back through the ByRef arguments, with the Boolean result beside them.
    ''' </summary>
    Function TryGetPosition(mode As PlanItemMode, ByRef xPos As Integer, ByRef yPos As Integer, ByRef zPos As Integer) As Boolean

    Function TrySetPosition(mode As PlanItemMode, xPos As Integer, yPos As Integer, zPos As Integer) As Boolean

    Function GetCount() As Integer

    Function MoveStart(direction As String) As Boolean

    Function GetUnitText() As String

    Function GetUnitSize() As Double

    Sub SetUnitSize(value As Double)

    Function GetJogSpeed() As Double

    Sub SetJogSpeed(value As Double)

    Function GetReversed() As Boolean

    Sub SetReversed(value As Boolean)

    Function GetLastError() As String

    Function GetScale() As Double

    Function IsEnabled() As Boolean

    Function TrySetScale(value As Double) As Boolean

    Function TrySetText(value As String) As Boolean

    Function SetActive(index As Integer, Optional force As Boolean = False) As Boolean

    Function SetSpeed(value As Double) As Boolean

    Function SetLevel(level As Integer, Optional force As Boolean = False) As Boolean

    Function SetLimit(value As Double) As Boolean

    Function SetTag(tag As String, Optional force As Boolean = False) As Boolean

    Function SetFlag(value As Boolean, Optional force As Boolean = False) As Boolean

    Function Reset(Optional force As Boolean = False) As Boolean

    ''' <summary>
    ''' Values are explicit from 0 to 5, so each mode keeps its number if members are reordered.
    ''' </summary>
    Enum PlanItemMode
        Off = 0
        Standby = 1
        Manual = 2
        Auto = 3
        Paused = 4
        [Error] = 5
        ' Speed presets index the six-slot speed tables of DriveAxis and AxisController.
        InitSpeed = 0
        Speed1 = 1
        Speed2 = 2
        Speed3 = 3
        Speed4 = 4
        Speed5 = 5
        UpLeft = 0
    End Enum

End Interface
