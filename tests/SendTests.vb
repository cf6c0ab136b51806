Imports System.Net.Sockets

' Jobs 18 and 19: after a batch, the converted images go by e-mail and by FTP to servers that the
' tests start on 127.0.0.1.
Public Class SendTests
    Inherits AppTest

    ''' <summary>
    ''' The server process that Serve starts; Dispose kills it if it is still running.
    ''' </summary>
    Private server As Process

    ' Converts two images, leaving the Processing window with its after-run buttons.
    Private Function Batch() As String()
        MakeImage("in/a.jpg", 16, 16, Color.Red)
        MakeImage("in/b.png", 8, 8, Color.Blue)
        Ready("No resize").Button5.PerformClick()
        ' These are the paths the batch should have written, and both send tests compare against
        ' them.
        Return {Path.Combine(OutDir, "a.jpg"), Path.Combine(OutDir, "b.png")}
    End Function

    ' Starts a server module of Debian's Python on a free local port and waits until it answers.
    Private Function Serve(arguments As String) As Integer
        Dim port As Integer = FreePort()
        ' The port is put in at {0}, and -u keeps Python's output unbuffered so that the mail test
        ' can read it back.
        server = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-u -m " & String.Format(arguments, port)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        ' Up to 100 tries 100 ms apart, about ten seconds, until a connection succeeds; the port
        ' is returned even if none did.
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Return port
    End Function

    <Fact>
    Public Sub FtpUploadPutsEveryWrittenImageOnTheServer()
        Dim written As String() = Batch()
        Dim ftpRoot As String = Directory.CreateDirectory(Path.Combine(Root, "ftp")).FullName
        ' -w gives the anonymous login write access, and -d makes ftpRoot the served folder.
        Dim port As Integer = Serve("pyftpdlib -i 127.0.0.1 -p {0} -w -d " & ftpRoot)
        CymeVel.My.MyProject.Forms.Processing.Button8.PerformClick()
        Dim ftp As CymeVel.FTP_Client = CymeVel.My.MyProject.Forms.FTP_Client
        Assert.True(ftp.Visible)
        ftp.ServerTextBox.Text = "127.0.0.1"
        ftp.PortTextBox.Text = port.ToString()
        ftp.UserTextBox.Text = "anonymous"
        ftp.PasswordTextBox.Text = "test@example"

        Answering(Sub() ftp.UploadButton.PerformClick())

        For Each f As String In written
            Assert.Equal(File.ReadAllBytes(f), File.ReadAllBytes(Path.Combine(ftpRoot, Path.GetFileName(f))))
        Next
        ' The single message has to mention the count of 2 uploads.
        Assert.Contains("2", Messages.Single())
    End Sub

    <Fact>
    Public Sub MailReachesTheServerWithEachImageAttached()
        Dim written As String() = Batch()
        Dim port As Integer = Serve("aiosmtpd -n -l 127.0.0.1:{0}")
        CymeVel.My.MyProject.Forms.Processing.Button2.PerformClick()
        Dim mail As CymeVel.SendMail = CymeVel.My.MyProject.Forms.SendMail
        Assert.True(mail.Visible)
        mail.SmtpServerTextBox.Text = "127.0.0.1"
        mail.SmtpPortTextBox.Text = port.ToString()
        mail.FromTextBox.Text = "me@example.org"
        mail.ToTextBox.Text = "you@example.org"

        Answering(Sub() mail.SendButton.PerformClick())
        ' ReadToEnd returns only once the output stream closes, so the server is killed first.
        server.Kill()
        ' Base64 attachments are split over lines, so line breaks are removed before looking for
        ' each file's whole encoding.
        Dim received As String = server.StandardOutput.ReadToEnd().Replace(vbCr, "").Replace(vbLf, "")

        For Each f As String In written
            Assert.Contains(Path.GetFileName(f), received)
            Assert.Contains(Convert.ToBase64String(File.ReadAllBytes(f)), received)
        Next
    End Sub

    Public Overrides Sub Dispose()
        If server IsNot Nothing AndAlso Not server.HasExited Then server.Kill()
        ' Clearing the default instances gives the next test fresh windows.
        CymeVel.My.MyProject.Forms.FTP_Client = Nothing
        CymeVel.My.MyProject.Forms.SendMail = Nothing
        MyBase.Dispose()
    End Sub
End Class
