' Windows form that lets the user jog, block-move, stop, reset and home up to nine axes of an
' IPlanTable controller, and export the positions it shows. On Load it sets the window width from
' the guest count, fills parallel control arrays indexed by axis, then builds an AxisPanel over
' the position labels, unit labels and size boxes. Each per-axis handler finds its axis by looking
' the sender up in one of those arrays and forwards the call to that panel. PollTimer, handed to
' the panel, drives position refreshes through TimerTick. The coordinate button copies the
' displayed positions to the owner form's plan grid or to an open workbook, and closing is refused
' while the controller reports it is busy.
Imports System.ComponentModel

Partial Friend Class MainForm2
    Inherits Form

#Region "ボタンイベント関連初期化処理"
    ''' <summary>
    ''' WithEvents lets the Handles clause of SetPositionClick attach to these buttons' Click
    ''' events. They fill slots 3 to 8 of _setPositionButtons, after ClickButton3, ClickButton2 and
    ''' ClickButton1.
    ''' </summary>
    Private WithEvents SetPosition3Button As Button
    Private WithEvents SetPosition4Button As Button
    Private WithEvents SetPosition5Button As Button
    Private WithEvents SetPosition6Button As Button
    Private WithEvents SetPosition7Button As Button
    Private WithEvents SetPosition8Button As Button
    Friend WithEvents DirectionLabel0 As Label
    Friend WithEvents DirectionLabel1 As Label
    Friend WithEvents DirectionLabel3 As Label
    Friend WithEvents DirectionLabel2 As Label
    Friend WithEvents DirectionLabel5 As Label
    Friend WithEvents DirectionLabel4 As Label
    Friend WithEvents DirectionLabel11 As Label
    Friend WithEvents DirectionLabel10 As Label
    Friend WithEvents DirectionLabel9 As Label
    Friend WithEvents DirectionLabel8 As Label
    Friend WithEvents DirectionLabel7 As Label
    Friend WithEvents DirectionLabel6 As Label
    Friend WithEvents DirectionLabel17 As Label
    Friend WithEvents DirectionLabel16 As Label
    Friend WithEvents DirectionLabel15 As Label
    Friend WithEvents DirectionLabel14 As Label
    Friend WithEvents DirectionLabel13 As Label
    Friend WithEvents DirectionLabel12 As Label
    ''' <summary>
    ''' Slot i of every one-per-axis array belongs to axis i, so the order inside each initializer
    ''' is the axis order and must agree across all the arrays. This must run before
    ''' InitializeBlockMover, which hands three of these arrays to AxisPanel and enables controls
    ''' through the rest.
    ''' </summary>
    Private Sub InitializeControlArrays()
        ' Two labels per axis, at i * 2 and i * 2 + 1, so 18 labels cover 9 axes. The designer
        ' numbers the label pairs row by row and the axes run down the columns, hence the order.
        ' UpdateDirectionLabels writes the sign pair into each slot.
        _directionLabels = New Label() {Me.DirectionLabel0, DirectionLabel1, DirectionLabel6, DirectionLabel7, DirectionLabel12, DirectionLabel13, DirectionLabel2, DirectionLabel3, DirectionLabel8, DirectionLabel9, DirectionLabel14, DirectionLabel15, DirectionLabel4, DirectionLabel5, DirectionLabel10, DirectionLabel11, DirectionLabel16, DirectionLabel17}
        ' Both arrays hold one label per axis, nine each. OutputXyzClick reads the numbers from
        ' _positionLabels, and AxisPanel receives both arrays.
        _positionLabels = New Label() {Me.DisplayLabel6, DisplayLabel3, DisplayLabel2, DisplayLabel8, DisplayLabel10, DisplayLabel12, StatusLabel02, StatusLabel04, StatusLabel06}
        _unitLabels = New Label() {Me.DisplayLabel5, DisplayLabel4, DisplayLabel1, DisplayLabel7, DisplayLabel9, DisplayLabel11, StatusLabel01, StatusLabel03, StatusLabel05}
        ' SizeValidating and SizeValidated find the axis with Array.IndexOf on this array, so a
        ' box placed in the wrong slot would be read as another axis.
        _blockMoveSizeTextBoxes = New TextBox() {Me.ValidatedTextBox4, ValidatedTextBox3, ValidatedTextBox2, ValidatedTextBox1, InputBox1, InputBox2, InputTextBox01, InputTextBox02, InputTextBox03}
        '-- ボタン配列の初期化
        _resetButtons = New Button() {Me.ClickButton30, ClickButton19, ClickButton18, ClickButton12, ActionButton7, ActionButton13, ClickButton06, ClickButton122, ClickButton182}
        ' Each click handler searches its own button array with Array.IndexOf and passes the slot
        ' it finds straight on as the axis index.
        _returnHButtons = New Button() {Me.ClickButton28, ClickButton21, ClickButton16, ClickButton10, ActionButton5, ActionButton11, ClickButton04, ClickButton102, ClickButton162}
        _returnRButtons = New Button() {Me.ClickButton29, ClickButton20, ClickButton17, ClickButton11, ActionButton6, ActionButton12, ClickButton05, ClickButton112, ClickButton172}
        _stopButtons = New Button() {Me.ClickButton25, ClickButton24, ClickButton13, ClickButton7, ActionButton2, ActionButton8, ClickButton01, ClickButton07, ClickButton132}
        ' Two buttons per axis: even slot 2i moves axis i forward and odd slot 2i+1 moves it
        ' backward, as BlockMoveClick decodes with Mod 2 and integer division. Example:
        ' ActionButton3 sits in slot 9, giving axis index 4 and the backward direction.
        _blockMoveButtons = New Button() {Me.ClickButton27, ClickButton26, ClickButton22, ClickButton23, ClickButton15, ClickButton14, ClickButton9, ClickButton8, ActionButton4, ActionButton3, ActionButton10, ActionButton9, ClickButton03, ClickButton02, ClickButton09, ClickButton08, ClickButton152, ClickButton142}
        ' Four buttons per axis, 36 in all. Slot 4i+j becomes axis i and sub-index j (0 to 3) in
        ' StartMove. Example: PadButton10 sits in slot 4, giving axis index 1 and sub-index 0.
        _moveFButtons = New Button() {Me.HoldButton17, HoldButton18, PadButton1, PadButton2, PadButton10, PadButton9, PadButton8, PadButton7, HoldButton16, HoldButton15, HoldButton14, HoldButton13, HoldButton8, HoldButton7, HoldButton6, HoldButton5, PadButton22, PadButton21, PadButton20, PadButton19, MouseKey02, MouseKey01, PadButton28, PadButton27, MouseKey10, MouseKey09, MouseKey08, MouseKey07, MouseKey18, MouseKey17, MouseKey16, MouseKey15, MouseKey26, MouseKey25, MouseKey24, MouseKey23}
        ' Same four-per-axis layout as _moveFButtons, for the buttons that move in the backward
        ' direction.
        _moveBButtons = New Button() {Me.PadButton3, PadButton4, PadButton5, PadButton6, PadButton11, PadButton12, PadButton13, PadButton14, HoldButton12, HoldButton11, HoldButton10, HoldButton9, HoldButton4, HoldButton3, HoldButton2, HoldButton1, PadButton18, PadButton17, PadButton16, PadButton15, PadButton26, PadButton25, PadButton24, PadButton23, MouseKey06, MouseKey05, MouseKey04, MouseKey03, MouseKey14, MouseKey13, MouseKey12, MouseKey11, MouseKey22, MouseKey21, MouseKey20, MouseKey19}
        ' SetAxisControlsEnabled is the only shown code that indexes this array. SetPositionClick
        ' opens the same dialog whatever the sender.
        _setPositionButtons = New Button() {ClickButton3, ClickButton2, ClickButton1, SetPosition3Button, SetPosition4Button, SetPosition5Button, SetPosition6Button, SetPosition7Button, SetPosition8Button}
    End Sub
#End Region

    ''' <summary>
    ''' Called from FormLoaded with the controller's guest count, before the control arrays are
    ''' built.
    ''' </summary>
    Private Sub SetFormWidth(ByVal guestCount As Integer)
        Select Case guestCount
            Case 0
                ' Any guest count other than 0 or 1 keeps the width set in the designer.
                Me.Width = 422
            Case 1
                Me.Width = 842
        End Select
    End Sub

    ''' <summary>
    ''' Opens the workbook named by a resource string through the helper. If that fails, the
    ''' helper's LastError text is shown and the output mode is left unchanged.
    ''' </summary>
    Private Sub OpenDefaultBookClick(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExcelNewBook.Click
        Try
            If Not _excelHelper.OpenDataSheet(My.Resources.ResourceStrings.PlanExcelResultNewDataBook) Then
                Call MsgBox(_excelHelper.LastError, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Selecting Excel (optOutputTo1) sends later coordinate output to the workbook that was just
            ' opened.
            ModeRadioButton1.Checked = True
        Catch ex As Exception
            Call FormHelpers.ShowError(Name + " cmdExcelOpenBook_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Asks the user to pick a workbook file. An empty path is treated as no choice, and the
    ''' handler returns without opening anything or changing the output mode.
    ''' </summary>
    Private Sub OpenBookFromDialogClick(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExcelOpenBook.Click
        Try
            Dim bookPath As String
            bookPath = _excelHelper.SelectExcelFile(ExcelOpenDialog)
            If bookPath.Length <= 0 Then
                Exit Sub
            End If
            If Not _excelHelper.OpenDataSheet(bookPath) Then
                Call MsgBox(_excelHelper.LastError, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ModeRadioButton1.Checked = True
        Catch ex As Exception
            Call FormHelpers.ShowError(Name + " cmdExcelOpenBook_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Gathers the displayed positions into an array sized by the guest count. ModeRadioButton2
    ''' then decides whether the array goes to the plan grid or to the workbook.
    ''' </summary>
    Private Sub OutputXyzClick(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOutputXYZ.Click
        Try
            Dim coordinates() As Double
            ' ReDim takes an upper bound, so guest count 0 gives 3 values, 1 gives 6, and any other
            ' count gives 9.
            Select Case _controller.GetGuestCount()
                Case 0
                    ReDim coordinates(2)
                Case 1
                    ReDim coordinates(5)
                Case Else
                    ReDim coordinates(8)
            End Select
            ' Slots whose label is empty or not numeric keep 0, the default value of a ReDim'd
            ' Double array. Example: with guest count 1 the loop reads labels 0 to 5; if label 3
            ' reads "abc", coordinates(3) stays 0 and the other five are still written.
            For i As Integer = 0 To coordinates.Length - 1
                If _positionLabels(i).Text.Length > 0 Then
                    If IsNumeric(_positionLabels(i).Text) Then
                        coordinates(i) = CDbl(_positionLabels(i).Text)
                    End If
                End If
            Next i
            ' Only CP700Tool (optOutputTo0) writes to the plan grid. Otherwise the output goes to Excel.
            If ModeRadioButton2.Checked = True Then
                ' If the owner form returns no plan editor, nothing is written and no message is
                ' shown.
                Dim grid As PlanGrid = AppState.OwnerForm.GetPlanEditor()
                If Not grid Is Nothing Then
                    ' SetCoordinates reports failure through its Boolean result, and the reason is
                    ' then read from ErrorMessage.
                    If Not grid.SetCoordinates(coordinates) Then
                        Call MsgBox(grid.ErrorMessage, MsgBoxStyle.Exclamation)
                    End If
                End If
            Else
                ' WriteCoordinates returns no result, so a non-empty LastError after the call is
                ' the only failure that gets shown.
                Call _excelHelper.WriteCoordinates(coordinates)
                If _excelHelper.LastError.Length > 0 Then Call MsgBox(_excelHelper.LastError, MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            Call FormHelpers.ShowError(Name + " cmdOutputXYZ_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' All nine buttons open the same SetPositionForm for the whole controller, so sender is not
    ''' used. Using disposes the dialog once it closes. Only OK triggers a refresh, so the labels
    ''' pick up the new positions; Cancel leaves them as they were.
    ''' </summary>
    Private Sub SetPositionClick(ByVal sender As Object, ByVal e As EventArgs) Handles _
            ClickButton1.Click, ClickButton2.Click, ClickButton3.Click, SetPosition3Button.Click _
            , SetPosition4Button.Click, SetPosition5Button.Click, SetPosition6Button.Click, SetPosition7Button.Click, SetPosition8Button.Click
        Try
            Using dialog As New SetPositionForm(_controller)
                If dialog.ShowDialog() = DialogResult.OK Then
                    _blockMover.RefreshPositions()
                End If
            End Using
        Catch ex As Exception
            Call FormHelpers.ShowError(Name + " cmdSetPosition_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the constructor has stored the controller, which GetGuestCount needs. The arrays
    ''' must exist before InitializeBlockMover passes them to AxisPanel and enables controls through
    ''' them.
    ''' </summary>
    Private Sub FormLoaded(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            Call SetFormWidth(_controller.GetGuestCount())
            Call InitializeControlArrays()

            Call InitializeBlockMover()
        Catch ex As Exception
            Call FormHelpers.ShowError(Name + " Form_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling the close while the controller is busy keeps the form and its timer alive until
    ''' the operation ends. A Nothing controller lets the close go ahead. Errors here are logged
    ''' rather than shown.
    ''' </summary>
    Private Sub FormClosingCheck(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not _controller Is Nothing AndAlso _controller.IsBusy() Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Call FormHelpers.LogError(Name + " FormClosing", ex)
        End Try
    End Sub

    ''' <summary>
    ''' InitializeComponent runs while _controller is still Nothing, and FormClosingCheck allows for
    ''' that state. The AxisPanel is not built until the Load event.
    ''' </summary>
    Public Sub New(ByVal planTable As IPlanTable)
        _controller = Nothing
        _blockMover = Nothing
        _excelHelper = New ExcelOutputHelper()
        Call InitializeComponent()
        _controller = planTable
    End Sub

    ''' <summary>
    ''' Called from InitializeBlockMover. It sets the pair of sign labels for each axis the
    ''' controller reports, and labels beyond AxesCount keep their designer text.
    ''' </summary>
    Private Sub UpdateDirectionLabels()
        For i As Integer = 0 To _controller.AxesCount - 1
            ' The controller's axes are numbered from 1 and the control arrays from 0. The first
            ' label of a pair sits by the forward jog buttons and shows the sign they move the
            ' controller in: minus when ForwardDirection is minus, swapped for a reversed axis.
            If _controller(i + 1).GetReversed() Xor AppState.ForwardDirection(i) = AxisConstants.MinusSign Then
                _directionLabels(i * 2 + 0).Text = "－"
                _directionLabels(i * 2 + 1).Text = "＋"
            Else
                _directionLabels(i * 2 + 0).Text = "＋"
                _directionLabels(i * 2 + 1).Text = "－"
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Builds the AxisPanel that every motion handler uses. It then sets the direction labels and
    ''' each axis's enabled state before the first position refresh.
    ''' </summary>
    Private Sub InitializeBlockMover()
        If Not _blockMover Is Nothing Then
            _blockMover = Nothing
        End If
        ' AxisPanel receives PollTimer together with the label and text box arrays. Several
        ' handlers below also turn PollTimer off themselves after a failure.
        _blockMover = New AxisPanel(_controller, PollTimer, _positionLabels, _unitLabels, _blockMoveSizeTextBoxes)

        Call UpdateDirectionLabels()
        For i As Integer = 0 To _controller.AxesCount - 1
            ' Every axis is enabled or disabled together, according to one connection state.
            ' MonitorAvailable is that state; InitializeParameters would return the parameters to defaults.
            Call SetAxisControlsEnabled(i, _controller.MonitorAvailable)
        Next i
        ' This first refresh fills the position labels at load. If the constructor above throws,
        ' the rest of this method is skipped and FormLoaded shows the error.
        If Not _blockMover Is Nothing Then
            _blockMover.RefreshPositions()
        End If
    End Sub

    ''' <summary>
    ''' The reset button's Enabled state stands for the whole axis group. When it already equals
    ''' isEnabled, the other controls of axis i are assumed to match and nothing is written.
    ''' </summary>
    Private Sub SetAxisControlsEnabled(ByVal i As Integer, ByVal isEnabled As Boolean)
        If _resetButtons(i).Enabled = isEnabled Then
            Exit Sub
        End If
        _resetButtons(i).Enabled = isEnabled
        _returnRButtons(i).Enabled = isEnabled

        _blockMoveButtons(i * 2 + 0).Enabled = isEnabled
        _blockMoveButtons(i * 2 + 1).Enabled = isEnabled
        _returnHButtons(i).Enabled = isEnabled
        _stopButtons(i).Enabled = isEnabled
        _blockMoveSizeTextBoxes(i).Enabled = isEnabled
        _setPositionButtons(i).Enabled = isEnabled
        ' cmdReturnHEx is shared by all axes, so it is written again on every call that gets past
        ' the early exit.
        cmdReturnHEx.Enabled = isEnabled
        ' Four move buttons per direction per axis, which matches the 4i+j layout of _moveFButtons
        ' and _moveBButtons.
        For j As Integer = 0 To 4 - 1
            _moveFButtons(i * 4 + j).Enabled = isEnabled
            _moveBButtons(i * 4 + j).Enabled = isEnabled
        Next j
    End Sub

    ''' <summary>
    ''' Maps the sender to axis index \ 2. The parity of its slot chooses the forward or backward
    ''' direction from AppState.
    ''' </summary>
    Private Sub BlockMoveClick(ByVal sender As Object, ByVal e As EventArgs) Handles _
            ClickButton8.Click, ClickButton9.Click, ClickButton14.Click, ClickButton15.Click, ClickButton22.Click, ClickButton23.Click, _
            ClickButton26.Click, ClickButton27.Click, ActionButton3.Click, ActionButton4.Click, ActionButton9.Click, ActionButton10.Click, _
            ClickButton02.Click, ClickButton03.Click, ClickButton08.Click, ClickButton09.Click, ClickButton142.Click, ClickButton152.Click
        Try
            Dim index As Integer = Array.IndexOf(_blockMoveButtons, sender)
            Select Case index Mod 2
                Case 0
                    _blockMover.StartBlockMove(index \ 2, AppState.ForwardDirection(index \ 2))
                Case 1
                    _blockMover.StartBlockMove(index \ 2, AppState.BackwardDirection(index \ 2))
            End Select
        Catch ex As Exception
            ' A failure stops the poll timer and sets the cursor back to the default before the
            ' error is shown.
            PollTimer.Enabled = False
            Cursor.Current = Cursors.Default
            Call FormHelpers.ShowError(Name + " cmdBlockMove_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing a backward button calls StartMove for axis index \ 4 with sub-index index Mod 4.
    ''' The move is ended by EndMove in MoveBMouseUp.
    ''' </summary>
    Private Sub MoveBMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _
            HoldButton1.MouseDown, HoldButton2.MouseDown, HoldButton3.MouseDown, HoldButton4.MouseDown, HoldButton9.MouseDown, HoldButton10.MouseDown, HoldButton11.MouseDown, HoldButton12.MouseDown, _
            PadButton3.MouseDown, PadButton4.MouseDown, PadButton5.MouseDown, PadButton6.MouseDown, PadButton11.MouseDown, PadButton12.MouseDown, PadButton13.MouseDown, PadButton14.MouseDown, _
            PadButton15.MouseDown, PadButton16.MouseDown, PadButton17.MouseDown, PadButton18.MouseDown, PadButton23.MouseDown, PadButton24.MouseDown, PadButton25.MouseDown, PadButton26.MouseDown, _
            MouseKey03.MouseDown, MouseKey04.MouseDown, MouseKey05.MouseDown, MouseKey06.MouseDown, MouseKey11.MouseDown, MouseKey12.MouseDown, MouseKey13.MouseDown, MouseKey14.MouseDown, _
            MouseKey19.MouseDown, MouseKey20.MouseDown, MouseKey21.MouseDown, MouseKey22.MouseDown
        Try
            Dim index As Integer = Array.IndexOf(_moveBButtons, sender)
            _blockMover.StartMove(index \ 4, index Mod 4, AppState.BackwardDirection(index \ 4))
        Catch ex As Exception
            Call FormHelpers.ShowError(Name + " cmdMoveB_MouseDown", ex)
        End Try
    End Sub

    ''' <summary>
    ''' EndMove receives only the axis, so releasing any of an axis's four backward buttons ends its
    ''' move.
    ''' </summary>
    Private Sub MoveBMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _
            HoldButton1.MouseUp, HoldButton2.MouseUp, HoldButton3.MouseUp, HoldButton4.MouseUp, HoldButton9.MouseUp, HoldButton10.MouseUp, HoldButton11.MouseUp, HoldButton12.MouseUp, _
            PadButton3.MouseUp, PadButton4.MouseUp, PadButton5.MouseUp, PadButton6.MouseUp, PadButton11.MouseUp, PadButton12.MouseUp, PadButton13.MouseUp, PadButton14.MouseUp, _
            PadButton15.MouseUp, PadButton16.MouseUp, PadButton17.MouseUp, PadButton18.MouseUp, PadButton23.MouseUp, PadButton24.MouseUp, PadButton25.MouseUp, PadButton26.MouseUp, _
            MouseKey03.MouseUp, MouseKey04.MouseUp, MouseKey05.MouseUp, MouseKey06.MouseUp, MouseKey11.MouseUp, MouseKey12.MouseUp, MouseKey13.MouseUp, MouseKey14.MouseUp, _
            MouseKey19.MouseUp, MouseKey20.MouseUp, MouseKey21.MouseUp, MouseKey22.MouseUp
        Try
            Dim index As Integer = Array.IndexOf(_moveBButtons, sender)
            _blockMover.EndMove(index \ 4)
        Catch ex As Exception
            ' A failed EndMove also stops the poll timer, which a failed StartMove in the
            ' MouseDown handlers does not do.
            PollTimer.Enabled = False
            Call FormHelpers.ShowError(Name + " cmdMoveB_MouseUp", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Forward counterpart of MoveBMouseDown. It uses the same slot decoding on _moveFButtons with
    ''' AppState.ForwardDirection.
    ''' </summary>
    Private Sub MoveFMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _
            HoldButton5.MouseDown, HoldButton6.MouseDown, HoldButton7.MouseDown, HoldButton8.MouseDown, HoldButton13.MouseDown, HoldButton14.MouseDown, HoldButton15.MouseDown, HoldButton16.MouseDown, _
            HoldButton17.MouseDown, HoldButton18.MouseDown, PadButton1.MouseDown, PadButton2.MouseDown, PadButton7.MouseDown, PadButton8.MouseDown, PadButton9.MouseDown, PadButton10.MouseDown, _
            PadButton19.MouseDown, PadButton20.MouseDown, PadButton21.MouseDown, PadButton22.MouseDown, PadButton27.MouseDown, PadButton28.MouseDown, MouseKey01.MouseDown, MouseKey02.MouseDown, _
            MouseKey07.MouseDown, MouseKey08.MouseDown, MouseKey09.MouseDown, MouseKey10.MouseDown, MouseKey15.MouseDown, MouseKey16.MouseDown, MouseKey17.MouseDown, MouseKey18.MouseDown, _
            MouseKey23.MouseDown, MouseKey24.MouseDown, MouseKey25.MouseDown, MouseKey26.MouseDown
        Try
            Dim index As Integer = Array.IndexOf(_moveFButtons, sender)
            _blockMover.StartMove(index \ 4, index Mod 4, AppState.ForwardDirection(index \ 4))
        Catch ex As Exception
            Call FormHelpers.ShowError(Name + " cmdMoveF_MouseDown", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Ends the forward move of the axis whose button was released, mirroring MoveBMouseUp.
    ''' </summary>
    Private Sub MoveFMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _
            HoldButton5.MouseUp, HoldButton6.MouseUp, HoldButton7.MouseUp, HoldButton8.MouseUp, HoldButton13.MouseUp, HoldButton14.MouseUp, HoldButton15.MouseUp, HoldButton16.MouseUp, _
            HoldButton17.MouseUp, HoldButton18.MouseUp, PadButton1.MouseUp, PadButton2.MouseUp, PadButton7.MouseUp, PadButton8.MouseUp, PadButton9.MouseUp, PadButton10.MouseUp, _
            PadButton19.MouseUp, PadButton20.MouseUp, PadButton21.MouseUp, PadButton22.MouseUp, PadButton27.MouseUp, PadButton28.MouseUp, MouseKey01.MouseUp, MouseKey02.MouseUp, _
            MouseKey07.MouseUp, MouseKey08.MouseUp, MouseKey09.MouseUp, MouseKey10.MouseUp, MouseKey15.MouseUp, MouseKey16.MouseUp, MouseKey17.MouseUp, MouseKey18.MouseUp, _
            MouseKey23.MouseUp, MouseKey24.MouseUp, MouseKey25.MouseUp, MouseKey26.MouseUp
        Try
            Dim index As Integer = Array.IndexOf(_moveFButtons, sender)
            _blockMover.EndMove(index \ 4)
        Catch ex As Exception
            ' Stops polling on failure, as MoveBMouseUp does.
            PollTimer.Enabled = False
            Call FormHelpers.ShowError(Name + " cmdMoveF_MouseUp", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The sender's slot in _resetButtons is the axis index passed to ResetAxisPosition.
    ''' </summary>
    Private Sub ResetClick(ByVal sender As Object, ByVal e As EventArgs) Handles _
            ClickButton12.Click, ClickButton18.Click, ClickButton19.Click, ClickButton30.Click, ActionButton7.Click, ActionButton13.Click, ClickButton06.Click, ClickButton122.Click, ClickButton182.Click
        Try
            Dim index As Integer = Array.IndexOf(_resetButtons, sender)
            _blockMover.ResetAxisPosition(index)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Call FormHelpers.ShowError(Name + " cmdReset_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The sender's slot in _returnHButtons is the axis index passed to ReturnAxisHome.
    ''' </summary>
    Private Sub ReturnHClick(ByVal sender As Object, ByVal e As EventArgs) Handles _
            ClickButton10.Click, ClickButton16.Click, ClickButton21.Click, ClickButton28.Click, ActionButton5.Click, ActionButton11.Click, ClickButton04.Click, ClickButton102.Click, ClickButton162.Click
        Try
            Dim index As Integer = Array.IndexOf(_returnHButtons, sender)
            _blockMover.ReturnAxisHome(index)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Call FormHelpers.ShowError(Name + " cmdReturnH_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Acts on every axis through one panel call, so no index lookup is needed.
    ''' </summary>
    Private Sub ReturnHExClick(ByVal sender As Object, ByVal e As EventArgs) Handles cmdReturnHEx.Click
        Try
            _blockMover.ReturnAllAxesHome()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Call FormHelpers.ShowError(Name + " cmdReturnHEx_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The sender's slot in _returnRButtons is the axis index passed to ReturnAxisToReference.
    ''' </summary>
    Private Sub ReturnRClick(ByVal sender As Object, ByVal e As EventArgs) Handles _
            ClickButton11.Click, ClickButton17.Click, ClickButton20.Click, ClickButton29.Click, ActionButton6.Click, ActionButton12.Click, ClickButton05.Click, ClickButton112.Click, ClickButton172.Click
        Try
            Dim index As Integer = Array.IndexOf(_returnRButtons, sender)
            _blockMover.ReturnAxisToReference(index)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Call FormHelpers.ShowError(Name + " cmdReturnR_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The sender's slot in _stopButtons is the axis index passed to StopJog.
    ''' </summary>
    Private Sub StopClick(ByVal sender As Object, ByVal e As EventArgs) Handles _
            ClickButton7.Click, ClickButton13.Click, ClickButton24.Click, ClickButton25.Click, ActionButton2.Click, ActionButton8.Click, ClickButton01.Click, ClickButton07.Click, ClickButton132.Click
        Try
            Dim index As Integer = Array.IndexOf(_stopButtons, sender)
            _blockMover.StopJog(index)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Call FormHelpers.ShowError(Name + " cmdStop_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each tick refreshes the positions through the panel. The first failure turns the timer off,
    ''' so the same error is not shown again on every later tick.
    ''' </summary>
    Private Sub TimerTick(ByVal sender As Object, ByVal e As EventArgs) Handles PollTimer.Tick
        Try
            _blockMover.RefreshPositions()
        Catch ex As Exception
            PollTimer.Enabled = False
            Call FormHelpers.ShowError(Name + " Timer1_Timer", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Selecting all the text on entry lets a newly typed size replace the old one rather than add
    ''' to it.
    ''' </summary>
    Private Sub SelectAllOnEnter(ByVal sender As Object, ByVal e As EventArgs) Handles _
            ValidatedTextBox1.Enter, ValidatedTextBox2.Enter, ValidatedTextBox3.Enter, ValidatedTextBox4.Enter, InputBox1.Enter, InputBox2.Enter, InputTextBox01.Enter, InputTextBox02.Enter, InputTextBox03.Enter
        CType(sender, TextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' Checks the size box against the numeric rule before its value is passed to the panel.
    ''' </summary>
    Private Sub SizeValidating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles _
            ValidatedTextBox1.Validating, ValidatedTextBox2.Validating, ValidatedTextBox3.Validating, ValidatedTextBox4.Validating, InputBox1.Validating, InputBox2.Validating, InputTextBox01.Validating, InputTextBox02.Validating, InputTextBox03.Validating
        Try
            Dim index As Integer = Array.IndexOf(_blockMoveSizeTextBoxes, sender)
            ' A True result cancels validation. Focus stays in the box and Validated does not
            ' fire, so no new size reaches AxisPanel. The boxes of axes the controller lacks stay
            ' disabled and empty; Mono validates them too when the window closes, so they are
            ' skipped.
            If _blockMoveSizeTextBoxes(index).Enabled AndAlso FormHelpers.ValidateControlWithDialog(_blockMoveSizeTextBoxes(index), FormHelpers.ValidationRule.Numeric) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Call FormHelpers.ShowError(Name + " txtBlockMoveSize_Validating", ex)
        End Try
    End Sub

    ''' <summary>
    ''' SetBlockMoveSize receives the text box itself rather than a parsed number, so the panel
    ''' reads the value out of the box.
    ''' </summary>
    Private Sub SizeValidated(ByVal sender As Object, ByVal e As EventArgs) Handles _
            ValidatedTextBox1.Validated, ValidatedTextBox2.Validated, ValidatedTextBox3.Validated, ValidatedTextBox4.Validated, InputBox1.Validated, InputBox2.Validated, InputTextBox01.Validated, InputTextBox02.Validated, InputTextBox03.Validated
        Try
            Dim index As Integer = Array.IndexOf(_blockMoveSizeTextBoxes, sender)
            ' This runs only after Validating was not cancelled, so the stored size has passed the
            ' numeric rule. Disabled boxes belong to no axis of the controller.
            If _blockMoveSizeTextBoxes(index).Enabled Then _blockMover.SetBlockMoveSize(index, _blockMoveSizeTextBoxes(index))
        Catch ex As Exception
            Call FormHelpers.ShowError(Name + " txtBlockMoveSize_Validated", ex)
        End Try
    End Sub

End Class
