' Stand-in for Excel, not Excel: the window of a book. Nothing is drawn; it tells which rows of the
' active sheet would be in view: Worksheet.VisibleRows (30) rows from ScrollRow, which follows the
' active cell when it is activated out of view.

Public Class Window

    Private ReadOnly mBook As Workbook

    Friend Sub New(book As Workbook)
        mBook = book
    End Sub

    ''' <summary>The cells in view on the book's active sheet.</summary>
    Public ReadOnly Property VisibleRange As Range
        Get
            Dim ws As Worksheet = mBook.ActiveSheet
            Return New Range(ws, ws.ScrollRow, 1, ws.ScrollRow + Worksheet.VisibleRows - 1, Worksheet.VisibleColumns)
        End Get
    End Property

    ''' <summary>The first row in view on the book's active sheet.</summary>
    Public ReadOnly Property ScrollRow As Integer
        Get
            Return mBook.ActiveSheet.ScrollRow
        End Get
    End Property

End Class
