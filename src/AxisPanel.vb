''' <summary>
''' Lets a form command and watch a set of motion axes taken from one IPlanTable group. Each command
''' method looks up an axis by zero-based index, does nothing while that axis is busy, sets a speed
''' preset where needed, starts the motion, and enables the shared watch timer with a wait cursor.
''' RefreshPositions copies axis positions into the position labels. Through CheckBusy, it also
''' stops the timer and restores the cursor once nothing reports busy. The constructor must run
''' first, because it fills the axis and label arrays that every other method indexes and sets the
''' timer interval.
''' </summary>
Class AxisPanel


    ''' <summary>
    ''' Timer.Interval counts milliseconds, so positions are polled every 200 ms while the watch
    ''' timer runs.
    ''' </summary>
    Private Const m_WatchTimerInterval As Integer = 200

    Private m_GroupAll As IPlanTable
    Private m_AreaAxisCount As Integer = 0
    ''' <summary>
    ''' Zero-based: entry i holds m_GroupAll.Item(i + 1) and pairs with label i in
    ''' m_lblCurPositions.
    ''' </summary>
    Private m_AreaAxiss() As IPlanItem
    Private m_lblCurPositions() As Label
    Private m_WatchTimer As Timer
    ''' <summary>
    ''' Records the axis given the most recent command; RefreshPositions uses it to pick the single
    ''' label to update when there is no group.
    ''' </summary>
    Private m_AreaAxisIndex As Integer = 0

    Public Sub New(ByVal controller As IPlanTable, _
                   ByVal watchTimer As Timer, _
                   ByVal curPositions() As Label, _
                   ByVal unitLabels() As Label, _
                   ByVal blockMoveSizeTextBoxes() As TextBox)
        Dim i As Integer

        m_GroupAll = controller
        m_AreaAxisCount = m_GroupAll.AxesCount
        ' Only as many axes are tracked as there are position labels; unitLabels and blockMoveSizeTextBoxes
        ' must be at least this long too.
        If (m_AreaAxisCount > curPositions.Length) Then
            m_AreaAxisCount = curPositions.Length
        End If
        ' With zero axes or an empty label array the upper bound is -1, so both arrays are empty
        ' and the loop below does nothing.
        ReDim m_AreaAxiss(m_AreaAxisCount - 1)
        ReDim m_lblCurPositions(m_AreaAxisCount - 1)

        For i = 0 To m_AreaAxiss.Length - 1
            m_AreaAxiss(i) = m_GroupAll.Item(i + 1)
            m_lblCurPositions(i) = curPositions(i)

            unitLabels(i).Text = m_AreaAxiss(i).GetUnitText()
            ' The box shows the stored block size multiplied by the unit size, which reverses the
            ' conversion done in SetBlockMoveSize.
            blockMoveSizeTextBoxes(i).Text = m_AreaAxiss(i).GetBlockMoveSize() * m_AreaAxiss(i).GetUnitSize()
        Next
        m_WatchTimer = watchTimer
        m_WatchTimer.Interval = m_WatchTimerInterval
    End Sub
    Public Function IsAnyAxisBusy() As Boolean
        Dim i As Integer
        ' Entries that are Nothing are skipped, and the scan stops at the first busy axis.
        For i = 0 To m_AreaAxiss.Length - 1
            If (m_AreaAxiss(i) IsNot Nothing) Then
                If (m_AreaAxiss(i).IsBusy()) Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function
    Public Sub StartBlockMove(ByVal axisIndex As Integer, ByVal dir As String)
        Try
            ' An out-of-range index throws inside the Try, so the error is shown to the user
            ' instead of reaching the caller.
            Dim axis As IPlanItem = Me.m_AreaAxiss(axisIndex)
            ' A new command is ignored while IsBusy() reports True, the test IsAnyAxisBusy uses
            ' for busy.
            If (axis.IsBusy()) Then Exit Sub
            Cursor.Current = Cursors.WaitCursor

            m_AreaAxisIndex = axisIndex
            ' The timer is enabled before the move is issued so polling covers the whole motion;
            ' the Catch turns it off again if the command throws.
            m_WatchTimer.Enabled = True
            ' Block moves always run at Speed1, and the preset is written only when it differs.
            If (axis.GetSpeedPreset() <> IPlanItem.PlanItemMode.Speed1) Then
                axis.SetSpeedPreset(IPlanItem.PlanItemMode.Speed1)
            End If
            axis.BlockMove(dir, True)

        Catch ex As Exception
            m_WatchTimer.Enabled = False
            Cursor.Current = Cursors.Default
            FormHelpers.ShowError("CControlAxis_BlockMove", ex)
        End Try
    End Sub

    Public Sub ResetAxisPosition(ByVal axisIndex As Integer)
        Try
            Dim axis As IPlanItem = Me.m_AreaAxiss(axisIndex)
            If (axis.IsBusy()) Then Exit Sub
            Cursor.Current = Cursors.WaitCursor

            ' The reset is not watched by the timer; positions are refreshed at once and the
            ' cursor is restored directly.
            axis.ResetPosition()
            m_AreaAxisIndex = axisIndex
            RefreshPositions()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            FormHelpers.ShowError("CControlAxis_ResetPosition", ex)
        End Try
    End Sub
    Public Sub ReturnAxisHome(ByVal axisIndex As Integer)
        Try
            Dim axis As IPlanItem = Me.m_AreaAxiss(axisIndex)
            If (axis.IsBusy()) Then Exit Sub
            Cursor.Current = Cursors.WaitCursor

            m_AreaAxisIndex = axisIndex
            m_WatchTimer.Enabled = True
            ' On True the timer is kept running for the homing move; on False no motion is
            ' assumed, so the timer and cursor revert at once.
            If (axis.ReturnHome(True)) Then
                If (Not m_WatchTimer.Enabled) Then
                    m_WatchTimer.Enabled = True
                End If
            Else
                m_WatchTimer.Enabled = False
                Cursor.Current = Cursors.Default
            End If

        Catch ex As Exception
            m_WatchTimer.Enabled = False
            Cursor.Current = Cursors.Default
            FormHelpers.ShowError("CControlAxis_ReturnH", ex)
        End Try
    End Sub
    Public Sub ReturnAllAxesHome()
        Try
            If (m_GroupAll Is Nothing) Then Exit Sub
            ' The same busy test as CheckBusy applies to the group.
            If (m_GroupAll.IsBusy()) Then Exit Sub
            Cursor.Current = Cursors.WaitCursor

            ' The group-wide command has no single axis, so the index is reset to the first one.
            m_AreaAxisIndex = 0
            m_WatchTimer.Enabled = True
            If (m_GroupAll.ReturnAllAxesHome(True)) Then
                If (Not m_WatchTimer.Enabled) Then
                    m_WatchTimer.Enabled = True
                End If
            Else
                m_WatchTimer.Enabled = False
                Cursor.Current = Cursors.Default
            End If

        Catch ex As Exception
            m_WatchTimer.Enabled = False
            Cursor.Current = Cursors.Default
            FormHelpers.ShowError("CControlAxis_ReturnHAll", ex)
        End Try
    End Sub

    Public Sub ReturnAxisToReference(ByVal axisIndex As Integer)
        Try
            Dim axis As IPlanItem = Me.m_AreaAxiss(axisIndex)
            If (axis.IsBusy()) Then Exit Sub
            Cursor.Current = Cursors.WaitCursor

            m_AreaAxisIndex = axisIndex
            m_WatchTimer.Enabled = True
            ' Like StartBlockMove, this move to absolute position 0 runs at Speed1.
            If (axis.GetSpeedPreset() <> IPlanItem.PlanItemMode.Speed1) Then
                axis.SetSpeedPreset(IPlanItem.PlanItemMode.Speed1)
            End If
            axis.MoveAbsolute(0, True) '0 : return to r.

        Catch ex As Exception
            m_WatchTimer.Enabled = False
            Cursor.Current = Cursors.Default
            FormHelpers.ShowError("CControlAxis_ReturnR", ex)
        End Try
    End Sub

    Public Sub StopJog(ByVal axisIndex As Integer)
        Try
            Dim axis As IPlanItem = Me.m_AreaAxiss(axisIndex)
            ' If StopDrive returns False, polling stops at once. On True the timer keeps running
            ' until CheckBusy sees every axis idle. The cursor is reset in both cases.
            If (Not axis.StopDrive(False, True)) Then
                m_WatchTimer.Enabled = False
            End If
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            m_WatchTimer.Enabled = False
            Cursor.Current = Cursors.Default
            FormHelpers.ShowError("CControlAxis_StopJ", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Pairs with EndMove. Unlike the other commands, this sets no wait cursor, and its Catch
    ''' leaves the cursor alone.
    ''' </summary>
    Public Sub StartMove(ByVal axisIndex As Integer, ByVal speedIndex As Integer, ByVal direction As String)
        Try
            Dim axis As IPlanItem = Me.m_AreaAxiss(axisIndex)
            If (axis.IsBusy()) Then Exit Sub
            m_AreaAxisIndex = axisIndex

            m_WatchTimer.Enabled = True

            ' speedIndex is an offset from Speed2 within PlanItemMode, so 0 selects Speed2 and 2 the value
            ' two past it.
            Dim mode As IPlanItem.PlanItemMode = IPlanItem.PlanItemMode.Speed2 + speedIndex
            If (axis.GetSpeedPreset() <> mode) Then
                axis.SetSpeedPreset(mode)
            End If

            axis.MoveStart(direction)

        Catch ex As Exception
            m_WatchTimer.Enabled = False
            FormHelpers.ShowError("CControlAxis_MoveStart", ex)
        End Try
    End Sub

    Public Sub EndMove(ByVal axisIndex As Integer)
        Try
            m_AreaAxisIndex = axisIndex
            ' This is the same stop call as StopJog, so the timer is left running on True.
            If (Not Me.m_AreaAxiss(Me.m_AreaAxisIndex).StopDrive(False, True)) Then
                m_WatchTimer.Enabled = False
            End If

        Catch ex As Exception
            m_WatchTimer.Enabled = False
            FormHelpers.ShowError("CControlAxis_MoveEnd", ex)
        End Try
    End Sub
    ''' <summary>
    ''' CheckBusy runs first, so the call that finds every axis idle stops the timer and still
    ''' writes the final positions.
    ''' </summary>
    Public Sub RefreshPositions()
        CheckBusy()
        If (m_GroupAll Is Nothing) Then
            ' Without a group, only the last-commanded axis's label is updated, and only when its
            ' Parent reports MonitorAvailable.
            If (Me.m_AreaAxiss(Me.m_AreaAxisIndex) IsNot Nothing AndAlso Me.m_AreaAxiss(Me.m_AreaAxisIndex).Parent.MonitorAvailable) Then
                Me.m_lblCurPositions(Me.m_AreaAxisIndex).Text = Me.m_AreaAxiss(Me.m_AreaAxisIndex).GetPosition()
            End If
        Else
            'update all axises.
            Dim length As Integer
            If (Me.m_GroupAll.MonitorAvailable) Then
                If (Me.m_GroupAll.AxesCount < Me.m_lblCurPositions.Length) Then
                    length = Me.m_GroupAll.AxesCount - 1
                Else
                    length = Me.m_lblCurPositions.Length - 1
                End If
                ' length is the upper bound, so the array holds length + 1 values, the smaller of
                ' AxesCount and the label count; with 4 group axes and 3 labels it holds 3.
                Dim mountedPositions(length) As Double
                Dim i As Integer
                If (Me.m_GroupAll.ReadPositions(mountedPositions)) Then
                    For i = 0 To mountedPositions.Length - 1
                        Me.m_lblCurPositions(i).Text = mountedPositions(i).ToString
                    Next
                Else
                    ' A failed group read blanks the labels instead of leaving stale positions on
                    ' screen.
                    For i = 0 To mountedPositions.Length - 1
                        Me.m_lblCurPositions(i).Text = ""
                    Next
                End If
            End If

            ' The constructor never creates more axes than AxesCount, so this branch runs only if
            ' AxesCount later reports fewer.
            If (Me.m_AreaAxiss.Length > Me.m_GroupAll.AxesCount) Then
                ' Axes at or beyond the group's count are not covered by ReadPositions and are read
                ' one by one.
                For i As Integer = Me.m_GroupAll.AxesCount To Me.m_AreaAxiss.Length - 1
                    If (Me.m_AreaAxiss(i) IsNot Nothing AndAlso Me.m_AreaAxiss(i).Parent.MonitorAvailable) Then
                        Me.m_lblCurPositions(i).Text = Me.m_AreaAxiss(i).GetPosition()
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub CheckBusy()
        Dim axis As IPlanItem
        ' Starts True; any busy axis clears it, and Exit For stops the scan at the first busy
        ' axis.
        Dim terminated As Boolean = True
        axis = Nothing
        If (Me.m_GroupAll Is Nothing) Then
            For i As Integer = 0 To Me.m_AreaAxiss.Length - 1
                If (Me.m_AreaAxiss(i) IsNot Nothing) Then
                    axis = Me.m_AreaAxiss(i)
                    If (axis.IsBusy()) Then
                        terminated = False
                        Exit For
                    End If
                End If
            Next
        Else
            ' The group's own IsBusy covers its member axes, so only axes beyond its count are
            ' checked one by one.
            If (m_GroupAll.IsBusy()) Then
                terminated = False
            Else
                If (Me.m_AreaAxiss.Length > m_GroupAll.AxesCount) Then
                    For i As Integer = m_GroupAll.AxesCount To Me.m_AreaAxiss.Length - 1
                        If (Me.m_AreaAxiss(i) IsNot Nothing) Then
                            axis = Me.m_AreaAxiss(i)
                            If (axis.IsBusy()) Then
                                terminated = False
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
        End If
        ' The timer is disabled and the cursor restored only when everything is idle; this is
        ' where every timed command ends.
        If (terminated) Then
            m_WatchTimer.Enabled = False
            Cursor.Current = Cursors.Default
        End If
    End Sub
    Public Sub SetBlockMoveSize(ByVal axisIndex As Integer, ByVal txtbox As TextBox)
        Try
            If (Me.m_AreaAxiss(axisIndex) Is Nothing) Then Exit Sub

            ' Non-numeric text leaves both the box and the stored size unchanged, without any
            ' message.
            If (IsNumeric(txtbox.Text)) Then
                Dim stepCount As Double = CDbl(txtbox.Text)
                Dim ax As IPlanItem = Me.m_AreaAxiss(axisIndex)
                ' Rounds the entry to a whole number of GetUnitSize units using CInt's banker's
                ' rounding. With GetUnitSize 0.5, an entry of 1.3 gives 2.6, so 3 steps and text
                ' "1.5"; an entry of 1.25 gives 2.5, which rounds to 2 steps. A zero GetUnitSize
                ' makes CInt throw, and the error is shown below.
                stepCount = CInt(stepCount / ax.GetUnitSize())
                txtbox.Text = CStr(stepCount * ax.GetUnitSize())

                ' The value stored is the count of units, not the displayed value; the constructor
                ' multiplies it by GetUnitSize to show it again.
                ax.SetBlockMoveSize(stepCount)
            End If

        Catch ex As Exception
            FormHelpers.ShowError("CControlAxis_SetBlockMoveSize", ex)
        End Try
    End Sub
End Class
