' Stand-in for Excel, not Excel: one sheet of cells.

''' <summary>The part of a sheet that carries its name.</summary>
Public Interface _Worksheet
    Property Name As String
End Interface

Public Class Worksheet
    Implements _Worksheet

    Friend Const MaxRows As Integer = 1048576
    Friend Const MaxColumns As Integer = 16384

    ''' <summary>Which rows a stand-in window shows at a time.</summary>
    Friend Const VisibleRows As Integer = 30
    Friend Const VisibleColumns As Integer = 10

    Friend ReadOnly Book As Workbook
    Private mName As String
    ''' <summary>Non-empty cells by (row - 1) * MaxColumns + (column - 1), so in row order.</summary>
    Friend ReadOnly CellValues As New SortedDictionary(Of Long, Object)
    Friend ActiveRow As Integer = 1
    Friend ActiveColumn As Integer = 1
    Friend ScrollRow As Integer = 1

    Friend Sub New(book As Workbook, name As String)
        Me.Book = book
        mName = name
    End Sub

    ''' <summary>
    ''' The sheet's name. A new name must be 1 to 31 characters, hold none of : \ / ? * [ ] and not
    ''' be the name of another sheet in the book (letter case ignored); otherwise the rename throws.
    ''' </summary>
    Public Property Name As String Implements _Worksheet.Name
        Get
            Return mName
        End Get
        Set(value As String)
            If value Is Nothing OrElse value.Length = 0 OrElse value.Length > 31 OrElse value.IndexOfAny(":\/?*[]".ToCharArray()) >= 0 Then
                Throw New ArgumentException("The stand-in for Excel cannot name a sheet """ & value & """.")
            End If
            Dim other As Worksheet = Book.FindSheet(value)
            If other IsNot Nothing AndAlso other IsNot Me Then
                Throw New ArgumentException("The stand-in for Excel already has a sheet named """ & value & """.")
            End If
            mName = value
            Book.Store()
        End Set
    End Property

    ''' <summary>All cells of the sheet; Cells(row, column) is one cell.</summary>
    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, 1, 1, MaxRows, MaxColumns)
        End Get
    End Property

    ''' <summary>All columns of the sheet; Columns(n) is the whole n-th column.</summary>
    Public ReadOnly Property Columns As Range
        Get
            Return New Range(Me, 1, 1, MaxRows, MaxColumns, RangeCounting.Columns)
        End Get
    End Property

    ''' <summary>The smallest range on this sheet that holds both given ranges of it.</summary>
    Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
        Get
            Dim a As Range = OwnRange(Cell1)
            Dim b As Range = If(Cell2 Is Nothing OrElse TypeOf Cell2 Is System.Reflection.Missing, a, OwnRange(Cell2))
            Return New Range(Me, Math.Min(a.Row1, b.Row1), Math.Min(a.Column1, b.Column1),
                             Math.Max(a.Row2, b.Row2), Math.Max(a.Column2, b.Column2))
        End Get
    End Property

    ''' <summary>The session the sheet is open in.</summary>
    Public ReadOnly Property Application As Application
        Get
            Return New Application()
        End Get
    End Property

    Private Function OwnRange(cell As Object) As Range
        Dim r As Range = TryCast(cell, Range)
        If r Is Nothing OrElse r.Sheet IsNot Me Then
            Throw New ArgumentException("The stand-in for Excel takes only ranges of this sheet here.")
        End If
        Return r
    End Function

    Friend Function GetValue(row As Integer, col As Integer) As Object
        Dim value As Object = Nothing
        CellValues.TryGetValue(CellKey(row, col), value)
        Return value
    End Function

    ''' <summary>Sets one cell without storing; Nothing or "" empties it.</summary>
    Friend Sub PutValue(row As Integer, col As Integer, value As Object)
        If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value).Length = 0) Then
            CellValues.Remove(CellKey(row, col))
        Else
            CellValues(CellKey(row, col)) = value
        End If
    End Sub

    Private Shared Function CellKey(row As Integer, col As Integer) As Long
        Return CLng(row - 1) * MaxColumns + (col - 1)
    End Function

End Class
