''' <summary>
''' Shows and edits per-axis settings from an IPlanTable in a grid where each axis is a column
''' (column 2 onward) and each setting is a grid row: name, resolution, unit, four drive-speed
''' groups in rows 3 to 14, and origin direction in row 15. On load the axis count is read from the
''' table, the grid is built, and the cells are filled from each axis. Save validates every axis
''' column before writing name, resolution, unit and direction back; the speed rows are shown but
''' never written back. The blnDataChanged flag is set by any cell change, enables the save button,
''' and decides whether closing asks to save.
''' </summary>
Friend Class AxesSettingForm
    Private Const RowIdxAxisName As Integer = 0
    Private Const RowIdxResolution As Integer = 1
    Private Const ColumnIdxFirstAxis As Integer = 2
    Private Const RowIdxFirstDriveSpeed As Integer = 3
    Private Const RowIdxOriginDirection As Integer = 15
    ''' <summary>
    ''' Stays 3 only until Load replaces it with the table's axis count, which sizes the grid and
    ''' every loop.
    ''' </summary>
    Private axisCount As Integer = 3
    Private blnDataChanged As Boolean = False


    Dim AxesSetting As IPlanTable



    ''' <summary>
    ''' Must run after InitializeDataGridView, because it writes cells in the columns that method
    ''' creates.
    ''' </summary>
    Private Sub RefreshDataGridView()
        For row As Integer = 0 To Me.axisCount - 1
            UpdateRefreshDataGridViewForRow(row)
        Next row

    End Sub


    ''' <summary>
    ''' The row is a 0-based axis index. The table is indexed from 1 and the grid column is offset
    ''' by 2, so axis 0 reads AxesSetting(1) into grid column 2. Writing cells raises
    ''' CellValueChanged, which sets the flag, so its value is saved here and restored at the end.
    ''' </summary>
    Private Sub UpdateRefreshDataGridViewForRow(ByVal row As Integer)
        Dim beforeValue As Boolean = Me.blnDataChanged
        Dim setting = AxesSetting(row + 1)
        Dim RowNo As Integer = row + 2
        Dim slowSpeed As Integer
        Dim fastSpeed As Integer
        Dim rate As Integer

        Dim startRow As Integer = 0
        With Me.SettingsDataGridView
            '
            For idx As Integer = 2 To 5
                ' Each mode from 2 to 5 maps to a block of three grid rows. Mode 2 maps to rows 3
                ' to 5, mode 3 to rows 6 to 8, mode 4 to rows 9 to 11, and mode 5 to rows 12 to
                ' 14. Within a block the rows hold minimum, maximum and rate.
                startRow = RowIdxFirstDriveSpeed + (idx - 2) * 3
                ' When TryGetPresetSpeeds returns False, the three cells keep their previous
                ' contents.
                If setting.TryGetPresetSpeeds(CType(idx, IPlanItem.PlanItemMode), slowSpeed, fastSpeed, rate) Then
                    .Item(RowNo, startRow).Value = slowSpeed
                    .Item(RowNo, startRow + 1).Value = fastSpeed
                    .Item(RowNo, startRow + 2).Value = rate
                End If
            Next idx
            '
            .Item(RowNo, RowIdxAxisName).Value = setting.Label '"名前" 

            ' This format shows at least one decimal and up to seven. A size of 2 shows as "2.0"
            ' and 0.005 shows as "0.005".
            .Item(RowNo, RowIdxResolution).Value = setting.GetUnitSize().ToString("0.0######")

            .Item(RowNo, 2).Value = setting.GetUnitText()
            If setting.GetReversed() Then
                .Item(RowNo, RowIdxOriginDirection).Value = My.Resources.ResourceStrings.StcDirReverse
            Else
                .Item(RowNo, RowIdxOriginDirection).Value = My.Resources.ResourceStrings.StcDirNormal

            End If

        End With

        Me.blnDataChanged = beforeValue

    End Sub


    ''' <summary>
    ''' Rewrites the resolution and unit cells of every axis in the chosen unit. These cell writes
    ''' also mark the form as changed and enable save. The list values are treated as millimetres.
    ''' For 0.0025, micrometres shows "2.5" and centimetres shows "0.00025". A unit outside the
    ''' three cases writes nothing but still clears the error.
    ''' </summary>
    Private Sub ShowResolutionsInUnit(ByVal unit As String)
        Try
            Dim resolutions As List(Of Double) = AxesSetting.GetDistancesPerPulse()
            ' A count that differs from the axis count means the table could not compute the
            ' values. Its message is shown on the calculate button and no cells change.
            If resolutions.Count <> Me.axisCount Then
                Me.ErrorProvider1.SetError(Me.cmdCalculate, AxesSetting.ErrorMessage)
                Return
            End If
            Dim RowNo As Integer = 0
            For idx As Integer = 0 To Me.axisCount - 1
                RowNo = idx + 2
                Select Case unit
                    Case AxisConstants.UnitMillimeter
                        Me.SettingsDataGridView.Item(RowNo, 1).Value = resolutions.Item(idx).ToString("0.0#####")
                        Me.SettingsDataGridView.Item(RowNo, 2).Value = unit
                    Case AxisConstants.UnitMicrometer
                        Me.SettingsDataGridView.Item(RowNo, 1).Value = (resolutions.Item(idx) * 1000).ToString("0.0##")
                        Me.SettingsDataGridView.Item(RowNo, 2).Value = unit
                    Case AxisConstants.UnitCentimeter
                        Me.SettingsDataGridView.Item(RowNo, 1).Value = (resolutions.Item(idx) / 10.0).ToString("0.0######")
                        Me.SettingsDataGridView.Item(RowNo, 2).Value = unit
                End Select

            Next idx
            '
            Me.ErrorProvider1.SetError(Me.cmdCalculate, "")
        Catch ex As System.Exception
            Me.ErrorProvider1.SetError(Me.cmdCalculate, ex.Message)
        End Try

    End Sub

    Private Sub UpdateVariables()
        For Row As Integer = 0 To Me.axisCount - 1
            UpdateVariablesForRow(Row)
        Next Row

    End Sub

    ''' <summary>
    ''' Copies one axis column back into its table entry. Grid rows 0, 1, 2 and 15 hold name,
    ''' resolution, unit and direction. The result of TrySetUnitText is ignored, so a refused unit
    ''' leaves the previous one in place.
    ''' </summary>
    Private Sub UpdateVariablesForRow(ByVal Row As Integer)
        Dim setting = AxesSetting(Row + 1)
        Dim RowNo As Integer = Row + 2
        With Me.SettingsDataGridView
            setting.SetLabel(CStr(.Item(RowNo, 0).Value))
            ' CheckDataGridView has refused a resolution that is not a number before any axis is
            ' written.
            setting.SetUnitSize(CDbl(.Item(RowNo, 1).Value))
            setting.TrySetUnitText(CStr(.Item(RowNo, 2).Value))

            ' Any text other than the normal direction, including an empty cell, is stored as
            ' reversed.
            If CStr(.Item(RowNo, RowIdxOriginDirection).Value) = My.Resources.ResourceStrings.StcDirNormal Then
                setting.SetReversed(False)
            Else
                setting.SetReversed(True)
            End If


        End With

    End Sub

    ''' <summary>
    ''' Returns True when the grid has errors, not when it is valid.
    ''' </summary>
    Private Function Check() As Boolean
        Return CheckDataGridView()

    End Function

    ''' <summary>
    ''' The non-short-circuit Or runs every check on every axis column, so every bad cell gets its
    ''' error text, not just the first one found. The result stays True once any check has failed.
    ''' </summary>
    Private Function CheckDataGridView() As Boolean
        Dim Ret As Boolean = False
        Dim usedNames As New List(Of String)
        For Row As Integer = 1 To Me.axisCount
            Dim RowNo As Integer = Row + 1
            Ret = Ret Or FormHelpers.ValidateGridCell(SettingsDataGridView, 0, RowNo, FormHelpers.ValidationRule.Required)
            Ret = Ret Or FormHelpers.ValidateGridCell(SettingsDataGridView, 1, RowNo, FormHelpers.ValidationRule.Numeric)
            Ret = Ret Or FormHelpers.ValidateGridCell(SettingsDataGridView, 2, RowNo, FormHelpers.ValidationRule.Required)
            Ret = Ret Or FormHelpers.ValidateGridCell(SettingsDataGridView, RowIdxOriginDirection, RowNo, FormHelpers.ValidationRule.MustSelect)
            '
            Dim Value As String = CStr(Me.SettingsDataGridView.Item(RowNo, 0).Value)
            ' Names are compared exactly, and only the later duplicate is flagged. If axes 1 and 3
            ' are both "X", only the third column gets the error.
            If usedNames.Contains(Value) Then
                Me.SettingsDataGridView.Item(RowNo, 0).ErrorText = My.Resources.ResourceStrings.StcAxisNameUsedError
                Ret = True
            Else
                usedNames.Add(Value)
            End If
        Next Row

        Return Ret

    End Function


    ''' <summary>
    ''' Builds a 16-row grid: rows 0 to 14 plus the direction row 15. It has two frozen, read-only
    ''' label columns followed by one column per axis. Column 0 holds the group caption and column 1
    ''' the sub-caption, such as the min, max and rate labels of each speed group.
    ''' </summary>
    Private Sub InitializeDataGridView()
        Dim startRow As Integer = 0
        With Me.SettingsDataGridView
            .EditMode = DataGridViewEditMode.EditOnEnter
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False '列移動をプログラムで制御
            .RowCount = 16
            .ColumnCount = 2 + Me.axisCount

            For i As Integer = 0 To 1
                .Columns.Item(i).Frozen = True
                .Columns.Item(i).ReadOnly = True
                .Columns.Item(i).DefaultCellStyle.BackColor = .RowHeadersDefaultCellStyle.BackColor
                .Columns.Item(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next i
            ' DataGridView1列ヘッダー
            .ColumnHeadersVisible = True
            .RowHeadersVisible = False
            For i As Integer = 1 To Me.axisCount
                .Columns.Item(i + 1).HeaderText = i.ToString & My.Resources.ResourceStrings.StcAxis
                .Columns.Item(i + 1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns.Item(i + 1).SortMode = DataGridViewColumnSortMode.NotSortable
            Next i
            '項目
            .Item(0, 0).Value = My.Resources.ResourceStrings.StcAxisName
            .Item(0, 1).Value = My.Resources.ResourceStrings.StcResolution
            .Item(1, 1).Value = My.Resources.ResourceStrings.StcStepperPulse
            .Item(0, 2).Value = My.Resources.ResourceStrings.StcUnit
            For idx As Integer = 0 To 3
                ' Uses the same three-row blocks as the refresh: block 0 starts at row 3 and block
                ' 3 at row 12.
                startRow = RowIdxFirstDriveSpeed + idx * 3
                .Item(0, startRow).Value = My.Resources.ResourceStrings.StcDriveSpeed & (idx + 1).ToString
                .Item(1, startRow).Value = My.Resources.ResourceStrings.StcDriveSpeedMin
                .Item(1, startRow + 1).Value = My.Resources.ResourceStrings.StcDriveSpeedMax
                .Item(1, startRow + 2).Value = My.Resources.ResourceStrings.StcDriveRate
            Next idx

            .Item(0, RowIdxOriginDirection).Value = My.Resources.ResourceStrings.StcOriginDir
            ' コンボ
            For Row As Integer = 1 To Me.axisCount
                ' Each axis gets its own combo cell offering only the normal and reversed texts,
                ' the same strings the save step compares against.
                Dim CboCell As New DataGridViewComboBoxCell
                CboCell.Items.AddRange(New String() {My.Resources.ResourceStrings.StcDirNormal, My.Resources.ResourceStrings.StcDirReverse})
                .Item(Row + 1, RowIdxOriginDirection) = CboCell
            Next Row
            ' 列幅明示設定
            .Columns(0).Width = 100
            .Columns(1).Width = 140
            For i As Integer = 2 To .ColumnCount - 1
                .Columns(i).Width = 110
            Next i

            .SelectionMode = DataGridViewSelectionMode.CellSelect
            '複数行の選択を禁止
            .MultiSelect = False

        End With

    End Sub
    ''' <summary>
    ''' If validation fails, the form stays open and the error texts show which cells are wrong.
    ''' Clearing the flag before Close lets FormClosing close without asking again.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Check() Then Return


            UpdateVariables()
            ' 最終変更
            Me.blnDataChanged = False

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As System.Exception
            FormHelpers.ShowError(Me.Name() & " cmdSave_Click", ex)
        End Try

    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Try

            ' 最終変更
            Me.blnDataChanged = False

            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            ' フォームを閉じる
            Me.Close()

        Catch ex As System.Exception
            FormHelpers.ShowError(Me.Name() & " cmdCancel_Click", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Cancelling the unit dialog leaves the grid unchanged. Otherwise the resolutions are
    ''' recomputed from the table in the chosen unit.
    ''' </summary>
    Private Sub cmdCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalculate.Click
        Try

            Dim unit As String = AxisConstants.UnitMillimeter
            Using unitForm As New UnitSelectForm()
                If unitForm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    unit = unitForm.SelectedUnit()
                Else
                    Return
                End If
            End Using

            ShowResolutionsInUnit(unit)


        Catch ex As System.Exception
            FormHelpers.ShowError(Me.Name() & " cmdCalculate_Click", ex)
        End Try


    End Sub


    Private Sub SettingsDataGridView_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles SettingsDataGridView.CellBeginEdit
        Try
            ' Rows 3 to 14 of the axis columns are the speed blocks. Cancelling the edit keeps
            ' them read-only even though their columns are editable.
            If e.ColumnIndex >= ColumnIdxFirstAxis Then
                Select Case e.RowIndex
                    Case 3 To 14
                        e.Cancel = True

                End Select

            End If

            '
        Catch Ex As System.Exception
        End Try


    End Sub

    Private Sub SettingsDataGridView_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SettingsDataGridView.CellClick
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' With EditOnEnter the combo editor already exists when the direction cell is entered.
        ' This opens its list at once, so one click shows the choices.
        If dgv.EditingControl IsNot Nothing AndAlso TypeOf (dgv.EditingControl) Is DataGridViewComboBoxEditingControl Then
            dgv.BeginEdit(True)
            Dim cb As DataGridViewComboBoxEditingControl = CType(dgv.EditingControl, DataGridViewComboBoxEditingControl)
            cb.DroppedDown = True
        End If

    End Sub


    ''' <summary>
    ''' Paints the background of the read-only speed cells in the axis columns with the
    ''' application's default back color, so they stand apart from editable cells. The selection
    ''' color is kept when the cell is selected and selection is being painted. All other parts are
    ''' then drawn without the background. Setting Handled stops the grid from painting over them.
    ''' </summary>
    Private Sub SettingsDataGridView_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles SettingsDataGridView.CellPainting

        Try
            If e.ColumnIndex < ColumnIdxFirstAxis Then Return
            If Not ((e.PaintParts And DataGridViewPaintParts.Background) = DataGridViewPaintParts.Background) Then Return

            Select Case e.RowIndex
                Case 3 To 14
                Case Else
                    Return
            End Select

            Dim cellBackColor As Color
            If ((e.PaintParts And DataGridViewPaintParts.SelectionBackground) = DataGridViewPaintParts.SelectionBackground _
                AndAlso (e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected) Then
                cellBackColor = e.CellStyle.SelectionBackColor
            Else
                cellBackColor = AppState.DefaultBackColor
            End If

            ' セルの背景を描画する
            Using b As New SolidBrush(cellBackColor)
                e.Graphics.FillRectangle(b, e.CellBounds)
            End Using

            ' その他のものを描画する
            Dim paintParts As DataGridViewPaintParts = e.PaintParts And Not DataGridViewPaintParts.Background
            e.Paint(e.ClipBounds, paintParts)

            ' 描画が完了したことを知らせる
            e.Handled = True
            '
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Raised for programmatic writes as well as user edits. This is why the refresh restores the
    ''' flag and Load disables save afterwards.
    ''' </summary>
    Private Sub SettingsDataGridView_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SettingsDataGridView.CellValueChanged
        Me.blnDataChanged = True
        If Not Me.cmdSave.Enabled Then Me.cmdSave.Enabled = True

    End Sub

    Private Sub frmAxesSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            '
            ' フォームのサイズ復元
            Me.ClientSize = My.Settings.frmAxesSettingClientSize


            ' The table must be set by the constructor before this runs. The grid is built and
            ' filled only after the count is known.
            Me.axisCount = AxesSetting.AxesCount       '最大数を取得
            InitializeDataGridView()
            RefreshDataGridView()
            ' The refresh's cell writes have already enabled save through CellValueChanged, so it
            ' is turned off again here.
            Me.cmdSave.Enabled = False
            Me.blnDataChanged = False
        Catch ex As System.Exception
            FormHelpers.ShowError(Me.Name & " Load", ex)
        End Try

    End Sub

    Private Sub frmAxesSetting_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            ' Yes runs the same checks and save as the save button, and the form stays open when
            ' they fail. No closes without saving.
            If Me.blnDataChanged Then
                ' Cancel keeps the form open.
                Select Case MessageBox.Show(My.Resources.ResourceStrings.SystemSettingsIsDirty, My.Resources.ResourceStrings.DirtyDialogCaption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case System.Windows.Forms.DialogResult.Yes
                        cmdSave_Click(Me.cmdSave, New System.EventArgs)
                        ' A successful save clears the flag. If the flag is still set, the checks
                        ' failed and the close is cancelled.
                        e.Cancel = Me.blnDataChanged
                    Case System.Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If


        Catch ex As System.Exception
            FormHelpers.LogError(Me.Name & " FormClosing", ex)
        End Try

    End Sub

    Private Sub frmAxesSetting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' フォームのサイズ保存
            If Me.WindowState = FormWindowState.Normal Then
                My.Settings.frmAxesSettingClientSize = Me.ClientSize
            End If
            '
            Return

        Catch ex As System.Exception
            FormHelpers.LogError(Me.Name & " FormClosed", ex)
        Finally
            ' Runs after the early Return as well, releasing the table once the form has closed.
            AxesSetting = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' The table passed in is the one read at load and written on save. The form needs it to be set
    ''' before Load runs.
    ''' </summary>
    Public Sub New(ByVal AxesSetting As IPlanTable)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.AxesSetting = AxesSetting
        '
    End Sub
End Class
