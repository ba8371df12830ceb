''' <summary>
''' The controller's parameter (memory switch) table: three unit items, then 21 items for each of
''' the three axes. StageSelectionForm reads max speed at 3, 24 and 45 and the origin direction at
''' 12, 33 and 54, so the axis blocks must keep this order and length.
''' </summary>
Friend Module ParameterTable
    Public Const AxisItemCount As Integer = 21

    Private ReadOnly UnitItems() As String = {"ユニット番号", "応答モード", "軸数"}
    Private ReadOnly UnitDefaults() As String = {"0", "0", "3"}

    Private ReadOnly AxisItems() As String = {"最高速度(mm/s)", "自起動速度(mm/s)", "加減速レート", "ネジリード(mm)",
        "駆動速度１(mm/s)", "駆動速度２(mm/s)", "駆動速度３(mm/s)", "駆動速度４(mm/s)", "分割数", "原点復帰方向",
        "原点復帰速度(mm/s)", "ソフトリミット＋(mm)", "ソフトリミット－(mm)", "リミット論理", "原点センサ論理",
        "バックラッシュ(パルス)", "パルス出力方式", "運転電流(%)", "停止電流(%)", "原点OFFSET1(μm)", "原点OFFSET2(μm)"}
    Private ReadOnly AxisDefaults() As String = {"10", "1", "100", "1", "1", "2", "5", "10", "1", "POS",
        "2", "50", "-50", "0", "0", "0", "0", "100", "50", "0", "0"}

    ''' <summary>
    ''' Offsets inside an axis block of the items the device itself reads.
    ''' </summary>
    Public Const LeadOffset As Integer = 3
    Public Const DivisionOffset As Integer = 8
    Public Const DirectionOffset As Integer = 9

    ''' <summary>
    ''' Full steps per motor turn; a pulse moves lead / (this * division).
    ''' </summary>
    Public Const StepsPerTurn As Integer = 200

    Public Function GetNames() As String()
        Return BuildTable(UnitItems, AxisItems, True)
    End Function

    Public Function GetDefaults() As String()
        Return BuildTable(UnitDefaults, AxisDefaults, False)
    End Function

    ''' <summary>
    ''' Index of an item of axis 1 to 3.
    ''' </summary>
    Public Function AxisItemIndex(axis As Integer, offset As Integer) As Integer
        Return UnitItems.Length + (axis - 1) * AxisItemCount + offset
    End Function

    Private Function BuildTable(unit() As String, axis() As String, numbered As Boolean) As String()
        Dim table As New List(Of String)(unit)
        For axisNo As Integer = 1 To 3
            For Each item As String In axis
                table.Add(If(numbered, axisNo & "軸 " & item, item))
            Next
        Next
        Return table.ToArray()
    End Function
End Module
