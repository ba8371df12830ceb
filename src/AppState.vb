''' <summary>
''' Holds application-wide state: the active device, three forward and three backward direction
''' strings, the owner form, and a stop flag that the serial loops read. LoadSettings fills the
''' direction slots with defaults. It then reads key/value records from a per-user settings file,
''' choosing the device and handing it the open file so it can read its own records. If no device is
''' chosen, it falls back to the CP-700. CloseAllForms writes the same records back through
''' SaveSettings before closing the device, so settings are saved while Device is still set.
''' </summary>
Friend Module AppState
    Public ReadOnly DefaultBackColor As Color = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)

    Public Const MemswMarker As String = "[MEMSW]"
    Public Const PlanMarker As String = "[Plan]"

    Private Const SettingsFileName As String = "cp700tool.ini"

    Private Const DirectionButtonForwardKey As String = "DirectionButtonF"
    Private Const DirectionButtonBackKey As String = "DirectionButtonB"
    Private Const DirectionKeyForwardKey As String = "DirectionKeyF"
    Private Const DirectionKeyBackKey As String = "DirectionKeyB"

    ''' <summary>
    ''' There are three slots per direction, indexed 0 to 2, and LoadSettings overwrites all six
    ''' with defaults before reading the file.
    ''' </summary>
    Private forwardDirections(2) As String
    Private backwardDirections(2) As String


    ''' <summary>
    ''' The index wraps modulo 3, so index 4 reads slot 1; a negative index leaves a negative
    ''' remainder and falls outside the array.
    ''' </summary>
    Property ForwardDirection(ByVal index As Integer) As String
        Get
            Return forwardDirections(index Mod 3)
        End Get
        Set(ByVal value As String)
            forwardDirections(index Mod 3) = value
        End Set
    End Property


    ''' <summary>
    ''' Uses the same modulo-3 wrapping as ForwardDirection.
    ''' </summary>
    Property BackwardDirection(ByVal index As Integer) As String
        Get
            Return backwardDirections(index Mod 3)
        End Get
        Set(ByVal value As String)
            backwardDirections(index Mod 3) = value
        End Set
    End Property

    Public OwnerForm As MainForm = Nothing ' AppMainForm

    ''' <summary>
    ''' Set only through SelectDevice or cleared to Nothing; SaveSettings needs it non-null to write
    ''' the device name and records.
    ''' </summary>
    Public Device As IWindowHost = Nothing ' Personal設定
    ''' <summary>
    ''' The serial read and write loops check this after DoEvents to end early; WriteChunked resets
    ''' it to False before showing progress.
    ''' </summary>
    Public StopRequested As Boolean = False


    Public Sub CloseAllForms()

        On Error Resume Next

        ' ---------------------------------------------
        ' ツール又はプラグインから呼ばれた Form につい
        ' ては、2 Form 残して単純に消していく．
        ' ---------------------------------------------
        Dim formIndex As Integer
        With My.Application
            If .OpenForms.Count > 2 Then
                ' Counting from Count down to 3 runs Count-2 times and each pass closes the most
                ' recently opened form, so with 5 forms open three are closed and the first two
                ' remain.
                For formIndex = .OpenForms.Count To 3 Step -1
                    .OpenForms(.OpenForms.Count - 1).Close()
                Next
            End If
        End With

        ' Personal設定記憶
        SaveSettings()

        ' Startup Form 消してメニューに戻る．
        If Device IsNot Nothing Then
            ' Saving happens before this because SaveSettings writes Device.DeviceName and the
            ' device's own records; clearing Device first would make the save fail.
            Device.Close()
            Device = Nothing
        End If

    End Sub

    Public Function SelectDevice(ByVal deviceName As String) As Boolean

        ' The device replaced lets go of its port, so the new one can open it.
        Dim previous As IWindowHost = Device
        ' An unrecognised name leaves Device unchanged, so the function still returns True when an
        ' earlier device exists, and False only while Device is Nothing.
        Select Case deviceName
            Case "CP-310"
                Device = New Cp310Device
            Case "CP-700"
                Device = New Cp700Device
        End Select
        ' The reference check keeps the current device from being closed when no replacement was
        ' made.
        If previous IsNot Nothing AndAlso previous IsNot Device Then previous.Close()

        Return Not (Device Is Nothing)

    End Function


    Public Function LoadSettings() As Boolean

        Dim forwardCount As Integer
        Dim backwardCount As Integer
        Dim fileNumber As Integer = 0
        Try
            ' Defaults are set before the file is read, so any slots the file does not fill keep
            ' them.
            forwardDirections(0) = AxisConstants.MinusSign
            backwardDirections(0) = AxisConstants.PlusSign
            forwardDirections(1) = AxisConstants.MinusSign
            backwardDirections(1) = AxisConstants.PlusSign
            forwardDirections(2) = AxisConstants.MinusSign
            backwardDirections(2) = AxisConstants.PlusSign

            ' Device is cleared, not closed, so the fallback below can tell whether the file named
            ' a device.
            Device = Nothing

            Dim settingsPath As String = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, SettingsFileName)
            If My.Computer.FileSystem.FileExists(settingsPath) Then
                Try
                    fileNumber = FreeFile()
                    FileOpen(fileNumber, settingsPath, OpenMode.Input)

                    Dim key As String = ""
                    Dim value As String = ""

                    ' Records are read as key/value pairs, and keys not listed below are skipped.
                    Do Until EOF(fileNumber)
                        Input(fileNumber, key)
                        Input(fileNumber, value)
                        Select Case key
                            Case DirectionButtonForwardKey
                                ' Repeated keys fill the slots in file order, and a fourth forward
                                ' entry is ignored.
                                If forwardCount < forwardDirections.Length Then
                                    forwardDirections(forwardCount) = value
                                    forwardCount = forwardCount + 1
                                End If
                            Case DirectionButtonBackKey
                                If backwardCount < backwardDirections.Length Then
                                    backwardDirections(backwardCount) = value
                                    backwardCount = backwardCount + 1
                                End If
                            Case ProtocolHelper.DeviceTag
                                ' The device reads its own records from the same open file right
                                ' after this tag, so they must follow the tag, which is how
                                ' SaveSettings writes them.
                                If SelectDevice(value) Then
                                    If Not Device.LoadDeviceSettings(fileNumber) Then
                                        Return False
                                    End If
                                End If
                        End Select
                    Loop
                Catch ex As Exception
                Finally
                    ' A read or parse error is swallowed above, keeping whatever was already read;
                    ' the file is closed either way, including on the early Return False.
                    If fileNumber > 0 Then
                        FileClose(fileNumber)
                        fileNumber = 0
                    End If
                End Try
            End If

            ' A missing file, an unreadable one or an unknown device name all end here with the
            ' CP-700 chosen.
            If Device Is Nothing Then
                If Not SelectDevice("CP-700") Then
                    Return False
                End If
            End If

            Return True

        Catch ex As Exception

            Return False
        End Try

    End Function

    Private Function SaveSettings() As Boolean

        Dim fileNumber As Integer = 0
        Try
            Dim settingsPath As String = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, SettingsFileName)
            fileNumber = FreeFile()
            ' Output mode replaces the file. The record order matches what LoadSettings expects:
            ' three forward entries, three backward entries, then the device tag followed by the
            ' device's own records.
            FileOpen(fileNumber, settingsPath, OpenMode.Output)
            WriteLine(fileNumber, DirectionButtonForwardKey, forwardDirections(0))
            WriteLine(fileNumber, DirectionButtonForwardKey, forwardDirections(1))
            WriteLine(fileNumber, DirectionButtonForwardKey, forwardDirections(2))
            WriteLine(fileNumber, DirectionButtonBackKey, backwardDirections(0))
            WriteLine(fileNumber, DirectionButtonBackKey, backwardDirections(1))
            WriteLine(fileNumber, DirectionButtonBackKey, backwardDirections(2))
            WriteLine(fileNumber, ProtocolHelper.DeviceTag, Device.DeviceName)
            ' Any exception, including one from a Nothing Device, yields False, and Finally closes
            ' the file in every case.
            If Not Device.SaveDeviceSettings(fileNumber) Then
                Return False
            End If

            Return True

        Catch ex As Exception

            Return False
        Finally
            If fileNumber > 0 Then
                FileClose(fileNumber)
                fileNumber = 0
            End If

        End Try
    End Function

End Module
