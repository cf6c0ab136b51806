' Holds the main form's shared state and its constructor. Flags record which image effects,
' rotations and flips are pending, and other fields hold paths for updates, logs, help and custom
' profiles, plus command-line switches and crop-pen settings. Four DataSets keep profile names and
' values, built-in and custom. The constructor sets painting styles and control options once the
' designer controls exist.
Imports FreeImageAPI
Imports FreeImageAPI.Plugins
Imports System.IO
Imports System.Xml
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography

Partial Public Class PM_Main
    Inherits System.Windows.Forms.Form

#Region "Handle Borders & topbar"

    ''' <summary>
    ''' Declared WithEvents so handlers can attach with Handles clauses; it holds no instance until
    ''' one is assigned.
    ''' </summary>
    Private WithEvents ClockWorker As BackgroundWorker

#End Region

#Region "Exit Handler"

    Dim IsAppClosing As Boolean = False
    Dim ButtonInUse As String = ""
    Dim ButtonPrevious As String = ""
    Dim ErrorStatus As Integer = 0
    Dim sExt As String = ""
    Dim ms As New System.IO.MemoryStream()
    ''' <summary>
    ''' Each effect, rotation and flip has its own flag, all False at start, so several can be
    ''' pending at once.
    ''' </summary>
    Dim ApplyEffect_Sepia As Boolean = False
    Dim ApplyEffect_Negative As Boolean = False
    Dim ApplyEffect_Greyscale As Boolean = False
    Dim ApplyEffect_Sharpen As Boolean = False
    Dim ApplyRotation_90 As Boolean = False
    Dim ApplyRotation_180 As Boolean = False
    Dim ApplyRotation_270 As Boolean = False
    Dim ApplyFlip_H As Boolean = False
    Dim ApplyFlip_V As Boolean = False
    Public SimulationMode As Integer = 0
    Public Reload_PM As Integer = 0
    Public FileDoesNotExist As Integer = 0
    Public ExclusionCondition As String = ""
    Private ProfileEditorOpen As Boolean = False
    Public QC_SelectedPath As String = ""
    ''' <summary>
    ''' Lives under the machine-wide application data folder, while the profile XML below sits in
    ''' the user's Documents.
    ''' </summary>
    Private UpdateEXEPath As String = Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\CymeVel\CymeVel_Setup.exe"
    Private UpdateTxtFile As String = "http://updates.example/updatefile.txt"
    Private VerTxtFile As String = "http://updates.example/version.txt"
    Public UpdateInProgress As Boolean = False
    Public UpdateForm_Lb3_Ans As Integer = 0
    Public WriteErrorStyle As Integer = 0
    Public IsMsgBoxRunning As Integer = 0
    Public OnlyOnFirstRunPercentage As Integer = 1
    Public MsgBoxTitle As String = "CymeVel"
    Private ShowImgPreview As Boolean = True
    Public IsWMF As Integer = 0
    Public SaveUsingFreeImageLibrary As Integer = 0
    ''' <summary>
    ''' Per-user file whose folder name has a space, unlike the shared CymeVel folder.
    ''' </summary>
    Public userprofilepathXML As String = Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments) & "\CymeVel\CustomProfiles.xml"
#End Region

    ''' <summary>
    ''' Both logs are HTML files placed beside the running executable.
    ''' </summary>
    Public errorlog As String = Application.StartupPath & "\errorlog.html"
    Public debuglog As String = Application.StartupPath & "\debuglog.html"
    Public RunDebug As Boolean = False
    Public DebugOnly As Boolean = False
    Public cmdhlpfile As String = Application.StartupPath & "\help\command line.htm"
    Public cropPenSize As Integer = 1
    Public cropDashStyle As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
    Public cropPenColor As Color = color.Red
    ''' <summary>
    ''' Splits the machine's windir on ":\", so "C:\Windows" gives {"C", "Windows"} and element 0 is
    ''' the drive letter.
    ''' </summary>
    Dim systemdrive() As String = Split(Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine), ":\")
    Public ds_names As New DataSet
    Public ds_values As New DataSet
    Public CustomDS_names As New DataSet
    Public CustomDS_Values As New DataSet
    Public errorwindow As New System.Windows.Forms.WebBrowser
    Public clearlogbtn As New System.Windows.Forms.Button
    Public cmdline_Profile_No As Boolean = False
    Public cmdline_SupressMsgs As Boolean = False
    Public CommandlineInUse As Integer = 0
    Public OnlyOnFirstRun As Integer = 0
    Public Retain_EXIF As Boolean = False
    Dim FileListArrayToNewPathInt As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first, since the later lines set properties on designer-created
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' User painting with optimized double buffering draws off-screen, and ResizeRedraw
        ' repaints the whole form on resize; UpdateStyles applies both.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.UpdateStyles()
        ' With OwnerDrawFixed, this combo box's items are painted by its DrawItem handler, each at
        ' the same height.
        ComboBox4.DrawMode = DrawMode.OwnerDrawFixed
        TextBox1.AllowDrop = True
        TextBox2.AllowDrop = True
        ' The pattern shows a 12-hour time (hh) with an AM/PM marker (tt), and it only takes
        ' effect once Format is Custom.
        DateTimePicker1.CustomFormat = "dd/MMM/yyyy (hh:mm:ss tt)"
        DateTimePicker1.Format = DateTimePickerFormat.Custom
    End Sub

End Class
