' Wraps a DataGridView that edits a list of plan rows (PlanData), one command code per row, with
' up to three groups of axis, radius and output columns. Text enters through LoadFromFile or
' DisplayPlanData, which parse it with PlanTranslator, size the columns and bind the resulting
' list. Row commands, clipboard pastes and coordinate capture change that list and then rebind it,
' and ToPlanText or SaveToFile write it back. The grid and the bound list pmList are shared state:
' each structural change drops DataSource, changes pmList, renumbers, then assigns it again.
' PaintCell, ClearUnusedCells and CancelInvalidEdit each hold the same per-command sets of column
' numbers, and failures return False or an empty string with the reason left in ErrorMessage.
Imports System.IO
Imports System.Text

''' <summary>
''' プランデータグリッド関連処理を提供します。
''' </summary>
Friend Class PlanGrid

    ''' <summary>
    ''' グリッドの列インデックス
    ''' </summary>
    Private Const NUMBER As Integer = 0
    ''' <summary>
    ''' These positions also appear as bare numbers (2 to 18) in PaintCell, ClearUnusedCells,
    ''' CancelInvalidEdit and HasArcError's callers, and as the values of the ColumnIndex enum, so
    ''' moving a column means changing every one of those places together.
    ''' </summary>
    Private Const COMMAND As Integer = 1
    Private Const ONE As Integer = 2
    Private Const TWO As Integer = 3
    Private Const THREE As Integer = 4
    Private Const RADIUS As Integer = 5
    Private Const OUT As Integer = 6
    Private Const SPEED As Integer = 7
    Private Const WAIT As Integer = 8
    ''' <summary>
    ''' Columns 9 to 13 form the second group and 14 to 18 the third; the grid has 9, 14 or 19
    ''' columns, so these indexes exist only when SetColumnCount or the parsed text asked for more
    ''' groups.
    ''' </summary>
    Private Const FOUR As Integer = 9
    Private Const FIVE As Integer = 10
    Private Const SIX As Integer = 11
    Private Const RADIUS2 As Integer = 12
    Private Const OUT2 As Integer = 13
    Private Const SEVEN As Integer = 14
    Private Const EIGHT As Integer = 15
    Private Const NINE As Integer = 16
    Private Const RADIUS3 As Integer = 17
    Private Const OUT3 As Integer = 18

    ''' <summary>
    ''' グリッドの列幅
    ''' </summary>
    Private Const COL_CHARS As Integer = 50
    Private Const COMD_CHARS As Integer = 80
    ''' <summary>
    ''' All of these widths are assigned to DataGridViewColumn.Width, which counts pixels; PR_CHARS
    ''' serves every axis column, R_CHARS every radius column and OUT_CHARS every output column
    ''' across the three groups.
    ''' </summary>
    Private Const PR_CHARS As Integer = 70
    Private Const R_CHARS As Integer = 50
    Private Const OUT_CHARS As Integer = 50
    Private Const SPEED_CHARS As Integer = 50
    Private Const WAIT_CHARS As Integer = 50

    ''' <summary>
    ''' プログラムテキストの改行文字
    ''' </summary>
    Private Const NL As String = ControlChars.CrLf

    ''' <summary>
    ''' プログラムテキストの区切り文字
    ''' </summary>
    Private Const C As String = ","

    ''' <summary>
    ''' プランデータグリッドへの参照
    ''' </summary>
    Private gridPD As DataGridView

    ''' <summary>
    ''' プログラム表示時刻
    ''' </summary>
    Private runTime As System.DateTime

    ''' <summary>
    ''' プログラムデータリスト
    ''' </summary>
    Private pmList As List(Of PlanData) = Nothing

    ''' <summary>
    ''' 直近でエラーが起きた時の内容
    ''' </summary>
    Private erm As String = ""

    ''' <summary>
    ''' 直近のエラー内容を取得します。
    ''' </summary>
    ''' <returns>エラー内容</returns>
    Public ReadOnly Property ErrorMessage() As String
        Get
            ' erm is overwritten by each failing call and never cleared on success, so after a
            ' True result it may still hold an older message.
            Return erm
        End Get
    End Property

    ''' <summary>
    ''' グリッドの列見出し
    ''' </summary>
    ''' <param name="idx">列インデックス</param>
    ''' <returns>列見出し</returns>
    Private ReadOnly Property ColTitle(ByVal idx As Integer) As String
        Get

            Dim rt As String

            ' Maps a column position to its header text; FormatGrid, SetColumnCount and InitGrid
            ' call it for every column, and any index outside 0 to 18 gets an empty header.
            Select Case idx

                Case NUMBER ' 0
                    rt = "行番"
                Case COMMAND ' 1
                    rt = "コード"
                Case ONE ' 2
                    rt = "1軸"
                Case TWO ' 3
                    rt = "2軸"
                Case THREE ' 4
                    rt = "3軸"
                Case RADIUS ' 5
                    rt = "半径"
                Case OUT ' 6
                    rt = "出力"
                Case SPEED ' 7
                    rt = "速度"
                Case WAIT ' 8
                    rt = "Wait"
                Case FOUR ' 9
                    rt = "4軸"
                Case FIVE ' 10
                    rt = "5軸"
                Case SIX ' 11
                    rt = "6軸"
                Case RADIUS2 ' 12
                    rt = "半径2"
                Case OUT2 ' 13
                    rt = "出力2"
                Case SEVEN ' 14
                    rt = "7軸"
                Case EIGHT ' 15
                    rt = "8軸"
                Case NINE ' 16
                    rt = "9軸"
                Case RADIUS3 ' 17
                    rt = "半径3"
                Case OUT3 ' 18
                    rt = "出力3"
                Case Else
                    rt = ""

            End Select

            Return rt

        End Get
    End Property

    ''' <summary>
    ''' グリッドに座標値をセットします。
    ''' </summary>
    ''' <param name="vals">座標値(double)配列</param>
    ''' <returns>True=成功</returns>
    Public Function SetCoordinates(ByVal vals() As Double) As Boolean

        Try

            ' Writes one captured position into the current row and then moves the selection down,
            ' appending a row when the cursor is on the last one, so repeated calls fill
            ' consecutive rows.
            If gridPD Is Nothing Then
                erm = "[CPlanGrid_SetCoord] " & My.Resources.ResourceStrings.PlanGridGridObjectError
                Return False
            End If

            ' 行が選択されているか
            If gridPD.CurrentCell.RowIndex < 0 Then
                erm = "[CPlanGrid_SetCoord] " & My.Resources.ResourceStrings.PlanGridCurrentRowError
                Return False
            End If

            Dim row As Integer = gridPD.CurrentCell.RowIndex

            ' 座標値セット
            ' (ここでは不正な座標値などのバリデートは行わない）
            For i As Integer = 0 To vals.Length - 1

                ' vals(0..2) go to columns 2..4, vals(3..5) to 9..11 and vals(6..8) to 14..16;
                ' each group is written only when the grid is wide enough, and any value past
                ' index 8 matches no case and is dropped. For example, vals = {1.5, 2, 3, 4} on a
                ' 9-column grid fills only the first three axis columns.
                Select Case i

                    Case 0, 1, 2 ' 1,2,3軸
                        ' CStr uses the current culture's number format when turning the Double
                        ' into cell text.
                        gridPD.Item(ONE + i, row).Value = CStr(vals(i))
                    Case 3, 4, 5 ' 4,5,6軸
                        ' グリッドに4～6軸の列がある場合のみ
                        If gridPD.ColumnCount >= 11 Then
                            gridPD.Item(FOUR + (i - 3), row).Value = CStr(vals(i))
                        End If
                    Case 6, 7, 8 ' 7,8,9軸
                        ' グリッドに7～9軸の列がある場合のみ
                        If gridPD.ColumnCount >= 16 Then
                            gridPD.Item(SEVEN + (i - 6), row).Value = CStr(vals(i))
                        End If

                End Select

            Next

            ' The column is remembered so the selection moves down without jumping to another
            ' column.
            Dim col_num As Integer = gridPD.CurrentCell.ColumnIndex

            ' 現在行がグリッドの最終行ならば行追加・セットし選択
            If row >= gridPD.RowCount - 1 Then

                ' 行追加
                Dim pmr As PlanData = New PlanData()
                ' The new row's Number is one more than the last item's, which relies on the grid
                ' being bound to a non-empty pmList at this point.
                pmr.Number = Me.pmList(Me.pmList.Count - 1).Number + 1
                pmList.Add(pmr)
                ' List(Of T) raises no change notifications, so the grid sees an added or removed
                ' item only after DataSource is cleared and set again; every structural change in
                ' this class repeats this pair.
                gridPD.DataSource = Nothing
                gridPD.DataSource = pmList
                ' pmList.Count - 1 is the appended row's index, so the cursor lands in the same
                ' column one row below the old last row.
                gridPD.CurrentCell = gridPD.Item(col_num, pmList.Count - 1)

            Else

                ' 一覧の次の行を選択
                gridPD.CurrentCell = gridPD.Item(col_num, row + 1)

            End If

            Return True


        Catch ex As Exception
            erm = "[CPlanGrid_SetCoord] " & ex.Message
            Return False

        End Try

    End Function

    ''' <summary>
    ''' グリッドを文字列として取得します。
    ''' </summary>
    ''' <returns>プランデータ文字列</returns>
    Public Function ToPlanText() As String

        Try

            ' The group count is read once from the current column count (9 gives 1, 14 gives 2,
            ' 19 gives 3) and passed to every row, so all rows are formatted for the same width.
            Dim columnGroups As Integer = ColumnGroupCount

            Dim sb As StringBuilder = New StringBuilder()

            For Each pmr As PlanData In Me.pmList
                sb.Append(pmr.GetPlanString(columnGroups))
                ' Each row is followed by CRLF, including the last, so three rows end in a line
                ' break and an empty list gives an empty string.
                sb.Append(NL)
            Next

            Return sb.ToString()

        Catch ex As Exception
            ' If pmList is Nothing the loop throws, and the caller receives an empty string with
            ' the reason in ErrorMessage.
            erm = "[CPlanGrid_GetPlanString] " & ex.Message
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' 行データ操作コマンド処理
    ''' </summary>
    ''' <param name="cmd">行データ操作コマンド</param>
    ''' <returns>True=成功</returns>
    Public Function ExecuteCommand(ByVal cmd As Integer) As Boolean

        Try

            ' Only adding (0) works without a current cell; every other command needs one. Values
            ' other than 0, 1, 2, 6 and 7 match no case, so they just commit the edit and return
            ' True.
            If cmd <> 0 AndAlso gridPD.CurrentCell Is Nothing Then
                erm = "[CPlanGrid_DoCommand] " & My.Resources.ResourceStrings.PlanGridCurrentRowError
                Return False
            End If

            ' An open editor's text goes into its own row before the rows move.
            gridPD.EndEdit()
            ' SuspendLayout is paired with ResumeLayout in the Finally block, so layout resumes
            ' even when a branch returns early or throws.
            gridPD.SuspendLayout()

            Select Case cmd

                Case 0 ' 行追加

                    ' Adding is the only command that creates pmList, so a grid with no loaded
                    ' data can start a new plan here.
                    If pmList Is Nothing Then
                        pmList = New List(Of PlanData)
                    End If
                    Dim pmRow As PlanData = New PlanData()
                    If pmList.Count > 0 Then
                        ' Example: a last row numbered 7 gives the new row 8; an empty list starts
                        ' at 1.
                        pmRow.Number = pmList(pmList.Count - 1).Number + 1
                    Else
                        pmRow.Number = 1
                    End If
                    pmList.Add(pmRow)
                    gridPD.DataSource = Nothing
                    gridPD.DataSource = pmList
                    ' The cursor goes to the command column of the new last row, ready for a code
                    ' to be typed.
                    gridPD.CurrentCell = gridPD.Item(COMMAND, gridPD.RowCount - 1)

                Case 1 ' 行挿入

                    If Not gridPD.CurrentCell Is Nothing Then
                        Dim tempRow As Integer = gridPD.CurrentCell.RowIndex
                        Dim col_num As Integer = gridPD.CurrentCell.ColumnIndex
                        ' 現在行の位置に空行を挿入
                        Dim pmRow As PlanData = New PlanData()
                        ' The new row borrows the current row's Number only as a placeholder;
                        ' Renumber then rewrites all numbers in list order. With rows 1 to 5 and
                        ' the cursor on index 2, the blank row becomes 3 and the old rows 3 to 5
                        ' become 4 to 6.
                        pmRow.Number = CType(gridPD.CurrentRow.DataBoundItem, PlanData).Number
                        ' Inserting at the current index puts the blank row above the row the
                        ' cursor was on.
                        pmList.Insert(tempRow, pmRow)
                        ' 行番号付け直し
                        Renumber()
                        gridPD.DataSource = Nothing
                        gridPD.DataSource = pmList
                        ' tempRow now holds the blank row, so the cursor keeps its screen position
                        ' and column.
                        gridPD.CurrentCell = gridPD.Item(col_num, tempRow)
                    End If

                Case 2 ' 行切り取り

                    If Not gridPD.CurrentCell Is Nothing Then
                        ' The cut row is first written to the clipboard in the same one-line text
                        ' form that CopyRowData produces and PasteRows reads, then removed from
                        ' the list.
                        Dim tempRow As Integer = gridPD.CurrentCell.RowIndex
                        Dim col_num As Integer = gridPD.CurrentCell.ColumnIndex
                        ' 選択行をクリップボードへコピー
                        Clipboard.SetText(pmList(tempRow).GetPlanString(ColumnGroupCount))
                        ' Leaving the cut row first keeps the list's position inside the shorter list.
                        If tempRow > 0 Then gridPD.CurrentCell = gridPD.Item(col_num, tempRow - 1)
                        ' Programのメンバ削除
                        pmList.RemoveAt(tempRow)
                        ' 行番号付け直し
                        Renumber()
                        gridPD.DataSource = Nothing
                        gridPD.DataSource = pmList
                        ' After removal the cursor takes the same index if it still exists,
                        ' otherwise the new last row: cutting index 4 of 5 rows leaves 4 rows and
                        ' selects index 3. An emptied grid gets no current cell.
                        If gridPD.RowCount > 0 Then gridPD.CurrentCell = gridPD.Item(col_num, Math.Min(tempRow, gridPD.RowCount - 1))
                    End If

                ' Both paste commands start at the current row index; PasteRows does the list
                ' change, renumbering and rebinding itself, and its False result is passed
                ' straight back.
                Case 6
                    '  クリップボードの内容を上に貼り付け
                    If Not PasteRows(gridPD.CurrentCell.RowIndex, False) Then
                        Return False
                    End If

                Case 7
                    '  クリップボードの内容を下に貼り付け
                    If Not PasteRows(gridPD.CurrentCell.RowIndex, True) Then
                        Return False
                    End If

            End Select

            Return True


        Catch ex As Exception
            erm = "[CPlanGrid_DoCommand] " & ex.Message
            Return False

        Finally
            gridPD.ResumeLayout()

        End Try

    End Function

    ''' <summary>
    ''' クリップボードの内容を貼り付けます。
    ''' </summary>
    ''' <param name="row">貼り付け位置の行インデックス</param>
    ''' <param name="lower">True=下に貼り付け</param>
    ''' <returns>True=成功</returns>
    Private Function PasteRows(ByVal row As Integer, ByVal lower As Boolean) As Boolean

        Try

            ' Returns False without setting erm when the clipboard holds no text, so ErrorMessage
            ' may show an older message in that case.
            If Not My.Computer.Clipboard.ContainsText() Then
                Return False
            End If

            Dim tcb As String = Clipboard.GetText()
            If String.IsNullOrEmpty(tcb) Then
                Return False
            End If

            ' 区切り文字による分割
            tcb = tcb.Replace(NL, ControlChars.Lf)
            tcb = tcb.Replace(ControlChars.Cr, ControlChars.Lf)
            ' CRLF is turned into LF first and a lone CR after it, so every line break form
            ' becomes one LF; trailing breaks are trimmed before splitting. For example "A" CRLF
            ' "B" CRLF becomes "A" LF "B" and yields two lines.
            Dim tcs() As String = tcb.TrimEnd(ControlChars.Lf).Split(ControlChars.Lf)

            '----------------------------------------
            ' 挿入する行数を求める
            '----------------------------------------
            Dim inr As Integer = 0
            ' inr is the number of blank rows to insert at index row before the clipboard lines
            ' are written over the rows from row onward.
            If lower Then

                ' 下に貼り付ける場合は貼り付ける行数と同じ空き行を作成する
                inr = tcs.Length

            Else

                ' 上に貼り付ける場合は最終行との空き行数が足りない時だけ作る
                Dim vc As Integer = gridPD.RowCount - row
                ' Pasting above overwrites existing rows and inserts only the shortfall: with 10
                ' rows, row = 8 and three lines, vc = 2, so one blank row is inserted at 8 and the
                ' lines fill indexes 8, 9 and 10, replacing the rows that were at 8 and 9. Pasting
                ' below inserts one blank row per line, so no existing row is overwritten and the
                ' old rows move down.
                If vc < tcs.Length Then
                    inr = tcs.Length - vc
                End If

            End If

            Select Case inr

                ' Both branches insert at index row, so the blanks sit above the row that was
                ' current; an inr of zero needs no insertion.
                Case Is > 1

                    ' 複数行挿入
                    Dim addPmRows As List(Of PlanData) = New List(Of PlanData)
                    For i As Integer = 1 To inr
                        Dim pmr As PlanData = New PlanData()
                        addPmRows.Add(pmr)
                    Next
                    pmList.InsertRange(row, addPmRows)

                Case 1

                    '1行挿入
                    Dim pmr As PlanData = New PlanData()
                    pmList.Insert(row, pmr)

            End Select

            Dim i2 As Integer = row
            For Each tc As String In tcs

                ' Each line must split on commas into exactly as many fields as the grid has
                ' columns, so text copied while a different group count was shown is refused.
                Dim tcis() As String = tc.Split(","c)
                If tcis.Length <> gridPD.ColumnCount Then
                    erm = "[CPlanGrid_PasteRow] " & My.Resources.ResourceStrings.PlanGridPasteColumnCountError
                    Return False
                End If

                ' pmList(i2) exists for every line because the insertion above left at least
                ' tcs.Length rows from index row onward, given that the grid shows pmList.
                Dim pmr As PlanData = pmList(i2)
                ' Renumber below rewrites Number for every row, so the pasted rows take the
                ' numbers of their new positions.
                pmr.SetData(tc)
                i2 += 1

            Next

            ' 行番号振り直し
            Renumber()
            ' Rebinding makes the grid show the inserted rows; the cursor then goes to the command
            ' cell of the first pasted row.
            gridPD.DataSource = Nothing

            ' 再描画
            gridPD.DataSource = pmList

            ' コマンド列を選択
            gridPD.CurrentCell = gridPD.Item(COMMAND, row)

            Return True

        Catch ex As Exception
            erm = "[CPlanGrid_PasteRow] " & ex.Message
            Return False

        End Try

    End Function

    ''' <summary>
    ''' 選択行のコピー
    ''' </summary>
    ''' <returns>True=成功</returns>
    Public Function CopyRowData() As Boolean

        Try

            ' Copies the current row as one line of plan text, in the comma-separated form
            ' PasteRows splits and SetData reads back.
            Clipboard.SetText(pmList(gridPD.CurrentCell.RowIndex).GetPlanString(ColumnGroupCount))
            Return True

        Catch ex As Exception
            erm = "[CPlanGrid_CopyRowData] " & ex.Message
            Return False

        End Try

    End Function

    ''' <summary>
    ''' プランデータグリッドのクリア
    ''' </summary>
    ''' <returns>True=成功</returns>
    Public Function ClearRows() As Boolean

        Try

            ' The list is unbound before Clear and rebound after, and the same list object is
            ' kept, so later commands keep working on it.
            gridPD.DataSource = Nothing
            pmList.Clear()
            gridPD.DataSource = pmList
            Return True

        Catch ex As Exception
            erm = "[CPlanGrid_RowsClear] " & ex.Message
            Return False

        End Try

    End Function

    ''' <summary>
    ''' 行番号の振り直し
    ''' </summary>
    ''' <returns>True=成功</returns>
    Public Function RenumberAll() As Boolean

        ' これをやっとかないと固まる(バグ?)
        gridPD.DataSource = Nothing

        Try

            ' Renumber's own message already carries its tag; this method adds its prefix in front
            ' of it.
            If Not Renumber() Then
                erm = "[CPlanGrid_Renumber] " & erm
                Return False
            End If

            Return True


        Catch ex As Exception
            erm = "[CPlanGrid_Renumber] " & ex.Message
            Return False


        Finally
            ' Runs on success, failure or exception, so the grid is rebound on every exit from the
            ' Try.
            gridPD.DataSource = pmList

        End Try

    End Function

    ''' <summary>
    ''' 行番号の振り直し(内部用)
    ''' </summary>
    ''' <returns>True=成功</returns>
    Private Function Renumber() As Boolean

        Try

            ' An absent or empty list counts as success, so callers can renumber before any data
            ' exists.
            If pmList Is Nothing OrElse pmList.Count < 1 Then
                Return True
            End If

            Dim idx As Integer = 1
            For Each pmRow As PlanData In pmList
                ' Numbers become 1, 2, 3 and so on in list order; rows already holding the right
                ' number are not written.
                If pmRow.Number <> idx Then
                    pmRow.Number = idx
                End If
                idx += 1
            Next

            Return True

        Catch ex As Exception
            erm = "[CPlanGrid_Renumber] " & ex.Message
            Return False

        End Try

    End Function

    ''' <summary>
    ''' 指定行へのジャンプ
    ''' </summary>
    ''' <returns>True=成功</returns>
    Public Function JumpToRow() As Boolean

        Try

            Dim rStr As String
            ' InputBox returns an empty string when the user cancels, which the length check below
            ' treats as no jump; text that is not a positive integer is also ignored and the
            ' method still returns True.
            rStr = InputBox(My.Resources.ResourceStrings.PlanGridJumpPrompt, Title:="指定行へ", DefaultResponse:=1)

            If rStr.Length > 0 Then
                ' 整数チェック
                Dim row As Integer = 0
                If Integer.TryParse(rStr, row) Then
                    ' 正数チェック
                    If row > 0 Then
                        ' 行数が最終行を超えていたら最終行まで
                        If row > gridPD.RowCount Then
                            ' A number past the end selects the last row: entering 50 on a 30-row
                            ' grid selects row 30, which is index 29.
                            row = gridPD.RowCount
                        End If
                        ' 行を選択する
                        row -= 1
                        ' The 1-based entry has become a 0-based index; the cursor goes to the
                        ' first axis column and the row is scrolled to the top of the view.
                        gridPD.CurrentCell = gridPD.Item(ONE, row)
                        ' 画面最上部へ表示する
                        gridPD.FirstDisplayedScrollingRowIndex = row
                    End If
                End If
            End If

            Return True

        Catch ex As Exception
            erm = "[CPlanGrid_JumpRow] " & ex.Message
            Return False

        End Try

    End Function

    ''' <summary>
    ''' グリッドの列インデックス
    ''' </summary>
    Public Enum ColumnIndex

        ''' <summary>行番号</summary>
        RowNumber = 0

        ''' <summary>コード</summary>
        Code = 1

        ''' <summary>1軸</summary>
        Axis1 = 2

        ''' <summary>2軸</summary>
        Axis2 = 3

        ''' <summary>半径</summary>
        Radius = 5

        ''' <summary>出力</summary>
        Output = 6

        ''' <summary>速度</summary>
        Speed = 7

        ''' <summary>4軸</summary>
        Axis4 = 9

        ''' <summary>5軸</summary>
        Axis5 = 10

    End Enum

    ''' <summary>
    ''' プランデータの読み込み処理
    ''' </summary>
    ''' <param name="rText">プランデータ文字列</param>
    ''' <returns>True=成功</returns>
    Public Function DisplayPlanData(ByVal rText As String) As Boolean

        Try

            ' 処理時刻
            runTime = System.DateTime.Now

            ' データ変換
            Dim cp As PlanTranslator = New PlanTranslator
            ' PlanTranslator parses the text and reports how many columns it needs; a parse
            ' failure stops here before the grid is touched.
            If Not cp.SetPlanString(rText) Then
                ' データ解析エラー
                erm = "[CPlanGrid_DisplayPlanData] " & cp.LastError
                Return False
            End If

            ' グリッドをセットアップする
            If Not FormatGrid(cp.ColumnCount) Then
                ' セットアップエラー
                erm = "[CPlanGrid_DisplayPlanData] " & erm
                Return False
            End If

            ' データ無しの場合終了
            If rText.Length = 0 Then
                ' Empty text leaves a fresh empty list that is not bound to the grid; adding the
                ' first row through ExecuteCommand(0) binds it.
                pmList = New List(Of PlanData)
                Return True
            End If

            ' 新データ設定
            pmList = cp.GetPlanDataList()

            ' 表示
            If Not pmList Is Nothing AndAlso pmList.Count > 0 Then
                ' BindData maps columns to PlanData properties and sets the DataSource; an empty
                ' or absent parse result is still stored in pmList but leaves the grid unbound.
                BindData(pmList)
            End If

        Catch ex As Exception
            erm = "[CPlanGrid_DisplayPlanData] " & ex.Message
            Return False

        End Try

        Return True

    End Function

    ''' <summary>
    ''' グリッドへのデータバインディング
    ''' </summary>
    ''' <param name="pml">データ</param>
    Private Sub BindData(ByVal pml As List(Of PlanData))

        ' Turning off automatic columns stops the grid from adding a column for each PlanData
        ' property, so only the columns created by FormatGrid, SetColumnCount or InitGrid are
        ' shown.
        gridPD.AutoGenerateColumns = False

        gridPD.Columns(NUMBER).DataPropertyName = "Number"
        gridPD.Columns(COMMAND).DataPropertyName = "Command"

        gridPD.Columns(ONE).DataPropertyName = "X"
        gridPD.Columns(TWO).DataPropertyName = "Y"
        gridPD.Columns(THREE).DataPropertyName = "Z"
        gridPD.Columns(RADIUS).DataPropertyName = "R"

        gridPD.Columns(OUT).DataPropertyName = "OUT"
        gridPD.Columns(SPEED).DataPropertyName = "SPEED"
        gridPD.Columns(WAIT).DataPropertyName = "WAIT"

        ' Second-group properties are mapped when the grid has more than 13 columns (14 or 19),
        ' third-group ones when it has more than 18 (19); a 9-column grid maps only the first
        ' nine.
        If gridPD.ColumnCount > 13 Then

            gridPD.Columns(FOUR).DataPropertyName = "SecondX"
            gridPD.Columns(FIVE).DataPropertyName = "SecondY"
            gridPD.Columns(SIX).DataPropertyName = "SecondZ"
            gridPD.Columns(RADIUS2).DataPropertyName = "SecondR"
            gridPD.Columns(OUT2).DataPropertyName = "SecondOut"

            If gridPD.ColumnCount > 18 Then

                gridPD.Columns(SEVEN).DataPropertyName = "ThirdX"
                gridPD.Columns(EIGHT).DataPropertyName = "ThirdY"
                gridPD.Columns(NINE).DataPropertyName = "ThirdZ"
                gridPD.Columns(RADIUS3).DataPropertyName = "ThirdR"
                gridPD.Columns(OUT3).DataPropertyName = "ThirdOut"

            End If
        End If

        ' The columns are named first: the grid binds only the columns named when the source is set.
        gridPD.DataSource = pml

    End Sub

    ''' <summary>
    ''' グリッドの初期化
    ''' </summary>
    ''' <param name="cc">列数</param>
    ''' <returns>True=作成成功</returns>
    Private Function FormatGrid(ByVal cc As Integer) As Boolean

        Try

            ' The grid is unbound first, since a bound DataGridView refuses both Rows.Clear and a
            ' change of ColumnCount.
            gridPD.DataSource = Nothing
            gridPD.SuspendLayout()

            With gridPD

                ' 行をクリア
                .Rows.Clear()
                .RowCount = 0

                ' 列数を設定
                .ColumnCount = cc

                ' 列ラベル
                For i As Integer = 0 To .ColumnCount - 1
                    .Columns(i).HeaderText = ColTitle(i)
                    .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Next

                ' 列データ右寄せ
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(COMMAND).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                ' 拡張軸部
                If cc > 9 Then
                    ' Widths are set only for the groups that exist: more than 9 columns sizes
                    ' columns 9 to 13, more than 14 also sizes 14 to 18.
                    .Columns(FOUR).Width = PR_CHARS
                    .Columns(FIVE).Width = PR_CHARS
                    .Columns(SIX).Width = PR_CHARS
                    .Columns(RADIUS2).Width = R_CHARS
                    .Columns(OUT2).Width = OUT_CHARS
                End If
                If cc > 14 Then
                    .Columns(SEVEN).Width = PR_CHARS
                    .Columns(EIGHT).Width = PR_CHARS
                    .Columns(NINE).Width = PR_CHARS
                    .Columns(RADIUS3).Width = R_CHARS
                    .Columns(OUT3).Width = OUT_CHARS
                End If

                ' 行番号をセット
                For row As Integer = 0 To .RowCount - 1
                    .Item(NUMBER, row).Value = row + 1
                Next

            End With

            gridPD.ResumeLayout()

            Return True

        Catch ex As Exception
            erm = "[CPlanGrid_FormatGrid] " & ex.Message
            Return False

        End Try

    End Function

    ''' <summary>
    ''' プランデータグリッドのセットアップ
    ''' </summary>
    ''' <param name="columnGroups">拡張軸数</param>
    ''' <returns>True=セットアップ成功</returns>
    Public Function SetColumnCount(ByVal columnGroups As Integer) As Boolean

        Try

            ' Maps the requested group count to a column count: 2 gives 14, 3 gives 19, and any
            ' other value, including 0 or 1, gives 9. ColumnGroupCount performs the reverse
            ' mapping.
            Dim nc As Integer = 0
            Select Case columnGroups
                Case 2
                    nc = 14
                Case 3
                    nc = 19
                Case Else
                    nc = 9
            End Select

            ' Unbinding comes first because ColumnCount cannot change on a bound grid; shrinking
            ' drops the right-hand columns with their cells, and growing adds empty ones.
            gridPD.DataSource = Nothing
            gridPD.SuspendLayout()

            With gridPD

                .ColumnCount = nc

                ' 列ラベル表示
                For i As Integer = 0 To .ColumnCount - 1
                    .Columns(i).HeaderText = ColTitle(i)
                    .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Next

                ' 座標値列は右寄せ
                For col As Integer = 2 To .ColumnCount - 1
                    ' Only columns 2 onward are right-aligned here; the number and command columns
                    ' keep the style they already had.
                    If Not .Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                        .Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If
                Next

                ' 拡張軸部
                If nc > 9 Then
                    .Columns(FOUR).Width = PR_CHARS
                    .Columns(FIVE).Width = PR_CHARS
                    .Columns(SIX).Width = PR_CHARS
                    .Columns(RADIUS2).Width = R_CHARS
                    .Columns(OUT2).Width = OUT_CHARS
                End If
                If nc > 14 Then
                    .Columns(SEVEN).Width = PR_CHARS
                    .Columns(EIGHT).Width = PR_CHARS
                    .Columns(NINE).Width = PR_CHARS
                    .Columns(RADIUS3).Width = R_CHARS
                    .Columns(OUT3).Width = OUT_CHARS
                End If

            End With

            ' After layout resumes the list is bound again through BindData, which maps the new
            ' columns to their PlanData properties.
            gridPD.ResumeLayout()

            ' データバインディング
            BindData(pmList)

            Return True

        Catch ex As Exception
            erm = "[CPlanGrid_SetColumnCount] " & ex.Message
            Return False

        End Try

    End Function

    ''' <summary>
    ''' いまグリッドにセットされてるプランデータの拡張軸数
    ''' </summary>
    Public ReadOnly Property ColumnGroupCount() As Integer
        Get
            Dim rt As Integer
            ' Any width up to 9 counts as one group, up to 14 as two, above that as three; with
            ' the column counts SetColumnCount uses this gives 9 to 1, 14 to 2 and 19 to 3.
            Select Case gridPD.ColumnCount
                Case Is <= 9
                    rt = 1
                Case Is <= 14
                    rt = 2
                Case Else
                    rt = 3
            End Select
            Return rt
        End Get
    End Property

    ''' <summary>
    ''' セル描画
    ''' </summary>
    ''' <param name="e">セル描画イベントの引数</param>
    Public Sub PaintCell(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)

        ' Custom painting applies only to data cells from the command column rightward, and only
        ' when the background is being painted; header cells and the number column keep default
        ' painting.
        If e.ColumnIndex >= 1 AndAlso e.RowIndex >= 0 AndAlso (e.PaintParts And System.Windows.Forms.DataGridViewPaintParts.Background) = System.Windows.Forms.DataGridViewPaintParts.Background Then

            ' コマンドコード
            Dim cmd As String = CStr(gridPD.Item(COMMAND, e.RowIndex).Value)
            ' 相対座標系指示
            Dim hl As String

            ' 移動種別
            If Left(cmd, 2) = "LA" OrElse Left(cmd, 2) = "LO" OrElse Left(cmd, 2) = "HA" OrElse Left(cmd, 2) = "HO" Then
                ' Codes starting with LA, LO, HA or HO share one column set, so they are folded to
                ' LA; for example LO2 is checked as LA.
                cmd = "LA"
            End If

            ' 直線直交相対移動判定
            hl = Left(cmd, 1)
            ' Any code starting with F or N is then folded to that letter, so F12 and N3 are
            ' checked as F and N.
            Select Case hl
                Case "F"
                    cmd = "F"
                Case "N"
                    cmd = "N"
            End Select

            ' hilight marks a cell the current command does not use, and isError marks a row whose
            ' code is not recognised. These column sets must stay the same as those in
            ' ClearUnusedCells and CancelInvalidEdit, so the cells shown as unused are exactly the
            ' ones cleared and locked.
            Dim hilight As Boolean = False
            Dim isError As Boolean = False

            Select Case cmd

                ' Codes with no operands mark all columns 2 to 18; columns beyond the grid's width
                ' are never painted, so the same numbers serve 9, 14 and 19 column grids.
                Case "G90", "G91", "END", "M00", "M02", "M03", "M04", "M05", "M30", "CM", "N"

                    ' 1軸～出力3
                    Select Case e.ColumnIndex
                        Case 2 To 18
                            hilight = True
                    End Select

                Case "G04"

                    Select Case e.ColumnIndex
                        Case 2, 3, 4, 5
                            hilight = True
                        Case 7
                            hilight = True
                        Case 9, 10, 11, 12
                            hilight = True
                        Case 14, 15, 16, 17
                            hilight = True
                    End Select

                Case "G05"

                    Select Case e.ColumnIndex
                        Case 5, 6
                            ' 半径、出力
                            hilight = True
                        Case 8
                            ' Wait
                            hilight = True
                        Case 12, 13
                            ' 半径2、出力2
                            hilight = True
                        Case 17, 18
                            ' 半径3、出力3
                            hilight = True
                    End Select

                    ' マーク2指令
                Case "LA"

                    Select Case e.ColumnIndex
                        Case 3, 4, 5
                            ' 2軸、3軸、半径
                            hilight = True
                        Case 7, 8, 9, 10, 11, 12
                            ' 速度、Wait、4、5、6軸、半径2
                            hilight = True
                        Case 14, 15, 16, 17
                            ' 7、8、9軸、半径3
                            hilight = True
                    End Select

                Case "G01", "R", "RH"

                    Select Case e.ColumnIndex
                        Case 5, 12, 17
                            ' Rのみ
                            hilight = True
                    End Select

                Case "G00", "H"

                    Select Case e.ColumnIndex
                        Case 5, 7, 12, 17
                            ' R、速度
                            hilight = True
                    End Select

                Case "F", "JP"

                    Select Case e.ColumnIndex
                        Case 3 To 18
                            ' 2軸～出力3
                            hilight = True
                    End Select

                Case "PR", "JL", "JH", "TSK"

                    Select Case e.ColumnIndex
                        Case 4 To 18
                            ' 3軸～出力3
                            hilight = True
                    End Select

                Case "#", "%"

                    Select Case e.ColumnIndex
                        Case 5 To 18
                            ' 半径～出力3
                            hilight = True
                    End Select

                Case "SN", "S"

                    Select Case e.ColumnIndex
                        Case 5, 6, 7, 8
                            ' 半径、出力、速度、Wait
                            hilight = True
                        Case 12, 13
                            ' 半径2、出力2
                            hilight = True
                        Case 17, 18
                            ' 半径3、出力3
                            hilight = True
                    End Select

                Case "CP"

                    Select Case e.ColumnIndex
                        Case 3 To 8, 10 To 13, 15 To 18
                            hilight = True
                    End Select

                ' Arc commands mark no column; HasArcError checks their operands instead.
                Case "G02", "G03"

                    ' 「G02」「G03」の場合は何もしない

                Case ""

                    ' ラベル、タイトル

                Case Else

                    ' An unrecognised code marks every cell from the command column on, including
                    ' the code cell itself, in the error colour.
                    isError = True
                    hilight = True

            End Select

            ' 警告色付け
            If hilight OrElse isError Then

                Dim cellColor As Color

                ' A selected cell keeps the selection colour so the cursor stays visible;
                ' otherwise errors take OrangeRed and unused cells take AppState.DefaultBackColor.
                If (e.PaintParts And DataGridViewPaintParts.SelectionBackground) = DataGridViewPaintParts.SelectionBackground AndAlso (e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected Then
                    cellColor = e.CellStyle.SelectionBackColor
                Else
                    ' エラー＞ワーニング
                    If isError Then
                        cellColor = Color.OrangeRed
                    Else
                        cellColor = AppState.DefaultBackColor
                    End If
                End If
                Using b As SolidBrush = New SolidBrush(cellColor)
                    e.Graphics.FillRectangle(b, e.CellBounds)
                End Using
                ' The background has been filled by hand, so the grid draws only the remaining
                ' parts, and Handled stops it from painting the cell again over them.
                Dim paintParts As DataGridViewPaintParts = e.PaintParts And Not DataGridViewPaintParts.Background
                e.Paint(e.ClipBounds, paintParts)
                e.Handled = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' エディットコントロールのime_modeを設定する
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">セルイベントの引数</param>
    Public Sub UpdateImeMode(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' Header row events carry a negative row index and are ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        ' 日本語入力選択(英語指定が出来ないFWバグ対応)
        Dim cmdCode As String
        Select Case e.ColumnIndex

            Case COMMAND

                ' Command codes are typed with the input method turned off.
                gridPD.ImeMode = ImeMode.Disable

            ' For operand columns, rows whose code is # or % switch the input method to Hiragana
            ' and every other code turns it off. The number column (0) matches no case and leaves
            ' the mode unchanged.
            Case Is > 1

                cmdCode = CStr(gridPD.Item(COMMAND, e.RowIndex).Value)

                Select Case cmdCode

                    Case "#", "%"
                        gridPD.ImeMode = ImeMode.Hiragana

                    Case Else
                        gridPD.ImeMode = ImeMode.Disable

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' 指定列のセルをクリア
    ''' </summary>
    ''' <param name="col">列インデックス</param>
    ''' <param name="row">行インデックス</param>
    Private Sub ClearCell(ByVal col As Integer, ByVal row As Integer)

        ' Columns past the grid's width are skipped, so callers can pass numbers up to 18 on a 9
        ' or 14 column grid. Cells already empty or Nothing are not written.
        If col < gridPD.ColumnCount Then
            Dim cel As DataGridViewCell = gridPD.Item(col, row)
            If cel.Value IsNot Nothing Then
                If CStr(cel.Value).Length > 0 Then
                    cel.Value = ""
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' セルに文字列セット後に対象外セルをクリア
    ''' </summary>
    ''' <param name="e">セルイベントの引数</param>
    Public Sub ClearUnusedCells(ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' コマンド列のみ対象
        If e.ColumnIndex = 1 AndAlso e.RowIndex >= 0 Then

            ' コマンドコード
            Dim cmd As String = CStr(gridPD.Item(COMMAND, e.RowIndex).Value)
            ' 相対座標系指示
            Dim hl As String

            ' 移動種別
            If Left(cmd, 2) = "LA" OrElse Left(cmd, 2) = "LO" OrElse Left(cmd, 2) = "HA" OrElse Left(cmd, 2) = "HO" Then
                ' Same folding as PaintCell: LA, LO, HA and HO prefixes become LA, then codes
                ' starting with F or N become F or N, so the three handlers pick the same case for
                ' a given code.
                cmd = "LA"
            End If

            ' 直線直交相対移動判定
            hl = Left(cmd, 1)
            Select Case hl
                Case "F"
                    cmd = "F"
                Case "N"
                    cmd = "N"
            End Select

            Dim act As Integer = 0

            Select Case cmd

                ' Each case clears exactly the columns that PaintCell marks and CancelInvalidEdit
                ' locks for that code, so a changed code leaves no old operands in cells that can
                ' no longer be edited.
                Case "G90", "G91", "END", "M00", "M02", "M03", "M04", "M05", "M30", "CM", "N"

                    For act = 2 To 18
                        ClearCell(act, e.RowIndex)
                    Next

                Case "G04"

                    For act = 2 To 5
                        ClearCell(act, e.RowIndex)
                    Next
                    ClearCell(7, e.RowIndex)
                    For act = 9 To 12
                        ClearCell(act, e.RowIndex)
                    Next
                    For act = 14 To 17
                        ClearCell(act, e.RowIndex)
                    Next

                Case "G05"

                    For act = 5 To 6
                        ClearCell(act, e.RowIndex)
                    Next
                    ClearCell(8, e.RowIndex)
                    For act = 12 To 13
                        ClearCell(act, e.RowIndex)
                    Next
                    For act = 17 To 18
                        ClearCell(act, e.RowIndex)
                    Next

                    ' マーク2指令
                Case "LA"

                    For act = 3 To 5
                        ClearCell(act, e.RowIndex)
                    Next
                    For act = 7 To 12
                        ClearCell(act, e.RowIndex)
                    Next
                    For act = 14 To 17
                        ClearCell(act, e.RowIndex)
                    Next

                Case "G01", "R", "RH"

                    ClearCell(5, e.RowIndex)
                    ClearCell(12, e.RowIndex)
                    ClearCell(17, e.RowIndex)

                Case "G00", "H"

                    ClearCell(5, e.RowIndex)
                    ClearCell(7, e.RowIndex)
                    ClearCell(12, e.RowIndex)
                    ClearCell(17, e.RowIndex)

                Case "F", "JP"

                    For act = 3 To 18
                        ClearCell(act, e.RowIndex)
                    Next

                Case "PR", "JL", "JH", "TSK"

                    For act = 4 To 18
                        ClearCell(act, e.RowIndex)
                    Next

                Case "#", "%"

                    For act = 5 To 18
                        ClearCell(act, e.RowIndex)
                    Next

                Case "SN", "S"

                    For act = 5 To 8
                        ClearCell(act, e.RowIndex)
                    Next
                    For act = 12 To 13
                        ClearCell(act, e.RowIndex)
                    Next
                    For act = 17 To 18
                        ClearCell(act, e.RowIndex)
                    Next

                Case "CP"

                    For act = 3 To 8
                        ClearCell(act, e.RowIndex)
                    Next
                    For act = 10 To 13
                        ClearCell(act, e.RowIndex)
                    Next
                    For act = 15 To 18
                        ClearCell(act, e.RowIndex)
                    Next


                Case "G02", "G03", ""

                    ' 「G02」「G03」、ラベル、タイトルの場合は何もしない

                Case Else

                    ' An unknown code clears all operand columns, matching the error colouring and
                    ' the edit lock on columns 2 to 18.
                    For act = 2 To 18
                        ClearCell(act, e.RowIndex)
                    Next

            End Select

            ' The row is repainted because its colours depend on the command cell that just
            ' changed.
            gridPD.InvalidateRow(e.RowIndex)

        End If

    End Sub

    ''' <summary>
    ''' セルの書き込み可否を設定する
    ''' </summary>
    ''' <param name="e">セル編集開始イベントの引数</param>
    Public Sub CancelInvalidEdit(ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)

        ' 座標列以降のみ対象
        If e.ColumnIndex >= 2 AndAlso e.RowIndex >= 0 Then

            ' コマンドコード
            Dim cmd As String = CStr(gridPD.Item(COMMAND, e.RowIndex).Value)
            ' 相対座標系指示
            Dim hl As String

            ' 移動種別
            If Left(cmd, 2) = "LA" OrElse Left(cmd, 2) = "LO" OrElse Left(cmd, 2) = "HA" OrElse Left(cmd, 2) = "HO" Then
                ' Folding matches PaintCell and ClearUnusedCells; a change to the code rules in
                ' one of the three must be made in all of them.
                cmd = "LA"
            End If

            ' 直線直交相対移動判定
            hl = Left(cmd, 1)
            Select Case hl
                Case "F"
                    cmd = "F"
                Case "N"
                    cmd = "N"
            End Select


            Select Case cmd

                ' Setting Cancel stops the editor from opening, so a locked cell keeps its current
                ' value.
                Case "G90", "G91", "END", "M00", "M02", "M03", "M04", "M05", "M30", "CM", "N"

                    Select Case e.ColumnIndex
                        Case 2 To 18
                            ' 1軸～出力3
                            e.Cancel = True
                    End Select

                Case "G04"

                    Select Case e.ColumnIndex
                        Case 2, 3, 4, 5
                            ' 1,2,3軸or半径
                            e.Cancel = True
                        Case 7
                            ' 速度
                            e.Cancel = True
                        Case 9, 10, 11, 12
                            ' 4,5,6軸or半径2
                            e.Cancel = True
                        Case 14, 15, 16, 17
                            ' 7,8,9軸or半径3
                            e.Cancel = True
                    End Select

                Case "G05"

                    Select Case e.ColumnIndex
                        Case 5
                            ' 半径
                            e.Cancel = True
                        Case 6
                            ' 出力
                            e.Cancel = True
                        Case 8
                            ' Wait
                            e.Cancel = True
                        Case 12
                            ' 半径2
                            e.Cancel = True
                        Case 13
                            ' 出力2
                            e.Cancel = True
                        Case 17
                            ' 半径3
                            e.Cancel = True
                        Case 18
                            ' 出力3
                            e.Cancel = True
                    End Select

                    ' マーク2指令
                Case "LA"

                    Select Case e.ColumnIndex
                        Case 3, 4, 5
                            ' 2軸、3軸、半径
                            e.Cancel = True
                        Case 7, 8, 9, 10, 11, 12
                            ' 速度、Wait、4、5、6軸、半径2
                            e.Cancel = True
                        Case 14, 15, 16, 17
                            ' 7、8、9軸 or 半径3
                            e.Cancel = True
                    End Select

                Case "G01", "R", "RH"

                    Select Case e.ColumnIndex
                        Case 5
                            ' 半径
                            e.Cancel = True
                        Case 12
                            ' 半径2
                            e.Cancel = True
                        Case 17
                            ' 半径3
                            e.Cancel = True
                    End Select

                Case "G00", "H"

                    Select Case e.ColumnIndex
                        Case 5
                            ' 半径
                            e.Cancel = True
                        Case 7
                            ' 速度
                            e.Cancel = True
                        Case 12
                            ' 半径2
                            e.Cancel = True
                        Case 17
                            ' 半径3
                            e.Cancel = True
                    End Select

                Case "F", "JP"

                    Select Case e.ColumnIndex
                        Case 3 To 18
                            ' 2軸～出力3
                            e.Cancel = True
                    End Select

                Case "PR", "JL", "JH", "TSK"

                    Select Case e.ColumnIndex
                        Case 4 To 18
                            ' 3軸～出力3
                            e.Cancel = True
                    End Select

                Case "#", "%"

                    Select Case e.ColumnIndex
                        Case 5 To 18
                            ' 半径～出力3
                            e.Cancel = True
                    End Select

                Case "SN", "S"

                    Select Case e.ColumnIndex

                        Case 5, 6, 7, 8
                            ' 半径、出力、速度、Wait
                            e.Cancel = True
                        Case 12, 13
                            ' 半径2、出力2
                            e.Cancel = True
                        Case 17, 18
                            ' 半径3、出力3
                            e.Cancel = True
                    End Select

                Case "CP"

                    Select Case e.ColumnIndex

                        Case 3 To 8
                            ' 2軸～Wait
                            e.Cancel = True
                        Case 10 To 13
                            ' 5軸～出力2
                            e.Cancel = True
                        Case 15 To 18
                            ' 8軸～出力3
                            e.Cancel = True
                    End Select

                ' G02 and G03 lock nothing, so all operand columns stay editable for arc data.
                Case "G02", "G03"

                    ' 「G02」「G03」の場合は何もしない

                Case ""

                    ' ラベル、タイトル

                Case Else

                    ' With an unrecognised code every operand column is locked until the code is
                    ' corrected.
                    Select Case e.ColumnIndex
                        Case 2 To 18
                            ' 各軸
                            e.Cancel = True
                    End Select

            End Select

        End If

    End Sub

    ''' <summary>
    ''' 行の円弧補間指令をチェックします。
    ''' </summary>
    ''' <param name="row">行インデックス(0～)</param>
    ''' <param name="errorColumn">エラーのあった列インデックス</param>
    ''' <param name="lineErrorMsg">エラーメッセージ(エラー発生時)</param>
    ''' <returns>True=エラー有り、False=エラー無し</returns>
    Public Function HasArcError(ByVal row As Integer, ByRef errorColumn As Integer, ByRef lineErrorMsg As String) As Boolean

        '*****************************
        '*   座標値カウンタ初期化    *
        '*****************************
        Dim centerAxisMask As Integer = 0

        ' numericAxisCount counts numeric axis cells. numericAxisMask builds a mask with the same
        ' 1, 2, 4 weights that GetCenterAxisMask returns.
        Dim numericAxisCount As Integer = 0
        Dim numericAxisMask As Integer = 0

        ' コマンドコード
        Dim cmd As String = CStr(gridPD.Item(COMMAND, row).Value)

        ' 移動種別
        If Left(cmd, 2) = "LA" OrElse Left(cmd, 2) = "LO" OrElse Left(cmd, 2) = "HA" OrElse Left(cmd, 2) = "HO" Then
            cmd = "LA"
        End If

        '  ロボット動作指令毎に処理を行う
        Select Case cmd

            ' Only G02 and G03 rows are checked; every other code returns False without touching
            ' the ByRef arguments.
            Case "G02", "G03"   '*  円弧補間指令*


                '* 座標数のチェック *
                '- On軸数のカウント -
                Dim axis1Text As String
                Dim axis2Text As String
                Dim axis3Text As String
                Dim radiusText As String

                ' Only the first group's three axes and radius are read; the second and third
                ' groups are not checked here.
                axis1Text = CStr(gridPD.Item(ONE, row).Value)
                axis2Text = CStr(gridPD.Item(TWO, row).Value)
                axis3Text = CStr(gridPD.Item(THREE, row).Value)
                radiusText = CStr(gridPD.Item(RADIUS, row).Value)

                If IsNumeric(axis1Text) Then
                    numericAxisCount += 1
                End If
                If IsNumeric(axis2Text) Then
                    numericAxisCount += 1
                End If
                If IsNumeric(axis3Text) Then
                    numericAxisCount += 1
                End If

                ' An arc needs exactly two numeric values among the first three axis columns; one
                ' or three numeric values is an error.
                If numericAxisCount <> 2 Then
                    ' errorColumn is the column to point the user at: the first axis for the axis
                    ' count, the radius column for the radius or center.
                    errorColumn = ONE
                    lineErrorMsg = My.Resources.ResourceStrings.PlanGridArcAxisCountError
                    Return True

                End If

                '* R指令のチェック *
                If Len(radiusText) = 0 Then
                    ' An empty radius cell is an error even when two axes are present.
                    errorColumn = RADIUS
                    lineErrorMsg = My.Resources.ResourceStrings.PlanGridArcCenterRadiusError
                    Return True

                End If

                ' A numeric radius is accepted without further checks; non-numeric text is read as
                ' a centre spec built from I, J and K letters.
                If Not IsNumeric(radiusText) Then

                    '* 座標数のチェック *
                    centerAxisMask = GetCenterAxisMask(radiusText)
                    ' Example: axes 1 and 3 numeric give numericAxisMask 1 + 4 = 5; a spec I5J2
                    ' gives centerAxisMask 3, and 3 And Not 5 = 2, so J on the non-moving second
                    ' axis is reported. I5K-2 gives 5, and 5 And Not 5 = 0 passes.
                    If IsNumeric(axis1Text) Then
                        numericAxisMask += 1
                    End If
                    If IsNumeric(axis2Text) Then
                        numericAxisMask += 2
                    End If
                    If IsNumeric(axis3Text) Then
                        numericAxisMask += 4
                    End If

                    ' A center letter on an axis that does not move is an error.
                    If (centerAxisMask And Not numericAxisMask) <> 0 Then
                        errorColumn = RADIUS
                        lineErrorMsg = My.Resources.ResourceStrings.PlanGridArcCenterDriveAxisError
                        Return True

                    End If

                End If
        End Select

        Return False

    End Function

    ''' <summary>
    ''' 円弧中心指定から座標軸を抽出します。
    ''' </summary>
    ''' <param name="rd">円弧中心指定文字列</param>
    ''' <returns>指定軸のビット値(I=1,J=2,K=4)</returns>
    Private Function GetCenterAxisMask(ByVal rd As String) As Integer

        '***************************
        '*  テキストから座標値抽出 *
        '***************************

        Dim centerAxisMask As Integer = 0
        Dim mark As String = ""
        Dim pos As Integer

        ' Each letter is found by its first occurrence; the character right after it must be a
        ' digit, '-' or '.', otherwise the whole result is 0. A letter at the very end of the text
        ' also gives 0, and a 0 result finds no conflict in HasArcError's drive-axis check.
        pos = InStr(rd, "I")
        If pos > 0 Then
            mark = Mid(rd, pos + 1, 1)
            If mark.Length = 0 Then
                Return 0

            Else

                If Not IsNumeric(mark) Then
                    Select Case mark

                        Case "-", "."

                        Case Else
                            Return 0

                    End Select
                End If

            End If
            centerAxisMask += 1

        End If

        pos = InStr(rd, "J")
        If pos > 0 Then
            mark = Mid(rd, pos + 1, 1)
            If mark.Length = 0 Then
                Return 0

            Else

                If Not IsNumeric(mark) Then
                    Select Case mark

                        Case "-", "."

                        Case Else
                            Return 0

                    End Select
                End If

            End If
            centerAxisMask += 2

        End If

        pos = InStr(rd, "K")
        If pos > 0 Then
            mark = Mid(rd, pos + 1, 1)
            If mark.Length = 0 Then
                Return 0

            Else

                If Not IsNumeric(mark) Then
                    Select Case mark

                        Case "-", "."

                        Case Else
                            Return 0

                    End Select
                End If

            End If
            centerAxisMask += 4

        End If
        Return centerAxisMask

    End Function

    ''' <summary>
    ''' ファイルからプランデータを読み込みます。
    ''' </summary>
    ''' <param name="fp">ファイル名(パス)</param>
    ''' <returns>True=成功</returns>
    Public Function LoadFromFile(ByVal fp As String) As Boolean

        Try

            ' Files are read and written as Shift_JIS, the same encoding SaveToFile uses.
            Dim enc As Encoding = Encoding.GetEncoding("shift_jis")
            Dim sData As String = File.ReadAllText(fp, enc)

            ' The first Len("[Plan]" & CRLF) = 8 characters are dropped without checking their
            ' content, so the text passed on starts after the header line SaveToFile writes.
            sData = Mid(sData, Len("[Plan]" & NL) + 1)

            Return DisplayPlanData(sData)

        Catch ex As Exception
            erm = "[CPlanGrid_LoadFromFile] " & ex.Message
            Return False

        End Try

    End Function

    ''' <summary>
    ''' プランデータグリッドの内容を保存します。
    ''' </summary>
    ''' <param name="fp">ファイル名(パス)</param>
    ''' <returns>True=成功</returns>
    Public Function SaveToFile(ByVal fp As String) As Boolean

        Try

            ' The header line is prepended here and stripped by LoadFromFile; ToPlanText already
            ' ends each row with CRLF.
            Dim sText As String = "[Plan]" & NL & ToPlanText()

            Dim enc As Encoding = Encoding.GetEncoding("shift_jis")

            File.WriteAllText(fp, sText, enc)

            Return True

        Catch ex As Exception
            erm = "[CPlanGrid_SaveToFile] " & ex.Message
            Return False

        End Try

    End Function

    ''' <summary>
    ''' グリッドの初期化
    ''' </summary>
    ''' <returns>True=作成成功</returns>
    Public Function InitGrid() As Boolean

        Try

            ' Prepares an unbound 9-column grid where edits start on click and users cannot add or
            ' delete rows or reorder columns through the grid itself, so every row change goes
            ' through ExecuteCommand, PasteRows or SetCoordinates.
            gridPD.SuspendLayout()

            With gridPD

                ' クリックですぐ編集 
                .EditMode = DataGridViewEditMode.EditOnEnter

                ' 行の高さの自動調節
                .AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders

                ' 行の追加処理を不許可にする
                .AllowUserToAddRows = False

                ' 行の削除処理を不許可にする
                .AllowUserToDeleteRows = False

                ' 列の順番を変更させない
                .AllowUserToOrderColumns = False

                ' 行をクリア
                .Rows.Clear()
                .RowCount = 0

                ' 列数を設定
                .ColumnCount = 9

                ' 列ヘッダー
                .ColumnHeadersVisible = True

                ' 行ヘッダー
                .RowHeadersVisible = False

                ' 一列目を常に表示
                .Columns(NUMBER).Frozen = True
                ' 一列目は編集不可に
                .Columns(NUMBER).ReadOnly = True
                ' 一列目は背景色を行ヘッダーに合わせる
                .Columns(NUMBER).DefaultCellStyle.BackColor = .RowHeadersDefaultCellStyle.BackColor

                ' 列ラベル
                For i As Integer = 0 To .ColumnCount - 1
                    .Columns(i).HeaderText = ColTitle(i)
                    .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Next

                ' 列データ右寄せ
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(COMMAND).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                ' 列幅
                .Columns(NUMBER).Width = COL_CHARS  ' 行番号
                .Columns(COMMAND).Width = COMD_CHARS  ' コード
                .Columns(ONE).Width = PR_CHARS  ' 1軸
                .Columns(TWO).Width = PR_CHARS  ' 2軸
                .Columns(THREE).Width = PR_CHARS  ' 3軸
                .Columns(RADIUS).Width = R_CHARS  ' 半径
                .Columns(OUT).Width = OUT_CHARS  ' 出力
                .Columns(SPEED).Width = SPEED_CHARS  ' 速度
                .Columns(WAIT).Width = WAIT_CHARS  ' Wait

                ' 行番号をセット
                For row As Integer = 0 To .RowCount - 1
                    .Item(NUMBER, row).Value = row + 1
                Next

            End With


            gridPD.ResumeLayout()
            Return True

        Catch ex As Exception
            erm = "[CPlanGrid_InitGrid] " & ex.Message
            Return False

        End Try

    End Function

    ''' <summary>
    ''' プランデータグリッドの制御を行います。
    ''' </summary>
    ''' <param name="g">プランデータグリッドコントロール</param>
    Public Sub New(ByVal g As DataGridView)
        ' プランデータグリッド
        gridPD = g
    End Sub

End Class
