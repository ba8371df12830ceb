' A dialog that shows the motion parameters of up to nine axes in a grid, with one column per axis
' and one row per parameter, and lets the user fill columns from stage presets read from a text
' file before writing them back to the device table. Load reads the preset file into
' mdicStageList, sizes the grid from mDevice.AxesCount, builds the rows and combo cells, and then
' fills them from mDevice and its guest units in groups of three columns. Choosing a preset name
' ends the edit with a simulated Tab, which triggers CellValidated and then SetSettingItem to copy
' the preset into the grid. Save runs CheckError, refuses while the device is busy, and calls
' SaveSetting, which maps each grid cell back to its item number and calls WriteParameters once.
Partial Friend Class StageSelectionForm

    '#Region "Structure and variable"

    'ステージパラメータ項目番号
    Private Const cITEM_MAX_SPEED As Int32 = 3
    Private Const cITEM_START_SPEED As Int32 = 4
    Private Const cITEM_RATE As Int32 = 5
    Private Const cITEM_SCREW_LEAD As Int32 = 6
    Private Const cITEM_1ST_SPEED As Int32 = 7
    Private Const cITEM_2ND_SPEED As Int32 = 8
    Private Const cITEM_3RD_SPEED As Int32 = 9
    Private Const cITEM_4TH_SPEED As Int32 = 10
    Private Const cITEM_DIRECTION As Int32 = 12
    Private Const cITEM_ORG_OFFSET_1 As Int32 = 22
    Private Const cITEM_ORG_OFFSET_2 As Int32 = 23

    ''' <summary>
    ''' Each axis-2 item number is its axis-1 number plus 21, and each axis-3 number is the axis-1
    ''' number plus 42: maximum speed is 3, 24 and 45, and direction is 12, 33 and 54.
    ''' </summary>
    Private Const cITEM2_MAX_SPEED As Int32 = 24
    Private Const cITEM2_START_SPEED As Int32 = 25
    Private Const cITEM2_RATE As Int32 = 26
    Private Const cITEM2_SCREW_LEAD As Int32 = 27
    Private Const cITEM2_1ST_SPEED As Int32 = 28
    Private Const cITEM2_2ND_SPEED As Int32 = 29
    Private Const cITEM2_3RD_SPEED As Int32 = 30
    Private Const cITEM2_4TH_SPEED As Int32 = 31
    Private Const cITEM2_DIRECTION As Int32 = 33
    Private Const cITEM2_ORG_OFFSET_1 As Int32 = 43
    Private Const cITEM2_ORG_OFFSET_2 As Int32 = 44

    Private Const cITEM3_MAX_SPEED As Int32 = 45
    Private Const cITEM3_START_SPEED As Int32 = 46
    Private Const cITEM3_RATE As Int32 = 47
    Private Const cITEM3_SCREW_LEAD As Int32 = 48
    Private Const cITEM3_1ST_SPEED As Int32 = 49
    Private Const cITEM3_2ND_SPEED As Int32 = 50
    Private Const cITEM3_3RD_SPEED As Int32 = 51
    Private Const cITEM3_4TH_SPEED As Int32 = 52
    Private Const cITEM3_DIRECTION As Int32 = 54
    Private Const cITEM3_ORG_OFFSET_1 As Int32 = 64
    Private Const cITEM3_ORG_OFFSET_2 As Int32 = 65

    'DataGridView項目
    Private Const cDG_ROW_STAGE_NAME As Int32 = 0
    ''' <summary>
    ''' These are grid row indices, one per parameter, and every column of the grid uses the same
    ''' rows.
    ''' </summary>
    Private Const cDG_ROW_MAX_SPEED As Int32 = 1
    Private Const cDG_ROW_START_SPEED As Int32 = 2
    Private Const cDG_ROW_RATE As Int32 = 3
    Private Const cDG_ROW_SCREW_LEAD As Int32 = 4
    Private Const cDG_ROW_1ST_SPEED As Int32 = 5
    Private Const cDG_ROW_2ND_SPEED As Int32 = 6
    Private Const cDG_ROW_3RD_SPEED As Int32 = 7
    Private Const cDG_ROW_4TH_SPEED As Int32 = 8
    Private Const cDG_ROW_ORIGIN_OFFSET_1 As Int32 = 9
    Private Const cDG_ROW_ORIGIN_OFFSET_2 As Int32 = 10
    ''' <summary>
    ''' MakeDataGridView, CheckError and SetSettingItem rely on these rows. SetSettingItem uses the
    ''' numbers 0 to 11 directly.
    ''' </summary>
    Private Const cDG_ROW_ORIGIN_DIRECTION As Int32 = 11

    ''' <summary>
    ''' Holds axes 1 to 3; GetUnit(1) and GetUnit(2) hold further groups of three. It is set only
    ''' by New(device).
    ''' </summary>
    Private mDevice As IPlanTable = Nothing

    'ステージ基本情報リスト
    Private mdicStageList As New Dictionary(Of String, AxisParameters)

    '軸数（グリッドの軸列の数）
    Private mnAxesCount As Int32 = 3

    'データが変更されたかどうか
    Private mbIsDataChanged As Boolean = False

    'エラー内容
    Private mstrErrorMessage As String = ""

    '現在活性化してるComboBox
    Dim mActiveCombo As DataGridViewComboBoxEditingControl = Nothing

    '#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' This constructor leaves mDevice as Nothing, so Load cannot fill the grid for a form
        ' built this way.
        MyBase.New()

        '初期化
        InitializeComponent()
    End Sub

#Region "コントロール"
    ''' <summary>
    ''' Sets up the whole grid layout: twelve rows, one label column plus one column per axis, fixed
    ''' header texts, and combo cells in the stage-name and direction rows. It reads mnAxesCount and
    ''' the loaded stage list, so Load must set both before calling it.
    ''' </summary>
    Private Sub MakeDataGridView()

        ' RowCount is cDG_ROW_ORIGIN_DIRECTION + 1, which gives 12 because the direction row is
        ' the last row index. ColumnCount is 1 + mnAxesCount, so 9 axes give 10 columns.
        With SettingsDataGridView

            '編集方法
            .EditMode = DataGridViewEditMode.EditOnEnter
            '行サイズを自動的に調整するモード
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            '行の追加・削除の禁止
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            '列の並べ替えの禁止
            .AllowUserToOrderColumns = False
            '初期行数
            .RowCount = cDG_ROW_ORIGIN_DIRECTION + 1
            '初期列数
            .ColumnCount = 1 + mnAxesCount
            '列分割線
            .Columns(0).Frozen = True
            ' Column 0, frozen just above, holds only the row labels. It is read-only and cannot
            ' be sorted, so the labels cannot be edited or reordered.
            .Columns(0).ReadOnly = True
            ' Giving the label column the row-header colour makes it look like a header, because
            ' the real row headers are hidden below.
            .Columns(0).DefaultCellStyle.BackColor = .RowHeadersDefaultCellStyle.BackColor
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable

            '行見出し
            .ColumnHeadersVisible = True
            .RowHeadersVisible = False

            '列のヘッダータイトル
            For i As Int32 = 1 To mnAxesCount
                ' For example, column 2 is titled "2" followed by the StcAxis resource text.
                ' Columns are numbered from 1 so that each title matches its axis index.
                .Columns(i).HeaderText = i.ToString & My.Resources.ResourceStrings.StcAxis
                .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            .Item(0, cDG_ROW_STAGE_NAME).Value = "ステージ種類"
            .Item(0, cDG_ROW_MAX_SPEED).Value = "最高速度(mm/s)"
            .Item(0, cDG_ROW_START_SPEED).Value = "自起動速度(mm/s)"
            .Item(0, cDG_ROW_RATE).Value = My.Resources.ResourceStrings.StcDriveRate
            .Item(0, cDG_ROW_SCREW_LEAD).Value = "ネジリード(mm)"
            .Item(0, cDG_ROW_1ST_SPEED).Value = My.Resources.ResourceStrings.StcDriveSpeed & "１(mm/s)"
            .Item(0, cDG_ROW_2ND_SPEED).Value = My.Resources.ResourceStrings.StcDriveSpeed & "２(mm/s)"
            .Item(0, cDG_ROW_3RD_SPEED).Value = My.Resources.ResourceStrings.StcDriveSpeed & "３(mm/s)"
            .Item(0, cDG_ROW_4TH_SPEED).Value = My.Resources.ResourceStrings.StcDriveSpeed & "４(mm/s)"
            .Item(0, cDG_ROW_ORIGIN_OFFSET_1).Value = "原点OFFSET1(μm)"
            .Item(0, cDG_ROW_ORIGIN_OFFSET_2).Value = "原点OFFSET2(μm)"
            .Item(0, cDG_ROW_ORIGIN_DIRECTION).Value = My.Resources.ResourceStrings.StcOriginDir

            ' The same name array goes into every stage combo. Its first entry is empty, so any
            ' column can be set back to no stage.
            Dim strItems() As String = GetStageNames()

            For i As Int32 = 1 To mnAxesCount
                Dim cb As DataGridViewComboBoxCell

                ' Each combo cell is a new object because a grid position needs its own cell
                ' instance. The cell replaces the default text cell in that position.
                cb = New DataGridViewComboBoxCell
                cb.Items.AddRange(strItems)
                .Item(i, cDG_ROW_STAGE_NAME) = cb

                cb = New DataGridViewComboBoxCell
                ' Direction values from the device and from presets are written into this cell as
                ' plain strings, so they must match "POS" or "NEG" to appear as a selection.
                cb.Items.AddRange(New String() {"POS", "NEG"})
                .Item(i, cDG_ROW_ORIGIN_DIRECTION) = cb
            Next

            'Columnの幅を設定
            .Columns(0).Width = 140
            ' Starts at 1 so that column 0 keeps its narrower width of 140.
            For i As Int32 = 1 To .ColumnCount - 1
                .Columns(i).Width = 150
            Next

            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = False
        End With
    End Sub
#End Region

#Region "設定内容の読み込み"


    '''<summary>
    ''' ステージパラメータファイルを仮読み込みする
    '''</summary>
    Private Function LoadStageParam() As Boolean
        ' A FileNo of 0 means no file is open. Finally closes the file only when FileNo is above
        ' 0, so the early return for a missing file never calls FileClose.
        Dim FileNo As Integer = 0

        ' The preset file is looked up next to the executable. Its name comes from the
        ' STAGE_PARAMETER_FILE_NAME setting.
        Dim strName As String = My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, My.Settings.STAGE_PARAMETER_FILE_NAME)
        If Not My.Computer.FileSystem.FileExists(strName) Then
            mstrErrorMessage = String.Format("ステージ設定ファイル {0}の読み込みに失敗しました。ファイルが本アプリケーションの実行ファイルと同じフォルダに存在するか確認してください。", strName)
            Return False
        End If

        Try
            'ステージパラメータ設定ファイルを開く
            FileNo = FreeFile()
            FileOpen(FileNo, strName, OpenMode.Input)

            ' Each load replaces the whole preset list, so a second call never keeps entries from
            ' an earlier file.
            Me.mdicStageList = New Dictionary(Of String, AxisParameters)
            Dim strItemName As String = ""
            Dim strValue As String = ""
            ' Values that appear before the first "Name" go into this object, which is never added
            ' to the dictionary, so they are dropped.
            Dim oneStage As New AxisParameters

            ' The file is read as a sequence of comma-delimited pairs, a key and then its value.
            ' An odd number of fields makes the last Input hit end of file, and the Catch below
            ' reports that.
            While Not EOF(FileNo)
                Input(FileNo, strItemName)
                Input(FileNo, strValue)

                ' Keys that match no case below are skipped without error. Later keys override
                ' earlier ones within the same stage.
                Select Case strItemName

                    Case "Name"
                        ' "Name" starts a new record. The keys that follow are applied to this
                        ' object through oneStage, and the dictionary holds the same object.
                        oneStage = New AxisParameters()
                        oneStage.Label = strValue
                        ' Dictionary.Add throws on a duplicate name. The Catch below turns that
                        ' into a False result with the message, and the presets read so far are
                        ' left in mdicStageList.
                        Me.mdicStageList.Add(oneStage.Label, oneStage)

                    Case "AxesCount"
                        ' CInt and CDbl throw on text that is not numeric. Any such line ends the
                        ' whole load through the Catch block.
                        oneStage.AxesCount = CInt(strValue)
                    Case "MAX_SPEED"
                        oneStage.FirstValue1 = CDbl(strValue)
                    Case "START_SPEED"
                        oneStage.FirstValue2 = CDbl(strValue)
                    Case "RATE"
                        oneStage.FirstValue3 = CDbl(strValue)
                    Case "LEAD"
                        oneStage.FirstValue4 = CDbl(strValue)
                    Case "1SPEED"
                        oneStage.FirstValue5 = CDbl(strValue)
                    Case "2SPEED"
                        oneStage.FirstValue6 = CDbl(strValue)
                    Case "3SPEED"
                        oneStage.FirstValue7 = CDbl(strValue)
                    Case "4SPEED"
                        oneStage.FirstValue8 = CDbl(strValue)
                    Case "ORG_OFFSET1"
                        oneStage.FirstValue9 = CDbl(strValue)
                    Case "ORG_OFFSET2"
                        oneStage.FirstValue10 = CDbl(strValue)
                    Case "DIRECTION"
                        oneStage.FirstMode = strValue

                    Case "2_MAX_SPEED"
                        oneStage.SecondValue1 = CDbl(strValue)
                    Case "2_START_SPEED"
                        oneStage.SecondValue2 = CDbl(strValue)
                    Case "2_RATE"
                        oneStage.SecondValue3 = CDbl(strValue)
                    Case "2_LEAD"
                        oneStage.SecondValue4 = CDbl(strValue)
                    Case "2_1SPEED"
                        oneStage.SecondValue5 = CDbl(strValue)
                    Case "2_2SPEED"
                        oneStage.SecondValue6 = CDbl(strValue)
                    Case "2_3SPEED"
                        oneStage.SecondValue7 = CDbl(strValue)
                    Case "2_4SPEED"
                        oneStage.SecondValue8 = CDbl(strValue)
                    Case "2_ORG_OFFSET1"
                        oneStage.SecondValue9 = CDbl(strValue)
                    Case "2_ORG_OFFSET2"
                        oneStage.SecondValue10 = CDbl(strValue)
                    Case "2_DIRECTION"
                        oneStage.SecondMode = strValue

                    Case "3_MAX_SPEED"
                        oneStage.ThirdValue1 = CDbl(strValue)
                    Case "3_START_SPEED"
                        oneStage.ThirdValue2 = CDbl(strValue)
                    Case "3_RATE"
                        oneStage.ThirdValue3 = CDbl(strValue)
                    Case "3_LEAD"
                        oneStage.ThirdValue4 = CDbl(strValue)
                    Case "3_1SPEED"
                        oneStage.ThirdValue5 = CDbl(strValue)
                    Case "3_2SPEED"
                        oneStage.ThirdValue6 = CDbl(strValue)
                    Case "3_3SPEED"
                        oneStage.ThirdValue7 = CDbl(strValue)
                    Case "3_4SPEED"
                        oneStage.ThirdValue8 = CDbl(strValue)
                    Case "3_ORG_OFFSET1"
                        oneStage.ThirdValue9 = CDbl(strValue)
                    Case "3_ORG_OFFSET2"
                        oneStage.ThirdValue10 = CDbl(strValue)
                    Case "3_DIRECTION"
                        oneStage.ThirdMode = strValue

                End Select
            End While

            Return True

        Catch ex As System.Exception
            ' The message is stored, not shown here. Load shows mstrErrorMessage and disables Save
            ' when this function returns False.
            mstrErrorMessage = "[frmCP310AutoSetting_LoadStageParam] " & ex.Message
            Return False

        Finally
            ' This runs after both Return statements and after the Catch block, so the file is
            ' closed however the read ends.
            If FileNo > 0 Then
                FileClose(FileNo)
                FileNo = 0
            End If

        End Try


    End Function

    ''' <summary>
    ''' Builds the combo item list: an empty entry, followed by the dictionary keys in the order the
    ''' dictionary enumerates them.
    ''' </summary>
    Private Function GetStageNames() As String()
        ' With no presets loaded, the combos still get one empty item, so they can be created but
        ' offer nothing to pick.
        If Me.mdicStageList.Count = 0 Then Return New String() {""}

        Dim names As New List(Of String)
        ' The empty entry matters because SetSettingItem returns True at once for an empty name
        ' and leaves that column's values unchanged.
        names.Add("")
        For Each m As KeyValuePair(Of String, AxisParameters) In mdicStageList
            names.Add(m.Key)
        Next
        Return names.ToArray()
    End Function

    ''' <summary>
    ''' Each table holds three axes. mDevice fills columns 1 to 3, GetUnit(1) columns 4 to 6 and
    ''' GetUnit(2) columns 7 to 9. With a guest count of 0 only the first group is shown.
    ''' </summary>
    Private Sub DispSetting()
        ' For example, with a guest count of 1, mDevice fills columns 1 to 3 and GetUnit(1) fills
        ' columns 4 to 6. The grid must have at least that many axis columns, which Load derives
        ' from mDevice.AxesCount.
        DispSetting(mDevice, 1)

        ' Case Else covers 2 and every larger count, and still shows only two guest units.
        Select Case mDevice.GetGuestCount()

            Case 0
                Exit Sub

            Case 1
                DispSetting(mDevice.GetUnit(1), 4)

            Case Else
                DispSetting(mDevice.GetUnit(1), 4)
                DispSetting(mDevice.GetUnit(2), 7)

        End Select

    End Sub

    ''' <summary>
    ''' Fills columns firstColumn to firstColumn + 2 from the table's axes 1 to 3, so the grid needs that many
    ''' data columns. A value CDbl cannot convert throws and leaves the grid partly filled.
    ''' </summary>
    Private Function DispSetting(ByVal xstage As IPlanTable, ByVal firstColumn As Int32) As Boolean

        '見出し行のデータ
        With SettingsDataGridView
            Dim nCol As Int32 = firstColumn

            ' Axis indexes on the table start at 1. The stage id is placed in the combo cell,
            ' which shows it as a selection only when it matches a loaded preset name.
            .Item(nCol, cDG_ROW_STAGE_NAME).Value = xstage(1).StageId
            ' GetItemValue results go through CDbl, so numeric rows hold Double values.
            ' SaveSetting later turns them back into strings with CStr.
            .Item(nCol, cDG_ROW_MAX_SPEED).Value = CDbl(xstage.GetItemValue(cITEM_MAX_SPEED))
            .Item(nCol, cDG_ROW_START_SPEED).Value = CDbl(xstage.GetItemValue(cITEM_START_SPEED))
            .Item(nCol, cDG_ROW_RATE).Value = CDbl(xstage.GetItemValue(cITEM_RATE))
            .Item(nCol, cDG_ROW_SCREW_LEAD).Value = CDbl(xstage.GetItemValue(cITEM_SCREW_LEAD))
            .Item(nCol, cDG_ROW_1ST_SPEED).Value = CDbl(xstage.GetItemValue(cITEM_1ST_SPEED))
            .Item(nCol, cDG_ROW_2ND_SPEED).Value = CDbl(xstage.GetItemValue(cITEM_2ND_SPEED))
            .Item(nCol, cDG_ROW_3RD_SPEED).Value = CDbl(xstage.GetItemValue(cITEM_3RD_SPEED))
            .Item(nCol, cDG_ROW_4TH_SPEED).Value = CDbl(xstage.GetItemValue(cITEM_4TH_SPEED))
            .Item(nCol, cDG_ROW_ORIGIN_OFFSET_1).Value = CDbl(xstage.GetItemValue(cITEM_ORG_OFFSET_1))
            .Item(nCol, cDG_ROW_ORIGIN_OFFSET_2).Value = CDbl(xstage.GetItemValue(cITEM_ORG_OFFSET_2))
            ' The direction is not converted, because it goes into the POS/NEG combo cell as text.
            .Item(nCol, cDG_ROW_ORIGIN_DIRECTION).Value = xstage.GetItemValue(cITEM_DIRECTION)

            ' Moves to the next column of this table's group. For firstColumn 4, axis 2 goes into
            ' column 5 and axis 3 into column 6.
            nCol += 1

            .Item(nCol, cDG_ROW_STAGE_NAME).Value = xstage(2).StageId
            .Item(nCol, cDG_ROW_MAX_SPEED).Value = CDbl(xstage.GetItemValue(cITEM2_MAX_SPEED))
            .Item(nCol, cDG_ROW_START_SPEED).Value = CDbl(xstage.GetItemValue(cITEM2_START_SPEED))
            .Item(nCol, cDG_ROW_RATE).Value = CDbl(xstage.GetItemValue(cITEM2_RATE))
            .Item(nCol, cDG_ROW_SCREW_LEAD).Value = CDbl(xstage.GetItemValue(cITEM2_SCREW_LEAD))
            .Item(nCol, cDG_ROW_1ST_SPEED).Value = CDbl(xstage.GetItemValue(cITEM2_1ST_SPEED))
            .Item(nCol, cDG_ROW_2ND_SPEED).Value = CDbl(xstage.GetItemValue(cITEM2_2ND_SPEED))
            .Item(nCol, cDG_ROW_3RD_SPEED).Value = CDbl(xstage.GetItemValue(cITEM2_3RD_SPEED))
            .Item(nCol, cDG_ROW_4TH_SPEED).Value = CDbl(xstage.GetItemValue(cITEM2_4TH_SPEED))
            .Item(nCol, cDG_ROW_ORIGIN_OFFSET_1).Value = CDbl(xstage.GetItemValue(cITEM2_ORG_OFFSET_1))
            .Item(nCol, cDG_ROW_ORIGIN_OFFSET_2).Value = CDbl(xstage.GetItemValue(cITEM2_ORG_OFFSET_2))
            .Item(nCol, cDG_ROW_ORIGIN_DIRECTION).Value = xstage.GetItemValue(cITEM2_DIRECTION)

            nCol += 1

            .Item(nCol, cDG_ROW_STAGE_NAME).Value = xstage(3).StageId
            .Item(nCol, cDG_ROW_MAX_SPEED).Value = CDbl(xstage.GetItemValue(cITEM3_MAX_SPEED))
            .Item(nCol, cDG_ROW_START_SPEED).Value = CDbl(xstage.GetItemValue(cITEM3_START_SPEED))
            .Item(nCol, cDG_ROW_RATE).Value = CDbl(xstage.GetItemValue(cITEM3_RATE))
            .Item(nCol, cDG_ROW_SCREW_LEAD).Value = CDbl(xstage.GetItemValue(cITEM3_SCREW_LEAD))
            .Item(nCol, cDG_ROW_1ST_SPEED).Value = CDbl(xstage.GetItemValue(cITEM3_1ST_SPEED))
            .Item(nCol, cDG_ROW_2ND_SPEED).Value = CDbl(xstage.GetItemValue(cITEM3_2ND_SPEED))
            .Item(nCol, cDG_ROW_3RD_SPEED).Value = CDbl(xstage.GetItemValue(cITEM3_3RD_SPEED))
            .Item(nCol, cDG_ROW_4TH_SPEED).Value = CDbl(xstage.GetItemValue(cITEM3_4TH_SPEED))
            .Item(nCol, cDG_ROW_ORIGIN_OFFSET_1).Value = CDbl(xstage.GetItemValue(cITEM3_ORG_OFFSET_1))
            .Item(nCol, cDG_ROW_ORIGIN_OFFSET_2).Value = CDbl(xstage.GetItemValue(cITEM3_ORG_OFFSET_2))
            .Item(nCol, cDG_ROW_ORIGIN_DIRECTION).Value = xstage.GetItemValue(cITEM3_DIRECTION)

        End With

        Return True
    End Function
#End Region


#Region "設定内容の保存"

    ''' <summary>
    ''' Column group 1 goes to mDevice itself, 4 to GetUnit(1) and 7 to GetUnit(2). The result is
    ''' what WriteParameters reports after the writes.
    ''' </summary>
    Private Function SaveSetting(ByVal applyFirstToAll As Boolean) As Boolean

        ' mDevice's own group is always written first, whatever the guest count.
        SaveSetting(mDevice, 1, applyFirstToAll)

        ' Only counts of 1 and 2 write guest units. A count of 0 or any other value writes only
        ' mDevice's group.
        Select Case mDevice.GetGuestCount()

            Case 0

            Case 1
                SaveSetting(mDevice.GetUnit(1), 4, applyFirstToAll)

            Case 2
                SaveSetting(mDevice.GetUnit(1), 4, applyFirstToAll)
                SaveSetting(mDevice.GetUnit(2), 7, applyFirstToAll)

        End Select

        ' WriteParameters is called once, on mDevice, after every group has been set. Its result
        ' becomes the Save result that cmdSave_Click checks.
        Return mDevice.WriteParameters()

    End Function

    ''' <summary>
    ''' Writes this table's three axes from columns firstColumn to firstColumn + 2. Items 3 to 23 go to
    ''' axis 1, 24 to 44 to axis 2 and 45 to 65 to axis 3.
    ''' </summary>
    Private Function SaveSetting(ByVal xstage As IPlanTable, ByVal firstColumn As Int32, ByVal applyFirstToAll As Boolean) As Boolean
        ' Reads the same rows and item numbers that DispSetting writes, so a value shown in a cell
        ' returns to the item it came from.
        With SettingsDataGridView
            Dim nCol As Int32 = firstColumn

            ' The stage id is taken from the combo cell's committed Value, so a choice still being
            ' edited is not included.
            xstage(1).StageId = CStr(.Item(nCol, cDG_ROW_STAGE_NAME).Value)
            ' Every value, numeric or not, goes back as the cell's string form via CStr.
            xstage.SetItemValue(cITEM_MAX_SPEED, CStr(.Item(nCol, cDG_ROW_MAX_SPEED).Value))
            xstage.SetItemValue(cITEM_START_SPEED, CStr(.Item(nCol, cDG_ROW_START_SPEED).Value))
            xstage.SetItemValue(cITEM_RATE, CStr(.Item(nCol, cDG_ROW_RATE).Value))
            xstage.SetItemValue(cITEM_SCREW_LEAD, CStr(.Item(nCol, cDG_ROW_SCREW_LEAD).Value))
            xstage.SetItemValue(cITEM_1ST_SPEED, CStr(.Item(nCol, cDG_ROW_1ST_SPEED).Value))
            xstage.SetItemValue(cITEM_2ND_SPEED, CStr(.Item(nCol, cDG_ROW_2ND_SPEED).Value))
            xstage.SetItemValue(cITEM_3RD_SPEED, CStr(.Item(nCol, cDG_ROW_3RD_SPEED).Value))
            xstage.SetItemValue(cITEM_4TH_SPEED, CStr(.Item(nCol, cDG_ROW_4TH_SPEED).Value))
            xstage.SetItemValue(cITEM_ORG_OFFSET_1, CStr(.Item(nCol, cDG_ROW_ORIGIN_OFFSET_1).Value))
            xstage.SetItemValue(cITEM_ORG_OFFSET_2, CStr(.Item(nCol, cDG_ROW_ORIGIN_OFFSET_2).Value))
            xstage.SetItemValue(cITEM_DIRECTION, CStr(.Item(nCol, cDG_ROW_ORIGIN_DIRECTION).Value))

            ' With applyFirstToAll (the all-axes check box) nCol does not advance, so all three axes of
            ' this table take the values of column firstColumn. For firstColumn 4 that is column 4 for axes 1 to
            ' 3, not column 1.
            If Not applyFirstToAll Then nCol += 1

            xstage(2).StageId = CStr(.Item(nCol, cDG_ROW_STAGE_NAME).Value)
            xstage.SetItemValue(cITEM2_MAX_SPEED, CStr(.Item(nCol, cDG_ROW_MAX_SPEED).Value))
            xstage.SetItemValue(cITEM2_START_SPEED, CStr(.Item(nCol, cDG_ROW_START_SPEED).Value))
            xstage.SetItemValue(cITEM2_RATE, CStr(.Item(nCol, cDG_ROW_RATE).Value))
            xstage.SetItemValue(cITEM2_SCREW_LEAD, CStr(.Item(nCol, cDG_ROW_SCREW_LEAD).Value))
            xstage.SetItemValue(cITEM2_1ST_SPEED, CStr(.Item(nCol, cDG_ROW_1ST_SPEED).Value))
            xstage.SetItemValue(cITEM2_2ND_SPEED, CStr(.Item(nCol, cDG_ROW_2ND_SPEED).Value))
            xstage.SetItemValue(cITEM2_3RD_SPEED, CStr(.Item(nCol, cDG_ROW_3RD_SPEED).Value))
            xstage.SetItemValue(cITEM2_4TH_SPEED, CStr(.Item(nCol, cDG_ROW_4TH_SPEED).Value))
            xstage.SetItemValue(cITEM2_ORG_OFFSET_1, CStr(.Item(nCol, cDG_ROW_ORIGIN_OFFSET_1).Value))
            xstage.SetItemValue(cITEM2_ORG_OFFSET_2, CStr(.Item(nCol, cDG_ROW_ORIGIN_OFFSET_2).Value))
            xstage.SetItemValue(cITEM2_DIRECTION, CStr(.Item(nCol, cDG_ROW_ORIGIN_DIRECTION).Value))

            ' With applyFirstToAll set, this increment is skipped as well, so axis 3 also reads
            ' column firstColumn.
            If Not applyFirstToAll Then nCol += 1

            xstage(3).StageId = CStr(.Item(nCol, cDG_ROW_STAGE_NAME).Value)
            xstage.SetItemValue(cITEM3_MAX_SPEED, CStr(.Item(nCol, cDG_ROW_MAX_SPEED).Value))
            xstage.SetItemValue(cITEM3_START_SPEED, CStr(.Item(nCol, cDG_ROW_START_SPEED).Value))
            xstage.SetItemValue(cITEM3_RATE, CStr(.Item(nCol, cDG_ROW_RATE).Value))
            xstage.SetItemValue(cITEM3_SCREW_LEAD, CStr(.Item(nCol, cDG_ROW_SCREW_LEAD).Value))
            xstage.SetItemValue(cITEM3_1ST_SPEED, CStr(.Item(nCol, cDG_ROW_1ST_SPEED).Value))
            xstage.SetItemValue(cITEM3_2ND_SPEED, CStr(.Item(nCol, cDG_ROW_2ND_SPEED).Value))
            xstage.SetItemValue(cITEM3_3RD_SPEED, CStr(.Item(nCol, cDG_ROW_3RD_SPEED).Value))
            xstage.SetItemValue(cITEM3_4TH_SPEED, CStr(.Item(nCol, cDG_ROW_4TH_SPEED).Value))
            xstage.SetItemValue(cITEM3_ORG_OFFSET_1, CStr(.Item(nCol, cDG_ROW_ORIGIN_OFFSET_1).Value))
            xstage.SetItemValue(cITEM3_ORG_OFFSET_2, CStr(.Item(nCol, cDG_ROW_ORIGIN_OFFSET_2).Value))
            xstage.SetItemValue(cITEM3_DIRECTION, CStr(.Item(nCol, cDG_ROW_ORIGIN_DIRECTION).Value))

        End With

    End Function

#End Region

#Region "エラーチェック"


    ''' <summary>
    ''' Reads one cell, compares it with dbValueMin and dbValueMax, and sets the cell's ErrorText so
    ''' the grid marks the cell. It returns True when the value is out of range and clears ErrorText
    ''' otherwise.
    ''' </summary>
    Public Function ValidateCellRange(ByVal DOld As System.Windows.Forms.DataGridView, ByVal nRow As Int32, ByVal nCol As Int32, ByVal dbValueMin As Double, ByVal dbValueMax As Double) As Boolean

        Dim strText As String = ""

        ' A cell with no value leaves strText empty. The CDbl calls below need numeric text and
        ' throw otherwise.
        If DOld(nCol, nRow).Value IsNot Nothing Then
            strText = CStr(DOld(nCol, nRow).Value)
        End If

        Dim strMsg As String = ""

        If CDbl(strText) < dbValueMin Then
            strMsg = "入力値が設定可能範囲を下回っています。最小値：" & CStr(dbValueMin)
        End If
        ' The maximum check runs second, so if both bounds fail, the maximum message is kept. With
        ' bounds 0 and 100, "150" gets the maximum message and "-1" gets the minimum message.
        If CDbl(strText) > dbValueMax Then
            strMsg = "入力値が設定可能範囲を超えています。最大値：" & CStr(dbValueMax)
        End If

        If strMsg.Length > 0 Then
            DOld.Item(nCol, nRow).ErrorText = strMsg
            Return True
        Else
            DOld.Item(nCol, nRow).ErrorText = ""
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs the FormHelpers checks on rows 0 to 11 of every axis column and returns True if any of
    ''' them reports an error. The stage name and direction must be filled in, and all other rows
    ''' must be numeric.
    ''' </summary>
    Private Function CheckError() As Boolean
        ' Starts as False, so a grid with zero axis columns passes the check.
        Dim bError As Boolean = False

        '入力チェック
        ' Or is used, not OrElse, so every check runs even after one has failed.
        For cidx As Int32 = 1 To mnAxesCount
            '項目チェック

            bError = bError Or FormHelpers.ValidateGridCell(Me.SettingsDataGridView, cDG_ROW_STAGE_NAME, cidx, FormHelpers.ValidationRule.Required)
            ' The Or combination means one failed cell is enough to make the whole check return
            ' True.
            bError = bError Or FormHelpers.ValidateGridCell(Me.SettingsDataGridView, cDG_ROW_MAX_SPEED, cidx, FormHelpers.ValidationRule.Numeric)
            bError = bError Or FormHelpers.ValidateGridCell(Me.SettingsDataGridView, cDG_ROW_START_SPEED, cidx, FormHelpers.ValidationRule.Numeric)
            bError = bError Or FormHelpers.ValidateGridCell(Me.SettingsDataGridView, cDG_ROW_RATE, cidx, FormHelpers.ValidationRule.Numeric)
            bError = bError Or FormHelpers.ValidateGridCell(Me.SettingsDataGridView, cDG_ROW_SCREW_LEAD, cidx, FormHelpers.ValidationRule.Numeric)
            bError = bError Or FormHelpers.ValidateGridCell(Me.SettingsDataGridView, cDG_ROW_1ST_SPEED, cidx, FormHelpers.ValidationRule.Numeric)
            bError = bError Or FormHelpers.ValidateGridCell(Me.SettingsDataGridView, cDG_ROW_2ND_SPEED, cidx, FormHelpers.ValidationRule.Numeric)
            bError = bError Or FormHelpers.ValidateGridCell(Me.SettingsDataGridView, cDG_ROW_3RD_SPEED, cidx, FormHelpers.ValidationRule.Numeric)
            bError = bError Or FormHelpers.ValidateGridCell(Me.SettingsDataGridView, cDG_ROW_4TH_SPEED, cidx, FormHelpers.ValidationRule.Numeric)
            bError = bError Or FormHelpers.ValidateGridCell(Me.SettingsDataGridView, cDG_ROW_ORIGIN_OFFSET_1, cidx, FormHelpers.ValidationRule.Numeric)
            bError = bError Or FormHelpers.ValidateGridCell(Me.SettingsDataGridView, cDG_ROW_ORIGIN_OFFSET_2, cidx, FormHelpers.ValidationRule.Numeric)
            bError = bError Or FormHelpers.ValidateGridCell(Me.SettingsDataGridView, cDG_ROW_ORIGIN_DIRECTION, cidx, FormHelpers.ValidationRule.Required)
        Next

        Return bError
    End Function

#End Region


#Region "設定の選択"


    ''' <summary>
    ''' Copies a preset into the grid. A three-axis preset fills all three columns of the group that
    ''' holds nCol, and any other preset fills only column nCol. It returns False only when the
    ''' dictionary holds Nothing for the name.
    ''' </summary>
    Private Function SetSettingItem(ByVal stageName As String, ByVal nCol As Int32) As Boolean

        ' An empty or missing name, such as the blank combo entry, changes nothing and counts as
        ' success.
        If stageName Is Nothing OrElse stageName.Length = 0 Then Return True

        ' The dictionary indexer throws for a name that is not a key. Names come from the combo
        ' items built from the same dictionary, and the CellValidated handler reports any
        ' exception.
        Dim stageClass As AxisParameters = mdicStageList(stageName)
        If stageClass Is Nothing Then Return False

        ' nCol0 stays at nCol for columns outside 1 to 9 and for presets that are not three-axis.
        Dim nCol0 As Int32 = nCol
        Select Case stageClass.AxesCount

            Case 3
                ' Snaps to the first column of the three-column group. For example, nCol 5 gives
                ' nCol0 4, so columns 4, 5 and 6 receive the first, second and third axis values.
                Select Case nCol
                    Case 1, 2, 3
                        nCol0 = 1
                    Case 4, 5, 6
                        nCol0 = 4
                    Case 7, 8, 9
                        nCol0 = 7
                End Select

                With SettingsDataGridView
                    ' The other two columns of the group get the same preset name. The comparison
                    ' writes the name only where it differs.
                    If CStr(.Item(nCol0, 0).Value) <> stageClass.Label Then .Item(nCol0, 0).Value = stageClass.Label

                    .Item(nCol0, 1).Value = CStr(stageClass.FirstValue1)
                    .Item(nCol0, 2).Value = CStr(stageClass.FirstValue2)
                    .Item(nCol0, 3).Value = CStr(stageClass.FirstValue3)
                    .Item(nCol0, 4).Value = CStr(stageClass.FirstValue4)
                    .Item(nCol0, 5).Value = CStr(stageClass.FirstValue5)
                    .Item(nCol0, 6).Value = CStr(stageClass.FirstValue6)
                    .Item(nCol0, 7).Value = CStr(stageClass.FirstValue7)
                    .Item(nCol0, 8).Value = CStr(stageClass.FirstValue8)
                    .Item(nCol0, 9).Value = CStr(stageClass.FirstValue9)
                    .Item(nCol0, 10).Value = CStr(stageClass.FirstValue10)
                    .Item(nCol0, 11).Value = stageClass.FirstMode
                    ' Moves to the group's second column for the preset's second-axis values, and
                    ' then to the third column below.
                    nCol0 += 1
                    If CStr(.Item(nCol0, 0).Value) <> stageClass.Label Then .Item(nCol0, 0).Value = stageClass.Label
                    .Item(nCol0, 1).Value = CStr(stageClass.SecondValue1)
                    .Item(nCol0, 2).Value = CStr(stageClass.SecondValue2)

                    .Item(nCol0, 3).Value = CStr(stageClass.SecondValue3)
                    .Item(nCol0, 4).Value = CStr(stageClass.SecondValue4)
                    .Item(nCol0, 5).Value = CStr(stageClass.SecondValue5)
                    .Item(nCol0, 6).Value = CStr(stageClass.SecondValue6)
                    .Item(nCol0, 7).Value = CStr(stageClass.SecondValue7)
                    .Item(nCol0, 8).Value = CStr(stageClass.SecondValue8)
                    .Item(nCol0, 9).Value = CStr(stageClass.SecondValue9)
                    .Item(nCol0, 10).Value = CStr(stageClass.SecondValue10)
                    .Item(nCol0, 11).Value = stageClass.SecondMode
                    nCol0 += 1
                    If CStr(.Item(nCol0, 0).Value) <> stageClass.Label Then .Item(nCol0, 0).Value = stageClass.Label
                    .Item(nCol0, 1).Value = CStr(stageClass.ThirdValue1)
                    .Item(nCol0, 2).Value = CStr(stageClass.ThirdValue2)
                    .Item(nCol0, 3).Value = CStr(stageClass.ThirdValue3)
                    .Item(nCol0, 4).Value = CStr(stageClass.ThirdValue4)
                    .Item(nCol0, 5).Value = CStr(stageClass.ThirdValue5)
                    .Item(nCol0, 6).Value = CStr(stageClass.ThirdValue6)
                    .Item(nCol0, 7).Value = CStr(stageClass.ThirdValue7)
                    .Item(nCol0, 8).Value = CStr(stageClass.ThirdValue8)
                    .Item(nCol0, 9).Value = CStr(stageClass.ThirdValue9)
                    .Item(nCol0, 10).Value = CStr(stageClass.ThirdValue10)
                    .Item(nCol0, 11).Value = stageClass.ThirdMode

                    ' Unchecking the all-axes box keeps a later save from copying the group's
                    ' first column over the three different axes that were just filled.
                    If (AllAxesCheckBox.Checked) Then
                        AllAxesCheckBox.Checked = False
                    End If

                End With
            ' Presets with any other AxesCount fill only the chosen column with their first-axis
            ' values, and row 0 keeps the name the user picked.
            Case Else
                With SettingsDataGridView
                    ' Row numbers here are literal and follow the cDG_ROW constants: 1 is maximum
                    ' speed and 11 is direction.
                    .Item(nCol0, 1).Value = CStr(stageClass.FirstValue1)
                    .Item(nCol0, 2).Value = CStr(stageClass.FirstValue2)
                    .Item(nCol0, 3).Value = CStr(stageClass.FirstValue3)
                    .Item(nCol0, 4).Value = CStr(stageClass.FirstValue4)
                    .Item(nCol0, 5).Value = CStr(stageClass.FirstValue5)
                    .Item(nCol0, 6).Value = CStr(stageClass.FirstValue6)
                    .Item(nCol0, 7).Value = CStr(stageClass.FirstValue7)
                    .Item(nCol0, 8).Value = CStr(stageClass.FirstValue8)
                    .Item(nCol0, 9).Value = CStr(stageClass.FirstValue9)
                    .Item(nCol0, 10).Value = CStr(stageClass.FirstValue10)
                    .Item(nCol0, 11).Value = stageClass.FirstMode
                End With
        End Select

        Return True
    End Function
#End Region

    ''' <summary>
    ''' The order is: validate the cells, check that the device is not busy, then write. Validation
    ''' errors and the busy state both keep the form open.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Try
            'エラーチェック有
            If CheckError() Then
                ' CheckError has already set ErrorText on the failing cells, so the user sees the
                ' marks and the form stays open for corrections.
                Exit Sub
            End If

            ' Checks run first. While IsBusy reports True, nothing is written.
            If mDevice.IsBusy() Then
                MsgBox(My.Resources.ResourceStrings.StcBusy & "しばらく時間をおいて再実行してください。", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' The all-axes check box decides whether each table's three axes get separate columns
            ' or all copy the group's first column.
            If Not SaveSetting(AllAxesCheckBox.Checked) Then
                MsgBox(My.Resources.ResourceStrings.MemswWriteNg & vbCrLf & mDevice.ErrorMessage, MsgBoxStyle.Exclamation)
            End If

            ' This line is reached after a failed write as well, once the message has been shown,
            ' so the form closes with OK either way.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As System.Exception
            FormHelpers.ShowError(Me.Name & " cmdSave_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without writing. Nothing sent to the device is undone here, because nothing is
    ''' written until Save.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Try

            ' Resets the change flag so that no pending change is recorded after cancelling.
            Me.mbIsDataChanged = False
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()

        Catch ex As System.Exception
            FormHelpers.ShowError(Me.Name & " cmdCancel_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Makes one click open a combo cell's list. EditOnEnter has already created the editing
    ''' control by the time the cell is clicked.
    ''' </summary>
    Private Sub SettingsDataGridView_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SettingsDataGridView.CellClick
        Dim dataGridView As DataGridView = CType(sender, DataGridView)
        ' Applies only when the active editing control is a combo, which means the stage-name or
        ' direction rows. Text cells are left alone.
        If dataGridView.EditingControl IsNot Nothing AndAlso TypeOf dataGridView.EditingControl Is DataGridViewComboBoxEditingControl Then
            ' Passing True selects the cell's whole content as the edit begins.
            dataGridView.BeginEdit(True)
            Dim combobox As DataGridViewComboBoxEditingControl = CType(dataGridView.EditingControl, DataGridViewComboBoxEditingControl)
            ' Dropping the list open right away saves a second click.
            combobox.DroppedDown = True
        End If

    End Sub

    ''' <summary>
    ''' Works with ComboBoxSelectIndexChanged: the simulated Tab there moves focus off the cell,
    ''' which raises this event and fills the columns from the chosen preset.
    ''' </summary>
    Private Sub SettingsDataGridView_CellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SettingsDataGridView.CellValidated
        Try
            'Select cell changed
            If e.ColumnIndex > 0 AndAlso e.RowIndex = cDG_ROW_STAGE_NAME Then
                ' Runs when the stage name cell is left. Mono commits the value only after this, so
                ' the choice is read as edited. Column 0 holds only labels.
                Me.SetSettingItem(CStr(Me.SettingsDataGridView(e.ColumnIndex, cDG_ROW_STAGE_NAME).EditedFormattedValue), e.ColumnIndex)
            End If
        Catch ex As System.Exception
            ' An exception from SetSettingItem is shown here instead of reaching the grid's event
            ' loop.
            FormHelpers.ShowError(Me.Name & " SettingsDataGridView_CellValidated", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Any cell change, including one made from code, marks the data as changed and enables Save
    ''' again, even when Load had disabled it.
    ''' </summary>
    Private Sub SettingsDataGridView_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SettingsDataGridView.CellValueChanged
        mbIsDataChanged = True
        If Not Me.cmdSave.Enabled Then
            Me.cmdSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Hooks SelectionChangeCommitted only while a stage-name combo is being edited, so choosing
    ''' from the direction combo does not move focus.
    ''' </summary>
    Private Sub SettingsDataGridView_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles SettingsDataGridView.EditingControlShowing
        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            Dim dataGridView As DataGridView = CType(sender, DataGridView)
            ' Only row 0 presets fill whole columns, so the automatic Tab is limited to that row.
            If dataGridView.CurrentCell.OwningRow.Index = cDG_ROW_STAGE_NAME Then
                Me.mActiveCombo = DirectCast(e.Control, DataGridViewComboBoxEditingControl)
                ' The grid reuses its editing controls. Without the RemoveHandler in CellEndEdit,
                ' each new edit would add another handler and send extra Tabs.
                AddHandler Me.mActiveCombo.SelectionChangeCommitted, AddressOf SettingsDataGridView_ComboBoxSelectIndexChanged
            End If
        End If
    End Sub

    ''' <summary>
    ''' Undoes the hook made in EditingControlShowing, so at most one handler is attached at a time.
    ''' </summary>
    Private Sub SettingsDataGridView_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SettingsDataGridView.CellEndEdit
        If Me.mActiveCombo IsNot Nothing Then
            ' This must use the same AddressOf target as the AddHandler call, or the handler would
            ' not be found and would stay attached.
            RemoveHandler Me.mActiveCombo.SelectionChangeCommitted, AddressOf SettingsDataGridView_ComboBoxSelectIndexChanged
            'ComboBoxが確定したため、アクティブなComboBoxを開放する
            Me.mActiveCombo = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Ends the edit as soon as the user commits a choice, so the preset values appear without
    ''' leaving the cell by hand.
    ''' </summary>
    Private Sub SettingsDataGridView_ComboBoxSelectIndexChanged(sender As Object, e As EventArgs)
        Dim combobox As DataGridViewComboBoxEditingControl = CType(sender, DataGridViewComboBoxEditingControl)
        ' A SelectedIndex of -1 means nothing was picked, so no Tab is sent and the cell stays in
        ' edit.
        If combobox.SelectedIndex >= 0 Then
            ' The Tab is queued to whichever control has focus, which is the grid here. Moving to
            ' the next cell raises CellValidated for the stage-name cell.
            SendKeys.Send("{TAB}")
        End If

    End Sub

#Region "フォームイベント"


    ''' <summary>
    ''' Runs the start-up steps in a fixed order: restore the window size, load the presets, take
    ''' the axis count, build the grid, and fill it.
    ''' </summary>
    Private Sub StageSelectionForm_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        Try

            ' Restores the size saved by FormClosed on the last close in the Normal window state.
            Me.ClientSize = My.Settings.frmAutoSettingClientSize

            ' When the preset file cannot be read, the grid is never built, so the dialog shows
            ' only the message.
            If LoadStageParam() = False Then
                ' Disabling Save before the message keeps a half-set-up form from writing anything
                ' to the device.
                cmdSave.Enabled = False
                MsgBox(Me.mstrErrorMessage, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' This must come before MakeDataGridView, which sizes the columns from mnAxesCount.
            ' MakeDataGridView needs the stage list loaded for its combo items, and DispSetting
            ' needs those combo cells in place. mDevice is Nothing when the form was built with
            ' the parameterless constructor; this line then throws and the handler below reports
            ' it.
            mnAxesCount = mDevice.AxesCount

            ' Builds rows, columns and combo cells, which must all exist before DispSetting
            ' assigns values to them.
            MakeDataGridView()

            ' Fills the grid from the device and its guest units. A conversion failure inside it
            ' lands in the Catch below with the grid partly filled.
            DispSetting()

        Catch ex As System.Exception
            FormHelpers.ShowError(Me.Name & " Form_Load", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the window size and drops the references to the preset list and the device once the
    ''' form is gone.
    ''' </summary>
    Private Sub StageSelectionForm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Any failure while saving the size is skipped, so the references are still cleared.
        On Error Resume Next

        ' Only a Normal window is saved, so the size of a minimized or maximized window is never
        ' restored next time.
        If (Me.WindowState = FormWindowState.Normal) Then
            My.Settings.frmAutoSettingClientSize = Me.ClientSize
        End If

        ' Clearing these fields lets the presets and the device table be released even while the
        ' form object is still referenced.
        Me.mdicStageList = Nothing
        Me.mDevice = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' This is the only place mDevice is set. The form reads from and writes into this table.
    ''' </summary>
    Public Sub New(ByVal device As IPlanTable)
        MyBase.New

        InitializeComponent()
        Me.mDevice = device
    End Sub
End Class
