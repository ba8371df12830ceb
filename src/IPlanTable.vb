''' <summary>
''' MemswGrid uses RowCount, GetItemName, GetItemValue, SetItemValue, GetDefaultValues and BindGrid,
''' and matches items to grid rows by position.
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

    Function IsLoaded() As Boolean

    Function GetStatus() As ResultCode

    Function Validate(Optional dataCount As Integer = 0, Optional fileCount As Integer = 0) As Boolean

    Function IsIndexValid(index As Integer) As Boolean

    Function GetResult() As ResultCode

    Function GetRowCount() As Integer

    Function TryGetSize(ByRef rows As Integer, ByRef columns As Integer) As Boolean

    Function ReadValues(ByRef first As Double, ByRef second As Double) As Boolean

    Function ReadValues(ByRef first As Double, ByRef second As Double, ByRef third As Double) As Boolean

    Function ReadValues(values() As Double) As Boolean

    Function SetSpan(start As Integer, count As Integer, Optional force As Boolean = False) As Boolean

    Function IsInRange(minimum As Double, maximum As Double) As Boolean

    Function ResetSpan(start As Integer, count As Integer, Optional force As Boolean = False) As Boolean

    Function IsOutOfRange(minimum As Double, maximum As Double) As Boolean

    Function SetValues(values() As Double, count As Integer) As Boolean

    Function FillValues(values() As Double, count As Integer) As Boolean

    Function SetEnabled(enabled As Boolean, Optional force As Boolean = False) As Boolean

    Function Apply(Optional force As Boolean = False) As Boolean

    Function IsModified() As Boolean

    Function Commit() As Boolean

    Function SetFlagAt(value As Boolean, row As Integer, column As Integer) As Boolean

    Function GetSummary() As String

    ''' <summary>
    ''' MemswGrid calls this with a 1-based row, the grid row + 1.
    ''' </summary>
    Function GetItemName(row As Integer) As String

    ''' <summary>
    ''' MemswGrid calls this with the 0-based grid row.
    ''' </summary>
    Function GetItemValue(row As Integer) As String

    ''' <summary>
    ''' Receives the 0-based grid row and the text of that row's value cell.
    ''' </summary>
    Sub SetItemValue(row As Integer, value As String)

    Function HasChanges() As Boolean

    ''' <summary>
    ''' MemswGrid writes entry r into grid row r, so the array must not be longer than the grid's
    ''' row count.
    ''' </summary>
    Function GetDefaultValues() As String()

    ''' <summary>
    ''' MemswGrid passes its value column, 2, after the grid's RowCount has been set to match
    ''' RowCount here.
    ''' </summary>
    Function BindGrid(grid As DataGridView, column As Integer) As Boolean

    Function IsEmpty() As Boolean

    Function IsBusy() As Boolean

    Function IsLocked() As Boolean

    Function IsHomed() As Boolean

    Function IsServoOn() As Boolean

    Function GetAllValues() As List(Of Double)

    Function HasData() As Boolean

    Function IsConnected() As Boolean

    Function HasName(name As String) As Boolean

    Function GetLength(index As Integer) As Integer

    Function SetItemName(index As Integer, name As String) As Boolean

    Function GetItemText(index As Integer) As String

    Function FormatItem(index As Integer, format As String) As String

    Function SetFlags(index As Integer, first As Boolean, second As Boolean) As Boolean

    Function IsRunning() As Boolean

    Function IsStopped() As Boolean

    Function IsDone() As Boolean

    Function IsAvailable() As Boolean

    Function GetStepCount() As Integer

    Sub Clear()

    Function TryAdd(name As String) As Boolean

    Function TryRead(ByRef value As Boolean) As Boolean

    Function SetVisible(visible As Boolean) As Boolean

    Function TryGetFlag(ByRef value As Boolean) As Boolean

    Function SetAutoMode(autoMode As Boolean) As Boolean

    Function GetSize() As Integer

    Function GetSlice(index As Integer) As IPlanTable

    ''' <summary>
    ''' The negative values are the failure codes; None is 0, the value of an unset variable.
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
