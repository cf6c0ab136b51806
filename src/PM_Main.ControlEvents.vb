' Handles the main form's events: choosing the input and output folders, editing the resize
' profiles in a grid, running the batch conversion, and turning check box and combo box choices
' into shared fields and settings. Button3 stores the input folder and starts GetListThread on a
' new thread. Button5 walks FileListArray on the UI thread and reads the flags the check boxes
' set: SimulationMode, ExImgFileSize, ExFileDateTime, ExImgSize and SetFormatForAll, plus
' CheckBox2 for overwriting. The profile editor needs Button2 first, because it binds the grid to
' a BindingSource over CustomDS_Values; Button1 deletes rows from that table, and Button6 casts
' the grid's DataSource back to a BindingSource, saves and closes the editor.
Imports System.IO
Imports System.Threading
Imports System.Xml

Partial Public Class PM_Main
    Inherits System.Windows.Forms.Form



#Region "Form Main Buttons"

    ''' <summary>
    ''' Picks the output folder. nopathout is reset only when a folder is chosen, but
    ''' DisplayQCM_Button runs even when the dialog is cancelled.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop

        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then

            TextBox2.Text = FolderBrowserDialog1.SelectedPath
            nopathout = "0"
        End If

        DisplayQCM_Button()
    End Sub

    ''' <summary>
    ''' Picks the input folder and builds the file list on a worker thread.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop

        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then

            TextBox1.Text = FolderBrowserDialog1.SelectedPath

            ' Each confirmed choice starts a new thread and replaces the reference in
            ' thread_GetList; nothing here waits for an earlier list thread.
            thread_GetList = New Thread(AddressOf GetListThread)
            thread_GetList.Start()

        End If

    End Sub

    ''' <summary>
    ''' Opens the profile editor by loading the XML at userprofilepathXML into CustomDS_Values and
    ''' binding its first table to the grid.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Button2.Visible = False
        ProfileEditorOpen = True
        ' Clearing first keeps rows from an earlier opening from piling up with the rows ReadXml
        ' adds again.
        CustomDS_Values.Clear()


        Dim bs As BindingSource
        Dim dv As DataView
        Dim objXmlReader As XmlReader = XmlReader.Create(userprofilepathXML, New XmlReaderSettings())

        CustomDS_Values.ReadXml(objXmlReader)
        ' New profiles are typed into a blank row of the table, not into the grid's own new row:
        ' Mono's grid and DataView double or drop the rows added there (its DataView reports such
        ' a row as added again when it is committed) and then stop offering a new row. Button6
        ' drops the blank row with the other rows that have no values.
        CustomDS_Values.Tables(0).Rows.Add()
        ProfileEditor_DataGridView1.AllowUserToAddRows = False
        dv = New DataView(CustomDS_Values.Tables(0))
        bs = New BindingSource

        bs.DataSource = CustomDS_Values.Tables(0)
        ' Mono's grid fails to size its columns by their cells while binding adds them, so they
        ' are sized once the binding is done.
        ProfileEditor_DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        ProfileEditor_DataGridView1.DataSource = bs
        ProfileEditor_DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        ' Only columns 0, 3, 5 and 7 stay visible, so the table read from the XML must have at
        ' least 12 columns, or this indexing throws.
        ProfileEditor_DataGridView1.Columns(1).Visible = False
        ProfileEditor_DataGridView1.Columns(2).Visible = False
        ProfileEditor_DataGridView1.Columns(4).Visible = False
        ProfileEditor_DataGridView1.Columns(6).Visible = False
        ProfileEditor_DataGridView1.Columns(8).Visible = False
        ProfileEditor_DataGridView1.Columns(9).Visible = False
        ProfileEditor_DataGridView1.Columns(10).Visible = False
        ProfileEditor_DataGridView1.Columns(11).Visible = False
        ' The hidden columns are moved after the shown ones in display order: Mono's grid counts
        ' hidden columns between shown ones when Tab and Shift+Tab move the current cell and when
        ' it scrolls that cell into view, and so scrolled the name column out of reach.
        For Each hidden As Integer In {1, 2, 4, 6, 8, 9, 10, 11}
            ' Each hidden column goes to the last display position in turn, which moves the others
            ' down by one. After the loop the shown columns are at 0 to 3 in the order 0, 3, 5, 7
            ' and the hidden ones follow in the order 1, 2, 4, 6, 8, 9, 10, 11.
            ProfileEditor_DataGridView1.Columns(hidden).DisplayIndex = ProfileEditor_DataGridView1.Columns.Count - 1
        Next

        ' The four shown columns get their headers from the ProfileEditor_Cl strings, in display
        ' order.
        ProfileEditor_DataGridView1.Columns(0).HeaderText = ProfileEditor_Cl1
        ProfileEditor_DataGridView1.Columns(3).HeaderText = ProfileEditor_Cl2
        ProfileEditor_DataGridView1.Columns(5).HeaderText = ProfileEditor_Cl3
        ProfileEditor_DataGridView1.Columns(7).HeaderText = ProfileEditor_Cl4

        objXmlReader.Close()

        Panel1.Size = New Point(608, 350)

        ' Showing Panel2 of SplitContainer4 shows the editor. Button6 collapses it again.
        SplitContainer4.Panel2Collapsed = False
    End Sub

    ''' <summary>
    ''' Saves the edited profiles, reloads the profile list and closes the editor.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        ' EndEdit commits the cell still being edited and the binding source's EndEdit its row, so
        ' both are included in the save. The grid is then unbound before rows leave the table:
        ' Mono's grid fails to move its current cell off such a row and then writes into the
        ' wrong rows.
        ProfileEditor_DataGridView1.EndEdit()
        CType(ProfileEditor_DataGridView1.DataSource, BindingSource).EndEdit()
        ProfileEditor_DataGridView1.DataSource = Nothing


        ' Rows whose values 3, 5 and 7 are all empty are dropped from the table, whether or not
        ' value 0 has a value, because the two conditions below differ only in c1. A value is
        ' empty when DBNull or, as an edit begun in an empty cell commits it, an empty string.
        ' Select skips the rows Button1 deleted.
        For Each row As DataRow In CustomDS_Values.Tables(0).Select()
            ' The loop walks the array that Select returns, not the Rows collection, so removing
            ' rows inside it does not disturb the enumeration.
            Dim c1 As Boolean = Convert.IsDBNull(row(0))
            Dim c2 As Boolean = row(3).ToString = ""
            Dim c3 As Boolean = row(5).ToString = ""
            Dim c4 As Boolean = row(7).ToString = ""

            If c1 And c2 And c3 And c4 Then
                Try
                    ' Rows.Remove detaches the row instead of marking it deleted. If removal
                    ' fails, the error is ignored and the row stays in the table that gets saved.
                    CustomDS_Values.Tables(0).Rows.Remove(row)
                Catch ex As Exception

                End Try

            End If

            If Not c1 And c2 And c3 And c4 Then
                Try
                    CustomDS_Values.Tables(0).Rows.Remove(row)
                Catch ex As Exception
                End Try

            End If
        Next

        ' The ErrorStatus test below decides whether the list is reloaded. When it is 1, only the
        ' message is shown and ComboBox3 keeps its old items.
        SaveCustomProfiles()

        If ErrorStatus = 1 Then
            MsgBox(ProfileEditor_msg1, MsgBoxStyle.Critical, MsgBoxTitle)
        Else
            GetProfileXML_Names()
            ' The earlier choice is kept while its index still exists. With 5 profiles left and
            ' selectedprofile 5, the test fails and the first profile is chosen instead.
            If ComboBox3.Items.Count > selectedprofile Then
                ComboBox3.SelectedIndex = selectedprofile
            Else
                selectedprofile = 0
                ComboBox3.SelectedIndex = selectedprofile
            End If
        End If




        ' Puts back the state from before Button2: the open button is shown again and the editor
        ' panel is hidden.
        Button2.Visible = True


        SplitContainer4.Panel2Collapsed = True

        Panel1.Size = New Point(608, 350)
        Refresh()
    End Sub

    ''' <summary>
    ''' Deletes one profile row: the first selected row if there is one, otherwise the current row.
    ''' The change stays in CustomDS_Values until Button6 saves it.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' A row picked by its header is made current first, as that click does on Windows:
            ' Mono's grid only selects it. The row's item is deleted from the bound table, as
            ' Mono's grid, on Rows.Remove, drops only its own row. The current cell is cleared
            ' first: Mono's grid fails to move it off a row leaving the table. Deleting fails when
            ' there is no current row, which is ignored.
            If ProfileEditor_DataGridView1.SelectedRows.Count > 0 Then ProfileEditor_DataGridView1.CurrentCell = ProfileEditor_DataGridView1.SelectedRows(0).Cells(0)
            Dim row As DataRowView = CType(ProfileEditor_DataGridView1.CurrentRow.DataBoundItem, DataRowView)
            ProfileEditor_DataGridView1.CurrentCell = Nothing
            row.Delete()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Converts every listed image into the output folder (or over the originals with CheckBox2),
    ''' skipping the excluded ones, while the Processing window shows the progress and counts.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' CancelProcessing is tested only at the top of each pass through the loop, so a cancel
        ' takes effect before the next file and never in the middle of one.
        CancelProcessing = 0
        hrs = 0 : mins = 0 : secs = 0
        ' A new run's error log entries start with the table opening.
        WriteErrorStyle = 0
        ' The e-mail and FTP windows send what this run writes.
        FileListArrayToNewPath = Nothing
        FileListArrayToNewPathInt = 0
        RemoveDuplicates(FileListArray)
        ' With no file list, the run ends here, before the Processing window is touched.
        If FileListArray Is Nothing Then Exit Sub
        ' A run needs either an output folder or overwrite mode (CheckBox2). The message is
        ' skipped when cmdline_SupressMsgs is not 0, but the run still stops.
        If TextBox2.Text = "" And CheckBox2.Checked = False Then
            If cmdline_SupressMsgs = 0 Then MsgBox(Form1_msg1, MsgBoxStyle.Exclamation, MsgBoxTitle)
            Exit Sub
        End If

        Dim success As Integer = 0
        Dim skipped As Integer = 0
        ' Every listed file must lie below this folder, because the first inroot.Length characters
        ' of each file's folder are cut off at the Substring below to get its subfolder.
        Dim inroot As String = QualifyPath(TextBox1.Text)
        Previous_Panel1.Enabled = False
        Processing.Label23.Text = "0"
        Processing.Label33.Text = "0"
        Processing.Label_h.Text = "00" : Processing.Label_m.Text = "00" : Processing.Label_s.Text = "00"
        ' The maximum equals the file count, and every file, whether converted or skipped, reaches
        ' NextFile and steps the bar once.
        Processing.ProgressBar1.Maximum = FileListArray.Length
        Processing.ProgressBar1.Value = 0
        Processing.Button11.Visible = True
        Processing.PictureBox3.Visible = ShowImgPreview
        Processing.Label7.Visible = ShowImgPreview
        ' The window is shown modeless, and the loop below runs on the UI thread between
        ' RunInBackground and StopInBackground.
        Processing.Show()
        RunInBackground()

        For Each filename As String In FileListArray
            If CancelProcessing = 1 Then Exit For
            ' DoEvents lets the Processing window repaint and handle clicks between files. Without
            ' it the window would freeze until the loop ends.
            Application.DoEvents()
            ' A FileInfo reads the dates when first asked: Refresh takes them now, before ToFile
            ' may write over the file.
            fileDetail = New FileInfo(filename)
            fileDetail.Refresh()
            img = Nothing
            ' These per-file flags are cleared so that a flag left over from the previous file
            ' cannot skip this one. They are read after loading and after Rescale.
            ImgSkipCnt = 0 : ImgSkipConvert = 0 : FileDoesNotExist = 0 : ImgMemErr = 0 : IsWMF = 0

            ' Val gives 0 for text that is not a number, so an empty or invalid size limit
            ' excludes nothing. For example, with TextBox10 at "100" and ReturnFileSize returning
            ' 80, the file is skipped. The AndAlso keeps each test from running while its option
            ' is off.
            If (ExImgFileSize = 1 AndAlso ReturnFileSize() < Val(TextBox10.Text)) Or
               (ExFileDateTime = 1 AndAlso GetFileModifiedDate(filename) < DateTimePicker1.Value) Then
                skipped += 1
                GoTo NextFile
            End If

            ' Inputs FreeImage reads, and WMF, are written in the format chosen on the Formats tab.
            Dim ext As String = UCase(Path.GetExtension(filename))
            Dim outext As String = Path.GetExtension(filename)
            Dim byFreeImage As Boolean = Array.Exists(ReadUsingFreeImageLibrary, Function(t) UCase(t) = ext)
            ' FIF_RAW is kept only for FreeImage inputs that reach Case Else, and those load with
            ' RAW_DISPLAY below.
            Dim fif As FreeImageAPI.FREE_IMAGE_FORMAT = FreeImageAPI.FREE_IMAGE_FORMAT.FIF_RAW
            Select Case ext
                Case ".TGA", ".TARGA"
                    fif = FreeImageAPI.FREE_IMAGE_FORMAT.FIF_TARGA : outext = "." & My.Settings.Output_TARGA
                Case ".DDS"
                    fif = FreeImageAPI.FREE_IMAGE_FORMAT.FIF_DDS : outext = "." & My.Settings.Output_DDS
                Case ".PCX"
                    fif = FreeImageAPI.FREE_IMAGE_FORMAT.FIF_PCX : outext = "." & My.Settings.Output_PCX
                Case ".PSD"
                    fif = FreeImageAPI.FREE_IMAGE_FORMAT.FIF_PSD : outext = "." & My.Settings.Output_PSD
                Case ".WBMP"
                    fif = FreeImageAPI.FREE_IMAGE_FORMAT.FIF_WBMP : outext = "." & My.Settings.Output_WBMP
                Case ".WMF"
                    outext = "." & My.Settings.Output_WMF
                Case Else
                    If byFreeImage Then outext = "." & My.Settings.Output_RAW
            End Select
            ' When CheckBox3 is set, ComboBox2's format replaces the per-type choice for every
            ' file, but outext still names the file handed to ToFile.
            If SetFormatForAll = 1 Then
                SetImgFormat("." & ComboBox2.SelectedItem.ToString)
            Else
                SetImgFormat(outext)
            End If

            If byFreeImage Then
                If fif = FreeImageAPI.FREE_IMAGE_FORMAT.FIF_RAW Then
                    dib = FreeImageAPI.FreeImage.Load(fif, filename, FreeImageAPI.FREE_IMAGE_LOAD_FLAGS.RAW_DISPLAY)
                Else
                    dib = FreeImageAPI.FreeImage.Load(fif, filename, FreeImageAPI.FREE_IMAGE_LOAD_FLAGS.DEFAULT)
                End If
                ' The Bitmap is built from dib before dib is unloaded, and SetNull clears the
                ' handle so the unloaded image is not used again.
                img = FreeImageAPI.FreeImage.GetBitmap(dib)
                FreeImageAPI.FreeImage.Unload(dib)
                dib.SetNull()
                ' FromFile is not used here: the image read by FreeImage carries no property items.
                propItems = New Imaging.PropertyItem() {}
            Else
                ' Other inputs load through FromFile. Its outcome is read from img and from the
                ' flags tested next.
                FromFile(filename)
            End If
            ' A failed load is logged with Form1_err1 and counted as skipped.
            If img Is Nothing Or FileDoesNotExist = 1 Or ImgMemErr = 1 Then
                WriteToErrorLog(filename, Form1_err1)
                skipped += 1
                GoTo NextFile
            End If

            ' One short side is enough to skip the file. With limits of 1024 and 500, an 800x600
            ' image is skipped because of its width.
            If ExImgSize = 1 AndAlso (img.Width < Val(TextBox3.Text) Or img.Height < Val(TextBox4.Text)) Then
                skipped += 1
                GoTo NextFile
            End If

            ' scalefactor comes from ComboBox1 as a percentage divided by 100, so "50" gives 0.5.
            ' If Rescale sets ImgSkipConvert, the file is logged with Form1_err3 and skipped.
            Rescale(scalefactor)
            If ImgSkipConvert = 1 Then
                WriteToErrorLog(filename, Form1_err3)
                skipped += 1
                GoTo NextFile
            End If

            ' The output keeps the file's folder below the input folder.
            Dim outpath As String
            ' In overwrite mode the output goes to the file's own folder. Otherwise the subfolder
            ' below the input root is recreated under TextBox2 by CopyDirStructure.
            If CheckBox2.Checked = True Then
                outpath = GetFolderPath(filename)
            Else
                Dim subdir As String = GetFolderPath(filename).Substring(inroot.Length)
                CopyDirStructure(TextBox2.Text, subdir)
                outpath = QualifyPath(TextBox2.Text) & subdir
            End If
            outpath = outpath & Path.GetFileNameWithoutExtension(filename) & outext
            ToFile(outpath)
            If SetFormatForAll = 1 Then
                ' The path checked below is rebuilt with ComboBox2's extension in lower case. For
                ' example, "a.tga" with Output_TARGA "png" and ComboBox2 "JPG" is passed to ToFile
                ' as "a.png" and then checked as "a.jpg".
                outpath = GetFolderPath(outpath) & Path.GetFileNameWithoutExtension(outpath) & "." & LCase(ComboBox2.SelectedItem.ToString)
            End If

            ' In simulation mode every file that gets this far counts as converted without
            ' checking for an output file. Otherwise a file counts only if the output exists, and
            ' then it takes the source file's creation, write and access times.
            If SimulationMode = 1 Then
                success += 1
            ElseIf File.Exists(outpath) Then
                File.SetCreationTime(outpath, fileDetail.CreationTime)
                File.SetLastWriteTime(outpath, fileDetail.LastWriteTime)
                File.SetLastAccessTime(outpath, fileDetail.LastAccessTime)
                success += 1
            Else
                skipped += 1
            End If
' NextFile is where every skip jumps to, so the counters and the bar move once per file whatever
' the outcome.
NextFile:
            Processing.Label23.Text = success
            Processing.Label33.Text = skipped
            Processing.ProgressBar1.PerformStep()
        Next

        ' Runs after the list ends and after a cancel alike. Label1 reports which of the two
        ' happened.
        StopInBackground()
        Processing.Button11.Visible = False
        ' The preview lies over the after-run buttons.
        Processing.PictureBox3.Visible = False
        Processing.Label7.Visible = False
        Processing.Button1.Visible = True
        Processing.Button2.Visible = True
        Processing.Button3.Visible = True
        Processing.Button8.Visible = True
        Processing.Label1.Text = If(CancelProcessing = 1, Form1_msg7, Form1_msg2)
        Processing.Label1.Visible = True
    End Sub

#End Region

    ''' <summary>
    ''' Stores 1 or 0 in AutoUpdate but does not call Save here.
    ''' </summary>
    Private Sub UpdateForm_CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles UpdateForm_CheckBox2.CheckedChanged
        If UpdateForm_CheckBox2.Checked = True Then

            My.Settings.AutoUpdate = 1
        Else
            My.Settings.AutoUpdate = 0
        End If

    End Sub

    ''' <summary>
    ''' Button5 reads SimulationMode to count files as converted without checking for their output.
    ''' </summary>
    Private Sub CheckBox_Simulation_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Simulation.CheckedChanged
        If CheckBox_Simulation.Checked = True Then
            SimulationMode = 1
        Else
            SimulationMode = 0
        End If

    End Sub

    ''' <summary>
    ''' Enables the minimum file size box and the ExImgFileSize flag that Button5 tests.
    ''' </summary>
    Private Sub CheckBox10_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox10.CheckedChanged
        If CheckBox10.Checked = True Then
            TextBox10.Enabled = True
            ExImgFileSize = 1
        Else
            TextBox10.Enabled = False
            ExImgFileSize = 0
        End If

    End Sub

    ''' <summary>
    ''' Using one format for all files turns overwrite mode off and locks it. Unchecking unlocks
    ''' CheckBox2 but leaves it unchecked. ComboBox2 is preset to index 1 only outside command-line
    ''' use, so a format given on the command line is kept.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            CheckBox2.Checked = False
            CheckBox2.Enabled = False
            ComboBox2.Enabled = True
            If Not CommandlineInUse = 1 Then
                ComboBox2.SelectedIndex = 1
            End If
            SetFormatForAll = 1
        Else
            ComboBox2.Enabled = False
            SetFormatForAll = 0
            CheckBox2.Enabled = True
        End If

    End Sub
    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            Retain_EXIF = True
        Else
            Retain_EXIF = False
        End If
    End Sub
    ''' <summary>
    ''' In overwrite mode Button5 ignores TextBox2, so the output folder box and its browse button
    ''' are disabled.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            TextBox2.Enabled = False
            Button4.Enabled = False
        Else
            TextBox2.Enabled = True
            Button4.Enabled = True
        End If


    End Sub
    ''' <summary>
    ''' Enables the date picker and the ExFileDateTime flag that Button5 tests against each file's
    ''' modified date.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            DateTimePicker1.Enabled = True
            ExFileDateTime = 1
        Else
            DateTimePicker1.Enabled = False
            ExFileDateTime = 0
        End If
    End Sub
    ''' <summary>
    ''' The check box works in reverse: checked hides the preview and drops its image. Button5
    ''' reapplies ShowImgPreview when a run starts.
    ''' </summary>
    Private Sub CheckBox7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox7.CheckedChanged
        If CheckBox7.Checked = True Then
            ShowImgPreview = False
            Processing.PictureBox3.Image = Nothing
            Processing.PictureBox3.Visible = False
            Processing.Label7.Visible = False
        Else
            ShowImgPreview = True
            Processing.PictureBox3.Visible = True
            Processing.Label7.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Enables the width and height boxes and the ExImgSize flag that Button5 tests.
    ''' </summary>
    Private Sub CheckBox9_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox9.CheckedChanged
        If CheckBox9.Checked = True Then
            TextBox3.Enabled = True
            TextBox4.Enabled = True
            ExImgSize = 1
        Else
            TextBox3.Enabled = False
            TextBox4.Enabled = False
            ExImgSize = 0
        End If
    End Sub
    ''' <summary>
    ''' Outside command-line use, the list is rebuilt at once for the new depth by calling
    ''' TextBox1_KeyUp with no key arguments.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = False Then

            searchtype = "Top Level Only"
        Else

            searchtype = "All Levels"
        End If

        If CommandlineInUse = 0 Then
            TextBox1_KeyUp(sender, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Panel2 of SplitContainer2 is shown only while proxy use is checked. Setting Checked to the
    ''' value it already has does not raise CheckedChanged again, so the second If does not recurse.
    ''' </summary>
    Private Sub UpdateForm_CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles UpdateForm_CheckBox1.CheckedChanged
        If UpdateForm_CheckBox1.Checked Then

            SplitContainer2.Panel2Collapsed = False
            My.Settings.UseProxy = 1
        Else

            SplitContainer2.Panel2Collapsed = True
            My.Settings.UseProxy = 0
        End If

        If UpdateForm_CheckBox1.Checked = True Then
            My.Settings.UseProxy = 1
            UpdateForm_CheckBox1.Checked = True
        Else
            My.Settings.UseProxy = 0
            UpdateForm_CheckBox1.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The three effect boxes shut each other out: while one is checked the other two are disabled,
    ''' so at most one effect flag can be set from the form.
    ''' </summary>
    Private Sub Effect_CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles Effect_CheckBox1.CheckedChanged
        If Effect_CheckBox1.Checked = True Then
            ApplyEffect_Sepia = True
            Effect_CheckBox2.Enabled = False
            Effect_CheckBox3.Enabled = False
        Else
            ApplyEffect_Sepia = False
            Effect_CheckBox2.Enabled = True
            Effect_CheckBox3.Enabled = True
        End If
    End Sub

    Private Sub Effect_CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles Effect_CheckBox2.CheckedChanged
        If Effect_CheckBox2.Checked = True Then
            ApplyEffect_Negative = True
            Effect_CheckBox1.Enabled = False
            Effect_CheckBox3.Enabled = False
        Else
            ApplyEffect_Negative = False
            Effect_CheckBox1.Enabled = True
            Effect_CheckBox3.Enabled = True
        End If
    End Sub

    Private Sub Effect_CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles Effect_CheckBox3.CheckedChanged
        If Effect_CheckBox3.Checked = True Then
            ApplyEffect_Greyscale = True
            Effect_CheckBox1.Enabled = False
            Effect_CheckBox2.Enabled = False
        Else
            ApplyEffect_Greyscale = False
            Effect_CheckBox1.Enabled = True
            Effect_CheckBox2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The rotation boxes shut each other out the same way. The two flip boxes below work
    ''' independently of them and of each other.
    ''' </summary>
    Private Sub Rotate_CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles Rotate_CheckBox1.CheckedChanged
        If Rotate_CheckBox1.Checked = True Then
            ApplyRotation_90 = True
            Rotate_CheckBox2.Enabled = False
            Rotate_CheckBox3.Enabled = False
        Else
            ApplyRotation_90 = False
            Rotate_CheckBox2.Enabled = True
            Rotate_CheckBox3.Enabled = True
        End If
    End Sub

    Private Sub Rotate_CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles Rotate_CheckBox2.CheckedChanged
        If Rotate_CheckBox2.Checked = True Then
            ApplyRotation_180 = True
            Rotate_CheckBox1.Enabled = False
            Rotate_CheckBox3.Enabled = False
        Else
            ApplyRotation_180 = False
            Rotate_CheckBox1.Enabled = True
            Rotate_CheckBox3.Enabled = True
        End If
    End Sub

    Private Sub Rotate_CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles Rotate_CheckBox3.CheckedChanged
        If Rotate_CheckBox3.Checked = True Then
            ApplyRotation_270 = True
            Rotate_CheckBox1.Enabled = False
            Rotate_CheckBox2.Enabled = False
        Else
            ApplyRotation_270 = False
            Rotate_CheckBox1.Enabled = True
            Rotate_CheckBox2.Enabled = True
        End If
    End Sub

    Private Sub Rotate_CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles Rotate_CheckBox4.CheckedChanged
        If Rotate_CheckBox4.Checked = True Then
            ApplyFlip_H = True
        Else
            ApplyFlip_H = False
        End If
    End Sub

    Private Sub Rotate_CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles Rotate_CheckBox5.CheckedChanged
        If Rotate_CheckBox5.Checked = True Then
            ApplyFlip_V = True
        Else
            ApplyFlip_V = False
        End If
    End Sub

    ''' <summary>
    ''' The hand cursor shows over the language box until MouseLeave restores the default.
    ''' </summary>
    Private Sub ComboBox4_MouseMove(sender As Object, e As MouseEventArgs) Handles ComboBox4.MouseMove
        Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' Draws each language item as its ImageList1 icon followed by a white 125-pixel box holding
    ''' the image's key. Items therefore match ImageList1 entries by index. Index -1 means there is
    ''' no item to draw.
    ''' </summary>
    Private Sub ComboBox4_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ComboBox4.DrawItem
        Dim font As New Font("Segoe UI", 12)

        If e.Index <> -1 Then
            e.Graphics.DrawImage(ImageList1.Images(e.Index), e.Bounds.Left, e.Bounds.Top)
            e.Graphics.DrawRectangle(Pens.White, e.Bounds.Left + 30, e.Bounds.Top, 125, ImageList1.ImageSize.Height)
            e.Graphics.FillRectangle(Brushes.White, e.Bounds.Left + 30, e.Bounds.Top, 125, ImageList1.ImageSize.Height)
            e.Graphics.DrawString(ImageList1.Images.Keys(e.Index).ToString(), font, Brushes.Black, e.Bounds.Left + 30, e.Bounds.Top)
        End If
        font.Dispose()
    End Sub

    Private Sub ComboBox4_MeasureItem(sender As Object, e As MeasureItemEventArgs) Handles ComboBox4.MeasureItem

        ' Each item is sized to ImageList1's image size.
        e.ItemHeight = ImageList1.ImageSize.Height
        e.ItemWidth = ImageList1.ImageSize.Width

    End Sub

    ''' <summary>
    ''' After a language change, the strings and profile names are reloaded and the saved profile is
    ''' chosen again. An index that no longer exists falls back to the first profile.
    ''' </summary>
    Private Sub ComboBox4_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedValueChanged
        Refresh()
        GetLangXML()
        GetProfileXML_Names()
        Try
            ComboBox3.SelectedIndex = My.Settings.ProfileInUse
        Catch ex As Exception
            ComboBox3.SelectedIndex = 0
        End Try
        Refresh()
    End Sub
    Private Sub ComboBox4_MouseLeave(sender As Object, e As EventArgs) Handles ComboBox4.MouseLeave
        Cursor = Cursors.Default
    End Sub
    Private Sub ComboBox1_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedValueChanged

        ' CInt rounds before "/" divides as a floating-point number, so "12.5" becomes 12
        ' (banker's rounding) and then 0.12.
        scalefactor = CInt(ComboBox1.Text) / 100
    End Sub
    Private Sub ComboBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyUp
        ' Only the first two characters are kept, so "150" becomes "15" and the largest percentage
        ' that can be typed is 99.
        If ComboBox1.Text.Length > 2 Then
            Dim scaletemp As String
            Dim scaleLen As Integer = ComboBox1.Text.Length
            scaletemp = ComboBox1.Text.Remove(2, scaleLen - 2)
            ComboBox1.Text = scaletemp
        End If

        Try
            scalefactor = CInt(ComboBox1.Text) / 100
        Catch ex As Exception
            ' Text that CInt cannot read, such as ".", shows the message and resets the box to
            ' "50".
            MsgBox(Form1_msg10, MsgBoxStyle.Information, MsgBoxTitle)
            ComboBox1.Text = "50"

        End Try
    End Sub
    Private Sub ComboBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBox1.KeyPress
        ' And binds tighter than Or, so this rejects any key that is not a digit, backspace
        ' (Keys.Back) or '.', and also rejects '.' when the text already holds one. At most one
        ' decimal point can be typed.
        If Not Char.IsDigit(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "." Or InStr(sender.text, ".") > 0 And e.KeyChar = "." Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The chosen index is saved as ProfileInUse at once, so the next start opens the same profile.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        My.Settings.ProfileInUse = ComboBox3.SelectedIndex
        My.Settings.Save()
        DisplayQCM_Button()


    End Sub

    Private Sub ComboBox3_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedValueChanged

        ' Items marked "(*)" carry their size after " :: ", and the other items are read by
        ' GetProfileXML_Values. An item ending in " :: 75%" puts "75" into ComboBox1.
        If InStr(ComboBox3.SelectedItem.ToString, "(*)") > 0 Then
            If InStr(ComboBox3.SelectedItem.ToString, "%") > 0 Then

                TextBox5.Enabled = False
                TextBox6.Enabled = False
                ComboBox1.Enabled = True


                Dim resizeAmount As String
                Dim templong() As String
                templong = Split(ComboBox3.SelectedItem.ToString, " :: ")
                resizeAmount = templong(1)
                resizeAmount = resizeAmount.Remove(resizeAmount.Length - 1)
                ComboBox1.Text = resizeAmount
                ResizeByPercentage = 1
                ResizeByPixels = 0
                ResizeNo = 0
                ResizeByPixelsWidth = 0
                ResizeByPixelsHeight = 0


            Else

                TextBox5.Enabled = True
                TextBox6.Enabled = True
                ComboBox1.Enabled = False
                ResizeByPercentage = 0
                ResizeByPixels = 1
                ResizeNo = 0

                Dim templong() As String
                Dim tempresize() As String


                ' An item ending in " :: 800x0" fills in width 800 and height 0. The zero height
                ' disables its box and sets ResizeByPixelsWidth to 1 and ResizeByPixels to 0. When
                ' both sides are 0, the second block runs last, so width-only resizing wins.
                templong = Split(ComboBox3.SelectedItem.ToString, " :: ")
                tempresize = Split(templong(1), "x")
                TextBox5.Text = tempresize(0)
                TextBox6.Text = tempresize(1)

                If (TextBox5.Text = "" Or TextBox5.Text = "0") Then
                    TextBox5.Text = "0"
                    TextBox5.Enabled = False
                    ResizeByPixelsWidth = 0
                    ResizeByPixelsHeight = 1
                    ResizeByPixels = 0
                End If

                If (TextBox6.Text = "" Or TextBox6.Text = "0") Then
                    TextBox6.Text = "0"
                    TextBox6.Enabled = False
                    ResizeByPixelsWidth = 1
                    ResizeByPixelsHeight = 0
                    ResizeByPixels = 0
                End If

            End If
        Else
            GetProfileXML_Values()
        End If

        ' Button6 uses selectedprofile to choose the same profile again after reloading the names.
        selectedprofile = ComboBox3.SelectedIndex

    End Sub

    Private Sub ComboBox5_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedValueChanged

        ' While OnlyOnFirstRun is 0, the box is set from the saved TIF_Enc_Comp value instead of
        ' saving its own choice. After that, each choice is saved.
        If OnlyOnFirstRun = 0 Then
            If My.Settings.TIF_Enc_Comp = 0 Then
                ComboBox5.Text = Form1_Combo5_1
            Else
                ComboBox5.Text = Form1_Combo5_2
            End If
        Else
            My.Settings.TIF_Enc_Comp = ComboBox5.SelectedIndex
            Refresh()
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same first-run pattern: at first the box shows the saved output format for DDS
    ''' inputs, and after that each choice is saved. Button5 reads it when it builds the output
    ''' extension.
    ''' </summary>
    Private Sub Formats_ComboBox1_SelectedValueChanged(sender As Object, e As EventArgs) Handles Formats_ComboBox1.SelectedValueChanged
        If OnlyOnFirstRun = 0 Then

            Formats_ComboBox1.Text = My.Settings.Output_DDS

        Else
            My.Settings.Output_DDS = Formats_ComboBox1.SelectedItem.ToString
            My.Settings.Save()
        End If
    End Sub
    Private Sub Formats_ComboBox2_SelectedValueChanged(sender As Object, e As EventArgs) Handles Formats_ComboBox2.SelectedValueChanged
        If OnlyOnFirstRun = 0 Then

            Formats_ComboBox2.Text = My.Settings.Output_PCX

        Else
            My.Settings.Output_PCX = Formats_ComboBox2.SelectedItem.ToString
            My.Settings.Save()
        End If
    End Sub
    Private Sub Formats_ComboBox3_SelectedValueChanged(sender As Object, e As EventArgs) Handles Formats_ComboBox3.SelectedValueChanged
        If OnlyOnFirstRun = 0 Then

            Formats_ComboBox3.Text = My.Settings.Output_PSD

        Else
            My.Settings.Output_PSD = Formats_ComboBox3.SelectedItem.ToString
            My.Settings.Save()
        End If
    End Sub
    Private Sub Formats_ComboBox4_SelectedValueChanged(sender As Object, e As EventArgs) Handles Formats_ComboBox4.SelectedValueChanged
        If OnlyOnFirstRun = 0 Then

            Formats_ComboBox4.Text = My.Settings.Output_TARGA

        Else
            My.Settings.Output_TARGA = Formats_ComboBox4.SelectedItem.ToString
            My.Settings.Save()
        End If
    End Sub
    Private Sub Formats_ComboBox5_SelectedValueChanged(sender As Object, e As EventArgs) Handles Formats_ComboBox5.SelectedValueChanged
        If OnlyOnFirstRun = 0 Then

            Formats_ComboBox5.Text = My.Settings.Output_WBMP

        Else
            My.Settings.Output_WBMP = Formats_ComboBox5.SelectedItem.ToString
            My.Settings.Save()
        End If
    End Sub
    Private Sub Formats_ComboBox6_SelectedValueChanged(sender As Object, e As EventArgs) Handles Formats_ComboBox6.SelectedValueChanged
        If OnlyOnFirstRun = 0 Then

            Formats_ComboBox6.Text = My.Settings.Output_WMF

        Else
            My.Settings.Output_WMF = Formats_ComboBox6.SelectedItem.ToString
            My.Settings.Save()
        End If
    End Sub
    ''' <summary>
    ''' Output_RAW is the format for FreeImage inputs that match none of Button5's named extensions.
    ''' </summary>
    Private Sub Formats_ComboBox7_SelectedValueChanged(sender As Object, e As EventArgs) Handles Formats_ComboBox7.SelectedValueChanged
        If OnlyOnFirstRun = 0 Then

            Formats_ComboBox7.Text = My.Settings.Output_RAW

        Else
            My.Settings.Output_RAW = Formats_ComboBox7.SelectedItem.ToString
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Attaches the tx_KeyPress filter to the shared editing TextBox only while a cell in column 3,
    ''' 5 or 7 is being edited.
    ''' </summary>
    Private Sub ProfileEditor_DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles ProfileEditor_DataGridView1.EditingControlShowing
        Dim textbox As TextBox
        textbox = TryCast(e.Control, TextBox)

        ' The grid reuses one editing TextBox for every cell. Without the RemoveHandler, the key
        ' filter would stay attached and also apply to column 0, the name.
        If ProfileEditor_DataGridView1.CurrentCell.ColumnIndex = 3 Or ProfileEditor_DataGridView1.CurrentCell.ColumnIndex = 5 Or ProfileEditor_DataGridView1.CurrentCell.ColumnIndex = 7 Then
            AddHandler textbox.KeyPress, AddressOf tx_KeyPress
        Else
            RemoveHandler textbox.KeyPress, AddressOf tx_KeyPress
        End If

    End Sub

End Class
