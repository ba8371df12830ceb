''' <summary>
''' Terminal log for the host's serial port. Lines typed and confirmed with Enter are sent as commands and
''' written with the reply to the same box that shows received data.
''' </summary>
Friend Class TerminalForm

    ''' <summary>
    ''' Set only by the constructor. Load and FormClosed read it.
    ''' </summary>
    Private m_host As IWindowHost

    ''' <summary>
    ''' Matches AppendReceivedText so received text can be passed through Control.Invoke.
    ''' </summary>
    Public Delegate Sub AppendTextHandler(ByVal txt As String)

    '*************************************************************************************************
    '関数名: AppendReceivedText
    '機能: 受信文字列を受信部(txtReceiveData)に追加書き込みする
    '引数: txt 受信した文字列
    '*************************************************************************************************
    Private Sub AppendReceivedText(ByVal txt As String)
        ' Inserts at the caret, keeping any selected text, and leaves the caret after the
        ' insertion so the next chunk follows it.
        txtReceiveData.SelectedText = txtReceiveData.SelectedText & txt
    End Sub

    '*************************************************************************************************
    '関数名: AddReceiveHandler
    '機能: CP700オブジェクトのシリアルポートにデータ受信ハンドラを追加する
    '引数: S CP700オブジェクト
    '*************************************************************************************************
    Private Sub AddReceiveHandler(ByVal S As IWindowHost)
        ' The host object must also implement ISerialSettings, or this cast throws.
        Dim x As ISerialSettings = S
        AddHandler x.Port.DataReceived, AddressOf HandleDataReceived
    End Sub

    '*************************************************************************************************
    '関数名: RemoveReceiveHandler
    '機能: CP700オブジェクトのシリアルポートからデータ受信ハンドラを削除する
    '引数: S CP700オブジェクト
    '*************************************************************************************************
    Private Sub RemoveReceiveHandler(ByVal S As IWindowHost)
        Dim x As ISerialSettings = S
        ' AddressOf here builds a delegate equal to the one added in AddReceiveHandler (same method, same
        ' instance), so that handler is removed.
        RemoveHandler x.Port.DataReceived, AddressOf HandleDataReceived
    End Sub

    '*************************************************************************************************
    '関数名: HandleDataReceived
    '機能: シリアルポートデータ受信イベントハンドラ
    '引数: sender  シリアルポート
    '      e       受信イベントデータ
    '*************************************************************************************************
    Private Sub HandleDataReceived(ByVal sender As Object,
                                   ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)

        ' DataReceived runs on a port worker thread. Any exception, such as Invoke after the
        ' window is gone, is dropped here.
        Try
            'シリアルポートからデータ受信
            Dim com As System.IO.Ports.SerialPort = sender
            Dim ReceiveText As String = com.ReadExisting

            ' The event can fire with nothing left to read.
            If ReceiveText.Length > 0 Then
                Dim d As New AppendTextHandler(AddressOf AppendReceivedText)
                ' Marshals the append onto the UI thread that owns the text box.
                txtReceiveData.Invoke(d, New Object() {ReceiveText})
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    '*************************************************************************************************
    '関数名: txtSendData_KeyPress
    '機能: 送信入力ボックスにキーが押されるたびに実行
    '      ENTERキーが押されると送信文字列をコマンドとして送信し、応答と共に受信部に追加する
    '引数: eventSender 送信入力ボックスオブジェクト
    '      eventArgs   押されたキーイベントデータ
    '*************************************************************************************************
    Private Sub txtSendData_KeyPress(ByVal eventSender As System.Object,
                                     ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSendData.KeyPress
        Try
            ' Every other key falls through to the text box unhandled.
            If Asc(eventArgs.KeyChar) <> System.Windows.Forms.Keys.Return Then Exit Sub 'Enterキーのみ
            If txtSendData.Text.Length = 0 Then Exit Sub 'テキストがカラであること

            '送信文字列をコマンドとして送信し、応答付きで受け取る
            Dim commandAndReply As String = m_host.SendTerminalLine(txtSendData.Text)

            ' An empty result adds nothing to the log, but the input is still cleared.
            If commandAndReply.Length > 0 Then
                '受信部に送信文字列を追加
                If txtReceiveData.Text.Length > 0 Then
                    ' Adds a line break only when the log does not already end with one, so no
                    ' blank lines appear.
                    If Strings.Right(txtReceiveData.Text, 2) = vbCrLf Then
                        txtReceiveData.SelectedText = txtReceiveData.SelectedText & commandAndReply
                    Else
                        txtReceiveData.SelectedText = txtReceiveData.SelectedText & vbCrLf & commandAndReply
                    End If
                Else
                    txtReceiveData.SelectedText = commandAndReply
                End If
            End If

            '送信部を初期化する
            txtSendData.Text = ""

            '受信事象処理終了
            eventArgs.Handled = True

        Catch ex As Exception
            '例外が発生した場合にerror文字列を受信部に追加
            txtReceiveData.SelectedText = ex.Message
        End Try

    End Sub


    '*************************************************************************************************
    '関数名: frmTerminal_Load
    '機能: フォームロードイベント
    '引数: eventSender フォームオブジェクト
    '      eventArgs   イベントデータ
    '*************************************************************************************************
    Private Sub frmTerminal_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Location is restored and saved by data binding, so only the size is handled here.
        Try
            'フォームのサイズを保存値に設定
            Me.ClientSize = My.Settings.frmTerminalClientSize

            If m_host.PortState = IWindowHost.ProcessState.Running Then
                'シリアルポートから受信部にデータを書き込む
                AddReceiveHandler(m_host)
            End If

        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " Load", ex)
        End Try
    End Sub

    Private Sub frmTerminal_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            If m_host Is Nothing = False Then
                ' Stops the port writing into a closed window, also when the port was closed while
                ' the window was open.
                'このフォームが閉じればシリアルポートからの受信も停止する
                RemoveReceiveHandler(m_host)
            End If

            'フォームサイズを記録
            If Me.WindowState = FormWindowState.Normal Then
                ' Skipped when minimized or maximized, since that size would not restore usefully.
                My.Settings.frmTerminalClientSize = Me.ClientSize()
            End If

        Catch ex As Exception
            FormHelpers.LogError(Me.Name & " FormClosed", ex)
        End Try
    End Sub

    Public Sub New(ByVal host As IWindowHost)
        MyBase.New()

        'このコードは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Must be set before the form is shown, because Load reads it.
        m_host = host
    End Sub
End Class
