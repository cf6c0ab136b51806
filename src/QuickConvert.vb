' Converts dropped image files and folders in a batch into an output folder, rebuilding their
' sub-folder layout under that folder. A drop on PictureBox1 fills QC_FilePath. BuildFileList then
' expands it into AllFiles and basedir, calling GetList for each dropped folder. ConvertImages
' walks AllFiles, loading, rescaling and saving each image through shared PM_Main state (dib, img,
' SaveUsingFreeImageLibrary, FileExtToUse, QC_SelectedPath). Application.DoEvents calls keep the
' form responsive, so the PictureBox2 cancel click is seen between files. The borderless window is
' moved by dragging PictureBox3.
Imports FreeImageAPI
Public Class QuickConvert

    ''' <summary>
    ''' Set to 1 from mouse down to mouse up on PictureBox3. MyX and MyY keep the pointer position
    ''' at the press, so the form keeps the same offset under the pointer while it is dragged.
    ''' </summary>
    Dim isMouseDown As Integer
    Dim MyX As Integer
    Dim MyY As Integer
    ''' <summary>
    ''' Every file to convert, in the order ConvertImages processes them. Filled only by
    ''' BuildFileList.
    ''' </summary>
    Dim AllFiles() As String
    ''' <summary>
    ''' The dropped item being examined. GetList reads it as the folder to search, so it must be set
    ''' before GetList is called.
    ''' </summary>
    Dim FilePathToUse As String
    Public imgquickconvert As Integer
    ''' <summary>
    ''' 1 when the current dropped path contains one of the extensions in
    ''' PM_Main.FileTypesToConvert.
    ''' </summary>
    Public IsFile As Integer = 0
    ''' <summary>
    ''' Set to 1 by the PictureBox2 click and tested at the top of each file in ConvertImages.
    ''' cancelprocessingmsgbox is 1 only when a run stopped that way, which selects the cancel
    ''' message after skipover.
    ''' </summary>
    Dim cancelprocessing As Integer = 0
    Dim basedir As String
    Dim cancelprocessingmsgbox As Integer = 0
    ''' <summary>
    ''' Public, so other code can fill it before calling BuildFileList and ConvertImages, as the
    ''' drop handler does.
    ''' </summary>
    Public QC_FilePath() As String

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Set in code so that the DragEnter and DragDrop handlers on PictureBox1 receive events.
        Me.PictureBox1.AllowDrop = True
    End Sub

    Private Sub QuickConvert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FolderBrowserDialog1.Description = PM_Main.Form1_lb15
        Button1.Image = ImageList1.Images(0)
        Button1.ForeColor = Color.White
        Button2.Image = ImageList1.Images(0)
        Button2.ForeColor = Color.White
        Dim width As Integer
        Dim height As Integer

        width = Screen.PrimaryScreen.Bounds.Width
        height = Screen.PrimaryScreen.Bounds.Height

        ' Places the form near the bottom-right of the primary screen. For example, on a 1920x1080
        ' screen a 300x200 form lands at (1600, 830).
        Me.Location = New Point(width - Me.Width - 20, height - Me.Height - 50)
        ' With PictureBox3 as parent, these controls' transparent areas show PictureBox3 instead
        ' of the form background.
        PictureBox1.Parent = PictureBox3
        PictureBox2.Parent = PictureBox3
        exitbox.Parent = PictureBox3
        Label2.Parent = PictureBox3

        cancelprocessing = 0
        cancelprocessingmsgbox = 0

        PictureBox2.Visible = False
        exitbox.Visible = True

    End Sub

    Private Sub PictureBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragDrop
        ' The file-drop data is an array of full paths, one per dropped file or folder.
        ' BuildFileList must run before ConvertImages, which reads AllFiles and basedir.
        QC_FilePath = e.Data.GetData(DataFormats.FileDrop, False)
        Call Me.BuildFileList()
        Call ConvertImages()
    End Sub

    ''' <summary>
    ''' Needs at least one entry in QC_FilePath. templist is grown with a spare empty slot at its
    ''' end, which the ReDim after the loop removes. For example, dropping a.tga and b.psd gives [a,
    ''' ""], then [a, b, ""], and finally [a, b]. If nothing matches, AllFiles ends up empty.
    ''' </summary>
    Public Sub BuildFileList()
        Dim templist(0) As String
        ReDim AllFiles(0)
        Dim i As Integer
        Dim extension As String
        Dim UpperFilePath As String
        basedir = ""

        Dim spltpath() As String
        ' basedir is the parent of the first dropped item, without a trailing backslash. For
        ' example, "C:\Photos\Trip" gives "C:\Photos". ConvertImages cuts every source folder at
        ' basedir to rebuild the structure.
        ' The paths are taken apart at "\" as Windows gives them, so other systems' "/" becomes "\".
        For i = 0 To QC_FilePath.Length - 1
            QC_FilePath(i) = QC_FilePath(i).Replace(IO.Path.DirectorySeparatorChar, "\")
        Next
        spltpath = Split(QC_FilePath(0), "\")
        Application.DoEvents()

        For i = 0 To spltpath.Length - 2
            basedir = basedir & spltpath(i) & "\"
        Next i
        ' Drops the trailing backslash added by the loop above.
        basedir = basedir.Substring(0, basedir.Length - 1)


        For i = 0 To QC_FilePath.Length - 1
            IsFile = 0
            FilePathToUse = QC_FilePath(i)
            Application.DoEvents()

            UpperFilePath = UCase(FilePathToUse)

            For Each extension In PM_Main.FileTypesToConvert
                Application.DoEvents()
                ' Matches the extension anywhere in the upper-cased path, not only at its end.
                If InStr(UpperFilePath, extension) <> 0 Then
                    IsFile = 1
                    Exit For
                End If
            Next

            ' The directory test keeps a folder whose name contains an extension from being listed
            ' as a single file.
            If IsFile = 1 And Not IO.Directory.Exists(FilePathToUse) Then
                templist(templist.Length - 1) = FilePathToUse
                ReDim Preserve templist(templist.Length)

            ElseIf IO.Directory.Exists(FilePathToUse) Then
                Dim DirList() As String
                DirList = GetList()

                Dim oldlength As Integer
                ' oldlength is where the folder's files are copied: 0 while the list is still its
                ' single empty slot, otherwise its last slot.
                If templist.Length = 1 Then
                    If templist(0) = vbNullString Then
                        oldlength = 0
                    Else
                        oldlength = 1
                    End If
                Else
                    oldlength = templist.Length - 1
                End If
                ReDim Preserve templist(templist.Length + DirList.Length - 1)
                DirList.CopyTo(templist, oldlength)
            End If
        Next

        ReDim Preserve templist(templist.Length - 2)
        ReDim AllFiles(templist.Length - 1)
        templist.CopyTo(AllFiles, 0)
        ' Paths that came from Directory.GetFiles through GetList get the same separator form as
        ' the dropped paths.
        For i = 0 To AllFiles.Length - 1
            AllFiles(i) = AllFiles(i).Replace(IO.Path.DirectorySeparatorChar, "\")
        Next

        Application.DoEvents()

    End Sub

    Private Sub PictureBox1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragEnter
        ' Accepting only file drops means DragDrop never fires for text or other data.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Cancel takes effect at the next file, because the loop checks the flag only before each
        ' file. The current file is still finished.
        cancelprocessing = 1
        exitbox.Visible = True
        PictureBox2.Visible = False

    End Sub
    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        isMouseDown = 1
        MyX = e.X
        MyY = e.Y
        Me.Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' The form follows the pointer minus the press offset. For example, with a press at (10, 5)
    ''' and the pointer now at screen point (500, 300), the form moves to (490, 295).
    ''' </summary>
    Private Sub PictureBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        Me.Cursor = Cursors.Hand
        If isMouseDown = 1 Then
            Dim nowps As New Point(e.X, e.Y)
            Dim scrp As Point = Me.PointToScreen(nowps)
            Me.Location = New Point(scrp.X - MyX, scrp.Y - MyY)
        End If
    End Sub

    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        isMouseDown = 0
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs one full recursive listing of FilePathToUse per extension, so results come grouped by
    ''' extension in FileTypesToConvert order. Like BuildFileList, it keeps one spare slot at the
    ''' end. For example, two TGA files and one PSD file give [t1, t2, ""], then [t1, t2, p1, ""],
    ''' and 3 items are returned.
    ''' </summary>
    Public Function GetList()
        Dim j As Integer
        Dim alist(0) As String
        Dim extension As String
        Dim filelist(0) As String
        For Each extension In PM_Main.FileTypesToConvert

            ' Matched without regard to case, as Windows matches a pattern; elsewhere a pattern is exact.
            filelist = Array.FindAll(IO.Directory.GetFiles(FilePathToUse, "*", IO.SearchOption.AllDirectories), Function(f) UCase(f).EndsWith(UCase(extension)))
            If filelist.Length > 0 Then
                j = alist.Length
                ReDim Preserve alist(alist.Length + filelist.Length - 1)
                ' Copying at j - 1 starts on the spare slot, so no empty gap is left between
                ' groups.
                filelist.CopyTo(alist, j - 1)
            End If

        Next

        ' Removes the spare slot. With no matches the result is an empty array.
        ReDim Preserve alist(alist.Length - 2)
        Return alist
    End Function

    ''' <summary>
    ''' Needs AllFiles and basedir from BuildFileList. The output folder comes from
    ''' PM_Main.QC_SelectedPath, and the user is asked for it only when it is still empty.
    ''' </summary>
    Public Sub ConvertImages()

        imgquickconvert = 1

        cancelprocessing = 0
        cancelprocessingmsgbox = 0

        ProgressBar1.Value = 0
        PictureBox2.Visible = True
        exitbox.Visible = False
        Application.DoEvents()

        If PM_Main.QC_SelectedPath = vbNullString Then
            Application.DoEvents()
            FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                PM_Main.QC_SelectedPath = FolderBrowserDialog1.SelectedPath
                Application.DoEvents()
                Button1.Visible = False

            Else
                ' Dismissing the dialog skips every file. cancelprocessingmsgbox is still 0, so
                ' only the UI reset after skipover runs.
                GoTo skipover
            End If
        End If

        Application.DoEvents()
        ProgressBar1.Visible = True
        ' Maximum equals the file count, so the bar is full after the last file.
        ProgressBar1.Maximum = AllFiles.Length
        Application.DoEvents()

        For Each FileToConvert As String In AllFiles

            If cancelprocessing = 1 Then
                cancelprocessingmsgbox = 1
                GoTo skipover
            End If
            Application.DoEvents()
            Dim filename As String
            Dim BaseName As String
            Dim folderpath As String
            Dim folderpathsplit() As String

            ' The tests run in this order and the first extension found anywhere in the path wins.
            ' For example, "C:\Art.psd\wall.pcx" loads as PCX, because ".PCX" is tested before
            ' ".PSD".
            If InStr(UCase(FileToConvert), ".TGA") <> 0 Then
                PM_Main.dib = FreeImage.Load(FREE_IMAGE_FORMAT.FIF_TARGA, FileToConvert, FREE_IMAGE_LOAD_FLAGS.DEFAULT)
                PM_Main.img = FreeImage.GetBitmap(PM_Main.dib)
                PM_Main.SaveUsingFreeImageLibrary = 1
                PM_Main.FileExtToUse = ".TGA"

            ElseIf InStr(UCase(FileToConvert), ".TARGA") <> 0 Then
                PM_Main.dib = FreeImage.Load(FREE_IMAGE_FORMAT.FIF_TARGA, FileToConvert, FREE_IMAGE_LOAD_FLAGS.DEFAULT)
                PM_Main.img = FreeImage.GetBitmap(PM_Main.dib)
                PM_Main.SaveUsingFreeImageLibrary = 1
                PM_Main.FileExtToUse = ".TARGA"

            ElseIf InStr(UCase(FileToConvert), ".DDS") <> 0 Then
                PM_Main.dib = FreeImage.Load(FREE_IMAGE_FORMAT.FIF_DDS, FileToConvert, FREE_IMAGE_LOAD_FLAGS.DEFAULT)
                PM_Main.img = FreeImage.GetBitmap(PM_Main.dib)
                PM_Main.SaveUsingFreeImageLibrary = 1
                PM_Main.FileExtToUse = ".DDS"

            ElseIf InStr(UCase(FileToConvert), ".PCX") <> 0 Then
                PM_Main.dib = FreeImage.Load(FREE_IMAGE_FORMAT.FIF_PCX, FileToConvert, FREE_IMAGE_LOAD_FLAGS.DEFAULT)
                PM_Main.img = FreeImage.GetBitmap(PM_Main.dib)
                PM_Main.SaveUsingFreeImageLibrary = 1
                PM_Main.FileExtToUse = ".PCX"

            ElseIf InStr(UCase(FileToConvert), ".PSD") <> 0 Then
                PM_Main.dib = FreeImage.Load(FREE_IMAGE_FORMAT.FIF_PSD, FileToConvert, FREE_IMAGE_LOAD_FLAGS.DEFAULT)
                PM_Main.img = FreeImage.GetBitmap(PM_Main.dib)
                PM_Main.SaveUsingFreeImageLibrary = 1
                PM_Main.FileExtToUse = ".PSD"

            ElseIf InStr(UCase(FileToConvert), ".SRF") <> 0 Or _
                InStr(UCase(FileToConvert), ".SR2") <> 0 Or _
                InStr(UCase(FileToConvert), ".BAY") <> 0 Or _
                InStr(UCase(FileToConvert), ".CRW") <> 0 Or _
                InStr(UCase(FileToConvert), ".CR2") <> 0 Or _
                InStr(UCase(FileToConvert), ".DCS") <> 0 Or _
                InStr(UCase(FileToConvert), ".DCR") <> 0 Or _
                InStr(UCase(FileToConvert), ".DRF") <> 0 Or _
                InStr(UCase(FileToConvert), ".K25") <> 0 Or _
                InStr(UCase(FileToConvert), ".KDC") <> 0 Or _
                InStr(UCase(FileToConvert), ".ERF") <> 0 Or _
                InStr(UCase(FileToConvert), ".MRW") <> 0 Or _
                InStr(UCase(FileToConvert), ".NEF") <> 0 Or _
                InStr(UCase(FileToConvert), ".NRW") <> 0 Or _
                InStr(UCase(FileToConvert), ".ORF") <> 0 Or _
                InStr(UCase(FileToConvert), ".PTX") <> 0 Or _
                InStr(UCase(FileToConvert), ".PEF") <> 0 Or _
                InStr(UCase(FileToConvert), ".RAF") <> 0 Or _
                InStr(UCase(FileToConvert), ".RW2") <> 0 Or _
                InStr(UCase(FileToConvert), ".RAW") <> 0 Or _
                InStr(UCase(FileToConvert), ".RWL") <> 0 Or _
                InStr(UCase(FileToConvert), ".DNG") <> 0 Or _
                InStr(UCase(FileToConvert), ".ARW") <> 0 Then
                ' Every camera raw type uses the same load flag and the same ".RAW" marker. The
                ' save step therefore takes the real extension from the file name.
                PM_Main.dib = FreeImage.Load(FREE_IMAGE_FORMAT.FIF_RAW, FileToConvert, FREE_IMAGE_LOAD_FLAGS.RAW_DISPLAY)
                PM_Main.img = FreeImage.GetBitmap(PM_Main.dib)
                PM_Main.SaveUsingFreeImageLibrary = 1
                PM_Main.FileExtToUse = ".RAW"

            ElseIf InStr(UCase(FileToConvert), ".WBMP") <> 0 Then
                PM_Main.dib = FreeImage.Load(FREE_IMAGE_FORMAT.FIF_WBMP, FileToConvert, FREE_IMAGE_LOAD_FLAGS.DEFAULT)
                PM_Main.img = FreeImage.GetBitmap(PM_Main.dib)
                PM_Main.SaveUsingFreeImageLibrary = 1
                PM_Main.FileExtToUse = ".WBMP"

            Else
                ' Other formats are loaded by PM_Main.FromFile rather than FreeImage. WMF is
                ' tagged so it can be saved under Output_WMF; every other file keeps its own name.
                If InStr(UCase(FileToConvert), ".WMF") <> 0 Then PM_Main.FileExtToUse = ".WMF" Else PM_Main.FileExtToUse = ""
                Application.DoEvents()
                PM_Main.SaveUsingFreeImageLibrary = 0
                PM_Main.FromFile(FileToConvert)
            End If

            ' From here on, rescaling and saving work on PM_Main.img. The FreeImage handle is
            ' released once per file, and cleared so that a later file does not release it again.
            FreeImage.Unload(PM_Main.dib)
            PM_Main.dib.SetNull()
            Application.DoEvents()

            ' Resizing is skipped when ResizeNo is 1. Pixel-based resizing passes 0 instead of the
            ' scale factor.
            If PM_Main.ResizeNo <> 1 Then
                If PM_Main.ResizeByPixels = 1 Then
                    PM_Main.Rescale(0)
                Else
                    PM_Main.Rescale(PM_Main.scalefactor)
                End If
            End If
            Application.DoEvents()

            folderpath = PM_Main.GetFolderPath(FileToConvert)
            ' Element 1 is the part of the folder after basedir. For example, splitting
            ' "C:\Photos\Trip" at "C:\Photos" leaves "\Trip". The output path is QC_SelectedPath,
            ' that remainder and the file name, so CopyDirStructure creates those folders first.
            folderpathsplit = Split(folderpath, basedir)
            PM_Main.CopyDirStructure(PM_Main.QC_SelectedPath, folderpathsplit(1))
            Application.DoEvents()


            BaseName = PM_Main.FileNameOnly(FileToConvert)

            If PM_Main.SaveUsingFreeImageLibrary = 1 Then
                If PM_Main.FileExtToUse = ".DDS" Then
                    Dim TempName() As String
                    ' Splitting the upper-cased name at the extension and keeping piece 0 drops
                    ' the extension. ProperCase then restyles the name; for example, "wall
                    ' stone.dds" becomes "WALL STONE" and then "Wall Stone", before the Output_DDS
                    ' extension is added.
                    TempName = Split(UCase(BaseName), UCase(PM_Main.FileExtToUse))
                    PM_Main.ToFile(PM_Main.QC_SelectedPath & folderpathsplit(1) & StrConv(TempName(0), VbStrConv.ProperCase) & "." & My.Settings.Output_DDS)
                ElseIf PM_Main.FileExtToUse = ".PCX" Then
                    Dim TempName() As String
                    TempName = Split(UCase(BaseName), UCase(PM_Main.FileExtToUse))
                    PM_Main.ToFile(PM_Main.QC_SelectedPath & folderpathsplit(1) & StrConv(TempName(0), VbStrConv.ProperCase) & "." & My.Settings.Output_PCX)
                ElseIf PM_Main.FileExtToUse = ".PSD" Then
                    Dim TempName() As String
                    TempName = Split(UCase(BaseName), UCase(PM_Main.FileExtToUse))
                    PM_Main.ToFile(PM_Main.QC_SelectedPath & folderpathsplit(1) & StrConv(TempName(0), VbStrConv.ProperCase) & "." & My.Settings.Output_PSD)
                ElseIf PM_Main.FileExtToUse = ".TGA" Or PM_Main.FileExtToUse = ".TARGA" Then
                    Dim TempName() As String
                    TempName = Split(UCase(BaseName), UCase(PM_Main.FileExtToUse))
                    PM_Main.ToFile(PM_Main.QC_SelectedPath & folderpathsplit(1) & StrConv(TempName(0), VbStrConv.ProperCase) & "." & My.Settings.Output_TARGA)
                ElseIf PM_Main.FileExtToUse = ".WBMP" Then
                    Dim TempName() As String
                    TempName = Split(UCase(BaseName), UCase(PM_Main.FileExtToUse))
                    PM_Main.ToFile(PM_Main.QC_SelectedPath & folderpathsplit(1) & StrConv(TempName(0), VbStrConv.ProperCase) & "." & My.Settings.Output_WBMP)
                ElseIf PM_Main.FileExtToUse = ".RAW" Then
                    Dim ext As String
                    ext = PM_Main.FileExtOnly(BaseName)
                    Dim TempName() As String
                    ' Splits at the file's own extension, because FileExtToUse holds only the
                    ' ".RAW" group marker.
                    TempName = Split(UCase(BaseName), UCase(ext))
                    PM_Main.ToFile(PM_Main.QC_SelectedPath & folderpathsplit(1) & StrConv(TempName(0), VbStrConv.ProperCase) & "." & My.Settings.Output_RAW)
                Else
                    PM_Main.SaveUsingFreeImageLibrary = 0
                End If
            Else
                If PM_Main.FileExtToUse = ".WMF" Then
                    Dim TempName() As String
                    TempName = Split(UCase(BaseName), UCase(PM_Main.FileExtToUse))
                    PM_Main.ToFile(PM_Main.QC_SelectedPath & folderpathsplit(1) & StrConv(TempName(0), VbStrConv.ProperCase) & "." & My.Settings.Output_WMF)
                Else
                    ' Keeps the original name and extension.
                    PM_Main.ToFile(PM_Main.QC_SelectedPath & folderpathsplit(1) & BaseName)
                End If
            End If

            Application.DoEvents()
            ProgressBar1.Value = ProgressBar1.Value + 1
            Application.DoEvents()

        Next
        Application.DoEvents()
        ProgressBar1.Visible = False
        Me.Refresh()
        Application.DoEvents()
        ' Clearing cancelprocessingmsgbox means that falling through to skipover shows only this
        ' completion message.
        MessageBox.Show(PM_Main.QuickConvert_msg1 & " " & PM_Main.QC_SelectedPath, PM_Main.MsgBoxTitle, MessageBoxButtons.OK)
        cancelprocessingmsgbox = 0
        PictureBox2.Visible = False
        exitbox.Visible = True
' Reached after the last file, after a cancel, or after the folder dialog is dismissed. Each path
' restores the idle UI, including Button1, which is hidden once a folder is picked during a run.
skipover:
        If cancelprocessingmsgbox = 1 Then
            MessageBox.Show(PM_Main.QuickConvert_msg2, PM_Main.MsgBoxTitle, MessageBoxButtons.OK)
        End If
        Application.DoEvents()
        ProgressBar1.Visible = False
        Me.Refresh()
        PictureBox2.Visible = False
        exitbox.Visible = True
        Button1.Visible = True

    End Sub

    Private Sub exitbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitbox.Click
        ' Starts PM_Launcher.exe from the application folder after SetPreviousProfile. This
        ' handler does not itself close this form.
        Call Processing.SetPreviousProfile()
        Process.Start(Application.StartupPath & "\PM_Launcher.exe")
    End Sub

    Private Sub exitbox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles exitbox.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Picking a folder here sets PM_Main.QC_SelectedPath ahead of time, so ConvertImages then
    ''' converts without asking.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PM_Main.QC_SelectedPath = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
        PM_Main.Show()
    End Sub
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

    End Sub

    Private Sub Button1_MouseMove(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.MouseMove
        ' Hover style uses image 1 with black text. MouseLeave and Load restore image 0 with white
        ' text.
        Button1.Image = ImageList1.Images(1)
        Button1.ForeColor = Color.Black
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub Button2_MouseMove(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.MouseMove
        Button2.Image = ImageList1.Images(1)
        Button2.ForeColor = Color.Black
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub Button1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.MouseLeave
        Button1.Image = ImageList1.Images(0)
        Button1.ForeColor = Color.White
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Button2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.MouseLeave
        Button2.Image = ImageList1.Images(0)
        Button2.ForeColor = Color.White
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub QuickConvert_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Sets the dialog description again each time the form is shown, in case
        ' PM_Main.Form1_lb15 changed since Load.
        FolderBrowserDialog1.Description = PM_Main.Form1_lb15
    End Sub

    Private Sub exitbox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles exitbox.MouseMove
        Me.Cursor = Cursors.Hand
    End Sub
End Class
