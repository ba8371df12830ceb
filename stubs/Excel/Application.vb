' Stand-in for Excel, not Excel: the "Excel.Application" object that CreateObject makes.
'
' There is no Excel process here. Every Application made in one program run is a view on the same
' running session (the books it holds, which one is active, Visible), the way GetObject attaches to
' an Excel that is already running: the program's helpers make a new Application on every call,
' and each must see the books the earlier calls opened.

Imports System.Runtime.InteropServices

<ProgId("Excel.Application")>
Public Class Application

    ''' <summary>The books open in the session.</summary>
    Public ReadOnly Property Workbooks As Workbooks
        Get
            Return New Workbooks()
        End Get
    End Property

    ''' <summary>Kept for the session; the stand-in has no window to show.</summary>
    Public Property Visible As Boolean
        Get
            Return Session.Visible
        End Get
        Set(value As Boolean)
            Session.Visible = value
        End Set
    End Property

    ''' <summary>The active sheet of the active book, or Nothing when no book is open.</summary>
    Public ReadOnly Property ActiveSheet As Object
        Get
            If Session.ActiveBook Is Nothing Then Return Nothing
            Return Session.ActiveBook.ActiveSheet
        End Get
    End Property

    ''' <summary>The active cell of the active sheet, or Nothing when no book is open.</summary>
    Public ReadOnly Property ActiveCell As Range
        Get
            If Session.ActiveBook Is Nothing Then Return Nothing
            Dim ws As Worksheet = Session.ActiveBook.ActiveSheet
            Return New Range(ws, ws.ActiveRow, ws.ActiveColumn, ws.ActiveRow, ws.ActiveColumn)
        End Get
    End Property

    ''' <summary>The window of the active book, or Nothing when no book is open.</summary>
    Public ReadOnly Property ActiveWindow As Window
        Get
            If Session.ActiveBook Is Nothing Then Return Nothing
            Return New Window(Session.ActiveBook)
        End Get
    End Property

    ''' <summary>Kept for the session; the stand-in has no clipboard marks to clear.</summary>
    Public Property CutCopyMode As XlCutCopyMode
        Get
            Return Session.CutCopyMode
        End Get
        Set(value As XlCutCopyMode)
            Session.CutCopyMode = value
        End Set
    End Property

End Class

''' <summary>The one running session that every Application object looks at.</summary>
Friend Module Session
    Friend ReadOnly Books As New List(Of Workbook)
    Friend ActiveBook As Workbook
    Friend Visible As Boolean
    Friend CutCopyMode As XlCutCopyMode
End Module
