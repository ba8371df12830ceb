''' <summary>
''' Shared constants for axis handling: direction signs, a default wait time and stage type, the
''' marker and key strings of an axis settings section, unit labels, and a small structure of three
''' speed values.
''' </summary>
Friend Module AxisConstants
    ''' <summary>
    ''' PlusSign and MinusSign are the defaults LoadSettings gives the backward and forward
    ''' direction slots.
    ''' </summary>
    Public Const PlusSign = "+"
    Public Const MinusSign = "-"

    Public Const DefaultWaitSeconds As Integer = 60
    Public Const DefaultStageType As IPlanItem.PlanItemMode = IPlanItem.PlanItemMode.UpLeft

    ' AxisFileのセクション定数定義
    Public ReadOnly AxisBeginMarker As String = "[AxisBegin]"
    Public ReadOnly AxisEndMarker As String = "[AxisEnd]"

    Public ReadOnly AxisNameKey As String = "AxisName"
    Public ReadOnly AxisSlowKey As String = "AxisSlow"
    Public ReadOnly AxisFastKey As String = "AxisFast"
    Public ReadOnly AxisRateKey As String = "AxisRate"
    Public ReadOnly AxisStepPerPulseKey As String = "AxisStepPerPulse"
    Public ReadOnly AxisUnitKey As String = "AxisUnit"
    Public ReadOnly AxisBlockMoveSizeKey As String = "AxisBlockMoveSize"
    Public ReadOnly AxisReverseOriginKey As String = "AxisReverseOrigin"
    Public ReadOnly AxisDivisionCountKey As String = "AxisDivisionCount"
    Public ReadOnly AxisStopTimeOutKey As String = "AxisStopTimeOut"
    Public ReadOnly AxisStageIdKey As String = "AxisStageID"

    Public ReadOnly UnitMillimeter As String = "mm"
    Public ReadOnly UnitMicrometer As String = "μm"
    Public ReadOnly UnitCentimeter As String = "cm"

    ''' <summary>
    ''' A plain value type whose SlowSpeed, FastSpeed and Rate all start at zero until assigned.
    ''' </summary>
    Structure AxisParams
        Dim SlowSpeed, FastSpeed, Rate As Integer
    End Structure
End Module
