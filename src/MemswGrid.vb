''' <summary>
''' DataGridViewをMEMSWテーブル仕様にするクラス
''' </summary>
''' <remarks></remarks>
Friend Class MemswGrid
    ''' <summary>
    ''' The grid has three columns: number, item name and the editable value. Grid row r always
    ''' stands for item r of the table, so row order must not change.
    ''' </summary>
    Private Const COLUMN_COUNT = 3

    Private Const COLUMN_NO = 0
    Private Const COLUMN_NAME = 1
    ''' <summary>
    ''' Only this column is read or written by ExportValues, LoadFromFile, SaveToFile and
    ''' DisplayDefaultValues; columns 0 and 1 are for display only.
    ''' </summary>
    Public Const ValueColumn = 2 '入力は2列目とする。

    Private mGrid As DataGridView '設定対象のグリッド
    ''' <summary>
    ''' Never cleared on success, so read it only after a False result.
    ''' </summary>
    Private mLastError As String = "" '直前のエラーメッセージ

    ''' <summary>
    ''' 直前のエラーメッセージを取得します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property LastError As String
        Get
            Return mLastError
        End Get
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="grid">設定対象のグリッド</param>
    ''' <remarks></remarks>
    Sub New(grid As DataGridView)
        Me.mGrid = grid
    End Sub

    ''' <summary>
    ''' グリッドの値を設定先に書き出します。
    ''' </summary>
    ''' <param name="ptn">書き出し先</param>
    ''' <remarks></remarks>
    Public Sub ExportValues(ptn As IPlanTable)
        '行数分ループ
        For r = 0 To mGrid.RowCount - 1
            ' SetItemValue takes the 0-based grid row, unlike GetItemName, which is called with
            ' row + 1. There is no Try here, so exceptions from the table reach the caller.
            ptn.SetItemValue(r, CStr(mGrid.Item(ValueColumn, r).Value))
        Next
    End Sub

    ''' <summary>
    ''' 画面表示
    ''' </summary>
    ''' <param name="ptn">表示対象パターン</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DisplayMemsw(ByVal ptn As IPlanTable) As Boolean
        Try
            'Gridの再配置を一旦中止
            mGrid.SuspendLayout()

            With mGrid

                'ファイルのデータは優先する
                If .RowCount <> ptn.RowCount Then
                    '行数が設定のデータと違ったら、行数が優先

                    .RowCount = ptn.RowCount
                    ' BindGrid runs again only when the row count changed; with equal counts the
                    ' earlier binding is kept.
                    ptn.BindGrid(mGrid, ValueColumn)
                End If

                '行数分ループ
                For r = 0 To .RowCount - 1
                    ' Column 0 shows a 1-based number, so grid row 0 is shown as 1.
                    .Item(COLUMN_NO, r).Value = r + 1
                    ' GetItemName takes the 1-based row and GetItemValue the 0-based one.
                    .Item(COLUMN_NAME, r).Value = ptn.GetItemName(r + 1)
                    .Item(ValueColumn, r).Value = ptn.GetItemValue(r)
                Next
            End With

            Return True '成功

        Catch ex As Exception
            ' No exception leaves this method. Rows before the failing one stay filled, the
            ' message goes to LastError and False is returned.
            mLastError = "[CPlCMEMSWGrid_DisplayMEMSW] " & ex.Message
            Return False

        Finally
            'Gridの再配置を再開する
            mGrid.ResumeLayout()
        End Try
    End Function

    ''' <summary>
    ''' デフォルト値を索引して、表示します。
    ''' </summary>
    ''' <param name="ptn">デフォルト情報を持ったパターン</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DisplayDefaultValues(ptn As IPlanTable) As Boolean
        Try
            Dim defs() As String = ptn.GetDefaultValues()

            'Gridの再配置を一旦中止
            mGrid.SuspendLayout()

            '行数分ループ
            For r = 0 To defs.Length - 1
                ' Defaults are placed by position, entry r into row r. With more entries than grid
                ' rows the indexer throws and False is returned, and the earlier rows stay
                ' changed. With fewer entries the remaining rows keep their values.
                mGrid.Item(ValueColumn, r).Value = defs(r)
            Next

            Return True '成功

        Catch ex As Exception
            mLastError = "[CPlCMEMSWGrid_DisplayDefaultValues] " & ex.Message
            Return False

        Finally
            'Gridの再配置を再開する
            mGrid.ResumeLayout()
        End Try
    End Function

    ''' <summary>
    ''' 指定ファイルより読み込んで設定します。
    ''' </summary>
    ''' <param name="file_path">設定ファイルパス（先頭:[MEMSW]の形式）</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadFromFile(file_path As String) As Boolean
        Try
            'ファイルのあるなし前提
            If My.Computer.FileSystem.FileExists(file_path) = False Then
                mLastError = "[CMEMSWGrid_LoadFromFile] " & My.Resources.FileNotFound & file_path
                Return False
            End If

            'ファイル読み込み
            Dim vals() As String = System.IO.File.ReadAllLines(file_path)
            ' A file with no lines or only the header line counts as empty. At least one value
            ' line must follow the header.
            If vals.Length <= 1 Then
                mLastError = "[CMEMSWGrid_LoadFromFile] " & My.Resources.FileEmpty & file_path
                Return False
            End If

            'Gridの再配置を一旦中止
            mGrid.SuspendLayout()
            ' An open editor's text is taken first, so that it does not replace the loaded value later.
            mGrid.EndEdit()

            '行数分ループ(先頭行は[MEMSW]のため、1から読み込み）
            '設定情報はページ内の順の前提。
            For index As Integer = 1 To vals.Length - 1
                ' The first line is skipped without checking that it reads [MEMSW]. Line i goes to
                ' row i - 1. Lines beyond the grid's rows are ignored, and a shorter file leaves
                ' the remaining rows unchanged.
                If index > mGrid.RowCount Then Exit For '行数より大きい場合は中止

                '２列目にセット
                mGrid.Item(ValueColumn, index - 1).Value = vals(index)
            Next

            Return True '成功

        Catch ex As Exception
            mLastError = "[CMEMSWGrid_LoadFromFile] " & ex.Message
            Return False

        Finally
            'Gridの再配置を再開する
            mGrid.ResumeLayout()
        End Try
    End Function

    ''' <summary>
    ''' 指定ファイル出力形式での保存
    ''' </summary>
    ''' <param name="file_path">保存ファイル</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveToFile(file_path As String) As Boolean
        Try
            ' The bound is the upper index, so this holds RowCount + 1 lines: the header plus one
            ' per row. With 3 rows the file has 4 lines.
            Dim vals(mGrid.RowCount) As String

            vals(0) = "[MEMSW]"
            For r = 0 To mGrid.RowCount - 1
                If mGrid.Item(ValueColumn, r).Value IsNot Nothing Then
                    vals(r + 1) = CStr(mGrid.Item(ValueColumn, r).Value)
                Else
                    ' An empty cell becomes an empty line so every row keeps its own line, and
                    ' LoadFromFile maps line i back to row i - 1.
                    vals(r + 1) = ""
                End If
            Next

            'ファイル保存
            System.IO.File.WriteAllLines(file_path, vals)
            Return True

        Catch ex As Exception
            ' WriteAllLines replaces an existing file; I/O errors end up in LastError.
            mLastError = "[CMEMSWGrid_SaveToFile] " & ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' グリッドの状態に設定し直す（全部消えた場合に利用）
    ''' </summary>
    ''' <param name="ptn">設定する内容</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function InitGrid(ptn As IPlanTable) As Boolean
        ' Clearing the rows first drops any cell values left from an earlier table before the grid
        ' is rebuilt.
        Try
            ' With user-added rows allowed, the extra new row would count in RowCount and be
            ' exported and saved as one more value; a grid that allows them also refuses a
            ' RowCount of 0.
            mGrid.AllowUserToAddRows = False
            '行をクリアする
            mGrid.RowCount = 0

            'Gridの再配置を止める
            mGrid.SuspendLayout()

            With mGrid
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
                .AllowUserToDeleteRows = False
                .AllowUserToOrderColumns = False

                '列数、行数を設定
                .RowCount = ptn.RowCount
                .ColumnCount = COLUMN_COUNT

                '見出しの表示設定
                .ColumnHeadersVisible = True
                .RowHeadersVisible = False

                'タイトルを設定
                .Columns(COLUMN_NO).HeaderText = "番号"
                .Columns(COLUMN_NAME).HeaderText = "項目名"
                .Columns(ValueColumn).HeaderText = "値"

                '１，２列目は灰色にする
                For col = COLUMN_NO To COLUMN_NAME
                    ' Frozen keeps number and name in view while scrolling horizontally; this
                    ' works because they are the leftmost columns.
                    .Columns(col).Frozen = True
                    .Columns(col).ReadOnly = True '入力対象外状態にする
                    ' The read-only columns take the row-header colour so they look like labels,
                    ' not input cells.
                    .Columns(col).DefaultCellStyle.BackColor = .RowHeadersDefaultCellStyle.BackColor
                Next

                'すべての列を列見出しセンタリングにする
                For NO = COLUMN_NO To ValueColumn
                    .Columns(NO).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' Sorting is off because export, save and load match values to items by row
                    ' position.
                    .Columns(NO).SortMode = DataGridViewColumnSortMode.NotSortable
                Next

                '値の列を割り当てる
                ptn.BindGrid(mGrid, ValueColumn)

                '行数分ループ
                For row = 0 To .RowCount - 1
                    .Item(COLUMN_NO, row).Value = row + 1
                    .Item(COLUMN_NAME, row).Value = ptn.GetItemName(row + 1)
                    .Item(ValueColumn, row).Value = ptn.GetItemValue(row)
                Next row

                .Columns(COLUMN_NO).Width = 50
                .Columns(COLUMN_NAME).Width = 240

                .Columns(ValueColumn).Width = 100

                '入力状態にする
                ' Last, once the cells are filled and read-only: an editor opened earlier (Mono) holds an
                ' empty text on the first cell that can't be committed, and no other cell can be picked.
                .EditMode = DataGridViewEditMode.EditOnEnter
            End With

            '成功
            Return True

        Catch ex As Exception
            mLastError = "[CPlCMEMSWGrid_InitGrid] " & ex.Message
            Return False

        Finally
            'Gridの再配置を再開する
            mGrid.ResumeLayout()
        End Try
    End Function
End Class
