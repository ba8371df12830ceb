''' <summary>
''' Wraps System.IO.Ports.SerialPort for opening, reading, writing and clearing a port, reporting
''' errors through the shared LastError string instead of exceptions. OpenPort and the read and
''' write routines clear LastError first, so callers should read it right after the call they are
''' checking. The read loops poll the port, restart their deadline whenever data arrives, and, when
''' asked, pump UI events and stop on StopRequested. The write routines poll until the output buffer
''' drains, and WriteChunked adds chunking and a progress bar for long data.
''' </summary>
Friend Module SerialPortHelper

    ''' <summary>
    ''' Placed in LastError on a timeout, so callers can tell a timeout apart from an exception
    ''' message.
    ''' </summary>
    Public Const CommErrorTimeOutMessage As String = "CommErrorTimeOut"

    Public LastError As String = ""

    Public Function OpenPort(ByVal port As System.IO.Ports.SerialPort, ByVal baudRate As Integer, ByVal parityCode As String, ByVal dataBitCount As Integer, ByVal stopBitCount As Double, ByVal handshakeMode As System.IO.Ports.Handshake) As Boolean

        Try
            LastError = ""

            ' The port is closed first because SerialPort refuses a WriteBufferSize change while
            ' it is open.
            If port.IsOpen = True Then
                port.Close()
            End If

            port.WriteBufferSize = 8192

            ' ----- Setting Time Out Limit Normal(ReadTimeOut default Limit:500[mSec] --> 1[sec]) -----
            port.ReadTimeout = 1000
            port.WriteTimeout = 1000

            ' ----- Setting COMM-Port. -----
            port.BaudRate = baudRate

            ' Any parity code other than N, O or E falls back to no parity.
            Select Case parityCode
                Case "N"
                    port.Parity = IO.Ports.Parity.None

                Case "O"
                    port.Parity = IO.Ports.Parity.Odd

                Case "E"
                    port.Parity = IO.Ports.Parity.Even

                Case Else
                    port.Parity = IO.Ports.Parity.None
            End Select

            port.DataBits = dataBitCount

            Select Case stopBitCount
                Case 1
                    port.StopBits = IO.Ports.StopBits.One

                Case 1.5
                    port.StopBits = IO.Ports.StopBits.OnePointFive

                Case 2
                    port.StopBits = IO.Ports.StopBits.Two

                Case Else
                    port.StopBits = IO.Ports.StopBits.None
            End Select

            port.Handshake = handshakeMode

            If port.IsOpen = False Then
                ' Any failure, such as opening a port already in use, returns False with the
                ' exception message in LastError.
                port.Open()
            End If

            Return True

        Catch ex As Exception
            LastError = ex.Message

            Return False
        End Try

    End Function


    Public Sub ClosePort(ByVal port As System.IO.Ports.SerialPort)

        If port.IsOpen = True Then
            port.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns the data without the terminator, or, on timeout or stop, whatever arrived so far;
    ''' the timeout measures silence, not total time.
    ''' </summary>
    Public Function ReadUntilTerminator(ByVal port As System.IO.Ports.SerialPort, ByVal terminator As String, ByVal timeoutSeconds As Integer, ByVal allowEvents As Boolean) As String

        Try
            Dim deadline As System.DateTime
            Dim terminatorLength, eventCounter, foundPosition As Integer
            Dim received As String

            LastError = ""
            deadline = DateTime.Now.AddSeconds(timeoutSeconds)
            terminatorLength = terminator.Length
            received = ""
            foundPosition = 0
            eventCounter = 0
            Do

                If port.BytesToRead > 0 Then
                    received = received & port.ReadExisting
                    foundPosition = InStr(1, received, terminator)
                    If foundPosition > 0 Then
                        ' The read ends only when the terminator is the last thing received; a
                        ' terminator followed by more text keeps the loop reading.
                        If Right(received, terminatorLength) = terminator Then
                            received = Left(received, received.Length - terminatorLength)
                            Exit Do
                        End If
                    End If
                    ' Each arrival restarts the deadline, so with a 5-second timeout a reply that
                    ' trickles in every 2 seconds never times out.
                    deadline = DateTime.Now.AddSeconds(timeoutSeconds)
                End If

                If Date.Compare(DateTime.Now, deadline) > 0 Then
                    LastError = CommErrorTimeOutMessage
                    Exit Do
                End If

                If allowEvents Then
                    eventCounter = eventCounter + 1
                    ' Pumping UI events every 101 passes keeps the form responsive without calling
                    ' DoEvents on every poll; a stop request ends the read with LastError still
                    ' empty.
                    If eventCounter > 100 Then
                        eventCounter = 0
                        Windows.Forms.Application.DoEvents()
                        If StopRequested Then
                            Exit Do
                        End If
                    End If
                End If

            Loop

            Return received

        Catch ex As Exception
            LastError = ex.Message
            Return ""
        End Try

    End Function

    Public Function ReadUntilDelimiter(ByVal port As System.IO.Ports.SerialPort, ByVal delimiter As String, ByVal timeoutSeconds As Integer, ByVal allowEvents As Boolean) As String

        Try
            Dim deadline As System.DateTime
            Dim eventCounter As Integer
            Dim received As System.Text.StringBuilder
            Dim chunk As String

            LastError = ""
            deadline = DateTime.Now.AddSeconds(timeoutSeconds)
            chunk = ""
            received = New System.Text.StringBuilder
            eventCounter = 0
            Do
                If port.BytesToRead > 0 Then
                    chunk = port.ReadExisting
                    received.Append(chunk)
                    ' Unlike ReadUntilTerminator, any chunk containing the delimiter ends the
                    ' read, even when more text follows it in that chunk.
                    If InStr(1, chunk, delimiter) > 0 Then
                        Exit Do
                    End If
                    deadline = DateTime.Now.AddSeconds(timeoutSeconds)
                End If
                If Date.Compare(DateTime.Now, deadline) > 0 Then
                    LastError = CommErrorTimeOutMessage
                    Exit Do
                End If
                If allowEvents Then
                    eventCounter = eventCounter + 1
                    If eventCounter > 100 Then
                        eventCounter = 0
                        Windows.Forms.Application.DoEvents()
                        If StopRequested Then
                            Exit Do
                        End If
                    End If
                End If
            Loop
            If received.Length > 0 Then
                ' Only a one-character delimiter at the very end is removed; with delimiter CR, OK
                ' followed by CR becomes OK.
                If received.Chars(received.Length - 1).ToString = delimiter Then
                    received.Remove(received.Length - 1, 1)
                End If
            End If
            Return received.ToString
        Catch ex As Exception
            LastError = ex.Message
            Return ""
        End Try
    End Function


    Public Function WriteAndWait(ByVal port As System.IO.Ports.SerialPort, ByVal data As String) As Boolean

        Try
            LastError = ""

            ' Write can itself throw once the 1-second WriteTimeout set by OpenPort passes, and
            ' that exception lands in the Catch.
            port.Write(data)

            Const waitMinutes As Integer = 3

            Dim deadline As Date = System.DateTime.Now.AddMinutes(waitMinutes)
            ' Busy-waits until the output buffer empties, for at most 3 minutes.
            Do Until port.BytesToWrite < 1
                If Date.Compare(System.DateTime.Now, deadline) > 0 Then
                    LastError = CommErrorTimeOutMessage
                    Return False
                End If
            Loop

            Return True


        Catch ex As Exception

            LastError = ex.Message
            Return False

        End Try

    End Function


    Public Function WriteChunked(ByVal port As System.IO.Ports.SerialPort, ByVal data As String, ByVal progressForm As ExecutionProgressForm) As Boolean

        Dim progressDialog As FirmwareUpdateForm = Nothing

        Try

            Dim chunks() As String

            LastError = ""

            ' Chunks are sized by WriteBufferSize, which is 8192 after OpenPort, so 20000
            ' characters give Ceiling(2.44) = 3 chunks at indices 0 to 2.
            Dim chunkSize As Integer = port.WriteBufferSize
            If data.Length > chunkSize Then
                ReDim chunks((CInt(Math.Ceiling(data.Length / chunkSize)) - 1))

                Dim splitIndex As Integer
                For splitIndex = 0 To UBound(chunks)
                    chunks(splitIndex) = Mid(data, (splitIndex * chunkSize) + 1, chunkSize)
                Next
            Else
                ReDim chunks(0)
                chunks(0) = data
            End If

            Dim progress As ProgressBar = Nothing

            ' Progress is shown only for more than three chunks, so 20000 characters are written
            ' without it; StopRequested is reset only on this path.
            If UBound(chunks) > 2 Then
                StopRequested = False

                ' Without a caller's form, a dialog is created and owned here, and Finally closes
                ' only that dialog.
                If progressForm Is Nothing Then
                    progressDialog = New FirmwareUpdateForm
                    progressDialog.Show(OwnerForm)
                    progressDialog.Text = My.Resources.ResourceStrings.ProgramWriting
                    progressDialog.StatusLabel.Text = My.Resources.ResourceStrings.ProgramWriting
                    progressDialog.StatusProgressBar.Minimum = 0
                    progressDialog.StatusProgressBar.Maximum = UBound(chunks) + 1
                    progressDialog.StatusProgressBar.Value = 0
                    progress = progressDialog.StatusProgressBar
                    progressDialog.Refresh()
                Else
                    progressForm.SecondaryProgressBar.Minimum = 0
                    progressForm.SecondaryProgressBar.Maximum = UBound(chunks) + 1
                    progressForm.SecondaryProgressBar.Value = 0
                    progress = progressForm.SecondaryProgressBar
                    progressForm.Refresh()
                End If
            End If

            Dim chunkIndex As Integer
            For chunkIndex = 0 To UBound(chunks)
                port.Write(chunks(chunkIndex))

                Const timeoutMinutes As Integer = 5

                Dim deadline As Date = System.DateTime.Now.AddMinutes(timeoutMinutes)
                ' Each chunk must drain within 5 minutes before the next one is written.
                Do Until port.BytesToWrite < 1
                    If Date.Compare(Now, deadline) > 0 Then
                        LastError = "[ModMsComm_CommWriteWithStateForm] " & CommErrorTimeOutMessage
                        Return False
                    End If
                Loop

                If progress IsNot Nothing Then
                    ' The guard keeps Value from going past Maximum.
                    If (chunkIndex + 1) <= progress.Maximum Then
                        progress.Value = chunkIndex + 1
                    End If
                End If

                ' Calling DoEvents for each chunk repaints the progress bar and lets a stop
                ' request through; stopping still returns True.
                Windows.Forms.Application.DoEvents()
                If StopRequested Then
                    Exit For
                End If

            Next
            Return True


        Catch ex As Exception

            LastError = "[ModMsComm_CommWriteWithStateForm] " & ex.Message
            Return False

        Finally
            If progressDialog IsNot Nothing AndAlso progressDialog.Visible Then
                progressDialog.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Pending data in each buffer is discarded only when some is present.
    ''' </summary>
    Public Sub DiscardBuffers(ByVal port As System.IO.Ports.SerialPort)
        If port.BytesToRead > 0 Then
            port.DiscardInBuffer()
        End If
        If port.BytesToWrite > 0 Then
            port.DiscardOutBuffer()
        End If
    End Sub

End Module
