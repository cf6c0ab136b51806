' Declares the main window's controls and the shared state of an image conversion tool: resize
' settings, crop values, batch file lists, command-line options and profile fields all live in
' form-level fields, and many are Public so any code holding the form can read or change them. The
' constructor builds the controls through InitializeComponent and then adjusts three of them, and
' Dispose releases the designer's component container before the base form tears down. Interface
' text sits in string fields grouped by the prefix of the form it labels. Native Win32 functions
' are declared for enumerating files, opening and reading files, matching names against wildcard
' specs and creating folders.
Imports System
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports FreeImageAPI
Imports System.Threading
Imports System.Security.Principal
Imports System.Security.AccessControl
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent has to run before the three lines below, because it is what creates
    ''' cb_but2_2, txt_Con_1 and txt_Con_2; touching them earlier would hit Nothing references.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' With OwnerDrawFixed the combo box paints no item text itself and raises DrawItem for
        ' each item instead, so items show only if a DrawItem handler draws them; every item gets
        ' the same height, taken from ItemHeight.
        cb_but2_2.DrawMode = DrawMode.OwnerDrawFixed
        ' AllowDrop must be True before the control will raise DragEnter and DragDrop; while it is
        ' False, a drop onto the box is refused.
        txt_Con_2.AllowDrop = True
        txt_Con_1.AllowDrop = True
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is True only when Dispose is called from code rather than by the
        ' finalizer, and only then may other managed objects be touched; the Nothing check covers
        ' a form where the container was never assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call comes last so the form's own handle and child controls are released after
        ' the container's components.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with a Handles clause receive these controls' events;
    ''' assigning another object to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents QuickConvertModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents InputPreviousMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OuputPreviousMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents UsePreviousPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoPreviousPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents StatusBarMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents QuickConvertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProfileEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetFileFormatsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CymeVelMenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents MinimiseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents pb As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so controls must not be touched from it directly;
    ''' ProgressChanged and RunWorkerCompleted are raised on the creating thread when the worker is
    ''' started from the UI thread.
    ''' </summary>
    Friend WithEvents TestWorker As System.ComponentModel.BackgroundWorker

    Public WriteErrorStyle As Integer = 0
    Public IsMsgBoxRunning As Integer = 0

    ''' <summary>
    ''' A Dim at class level declares a Private field; the Bitmap and the two Graphics start as
    ''' Nothing and each is disposable.
    ''' </summary>
    Dim destImage As Bitmap
    Dim destGraph, memGraph As Graphics
    Public MsgBoxTitle As String = "CymeVel"
    Public ImgSkipCnt As Integer
    Public ImgSkipConvert As Integer
    Dim freeSizeLeft As Integer
    Dim freeSizeRight As Integer
    Dim freeSizeTop As Integer
    Dim freeSizeBot As Integer
    Dim InputFile As String
    Dim OutFile As String
    Private CropStartX As Integer
    Private CropStartY As Integer
    Public scalefactor As Double
    Private fi As IO.FileInfo
    Private TestFilename As String
    ''' <summary>
    ''' Array fields declared this way start as Nothing, not as empty arrays, so they must be
    ''' assigned or ReDim'd before Length or UBound is read, or those calls throw.
    ''' </summary>
    Private batchifilelist() As String
    Private batchofilelist() As String
    Private abatchifilelist() As String
    Private abatchofilelist() As String
    Public filelist() As String
    Public checkstate As Integer
    Public checkbatchstate As Integer
    Public CancelProcessing As Integer
    Public img As Bitmap
    Private format As ImageFormat
    Private selection As Integer
    Private ofile As String
    Private inputfilepath As String
    Private outputfilepath As String
    Private MinRes As Decimal
    Private MaxRes As Decimal
    Private MinH As Integer
    Private MinW As Integer
    Private MaxH As Integer
    Private MaxW As Integer
    Private img2 As Bitmap
    Private TestMode As Boolean = True
    Private readmsgdisplay As String
    Private txt As System.Drawing.Font
    Private DefColor As System.Drawing.Color
    Private brush As Drawing.SolidBrush
    Private FSizeType As Integer
    Private UsageMode As String
    Public ResizeByPixels As Integer
    Public ResizeByPercentage As Integer
    Public ResizeNo As Integer
    Public SetPixelW As Integer
    Public SetPixelH As Integer
    Public ResizeByPixelsHeight As Integer
    Public ResizeByPixelsWidth As Integer
    ''' <summary>
    ''' Like the batch lists above, these two arrays are Nothing until something assigns them.
    ''' </summary>
    Public FileTypesToConvert() As String
    Public ReadUsingFreeImageLibrary() As String
    Private espectrum As Bitmap
    ''' <summary>
    ''' A FIBITMAP refers to a bitmap held in FreeImage's native memory, which the garbage collector
    ''' does not reclaim; it is freed through FreeImage's unload calls.
    ''' </summary>
    Public dib As FIBITMAP
    Private CustomFormat As Integer = 0
    Public IsWMF As Integer = 0
    Public SaveUsingFreeImageLibrary As Integer = 0
    Public FileExtToUse As String
    Private QualityStor As String
    Public CustomProfile As String
    ''' <summary>
    ''' The path is fixed once, when the form is built, for example under Documents as
    ''' CymeVel\CustomProfiles.ini. Nothing here creates the CymeVel folder.
    ''' </summary>
    Public userprofilepath As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & ("\CymeVel\CustomProfiles.ini")
    Public selectedprofile As Integer
    ''' <summary>
    ''' Application.StartupPath is the executable's folder without a trailing separator, which is
    ''' why the backslash is added before the file name.
    ''' </summary>
    Public errorlog As String = Application.StartupPath & ("\Error.log")
    ''' <summary>
    ''' Built the same way as errorlog, so the help page is expected beside the executable.
    ''' </summary>
    Public cmdhlpfile As String = Application.StartupPath & ("\PMCMDHelp.html")
    Public cropPen As Pen
    ''' <summary>
    ''' These three defaults describe the crop pen; a Pen already built from them keeps its own
    ''' width, style and colour, so changing a field later affects only pens made afterwards.
    ''' </summary>
    Public cropPenSize As Integer = 1
    Public cropDashStyle As DashStyle = DashStyle.Solid
    Public cropPenColor As Color = Color.Red

    ''' <summary>
    ''' The Machine target reads the system-wide variable, not the process environment, so a value
    ''' set only in this process is not seen. "A;B" splits into two entries and "A;B;" into three,
    ''' the last empty; when the variable is unset the call returns Nothing and Split still yields a
    ''' one-element array, so a loop over uprofiles runs once.
    ''' </summary>
    Private uprofiles() As String = Split(Environment.GetEnvironmentVariable("PMProfiles", System.EnvironmentVariableTarget.Machine), ";")
    Public secs, mins, hrs As Integer
    ''' <summary>
    ''' Unlike FileSystemWatcher1, this watcher is not declared WithEvents, so its events reach a
    ''' handler only through AddHandler.
    ''' </summary>
    Private Watcher As System.IO.FileSystemWatcher

    'Language Strings
    Public About_text As String
    ''' <summary>
    ''' Each group of string fields carries a prefix naming the form or dialog whose text it holds;
    ''' all of them are Nothing until assigned.
    ''' </summary>
    Public About_mi1 As String
    Public Form1_But2 As String
    Public Form1_But3 As String
    Public Form1_But4 As String
    Public Form1_But5 As String
    Public Form1_But6 As String
    Public Form1_But7 As String
    Public Form1_But8 As String
    Public Form1_gbox1 As String
    Public Form1_gbox2 As String
    Public Form1_gbox3 As String
    Public Form1_chb1 As String
    Public Form1_chb2 As String
    Public Form1_chb3 As String
    Public Form1_chb4 As String
    Public Form1_chb7 As String
    Public Form1_chb9 As String
    Public Form1_chb10 As String
    Public Form1_lb1 As String
    Public Form1_lb2 As String
    Public Form1_lb5 As String
    Public Form1_lb6 As String
    Public Form1_Lb7 As String
    Public Form1_lb9 As String
    Public Form1_lb10 As String
    Public Form1_lb11 As String
    Public Form1_lb12 As String
    Public Form1_lb13 As String
    Public Form1_lb14 As String
    Public Form1_lb15 As String
    Public Form1_lb16 As String
    Public Form1_lb17 As String
    Public Form1_lb18 As String
    Public Form1_lb21 As String
    Public Form1_lb24 As String
    Public Form1_lb29 As String
    Public Form1_lb32 As String
    Public Form1_mi1 As String
    Public Form1_mi2 As String
    Public Form1_mi3 As String
    Public Form1_mi4 As String
    Public Form1_mi5 As String
    Public Form1_mi6 As String
    Public Form1_mi7 As String
    Public Form1_mi8 As String
    Public Form1_mi9 As String
    Public Form1_mi10 As String
    Public Form1_mi11 As String
    Public Form1_mi12 As String
    Public Form1_mi13 As String
    Public Form1_mi14 As String
    Public Form1_msg1 As String
    Public Form1_msg2 As String
    Public Form1_msg3 As String
    Public Form1_msg4 As String
    Public Form1_msg5 As String
    Public Form1_msg6 As String
    Public Form1_msg7 As String
    Public Form1_msg8 As String
    Public Form1_msg9 As String
    Public Form1_msg10 As String
    Public Form1_msg11 As String
    Public Form1_msg12 As String
    Public Form1_msg13 As String
    Public Form1_msg14 As String
    Public Form1_msg15 As String
    Public Form1_msg16 As String
    Public Form1_msg17 As String
    Public Form1_msg18 As String
    Public Form1_msg19 As String
    Public Form1_msg20 As String
    Public Form1_err1 As String
    Public Form1_err2 As String
    Public Form1_err3 As String
    Public Form1_err4 As String
    Public Form1_err5 As String

    Public ErrorLogViewer_txt As String
    Public ErrorLogViewer_mi1 As String
    Public ErrorLogViewer_mi2 As String

    Public Formats_txt As String
    Public Formats_mi1 As String
    Public Formats_lb7 As String
    Public Formats_lb8 As String
    Public Formats_lb9 As String
    Public Formats_lb10 As String
    Public Formats_lb11 As String
    Public Formats_lb12 As String
    Public Formats_lb13 As String

    Public MsgForm_txt As String
    Public MsgForm_lb1 As String
    Public MsgForm_lb2 As String

    Public Processing_txt As String
    Public Processing_but2 As String
    Public Processing_but11 As String
    Public Processing_lb22 As String
    Public Processing_lb34 As String
    Public Processing_lb2 As String
    Public Processing_lb7 As String

    Public ProfileEditor_txt As String
    Public ProfileEditor_mi1 As String
    Public ProfileEditor_mi2 As String
    Public ProfileEditor_gbox1 As String
    Public ProfileEditor_lb1 As String
    Public ProfileEditor_mi3 As String
    Public ProfileEditor_Cl1 As String
    Public ProfileEditor_Cl2 As String
    Public ProfileEditor_Cl3 As String
    Public ProfileEditor_Cl4 As String
    Public ProfileEditor_msg1 As String
    Public ProfileEditor_msg2 As String
    Public ProfileEditor_msg3 As String
    Public ProfileEditor_msg4 As String

    Public QuickConvert_bt1 As String
    Public QuickConvert_bt2 As String
    Public QuickConvert_lb1 As String
    Public QuickConvert_msg1 As String
    Public QuickConvert_msg2 As String

    Public UpdateForm_txt As String
    Public UpdateForm_bt1 As String
    Public UpdateForm_bt2 As String
    Public UpdateForm_cb1 As String
    Public UpdateForm_cb2 As String
    Public UpdateForm_gbox1 As String
    Public UpdateForm_lb1 As String
    Public UpdateForm_lb2 As String
    Public UpdateForm_lb6 As String
    Public UpdateForm_lb7 As String
    Public UpdateForm_lb8 As String
    Public UpdateForm_lb9 As String
    Public UpdateForm_lb10 As String
    Public UpdateForm_lb3_1 As String
    Public UpdateForm_lb3_2 As String
    Public UpdateForm_mi1 As String
    Public UpdateForm_msg1 As String
    Public UpdateForm_msg2 As String
    Public UpdateForm_msg3 As String
    Public UpdateForm_msg4 As String
    Public UpdateForm_msg5 As String
    Public UpdateForm_msg6 As String
    Public UpdateForm_msg7 As String
    Public UpdateForm_msg8 As String

    Public UploadImages_txt As String
    Public UploadImages_lb1 As String
    Public UploadImages_mi1 As String
    ''' <summary>
    ''' A Boolean field starts as False, so the error tab counts as not yet created until something
    ''' sets this.
    ''' </summary>
    Public IsErrorTabCreated As Boolean
    'Language Strings END

    'ProfileEditor1 variable
    Public pid As String
    Public P1 As String
    Public P2 As Boolean
    Public P3 As String
    Public P4 As Boolean
    Public P5 As String
    Public P6 As Boolean
    Public P7 As String
    Public P8 As String
    Public P9 As String
    Public P10 As String
    ''' <summary>
    ''' Both DataSets are created empty together with the form, so they are never Nothing, though
    ''' they hold no tables until filled.
    ''' </summary>
    Public ds_names As DataSet = New DataSet
    Public ds_values As DataSet = New DataSet
    Public PM_Profiles_XMLPath As String = Application.StartupPath & ("\Profiles.xml")
    ''' <summary>
    ''' These two controls are built when the form is constructed, before InitializeComponent runs,
    ''' but stay hidden until added to some Controls collection. WebBrowser also needs a
    ''' single-threaded apartment thread, so the form has to be constructed on one.
    ''' </summary>
    Public errorwindow As WebBrowser = New WebBrowser
    Public clearlogbtn As Button = New Button

    'FullCommandLine

    Public cmdline_PathIn As String
    Public cmdline_PathOut As String
    Public cmdline_Overwrite As String
    Public cmdline_IncSubDirs As String
    Public cmdline_ImgPreview As String
    Public cmdline_ExImgFile As String
    Public cmdline_ExImgW As String
    Public cmdline_ExImgH As String
    Public cmdline_ExImgFS As String
    Public cmdline_ConvertAllTo As String
    Public cmdline_Profile As String
    ''' <summary>
    ''' The profile settings taken from the command line mix types: the percentage and maximum sizes
    ''' are Integers, while width and height stay as text.
    ''' </summary>
    Public cmdline_Profile_P As Integer
    Public cmdline_Profile_W As String
    Public cmdline_Profile_H As String
    Public cmdline_Profile_MW As Integer
    Public cmdline_Profile_MH As Integer
    ''' <summary>
    ''' These Booleans default to False, so command-line profiles and message suppression stay off
    ''' unless set.
    ''' </summary>
    Public cmdline_Profile_No As Boolean = False
    Public cmdline_SupressMsgs As Boolean = False
    Public CommandlineInUse As Integer = 0
    ''' <summary>
    ''' Nothing until assigned, like the other array fields.
    ''' </summary>
    Public ImageData As Byte()
    Public LangID As String
    Public OnlyOnFirstRun As Integer = 0
    Public Retain_EXIF As Boolean = False
    ''' <summary>
    ''' Image.PropertyItems hands back copies, so metadata kept here is written into another image
    ''' only by calling SetPropertyItem for each item.
    ''' </summary>
    Private exifProperties() As System.Drawing.Imaging.PropertyItem
    Public FileListArray() As String
    Public Const MAX_ALTERNATE As Integer = 14
    Private searchInfo As SearchData

    ''' <summary>
    ''' With CharSet.Unicode the marshaler binds the wide-character export. On failure the handle
    ''' returned is INVALID_HANDLE_VALUE, not zero, and any other handle has to be closed with
    ''' FindClose.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="FindFirstFile", CharSet:=CharSet.Unicode)> _
    Public Shared Function FindFirstFile(ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As IntPtr
    End Function

    ''' <summary>
    ''' Takes the handle from FindFirstFile and refills the same structure on each call; a False
    ''' result ends the enumeration loop.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="FindNextFile", CharSet:=CharSet.Unicode)> _
    Public Shared Function FindNextFile(ByVal hFindFile As IntPtr, ByRef lpFindFileData As WIN32_FIND_DATA) As Boolean
    End Function

    ''' <summary>
    ''' Call once per handle from FindFirstFile, after the last FindNextFile, or the search handle
    ''' stays open.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="FindClose", CharSet:=CharSet.Unicode)> _
    Public Shared Function FindClose(ByVal hFindFile As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Each .NET enum is marshaled as a 32-bit value and passed on unchanged, so the number means
    ''' whatever the Win32 parameter defines for it. The SafeFileHandle closes the native handle
    ''' when disposed; check IsInvalid on it, and with SetLastError set, Marshal.GetLastWin32Error
    ''' gives the reason for a failure.
    ''' </summary>
    <DllImport("Kernel32.dll", EntryPoint:="CreateFile", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function CreateFile(ByVal lpFileName As String, <MarshalAs(UnmanagedType.U4)> ByVal dwDesiredAccess As System.IO.FileAccess, <MarshalAs(UnmanagedType.U4)> ByVal dwShareMode As System.IO.FileShare, ByVal lpSecurityAttributes As IntPtr, <MarshalAs(UnmanagedType.U4)> ByVal dwCreationDisposition As System.IO.FileMode, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As IntPtr) As Microsoft.Win32.SafeHandles.SafeFileHandle
    End Function

    ''' <summary>
    ''' hFile is a raw IntPtr, so a SafeFileHandle from CreateFile is passed through its
    ''' DangerousGetHandle. lpBuffer must point to at least nNumberOfBytesToRead bytes of unmanaged
    ''' memory. A zero result means failure, while a nonzero result with zero bytes read means end
    ''' of file.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="ReadFile", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function ReadFile(ByVal hFile As IntPtr, ByVal lpBuffer As IntPtr, ByVal nNumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByVal lpOverlapped As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' A True result means the name matches the wildcard spec, for example "photo.jpg" against
    ''' "*.jpg".
    ''' </summary>
    <DllImport("shlwapi.dll", EntryPoint:="PathMatchSpec", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function PathMatchSpec(ByVal pszFile As String, ByVal pszSpec As String) As Boolean
    End Function

    ''' <summary>
    ''' Only the last folder in lpPathName is created, so the call fails when a parent folder is
    ''' missing, and it also returns False when the folder already exists. Marshal.GetLastWin32Error
    ''' tells these cases apart; the structure is passed ByRef, so one is always supplied.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="CreateDirectory", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function CreateDirectory(ByVal lpPathName As String, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES) As Boolean
    End Function

End Class
