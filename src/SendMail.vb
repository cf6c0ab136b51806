''' <summary>
''' E-mails the images written by the last run (PM_Main.FileListArrayToNewPath) as attachments
''' of one message. Opened from the Processing window after a batch; Close only hides it.
''' </summary>
Public Class SendMail

    ''' <summary>
    ''' Sends one message to the single To address with every file from the last run attached. Any
    ''' failure while building the message, attaching files or sending lands in the Catch, which
    ''' only sets the status text and shows the exception's message.
    ''' </summary>
    Private Sub SendButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendButton.Click
        Dim files() As String = PM_Main.FileListArrayToNewPath
        ' A missing list and an empty one both leave here before the button is disabled, so the
        ' Finally below never runs on this path.
        If files Is Nothing OrElse files.Length = 0 Then
            StatusLabel.Text = "No files to send."
            MsgBox("There are no converted files to send.", MsgBoxStyle.Exclamation, PM_Main.MsgBoxTitle)
            Exit Sub
        End If

        SendButton.Enabled = False
        StatusLabel.Text = "Sending..."
        ' Refresh paints "Sending..." now, because the rest of this handler blocks the UI thread
        ' until Send returns.
        StatusLabel.Refresh()
        Dim message As Net.Mail.MailMessage = Nothing
        Try
            ' The MailMessage constructor throws on a blank or malformed address, which goes to
            ' the Catch with nothing sent.
            message = New Net.Mail.MailMessage(FromTextBox.Text.Trim(), ToTextBox.Text.Trim())
            message.Subject = SubjectTextBox.Text
            message.Body = "Attached are " & files.Length & " image(s) converted with " & PM_Main.MsgBoxTitle & "."
            For Each path As String In files
                Dim name As String = PM_Main.FileNameOnly(path)
                ' Each attachment keeps its own read stream on the file open until the Finally
                ' disposes it.
                Dim attachment As New Net.Mail.Attachment(IO.File.OpenRead(path), name)
                attachment.ContentDisposition.FileName = name
                message.Attachments.Add(attachment)
            Next
            ' CInt throws on an empty or non-numeric port, so the Catch reports it and nothing is
            ' sent.
            Using client As New Net.Mail.SmtpClient(SmtpServerTextBox.Text.Trim(), CInt(SmtpPortTextBox.Text.Trim()))
                client.Send(message)
            End Using
            StatusLabel.Text = "Sent."
            MsgBox("The e-mail with " & files.Length & " file(s) was sent.", MsgBoxStyle.Information, PM_Main.MsgBoxTitle)
        Catch ex As Exception
            StatusLabel.Text = "Sending failed."
            MsgBox(ex.Message, MsgBoxStyle.Critical, PM_Main.MsgBoxTitle)
        Finally
            ' Mono's MailMessage.Dispose leaves the attachments open, so each one is disposed here
            ' to close its file.
            If message IsNot Nothing Then
                ' This also runs when attaching failed partway: the attachments already added are
                ' in the collection and get their files closed here.
                For Each attachment As Net.Mail.Attachment In message.Attachments
                    attachment.Dispose()
                Next
                message.Dispose()
            End If
            SendButton.Enabled = True
        End Try
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Hide()
    End Sub

End Class
