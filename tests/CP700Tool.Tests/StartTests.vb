Imports Res = CP700Tool.My.Resources.ResourceStrings

''' <summary>
''' Start, files, the plan grid's edit menu, the controller count and quit (no controller needed).
''' </summary>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own main window. Ui.Start
    ''' deletes any settings file left by an earlier run and clears the recorded messages and
    ''' pending answers first.
    ''' </summary>
    Private ReadOnly form As MainForm = Ui.Start()

    Private Const PlanText As String = "[Plan]" & vbCrLf &
        "1,G90,,,,,,," & vbCrLf &
        "2,G01,100,200,300,,,," & vbCrLf &
        "3,END,,,,,,," & vbCrLf

    ''' <summary>
    ''' Closing and then pumping lets the window's close handling run before the next test starts.
    ''' The quit test has already disposed the form, so the close is skipped there.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not form.IsDisposed Then form.Close()
        Ui.Pump()
    End Sub

    ''' <summary>
    ''' Reading Plan switches to the plan tab before returning the editor. Tests that bind Plan to
    ''' an otherwise unused variable do so only to make that tab current before they touch the rows.
    ''' </summary>
    Private ReadOnly Property Plan As PlanGrid
        Get
            Member(Of TabControl)(form, "EditTabControl").SelectedTab = Member(Of TabPage)(form, "PlanTabPage")
            Return form.GetPlanEditor()
        End Get
    End Property

    ''' <summary>
    ''' Cells are indexed as (column, row). Column 0 holds the row number, column 1 the command and
    ''' column 2 onward the fields after it.
    ''' </summary>
    Private ReadOnly Property PlanRows As DataGridView
        Get
            Return Member(Of DataGridView)(form, "PlanDataGridView")
        End Get
    End Property

    <Fact>
    Public Sub StartsWithCp700AndItsParameterTable()
        Assert.IsType(Of Cp700Device)(AppState.Device)
        Assert.Same(form, AppState.OwnerForm)
        Dim memsw = Member(Of DataGridView)(form, "MEMSWDataGridView1")
        Assert.Equal(CType(AppState.Device, IPlanTable).RowCount, memsw.RowCount)
        ' Cell (1, 3) is the name column of the fourth parameter row.
        Assert.Equal("1軸 最高速度(mm/s)", memsw(1, 3).Value)
        Assert.Equal(1, Plan.ColumnGroupCount)
    End Sub

    <Fact>
    Public Sub PlanAndParameterFilesOpenEditAndSaveBack()
        Dim source = IO.Path.GetTempFileName(), target = IO.Path.GetTempFileName()
        IO.File.WriteAllText(source, PlanText)
        Assert.True(Plan.LoadFromFile(source))
        Assert.Equal(3, PlanRows.RowCount)
        PlanRows(2, 1).Value = "150"
        Assert.True(Plan.SaveToFile(target))
        ' Only the edited cell may change: column 2 of row 1 goes from 100 to 150, and the rest of
        ' the saved text must match the loaded file exactly.
        Assert.Equal(PlanText.Replace(",100,", ",150,"), IO.File.ReadAllText(target))

        Dim memsw = Member(Of MemswGrid)(form, "mMEMSW")
        ' A parameter file is the marker line followed by one value per line. Setting index 3 to
        ' "25" should show in column 2 of row 3, and saving must reproduce the file byte for byte.
        Dim values = CType(AppState.Device, IPlanTable).GetDefaultValues()
        values(3) = "25"
        IO.File.WriteAllLines(source, {AppState.MemswMarker}.Concat(values))
        Assert.True(memsw.LoadFromFile(source))
        Assert.Equal("25", Member(Of DataGridView)(form, "MEMSWDataGridView1")(2, 3).Value)
        Assert.True(memsw.SaveToFile(target))
        Assert.Equal(IO.File.ReadAllText(source), IO.File.ReadAllText(target))
    End Sub

    <Fact>
    Public Sub EditMenuAddsInsertsCopiesPastesCutsAndRenumbers()
        Dim grid = Plan
        For i = 1 To 3
            Click(form, "mnuEditAdd")
        Next
        Assert.Equal({1, 2, 3}, RowNumbers())
        PlanRows(1, 0).Value = "G90"
        ' Copy takes row 0, which now holds G90. Insert-paste at row 2 puts the copy in front of
        ' that row, so the grid grows to 4 rows and row 2 holds G90.
        PlanRows.CurrentCell = PlanRows(0, 0)
        Click(form, "mnuEditCopy")
        PlanRows.CurrentCell = PlanRows(0, 2)
        Click(form, "mnuEditInsertPaste")
        Assert.Equal(4, PlanRows.RowCount)
        Assert.Equal("G90", PlanRows(1, 2).Value)
        Click(form, "mnuEditInsert")
        Assert.Equal({1, 2, 3, 4, 5}, RowNumbers())
        ' Cutting the last row works and says so.
        PlanRows.CurrentCell = PlanRows(0, 4)
        Click(form, "mnuEditCut")
        Assert.Equal(4, PlanRows.RowCount)
        ' Ui.Messages collects the text of every message box the timer answered, so an empty list
        ' means the cut raised none.
        Assert.Empty(Ui.Messages)
        Click(form, "mnuEditRenumber")
        Assert.Equal({1, 2, 3, 4}, RowNumbers())
        Click(form, "mnuEditDeleteAll")
        Assert.Equal(0, PlanRows.RowCount)
    End Sub

    <Fact>
    Public Sub RowCommandsKeepAnOpenCodeEditorOutOfOtherRows()
        Dim source = IO.Path.GetTempFileName()
        IO.File.WriteAllText(source, PlanText)
        Plan.LoadFromFile(source)
        ' Trace: row 0 (G90) is copied and row 1's code editor is left open. Insert adds a blank
        ' row 1, pushing G01 to row 2 and END to row 3. Insert-paste at row 3 then puts G90 before
        ' END, giving rows G90, blank, G01, G90, END.
        PlanRows.CurrentCell = PlanRows(1, 0)
        Click(form, "mnuEditCopy")
        ' Picking a row by its code cell opens the cell's editor.
        PlanRows.CurrentCell = PlanRows(1, 1)
        Assert.True(PlanRows.IsCurrentCellInEditMode)
        Click(form, "mnuEditInsert")
        PlanRows.CurrentCell = PlanRows(1, 3)
        Click(form, "mnuEditInsertPaste")
        ' Ending the edit commits the open editor so ToPlanText reads settled values.
        PlanRows.EndEdit()
        Assert.Equal("1,G90,,,,,,," & vbCrLf & "2,,,,,,,," & vbCrLf & "3,G01,100,200,300,,,," & vbCrLf &
                     "4,G90,,,,,,," & vbCrLf & "5,END,,,,,,," & vbCrLf, Plan.ToPlanText())
    End Sub

    <Fact>
    Public Sub ParameterFileOpenedWhileAValueIsEditedIsTakenWhole()
        Dim source = IO.Path.GetTempFileName()
        Dim values = CType(AppState.Device, IPlanTable).GetDefaultValues()
        values(3) = "25"
        IO.File.WriteAllLines(source, {AppState.MemswMarker}.Concat(values))
        ' Clicking a value opens its editor.
        Dim memswRows = Member(Of DataGridView)(form, "MEMSWDataGridView1")
        ' The editor opens holding the default "10". Moving to row 4 after the load ends that
        ' edit, and the loaded "25" must still be in the cell rather than the stale editor text.
        memswRows.CurrentCell = memswRows(2, 3)
        Assert.Equal("10", memswRows.EditingControl.Text)
        Assert.True(Member(Of MemswGrid)(form, "mMEMSW").LoadFromFile(source))
        memswRows.CurrentCell = memswRows(2, 4)
        Assert.Equal("25", memswRows(2, 3).Value)
    End Sub

    <Fact>
    Public Sub SecondControllersAxesAreBoundToThePlan()
        Dim grid = Plan, target = IO.Path.GetTempFileName()
        Click(form, "mnuEditAdd")
        Click(form, "DeviceCount3MenuItem")
        ' With three controllers, column 9 belongs to the second controller. Its value must land
        ' in the tenth field of the saved row.
        PlanRows(9, 0).Value = "77"
        Assert.True(grid.SaveToFile(target))
        Assert.Equal("[Plan]" & vbCrLf & "1,,,,,,,,,77,,,,,,,,," & vbCrLf, IO.File.ReadAllText(target))
    End Sub

    <Fact>
    Public Sub GridRefusesCoordinatesOnACommandWithoutThem()
        Dim source = IO.Path.GetTempFileName()
        IO.File.WriteAllText(source, PlanText)
        Plan.LoadFromFile(source)
        ' The grid edits on entering a cell, unless the row's command takes no coordinates.
        PlanRows.CurrentCell = PlanRows(2, 0)
        Assert.False(PlanRows.IsCurrentCellInEditMode)
        PlanRows.CurrentCell = PlanRows(2, 1)
        Assert.True(PlanRows.IsCurrentCellInEditMode)
        PlanRows.EndEdit()
    End Sub

    <Fact>
    Public Sub LeavingThePlanStopsAtAnArcCenteredOnAnAxisThatDoesNotMove()
        Dim source = IO.Path.GetTempFileName()
        IO.File.WriteAllText(source, "[Plan]" & vbCrLf & "1,G02,10,20,,I5J5,,," & vbCrLf & "2,G03,10,20,,K5,,," & vbCrLf)
        Plan.LoadFromFile(source)
        Dim tabs = Member(Of TabControl)(form, "EditTabControl")
        tabs.SelectedTab = Member(Of TabPage)(form, "ParamTabPage")
        Assert.Equal({Res.PlanGridArcCenterDriveAxisError}, Ui.Messages)
        Assert.Same(Member(Of TabPage)(form, "PlanTabPage"), tabs.SelectedTab)
        Assert.Equal(1, PlanRows.CurrentCell.RowIndex)
    End Sub

    <Fact>
    Public Sub ControllerCountSwitchesThePlanColumns()
        Dim grid = Plan
        Click(form, "DeviceCount3MenuItem")
        Assert.Equal(3, grid.ColumnGroupCount)
        Click(form, "DeviceCount1MenuItem")
        Assert.Equal(1, grid.ColumnGroupCount)
    End Sub

    <Fact>
    Public Sub QuitWritesSettingsThatTheNextStartReads()
        ' The port set here must be written on quit as "COMPortNo",5. Restarting with keepSettings
        ' leaves that file in place, so the new device opens COM5. The Finally closes this second
        ' window, which Dispose never sees.
        CType(AppState.Device, IPlanTable).SetPortNumber(5)
        Click(form, "mnuFileQuit")
        Assert.True(form.IsDisposed)
        Assert.Null(AppState.Device)
        Assert.Contains("""COMPortNo"",5", IO.File.ReadAllText(Ui.SettingsPath))
        Dim again = Ui.Start(keepSettings:=True)
        Try
            Assert.Equal("COM5", AppState.Device.PortName)
        Finally
            again.Close()
        End Try
    End Sub

    ''' <summary>
    ''' This reads column 0 of every row as an integer.
    ''' </summary>
    Private Function RowNumbers() As Integer()
        Return Enumerable.Range(0, PlanRows.RowCount).Select(Function(r) CInt(PlanRows(0, r).Value)).ToArray()
    End Function
End Class
