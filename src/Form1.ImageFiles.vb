' Loads images into memory, rescales them, re-encodes them and writes them back, and builds the
' list of files to convert by walking folders. FromFile reads the whole file through
' ReadDataToMemory and decodes it into img. Rescale then resizes img according to the resize
' flags, and ToFile encodes img in ImageFormat and writes it, through FreeImage for TIFF output or
' through ExportDataToFile for any other format. GetImgList clears FileListArray and calls
' GetList(). GetList() stores its search settings in GetList_chkMatchSpec, and the recursive
' GetList(folder) appends every matching path. SavedPropertyItems is filled in FromFile and read
' back in ToFile, so with Retain_EXIF on, FromFile must run before ToFile.
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Net
Imports System.IO
Imports FreeImageAPI
Imports Microsoft.Win32

Imports System.Text.RegularExpressions


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Result flag of FromFile: set to 0 once the image is read and decoded, and to 1 when opening,
    ''' reading or decoding fails.
    ''' </summary>
    Private ErrBinding As Integer
    ''' <summary>
    ''' ReturnFileSize reads the length from this object, so it must be assigned first.
    ''' </summary>
    Private FileNfo As IO.FileInfo
    ''' <summary>
    ''' Encoder format passed to Image.Save in FromFile's WMF branch, in ToFile and in Rescale.
    ''' </summary>
    Private ImageFormat As Imaging.ImageFormat

    ''' <summary>
    ''' In mode 0, FromFile passes the source name to SetImgFormat. In mode 1, ToFile swaps the
    ''' extension for the one selected in ImageListBox.
    ''' </summary>
    Private ImgLoadSelect As Integer
    ''' <summary>
    ''' When true and quick convert is off, FromFile puts the decoded image into frm.imgBefore.
    ''' </summary>
    Private LaunchedFromShell As Boolean

    ''' <summary>
    ''' GetList compares this with tblTenErrUnCheckFl and tblTenErrUnCheckFo to choose between a
    ''' search for each type and one combined search.
    ''' </summary>
    Private GetImgRootFromRootType As String

    ''' <summary>
    ''' Copied from the source file in FromFile and applied again to img in ToFile, both only when
    ''' Retain_EXIF is true.
    ''' </summary>
    Private SavedPropertyItems As System.Drawing.Imaging.PropertyItem()

    '============================================================
    '   FileList Code
    '============================================================
    Public Structure FILETIME
        ''' <summary>
        ''' The two 32-bit halves of a 64-bit Windows time value, low half first, as the native
        ''' structure lays them out.
        ''' </summary>
        Public dwLowDateTime, dwHighDateTime As UInteger
    End Structure
    ''' <summary>
    ''' Filled by FindFirstFile and FindNextFile. Field order, sizes and the Unicode charset must
    ''' match the native wide structure, or every field after a mismatch is read from the wrong
    ''' offset.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> Public Structure WIN32_FIND_DATA
        Public dwFileAttributes As IO.FileAttributes
        Public ftCreationTime, ftLastAccessTime, ftLastWriteTime As FILETIME
        ''' <summary>
        ''' The file size is split in two: full size = nFileSizeHigh * 2^32 + nFileSizeLow.
        ''' </summary>
        Public nFileSizeHigh As UInt32
        Public nFileSizeLow As UInt32
        Public dwReserved0 As UInt32
        Public dwReserved1 As UInt32
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public cFileName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_ALTERNATE)> Public cAlternateFileName As String
    End Structure

    '===============================================================================
    Private Declare Unicode Function CreateDirectory Lib "kernel32" Alias "CreateDirectory" (ByVal lpPathName As String, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES) As Boolean
    Private Declare Unicode Function PathMatchSpec Lib "shlwapi.dll" Alias "PathMatchSpec" (ByVal pszFileParam As String, ByVal pszSpec As String) As Boolean

    ''' <summary>
    ''' Search settings shared by GetList() and every level of the recursive GetList(folder): the
    ''' recursion switch, the extension list that CompareExisting searches, and the start folder.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> Structure GetImgListValues
        Dim recursive As Boolean
        Dim spec As String
        Dim tmpFolderName As String
    End Structure
    Private GetList_chkMatchSpec As GetImgListValues

    ''' <summary>
    ''' CreatePath passes a default instance, with every field zero.
    ''' </summary>
    Structure SECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Structure

    ''' <summary>
    ''' The FileAccess, FileShare and FileMode values are marshalled as plain 32-bit numbers.
    ''' FileMode.Open and FileMode.Create have the same numbers as the native OPEN_EXISTING and
    ''' CREATE_ALWAYS. On failure the returned handle is invalid, and the error code is kept for
    ''' Marshal.GetLastWin32Error.
    ''' </summary>
    <DllImport("Kernel32.dll", SetLastError:=True, CharSet:=CharSet.Unicode)> _
    Private Shared Function CreateFile(ByVal lpFileName As String, <MarshalAs(UnmanagedType.U4)> ByVal dwDesiredAccess As System.IO.FileAccess, <MarshalAs(UnmanagedType.U4)> ByVal dwShareMode As System.IO.FileShare, ByVal lpSecurityAttributes As IntPtr, <MarshalAs(UnmanagedType.U4)> ByVal dwCreationDisposition As System.IO.FileMode, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As IntPtr) As Microsoft.Win32.SafeHandles.SafeFileHandle
    End Function

    <DllImport("kernel32.dll", SetLastError:=True, CharSet:=CharSet.Unicode)> _
       Private Shared Function ReadFile(ByVal hFile As IntPtr, ByVal lpBuffer As IntPtr, ByVal nNumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByVal lpOverlapped As IntPtr) As Integer
    End Function

    Sub FromFile(ByVal filename As String)

        ' The metadata Bitmap is disposed here to release its hold on the file. ReadDataToMemory
        ' then opens the same file with FileShare.None, and that open would fail while the Bitmap
        ' still held the file.
        If Me.Retain_EXIF = True Then
            Dim exiftemp As System.Drawing.Image = New Bitmap(filename)
            ' Get PropertyItems.
            SavedPropertyItems = exiftemp.PropertyItems
            ' Dispose.
            exiftemp.Dispose()
        End If


        If ImgLoadSelect = 0 Then
            SetImgFormat(filename)
        End If
        Try
            ' A Win32Exception thrown when the file cannot be opened falls through to the outer
            ' Catch, which sets ErrBinding to 1.
            ReadDataToMemory(filename)
            ' Do the stuff here with their image without having to read again

            Try
                ' This is a substring test on the upper-cased name, so "a.wmf.png" also takes this
                ' branch. The metafile is drawn over a white background, encoded in ImageFormat
                ' into memory, and decoded again, so every later step works on a raster image. The
                ' MemoryStream is left open because GDI+ reads from it for the whole life of an
                ' image created with FromStream.
                If InStr(UCase(filename), ".WMF") Then
                    Dim tempimg As Image = Image.FromFile(filename, True)
                    ' save the wmf to memory as a bitmap - set image type here
                    Dim bm As New Bitmap(tempimg)
                    Dim gr As Graphics = Graphics.FromImage(bm)
                    gr.Clear(Color.White)
                    gr.DrawImage(tempimg, 0, 0, tempimg.Width, tempimg.Height)
                    Dim ms As New MemoryStream()
                    bm.Save(ms, ImageFormat)
                    gr.Dispose() : bm.Dispose() : tempimg.Dispose()
                    ' load the memory object into image object for display
                    img = Image.FromStream(ms)
                    IsWMF = 1
                Else
                    ' If not a wmf, try to load file
                    Try
                        ' Decoding from the in-memory copy leaves the file itself free. Any
                        ' failure here ends FromFile quietly with ErrBinding set to 1.
                        img = Bitmap.FromStream(New MemoryStream(ImageData))
                    Catch ee As Exception
                        ErrBinding = 1
                        Exit Sub
                    End Try
                End If

                Dim imgtype As System.Drawing.Imaging.ImageFormat = img.RawFormat

                ' The preview is set only when quick convert is off and the program was started
                ' from the shell.
                If MyAppConfig.imgquickconvert = 0 Then
                    If LaunchedFromShell = True Then
                        frm.imgBefore.Image = img
                    End If
                End If
                ErrBinding = 0
            Catch ex As OutOfMemoryException
                If cmdline_SupressMsgs = False Then
                    MsgBox(Form1_msg14, MsgBoxStyle.Exclamation, MsgBoxTitle)
                End If
                ErrBinding = 1
                Exit Sub
            End Try
        Catch ex As Exception
            ErrBinding = 1
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Creates or truncates the target and writes the bytes through an exclusive handle. A UNC path
    ''' gets the \\?\UNC prefix and any other path gets the \\?\ prefix. Paths with these prefixes
    ''' are not normalised, so the name must be absolute. If CreateFile fails, the FileStream
    ''' constructor throws on the invalid handle, and the caller's Catch reports the error.
    ''' </summary>
    Private Sub ExportDataToFile(ByVal FileToExport As String, ByVal DataToSave() As Byte)

        If FileToExport.Length <> 255 Then

            If FileToExport.StartsWith("\\") Then
                FileToExport = "\\?\UNC" & FileToExport
            Else
                FileToExport = "\\?\" & FileToExport
            End If

            Dim h As SafeHandles.SafeFileHandle
            h = CreateFile(FileToExport, IO.FileAccess.Write, IO.FileShare.None, IntPtr.Zero, IO.FileMode.Create, 0, IntPtr.Zero)
            Dim fstr As New FileStream(h, IO.FileAccess.Write)

            fstr.Write(DataToSave, 0, DataToSave.Length)
            Try
                fstr.Close()
            Catch ex As Exception
                'Expecting file already closed error.
            End Try
            Try
                h.Close()
            Catch ex As Exception
                'Expecting file already closed error.
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Reads the whole file into ImageData. The open uses the same long-path prefixing and
    ''' FileShare.None, so the read fails if another handle holds the file.
    ''' </summary>
    Public Sub ReadDataToMemory(ByVal fileName As String)

        Dim tmpImgName As String
        tmpImgName = Nothing

        If fileName.StartsWith("\\") Then
            tmpImgName = "\\?\UNC" & fileName
        Else
            tmpImgName = "\\?\" & fileName
        End If

        Dim h As SafeHandles.SafeFileHandle
        h = CreateFile(tmpImgName, IO.FileAccess.Read, IO.FileShare.None, IntPtr.Zero, IO.FileMode.Open, 0, IntPtr.Zero)
        ' The error code is captured straight after CreateFile, before any other call can
        ' overwrite it.
        Dim LastError As Integer = Marshal.GetLastWin32Error()
        If h.IsInvalid Then
            Throw New Win32Exception(LastError)
        End If
        Dim fstr As New FileStream(h, IO.FileAccess.Read)

        ' The upper bound is Length - 1, so a 1000-byte file gives ImageData(0 To 999) and a
        ' zero-byte file gives an empty array.
        ReDim ImageData(fstr.Length - 1)

        fstr.Read(ImageData, 0, Convert.ToInt32(fstr.Length))
        ' Closing the FileStream also releases the handle it wraps.
        fstr.Close()

    End Sub


    Sub ToFile(ByVal filename As String)

        ' For "C:\in\cat.bmp" these are "C:\in", "cat" and ".bmp". They are used again to build
        ' the output name.
        Dim orig_path As String = System.IO.Path.GetDirectoryName(filename)
        Dim orig_file As String = System.IO.Path.GetFileNameWithoutExtension(filename)
        Dim orig_ext As String = System.IO.Path.GetExtension(filename)

        ' Needs SavedPropertyItems from a FromFile call made with the same Retain_EXIF setting.
        If Me.Retain_EXIF = True Then
            For Each prop As System.Drawing.Imaging.PropertyItem In SavedPropertyItems
                img.SetPropertyItem(prop)
            Next
        End If

        If ImgLoadSelect = 1 Then
            ' Example: "C:\in\cat.bmp" with "PNG" selected becomes "C:\in\cat.png".
            filename = orig_path & "\" & orig_file & "." & LCase(ImageListBox.SelectedItem.ToString)
        End If
        Dim ms As New MemoryStream
        ' With quick convert on, SetImgFormat is called with the output name before encoding.
        If MyAppConfig.imgquickconvert = 1 Then
            SetImgFormat(filename)
        End If

        Dim SavedAsTiff As Boolean = False
        Try
            ' img is always encoded into ms first. For TIFF output, FreeImage reloads that encoded
            ' copy and saves it straight to filename with the compression named in TiffCompSel.
            ' Only "lzw" and "deflate" lead to a save, compared case-insensitively. The ".tif"
            ' test also matches ".tiff".
            img.Save(ms, ImageFormat)
            If (InStr(LCase(filename), ".tif") Or InStr(LCase(filename), ".tiff")) <> 0 Then
                ms.Position = 0
                Dim tiffDib As FIBITMAP = FreeImage.LoadFromStream(ms)
                If LCase(TiffCompSel.TIF_Enc_Comp) = "lzw" Then
                    FreeImage.Save(FREE_IMAGE_FORMAT.FIF_TIFF, tiffDib, filename, FREE_IMAGE_SAVE_FLAGS.TIFF_LZW)
                ElseIf LCase(TiffCompSel.TIF_Enc_Comp) = "deflate" Then
                    FreeImage.Save(FREE_IMAGE_FORMAT.FIF_TIFF, tiffDib, filename, FREE_IMAGE_SAVE_FLAGS.TIFF_DEFLATE)
                End If
                ' Unload frees the native bitmap, and SetNull clears the handle so it cannot be
                ' used again.
                FreeImage.Unload(tiffDib)
                tiffDib.SetNull()
                SavedAsTiff = True
            Else
                ' The encoded bytes are already in ms, so img is no longer needed on this path.
                img.Dispose()
            End If
        Catch ex As Exception
            ' Nothing is written when the image could not be encoded or saved.
            If cmdline_SupressMsgs = False Then
                MsgBox(Form1_msg15, MsgBoxStyle.Exclamation, MsgBoxTitle)
            End If
            GoTo DisposeStreams
        End Try

        If Not SavedAsTiff Then
            Try

                ' In mode 0 the target is the source path rebuilt from its parts, so the source
                ' file is overwritten in place.
                Dim imgArray() As Byte = ms.ToArray
                If ImgLoadSelect = 1 Then
                    ExportDataToFile(orig_path & "\" & orig_file & "." & LCase(ImageListBox.SelectedItem.ToString), imgArray)
                Else
                    ExportDataToFile(orig_path & "\" & orig_file & orig_ext, imgArray)
                End If

            Catch ex As Exception
                If cmdline_SupressMsgs = False Then
                    MsgBox(Form1_msg15, MsgBoxStyle.Exclamation, MsgBoxTitle)
                End If

            End Try
        End If

DisposeStreams:
        ms.Dispose()
        img.Dispose()
        ms.Dispose()
        img.Dispose()
        dib.SetNull()

    End Sub


    ''' <summary>
    ''' Applies each resize mode whose flag is 1, in the order below. Every step replaces img with a
    ''' new Bitmap and disposes the old one, so with several flags set, the resizes run one after
    ''' another. A failed step leaves img as it was.
    ''' </summary>
    Sub Rescale(ByVal factor As Double)

        Dim CalculatedImageHeight As Decimal
        Dim CalculatedImageWidth As Decimal

        If ResizeByPixels = 1 Then
            SetPixelW = txtPxlW.Text
            SetPixelH = txtPxlH.Text
            ' Landscape and square images get the typed width and height. Portrait images get the
            ' two values swapped, so typing 800 and 600 turns a 1000x2000 image into 600x800.
            If img.Size.Width > img.Size.Height Or img.Size.Width = img.Size.Height Then
                Try
                    Dim resized As Image = New Bitmap(img, New Size(SetPixelW, SetPixelH))
                    img.Dispose() : img = resized
                Catch ex As Exception
                End Try
            Else
                Try
                    Dim resized As Image = New Bitmap(img, New Size(SetPixelH, SetPixelW))
                    img.Dispose() : img = resized
                Catch ex As Exception
                End Try
            End If
        End If

        If ResizeByPixelsHeight = 1 Then
            SetPixelH = txtPxlH.Text
            ' Width follows the aspect ratio: 1600x1200 at height 600 gives 1600 / 1200 * 600 =
            ' 800. Math.Round rounds halves to even.
            CalculatedImageWidth = img.Size.Width / img.Size.Height * SetPixelH
            Try
                Dim resized As Image = New Bitmap(img, New Size(Convert.ToInt32(Math.Round(CalculatedImageWidth, 0)), SetPixelH))
                img.Dispose() : img = resized
            Catch ex As Exception
            End Try
        End If
        If ResizeByPixelsWidth = 1 Then
            SetPixelW = txtPxlW.Text
            ' Example: 1600x1200 at width 400 gives 1200 / 1600 * 400 = 300.
            CalculatedImageHeight = img.Size.Height / img.Size.Width * SetPixelW
            Try
                Dim resized As Image = New Bitmap(img, New Size(SetPixelW, Convert.ToInt32(Math.Round(CalculatedImageHeight, 0))))
                img.Dispose() : img = resized
            Catch ex As Exception
            End Try
        End If

        If ResizeByPercentage = 1 Then
            Try
                ' Both sides are multiplied by factor, so 0.5 turns 1600x1200 into 800x600. A
                ' failure here sets the skip flags, and that also skips the trial encode below.
                Dim resized As Image = New Bitmap(img, _
                            New Drawing.Size((img.Size.Width * factor), _
                                (img.Size.Height * factor))) 'To scale the image.
                img.Dispose() : img = resized
            Catch ex As Exception
                Dim errMsgtxt = ex.Message
                ImgSkipCnt = 1
                ImgSkipConvert = 1
            End Try
        End If

        ' Rescale only ever sets ImgSkipConvert to 1 and never clears it, so a value left from an
        ' earlier image also skips this encode.
        If ImgSkipConvert <> 1 Then
            Application.DoEvents()
            Dim ms As New MemoryStream
            Try
                img.Save(ms, ImageFormat)
            Catch ex As Exception
            End Try
        End If

    End Sub


    ''' <summary>
    ''' For "C:\in\cat.png", the last backslash is at index 5, so the result is "cat.png". A name
    ''' without a backslash gives -1 + 1 = 0 and is returned whole.
    ''' </summary>
    Function FileNameOnly(ByVal FileFullPath As String) As String
        ' returns filename only from the full path

        Dim i As Integer

        i = FileFullPath.LastIndexOfAny("\")
        i = i + 1
        Return FileFullPath.Substring(i, Len(FileFullPath) - i)

    End Function

    ''' <summary>
    ''' "cat.tar.gz" gives ".gz". A name without a dot gives index -1, and Substring then throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Function FileExtOnly(ByVal FileName As String) As String
        ' returns the extension, with its dot, from the file name

        Dim i As Integer

        i = FileName.LastIndexOfAny(".")
        Return FileName.Substring(i, Len(FileName) - i)

    End Function

    ''' <summary>
    ''' "C:\in\cat.png" gives "C:\in\" with the trailing backslash kept. A name without a backslash
    ''' gives "".
    ''' </summary>
    Function GetFolderPath(ByVal FileFullPath As String) As String
        'Returns path from full file path
        Dim i As Integer
        i = FileFullPath.LastIndexOfAny("\")
        i += 1
        Return FileFullPath.Substring(0, i)
    End Function

    ''' <summary>
    ''' The two parts are joined with no separator added, so Target must begin with a backslash or
    ''' Source must end with one. The existence check uses the plain path, and the creation uses the
    ''' prefixed one.
    ''' </summary>
    Public Sub CopyDirStructure(ByVal Source As String, ByVal Target As String)

        If CheckPathExist(Source & Target) = True Then Exit Sub

        If Source.StartsWith("\\") Then
            Source = "\\?\UNC" & Source
        Else
            Source = "\\?\" & Source
        End If

        Try
            CreatePath(Source & Target)
        Catch ex As Exception
            'Expecting simultaneous creation of path error.
        End Try

    End Sub


    ''' <summary>
    ''' Tries to create the whole path in one call. On error 3 (path not found), it creates each
    ''' prefix in turn from the left. For "C:\a\b\c" where only C:\a exists, it tries "C:", then
    ''' "C:\a", which fails with 183 (already exists), then "C:\a\b" and "C:\a\b\c". The result is
    ''' the last CreateDirectory result as a Long: -1 when it succeeded, 0 when it failed.
    ''' </summary>
    Function CreatePath(ByVal sPath As String) As Long
        Dim lngRet As Long ' return from API
        Dim lngError As Long ' last error
        Dim sFolderParts() As String
        Dim sDir As String
        Dim i As Long
        Dim sa As SECURITY_ATTRIBUTES
        lngRet = CreateDirectory(sPath, sa)
        If lngRet = 0 Then
            lngError = Err.LastDllError
            Select Case lngError
                Case 3 ' assume failure due to missing folders, so take the path apart, bit by bit
                    sFolderParts = Split(sPath, "\")
                    sDir = sFolderParts(0)
                    For i = 1 To UBound(sFolderParts)
                        sDir = sDir & "\" & sFolderParts(i)
                        lngRet = CreateDirectory(sDir, sa)
                        If lngRet = 0 Then ' failed, might be bad path or might just already exist
                            lngError = Err.LastDllError
                            Select Case lngError
                                Case 183 ' already exists
                                    ' that's OK
                                Case Else
                            End Select
                        End If
                    Next
                Case Else
            End Select
        End If
        CreatePath = lngRet
    End Function

    Private Sub GetList(ByVal tmpFolderName As String)

        Dim FindHandle As Long
        Dim wfd As New WIN32_FIND_DATA
        Dim Counter As Integer
        Counter = 0

        If tmpFolderName.StartsWith("\\") Or tmpFolderName.StartsWith("\") Then
            ' The listed paths keep the folder as given; only the search drops one leading
            ' backslash, so "\\server\share\" gives "\\?\UNC\server\share\*.*" below.
            Dim searchFolderName As String = tmpFolderName
            If tmpFolderName.StartsWith("\\") Then
                searchFolderName = tmpFolderName.Remove(0, 1)
            End If
            FindHandle = FindFirstFile("\\?\UNC" & searchFolderName & "*.*", wfd)
        Else
            FindHandle = FindFirstFile("\\?\" & tmpFolderName & "*.*", wfd)
        End If

        ' -1 is INVALID_HANDLE_VALUE. A missing folder, or one with no entries, adds nothing to
        ' the list.
        If FindHandle = -1 Then
            'No Match found
        Else

            Do
                ' The DoEvents calls keep the form responsive during long scans, so UI events can
                ' run in the middle of the walk.
                Application.DoEvents()
                If ((wfd.dwFileAttributes And IO.FileAttributes.Directory) <> 0) Then
                    ' Skips every directory whose name starts with "." (&H2E). That covers "." and
                    ' "..", and also folders such as ".cache".
                    If (Asc(wfd.cFileName) <> &H2E) Then
                        Application.DoEvents()
                        If (GetList_chkMatchSpec.recursive = True) Then
                            GetList(tmpFolderName & ActualFile(wfd.cFileName) & "\")
                        End If
                    End If
                Else
                    Application.DoEvents()
                    ' Files are matched by extension only, against the spec that GetList() stored.
                    If CompareExisting(wfd.cFileName, GetList_chkMatchSpec.spec) = True Then
                        Application.DoEvents()
                        ' FileListArray grows by one slot for each match. When it is Nothing, slot
                        ' 0 is created. Otherwise a list of 3 is redimensioned to bound 3, and
                        ' Counter points at the new fourth slot. Because the index comes from the
                        ' array's length, every level of the recursion appends to the same list.
                        If IsNothing(FileListArray) Then
                            ReDim Preserve FileListArray(Counter)
                        Else
                            ReDim Preserve FileListArray(FileListArray.Length)
                            Counter = FileListArray.Length - 1
                        End If
                        Application.DoEvents()
                        FileListArray(Counter) = tmpFolderName & ActualFile(wfd.cFileName)
                        Application.DoEvents()
                    End If
                    Application.DoEvents()
                End If ' ((wfd.dwFileAttributes And IO.FileAttributes.Directory) <> 0) Then
                Application.DoEvents()

            Loop Until FindNextFile(FindHandle, wfd) = False
            ' FindNextFile returns False when no entries remain, and the search handle is then
            ' closed.
            FindClose(FindHandle)
            Application.DoEvents()

        End If ' If FindHandle = -1

    End Sub

    ''' <summary>
    ''' Adds a trailing backslash only when it is missing: "C:\in" becomes "C:\in\", and "C:\in\"
    ''' stays as it is.
    ''' </summary>
    Private Function AppendDirSep(ByVal FilePath As String) As String

        If FilePath.StartsWith("\\") Or FilePath.StartsWith("\") Then
            If FilePath.EndsWith("\") Then
                AppendDirSep = FilePath
            Else
                AppendDirSep = FilePath & "\"
            End If
        Else
            If FilePath.EndsWith("\") Then
                AppendDirSep = FilePath
            Else
                AppendDirSep = FilePath & "\"
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the name unchanged.
    ''' </summary>
    Private Function ActualFile(ByVal FileNamePath As String) As String
        ActualFile = FileNamePath.Substring(0, FileNamePath.Length)
    End Function

    ''' <summary>
    ''' Returns True only when the path exists and is a directory.
    ''' </summary>
    Private Function CheckPathExist(ByVal DestinationPathToVerify As String) As Boolean

        Dim FindHandle As Long
        Dim wfd As New WIN32_FIND_DATA
        If DestinationPathToVerify = Nothing And txtFileSaveName.Text = Nothing Then
            Return False
        End If
        ' FindFirstFile fails on a directory path that ends in a backslash, so that backslash is
        ' removed first.
        DestinationPathToVerify = RemoveLastCharIfMatch(DestinationPathToVerify)

        FindHandle = FindFirstFile(DestinationPathToVerify, wfd)
        Dim isDirectory As Boolean
        ' The Boolean becomes -1 or 0 and is then ANDed bitwise with the attribute bits, so the
        ' result is nonzero only for a valid handle with the Directory bit set.
        isDirectory = (FindHandle <> -1) And (wfd.dwFileAttributes And IO.FileAttributes.Directory)
        If FindHandle <> -1 Then FindClose(FindHandle)
        Return isDirectory

    End Function

    ''' <summary>
    ''' Trims spaces, then drops one trailing backslash: "C:\in\ " becomes "C:\in". A string that is
    ''' empty after trimming makes Substring throw.
    ''' </summary>
    Private Function RemoveLastCharIfMatch(ByVal ItemPath As String) As String
        ItemPath = Trim(ItemPath)
        If ItemPath.Substring(ItemPath.Length - 1) = "\" Then
            RemoveLastCharIfMatch = ItemPath.Remove(ItemPath.Length - 1, 1)
        Else
            RemoveLastCharIfMatch = ItemPath
        End If
    End Function

    Private Function CompareExisting(ByVal FileNameFullPath As String, ByVal AllowedFileTypes As String) As Boolean
        Dim pos As Integer
        Dim fileExt As String
        Dim found As Boolean
        'Order in List means nothing here.
        fileExt = FileNameFullPath.Substring(InStrRev(FileNameFullPath, "."))
        ' This is a substring search for ".JPG" in the upper-cased list, so a list holding ".jpeg"
        ' also accepts the extension "jpe".
        pos = InStr(1, UCase(AllowedFileTypes), "." & UCase(fileExt))
        If pos > 0 Then
            found = True
        Else
            found = False
        End If
        Return found
    End Function

    ''' <summary>
    ''' In the first mode, the folder is walked once for each entry in FileTypesToConvert, with that
    ''' entry as the spec, so two types mean two full walks. In the second mode, every type is
    ''' joined into one tab- and newline-separated spec and the folder is walked once. An error,
    ''' such as a missing folder, ends that walk without a message.
    ''' </summary>
    Sub GetList()

        Dim typeToFind As String
        System.Windows.Forms.Application.DoEvents()

        If GetImgRootFromRootType = tblTenErrUnCheckFl Then

            For Each ft In FileTypesToConvert
                typeToFind = ft
                Try
                    GetList_chkMatchSpec.tmpFolderName = AppendDirSep(txtFileLoadName.Text)
                    GetList_chkMatchSpec.spec = typeToFind
                    GetList_chkMatchSpec.recursive = ckRecursiveSearch.Checked
                    GetList(GetList_chkMatchSpec.tmpFolderName)
                Catch ex As Exception
                    'Error: Directory is not selected.
                End Try
            Next

        End If


        System.Windows.Forms.Application.DoEvents()

        If GetImgRootFromRootType = tblTenErrUnCheckFo Then

            Dim typePattern As String = Nothing
            For Each ft In FileTypesToConvert
                typeToFind = ft
                typePattern = typePattern & vbTab & typeToFind & vbNewLine
            Next

            Try
                GetList_chkMatchSpec.tmpFolderName = AppendDirSep(txtFileLoadName.Text)
                GetList_chkMatchSpec.spec = typePattern
                GetList_chkMatchSpec.recursive = ckRecursiveSearch.Checked
                GetList(GetList_chkMatchSpec.tmpFolderName)
            Catch ex As Exception
                'Error: Directory is not selected.
            End Try


        End If

        System.Windows.Forms.Application.DoEvents()

    End Sub

    Sub GetImgList()

        ' The list is set to an empty array rather than Nothing, and GetList's append handles
        ' both.
        If IsNothing(FileListArray) Then
        Else
            FileListArray = New String() {}  ' Reset before getting the list
        End If

        Try
            System.Windows.Forms.Application.DoEvents()
            GetList()
            System.Windows.Forms.Application.DoEvents()

            If FileListArray Is Nothing OrElse FileListArray.Length = 0 Then
                btnGetFileList.Text = Form1_msg17 & vbCrLf & Form1_msg18
                btnGetFileList.Enabled = False
            Else
                ' With 12 matches, the button shows Form1_msg17, "12" and Form1_msg18 on three
                ' lines. An empty list disables the button.
                btnGetFileList.Text = Form1_msg17 & vbCrLf & CStr(FileListArray.Length) & vbCrLf & Form1_msg18
                btnGetFileList.Enabled = True
            End If
            System.Windows.Forms.Application.DoEvents()
            ' Icon 0 means the load folder exists as a directory, and icon 1 means it does not.
            If CheckPathExist(txtFileLoadName.Text) = True Then
                PicBoxOK2Overwrite.Image = MsgIconImageList.Images(0)
            Else
                PicBoxOK2Overwrite.Image = MsgIconImageList.Images(1)
            End If
        Catch ex As Exception
        End Try

    End Sub

#Region "Get Version"
    ''' <summary>
    ''' Returns the file-version string from the running executable's version resource. There is no
    ''' declared return type, so the result is an Object.
    ''' </summary>
    Function CurrentBuildVer()
        Dim fileVersion As String
        Dim vnum As FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Windows.Forms.Application.ExecutablePath)
        fileVersion = vnum.FileVersion
        Return fileVersion
    End Function

    ''' <summary>
    ''' Picks the unit by the number of digits in the byte count. Five or six digits are divided
    ''' once by 1024, seven to nine digits twice, and ten digits three times. Other lengths return
    ''' Nothing. Example: 2,500,000 bytes has 7 digits, giving about 2.38. The unit itself is not
    ''' returned. The CType throws OverflowException for files larger than Int32.MaxValue bytes.
    ''' </summary>
    Function ReturnFileSize()
        Dim fileSize As Double
        fileSize = CType(FileNfo.Length, Int32)
        If fileSize.ToString.Length = 5 Then
            fileSize = fileSize / 1024
        ElseIf fileSize.ToString.Length = 6 Then
            fileSize = fileSize / 1024
        ElseIf fileSize.ToString.Length = 7 Then
            fileSize = (fileSize / 1024) / 1024
        ElseIf fileSize.ToString.Length = 8 Then
            fileSize = (fileSize / 1024) / 1024
        ElseIf fileSize.ToString.Length = 9 Then
            fileSize = (fileSize / 1024) / 1024
        ElseIf fileSize.ToString.Length = 10 Then
            fileSize = ((fileSize / 1024) / 1024) / 1024
        Else
            Return Nothing
        End If
        Return fileSize
    End Function
#End Region

    Public Shared Function ShowMsgBox(ByVal owner As IWin32Window, _
             ByVal text As String, ByVal caption As String, _
             ByVal buttons As MessageBoxButtons) As DialogResult
        ' Passing owner makes the box modal to that window.
        Return System.Windows.Forms.MessageBox.Show(owner, text, caption, buttons)
    End Function

    ''' <summary>
    ''' The controls are added to TabPages(3), so the new page must land at index 3, which needs
    ''' exactly three tabs beforehand. RemoveLogViewer removes that same index.
    ''' </summary>
    Private Sub AddLogViewer()

        Dim tp As New TabPage()
        tp.Text = ErrorLogViewer_txt

        TabControl_Path.TabPages.Add(tp)
        TabControl_Path.TabPages(3).Controls.Add(clearlogbtn)
        TabControl_Path.TabPages(3).Controls.Add(errorwindow)

        errorwindow.Location = New Point(5, 5)
        errorwindow.Size = New Size(430, 230)
        clearlogbtn.Location = New Point(6, 239)
        clearlogbtn.Size = New Size(100, 30)

        clearlogbtn.Text = ErrorLogViewer_mi1 '"Clear Log"
        clearlogbtn.AutoSize = True

        AddHandler clearlogbtn.Click, AddressOf clearlogbtn_Click

        errorwindow.Refresh()
        IsErrorTabCreated = True
    End Sub

    Private Sub RemoveLogViewer()
        If TabControl_Path.TabCount > 3 Then
            TabControl_Path.TabPages.RemoveAt(3)
            IsErrorTabCreated = False
        End If
    End Sub

    ''' <summary>
    ''' Nothing happens when the log file does not exist. Otherwise the log file is deleted, the tab
    ''' is removed, and WriteErrorStyle is reset to 0.
    ''' </summary>
    Private Sub clearlogbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If IO.File.Exists(errorlog) = True Then
            IO.File.Delete(errorlog)
            RemoveLogViewer()
            WriteErrorStyle = 0
        End If
    End Sub

    Public Sub ViewErrorLog()
        errorwindow.Navigate(errorlog)
    End Sub
    ''' <summary>
    ''' The local img hides the form's img field, so the main working image is not touched. Any
    ''' failure in the request, the response or the decoding leaves the PictureBox empty.
    ''' </summary>
    Public Sub LoadImageFromUrl(ByRef url As String, ByVal pb As PictureBox)
        Try
            Dim req As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
            Dim resp As HttpWebResponse = DirectCast(req.GetResponse(), HttpWebResponse)
            Dim img As Image = System.Drawing.Image.FromStream(resp.GetResponseStream)
            resp.Close()
            pb.SizeMode = PictureBoxSizeMode.StretchImage
            pb.Image = img
        Catch ex As Exception
            pb.Image = Nothing
        End Try
    End Sub

    Private Sub ShowInfoForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InfoForm.Show()
    End Sub

End Class
