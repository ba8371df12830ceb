' Stand-in for the CP-700/CP-310 controller, not the controller: the console program.
'
' It speaks the controller's serial protocol on stdin/stdout as raw bytes, so socat can join it to
' a pty that CP700Tool opens as its COM port (see controller.sh). Nothing but replies goes to
' stdout; messages go to stderr. It ends when stdin ends.
'   ControllerStandIn.exe [--model CP-700|CP-310] [--interlock] [--verbose]
Imports System.Collections.Concurrent
Imports System.IO

Module Program
    Private ReadOnly Latin1 As Text.Encoding = Text.Encoding.GetEncoding(28591)
    Private ReadOnly Clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
    Private output As Stream

    Function Main(ByVal args() As String) As Integer
        Dim model As String = "CP-700"
        Dim interlock As Boolean = False
        Dim verbose As Boolean = False
        Dim i As Integer = 0
        While i < args.Length
            Select Case args(i)
                Case "--model"
                    i += 1
                    If i >= args.Length OrElse (args(i) <> "CP-700" AndAlso args(i) <> "CP-310") Then Return Usage()
                    model = args(i)
                Case "--interlock"
                    interlock = True
                Case "--verbose"
                    verbose = True
                Case Else
                    Return Usage()
            End Select
            i += 1
        End While

        output = Console.OpenStandardOutput()
        Dim station As New Station(model, interlock, verbose, AddressOf Send)
        Dim chunks As New BlockingCollection(Of Byte())
        Dim reader As New Threading.Thread(
            Sub()
                Dim input As Stream = Console.OpenStandardInput()
                Dim buffer(4095) As Byte
                Try
                    Do
                        Dim n As Integer = input.Read(buffer, 0, buffer.Length)
                        If n <= 0 Then Exit Do
                        Dim chunk(n - 1) As Byte
                        Array.Copy(buffer, chunk, n)
                        chunks.Add(chunk)
                    Loop
                Catch ex As Exception
                    Console.Error.WriteLine("stand-in: stdin: " & ex.Message)
                End Try
                chunks.CompleteAdding()
            End Sub)
        reader.IsBackground = True
        reader.Start()
        Console.Error.WriteLine("stand-in: {0} controller stand-in ready{1}", model, If(interlock, " (interlocked)", ""))

        ' One thread does all the work: bytes as they come, and every 10 ms the clock's work.
        Do
            Dim chunk() As Byte = Nothing
            If chunks.TryTake(chunk, 10) Then
                station.Feed(chunk, chunk.Length, Now)
            ElseIf chunks.IsCompleted Then
                Exit Do
            End If
            station.Idle(Now)
        Loop
        Return 0
    End Function

    ''' <summary>Seconds since start.</summary>
    Private ReadOnly Property Now As Double
        Get
            Return Clock.Elapsed.TotalSeconds
        End Get
    End Property

    Private Sub Send(ByVal text As String)
        Dim bytes() As Byte = Latin1.GetBytes(text)
        output.Write(bytes, 0, bytes.Length)
        output.Flush()
    End Sub

    Private Function Usage() As Integer
        Console.Error.WriteLine("usage: ControllerStandIn.exe [--model CP-700|CP-310] [--interlock] [--verbose]")
        Return 2
    End Function
End Module
