''' <summary>
''' Declares a table of rows, reached by index as IPlanItem values and through name and value
''' accessors, together with device-style operations that mostly report their outcome as a Boolean.
''' MemswGrid reads RowCount, binds one grid column with BindGrid, fills names and values row by
''' row, and writes edited values back with SetItemValue. Status and connection checks return
''' ResultCode instead of a Boolean.
''' </summary>
Friend Interface IPlanTable

    ''' <summary>
    ''' 操作対象の内部情報を取得します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Default ReadOnly Property Item(index As Integer) As IPlanItem

    ''' <summary>
    ''' 行数を返します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property RowCount As Integer

    ReadOnly Property ErrorMessage As String

    ReadOnly Property AxesCount As Integer

    ReadOnly Property MonitorAvailable As Boolean

    Property TimeOut As Integer

    Property StopTimeOut As Integer

    Function StopProgram() As Boolean

    Function IsBusy() As Boolean

    Function GetStatus() As ResultCode

    Function WaitUntilStopped(Optional dataCount As Integer = 0, Optional fileCount As Integer = 0) As Boolean

    Function SetPortNumber(portNo As Integer) As Boolean

    Function TestConnection() As ResultCode

    Function GetRowCount() As Integer

    Function TryGetSize(ByRef rows As Integer, ByRef columns As Integer) As Boolean

    ''' <summary>
    ''' The three ReadPositions overloads differ only in how positions come back: two or three ByRef
    ''' values, or an array the caller supplies.
    ''' </summary>
    Function ReadPositions(ByRef first As Double, ByRef second As Double) As Boolean

    Function ReadPositions(ByRef first As Double, ByRef second As Double, ByRef third As Double) As Boolean

    Function ReadPositions(values() As Double) As Boolean

    ''' <summary>
    ''' SetSpan and ResetSpan take the same start, count and optional force arguments, with force
    ''' defaulting to False.
    ''' </summary>
    Function SetSpan(start As Integer, count As Integer, Optional force As Boolean = False) As Boolean

    Function IsInRange(minimum As Double, maximum As Double) As Boolean

    Function ResetSpan(start As Integer, count As Integer, Optional force As Boolean = False) As Boolean

    Function IsOutOfRange(minimum As Double, maximum As Double) As Boolean

    Function SetValues(values() As Double, count As Integer) As Boolean

    Function FillValues(values() As Double, count As Integer) As Boolean

    Function SetEnabled(enabled As Boolean, Optional force As Boolean = False) As Boolean

    Function ReturnAllAxesHome(Optional force As Boolean = False) As Boolean

    Function IsModified() As Boolean

    Function Commit() As Boolean

    Function SetFlagAt(value As Boolean, row As Integer, column As Integer) As Boolean

    Function GetFirmwareVersion() As String

    ''' <summary>
    ''' MemswGrid calls GetItemName with row + 1 but GetItemValue and SetItemValue with the
    ''' zero-based row, so grid row 0 pairs GetItemName(1) with GetItemValue(0).
    ''' </summary>
    Function GetItemName(row As Integer) As String

    Function GetItemValue(row As Integer) As String

    Sub SetItemValue(row As Integer, value As String)

    Function HasParameters() As Boolean

    ''' <summary>
    ''' MemswGrid writes these into its value column from row 0 upward, one element per row.
    ''' </summary>
    Function GetDefaultValues() As String()

    ''' <summary>
    ''' MemswGrid passes its value column, 2, after it has set the grid's row count to RowCount.
    ''' </summary>
    Function BindGrid(grid As DataGridView, column As Integer) As Boolean

    Function ReadParameters() As Boolean

    Function IsLocked() As Boolean

    Function IsServoOn() As Boolean

    Function GetDistancesPerPulse() As List(Of Double)

    Function WriteParameters() As Boolean

    Function InitializeParameters() As Boolean

    Function UpdateFirmware(fileName As String) As Boolean

    Function GetProgramSizeLimit(planNo As Integer) As Integer

    Function WriteProgram(planNo As Integer, text As String) As Boolean

    Function ReadProgram(planNo As Integer) As String

    Function ReadExternalProgram(planNo As Integer, copyPath As String) As String

    Function StartProgram(planNo As Integer, external As Boolean, stepMode As Boolean) As Boolean

    Function StepProgram() As Boolean

    Function IsStopped() As Boolean

    Function PauseProgram() As Boolean

    Function ResumeProgram() As Boolean

    Function GetRunningLine() As Integer

    Sub DiscardBuffers()

    Function RunProgramFile(fileName As String) As Boolean

    Function TryGetServo(ByRef servoOn As Boolean) As Boolean

    Function SetServo(servoOn As Boolean) As Boolean

    Function TryGetInterpolation(ByRef interpolation As Boolean) As Boolean

    Function SetInterpolation(interpolation As Boolean) As Boolean

    Function GetGuestCount() As Integer

    Function GetUnit(unitNo As Integer) As IPlanTable

    ''' <summary>
    ''' Failed and Invalid are negative and None is 0, the enum's default. The sign therefore
    ''' separates them from Ok, Done and Interlock.
    ''' </summary>
    Enum ResultCode
        Invalid = -2
        Failed = -1
        None = 0
        Ok = 1
        Done = 2
        Interlock = 3
    End Enum

End Interface
