' Handles the main form's events: folder and output path entry by typing or drag-and-drop, resize
' profile selection, conversion options, navigation between the app's other forms, and a
' once-per-second elapsed-time clock. Checkbox and combo handlers write module state such as
' Group1Enabled, ConvertFormat, Iformat, scalefactor and the Resize* flags. The conversion code
' reads that state later. Path handlers call IsImagePresent, then ShowHideControls, GetImgList and
' StartFolderMonitor in that order. Whether btnstartconversion is enabled depends on both a valid
' output path and a selected profile. BackgroundWorker1 ticks progress values 0 to 60, which
' ProgressChanged rolls into minute and hour labels on FormProgress.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.ComponentModel
Imports System.Threading



Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to 1 when chkGroup1 is checked and 0 when it is not, kept in step by
    ''' chkGroup1_CheckedChanged.
    ''' </summary>
    Private Group1Enabled As Integer
    Private Group2Enabled As Integer
    ''' <summary>
    ''' Output image format chosen in ComboBox3. It keeps its last value when the selected text
    ''' matches none of the known format strings.
    ''' </summary>
    Private Iformat As System.Drawing.Imaging.ImageFormat
    ''' <summary>
    ''' Set to 1 while chkConvert is checked, otherwise 0.
    ''' </summary>
    Private ConvertFormat As Integer
    Private ShowPreview As Boolean
    Private ImgListMode As String
    ''' <summary>
    ''' Element 0 is read by TextBox2_KeyUp as the base folder, so the array must be filled before
    ''' the user types in TextBox2.
    ''' </summary>
    Private AppFolders() As String

    ''' <summary>
    ''' Win32 CreateFile declared with .NET FileAccess, FileShare and FileMode enums, marshaled as
    ''' unsigned 32-bit values. The handle comes back wrapped in a SafeFileHandle so it is closed on
    ''' disposal. SetLastError lets Marshal.GetLastWin32Error report why a call failed.
    ''' </summary>
    <DllImport("Kernel32.dll", EntryPoint:="CreateFile", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Shared Function CreateFile(ByVal lpFileName As String,
                                       <MarshalAs(UnmanagedType.U4)> ByVal dwDesiredAccess As FileAccess,
                                       <MarshalAs(UnmanagedType.U4)> ByVal dwShareMode As FileShare,
                                       ByVal lpSecurityAttributes As IntPtr,
                                       <MarshalAs(UnmanagedType.U4)> ByVal dwCreationDisposition As FileMode,
                                       ByVal dwFlagsAndAttributes As Integer,
                                       ByVal hTemplateFile As IntPtr) As Microsoft.Win32.SafeHandles.SafeFileHandle
    End Function

    ''' <summary>
    ''' Raw Win32 ReadFile on an unmanaged handle and buffer. The byte count actually read comes
    ''' back through the ByRef argument, and a zero return means failure.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="ReadFile", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Shared Function ReadFile(ByVal hFile As IntPtr, ByVal lpBuffer As IntPtr, ByVal nNumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByVal lpOverlapped As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Shell wildcard match of a file name against a pattern, so "photo.jpg" against "*.jpg"
    ''' returns True.
    ''' </summary>
    <DllImport("shlwapi.dll", EntryPoint:="PathMatchSpec", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Shared Function PathMatchSpec(ByVal pszFile As String, ByVal pszSpec As String) As Boolean
    End Function

    ''' <summary>
    ''' Win32 CreateDirectory. Security attributes are passed by reference as a structure.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="CreateDirectory", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Shared Function CreateDirectory(ByVal lpPathName As String, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES) As Boolean
    End Function

    Private Sub FormOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Navigation handlers follow one pattern: show the target form and bring it forward, hide
        ' this form, and set Watermark visible while hiding Overlay.
        FormOptions.Show()
        FormOptions.BringToFront()
        Watermark.Visible = True
        Overlay.Visible = False
        Me.Hide()

    End Sub

    Private Sub WatermarkOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        FormWatermark.Show()
        FormWatermark.BringToFront()
        Me.Hide()
        Watermark.Visible = True
        Overlay.Visible = False
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs)
        ' DoEvents lets the batch panel repaint with its progress bar showing before the FTP
        ' routine below runs on this same thread.
        Application.DoEvents()
        FormBatchPanel.ToolStripLabel1.Visible = False
        FormBatchPanel.ProgressBar1.Visible = True

        ' IsMsgBoxRunning stays 1 only for the duration of the FormFTP.Button1_Click call and is
        ' reset to 0 right after it.
        IsMsgBoxRunning = 1

        FormBatchPanel.Show()
        FormBatchPanel.BringToFront()
        Application.DoEvents()
        Watermark.Visible = True
        Overlay.Visible = False
        FormFTP.Button1_Click(Me, EventArgs.Empty)

        FormFTP.Show()
        FormFTP.BringToFront()
        IsMsgBoxRunning = 0
        Me.Hide()


    End Sub

    Private Sub cmdhlp_Click(sender As Object, e As EventArgs)

        ' Process.Start opens cmdhlpfile with whatever program the shell associates with it.
        Process.Start(cmdhlpfile)

    End Sub

    Private Sub chkImgListMode_CheckedChanged(sender As Object, e As EventArgs)

        If Not chkImgListMode.Checked Then
            ImgListMode = ""
        Else
            ImgListMode = ""
        End If

        ' The loading label is made visible and pumped with DoEvents before GetImgList, so it
        ' shows while the list is rebuilt, and is hidden again afterwards.
        lblLoading.Visible = True
        Application.DoEvents()
        GetImgList()
        Application.DoEvents()
        lblLoading.Visible = False

    End Sub

    Private Sub chkOverwrite_CheckedChanged(sender As Object, e As EventArgs)

        If chkOverwrite.Checked = True Then
            TextBox1.Enabled = False
            btnBrowseOutput.Enabled = False
        Else
            TextBox1.Enabled = True
            btnBrowseOutput.Enabled = True
        End If

    End Sub

    Private Sub chkConvert_CheckedChanged(sender As Object, e As EventArgs)

        ' Converting and overwriting exclude each other: checking convert clears and locks
        ' chkOverwrite, and unchecking unlocks it.
        If chkConvert.Checked = True Then
            chkOverwrite.Checked = False
            chkOverwrite.Enabled = False
            ComboBox3.Enabled = True
            ' When CommandlineInUse is 1, the format already chosen in ComboBox3 is kept instead
            ' of being reset to index 1.
            If CommandlineInUse <> 1 Then ComboBox3.SelectedIndex = 1
            ConvertFormat = 1
        Else
            ComboBox3.Enabled = False
            ConvertFormat = 0
            chkOverwrite.Enabled = True
        End If

    End Sub

    Private Sub chkRetainExif_CheckedChanged(sender As Object, e As EventArgs)

        If chkRetainExif.Checked = True Then
            Retain_EXIF = True
        Else
            Retain_EXIF = False
        End If

    End Sub

    Private Sub chkNoPreview_CheckedChanged(sender As Object, e As EventArgs)

        If chkNoPreview.Checked = True Then
            ShowPreview = False
            ' Turning previews off also clears any image already shown on FormProgress.
            FormProgress.picPreview.Image = Nothing
        Else
            ShowPreview = True
        End If

    End Sub

    Private Sub chkGroup1_CheckedChanged(sender As Object, e As EventArgs)

        If chkGroup1.Checked = True Then
            txtGroup1A.Enabled = True
            txtGroup1B.Enabled = True
            Group1Enabled = 1
        Else
            txtGroup1A.Enabled = False
            txtGroup1B.Enabled = False
            Group1Enabled = 0
        End If

    End Sub

    Private Sub chkGroup2_CheckedChanged(sender As Object, e As EventArgs)

        If chkGroup2.Checked = True Then
            txtGroup2.Enabled = True
            Group2Enabled = 1
        Else
            txtGroup2.Enabled = False
            Group2Enabled = 0
        End If

    End Sub

    Private Sub setscalefactor(sender As Object, e As EventArgs)

        ' CInt turns the text into a whole number and the / operator divides as floating point, so
        ' "150" gives 1.5. Non-numeric or empty text makes CInt throw here.
        scalefactor = CInt(txtcustomscale.Text) / 100
    End Sub


    Private Sub txtcustomscale_KeyEvent(sender As Object, e As KeyEventArgs)

        ' Input is capped at three characters: "1234" becomes "123".
        If txtcustomscale.Text.Length > 3 Then

            txtcustomscale.Text = Mid(txtcustomscale.Text, 1, 3)

        End If

        Try
            ' Empty or non-numeric text makes CInt throw. The catch shows Form1_msg10 and resets
            ' the box to "0".
            scalefactor = CInt(txtcustomscale.Text) / 100
        Catch ex As Exception
            MsgBox(Form1_msg10, vbInformation, MsgBoxTitle)
            txtcustomscale.Text = "0"
        End Try

    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs)

        ' Items containing FormOptions_mi1 are built-in size presets. Presets that also contain
        ' FormOptions_mi6 are percentages; the other presets carry pixel sizes. Any other item
        ' loads its values from the profile XML.
        If InStr(ComboBox1.SelectedItem.ToString, FormOptions_mi1) > 0 Then
            If InStr(ComboBox1.SelectedItem.ToString, FormOptions_mi6) > 0 Then

                TextBox7.Enabled = False
                TextBox8.Enabled = False
                txtcustomscale.Enabled = True
                Dim str As String
                Dim splitstr As String()
                ' The item text must contain ": ", or splitstr(1) does not exist and an exception
                ' follows.
                splitstr = Split(ComboBox1.SelectedItem.ToString, ": ")
                str = splitstr(1)
                ' The final character after ": " is dropped, so a value of "50%" would leave "50".
                str = str.Remove(str.Length - 1)
                txtcustomscale.Text = str
                ' The four Resize* flags act as one mode: exactly one of percentage, pixels,
                ' width-only or height-only is set to 1.
                ResizeByPercentage = 1
                ResizeByPixels = 0
                ResizeNo = 0
                ResizeByPixelsWidth = 0
                ResizeByPixelsHeight = 0
            Else
                TextBox7.Enabled = True
                TextBox8.Enabled = True
                txtcustomscale.Enabled = False
                ResizeByPercentage = 0
                ResizeByPixels = 1
                ResizeNo = 0
                Dim splitstr As String()
                Dim splitstr2 As String()
                splitstr = Split(ComboBox1.SelectedItem.ToString, ": ")
                ' The part after ": " is split on "x", so "800x600" puts 800 in TextBox7 and 600
                ' in TextBox8. It must contain an "x", or splitstr2(1) is missing.
                splitstr2 = Split(splitstr(1), "x")
                TextBox7.Text = splitstr2(0)
                TextBox8.Text = splitstr2(1)
                ' An empty or zero width means only the height is fixed, so "x600" switches to
                ' height-only mode with the width box locked at "0".
                If TextBox7.Text = String.Empty Or TextBox7.Text = "0" Then
                    TextBox7.Text = "0"
                    TextBox7.Enabled = False
                    ResizeByPixelsWidth = 0
                    ResizeByPixelsHeight = 1
                    ResizeByPixels = 0

                End If

                ' An empty or zero height switches to width-only mode. Because this check runs
                ' after the width check, a value with both parts empty ends in width-only mode.
                If TextBox8.Text = String.Empty Or TextBox8.Text = "0" Then
                    TextBox8.Text = "0"
                    TextBox8.Enabled = False
                    ResizeByPixelsWidth = 1
                    ResizeByPixelsHeight = 0
                    ResizeByPixels = 0


                End If
            End If
        Else

            GetProfileXML_Values()

        End If
        ' The index is remembered so Form1_Activated can restore it when the form comes back.
        selectedprofile = ComboBox1.SelectedIndex
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs)

        If ComboBox3.SelectedItem.ToString = FormOptions_mi6a Then Iformat = System.Drawing.Imaging.ImageFormat.Jpeg
        If ComboBox3.SelectedItem.ToString = FormOptions_mi6b Then Iformat = System.Drawing.Imaging.ImageFormat.Png
        If ComboBox3.SelectedItem.ToString = FormOptions_mi6c Then Iformat = System.Drawing.Imaging.ImageFormat.Bmp
        If ComboBox3.SelectedItem.ToString = FormOptions_mi6d Then Iformat = System.Drawing.Imaging.ImageFormat.Tiff
        If ComboBox3.SelectedItem.ToString = FormOptions_mi6e Then Iformat = System.Drawing.Imaging.ImageFormat.Wmf
        If ComboBox3.SelectedItem.ToString = FormOptions_mi6f Then Iformat = System.Drawing.Imaging.ImageFormat.Gif

    End Sub

    ''' <summary>
    ''' Owner-drawn combo items: the ImageList2 image at the item's left edge, then a white
    ''' 125-pixel box starting 30 pixels in, then the image's key text over it. Index -1, raised
    ''' when there is no item, draws nothing.
    ''' </summary>
    Private Sub ComboBox2_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)

        ' A new font is created for each item drawn and disposed at the end of the handler.
        Dim myFont As Font = New Font("Microsoft Sans Serif", 12)

        If e.Index <> -1 Then
            'Draw the current item image and text.
            e.Graphics.DrawImage(ImageList2.Images(e.Index), e.Bounds.Left, e.Bounds.Top)
            e.Graphics.DrawRectangle(Pens.White, e.Bounds.Left + 30, e.Bounds.Top, 125, ImageList2.ImageSize.Height)
            e.Graphics.FillRectangle(Brushes.White, e.Bounds.Left + 30, e.Bounds.Top, 125, ImageList2.ImageSize.Height)
            e.Graphics.DrawString(ImageList2.Images.Keys.Item(e.Index).ToString, myFont, Brushes.Black, e.Bounds.Left + 30, e.Bounds.Top)
        End If
        myFont.Dispose()


    End Sub

    Private Sub ComboBox2_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)

        ' Each combo row is sized to match one ImageList2 image.
        e.ItemHeight = ImageList2.ImageSize.Height
        e.ItemWidth = ImageList2.ImageSize.Width

    End Sub


    Private Sub Form1_Shown(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.Default

        ' Language strings load first, then built-in profile names, then custom profiles. The
        ' image list loads only if TextBox2 already holds a path; any non-empty string compares
        ' greater than String.Empty.
        GetLangXML()
        GetProfileXML_Names()
        GetCustomProfiles()

        If TextBox2.Text > String.Empty Then GetImgList()

    End Sub

    Private Sub TextBox8_MouseEnter(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub TextBox8_MouseLeave(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub txtcustomscale_KeyPress(sender As Object, e As KeyPressEventArgs)

        ' Only characters found in FormOptions_mis6 pass, with Backspace always allowed so the
        ' user can delete.
        Dim charsToKeep As String = FormOptions_mis6
        If (e.KeyChar = ChrW(Keys.Back)) Then
            e.Handled = False
        ElseIf charsToKeep.IndexOf(e.KeyChar) = -1 Then
            e.Handled = True
        End If
    End Sub


    Private Sub txtcustomscale_TextChanged(sender As Object, e As EventArgs)

        My.Settings.ProfileInUse = ComboBox1.SelectedIndex
        My.Settings.Save()

        ' This saves the profile index on each edit. As elsewhere, any selected profile, index 0
        ' included, enables the start button.
        If IsImagePresent(TextBox1.Text) = True And ComboBox1.SelectedIndex >= 0 Then
            btnstartconversion.Enabled = True
        Else
            btnstartconversion.Enabled = False
        End If
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs)

        My.Settings.TIF_Enc_Comp = ComboBox4.SelectedItem.ToString
        Me.Refresh()
        My.Settings.Save()

    End Sub

    Private Sub ComboBox3_Click(sender As Object, e As EventArgs)

        FormFormatSettings.Show()

    End Sub

    Private Sub TextBox2_DragDrop(sender As Object, e As DragEventArgs)

        ' With several files or folders dropped, only the first path is used.
        Dim astr() As String = e.Data.GetData(DataFormats.FileDrop, False)
        TextBox2.Text = astr(0)
        ShowHideControls("show")
        ShowHideControls("monitorOn")
        GetImgList()
        StartFolderMonitor()
    End Sub

    Private Sub TextBox2_DragEnter(sender As Object, e As DragEventArgs)

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub TextBox2_KeyUp(sender As Object, e As KeyEventArgs)
        Dim appinputfoldername As String
        appinputfoldername = AppFolders(0)
        ' Case-insensitive match of the app's own img folder under AppFolders(0), with either
        ' "\img" or "\IMG\img" appended; such input is ignored entirely.
        If UCase(TextBox2.Text) = UCase(appinputfoldername & "\img") Or UCase(TextBox2.Text) = UCase(appinputfoldername & "\IMG\img") Then
            Exit Sub

        Else
            If IsImagePresent(TextBox2.Text) = True Then
                ShowHideControls("show")
                ShowHideControls("monitorOn")
                StartFolderMonitor()
                btnMonitor.Enabled = True
            Else
                ' An invalid path leaves folder monitoring off and shows the two-part message on
                ' the monitor button. GetImgList still runs below in both cases.
                btnMonitor.Text = Form1_msg17 & vbCrLf & Form1_msg18
                btnMonitor.Enabled = False
            End If


            GetImgList()
        End If

    End Sub

    Private Sub txtbckgrdoutput_DragDrop(sender As Object, e As DragEventArgs)
        Dim astr() As String = e.Data.GetData(DataFormats.FileDrop, False)
        TextBox1.Text = astr(0)

        If IsImagePresent(TextBox1.Text) = True Then
            ShowHideControls("show")
            ' The start button needs both a valid output path and a selected profile. The repeated
            ' IsImagePresent call gives the same answer as the outer one for the same text.
            If IsImagePresent(TextBox1.Text) = True And ComboBox1.SelectedIndex >= 0 Then
                btnstartconversion.Enabled = True
            Else
                btnstartconversion.Enabled = False
            End If
        Else
            btnstartconversion.Enabled = False

        End If

    End Sub


    Private Sub txtbckgrdoutput_DragEnter(sender As Object, e As DragEventArgs)

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtbckgrdoutput_KeyUp(sender As Object, e As KeyEventArgs)

        If IsImagePresent(TextBox1.Text) = True Then
            ShowHideControls("show")
            If IsImagePresent(TextBox1.Text) = True And ComboBox1.SelectedIndex >= 0 Then
                btnstartconversion.Enabled = True
            Else
                btnstartconversion.Enabled = False
            End If
        Else
            btnstartconversion.Enabled = False


        End If
    End Sub

    Private Sub videobitratetoblock(sender As Object, e As KeyPressEventArgs)

        ' These key filters pass only characters in FormOptions_mis6 and, unlike
        ' txtcustomscale_KeyPress, make no exception for Backspace.
        Dim charsToKeep As String = FormOptions_mis6
        If charsToKeep.IndexOf(e.KeyChar) = -1 Then
            e.Handled = True
        End If

    End Sub


    Private Sub videofrmratetoblock(sender As Object, e As KeyPressEventArgs)

        Dim charsToKeep As String = FormOptions_mis6
        If charsToKeep.IndexOf(e.KeyChar) = -1 Then
            e.Handled = True
        End If
    End Sub

    Private Sub startbitrate(sender As Object, e As KeyPressEventArgs)


        Dim charsToKeep As String = FormOptions_mis6
        If charsToKeep.IndexOf(e.KeyChar) = -1 Then
            e.Handled = True
        End If
    End Sub

    Private Sub endingbitrate(sender As Object, e As KeyPressEventArgs)

        Dim charsToKeep As String = FormOptions_mis6
        If charsToKeep.IndexOf(e.KeyChar) = -1 Then
            e.Handled = True
        End If
    End Sub

    Private Sub bitrateincrement(sender As Object, e As KeyPressEventArgs)

        Dim charsToKeep As String = FormOptions_mis6
        If charsToKeep.IndexOf(e.KeyChar) = -1 Then
            e.Handled = True
        End If
    End Sub

    Private Sub ComboBox10_SelectedIndexChanged(sender As Object, e As EventArgs)

        ' Whatever ComboBox10 selects, ComboBox6 is put back to the saved LangToUse value.
        ComboBox6.SelectedItem = My.Settings.LangToUse

    End Sub

    Private Sub Form1_Activated(sender As Object, e As EventArgs)

        ' Restores the profile remembered by ComboBox1_SelectedIndexChanged. Assigning a different
        ' index raises that handler again, which reloads the profile's values.
        ComboBox1.SelectedIndex = selectedprofile

    End Sub

    Private Sub comboboxprofiles_MouseEnter(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.Hand

    End Sub

    Private Sub comboboxprofiles_MouseLeave(sender As Object, e As EventArgs)

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub PictureBox14_Click(sender As Object, e As EventArgs)

        FormProfile.Show()
        Me.Hide()
    End Sub


    Private Sub PictureBox15_MouseEnter(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.Hand

    End Sub

    Private Sub PictureBox15_MouseLeave(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnshowhide_Click(sender As Object, e As EventArgs)

        ' Fixed positions and sizes restore the full layout of the three panels before FormProfile
        ' is shown and this form hides.
        Panel13.Visible = True
        Panel13.Location = New Point(3, 3)
        Panel13.Size = New Size(432, 286)

        Panel6.Visible = True
        Panel6.Location = New Point(15, 440)
        Panel6.Size = New Size(452, 60)

        Panel2.Visible = True
        Panel2.Location = New Point(11, 29)
        Panel2.Size = New Size(455, 47)
        btnshowhide.Visible = False
        ComboBox1.Enabled = True
        FormProfile.Show()
        FormProfile.BringToFront()
        Me.Hide()

        Watermark.Visible = False
        Overlay.Visible = False
        Splitter1.Visible = False

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs)

        FormFTP.Show()
        ' The FTP form's Button1_Click runs directly, as if its button had been pressed, right
        ' after the form is shown.
        FormFTP.Button1_Click(Me, EventArgs.Empty)
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs)

        ' The show/hide button is disposed before the whole application exits.
        btnshowhide.Dispose()
        Application.Exit()
    End Sub

    Private Sub PictureBox14_Click_1(sender As Object, e As EventArgs)

        FormInfo.Show()
        FormInfo.BringToFront()
        Watermark.Visible = True
        Overlay.Visible = False
        Me.Hide()

    End Sub

    Private Sub btnopenfoldersinput_Click(sender As Object, e As EventArgs)

        If IsImagePresent(My.Settings.InputPreviousPath) = True Then
            ' A stored empty path is replaced by the default text Form1_mi6; otherwise the last
            ' input folder is restored and monitoring starts on it.
            If My.Settings.InputPreviousPath = String.Empty Then
                TextBox2.Text = Form1_mi6
            Else
                TextBox2.Text = My.Settings.InputPreviousPath
            End If

            ShowHideControls("show")
            ShowHideControls("monitorOn")
            GetImgList()
            StartFolderMonitor()

        Else
            MsgBox(Form1_msg12, MsgBoxStyle.Exclamation, MsgBoxTitle)
        End If
        ' The profiles named FormOptions_mi7 and FormOptions_mi0 keep both pixel boxes locked.
        If ComboBox1.Text = FormOptions_mi7 Or ComboBox1.Text = FormOptions_mi0 Then
            TextBox7.Enabled = False
            TextBox8.Enabled = False
        End If


    End Sub

    Private Sub btnopenfoldersoutput_Click(sender As Object, e As EventArgs)

        ' With no saved output path, this button disables itself and shows Form1_mi7, and TextBox1
        ' keeps its current text.
        If My.Settings.OutputPreviousPath = String.Empty Then
            btnopenfoldersoutput.Text = Form1_mi7
            btnopenfoldersoutput.Enabled = False
        Else
            btnopenfoldersoutput.Enabled = True
            TextBox1.Text = My.Settings.OutputPreviousPath
        End If

        If IsImagePresent(TextBox1.Text) = True Then
            ShowHideControls("show")
            If IsImagePresent(TextBox1.Text) = True And ComboBox1.SelectedIndex >= 0 Then
                btnstartconversion.Enabled = True
            Else
                btnstartconversion.Enabled = False
            End If
        Else
            btnstartconversion.Enabled = False
        End If

    End Sub

    Private Sub PictureBox9_Click(sender As Object, e As EventArgs)
        Me.Hide()
        Overlay.Visible = False
        Watermark.Visible = True

    End Sub

    Private Sub PictureBox17_Click(sender As Object, e As EventArgs)
        ' The reverse of the hide handlers: shows this form with Overlay visible and Watermark
        ' hidden.
        Me.Show()
        Watermark.Visible = False
        Overlay.Visible = True


    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)

        Application.DoEvents()
        FormBatchPanel.ToolStripLabel1.Visible = False
        FormBatchPanel.ProgressBar1.Visible = True
        IsMsgBoxRunning = 1

        FormBatchPanel.Show()
        FormBatchPanel.BringToFront()
        Application.DoEvents()
        Watermark.Visible = True
        Overlay.Visible = False
        FormFTP.Button1_Click(Me, EventArgs.Empty)

        FormFTP.Show()
        FormFTP.BringToFront()
        IsMsgBoxRunning = 0
        Me.Hide()

    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs)
        FormWatermark.Show()
        FormWatermark.BringToFront()
        Me.Hide()
        Watermark.Visible = True
        Overlay.Visible = False
    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs)
        ' Reuses btnshowhide_Click's layout reset and then hides the button again.
        btnshowhide_Click(Me, EventArgs.Empty)
        btnshowhide.Visible = False
        Me.Hide()
    End Sub

    Private Sub PictureBox10_Click(sender As Object, e As EventArgs)
        FormOptions.Show()
        FormOptions.BringToFront()
        Me.Hide()
        Watermark.Visible = True
        Overlay.Visible = False
    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub bulbit_Click(sender As Object, e As EventArgs)
        FormInfo.Show()
        FormInfo.BringToFront()
    End Sub

    Private Sub HideForm_Click(sender As Object, e As EventArgs)
        Me.Hide()
        Overlay.Visible = False
        Watermark.Visible = True
    End Sub

    Private Sub WorkerThread()



        ' A new worker is created on every call, with progress reporting and cancellation turned
        ' on, and started at once.
        BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        BackgroundWorker1.RunWorkerAsync()


    End Sub

    Private Sub BackgroundWorker1_Stop()

        ' Only requests a stop. DoWork checks the flag once per pass, so the clock halts within
        ' about one second.
        BackgroundWorker1.CancelAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        ' Counts 0, 1 to 60, then 1 to 60 again for as long as it runs. The value is always at
        ' most 60 after the increment, so the loop's condition never ends it and cancellation is
        ' the only exit.
        Dim taskPercentage As Long = 0

        'While not cancelled
        Do
            If BackgroundWorker1.CancellationPending Then Exit Do

            'Report Progress
            BackgroundWorker1.ReportProgress(taskPercentage, String.Empty)
            ' One report per second makes each value an elapsed second.
            Threading.Thread.Sleep(1000)

            If taskPercentage = 60 Then
                taskPercentage = 0
            End If
            taskPercentage += 1

        Loop While taskPercentage <= 60

    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As _
       System.ComponentModel.ProgressChangedEventArgs)

        'Get Values
        secs = e.ProgressPercentage
        ' Seconds are zero-padded to two digits, so 7 shows as "07". The 60 tick itself shows "60"
        ' before the next tick shows "01".
        If secs < 10 Then
            FormProgress.lbl2secs.Text = "0" & secs.ToString

        Else
            FormProgress.lbl2secs.Text = secs.ToString

        End If

        ' Every 60th tick adds a minute, padded the same way.
        If secs = 60 Then
            mins += 1
            If mins < 10 Then
                FormProgress.lblmins.Text = "0" & mins.ToString
            Else
                FormProgress.lblmins.Text = mins.ToString
            End If
        End If

        ' At 60 minutes the minute label is reset to "00" in the same call and an hour is added,
        ' so "60" never stays on screen.
        If mins = 60 Then
            mins = 0
            FormProgress.lblmins.Text = "00"
            hrs += 1

            If hrs < 10 Then
                FormProgress.lblhrs.Text = "0" & hrs.ToString
            Else
                FormProgress.lblhrs.Text = hrs.ToString

            End If
        End If

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As _
   System.ComponentModel.RunWorkerCompletedEventArgs)

    End Sub

End Class
