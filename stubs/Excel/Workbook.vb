' Stand-in for Excel, not Excel: one book, its sheets, and the text file that keeps its cells.
'
' THE CELLS FILE. Each book keeps its cells in one UTF-8 text file, written whole again every time a
' value is set, a cell is activated or a sheet is added or renamed, so a person can read what the
' program wrote at any moment:
'   - a new book "BookN" (Workbooks.Add) is kept in "BookN.cells.txt" in the working folder;
'   - a book opened from a cells file (Workbooks.Open) is kept in that same file;
'   - a book opened from any other file, e.g. a real .xlsx, is kept in "<that file>.cells.txt"
'     beside it (read back when it exists); the book file itself is never written.
' Layout: one item a line, fields split by a tab; lines starting with "#" are comments.
'   # Stand-in for Excel, not Excel: ...     the first line, by which Open knows a cells file
'   sheet<TAB>Data<TAB>R6C2                  each sheet in tab order, with its active cell (F2 = R2C6)
'   active<TAB>Data                          the active sheet
'   Data!R5C2<TAB>1.5                        one line per non-empty cell: sheet!R{row}C{column}
' Numbers are written in the invariant culture ("1.5", "-0.25"); on reading, a value that parses
' as a number comes back as a Double and anything else as a String. In sheet names and values a
' backslash, tab, CR and LF are written as \\, \t, \r and \n. Formatting (alignment, colours,
' borders, number formats) is accepted but not kept.

Imports System.Globalization
Imports System.IO
Imports System.Text

Public Class Workbook

    Friend Const CellsFileSuffix As String = ".cells.txt"
    Private Const Header As String = "# Stand-in for Excel, not Excel: the cells of one book, kept by the Microsoft.Office.Interop.Excel stand-in."

    Private ReadOnly mFullName As String
    Private ReadOnly mStorePath As String
    Friend ReadOnly SheetList As New List(Of Worksheet)
    Friend ActiveSheet As Worksheet

    Friend Sub New(full_name As String, store_path As String)
        mFullName = full_name
        mStorePath = store_path
    End Sub

    ''' <summary>The full path of the file the book was opened from, or "BookN" for a new book.</summary>
    Public ReadOnly Property FullName As String
        Get
            Return mFullName
        End Get
    End Property

    ''' <summary>The full path of the cells file the book is kept in.</summary>
    Friend ReadOnly Property StorePath As String
        Get
            Return mStorePath
        End Get
    End Property

    ''' <summary>The book's sheets in tab order.</summary>
    Public ReadOnly Property Worksheets As Sheets
        Get
            Return New Sheets(Me)
        End Get
    End Property

    ''' <summary>Adds a sheet "SheetN" (first free N) before the given one, or at the end.</summary>
    Friend Function AddSheet(before As Worksheet) As Worksheet
        Dim n As Integer = 1
        While FindSheet("Sheet" & n) IsNot Nothing
            n += 1
        End While
        Dim ws As New Worksheet(Me, "Sheet" & n)
        If before Is Nothing Then
            SheetList.Add(ws)
        Else
            SheetList.Insert(SheetList.IndexOf(before), ws)
        End If
        ActiveSheet = ws
        Return ws
    End Function

    Friend Function FindSheet(name As String) As Worksheet
        For Each ws As Worksheet In SheetList
            If String.Equals(ws.Name, name, StringComparison.OrdinalIgnoreCase) Then Return ws
        Next
        Return Nothing
    End Function

    Friend Shared Function IsCellsFile(file_path As String) As Boolean
        Using reader As New StreamReader(file_path, Encoding.UTF8, True)
            Dim first(Header.Length - 1) As Char
            Dim got As Integer = reader.ReadBlock(first, 0, first.Length)
            Return New String(first, 0, got) = Header
        End Using
    End Function

    ''' <summary>Writes the whole book to its cells file.</summary>
    Friend Sub Store()
        Dim text As New StringBuilder()
        text.Append(Header).Append(vbLf)
        text.Append("# Book: ").Append(Escape(mFullName)).Append(vbLf)
        text.Append("# Lines: sheet<TAB>name<TAB>active cell / active<TAB>name / name!R{row}C{column}<TAB>value").Append(vbLf)
        For Each ws As Worksheet In SheetList
            text.Append("sheet").Append(vbTab).Append(Escape(ws.Name)).Append(vbTab)
            text.Append("R").Append(ws.ActiveRow).Append("C").Append(ws.ActiveColumn).Append(vbLf)
        Next
        If ActiveSheet IsNot Nothing Then
            text.Append("active").Append(vbTab).Append(Escape(ActiveSheet.Name)).Append(vbLf)
        End If
        For Each ws As Worksheet In SheetList
            For Each cell As KeyValuePair(Of Long, Object) In ws.CellValues
                text.Append(Escape(ws.Name)).Append("!R").Append(cell.Key \ Worksheet.MaxColumns + 1)
                text.Append("C").Append(cell.Key Mod Worksheet.MaxColumns + 1).Append(vbTab)
                text.Append(Escape(FormatValue(cell.Value))).Append(vbLf)
            Next
        Next
        File.WriteAllText(mStorePath, text.ToString(), New UTF8Encoding(False))
    End Sub

    ''' <summary>Reads the book from its cells file.</summary>
    Friend Sub Load()
        Dim active_name As String = Nothing
        For Each line As String In File.ReadAllLines(mStorePath, Encoding.UTF8)
            If line.Length = 0 OrElse line.StartsWith("#") Then Continue For
            Dim fields() As String = line.Split(ControlChars.Tab)
            Dim ws As Worksheet
            Dim row, col As Integer
            If fields(0) = "sheet" Then
                ws = SheetNamed(Unescape(fields(1)))
                If fields.Length > 2 AndAlso ParseAddress(fields(2), row, col) Then
                    ws.ActiveRow = row
                    ws.ActiveColumn = col
                End If
            ElseIf fields(0) = "active" Then
                active_name = Unescape(fields(1))
            Else
                Dim bang As Integer = fields(0).LastIndexOf("!"c)
                If bang < 0 OrElse fields.Length < 2 OrElse Not ParseAddress(fields(0).Substring(bang + 1), row, col) Then
                    Throw New InvalidDataException("The stand-in for Excel cannot read this line of " & mStorePath & ": " & line)
                End If
                ws = SheetNamed(Unescape(fields(0).Substring(0, bang)))
                ws.PutValue(row, col, ParseValue(Unescape(fields(1))))
            End If
        Next
        If SheetList.Count = 0 Then AddSheet(Nothing)
        ActiveSheet = If(If(active_name Is Nothing, Nothing, FindSheet(active_name)), SheetList(0))
    End Sub

    Private Function SheetNamed(name As String) As Worksheet
        Dim ws As Worksheet = FindSheet(name)
        If ws Is Nothing Then
            ws = New Worksheet(Me, name)
            SheetList.Add(ws)
        End If
        Return ws
    End Function

    Private Shared Function ParseAddress(address As String, ByRef row As Integer, ByRef col As Integer) As Boolean
        Dim c As Integer = address.IndexOf("C"c)
        Return address.StartsWith("R") AndAlso c > 1 _
            AndAlso Integer.TryParse(address.Substring(1, c - 1), NumberStyles.None, CultureInfo.InvariantCulture, row) _
            AndAlso Integer.TryParse(address.Substring(c + 1), NumberStyles.None, CultureInfo.InvariantCulture, col) _
            AndAlso row >= 1 AndAlso row <= Worksheet.MaxRows AndAlso col >= 1 AndAlso col <= Worksheet.MaxColumns
    End Function

    Private Shared Function FormatValue(value As Object) As String
        If TypeOf value Is Double Then Return DirectCast(value, Double).ToString("R", CultureInfo.InvariantCulture)
        Return Convert.ToString(value, CultureInfo.InvariantCulture)
    End Function

    Private Shared Function ParseValue(text As String) As Object
        Dim number As Double
        If Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, number) Then Return number
        Return text
    End Function

    Private Shared Function Escape(text As String) As String
        Return text.Replace("\", "\\").Replace(vbTab, "\t").Replace(vbCr, "\r").Replace(vbLf, "\n")
    End Function

    Private Shared Function Unescape(text As String) As String
        Dim plain As New StringBuilder(text.Length)
        Dim i As Integer = 0
        While i < text.Length
            Dim ch As Char = text(i)
            If ch = "\"c AndAlso i + 1 < text.Length Then
                i += 1
                Select Case text(i)
                    Case "t"c : ch = ControlChars.Tab
                    Case "r"c : ch = ControlChars.Cr
                    Case "n"c : ch = ControlChars.Lf
                    Case Else : ch = text(i)
                End Select
            End If
            plain.Append(ch)
            i += 1
        End While
        Return plain.ToString()
    End Function

End Class
