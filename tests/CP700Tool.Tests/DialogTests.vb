Imports Res = CP700Tool.My.Resources.ResourceStrings

''' <summary>
''' Device > stage selection and the validation of the other dialogs, checked on the controller
''' stand-in.
''' </summary>
Public Class DialogTests
    Implements IDisposable

    Private ReadOnly form As MainForm = Ui.Start()
    Private ReadOnly ctl As New StandIn()

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not form.IsDisposed Then form.Close()
        ctl.Dispose()
        Ui.Pump()
    End Sub

    <Fact>
    Public Sub StageSelectionWritesTheStagesToTheController()
        ' The form reads StageParam.ini beside the program.
        Assert.True(IO.File.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(StageSelectionForm).Assembly.Location), "StageParam.ini")))
        Click(form, "Cp700x2MenuItem")
        ctl.Connect(form)
        Dim menu = Member(Of ToolStripMenuItem)(form, "mnuDevice")
        ' Offered once the connection test has read the parameters.
        menu.ShowDropDown()
        Assert.True(Member(Of ToolStripMenuItem)(form, "mnuDeviceAutoConfig").Enabled)
        Dim refused As String = Nothing
        Ui.Answer(Of StageSelectionForm)(Sub(f)
                                             Dim grid = Member(Of DataGridView)(f, "SettingsDataGridView")
                                             Pick(grid, 1, "Linear 50mm (Lead 1)")
                                             Pick(grid, 2, "Linear 100mm (Lead 2)")
                                             Pick(grid, 3, "Linear 25mm (Lead 0.5)")
                                             For guestAxis = 4 To 6
                                                 Pick(grid, guestAxis, "Linear 100mm (Lead 2)")
                                             Next
                                             grid(1, 1).Value = "fast"
                                             grid(2, 9).Value = "far"
                                             Click(f, "cmdSave")
                                             refused = If(f.DialogResult = DialogResult.None, grid(1, 1).ErrorText & "|" & grid(2, 9).ErrorText, Nothing)
                                             grid(1, 1).Value = "12"
                                             grid(2, 9).Value = "0"
                                             Using AnswerInside(Of Form)()
                                                 Click(f, "cmdSave")
                                             End Using
                                         End Sub)
        Click(form, "mnuDeviceAutoConfig")
        menu.HideDropDown()
        Assert.Equal(Res.InputErrorNumeric & "|" & Res.InputErrorNumeric, refused)
        Assert.Empty(Ui.Messages)
        Dim values = StandIn.Ask("MR:").Split(","c)
        Assert.Equal({"12", "1", "POS", "20", "2", "NEG"}, {values(3), values(6), values(12), values(24), values(27), values(33)})
        Assert.Equal("20", StandIn.Ask("@1,MR:").Split(","c)(3))
    End Sub

    <Fact>
    Public Sub ProgramFileConfirmationRefusesAnEmptyName()
        ctl.Connect(form)
        Dim stayed As Boolean
        Ui.Answer(Of ProgramFileConfirmForm)(Sub(f)
                                                 Using AnswerInside(Of Form)()
                                                     Click(f, "cmdD0")
                                                 End Using
                                                 stayed = f.DialogResult = DialogResult.None
                                                 Click(f, "cmdCancel")
                                             End Sub)
        Click(form, "mnuToolFileDo")
        Assert.True(stayed)
        Assert.Equal({Res.InputErrorBlank}, Ui.Messages)
        Assert.Equal("-2", StandIn.Ask("LP:"))
    End Sub

    ''' <summary>
    ''' Answers the windows of type T that open while another window is being answered, until
    ''' disposed; without act, message boxes, whose text goes to Ui.Messages and which are answered
    ''' with Ui.Reply. The watcher's timer does not tick inside its own answer, so this has a timer
    ''' of its own.
    ''' </summary>
    Friend Shared Function AnswerInside(Of T As Form)(Optional act As Action(Of T) = Nothing) As IDisposable
        Dim inner As New Timer With {.Interval = 50}
        AddHandler inner.Tick, Sub()
                                   For Each f In Application.OpenForms.OfType(Of T)().Where(Function(w) w.Modal).ToList()
                                       If act IsNot Nothing Then
                                           act(f)
                                       ElseIf f.GetType().Name = "MessageBoxForm" Then
                                           Ui.Messages.Add(Member(Of String)(f, "msgbox_text"))
                                           f.DialogResult = Ui.Reply
                                           Continue For
                                       Else
                                           Continue For
                                       End If
                                       If f.Visible Then f.Close()
                                   Next
                               End Sub
        inner.Start()
        Return inner
    End Function

    ''' <summary>
    ''' Closes a dialog as its close box does, answering Yes when it asks to save its changes.
    ''' </summary>
    Friend Shared Sub CloseAnsweringYes(dialog As Form)
        Ui.Reply = DialogResult.Yes
        Using AnswerInside(Of Form)()
            dialog.Close()
        End Using
        Ui.Reply = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Picks a stage in an axis's combo cell and leaves the cell, as a user does.
    ''' </summary>
    Private Shared Sub Pick(grid As DataGridView, axis As Integer, stage As String)
        grid.CurrentCell = grid(axis, 0)
        CType(grid.EditingControl, ComboBox).SelectedItem = stage
        grid.CurrentCell = grid(axis, 1)
    End Sub
End Class
