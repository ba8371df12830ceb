Imports Res = CP700Tool.My.Resources.ResourceStrings

''' <summary>
''' Programs on the controller stand-in: write and read, run, split execution, the tool menu and
''' firmware.
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    ''' <summary>
    ''' A new main window is created for each test, as in the other test classes.
    ''' </summary>
    Private ReadOnly form As MainForm = Ui.Start()

    ''' <summary>
    ''' Line 2 takes the stand-in's axes 2 s, line 3 1.5 s.
    ''' </summary>
    Private Const Moves As String = "1,G90,,,,,,," & vbCrLf &
        "2,G01,10000,10000,10000,,,," & vbCrLf &
        "3,G01,2500,17500,10000,,,," & vbCrLf &
        "4,END,,,,,,," & vbCrLf

    ''' <summary>
    ''' Closes the window unless a test already has, then pumps so the close is processed before the
    ''' next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not form.IsDisposed Then form.Close()
        Ui.Pump()
    End Sub

    Private Shared ReadOnly Property Device As IPlanTable
        Get
            Return CType(AppState.Device, IPlanTable)
        End Get
    End Property

    ''' <summary>
    ''' The plan tab's grid; the run test reads its current row to see which line the run has
    ''' reached.
    ''' </summary>
    Private ReadOnly Property PlanRows As DataGridView
        Get
            Return Member(Of DataGridView)(form, "PlanDataGridView")
        End Get
    End Property

    ''' <summary>
    ''' Connects, opens the plan tab and picks a program number (which reads it into the grid).
    ''' </summary>
    Private Function OpenPlan(ctl As StandIn, number As Integer) As PlanGrid
        ' Connecting first lets the program-number click read that program from the controller
        ' into the grid. The editor returned is the one the tests load files into.
        ctl.Connect(form)
        Member(Of TabControl)(form, "EditTabControl").SelectedTab = Member(Of TabPage)(form, "PlanTabPage")
        Click(form, "optPlanNumber" & number)
        Return form.GetPlanEditor()
    End Function

    Private Shared Function TempPlan(text As String) As String
        ' GetTempFileName creates an empty file. WriteAllText replaces its content with
        ' AppState.PlanMarker on its own line, then the plan text. These files are not deleted
        ' here.
        Dim name = IO.Path.GetTempFileName()
        IO.File.WriteAllText(name, AppState.PlanMarker & vbCrLf & text)
        Return name
    End Function

    Private Sub WritePlan(plan As PlanGrid, text As String)
        plan.LoadFromFile(TempPlan(text))
        Click(form, "cmdWriteToDevice")
    End Sub

    Private Sub WaitForLine(line As Integer)
        WaitFor(Function() Status(form) = Res.ProgramRunning & "　現在行: " & line)
    End Sub

    <Fact>
    Public Sub PlanIsWrittenToAProgramNumberAndReadBack()
        Using ctl As New StandIn()
            Dim plan = OpenPlan(ctl, 3)
            WritePlan(plan, Moves)
            Assert.Equal(Res.ProgramWriteOk, Status(form))
            ' Emptying the grid before reading means the text compared next can only have come
            ' from the controller.
            Click(form, "mnuEditDeleteAll")
            Click(form, "cmdReadFromDevice")
            Assert.Equal(Res.ProgramReadOk, Status(form))
            Assert.Equal(Moves, plan.ToPlanText())

            ' With the external storage tab selected, program 0 reads a fixed three-line program
            ' from the controller, different from Moves.
            Member(Of TabControl)(form, "PlanTargetTabControl").SelectedTab = Member(Of TabPage)(form, "ExternalStorageTabPage")
            Click(form, "optPlanNumber0")
            Assert.Equal("1,G90,,,,,,," & vbCrLf & "2,G00,1000,500,,,,,100" & vbCrLf & "3,END,,,,,,," & vbCrLf, plan.ToPlanText())

            Member(Of TabControl)(form, "PlanTargetTabControl").SelectedTab = Member(Of TabPage)(form, "InnerStorageTabPage")
            ' 400 lines of 23 to 25 bytes make about 9,900 bytes of plan text (9×23 + 90×24 +
            ' 301×25 = 9,892). Writing them to inner storage must end in a message starting with
            ' ProgramFileSizeError.
            WritePlan(plan, String.Concat(Enumerable.Range(1, 400).Select(Function(i) i & ",G01,100,200,300,,,," & vbCrLf)))
            Assert.StartsWith(Res.ProgramFileSizeError, Ui.Messages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub RunFollowsTheControllerAndPausesStopsAndSteps()
        Using ctl As New StandIn()
            Dim plan = OpenPlan(ctl, 3)
            WritePlan(plan, Moves)
            Click(form, "cmdStartPlan")
            WaitForLine(3)
            Assert.Equal(2, PlanRows.CurrentCell.RowIndex)
            Click(form, "cmdPause")
            Dim pausedAt = StandIn.Ask("Q:")
            Pump(300)
            Assert.Equal(pausedAt, StandIn.Ask("Q:"))
            Click(form, "cmdPause")
            WaitFor(Function() Status(form) = Res.ProgramRunOk)
            Assert.Equal("2500,17500,10000", StandIn.Ask("Q:"))

            Click(form, "cmdStartPlan")
            WaitForLine(2)
            ' A start click during a run cancels it. The status must be ProgramRunCancel and "!:"
            ' must answer "R", the reply Hold in RemoteTests waits for after a move.
            Click(form, "cmdStartPlan")
            Assert.Equal(Res.ProgramRunCancel, Status(form))
            Assert.Equal("R", StandIn.Ask("!:"))

            ' Step mode: line 1 holds until the pause button, now "next line", is clicked.
            Member(Of CheckBox)(form, "chkPlanStep").Checked = True
            Click(form, "cmdStartPlan")
            WaitForLine(1)
            Click(form, "cmdPause")
            WaitForLine(2)
            Click(form, "cmdStartPlan")

            ' An empty program number fails at once and leaves nothing polling.
            Click(form, "optPlanNumber5")
            ' Program 5 holds nothing, so the status carries the controller's error for GP:5S at
            ' once. Timer1, which polls during a run, must not be running.
            Click(form, "cmdStartPlan")
            Assert.Equal("[GP:5S] ERR:program 5 is empty", Status(form))
            Assert.False(Member(Of Timer)(form, "Timer1").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub LineTheControllerCannotRunEndsTheRunWithItsFailureAlone()
        Using ctl As New StandIn()
            Dim plan = OpenPlan(ctl, 5)
            ' An earlier refusal: program 5 is still empty.
            Click(form, "cmdStartPlan")
            Assert.StartsWith("[GP:", Status(form))
            WritePlan(plan, "1,G90,,,,,,," & vbCrLf & "2,G01,1x,,,,,," & vbCrLf & "3,END,,,,,,," & vbCrLf)
            Click(form, "cmdStartPlan")
            WaitFor(Function() Not Member(Of Timer)(form, "Timer1").Enabled)
            Assert.Equal(Res.ProgramRunOk & "[LP:] " & Res.ProgramRunNg, Status(form))
        End Using
    End Sub

    <Fact>
    Public Sub ProgramFileLargerThanAHolderRunsInParts()
        ' 90 lines of about 95 bytes: more than one 8000-byte part.
        Dim lines = Enumerable.Range(1, 90).Select(Function(i) i & ",G01,100.000,200.000,300.000,0,0,100,0,100.000,200.000,300.000,0,0,100.000,200.000,300.000,0,0")
        Dim file = TempPlan(String.Join(vbCrLf, lines) & vbCrLf & "91,G01,400,500,600,,,," & vbCrLf & "92,END,,,,,,," & vbCrLf)
        Assert.True(New IO.FileInfo(file).Length > ControllerDevice.ProgramSizeLimit)
        Using ctl As New StandIn()
            ctl.Connect(form)
            Ui.Answer(Of ProgramFileConfirmForm)(
                Sub(f)
                    Member(Of TextBox)(f, "txtFileName").Text = file
                    Member(Of Button)(f, "cmdD0").PerformClick()
                End Sub)
            Click(form, "mnuToolFileDo")
            Assert.Equal(Res.ProgramRunOk, Status(form))
            Assert.Equal("400,500,600", StandIn.Ask("Q:"))
        End Using
        ' The parts are kept in the temp folder.
        Dim temp = New Microsoft.VisualBasic.Devices.ServerComputer().FileSystem.SpecialDirectories.Temp
        ' CutPlanFile is called again on the same file only to see where parts are written. Every
        ' part must lie in the Temp special directory.
        Assert.All(PlanFile.CutPlanFile(file, ControllerDevice.ProgramSizeLimit), Sub(part) Assert.Equal(temp, IO.Path.GetDirectoryName(part)))
    End Sub

    <Fact>
    Public Sub ToolMenuShowsAndSwitchesServoAndInterpolation()
        Using ctl As New StandIn()
            ctl.Connect(form)
            Dim tool = Member(Of ToolStripMenuItem)(form, "mnuTool")
            Dim servo = Member(Of ToolStripMenuItem)(form, "ServoOnMenuItem")
            Dim interpolation = Member(Of ToolStripMenuItem)(form, "InterpolationMenuItem")
            tool.ShowDropDown()
            ' The checks are asserted each time the menu opens. Servo starts on and interpolation
            ' off; the two clicks must turn both the controller flags and the checks the other
            ' way.
            Assert.Equal({True, False}, {servo.Checked, interpolation.Checked})
            Click(form, "ServoOnMenuItem")
            Click(form, "InterpolationMenuItem")
            Assert.Equal({"0", "1"}, {StandIn.Ask("SV:"), StandIn.Ask("IP:")})
            ' Single() also requires that exactly one message box, the interpolation limit,
            ' appeared during the two clicks.
            Assert.Equal(Res.StcMsgInterpolationLimit, Ui.Messages.Single())
            tool.ShowDropDown()
            Assert.Equal({False, True}, {servo.Checked, interpolation.Checked})
            tool.HideDropDown()
        End Using
    End Sub

    <Fact>
    Public Sub FirmwareGoesToCp700AndCp310UnlessCancelled()
        ' The handler asks in ConfirmationForm, then for the file in an OpenFileDialog, then calls UpdateFirmware.
        Dim mot = IO.Path.ChangeExtension(IO.Path.GetTempFileName(), ".mot")
        IO.File.WriteAllText(mot, "S00600004844521B" & vbCrLf & "S1130000285F245F2212226A000424290008237C2A" & vbCrLf & "S9030000FC" & vbCrLf)
        Using ctl As New StandIn()
            ctl.Connect(form)
            Assert.True(Device.UpdateFirmware(mot))
            ' The length read back counts every character written, CRLFs included, so it matches
            ' the byte count in the V: reply.
            Assert.EndsWith("(fw " & IO.File.ReadAllText(mot).Length & " bytes)", StandIn.Ask("V:"))
        End Using

        Dim rom = IO.Path.ChangeExtension(IO.Path.GetTempFileName(), ".rom")
        IO.File.WriteAllText(rom, String.Concat(Enumerable.Repeat("0123456789ABCDEF", 100)))
        Click(form, "Cp310MenuItem")
        Using ctl As New StandIn("--model", "CP-310")
            ctl.Connect(form)
            Assert.True(Device.UpdateFirmware(rom))
            ' For CP-310, UpdateFirmware returns while FirmwareUpdateForm is still shown. The test
            ' waits for reply bytes on the port before asking V:.
            Assert.True(Application.OpenForms.OfType(Of FirmwareUpdateForm)().Single().Visible)
            ' The stand-in says OK once the data has stopped coming.
            WaitFor(Function() CType(AppState.Device, ISerialSettings).Port.BytesToRead > 0)
            Assert.EndsWith("(fw 1600 bytes)", StandIn.Ask("V:"))

            Dim opened As New List(Of Form)
            ' Cancelling the confirmation must stop the handler before the file dialog. The
            ' catch-all answer records any other window that opens, and the list must stay empty.
            Ui.Answer(Of ConfirmationForm)(Sub(f) Member(Of Button)(f, "cmdCancel").PerformClick())
            Ui.Answer(Of Form)(Sub(f) opened.Add(f))
            Click(form, "mnuFileWriteROMData")
            Assert.Empty(opened)
        End Using
    End Sub
End Class
