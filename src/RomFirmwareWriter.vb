' Sends a firmware image to a controller over a serial port and tracks whether the controller
' reports completion. WriteRomData sends an "F:ROM" command with the file name and continues only
' if the reply contains "Started". It then shows a progress window, attaches OnCommReceive to
' DataReceived and writes the content in chunks the size of the port's write buffer. OnCommReceive
' builds up incoming text in m_Message and sets IsUpdated once "OK" appears. The constructor
' supplies the port and file name that WriteRomData uses.
Imports System.IO.Ports
Friend Class RomFirmwareWriter

  '---------------------------------------------------------------------------
  'データ領域
  '---------------------------------------------------------------------------
  '消去用文字列
  Private m_BS As String = Chr(&H8)
  '通信用シリアルポート
  Private m_Serial As SerialPort = Nothing
  'ファームウエアファイル名
  Private m_FileName As String = ""
  '通信中画面
  Private m_CommForm As FirmwareUpdateForm = Nothing
  'コントローラメッセージ
  Private m_Message As String = ""
  '更新完了フラグ
  Public IsUpdated As Boolean = False
  'エラーメッセージ
  Private m_ErrMsg As String = ""
  Public ReadOnly Property ErrorMessage As String
    Get
      Return m_ErrMsg
    End Get
  End Property

  '---------------------------------------------------------------------------
  'ファームウエア更新のデータ送信
  '---------------------------------------------------------------------------
  Public Function WriteRomData(ByVal Conts As String) As Boolean
    Try
      'バッファのクリア
      SerialPortHelper.DiscardBuffers(m_Serial)
      'コマンドの送信
      SerialPortHelper.WriteAndWait(m_Serial, "F:ROM" & m_FileName)
      ' The 200 ms pause lets the controller answer before the code reads whatever is already
      ' buffered, so a slower reply counts as failure.
      Threading.Thread.Sleep(200)
      m_Message = ""
      If m_Serial.BytesToRead > 0 Then m_Message = m_Serial.ReadExisting()
      ' Any reply without "Started" returns False before the window is shown or the handler is
      ' attached.
      If InStr(m_Message, "Started") > 0 Then
      Else
        Return False
      End If
      '通信中画面表示
      m_CommForm = New FirmwareUpdateForm
      m_CommForm.Show(AppState.OwnerForm)
      m_CommForm.StatusLabel.Text = "*** データ送信中 ***" & vbNewLine & vbNewLine & My.Resources.ResourceStrings.StcMsgDontPowerOff
      m_Message = ""
      'イベント追加
      AddHandler m_Serial.DataReceived, AddressOf OnCommReceive
      '転送データの生成
      Dim DataIdx As Integer = 0
      Dim DataLen As Integer = m_Serial.WriteBufferSize
      Dim Data() As String
      If Conts.Length > DataLen Then
        ' The upper bound is Ceiling(length / buffer size). For example, 5000 characters with a
        ' 2048 buffer give Data(0..3) holding 2048, 2048, 904 and an empty string, because Mid
        ' returns empty past the end.
        ReDim Data(CInt(Math.Ceiling(Conts.Length / DataLen)))
        For DataIdx = 0 To UBound(Data)
          Data(DataIdx) = Mid(Conts, DataIdx * DataLen + 1, DataLen)
        Next
      Else
        ReDim Data(0)
        Data(0) = Conts
      End If
      'プログレスバー初期化
      m_CommForm.StatusProgressBar.Value = m_CommForm.StatusProgressBar.Minimum
      ' Setting Maximum to the last index means the bar is full when the final chunk's index is
      ' assigned, and a single chunk gives a range of 0 to 0.
      m_CommForm.StatusProgressBar.Maximum = UBound(Data)
      m_CommForm.Refresh()
      Application.DoEvents()
      'データ送信
      For DataIdx = 0 To UBound(Data)
        'キャンセル時は終了
        If AppState.StopRequested = True Then Exit For
        '書き込み開始
        m_Serial.Write(Data(DataIdx))
        'データ送信タイムアウト
        Dim endtime As DateTime = Now.AddMinutes(5)
        ' Busy-waits until the output buffer drains, allowing up to five minutes per chunk.
        Do
          '終了条件
          If m_Serial.BytesToWrite < 1 Then Exit Do
          'タイムアウト時は強制終了
          If Now > endtime Then
            m_CommForm.StatusLabel.Text = My.Resources.ResourceStrings.StcMsgSendCancelTimeout & vbNewLine & vbNewLine & My.Resources.ResourceStrings.StcMsgReboot
            m_CommForm.cmdCancel.Text = "閉じる"
            RemoveHandler m_Serial.DataReceived, AddressOf OnCommReceive
            Return False
          End If
        Loop
        '進捗状況表示
        m_CommForm.StatusProgressBar.Value = DataIdx
        Application.DoEvents()
      Next
      'データ送信中止の場合
      If AppState.StopRequested = True AndAlso DataIdx <= UBound(Data) Then
        m_CommForm.StatusLabel.Text = My.Resources.ResourceStrings.StcMsgSendCancel & vbNewLine & vbNewLine & My.Resources.ResourceStrings.StcMsgReboot
        m_CommForm.cmdCancel.Text = "閉じる"
        RemoveHandler m_Serial.DataReceived, AddressOf OnCommReceive
        Threading.Thread.Sleep(1500)
        Return True
      End If
      '更新待機処理
      m_CommForm.StatusLabel.Text = "*** ファームウエア更新の待機中 ***" & vbNewLine & vbNewLine & My.Resources.ResourceStrings.StcMsgDontPowerOff
      m_CommForm.cmdCancel.Text = "閉じる"
      ' True means the data was sent, not that the update is finished. Completion arrives later
      ' through OnCommReceive setting IsUpdated.
      Return True
    Catch ex As Exception
      If m_Serial IsNot Nothing Then RemoveHandler m_Serial.DataReceived, AddressOf OnCommReceive
      ' Failures reach the caller only as False, with the text in ErrorMessage.
      m_ErrMsg = "[CCP310WaitROMCOMP_WriteROMData] " & ex.Message
      Return False
    End Try
  End Function

  'データ受信 ファームウエア更新の終了待機
  Private Sub OnCommReceive(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
    Try
      '受信データ読み込み
      Dim vl As String = m_Serial.ReadExisting()
      ' Strips |, /, -, \ and backspace from each read before the text is appended.
      vl = Replace(vl, "|", "")
      vl = Replace(vl, "/", "")
      vl = Replace(vl, "-", "")
      vl = Replace(vl, "\", "")
      vl = Replace(vl, m_BS, "")
      'コントローラメッセージ連結
      If vl.Length > 0 Then m_Message = m_Message & vl
      '受信データ判定
      If InStr(m_Message, "OK") > 0 Then
        RemoveHandler m_Serial.DataReceived, AddressOf OnCommReceive
        IsUpdated = True
        ' This runs on the serial port's thread, so the label is set on the window's own thread.
        m_CommForm.BeginInvoke(Sub() m_CommForm.StatusLabel.Text = "ファームウエアを更新しました。" & vbNewLine & vbNewLine &
                                       "コントローラを再起動し、接続テスト後に『パラメータの初期化』を行ってください。")
      End If
    Catch ex As Exception
      ' The handler runs on the port's thread, so errors are only recorded in m_ErrMsg and are not
      ' rethrown.
      m_ErrMsg = "[CCP310WaitROMCOMP_OnCommReceive] " & ex.Message
    End Try
  End Sub

  ' ##########################################################################
  '　初期化
  ' ##########################################################################
  Public Sub New(ByVal sl As SerialPort, ByVal file As String)
    m_Serial = sl
    m_FileName = file
  End Sub

End Class
