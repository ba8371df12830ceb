' Dialog that lets the user replace the current coordinate positions of up to nine axes: three
' from the main table passed to the constructor and three from each of up to two guest tables that
' the main table reports. Form_Load picks the guest tables from GetGuestCount, hides the panels
' that are not used, and shows each axis's unit and current position. The Do button is enabled
' only if every position read succeeds. On Do, the text boxes are validated as numbers, a busy
' table is refused, and then each changed value is written through SetCurrentPosition in axis
' order before WaitUntilStopped is called. The handlers share the tables, and the tables are
' dropped when the form closes.
Option Strict Off
Option Explicit On
Friend Class SetPositionForm
    Inherits System.Windows.Forms.Form
    'フォーム変数定義
    Private mapFrom As IPlanTable = Nothing '軸別座標データコレクション(置換元)
    ''' <summary>
    ''' Set in Form_Load from GetUnit(1) or GetUnit(2). When Nothing, axes 4 to 9 are neither
    ''' shown nor checked.
    ''' </summary>
    Private mapTo1 As IPlanTable = Nothing  '軸別座標データコレクション(置換先1)
    ''' <summary>
    ''' Second guest table, filled only when GetGuestCount returns 2; it drives axes 7 to 9 the same
    ''' way mapTo1 drives axes 4 to 6.
    ''' </summary>
    Private mapTo2 As IPlanTable = Nothing  '軸別座標データコレクション(置換先2)
    ''' <summary>
    ''' Holds the message from the last failing axis or from WaitUntilStopped; CmpInput and checkCmp
    ''' set it and cmdDo_Click shows it.
    ''' </summary>
    Private mstrLastError As String = ""

    '=========================================================================
    '機能：入力データのチェック
    '引数：なし
    '戻値：true=エラーあり false=OK
    '=========================================================================
    Private Function checkInput() As Boolean
        ' Every filled box is validated even after one fails, so InputErrorProvider can mark each
        ' bad box at once. Empty boxes are skipped because CmpInput treats an empty entry as no
        ' change.
        checkInput = False
        If txtPosition0.Text.Length > 0 Then
            If FormHelpers.ValidateControlWithProvider(txtPosition0, FormHelpers.ValidationRule.Numeric, InputErrorProvider) Then checkInput = True
        End If
        If txtPosition1.Text.Length > 0 Then
            If FormHelpers.ValidateControlWithProvider(txtPosition1, FormHelpers.ValidationRule.Numeric, InputErrorProvider) Then checkInput = True
        End If
        If txtPosition2.Text.Length > 0 Then
            If FormHelpers.ValidateControlWithProvider(txtPosition2, FormHelpers.ValidationRule.Numeric, InputErrorProvider) Then checkInput = True
        End If
        '置き換え先が2つ
        If mapTo1 IsNot Nothing Then
            ' Boxes 3 to 5 are checked only when a first guest table exists, so text left in a
            ' hidden panel is ignored.
            If txtPosition3.Text.Length > 0 Then
                If FormHelpers.ValidateControlWithProvider(txtPosition3, FormHelpers.ValidationRule.Numeric, InputErrorProvider) Then checkInput = True
            End If
            If txtPosition4.Text.Length > 0 Then
                If FormHelpers.ValidateControlWithProvider(txtPosition4, FormHelpers.ValidationRule.Numeric, InputErrorProvider) Then checkInput = True
            End If
            If txtPosition5.Text.Length > 0 Then
                If FormHelpers.ValidateControlWithProvider(txtPosition5, FormHelpers.ValidationRule.Numeric, InputErrorProvider) Then checkInput = True
            End If
        End If
        '置き換え先が3つ
        If mapTo2 IsNot Nothing Then
            If txtPosition6.Text.Length > 0 Then
                If FormHelpers.ValidateControlWithProvider(txtPosition6, FormHelpers.ValidationRule.Numeric, InputErrorProvider) Then checkInput = True
            End If
            If txtPosition7.Text.Length > 0 Then
                If FormHelpers.ValidateControlWithProvider(txtPosition7, FormHelpers.ValidationRule.Numeric, InputErrorProvider) Then checkInput = True
            End If
            If txtPosition8.Text.Length > 0 Then
                If FormHelpers.ValidateControlWithProvider(txtPosition8, FormHelpers.ValidationRule.Numeric, InputErrorProvider) Then checkInput = True
            End If
        End If
    End Function
    ''' <summary>
    ''' Applies one entered value to one axis. An empty entry succeeds without change, a non-numeric
    ''' one fails, and a number equal to the shown current value is not written. For example, with
    ''' the label showing 10, input 10 does nothing, while input 12.5 calls
    ''' SetCurrentPosition(12.5); if the axis rejects it as out of range, the axis's error becomes
    ''' mstrLastError.
    ''' </summary>
    Private Function CmpInput(ByVal axis As IPlanItem, ByVal inValue As String, ByVal cmpValue As String) As Boolean
        Dim dblValue As Double = 0
        '空文字でない場合 
        If inValue.Length > 0 Then
            If Double.TryParse(inValue, dblValue) Then '数値に変換できる場合
                If dblValue <> cmpValue Then
                    If axis.SetCurrentPosition(dblValue) = False Then '許容範囲をオーバーしている場合
                        mstrLastError = axis.GetLastError()
                        CmpInput = False
                        Exit Function
                    End If
                End If
            Else '数値に変換できない場合
                CmpInput = False
                Exit Function
            End If
        End If
        '正常終了
        CmpInput = True
    End Function


    '=========================================================================
    '機能：入力値と座標データの比較(許容値オーバーチェック)
    '引数：なし
    '戻値：ture=OK false=error
    '=========================================================================
    Private Function checkCmp() As Boolean
        '第１軸,第２軸,第３軸の比較
        If CmpInput(mapFrom(1), txtPosition0.Text, lblPosition0.Text) = False Then
            ' Checks stop at the first failure, but values already accepted for earlier axes have
            ' been written by SetCurrentPosition and remain set.
            Return False
        End If
        If CmpInput(mapFrom(2), txtPosition1.Text, lblPosition1.Text) = False Then
            Return False
        End If
        If CmpInput(mapFrom(3), txtPosition2.Text, lblPosition2.Text) = False Then
            Return False
        End If
        If mapTo1 IsNot Nothing Then
            '第４軸,第５軸,第６軸の比較
            If CmpInput(mapTo1(1), txtPosition3.Text, lblPosition3.Text) = False Then
                Return False
            End If
            If CmpInput(mapTo1(2), txtPosition4.Text, lblPosition4.Text) = False Then
                Return False
            End If
            If CmpInput(mapTo1(3), txtPosition5.Text, lblPosition5.Text) = False Then
                Return False
            End If
        End If
        If mapTo2 IsNot Nothing Then
            '第７軸,第８軸,第９軸の比較
            If CmpInput(mapTo2(1), txtPosition6.Text, lblPosition6.Text) = False Then
                Return False
            End If
            If CmpInput(mapTo2(2), txtPosition7.Text, lblPosition7.Text) = False Then
                Return False
            End If
            If CmpInput(mapTo2(3), txtPosition8.Text, lblPosition8.Text) = False Then
                Return False
            End If
        End If

        '軸数チェック
        If mapFrom.WaitUntilStopped(0, 0) = False Then
            ' WaitUntilStopped on the main table runs only after every shown axis has been set.
            ' When it returns False, its ErrorMessage, tagged with the routine name, becomes the
            ' message shown to the user.
            mstrLastError = "[frmSetPosition_SetPosition] " & mapFrom.ErrorMessage
            Return False
        End If
        checkCmp = True
    End Function

    '置換実行ボタン処理(validationはcmdCancel以外も同じコード)
    Private Sub cmdDo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDo.Click
        Try
            ' cmdDo has no DialogResult in the designer: under Mono setting one raises FormClosed at
            ' once, which drops the tables even when a check below fails and the dialog stays.
            Me.DialogResult = Windows.Forms.DialogResult.None

            ' checkInput returns True when any box is invalid; the bad boxes are marked through
            ' InputErrorProvider, so the handler simply stops here.
            If checkInput() = True Then Exit Sub
            ' While mapFrom reports IsBusy, the replacement is refused and the user is asked to
            ' retry.
            If mapFrom.IsBusy() = True Then
                MsgBox(My.Resources.ResourceStrings.StcBusyRetry, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' checkCmp writes positions as it goes, so it runs only after validation and the busy
            ' test have passed.
            If checkCmp() = False Then
                MsgBox(mstrLastError, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' OK is set only at this point, after every check, so the caller sees OK only when the
            ' new positions were applied.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            'エラー表示
            FormHelpers.ShowError(Me.Name & " cmdDo_Click", ex)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Cancel closes without touching any table; only cmdDo writes values.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            'エラー表示
            FormHelpers.ShowError(Me.Name & " cmdCancel_Click", ex)
        End Try
    End Sub

    Private Sub Form_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim flg As Boolean
        Dim dblValue0, dblValue1, dblValue2 As Double
        Try
            dblValue0 = 0 : dblValue1 = 0 : dblValue2 = 0
            flg = True

            ' Without a main table there is nothing to show, so the dialog opens with Do disabled
            ' and every label left as the designer set it.
            If mapFrom Is Nothing Then
                cmdDo.Enabled = False
                Exit Sub
            End If
            ' The guest count picks the layout. A count of 0 hides panels 2 and 3 and shrinks the
            ' form by their heights; 1 loads one guest and hides panel 3; 2 loads both. Any other
            ' count sets no guest table, so only axes 1 to 3 are checked, although all panels stay
            ' visible.
            Select Case mapFrom.GetGuestCount()
                Case 0
                    Me.Height = Me.Height - BodyPanel2.Height - BodyPanel3.Height
                    BodyPanel2.Visible = False : BodyPanel3.Visible = False
                Case 1
                    mapTo1 = mapFrom.GetUnit(1)
                    Me.Height = Me.Height - BodyPanel3.Height
                    BodyPanel3.Visible = False
                Case 2
                    mapTo1 = mapFrom.GetUnit(1)
                    mapTo2 = mapFrom.GetUnit(2)
            End Select
            lblUnit0.Text = mapFrom(1).GetUnitText()
            lblUnit1.Text = mapFrom(2).GetUnitText()
            lblUnit2.Text = mapFrom(3).GetUnitText()
            If mapTo1 IsNot Nothing Then
                lblUnit3.Text = mapTo1(1).GetUnitText()
                lblUnit4.Text = mapTo1(2).GetUnitText()
                lblUnit5.Text = mapTo1(3).GetUnitText()
            End If
            If mapTo2 IsNot Nothing Then
                lblUnit6.Text = mapTo2(1).GetUnitText()
                lblUnit7.Text = mapTo2(2).GetUnitText()
                lblUnit8.Text = mapTo2(3).GetUnitText()
            End If

            '現在の座標位置の読み込み
            If mapFrom.ReadPositions(dblValue0, dblValue1, dblValue2) Then
                lblPosition0.Text = (dblValue0)
                lblPosition1.Text = (dblValue1)
                lblPosition2.Text = (dblValue2)
                ' The same three variables are reused for each table. A guest table is read only
                ' if the table before it was read successfully, and any failed read leaves flg
                ' False.
                If mapTo1 IsNot Nothing Then
                    If mapTo1.ReadPositions(dblValue0, dblValue1, dblValue2) Then
                        lblPosition3.Text = (dblValue0)
                        lblPosition4.Text = (dblValue1)
                        lblPosition5.Text = (dblValue2)
                        If mapTo2 IsNot Nothing Then
                            If mapTo2.ReadPositions(dblValue0, dblValue1, dblValue2) Then
                                lblPosition6.Text = (dblValue0)
                                lblPosition7.Text = (dblValue1)
                                lblPosition8.Text = (dblValue2)
                            Else
                                flg = False
                            End If
                        End If
                    Else
                        flg = False
                    End If
                End If
            Else
                flg = False
            End If
            ' Do is enabled only when every shown table's positions were read, because these
            ' labels hold the values that CmpInput compares against.
            cmdDo.Enabled = flg
        Catch ex As Exception
            ' When an exception occurs here, cmdDo.Enabled is not updated from flg.
            FormHelpers.ShowError(Me.Name & " Form_Load", ex)
        End Try

    End Sub

    '--------------------------------------------------------------------------------
    'フォームクローズ開始
    '--------------------------------------------------------------------------------
    Private Sub frmSetPosition_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        ' The handlers read these fields, so none of them may run after FormClosed; a table is
        ' supplied again only through the constructor.
        mapFrom = Nothing : mapTo1 = Nothing : mapTo2 = Nothing
    End Sub

    ''' <summary>
    ''' Stores the main table after InitializeComponent. Form_Load reads it, so it must be supplied
    ''' before the form is shown; passing Nothing leaves Do disabled.
    ''' </summary>
    Public Sub New(ByVal mapAxis As IPlanTable)
        MyBase.New()
        'メイン処理

        'この呼び出しは Windows Form デザイナで必要です。
        InitializeComponent()
        '初期設定
        mapFrom = mapAxis

    End Sub
End Class
