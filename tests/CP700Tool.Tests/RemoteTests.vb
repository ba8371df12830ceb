Imports System.Reflection
Imports Res = CP700Tool.My.Resources.ResourceStrings

''' <summary>
''' Device > remote operation and Device > axis settings, checked on the controller stand-in:
''' positions, jogs and moves, direction signs, set position, coordinate output and axis names.
''' </summary>
Public Class RemoteTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own main window and controller, both released in Dispose.
    ''' </summary>
    Private ReadOnly form As MainForm = Ui.Start()
    Private ReadOnly ctl As New StandIn()

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Remote windows are closed first. The list is copied because closing a form changes
        ' Application.OpenForms during the loop.
        For Each remote In Application.OpenForms.OfType(Of MainForm2)().ToList()
            remote.Close()
        Next
        If Not form.IsDisposed Then form.Close()
        ctl.Dispose()
        Ui.Pump()
    End Sub

    <Fact>
    Public Sub RemoteWindowShowsPositionsAndFollowsTheController()
        ctl.Connect(form)
        ' These two commands put axis 1 at +5000 and axis 2 at -2500 pulses. The window must show
        ' them as 1 and -0.5 mm, which makes 5000 pulses per mm.
        StandIn.Ask("RC:1+P5000")
        StandIn.Ask("RC:2-P2500")
        Dim parameters = ParameterTable.GetDefaults()
        parameters(3) = "25"
        StandIn.Ask("MW:" & String.Join(",", parameters))
        Dim remote = OpenRemote()
        Dim positions = Member(Of Label())(remote, "_positionLabels")
        Assert.Equal({"1", "-0.5", "0"}, positions.Take(3).Select(Function(l) l.Text))
        Assert.Equal({"mm", "mm", "mm"}, Member(Of Label())(remote, "_unitLabels").Take(3).Select(Function(l) l.Text))
        ' Opening the window leaves the controller's parameters alone.
        Assert.Equal(String.Join(",", parameters), StandIn.Ask("MR:"))
        ' Homing all axes: the timer polls the labels while the axes move back to 0.
        Click(remote, "cmdReturnHEx")
        ' The first wait catches axis 1 strictly between 1 and 0, proving the labels update during
        ' the move. The second waits until both axes read 0.
        WaitFor(Function() CDbl(positions(0).Text) > 0 AndAlso CDbl(positions(0).Text) < 1)
        WaitFor(Function() positions(0).Text = "0" AndAlso positions(1).Text = "0")
        Assert.Equal("0,0,0", StandIn.Ask("Q:"))
        remote.Close()
        ' Closing the remote window must dispose it, and no message box may have been shown during
        ' the test.
        Assert.True(remote.IsDisposed)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub QuitClosesTheWindowsOpenedBeyondTwo()
        ctl.Connect(form)
        For i = 1 To 3
            Click(form, "cmdRemote")
        Next
        Click(form, "mnuFileQuit")
        ' Three remote windows are opened; after quitting, exactly 2 forms may remain in
        ' Application.OpenForms.
        Assert.Equal(2, Application.OpenForms.Count)
    End Sub

    <Fact>
    Public Sub JogsMovesStopsHomesAndSetsTheOrigin()
        ctl.Connect(form)
        Dim remote = OpenRemote()
        ' Element 0 of each array is axis 0's first jog button.
        Dim forward = Member(Of Button())(remote, "_moveFButtons")(0), backward = Member(Of Button())(remote, "_moveBButtons")(0)
        ' The backward jog grows the position (the forward direction is minus by default).
        Dim held = Hold(backward, 0)
        Assert.True(held > 0)
        ' Jogging forward must end below the backward jog's result. 300 ms later the position must
        ' not have drifted.
        Dim back = Hold(forward, 0)
        Assert.True(back < held)
        Ui.Pump(300)
        Assert.Equal(back, Pulses()(0))
        ' The logical origin makes the current place 0.
        Click(remote, "ClickButton30")
        Assert.Equal(0, Pulses()(0))
        ' A block move of the size in the box: 0.02 mm is 100 pulses.
        SetBlockSize(remote, "0.02")
        Click(remote, "ClickButton27")
        WaitFor(Function() Pulses()(0) = -100)
        Click(remote, "ClickButton29")
        WaitFor(Function() Pulses()(0) = 0)
        ' A long block move, stopped on the way.
        SetBlockSize(remote, "1")
        Click(remote, "ClickButton26")
        WaitFor(Function() Pulses()(0) > 10)
        Click(remote, "ClickButton25")
        WaitFor(Function() StandIn.Ask("!:") = "R")
        Dim stopped = Pulses()(0)
        Assert.InRange(stopped, 11, 4999)
        Click(remote, "ClickButton28")
        WaitFor(Function() Pulses()(0) = 0)
    End Sub

    <Fact>
    Public Sub DirectionSignsFollowReverseAndDirectionSettingsBesideEachAxis()
        ' CP-700 x3 gives 9 axes. Each axis has 4 jog buttons in each array and 2 direction
        ' labels, which the index arithmetic below relies on.
        Click(form, "Cp700x3MenuItem")
        Dim device = CType(AppState.Device, IPlanTable)
        ' device(2) is Y, while ForwardDirection(2) and BackwardDirection(2) are Z. The expected
        ' signs show this: X −/+, Y +/− from reversal, Z +/− from the direction setting.
        device(2).SetReversed(True)
        AppState.ForwardDirection(2) = "+"
        AppState.BackwardDirection(2) = "-"
        ctl.Connect(form)
        Dim remote = OpenRemote()
        Dim signs = Member(Of Label())(remote, "_directionLabels")
        Dim forward = Member(Of Button())(remote, "_moveFButtons"), backward = Member(Of Button())(remote, "_moveBButtons")
        ' Each pair sits just above its axis's jog buttons: the first over the forward ones.
        For axis = 0 To 8
            ' Axis n's buttons are elements n*4 to n*4+3. Its labels are signs(n*2) for forward
            ' and signs(n*2+1) for backward.
            Dim f = forward.Skip(axis * 4).Take(4), b = backward.Skip(axis * 4).Take(4)
            Assert.True(Beside(signs(axis * 2), f) AndAlso Beside(signs(axis * 2 + 1), b), "axis " & axis)
        Next
        ' X moves minus forward, Y is reversed, Z's forward direction is plus.
        Assert.Equal({"－", "＋", "＋", "－", "＋", "－"}, signs.Take(6).Select(Function(l) l.Text))
        Assert.True(Hold(forward(0), 0) < 0)
        ' Forward on Y must raise the pulse count because Y is reversed. On Z it raises it because
        ' Z's forward sign is plus.
        Assert.True(Hold(forward(4), 1) > 0)
        Dim z = Hold(forward(8), 2)
        Assert.True(z > 0)
        Assert.True(Hold(backward(8), 2) < z)
        ' The guests' axes are driven too: axis 4 is the first guest's X.
        Press(forward(12), "OnMouseDown")
        WaitFor(Function() StandIn.Ask("@1,Q:").Split(","c)(0) <> "0")
        Press(forward(12), "OnMouseUp")
    End Sub

    <Fact>
    Public Sub GuestAxisShowsItsPositionToTheEndOfABlockMove()
        Click(form, "Cp700x3MenuItem")
        ctl.Connect(form)
        Dim remote = OpenRemote()
        ' Axis 7 is the second guest's X: 0.1 mm backward is 500 pulses.
        SetBlockSize(remote, "0.1", 6)
        Member(Of Button())(remote, "_blockMoveButtons")(13).PerformClick()
        WaitFor(Function() StandIn.Ask("@2,Q:") = "500,0,0")
        ' The label must keep following the guest axis until it shows 0.1. This wait passes 5 as
        ' WaitFor's second argument.
        WaitFor(Function() Member(Of Label())(remote, "_positionLabels")(6).Text = "0.1", 5)
    End Sub

    <Fact>
    Public Sub SetPositionSendsNewCoordinatesAndRefusesText()
        ctl.Connect(form)
        Dim remote = OpenRemote()
        Dim refusal As String = Nothing, stayed As Boolean
        ' "abc" must be refused with InputErrorNumeric while the dialog stays open. 1.5 and -0.5
        ' then become 7500 and -2500 pulses.
        Ui.Answer(Of SetPositionForm)(Sub(f)
                                          Member(Of TextBox)(f, "txtPosition0").Text = "abc"
                                          Click(f, "cmdDo")
                                          stayed = f.DialogResult = DialogResult.None
                                          refusal = Member(Of ErrorProvider)(f, "InputErrorProvider").GetError(Member(Of TextBox)(f, "txtPosition0"))
                                          Member(Of TextBox)(f, "txtPosition0").Text = "1.5"
                                          Member(Of TextBox)(f, "txtPosition1").Text = "-0.5"
                                          Using DialogTests.AnswerInside(Of Form)()
                                              Click(f, "cmdDo")
                                          End Using
                                      End Sub)
        Click(remote, "ClickButton3")
        Assert.True(stayed)
        Assert.Equal(Res.InputErrorNumeric, refusal)
        Assert.Empty(Ui.Messages)
        Assert.Equal("7500,-2500,0", StandIn.Ask("Q:"))
        Assert.Equal({"1.5", "-0.5", "0"}, Member(Of Label())(remote, "_positionLabels").Take(3).Select(Function(l) l.Text))
    End Sub

    <Fact>
    Public Sub AxisSettingsAreShownEditedKeptAndSavedOnQuit()
        ctl.Connect(form)
        Dim shown As String = Nothing, refused As String = Nothing
        Ui.Answer(Of AxesSettingForm)(Sub(f)
                                          Dim grid = Member(Of DataGridView)(f, "SettingsDataGridView")
                                          ' Column 2 is axis 1 and column 3 is axis 2. Rows 0, 1,
                                          ' 2 and 15 hold label, unit size, unit text and
                                          ' direction.
                                          shown = String.Join(",", {0, 1, 2, 15}.Select(Function(r) grid(2, r).Value))
                                          grid(2, 0).Value = ""
                                          grid(3, 1).Value = "fine"
                                          Click(f, "cmdSave")
                                          refused = If(f.DialogResult = DialogResult.None, grid(2, 0).ErrorText & "|" & grid(3, 1).ErrorText, Nothing)
                                          ' Closing and answering Yes to saving runs the same checks.
                                          DialogTests.CloseAnsweringYes(f)
                                          If Not f.Visible Then refused = Nothing
                                          grid(3, 1).Value = "0.0002"
                                          grid(2, 0).Value = "Stage"
                                          grid(3, 15).Value = Res.StcDirReverse
                                          Using DialogTests.AnswerInside(Of UnitSelectForm)(Sub(u)
                                                                                                 Member(Of RadioButton)(u, "MicrometreOption").Checked = True
                                                                                                 Click(u, "cmdOk")
                                                                                             End Sub)
                                              Click(f, "cmdCalculate")
                                          End Using
                                          Click(f, "cmdSave")
                                      End Sub)
        Click(form, "cmdAxesSetting")
        Assert.Equal("X,0.0002,mm," & Res.StcDirNormal, shown)
        Assert.Equal(Res.InputErrorBlank & "|" & Res.InputErrorNumeric, refused)
        Dim axes = CType(AppState.Device, IPlanTable)
        Assert.Equal({"Stage", "5", "μm", "False", "True"}, {axes(1).Label, CStr(axes(1).GetUnitSize()), axes(1).GetUnitText(), CStr(axes(1).GetReversed()), CStr(axes(2).GetReversed())})
        ' The quit comes before the restart, and the restart with keepSettings:=True must keep
        ' label, unit size, unit text and axis 2's reversal.
        Click(form, "mnuFileQuit")
        Dim again = Ui.Start(keepSettings:=True)
        Try
            axes = CType(AppState.Device, IPlanTable)
            Assert.Equal({"Stage", "5", "μm", "True"}, {axes(1).Label, CStr(axes(1).GetUnitSize()), axes(1).GetUnitText(), CStr(axes(2).GetReversed())})
        Finally
            again.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CoordinatesGoToExcelBooksAndToThePlanGrid()
        ctl.Connect(form)
        StandIn.Ask("RC:1+P5000")
        StandIn.Ask("RC:2-P2500")
        StandIn.Ask("RC:3+P1250")
        Dim remote = OpenRemote()
        ' The new book is found as the one *.cells.txt file that did not exist before the click.
        Dim before = IO.Directory.GetFiles(".", "*.cells.txt")
        Click(remote, "cmdExcelNewBook")
        Assert.Empty(Ui.Messages)
        Assert.True(Member(Of RadioButton)(remote, "ModeRadioButton1").Checked)
        ' Two outputs write rows 1 and 2 of Sheet1. Each row holds 1, -0.5 and 0.25 in columns 1
        ' to 3 (1250 pulses is 0.25 mm).
        Click(remote, "cmdOutputXYZ")
        Click(remote, "cmdOutputXYZ")
        Dim book = IO.Directory.GetFiles(".", "*.cells.txt").Except(before).Single()
        Assert.Equal(Row(1) & Row(2), Cells(book))
        ' Open book: the file picked in the dialog is opened as the handler does.
        Dim picked = IO.Path.GetTempFileName()
        ' OpenDataSheet is called directly with the picked file. The next output must write row 1
        ' to picked & ".cells.txt".
        Assert.True(Member(Of ExcelOutputHelper)(remote, "_excelHelper").OpenDataSheet(picked))
        Click(remote, "cmdOutputXYZ")
        Assert.Equal(Row(1), Cells(picked & ".cells.txt"))
        ' The plan grid of the main window as the target.
        Member(Of TabControl)(form, "EditTabControl").SelectedTab = Member(Of TabPage)(form, "PlanTabPage")
        Click(form, "mnuEditAdd")
        ' Mode 2 sends the coordinates to the plan grid's current row, which mnuEditAdd created.
        ' Columns 2 to 4 of row 0 receive X, Y and Z.
        Member(Of RadioButton)(remote, "ModeRadioButton2").PerformClick()
        Click(remote, "cmdOutputXYZ")
        Dim plan = Member(Of DataGridView)(form, "PlanDataGridView")
        Assert.Equal({"1", "-0.5", "0.25"}, {plan(2, 0).Value, plan(3, 0).Value, plan(4, 0).Value})
        Assert.Empty(Ui.Messages)
        ' Open book, with the dialog cancelled after an earlier pick: nothing is opened.
        remote.ExcelOpenDialog.FileName = picked
        ' The empty answer leaves the open dialog unanswered by any button. Mode 2 must still be
        ' selected afterwards, showing no book was opened.
        Ui.Answer(Of Form)(Sub(d)
                           End Sub)
        Click(remote, "cmdExcelOpenBook")
        Assert.True(Member(Of RadioButton)(remote, "ModeRadioButton2").Checked)
        ' Removes the files this test made in the working folder and the temp folder.
        For Each file In {book, picked, picked & ".cells.txt"}
            IO.File.Delete(file)
        Next
    End Sub

    Private Function OpenRemote() As MainForm2
        Click(form, "cmdRemote")
        Return Application.OpenForms.OfType(Of MainForm2)().Single()
    End Function

    Private Shared Function Pulses() As Integer()
        ' Parses each comma-separated field of the Q: reply as an integer; a non-integer field
        ' throws.
        Return StandIn.Ask("Q:").Split(","c).Select(AddressOf Integer.Parse).ToArray()
    End Function

    ''' <summary>
    ''' Holds a jog button down until the axis has moved, lets it go and returns where it stopped.
    ''' </summary>
    Private Shared Function Hold(button As Button, axis As Integer) As Integer
        ' Waits for more than 20 pulses of travel so the release comes after a real move. It
        ' returns only once "!:" answers "R".
        Dim start = Pulses()(axis)
        Press(button, "OnMouseDown")
        WaitFor(Function() Math.Abs(Pulses()(axis) - start) > 20)
        Press(button, "OnMouseUp")
        WaitFor(Function() StandIn.Ask("!:") = "R")
        Return Pulses()(axis)
    End Function

    Private Shared Sub Press(button As Button, name As String)
        ' OnMouseDown and OnMouseUp are protected, so reflection calls them with a left click at
        ' 5,5 to hold and release the button.
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    Private Shared Function Beside(sign As Label, buttons As IEnumerable(Of Button)) As Boolean
        ' True when the label is above the topmost button by less than 50 pixels and overlaps the
        ' buttons' combined left-to-right span.
        Dim top = buttons.Min(Function(b) b.Top)
        Return sign.Top < top AndAlso top - sign.Top < 50 AndAlso
            sign.Right > buttons.Min(Function(b) b.Left) AndAlso sign.Left < buttons.Max(Function(b) b.Right)
    End Function

    ''' <summary>
    ''' Types a size in an axis's block move box (the first axis's unless told) and leaves it.
    ''' </summary>
    Private Shared Sub SetBlockSize(remote As MainForm2, size As String, Optional axis As Integer = 0)
        Dim box = Member(Of TextBox())(remote, "_blockMoveSizeTextBoxes")(axis)
        ' Focus goes into the box, the text is typed, then focus moves to the axis's first block
        ' move button (two per axis) so the box is left as a user would leave it.
        remote.ActiveControl = box
        box.Text = size
        remote.ActiveControl = Member(Of Button())(remote, "_blockMoveButtons")(axis * 2)
    End Sub

    Private Shared Function Row(n As Integer) As String
        ' Row(n) is the expected cells-file text for one output row: "Sheet1!R{n}C{column}", a tab
        ' and the value, each ended by "|".
        Return String.Format("Sheet1!R{0}C1" & vbTab & "1|Sheet1!R{0}C2" & vbTab & "-0.5|Sheet1!R{0}C3" & vbTab & "0.25|", n)
    End Function

    Private Shared Function Cells(file As String) As String
        ' Only lines starting with "Sheet1!" are kept, in file order, each followed by "|", so the
        ' result compares directly with joined Row results.
        Return String.Concat(IO.File.ReadAllLines(file).Where(Function(l) l.StartsWith("Sheet1!")).Select(Function(l) l & "|"))
    End Function
End Class
