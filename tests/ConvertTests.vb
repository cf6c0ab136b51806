Imports System.Drawing.Imaging

' Jobs 7 to 11: converting the listed images with Button5, and what the Processing window shows.
Public Class ConvertTests
    Inherits AppTest

    ' The names of the files in the output folder, in order.
    Private Function Outputs() As String()
        ' Only the top level of OutDir is listed, so files written into subfolders never appear
        ' here, and GetFiles throws if OutDir is missing. Sorting lets the result be compared with
        ' the literal name arrays the tests expect.
        Return Directory.GetFiles(OutDir).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
    End Function

    Private Shared Function SizeOf(file As String) As Size
        ' The Bitmap is disposed before returning, which releases the file so that a later run in
        ' the same test can write over it.
        Using b As New Bitmap(file)
            Return b.Size
        End Using
    End Function

    <Fact>
    Public Sub ConvertKeepsFolderLayoutAndDatesResizedByTheProfile()
        Dim a As String = MakeImage("in/a.jpg", 40, 30, Color.Red)
        MakeImage("in/trip/b.png", 20, 10, Color.Blue)
        File.SetLastWriteTime(a, New DateTime(2020, 5, 6, 7, 8, 9))
        Dim main As CymeVel.PM_Main = Ready("(*) Half size :: 50%", subfolders:=True)
        ' The count of 2 includes trip/b.png only because Ready was asked for subfolders.
        Assert.Equal("Convert 2 images", main.Button5.Text)

        main.Button5.PerformClick()

        ' The 50% profile halves each side: 40x30 becomes 20x15, and 20x10 becomes 10x5 inside a
        ' trip folder that is recreated under OutDir.
        Assert.Equal(New Size(20, 15), SizeOf(Path.Combine(OutDir, "a.jpg")))
        Assert.Equal(New Size(10, 5), SizeOf(Path.Combine(OutDir, "trip", "b.png")))
        ' The output carries the source's last write time, which was set to a fixed value before
        ' the run.
        Assert.Equal(New DateTime(2020, 5, 6, 7, 8, 9), File.GetLastWriteTime(Path.Combine(OutDir, "a.jpg")))
        Dim p As CymeVel.Processing = CymeVel.My.MyProject.Forms.Processing
        ' Label23 shows the images converted and Label33 those skipped or failed, as the exclusion
        ' and error-log tests below also expect.
        Assert.Equal("2", p.Label23.Text)
        Assert.Equal("0", p.Label33.Text)
        ' After a finished run the after-run buttons show. Button11, which the cancel test clicks,
        ' and PictureBox3 are hidden.
        Assert.True(p.Button1.Visible And p.Button2.Visible And p.Button3.Visible And p.Button8.Visible)
        Assert.False(p.Button11.Visible Or p.PictureBox3.Visible)
        ' Form1_msg2 is the finishing message; a cancelled run ends on Form1_msg7 instead.
        Assert.Equal(main.Form1_msg2, p.Label1.Text)
        ' One new path is recorded per written image.
        Assert.Equal(2, main.FileListArrayToNewPath.Length)
    End Sub

    <Fact>
    Public Sub WithoutAnOutputFolderItAsksForOneAndConvertsNothing()
        MakeImage("in/a.jpg", 8, 8, Color.Red)
        Dim main As CymeVel.PM_Main = Ready("No resize")
        ' With the output folder empty and overwrite off, the run must stop. The overwrite test
        ' below also clears this box, but it checks CheckBox2 and goes ahead.
        main.TextBox2.Text = ""

        Answering(Sub() main.Button5.PerformClick())

        ' Single fails unless exactly one message was shown, and that message must be Form1_msg1.
        Assert.Equal(main.Form1_msg1, Messages.Single())
        Assert.False(CymeVel.My.MyProject.Forms.Processing.Visible)
    End Sub

    <Fact>
    Public Sub EffectAndRotationShowInTheOutput()
        MakeImage("in/a.png", 40, 20, Color.Red)
        Dim main As CymeVel.PM_Main = Ready("No resize")
        main.Effect_CheckBox3.Checked = True
        main.Rotate_CheckBox1.Checked = True

        main.Button5.PerformClick()

        Using b As New Bitmap(Path.Combine(OutDir, "a.png"))
            ' The 40x20 source comes out 20x40, so the rotation turned it a quarter turn.
            Assert.Equal(New Size(20, 40), b.Size)
            ' Point (10, 20) is the middle of the rotated image; equal red, green and blue there
            ' mean the effect left a grey.
            Dim c As Color = b.GetPixel(10, 20)
            Assert.Equal(c.R, c.G)
            Assert.Equal(c.G, c.B)
        End Using
    End Sub

    <Fact>
    Public Sub FlipsMirrorTheOutputWithAndWithoutResize()
        ' Left half red, right half blue, bottom right quarter green.
        Using b As New Bitmap(40, 20)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.Red)
                g.FillRectangle(Brushes.Blue, 20, 0, 20, 20)
                g.FillRectangle(Brushes.Lime, 20, 10, 20, 10)
            End Using
            ' Bitmap.Save does not create folders, so InDir is made first. PNG is lossless, which
            ' keeps the exact colour comparisons below valid.
            Directory.CreateDirectory(InDir)
            b.Save(Path.Combine(InDir, "a.png"), ImageFormat.Png)
        End Using
        Dim main As CymeVel.PM_Main = Ready("No resize")
        main.Rotate_CheckBox4.Checked = True
        main.Button5.PerformClick()
        Using b As New Bitmap(Path.Combine(OutDir, "a.png"))
            ' Mirrored left to right, the blue top-right quarter moves to the top left and lime to
            ' the bottom left, so (5, 5) turns blue and (5, 15) lime.
            Assert.Equal(Color.Blue.ToArgb(), b.GetPixel(5, 5).ToArgb())
            Assert.Equal(Color.Lime.ToArgb(), b.GetPixel(5, 15).ToArgb())
        End Using

        ' The mirror is turned off first so that the second run applies only CheckBox5's flip.
        main.Rotate_CheckBox4.Checked = False
        main.Rotate_CheckBox5.Checked = True
        main.ComboBox3.SelectedItem = "(*) Half size :: 50%"
        main.Button5.PerformClick()
        Using b As New Bitmap(Path.Combine(OutDir, "a.png"))
            ' Halved, 40x20 becomes 20x10, and the right half then spans x 10 to 19. Flipped top
            ' to bottom, lime fills rows 0 to 4 there and blue fills rows 5 to 9, matching (15, 2)
            ' and (15, 7).
            Assert.Equal(New Size(20, 10), b.Size)
            Assert.Equal(Color.Lime.ToArgb(), b.GetPixel(15, 2).ToArgb())
            Assert.Equal(Color.Blue.ToArgb(), b.GetPixel(15, 7).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub OneFormatForAllGivesEveryOutputThatFormat()
        MakeImage("in/a.jpg", 8, 8, Color.Red)
        MakeImage("in/b.bmp", 8, 8, Color.Blue)
        Dim main As CymeVel.PM_Main = Ready("No resize")
        main.CheckBox3.Checked = True
        main.ComboBox2.SelectedItem = "PNG"

        main.Button5.PerformClick()

        ' Both the JPEG and the BMP are renamed to .png in lower case, unlike the upper-case
        ' extension the Formats tab gives in the TGA and WMF tests.
        Assert.Equal({"a.png", "b.png"}, Outputs())
        Using b As New Bitmap(Path.Combine(OutDir, "b.png"))
            ' RawFormat proves the file was encoded as PNG and not only renamed.
            Assert.Equal(ImageFormat.Png, b.RawFormat)
        End Using
    End Sub

    <Fact>
    Public Sub ExclusionsSkipWhatTheyShouldAndTheCountsSaySo()
        MakeImage("in/big.bmp", 100, 100, Color.Red)
        Dim small As String = MakeImage("in/small.png", 10, 10, Color.Blue)
        Dim main As CymeVel.PM_Main = Ready("No resize")
        Dim p As CymeVel.Processing = CymeVel.My.MyProject.Forms.Processing

        ' With CheckBox9 and limits of 50, the 10x10 image is skipped and the 100x100 one is
        ' converted.
        main.CheckBox9.Checked = True
        main.TextBox3.Text = "50"
        main.TextBox4.Text = "50"
        main.Button5.PerformClick()
        Assert.Equal({"big.bmp"}, Outputs())
        Assert.Equal("1", p.Label33.Text)
        ' Each exclusion is turned off before the next is tried, so that only one filter acts per
        ' run.
        main.CheckBox9.Checked = False

        ' OutDir is removed so that Outputs lists only what the next run writes.
        Directory.Delete(OutDir, True)
        main.CheckBox10.Checked = True
        ' A limit of 5 under CheckBox10 again leaves out small.png alone, and the two labels show
        ' one converted and one skipped.
        main.TextBox10.Text = "5"
        main.Button5.PerformClick()
        Assert.Equal({"big.bmp"}, Outputs())
        Assert.Equal("1", p.Label23.Text)
        Assert.Equal("1", p.Label33.Text)
        main.CheckBox10.Checked = False

        Directory.Delete(OutDir, True)
        ' small.png gets a write time earlier than the picker's value, so the date filter leaves
        ' it out.
        File.SetLastWriteTime(small, New DateTime(2001, 1, 1))
        main.CheckBox5.Checked = True
        main.DateTimePicker1.Value = New DateTime(2010, 1, 1)
        main.Button5.PerformClick()
        Assert.Equal({"big.bmp"}, Outputs())
        Assert.Equal("1", p.Label33.Text)
    End Sub

    <Fact>
    Public Sub SimulationWritesNothing()
        MakeImage("in/a.jpg", 8, 8, Color.Red)
        ' Named .tif, it is written as TIFF, through FreeImage.
        MakeImage("in/b.tif", 8, 8, Color.Red)
        Dim main As CymeVel.PM_Main = Ready("No resize")
        ' Simulation still goes through both images and counts them as converted, but writes no
        ' file; b.tif holds the FreeImage path to the same rule.
        main.CheckBox_Simulation.Checked = True

        main.Button5.PerformClick()

        Assert.Empty(Directory.GetFiles(OutDir))
        Assert.Equal("2", CymeVel.My.MyProject.Forms.Processing.Label23.Text)
    End Sub

    <Fact>
    Public Sub OverwriteReplacesTheOriginals()
        Dim a As String = MakeImage("in/a.png", 40, 20, Color.Red)
        File.SetLastWriteTime(a, New DateTime(2020, 5, 6, 7, 8, 9))
        Dim main As CymeVel.PM_Main = Ready("(*) Half size :: 50%")
        main.TextBox2.Text = ""
        ' With overwrite on, an empty output folder is accepted and each source is replaced in
        ' place.
        main.CheckBox2.Checked = True

        main.Button5.PerformClick()

        ' The 40x20 source itself is now 20x10 and still has its old write time, and no output
        ' folder was made.
        Assert.Equal(New Size(20, 10), SizeOf(a))
        Assert.Equal(New DateTime(2020, 5, 6, 7, 8, 9), File.GetLastWriteTime(a))
        Assert.False(Directory.Exists(OutDir))
    End Sub

    <Fact>
    Public Sub TiffOutputUsesTheChosenCompression()
        MakeImage("in/a.png", 16, 16, Color.Red)
        Dim main As CymeVel.PM_Main = Ready("No resize")
        ' Item 1 of ComboBox5 is the compression that the tag check below expects to read as 5.
        main.ComboBox5.SelectedIndex = 1
        main.CheckBox3.Checked = True
        main.ComboBox2.SelectedItem = "TIF"

        main.Button5.PerformClick()

        ' Tag 259 (Compression) is 5 for LZW.
        Using b As New Bitmap(Path.Combine(OutDir, "a.tif"))
            ' The tag's value is raw bytes; its first two are read as a 16-bit number in the
            ' machine's byte order.
            Assert.Equal(5, BitConverter.ToInt16(b.GetPropertyItem(259).Value, 0))
        End Using
        ' The recorded path is turned to forward slashes before it is compared with Path.Combine's
        ' result, and the single entry shows that one file was written.
        Assert.Equal({Path.Combine(OutDir, "a.tif")}, main.FileListArrayToNewPath.Select(Function(f) f.Replace("\", "/")))
    End Sub

    <Fact>
    Public Sub NoResizeWritesTiffAndPaletteInputsAsTiff()
        ' Encoded as TIFF just as they were read, these end the program or give an empty file.
        MakeImage("in/a.tif", 16, 8, Color.Red)
        MakeImage("in/b.gif", 16, 8, Color.Blue)

        ' The program runs in its own process with command-line options only, converting without
        ' resize and writing TIFF.
        Dim p As Process = RunProgram("/IN=" & InDir & ";", "/OUT=" & OutDir & ";", "/CONVERT:NO;", "/C=TIF;")

        ' An exit code of 0 means the process ended normally, and both outputs keep their 16x8
        ' size.
        Assert.Equal(0, p.ExitCode)
        Assert.Equal(New Size(16, 8), SizeOf(Path.Combine(OutDir, "a.tif")))
        Assert.Equal(New Size(16, 8), SizeOf(Path.Combine(OutDir, "b.tif")))
    End Sub

    ' An uncompressed 2 x 1 true-colour TGA, stored top row first: a red and a green pixel.
    Private Sub MakeTga()
        ' WriteAllBytes does not create folders, so InDir is made first.
        Directory.CreateDirectory(InDir)
        File.WriteAllBytes(Path.Combine(InDir, "c.tga"), {0, 0, 2, 0, 0, 0, 0, 0, 0, 0, 0, 0, 2, 0, 1, 0, 24, 32, 0, 0, 255, 0, 255, 0})
    End Sub

    <Fact>
    Public Sub TgaInputComesOutInTheFormatsTabFormat()
        MakeTga()
        Dim main As CymeVel.PM_Main = StartMain()
        ' The output format is set on the Formats tab, so that tab is opened to pick BMP, and the
        ' Resize tab is reopened before the folder is typed.
        main.ButtonTab3.PerformClick()
        main.Formats_ComboBox4.SelectedItem = "BMP"
        main.ButtonTab1.PerformClick()
        main.ComboBox3.SelectedItem = "No resize"
        TypeFolder(main, InDir)
        main.TextBox2.Text = OutDir

        main.Button5.PerformClick()

        ' The extension is written as the combo box item reads, in capitals.
        Using b As New Bitmap(Path.Combine(OutDir, "c.BMP"))
            Assert.Equal(ImageFormat.Bmp, b.RawFormat)
            ' Checking both pixels catches swapped red and blue channels or a row read in the
            ' wrong direction.
            Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), b.GetPixel(0, 0).ToArgb())
            Assert.Equal(Color.FromArgb(0, 255, 0).ToArgb(), b.GetPixel(1, 0).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub AnUnreadableFileLandsInTheErrorLogWhichClearRemoves()
        MakeImage("in/good.jpg", 8, 8, Color.Red)
        Directory.CreateDirectory(InDir)
        ' Text saved as .png cannot be decoded, so this file fails while good.jpg converts.
        File.WriteAllText(Path.Combine(InDir, "broken.png"), "not an image")
        Dim main As CymeVel.PM_Main = Ready("No resize")
        ' Deleting the log first means anything found in it came from this run.
        File.Delete(main.errorlog)

        main.Button5.PerformClick()

        Assert.Equal("1", CymeVel.My.MyProject.Forms.Processing.Label33.Text)
        Assert.Contains("broken.png", File.ReadAllText(main.errorlog))
        ' PictureBox22 is shown after the failing run; it is the same picture the About test
        ' clicks to open errorlog.html.
        Assert.True(main.PictureBox22.Visible)
        main.ButtonTab3.PerformClick()
        main.ErrorLog_ButtonClear.PerformClick()
        ' The clear button deletes the log file outright.
        Assert.False(File.Exists(main.errorlog))
        main.Button5.PerformClick()
        ' broken.png still fails, so the next run writes the log again as HTML.
        Assert.Contains("<table", File.ReadAllText(main.errorlog))
    End Sub

    <Fact>
    Public Sub CancelStopsTheRunEarly()
        ' Thirty images give the run enough work for a cancel to land partway through.
        For i As Integer = 1 To 30
            MakeImage("in/" & i & ".png", 64, 64, Color.Red)
        Next
        Dim main As CymeVel.PM_Main = Ready("No resize")
        Dim p As CymeVel.Processing = CymeVel.My.MyProject.Forms.Processing
        ' This timer's Tick runs on the window thread, so the click reaches Button11 only if the
        ' batch processes window messages while it works.
        Using t As New Timer With {.Interval = 1}
            AddHandler t.Tick, Sub() p.Button11.PerformClick()
            t.Start()
            main.Button5.PerformClick()
        End Using

        ' At least one image was written before the cancel took effect, and at least one was not.
        Assert.InRange(Directory.GetFiles(OutDir).Length, 1, 29)
        ' After a cancel, Form1_msg7 replaces the finishing message Form1_msg2.
        Assert.Equal(main.Form1_msg7, p.Label1.Text)
    End Sub

    <Fact>
    Public Sub KeepExifConvertsEveryReadableImageAndLogsTheRest()
        ' Mono's GDI+ keeps no metadata, so what is checked is that the run converts and goes on:
        ' a FreeImage input first, then a PNG with property items resized, and a broken file.
        MakeTga()
        Dim main As CymeVel.PM_Main = Ready("No resize")
        main.CheckBox4.Checked = True
        File.Delete(main.errorlog)
        main.Button5.PerformClick()
        ' The single TGA counts as converted with CheckBox4 on.
        Assert.Equal("1", CymeVel.My.MyProject.Forms.Processing.Label23.Text)

        ' The TGA is removed and TypeFolder is called again, so the second run lists only a.png
        ' and broken.jpg.
        File.Delete(Path.Combine(InDir, "c.tga"))
        MakeImage("in/a.png", 16, 16, Color.Red)
        File.WriteAllText(Path.Combine(InDir, "broken.jpg"), "not an image")
        TypeFolder(main, InDir)
        main.ComboBox3.SelectedItem = "(*) Half size :: 50%"
        main.Button5.PerformClick()

        ' Halved, 16x16 becomes 8x8, and the broken file is the one failure counted and logged.
        Assert.Equal(New Size(8, 8), SizeOf(Path.Combine(OutDir, "a.png")))
        Assert.Equal("1", CymeVel.My.MyProject.Forms.Processing.Label33.Text)
        Assert.Contains("broken.jpg", File.ReadAllText(main.errorlog))
    End Sub

    <Fact>
    Public Sub WmfInputComesOutInTheFormatsTabFormat()
        MakeWmf("in/d.wmf")
        Dim main As CymeVel.PM_Main = Ready("No resize")

        main.Button5.PerformClick()

        ' The name and format come from the Formats tab, whose default is PNG, as the tab test
        ' checks. 100x50 is the size the metafile from MakeWmf renders to.
        Using b As New Bitmap(Path.Combine(OutDir, "d.PNG"))
            Assert.Equal(ImageFormat.Png, b.RawFormat)
            Assert.Equal(New Size(100, 50), b.Size)
        End Using
    End Sub
End Class
