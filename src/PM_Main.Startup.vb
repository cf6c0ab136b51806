Option Strict Off
Imports System.Net.WebClient
Imports System
Imports System.Threading
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.IO

Partial Public Class PM_Main
    Inherits System.Windows.Forms.Form

#Region "Form:Shown Else OnStart"
    Private Sub PM_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Build allowable file types
        ReDim FileTypesToConvert(36)
        ' ReDim(36) gives 37 slots, indexes 0 to 36, so adding an extension means raising the
        ' bound as well as adding a line. Entries are upper case with a leading dot.
        FileTypesToConvert(0) = ".JPG"
        FileTypesToConvert(1) = ".JPEG"
        FileTypesToConvert(2) = ".BMP"
        FileTypesToConvert(3) = ".PNG"
        FileTypesToConvert(4) = ".TIF"
        FileTypesToConvert(5) = ".TIFF"
        FileTypesToConvert(6) = ".GIF"
        FileTypesToConvert(7) = ".WMF"
        FileTypesToConvert(8) = ".TGA"
        FileTypesToConvert(9) = ".TARGA"
        FileTypesToConvert(10) = ".DDS"
        FileTypesToConvert(11) = ".PCX"
        FileTypesToConvert(12) = ".PSD"
        FileTypesToConvert(13) = ".WBMP"

        FileTypesToConvert(14) = ".SRF"
        FileTypesToConvert(15) = ".SR2"
        FileTypesToConvert(16) = ".BAY"
        FileTypesToConvert(17) = ".CRW"
        FileTypesToConvert(18) = ".CR2"
        FileTypesToConvert(19) = ".DCS"
        FileTypesToConvert(20) = ".DCR"
        FileTypesToConvert(21) = ".DRF"
        FileTypesToConvert(22) = ".K25"
        FileTypesToConvert(23) = ".KDC"
        FileTypesToConvert(24) = ".ERF"
        FileTypesToConvert(25) = ".MRW"
        FileTypesToConvert(26) = ".NEF"
        FileTypesToConvert(27) = ".NRW"
        FileTypesToConvert(28) = ".ORF"
        FileTypesToConvert(29) = ".PTX"
        FileTypesToConvert(30) = ".PEF"
        FileTypesToConvert(31) = ".RAF"
        FileTypesToConvert(32) = ".RW2"
        FileTypesToConvert(33) = ".RAW"
        FileTypesToConvert(34) = ".RWl"
        FileTypesToConvert(35) = ".DNG"
        FileTypesToConvert(36) = ".ARW"

        'File Types as part of FreeImage
        ReDim ReadUsingFreeImageLibrary(28)
        ' ReDim(28) gives 29 slots, indexes 0 to 28. Every entry here also appears in
        ' FileTypesToConvert above.
        ReadUsingFreeImageLibrary(0) = ".TGA"
        ReadUsingFreeImageLibrary(1) = ".TARGA"
        ReadUsingFreeImageLibrary(2) = ".DDS"
        ReadUsingFreeImageLibrary(3) = ".PCX"
        ReadUsingFreeImageLibrary(4) = ".PSD"
        ReadUsingFreeImageLibrary(5) = ".WBMP"

        ReadUsingFreeImageLibrary(6) = ".RAW"
        ReadUsingFreeImageLibrary(7) = ".SRF"
        ReadUsingFreeImageLibrary(8) = ".SR2"
        ReadUsingFreeImageLibrary(9) = ".BAY"
        ReadUsingFreeImageLibrary(10) = ".CRW"
        ReadUsingFreeImageLibrary(11) = ".CR2"
        ReadUsingFreeImageLibrary(12) = ".DCS"
        ReadUsingFreeImageLibrary(13) = ".DCR"
        ReadUsingFreeImageLibrary(14) = ".DRF"
        ReadUsingFreeImageLibrary(15) = ".K25"
        ReadUsingFreeImageLibrary(16) = ".KDC"
        ReadUsingFreeImageLibrary(17) = ".ERF"
        ReadUsingFreeImageLibrary(18) = ".MRW"
        ReadUsingFreeImageLibrary(19) = ".NEF"
        ReadUsingFreeImageLibrary(20) = ".NRW"
        ReadUsingFreeImageLibrary(21) = ".ORF"
        ReadUsingFreeImageLibrary(22) = ".PTX"
        ReadUsingFreeImageLibrary(23) = ".PEF"
        ReadUsingFreeImageLibrary(24) = ".RAF"
        ReadUsingFreeImageLibrary(25) = ".RW2"
        ReadUsingFreeImageLibrary(26) = ".RWl"
        ReadUsingFreeImageLibrary(27) = ".DNG"
        ReadUsingFreeImageLibrary(28) = ".ARW"

        'Fetch XML of prev settings
        Call GetLangXML() 'Languages in xml format
        Call CheckForCustomProfileXML()
        Call GetProfileXML_Names()


        'Obtain command line args
        Dim WatchedArgsCollection As Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Application.CommandLineArgs
        ' This starts as Nothing, which & treats as empty, so the joined string always begins with
        ' a space, e.g. " /IN=C:\a; /CONVERT:NO".
        Dim the_data As String ' To store args
        If WatchedArgsCollection.Count >= 1 Then

            'Build command line string
            For Each WatchedArg As String In WatchedArgsCollection

                ' Arguments are re-joined with spaces and later split on ";", so each option must
                ' end with ";". A quoted path containing spaces still stays inside one option.
                the_data = the_data & " " & WatchedArg
            Next

            'check for reload command
            If InStr(UCase(the_data), "/RELOAD") > 0 Then
                Reload_PM = 1
                ' This skips all argument parsing and leaves CommandlineInUse at 0, so the window
                ' opens normally. Reload_PM is acted on later, in PM_Main_Shown.
                GoTo ReloadCymeVel

            End If

            'If command line is error then present info and exit
            CommandlineInUse = 1

Restart:
            ' Hidden so no window appears while a command-line batch runs.
            Me.Hide()

            ' If a single command line parameter is passed then set directory to process
            If InStr(UCase(the_data), "/DIRECTORY=") <> 0 Then

                cmdline_PathIn = Replace(the_data, "/DIRECTORY=", "", Compare:=CompareMethod.Text).Trim()
                TextBox1.Text = Path.GetFullPath(cmdline_PathIn)
                ' /DIRECTORY= only prefills the folder. Resetting to 0 lets the window open as a
                ' normal interactive session.
                CommandlineInUse = 0

            ElseIf InStr(UCase(the_data), "/IN=") > 0 And InStr(UCase(the_data), "/CONVERT:") > 0 _
            Or InStr(UCase(the_data), "/DEBUG") > 0 Then

                ' Without /OUT=, /OW or /DEBUG nothing is parsed here, and execution falls through
                ' to CheckForProfile.
                If InStr(UCase(the_data), "/OUT=") > 0 Or _
                          InStr(UCase(the_data), "/OW") > 0 Or _
                          InStr(UCase(the_data), "/DEBUG") > 0 Then 'can only have one or none

                    ' Split command line into array
                    Dim argu() As String = the_data.Split(";")

                    For Each arg In argu

                        ' Trim any leading space in string
                        If InStr(1, arg, " ") <> 0 Then
                            ' This removes the space added by the join. Trailing spaces are left
                            ' in place.
                            arg = LTrim(arg)
                        End If

                        ' Find IN file(s)
                        If InStr(UCase(arg), "/IN=") <> 0 Then

                            cmdline_PathIn = Replace(arg, "/IN=", "", Compare:=CompareMethod.Text)
                            TextBox1.Text = cmdline_PathIn
                            DebugOnly = False

                        ElseIf InStr(UCase(arg), "/DEBUG") <> 0 Then 'debug command run debug alone, trim others from log

                            RunDebug = True
                            ' Every other option sets DebugOnly back to False, so debug-only mode
                            ' holds only when no option follows /DEBUG.
                            DebugOnly = True

                        ElseIf InStr(UCase(arg), "/SURPRESSMSGS") <> 0 Then

                            cmdline_SupressMsgs = True
                            DebugOnly = False

                        ElseIf InStr(UCase(arg), "/OUT=") <> 0 Then

                            cmdline_PathOut = Replace(arg, "/OUT=", "", Compare:=CompareMethod.Text)
                            TextBox2.Text = cmdline_PathOut
                            DebugOnly = False

                        ElseIf InStr(UCase(arg), "/OW") <> 0 Then

                            ' The whole argument is stored, and later only an exact "/OW" checks
                            ' the box. The same holds for "/I" and "/V" below.
                            cmdline_Overwrite = arg
                            DebugOnly = False

                        ElseIf InStr(UCase(arg), "/I") <> 0 Then

                            ' /IN= is tested earlier in this chain, so this branch only catches
                            ' other arguments that contain "/I".
                            cmdline_IncSubDirs = arg
                            DebugOnly = False

                        ElseIf InStr(UCase(arg), "/V") <> 0 Then

                            cmdline_ImgPreview = arg
                            DebugOnly = False

                        ElseIf InStr(UCase(arg), "/PX:") <> 0 Then

                            DebugOnly = False
                            ' Get the items if the /Px is set
                            Dim px_sizes As String = Replace(arg, "/PX:", "", Compare:=CompareMethod.Text)
                            ' Extract each parameter ie. w and h
                            Dim px_argu() As String = px_sizes.Split("@")

                            'width
                            If InStr(UCase(px_argu(0)), "W=") <> 0 Then
                                ' W and H may come in either order: "/PX:W=800@H=600" gives
                                ' px_argu = {"W=800", "H=600"} and width "800".
                                cmdline_ExImgW = Replace(px_argu(0), "W=", "", Compare:=CompareMethod.Text)
                            ElseIf px_argu.Length > 1 AndAlso InStr(UCase(px_argu(1)), "W=") <> 0 Then
                                cmdline_ExImgW = Replace(px_argu(1), "W=", "", Compare:=CompareMethod.Text)
                            End If
                            'Height
                            If InStr(UCase(px_argu(0)), "H=") <> 0 Then
                                cmdline_ExImgH = Replace(px_argu(0), "H=", "", Compare:=CompareMethod.Text)
                            ElseIf px_argu.Length > 1 AndAlso InStr(UCase(px_argu(1)), "H=") <> 0 Then
                                cmdline_ExImgH = Replace(px_argu(1), "H=", "", Compare:=CompareMethod.Text)
                            End If

                        ElseIf InStr(UCase(arg), "/FS=") <> 0 Then

                            cmdline_ExImgFS = Replace(arg, "/FS=", "", Compare:=CompareMethod.Text)
                            DebugOnly = False

                        ElseIf InStr(UCase(arg), "/DT=") <> 0 Then 'Check time format

                            Dim ex_dt As String = Replace(arg, "/DT=", "", Compare:=CompareMethod.Text)

                            ' dd:mm:yyyy:hh:mm:ss is exactly 19 characters, so any other length is
                            ' rejected.
                            If ex_dt.Length <> 19 Then
                                MsgBox("DateTime has to be formatted as:- dd:mm:yyyy:hh:mm:ss", MsgBoxStyle.Critical, "Incorrect DateTime usage")
                                Application.Exit()
                                Exit Sub
                            End If

                            'Split DateTime Int parts
                            Dim ex_argu() As String = ex_dt.Split(":")

                            ' The date is built from the parts in the documented order, day first,
                            ' whatever the current culture's date order.
                            'datetime
                            cmdline_ExDateTime = New Date(ex_argu(2), ex_argu(1), ex_argu(0), ex_argu(3), ex_argu(4), ex_argu(5))
                            DebugOnly = False

                        ElseIf InStr(UCase(arg), "/C=") <> 0 Then 'check for a req to batch convert image

                            cmdline_ConvertAllTo = Replace(arg, "/C=", "", Compare:=CompareMethod.Text)
                            DebugOnly = False

                        ElseIf InStr(UCase(arg), "/CONVERT:") <> 0 Then

                            DebugOnly = False

                            ' Check for single entry such as /CONVERT:P=0 etc.
                            If InStr(UCase(arg), "/CONVERT:P=") <> 0 Then

                                Dim prof_single As String = Replace(arg, "/CONVERT:P=", "", Compare:=CompareMethod.Text)
                                ' P is 1-based. "/CONVERT:P=3" gives 3, which selects ComboBox1
                                ' index 2 later.
                                cmdline_Profile_P = CInt(prof_single)

                                ' or Check for the two entries such as /CONVERT:W=0@H=0 etc.
                            ElseIf (InStr(UCase(arg), "/CONVERT:W=") Or InStr(UCase(arg), "/CONVERT:H=")) <> 0 Then

                                ' Get the items
                                Dim sizes As String = Replace(arg, "/CONVERT:", "", Compare:=CompareMethod.Text)
                                ' Extract each parameter ie. w and h
                                Dim size_argu() As String = sizes.Split("@")

                                'width
                                If InStr(UCase(size_argu(0)), "W=") <> 0 Then
                                    cmdline_Profile_W = Replace(size_argu(0), "W=", "", Compare:=CompareMethod.Text)
                                ElseIf size_argu.Length > 1 AndAlso InStr(UCase(size_argu(1)), "W=") <> 0 Then
                                    cmdline_Profile_W = Replace(size_argu(1), "W=", "", Compare:=CompareMethod.Text)
                                End If
                                'Height
                                If InStr(UCase(size_argu(0)), "H=") <> 0 Then
                                    cmdline_Profile_H = Replace(size_argu(0), "H=", "", Compare:=CompareMethod.Text)
                                ElseIf size_argu.Length > 1 AndAlso InStr(UCase(size_argu(1)), "H=") <> 0 Then
                                    cmdline_Profile_H = Replace(size_argu(1), "H=", "", Compare:=CompareMethod.Text)
                                End If

                            ElseIf InStr(UCase(arg), "/CONVERT:MW=") <> 0 Then ' check for map width entry

                                Dim prof_single As String = Replace(arg, "/CONVERT:MW=", "", Compare:=CompareMethod.Text)
                                cmdline_Profile_MW = CInt(prof_single)

                            ElseIf InStr(UCase(arg), "/CONVERT:MH=") <> 0 Then ' check for map height entry

                                Dim prof_single As String = Replace(arg, "/CONVERT:MH=", "", Compare:=CompareMethod.Text)
                                cmdline_Profile_MH = CInt(prof_single)

                            ElseIf InStr(UCase(arg), "/CONVERT:NO") <> 0 Then ' check for no resize

                                cmdline_Profile_No = True

                            End If

                        End If

                    Next

                    GoTo CheckForProfile

                End If
            Else

                MsgBox("Incorrect command line usage. CymeVel will now exit")
                Application.Exit()
                ' Application.Exit only starts shutdown and returns, so Exit Sub is what stops the
                ' rest of Load.
                Exit Sub

            End If

CheckForProfile:

        End If

ReloadCymeVel:
        'Build Lang ComboBox
        Dim the_lang_combobox(ImageList1.Images.Count - 1) As String
        ' Each ImageList key becomes a language entry, so the key names must match the values
        ' saved in LangToUse.
        For r As Integer = 0 To ImageList1.Images.Count - 1
            the_lang_combobox(r) = ImageList1.Images.Keys(r).ToString
        Next

        ComboBox4.Items.AddRange(the_lang_combobox)
        ComboBox4.DropDownStyle = ComboBoxStyle.DropDownList
        ' Item height follows the image size so that each flag fits its row. MaxDropDownItems
        ' lists every language without scrolling.
        ComboBox4.ItemHeight = ImageList1.ImageSize.Height
        ComboBox4.Width = ImageList1.ImageSize.Width + 150
        ComboBox4.MaxDropDownItems = ImageList1.Images.Count

        'Some vars for processing
        hrs = 0
        mins = 0
        secs = 0

        'Get version
        Dim the_version As String = CurrentBuildVer()
        Dim sSplit() As String = Split(the_version, ".", , CompareMethod.Binary)

        'Read scalefactor text
        Try
            ' "50" gives a scalefactor of 0.5. Non-numeric text is swallowed and leaves
            ' scalefactor unchanged.
            Dim percentage As Double = CDbl(Me.ComboBox1.Text)
            scalefactor = percentage / 100
        Catch ex As Exception
        End Try

        'default output format for resize
        imgFormat = Imaging.ImageFormat.Jpeg ' This is not a png, its a jpg. Its either jpg or tiff.

        ' When /I is given on the command line, none of the saved-settings defaults below are
        ' loaded.
        If CommandlineInUse = 1 And cmdline_IncSubDirs = "/I" Then

        Else
            'XML / controls
            searchtype = "Top Level Only"

            'default auto update status
            If My.Settings.AutoUpdate = 1 Then
                UpdateForm_CheckBox2.Checked = True
            Else
                UpdateForm_CheckBox2.Checked = False
            End If

            'default use connection details
            If My.Settings.UseProxy = 1 Then
                UpdateForm_CheckBox1.Checked = True
            Else
                UpdateForm_CheckBox1.Checked = False
            End If

            '''''''''''''''''''''''''''''''''''''''''''''''''
            'load TIF compression method
            '''''''''''''''''''''''''''''''''''''''''''''''''
            If LCase(My.Settings.TIF_Enc_Comp) = "none" Then
                ComboBox5.SelectedIndex = 0
            ElseIf LCase(My.Settings.TIF_Enc_Comp) = "lzw" Then
                ComboBox5.SelectedIndex = 1
            End If

            '''''''''''''''''''''''''''''''''''''''''''''''''''''
            'load profile in use
            '''''''''''''''''''''''''''''''''''''''''''''''''''''
            Try
                ' A saved index beyond the list throws, and the code falls back to profile 0.
                ComboBox3.SelectedIndex = My.Settings.ProfileInUse
            Catch ex As Exception
                ComboBox3.SelectedIndex = 0
            End Try

            'check for error log file and show option to clear if one exists
            If System.IO.File.Exists(errorlog) Then
                PictureBox22.Visible = True
                ErrorLog_ButtonClear.Visible = True
            Else
                PictureBox22.Visible = False
                ErrorLog_ButtonClear.Visible = False
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Commandline requested exit check
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If CommandlineInUse = 1 Then
            If DebugOnly = True Then

                ' The header is written only when the log does not exist yet, so existing entries
                ' are never overwritten.
                If System.IO.File.Exists(debuglog) Then
                Else
                    Dim FILE_NAME_debug As String = debuglog

                    ' StreamWriter writes UTF-8 by default, which matches the charset declared in
                    ' the header.
                    Dim objWriter As New System.IO.StreamWriter(FILE_NAME_debug)
                    objWriter.WriteLine("<html><head><meta http-equiv=""Content-Type"" content=""text/html;charset=UTF-8"" /></head>")
                    objWriter.Close()
                End If
                ' Debug-only runs skip the batch and open the window.
                GoTo ShowMainForm
            End If

            'Proceed to resize

            'custom profile w & h
            If cmdline_Profile_P > 0 Then
                ' The profile indexes are 0 none, 1 percentage, 2 custom W and H, 3 map width, 4
                ' map height. Later checks override earlier ones, so W and H together win over P,
                ' MW, MH and NO.
                ComboBox3.SelectedIndex = 1  ' switch to custom percentage
                ComboBox1.SelectedIndex = cmdline_Profile_P - 1
            End If
            If cmdline_Profile_MW > 0 Then
                ComboBox3.SelectedIndex = 3  ' switch to custom map width
                TextBox5.Text = cmdline_Profile_MW
            End If
            If cmdline_Profile_MH > 0 Then
                ComboBox3.SelectedIndex = 4  ' switch to custom map height
                TextBox6.Text = cmdline_Profile_MH
            End If
            If cmdline_Profile_No = True Then
                ComboBox3.SelectedIndex = 0
            End If
            If cmdline_Profile_W > 0 And cmdline_Profile_H > 0 Then
                ComboBox3.SelectedIndex = 2     'switch to custom profile
                TextBox5.Text = cmdline_Profile_W
                TextBox6.Text = cmdline_Profile_H
            End If

            '''EX WxH override
            If cmdline_ExImgH > 0 And cmdline_ExImgW > 0 Then
                CheckBox9.Checked = True
                TextBox3.Text = cmdline_ExImgW
                TextBox4.Text = cmdline_ExImgH
            End If

            If cmdline_IncSubDirs = "/I" Then
                CheckBox1.Checked = True
            End If

            If cmdline_ImgPreview = "/V" Then
                CheckBox7.Checked = True
            End If

            '''EX Ow
            If cmdline_Overwrite = "/OW" Then
                CheckBox2.Checked = True
            End If
            '''EX DateTime 
            If cmdline_ExDateTime > "" Then
                CheckBox5.Checked = True
                DateTimePicker1.Value = CDate(cmdline_ExDateTime)
            End If
            '''''EX Filesize override
            If cmdline_ExImgFS > 0 Then
                CheckBox10.Checked = True
                TextBox10.Text = cmdline_ExImgFS
            End If
            'CheckBox3 /c
            If cmdline_ConvertAllTo > "" Then

                ' These indexes must match the ComboBox2 item order: 0 BMP, 1 GIF, 2 JPG, 3 PNG, 4
                ' TIFF. An unknown format leaves the selection as it was but still ticks
                ' CheckBox3.
                Select Case UCase(cmdline_ConvertAllTo)
                    Case "JPEG"
                        ComboBox2.SelectedIndex = 2
                    Case "JPG"
                        ComboBox2.SelectedIndex = 2
                    Case "BMP"
                        ComboBox2.SelectedIndex = 0
                    Case "GIF"
                        ComboBox2.SelectedIndex = 1
                    Case "PNG"
                        ComboBox2.SelectedIndex = 3
                    Case "TIFF"
                        ComboBox2.SelectedIndex = 4
                    Case "TIF"
                        ComboBox2.SelectedIndex = 4
                End Select

                CheckBox3.Checked = True
            End If

            ' The order matters: the path handler runs first, then the file list is built from it,
            ' then Button5 runs against that list.
            TextBox1_KeyUp(sender, Nothing)
            GetList()
            Button5_Click(sender, Nothing)
            Application.Exit()
            Exit Sub
        End If

        Me.Hide()
ShowMainForm:
        PictureBox1.Parent = Me
        PictureBox2.Parent = Me
        DisplayPanelsButtonsOnStartUp()
        DisplayPreviousSettingsOptions()
        HideSplitContainerPanels()
        'set rs
        ComboBox5_SelectedValueChanged(sender, Nothing)
        ' The caller's Show shows the form. Under Mono, Load runs while the window is still being
        ' created, so a Show here would raise Shown (and the /RELOAD restore) before the form has
        ' its UI thread, and the listing thread would find InvokeRequired False.


    End Sub

    Private Sub PM_Main_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        'Get the xmas tree.
        If OnlyOnFirstRun = 0 Then

            'If the month is December show xmas tree!
            Dim the_month As String = Now.ToString("MM")
            ' "MM" always gives two digits, so December compares as "12".
            If the_month = "12" Then

                'try to get xmas tree bg
                Try
                    LoadImageFromUrl("http://www.seasonal-images.example/xmas_tree.gif", pb)

                Catch ex As Exception
                    ' A download failure leaves pb as Nothing rather than stopping startup.
                    pb = Nothing
                End Try

            End If

            If My.Settings.AutoUpdate = 1 Then

                'check for update
                ButtonTab5_Click(ButtonTab5, EventArgs.Empty)
                UpdateForm_Button1_Click(Me, EventArgs.Empty)

                ' The update tab stays visible only when the online version is newer.
                If current_version >= online_version Then
                    ButtonTab1_Click(ButtonTab1, EventArgs.Empty)
                End If

            End If

            OnlyOnFirstRun = 1

        End If

        ' Language and profile are reapplied here because Load may have skipped the settings
        ' block.
        ComboBox4.SelectedItem = My.Settings.LangToUse
        'load profile in use
        Try
            ComboBox3.SelectedIndex = My.Settings.ProfileInUse
        Catch ex As Exception
            ComboBox3.SelectedIndex = 0
        End Try

        ''''reload cymevel to launch rel after clr installer run
        If Reload_PM = 1 Then
            Previous_CheckBox1.Checked = True
            Previous_CheckBox2.Checked = True
            Previous_CheckBox3.Checked = True
            ' The three boxes are checked first so that the restore call acts on all of them.
            Previous_Button1_Click(sender, Nothing)
        End If
    End Sub

    Private Sub PM_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'if tridially closing applicaiton - anything but closing do we wanna handle seperatly
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                ' Every listed reason sets the same flag. CloseReason.None is not listed and
                ' leaves the flag as it was.
                IsAppClosing = True

            Case CloseReason.ApplicationExitCall
                IsAppClosing = True

            Case CloseReason.FormOwnerClosing
                IsAppClosing = True

            Case CloseReason.MdiFormClosing
                IsAppClosing = True

            Case CloseReason.TaskManagerClosing
                IsAppClosing = True

            Case CloseReason.WindowsShutDown
                IsAppClosing = True

        End Select
    End Sub

    Private Sub PM_Main_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Settings are saved before exit so that the choices made this session persist.
        My.Settings.Save()
        Application.Exit()
    End Sub

#End Region

#Region "Timer"

    ''' <summary>
    ''' The Handles clauses require ClockWorker to be WithEvents, so assigning a new worker rewires
    ''' DoWork and ProgressChanged to it.
    ''' </summary>
    Private Sub RunInBackground()
        'Changes Control to Reflect That a Thread Is Running
        ClockWorker = New System.ComponentModel.BackgroundWorker
        'Changes The Properties Of The BackgroundWorker
        ClockWorker.WorkerReportsProgress = True
        ClockWorker.WorkerSupportsCancellation = True
        'Runs The BackgroundWorker
        ClockWorker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' CancelAsync only raises CancellationPending. The loop notices it within about one sleep of a
    ''' second.
    ''' </summary>
    Private Sub StopInBackground()
        'Cancels The BackgroundWorker
        ClockWorker.CancelAsync()
    End Sub

    Private Sub ClockWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ClockWorker.DoWork

        Dim counter As Long = 0
        Do While True

            If ClockWorker.CancellationPending Then Exit Do
            ClockWorker.ReportProgress(counter, "")
            Threading.Thread.Sleep(1000)
            ' After 60 the counter starts again at 1, so it never exceeds 60 and each minute has
            ' 60 reports. The loop therefore ends only on cancellation.
            If counter = 60 Then
                counter = 0
            End If
            counter += 1
            If counter > 60 Then Exit Do
        Loop


    End Sub

    Private Sub ClockWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles ClockWorker.ProgressChanged
        ' The worker was started from the UI thread, so this handler runs there and may set labels
        ' directly. The progress value carries seconds, not a percentage.
        secs = e.ProgressPercentage


        ' A value of 7 shows as "07".
        If secs < 10 Then
            Processing.Label_s.Text = "0" & secs.ToString

        Else
            Processing.Label_s.Text = secs.ToString
        End If

        If secs = 60 Then
            ' Minutes advance only when a report of exactly 60 arrives.
            mins = (mins + 1)

            If mins < 10 Then
                Processing.Label_m.Text = "0" & mins.ToString
            Else
                Processing.Label_m.Text = mins.ToString
            End If


        End If

        ' At 60 minutes the display rolls over to the next hour and minutes restart at "00".
        If mins = 60 Then
            mins = 0
            Processing.Label_m.Text = "00"
            hrs = hrs + 1

            If hrs < 10 Then
                Processing.Label_h.Text = "0" & hrs.ToString
            Else
                Processing.Label_h.Text = hrs.ToString
            End If

        End If

    End Sub

    Private Sub ClockWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ClockWorker.RunWorkerCompleted

    End Sub

#End Region


End Class
