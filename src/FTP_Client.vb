''' <summary>
''' Uploads the images written by the last run (PM_Main.FileListArrayToNewPath) to an FTP server.
''' Opened from the Processing window after a batch; Close only hides it, so the typed server
''' details stay for the next run.
''' </summary>
Public Class FTP_Client

    ''' <summary>
    ''' Uploads the files one at a time, with one FtpWebRequest each, and the first exception stops
    ''' the rest of the batch.
    ''' </summary>
    Private Sub UploadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadButton.Click
        Dim files() As String = PM_Main.FileListArrayToNewPath
        If files Is Nothing OrElse files.Length = 0 Then
            StatusLabel.Text = "No files to upload."
            MsgBox("There are no converted files to upload.", MsgBoxStyle.Exclamation, PM_Main.MsgBoxTitle)
            Exit Sub
        End If

        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = files.Length
        ProgressBar1.Value = 0
        ' Finally turns the button back on after success or failure.
        UploadButton.Enabled = False
        Dim uploaded As Integer = 0
        ' A non-numeric port makes CInt throw inside this Try, so it ends in the failure message
        ' with 0 uploaded.
        Try
            ' e.g. host "example.com", port 21, folder "/photos/" gives "ftp://example.com:21/photos/".
            Dim baseUri As String = "ftp://" & ServerTextBox.Text.Trim() & ":" & CInt(PortTextBox.Text.Trim()) & "/"
            ' Backslashes become slashes and outer slashes are trimmed, so "\photos\" and
            ' "/photos/" both give "photos"; a blank folder uploads to the server root.
            Dim folder As String = RemoteFolderTextBox.Text.Trim().Replace("\", "/").Trim("/"c)
            If folder <> "" Then baseUri &= folder & "/"

            For Each path As String In files
                Dim name As String = PM_Main.FileNameOnly(path)
                StatusLabel.Text = "Uploading " & name & "..."
                StatusLabel.Refresh()

                ' Only the file name is escaped, e.g. "a b.jpg" becomes "a%20b.jpg".
                Dim request As Net.FtpWebRequest = CType(Net.WebRequest.Create(baseUri & Uri.EscapeDataString(name)), Net.FtpWebRequest)
                request.Method = Net.WebRequestMethods.Ftp.UploadFile
                request.Credentials = New Net.NetworkCredential(UserTextBox.Text, PasswordTextBox.Text)
                request.UseBinary = True
                request.UsePassive = True
                request.KeepAlive = False

                ' The whole file is read first so ContentLength is set before the request stream
                ' opens.
                Dim bytes() As Byte = IO.File.ReadAllBytes(path)
                request.ContentLength = bytes.Length
                Using stream As IO.Stream = request.GetRequestStream()
                    stream.Write(bytes, 0, bytes.Length)
                End Using
                ' GetResponse throws when the server rejects the upload, so a file counts only
                ' after this succeeds.
                Using response As Net.FtpWebResponse = CType(request.GetResponse(), Net.FtpWebResponse)
                End Using

                uploaded += 1
                ProgressBar1.PerformStep()
            Next

            StatusLabel.Text = "Done."
            MsgBox(uploaded & " file(s) uploaded.", MsgBoxStyle.Information, PM_Main.MsgBoxTitle)
        Catch ex As Exception
            ' The file that failed is not included in this count.
            StatusLabel.Text = "Upload failed after " & uploaded & " file(s)."
            MsgBox(ex.Message, MsgBoxStyle.Critical, PM_Main.MsgBoxTitle)
        Finally
            UploadButton.Enabled = True
        End Try
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Hide()
    End Sub

End Class
