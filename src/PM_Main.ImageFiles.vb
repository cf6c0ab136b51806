' Finds image files under a folder and runs each one through load, resize and save, using shared
' form fields instead of parameters. SearchForFiles walks folders with the Win32
' FindFirstFile/FindNextFile calls and fills FileListArray with the files whose extension is in
' the spec list. FromFile reads a file into ImageData through a long-path CreateFile handle and
' decodes it into img, choosing imgFormat and keeping any EXIF items. Rescale resizes img, and
' ToFile encodes img in imgFormat, writes it, records the output path and disposes img, so
' FromFile has to run again before the next file. Failures go to an HTML error log, and SetButtons
' switches which side panel is shown.
Imports System.Runtime.InteropServices, System.IO, Microsoft.Win32.SafeHandles, System.ComponentModel, System.Globalization, System.Threading
Imports FreeImageAPI.FREE_IMAGE_FORMAT, System.Text.RegularExpressions

Partial Public Class PM_Main
    Inherits Form

#Region " Build/Convert Functions "

    ''' <summary>
    ''' Adds to FileListArray every matching file in sRoot, which must end in "\" because the
    ''' pattern "*" &amp; sExt is appended straight to it. When fps.bRecurse is set, it also
    ''' searches every subfolder, depth first.
    ''' </summary>
    Private Sub SearchForFiles(ByVal sRoot As String)
        Dim hFile&, r%
        Dim WFD As WIN32_FIND_DATA
        ' A UNC root such as "\\srv\share\" becomes "\\?\UNC\srv\share\*" plus sExt. A local root
        ' gets a plain "\\?\" prefix. Both forms let paths run past the usual length limit.
        If sRoot.StartsWith("\\") Then
            Dim uncpath As String = sRoot.Remove(0, 2)
            hFile = FindFirstFile("\\?\UNC\" & uncpath & "*" & sExt, WFD)
            ' With RunDebug on, each search pattern is appended to debuglog as an HTML line.
            If RunDebug = True Then
                Dim dl As New StreamWriter(debuglog, True) : dl.WriteLine("\\?\UNC\" & uncpath & "*" & sExt) : dl.WriteLine("<br>") : dl.Close()
            End If
        Else
            hFile = FindFirstFile("\\?\" & sRoot & "*" & sExt, WFD)
            If RunDebug = True Then
                Dim dl As New StreamWriter(debuglog, True) : dl.WriteLine("\\?\" & sRoot & "*" & sExt) : dl.WriteLine("<br>") : dl.Close()
            End If
        End If
        ' INVALID_HANDLE_VALUE is returned when nothing matches or the folder cannot be read;
        ' the folder then adds nothing.
        If hFile <> INVALID_HANDLE_VALUE Then
            Do
                If (WFD.dwFileAttributes And FileAttributes.Directory) <> 0 Then
                    ' Skips "." and "..", and also any folder whose name begins with a dot.
                    If Asc(WFD.cFileName) <> vbDot Then
                        If fps.bRecurse = True Then
                            ' The subfolder's own debug line is written only after the recursive
                            ' search of that subfolder returns.
                            SearchForFiles(sRoot & TrimNull(WFD.cFileName) & "\")
                            If RunDebug = True Then
                                Dim dl As New StreamWriter(debuglog, True) : dl.WriteLine(sRoot & TrimNull(WFD.cFileName) & "\") : dl.WriteLine("<br>") : dl.Close()
                            End If
                        End If
                    End If
                Else
                    ' Only files are tested here. Folders never land in FileListArray.
                    If MatchSpec(WFD.cFileName, fps.sFileNameExt) Then
                        ' r is 0 on the first add, so the array is created with one slot. After
                        ' that the array grows by one each time, and r becomes its last index. For
                        ' example, 3 entries grow to 4 and r becomes 3.
                        If FileListArray Is Nothing Then
                            ReDim Preserve FileListArray(r)
                        Else
                            ReDim Preserve FileListArray(FileListArray.Length)
                            r = FileListArray.Length - 1
                        End If
                        ' Lets the form repaint and handle input during long folder walks.
                        Application.DoEvents()
                        'this is where the actual file is added to filelist (finally), the previous stuff above is just the logic flow.
                        FileListArray(r) = sRoot & TrimNull(WFD.cFileName)
                        If RunDebug = True Then
                            Dim dl As New StreamWriter(debuglog, True) : dl.WriteLine(sRoot & TrimNull(WFD.cFileName)) : dl.WriteLine("<br>") : dl.Close()
                        End If
                    End If
                End If
            Loop While FindNextFile(hFile, WFD)
            ' The search handle is closed only after FindNextFile returns False, which happens
            ' once the folder has no more entries.
            FindClose(hFile)
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Adds a single trailing "\" when the path lacks one. "C:\pics" becomes "C:\pics\", and
    ''' "\\srv\share\" is left unchanged. Both branches give the same result.
    ''' </summary>
    Private Function QualifyPath(ByVal sPath As String) As String
        If sPath.StartsWith("\\") Or sPath.StartsWith("\") Then
            If sPath.EndsWith("\") Then
                QualifyPath = sPath
            Else
                QualifyPath = sPath & "\"
            End If

        Else
            If sPath.EndsWith("\") Then
                QualifyPath = sPath
            Else
                QualifyPath = sPath & "\"
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns every character of startstr, starting at index 0.
    ''' </summary>
    Private Function TrimNull(ByVal startstr As String) As String
        TrimNull = startstr.Substring(0, startstr.Length)
    End Function

    ''' <summary>
    ''' Returns True when FindFirstFile finds the named entry and that entry has the directory
    ''' attribute.
    ''' </summary>
    Private Function APIFolderExists(ByVal sFolder As String) As Boolean
        Dim hFile& : Dim WFD As WIN32_FIND_DATA
        ' When both values are empty or Nothing, the function exits with its default result of
        ' False.
        If sFolder = Nothing And TextBox2.Text = Nothing Then Exit Function
        ' Drops the trailing "\" so that FindFirstFile looks up the folder entry itself rather
        ' than the folder's contents.
        sFolder = UnQualifyPath(sFolder)
        hFile = FindFirstFile(sFolder, WFD)
        ' The Boolean and Integer are combined bitwise. A valid handle gives True (-1), and -1 And
        ' 16 gives 16, which is nonzero and so True. A file entry gives 0, which is False.
        APIFolderExists = ((hFile <> INVALID_HANDLE_VALUE) And (WFD.dwFileAttributes And FILE_ATTRIBUTE_DIRECTORY))
        If hFile <> INVALID_HANDLE_VALUE Then FindClose(hFile)
    End Function

    ''' <summary>
    ''' Expects a non-empty string after trimming, because it reads the last character. Only one
    ''' trailing "\" is removed.
    ''' </summary>
    Private Function UnQualifyPath(ByVal sFolder As String) As String
        sFolder = Trim(sFolder)
        If sFolder.Substring(sFolder.Length - 1) = "\" Then
            UnQualifyPath = sFolder.Remove(sFolder.Length - 1, 1)
        Else
            UnQualifyPath = sFolder
        End If
    End Function

    ''' <summary>
    ''' For "photo.JPG" with the spec "*.jpg;*.png", s is "JPG". The search for ".JPG;" in
    ''' "*.JPG;*.PNG;" finds a match, so the result is True.
    ''' </summary>
    Private Function MatchSpec(ByVal sFile As String, ByVal sSpec As String) As Boolean
        Dim c%, s$
        ' InStrRev gives the 1-based position of the last dot, which works as the 0-based start of
        ' the extension. When there is no dot it returns 0, and the whole name is tested as the
        ' extension.
        s = sFile.Substring(InStrRev(sFile, "."))
        ' Comparison is case-insensitive, and the whole extension has to appear after a dot
        ' anywhere in the spec list, ending where a spec entry ends (at ";" or the end).
        c = InStr(1, UCase(sSpec) & ";", "." & UCase(s) & ";")
        If c > 0 Then
            MatchSpec = True
        Else
            MatchSpec = False
        End If
    End Function

    Sub DisplayQCM_Button()
        ' Index 0 (the first item) and -1 (no selection) both leave the button disabled.
        If ComboBox3.SelectedIndex > 0 Then
            ButtonQCM.Enabled = True
        Else
            ButtonQCM.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The first tab and Panel1 are shown at startup.
    ''' </summary>
    Sub DisplayPanelsButtonsOnStartUp()
        ButtonInUse = "ButtonTab1"
        SetButtons()
    End Sub

    ''' <summary>
    ''' Lays out the six panels, un-highlights the ButtonPrevious tab and hides its panel, then
    ''' highlights the ButtonInUse tab and shows its panel. Callers set both names before calling.
    ''' </summary>
    Sub SetButtons()
        If ProfileEditorOpen = False Then
            Panel1.Size = New Point(608, 350)
        Else
            Panel1.Size = New Point(608, 350)
        End If
        Panel2.Size = New Point(608, 350)
        Panel3.Size = New Point(608, 350)
        Panel4.Size = New Point(608, 407)
        Panel5.Size = New Point(608, 407)
        Panel6.Size = New Point(608, 407)
        Panel1.Location = New Point(180, 152)
        Panel2.Location = New Point(180, 152)
        Panel3.Location = New Point(180, 152)
        Panel4.Location = New Point(180, 152)
        Panel5.Location = New Point(180, 152)
        Panel6.Location = New Point(180, 152)

        ' An empty ButtonPrevious hides all six panels, because no tab was chosen before.
        Select Case ButtonPrevious
            Case ""
                Panel1.Visible = False
                Panel2.Visible = False
                Panel3.Visible = False
                Panel4.Visible = False
                Panel5.Visible = False
                Panel6.Visible = False

            Case "ButtonTab1"
                ButtonTab1.BackgroundImage = Nothing
                ButtonTab1.ForeColor = Color.Black
                Panel1.Visible = False

            Case "ButtonTab2"
                ButtonTab2.BackgroundImage = Nothing
                ButtonTab2.ForeColor = Color.Black
                Panel2.Visible = False

            Case "ButtonTab3"
                ButtonTab3.BackgroundImage = Nothing
                ButtonTab3.ForeColor = Color.Black
                Panel3.Visible = False

            Case "ButtonTab4"
                ButtonTab4.BackgroundImage = Nothing
                ButtonTab4.ForeColor = Color.Black
                Panel4.Visible = False

            Case "ButtonTab5"
                ButtonTab5.BackgroundImage = Nothing
                ButtonTab5.ForeColor = Color.Black
                Panel5.Visible = False

            ' Panel6 has no tab button of its own, so leaving it clears the highlight from all
            ' five tabs.
            Case "PictureBox5"
                ButtonTab1.BackgroundImage = Nothing
                ButtonTab2.BackgroundImage = Nothing
                ButtonTab3.BackgroundImage = Nothing
                ButtonTab4.BackgroundImage = Nothing
                ButtonTab5.BackgroundImage = Nothing
                Panel6.Visible = False
        End Select

        ' Focus moves to PictureBox5 in every case, so no tab button keeps the focus outline.
        Select Case ButtonInUse
            Case "ButtonTab1"
                ButtonTab1.BackgroundImage = ImageList_sidebuttons.Images(0)
                ButtonTab1.ForeColor = Color.Black
                PictureBox5.Focus()
                Panel1.Visible = True
                Panel1.BringToFront()

            Case "ButtonTab2"
                ButtonTab2.BackgroundImage = ImageList_sidebuttons.Images(0)
                ButtonTab2.ForeColor = Color.Black
                PictureBox5.Focus()
                Panel2.Visible = True
                Panel2.BringToFront()

            Case "ButtonTab3"
                ButtonTab3.BackgroundImage = ImageList_sidebuttons.Images(0)
                ButtonTab3.ForeColor = Color.Black
                PictureBox5.Focus()
                Panel3.Visible = True
                Panel3.BringToFront()

            Case "ButtonTab4"
                ButtonTab4.BackgroundImage = ImageList_sidebuttons.Images(0)
                ButtonTab4.ForeColor = Color.Black
                PictureBox5.Focus()
                Panel4.Visible = True
                Panel4.BringToFront()

            Case "ButtonTab5"
                ButtonTab5.BackgroundImage = ImageList_sidebuttons.Images(0)
                ButtonTab5.ForeColor = Color.Black
                PictureBox5.Focus()
                Panel5.Visible = True
                Panel5.BringToFront()

            Case "PictureBox5"
                PictureBox5.Focus()
                Panel6.Visible = True
                Panel6.BringToFront()
        End Select
    End Sub

    Sub SetImgFormat(ByVal filename As String)
        ' Only the extension counts, so a folder such as "pics.jpg" does not make a PNG in it a
        ' Jpeg. If no branch matches, imgFormat keeps its previous value.
        filename = IO.Path.GetExtension(filename)
        ' ".JPEG" is tested on its own because it does not contain ".JPG". ".TIFF" already
        ' contains ".TIF".
        If InStr(UCase(filename), ".JPG") > 0 Or InStr(UCase(filename), ".JPEG") > 0 Then
            imgFormat = Imaging.ImageFormat.Jpeg
        ElseIf InStr(UCase(filename), ".PNG") > 0 Then
            imgFormat = Imaging.ImageFormat.Png
        ElseIf InStr(UCase(filename), ".BMP") > 0 Then
            imgFormat = Imaging.ImageFormat.Bmp
        ElseIf InStr(UCase(filename), ".TIF") > 0 Or InStr(UCase(filename), ".TIFF") > 0 Then
            imgFormat = Imaging.ImageFormat.Tiff
        ElseIf InStr(UCase(filename), ".GIF") > 0 Then
            imgFormat = Imaging.ImageFormat.Gif
        End If
    End Sub

#Region " Open Images to Process "
    ''' <summary>
    ''' Loads filename into img. On failure it sets ImgMemErr, or ImgSkipCnt and FileDoesNotExist,
    ''' for the caller to check.
    ''' </summary>
    Sub FromFile(ByVal filename As String)
        ' When SetFormatForAll is 1, imgFormat is left as set elsewhere, and the source extension
        ' is ignored.
        If SetFormatForAll = 0 Then SetImgFormat(filename)

        Try
            ' Opens the file once just to copy its metadata into propItems for ToFile. The Bitmap
            ' is disposed at once so it does not keep the file locked.
            If Retain_EXIF = True Then
                Dim orgimage As Image = New Bitmap(filename.Replace("\", IO.Path.DirectorySeparatorChar))
                propItems = orgimage.PropertyItems
                orgimage.Dispose()
            End If
            ' Any failure to open or read the file throws, and the outer Catch turns it into a
            ' skip.
            ReadDataToMemory(filename)
            Processing.Refresh()

            Try
                ' InStr returns a position, so any nonzero value means ".WMF" appears in the path.
                If InStr(UCase(filename), ".WMF") Then
                    Dim orgWMF As Image = Image.FromFile(filename.Replace("\", IO.Path.DirectorySeparatorChar), True)
                    Dim bmp As System.Drawing.Bitmap = New Bitmap(orgWMF)
                    Dim g As Graphics = Graphics.FromImage(bmp)
                    ' Clearing to white and redrawing the metafile gives it a white background in
                    ' the output bitmap.
                    g.Clear(Color.White)
                    g.DrawImage(orgWMF, 0, 0, orgWMF.Width, orgWMF.Height)
                    Dim memStream As New MemoryStream
                    bmp.Save(memStream, imgFormat)
                    g.Dispose() : bmp.Dispose() : orgWMF.Dispose()
                    ' The metafile is stored as a bitmap already encoded in imgFormat, and IsWMF
                    ' records that this path was taken.
                    img = Bitmap.FromStream(memStream)
                    IsWMF = 1
                Else
                    Try
                        ' GDI+ needs the source stream to stay open while the image is in use, so
                        ' the MemoryStream is not disposed here.
                        img = Bitmap.FromStream(New MemoryStream(ImageData))
                        ' Frees the file bytes once they have been decoded into img.
                        ImageData = New Byte() {}
                    Catch ex As Exception
                    End Try
                End If

                Dim sure As Imaging.ImageFormat = img.RawFormat 'This is needed to prevent an occasional formatexception on memorystream. do NOT remove.
                ' libgdiplus aborts or throws when an image read from a stream (a TIFF, a palette
                ' image) is saved as TIFF; a copy of it saves.
                If Imaging.ImageFormat.Tiff.Equals(imgFormat) Then img = New Bitmap(img)
                If QuickConvert.imgquickconvert = 0 Then
                    ' A copy, since ToFile disposes img while the preview still shows it.
                    If ShowImgPreview = True Then Processing.PictureBox3.Image = New Bitmap(img)
                End If
                ImgMemErr = 0
                Exit Sub
            Catch ex As OutOfMemoryException
                ' Only OutOfMemoryException is handled at this level. Any other error from the
                ' inner block falls through to the outer Catch and marks the file as skipped.
                If cmdline_SupressMsgs = 0 Then MsgBox(Form1_msg14, MsgBoxStyle.Exclamation, MsgBoxTitle)
                ImgMemErr = 1
                Exit Sub
            End Try
        Catch ex As Exception
            ' Every other failure, including the Win32Exception from ReadDataToMemory, marks the
            ' file as skipped.
            ImgSkipCnt = 1 : FileDoesNotExist = 1
        End Try
    End Sub
#End Region

#Region " Save Images to Disk "

    ''' <summary>
    ''' Writes dataToWrite to fileName through a long-path handle. Failures surface as exceptions
    ''' for ToFile's Catch.
    ''' </summary>
    Private Sub writeToDisk(ByVal fileName As String, ByVal dataToWrite() As Byte)
        ' A name exactly 255 characters long is left unwritten.
        If fileName.Length = 255 Then Exit Sub
        ' "\\srv\share\a.jpg" becomes "\\?\UNC\srv\share\a.jpg", and "C:\a.jpg" becomes
        ' "\\?\C:\a.jpg".
        If fileName.StartsWith("\\") Then
            fileName = fileName.Remove(0, 2)
            fileName = "\\?\UNC\" & fileName
        Else
            fileName = "\\?\" & fileName
        End If
        Dim h As SafeFileHandle = CreateFile(fileName, FileAccess.Write, FileShare.None, IntPtr.Zero, FileMode.Create, 0, IntPtr.Zero)
        ' An invalid handle makes the FileStream constructor throw, so a failed CreateFile does
        ' not go unnoticed.
        Dim fs As New FileStream(h, FileAccess.Write)
        Try
            fs.Write(dataToWrite, 0, dataToWrite.Length)
        Finally
            ' Each close is wrapped separately, so a failure closing the stream still lets the
            ' handle close.
            Try : fs.Close() : Catch ex As Exception : End Try
            Try : h.Close() : Catch ex As Exception : End Try
        End Try
    End Sub

    ''' <summary>
    ''' Fills ImageData with the whole file, using the same long-path prefixes as writeToDisk.
    ''' </summary>
    Public Sub ReadDataToMemory(ByVal fileName As String)
        Dim fh As SafeFileHandle : Dim longPath As String = Nothing
        If fileName.StartsWith("\\") Then
            fileName = fileName.Remove(0, 2) : longPath = "\\?\UNC\" & fileName
        Else
            longPath = "\\?\" & fileName
        End If
        ' FileShare.None makes the open fail while another process has the file open.
        fh = CreateFile(longPath, FileAccess.Read, FileShare.None, IntPtr.Zero, FileMode.Open, 0, IntPtr.Zero)
        ' The error code is read right after CreateFile, before any other call can replace it.
        Dim errorcode As Integer = Marshal.GetLastWin32Error()
        If fh.IsInvalid Then Throw New Win32Exception(errorcode)
        Dim fs As New FileStream(fh, FileAccess.Read)
        ' The upper bound is Length - 1, so a 1000-byte file gives indices 0 to 999. An empty file
        ' gives an empty array.
        ReDim ImageData(fs.Length - 1)
        fs.Read(ImageData, 0, fs.Length)
        fs.Close() : fh.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Writes img to filename in imgFormat, optionally with its metadata and a new extension. It
    ''' records the written path and disposes img and the encoding stream on every path.
    ''' </summary>
    Sub ToFile(ByVal filename As String)
        Dim dirpath As String = System.IO.Path.GetDirectoryName(filename)
        Dim filenm As String = System.IO.Path.GetFileNameWithoutExtension(filename)
        Dim ext As String = System.IO.Path.GetExtension(filename)
        If Retain_EXIF = True Then
            ' Metadata is put back before encoding so that the saved file carries it. libgdiplus
            ' (Mono) refuses SetPropertyItem, and the image is then saved without it.
            Try
                For Each pi As Imaging.PropertyItem In propItems
                    img.SetPropertyItem(pi)
                Next
            Catch ex As NotSupportedException
            End Try
        End If

        ' With SetFormatForAll, "C:\out\a.png" and a ComboBox2 choice of "JPG" become
        ' "C:\out\a.jpg". The TIFF test below uses this new name.
        If SetFormatForAll = 1 Then
            filename = dirpath & "\" & filenm & "." & LCase(ComboBox2.SelectedItem.ToString)
        End If

        Dim encodedStream As New MemoryStream
        ' In quick-convert mode the target extension, not the source file, decides the encoder.
        If QuickConvert.imgquickconvert = 1 Then
            SetImgFormat(filename)
        End If

        Try
            img.Save(encodedStream, imgFormat)
            ' TIFF is first encoded by GDI+, then reloaded by FreeImage and written straight to
            ' filename. The setting selects no compression for 0 or LZW for 1. As in the
            ' writeToDisk branch below, which the GoTo skips, SimulationMode writes nothing and
            ' the written file is added to FileListArrayToNewPath.
            If InStr(LCase(filename), ".tif") Or InStr(LCase(filename), ".tiff") Then
                ' FreeImage reads from the stream's position, which the encode left at the end.
                encodedStream.Position = 0
                Dim tiffDib As FreeImageAPI.FIBITMAP = FreeImageAPI.FreeImage.LoadFromStream(encodedStream)
                If SimulationMode = 0 Then
                    If My.Settings.TIF_Enc_Comp = 0 Then
                        FreeImageAPI.FreeImage.Save(FIF_TIFF, tiffDib, filename, FreeImageAPI.FREE_IMAGE_SAVE_FLAGS.TIFF_NONE)
                    ElseIf My.Settings.TIF_Enc_Comp = 1 Then
                        FreeImageAPI.FreeImage.Save(FIF_TIFF, tiffDib, filename, FreeImageAPI.FREE_IMAGE_SAVE_FLAGS.TIFF_LZW)
                    End If
                    FileListToNewPathArrayBuilder(filename)
                End If
                FreeImageAPI.FreeImage.Unload(tiffDib) : tiffDib.SetNull() : GoTo DisposeStreams
            Else

                ' Non-TIFF images are disposed here because their encoded bytes are already in
                ' encodedStream.
                img.Dispose()
            End If
        Catch ex As Exception
            ' Nothing is written when the image could not be encoded or saved.
            If cmdline_SupressMsgs = 0 Then WriteToErrorLog(filename, Form1_err2)
            GoTo DisposeStreams
        End Try

        Try
            ' The bytes are written with the same folder and base name as filename. Only the
            ' extension differs between the two branches.
            Dim imageBytes() As Byte = encodedStream.ToArray
            If SetFormatForAll = 1 Then
                If SimulationMode = 0 Then
                    writeToDisk(dirpath & "\" & filenm & "." & LCase(ComboBox2.SelectedItem.ToString), imageBytes)
                    FileListToNewPathArrayBuilder(dirpath & "\" & filenm & "." & LCase(ComboBox2.SelectedItem.ToString))
                End If
            Else
                If SimulationMode = 0 Then
                    writeToDisk(dirpath & "\" & filenm & ext, imageBytes)

                    FileListToNewPathArrayBuilder(dirpath & "\" & filenm & ext)
                End If
            End If

        Catch ex As Exception
            If cmdline_SupressMsgs = 0 Then WriteToErrorLog(filename, Form1_err2)
        End Try
' Both the TIFF path and the error paths jump here, so the stream and img are always released.
DisposeStreams:
        encodedStream.Dispose()
        img.Dispose()
        encodedStream.Dispose()
        img.Dispose()

        dib.SetNull()
    End Sub

    ''' <summary>
    ''' Appends path to FileListArrayToNewPath and leaves FileListArrayToNewPathInt equal to the new
    ''' count. With 2 entries, the array grows to 3, the path is stored at index 2, and the counter
    ''' becomes 3.
    ''' </summary>
    Sub FileListToNewPathArrayBuilder(ByVal path As String)
        If FileListArrayToNewPath Is Nothing Then
            ReDim Preserve FileListArrayToNewPath(FileListArrayToNewPathInt)
        Else
            ReDim Preserve FileListArrayToNewPath(FileListArrayToNewPath.Length)
            FileListArrayToNewPathInt = FileListArrayToNewPath.Length - 1
        End If
        FileListArrayToNewPath(FileListArrayToNewPathInt) = path
        FileListArrayToNewPathInt = FileListArrayToNewPathInt + 1
    End Sub

    ''' <summary>
    ''' Applies each enabled resize mode to img in turn, then rotates and encodes it into ms. factor
    ''' is used only by the percentage mode.
    ''' </summary>
    Sub Rescale(ByVal factor As Double)
        If ResizeByPixels = 1 Then
            SetPixelW = TextBox5.Text
            SetPixelH = TextBox6.Text
            ' The larger typed value goes to the image's longer side. With 800 and 600, a
            ' 4000x3000 image becomes 800x600, and a 3000x4000 image becomes 600x800.
            If img.Size.Width > img.Size.Height Or img.Size.Width = img.Size.Height Then
                Try
                    Dim resized As Image = New Bitmap(img, New Size(SetPixelW, SetPixelH))
                    ' img is replaced only after the new bitmap exists, so a failed resize leaves
                    ' the old image intact.
                    img.Dispose() : img = resized
                Catch ex As Exception
                    ImgSkipCnt = 1 : ImgSkipConvert = 1
                End Try
            Else
                Try
                    Dim resized As Image = New Bitmap(img, New Size(SetPixelH, SetPixelW))
                    img.Dispose() : img = resized
                Catch ex As Exception
                    ImgSkipCnt = 1 : ImgSkipConvert = 1
                End Try
            End If
        End If

        If ResizeByPixelsHeight = 1 Then

            SetPixelH = TextBox6.Text
            ' Keeps the aspect ratio. A 4000x3000 image with height 600 gives 4000 / 3000 * 600 =
            ' 800 wide.
            Dim outputwidth As Decimal = img.Size.Width / img.Size.Height * SetPixelH

            Try
                Dim resized As Image = New Bitmap(img, New Size(outputwidth, SetPixelH))
                img.Dispose() : img = resized
            Catch ex As Exception
                ImgSkipCnt = 1 : ImgSkipConvert = 1
            End Try
        End If

        If ResizeByPixelsWidth = 1 Then
            SetPixelW = TextBox5.Text
            ' A 4000x3000 image with width 800 gives 3000 / 4000 * 800 = 600 high.
            Dim outputheight As Decimal = img.Size.Height / img.Size.Width * SetPixelW
            Try
                Dim resized As Image = New Bitmap(img, New Size(SetPixelW, outputheight))
                img.Dispose() : img = resized
            Catch ex As Exception
                ImgSkipCnt = 1 : ImgSkipConvert = 1
            End Try
        End If
        If ResizeByPercentage = 1 Then
            Try
                ' A factor of 0.5 turns 4000x3000 into 2000x1500. CInt rounds odd results.
                Dim resized As Image = New Bitmap(img, New Size(CInt(img.Size.Width * factor), CInt(img.Size.Height * factor)))
                img.Dispose() : img = resized
            Catch ex As Exception
                Dim msg As String = ex.Message
                ImgSkipCnt = 1 : ImgSkipConvert = 1
            End Try
        End If
        ' A failed resize returns before rotation and saving.
        If ImgSkipConvert = 1 Then Exit Sub
        Application.DoEvents()
        Try
            ' Errors from rotating or encoding are swallowed, so Rescale itself never reports
            ' them.
            ApplyEffectsRotate()
            img.Save(ms, imgFormat)
            ge.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns fileDetail's length in kilobytes as a Double, so 204800 bytes gives 200.
    ''' </summary>
    Public Function ReturnFileSize() As Object
        Dim original As Double = CInt(fileDetail.Length)
        original = original / 1024
        Return original
    End Function

    ''' <summary>
    ''' Appends one HTML table row (time, reason, file) to errorlog, creating the file with an HTML
    ''' head when it is missing. It then shows the error indicator controls.
    ''' </summary>
    Public Sub WriteToErrorLog(ByVal filename As String, ByVal Reason As String)
        If System.IO.File.Exists(errorlog) Then
            PictureBox22.Visible = True
        Else
            ' Without append, StreamWriter creates the file fresh. Only the head is written here,
            ' and the rows are appended below.
            Dim headerWriter As New StreamWriter(errorlog)
            headerWriter.WriteLine("<html><head><meta http-equiv=""Content-Type"" content=""text/html;charset=UTF-8"" /></head>")
            headerWriter.Close()
        End If
        Dim logWriter As New StreamWriter(errorlog, True)
        Dim thetime As DateTime : Dim finaltime As String
        thetime = DateTime.Now()
        ' Fields are not zero-padded, so 9:05:07 is written as "9:5.7".
        finaltime = thetime.Day() & "/" & thetime.Month() & "/" & thetime.Year() & " - " & thetime.Hour() & ":" & thetime.Minute() & "." & thetime.Second()
        ' The body and table opening are written once per run: Button5_Click resets WriteErrorStyle.
        If WriteErrorStyle = 0 Then
            logWriter.WriteLine("<body topmargin='0' leftmargin='0' rightmargin='0'><table style='font-family:segoe UI; font-size: 8pt;' cellpadding='0' cellspacing='0'>")
            logWriter.WriteLine("<tr><td width=150>&nbsp;</td><td width=200>&nbsp;</td><td>&nbsp;</td></tr>")
            WriteErrorStyle = 1
        End If
        logWriter.WriteLine("<tr><td>" & finaltime & "</td><td>" & Reason & "</td><td>" & filename & "</td></tr>")

        logWriter.Close()
        ' Both controls are shown by the single-line If, and Refresh repaints them at once.
        If System.IO.File.Exists(errorlog) Then PictureBox22.Visible = True : ErrorLog_ButtonClear.Visible = True
        Me.Refresh()
    End Sub
#End Region

    ''' <summary>
    ''' Shows the HTML error log in errorwindow.
    ''' </summary>
    Public Sub ViewErrorLog()
        errorwindow.Navigate(errorlog)
    End Sub
End Class
