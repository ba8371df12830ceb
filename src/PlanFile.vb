''' <summary>
''' Reads and splits plan files stored as Shift-JIS text. ReadPlanFile returns a file's text with a
''' leading [Plan] header removed. CutPlanFile checks the file's size against a byte limit and, when
''' the file is larger, copies its lines into numbered temporary files that each stay under the
''' limit. Both methods report failures through the shared LastPlanError string rather than by
''' throwing.
''' </summary>
Class PlanFile
    ''' <summary>
    ''' Assigned only on failure and never cleared here, so a stale message survives later
    ''' successful calls.
    ''' </summary>
    Public Shared LastPlanError As String = ""
    Public Shared Function ReadPlanFile(ByVal filePath As String) As String
        Try
            Dim fileEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
            Dim content As String = System.IO.File.ReadAllText(filePath, fileEncoding)
            ' The header and its CRLF are 8 characters, so Mid starts at character 9. Text shorter
            ' than 6 characters makes Substring throw, which returns an empty string with
            ' LastPlanError set.
            If content.Substring(0, "[Plan]".Length) = "[Plan]" Then
                content = Mid(content, Len("[Plan]" & vbCrLf) + 1)
            End If
            Return content
        Catch ex As Exception

            LastPlanError = "[CPlanFile_ReadPlanFile] " + ex.Message

            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Returns either the original path alone or the temporary piece paths in order; on error the
    ''' list holds whatever was built so far.
    ''' </summary>
    Public Shared Function CutPlanFile(ByVal filePath As String, ByVal maxBytes As Integer) As String()

        Dim cutFiles(0) As String
        Dim fileEncoding As System.Text.Encoding

        Dim inputFile As Integer
        Dim fileSize As Long
        Dim outputFile, lineBytes, limitBytes As Integer
        Dim firstLine, extension, cutFileName, baseName, lineText As String
        Dim fileIndex As Integer

        Try

            ' ----- Initial Setting. -----
            ' Plan Data File size.
            fileSize = My.Computer.FileSystem.GetFileInfo(filePath).Length
            ' Always Reading Format Use ShiftJIS 
            fileEncoding = System.Text.Encoding.GetEncoding("shift_jis")

            ' ----- Set file size without header line. ----- 
            Using reader As New System.IO.StreamReader(filePath, fileEncoding)
                If reader.Peek >= 0 Then
                    firstLine = reader.ReadLine()
                    If InStr(firstLine, "[Plan]") > 0 Then
                        ' The header line is not counted toward the size, and its CRLF is taken as
                        ' 2 bytes.
                        fileSize = fileSize - (firstLine.Length + 2)
                    End If
                End If
                reader.Close()
            End Using


            ' ----- Initial Setting. -----
            inputFile = 0
            outputFile = 0
            lineBytes = 0

            ' ----- Cut File one over number of bites. -----
            ' maxBytes - (line number + END tag + CRLF)
            limitBytes = maxBytes - (Len("9999999,END,,,,,,,") + 2)


            ' ----- 1File (OverFlow Check) -----
            ReDim cutFiles(0)
            ' A file within the limit is used in place, with no copy.
            If fileSize <= maxBytes Then
                cutFiles(0) = filePath
            Else

                ' ----- File divide & make cutfilenames. -----
                ' Nomal Path Name Get
                baseName = My.Computer.FileSystem.GetFileInfo(filePath).Name
                extension = My.Computer.FileSystem.GetFileInfo(filePath).Extension
                If extension.Length > 0 Then

                    baseName = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, Left(baseName, extension.Length + 1))

                Else

                    baseName = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, baseName)

                End If

                ' Pieces go to the temp directory, named by the base, the piece number and .tmp,
                ' starting at 0.
                cutFileName = baseName & "0.tmp"


                fileIndex = 0
                cutFiles(fileIndex) = cutFileName

                lineText = ""

                Try

                    ' ----- Output File To Disk. -----
                    ' Open Input File.
                    inputFile = FreeFile()
                    FileOpen(inputFile, filePath, OpenMode.Input)

                    ' Open Output File.
                    outputFile = FreeFile()
                    FileOpen(outputFile, cutFileName, OpenMode.Output)

                    ' cut by Over number of bites.
                    Do Until EOF(inputFile)

                        lineText = LineInput(inputFile)
                        ' Each line is counted in the system default encoding plus 2 bytes for
                        ' CRLF, then compared with the piece's current length from LOF.
                        lineBytes = System.Text.Encoding.Default.GetBytes(lineText).Length + 2
                        ' For example, a piece at 950 bytes plus a 40-byte line reaches 990, which
                        ' is at least 980, so the piece is closed with the END line and this line
                        ' starts the next piece.
                        If LOF(outputFile) + lineBytes >= limitBytes Then
                            If Not EOF(inputFile) Then
                                PrintLine(outputFile, "9999999,END,,,,,,,")
                            End If
                            FileClose(outputFile)
                            outputFile = 0
                            fileIndex = fileIndex + 1
                            cutFileName = baseName & fileIndex & ".tmp"

                            ReDim Preserve cutFiles(fileIndex)
                            cutFiles(fileIndex) = cutFileName

                            outputFile = FreeFile()
                            FileOpen(outputFile, cutFileName, OpenMode.Output)
                            ' Every piece after the first opens with this line before any copied
                            ' data, while the first piece holds the file's own opening lines,
                            ' header included.
                            PrintLine(outputFile, "1,CM,,,,,,,")
                        End If
                        PrintLine(outputFile, lineText)
                    Loop

                    If outputFile > 0 Then
                        If Not EOF(inputFile) Then
                            PrintLine(outputFile, "9999999,END,,,,,,,")
                        End If
                    End If

                Catch ex As Exception

                    ' A failure mid-copy keeps the pieces already listed, and Finally closes both
                    ' files.
                    LastPlanError = "[CPlanFile_PlanFileCutter] " + ex.Message

                Finally

                    If outputFile > 0 Then
                        FileClose(outputFile)
                        outputFile = 0
                    End If

                    If inputFile > 0 Then
                        FileClose(inputFile)
                        inputFile = 0
                    End If

                End Try

            End If

            Return cutFiles

        Catch ex As Exception

            ' 結果を返す
            LastPlanError = "[CPlanFile_PlanFileCutter] " + ex.Message
            Return cutFiles

        End Try

    End Function


End Class
