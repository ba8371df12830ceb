' Wraps Excel COM automation: attaching to or starting Excel, finding or creating workbooks and
' worksheets, and formatting a data sheet's header row and time column. The functions chain
' through their parameter types: the Application from GetExcelApplication feeds OpenWorkbook,
' whose Workbook feeds GetOrAddWorksheet, whose Worksheet feeds SetTimeFormat and WriteHeaderRow.
' Intermediate COM objects are handed to ReleaseComReference, usually in a Finally block, so their
' runtime wrappers are freed when each function ends rather than whenever the garbage collector
' runs. Most functions report failure by returning Nothing or False instead of throwing.
Option Strict On
Option Explicit On 
Imports Microsoft.Office.Interop

Module ExcelHelper

    ' =============================================================
    '	機能　：	ExcelからApplicationオブジェクトを得る
    '	引数　：	なし
    '	戻り値：	ExcelのApplicationオブジェクト（失敗時：Nothing）
    '	備考　：	GetObjectでExcelがロードされているかをチェック
    '				してロードされていなければCreateObjectで新規作
    '				成する
    ' =============================================================
    Public Function GetExcelApplication() As Excel.Application
        Dim excel_app As Excel.Application = Nothing
        ' GetObject with the path omitted attaches to an Excel instance that is already running
        ' and throws when none is. The empty Catch treats that as "not running", so control falls
        ' through and starts one.
        Try
            excel_app = CType(GetObject(, "excel.Application"), Excel.Application)
        Catch err As Exception
        End Try

        If excel_app Is Nothing Then
            Try
                ' CreateObject starts a new Excel process. If that fails, the error is logged and
                ' Nothing is returned, so callers must be ready to receive Nothing.
                excel_app = CType(CreateObject("excel.Application"), Excel.Application)
            Catch ex As Exception
                FormHelpers.LogMessage("[ExcelStart] " & ex.Message)
            End Try
        End If

        Return excel_app
    End Function


    ' =============================================================
    '	機能　：	Bookオブジェクトをオープンする
    '	引数　：	arg1 - (I/O) ExcelのApplicationオブジェクト
    '             arg2 - (I ) ファイル名
    '	戻り値：	Bookオブジェクト（失敗時：Nothing）
    '	備考　：	空文字を与えてBookの新規作成も可能
    '	機能説明：	指定のBookがオープンされていなければオープン
    '				する。オープンされていればそれを返す。
    '　　　　　　　また、Bookの作成も行う
    ' =============================================================
    Public Function OpenWorkbook( _
                    ByVal excel_app As Excel.Application, _
                    ByVal book_name As String) As Excel.Workbook

        Dim ret_book As Excel.Workbook = Nothing
        Dim book As Excel.Workbook = Nothing
        Dim ex_books As Excel.Workbooks = Nothing

        Try
            ' The Workbooks collection is itself a COM object. The Finally below releases it on
            ' every path, including the early Returns inside this Try.
            ex_books = excel_app.Workbooks

            ' A book name equal to this resource string is a request for a new blank workbook, not
            ' the name of a file to open.
            If book_name = My.Resources.ResourceStrings.PlanExcelResultNewDataBook Then
                ret_book = ex_books.Add
                Return ret_book

            Else
                ' Both sides are upper-cased, so a book already open in Excel matches whatever its
                ' letter case. A FullName that differs from book_name only in capitalisation is
                ' returned as it is, rather than a second copy being opened.
                Dim target_name As String = UCase(book_name)

                For Each book In ex_books
                    If UCase(book.FullName) = target_name Then
                        ret_book = book
                        Return ret_book
                    End If
                Next

                ' A name is opened from disk only when it is non-empty and the file exists. An
                ' empty name, or a path that is neither open nor on disk, falls through to adding
                ' a new blank workbook instead of failing.
                If book_name.Length > 0 Then
                    If System.IO.File.Exists(book_name) Then

                        ret_book = ex_books.Open(book_name)
                        Return ret_book
                    End If
                End If

                ret_book = ex_books.Add
                Return ret_book
            End If

        Catch ex As Exception
            ' Any COM or file error, such as Excel refusing to open the file, becomes a Nothing
            ' result.
            ret_book = Nothing

        Finally
            If Not ex_books Is Nothing Then
                ReleaseComReference(ex_books)
                ex_books = Nothing
            End If
        End Try

        Return ret_book
    End Function


    ' =============================================================
    '	機能　：	Sheetオブジェクトをオープンする
    '	引数　：	arg1 - (I/O) ExcelのWorkbookオブジェクト
    '             arg2 - (I  ) Sheetの名称
    '	戻り値：	Sheetオブジェクト（失敗時：Nothing）
    '	備考　：	無い場合新規作成を行う
    '	機能説明：	指定のSheetがあればそれを返す。
    '　　　　　　　無ければSheetの作成を行う
    ' =============================================================
    Public Function GetOrAddWorksheet( _
                    ByVal wb As Excel.Workbook, _
                    ByVal sheet_name As String) As Excel.Worksheet

        Dim ws As Excel.Worksheet = Nothing
        Dim wss As Excel.Sheets = Nothing

        Try
            wss = wb.Worksheets

            For Each ws In wss
                If ws.Name = sheet_name Then
                    Return ws
                End If
                ' Each sheet that does not match is released on that pass, so only the returned
                ' sheet stays referenced. The caller owns that sheet and must release it.
                ReleaseComReference(ws)
            Next

            ' No sheet had the name, so a new one is added and then renamed. If Excel rejects the
            ' name, the Catch returns Nothing, and the added sheet stays in the book under its
            ' default name.
            ws = CType(wss.Add, Excel.Worksheet)
            ws.Name = sheet_name

            Return ws

        Catch ex As Exception
            ws = Nothing

        Finally
            If Not wss Is Nothing Then
                ReleaseComReference(wss)
                wss = Nothing
            End If
        End Try

        Return ws
    End Function


    ' =============================================================
    '	機能　：	データシートのフォーマットパターン１(時刻)を設定する
    '	引数　：	arg1 - (I  ) Excel対象WorkSheet
    '	戻り値：	True - 成功時 ／ False - Error時
    ' =============================================================
    Public Function SetTimeFormat(ByVal ws As Excel.Worksheet) As Boolean
        Dim xl_range As Excel.Range = Nothing

        Try
            ' Columns(1) is the whole of column A, so every cell in it gets the format.
            ' Type.Missing fills the unused optional column argument.
            xl_range = CType(ws.Columns(1, Type.Missing), Excel.Range)
            ' NumberFormatLocal takes the format code in the user's locale syntax. HH:mm:ss shows
            ' the hours, minutes and seconds of date/time values.
            xl_range.NumberFormatLocal = "HH:mm:ss"

            Return True

        Catch ex As Exception
            Return False

        Finally
            If Not xl_range Is Nothing Then
                ReleaseComReference(xl_range)
                xl_range = Nothing
            End If
        End Try
    End Function

    ' =============================================================
    '	機能　：	データシートのタイトル行を設定する
    '	引数　：	arg1 - (I  ) Excel対象WorkSheet
    '             arg2 - (I  ) タイトル名称１
    '             arg3 - (I  ) タイトル名称２
    '	戻り値：	True - 成功時 ／ False - Error時
    ' =============================================================
    Public Function WriteHeaderRow( _
                    ByVal ws As Excel.Worksheet, _
                    ByVal strTitle1() As String, _
                    ByVal strTitle2() As String) As Boolean
        Dim i As Integer

        ' An array holding a single empty string counts as having no titles, the same as a
        ' zero-length array. A Nothing array throws here, before the Try, so the exception reaches
        ' the caller instead of becoming a False result.
        Dim t1_len As Integer = strTitle1.Length

        If t1_len = 1 Then
            If strTitle1(0) = "" Then
                t1_len = 0
            End If
        End If

        Dim t2_len As Integer = strTitle2.Length
        If t2_len = 1 Then
            If strTitle2(0) = "" Then
                t2_len = 0
            End If
        End If

        ' With no titles at all, nothing is written or formatted, and the call still counts as a
        ' success.
        If t1_len = 0 AndAlso t2_len = 0 Then
            Return True
        End If

        Dim r1 As Excel.Range = Nothing
        Dim r2 As Excel.Range = Nothing
        Dim ws_r As Excel.Range = Nothing
        Dim bdr As Excel.Border = Nothing
        Dim interior As Excel.Interior = Nothing

        Try
            'タイトル名称
            If t1_len > 0 Then
                ' The first set fills row 1 starting at column 1. For example, {"No", "X"} lands
                ' in A1 and B1.
                For i = 1 To t1_len
                    r1 = CType(ws.Cells(1, i), Excel.Range)
                    r1.Value() = strTitle1(i - 1)
                    ReleaseComReference(r1)
                    r1 = Nothing
                Next
            End If

            If t2_len > 0 Then
                For i = 1 To t2_len
                    ' The second set continues straight after the first. With t1_len = 2,
                    ' strTitle2(0) goes to column 3, which is C1.
                    r1 = CType(ws.Cells(1, i + t1_len), Excel.Range)
                    r1.Value() = strTitle2(i - 1)
                    ReleaseComReference(r1)
                    r1 = Nothing
                Next
            End If

            ' The formatted range runs along row 1 from column 1 to the last title written. With 2
            ' + 1 titles that range is A1:C1.
            r1 = CType(ws.Cells(1, 1), Excel.Range)
            r2 = CType(ws.Cells(1, t1_len + t2_len), Excel.Range)
            ws_r = ws.Range(r1, r2)

            With ws_r
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .VerticalAlignment = Excel.XlVAlign.xlVAlignBottom
                .WrapText = False
                .Orientation = Excel.XlOrientation.xlHorizontal
                .AddIndent = False

                interior = .Interior
                With interior
                    ' The fill colour is given as an index into the workbook palette, not as an
                    ' RGB value.
                    .ColorIndex = 40
                    .Pattern = Excel.XlPattern.xlPatternSolid
                    .PatternColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                ' Borders go only on the four outer edges of the whole range, so the titles are
                ' boxed as one block with no lines between cells. bdr is reused for each edge and
                ' released before it is reassigned; the last edge is released in Finally.
                bdr = .Borders(Excel.XlBordersIndex.xlEdgeLeft)
                With bdr
                    .Weight = Excel.XlBorderWeight.xlThin
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                ReleaseComReference(bdr)
                bdr = .Borders(Excel.XlBordersIndex.xlEdgeRight)
                With bdr
                    .Weight = Excel.XlBorderWeight.xlThin
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                ReleaseComReference(bdr)
                bdr = .Borders(Excel.XlBordersIndex.xlEdgeTop)
                With bdr
                    .Weight = Excel.XlBorderWeight.xlThin
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                ReleaseComReference(bdr)
                bdr = .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                With bdr
                    .Weight = Excel.XlBorderWeight.xlThin
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With

            Dim app As Excel.Application = ws.Application
            ' Setting CutCopyMode to 0 (False) cancels any pending cut or copy marquee in Excel.
            ' The CType is required under Option Strict.
            app.CutCopyMode = CType(0, Excel.XlCutCopyMode)
            ReleaseComReference(app)

            Return True

        Catch ex As Exception
            Return False

        Finally
            If Not interior Is Nothing Then
                ReleaseComReference(interior)
                interior = Nothing
            End If

            If Not bdr Is Nothing Then
                ReleaseComReference(bdr)
                bdr = Nothing
            End If

            If Not ws_r Is Nothing Then
                ReleaseComReference(ws_r)
                ws_r = Nothing
            End If

            If Not r1 Is Nothing Then
                ReleaseComReference(r1)
                r1 = Nothing
            End If

            If Not r2 Is Nothing Then
                ReleaseComReference(r2)
                r2 = Nothing
            End If
        End Try
    End Function


    ' =============================================================
    '	機能　：	表示行数を確認する
    '	引数　：	arg1 - (I ) ExcelのApplicationオブジェクト
    ' =============================================================
    Public Sub CheckVisibleRows(ByVal excel_app As Excel.Application)

        Dim win As Excel.Window = Nothing
        Dim Range As Excel.Range = Nothing
        Dim rows As Excel.Range = Nothing

        Try
            ' ActiveWindow is Nothing when Excel has no window open. The following line then
            ' throws, and the empty Catch swallows it, so this Sub never reports failure.
            win = excel_app.ActiveWindow
            Range = win.VisibleRange
            rows = Range.Rows
            Dim down_cnt As Integer = rows.Count + win.ScrollRow

        Catch ex As Exception

        Finally
            ' Each release is guarded because a failure partway through leaves the later variables
            ' as Nothing.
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

        End Try

    End Sub

    ' =============================================================
    '	機能　：	COMオブジェクトの参照を解放する
    '	引数　：	arg1 - (I ) 解放するオブジェクト
    '	備考　：	COMでない(マネージの)オブジェクトは解放するものがないので何もしない
    ' =============================================================
    Public Sub ReleaseComReference(ByVal o As Object)
        ' IsComObject lets managed objects pass through untouched. ReleaseComObject decrements the
        ' wrapper's reference count, after which that object must not be used again; for this
        ' reason the callers set their variable to Nothing right after the release.
        If System.Runtime.InteropServices.Marshal.IsComObject(o) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(o)
    End Sub

End Module
