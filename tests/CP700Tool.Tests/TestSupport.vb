Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows the way a user does: menus and buttons are clicked, and modal
''' windows that open meanwhile (message boxes, dialogs) are answered by a timer that runs inside
''' their message loop.
''' </summary>
Friend Module Ui
    Private ReadOnly answers As New List(Of Func(Of Form, Boolean))
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' The button a message box is answered with.
    ''' </summary>
    Public Reply As DialogResult = DialogResult.Cancel
    Private WithEvents watcher As Timer

    ''' <summary>
    ''' Starts the program's main window with no settings file, or with the one left by the last
    ''' run when keepSettings is True.
    ''' </summary>
    Public Function Start(Optional keepSettings As Boolean = False) As MainForm
        If Not keepSettings AndAlso IO.File.Exists(SettingsPath) Then IO.File.Delete(SettingsPath)
        Messages.Clear()
        answers.Clear()
        Reply = DialogResult.Cancel
        If watcher Is Nothing Then
            watcher = New Timer With {.Interval = 50}
            watcher.Start()
        End If
        Dim form As New MainForm
        form.Show()
        Pump()
        Return form
    End Function

    Public ReadOnly Property SettingsPath As String
        Get
            Return IO.Path.Combine(New Microsoft.VisualBasic.Devices.ServerComputer().FileSystem.SpecialDirectories.CurrentUserApplicationData, "cp700tool.ini")
        End Get
    End Property

    ''' <summary>
    ''' The next modal window of type T is handed to act and then closed.
    ''' </summary>
    Public Sub Answer(Of T As Form)(act As Action(Of T))
        answers.Add(Function(f)
                        If TypeOf f IsNot T Then Return False
                        act(CType(f, T))
                        Return True
                    End Function)
    End Sub

    Private Sub Watch(sender As Object, e As EventArgs) Handles watcher.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(CStr(If(text?.GetValue(f), f.Text)))
                f.DialogResult = Reply
                Continue For
            End If
            Dim handler = answers.FirstOrDefault(Function(a) a(f))
            If handler IsNot Nothing Then
                answers.Remove(handler)
                If f.Visible Then f.Close()
            End If
        Next
    End Sub

    Public Sub Pump(Optional milliseconds As Integer = 50)
        Dim until = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Now < until
    End Sub

    ''' <summary>
    ''' Pumps until the condition holds, failing the test after the time-out.
    ''' </summary>
    Public Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim until = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > until Then Throw New TimeoutException("condition not met")
            Pump(20)
        Loop
    End Sub

    ''' <summary>
    ''' A control or field of a window, by its name in the designer.
    ''' </summary>
    Public Function Member(Of T)(owner As Object, name As String) As T
        Const all = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
        Dim p = owner.GetType().GetProperty(name, all)
        If p IsNot Nothing Then Return CType(p.GetValue(owner), T)
        Return CType(owner.GetType().GetField(name, all).GetValue(owner), T)
    End Function

    Public Sub Click(owner As Object, name As String)
        Dim item = Member(Of Object)(owner, name)
        item.PerformClick()
        Pump()
    End Sub

    Public Function Status(form As MainForm) As String
        Return Member(Of ToolStripStatusLabel)(form, "MessageStatusLabel").Text
    End Function
End Module

''' <summary>
''' The controller stand-in (stubs/Controller) on a pseudo-terminal linked as COM7 in the test's
''' working folder; the device is pointed at it as the connection settings do.
''' </summary>
Friend NotInheritable Class StandIn
    Implements IDisposable

    Public Const PortNo As Integer = 7
    Private ReadOnly process As Process
    Private ReadOnly link As String = IO.Path.Combine(Environment.CurrentDirectory, "COM" & PortNo)

    Public Sub New(ParamArray options() As String)
        If IO.File.Exists(link) Then IO.File.Delete(link)
        Dim dir = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.Directory.Exists(IO.Path.Combine(dir, "stubs", "Controller"))
            dir = IO.Path.GetDirectoryName(dir.TrimEnd("/"c))
        Loop
        Dim script = IO.Path.Combine(dir, "stubs", "Controller", "controller.sh")
        process = Diagnostics.Process.Start(New ProcessStartInfo("bash", """" & script & """ """ & link & """ " & String.Join(" ", options)) With {.UseShellExecute = False})
        Ui.WaitFor(Function() IO.File.Exists(link))
    End Sub

    ''' <summary>
    ''' Points the running program's device at the stand-in and runs the connection test.
    ''' </summary>
    Public Sub Connect(form As MainForm)
        Ui.Answer(Of ConnectionSettingsForm)(Sub(f) CType(AppState.Device, IPlanTable).SetPortNumber(PortNo))
        Ui.Click(form, "cmdDeviceConfig")
        Ui.Click(form, "cmdConnectTest")
    End Sub

    ''' <summary>
    ''' Asks the stand-in directly, on the program's own link.
    ''' </summary>
    Public Shared Function Ask(command As String) As String
        Return CType(AppState.Device, ControllerDevice).Query(command)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If AppState.Device IsNot Nothing Then AppState.Device.Close()
        If Not process.HasExited Then
            Diagnostics.Process.Start("pkill", "-TERM -P " & process.Id).WaitForExit()
            Try
                process.Kill()
            Catch ex As Exception
            End Try
        End If
        process.WaitForExit()
    End Sub
End Class
