Friend Interface IPlanItem

    ReadOnly Property Parent As IPlanTable

    ReadOnly Property Label As String

    Sub SetLabel(value As String)

    Property StageId As String

    Function IsBusy() As Boolean

    ''' <summary>
    ''' The speeds and the rate are passed as Integer here, while positions and distances are Double.
    ''' </summary>
    Sub SetDriveSpeed(slow As Integer, fast As Integer, rate As Integer)

    Sub SetSpeedPreset(preset As PlanItemMode)

    Function GetSpeedPreset() As PlanItemMode

    ''' <summary>
    ''' The preset's speeds come back through the ByRef arguments, with the Boolean result beside them.
    ''' </summary>
    Function TryGetPresetSpeeds(preset As PlanItemMode, ByRef slow As Integer, ByRef fast As Integer, ByRef rate As Integer) As Boolean

    Function TrySetPresetSpeeds(preset As PlanItemMode, slow As Integer, fast As Integer, rate As Integer) As Boolean

    Function GetPulseCount() As Integer

    Function MoveStart(direction As String) As Boolean

    Function GetUnitText() As String

    Function GetUnitSize() As Double

    Sub SetUnitSize(value As Double)

    Function GetBlockMoveSize() As Double

    Sub SetBlockMoveSize(value As Double)

    Function GetReversed() As Boolean

    Sub SetReversed(value As Boolean)

    Function GetLastError() As String

    Function GetPosition() As Double

    Function ResetPosition() As Boolean

    Function SetCurrentPosition(position As Double) As Boolean

    Function TrySetUnitText(value As String) As Boolean

    Function MoveRelative(pulses As Integer, Optional noCheck As Boolean = False) As Boolean

    Function MoveRelativeDistance(distance As Double) As Boolean

    Function MoveAbsolute(pulses As Integer, Optional noCheck As Boolean = False) As Boolean

    Function MoveAbsoluteDistance(distance As Double) As Boolean

    Function BlockMove(direction As String, Optional noCheck As Boolean = False) As Boolean

    Function StopDrive(stopAll As Boolean, Optional noCheck As Boolean = False) As Boolean

    Function ReturnHome(Optional noCheck As Boolean = False) As Boolean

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
