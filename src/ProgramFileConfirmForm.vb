Option Strict Off
Option Explicit On
Partial Friend Class ProgramFileConfirmForm
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the path stored when Execute passed validation; stays empty if the dialog was
    ''' cancelled.
    ''' </summary>
    Public ReadOnly Property SelectedFileName() As String
        Get
            Return m_FileName
        End Get
    End Property
    Dim m_FileName As String = ""

    ''' <summary>
    ''' Shows the CSV open dialog on the given instance and returns its file name, or an empty
    ''' string if it is cancelled or anything throws.
    ''' </summary>
    Private Function GetFileName(ByVal dialog As System.Windows.Forms.OpenFileDialog) As String
        Try
            With dialog
                .Filter = "プログラムファイル (*.csv)|*.csv"
                .FilterIndex = 1

                ' Starts in the application folder each time the dialog opens.
                .InitialDirectory = My.Application.Info.DirectoryPath

                .Title = "プログラムファイルを開く"

                '存在するファイルのみを返す
                .CheckFileExists = True

                'ダイアログボックスの表示
                If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return ""

            End With
            GetFileName = dialog.FileName

        Catch ex As Exception
            GetFileName = ""
        End Try

    End Function

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub cmdD0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdD0.Click
        Try
            'チェック
            If FormHelpers.ValidateControlWithDialog(txtFileName, FormHelpers.ValidationRule.Required) Then
                ' A True result stops here: the form stays open and no name is stored. cmdD0's
                ' DialogResult OK would close it, so it is taken back.
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Exit Sub
            End If

            'ファイル名格納
            m_FileName = txtFileName.Text

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " cmdD0_Click", ex)
        End Try
    End Sub

    Private Sub cmdGetFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetFileName.Click
        Try
            Dim strFullPathFileName As String

            strFullPathFileName = GetFileName(ProgramFileDialog)

            ' An empty result leaves whatever was typed in the box.
            If strFullPathFileName.Length > 0 Then
                txtFileName.Text = strFullPathFileName
            End If

        Catch ex As Exception
            FormHelpers.ShowError(Me.Name & " cmdGetFileName_Click", ex)
        End Try
    End Sub

End Class
