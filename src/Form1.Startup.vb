' Handles start-up, folder selection and shutdown for the main conversion form. On load it fills
' two extension lists, loads language and profile names, then either runs in GUI mode or in
' command-line mode. In GUI mode it restores saved settings into the controls, and it loads the
' custom profile file or creates it. In command-line mode it hides the form and parses the
' arguments into the cmdline_* fields. It then copies those fields onto the same controls the user
' would set, runs the batch and exits. Form1_Shown does one-time work guarded by OnlyOnFirstRun,
' and the close handlers save My.Settings.
Imports System.Collections.ObjectModel
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports FreeImageAPI
Imports FreeImageAPI.Metadata
Imports Microsoft.Win32.SafeHandles
Imports System.Threading
Imports System.Reflection
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to 0 (stored as the text "0") whenever the user picks an output folder in Button2_Click.
    ''' </summary>
    Private hs As String
    ''' <summary>
    ''' Set to JPEG during Form1_Load.
    ''' </summary>
    Private ImgFormat As Imaging.ImageFormat
    Private ja As String

    ''' <summary>
    ''' The .NET FileAccess, FileShare and FileMode enums are passed straight through as 32-bit
    ''' unsigned values; the handle comes back as a SafeFileHandle, so it is closed when that object
    ''' is disposed.
    ''' </summary>
    <DllImport("Kernel32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Shared Function CreateFile(lpFileName As String, <MarshalAs(UnmanagedType.U4)> dwDesiredAccess As IO.FileAccess, <MarshalAs(UnmanagedType.U4)> dwShareMode As IO.FileShare, lpSecurityAttributes As IntPtr, <MarshalAs(UnmanagedType.U4)> dwCreationDisposition As IO.FileMode, dwFlagsAndAttributes As Integer, hTemplateFile As IntPtr) As SafeFileHandle
    End Function
    ''' <summary>
    ''' Takes a raw handle and an unmanaged buffer pointer, so the caller must supply memory that
    ''' stays fixed during the call; a nonzero return means success, and the byte count arrives
    ''' through the ByRef argument.
    ''' </summary>
    <DllImport("kernel32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Shared Function ReadFile(hFile As IntPtr, lpBuffer As IntPtr, nNumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByVal lpOverlapped As IntPtr) As Integer
    End Function
    ''' <summary>
    ''' Tests one file name against a wildcard pattern and returns True on a match.
    ''' </summary>
    <DllImport("shlwapi.dll", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Shared Function PathMatchSpec(pszFile As String, pszSpec As String) As Boolean
    End Function
    ''' <summary>
    ''' SetLastError is on, so after a False return the Win32 error code can be read with
    ''' Marshal.GetLastWin32Error.
    ''' </summary>
    <DllImport("kernel32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Shared Function CreateDirectory(lpPathName As String, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES) As Boolean
    End Function

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' New String(36) creates 37 slots, indexes 0 to 36, and every slot is filled below; all
        ' entries share the same two leading characters.
        FileTypesToConvert = New String(36) {}
        FileTypesToConvert(0) = ChrW(2393) & ChrW(1607) & ChrW(1373) & ChrW(1373) & ChrW(1613)
        FileTypesToConvert(1) = ChrW(2393) & ChrW(1607) & ChrW(1373) & ChrW(1384) & ChrW(1369)
        FileTypesToConvert(2) = ChrW(2393) & ChrW(1607) & ChrW(1373) & ChrW(1376) & ChrW(1369)
        FileTypesToConvert(3) = ChrW(2393) & ChrW(1607) & ChrW(1373) & ChrW(1379) & ChrW(1372)
        FileTypesToConvert(4) = ChrW(2393) & ChrW(1607) & ChrW(1373) & ChrW(1613) & ChrW(1367)
        FileTypesToConvert(5) = ChrW(2393) & ChrW(1607) & ChrW(1373) & ChrW(1613) & ChrW(1372)
        FileTypesToConvert(6) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1369) & ChrW(1374)
        FileTypesToConvert(7) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1369) & ChrW(1366)
        FileTypesToConvert(8) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1369) & ChrW(1369)
        FileTypesToConvert(9) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1369) & ChrW(1380)
        FileTypesToConvert(10) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1369) & ChrW(1379)
        FileTypesToConvert(11) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1370) & ChrW(1374)
        FileTypesToConvert(12) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1370) & ChrW(1367)
        FileTypesToConvert(13) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1370) & ChrW(1376)
        FileTypesToConvert(14) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1370) & ChrW(1372)
        FileTypesToConvert(15) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1376) & ChrW(1374)
        FileTypesToConvert(16) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1376) & ChrW(1379)
        FileTypesToConvert(17) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1371) & ChrW(1369)
        FileTypesToConvert(18) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1371) & ChrW(1370)
        FileTypesToConvert(19) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1371) & ChrW(1377)
        FileTypesToConvert(20) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1371) & ChrW(1378)
        FileTypesToConvert(21) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1372) & ChrW(1375)
        FileTypesToConvert(22) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1372) & ChrW(1370)
        FileTypesToConvert(23) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1374) & ChrW(1364)
        FileTypesToConvert(24) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1374) & ChrW(1375)
        FileTypesToConvert(25) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1374) & ChrW(1370)
        FileTypesToConvert(26) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1374) & ChrW(1379)
        FileTypesToConvert(27) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1375) & ChrW(1367)
        FileTypesToConvert(28) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1375) & ChrW(1370)
        FileTypesToConvert(29) = ChrW(2393) & ChrW(1607) & ChrW(1372) & ChrW(1369) & ChrW(1369)
        FileTypesToConvert(30) = ChrW(2393) & ChrW(1607) & ChrW(1372) & ChrW(1369) & ChrW(1370)
        FileTypesToConvert(31) = ChrW(2393) & ChrW(1607) & ChrW(1372) & ChrW(1369) & ChrW(1372)
        FileTypesToConvert(32) = ChrW(2393) & ChrW(1607) & ChrW(1372) & ChrW(1369) & ChrW(1376)
        FileTypesToConvert(33) = ChrW(2393) & ChrW(1607) & ChrW(1372) & ChrW(1369) & ChrW(1371)
        FileTypesToConvert(34) = ChrW(2393) & ChrW(1607) & ChrW(1372) & ChrW(1369) & ChrW(1370)
        FileTypesToConvert(35) = ChrW(2393) & ChrW(1607) & ChrW(1373) & ChrW(1370) & ChrW(1379)
        FileTypesToConvert(36) = ChrW(2393) & ChrW(1607) & ChrW(1373) & ChrW(1370) & ChrW(1368)
        ' New String(28) gives 29 slots; each entry here also appears in FileTypesToConvert, which
        ' holds these same 29 values plus the eight at its indexes 0 to 7, in a slightly different
        ' order.
        ReadUsingFreeImageLibrary = New String(28) {}
        ReadUsingFreeImageLibrary(0) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1369) & ChrW(1369)
        ReadUsingFreeImageLibrary(1) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1369) & ChrW(1380)
        ReadUsingFreeImageLibrary(2) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1369) & ChrW(1379)
        ReadUsingFreeImageLibrary(3) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1370) & ChrW(1374)
        ReadUsingFreeImageLibrary(4) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1370) & ChrW(1367)
        ReadUsingFreeImageLibrary(5) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1370) & ChrW(1376)
        ReadUsingFreeImageLibrary(6) = ChrW(2393) & ChrW(1607) & ChrW(1372) & ChrW(1369) & ChrW(1371)
        ReadUsingFreeImageLibrary(7) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1370) & ChrW(1372)
        ReadUsingFreeImageLibrary(8) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1376) & ChrW(1374)
        ReadUsingFreeImageLibrary(9) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1376) & ChrW(1379)
        ReadUsingFreeImageLibrary(10) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1371) & ChrW(1369)
        ReadUsingFreeImageLibrary(11) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1371) & ChrW(1370)
        ReadUsingFreeImageLibrary(12) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1371) & ChrW(1377)
        ReadUsingFreeImageLibrary(13) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1371) & ChrW(1378)
        ReadUsingFreeImageLibrary(14) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1372) & ChrW(1375)
        ReadUsingFreeImageLibrary(15) = ChrW(2393) & ChrW(1607) & ChrW(1375) & ChrW(1372) & ChrW(1370)
        ReadUsingFreeImageLibrary(16) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1374) & ChrW(1364)
        ReadUsingFreeImageLibrary(17) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1374) & ChrW(1375)
        ReadUsingFreeImageLibrary(18) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1374) & ChrW(1370)
        ReadUsingFreeImageLibrary(19) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1374) & ChrW(1379)
        ReadUsingFreeImageLibrary(20) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1375) & ChrW(1367)
        ReadUsingFreeImageLibrary(21) = ChrW(2393) & ChrW(1607) & ChrW(1374) & ChrW(1375) & ChrW(1370)
        ReadUsingFreeImageLibrary(22) = ChrW(2393) & ChrW(1607) & ChrW(1372) & ChrW(1369) & ChrW(1369)
        ReadUsingFreeImageLibrary(23) = ChrW(2393) & ChrW(1607) & ChrW(1372) & ChrW(1369) & ChrW(1370)
        ReadUsingFreeImageLibrary(24) = ChrW(2393) & ChrW(1607) & ChrW(1372) & ChrW(1369) & ChrW(1372)
        ReadUsingFreeImageLibrary(25) = ChrW(2393) & ChrW(1607) & ChrW(1372) & ChrW(1369) & ChrW(1376)
        ReadUsingFreeImageLibrary(26) = ChrW(2393) & ChrW(1607) & ChrW(1372) & ChrW(1369) & ChrW(1370)
        ReadUsingFreeImageLibrary(27) = ChrW(2393) & ChrW(1607) & ChrW(1373) & ChrW(1370) & ChrW(1379)
        ReadUsingFreeImageLibrary(28) = ChrW(2393) & ChrW(1607) & ChrW(1373) & ChrW(1370) & ChrW(1368)
        ' Language data and then profile names are loaded before the command line is examined, so
        ' both steps run in GUI and command-line runs alike.
        GetLangXML()

        GetProfileXML_Names()

        ' CommandLineArgs excludes the program path, so any argument at all switches the form into
        ' hidden command-line mode.
        Dim QstrArr As ReadOnlyCollection(Of String) = My.Application.CommandLineArgs
        If QstrArr.Count >= 1 Then
            Me.Hide()
            CommandlineInUse = 1
            Dim arglist As String = String.Empty
            For Each x As String In QstrArr
                ' Arguments are joined with only a double-quote character before each one, so the
                ' later split on ";" depends on the semicolons inside the arguments; for example a
                ' single argument x;y becomes "x;y and splits into "x and y.
                arglist &= ChrW(34) & x
            Next
            ' Both of the first two markers must appear (matched case-insensitively through
            ' UCase), or a message is shown and the program exits; if neither of the next two
            ' markers is present, nothing is parsed and loading continues with defaults.
            If InStr(UCase(arglist), ChrW(1376) & ChrW(1409) & ChrW(1619)) > 0 And InStr(UCase(arglist), ChrW(1376) & ChrW(1409) & ChrW(1620)) > 0 Then
                If InStr(UCase(arglist), ChrW(1278) & ChrW(1409) & ChrW(1614)) > 0 Or InStr(UCase(arglist), ChrW(1278) & ChrW(1409) & ChrW(1624)) > 0 Then
                    Dim seperator() As String = arglist.Split(";"c)
                    For Each item As String In seperator
                        ' InStr returns a position, and any nonzero position counts as True; LTrim
                        ' removes leading spaces before any leading quote characters are stripped.
                        If InStr(1, item, ChrW(34)) Then
                            item = LTrim(item).TrimStart(ChrW(34))
                        End If
                        ' This is a single If/ElseIf chain, so the first marker found decides the
                        ' item and an item holding several markers sets only one field. Detection
                        ' uses UCase, but Replace is case-sensitive, so only a marker typed in the
                        ' exact case is removed from the value.
                        If InStr(UCase(item), ChrW(1376) & ChrW(1409) & ChrW(1619)) Then
                            Dim inArg As String = item
                            cmdline_PathIn = inArg.Replace(ChrW(1376) & ChrW(1409) & ChrW(1619), String.Empty)
                            TextBox1.Text = cmdline_PathIn
                        ElseIf InStr(UCase(item), ChrW(1376) & ChrW(1409) & ChrW(1614)) Then
                            cmdline_SupressMsgs = True
                        ElseIf InStr(UCase(item), ChrW(1278) & ChrW(1409) & ChrW(1614)) Then
                            Dim outArg As String = item
                            cmdline_PathOut = outArg.Replace(ChrW(1278) & ChrW(1409) & ChrW(1614), String.Empty)
                            TextBox2.Text = cmdline_PathOut
                        ElseIf InStr(UCase(item), ChrW(1278) & ChrW(1409) & ChrW(1624)) Then
                            ' The whole item is kept; it is later compared for exact equality with
                            ' the marker, so an item with any extra text does not turn the option
                            ' on.
                            cmdline_Overwrite = item
                        ElseIf InStr(UCase(item), ChrW(1287) & ChrW(1409) & ChrW(1618)) Then
                            cmdline_IncSubDirs = item
                        ElseIf InStr(UCase(item), ChrW(1287) & ChrW(1409) & ChrW(1620)) Then
                            cmdline_ImgPreview = item
                        ElseIf InStr(UCase(item), ChrW(1278) & ChrW(1409) & ChrW(1621)) Then
                            ' After the marker is removed, the value is split on "@" and each half
                            ' is checked for the width marker and the height marker, so either
                            ' order is accepted; if there is no "@", only the first half is
                            ' examined.
                            Dim sizeArg As String = item.Replace(ChrW(1278) & ChrW(1409) & ChrW(1621), String.Empty)
                            Dim seperator2() As String = sizeArg.Split("@"c)
                            If InStr(UCase(seperator2(0)), ChrW(1278)) Then
                                cmdline_ExImgW = seperator2(0).Replace(ChrW(1278), String.Empty)
                            ElseIf seperator2.Length > 1 AndAlso InStr(UCase(seperator2(1)), ChrW(1278)) Then
                                cmdline_ExImgW = seperator2(1).Replace(ChrW(1278), String.Empty)
                            End If
                            If InStr(UCase(seperator2(0)), ChrW(1280)) Then
                                cmdline_ExImgH = seperator2(0).Replace(ChrW(1280), String.Empty)
                            ElseIf seperator2.Length > 1 AndAlso InStr(UCase(seperator2(1)), ChrW(1280)) Then
                                cmdline_ExImgH = seperator2(1).Replace(ChrW(1280), String.Empty)
                            End If
                        ElseIf InStr(UCase(item), ChrW(1281)) Then
                            cmdline_ExImgFS = item.Replace(ChrW(1281), String.Empty)
                        ElseIf InStr(UCase(item), ChrW(1282)) Then
                            cmdline_ConvertAllTo = item.Replace(ChrW(1282), String.Empty)
                        ElseIf InStr(UCase(item), ChrW(1376) & ChrW(1409) & ChrW(1620)) Then
                            Dim profileArg As String = item
                            If InStr(UCase(profileArg), ChrW(1284)) Then
                                Dim profileValue As String = profileArg.Replace(ChrW(1284), String.Empty)
                                cmdline_Profile_P = CInt(profileValue)
                            ElseIf InStr(UCase(profileArg), ChrW(1287)) Or InStr(UCase(profileArg), ChrW(1288)) Then
                                ' Width and height are split out exactly as in the size option
                                ' above: the halves are separated by "@" and can come in either
                                ' order.
                                Dim profileSize As String = profileArg.Replace(ChrW(1376) & ChrW(1409) & ChrW(1620), String.Empty)
                                Dim seperator3() As String = profileSize.Split("@"c)
                                If InStr(UCase(seperator3(0)), ChrW(1278)) Then
                                    cmdline_Profile_W = seperator3(0).Replace(ChrW(1278), String.Empty)
                                ElseIf seperator3.Length > 1 AndAlso InStr(UCase(seperator3(1)), ChrW(1278)) Then
                                    cmdline_Profile_W = seperator3(1).Replace(ChrW(1278), String.Empty)
                                End If
                                If InStr(UCase(seperator3(0)), ChrW(1280)) Then
                                    cmdline_Profile_H = seperator3(0).Replace(ChrW(1280), String.Empty)
                                ElseIf seperator3.Length > 1 AndAlso InStr(UCase(seperator3(1)), ChrW(1280)) Then
                                    cmdline_Profile_H = seperator3(1).Replace(ChrW(1280), String.Empty)
                                End If
                            ElseIf InStr(UCase(profileArg), ChrW(1290)) Then
                                Dim profileValue As String = profileArg.Replace(ChrW(1290), String.Empty)
                                cmdline_Profile_MW = CInt(profileValue)
                            ElseIf InStr(UCase(profileArg), ChrW(1295)) Then
                                Dim profileValue As String = profileArg.Replace(ChrW(1295), String.Empty)
                                cmdline_Profile_MH = CInt(profileValue)
                            ElseIf InStr(UCase(profileArg), ChrW(1296)) Then
                                cmdline_Profile_No = True
                            End If
                        End If
                    Next
                End If
            Else
                ' Application.Exit does not stop the current method, so Exit Sub is needed to keep
                ' the rest of the load from running.
                MsgBox(ChrW(1376) & ChrW(1409) & ChrW(1619) & ChrW(1611) & ChrW(1612) & ChrW(1608) & ChrW(1280) & ChrW(1512) & ChrW(1613) & ChrW(1576) & ChrW(1373) & ChrW(1512) & ChrW(1614) & ChrW(1604) & ChrW(1613) & ChrW(1567))
                Application.Exit()
                Exit Sub
            End If
        End If
        ' The array is sized from the image count and filled with the image keys, so ComboBox2
        ' lists one key per image. WinForms accepts MaxDropDownItems only from 1 to 100, so the
        ' count must stay in that range.
        Dim mygroup(ComboBox3.Images.Count - 1) As String
        For i As Integer = 0 To ComboBox3.Images.Count - 1
            mygroup(i) = ComboBox3.Images.Keys(i).ToString()
        Next
        ComboBox2.Items.AddRange(mygroup)
        ComboBox2.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox2.ItemHeight = ComboBox3.ImageSize.Height
        ComboBox2.Width = ComboBox3.ImageSize.Width + 150
        ComboBox2.MaxDropDownItems = ComboBox3.Images.Count

        ' Elapsed-time counters start from zero on every launch.
        hrs = 0
        mins = 0
        secs = 0

        'Try to load Custom Profiles
        Dim upf As New Readconfig(userprofilepath)
        If File.Exists(userprofilepath) Then
            ' The text read from the INI-style file is implicitly converted to Integer, so a
            ' missing or non-numeric Number entry cannot be converted; with 0 the loop is skipped.
            Dim c_p As Integer = upf.GetString("Profiles", "Number", String.Empty)
            If c_p > 0 Then
                For i As Integer = 1 To c_p
                    Dim t_name As String = upf.GetString("Profiles", "Profile_" & i & "_Name", String.Empty)
                    Dim t_width As String = upf.GetString("Profiles", "Profile_" & i & "_maxWidth", String.Empty)
                    Dim t_height As String = upf.GetString("Profiles", "Profile_" & i & "_maxHeight", String.Empty)
                    Dim t_custom As String = upf.GetString("Profiles", "Profile_" & i & "_CustomSizeText", String.Empty)
                    ' In VB, comparing a String with Nothing treats Nothing as an empty string, so
                    ' an empty custom text also takes this branch. That branch builds the entry
                    ' from the name, width and height; otherwise the name is followed by the
                    ' custom text.
                    If t_custom = Nothing Then
                        CustomProfile = ChrW(40) & t_name & ChrW(41) & ChrW(32) & t_width & ChrW(180) & t_height
                    Else
                        CustomProfile = ChrW(40) & t_name & ChrW(41) & ChrW(32) & t_custom & ""
                    End If
                    ComboBox1.Items.Add(CustomProfile)
                Next
            End If
        Else
            'Use Default Profiles
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "")

            'Create the constructor.
            Dim constructor As New FileStream(userprofilepath, FileMode.Create, FileAccess.Write)
            'Create the writter for data.
            Dim writer As New StreamWriter(constructor)
            'Write to the file using StreamWriter class.
            writer.BaseStream.Seek(0, SeekOrigin.End)
            writer.WriteLine(ChrW(91) & ChrW(80) & ChrW(114) & ChrW(111) & ChrW(102) & ChrW(105) & ChrW(108) & ChrW(101) & ChrW(115) & ChrW(93))
            writer.WriteLine(ChrW(78) & ChrW(117) & ChrW(109) & ChrW(98) & ChrW(101) & ChrW(114) & ChrW(61) & ChrW(48))
            'Close the file after writing.
            writer.Close()
        End If

        Dim assemblyversion As String = CurrentBuildVer()

        Dim fullversion() As String = Split(assemblyversion, ".")

        ' The combo text is implicitly converted to a number, so "150" gives 1.5; non-numeric text
        ' would throw here.
        scalefactor = ComboBox9.Text / 100 'Global Form variable for image preview scalefactor (Magnification)

        ShowHideControls(ChrW(1281) & ChrW(1408) & ChrW(1658))

        ImgFormat = Drawing.Imaging.ImageFormat.Jpeg

        ' Both buttons first get a label plus the saved path; when a saved path is empty, the
        ' label is replaced and the button is disabled, so an empty path can never be reopened.
        Button3.Text = Form1_mi6 & ChrW(32) & My.Settings.InputPreviousPath
        Button2.Text = Form1_mi6 & ChrW(32) & My.Settings.OutputPreviousPath

        If My.Settings.InputPreviousPath = String.Empty Then
            Button3.Text = Form1_mi7
            Button3.Enabled = False
        End If

        If My.Settings.OutputPreviousPath = String.Empty Then
            Button2.Text = Form1_mi7
            Button2.Enabled = False
        End If

        ja = ChrW(1361) & ChrW(1586) & ChrW(1365) & ChrW(1390) & ChrW(1308) & ChrW(1366)

        ' Only the value 1 checks the box; any other stored value leaves it unchecked.
        If My.Settings.AutoUpdate = 1 Then
            Form2.CheckBox1.Checked = True
        Else
            Form2.CheckBox1.Checked = False
        End If

        If My.Settings.UseProxy = 1 Then
            Form2.CheckBox2.Checked = True
        Else
            Form2.CheckBox2.Checked = False
        End If

        ' A saved index beyond the list makes SelectedIndex throw, and the fallback to index 0
        ' needs ComboBox1 to hold at least one item.
        Try
            ComboBox1.SelectedIndex = My.Settings.ProfileInUse

        Catch ex As Exception
            ComboBox1.SelectedIndex = 0
        End Try

        ' The comparison is lower-cased; if the setting matches neither value, ComboBox6 keeps
        ' whatever selection it already had.
        If LCase(My.Settings.TIF_Enc_Comp) = ChrW(1318) & ChrW(1586) & ChrW(1365) & ChrW(1437) Then
            ComboBox6.SelectedIndex = 0
        ElseIf LCase(My.Settings.TIF_Enc_Comp) = ChrW(1289) & ChrW(1365) & ChrW(1409) & ChrW(1576) & ChrW(1433) Then
            ComboBox6.SelectedIndex = 1
        End If

        ' An existing error log file causes the log menu to be filled and the log to be shown
        ' during start-up.
        If File.Exists(errorlog) Then
            ErrorLogToolStripMenuItem_DropDown()
            ViewErrorLog()
        End If

        ' TextBox1_KeyUp is called with no event arguments, as if the user had typed the input
        ' path. Profile options are then applied in sequence, so later ones override earlier ones:
        ' width plus height beats the no-profile flag, which beats max height, which beats max
        ' width, which beats P. For example, P=3 alone selects ComboBox1 index 1 and ComboBox9
        ' index 2.
        If CommandlineInUse = 1 Then
            TextBox1_KeyUp(sender, Nothing)
            If cmdline_Profile_P > 0 Then
                ComboBox1.SelectedIndex = 1
                ComboBox9.SelectedIndex = cmdline_Profile_P - 1
            End If
            If cmdline_Profile_MW > 0 Then
                ComboBox1.SelectedIndex = 3
                TextBox3.Text = cmdline_Profile_MW
            End If
            If cmdline_Profile_MH > 0 Then
                ComboBox1.SelectedIndex = 4
                TextBox4.Text = cmdline_Profile_MH
            End If
            If cmdline_Profile_No = True Then ComboBox1.SelectedIndex = 0
            If cmdline_Profile_W > 0 And cmdline_Profile_H > 0 Then
                ComboBox1.SelectedIndex = 2
                TextBox3.Text = cmdline_Profile_W
                TextBox4.Text = cmdline_Profile_H
            End If
            ' Custom export size is enabled only when both width and height are above zero.
            If cmdline_ExImgH > 0 And cmdline_ExImgW > 0 Then
                CheckBox2.Checked = True
                TextBox5.Text = cmdline_ExImgW
                TextBox6.Text = cmdline_ExImgH
            End If
            If cmdline_IncSubDirs = ChrW(1287) & ChrW(1409) & ChrW(1618) Then
                CheckBox3.Checked = True
            End If
            If cmdline_ImgPreview = ChrW(1287) & ChrW(1409) & ChrW(1620) Then
                CheckBox4.Checked = True
            End If
            If cmdline_Overwrite = ChrW(1278) & ChrW(1409) & ChrW(1624) Then
                CheckBox11.Checked = True
            End If
            If cmdline_ExImgFS > 0 Then
                CheckBox1.Checked = True
                TextBox7.Text = cmdline_ExImgFS
            End If
            ' Comparing with String.Empty using > is True for any non-empty text. Two pairs of
            ' values map to the same index, and an unrecognised value leaves ComboBox11 unchanged
            ' while CheckBox10 is still checked.
            If cmdline_ConvertAllTo > String.Empty Then
                Select Case UCase(cmdline_ConvertAllTo)
                    Case ChrW(1280) & ChrW(1411) & ChrW(1430) & ChrW(1278)
                        ComboBox11.SelectedIndex = 2
                    Case ChrW(1280) & ChrW(1425) & ChrW(1619) & ChrW(1283) & ChrW(1362) & ChrW(1611)
                        ComboBox11.SelectedIndex = 2
                    Case ChrW(1280) & ChrW(1411) & ChrW(1372) & ChrW(1359) & ChrW(1365)
                        ComboBox11.SelectedIndex = 0
                    Case ChrW(1280) & ChrW(1411) & ChrW(1372) & ChrW(1365) & ChrW(1369)
                        ComboBox11.SelectedIndex = 1
                    Case ChrW(1276) & ChrW(1411) & ChrW(1359) & ChrW(1366)
                        ComboBox11.SelectedIndex = 3
                    Case ChrW(1287) & ChrW(1430) & ChrW(1365) & ChrW(1361)
                        ComboBox11.SelectedIndex = 4
                    Case ChrW(1280) & ChrW(1411) & ChrW(1372) & ChrW(1438) & ChrW(1366) & ChrW(1438)
                        ComboBox11.SelectedIndex = 4
                End Select
                CheckBox10.Checked = True
            End If
            ' The batch runs with the control values just set, and the program exits right after
            ' it.
            DoBatchToolStripMenuItem_Click(sender, Nothing)
            Application.Exit()
        End If
    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' OnlyOnFirstRun keeps this block to the first Shown event of the session.
        If OnlyOnFirstRun = 0 Then
            Dim todayText = FormatDateTime(Date.Now, DateFormat.LongDate)
            ' The current culture's long date is upper-cased and searched for a fixed marker; only
            ' on a match is a remote image loaded into PictureBox1, and any exception from that
            ' load is caught.
            If InStr(UCase(todayText), ChrW(1375) & ChrW(1609) & ChrW(1517) & ChrW(1433) & ChrW(1425) & ChrW(1626) & ChrW(1375) & ChrW(1352) & ChrW(32) & ChrW(1375) & ChrW(1349) & ChrW(1578) & ChrW(1375) & ChrW(1336) & ChrW(1393) & ChrW(1613) & ChrW(1352) & ChrW(32) & ChrW(1375) & ChrW(1349) & ChrW(1578) & ChrW(1375) & ChrW(1464) & ChrW(1366) & ChrW(1375) & ChrW(1464) & ChrW(1437) & ChrW(1413) & ChrW(1375) & ChrW(1336) & ChrW(1419) & ChrW(1558) & ChrW(1433)) Then
                Try
                    LoadImageFromUrl("http://downloads.example/data/pm_d2015.fzr", PictureBox1)
                Catch ex As Exception
                    PictureBox1 = Nothing
                End Try
            End If
            ' Button1_Click on Form2 is called directly, and Form2 is shown only when the online
            ' version compares greater than the current one.
            If My.Settings.AutoUpdate = 1 Then
                Form2.Button1_Click(Me, EventArgs.Empty)
                If Form2.current_version < Form2.online_version Then
                    Form2.Show()
                End If
            End If
            Panel1.Visible = False
            Panel3.Visible = True
            OnlyOnFirstRun = 1
        End If
        ' Each Shown event makes sure the folder watcher is raising events.
        If FileSystemWatcher1.EnableRaisingEvents = False Then
            FileSystemWatcher1.EnableRaisingEvents = True
        End If
    End Sub

    ''' <summary>
    ''' FormClosing has already saved and disposed, so both steps run twice; .NET components accept
    ''' repeated Dispose calls. Application.Exit also closes the other open forms.
    ''' </summary>
    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        My.Settings.Save()
        FolderBrowserDialog1.Dispose()
        Application.Exit()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.Save()
        FolderBrowserDialog1.Dispose()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        ' On OK, the chosen path goes into TextBox1, two control groups are updated and the image
        ' list is rebuilt; StartFolderMonitor runs even when the dialog is cancelled.
        FolderBrowserDialog2.RootFolder = Environment.SpecialFolder.Desktop
        If (FolderBrowserDialog2.ShowDialog() = DialogResult.OK) Then
            TextBox1.Text = FolderBrowserDialog2.SelectedPath
            ShowHideControls(ChrW(1278) & ChrW(1409) & ChrW(1455))
            ShowHideControls(ChrW(1348) & ChrW(1312) & ChrW(1498))
            GetImgList() ' Get Image List (From Selected Folder)
        End If
        StartFolderMonitor()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        FolderBrowserDialog2.RootFolder = Environment.SpecialFolder.Desktop
        ' Cancelling skips only the assignment: the current TextBox2 text is still checked below.
        If (FolderBrowserDialog2.ShowDialog() = DialogResult.OK) Then
            TextBox2.Text = FolderBrowserDialog2.SelectedPath 'User selects output destination Folder
            hs = 0
        End If
        ' A True result from CheckInvalidPathChars is what lets Button6 be enabled, and ComboBox1
        ' must also have a selection; otherwise Button6 is disabled.
        If CheckInvalidPathChars(TextBox2.Text) Then
            ShowHideControls(ChrW(1278) & ChrW(1409) & ChrW(1455))
            If (CheckInvalidPathChars(TextBox2.Text) And ComboBox1.SelectedIndex >= 0) Then
                Button6.Enabled = True
            Else
                Button6.Enabled = False
            End If
        Else
            Button6.Enabled = False
        End If
    End Sub

End Class 'Form1
