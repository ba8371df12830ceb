' Shared Windows Forms helpers for error reporting, ComboBox handling, CheckState conversion,
' input validation and reading numbers from comma-separated text. The four validators all take a
' ValidationRule and apply the same checks, but each reports a failure in its own way: an
' ErrorProvider icon, a message box with focus moved to the control, a grid cell's ErrorText, or a
' message box with the grid's current cell moved. All four return True when the input fails. The
' only state the module holds is the ListSeparator constant, which GetCsvValue uses.
Option Strict On
Module FormHelpers
    ''' <summary>
    ''' The field separator that GetCsvValue searches for.
    ''' </summary>
    Public Const ListSeparator = ","

    ''' <summary>
    ''' Writes the exception to the application log with the function name and a timestamp, then
    ''' shows a dialog with the function name and the exception message but no timestamp.
    ''' </summary>
    Public Sub ShowError(ByVal 関数名称 As String, ByVal 内容 As Exception)
        Dim メッセージ As String = "[" & 関数名称 & "] "
        My.Application.Log.WriteException(内容, TraceEventType.Error, メッセージ & vbTab & Date.Now.ToString)
        メッセージ &= vbCrLf & 内容.Message
        MessageBox.Show(メッセージ, My.Resources.ResourceStrings.ErrorDialogCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Same log entry as ShowError, but nothing is shown to the user.
    ''' </summary>
    Public Sub LogError(ByVal 関数名称 As String, ByVal 内容 As Exception)
        Dim メッセージ As String = "[" & 関数名称 & "] " & vbTab & Date.Now.ToString
        My.Application.Log.WriteException(内容, TraceEventType.Error, メッセージ)
    End Sub
    ''' <summary>
    ''' Writes a plain text entry with a timestamp appended; it is always logged at Error level.
    ''' </summary>
    Public Sub LogMessage(ByVal 内容 As String)
        My.Application.Log.WriteEntry(内容 & vbTab & Date.Now.ToString, TraceEventType.Error)
    End Sub

    ''' <summary>
    ''' Selects the item whose text matches s exactly, ignoring case. FindStringExact returns -1
    ''' when nothing matches, and setting SelectedIndex to -1 clears the selection.
    ''' </summary>
    Public Sub SelectComboItem(ByVal ctrl As ComboBox, ByVal s As String)
        Dim n As Integer
        n = ctrl.FindStringExact(s)
        ctrl.SelectedIndex = n
        ' On a miss, the editable styles also have their text box emptied so it shows the same
        ' blank state as the selection; DropDownList has no editable text, so it is left alone.
        If n < 0 Then
            Select Case ctrl.DropDownStyle
                Case ComboBoxStyle.Simple, ComboBoxStyle.DropDown
                    ctrl.Text = ""
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Replaces dst's items with src's items.
    ''' </summary>
    Public Sub CopyComboItems(ByVal src As ComboBox, ByVal dst As ComboBox)
        Dim n As Integer = src.Items.Count
        Dim i As Integer
        If n = 0 Then
            dst.Items.Clear()
        ElseIf n < 20 Then
            dst.Items.Clear()
            For i = 0 To src.Items.Count - 1
                dst.Items.Add(src.Items(i).ToString)
            Next
        Else
            Dim st(src.Items.Count - 1) As Object
            src.Items.CopyTo(st, 0)
            dst.Items.Clear()
            dst.Items.AddRange(st)
        End If
    End Sub

    ''' <summary>
    ''' Seconds since midnight, ignoring milliseconds, so the result is 0 to 86399; 13:05:30 gives
    ''' 46800 + 300 + 30 = 47130.
    ''' </summary>
    Public Function SecondsOfDay(ByVal p As Date) As Integer
        Dim n As Integer = p.Hour * 3600 + p.Minute * 60 + p.Second
        Return n
    End Function

    ''' <summary>
    ''' Maps True to Checked and False to Unchecked, so it never returns Indeterminate.
    ''' </summary>
    Public Function ToCheckState(ByVal f As Boolean) As CheckState
        Dim value As CheckState
        If f Then
            value = CheckState.Checked
        Else
            value = CheckState.Unchecked
        End If
        Return value
    End Function

    ''' <summary>
    ''' Only Checked counts as True; both Indeterminate and Unchecked give False.
    ''' </summary>
    Public Function IsChecked(ByVal stat As CheckState) As Boolean
        Return stat = CheckState.Checked
    End Function

    ''' <summary>
    ''' The checks that the four validators understand. Every numeric rule also fails on empty text
    ''' or text that IsNumeric rejects.
    ''' </summary>
    Public Enum ValidationRule As Integer
        Required
        Numeric
        NonZero
        NonNegative
        Positive
        MustSelect
    End Enum

    ''' <summary>
    ''' Returns True when ctrl fails the rule and sets the ErrorProvider message on it. On success
    ''' it clears that control's message and returns False, so calling it again after a fix removes
    ''' the icon.
    ''' </summary>
    Public Function ValidateControlWithProvider(ByVal ctrl As Control, ByVal 項目 As ValidationRule, ByVal ep As ErrorProvider) As Boolean
        Select Case 項目
            Case ValidationRule.Required
                ' Only zero length fails; text made only of spaces passes Required.
                If ctrl.Text.Length = 0 Then
                    ep.SetError(ctrl, My.Resources.ResourceStrings.InputErrorBlank)
                    Return True
                End If
            Case ValidationRule.Numeric
                ' The Then branches are empty, so failure is handled in Else. AndAlso keeps CDbl
                ' from running on text that is empty or not numeric.
                If ctrl.Text.Length > 0 AndAlso IsNumeric(ctrl.Text) Then
                Else
                    ep.SetError(ctrl, My.Resources.ResourceStrings.InputErrorNumeric)
                    Return True
                End If
            Case ValidationRule.NonZero
                If ctrl.Text.Length > 0 AndAlso IsNumeric(ctrl.Text) AndAlso CDbl(ctrl.Text) <> 0 Then
                Else
                    ep.SetError(ctrl, My.Resources.ResourceStrings.InputErrorNumericNot0)
                    Return True
                End If
            Case ValidationRule.NonNegative
                If ctrl.Text.Length > 0 AndAlso IsNumeric(ctrl.Text) AndAlso CDbl(ctrl.Text) >= 0 Then
                Else
                    ep.SetError(ctrl, My.Resources.ResourceStrings.InputErrorNumericOver0)
                    Return True
                End If
            Case ValidationRule.Positive
                If ctrl.Text.Length > 0 AndAlso IsNumeric(ctrl.Text) AndAlso CDbl(ctrl.Text) > 0 Then
                Else
                    ep.SetError(ctrl, My.Resources.ResourceStrings.InputErrorPositiveNumber)
                    Return True
                End If
            Case ValidationRule.MustSelect
                ' Controls that are not ListControls always pass MustSelect and have their error
                ' cleared.
                If TypeOf ctrl Is ListControl Then
                    Dim lc As ListControl = DirectCast(ctrl, ListControl)
                    If lc.SelectedIndex >= 0 Then
                    Else
                        ep.SetError(ctrl, My.Resources.ResourceStrings.InputErrorNotInList)
                        Return True
                    End If
                End If
        End Select
        ep.SetError(ctrl, "")
        Return False
    End Function

    ''' <summary>
    ''' Same checks as ValidateControlWithProvider, but a failure shows a warning dialog and moves
    ''' focus to ctrl. Returns True on failure. It never sets or clears an ErrorProvider.
    ''' </summary>
    Public Function ValidateControlWithDialog(ByVal ctrl As Control, ByVal 項目 As ValidationRule) As Boolean
        Dim err As Boolean = False
        Select Case 項目
            Case ValidationRule.Required
                If Not (ctrl.Text.Length = 0) Then
                Else
                    MessageBox.Show(My.Resources.ResourceStrings.InputErrorBlank, My.Resources.ResourceStrings.ErrorDialogCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ctrl.Focus()
                    err = True
                End If
            Case ValidationRule.Numeric
                If ctrl.Text.Length > 0 AndAlso IsNumeric(ctrl.Text) Then
                Else
                    MessageBox.Show(My.Resources.ResourceStrings.InputErrorNumeric, My.Resources.ResourceStrings.ErrorDialogCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ctrl.Focus()
                    err = True
                End If
            Case ValidationRule.NonZero
                If ctrl.Text.Length > 0 AndAlso IsNumeric(ctrl.Text) AndAlso CDbl(ctrl.Text) <> 0 Then
                Else
                    MessageBox.Show(My.Resources.ResourceStrings.InputErrorNumericNot0, My.Resources.ResourceStrings.ErrorDialogCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ctrl.Focus()
                    err = True
                End If
            Case ValidationRule.NonNegative
                If ctrl.Text.Length > 0 AndAlso IsNumeric(ctrl.Text) AndAlso CDbl(ctrl.Text) >= 0 Then
                Else
                    MessageBox.Show(My.Resources.ResourceStrings.InputErrorNumericOver0, My.Resources.ResourceStrings.ErrorDialogCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ctrl.Focus()
                    err = True
                End If
            Case ValidationRule.Positive
                If ctrl.Text.Length > 0 AndAlso IsNumeric(ctrl.Text) AndAlso CDbl(ctrl.Text) > 0 Then
                Else
                    MessageBox.Show(My.Resources.ResourceStrings.InputErrorPositiveNumber, My.Resources.ResourceStrings.ErrorDialogCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ctrl.Focus()
                    err = True
                End If
            Case ValidationRule.MustSelect
                If TypeOf ctrl Is ListControl Then
                    Dim lc As ListControl = DirectCast(ctrl, ListControl)
                    If lc.SelectedIndex >= 0 Then
                    Else
                        MessageBox.Show(My.Resources.ResourceStrings.InputErrorNotInList, My.Resources.ResourceStrings.ErrorDialogCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ctrl.Focus()
                        err = True
                    End If
                End If
        End Select
        Return err
    End Function

    ''' <summary>
    ''' Validates one DataGridView cell, addressed by column index and then row index, and stores
    ''' the message in the cell's ErrorText. Returns True on failure; on success it clears ErrorText
    ''' and returns False.
    ''' </summary>
    Public Function ValidateGridCell(ByVal ctrl As DataGridView, ByVal rowIdx As Integer, ByVal colIdx As Integer, ByVal 項目 As ValidationRule) As Boolean
        Dim txt As String = ""
        ' A Nothing value is treated as empty text, so it fails Required and every numeric rule.
        Dim v As Object = ctrl.Item(colIdx, rowIdx).Value
        If v IsNot Nothing Then
            txt = v.ToString()
        End If
        Dim msg As String = ""
        Select Case 項目
            Case ValidationRule.Required
                If txt.Length = 0 Then
                    msg = My.Resources.ResourceStrings.InputErrorBlank
                End If
            Case ValidationRule.Numeric
                If txt.Length > 0 AndAlso IsNumeric(txt) Then
                Else
                    msg = My.Resources.ResourceStrings.InputErrorNumeric
                End If
            Case ValidationRule.NonZero
                If txt.Length > 0 AndAlso IsNumeric(txt) AndAlso CDbl(txt) <> 0 Then
                Else
                    msg = My.Resources.ResourceStrings.InputErrorNumericNot0
                End If
            Case ValidationRule.NonNegative
                If txt.Length > 0 AndAlso IsNumeric(txt) AndAlso CDbl(txt) >= 0 Then
                Else
                    msg = My.Resources.ResourceStrings.InputErrorNumericOver0
                End If
            Case ValidationRule.Positive
                If txt.Length > 0 AndAlso IsNumeric(txt) AndAlso CDbl(txt) > 0 Then
                Else
                    msg = My.Resources.ResourceStrings.InputErrorPositiveNumber
                End If
            Case ValidationRule.MustSelect
                ' MustSelect compares the raw cell Value, not its text, against the combo cell's
                ' own Items. A value that is not one of those items fails, including Nothing.
                ' Cells that are not combo cells always pass.
                Dim dgvc As DataGridViewCell = ctrl.Item(colIdx, rowIdx)
                If TypeOf dgvc Is DataGridViewComboBoxCell Then
                    Dim dgvcb As DataGridViewComboBoxCell = DirectCast(dgvc, DataGridViewComboBoxCell)
                    If dgvcb.Items.Contains(dgvcb.Value) Then
                    Else
                        msg = My.Resources.ResourceStrings.InputErrorNotInList
                    End If
                End If
        End Select
        ' An empty msg means no rule failed.
        If msg.Length > 0 Then
            ctrl.Item(colIdx, rowIdx).ErrorText = msg
            Return True
        Else
            ctrl.Item(colIdx, rowIdx).ErrorText = ""
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same checks as ValidateGridCell, but a failure shows a warning dialog and jumps to the 失敗
    ''' label. The cell's ErrorText is not touched.
    ''' </summary>
    Public Function CheckGridCell(ByVal ctrl As DataGridView, ByVal rowIdx As Integer, ByVal colIdx As Integer, ByVal 項目 As ValidationRule) As Boolean
        Dim txt As String = ""
        Dim v As Object = ctrl.Item(colIdx, rowIdx).Value
        If v IsNot Nothing Then
            txt = v.ToString()
        End If
        Select Case 項目
            Case ValidationRule.Required
                If txt.Length = 0 Then
                    MessageBox.Show(My.Resources.ResourceStrings.InputErrorBlank, My.Resources.ResourceStrings.ErrorDialogCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    GoTo 失敗
                End If
            Case ValidationRule.Numeric
                If txt.Length > 0 AndAlso IsNumeric(txt) Then
                Else
                    MessageBox.Show(My.Resources.ResourceStrings.InputErrorNumeric, My.Resources.ResourceStrings.ErrorDialogCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    GoTo 失敗
                End If
            Case ValidationRule.NonZero
                If txt.Length > 0 AndAlso IsNumeric(txt) AndAlso CDbl(txt) <> 0 Then
                Else
                    MessageBox.Show(My.Resources.ResourceStrings.InputErrorNumericNot0, My.Resources.ResourceStrings.ErrorDialogCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    GoTo 失敗
                End If
            Case ValidationRule.NonNegative
                If txt.Length > 0 AndAlso IsNumeric(txt) AndAlso CDbl(txt) >= 0 Then
                Else
                    MessageBox.Show(My.Resources.ResourceStrings.InputErrorNumericOver0, My.Resources.ResourceStrings.ErrorDialogCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    GoTo 失敗
                End If
            Case ValidationRule.Positive
                If txt.Length > 0 AndAlso IsNumeric(txt) AndAlso CDbl(txt) > 0 Then
                Else
                    MessageBox.Show(My.Resources.ResourceStrings.InputErrorPositiveNumber, My.Resources.ResourceStrings.ErrorDialogCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    GoTo 失敗
                End If
            Case ValidationRule.MustSelect
                Dim dgvc As DataGridViewCell = ctrl.Item(colIdx, rowIdx)
                If TypeOf dgvc Is DataGridViewComboBoxCell Then
                    Dim dgvcb As DataGridViewComboBoxCell = DirectCast(dgvc, DataGridViewComboBoxCell)
                    If dgvcb.Items.Contains(dgvcb.Value) Then
                    Else
                        MessageBox.Show(My.Resources.ResourceStrings.InputErrorNotInList, My.Resources.ResourceStrings.ErrorDialogCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        GoTo 失敗
                    End If
                End If
        End Select
        '成功
        Return False
失敗:
        ' On failure the grid's current cell moves to the failing cell and the grid takes focus,
        ' so the user lands on the bad value. Returns True.
        ctrl.CurrentCell = ctrl.Item(colIdx, rowIdx)
        ctrl.Focus()
        Return True
    End Function

    ''' <summary>
    ''' Returns 0 when the string has fewer than 順番 - 1 separators, ends in the separator, or the
    ''' field is not numeric. With "10,20,30" and 順番 2, the separator is at position 3 and Mid
    ''' from 4 up to the next separator gives 20; 順番 1 gives 10.
    ''' </summary>
    Public Function GetCsvValue(ByVal st As String, ByVal 順番 As Integer) As Double
        ' col is the 1-based start of the field being looked for; p is the separator position
        ' found on the last loop pass.
        Dim col As Integer = 1, p As Integer = 0
        Dim i As Integer
        ' Each pass moves col past one more separator. If a separator is missing, p becomes 0 and
        ' col stays where it is, so every later pass also finds nothing and p ends at 0. For
        ' example, "10,20" with 順番 3: the first pass sets col to 4, the second finds no separator,
        ' and the function returns 0.
        For i = 1 To 順番 - 1
            p = InStr(col, st, ListSeparator)
            If p > 0 Then col = p + 1
        Next
        Dim ary As String
        ' When 順番 is 1 the loop never runs and p stays 0, so that case is allowed on its own. When
        ' 順番 is 0 or less it also returns 0.
        If (p > 0 OrElse 順番 = 1) AndAlso col <= st.Length Then
            ary = Mid(st, col)
            ' Cuts the field at the next separator, if there is one.
            If InStr(ary, ListSeparator) > 0 Then ary = Left(ary, InStr(ary, ListSeparator) - 1)
            If IsNumeric(ary) Then
                Return CDbl(ary)
            Else
                Return 0
            End If
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Returns True when 割られる divided by 割る is a whole number, and puts that number in 整数. A zero
    ''' divisor returns False without touching 整数.
    ''' </summary>
    Public Function TryDivideExact(ByVal 割られる As Double, ByVal 割る As Double, ByRef 整数 As Integer) As Boolean
        If 割る = 0 Then
            Return False
        End If
        整数 = CInt(割られる / 割る)
        ' The check multiplies back and compares the string forms of the two numbers. With 6 and
        ' 2, 3 * 2 gives "6", matching "6", so it returns True. With 7 and 2, 3.5 rounds to 4, and
        ' 8 does not match 7, so it returns False, but 整数 has already been set to 4.
        If CStr(整数 * 割る) <> CStr(割られる) Then
            Return False
        Else
            Return True
        End If
    End Function

End Module
