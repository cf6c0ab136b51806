' Jobs 12, 17 and 20: what is kept and started after a batch.
Public Class AfterRunTests
    Inherits AppTest

    ''' <summary>
    ''' Puts one 8 x 8 red JPEG in the input folder and returns the main window ready with the given
    ''' profile, so clicking Button5 runs a one-file batch.
    ''' </summary>
    Private Function Batch(profile As String) As CymeVel.PM_Main
        MakeImage("in/a.jpg", 8, 8, Color.Red)
        Return Ready(profile)
    End Function

    ' A new start that restores the previous settings with one of the three boxes checked.
    Private Function Restore(box As Integer) As CymeVel.PM_Main
        ' Clearing the default instance makes StartMain build a new main window. ProfileInUse is
        ' reset to 0, and the checks expecting ComboBox3 at index 0 depend on that start.
        CymeVel.My.MyProject.Forms.PM_Main = Nothing
        CymeVel.My.MySettings.Default.ProfileInUse = 0
        Dim main As CymeVel.PM_Main = StartMain()
        main.ButtonTab3.PerformClick()
        ' Exactly one box is checked per call, so each restore shows which settings that box alone
        ' brings back.
        main.Previous_CheckBox1.Checked = (box = 1)
        main.Previous_CheckBox2.Checked = (box = 2)
        main.Previous_CheckBox3.Checked = (box = 3)
        main.Previous_Button1.PerformClick()
        Settle(main)
        Return main
    End Function

    <Fact>
    Public Sub PreviousSettingsComeBackOnlyForTheCheckedParts()
        ' The run uses non-default options and a fixed date, so each restored value can be told
        ' apart from the value a fresh start gives.
        Dim main As CymeVel.PM_Main = Batch("(*) Web :: 800x600")
        main.CheckBox3.Checked = True
        main.ComboBox2.SelectedItem = "PNG"
        main.CheckBox9.Checked = True
        main.TextBox3.Text = "30"
        main.TextBox4.Text = "20"
        main.CheckBox5.Checked = True
        main.DateTimePicker1.Value = New DateTime(2011, 2, 3, 4, 5, 6)
        main.Button5.PerformClick()
        CymeVel.My.MyProject.Forms.Processing.SetPreviousProfile()

        ' Box 1 restores only the folders: the profile stays at index 0 and CheckBox3 stays off.
        main = Restore(1)
        Assert.Equal(InDir, main.TextBox1.Text)
        Assert.Equal(OutDir, main.TextBox2.Text)
        Assert.Equal(0, main.ComboBox3.SelectedIndex)
        Assert.False(main.CheckBox3.Checked)

        ' Box 2 restores the profile, whose width 800 reappears in TextBox5, but neither the input
        ' folder nor CheckBox9.
        main = Restore(2)
        Assert.Equal("(*) Web :: 800x600", main.ComboBox3.SelectedItem)
        Assert.Equal("800", main.TextBox5.Text)
        Assert.Equal("", main.TextBox1.Text)
        Assert.False(main.CheckBox9.Checked)

        ' Box 3 restores the option boxes, the two number texts and the date, but neither the
        ' profile nor the folders. CheckBox4 was never set, so it stays off.
        main = Restore(3)
        Assert.True(main.CheckBox3.Checked)
        Assert.False(main.CheckBox4.Checked)
        Assert.True(main.CheckBox9.Checked)
        Assert.Equal("30", main.TextBox3.Text)
        Assert.Equal("20", main.TextBox4.Text)
        Assert.True(main.CheckBox5.Checked)
        Assert.Equal(New DateTime(2011, 2, 3, 4, 5, 6), main.DateTimePicker1.Value)
        Assert.Equal(0, main.ComboBox3.SelectedIndex)
        Assert.Equal("", main.TextBox1.Text)
    End Sub

    ' The running program's processes, found by their command line.
    Private Shared Function Programs(Optional argument As String = "CymeVel.exe") As Process()
        ' Requiring "CymeVel.exe" to be followed by a NUL, which ends each argument in
        ' /proc/<pid>/cmdline, matches only an argument ending in that name. A process that ends
        ' mid-scan raises IOException and is skipped.
        Return Process.GetProcesses().Where(Function(p)
                                                Try
                                                    Dim cmdline As String = File.ReadAllText("/proc/" & p.Id & "/cmdline")
                                                    Return cmdline.Contains("CymeVel.exe" & ChrW(0)) AndAlso cmdline.Contains(argument)
                                                Catch ex As IOException
                                                    Return False
                                                End Try
                                            End Function).ToArray()
    End Function

    <Fact>
    Public Sub DoneSavesTheSettingsAndTheLauncherRestartsTheProgramWithReload()
        Dim main As CymeVel.PM_Main = Batch("(*) Half size :: 50%")
        main.Button5.PerformClick()
        ' A second running copy of the program, which the launcher is expected to end; the
        ' two-second sleep gives it time to start.
        Dim running As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "CymeVel.exe") & """") With {.UseShellExecute = False})
        Threading.Thread.Sleep(2000)

        CymeVel.My.MyProject.Forms.Processing.Button1.PerformClick()

        Dim settings As CymeVel.My.MySettings = CymeVel.My.MySettings.Default
        ' Name=value pairs are joined with "*". For the half-size profile, the stored combo3 and
        ' combo1 values are 5 and 50.
        Assert.Equal("tb1=" & InDir & "*tb2=" & OutDir, settings.PreviousPaths)
        Assert.Equal("combo3=5*combo1=50", settings.PreviousProfile)
        Assert.True(running.WaitForExit(20000))
        Dim reloaded As Process() = {}
        ' Polls up to 100 times at 100 ms each, about ten seconds, for a process started with
        ' /RELOAD.
        For i As Integer = 1 To 100
            reloaded = Programs("/RELOAD")
            If reloaded.Length > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Exactly one restarted copy must exist; it is killed so that it does not outlive the
        ' test.
        Assert.Single(reloaded)
        reloaded(0).Kill()
    End Sub

    <Fact>
    Public Sub FacebookButtonHandsTheOutputFolderToTheUploader()
        Dim main As CymeVel.PM_Main = Batch("No resize")
        main.Button5.PerformClick()
        Dim log As String = Path.Combine(Application.StartupPath, "plugins", "facebook", "FacebookUploader.log")
        ' The uploader appends to its log, so deleting it first makes both the wait and the check
        ' below see only this run.
        File.Delete(log)

        ' The uploader runs as its own process, so its log appears only some time after the click;
        ' the loop waits up to about ten seconds for it.
        CymeVel.My.MyProject.Forms.Processing.Button3.PerformClick()

        For i As Integer = 1 To 100
            If File.Exists(log) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The folder line comes first, then the one image by its file name alone.
        Assert.Equal({"Folder: " & OutDir, "a.jpg"}, File.ReadAllLines(log))
    End Sub
End Class
