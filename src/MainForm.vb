' Main window of a desktop tool that edits controller parameter grids and a step program grid,
' moves them to and from the device in AppState.Device through the IPlanTable interface, and runs
' programs on that device. Form_Load binds three MemswGrid wrappers and one PlanGrid to their
' DataGridViews. Most commands then follow one path: check IsBusy, show a wait cursor and status
' text, call the device, report through MessageStatusLabel, and restore the buttons through
' UpdateControls. Button states come from three things: the selected EditTabControl page, the
' device's online state, and whether cmdStartPlan shows the stop caption. That caption is the
' form's only record that a program is running. After a run starts, Timer1 polls GetRunningLine
' until FinishPlan stops the timer and puts the controls back.
Option Strict On
Option Explicit On 
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Security
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' プログラム実行ボタンのテキスト
    ''' </summary>
    ''' <remarks></remarks>
    Private Const PROGRAM_EXECUTE_BUTTON_TEXT As String = "プログラム実行(&G)"

    ''' <summary>
    ''' プログラム停止ボタンのテキスト
    ''' </summary>
    ''' <remarks></remarks>
    Private Const PROGRAM_STOP_BUTTON_TEXT As String = "プログラム中止(&C)"


    ''' <summary>
    ''' プログラム一時停止ボタンのテキスト
    ''' </summary>
    ''' <remarks></remarks>
    Private Const PROGRAM_PAUSE_BUTTON_TEXT As String = "プログラム一時停止"

    ''' <summary>
    ''' プログラム再開ボタンのテキスト
    ''' </summary>
    ''' <remarks></remarks>
    Private Const PROGRAM_RESUME_BUTTON_TEXT As String = "プログラム再開"

    ''' <summary>
    ''' 一時停止ボタン（プログラムステップ実行時のテキスト)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const PROGRAM_STEP_BUTTON_TEXT As String = "次の行"


    ''' <summary>
    ''' プログラムデータの管理オブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    Private mPlan As PlanGrid = Nothing

    ''' <summary>
    ''' パラメータデータの管理オブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    Private mMEMSW As MemswGrid = Nothing


    ''' <summary>
    ''' パラメータデータの管理オブジェクト（GUEST1）
    ''' </summary>
    ''' <remarks></remarks>
    Private mGuest1Memsw As MemswGrid = Nothing


    ''' <summary>
    ''' パラメータデータの管理オブジェクト（GUEST2）
    ''' </summary>
    ''' <remarks></remarks>
    Private mGuest2Memsw As MemswGrid = Nothing


    ''' <summary>
    ''' 退避場所の一時タブページ（GUEST1）
    ''' </summary>
    ''' <remarks></remarks>
    Private mGuest1Tab As TabPage = Nothing


    ''' <summary>
    ''' 退避場所の一時タブページ（GUEST2）
    ''' </summary>
    ''' <remarks></remarks>
    Private mGuest2Tab As TabPage = Nothing


    ''' <summary>
    ''' フォームロード開始完了フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private mbLoading As Boolean = False


    ''' <summary>
    ''' プログラム番号の選択変更中フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private mbSelectingPlanNumber As Boolean = False
    ''' <summary>
    ''' フォームのロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception in the setup below is caught once and reported by FormHelpers.ShowError. A
        ' failure part-way leaves the form open with only the objects created before the failing
        ' step.
        Try
            'ウィンドウのサイズ復元
            Me.ClientSize = My.Settings.frmMainClientSize
            Me.Text = My.Application.Info.Title
            'オブジェクトリストへのアプリケーション追加
            AppState.OwnerForm = Me
            AppState.LoadSettings()
            ' While this flag is True, a successful connection test also reads parameters,
            ' rebuilds the guest tabs and fills the grids. The connection-test handler clears it
            ' once the device reports that it holds parameters.
            mbLoading = True
            'パラメータと各種データグリッドなどの関連付け
            mMEMSW = New MemswGrid(MEMSWDataGridView1)
            mGuest1Memsw = New MemswGrid(MEMSWDataGridView2)
            mGuest2Memsw = New MemswGrid(MEMSWDataGridView3)
            mPlan = New PlanGrid(PlanDataGridView)
            'データグリッドを初期化する
            Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
            ' A failed InitGrid only shows LastError and loading continues, so one failing grid
            ' does not stop the others from being set up. All three parameter grids are
            ' initialised from the same device object, the guest grids included.
            If Not mMEMSW.InitGrid(device) Then
                MsgBox(mMEMSW.LastError)
            End If
            If Not mGuest1Memsw.InitGrid(device) Then
                MsgBox(mGuest1Memsw.LastError)
            End If
            If Not mGuest2Memsw.InitGrid(device) Then
                MsgBox(mGuest2Memsw.LastError)
            End If
            ' PlanGrid reports its failures through ErrorMessage, while MemswGrid uses LastError.
            If Not mPlan.InitGrid() Then
                MsgBox(mPlan.ErrorMessage)
            End If
            ' Sets the number of column groups per program row: 1 with no guest units, 3 with any.
            ' For example, GetGuestCount 1 (two controllers) still gives 3 groups, the same layout
            ' as 2 guests. The device-model handler applies the same rule when it changes the
            ' layout.
            Dim columnGroups As Integer = 1
            If device.GetGuestCount() > 0 Then
                columnGroups = 3
            End If
            ' On failure SetColumnCount's ErrorMessage is shown. Loading still goes on to the tab
            ' update and the button refresh that follow.
            If Not mPlan.SetColumnCount(columnGroups) Then
                MsgBox(mPlan.ErrorMessage)
            End If
            'ユーザーメニューのタブコントロールの追加/削除＆初期化
            UpdateParameterTabs(device.GetGuestCount())

            'コントロールボタンのユーザーメニュー制御
            UpdateControls()
        Catch ex As Exception
            ' The form name plus the method name tells the user where the error came from.
            FormHelpers.ShowError(Me.Name & " " & NameOf(Form_Load), ex)
        End Try
    End Sub
    ''' <summary>
    ''' フォームのクローズ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
        Handles Me.FormClosed
        ' On Error Resume Next lets every step below run even if one fails. The size save, the
        ' reference clearing and AppState.CloseAllForms are all attempted while the form shuts
        ' down.
        On Error Resume Next
        ' The size is saved only in the Normal state. A maximized or minimized window reports a
        ' ClientSize that does not fit as a restore size for Form_Load.
        If Me.WindowState = FormWindowState.Normal Then
            'ウィンドウサイズの保存
            My.Settings.frmMainClientSize = Me.ClientSize
        End If
        'オブジェクト削除
        mPlan = Nothing
        ' Also drops mGuest1Tab and mGuest2Tab. These can hold guest pages that
        ' UpdateParameterTabs took out of EditTabControl, and such pages are referenced only from
        ' these fields.
        mMEMSW = Nothing
        mGuest1Memsw = Nothing
        mGuest2Memsw = Nothing
        mGuest1Tab = Nothing
        mGuest2Tab = Nothing

        'オブジェクトリストのアプリケーション削除
        AppState.CloseAllForms()
    End Sub
    ''' <summary>
    ''' フォームクロージング
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing
        Try
            ' With no device selected nothing can be busy, so closing goes ahead without a check.
            If Not AppState.Device Is Nothing Then
                Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
                ' While the controller is busy (the comment below calls it a
                ' ROM data write), closing is refused until it finishes. Exceptions are
                ' swallowed so a failed check never blocks closing.
                If device.IsBusy() Then
                    'ROMデータ書込中なら何もしない
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 編集中のプログラムデータ管理オブジェクトを取得
    ''' </summary>
    Public Function GetPlanEditor() As PlanGrid
        ' Returns mPlan only while the program tab is selected, and Nothing on any parameter tab.
        ' If SelectedTab is Nothing, Equals throws and the Catch also returns Nothing, so callers
        ' need only a Nothing check.
        Try
            If EditTabControl.SelectedTab.Equals(PlanTabPage) Then
                Return mPlan
            End If
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' プログラム実行終了時の後処理
    ''' </summary>
    Private Sub FinishPlan(ByVal message As String)
        ' FinishPlan is reached from a failed StartProgram, from StopPlan and from Timer1_Tick.
        ' Stopping the timer first ends the GetRunningLine polling in every case.
        Timer1.Enabled = False
        Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
        device.DiscardBuffers()
        Dim stepNo As Integer = device.GetRunningLine()
        If stepNo > 0 AndAlso stepNo <= PlanDataGridView.RowCount Then
            PlanDataGridView.CurrentCell = PlanDataGridView(0, stepNo - 1)
        End If
        ' Re-enables the tab control that StartPlan disabled, then resets both run buttons to
        ' their idle captions. UpdateControls compares cmdStartPlan.Text with the stop caption, so
        ' the caption must be reset before that call. Otherwise the buttons would stay in running
        ' mode.
        EditTabControl.Enabled = True
        MessageStatusLabel.Text = message
        cmdStartPlan.Text = PROGRAM_EXECUTE_BUTTON_TEXT
        cmdPause.Text = PROGRAM_PAUSE_BUTTON_TEXT
        cmdPause.Enabled = False
        UpdateControls()
        ' Ends the wait cursor that StartPlan set.
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' ROMデータファイルを開くダイアログ
    ''' </summary>
    Private Function ShowRomFileDialog(ByVal dlg As OpenFileDialog) As String
        ' The ShowDialog result is not checked here; FileName decides instead. FileName is cleared
        ' first, so a cancelled dialog returns an empty string, which the caller treats as no
        ' selection. FilterIndex 1 selects the first of the two filter entries.
        Try
            With dlg
                .Filter = "CP-700 ROMデータファイル (*.mot;*.sdm)|*.mot;*.sdm|CP-310 ROMデータファイル (*.rom)|*.rom"
                .FilterIndex = 1
                ' The dialog opens in the application's own folder each time, not in the last
                ' folder used.
                .InitialDirectory = My.Application.Info.DirectoryPath
                .FileName = ""
                .Title = My.Resources.ResourceStrings.FileOpen
                .CheckFileExists = True
                .ShowDialog()
            End With
            Return dlg.FileName
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' パラメータファイルを開くダイアログ
    ''' </summary>
    Private Function ShowConfigFileDialog(ByVal dlg As OpenFileDialog) As String
        ' Same pattern as the ROM dialog: FileName is emptied before ShowDialog, so cancelling
        ' yields an empty string. DefaultExt makes the dialog add .csv when the user types a name
        ' with no extension.
        Try
            With dlg
                .Filter = My.Resources.ResourceStrings.SystemConfigFileFilter
                .FilterIndex = 1
                .DefaultExt = ".csv"
                .InitialDirectory = My.Application.Info.DirectoryPath
                .FileName = ""
                .Title = My.Resources.ResourceStrings.SystemConfigFileOpen
                .CheckFileExists = True
                .ShowDialog()
            End With
            Return dlg.FileName
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' パラメータファイルを保存するダイアログ
    ''' </summary>
    Private Function ShowConfigFileDialog(ByVal dlg As SaveFileDialog) As String
        ' The overload is chosen by the dialog type; this one saves. OverwritePrompt asks before
        ' an existing file is replaced, and CheckPathExists rejects a folder that does not exist.
        ' Both checks happen inside the dialog, so the caller only tests for an empty name.
        Try
            With dlg
                .Filter = My.Resources.ResourceStrings.SystemConfigFileFilter
                .FilterIndex = 1
                .DefaultExt = ".csv"
                .InitialDirectory = My.Application.Info.DirectoryPath
                .FileName = ""
                .Title = My.Resources.ResourceStrings.SystemConfigFileSave
                .CheckPathExists = True
                .OverwritePrompt = True
                .ShowDialog()
            End With
            Return dlg.FileName
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' プログラムファイルを開くダイアログ
    ''' </summary>
    Private Function ShowPlanFileDialog(ByVal dlg As OpenFileDialog) As String
        ' Unlike the configuration dialogs, this one does not clear FileName, so the shared
        ' dlgFileOpen may still hold an earlier selection. Checking DialogResult explicitly makes
        ' a cancel return an empty string even so.
        Try
            With dlg
                .Filter = My.Resources.ResourceStrings.ProgramFileFilter
                .FilterIndex = 1
                .InitialDirectory = My.Application.Info.DirectoryPath
                .Title = My.Resources.ResourceStrings.FileOpen
                .CheckFileExists = True
                If .ShowDialog() <> DialogResult.OK Then
                    Return ""
                End If
            End With
            Return dlg.FileName
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' プログラムファイルを保存するダイアログ
    ''' </summary>
    Private Function ShowPlanFileDialog(ByVal dlg As SaveFileDialog) As String
        ' Uses the same dlgFileSave as the configuration save and also leaves FileName as it was.
        ' Only an OK result returns the chosen path.
        Try
            With dlg
                .Filter = My.Resources.ResourceStrings.ProgramFileFilter
                .FilterIndex = 1
                .InitialDirectory = My.Application.Info.DirectoryPath
                .Title = My.Resources.ResourceStrings.FileSave
                .CheckPathExists = True
                .OverwritePrompt = True
                .DefaultExt = ".csv"
                If .ShowDialog() <> DialogResult.OK Then
                    Return ""
                End If
            End With
            Return dlg.FileName
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' 選択中のプログラム番号（1～16）を取得
    ''' </summary>
    Private Function GetPlanNumber() As Integer
        ' Maps the sixteen radio buttons to plan numbers 1 to 16: optPlanNumber0 gives 1 and
        ' optPlanNumber15 gives 16. The button suffix is the plan number minus one, which the
        ' prompt below presents as a digit 0 to F.
        If optPlanNumber0.Checked Then
            Return 1
        ElseIf optPlanNumber1.Checked Then
            Return 2
        ElseIf optPlanNumber2.Checked Then
            Return 3
        ElseIf optPlanNumber3.Checked Then
            Return 4
        ElseIf optPlanNumber4.Checked Then
            Return 5
        ElseIf optPlanNumber5.Checked Then
            Return 6
        ElseIf optPlanNumber6.Checked Then
            Return 7
        ElseIf optPlanNumber7.Checked Then
            Return 8
        ElseIf optPlanNumber8.Checked Then
            Return 9
        ElseIf optPlanNumber9.Checked Then
            Return 10
        ElseIf optPlanNumber10.Checked Then
            Return 11
        ElseIf optPlanNumber11.Checked Then
            Return 12
        ElseIf optPlanNumber12.Checked Then
            Return 13
        ElseIf optPlanNumber13.Checked Then
            Return 14
        ElseIf optPlanNumber14.Checked Then
            Return 15
        ElseIf optPlanNumber15.Checked Then
            Return 16
        Else
            ' With no button checked, the user is asked for a digit. A decimal entry is shifted up
            ' by one, so "0" gives 1 and "9" gives 10. Letters A to F give 11 to 16, in either
            ' case thanks to UCase. Anything else, including the empty string from a cancelled
            ' box, gives 0.
            Dim planNo As Integer = 0
            ' The box is pre-filled with 0, so pressing OK unchanged selects plan 1.
            Dim input As String = InputBox("プログラム番号が選択されていません。" & vbCrLf & "0 ～ F のプログラム番号を入力してください", "", "0")
            If Integer.TryParse(input, planNo) Then
                planNo = planNo + 1
            Else
                Select Case UCase(input)
                    Case "A"
                        planNo = 11
                    Case "B"
                        planNo = 12
                    Case "C"
                        planNo = 13
                    Case "D"
                        planNo = 14
                    Case "E"
                        planNo = 15
                    Case "F"
                        planNo = 16
                    Case Else
                        planNo = 0
                End Select
            End If
            ' Checks the matching button without starting a device read. For 0 no Case matches, so
            ' no button becomes checked and 0 is returned to the caller.
            SelectPlanNumber(planNo)
            Return planNo
        End If
    End Function

    ''' <summary>
    ''' プログラム番号ボタンを選択状態にする
    ''' </summary>
    Private Sub SelectPlanNumber(ByVal planNo As Integer)
        ' mbSelectingPlanNumber stays raised while Checked is set, so optPlanNumber_CheckedChanged
        ' returns early instead of calling ReadPlanFromDevice. The Finally lowers it even if
        ' setting Checked throws; otherwise every later click on a plan button would be ignored.
        Try
            mbSelectingPlanNumber = True
            ' Values outside 1 to 16 match no Case and leave the current selection as it was.
            Select Case planNo
                Case 1
                    optPlanNumber0.Checked = True
                Case 2
                    optPlanNumber1.Checked = True
                Case 3
                    optPlanNumber2.Checked = True
                Case 4
                    optPlanNumber3.Checked = True
                Case 5
                    optPlanNumber4.Checked = True
                Case 6
                    optPlanNumber5.Checked = True
                Case 7
                    optPlanNumber6.Checked = True
                Case 8
                    optPlanNumber7.Checked = True
                Case 9
                    optPlanNumber8.Checked = True
                Case 10
                    optPlanNumber9.Checked = True
                Case 11
                    optPlanNumber10.Checked = True
                Case 12
                    optPlanNumber11.Checked = True
                Case 13
                    optPlanNumber12.Checked = True
                Case 14
                    optPlanNumber13.Checked = True
                Case 15
                    optPlanNumber14.Checked = True
                Case 16
                    optPlanNumber15.Checked = True
            End Select
        Catch ex As Exception
        Finally
            mbSelectingPlanNumber = False
        End Try
    End Sub

    ''' <summary>
    ''' プログラムの保存場所が外部か
    ''' </summary>
    Private Function IsExternalStorage() As Boolean
        ' The result is passed to StartProgram to choose where the program runs from. It is True
        ' only while ExternalStorageTabPage is the selected page.
        Return PlanTargetTabControl.SelectedTab.Equals(ExternalStorageTabPage)
    End Function

    ''' <summary>
    ''' コントロールボタンの有効/無効制御
    ''' </summary>
    Private Sub UpdateControls()
        ' bInner defaults to True. On a parameter tab, where the storage target does not apply,
        ' cmdWriteToDevice therefore depends only on the online state. On the program tab, writing
        ' is allowed only when internal storage is selected.
        Dim bInner As Boolean = True
        Dim bOnline As Boolean
        ' bPlan starts as "program tab selected". It is narrowed further at the end before it
        ' drives the plan number buttons.
        Dim bPlan As Boolean = EditTabControl.SelectedTab.Equals(PlanTabPage)
        If bPlan Then
            bInner = PlanTargetTabControl.SelectedTab.Equals(InnerStorageTabPage)
        End If
        bOnline = False
        ' With no device, every device command is disabled, whatever the tab or caption.
        If AppState.Device Is Nothing Then
            bOnline = False
            cmdWriteToDevice.Enabled = False
            cmdReadFromDevice.Enabled = False
            cmdStartPlan.Enabled = False
            cmdPause.Enabled = False
            cmdConnectTest.Enabled = False
            cmdDeviceConfig.Enabled = False
            cmdAxesSetting.Enabled = False
            cmdRemote.Enabled = False
            cmdTerminal.Enabled = False
            cmdInit.Enabled = False
            chkPlanStep.Enabled = False
        Else
            ' IsOnline is read once and reused for every button below.
            bOnline = AppState.Device.IsOnline
            ' The stop caption means a program is running. Only the stop and pause buttons stay
            ' usable, and every transfer, configuration and terminal command is locked.
            If cmdStartPlan.Text = PROGRAM_STOP_BUTTON_TEXT Then
                cmdDeviceConfig.Enabled = False
                cmdAxesSetting.Enabled = False
                cmdConnectTest.Enabled = False
                cmdWriteToDevice.Enabled = False
                cmdReadFromDevice.Enabled = False
                cmdStartPlan.Enabled = True
                cmdPause.Enabled = True
                cmdRemote.Enabled = False
                cmdTerminal.Enabled = False
                cmdInit.Enabled = False
                chkPlanStep.Enabled = False
            Else
                ' Idle state. Device configuration and axis settings work even offline, the
                ' connection test needs an open port, and every command that talks to the device
                ' needs bOnline. Example: online, on the program tab, with external storage
                ' selected, gives Read and Start enabled but Write disabled. Init is also disabled
                ' there, because it is tied to the parameter tabs.
                cmdDeviceConfig.Enabled = True
                cmdAxesSetting.Enabled = True
                cmdConnectTest.Enabled = AppState.Device.IsPortOpen
                cmdWriteToDevice.Enabled = bOnline And bInner
                cmdReadFromDevice.Enabled = bOnline
                cmdStartPlan.Enabled = bPlan And bOnline
                cmdPause.Enabled = False
                cmdRemote.Enabled = bOnline
                cmdTerminal.Enabled = bOnline
                ' Not binds tighter than And, so this reads (Not bPlan) And bOnline. Parameter
                ' initialisation is offered only on a parameter tab while online.
                cmdInit.Enabled = Not bPlan And bOnline
                ' Step mode is offered only when the device is a Cp700Device.
                chkPlanStep.Enabled = bOnline And TypeOf AppState.Device Is Cp700Device
            End If
        End If
        ' Plan number buttons and the storage target tabs are usable only on the plan tab while
        ' online and no program runs.
        bPlan = bPlan And bOnline And cmdStartPlan.Text <> PROGRAM_STOP_BUTTON_TEXT
        SetPlanNumberEnabled(bPlan)
        PlanTargetTabControl.Enabled = bPlan
        ' The Edit menu works only on the program grid. It follows the selected tab alone, even
        ' when offline or while a program runs.
        mnuEdit.Enabled = EditTabControl.SelectedTab.Equals(PlanTabPage)
    End Sub

    ''' <summary>
    ''' プログラム番号ボタンの有効/無効
    ''' </summary>
    Private Sub SetPlanNumberEnabled(ByVal bEnabled As Boolean)
        ' Locks the plan buttons during transfers and runs. The transfer methods do not unlock
        ' them directly; UpdateControls later sets them again from the current state.
        optPlanNumber0.Enabled = bEnabled
        optPlanNumber1.Enabled = bEnabled
        optPlanNumber2.Enabled = bEnabled
        optPlanNumber3.Enabled = bEnabled
        optPlanNumber4.Enabled = bEnabled
        optPlanNumber5.Enabled = bEnabled
        optPlanNumber6.Enabled = bEnabled
        optPlanNumber7.Enabled = bEnabled
        optPlanNumber8.Enabled = bEnabled
        optPlanNumber9.Enabled = bEnabled
        optPlanNumber10.Enabled = bEnabled
        optPlanNumber11.Enabled = bEnabled
        optPlanNumber12.Enabled = bEnabled
        optPlanNumber13.Enabled = bEnabled
        optPlanNumber14.Enabled = bEnabled
        optPlanNumber15.Enabled = bEnabled
    End Sub

    ''' <summary>
    ''' コマンドボタンの有効/無効
    ''' </summary>
    Private Sub SetCommandButtonsEnabled(ByVal bEnabled As Boolean)
        ' Covers the device command buttons but not cmdPause or chkPlanStep. The transfer methods
        ' that call this with False do not call it again with True. Their Finally blocks call
        ' UpdateControls, which recomputes every button.
        cmdWriteToDevice.Enabled = bEnabled
        cmdReadFromDevice.Enabled = bEnabled
        cmdStartPlan.Enabled = bEnabled
        cmdConnectTest.Enabled = bEnabled
        cmdDeviceConfig.Enabled = bEnabled
        cmdAxesSetting.Enabled = bEnabled
        cmdRemote.Enabled = bEnabled
        cmdTerminal.Enabled = bEnabled
        cmdInit.Enabled = bEnabled
    End Sub

    ''' <summary>
    ''' コントローラ数に応じたパラメータタブの追加/削除
    ''' </summary>
    Private Sub UpdateParameterTabs(ByVal guestCount As Integer)
        ' Hidden guest pages are not destroyed. Their references are kept in mGuest1Tab and
        ' mGuest2Tab and added back later. A page that is selected when it is removed first hands
        ' the selection to ParamTabPage, so the selection ends on the main parameter page.
        Dim bAdded As Boolean = False
        Select Case guestCount
            Case 0
                If EditTabControl.TabPages.Contains(Guest1TabPage) Then
                    ' Storing the page before removing it is what later lets Case 1 or Case Else
                    ' add it back. Pages are re-added only from these fields.
                    mGuest1Tab = Guest1TabPage
                    If EditTabControl.SelectedTab.Equals(Guest1TabPage) Then
                        EditTabControl.SelectedTab = ParamTabPage
                    End If
                    EditTabControl.TabPages.Remove(Guest1TabPage)
                End If
                If EditTabControl.TabPages.Contains(Guest2TabPage) Then
                    mGuest2Tab = Guest2TabPage
                    If EditTabControl.SelectedTab.Equals(Guest2TabPage) Then
                        EditTabControl.SelectedTab = ParamTabPage
                    End If
                    EditTabControl.TabPages.Remove(Guest2TabPage)
                End If
            ' One guest: Guest1 is shown and Guest2 is hidden. Case Else covers two or more guests
            ' and shows both.
            Case 1
                If Not EditTabControl.TabPages.Contains(Guest1TabPage) Then
                    EditTabControl.TabPages.Add(mGuest1Tab)
                    bAdded = True
                End If
                If EditTabControl.TabPages.Contains(Guest2TabPage) Then
                    mGuest2Tab = Guest2TabPage
                    If EditTabControl.SelectedTab.Equals(Guest2TabPage) Then
                        EditTabControl.SelectedTab = ParamTabPage
                    End If
                    EditTabControl.TabPages.Remove(Guest2TabPage)
                End If
            Case Else
                If Not EditTabControl.TabPages.Contains(Guest1TabPage) Then
                    EditTabControl.TabPages.Add(mGuest1Tab)
                    bAdded = True
                End If
                If Not EditTabControl.TabPages.Contains(Guest2TabPage) Then
                    EditTabControl.TabPages.Add(mGuest2Tab)
                    bAdded = True
                End If
        End Select
        ' TabPages.Add appends at the end, so after a guest page is added the program page is
        ' moved back to the last position. If the program page was selected, the selection is
        ' parked on ParamTabPage while it is removed and restored afterwards, so the user stays on
        ' the program tab. Example: pages ordered parameters, program become parameters, Guest1,
        ' program after Guest1 is added.
        If bAdded Then
            'プログラムタブを最後に並べ直す
            Dim bSelected As Boolean = False
            If EditTabControl.SelectedTab.Equals(PlanTabPage) Then
                EditTabControl.SelectedTab = ParamTabPage
                bSelected = True
            End If
            EditTabControl.TabPages.Remove(PlanTabPage)
            EditTabControl.TabPages.Add(PlanTabPage)
            If bSelected Then
                EditTabControl.SelectedTab = PlanTabPage
            End If
        End If
    End Sub

    ''' <summary>
    ''' 選択中タブのデータグリッドを取得
    ''' </summary>
    Private Function GetCurrentDataGridView() As DataGridView
        ' Maps the selected page to its grid and returns Nothing for any other page. HasEmptyMemsw
        ' checks for Nothing; mnuFile_DropDownOpening relies on its own Catch instead.
        If EditTabControl.SelectedTab.Equals(ParamTabPage) Then
            Return MEMSWDataGridView1
        ElseIf EditTabControl.SelectedTab.Equals(Guest1TabPage) Then
            Return MEMSWDataGridView2
        ElseIf EditTabControl.SelectedTab.Equals(Guest2TabPage) Then
            Return MEMSWDataGridView3
        ElseIf EditTabControl.SelectedTab.Equals(PlanTabPage) Then
            Return PlanDataGridView
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' 選択中タブのパラメータ管理オブジェクトを取得
    ''' </summary>
    Private Function GetCurrentMemsw() As MemswGrid
        ' Returns Nothing on the program tab. When mnuFileOpen_Click loads a parameter file, it
        ' first moves off the program tab before calling this.
        If EditTabControl.SelectedTab.Equals(ParamTabPage) Then
            Return mMEMSW
        ElseIf EditTabControl.SelectedTab.Equals(Guest1TabPage) Then
            Return mGuest1Memsw
        ElseIf EditTabControl.SelectedTab.Equals(Guest2TabPage) Then
            Return mGuest2Memsw
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' プログラムデータの入力チェック
    ''' </summary>
    Private Function HasPlanError() As Boolean
        ' col and msg are ByRef outputs of HasArcError, set up here and reused across rows; they
        ' matter only for the row that fails. An empty grid passes at once.
        Dim col As Integer = 0
        Dim msg As String = ""
        For row As Integer = 0 To PlanDataGridView.RowCount - 1
            ' HasArcError returns True when the row has an error. col and msg are filled for that
            ' row. The check stops at the first bad row and focuses its cell.
            If mPlan.HasArcError(row, col, msg) Then
                MsgBox(msg, MsgBoxStyle.Exclamation)
                ' Moving CurrentCell to that column and row and focusing the grid puts the user on
                ' the failing cell. tbsEditTarget_Deselecting uses this check to keep the program
                ' tab open until the row is fixed.
                PlanDataGridView.CurrentCell = PlanDataGridView(col, row)
                PlanDataGridView.Focus()
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' プログラムサイズのチェック
    ''' </summary>
    Private Function IsPlanTooLarge() As Boolean
        ' The size is measured by writing the grid to a fixed temporary file with SaveToFile and
        ' subtracting the length of AppState.PlanMarker plus two more bytes. Example: a 5,010-byte
        ' file with an 8-character marker counts as 5,000 bytes. It is reported only if that
        ' exceeds GetProgramSizeLimit for the selected plan number.
        Try
            ' GetPlanNumber may prompt the user when no plan button is checked. The limit is
            ' looked up for the number it returns.
            Dim planNo As Integer = GetPlanNumber()
            Dim maxSize As Integer = CType(AppState.Device, IPlanTable).GetProgramSizeLimit(planNo)
            Dim tempFile As String = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.Temp, "~cp700prog.tmp")
            If mPlan.SaveToFile(tempFile) Then
                Dim size As Long = FileLen(tempFile) - (AppState.PlanMarker.Length + 2)
                If size > maxSize Then
                    ' The {0:#,0} format adds thousands separators, so 12345 is shown as 12,345.
                    Dim msg As String = My.Resources.ResourceStrings.ProgramFileSizeError & vbCrLf & String.Format("size：{0:#,0} bytes", size) & vbCrLf & String.Format("max_size：{0:#,0} bytes", maxSize)
                    MsgBox(msg, MsgBoxStyle.Exclamation)
                    Return True
                End If
                Return False
            End If
            MsgBox(mPlan.ErrorMessage, MsgBoxStyle.Exclamation)
            Return False
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " IsSizeErr", ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' プログラムをコントローラへ書込
    ''' </summary>
    Private Sub WritePlanToDevice()
        ' The checks run in a fixed order: row errors, then size, then the device's busy state,
        ' and only then are the buttons locked and the plan sent. Every early Return still goes
        ' through Finally, which clears StopRequested, resets the cursor and recomputes the
        ' buttons.
        Try
            If PlanDataGridView.RowCount > 0 Then
                If HasPlanError() Then
                    Return
                End If
                If IsPlanTooLarge() Then
                    Return
                End If
                Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
                ' While the controller is busy, nothing is sent.
                If device.IsBusy() Then
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.StcBusy
                    Return
                End If
                ' StopRequested is cleared before the transfer so that a stop raised during
                ' WriteProgram can be detected afterwards. Finally clears it again so a leftover
                ' request does not affect the next command.
                AppState.StopRequested = False
                Cursor.Current = Cursors.WaitCursor
                SetCommandButtonsEnabled(False)
                SetPlanNumberEnabled(False)
                ' The program text is built after the buttons are locked. If building it throws,
                ' the Catch reports the error and Finally's UpdateControls unlocks the buttons.
                Dim planText As String = mPlan.ToPlanText()
                MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramWriting
                ' GetPlanNumber is evaluated again here and may prompt if no plan button is
                ' checked. A True result with StopRequested set means the transfer ended early at
                ' the user's request. False appends the device's ErrorMessage to the failure text.
                If device.WriteProgram(GetPlanNumber(), planText) Then
                    If AppState.StopRequested Then
                        MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramWriteCancel
                    Else
                        MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramWriteOk
                    End If
                Else
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramWriteNg & device.ErrorMessage
                End If
            Else
                MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramWriteNoDataError
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " WritePlanToDevice", ex)
            MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramWriteNg
        Finally
            AppState.StopRequested = False
            Cursor.Current = Cursors.Default
            UpdateControls()
        End Try
    End Sub

    ''' <summary>
    ''' プログラムをコントローラから読込
    ''' </summary>
    Private Sub ReadPlanFromDevice()
        ' There is no row check on this path, because reading replaces the grid. The busy check,
        ' StopRequested handling and button locking match the write path, and Finally restores the
        ' buttons.
        Try
            If AppState.Device Is Nothing Then
                Return
            End If
            Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
            If device.IsBusy() Then
                MessageStatusLabel.Text = My.Resources.ResourceStrings.StcBusy
                Return
            End If
            ' GetTempFileName creates an empty file with a unique name. Only the external read
            ' uses it, but it is deleted after either kind of read.
            Dim tempFile As String = My.Computer.FileSystem.GetTempFileName()
            AppState.StopRequested = False
            Cursor.Current = Cursors.WaitCursor
            SetCommandButtonsEnabled(False)
            SetPlanNumberEnabled(False)
            MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramReading
            Dim planData As String
            ' The storage tab picks the source. An internal read gets just the plan number; an
            ' external read is also given the temporary file path.
            If PlanTargetTabControl.SelectedTab.Equals(InnerStorageTabPage) Then
                planData = device.ReadProgram(GetPlanNumber())
            Else
                planData = device.ReadExternalProgram(GetPlanNumber(), tempFile)
            End If
            ' The text is read; the temp file is not needed any more.
            My.Computer.FileSystem.DeleteFile(tempFile)
            ' A stop request takes priority over any data received. Empty text counts as a
            ' failure: DisplayPlanData gets an empty string and the device's ErrorMessage is
            ' shown.
            If AppState.StopRequested Then
                MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramReadCancel
            ElseIf planData.Length > 0 Then
                If mPlan.DisplayPlanData(planData) Then
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramReadOk
                Else
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramReadNg & mPlan.ErrorMessage
                End If
            Else
                mPlan.DisplayPlanData("")
                MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramReadNg & device.ErrorMessage
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " ReadPlanFromDevice", ex)
            MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramReadNg
        Finally
            AppState.StopRequested = False
            Cursor.Current = Cursors.Default
            UpdateControls()
        End Try
    End Sub

    ''' <summary>
    ''' プログラム実行開始
    ''' </summary>
    Private Sub StartPlan()
        ' The form switches to running mode before StartProgram is called. UpdateControls and
        ' cmdStartPlan_Click both read the caption on cmdStartPlan as the running state, so the
        ' next click on that button goes to StopPlan.
        Try
            Dim bStep As Boolean
            Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
            If device.IsBusy() Then
                MessageStatusLabel.Text = My.Resources.ResourceStrings.StcBusy
                Return
            End If
            bStep = chkPlanStep.Checked
            Cursor.Current = Cursors.WaitCursor
            cmdStartPlan.Text = PROGRAM_STOP_BUTTON_TEXT
            ' In step mode the pause button becomes the next-line button. cmdPause_Click chooses
            ' its action by this caption.
            If bStep Then
                cmdPause.Text = PROGRAM_STEP_BUTTON_TEXT
            End If
            cmdPause.Enabled = True
            cmdWriteToDevice.Enabled = False
            cmdReadFromDevice.Enabled = False
            cmdInit.Enabled = False
            cmdConnectTest.Enabled = False
            cmdDeviceConfig.Enabled = False
            cmdAxesSetting.Enabled = False
            cmdRemote.Enabled = False
            cmdTerminal.Enabled = False
            chkPlanStep.Enabled = False
            EditTabControl.Enabled = False
            PlanTargetTabControl.Enabled = False
            SetPlanNumberEnabled(False)
            MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramRunning
            ' DoEvents lets the form repaint the disabled controls and the running status before
            ' the synchronous StartProgram call runs on the UI thread.
            Application.DoEvents()
            ' If the device refuses to start, FinishPlan undoes every change above and uses the
            ' device's error message as the status.
            If Not device.StartProgram(GetPlanNumber(), IsExternalStorage(), bStep) Then
                FinishPlan(device.ErrorMessage)
                Return
            End If
            ' After a one-second pause, Timer1 starts polling at the interval in
            ' My.Settings.PROGRAM_QUERY_TIME. From here Timer1_Tick follows the run until
            ' FinishPlan.
            System.Threading.Thread.Sleep(1000)
            Timer1.Interval = My.Settings.PROGRAM_QUERY_TIME
            Timer1.Enabled = True
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " StartPlan", ex)
            MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramRunNg
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' プログラム実行中止
    ''' </summary>
    Private Sub StopPlan()
        ' On Error Resume Next ensures FinishPlan runs and the form returns to idle even if
        ' StopProgram or SetEnabled fails.
        On Error Resume Next
        Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
        device.StopProgram()
        device.SetEnabled(False, False)
        FinishPlan(My.Resources.ResourceStrings.ProgramRunCancel)
    End Sub

    ''' <summary>
    ''' プログラム一時停止
    ''' </summary>
    Private Sub PausePlan()
        ' The caption is the only record of the paused state. Because of it, cmdPause_Click sends
        ' the next click to ResumePlan.
        Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
        device.PauseProgram()
        cmdPause.Text = PROGRAM_RESUME_BUTTON_TEXT
    End Sub

    ''' <summary>
    ''' プログラム再開
    ''' </summary>
    Private Sub ResumePlan()
        Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
        ' Restores the pause caption, so the next click pauses again.
        device.ResumeProgram()
        cmdPause.Text = PROGRAM_PAUSE_BUTTON_TEXT
    End Sub

    ''' <summary>
    ''' プログラムのステップ実行（次の行）
    ''' </summary>
    Private Sub StepPlan()
        ' The step caption stays for the whole run in step mode, so each click advances one line.
        ' A failure is shown in a message box but does not end the run, which Timer1_Tick keeps
        ' watching.
        Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
        If Not device.StepProgram() Then
            MsgBox(device.ErrorMessage, MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' 全パラメータの表示
    ''' </summary>
    Private Function DisplayAllMemsw(ByVal device As IPlanTable, ByRef errMsg As String) As Boolean
        ' Fills each visible parameter grid and gathers every failure instead of stopping at the
        ' first. The first failure overwrites errMsg and later ones are appended, each followed by
        ' a space. The result is True only if all the grids succeeded. Guest grids are filled only
        ' while their page is in EditTabControl.
        Dim bOK As Boolean = True
        If Not mMEMSW.DisplayMemsw(device) Then
            errMsg = mMEMSW.LastError & " "
            bOK = False
        End If
        If EditTabControl.TabPages.Contains(Guest1TabPage) AndAlso Not mGuest1Memsw.DisplayMemsw(device.GetUnit(1)) Then
            errMsg = errMsg & mGuest1Memsw.LastError & " "
            bOK = False
        End If
        If EditTabControl.TabPages.Contains(Guest2TabPage) AndAlso Not mGuest2Memsw.DisplayMemsw(device.GetUnit(2)) Then
            errMsg = errMsg & mGuest2Memsw.LastError & " "
            bOK = False
        End If
        Return bOK
    End Function

    ''' <summary>
    ''' パラメータの未入力チェック
    ''' </summary>
    Private Function HasEmptyMemsw() As Boolean
        ' Checks the grid of the selected page. Both callers use it only when a parameter tab is
        ' selected.
        Dim dgv As DataGridView = GetCurrentDataGridView()
        If dgv Is Nothing Then
            Return False
        End If
        Dim value As String = ""
        For row As Integer = 0 To dgv.RowCount - 1
            ' CStr turns a Nothing cell value into an empty string, so an unset cell counts as
            ' empty just like a blank one. The first empty row is selected and focused.
            value = CStr(dgv(MemswGrid.ValueColumn, row).Value)
            If value.Length = 0 Then
                MsgBox(My.Resources.ResourceStrings.MemswEmptyError, MsgBoxStyle.Exclamation)
                dgv.CurrentCell = dgv(MemswGrid.ValueColumn, row)
                dgv.Focus()
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' パラメータをコントローラから読込
    ''' </summary>
    Private Sub ReadMEMSWFromDevice()
        ' Called by the read button and after a confirmed stage selection. Unlike the program
        ' transfers, it does not lock the command buttons and does not call UpdateControls at the
        ' end.
        Try
            Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
            If device.IsBusy() Then
                MessageStatusLabel.Text = My.Resources.ResourceStrings.StcBusy
                Return
            End If
            Cursor.Current = Cursors.WaitCursor
            MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswReading
            ' Parameters are shown only when ReadParameters succeeds. Otherwise the device error is
            ' reported and the grids are left as they were.
            If device.ReadParameters() Then
                Dim msg As String = ""
                If DisplayAllMemsw(device, msg) Then
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswReadOk
                Else
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswReadNg & " " & msg
                End If
            Else
                MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswReadNg & " " & device.ErrorMessage
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " ReadMEMSWFromDevice", ex)
            MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswReadNg
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' パラメータをコントローラへ書込
    ''' </summary>
    Private Sub WriteMEMSWToDevice()
        ' The empty-value check comes before the busy check, so the user fixes the grid before the
        ' device is touched.
        Try
            If HasEmptyMemsw() Then
                Return
            End If
            Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
            If device.IsBusy() Then
                MessageStatusLabel.Text = My.Resources.ResourceStrings.StcBusy
                Return
            End If
            Cursor.Current = Cursors.WaitCursor
            ' Grid values are copied into the device object, and into its slices for visible guest
            ' tabs, before WriteParameters is called. The result of that call decides the status message.
            mMEMSW.ExportValues(device)
            If EditTabControl.TabPages.Contains(Guest1TabPage) Then
                mGuest1Memsw.ExportValues(device.GetUnit(1))
            End If
            If EditTabControl.TabPages.Contains(Guest2TabPage) Then
                mGuest2Memsw.ExportValues(device.GetUnit(2))
            End If
            MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswWriting
            If device.WriteParameters() Then
                MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswWriteOk
            Else
                MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswWriteNg & device.ErrorMessage
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " WriteMEMSWToDevice", ex)
            MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswWriteNg
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' コントローラのパラメータ初期化
    ''' </summary>
    Private Sub InitMEMSW()
        ' Runs only after the user confirms in cmdInit_Click. The buttons are locked during the
        ' call and recomputed in Finally.
        Try
            Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
            If device.IsBusy() Then
                MessageStatusLabel.Text = My.Resources.ResourceStrings.StcBusy
                Return
            End If
            Cursor.Current = Cursors.WaitCursor
            SetCommandButtonsEnabled(False)
            MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswInitializing
            ' After InitializeParameters succeeds, the grids are refilled from the device so they show the
            ' initialized values.
            If device.InitializeParameters() Then
                Dim msg As String = ""
                If DisplayAllMemsw(device, msg) Then
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswInitializeOk
                Else
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswInitializeNg & " " & msg
                End If
            Else
                MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswInitializeNg & " " & device.ErrorMessage
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " InitMEMSW", ex)
            MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswInitializeNg
        Finally
            Cursor.Current = Cursors.Default
            UpdateControls()
        End Try
    End Sub

    ''' <summary>
    ''' Menu states are computed each time the File menu opens. Save As needs at least one row in
    ''' the current grid. ROM writing needs the device online and cmdConnectTest enabled, which in
    ''' turn needs an open port and no running program. If an exception occurs, for example on a
    ''' page with no grid, the Catch leaves the remaining items as they were.
    ''' </summary>
    Private Sub mnuFile_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFile.DropDownOpening
        Try
            mnuFileSaveAs.Enabled = GetCurrentDataGridView().RowCount > 0
            If AppState.Device Is Nothing Then
                mnuFileWriteROMData.Enabled = False
            Else
                mnuFileWriteROMData.Enabled = AppState.Device.IsOnline And cmdConnectTest.Enabled
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The selected tab only chooses which dialog to show. The file's kind is decided by its first
    ''' line: a line containing AppState.MemswMarker loads parameters, one containing
    ''' AppState.PlanMarker loads a program, and anything else is rejected. The tab is switched to
    ''' match before loading.
    ''' </summary>
    Private Sub mnuFileOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        Try
            Dim enc As System.Text.Encoding
            Dim fileName As String = ""
            If EditTabControl.SelectedTab.Equals(PlanTabPage) Then
                fileName = ShowPlanFileDialog(dlgFileOpen)
            Else
                fileName = ShowConfigFileDialog(dlgFileOpen)
            End If
            If fileName.Length = 0 Then
                Return
            End If
            Cursor.Current = Cursors.WaitCursor
            'ファイルの1行目で種類を判定する
            Dim firstLine As String = ""
            ' Files are read as Shift_JIS text, and only the first line is read here; the loaders
            ' get the file name and read it themselves. Peek guards against an empty file, which
            ' leaves firstLine empty and ends with the unknown-format message.
            enc = System.Text.Encoding.GetEncoding("shift_jis")
            Using reader As New System.IO.StreamReader(fileName, enc)
                If reader.Peek() >= 0 Then
                    firstLine = reader.ReadLine()
                End If
                reader.Close()
            End Using
            ' The parameter marker is tested first, so a first line containing both markers counts
            ' as parameters. A parameter file opened from a guest tab loads into that guest's
            ' grid.
            If InStr(firstLine, AppState.MemswMarker) > 0 Then
                If EditTabControl.SelectedTab.Equals(PlanTabPage) Then
                    EditTabControl.SelectedTab = ParamTabPage
                End If
                Dim memsw As MemswGrid = GetCurrentMemsw()
                If memsw.LoadFromFile(fileName) Then
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswFileReadOk
                Else
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswFileReadNg & memsw.LastError
                End If
                UpdateControls()
            ElseIf InStr(firstLine, AppState.PlanMarker) > 0 Then
                If Not EditTabControl.SelectedTab.Equals(PlanTabPage) Then
                    EditTabControl.SelectedTab = PlanTabPage
                End If
                MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramFileReading
                ' Refresh paints the reading status before LoadFromFile runs.
                Me.Refresh()
                If mPlan.LoadFromFile(fileName) Then
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramFileReadOk
                Else
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramFileReadNg & mPlan.ErrorMessage
                End If
                UpdateControls()
            Else
                MessageStatusLabel.Text = My.Resources.ResourceStrings.SystemUnknownFileFormatError
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " mnuFileOpen_Click", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Saves the data of the selected page; on a parameter page that is whichever parameter grid is
    ''' showing. Failures appear both in a message box and in the status bar.
    ''' </summary>
    Private Sub mnuFileSaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Click
        Try
            Dim fileName As String = ""
            If EditTabControl.SelectedTab.Equals(PlanTabPage) Then
                fileName = ShowPlanFileDialog(dlgFileSave)
            Else
                fileName = ShowConfigFileDialog(dlgFileSave)
            End If
            If fileName.Length = 0 Then
                Return
            End If
            Cursor.Current = Cursors.WaitCursor
            If EditTabControl.SelectedTab.Equals(PlanTabPage) Then
                If mPlan.SaveToFile(fileName) Then
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.FileSaveOk
                Else
                    MsgBox(mPlan.ErrorMessage, MsgBoxStyle.Exclamation)
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.FileSaveNg & " " & mPlan.ErrorMessage
                End If
            Else
                Dim memsw As MemswGrid = GetCurrentMemsw()
                If memsw.SaveToFile(fileName) Then
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.FileSaveOk
                Else
                    MsgBox(memsw.LastError, MsgBoxStyle.Exclamation)
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.FileSaveNg & " " & memsw.LastError
                End If
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " mnuFileSaveAs_Click", ex)
            MessageStatusLabel.Text = My.Resources.ResourceStrings.FileSaveNg
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Firmware update path. Any confirmation result other than Cancel continues. Then a ROM file
    ''' is picked and the whole form is disabled while UpdateFirmware runs. The completion form
    ''' appears only on success without a stop request; after a stop nothing is shown.
    ''' </summary>
    Private Sub mnuFileWriteROMData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileWriteROMData.Click
        Try
            Dim device As IPlanTable
            Dim fileName As String
            Using dlg As New ConfirmationForm()
                If dlg.ShowDialog() = DialogResult.Cancel Then
                    Return
                End If
            End Using
            fileName = ShowRomFileDialog(dlgFileOpen)
            If fileName.Length = 0 Then
                Return
            End If
            device = CType(AppState.Device, IPlanTable)
            AppState.StopRequested = False
            Cursor.Current = Cursors.WaitCursor
            ' Disabling the form blocks all input during the update. The Catch and the Finally
            ' both re-enable it, so it does not stay disabled after an exception.
            Me.Enabled = False
            If device.UpdateFirmware(fileName) Then
                If Not AppState.StopRequested Then
                    ' The cursor is reset before the modal completion form so that form does not
                    ' show the wait cursor.
                    Cursor.Current = Cursors.Default
                    Using frm As New FirmwareUpdateCompleteForm()
                        frm.ShowDialog(Me)
                    End Using
                End If
            Else
                MsgBox(device.ErrorMessage, MsgBoxStyle.Exclamation)
            End If
            AppState.StopRequested = False
        Catch ex As Exception
            If Not Me.Enabled Then
                Me.Enabled = True
            End If
            FormHelpers.ShowError(Me.Name & " mnuFileWriteROMData_Click", ex)
            AppState.StopRequested = False
        Finally
            If Not Me.Enabled Then
                Me.Enabled = True
            End If
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The menu item and the quit button both just call Close, so Form_FormClosing can still refuse
    ''' while the device is busy.
    ''' </summary>
    Private Sub mnuFileQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileQuit.Click, cmdQuit.Click
        Close()
    End Sub

    ''' <summary>
    ''' With no device, or with cmdConnectTest disabled (port closed or a program running), the
    ''' whole Device menu is disabled. Otherwise there are three cases: online and busy disables
    ''' every item; online and idle enables them all, the connection test depending on the port;
    ''' offline leaves only the connection test, device configuration and axis settings.
    ''' </summary>
    Private Sub mnuDevice_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDevice.DropDownOpening
        ' If a device query such as IsBusy fails, execution moves to the next statement, so some
        ' items may keep their previous state.
        On Error Resume Next
        If AppState.Device Is Nothing OrElse Not cmdConnectTest.Enabled Then
            mnuDeviceConnectTest.Enabled = False
            mnuDeviceRemote.Enabled = False
            mnuDeviceDeviceConfig.Enabled = False
            mnuDeviceAxesSetting.Enabled = False
            mnuDeviceAutoConfig.Enabled = False
            mnuDeviceTerminal.Enabled = False
            Return
        End If
        If AppState.Device.IsOnline Then
            Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
            If device.IsBusy() Then
                mnuDeviceConnectTest.Enabled = False
                mnuDeviceRemote.Enabled = False
                mnuDeviceDeviceConfig.Enabled = False
                mnuDeviceAxesSetting.Enabled = False
                mnuDeviceAutoConfig.Enabled = False
                mnuDeviceTerminal.Enabled = False
            Else
                mnuDeviceConnectTest.Enabled = AppState.Device.IsPortOpen
                mnuDeviceRemote.Enabled = True
                mnuDeviceDeviceConfig.Enabled = True
                mnuDeviceAxesSetting.Enabled = True
                ' Stage selection depends on HasParameters and is offered only while online and not
                ' busy.
                mnuDeviceAutoConfig.Enabled = device.HasParameters()
                mnuDeviceTerminal.Enabled = True
            End If
        Else
            mnuDeviceConnectTest.Enabled = AppState.Device.IsPortOpen
            mnuDeviceRemote.Enabled = False
            mnuDeviceDeviceConfig.Enabled = True
            mnuDeviceAxesSetting.Enabled = True
            mnuDeviceAutoConfig.Enabled = False
            mnuDeviceTerminal.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Ok and Interlock both count as connected; Interlock also shows the device's message. Any
    ''' other code shows the error in a message box and in the status bar. UpdateControls runs after
    ''' every result so the buttons follow the new online state.
    ''' </summary>
    Private Sub mnuDeviceConnectTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeviceConnectTest.Click, cmdConnectTest.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim result As IPlanTable.ResultCode
            Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
            result = device.TestConnection()
            Select Case result
                Case IPlanTable.ResultCode.Ok, IPlanTable.ResultCode.Interlock
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.DeviceConnectTestOk
                    If mbLoading Then
                        '起動後初回の接続ではパラメータを読込む
                        Dim msg As String
                        If device.ReadParameters() Then
                            ' The first-connection load is treated as done only when ReadParameters
                            ' succeeds and HasParameters is True. Otherwise mbLoading stays True, and
                            ' the next connection test tries the parameter read again.
                            mbLoading = Not device.HasParameters()
                        End If
                        ' The guest tabs are rebuilt from the guest count the device reports, and
                        ' all visible grids are refilled even when ReadParameters failed. Any
                        ' DisplayAllMemsw failure is shown in a message box.
                        UpdateParameterTabs(device.GetGuestCount())
                        msg = ""
                        If Not DisplayAllMemsw(device, msg) Then
                            MsgBox(msg)
                        End If
                        ' If the flag is still True, no parameters were obtained, and the status
                        ' text asks the user to retry the connection test.
                        If mbLoading Then
                            MessageStatusLabel.Text = My.Resources.ResourceStrings.MemswReadNg & My.Resources.ResourceStrings.DeviceConnectTestRetry & device.ErrorMessage
                        End If
                    End If
                    If result = IPlanTable.ResultCode.Interlock Then
                        MsgBox(device.ErrorMessage, MsgBoxStyle.Exclamation)
                    End If
                Case Else
                    MsgBox(device.ErrorMessage, MsgBoxStyle.Exclamation)
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.DeviceConnectTestFailed & device.ErrorMessage
            End Select
            UpdateControls()
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " mnuDeviceConnectTest_Click", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The check marks are recomputed from the current device each time the menu opens. Any device
    ''' that is not a Cp700Device, Nothing included, gets Cp310MenuItem checked.
    ''' </summary>
    Private Sub mnuDeviceDeviceModels_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeviceModelsMenu.DropDownOpening
        Try
            If TypeOf AppState.Device Is Cp700Device Then
                Dim cp700 As Cp700Device = CType(AppState.Device, Cp700Device)
                ' GetGuestCount counts guest units: 0 means one controller, 1 means two, and more means
                ' three.
                Select Case cp700.GetGuestCount()
                    Case 0
                        Cp700MenuItem.Checked = True
                        Cp700x2MenuItem.Checked = False
                        Cp700x3MenuItem.Checked = False
                    Case 1
                        Cp700MenuItem.Checked = False
                        Cp700x2MenuItem.Checked = True
                        Cp700x3MenuItem.Checked = False
                    Case Else
                        Cp700MenuItem.Checked = False
                        Cp700x2MenuItem.Checked = False
                        Cp700x3MenuItem.Checked = True
                End Select
                Cp310MenuItem.Checked = False
            Else
                Cp700MenuItem.Checked = False
                Cp700x2MenuItem.Checked = False
                Cp700x3MenuItem.Checked = False
                Cp310MenuItem.Checked = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the model that is already checked leaves the device alone. Choosing a different one
    ''' calls AppState.SelectDevice and, for two or three controllers, sets the guest count on the
    ''' new Cp700Device. guestCount stays 0 for a single controller and for Cp310MenuItem.
    ''' </summary>
    Private Sub mnuDeviceDeviceModelItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Cp700MenuItem.Click, Cp700x2MenuItem.Click, Cp700x3MenuItem.Click, Cp310MenuItem.Click
        Try
            Dim bChanged As Boolean = False
            Dim cp700 As Cp700Device
            Dim guestCount As Integer = 0
            cp700 = Nothing
            If sender.Equals(Cp700MenuItem) Then
                If Not Cp700MenuItem.Checked Then
                    AppState.SelectDevice("CP-700")
                    bChanged = True
                End If
            ElseIf sender.Equals(Cp700x2MenuItem) Then
                If Not Cp700x2MenuItem.Checked Then
                    AppState.SelectDevice("CP-700")
                    cp700 = CType(AppState.Device, Cp700Device)
                    ' SetGuestCount takes the number of guest units: 1 for two controllers in
                    ' total, 2 for three.
                    cp700.SetGuestCount(1)
                    bChanged = True
                    guestCount = 1
                End If
            ElseIf sender.Equals(Cp700x3MenuItem) Then
                If Not Cp700x3MenuItem.Checked Then
                    AppState.SelectDevice("CP-700")
                    cp700 = CType(AppState.Device, Cp700Device)
                    cp700.SetGuestCount(2)
                    bChanged = True
                    guestCount = 2
                End If
            ElseIf sender.Equals(Cp310MenuItem) AndAlso Not Cp310MenuItem.Checked Then
                AppState.SelectDevice("CP-310")
                bChanged = True
            End If
            ' After a change, the guest tabs follow guestCount. The main parameter grid is rebuilt
            ' only when the device's RowCount differs from the grid's. The program grid's column
            ' groups change only while it has no rows, so existing program rows are not re-laid
            ' out here. Example: switching to three controllers with an empty program grid sets 3
            ' groups; with rows present the layout stays as it was.
            If bChanged Then
                UpdateParameterTabs(guestCount)
                Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
                If device.RowCount <> MEMSWDataGridView1.RowCount AndAlso Not mMEMSW.InitGrid(device) Then
                    MsgBox(mMEMSW.LastError)
                End If
                If PlanDataGridView.RowCount < 1 Then
                    Dim columnGroups As Integer = 1
                    If guestCount > 0 Then
                        columnGroups = 3
                    End If
                    If mPlan.ColumnGroupCount <> columnGroups Then
                        mPlan.SetColumnCount(columnGroups)
                    End If
                End If
            End If
            ' Choosing a Cp700Device clears step mode. The step check box is enabled only for that
            ' device type.
            If TypeOf AppState.Device Is Cp700Device Then
                chkPlanStep.Checked = False
            End If
            chkPlanStep.Enabled = AppState.Device IsNot Nothing And TypeOf AppState.Device Is Cp700Device
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " mnuDeviceDeviceModelItem_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The device builds its own configuration form, which is shown modally and disposed by Using.
    ''' UpdateControls then reads IsOnline and IsPortOpen again.
    ''' </summary>
    Private Sub mnuDeviceDeviceConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeviceDeviceConfig.Click, cmdDeviceConfig.Click
        Try
            If AppState.Device Is Nothing Then
                Return
            End If
            Using frm As Form = AppState.Device.CreateConfigForm()
                frm.ShowDialog(Me)
            End Using
            UpdateControls()
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " mnuDeviceDeviceConfig_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' AxesSettingForm receives the device as IPlanTable. After the form closes, the buttons are
    ''' recomputed.
    ''' </summary>
    Private Sub mnuDeviceAxesSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAxesSetting.Click, mnuDeviceAxesSetting.Click
        Try
            If AppState.Device Is Nothing Then
                Return
            End If
            Using frm As Form = New AxesSettingForm(CType(AppState.Device, IPlanTable))
                frm.ShowDialog(Me)
            End Using
            UpdateControls()
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " mnuDeviceAxesSetting_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only an OK result from StageSelectionForm triggers ReadMEMSWFromDevice, so the grids show
    ''' the parameters after the stage choice.
    ''' </summary>
    Private Sub mnuDeviceAutoConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeviceAutoConfig.Click
        Try
            If AppState.Device Is Nothing Then
                Return
            End If
            Using dlg As New StageSelectionForm(CType(AppState.Device, IPlanTable))
                If dlg.ShowDialog(Me) = DialogResult.OK Then
                    ReadMEMSWFromDevice()
                End If
            End Using
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " mnuDeviceAutoConfig_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' GetStatus is checked first: Interlock blocks the remote window and shows a warning. The
    ''' remote form is shown modeless with Show, so it is not disposed here and the main window
    ''' stays usable.
    ''' </summary>
    Private Sub mnuDeviceRemote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeviceRemote.Click, cmdRemote.Click
        Try
            If AppState.Device Is Nothing Then
                Return
            End If
            Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
            If device.GetStatus() = IPlanTable.ResultCode.Interlock Then
                MsgBox(My.Resources.ResourceStrings.StcInterlock, MsgBoxStyle.Exclamation)
                Return
            End If
            AppState.Device.CreateRemoteForm().Show()
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " mnuDeviceRemote_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The terminal form is modal and is disposed by Using when it closes.
    ''' </summary>
    Private Sub mnuDeviceTerminal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeviceTerminal.Click, cmdTerminal.Click
        Try
            If AppState.Device Is Nothing Then
                Return
            End If
            Using frm As New TerminalForm(AppState.Device)
                frm.ShowDialog(Me)
            End Using
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " mnuDeviceTerminal_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Every item except Add needs at least one program row, and the two paste items also need text
    ''' on the clipboard. If reading the clipboard fails, bClipboard stays False and the paste items
    ''' are disabled.
    ''' </summary>
    Private Sub mnuEdit_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdit.DropDownOpening
        On Error Resume Next
        Dim bClipboard As Boolean = My.Computer.Clipboard.ContainsText()
        If PlanDataGridView.RowCount > 0 Then
            mnuEditInsert.Enabled = True
            mnuEditCut.Enabled = True
            mnuEditDeleteAll.Enabled = True
            mnuEditCopy.Enabled = True
            mnuEditPaste.Enabled = bClipboard
            mnuEditInsertPaste.Enabled = bClipboard
            mnuEditJump.Enabled = True
            mnuEditRenumber.Enabled = True
        Else
            mnuEditInsert.Enabled = False
            mnuEditCut.Enabled = False
            mnuEditDeleteAll.Enabled = False
            mnuEditCopy.Enabled = False
            mnuEditPaste.Enabled = False
            mnuEditInsertPaste.Enabled = False
            mnuEditJump.Enabled = False
            mnuEditRenumber.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each item maps to a PlanGrid call. Add, Insert, Cut, Paste and Insert-paste share
    ''' ExecuteCommand with codes 0, 1, 2, 6 and 7; Delete all, Copy, Renumber and Jump have their
    ''' own methods. Every failure shows mPlan.ErrorMessage.
    ''' </summary>
    Private Sub mnuEditItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuEditAdd.Click, mnuEditInsert.Click, mnuEditCut.Click, mnuEditDeleteAll.Click, mnuEditCopy.Click,
                mnuEditPaste.Click, mnuEditInsertPaste.Click, mnuEditRenumber.Click, mnuEditJump.Click
        Try
            If mPlan Is Nothing Then
                Return
            End If
            If sender.Equals(mnuEditAdd) Then
                If Not mPlan.ExecuteCommand(0) Then
                    MsgBox(mPlan.ErrorMessage, MsgBoxStyle.Exclamation)
                End If
            ElseIf sender.Equals(mnuEditInsert) Then
                If Not mPlan.ExecuteCommand(1) Then
                    MsgBox(mPlan.ErrorMessage, MsgBoxStyle.Exclamation)
                End If
            ElseIf sender.Equals(mnuEditCut) Then
                If Not mPlan.ExecuteCommand(2) Then
                    MsgBox(mPlan.ErrorMessage, MsgBoxStyle.Exclamation)
                End If
            ElseIf sender.Equals(mnuEditDeleteAll) Then
                If Not mPlan.ClearRows() Then
                    MsgBox(mPlan.ErrorMessage, MsgBoxStyle.Exclamation)
                End If
            ElseIf sender.Equals(mnuEditCopy) Then
                If Not mPlan.CopyRowData() Then
                    MsgBox(mPlan.ErrorMessage, MsgBoxStyle.Exclamation)
                End If
            ElseIf sender.Equals(mnuEditPaste) Then
                If Not mPlan.ExecuteCommand(6) Then
                    MsgBox(mPlan.ErrorMessage, MsgBoxStyle.Exclamation)
                End If
            ElseIf sender.Equals(mnuEditInsertPaste) Then
                If Not mPlan.ExecuteCommand(7) Then
                    MsgBox(mPlan.ErrorMessage, MsgBoxStyle.Exclamation)
                End If
            ElseIf sender.Equals(mnuEditRenumber) Then
                If Not mPlan.RenumberAll() Then
                    MsgBox(mPlan.ErrorMessage, MsgBoxStyle.Exclamation)
                End If
            ElseIf sender.Equals(mnuEditJump) AndAlso Not mPlan.JumpToRow() Then
                MsgBox(mPlan.ErrorMessage, MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " mnuEditItem_Click", ex)
        End Try
    End Sub

    Private Sub mnuEditDeviceCount_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeviceCountMenu.DropDownOpening
        Try
            ' Returns without changes if Form_Load has not created mPlan.
            If mPlan Is Nothing Then
                Return
            End If
            ' ColumnGroupCount 1 checks "1台", 2 checks the hidden "2台" item, and any other value checks
            ' "2台/3台".
            Select Case mPlan.ColumnGroupCount
                Case 1
                    DeviceCount1MenuItem.Checked = True
                    DeviceCount2MenuItem.Checked = False
                    DeviceCount3MenuItem.Checked = False
                Case 2
                    DeviceCount1MenuItem.Checked = False
                    DeviceCount2MenuItem.Checked = True
                    DeviceCount3MenuItem.Checked = False
                Case Else
                    DeviceCount1MenuItem.Checked = False
                    DeviceCount2MenuItem.Checked = False
                    DeviceCount3MenuItem.Checked = True
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' DeviceCount1MenuItem sets one column group; the other two items both call SetColumnCount(3).
    ''' </summary>
    Private Sub mnuEditDeviceCountItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles DeviceCount1MenuItem.Click, DeviceCount2MenuItem.Click, DeviceCount3MenuItem.Click
        Try
            If mPlan Is Nothing Then
                Return
            End If
            If sender.Equals(DeviceCount1MenuItem) Then
                mPlan.SetColumnCount(1)
            ElseIf sender.Equals(DeviceCount2MenuItem) Then
                mPlan.SetColumnCount(3)
            ElseIf sender.Equals(DeviceCount3MenuItem) Then
                mPlan.SetColumnCount(3)
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " mnuEditDeviceCountItem_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Program file execution, servo and interpolation share one condition: online and
    ''' cmdConnectTest enabled. When enabled, their check marks show the device's current state from
    ''' TryGetServo and TryGetInterpolation. A failed query or a disabled item shows unchecked.
    ''' </summary>
    Private Sub mnuTool_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTool.DropDownOpening
        On Error Resume Next
        If AppState.Device Is Nothing Then
            mnuToolFileDo.Enabled = False
            ServoOnMenuItem.Enabled = False
            InterpolationMenuItem.Enabled = False
        Else
            mnuToolFileDo.Enabled = AppState.Device.IsOnline And cmdConnectTest.Enabled
            ServoOnMenuItem.Enabled = mnuToolFileDo.Enabled
            InterpolationMenuItem.Enabled = mnuToolFileDo.Enabled
            If ServoOnMenuItem.Enabled Then
                Dim bServoOn As Boolean
                Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
                bServoOn = False
                If device.TryGetServo(bServoOn) Then
                    ServoOnMenuItem.Checked = bServoOn
                Else
                    ServoOnMenuItem.Checked = False
                End If
            Else
                ServoOnMenuItem.Checked = False
            End If
            If InterpolationMenuItem.Enabled Then
                Dim bInterpolation As Boolean
                Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
                bInterpolation = False
                If device.TryGetInterpolation(bInterpolation) Then
                    InterpolationMenuItem.Checked = bInterpolation
                Else
                    InterpolationMenuItem.Checked = False
                End If
            Else
                InterpolationMenuItem.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' ProgramFileConfirmForm supplies the file. Any result but OK leaves fileName empty, and the
    ''' handler returns.
    ''' </summary>
    Private Sub mnuToolFileDo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToolFileDo.Click
        Try
            Dim device As IPlanTable
            Dim fileName As String = ""
            Using dlg As New ProgramFileConfirmForm()
                If dlg.ShowDialog(Me) = DialogResult.OK Then
                    fileName = dlg.SelectedFileName
                End If
            End Using
            If fileName.Length = 0 Then
                Return
            End If
            AppState.StopRequested = False
            Cursor.Current = Cursors.WaitCursor
            device = CType(AppState.Device, IPlanTable)
            ' Clearing StopRequested beforehand lets a stop during RunProgramFile show as cancelled
            ' instead of completed.
            If device.RunProgramFile(fileName) Then
                If AppState.StopRequested Then
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramRunCancel
                Else
                    MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramRunOk
                End If
            Else
                MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramRunNg & device.ErrorMessage
            End If
            AppState.StopRequested = False
        Catch ex As Exception
            AppState.StopRequested = False
            FormHelpers.ShowError(Me.Name & " mnuToolFileDo_Click", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The new state is the opposite of the check mark that mnuTool_DropDownOpening read from the
    ''' device when the menu opened. The check mark itself is not changed here; it is refreshed the
    ''' next time the menu opens.
    ''' </summary>
    Private Sub menuToolServoOnOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ServoOnMenuItem.Click
        Try
            Dim bServoOn As Boolean
            Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
            bServoOn = Not ServoOnMenuItem.Checked
            If Not device.SetServo(bServoOn) Then
                MsgBox(device.ErrorMessage, MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " menuToolServoOnOff_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same toggle rule as the servo item. Turning interpolation on first shows the
    ''' StcMsgInterpolationLimit message, and the setting is sent after the user dismisses it.
    ''' </summary>
    Private Sub mnuToolInterpolation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InterpolationMenuItem.Click
        Try
            Dim bInterpolation As Boolean
            Dim device As IPlanTable = CType(AppState.Device, IPlanTable)
            bInterpolation = Not InterpolationMenuItem.Checked
            If bInterpolation Then
                MessageBox.Show(My.Resources.ResourceStrings.StcMsgInterpolationLimit)
            End If
            If Not device.SetInterpolation(bInterpolation) Then
                MsgBox(device.ErrorMessage, MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " mnuToolInterpolation_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The version item follows cmdConnectTest, so it needs an open port and no running program.
    ''' </summary>
    Private Sub mnuHelp_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.DropDownOpening
        On Error Resume Next
        mnuHelpVersion.Enabled = cmdConnectTest.Enabled
    End Sub

    ''' <summary>
    ''' VersionDialog is shown modally and disposed by Using.
    ''' </summary>
    Private Sub mnuHelpVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelpVersion.Click
        Try
            Using dlg As New VersionDialog()
                dlg.ShowDialog(Me)
            End Using
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " mnuHelpVersion_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the selected page's data: the program tab writes the plan, any parameter tab writes
    ''' the parameters.
    ''' </summary>
    Private Sub cmdWriteToDevice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdWriteToDevice.Click
        Try
            If EditTabControl.SelectedTab.Equals(PlanTabPage) Then
                WritePlanToDevice()
            Else
                WriteMEMSWToDevice()
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " cmdWriteToDevice_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads into the selected page's data the same way: a program read on the program tab, a
    ''' parameter read on any other page.
    ''' </summary>
    Private Sub cmdReadFromDevice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReadFromDevice.Click
        Try
            If EditTabControl.SelectedTab.Equals(PlanTabPage) Then
                ReadPlanFromDevice()
            Else
                ReadMEMSWFromDevice()
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " cmdReadFromDevice_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Parameter initialisation runs only after the user answers Yes.
    ''' </summary>
    Private Sub cmdInit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInit.Click
        Try
            If MsgBox(My.Resources.ResourceStrings.MemswInitConfirm, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                InitMEMSW()
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " cmdInit_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The button toggles by caption. The execute caption starts a run; any other caption, the stop
    ''' caption set by StartPlan, stops it.
    ''' </summary>
    Private Sub cmdStartPlan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStartPlan.Click
        Try
            If cmdStartPlan.Text = PROGRAM_EXECUTE_BUTTON_TEXT Then
                StartPlan()
            Else
                StopPlan()
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " cmdStartPlan_Click", ex)
            UpdateControls()
        End Try
    End Sub

    ''' <summary>
    ''' Three-way dispatch on the caption: the step caption advances one line, the pause caption
    ''' pauses, and any other caption, the resume caption, resumes.
    ''' </summary>
    Private Sub cmdPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPause.Click
        Try
            Select Case cmdPause.Text
                Case PROGRAM_STEP_BUTTON_TEXT
                    StepPlan()
                Case PROGRAM_PAUSE_BUTTON_TEXT
                    PausePlan()
                Case Else
                    ResumePlan()
            End Select
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " cmdPause_Click", ex)
            UpdateControls()
        End Try
    End Sub

    ''' <summary>
    ''' Only the write button is updated when the storage tab changes, and only on the program tab.
    ''' External storage cannot be written from here.
    ''' </summary>
    Private Sub tbsPlanTarget_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlanTargetTabControl.SelectedIndexChanged
        Try
            If EditTabControl.SelectedTab.Equals(PlanTabPage) Then
                If PlanTargetTabControl.SelectedTab.Equals(InnerStorageTabPage) Then
                    cmdWriteToDevice.Enabled = True
                Else
                    cmdWriteToDevice.Enabled = False
                End If
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " tbsPlanTarget_SelectedIndexChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Choosing a plan number reads that program from the device at once, but only while the Read
    ''' button is enabled. CheckedChanged fires both for the button being cleared and for the one
    ''' being set, so only the newly checked sender triggers the read. Changes made by
    ''' SelectPlanNumber are ignored through mbSelectingPlanNumber.
    ''' </summary>
    Private Sub optPlanNumber_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles optPlanNumber0.CheckedChanged, optPlanNumber1.CheckedChanged, optPlanNumber2.CheckedChanged, optPlanNumber3.CheckedChanged,
                optPlanNumber4.CheckedChanged, optPlanNumber5.CheckedChanged, optPlanNumber6.CheckedChanged, optPlanNumber7.CheckedChanged,
                optPlanNumber8.CheckedChanged, optPlanNumber9.CheckedChanged, optPlanNumber10.CheckedChanged, optPlanNumber11.CheckedChanged,
                optPlanNumber12.CheckedChanged, optPlanNumber13.CheckedChanged, optPlanNumber14.CheckedChanged, optPlanNumber15.CheckedChanged
        Try
            If mbSelectingPlanNumber Then
                Return
            End If
            If CType(sender, RadioButton).Checked AndAlso cmdReadFromDevice.Enabled Then
                ReadPlanFromDevice()
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " optPlanNumber_CheckedChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each time a page becomes selected, every button is recomputed for it.
    ''' </summary>
    Private Sub tbsEditTarget_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles EditTabControl.Selected
        Try
            UpdateControls()
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " tbsEditTarget_Selected", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving a page is cancelled while its data fails validation: the program tab checks every
    ''' row, and a parameter tab checks for empty values. Both checks show a message and focus the
    ''' failing cell, so the user stays on that page with the problem selected.
    ''' </summary>
    Private Sub tbsEditTarget_Deselecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles EditTabControl.Deselecting
        Try
            If EditTabControl.SelectedTab.Equals(PlanTabPage) Then
                If HasPlanError() Then
                    e.Cancel = True
                End If
            ElseIf HasEmptyMemsw() Then
                e.Cancel = True
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " tbsEditTarget_Deselecting", ex)
        End Try
    End Sub

    ''' <summary>
    ''' mPlan may cancel the edit through e. Exceptions are swallowed, so this event shows no error
    ''' dialog.
    ''' </summary>
    Private Sub PlanDataGridView_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles PlanDataGridView.CellBeginEdit
        Try
            If mPlan IsNot Nothing Then
                mPlan.CancelInvalidEdit(e)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' mPlan gets the grid and the entered cell and adjusts the input method mode for it. Errors
    ''' are swallowed.
    ''' </summary>
    Private Sub PlanDataGridView_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PlanDataGridView.CellEnter
        Try
            If mPlan IsNot Nothing Then
                mPlan.UpdateImeMode(sender, e)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Cell painting is handed to mPlan through e. Any exception during painting is swallowed.
    ''' </summary>
    Private Sub PlanDataGridView_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles PlanDataGridView.CellPainting
        Try
            If mPlan IsNot Nothing Then
                mPlan.PaintCell(e)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' mPlan.ClearUnusedCells gets the validated cell's event arguments. Unlike the other grid
    ''' events, errors here are reported to the user.
    ''' </summary>
    Private Sub PlanDataGridView_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PlanDataGridView.CellValidated
        Try
            If mPlan IsNot Nothing Then
                mPlan.ClearUnusedCells(e)
            End If
        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " PlanDataGridView_CellValidated", ex)
        End Try
    End Sub

    ''' <summary>
    ''' If the grid is already editing with a combo box editor, BeginEdit(True) selects its content
    ''' and DroppedDown opens the list, so one click shows the choices.
    ''' </summary>
    Private Sub MEMSWDataGridView_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles MEMSWDataGridView1.CellClick, MEMSWDataGridView2.CellClick, MEMSWDataGridView3.CellClick
        Try
            'コンボボックスのセルはクリックでドロップダウンを開く
            Dim dgv As DataGridView = CType(sender, DataGridView)
            If dgv.EditingControl IsNot Nothing AndAlso TypeOf dgv.EditingControl Is DataGridViewComboBoxEditingControl Then
                dgv.BeginEdit(True)
                Dim combo As DataGridViewComboBoxEditingControl = CType(dgv.EditingControl, DataGridViewComboBoxEditingControl)
                combo.DroppedDown = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim device As IPlanTable
        Dim stepNo As Integer
        Try
            ' While the device is missing or offline a tick does nothing, and the timer keeps
            ' running until a later tick or StopPlan ends it.
            If AppState.Device IsNot Nothing AndAlso AppState.Device.IsOnline Then
                device = CType(AppState.Device, IPlanTable)
                stepNo = device.GetRunningLine()
                Select Case stepNo
                    Case Is > 0
                        MessageStatusLabel.Text = My.Resources.ResourceStrings.ProgramRunning & String.Format("　現在行: {0}", stepNo)
                        ' The row count bound means a line beyond the grid only updates the status
                        ' text.
                        If stepNo > 0 AndAlso stepNo <= PlanDataGridView.RowCount Then
                            PlanDataGridView.CurrentCell = PlanDataGridView(0, stepNo - 1)
                        End If
                    ' ProgramEndedLine marks normal completion.
                    Case ProtocolHelper.ProgramEndedLine
                        FinishPlan(My.Resources.ResourceStrings.ProgramRunOk)
                    Case Else
                        FinishPlan(My.Resources.ResourceStrings.ProgramRunOk & device.ErrorMessage)
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
