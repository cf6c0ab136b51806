' Jobs 3, 21, 22 and 23: listing a folder, Quick Convert and the command line, which reach files
' through the kernel32 stand-in.
Public Class ListingTests
    Inherits AppTest

    <Fact>
    Public Sub TypingAFolderCountsItsImagesAndCheckBox1AddsSubfolders()
        MakeImage("in/a.jpg", 8, 8, Color.Red)
        MakeImage("in/b.PNG", 8, 8, Color.Red)
        ' Matched by the .TIF search only (not by .TIFF), so counted once.
        MakeImage("in/e.tif", 8, 8, Color.Red)
        MakeImage("in/sub/c.bmp", 8, 8, Color.Red)
        ' In the top folder only a.jpg, b.PNG and e.tif count: the upper-case extension is still
        ' matched and notes.txt is ignored. sub/c.bmp waits for CheckBox1.
        File.WriteAllText(Path.Combine(Root, "in", "notes.txt"), "")
        Dim main As CymeVel.PM_Main = StartMain()

        TypeFolder(main, InDir)
        Assert.Equal("Convert 3 images", main.Button5.Text)
        Assert.True(main.Button5.Enabled)

        ' Every search closes the folder it opened.
        Dim openHandles As Integer = Directory.GetFileSystemEntries("/proc/self/fd").Length
        main.CheckBox1.Checked = True
        Settle(main)
        Assert.Equal("Convert 4 images", main.Button5.Text)
        Assert.Equal(openHandles, Directory.GetFileSystemEntries("/proc/self/fd").Length)

        ' A folder that does not exist lists nothing, and the button is disabled.
        TypeFolder(main, Path.Combine(Root, "missing"))
        Assert.Equal("Convert 0 images", main.Button5.Text)
        Assert.False(main.Button5.Enabled)
    End Sub

    <Fact>
    Public Sub QuickConvertDropOfAFolderConvertsIntoTheChosenFolderKeepingSubfolders()
        MakeImage("drop/top.jpg", 40, 30, Color.Red)
        MakeImage("drop/deep/b.png", 20, 10, Color.Blue)
        Dim main As CymeVel.PM_Main = StartMain()
        main.ComboBox3.SelectedItem = "(*) Half size :: 50%"
        ' QC_SelectedPath is the target folder for Quick Convert, and the 50% profile chosen on
        ' the main window applies to its drops.
        main.QC_SelectedPath = Path.Combine(Root, "qc")
        ' ButtonQCM swaps the main window for the Quick Convert window.
        main.ButtonQCM.PerformClick()
        Dim qc As CymeVel.QuickConvert = CymeVel.My.MyProject.Forms.QuickConvert
        Assert.True(qc.Visible)
        Assert.False(main.Visible)

        ' A dropped folder is recreated by name under the target, so drop/top.jpg lands as
        ' qc/drop/top.jpg, halved from 40x30 to 20x15.
        Dim drop As New DataObject(DataFormats.FileDrop, {Path.Combine(Root, "drop")})
        Answering(Sub() Raise(qc.PictureBox1, "OnDragDrop", New DragEventArgs(drop, 0, 0, 0, DragDropEffects.All, DragDropEffects.All)))

        Using b As New Bitmap(Path.Combine(Root, "qc", "drop", "top.jpg"))
            Assert.Equal(New Size(20, 15), b.Size)
        End Using
        Assert.True(File.Exists(Path.Combine(Root, "qc", "drop", "deep", "b.png")))
        ' Single needs exactly one message, and that message must name the target folder.
        Assert.Contains(Path.Combine(Root, "qc"), Messages.Single())

        ' A file after a metafile keeps its own name and format, and so does a PNG in a folder
        ' named like an image.
        MakeWmf("two/d.wmf")
        MakeImage("two/e.jpg", 8, 8, Color.Red)
        MakeImage("two/pics.jpg/f.png", 8, 8, Color.Red)
        drop = New DataObject(DataFormats.FileDrop, {Path.Combine(Root, "two", "d.wmf"), Path.Combine(Root, "two", "e.jpg"), Path.Combine(Root, "two", "pics.jpg")})
        Answering(Sub() Raise(qc.PictureBox1, "OnDragDrop", New DragEventArgs(drop, 0, 0, 0, DragDropEffects.All, DragDropEffects.All)))
        ' AllDirectories is needed because f.png lands in a subfolder of the target, and Single
        ' fails if more than one f.png was written.
        Dim written As String() = Directory.GetFiles(Path.Combine(Root, "qc"), "*", SearchOption.AllDirectories)
        Assert.Contains("e.jpg", written.Select(Function(f) Path.GetFileName(f)))
        Using b As New Bitmap(written.Single(Function(f) Path.GetFileName(f) = "f.png"))
            ' f.png stays PNG although its folder's name ends in .jpg.
            Assert.Equal(Imaging.ImageFormat.Png, b.RawFormat)
        End Using
    End Sub

    <Fact>
    Public Sub CommandLineConvertsWithoutTheWindowAndExits()
        MakeImage("in/a.jpg", 40, 30, Color.Red)
        ' P=50 resizes by percentage, so 40x30 becomes 20x15.
        Dim p As Process = RunProgram("/IN=" & InDir & ";", "/OUT=" & OutDir & ";", "/CONVERT:P=50;")
        ' The program must have ended on its own once the conversion was done.
        Assert.True(p.HasExited)
        Using b As New Bitmap(Path.Combine(OutDir, "a.jpg"))
            Assert.Equal(New Size(20, 15), b.Size)
        End Using

        ' W=64@H=48 sets both sides, giving exactly 64x48, and the earlier a.jpg in OutDir is
        ' written over.
        RunProgram("/IN=" & InDir & ";", "/OUT=" & OutDir & ";", "/CONVERT:W=64@H=48;")
        Using b As New Bitmap(Path.Combine(OutDir, "a.jpg"))
            Assert.Equal(New Size(64, 48), b.Size)
        End Using

        ' Options written in lower case.
        RunProgram("/in=" & InDir & ";", "/out=" & Path.Combine(Root, "lower") & ";", "/convert:p=50;")
        Using b As New Bitmap(Path.Combine(Root, "lower", "a.jpg"))
            Assert.Equal(New Size(20, 15), b.Size)
        End Using

        ' Sizes given without their "@" second part.
        RunProgram("/IN=" & InDir & ";", "/OUT=" & Path.Combine(Root, "one") & ";", "/CONVERT:W=64;", "/PX:W=8;")
        Assert.True(File.Exists(Path.Combine(Root, "one", "a.jpg")))
    End Sub

    <Fact>
    Public Sub DirectoryOptionFillsTheInputFolder()
        Directory.CreateDirectory(InDir)
        ' /DIRECTORY only fills the input folder; unlike /IN with /CONVERT, it leaves the window
        ' open.
        Dim main As CymeVel.PM_Main = StartMain("/DIRECTORY=" & InDir)
        Settle(main)
        ' Trim allows for spaces around the folder in the text box.
        Assert.Equal(InDir, main.TextBox1.Text.Trim())
        Assert.True(main.Visible)

        CymeVel.My.MyProject.Forms.PM_Main = Nothing
        main = StartMain("/directory=" & InDir)
        Settle(main)
        Assert.Equal(InDir, main.TextBox1.Text.Trim())
    End Sub

    <Fact>
    Public Sub ReloadOptionRestoresThePreviousSettings()
        ' With nothing saved yet there is no folder to restore.
        Assert.Equal("", StartMain("/RELOAD").TextBox1.Text)
        CymeVel.My.MyProject.Forms.PM_Main = Nothing

        ' Saved settings are key=value pairs joined by "*": tb1 and tb2 are the two folders,
        ' combo3 is the profile index and check7 is CheckBox7.
        CymeVel.My.MySettings.Default.PreviousPaths = "tb1=" & Root & "*tb2=" & OutDir
        CymeVel.My.MySettings.Default.PreviousProfile = "combo3=8"
        CymeVel.My.MySettings.Default.PreviousConversionSettings = "check7*"
        ' This file sits in Root, the restored input folder, and it is the one image counted
        ' below.
        MakeImage("a.jpg", 8, 8, Color.Red)
        Dim main As CymeVel.PM_Main = StartMain("/RELOAD")
        Settle(main)
        Assert.Equal(Root, main.TextBox1.Text)
        Assert.Equal(OutDir, main.TextBox2.Text)
        Assert.Equal(8, main.ComboBox3.SelectedIndex)
        Assert.True(main.CheckBox7.Checked)
        ' The restored folder is listed, as typing it would.
        Assert.Equal("Convert 1 images", main.Button5.Text)
    End Sub

    <Fact>
    Public Sub ADateOfTheWrongFormShowsItsMessageAndEndsTheStart()
        Dim thrown As Exception = Nothing
        ' Any exception that escapes to the application thread is captured here, so the test can
        ' prove that none does.
        Dim handler As Threading.ThreadExceptionEventHandler = Sub(s, e) thrown = e.Exception
        AddHandler Application.ThreadException, handler
        ' "1:1:2030" has three parts where the message asks for six.
        Answering(Sub() StartMain("/IN=" & InDir & ";", "/OUT=" & OutDir & ";", "/CONVERT:P=50;", "/DT=1:1:2030;"))
        RemoveHandler Application.ThreadException, handler
        Assert.Contains("dd:mm:yyyy:hh:mm:ss", Messages.Single())
        ' The bad date ends the start with a message, not with an unhandled exception.
        Assert.Null(thrown)
    End Sub

    <Fact>
    Public Sub ADateOptionIsReadDayFirst()
        File.SetLastWriteTime(MakeImage("in/old.jpg", 8, 8, Color.Red), New DateTime(2022, 6, 1))
        File.SetLastWriteTime(MakeImage("in/new.jpg", 8, 8, Color.Red), New DateTime(2022, 6, 20))
        ' Read day first, 13:06 falls between the two files' write times, so only new.jpg passes
        ' the date filter. Read month first, 13 would be no month.
        RunProgram("/IN=" & InDir & ";", "/OUT=" & OutDir & ";", "/CONVERT:NO;", "/DT=13:06:2022:00:00:00;")
        Assert.Equal({"new.jpg"}, Directory.GetFiles(OutDir).Select(Function(f) Path.GetFileName(f)))
    End Sub

    <Fact>
    Public Sub AnUnknownOptionShowsTheUsageMessageAndExits()
        Dim main As CymeVel.PM_Main = Nothing
        Answering(Sub() main = StartMain("/BOGUS"))
        Assert.Contains("Incorrect command line usage", Messages.Single())
        ' Or evaluates both sides, and either a disposed or a hidden window counts as the start
        ' having ended.
        Assert.True(main.IsDisposed Or Not main.Visible)
    End Sub
End Class
