' Stand-in for Excel, not Excel: the sheets of one book, in tab order.

Public Class Sheets
    Implements IEnumerable(Of Worksheet)

    Private ReadOnly mBook As Workbook

    Friend Sub New(book As Workbook)
        mBook = book
    End Sub

    ''' <summary>
    ''' Adds an empty sheet "SheetN" (the first free N) before the active sheet, makes it the active
    ''' sheet with A1 active, and returns it.
    ''' </summary>
    Public Function Add() As Object
        Dim ws As Worksheet = mBook.AddSheet(mBook.ActiveSheet)
        mBook.Store()
        Return ws
    End Function

    Public Function GetEnumerator() As IEnumerator(Of Worksheet) Implements IEnumerable(Of Worksheet).GetEnumerator
        ' A copy, so a loop over the sheets may add more of them.
        Return New List(Of Worksheet)(mBook.SheetList).GetEnumerator()
    End Function

    Private Function GetEnumeratorObject() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function

End Class
