' Job 14: the Updates tab, against the update server's stand-in on 127.0.0.1.
Public Class UpdateTests
    Inherits AppTest

    Private ReadOnly serverDir As String = Path.GetFullPath(Path.Combine(Application.StartupPath, "..", "..", "..", "..", "stubs", "UpdateServer", "bin", "Debug", "net48"))
    ''' <summary>
    ''' Kept in a field so Dispose can kill the process; it stays Nothing when a test runs without a
    ''' server.
    ''' </summary>
    Private server As Process
    Private port As Integer

    ' Starts the stand-in on a free port and opens the Updates tab with its proxy set to it. Given
    ' a version, a copy of the stand-in offers that one.
    Private Function UpdatesTab(Optional withServer As Boolean = True, Optional version As String = Nothing) As CymeVel.PM_Main
        ' Stored in a field so that a test can later compare the saved proxy port against it.
        port = FreePort()
        Dim dir As String = serverDir
        If version IsNot Nothing Then
            ' The copy goes into Root's server folder, so serverDir stays unchanged for other
            ' tests; File.Copy without overwrite throws if this is called twice in one Root.
            dir = Path.Combine(Root, "server")
            Directory.CreateDirectory(dir)
            File.Copy(Path.Combine(serverDir, "UpdateServer.exe"), Path.Combine(dir, "UpdateServer.exe"))
            File.WriteAllText(Path.Combine(dir, "version.txt"), version)
        End If
        If withServer Then
            server = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(dir, "UpdateServer.exe") & """ " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Blocks until the server writes its first output line, so the form is not started
            ' before the process has written anything.
            server.StandardOutput.ReadLine()
        End If
        Dim main As CymeVel.PM_Main = StartMain()
        main.ButtonTab5.PerformClick()
        ' Enabling the proxy and pointing host and port at loopback sends the form's requests to
        ' the local server process.
        main.UpdateForm_CheckBox1.Checked = True
        main.UpdateForm_TextBox3.Text = "127.0.0.1"
        main.UpdateForm_TextBox4.Text = port.ToString()
        Return main
    End Function

    <Fact>
    Public Sub CheckShowsBothVersionsAndDownloadFetchesTheInstallerAndOffersToRunIt()
        Dim main As CymeVel.PM_Main = UpdatesTab()
        main.UpdateForm_Button1.PerformClick()
        ' Label4 holds the program's own version and Label5 the version the server offers.
        Assert.Equal("1.0.0.0", main.UpdateForm_Label4.Text)
        Assert.Equal("1.0.0.1", main.UpdateForm_Label5.Text)
        Assert.True(main.UpdateForm_Button2.Enabled)

        Dim installer As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "CymeVel", "CymeVel_Setup.exe")
        ' Deleting first makes the byte comparison below prove that this download wrote the file.
        File.Delete(installer)
        Answering(Sub()
                      main.UpdateForm_Button2.PerformClick()
                      Dim until As Date = Now.AddSeconds(30)
                      ' The download's messages arrive later, so this pumps the message loop for
                      ' up to 30 seconds until two have been recorded; answering No declines
                      ' running the installer.
                      Do While Messages.Count < 2 And Now < until
                          Application.DoEvents()
                          Threading.Thread.Sleep(20)
                      Loop
                  End Sub, DialogResult.No)
        Assert.Equal(main.UpdateForm_msg6, Messages(0))
        Assert.Contains(main.UpdateForm_msg8, Messages(1))
        Assert.Equal(File.ReadAllBytes(Path.Combine(serverDir, "CymeVel_Setup.exe")), File.ReadAllBytes(installer))
    End Sub

    <Fact>
    Public Sub VersionsAreComparedPartByPartAtEveryCheck()
        ' 0.9.99.0 is older than the program's 1.0.0.0.
        Dim main As CymeVel.PM_Main = UpdatesTab(version:="0.9.99.0")
        Answering(Sub()
                      ' Clearing Label5 after each pass proves that every click writes it anew
                      ' instead of leaving earlier text.
                      For i As Integer = 1 To 3
                          main.UpdateForm_Button1.PerformClick()
                          Assert.Equal("0.9.99.0", main.UpdateForm_Label5.Text)
                          Assert.False(main.UpdateForm_Button2.Enabled)
                          main.UpdateForm_Label5.Text = ""
                      Next
                  End Sub)
        ' An older offered version must produce no message at all.
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub CheckWithNoServerReachableEndsInItsMessage()
        Dim main As CymeVel.PM_Main = UpdatesTab(withServer:=False)
        Answering(Sub() main.UpdateForm_Button1.PerformClick())
        ' Nothing listens on the port, so the check ends with msg1 as its only message.
        Assert.Equal(main.UpdateForm_msg1, Messages.Single())
        Assert.False(main.UpdateForm_Button2.Enabled)
    End Sub

    <Fact>
    Public Sub StartUpCheckWithNoNewerVersionReturnsToTheConvertTab()
        ' With AutoUpdate set, StartMain runs a check itself, and no server is started here.
        CymeVel.My.MySettings.Default.AutoUpdate = 1
        Dim main As CymeVel.PM_Main = Nothing
        ' main is declared outside the lambda so that it can be assigned inside Answering.
        Answering(Sub() main = StartMain())
        Assert.Equal(main.UpdateForm_msg1, Messages.Single())
        Assert.True(main.Panel1.Visible)
        Assert.False(main.Panel5.Visible)
        Assert.NotNull(main.ButtonTab1.BackgroundImage)
        main.ButtonTab2.PerformClick()
        Assert.True(main.Panel2.Visible)
        Assert.False(main.Panel1.Visible Or main.Panel5.Visible)
    End Sub

    <Fact>
    Public Sub UpdateOptionsAndProxyFieldsAreKept()
        Dim main As CymeVel.PM_Main = UpdatesTab(withServer:=False)
        main.UpdateForm_CheckBox2.Checked = True
        main.UpdateForm_TextBox1.Text = "user"
        main.UpdateForm_TextBox3.Focus()
        ' Leaving the Updates tab is the point where the options are expected to be saved.
        main.ButtonTab1.PerformClick()

        Dim settings As CymeVel.My.MySettings = CymeVel.My.MySettings.Default
        Assert.Equal(1, settings.AutoUpdate)
        Assert.Equal(1, settings.UseProxy)
        Assert.Equal("127.0.0.1", settings.ProxyServer)
        Assert.Equal(port.ToString(), settings.ProxyPort)
        Assert.Equal("user", settings.ProxyUserName)
    End Sub

    Public Overrides Sub Dispose()
        ' Only a started server is killed before the base cleanup runs.
        If server IsNot Nothing Then server.Kill()
        MyBase.Dispose()
    End Sub
End Class
