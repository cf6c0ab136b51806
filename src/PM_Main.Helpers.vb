' Helpers and event handlers for the PM_Main form: Win32 file-search interop types, string path
' splitters, the update progress and install hand-off, dragging the window by its client area,
' hover cursor and image swaps, addresses opened through the shell, and path text boxes that
' accept dropped files. The update path calls ChangeTexts for each progress report, then
' DownloadComplete, which either warns or goes on to InstallUpdate to launch the updater and exit.
' A folder typed or dropped into TextBox1 is checked and, if it exists, a list thread is started;
' TextBox2 refreshes the QCM button instead. Handlers share form-level state such as isMouseDown,
' MyX/MyY and ButtonInUse.
Imports System.IO
Imports System.Threading
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Resources


Partial Public Class PM_Main
    Inherits System.Windows.Forms.Form

#Region "Purpose of this program"

    'This program is designed to enhance your images,
    'and it is also an excellent way to learn the ins and outs of FreeImage which does all the hard work behind the scenes.

#End Region

#Region "Declarations"

#End Region

#Region "Controls"
#End Region

#Region "For Drives Details"
#End Region

#Region "Form1_msg declarations"

#End Region

#Region "Delegates"
    ''' <summary>
    ''' Same signature as ChangeTexts, so a ChangeTexts call can be wrapped in this delegate for
    ''' Invoke.
    ''' </summary>
    Public Delegate Sub ChangeTextsSafe(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer, ByVal speed As Double)
    Public Delegate Sub Delegate_ListOfFiles(ByVal num As Integer)
    Public Delegate Sub Delegate_ProgressBarForListOfFiles(ByVal num As Integer)
    ''' <summary>
    ''' Same signature as DownloadComplete.
    ''' </summary>
    Public Delegate Sub DownloadCompleteSafe(ByVal cancelled As Boolean)
#End Region

#Region "Declarations to support files_folderstructure.vb"
    ''' <summary>
    ''' Values match the Win32 CreateFile creation-disposition constants, so they can be passed
    ''' straight through as a UInt32.
    ''' </summary>
    Public Enum ECreationDisposition As UInt32
        [New] = 1
        CreateAlways = 2
        OpenExisting = 3
        OpenAlways = 4
        TruncateExisting = 5
    End Enum

    ''' <summary>
    ''' Sharing bits are combined with Or; for example Read Or Write gives 3, letting other handles
    ''' read and write while the file is open.
    ''' </summary>
    <Flags()>
    Public Enum EFileShare As UInt32
        None = &H0
        Read = &H1
        Write = &H2
        Delete = &H4
    End Enum

    ''' <summary>
    ''' Access bits combine the same way: GenericRead Or GenericWrite gives &amp;HC0000000.
    ''' </summary>
    <Flags()>
    Public Enum EFileAccess As UInt32
        ''' <summary>
        ''' The UI suffix is needed because &amp;H80000000 as a plain Integer literal is negative
        ''' and cannot sit in a UInt32 enum; the smaller values fit as Integer.
        ''' </summary>
        GenericRead = &H80000000UI
        GenericWrite = &H40000000
        GenericExecute = &H20000000
        GenericAll = &H10000000
    End Enum

    ' Note this enum is incomplete.
    ' See the WinNT.h header and the dwFlagsAndAttributes parameter
    ' of the CreateFile function for a full listed
    <Flags()>
    Public Enum EFileAttributes As UInt32
        ''' <summary>
        ''' Attribute bits occupy the low range, so several can be tested at once with And.
        ''' </summary>
        [Readonly] = &H1
        Hidden = &H2
        System = &H4
        Directory = &H10
        Archive = &H20
        Device = &H40
        Normal = &H80
        Temporary = &H100
        SparseFile = &H200
        ReparsePoint = &H400
        Compressed = &H800
        Offline = &H1000
        NotContentIndexed = &H2000
        Encrypted = &H4000
        ''' <summary>
        ''' From here down the values are CreateFile flag bits rather than file attributes; they
        ''' share the same UInt32 parameter, so they are kept in one enum.
        ''' </summary>
        Write_Through = &H80000000UI
        Overlapped = &H40000000
        NoBuffering = &H20000000
        RandomAccess = &H10000000
        SequentialScan = &H8000000
        DeleteOnClose = &H4000000
        BackupSemantics = &H2000000
        PosixSemantics = &H1000000
        OpenReparsePoint = &H200000
        OpenNoRecall = &H100000
        FirstPipeInstance = &H80000
    End Enum

    ''' <summary>
    ''' By Win32 convention nLength must hold the structure's size in bytes before it is passed to
    ''' an API.
    ''' </summary>
    Public Structure SECURITY_ATTRIBUTES
        Public nLength As Integer
        Public lpSecurityDescriptor As Integer
        Public bInheritHandle As Integer
    End Structure

    ''' <summary>
    ''' Sequential Unicode layout lets this structure be filled in place by the wide-character
    ''' find-file APIs.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, CharSet:=System.Runtime.InteropServices.CharSet.Unicode)> _
    Public Structure WIN32_FIND_DATA
        ''' <summary>
        ''' Typed as System.IO.FileAttributes, whose bit values match the Win32 attribute bits.
        ''' </summary>
        Public dwFileAttributes As FileAttributes ' See FileAttributes enumeration
        Public ftCreationTime As FILETIME
        Public ftLastAccessTime As FILETIME
        Public ftLastWriteTime As FILETIME
        ''' <summary>
        ''' The 64-bit size is split in two: size = nFileSizeHigh * 2^32 + nFileSizeLow, so high 1
        ''' and low 0 mean 4294967296 bytes.
        ''' </summary>
        Public nFileSizeHigh As UInt32
        Public nFileSizeLow As UInt32
        Public dwReserved0 As UInt32
        Public dwReserved1 As UInt32
        ''' <summary>
        ''' ByValTStr marshals the name as a fixed-length inline character buffer, not as a pointer.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_PATH)> _
        Public cFileName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_ALTERNATE)> _
        Public cAlternate As String
    End Structure

    ''' <summary>
    ''' A Win32 FILETIME counts 100-nanosecond ticks split into two 32-bit halves; the full value is
    ''' (dwHighDateTime &lt;&lt; 32) Or dwLowDateTime.
    ''' </summary>
    Public Structure FILETIME
        Public dwLowDateTime As UInt32
        Public dwHighDateTime As UInt32
    End Structure

    ''' <summary>
    ''' With no MarshalAs on bRecurse, the Boolean marshals by default as a four-byte value.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, CharSet:=System.Runtime.InteropServices.CharSet.Unicode)> _
    Public Structure FILE_PARAMS
        Public bRecurse As Boolean
        Public sFileNameExt As String
        Public sFileRoot As String
    End Structure

#End Region

#Region "File path helpers"
    ''' <summary>
    ''' Returns the text after the last backslash: "C:\img\a.png" has its last backslash at index 6,
    ''' so pos becomes 7 and Substring(7, 5) yields "a.png". With no backslash pos becomes 0 and the
    ''' whole string comes back. Forward slashes are not treated as separators.
    ''' </summary>
    Public Function FileNameOnly(ByVal FileFullPath As String) As String
        Dim pos As Integer = FileFullPath.LastIndexOfAny("\")
        pos = pos + 1
        Return FileFullPath.Substring(pos, Len(FileFullPath) - pos)
    End Function

    ''' <summary>
    ''' Returns from the last dot to the end, dot included: "a.png" gives ".png", and "x.tar.gz"
    ''' gives only ".gz".
    ''' </summary>
    Public Function FileExtOnly(ByVal FileName As String) As String
        Dim pos As Integer = FileName.LastIndexOfAny(".")
        Return FileName.Substring(pos, Len(FileName) - pos)
    End Function

    ''' <summary>
    ''' Keeps everything up to and including the last backslash, so "C:\img\a.png" gives "C:\img\"
    ''' with its trailing separator, and a path with no backslash gives an empty string.
    ''' </summary>
    Public Function GetFolderPath(ByVal FileFullPath As String) As String
        Dim pos As Integer = FileFullPath.LastIndexOfAny("\")
        pos = pos + 1
        Return FileFullPath.Substring(0, pos)
    End Function
#End Region

#Region "new threading code 2014 April 29"
    ''' <summary>
    ''' Resets and hides the progress bar and its label first, so they are cleared whether the
    ''' download was cancelled or finished.
    ''' </summary>
    Public Sub DownloadComplete(cancelled As Boolean)
        'Show a message and handle other operations if download is complete
        UpdateForm_ProgressBar1.Value = 0
        UpdateForm_ProgressBar1.Visible = False
        UpdateForm_Label11.Visible = False


        ' A cancelled download only warns; a completed one goes on to ask whether to install.
        If cancelled Then
            MsgBox(UpdateForm_msg2, MsgBoxStyle.Exclamation, MsgBoxTitle)
        Else
            InstallUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Only percent is used; length, position and speed are ignored. The value must lie within the
    ''' bar's Minimum and Maximum or the ProgressBar assignment throws.
    ''' </summary>
    Public Sub ChangeTexts(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer, ByVal speed As Double)
        'Update the Gui in here.
        Application.DoEvents()
        UpdateForm_Label11.Text = percent & " %"
        UpdateForm_ProgressBar1.Value = percent
        Application.DoEvents()
    End Sub
#End Region

#Region "new Install Update procedure code 2014 April 29"

    ''' <summary>
    ''' Asks the user; on Yes it launches the updater at UpdateEXEPath and ends the application,
    ''' otherwise it only reports the updater's path.
    ''' </summary>
    Private Sub InstallUpdate()
        Dim MyResULALFARenreriaSolutionsUpdate As DialogResult
        MyResULALFARenreriaSolutionsUpdate = MessageBox.Show(UpdateForm_msg6, MsgBoxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Information)

        If MyResULALFARenreriaSolutionsUpdate = Windows.Forms.DialogResult.Yes Then
            ' The flag is raised and the background worker asked to cancel before the updater
            ' starts, so the worker is told to stop before the app exits.
            UpdateInProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            BackgroundWorker1.CancelAsync()
            ' Blocks the UI thread for two seconds between the cancel request and launching the
            ' updater.
            Threading.Thread.Sleep(2000)
            Try
                Dim UpdateProg1 As New Process()
                UpdateProg1.StartInfo.FileName = UpdateEXEPath
                UpdateProg1.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                UpdateProg1.Start()
                ' Exit runs only after Start succeeds; if Start throws, the catch shows the error
                ' with the path and the application keeps running.
                Application.Exit()
            Catch ex As Exception
                MessageBox.Show(UpdateForm_msg7 & " " & UpdateEXEPath, MsgBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show(UpdateForm_msg8 & " " & UpdateEXEPath, MsgBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region

#Region "no longer required but here for repaire transfers"
    ''' <summary>
    ''' Does nothing; calling it has no effect.
    ''' </summary>
    Public Sub FontSelection()
        'no need to set, we now have a more efficient method of text scaling
    End Sub
#End Region

#Region "gets date of files stored in listsofiles path"
    ''' <summary>
    ''' Has no As clause, so it returns the LastWriteTime Date boxed as Object.
    ''' </summary>
    Public Function GetFileModifiedDate(ByVal filename As String)
        'gets all date properties of a file, we use lastwritetime
        Dim FileL As New System.IO.FileInfo(filename)
        GetFileModifiedDate = FileL.LastWriteTime
    End Function
#End Region

#Region "About Form code"
    ''' <summary>
    ''' Each About label click opens that label's own text through the shell.
    ''' </summary>
    Private Sub About_Label2_Click(sender As Object, e As EventArgs) Handles About_Label2.Click
        ShellOpen(About_Label2.Text)
    End Sub

    Private Sub About_Label3_Click(sender As Object, e As EventArgs) Handles About_Label3.Click
        ShellOpen(About_Label3.Text)
    End Sub

    Private Sub About_Label4_Click(sender As Object, e As EventArgs) Handles About_Label4.Click
        ShellOpen(About_Label4.Text)
    End Sub

    ''' <summary>
    ''' Hands an address or a document to the shell. Mono's shell execution never starts the
    ''' desktop's opener, so under Mono it goes to xdg-open.
    ''' </summary>
    Sub ShellOpen(ByVal address As String)
        If Type.GetType("Mono.Runtime") Is Nothing Then
            Process.Start(address)
        Else
            ' The address is wrapped in double quotes so a path containing spaces reaches xdg-open
            ' as a single argument.
            Process.Start("xdg-open", """" & address & """")
        End If
    End Sub
#End Region


#Region "PictureBoxes 2,1 Settings Form"

    Private Sub PM_Main_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Records where inside the form the button went down; MouseMove uses this offset to keep that
    ''' spot under the cursor.
    ''' </summary>
    Private Sub PM_Main_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        isMouseDown = 1
        MyX = e.X
        MyY = e.Y
        Me.Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' Converts the cursor to screen coordinates and subtracts the grab offset: grabbed at (10,5)
    ''' with the cursor at screen (300,200), the form moves to (290,195).
    ''' </summary>
    Private Sub PM_Main_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If isMouseDown = 1 Then
            Dim myPoint As New Point(e.X, e.Y)
            Dim NewPoint As Point = Me.PointToScreen(myPoint)
            Dim NewPoint2 As New Point(NewPoint.X - MyX, NewPoint.Y - MyY)
            Me.Location = NewPoint2
        End If
    End Sub

    ''' <summary>
    ''' Clearing the flag stops MouseMove from moving the form.
    ''' </summary>
    Private Sub PM_Main_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        isMouseDown = 0
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Index 1 of ImageList_Close is the hover image and index 0 the normal one.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(sender As Object, e As EventArgs) Handles PictureBox2.MouseMove
        Me.Cursor = Cursors.Hand
        PictureBox2.Image = ImageList_Close.Images.Item(1)

    End Sub

    Private Sub PictureBox2_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox2.MouseLeave
        Me.Cursor = Cursors.Default
        ' While the application is closing the hover image is left in place instead of being
        ' reset.
        If Not (IsAppClosing) Then
            PictureBox2.Image = ImageList_Close.Images.Item(0)
        End If

    End Sub

    ''' <summary>
    ''' Same hover swap as the close box, using ImageList_Minimise.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(sender As Object, e As EventArgs) Handles PictureBox1.MouseMove
        Me.Cursor = Cursors.Hand
        PictureBox1.Image = ImageList_Minimise.Images.Item(1)
    End Sub

    Private Sub PictureBox1_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox1.MouseLeave
        Me.Cursor = Cursors.Default
        PictureBox1.Image = ImageList_Minimise.Images.Item(0)
    End Sub

    ''' <summary>
    ''' Cursor-only hover feedback; the ButtonTab1 to ButtonTab5 handlers below follow the same
    ''' pattern.
    ''' </summary>
    Private Sub PictureBox5_MouseMove(sender As Object, e As EventArgs) Handles PictureBox5.MouseMove
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox5_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox5.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ButtonTab1_MouseMove(sender As Object, e As EventArgs) Handles ButtonTab1.MouseMove
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ButtonTab1_MouseLeave(sender As Object, e As EventArgs) Handles ButtonTab1.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ButtonTab2_MouseMove(sender As Object, e As EventArgs) Handles ButtonTab2.MouseMove
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ButtonTab2_MouseLeave(sender As Object, e As EventArgs) Handles ButtonTab2.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ButtonTab3_MouseMove(sender As Object, e As EventArgs) Handles ButtonTab3.MouseMove
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ButtonTab3_MouseLeave(sender As Object, e As EventArgs) Handles ButtonTab3.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ButtonTab4_MouseMove(sender As Object, e As EventArgs) Handles ButtonTab4.MouseMove
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ButtonTab4_MouseLeave(sender As Object, e As EventArgs) Handles ButtonTab4.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ButtonTab5_MouseMove(sender As Object, e As EventArgs) Handles ButtonTab5.MouseMove
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ButtonTab5_MouseLeave(sender As Object, e As EventArgs) Handles ButtonTab5.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Leaving removes the hover background that MouseMove sets; the text colour is black in both
    ''' states.
    ''' </summary>
    Private Sub ButtonQCM_MouseLeave(sender As Object, e As EventArgs) Handles ButtonQCM.MouseLeave
        Me.Cursor = Cursors.Default
        ButtonQCM.BackgroundImage = Nothing
        ButtonQCM.ForeColor = Color.Black
    End Sub

    Private Sub ButtonQCM_MouseMove(sender As Object, e As MouseEventArgs) Handles ButtonQCM.MouseMove
        Me.Cursor = Cursors.Hand
        ButtonQCM.BackgroundImage = ImageList_sidebuttons.Images.Item(0)
        ButtonQCM.ForeColor = Color.Black
    End Sub

#End Region

    ''' <summary>
    ''' Reads the executable's file version on every paint of the panel and shows it with a "v"
    ''' prefix.
    ''' </summary>
    Private Sub Panel6_Paint(sender As Object, e As PaintEventArgs) Handles Panel6.Paint
        Dim version As String
        Dim myVersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
        version = myVersionInfo.FileVersion
        About_Label1.Text = "v" & version
        ' Clears any selection in the About text box each time the panel paints.
        About_TextBox1.DeselectAll()
    End Sub

#Region "Updates Form code"
    ''' <summary>
    ''' Writes the proxy fields to settings and saves them whenever focus leaves the panel; any
    ''' exception during the save is ignored.
    ''' </summary>
    Private Sub Panel5_Leave(sender As Object, e As EventArgs) Handles Panel5.Leave
        Try
            My.Settings.ProxyUserName = UpdateForm_TextBox1.Text
            My.Settings.ProxyDomain = UpdateForm_TextBox2.Text
            My.Settings.ProxyServer = UpdateForm_TextBox3.Text
            My.Settings.ProxyPort = UpdateForm_TextBox4.Text
            My.Settings.ProxyUserPassword = UpdateForm_MaskedTextBox1.Text
            My.Settings.Save()
        Catch ex As Exception

        End Try

    End Sub
#End Region


#Region "Task Bar Menu Icon Section"

    ''' <summary>
    ''' ButtonPrevious keeps the name of the button used before this click; clicking the button
    ''' already in use only refocuses it and skips SetButtons.
    ''' </summary>
    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        ButtonPrevious = ButtonInUse
        Dim b As PictureBox = CType(sender, PictureBox)
        ButtonInUse = b.Name
        If ButtonInUse = ButtonPrevious Then
            PictureBox5.Focus()
            Exit Sub
        End If
        SetButtons()
    End Sub

    ''' <summary>
    ''' The custom close box ends the whole application.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        Application.Exit()
    End Sub
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
#End Region

#Region "bottm left pictureboxes paypal & justhost & errorlogs"
    Private Sub PictureBox22_Click(sender As Object, e As EventArgs) Handles PictureBox22.Click
        Try
            ' Backslashes in errorlog are swapped for the platform's separator so the log path
            ' also opens where the separator is "/"; any failure is ignored.
            ShellOpen(errorlog.Replace("\", IO.Path.DirectorySeparatorChar))
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Private Sub PictureBox22_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox22.MouseMove
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox22_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox22.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Opens a fixed donation web page in the default browser through ShellOpen.
    ''' </summary>
    Private Sub PictureBox23_Click(sender As Object, e As EventArgs) Handles PictureBox23.Click
        'paypal button initial click
        ShellOpen("https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=donations%40software%2eexample&lc=US&item_name=Photo%20Magician&no_note=0&currency_code=GBP&bn=PP%2dDonationsBF%3abtn_donateCC_LG%2egif%3aNonHostedGuest")

    End Sub

    ''' <summary>
    ''' Opens a fixed partner web page through ShellOpen.
    ''' </summary>
    Private Sub PictureBox32_Click(sender As Object, e As EventArgs) Handles PictureBox32.Click
        ShellOpen("http://www.justhost.com/track/examplepartner")
    End Sub

    Private Sub PictureBox32_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox32.MouseMove
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox32_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox32.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox23_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox23.MouseMove
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox23_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox23.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "TextBoxes Sections"

    ''' <summary>
    ''' Only the first dropped path is used; the KeyUp handler is then called directly with Nothing
    ''' for its event args, which it never reads, to run the same folder check.
    ''' </summary>
    Private Sub TextBox1_DragDrop(sender As Object, e As DragEventArgs) Handles TextBox1.DragDrop
        Dim Filelist As String()
        Filelist = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        TextBox1.Text = Filelist(0)
        TextBox1_KeyUp(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Only file drops are accepted; any other data shows the no-drop cursor.
    ''' </summary>
    Private Sub TextBox1_DragEnter(sender As Object, e As DragEventArgs) Handles TextBox1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' On every key release, validates the typed folder and, when it exists, starts GetListThread
    ''' on a new thread.
    ''' </summary>
    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyUp
        ' Takes the first character of systemdrive as the drive letter.
        Dim drive1 As String = systemdrive(0)
        ' The bare system drive, written as "C:" or "C:\" in any letter case, returns at once, so
        ' no folder check is made and no list thread is started.
        If UCase(TextBox1.Text) = UCase(drive1) & ":" Or UCase(TextBox1.Text) = UCase(drive1) & ":\" Then
            Exit Sub


        Else

            ' A missing folder shows a zero count on Button5, disables it and switches PictureBox6
            ' to image index 1.
            If APIFolderExists(TextBox1.Text) = False Then


                Button5.Text = Form1_msg17 & " " & "0" & " " & Form1_msg18
                Button5.Enabled = False
                PictureBox6.Image = ImageList2.Images(1)
                Exit Sub
            Else
                'NEW 2014July23
                thread_GetList = New System.Threading.Thread(AddressOf GetListThread)
                ' Each key release on an existing folder starts another thread; none is joined
                ' here.
                thread_GetList.Start()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Uses only the first dropped path, then refreshes the QCM button exactly as typing does.
    ''' </summary>
    Private Sub TextBox2_DragDrop(sender As Object, e As DragEventArgs) Handles TextBox2.DragDrop
        Dim Filelist As String()
        Filelist = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        TextBox2.Text = Filelist(0)
        DisplayQCM_Button()

    End Sub
    Private Sub TextBox2_DragEnter(sender As Object, e As DragEventArgs) Handles TextBox2.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub TextBox2_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyUp


        DisplayQCM_Button()
    End Sub

    ''' <summary>
    ''' And binds tighter than Or, so a key is rejected when it is neither a digit, Backspace nor a
    ''' dot, or when it is a dot and the box already holds one: in "1.5", typing "." is rejected
    ''' while "7" is accepted.
    ''' </summary>
    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress
        ' Allow only digits and one dot.
        If Not (Char.IsDigit(e.KeyChar)) And Not (e.KeyChar = ChrW(Keys.Back)) And Not (e.KeyChar = ".") Or InStr(sender.text, ".") > 0 And e.KeyChar = "." Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same digit-and-single-dot filter as TextBox3, applied to TextBox4.
    ''' </summary>
    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress
        ' Allow only digits and one dot.
        If Not (Char.IsDigit(e.KeyChar)) And Not (e.KeyChar = ChrW(Keys.Back)) And Not (e.KeyChar = ".") Or InStr(sender.text, ".") > 0 And e.KeyChar = "." Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same filter, applied to TextBox5.
    ''' </summary>
    Private Sub TextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox5.KeyPress
        ' Allow only digits and one dot.
        If Not (Char.IsDigit(e.KeyChar)) And Not (e.KeyChar = ChrW(Keys.Back)) And Not (e.KeyChar = ".") Or InStr(sender.text, ".") > 0 And e.KeyChar = "." Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same filter, applied to TextBox6.
    ''' </summary>
    Private Sub TextBox6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox6.KeyPress
        ' Allow only digits and one dot.
        If Not (Char.IsDigit(e.KeyChar)) And Not (e.KeyChar = ChrW(Keys.Back)) And Not (e.KeyChar = ".") Or InStr(sender.text, ".") > 0 And e.KeyChar = "." Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same filter, applied to TextBox10.
    ''' </summary>
    Private Sub TextBox10_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox10.KeyPress
        ' Allow only digits and one dot.
        If Not (Char.IsDigit(e.KeyChar)) And Not (e.KeyChar = ChrW(Keys.Back)) And Not (e.KeyChar = ".") Or InStr(sender.text, ".") > 0 And e.KeyChar = "." Then e.Handled = True
    End Sub

#End Region


End Class
