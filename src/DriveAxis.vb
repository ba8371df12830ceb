' Models one motor axis of a CP700 controller. It holds the axis settings: six speed presets, the
' pitch, the unit text, the block move size, a reverse flag, a label and a stage id. It turns each
' request into text commands that are sent through the shared device object. Relative and absolute
' moves send a move command first and then "G:", and they block in device.WaitUntilStopped unless
' noCheck is set. The reverse flag negates every step count sent and every pulse count read. Pitch
' converts between pulses and physical units. Setters mark the settings as changed when a value
' actually changes, and SaveSettings and LoadSettings clear that flag after a successful file
' write or read.
Imports CP700Tool.AxisConstants
Imports PlanItemMode = CP700Tool.IPlanItem.PlanItemMode


Partial Friend Class DriveAxis
    Implements IPlanItem

    ''' <summary>
    ''' MoveStart uses this as the size of the relative move it sends for continuous motion.
    ''' </summary>
    Private Const ENDLESS_MOVE_PULSES As Integer = 9999999    ' 最大ステップ数

    ''' <summary>
    ''' Every command, pulse read and busy or wait check goes through this object. It is also
    ''' returned as Parent, so it must serve as an IPlanTable.
    ''' </summary>
    Private device As Cp700Device                   ' CP700オブジェクト
    ''' <summary>
    ''' The axis number is put straight into every per-axis command string, so axis 1 moving 100
    ''' pulses forward sends "M:1+P100".
    ''' </summary>
    Private driverId As Integer = 0                 ' ドライバID
    Private axisName As String = ""                 ' 軸名
    Private stageIdValue As String = ""             ' ステージID

    ''' <summary>
    ''' Six presets, index 0 to 5, addressed by casting a PlanItemMode. SaveSettings writes them and
    ''' LoadSettings reads them in this index order.
    ''' </summary>
    Private speedSettings(5) As AxisParams          ' 速度基本設定
    ''' <summary>
    ''' Physical units per pulse. GetPosition multiplies the pulse count by it, and the Distance
    ''' methods and SetCurrentPosition divide by it, so 5000 pulses at 0.0002 read as 1.0.
    ''' </summary>
    Private pitch As Double = 0.0002                ' ピッチ
    Private unitText As String = UnitMillimeter     ' 単位
    ''' <summary>
    ''' BlockMove converts this Double to Integer pulses, which rounds any fraction.
    ''' </summary>
    Private blockMoveSize As Double = 1000.0        ' +L/-L時の移動量（パルス）

    ''' <summary>
    ''' When set, step counts are negated before sending, pulse counts are negated after reading,
    ''' and the home command gets a trailing "-".
    ''' </summary>
    Private isReverse As Boolean = False
    Private settingsChanged As Boolean = False      ' 基本設定変更フラグ
    ''' <summary>
    ''' SetSpeedPreset sets this. ReturnHome, and TrySetPresetSpeeds editing this same preset, reset
    ''' it to InitSpeed.
    ''' </summary>
    Private lastPreset As PlanItemMode              ' 最後に実施した速度プリセット番号

    ''' <summary>
    ''' Holds the message of the last caught exception, prefixed with a bracketed operation tag. It
    ''' is not cleared when a later call succeeds.
    ''' </summary>
    Private lastError As String = ""                ' エラー情報


    Public Function GetLastError() As String Implements IPlanItem.GetLastError
        Return lastError
    End Function


    ''' <summary>
    ''' True after any setter or TrySetPresetSpeeds changes a value. Only a successful save, a
    ''' successful load or the end of the constructor clears it.
    ''' </summary>
    Public ReadOnly Property IsDirty As Boolean
        Get
            Return settingsChanged
        End Get
    End Property


    Public ReadOnly Property Link As Cp700Device
        Get
            Return device
        End Get
    End Property


    Public Function GetAxisNo() As Integer
        Return driverId
    End Function


    ''' <summary>
    ''' On Error Resume Next means a pos outside 0 to 5 makes the getter return 0 instead of
    ''' throwing. GetFastSpeed and GetRate behave the same way.
    ''' </summary>
    Default Public ReadOnly Property SlowSpeed(ByVal pos As PlanItemMode) As Integer
        Get
            On Error Resume Next
            Return speedSettings(pos).SlowSpeed
        End Get
    End Property


    Public Function GetFastSpeed(ByVal pos As PlanItemMode) As Integer
        On Error Resume Next
        Return speedSettings(pos).FastSpeed
    End Function


    Public Function GetRate(ByVal pos As PlanItemMode) As Integer
        On Error Resume Next
        Return speedSettings(pos).Rate
    End Function


    Public Function GetUnitSize() As Double Implements IPlanItem.GetUnitSize
        Return pitch
    End Function


    ''' <summary>
    ''' Zero is ignored because pitch is a divisor in SetCurrentPosition and the Distance moves. A
    ''' negative value is accepted.
    ''' </summary>
    Public Sub SetUnitSize(ByVal value As Double) Implements IPlanItem.SetUnitSize
        If value <> 0 Then
            pitch = value
            settingsChanged = True
        End If
    End Sub


    Public Function GetUnitText() As String Implements IPlanItem.GetUnitText
        Return unitText
    End Function


    Public Sub SetUnitText(ByVal value As String)
        ' The changed flag is set only when the text really differs, so setting the same text
        ' again leaves IsDirty unchanged.
        If unitText <> value Then
            unitText = value
            settingsChanged = True
        End If
    End Sub


    Public Function GetBlockMoveSize() As Double Implements IPlanItem.GetBlockMoveSize
        Return blockMoveSize
    End Function


    Public Sub SetBlockMoveSize(ByVal value As Double) Implements IPlanItem.SetBlockMoveSize
        ' Zero is ignored. A negative size is accepted and reverses which way BlockMove goes for
        ' each direction.
        If value <> 0 Then
            blockMoveSize = value
            settingsChanged = True
        End If
    End Sub


    Public Function IsReady() As Boolean
        ' Asks the device about this axis number only, whereas IsBusy queries the device with no
        ' axis number.
        Return device.IsUnitReady(driverId)
    End Function


    Public Function GetReverse() As Boolean Implements IPlanItem.GetReversed
        Return isReverse
    End Function


    Public Sub SetReverse(ByVal value As Boolean) Implements IPlanItem.SetReversed
        If isReverse <> value Then
            isReverse = value
            settingsChanged = True
        End If
    End Sub


    Public Function GetLabel() As String
        Return axisName
    End Function


    Private ReadOnly Property Label As String Implements IPlanItem.Label
        Get
            Return axisName
        End Get
    End Property


    ''' <summary>
    ''' The controller's pulse count for this axis, in the axis's own direction.
    ''' </summary>
    Public Function GetPulseCount() As Integer Implements IPlanItem.GetPulseCount
        Dim pulses As Integer = device.GetPulseCount(driverId)
        ' The controller count is flipped for reversed axes, so positions read back in the same
        ' sign that the move methods accept.
        If isReverse = True Then pulses = -pulses
        Return pulses
    End Function


    Public Function TrySetUnitText(ByVal value As String) As Boolean Implements IPlanItem.TrySetUnitText
        SetUnitText(value)
        ' Always reports success, because SetUnitText accepts any string.
        Return True
    End Function


    Public Sub SetLabel(ByVal value As String) Implements IPlanItem.SetLabel
        ' An empty name is ignored and the old label kept. The value must not be Nothing, because
        ' Length is read before any comparison.
        If value.Length > 0 AndAlso axisName <> value Then
            axisName = value
            settingsChanged = True
        End If
    End Sub


    Private ReadOnly Property Parent As IPlanTable Implements IPlanItem.Parent
        Get
            ' Exposes the owning device through the IPlanTable interface.
            Return device
        End Get
    End Property


    Private Property StageId As String Implements IPlanItem.StageId
        Set(ByVal value As String)
            If stageIdValue <> value Then
                stageIdValue = value
                settingsChanged = True
            End If
        End Set
        Get
            Return stageIdValue
        End Get
    End Property


    Public Function TryGetPresetSpeeds(ByVal pos As PlanItemMode, ByRef dataS As Integer, ByRef dataF As Integer, ByRef dataR As Integer) As Boolean Implements IPlanItem.TryGetPresetSpeeds
        ' A pos outside 0 to 5 throws on the first read. All three ByRef outputs then keep their
        ' incoming values and the call returns False.
        Try
            dataS = speedSettings(pos).SlowSpeed
            dataF = speedSettings(pos).FastSpeed
            dataR = speedSettings(pos).Rate
            Return True
        Catch ex As Exception
            lastError = "[CCP700J_GetSpeedLevelData] " & ex.Message
            Return False
        End Try
    End Function


    Public Function TrySetPresetSpeeds(ByVal pos As PlanItemMode, ByVal dataS As Integer, ByVal dataF As Integer, ByVal dataR As Integer) As Boolean Implements IPlanItem.TrySetPresetSpeeds
        ' An out-of-range pos throws before anything is written, so no preset changes and the
        ' changed flag stays as it was.
        Try
            speedSettings(pos).SlowSpeed = dataS
            speedSettings(pos).FastSpeed = dataF
            speedSettings(pos).Rate = dataR
            ' If the edited preset is the one last sent, GetSpeedPreset falls back to InitSpeed so it no
            ' longer reports values the controller never received.
            If pos = lastPreset Then
                lastPreset = PlanItemMode.InitSpeed
            End If

            settingsChanged = True
            Return True

        Catch ex As Exception
            lastError = "[CCP700J_SetSpeedLevelData] " & ex.Message
            Return False
        End Try
    End Function


    Public Function IsBusy() As Boolean Implements IPlanItem.IsBusy
        Return device.IsBusy()
    End Function

    ''' <summary>
    ''' This sends the speeds directly and does not touch lastPreset, so after calling it
    ''' GetSpeedPreset may name a preset whose values are no longer active.
    ''' </summary>
    Public Sub SetDriveSpeed(ByVal slow As Integer, ByVal fast As Integer, ByVal rate As Integer) Implements IPlanItem.SetDriveSpeed
        ' A zero slow value is never sent; 1 goes in its place. For example, SetDriveSpeed(0, 500,
        ' 1000) on axis 1 sends "D:1S1F500R1000".
        If slow = 0 Then slow = 1
        Dim cmd As String = String.Format("D:{0}S{1}F{2}R{3}", driverId, slow, fast, rate)
        device.SendCommand(cmd)
    End Sub

    Public Function DriveStart(ByVal [step] As Integer) As Boolean
        Try
            ' A zero step returns True without sending anything, because the controller never gets
            ' an empty move.
            If [step] = 0 Then Return True

            If isReverse = True Then
                [step] = -[step]
            End If

            Dim cmd As String
            ' Reverse is applied before the sign is chosen, so a step of 250 on reversed axis 2
            ' sends "M:2-P250" and then "G:". It returns without waiting for the move to finish.
            Select Case [step]
                Case Is < 0
                    cmd = "M:" & driverId & "-P" & Math.Abs([step])
                Case Else
                    cmd = "M:" & driverId & "+P" & Math.Abs([step])
            End Select
            device.SendCommand(cmd)

            cmd = "G:"
            device.SendCommand(cmd)

            Return True

        Catch ex As Exception
            lastError = "[CCP700J_DriveStart] " & ex.Message
            Return False
        End Try
    End Function


    ''' <summary>
    ''' stopAll True sends "L:E" without an axis number; False sends "L:" for this axis only.
    ''' </summary>
    Public Function StopDrive(ByVal stopAll As Boolean, Optional ByVal noCheck As Boolean = False) As Boolean Implements IPlanItem.StopDrive
        Try
            Dim cmd As String
            If stopAll = True Then
                cmd = "L:E"
            Else
                cmd = "L:" & driverId
            End If
            device.SendCommand(cmd)

            If noCheck = True Then Return True

            ' The result is whatever the device wait reports, not whether the stop command was
            ' accepted.
            Return device.WaitUntilStopped(0, 0)

        Catch ex As Exception
            lastError = "[CCP700J_DriveStop] " & ex.Message
            Return False
        End Try
    End Function


    Public Function SetHold(ByVal enabled As Boolean) As Boolean
        Try
            Dim cmd As String
            If enabled = True Then
                ' The axis number and flag are joined with no separator, so enabling hold on axis
                ' 3 sends "C:31".
                cmd = "C:" & driverId & "1"
            Else
                cmd = "C:" & driverId & "0"
            End If
            device.SendCommand(cmd)

            Return True

        Catch ex As Exception
            lastError = "[CCP700J_SetHold] " & ex.Message
            Return False
        End Try
    End Function

    Public Sub SetSpeedPreset(ByVal stPos As PlanItemMode) Implements IPlanItem.SetSpeedPreset
        ' There is no Try here, so a pos outside 0 to 5 throws to the caller. A stored slow speed
        ' of 0 goes out as 1 through SetDriveSpeed.
        SetDriveSpeed(speedSettings(stPos).SlowSpeed, speedSettings(stPos).FastSpeed, speedSettings(stPos).Rate)
        lastPreset = stPos
    End Sub

    Public Function GetSpeedPreset() As PlanItemMode Implements IPlanItem.GetSpeedPreset
        Return lastPreset
    End Function

    Public Function GetPosition() As Double Implements IPlanItem.GetPosition
        ' For example, a pulse count of 5000 at pitch 0.0002 returns 1.0, already corrected for
        ' the reverse flag.
        Return GetPulseCount() * pitch
    End Function

    Public Function ResetPosition() As Boolean Implements IPlanItem.ResetPosition
        Dim cmd As String
        ' Sends the reset and reports True without waiting and without checking any reply.
        cmd = "R:" & driverId
        device.SendCommand(cmd)

        Return True
    End Function

    Public Function SetCurrentPosition(ByVal rVal As Double) As Boolean Implements IPlanItem.SetCurrentPosition
        Dim st As Integer
        ' The Double quotient is rounded to an Integer. For example, 1.0 / 0.0002 gives 5000,
        ' which sends "RC:1+P5000" on axis 1, or "RC:1-P5000" when reversed. An overflow throws,
        ' since there is no Try.
        st = rVal / pitch

        If isReverse = True Then st = -st

        Dim cmd As String
        cmd = ""
        If st < 0 Then
            cmd = "RC:" & driverId & "-P" & Math.Abs(st)
        Else
            cmd = "RC:" & driverId & "+P" & Math.Abs(st)
        End If

        device.SendCommand(cmd)

        Return True
    End Function


    ''' <summary>
    ''' Continuous motion is a relative move of ENDLESS_MOVE_PULSES pulses (9999999) in the chosen
    ''' direction. Any direction other than "+" moves negative.
    ''' </summary>
    Public Function MoveStart(ByVal direction As String) As Boolean Implements IPlanItem.MoveStart
        Try
            Dim stp As Integer
            ' Only an exact PlusSign match moves positive. Any other string, including an empty
            ' one, moves negative.
            If direction = PlusSign Then
                stp = ENDLESS_MOVE_PULSES
            Else
                stp = -ENDLESS_MOVE_PULSES
            End If

            ' The reverse flag is applied after the direction is chosen, so "+" on a reversed axis
            ' sends a negative move.
            If isReverse = True Then stp = -stp
            Dim cmd As String
            Select Case stp
                Case Is < 0
                    cmd = "M:" & driverId & "-P" & Math.Abs(stp)
                Case Else
                    cmd = "M:" & driverId & "+P" & Math.Abs(stp)
            End Select
            device.SendCommand(cmd)

            cmd = "G:"
            device.SendCommand(cmd)

            Return True

        Catch ex As Exception
            lastError = "[CCP700J_MoveStart] " & ex.Message
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Same commands as DriveStart. Unless noCheck is set, the result comes from device.WaitUntilStopped(0, 0)
    ''' rather than from sending the command.
    ''' </summary>
    Public Function MoveRelative(ByVal [step] As Integer, Optional ByVal noCheck As Boolean = False) As Boolean Implements IPlanItem.MoveRelative
        Try
            ' A zero step returns True at once, without sending or waiting.
            If [step] = 0 Then Return True

            If isReverse = True Then
                [step] = -[step]
            End If

            Dim cmd As String
            Select Case [step]
                Case Is < 0
                    cmd = "M:" & driverId & "-P" & Math.Abs([step])
                Case Else
                    cmd = "M:" & driverId & "+P" & Math.Abs([step])
            End Select
            device.SendCommand(cmd)

            cmd = "G:"
            device.SendCommand(cmd)

            If noCheck = True Then Return True

            ' This blocks until the device reports the move has stopped, and returns that result.
            Return device.WaitUntilStopped(0, 0)

        Catch ex As Exception
            lastError = "[CCP700J_Move] " & ex.Message
            Return False
        End Try
    End Function

    Public Function MoveRelativeDistance(ByVal distance As Double) As Boolean Implements IPlanItem.MoveRelativeDistance
        ' Distance is converted to whole pulses by rounding. For example, 0.1 / 0.0002 gives 500.
        ' MoveRelative is called without noCheck, so this always waits for the move to stop.
        Dim [step] As Integer = distance / pitch
        Return MoveRelative([step])
    End Function

    Public Function MoveAbsolute(ByVal [step] As Integer, Optional ByVal noCheck As Boolean = False) As Boolean Implements IPlanItem.MoveAbsolute
        Try
            ' Unlike the relative moves, a zero target is still sent, because it names a position.
            ' A target of -300 on reversed axis 1 sends "A:1+P300".
            If isReverse = True Then
                [step] = -[step]
            End If
            Dim cmd As String
            Select Case [step]
                Case Is < 0
                    cmd = "A:" & driverId & "-P" & Math.Abs([step])
                Case Else
                    cmd = "A:" & driverId & "+P" & Math.Abs([step])
            End Select
            device.SendCommand(cmd)

            cmd = "G:"
            device.SendCommand(cmd)

            If noCheck = True Then Return True

            Return device.WaitUntilStopped(0, 0)
        Catch ex As Exception
            lastError = "[CCP700J_MoveA] " & ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' MoveAbsolute is called without noCheck, so this waits for the move to stop.
    ''' </summary>
    Public Function MoveAbsoluteDistance(ByVal distance As Double) As Boolean Implements IPlanItem.MoveAbsoluteDistance
        ' distance / pitch is converted to Integer before MoveAbsolute runs, so an overflow throws
        ' here, outside MoveAbsolute's Try.
        Return MoveAbsolute(distance / pitch)
    End Function


    Public Function BlockMove(ByVal direction As String, Optional ByVal noCheck As Boolean = False) As Boolean Implements IPlanItem.BlockMove
        Dim st As Integer

        ' Non-"+" directions move negative. With the default size of 1000, "-" calls
        ' MoveRelative(-1000).
        If direction = PlusSign Then
            ' The Double size is converted to Integer here, outside any Try, so a size beyond
            ' Integer range throws to the caller.
            st = blockMoveSize
        Else
            st = -blockMoveSize
        End If

        Return MoveRelative(st, noCheck)

    End Function


    Public Function ReturnHome(Optional ByVal noCheck As Boolean = False) As Boolean Implements IPlanItem.ReturnHome
        Try
            Dim cmd As String
            If isReverse = True Then
                ' A reversed axis homes with a trailing "-" on the command, matching the sign flip
                ' used elsewhere.
                cmd = "H:" & driverId & "-"
            Else
                cmd = "H:" & driverId
            End If
            device.SendCommand(cmd)

            ' After homing, GetSpeedPreset reports InitSpeed, whichever preset was sent before.
            lastPreset = PlanItemMode.InitSpeed

            If noCheck = True Then Return True

            Return device.WaitUntilStopped(0, 0)

        Catch ex As Exception
            lastError = "[CCP700J_ReturnH] " & ex.Message
            Return False
        End Try
    End Function

    Public Function SaveSettings(ByVal fid As Integer) As Boolean
        Try
            ' Each preset is written as a slow, fast, rate triple in index order. LoadSettings
            ' relies on that order to refill the same indexes.
            For ix As Integer = 0 To speedSettings.Length - 1
                WriteLine(fid, AxisSlowKey, speedSettings(ix).SlowSpeed)
                WriteLine(fid, AxisFastKey, speedSettings(ix).FastSpeed)
                WriteLine(fid, AxisRateKey, speedSettings(ix).Rate)
            Next
            WriteLine(fid, AxisReverseOriginKey, isReverse)
            WriteLine(fid, AxisStepPerPulseKey, pitch)
            WriteLine(fid, AxisUnitKey, unitText)
            WriteLine(fid, AxisBlockMoveSizeKey, blockMoveSize)
            WriteLine(fid, AxisNameKey, axisName)
            ' The stage id is written only when it is non-empty, so the load code keeps its
            ' current value when the key is absent.
            If stageIdValue.Length > 0 Then WriteLine(fid, AxisStageIdKey, stageIdValue)

            ' LoadSettings stops at this marker, so several axes can be stored one after another
            ' in the same file.
            WriteLine(fid, AxisEndMarker, "")

            ' Reached only when every write succeeded. After a failure, IsDirty stays set.
            settingsChanged = False

            Return True
        Catch ex As Exception
            lastError = "[CCP700J_WriteObject] " & ex.Message
            Return False
        End Try
    End Function

    Public Function LoadSettings(ByVal fid As Integer) As Boolean
        Try
            Dim itm As String = ""
            Dim dat As Object = ""

            Dim ixs As Integer
            Dim ixf As Integer
            Dim ixr As Integer

            ' Reads key and value pairs until the end marker or end of file. Keys that are not
            ' recognised are skipped, and keys that are missing leave the current values in place.
            While EOF(fid) = False
                Input(fid, itm)
                Input(fid, dat)
                Select Case itm
                    Case AxisSlowKey
                        ' Each speed key has its own counter, so the nth slow key fills preset n
                        ' whatever order the keys come in. Entries beyond the sixth are dropped.
                        If ixs < speedSettings.Length Then
                            speedSettings(ixs).SlowSpeed = dat
                            ixs += 1
                        End If
                    Case AxisFastKey
                        If ixf < speedSettings.Length Then
                            speedSettings(ixf).FastSpeed = dat
                            ixf += 1
                        End If
                    Case AxisRateKey
                        If ixr < speedSettings.Length Then
                            speedSettings(ixr).Rate = dat
                            ixr += 1
                        End If
                    Case AxisReverseOriginKey
                        ' Values are converted from Object by assignment and bypass the setters'
                        ' checks. A failed conversion jumps to the Catch and leaves the fields
                        ' read so far already changed.
                        isReverse = dat
                    Case AxisStepPerPulseKey
                        pitch = dat
                    Case AxisUnitKey
                        unitText = dat
                    Case AxisBlockMoveSizeKey
                        blockMoveSize = dat
                    Case AxisNameKey
                        axisName = dat
                    Case AxisStageIdKey
                        stageIdValue = dat
                    Case AxisEndMarker
                        Exit While
                End Select
            End While

            settingsChanged = False

            Return True
        Catch ex As Exception
            lastError = "[CCP700J_ReadObject] " & ex.Message
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Default presets. The flag is cleared at the end because each TrySetPresetSpeeds call sets it.
    ''' </summary>
    Public Sub New(ByVal cp700 As Cp700Device, ByVal pid As Integer, ByVal name As String)
        ' The device and axis number are stored first, before any preset is filled in.
        device = cp700
        driverId = pid
        axisName = name
        TrySetPresetSpeeds(PlanItemMode.Speed2, 200, 200, 0)
        TrySetPresetSpeeds(PlanItemMode.Speed3, 500, 1000, 10)
        TrySetPresetSpeeds(PlanItemMode.Speed4, 1000, 3000, 100)
        TrySetPresetSpeeds(PlanItemMode.Speed5, 1000, 6000, 150)
        TrySetPresetSpeeds(PlanItemMode.InitSpeed, 1000, 5000, 150)
        TrySetPresetSpeeds(PlanItemMode.Speed1, 200, 200, 0)
        settingsChanged = False
    End Sub

End Class
