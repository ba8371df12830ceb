Imports System.Reflection
Imports Res = CP700Tool.My.Resources.ResourceStrings

''' <summary>
''' The device menu, parameters, terminal, version and quit, against the controller stand-in.
''' </summary>
Public Class DeviceTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test starts from its own
    ''' main window, and Dispose ends it.
    ''' </summary>
    Private ReadOnly form As MainForm = Ui.Start()

    ''' <summary>
    ''' The quit tests close the window themselves, so Close runs only if the form is still alive.
    ''' Ui.Pump then runs after the close, before the next test's window starts.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not form.IsDisposed Then form.Close()
        Ui.Pump()
    End Sub

    ''' <summary>
    ''' Each read casts whatever device the model menu last put in AppState.Device, so after a model
    ''' click it sees the new device. The cast throws if that device is not an IPlanTable.
    ''' </summary>
    Private Shared ReadOnly Property Device As IPlanTable
        Get
            Return CType(AppState.Device, IPlanTable)
        End Get
    End Property

    ''' <summary>
    ''' Parameter 3 (axis 1 top speed) as a grid ("MEMSWDataGridView1", ...) shows it.
    ''' </summary>
    Private Function Speed(grid As String) As String
        ' Row 3 of column 2 is the grid's cell for parameter index 3. That is the same field
        ' ControllerSpeed takes from the controller's comma-separated MR: reply, so the two
        ' helpers compare like with like.
        Return CStr(Member(Of DataGridView)(form, grid)(2, 3).Value)
    End Function

    Private Shared Function ControllerSpeed(Optional unit As String = "") As String
        Return StandIn.Ask(unit & "MR:").Split(","c)(3)
    End Function

    ''' <summary>
    ''' Checks whether the page is in EditTabControl's TabPages rather than whether it is visible.
    ''' </summary>
    Private Function HasTab(name As String) As Boolean
        Return Member(Of TabControl)(form, "EditTabControl").TabPages.Contains(Member(Of TabPage)(form, name))
    End Function

    <Fact>
    Public Sub ModelMenuSetsGuestsAndDeviceKind()
        ' CP-700 x2 means one guest: one guest tab and 3 column groups in the plan grid. Switching
        ' to CP-310 removes the guest tab and leaves 1 group.
        Click(form, "Cp700x2MenuItem")
        Assert.IsType(Of Cp700Device)(AppState.Device)
        Assert.Equal(1, Device.GetGuestCount())
        Assert.True(HasTab("Guest1TabPage"))
        Assert.False(HasTab("Guest2TabPage"))
        Assert.Equal(3, Member(Of PlanGrid)(form, "mPlan").ColumnGroupCount)
        Click(form, "Cp310MenuItem")
        Assert.IsType(Of Cp310Device)(AppState.Device)
        Assert.False(HasTab("Guest1TabPage"))
        Assert.Equal(1, Member(Of PlanGrid)(form, "mPlan").ColumnGroupCount)
    End Sub

    <Fact>
    Public Sub ModelChangeLetsGoOfThePort()
        AssertClickReleasesThePort("Cp310MenuItem")
    End Sub

    <Fact>
    Public Sub ConnectionSettingsTakeEffectAndAreKept()
        Dim refused As String = Nothing, stayedOpen As Boolean
        Using ctl As New StandIn()
            Ui.Answer(Of ConnectionSettingsForm)(
                Sub(f)
                    Dim port = Member(Of ComboBox)(f, "cmbDeviceConnect")
                    ' Windows would list the stand-in's port; Mono lists only /dev/tty* names.
                    If Not port.Items.Contains("COM7") Then port.Items.Add("COM7")
                    port.SelectedItem = "COM7"
                    Member(Of TextBox)(f, "txtTimeOut").Text = "3"
                    ' "x" is not a positive number, so Save must be refused and the ErrorProvider
                    ' must hold InputErrorPositiveNumber for that box. The time-out "3" is
                    ' accepted.
                    Member(Of TextBox)(f, "txtStopTimeOut").Text = "x"
                    Member(Of Button)(f, "cmdSave").PerformClick()
                    stayedOpen = f.Visible
                    refused = Member(Of ErrorProvider)(f, "InputErrorProvider").GetError(Member(Of TextBox)(f, "txtStopTimeOut"))
                    ' Closing and answering Yes to saving runs the same check.
                    DialogTests.CloseAnsweringYes(f)
                    stayedOpen = stayedOpen And f.Visible
                    ' With 9 the Save goes through, and the device must then report time-outs 3
                    ' and 9.
                    Member(Of TextBox)(f, "txtStopTimeOut").Text = "9"
                    Member(Of Button)(f, "cmdSave").PerformClick()
                End Sub)
            Click(form, "cmdDeviceConfig")
            Assert.True(stayedOpen)
            Assert.Equal(Res.InputErrorPositiveNumber, refused)
            Assert.Equal({3, 9}, {Device.TimeOut, Device.StopTimeOut})
            Click(form, "cmdConnectTest")
            Assert.Equal(Res.DeviceConnectTestOk, Status(form))
            ' Quitting inside the Using ends the first session. The second start with
            ' keepSettings:=True must read back COM7 and both time-outs.
            Click(form, "mnuFileQuit")
        End Using
        Dim again = Ui.Start(keepSettings:=True)
        Try
            Assert.Equal("COM7", AppState.Device.PortName)
            Assert.Equal({3, 9}, {Device.TimeOut, Device.StopTimeOut})
        Finally
            ' Closing in Finally keeps a failed assertion from leaving a second main window open
            ' for later tests.
            again.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ConnectionTestReadsParametersOrSaysWhyNot()
        Using ctl As New StandIn()
            Device.SetPortNumber(StandIn.PortNo)
            Dim values = Device.GetDefaultValues()
            values(3) = "25"
            StandIn.Ask("MW:" & String.Join(",", values))
            ctl.Connect(form)
            Assert.Equal(Res.DeviceConnectTestOk, Status(form))
            Assert.Equal("25", Speed("MEMSWDataGridView1"))
        End Using
        ' Started with --interlock, the controller makes the connection test end in the
        ' StcInterlock message box.
        Using ctl As New StandIn("--interlock")
            ctl.Connect(form)
            Assert.Equal(Res.StcInterlock, Ui.Messages.Last())
        End Using
        ' No controller on the port any more.
        Click(form, "cmdConnectTest")
        ' With no controller the status must be DeviceConnectTestFailed followed by the device's
        ' ErrorMessage. That message must not be empty and must also be the last message box
        ' shown.
        Assert.Equal(Res.DeviceConnectTestFailed & Device.ErrorMessage, Status(form))
        Assert.NotEmpty(Device.ErrorMessage)
        Assert.Equal(Device.ErrorMessage, Ui.Messages.Last())
    End Sub

    <Fact>
    Public Sub ParametersGoToAndComeFromEveryUnit()
        Click(form, "Cp700x2MenuItem")
        Using ctl As New StandIn()
            ctl.Connect(form)
            Member(Of DataGridView)(form, "MEMSWDataGridView1")(2, 3).Value = "25"
            Member(Of DataGridView)(form, "MEMSWDataGridView2")(2, 3).Value = "35"
            ' Writing sends each grid to its own unit: 25 to the main unit and 35 to the guest
            ' addressed with "@1,".
            Click(form, "cmdWriteToDevice")
            Assert.Equal(Res.MemswWriteOk, Status(form))
            Assert.Equal({"25", "35"}, {ControllerSpeed(), ControllerSpeed("@1,")})

            Dim values = Device.GetDefaultValues()
            values(3) = "45"
            ' Only the main unit's speed is changed, to 45, outside the tool. Reading back must
            ' show 45 in grid 1 while grid 2 keeps the guest's 35.
            StandIn.Ask("MW:" & String.Join(",", values))
            Click(form, "cmdReadFromDevice")
            Assert.Equal({"45", "35"}, {Speed("MEMSWDataGridView1"), Speed("MEMSWDataGridView2")})

            ' Ui.Reply answers cmdInit's question with Yes. Both units and both grids then return
            ' to the default value of field 3.
            Ui.Reply = DialogResult.Yes
            Click(form, "cmdInit")
            Dim defaults = Device.GetDefaultValues()(3)
            Assert.Equal({defaults, defaults}, {ControllerSpeed(), ControllerSpeed("@1,")})
            Assert.Equal({defaults, defaults}, {Speed("MEMSWDataGridView1"), Speed("MEMSWDataGridView2")})
        End Using
    End Sub

    <Fact>
    Public Sub TerminalShowsTheReplyToATypedCommand()
        Dim shown As String = Nothing
        Using ctl As New StandIn()
            ctl.Connect(form)
            Ui.Answer(Of TerminalForm)(
                Sub(f)
                    Dim send = Member(Of TextBox)(f, "txtSendData")
                    send.Text = "V:"
                    ' OnKeyPress is protected, so reflection raises the Return key press that
                    ' sends the typed command. The receive box must then hold the command and the
                    ' reply, each followed by CRLF.
                    GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(send, {New KeyPressEventArgs(ChrW(Keys.Return))})
                    shown = Member(Of TextBox)(f, "txtReceiveData").Text
                End Sub)
            Click(form, "cmdTerminal")
        End Using
        Assert.Equal("V:" & vbCrLf & "CP-700 Ver1.00 Unit0" & vbCrLf, shown)
    End Sub

    <Fact>
    Public Sub VersionShowsProgramAndEveryUnitsFirmware()
        Dim shown As String() = Nothing
        ' With two units the version dialog shows one firmware line for each: Unit0 for the main
        ' unit and Unit1 for the guest.
        Click(form, "Cp700x2MenuItem")
        Using ctl As New StandIn()
            ctl.Connect(form)
            Ui.Answer(Of VersionDialog)(
                Sub(f) shown = {"lblVersion", "lblFirmwareVersion", "lblFirmwareVersionGuest1"}.Select(Function(n) Member(Of Label)(f, n).Text).ToArray())
            Click(form, "mnuHelpVersion")
        End Using
        ' The expected program version is read from MainForm's assembly, so it follows whatever
        ' version the build gives.
        Assert.Equal({GetType(MainForm).Assembly.GetName().Version.ToString(), "CP-700 Ver1.00 Unit0", "CP-700 Ver1.00 Unit1"}, shown)
    End Sub

    <Fact>
    Public Sub QuitReleasesThePort()
        AssertClickReleasesThePort("mnuFileQuit")
    End Sub

    ''' <summary>
    ''' Connects, then clicks the menu item: the port the device had open must be closed.
    ''' </summary>
    Private Sub AssertClickReleasesThePort(item As String)
        Using ctl As New StandIn()
            ctl.Connect(form)
            ' The port object is taken before the click. The same object must go from open to
            ' closed, even if the click replaces the device.
            Dim port = CType(AppState.Device, ISerialSettings).Port
            Assert.True(port.IsOpen)
            Click(form, item)
            Assert.False(port.IsOpen)
        End Using
    End Sub
End Class
