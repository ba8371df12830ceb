''' <summary>
''' Takes a whole program as text, splits it into CRLF-separated lines, and checks that the first
''' line has 9, 14 or 19 comma fields. The line count and that column count are kept for the caller.
''' SetPlanString must run before GetPlanDataList, which turns each stored line into a PlanData and
''' keeps only the lines that parse.
''' </summary>
Friend Class PlanTranslator
    ''' <summary>
    ''' Only the CR LF pair splits lines. Text using bare LF stays as one line, and its field count
    ''' is then taken over the whole text.
    ''' </summary>
    Private Const LINE_SEPARATOR As String = vbCrLf '行単位区切り文
    ''' <summary>
    ''' The fallback column count, used before any program is set, for an empty first line, and
    ''' after a rejected column count.
    ''' </summary>
    Private Const LIMIT_COLUMN As Integer = 9
    Private Const CELL_SPLIT_CHAR As Char = ","c 'セル単位区切り分

    Private mLines() As String
    Private mRowCount As Integer = 0
    Private mColCount As Integer = LIMIT_COLUMN
    Private mLastError As String = ""

    '直前のエラーメッセージ
    Public ReadOnly Property LastError As String
        Get
            Return mLastError
        End Get
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        '処理なし
    End Sub
    ''' <summary>
    ''' 設定されている行数を返します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property LineCount As Integer
        Get
            Return mRowCount
        End Get
    End Property

    ''' <summary>
    ''' 設定されている列数を返します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ColumnCount As Integer
        Get
            Return mColCount
        End Get
    End Property

    ''' <summary>
    ''' 設定されているプログラムのデータリストを取得します。
    ''' </summary>
    ''' <returns>設定されているプログラムのデータリスト／異常時null</returns>
    ''' <remarks></remarks>
    Public Function GetPlanDataList() As List(Of PlanData)
        Dim lst As New List(Of PlanData)

        Try
            Dim plan As PlanData
            ' Iterates every split element rather than LineCount, so the empty element left by a
            ' trailing CRLF is tried too. It fails SetData and is dropped.
            For i = 0 To mLines.Length - 1
                plan = New PlanData

                ' A line that fails to parse is skipped without setting this class's LastError;
                ' the reason stays in the discarded PlanData.
                If plan.SetData(mLines(i)) = True Then
                    lst.Add(plan)
                End If
            Next i

        Catch ex As Exception
            mLastError = "[CTranslator700_GetPlanDataList] " & ex.Message
            ' Returns Nothing rather than an empty list, so callers must check for Nothing
            ' separately from a list with no rows.
            Return Nothing
        End Try

        Return lst
    End Function

    ''' <summary>
    ''' 行データから、列数を取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetColCount(line As String) As Integer
        ' An empty line counts as 9 columns, so a program whose first line is empty passes the
        ' column check.
        If line.Length > 0 Then
            Return line.Split(CELL_SPLIT_CHAR).Length
        End If

        Return LIMIT_COLUMN
    End Function

    ''' <summary>
    ''' [PLAN]に指定する文字列を設定します。
    ''' </summary>
    ''' <param name="plan">設定したいプログラム</param>
    ''' <returns>成功可否</returns>
    ''' <remarks>true:成功/false:失敗＆mLastError</remarks>
    Public Function SetPlanString(plan As String) As Boolean
        Try
            '値を初期化
            mLines = Nothing '行クリア
            ' Clearing first means an empty plan leaves no lines and a row count of 0 from any
            ' earlier call.
            mRowCount = 0
            ' Text that is Nothing throws here and ends up in the Catch as a False result.
            If plan.Length = 0 Then
                Return True '値なしにして終了
            End If

            mLines = plan.Split(New String() {LINE_SEPARATOR}, StringSplitOptions.None) '行単位で分割
            ' For example, "1,A,,,,,,,\r\n2,B,,,,,,,\r\n" splits into three elements, and the
            ' trailing-empty correction below brings the row count to 2.
            mRowCount = mLines.Length '行数は行単位数の格納数

            '内容なし配列なら中止
            If mRowCount < 1 Then
                mColCount = LIMIT_COLUMN
                Return True '値なしにして終了
            End If

            'データ存在している場合
            If mLines(mLines.Length - 1).Length = 0 Then mRowCount = mLines.Length - 1 '-1:末尾の補正

            ' Only the first line is measured. Later lines may have other field counts, and each
            ' is parsed by PlanData on its own terms.
            mColCount = GetColCount(mLines(0)) '列数判定

            '★9列、14列、19列以外はおかしい
            Select Case mColCount
                Case 9, 14, 19 '正常範囲なら続行
                Case Else
                    mLastError = "[CTranslator700_SetPlanString] プログラムの列数が不正です。"
                    ' The split lines and row count are kept even on this failure; only the column
                    ' count falls back to 9.
                    mColCount = LIMIT_COLUMN
                    Return False
            End Select
            Return True

        Catch ex As Exception
            mLastError = "[CTranslator700_SetPlanString] " & ex.Message
            Return False
        End Try
    End Function

End Class
