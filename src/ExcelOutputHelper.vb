' Drives a coordinate export into Excel through the ExcelHelper functions. SelectExcelFile asks
' the user for an existing book, OpenDataSheet opens or creates a book by name in a visible Excel
' window, and WriteCoordinates writes one array of values per call into the active sheet. Two
' pieces of state carry across calls: the last chosen file, which sets the folder the next dialog
' starts in, and the last error text, which LastError reads. The Excel methods release their COM
' references in Finally.
Imports Microsoft.Office.Interop

Class ExcelOutputHelper
    Private mLastError As String = ""
    ''' <summary>
    ''' Full path of the last file chosen in SelectExcelFile. It stays empty until a file is chosen,
    ''' and then sets the folder the next dialog starts in.
    ''' </summary>
    Private mLastFileName As String = ""


    ' =============================================================
    '	機能　：	最後のエラーメッセージを返す
    ' =============================================================
    Public ReadOnly Property LastError() As String
        Get
            ' Set by the catch blocks below. Only WriteCoordinates clears it first, so after other
            ' calls it can describe an earlier one.
            Return mLastError
        End Get
    End Property


    ' =============================================================
    '	機能　：	出力するExcelファイル名を返す
    '	引数　：	arg1 - (I ) ファイル選択ダイアログ
    '	戻り値：	選択されたファイル名（失敗時：空文字）
    ' =============================================================
    Public Function SelectExcelFile(ByVal dlg As OpenFileDialog) As String
        Dim initial_dir As String

        Try
            ' The dialog starts in the folder of the previous choice, or in the application's own
            ' folder on first use.
            If Len(mLastFileName) > 0 Then
                initial_dir = My.Computer.FileSystem.GetFileInfo(mLastFileName).DirectoryName
            Else
                initial_dir = My.Application.Info.DirectoryPath
            End If

            With dlg
                .Title = "座標出力ファイルの指定"
                .Filter = "Excel Book (*.xls;*.xlsx)|*.xls;*.xlsx"
                .FilterIndex = 1
                .InitialDirectory = initial_dir
                ' CheckFileExists makes the dialog accept only existing files, so a non-empty
                ' result names a file that was on disk at that moment.
                .CheckFileExists = True
                ' Cancelling returns an empty string and leaves the remembered file unchanged.
                If .ShowDialog() <> DialogResult.OK Then Return ""
            End With

            ' Only a non-empty name is remembered.
            If dlg.FileName IsNot Nothing Then
                If dlg.FileName.Length > 0 Then
                    mLastFileName = dlg.FileName
                End If
            End If

            Return dlg.FileName

        Catch ex As Exception
            mLastError = "[CExcelOutputHelper_GetExcelFileName] " & ex.Message
            Return ""

        End Try
    End Function

    ' =============================================================
    '	機能　：	ファイルがあればOpenしなければ作る
    '	引数　：	arg1 - (I ) ブック名
    '	戻り値：	True - 成功時 ／ False - Error時
    ' =============================================================
    Public Function OpenDataSheet(ByVal book_name As String) As Boolean
        Dim workbook As Excel.Workbook = Nothing
        Dim excel_app As Excel.Application = Nothing

        Try
            excel_app = GetExcelApplication()
            ' Excel started through CreateObject is hidden by default, so it is made visible for
            ' the user to see the book.
            If excel_app.Visible = False Then
                excel_app.Visible = True
            End If

            ' The book only needs to end up open in Excel, so the returned Workbook is released in
            ' Finally without further use.
            workbook = OpenWorkbook(excel_app, book_name)

            Return True

        Catch ex As Exception
            mLastError = "[CExcelOutputHelper_OpenDataSheet] " & ex.Message
            Return False

        Finally
            If Not workbook Is Nothing Then
                ReleaseComReference(workbook)
                workbook = Nothing
            End If

            If Not excel_app Is Nothing Then
                ReleaseComReference(excel_app)
                excel_app = Nothing
            End If
        End Try
    End Function


    ' =============================================================
    '	機能　：	データシートの測定位置を出力する
    '	引数　：	arg1 - (I ) 座標値の配列
    ' =============================================================
    Public Sub WriteCoordinates(ByVal coord() As Double)
        Dim excel_app As Excel.Application = Nothing
        Dim ws As Excel.Worksheet = Nothing
        Dim cell As Excel.Range = Nothing
        Dim cell_c As Excel.Range = Nothing
        Dim win As Excel.Window = Nothing
        Dim Range As Excel.Range = Nothing
        Dim rows As Excel.Range = Nothing

        ' Cleared so that LastError tells of this write alone.
        mLastError = ""
        Try
            excel_app = GetExcelApplication()
            If excel_app.Visible = False Then
                excel_app.Visible = True
            End If

            ' CType throws when the active sheet is not a worksheet, for example a chart sheet,
            ' and the Catch records that. ActiveSheet is Nothing when no book is open; the Sub
            ' then exits with LastError still empty, and Finally still releases excel_app.
            ws = CType(excel_app.ActiveSheet(), Excel.Worksheet)
            If ws Is Nothing Then
                Exit Sub
            End If

            cell = excel_app.ActiveCell
            ' Values go across one row, starting at the active cell. With B5 active and coord =
            ' {1.5, 2.5, 3.5}, they land in B5, C5 and D5. An empty array throws on coord(0), and
            ' the error is recorded in LastError.
            cell.Value() = coord(0)

            For cnt As Integer = 1 To coord.Length - 1
                cell_c = cell.Offset(0, cnt)
                cell_c.Value() = coord(cnt)
                ReleaseComReference(cell_c)
                cell_c = Nothing
            Next

            ' Moving the selection down one row (to B6 in that example) makes the next call write
            ' the following row, so repeated calls build a table downward.
            cell_c = cell.Offset(1, 0)
            cell_c.Activate()

            win = excel_app.ActiveWindow
            Range = win.VisibleRange
            rows = Range.Rows
            Dim down_cnt As Integer = rows.Count + win.ScrollRow

        Catch ex As Exception
            mLastError = "[CExcelOutputHelper_SetCoord] " & ex.Message

        Finally
            If Not win Is Nothing Then
                ReleaseComReference(win)
                win = Nothing
            End If

            If Not Range Is Nothing Then
                ReleaseComReference(Range)
                Range = Nothing
            End If

            If Not rows Is Nothing Then
                ReleaseComReference(rows)
                rows = Nothing
            End If

            If Not cell_c Is Nothing Then
                ReleaseComReference(cell_c)
                cell_c = Nothing
            End If

            If Not cell Is Nothing Then
                ReleaseComReference(cell)
                cell = Nothing
            End If

            If Not ws Is Nothing Then
                ReleaseComReference(ws)
                ws = Nothing
            End If

            If Not excel_app Is Nothing Then
                ReleaseComReference(excel_app)
                excel_app = Nothing
            End If
        End Try
    End Sub

End Class
