' Stand-in for Excel, not Excel: the books open in the running session.

Imports System.IO

Public Class Workbooks
    Implements IEnumerable(Of Workbook)

    ''' <summary>
    ''' Makes a new empty book "BookN" with one sheet and makes it active. Its cells are kept in
    ''' "BookN.cells.txt" in the working folder; N is the first number whose name is neither open
    ''' nor already a file there, so an earlier run's file is never overwritten.
    ''' </summary>
    Public Function Add() As Workbook
        Dim folder As String = Environment.CurrentDirectory
        Dim n As Integer = 1
        Do
            Dim name As String = "Book" & n
            If Find(name) Is Nothing AndAlso Not File.Exists(Path.Combine(folder, name & Workbook.CellsFileSuffix)) Then
                Dim book As New Workbook(name, Path.Combine(folder, name & Workbook.CellsFileSuffix))
                book.AddSheet(Nothing)
                Return Opened(book)
            End If
            n += 1
        Loop
    End Function

    ''' <summary>
    ''' Opens the book in the given file and makes it active; a book already open under that full
    ''' path, or kept in that file, is only made active. A file that is itself a cells file is read
    ''' and kept up to date. Any other file (a real Excel book, which the stand-in cannot read) keeps
    ''' its cells in "&lt;file&gt;.cells.txt" beside it, read back if that exists. A missing file throws.
    ''' </summary>
    Public Function Open(Filename As String) As Workbook
        Dim full_name As String = Path.GetFullPath(Filename)
        If Not File.Exists(full_name) Then
            Throw New FileNotFoundException("The stand-in for Excel cannot find " & full_name, full_name)
        End If

        Dim book As Workbook = Find(full_name)
        If book IsNot Nothing Then
            Session.ActiveBook = book
            Return book
        End If

        Dim store_path As String = full_name
        If Not Workbook.IsCellsFile(full_name) Then
            store_path = full_name & Workbook.CellsFileSuffix
        End If
        book = New Workbook(full_name, store_path)
        If File.Exists(store_path) Then
            book.Load()
        Else
            book.AddSheet(Nothing)
        End If
        Return Opened(book)
    End Function

    Public Function GetEnumerator() As IEnumerator(Of Workbook) Implements IEnumerable(Of Workbook).GetEnumerator
        ' A copy, so a loop over the books may open more of them.
        Return New List(Of Workbook)(Session.Books).GetEnumerator()
    End Function

    Private Function GetEnumeratorObject() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function

    Private Shared Function Find(full_name As String) As Workbook
        For Each book As Workbook In Session.Books
            If String.Equals(book.FullName, full_name, StringComparison.OrdinalIgnoreCase) _
                OrElse String.Equals(book.StorePath, full_name, StringComparison.OrdinalIgnoreCase) Then Return book
        Next
        Return Nothing
    End Function

    Private Shared Function Opened(book As Workbook) As Workbook
        Session.Books.Add(book)
        Session.ActiveBook = book
        book.Store()
        Return book
    End Function

End Class
