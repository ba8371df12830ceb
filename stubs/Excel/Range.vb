' Stand-in for Excel, not Excel: a block of cells on one sheet, and the fill and border settings a
' caller can give it. Setting Value or activating a cell stores the book's cells file at once.
' Formatting is kept only on the Range object it was set on.

''' <summary>What Count and a single index (Item(n)) go by.</summary>
Friend Enum RangeCounting
    Cells
    Rows
    Columns
End Enum

Public Class Range

    Friend ReadOnly Sheet As Worksheet
    Friend ReadOnly Row1, Column1, Row2, Column2 As Integer
    Private ReadOnly mCounting As RangeCounting
    Private mInterior As Interior
    Private ReadOnly mBorders As New Dictionary(Of XlBordersIndex, Border)

    Friend Sub New(sheet As Worksheet, row1 As Integer, column1 As Integer, row2 As Integer, column2 As Integer,
                   Optional counting As RangeCounting = RangeCounting.Cells)
        If row1 < 1 OrElse column1 < 1 OrElse row2 > Worksheet.MaxRows OrElse column2 > Worksheet.MaxColumns Then
            Throw New ArgumentOutOfRangeException("row", "The stand-in for Excel has no such cell: R" & row1 & "C" & column1 & ":R" & row2 & "C" & column2)
        End If
        Me.Sheet = sheet
        Me.Row1 = row1
        Me.Column1 = column1
        Me.Row2 = row2
        Me.Column2 = column2
        mCounting = counting
    End Sub

    ''' <summary>
    ''' Item(row, column) is the cell that far into the range, counted from 1. Item(n) alone is the
    ''' n-th column of a Columns range, the n-th row of a Rows range, or else the n-th cell going
    ''' along each row in turn.
    ''' </summary>
    Default Public ReadOnly Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
        Get
            Dim n As Integer = CInt(RowIndex)
            If ColumnIndex IsNot Nothing AndAlso Not TypeOf ColumnIndex Is System.Reflection.Missing Then
                Dim r As Integer = Row1 + n - 1, c As Integer = Column1 + CInt(ColumnIndex) - 1
                Return New Range(Sheet, r, c, r, c)
            End If
            Select Case mCounting
                Case RangeCounting.Columns
                    Return New Range(Sheet, Row1, Column1 + n - 1, Row2, Column1 + n - 1, RangeCounting.Columns)
                Case RangeCounting.Rows
                    Return New Range(Sheet, Row1 + n - 1, Column1, Row1 + n - 1, Column2, RangeCounting.Rows)
                Case Else
                    Dim width As Integer = Column2 - Column1 + 1
                    Dim r As Integer = Row1 + (n - 1) \ width, c As Integer = Column1 + (n - 1) Mod width
                    Return New Range(Sheet, r, c, r, c)
            End Select
        End Get
    End Property

    ''' <summary>
    ''' One cell's value (Nothing when empty), or for a larger range a (row, column) array counted
    ''' from 1. Setting it fills every cell of the range; Nothing or "" empties them.
    ''' </summary>
    Public Property Value As Object
        Get
            If Row1 = Row2 AndAlso Column1 = Column2 Then Return Sheet.GetValue(Row1, Column1)
            Dim values As Array = Array.CreateInstance(GetType(Object), New Integer() {Row2 - Row1 + 1, Column2 - Column1 + 1}, New Integer() {1, 1})
            For r As Integer = Row1 To Row2
                For c As Integer = Column1 To Column2
                    values.SetValue(Sheet.GetValue(r, c), r - Row1 + 1, c - Column1 + 1)
                Next
            Next
            Return values
        End Get
        Set(value As Object)
            For r As Integer = Row1 To Row2
                For c As Integer = Column1 To Column2
                    Sheet.PutValue(r, c, value)
                Next
            Next
            Sheet.Book.Store()
        End Set
    End Property

    Public Property NumberFormatLocal As String
    Public Property HorizontalAlignment As XlHAlign
    Public Property VerticalAlignment As XlVAlign
    Public Property WrapText As Boolean
    Public Property Orientation As XlOrientation
    Public Property AddIndent As Boolean

    Public ReadOnly Property Interior As Interior
        Get
            If mInterior Is Nothing Then mInterior = New Interior()
            Return mInterior
        End Get
    End Property

    Public ReadOnly Property Borders(Index As XlBordersIndex) As Border
        Get
            If Not mBorders.ContainsKey(Index) Then mBorders(Index) = New Border()
            Return mBorders(Index)
        End Get
    End Property

    ''' <summary>The same-sized range moved down and right by the given counts (up and left if negative).</summary>
    Public Function Offset(Optional RowOffset As Integer = 0, Optional ColumnOffset As Integer = 0) As Range
        Return New Range(Sheet, Row1 + RowOffset, Column1 + ColumnOffset, Row2 + RowOffset, Column2 + ColumnOffset, mCounting)
    End Function

    ''' <summary>
    ''' Makes the range's top-left cell the active cell, its sheet the active sheet and its book the
    ''' active book; the window scrolls so the cell is in view.
    ''' </summary>
    Public Sub Activate()
        Sheet.ActiveRow = Row1
        Sheet.ActiveColumn = Column1
        If Row1 < Sheet.ScrollRow Then Sheet.ScrollRow = Row1
        If Row1 >= Sheet.ScrollRow + Worksheet.VisibleRows Then Sheet.ScrollRow = Row1 - Worksheet.VisibleRows + 1
        Sheet.Book.ActiveSheet = Sheet
        Session.ActiveBook = Sheet.Book
        Sheet.Book.Store()
    End Sub

    ''' <summary>The same cells, counted by rows.</summary>
    Public ReadOnly Property Rows As Range
        Get
            Return New Range(Sheet, Row1, Column1, Row2, Column2, RangeCounting.Rows)
        End Get
    End Property

    ''' <summary>How many rows, columns or cells the range holds, as it counts (see Item).</summary>
    Public ReadOnly Property Count As Integer
        Get
            Select Case mCounting
                Case RangeCounting.Rows : Return Row2 - Row1 + 1
                Case RangeCounting.Columns : Return Column2 - Column1 + 1
                Case Else : Return (Row2 - Row1 + 1) * (Column2 - Column1 + 1)
            End Select
        End Get
    End Property

End Class

''' <summary>The fill of a range: a palette number or XlColorIndex value, and a pattern.</summary>
Public Class Interior
    Public Property ColorIndex As Object
    Public Property Pattern As XlPattern
    Public Property PatternColorIndex As Object
End Class

''' <summary>One edge line of a range.</summary>
Public Class Border
    Public Property Weight As XlBorderWeight
    Public Property ColorIndex As Object
End Class
