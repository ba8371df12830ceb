' Holds the shared setting names and conversion helpers for device configuration: section and key
' names for the settings file, delimiter names mapped to line-ending characters and back, serial
' settings turned into display text, and display names and keys built from devices and plan items.
' ParseLineEnding and FormatLineEnding are inverses only for the three named endings and
' NoneLabel. JoinWithArrow and TrySplitArrow build and split keys of the form name,
' ArrowSeparator, unit number. FormatNamedAxis and FormatAxisSuffix take the device from the
' item's Parent and read it as an IWindowHost.
Imports System.IO.Ports

Module ProtocolHelper
    Public Const DefaultLevelId As Integer = 1
    Public Const MaxDeviceCount As Integer = 8


    Public Const FieldSeparator As String = "_"
    Public Const SpaceSeparator As String = " "

    Public Const PortFieldCount As Integer = 4
    Public Const AxisCode As String = "A"

#Region "INIファイル 用語の定義"
    ''' <summary>
    ''' セクション名
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly DevicesEndTag As String = "[DevicesEnd]"
    Public ReadOnly DeviceTag As String = "[Device]"
    Public ReadOnly DeviceEndTag As String = "[DeviceEnd]"
    ''' <summary>
    ''' キー名
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly DeviceKey As String = "DeviceKey"
    Public ReadOnly DeviceType As String = "DeviceType"
    Public ReadOnly DeviceName As String = "DeviceName"
    Public ReadOnly Delimiter As String = "Delimiter"
    Public ReadOnly CommandTimeOut As String = "CommandTimeOut"
    Public ReadOnly DevUnitNo As String = "DevUnitNo"
    Public ReadOnly COMPortNo As String = "COMPortNo"
    Public ReadOnly COMSpeed As String = "COMSpeed"
    Public ReadOnly COMParity As String = "COMParity"
    Public ReadOnly COMDatabit As String = "COMDatabit"
    Public ReadOnly COMStopbit As String = "COMStopbit"
    Public ReadOnly COMHandshaking As String = "COMHandshaking"

    Public ReadOnly ProgramEndedLine As Integer = -2
    Public ReadOnly NoneLabel As String = "なし"
    Public ReadOnly UnselectedLabel As String = "(未選択)"
#End Region


#Region "デバイス種別"
    Public ReadOnly COM As String = "COM"
    Public ReadOnly USB As String = "USB"
#End Region

#Region "デリミタ（区切り文字）"
    Private ReadOnly DELIMITER_CRLF As String = "CR+LF"
    Private ReadOnly DELIMITER_CR As String = "CR"
    Private ReadOnly DELIMITER_LF As String = "LF"

    Public ReadOnly DevPrefix As String = "Dev"
    Public ReadOnly ArrowSeparator As String = "->"

    ' シリアルポート名の一覧をコンボボックスに設定します。
    Public Sub FillPortList(cmbCOMPortNo As ComboBox, stCurrent As String)
        ' The list is rebuilt from the ports the system reports now. If stCurrent is not among
        ' them, even when it is empty, it is appended last so the saved value can still be shown
        ' and kept selected.
        cmbCOMPortNo.Items.Clear()
        Dim sCOMPortName As String() = SerialPort.GetPortNames() ' シリアルポート名一覧を取得する
        Dim findit As Boolean = False
        For Each comport As String In sCOMPortName
            If stCurrent = comport Then
                findit = True
            End If
            cmbCOMPortNo.Items.Add(comport)
        Next
        If findit = False Then
            cmbCOMPortNo.Items.Add(stCurrent)
        End If
    End Sub

    ''' <summary>
    ''' デリミタを文字列から「改行コード」に変換する
    ''' </summary>
    ''' <param name="stDelimiter">デリミタ</param>
    ''' <returns>デリミタ文字列</returns>
    ''' <remarks></remarks>
    Public Function ParseLineEnding(ByVal stDelimiter As String) As String
        Dim rtResult As String

        ' Comparisons use the exact label text. NoneLabel and any unknown name both give an empty
        ' delimiter, so a misspelled setting loads as no delimiter and raises no error. For
        ' example, "CR+LF" gives vbCrLf.
        Select Case stDelimiter
            Case DELIMITER_CRLF
                rtResult = vbCrLf
            Case DELIMITER_CR
                rtResult = vbCr
            Case DELIMITER_LF
                rtResult = vbLf
            Case NoneLabel
                rtResult = ""

            Case Else
                rtResult = ""

        End Select

        Return rtResult
    End Function

    ''' <summary>
    ''' デリミタを「改行コード」から文字列に変換する
    ''' </summary>
    ''' <param name="stDelimiter">デリミタ</param>
    ''' <returns>デリミタ文字列</returns>
    ''' <remarks></remarks>
    Public Function FormatLineEnding(ByVal stDelimiter As String) As String
        Dim rtResult As String

        ' An empty delimiter becomes NoneLabel so the setting is stored as a visible word. Any
        ' other unrecognized sequence gives "", and ParseLineEnding reads that as no delimiter, so
        ' the round trip loses it quietly.
        Select Case stDelimiter
            Case vbCrLf
                rtResult = DELIMITER_CRLF
            Case vbCr
                rtResult = DELIMITER_CR
            Case vbLf
                rtResult = DELIMITER_LF
            Case ""
                rtResult = NoneLabel
            Case Else
                rtResult = ""

        End Select

        Return rtResult
    End Function

#End Region




    ''' <summary>
    ''' 通信設定内容を表示用文字列に変換する
    ''' </summary>
    ''' <param name="ibtBaudRate"></param>
    ''' <param name="iParity"></param>
    ''' <param name="ibtDataBit"></param>
    ''' <param name="idbStopBit"></param>
    ''' <param name="iHandshaking"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BuildSerialSettingText(ByVal ibtBaudRate As Integer, _
                                           ByVal iParity As String, _
                                           ByVal ibtDataBit As Integer, _
                                           ByVal idbStopBit As Double, _
                                           ByVal iHandshaking As Handshake _
    ) As String
        Dim ostString As String

        ' The text always has three lines: speed, parity and bits, then flow control. For example,
        ' 9600, "N", 8, 1 and Handshake.None give "通信速度 9600bps", then "ﾊﾟﾘﾃｨ なし ; ﾃﾞｰﾀﾋﾞｯﾄ 8 ;
        ' ｽﾄｯﾌﾟﾋﾞｯﾄ 1", then "ﾌﾛｰ制御 なし". A parity code other than N, O or E leaves out the parity
        ' part. A handshake value outside the four listed cases leaves the last line empty.
        ostString = "通信速度 " & ibtBaudRate & "bps" & vbCrLf

        Select Case iParity
            Case "N"
                ostString = ostString & "ﾊﾟﾘﾃｨ なし ; "
            Case "O"
                ostString = ostString & "ﾊﾟﾘﾃｨ 奇数 ; "
            Case "E"
                ostString = ostString & "ﾊﾟﾘﾃｨ 偶数 ; "
        End Select

        ostString = ostString & "ﾃﾞｰﾀﾋﾞｯﾄ " & ibtDataBit & " ; " & _
            "ｽﾄｯﾌﾟﾋﾞｯﾄ " & idbStopBit & vbCrLf

        Select Case iHandshaking
            Case Handshake.None
                ostString = ostString & "ﾌﾛｰ制御 なし"

            Case Handshake.XOnXOff
                ostString = ostString & "ﾌﾛｰ制御 XonXoff"

            Case Handshake.RequestToSend
                ostString = ostString & "ﾌﾛｰ制御 RTS/CTS"

            Case Handshake.RequestToSendXOnXOff
                ostString = ostString & "ﾌﾛｰ制御 RTS/CTS + XOn/XOff"

        End Select

        Return ostString
    End Function

    ''' <summary>
    ''' 引数で指定されたコマンド名が存在するならTrueを返す
    ''' </summary>
    ''' <param name="stName">コマンド名</param>
    ''' <param name="stCommandNames">コマンド名リスト</param>
    ''' <returns>指定されたコマンド名が存在すればTrueを返す</returns>
    ''' <remarks></remarks>
    Public Function ContainsString(ByVal stName As String, ByVal stCommandNames As String()) As Boolean
        Dim isResult As Boolean = False

        ' The bounds come from the array itself, so a zero-length array (UBound -1) skips the loop
        ' and returns False. The search stops at the first exact match.
        Dim ibtMin As Integer = LBound(stCommandNames)
        Dim ibtMax As Integer = UBound(stCommandNames)

        For idx As Integer = ibtMin To ibtMax
            If stCommandNames(idx) = stName Then
                isResult = True
                Exit For
            End If
        Next

        Return isResult
    End Function


#Region "デバイス名 <=> 表示名　変換"

    ''' <summary>
    ''' 内部デバイス名から表示名を取得する
    ''' </summary>
    ''' <param name="rDeviceInfo">デバイス情報</param>
    ''' <returns>表示名</returns>
    ''' <remarks></remarks>
    Public Function FormatAxisName(rDeviceInfo As IWindowHost) As String
        Dim stDeviceName As String
        ' Gives "<DisplayName> - <PortName>". FormatNamedAxis places this text in parentheses
        ' after the item name.
        stDeviceName = rDeviceInfo.DisplayName & " - " & rDeviceInfo.PortName

        Return stDeviceName
    End Function

    ''' <summary>
    ''' 内部デバイス名から表示名を取得する
    ''' </summary>
    ''' <param name="rDeviceInfo">デバイス情報</param>
    ''' <returns>表示名</returns>
    ''' <remarks></remarks>
    Public Function FormatAxisWithNo(rDeviceInfo As IWindowHost) As String
        Dim stDeviceName As String
        ' The number in parentheses comes from GetUnitNo, for example "<DisplayName>(2)".
        stDeviceName = rDeviceInfo.DisplayName & "(" & rDeviceInfo.GetUnitNo() & ")"

        Return stDeviceName
    End Function


    ''' <summary>
    ''' オブジェクトから表示名を取得する
    ''' </summary>
    ''' <param name="rObject">オブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FormatNamedAxis(rObject As IPlanItem) As String
        Dim stDisplayName As String
        ' For example, Label "X" on a device with DisplayName "D" and PortName "COM1" gives "X (D
        ' - COM1)".
        stDisplayName = rObject.Label & " (" & FormatAxisName(rObject.Parent) & ")"

        Return stDisplayName
    End Function

    ''' <summary>
    ''' オブジェクトから表示名を取得する
    ''' </summary>
    ''' <param name="rObject">オブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FormatAxisSuffix(rObject As IPlanItem) As String
        Dim stDisplayName As String

        Dim rDeviceInfoLocal As IWindowHost = rObject.Parent
        ' Unlike FormatNamedAxis, the port is joined with a bare hyphen and the display name is
        ' left out, so "X" on "COM1" gives "X-COM1".
        stDisplayName = rObject.Label & "-" & rDeviceInfoLocal.PortName

        Return stDisplayName
    End Function

#End Region

#Region "キー文字列生成"
    Public Function JoinWithArrow(stDevName As String, iUnitNo As Integer) As String
        Dim stResult As String
        ' For example, "Dev1" and unit 2 give "Dev1->2". TrySplitArrow takes such a key apart
        ' again.
        stResult = stDevName & ArrowSeparator & iUnitNo.ToString

        Return stResult
    End Function
#End Region

#Region "キー文字列から要素（デバイス名、UnitNo）取得"
    Public Function TrySplitArrow(idtKey As String, ByRef iostrDevName As String, ByRef iobtUnitNo As Integer) As Boolean
        Dim isResult As Boolean
        Dim ibtPosSeparator As Integer

        ' InStr is 1-based and finds the first separator. For "Dev1->2" it returns 5, so Left
        ' takes 4 characters ("Dev1") and Mid starts at 5 + 2 = 7 ("2"). A name that contains "->"
        ' is split at its first occurrence. Text after the separator that CInt cannot convert
        ' throws out of this function instead of returning False.
        ibtPosSeparator = InStr(idtKey, ArrowSeparator)

        If ibtPosSeparator > 0 Then
            iostrDevName = Left(idtKey, ibtPosSeparator - 1)
            iobtUnitNo = CInt(Mid(idtKey, ibtPosSeparator + ArrowSeparator.Length))
            isResult = True
        Else
            ' Both ByRef outputs are reset, so a caller never sees stale values after a key
            ' without the separator.
            iostrDevName = ""
            iobtUnitNo = 0
            isResult = False
        End If

        Return isResult
    End Function
#End Region

End Module
