Partial Friend Class AxisController
    Implements IPlanItem


    Const DEFINITION_INFINITY_MAX As Integer = 9999999

#Region "内部変数"
    Private rDeviceInfo As Cp310Device
    ''' <summary>
    ''' 軸番号（1～3）
    ''' </summary>
    Private axisNo As Integer = 0

    ''' <summary>
    ''' 軸名
    ''' </summary>
    Private axisName As String = ""

    ''' <summary>
    ''' ステージID
    ''' </summary>
    Private strStageId As String = ""

    ''' <summary>
    ''' 速度データ格納クラス
    ''' </summary>
    Private arrSpeedLevel(5) As AxisConstants.AxisParams

    ''' <summary>
    ''' 1パルス当りに機械が動く距離
    ''' </summary>
    ''' <remarks></remarks>
    Private pitch As Double = 0.0002
    Private unitText As String = AxisConstants.UnitMillimeter

    ''' <summary>
    ''' 1移動あたりのパルス数
    ''' </summary>
    ''' <remarks></remarks>
    Private blockMoveSize As Double = 1000

    ''' <summary>
    ''' データ正負反転
    ''' </summary>
    ''' <remarks></remarks>
    Private isDataReverse As Boolean = False

    ''' <summary>
    ''' データが変更されているならTrue
    ''' </summary>
    ''' <remarks></remarks>
    Private isChanged As Boolean = False

    ''' <summary>
    ''' 現在設定されている速度レベル
    ''' </summary>
    ''' <remarks></remarks>
    Private ibtSpeedLevel As IPlanItem.PlanItemMode

    ''' <summary>
    ''' エラーメッセージ
    ''' </summary>
    ''' <remarks></remarks>
    Private lastError As String = ""
#End Region

#Region "プロパティ"
    Public Function GetLastError() As String Implements IPlanItem.GetLastError
        Return lastError
    End Function

    Public ReadOnly Property IsDirty As Boolean
        Get
            Return isChanged
        End Get
    End Property

    Public ReadOnly Property Channel As Cp310Device
        Get
            Return rDeviceInfo
        End Get
    End Property

    Public Function GetAxisNo() As Integer
        Return axisNo
    End Function

    ''' <summary>
    ''' 速度データ
    ''' </summary>
    Default Public ReadOnly Property SlowSpeed(ByVal ibtLevel As IPlanItem.PlanItemMode) As Integer
        Get
            ' arrSpeedLevel holds six presets at indexes 0 to 5 and is indexed directly by
            ' PlanItemMode, so every mode used must fall in that range. Because of On Error Resume
            ' Next, a level outside it returns 0 here instead of throwing. The two getters below
            ' behave the same way.
            On Error Resume Next
            Return arrSpeedLevel(ibtLevel).SlowSpeed
        End Get
    End Property
    Public Function GetFastSpeed(ByVal ibtLevel As IPlanItem.PlanItemMode) As Integer
        On Error Resume Next
        Return arrSpeedLevel(ibtLevel).FastSpeed
    End Function
    Public Function GetRate(ByVal ibtLevel As IPlanItem.PlanItemMode) As Integer
        On Error Resume Next
        Return arrSpeedLevel(ibtLevel).Rate
    End Function

    ''' <summary>
    ''' 1パルス当たりのDOT数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPulseUnit() As Double Implements IPlanItem.GetUnitSize
        Return pitch
    End Function

    Public Sub SetPulseUnit(ByVal value As Double) Implements IPlanItem.SetUnitSize
        ' Zero is ignored because this pitch is the divisor when distances are turned into
        ' pulse counts in SetCurrentPosition, MoveRelativeDistance and MoveAbsoluteDistance.
        If value <> 0 Then
            pitch = value
            isChanged = True
        End If
    End Sub

    Public Function GetUnitLabel() As String Implements IPlanItem.GetUnitText
        Return unitText
    End Function

    Public Sub SetUnitLabel(ByVal value As String)
        If unitText <> value Then
            unitText = value
            isChanged = True
        End If
    End Sub

    Public Function GetBlockMoveSize() As Double Implements IPlanItem.GetBlockMoveSize
        Return blockMoveSize
    End Function

    Public Sub SetBlockMoveSize(ByVal value As Double) Implements IPlanItem.SetBlockMoveSize
        ' CBool is False only for 0, so a zero step is ignored.
        If CBool(value) Then
            blockMoveSize = value
            isChanged = True
        End If
    End Sub

    ''' <summary>
    ''' 位置番号リバース
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetReversed() As Boolean Implements IPlanItem.GetReversed
        Return isDataReverse
    End Function

    Public Sub SetReversed(ByVal value As Boolean) Implements IPlanItem.SetReversed
        If isDataReverse <> value Then
            isDataReverse = value
            isChanged = True
        End If
    End Sub

    Public Function IsReady() As Boolean
        Return rDeviceInfo.IsUnitReady(axisNo)
    End Function

    Public Function GetAxisName() As String
        Return axisName
    End Function

    Public Sub SetLabel(ByVal value As String) Implements IPlanItem.SetLabel
        ' An empty name is ignored, and isChanged is set only when the name actually changes.
        If value.Length > 0 AndAlso axisName <> value Then
            axisName = value
            isChanged = True
        End If
    End Sub
#End Region


#Region "プロパティ : インターフェース"
    Private ReadOnly Property Parent As IPlanTable Implements IPlanItem.Parent
        Get
            Return rDeviceInfo
        End Get
    End Property


    Private ReadOnly Property Label As String Implements IPlanItem.Label
        Get
            Return axisName
        End Get
    End Property

    ''' <summary>
    ''' コントローラのパルス数（反転設定を反映）
    ''' </summary>
    Public Function GetPulseCount() As Integer Implements IPlanItem.GetPulseCount
        Dim iPulse As Integer = rDeviceInfo.GetPulseCount(axisNo)
        If isDataReverse Then iPulse = 0 - iPulse
        Return iPulse
    End Function

    Public Function TrySetUnitText(ByVal value As String) As Boolean Implements IPlanItem.TrySetUnitText
        SetUnitLabel(value)
        Return True
    End Function

    Private Property StageId As String Implements IPlanItem.StageId
        Get
            Return strStageId
        End Get
        Set(value As String)
            If strStageId <> value Then
                strStageId = value
                isChanged = True
            End If
        End Set
    End Property
#End Region


#Region "段取り"


    ''' <summary>
    ''' 段取り用速度データの取得
    ''' </summary>
    ''' <param name="ibtLevel"></param>
    ''' <param name="slow"></param>
    ''' <param name="fast"></param>
    ''' <param name="rate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function TryGetPresetSpeeds(ByVal ibtLevel As IPlanItem.PlanItemMode, _
                                   ByRef slow As Integer, ByRef fast As Integer, ByRef rate As Integer) As Boolean Implements IPlanItem.TryGetPresetSpeeds

        Dim ibtResult As Boolean

        ' A level outside 0 to 5 fails on the first read, so the ByRef outputs stay unchanged. The
        ' message is stored for GetLastError and the method returns False.
        Try
            slow = arrSpeedLevel(ibtLevel).SlowSpeed
            fast = arrSpeedLevel(ibtLevel).FastSpeed
            rate = arrSpeedLevel(ibtLevel).Rate

            ibtResult = True
        Catch ex As Exception
            lastError = "[CCP310J_GetSpeedLevelData] " & ex.Message
            ibtResult = False
        End Try

        Return ibtResult
    End Function

    ''' <summary>
    ''' 段取り時のデータ作成
    ''' </summary>
    ''' <param name="ibtLevel">レベル</param>
    ''' <param name="slow">起動速度</param>
    ''' <param name="fast">最高速度</param>
    ''' <param name="rate">加減速レート</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function TrySetPresetSpeeds(ByVal ibtLevel As IPlanItem.PlanItemMode, _
                                   ByVal slow As Integer, ByVal fast As Integer, ByVal rate As Integer) As Boolean Implements IPlanItem.TrySetPresetSpeeds

        Dim isResult As Boolean

        Try
            arrSpeedLevel(ibtLevel).SlowSpeed = slow
            arrSpeedLevel(ibtLevel).FastSpeed = fast
            arrSpeedLevel(ibtLevel).Rate = rate

            ' Changing the values of the active preset resets the recorded level to InitSpeed, so
            ' GetSpeedPreset never reports a level whose stored values differ from those last sent by
            ' SetSpeedPreset. Only memory changes here; nothing is sent to the controller.
            If ibtLevel = ibtSpeedLevel Then
                ibtSpeedLevel = IPlanItem.PlanItemMode.InitSpeed
            End If

            isChanged = True
            isResult = True
        Catch ex As Exception
            lastError = "[CCP310J_SetSpeedLevelData] " & ex.Message
            isResult = False
        End Try

        Return isResult
    End Function

    Public Function IsBusy() As Boolean Implements IPlanItem.IsBusy
        Return rDeviceInfo.IsBusy()
    End Function


#End Region


#Region "速度関連"
    ''' <summary>
    ''' 速度の設定
    ''' </summary>
    ''' <param name="slow"></param>
    ''' <param name="fast"></param>
    ''' <param name="rate"></param>
    ''' <remarks></remarks>
    Public Sub SetDriveSpeed(ByVal slow As Integer, ByVal fast As Integer, ByVal rate As Integer) Implements IPlanItem.SetDriveSpeed
        ' A slow value of 0 is sent as 1; the other values are passed on as given.
        If slow = 0 Then
            slow = 1
        End If

        Dim byMessage As String

        ' Example: unit 1 with 500, 1000 and 10 gives "D:1S500F1000R10".
        byMessage = String.Format("D:{0}S{1}F{2}R{3}", axisNo, slow, fast, rate)
        rDeviceInfo.SendCommand(byMessage)
    End Sub


    Public Function StartDrive(ByVal pulses As Integer) As Boolean
        Dim isResult As Boolean

        Dim iStringD As String
        Try
            ' A zero distance counts as already done and sends nothing.
            If pulses = 0 Then
                isResult = True
                Return isResult
            End If

            ' With reversal on, the sign flips before formatting, so +500 on unit 1 becomes
            ' "M:1-P500". Integer.MinValue overflows here or in Math.Abs, and the method then
            ' returns False.
            If isDataReverse = True Then
                pulses = 0 - pulses
            End If

            Select Case pulses
                Case Is < 0
                    iStringD = "M:" & axisNo & "-P" & Math.Abs(pulses)
                Case Else
                    iStringD = "M:" & axisNo & "+P" & Math.Abs(pulses)
            End Select

            rDeviceInfo.SendCommand(iStringD)
            ' "G:" follows the move command; no reply is awaited here.
            iStringD = "G:"
            rDeviceInfo.SendCommand(iStringD)

            isResult = True
        Catch ex As Exception
            lastError = "[CCP310J_DriveStart] " & ex.Message
            isResult = False
        End Try

        Return isResult
    End Function

    ''' <summary>
    ''' ドライブストップ
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function StopDrive(ByVal stopAll As Boolean, Optional ByVal noCheck As Boolean = False) As Boolean Implements IPlanItem.StopDrive
        Dim isResult As Boolean

        Try
            Dim stCommand As String
            ' stopAll sends "L:E" in place of the unit number.
            If stopAll Then
                stCommand = "L:E"
            Else
                stCommand = "L:" & axisNo
            End If

            rDeviceInfo.SendCommand(stCommand)

            ' With noCheck the call returns True right after sending. Otherwise the result is
            ' whatever rDeviceInfo.WaitUntilStopped(0, 0) reports.
            If noCheck Then
                isResult = True
                Return isResult
            End If

            isResult = rDeviceInfo.WaitUntilStopped(0, 0)
        Catch ex As Exception
            lastError = "[CCP310J_DriveStop] " & ex.Message
            isResult = False
        End Try

        Return isResult
    End Function

    Public Function SetHold(ByVal enabled As Boolean) As Boolean
        Dim isResult As Boolean

        Try
            Dim stCommand As String
            If enabled Then
                ' The unit number and the flag digit are joined with no separator: unit 2 gives
                ' "C:21" to hold and "C:20" to release.
                stCommand = "C:" & axisNo & "1"
            Else
                stCommand = "C:" & axisNo & "0"
            End If

            rDeviceInfo.SendCommand(stCommand)

            isResult = True
        Catch ex As Exception
            lastError = "[CCP310J_SetHold] " & ex.Message
            isResult = False
        End Try

        Return isResult
    End Function

    Public Sub SetSpeedPreset(ByVal ibtLevel As IPlanItem.PlanItemMode) Implements IPlanItem.SetSpeedPreset
        ' Out-of-range levels and send failures are not caught here and reach the caller. The
        ' level is recorded only after SetDriveSpeed returns.
        Call SetDriveSpeed(arrSpeedLevel(ibtLevel).SlowSpeed, arrSpeedLevel(ibtLevel).FastSpeed, arrSpeedLevel(ibtLevel).Rate)
        ibtSpeedLevel = ibtLevel
    End Sub

    Public Function GetSpeedPreset() As IPlanItem.PlanItemMode Implements IPlanItem.GetSpeedPreset
        Return ibtSpeedLevel
    End Function

    Public Function GetPosition() As Double Implements IPlanItem.GetPosition
        ' Example: 5000 pulses at the default 0.0002 per pulse give 1.0 in the unit held by
        ' unitText.
        Return GetPulseCount() * pitch
    End Function

    Public Function ResetPosition() As Boolean Implements IPlanItem.ResetPosition
        Dim isResult As Boolean

        Dim stCommand As String
        ' Sends "R:<unit>" and returns True without reading any reply.
        stCommand = "R:" & axisNo
        rDeviceInfo.SendCommand(stCommand)
        isResult = True

        Return isResult
    End Function

    Public Function SetCurrentPosition(ByVal dbtDistanceUnit As Double) As Boolean Implements IPlanItem.SetCurrentPosition
        Dim iPlsCnt As Integer
        ' CInt rounds half to even. Example: 0.5 at 0.0002 per pulse gives 2500, sent as
        ' "RC:1+P2500" for unit 1, or as "RC:1-P2500" when reversal is on. There is no Try here,
        ' so an overflow or a send failure reaches the caller.
        iPlsCnt = CInt(dbtDistanceUnit / pitch)

        If isDataReverse Then
            iPlsCnt = 0 - iPlsCnt
        End If
        Dim sCommand As String = ""

        If iPlsCnt < 0 Then
            sCommand = "RC:" & axisNo & "-P" & Math.Abs(iPlsCnt)
        Else
            sCommand = "RC:" & axisNo & "+P" & Math.Abs(iPlsCnt)
        End If
        rDeviceInfo.SendCommand(sCommand)

        Return True
    End Function

#End Region


#Region "移動"

#Region "無限（INF）"

    Public Function MoveInfinite(direction As String) As Boolean Implements IPlanItem.MoveStart
        Dim isResult As Boolean

        Try
            Dim mtPosition As Integer
            ' Any direction other than "+" moves negative. The move is relative,
            ' DEFINITION_INFINITY_MAX pulses long, for example "M:1+P9999999", and the method
            ' returns once both commands are sent.
            If direction = AxisConstants.PlusSign Then
                mtPosition = DEFINITION_INFINITY_MAX
            Else
                mtPosition = -DEFINITION_INFINITY_MAX
            End If

            If isDataReverse Then
                mtPosition = 0 - mtPosition
            End If

            Dim iStringD As String
            Select Case mtPosition
                Case Is < 0
                    iStringD = "M:" & axisNo & "-P" & Math.Abs(mtPosition)
                Case Else
                    iStringD = "M:" & axisNo & "+P" & Math.Abs(mtPosition)
            End Select

            rDeviceInfo.SendCommand(iStringD)
            iStringD = "G:"
            rDeviceInfo.SendCommand(iStringD)

            isResult = True
        Catch ex As Exception
            lastError = "[CCP310J_MoveStart] " & ex.Message
            isResult = False
        End Try

        Return isResult
    End Function

#End Region

#Region "定量移動"

    Public Function MoveRelative(ByVal pulses As Integer, Optional ByVal noCheck As Boolean = False) As Boolean Implements IPlanItem.MoveRelative
        Dim isResult As Boolean

        Try
            If pulses = 0 Then
                isResult = True
                Return isResult
            End If

            If isDataReverse Then
                pulses = 0 - pulses
            End If

            Dim iStringD As String
            Select Case pulses
                Case Is < 0
                    iStringD = "M:" & axisNo & "-P" & Math.Abs(pulses)
                Case Else
                    iStringD = "M:" & axisNo & "+P" & Math.Abs(pulses)
            End Select

            rDeviceInfo.SendCommand(iStringD)
            iStringD = "G:"
            rDeviceInfo.SendCommand(iStringD)

            ' With noCheck the method returns True as soon as both commands are sent. Otherwise the
            ' result comes from rDeviceInfo.WaitUntilStopped(0, 0).
            If noCheck Then
                isResult = True
                Return isResult
            End If
            isResult = rDeviceInfo.WaitUntilStopped(0, 0)
        Catch ex As Exception
            lastError = "[CCP310J_Move] " & ex.Message
            isResult = False
        End Try
        Return isResult
    End Function
    Public Function MoveRelativeDistance(ByVal dbtDistanceUnit As Double) As Boolean Implements IPlanItem.MoveRelativeDistance
        Dim pulses As Integer
        ' Example: 1.0 / 0.0002 gives 5000 pulses. A quotient beyond the Integer range throws
        ' here, outside MoveRelative's handler.
        pulses = CInt(dbtDistanceUnit / pitch)
        Return MoveRelative(pulses, False)
    End Function

#End Region

#Region "絶対定位置"
    Public Function MoveAbsolute(ByVal pulses As Integer, Optional ByVal noCheck As Boolean = False) As Boolean Implements IPlanItem.MoveAbsolute

        Dim isResult As Boolean
        Try
            ' Unlike the relative moves, a position of 0 is still sent, because this is an
            ' absolute target, for example "A:1+P0" for unit 1.
            If isDataReverse Then
                pulses = 0 - pulses
            End If

            Dim iStringD As String
            Select Case pulses
                Case Is < 0
                    iStringD = "A:" & axisNo & "-P" & Math.Abs(pulses)
                Case Else
                    iStringD = "A:" & axisNo & "+P" & Math.Abs(pulses)
            End Select

            rDeviceInfo.SendCommand(iStringD)
            iStringD = "G:"
            rDeviceInfo.SendCommand(iStringD)
            If noCheck Then
                isResult = True
                Return isResult
            End If
            isResult = rDeviceInfo.WaitUntilStopped(0, 0)
        Catch ex As Exception
            lastError = "[CCP310J_MoveA] " & ex.Message
            isResult = False
        End Try

        Return isResult
    End Function
    Public Function MoveAbsoluteDistance(dbtDistanceUnit As Double) As Boolean Implements IPlanItem.MoveAbsoluteDistance
        ' Converts a distance to pulses the same way as MoveRelativeDistance; for example, 2.0 at 0.0002 per
        ' pulse targets 10000. The conversion runs outside MoveAbsolute's handler.
        Return MoveAbsolute(CInt(dbtDistanceUnit / pitch), False)
    End Function
#End Region


    ''' <summary>
    ''' インチング
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BlockMove(direction As String, Optional ByVal noCheck As Boolean = False) As Boolean Implements IPlanItem.BlockMove
        Dim itPos As Integer
        If direction = AxisConstants.PlusSign Then
            ' One jog step is blockMoveSize pulses, rounded by CInt. With the default of 1000,
            ' "+" sends "M:<unit>+P1000". MoveRelative flips the sign again when reversal is on, and
            ' a step that rounds to 0 sends nothing.
            itPos = CInt(blockMoveSize)
        Else
            itPos = CInt(-blockMoveSize)
        End If

        Return MoveRelative(itPos, noCheck)
    End Function

    ''' <summary>
    ''' 原点復帰
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReturnHome(Optional ByVal noCheck As Boolean = False) As Boolean Implements IPlanItem.ReturnHome
        Dim isResult As Boolean

        Try
            Dim stCommand As String
            If isDataReverse Then
                ' With reversal on, the homing command gets a trailing "-", for example "H:1-".
                stCommand = "H:" & axisNo & "-"
            Else
                stCommand = "H:" & axisNo
            End If

            rDeviceInfo.SendCommand(stCommand)
            ' The level becomes InitSpeed as soon as the command is sent, whether or not WaitUntilStopped
            ' later succeeds.
            ibtSpeedLevel = IPlanItem.PlanItemMode.InitSpeed
            If noCheck Then
                isResult = True
                Return isResult
            End If
            isResult = rDeviceInfo.WaitUntilStopped(0, 0)
        Catch ex As Exception
            lastError = "[CCP310J_ReturnH] " & ex.Message
            isResult = False
        End Try

        Return isResult
    End Function
#End Region

#Region "デバイスファイル"

    ''' <summary>
    ''' データをファイルに書き込む
    ''' </summary>
    ''' <param name="ivhFileHandle">ファイルハンドル</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveSettings(ByVal ivhFileHandle As Integer) As Boolean
        Dim isResult As Boolean

        Try
            Dim idx As Integer
            ' Six slow/fast/rate triples are written in array order, then the single-value keys,
            ' then AxisEndMarker. LoadSettings matches the nth occurrence of each preset key to preset n,
            ' so the triples must stay in index order.
            For idx = 0 To arrSpeedLevel.Length - 1
                WriteLine(ivhFileHandle, AxisConstants.AxisSlowKey, arrSpeedLevel(idx).SlowSpeed)
                WriteLine(ivhFileHandle, AxisConstants.AxisFastKey, arrSpeedLevel(idx).FastSpeed)
                WriteLine(ivhFileHandle, AxisConstants.AxisRateKey, arrSpeedLevel(idx).Rate)
            Next

            WriteLine(ivhFileHandle, AxisConstants.AxisReverseOriginKey, isDataReverse)
            WriteLine(ivhFileHandle, AxisConstants.AxisStepPerPulseKey, pitch)
            WriteLine(ivhFileHandle, AxisConstants.AxisUnitKey, unitText)
            WriteLine(ivhFileHandle, AxisConstants.AxisBlockMoveSizeKey, blockMoveSize)
            WriteLine(ivhFileHandle, AxisConstants.AxisNameKey, axisName)
            ' The stage id is written only when non-empty. LoadSettings then keeps whatever stage id the
            ' object already had.
            If (strStageId.Length > 0) Then WriteLine(ivhFileHandle, AxisConstants.AxisStageIdKey, strStageId)

            ' The end marker lets several axes share one file. LoadSettings stops reading there, so the
            ' next record can be read from the same handle.
            WriteLine(ivhFileHandle, AxisConstants.AxisEndMarker, "")

            ' Cleared only after every line is written. A failure part way leaves the flag set and
            ' a partial record in the file.
            isChanged = False

            isResult = True
        Catch ex As Exception
            lastError = "[CCP310J_WriteObject] " & ex.Message
            isResult = False
        End Try

        Return isResult
    End Function

    ''' <summary>
    ''' オブジェクトデータの読込み
    ''' </summary>
    ''' <param name="ivhFileHandle">ファイル</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadSettings(ByVal ivhFileHandle As Integer) As Boolean
        Dim isResult As Boolean

        Try
            Dim strItem As String
            Dim varData As Object
            Dim ixs As Integer = 0
            Dim ixf As Integer = 0
            Dim ixr As Integer = 0
            strItem = ""
            varData = ""
            ' Keys are read as key/value pairs. Each preset key has its own counter, so the nth
            ' occurrence of a key fills preset n, and any occurrence past the sixth is ignored.
            ' Unknown keys are skipped. Keys that are absent leave their current values, such as
            ' the constructor defaults.
            Do While Not EOF(ivhFileHandle)
                Input(ivhFileHandle, strItem)
                Input(ivhFileHandle, varData)

                Select Case strItem
                    Case AxisConstants.AxisSlowKey
                        If ixs < arrSpeedLevel.Length Then
                            arrSpeedLevel(ixs).SlowSpeed = CInt(varData)
                            ixs += 1
                        End If
                    Case AxisConstants.AxisFastKey
                        If ixf < arrSpeedLevel.Length Then
                            arrSpeedLevel(ixf).FastSpeed = CInt(varData)
                            ixf += 1
                        End If
                    Case AxisConstants.AxisRateKey
                        If ixr < arrSpeedLevel.Length Then
                            arrSpeedLevel(ixr).Rate = CInt(varData)
                            ixr += 1
                        End If
                    Case AxisConstants.AxisReverseOriginKey
                        isDataReverse = CBool(varData)

                    Case AxisConstants.AxisStepPerPulseKey
                        pitch = CDbl(varData)
                    Case AxisConstants.AxisUnitKey
                        unitText = CStr(varData)
                    Case AxisConstants.AxisBlockMoveSizeKey
                        blockMoveSize = CDbl(varData)
                    Case AxisConstants.AxisNameKey
                        axisName = CStr(varData)
                    Case AxisConstants.AxisStageIdKey
                        strStageId = CStr(varData)
                    Case AxisConstants.AxisEndMarker
                        ' Reaching end of file without the marker also ends the loop and still
                        ' counts as success.
                        Exit Do
                End Select
            Loop

            isChanged = False

            isResult = True
        Catch ex As Exception
            ' A conversion failure part way leaves the values read so far in place and isChanged
            ' unchanged.
            lastError = "[CCP310J_ReadObject] " & ex.Message
            isResult = False
        End Try

        Return isResult
    End Function

#End Region


#Region "C'tor"
    Public Sub New(iodinterface As Cp310Device, _
                   ByVal uid As Integer, _
                   ByVal name As String)

        rDeviceInfo = iodinterface
        axisNo = uid
        axisName = name

        ' 仮値の設定
        TrySetPresetSpeeds(IPlanItem.PlanItemMode.Speed2, 200, 200, 0)
        TrySetPresetSpeeds(IPlanItem.PlanItemMode.Speed3, 500, 1000, 10)
        TrySetPresetSpeeds(IPlanItem.PlanItemMode.Speed4, 1000, 3000, 100)
        TrySetPresetSpeeds(IPlanItem.PlanItemMode.Speed5, 1000, 6000, 150)
        TrySetPresetSpeeds(IPlanItem.PlanItemMode.InitSpeed, 1000, 5000, 150)
        TrySetPresetSpeeds(IPlanItem.PlanItemMode.Speed1, 200, 200, 0)


        ' Each TrySetPresetSpeeds call above sets isChanged, so the flag is cleared here to leave a
        ' new axis with default presets counted as unmodified.
        isChanged = False

    End Sub
#End Region


End Class
