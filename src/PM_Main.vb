Imports Microsoft.Win32
Imports System.IO
Imports System.Security.Permissions
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Data
Imports System.Reflection
Imports System.Windows.Forms
Imports FreeImageAPI
Imports System.Drawing.Imaging
Imports System.Runtime.ExceptionServices
Imports System.Runtime.InteropServices
Imports System.IO.Compression

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PM_Main

    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents UpdateForm_CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents UpdateForm_Button2 As System.Windows.Forms.Button
    Friend WithEvents UpdateForm_Button1 As System.Windows.Forms.Button
    Friend WithEvents UpdateForm_Label5 As System.Windows.Forms.Label
    Friend WithEvents UpdateForm_Label4 As System.Windows.Forms.Label
    Friend WithEvents UpdateForm_Label3 As System.Windows.Forms.Label
    Friend WithEvents UpdateForm_Label2 As System.Windows.Forms.Label
    Friend WithEvents UpdateForm_Label1 As System.Windows.Forms.Label
    Friend WithEvents UpdateForm_Label12 As System.Windows.Forms.Label
    Friend WithEvents UpdateForm_Label10 As System.Windows.Forms.Label
    Friend WithEvents UpdateForm_TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents UpdateForm_Label9 As System.Windows.Forms.Label
    Friend WithEvents UpdateForm_TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents UpdateForm_Label8 As System.Windows.Forms.Label
    Friend WithEvents UpdateForm_Label7 As System.Windows.Forms.Label
    Friend WithEvents UpdateForm_Label6 As System.Windows.Forms.Label
    Friend WithEvents UpdateForm_TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents UpdateForm_TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents UpdateForm_MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1_Label As System.Windows.Forms.Label
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ProfileEditor_GroupBox1_Label As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Value always holds a date, even when no date has been chosen, so an unset date criterion
    ''' cannot be detected from Value alone.
    ''' </summary>
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox_Simulation As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox

    ' for timed divider movements on menu slidings
    Private MyX As Integer
    Private MyY As Integer

    ' to indicate whether main form is closing (if true, then closing all other forms via code
    ' Start as False when the program runs initially, when you want to make the whole app shut down, make it equal to True
    ' Used in PM_FormsClosing() in PM_Main.vb and invoked upon main form completing its closing

    ' variables to help track when certain tabs/buttons are pressed
    ' ButtonInUse is the current tab/button in use
    ' ButtonPrevious is the previously used tab/button
    ' Used in all button click actions that tie into tabs

    ' Used in the image cropping code on the crop tabs to indicate if the mouse button is being PM_Format()
    Private isMouseDown As Integer

    ' used to determine if the supported formats can convert correctly or not (error present or not?)

    ' Keeps the extension from the image file passed through here (used when image already has an extension and no need to rename it)
    ' Used in imagefileprocessing() in PM_FileManagement.vb

    ' For use in recording the processed image in the memory stream and then passing it to the file in loops

    ' variable for the overwrite image and effects part

    ' for setting the number of loops for quick convert profiles (currently 5, but will be 8 in future versions)
    Private profilecnt As Integer

    ' used to state whether the code is in simulation mode at the moment

    ' used to reload PM if required

    ' used for if a file does not exist within the processing loops

    ' used to state whether user has requested exclusion condtions in their processing job

    ' set to true if profile editor window is open

    ' to hold currently selected file path (for use in codes on QC part)

    ' used in update form check
    Private updatefilepath As String
    ''' <summary>
    ''' Versions are compared part by part, so 1.0.0.10 is newer than 1.0.0.9. Both are 0.0 until
    ''' a check has read them.
    ''' </summary>
    Public current_version As New Version()
    Public online_version As New Version()

    ' Used to state if error text is to be WRITTEN due to potential faults, errors or issues

    ' used to say if a message box is already displayed or is running to avoid a crash to desktop due to recursion

    ' used to set if OnlyOnFirstRun is selected or not (set in the ini file at start)

    ' used for updating the picture in picturebox7 to show image being converted
    ' coded initiated in SaveInThread_pb7
    Private g As Graphics

    ' used to show image used in conversion process on main form history tab
    ' coded used: ConvGraphInit in PM_Effects.vb , when buttons pressed and in PM_FormOverwriteLoop.vb
    Private ge As Graphics

    ' Holds the message box title for use in message boxes
    ' Used in PM_FormMsg Sub Msgbox and also in PM_Main for certain message titles

    ' Counters used in the image loops of fn()
    ' ImgSkipCnt is used if image is to be skipped
    ' ImgSkipConvert is used for error log recording count of images skipped due to not wanting to convert
    Public ImgSkipCnt As Integer
    Public ImgSkipConvert As Integer
    Private ImgSkipConvertLog As Integer

    ' used as a counter for memory errors in conversion loop
    Private ImgMemErr As Integer

    ' Used for the quick convert exclusion profiles. Holds the size criteria and filesize of excluded images (all are integers)
    ' Also is used in the casting code to record the type of azzle chosen in the format boxes on the processing screen.
    Private ExImgSize As Integer
    ''' <summary>
    ''' Integer tops out at 2,147,483,647. FileInfo.Length is a Long, so putting a file's byte count
    ''' here with CInt throws OverflowException for files above that size (about 2 GiB).
    ''' </summary>
    Private ExImgFileSize As Integer
    Private ExFileDateTime As Integer

    ' variables used in the output module - holds the pathin and pathout - with no path - for use in subfolder module
    ' Also holds the number of bytes for the save on quick/full convert
    Private nopathout As String
    Private nopathin As String

    ' to hold the resultant variable of the picturebox size compared to real image size (to use as a calculation figure)
    ' 1.193182 = 1064/892 (892 was the 400% size in Photoshop CS4 as image size was 223 pixels wide
    Public scalefactor As Double

    ' used to retain the old file date details before conversion - this enables these details to be
    ' changed to the original after conversion
    Private fileDetail As FileInfo

    ' used for checking if the radio button style for viewing is pressed or not
    ' used nearly everywhere. it looks for a 1 or zero.  1 means that option button is selected,
    ' zero means that it is not. Check value can be the same but other user control values have different numbers for different uses!
    ' Also used as a form check function to see if a form is open or not?
    Public checkstate As Integer

    ' for use as a variable to carry value between two bits of code WiTHIN THE SAME TAB ONLY!
    Public checkbatchstate As Integer

    ' used to exit from the lengthy conversion process. Set on demand by user via button on convert form
    Public CancelProcessing As Integer

    ' used to hold the image for casting from memorystream format to image format for combobox
    Public img As Bitmap

    ' Holds the current file extension file chosen in the conversion process. Reset for each file in the conversion loop
    ' Used in PM_FileListBoxes.vb (for image preview) and Sub SetTargetFormat on PM_Main.vb for listing the file types
    Private imgFormat As System.Drawing.Imaging.ImageFormat

    ' Used to assign all formats if if indicated (set to 1 if set to vbYes in msgbox)
    ' Has values of 1=Yes,vbNo=2, variable not used set as ...Zero
    Private SetFormatForAll As Integer

    ' set to indicate if user wants to see image previews in the file viewing boxes

    ' used to hold the names of the check maps for the radio button style images used on the
    ' image processing tab. This is combined with debugging and imagelist loading for a smooth
    ' change of images and to ensure correct image is displayed
    Private check As String

    ' used for batch conversion stating if batch is chosen or not (value changes indicate direction of code flow)
    Private batchconversion As Integer

    ' For conversion process to know whether to resize the images or not based on set criteria
    Public ResizeByPixels As Integer
    Public ResizeByPercentage As Integer
    Public ResizeNo As Integer

    ' Used when resizing by pixels only. These hold the real width of the converted image
    Public SetPixelW As Integer
    Public SetPixelH As Integer

    ' Used in the pixel comparison codes to see if the width or the height of the wanted image is to be used to type size comparison
    Public ResizeByPixelsHeight As Integer
    Public ResizeByPixelsWidth As Integer

    ' For use when the source file type can be opened by FreeImage library code but not the main PM code
    Public FileTypesToConvert() As String

    ' For telling the PM program that a certain filet must be read using the Freeimage library dll
    Public ReadUsingFreeImageLibrary() As String

    ' For using within the freeimage dll library to hold the read in file for conversion
    Public dib As FIBITMAP

    ' used to tell use FreeImage_SaveU to recognise a file is a windows metafile (WMF) as the extension can be wmz or emz also

    ' used to tell use FreeImage_SaveU to use the freeimage save dll technique

    ' used to override the extension in the default setting in the FI library. Do not put a dot before the extension name.
    Public FileExtToUse As String

    ' used for searching in the quick convert custom profiles for a match based on user chosen selection
    ' IMPORTANT - ONLY PUT 2 or 3 or 4 IN THIS VARIABLE EVER!! CAN GET MIXED UP IF ERROR INFO CODE NOT INCLUDED CORRECTLY (mid unused(2/3/4))
    Private searchtype As String

    ' used to hold the custom image processing profile names drawn from the config.xml file
    Public CustomProfile As String

    ' used for holding the XML file path

    ' Used with the quick conversion profile settings to retrieve information on combobox choice in renewprofiles button code.
    ' Retrieves this from Windows registry key PANE2
    Public selectedprofile As Integer

    ' used for storing the place errors are stored. Set to the same folder as the MAIN PM program itself

    ' used for storing the place debug information is stored. Set to the same folder as the MAIN PM program itself

    ' used to dis/able debug information logging/storing

    ' used to dis/able debug information in other codes such as msgbox and deals with old message methods (now obsolete)

    ' to hold the command line help filepath

    ' for use with the splash screen
    ' threads for running different codes IN BACKGROUND

    Public thread_pb7 As System.Threading.Thread
    ''' <summary>
    ''' Like thread_pb7, a Thread object runs only once: calling Start on it again after it finishes
    ''' throws ThreadStateException, so each run needs a new Thread. Code on these threads must
    ''' marshal to the UI thread with Invoke before touching any control.
    ''' </summary>
    Public thread_GetList As System.Threading.Thread

    ' attempting to sort the crop (the cropping function in PM not working correclty due to aspect ratio and it will not complete)
    Public cropPen As Pen

    ' used to form the profile combobox so it ONLY has drives (A to Z - all A-Z drives) listed in it. File:// only.

    ' For the processing chronometer updates. variable to hold the seconds/minutes/hours to convert
    ' secs is calculated via vb code, mins, hrs and chrono are drawn from a loop in the code. calc secs into mins/hrs element
    Public secs As Integer
    Public mins As Integer
    Public hrs As Integer

    ' For language translation
    ' Menu > Effects
    Public Effects_Lbl1, Effect_Chb1, Effect_Chb2, Effect_Chb3 As String
    ' Menu > Rotate
    Public Rotate_Chb1, Rotate_Chb2, Rotate_Chb3, Rotate_Chb4, Rotate_Chb5 As String
    ' Menu > Previous
    Public Previous_Chb1, Previous_Chb2, Previous_Chb3, Previous_But1 As String
    ' Form1
    Public Form1_Combo5_1, Form1_Combo5_2 As String
    ' About tab
    Public About_text, About_mi1 As String
    ' Form1
    Public Form1_But2, Form1_But3, Form1_But4, Form1_But5, Form1_But6, Form1_But7, Form1_But8 As String
    ''' <summary>
    ''' A comma list that ends in one As String types every name in it as String. Each one is
    ''' Nothing until its text is loaded. Joining Nothing with &amp; gives an empty string, but
    ''' calling a member on it throws NullReferenceException.
    ''' </summary>
    Public Form1_gbox1, Form1_gbox2, Form1_gbox3 As String
    Public Form1_chb1, Form1_chb2, Form1_chb3, Form1_chb5, Form1_chb4, Form1_chb7, Form1_chb9, Form1_chb10, Form1_chbSim As String
    Public Form1_lb1, Form1_lb2, Form1_lb5, Form1_lb6, Form1_Lb7, Form1_lb9, Form1_lb10, Form1_lb11, Form1_lb12 As String
    Public Form1_lb13, Form1_lb14, Form1_lb15, Form1_lb16, Form1_lb17, Form1_lb18, Form1_lb21, Form1_lb24, Form1_lb29, Form1_lb32 As String
    Public Form1_mi1, Form1_mi2, Form1_mi3, Form1_mi4, Form1_mi5, Form1_mi6, Form1_mi7, Form1_mi8, Form1_mi9, Form1_mi10, Form1_mi11, Form1_mi12, Form1_mi13, Form1_mi14 As String
    Public Form1_msg1, Form1_msg2, Form1_msg3, Form1_msg4, Form1_msg5, Form1_msg6, Form1_msg7, Form1_msg8, Form1_msg9, Form1_msg10, Form1_msg11, Form1_msg12, Form1_msg13 As String
    Public Form1_msg14, Form1_msg15, Form1_msg16, Form1_msg17, Form1_msg18, Form1_msg19, Form1_msg20 As String
    Public Form1_err1, Form1_err2, Form1_err3, Form1_err4, Form1_err5, Form1_err6, Form1_err7 As String
    ' ErrorLogViewer
    Public ErrorLogViewer_txt, ErrorLogViewer_mi1, ErrorLogViewer_mi2 As String
    ' Formats
    Public Formats_txt, Formats_mi1 As String
    Public Formats_lb7, Formats_lb8, Formats_lb9, Formats_lb10, Formats_lb11, Formats_lb12, Formats_lb13 As String
    ' MsgForm
    Public MsgForm_txt, MsgForm_lb1, MsgForm_lb2 As String
    ' Processing form
    Public Processing_txt, Processing_but1, Processing_but2, Processing_but8, Processing_but11 As String
    Public Processing_lb22, Processing_lb34, Processing_lb2, Processing_lb7 As String
    ' ProfileEditor form
    Public ProfileEditor_txt, ProfileEditor_mi1, ProfileEditor_mi2, ProfileEditor_gbox1, ProfileEditor_lb1, ProfileEditor_mi3 As String
    Public ProfileEditor_Cl1, ProfileEditor_Cl2, ProfileEditor_Cl3, ProfileEditor_Cl4 As String
    Public ProfileEditor_msg1, ProfileEditor_msg2, ProfileEditor_msg3, ProfileEditor_msg4 As String
    ' QuickConvert form
    Public QuickConvert_bt1, QuickConvert_bt2, QuickConvert_lb1, QuickConvert_msg1, QuickConvert_msg2 As String
    ' UpdateForm
    Public UpdateForm_txt, UpdateForm_bt1, UpdateForm_bt2, UpdateForm_cb1, UpdateForm_cb2, UpdateForm_gbox1 As String
    Public UpdateForm_lb1, UpdateForm_lb2, UpdateForm_lb6, UpdateForm_lb7, UpdateForm_lb8, UpdateForm_lb9, UpdateForm_lb10 As String
    Public UpdateForm_lb3_1, UpdateForm_lb3_2, UpdateForm_mi1, UpdateForm_msg1, UpdateForm_msg2, UpdateForm_msg3, UpdateForm_msg4 As String
    Public UpdateForm_msg5, UpdateForm_msg6, UpdateForm_msg7, UpdateForm_msg8 As String
    ' UploadImages (only small form!)
    Public UploadImages_txt, UploadImages_lb1, UploadImages_mi1 As String

    'Checks to see if the Error logging tab has been created if required
    public IsErrorTabCreated As Boolean

    ' The chosen resize profile's id and values, read by GetProfileXML_Values
    Public pid, ProfileResizeNo, ProfileWidth, ProfileHeight, ProfileResizeByPixelsWidth, ProfileResizeByPixelsHeight, ProfileResizeByPercentage, ProfileResizeByPixels, P11 As String
    ''' <summary>
    ''' These three are Boolean while the other profile fields are String. An absent value and a value
    ''' given as off therefore both read False here, whereas the String ones stay Nothing when not
    ''' given.
    ''' </summary>
    Public ProfileWidthEnabled, ProfileHeightEnabled, ProfilePercentageEnabled As Boolean

    ' to record the values of the profile combobox when newprofileeditor button has been accessed

    ' used to update errors via delegates and update the errorwindow view describing the error details
    ' in a webbrowser control
    ' to clear the log window

    ' Command line options
    ' Pathin and pathout variables for holding the pathin and pathout values from the command line. If empty string, normal settings used
    ' Overwrite= Simulate=/s if nothing then no sim. If string then sim.
    Public cmdline_PathIn, cmdline_PathOut, cmdline_Overwrite, cmdline_IncSubDirs, cmdline_ImgPreview, cmdline_ExImgFile, cmdline_ExDateTime,
        cmdline_ExImgW, cmdline_ExImgH, cmdline_ExImgFS, cmdline_ConvertAllTo, cmdline_Profile As String
    ''' <summary>
    ''' Integer fields start at 0, so 0 is what an unset value looks like here. The String fields
    ''' start as Nothing, which VB's = operator treats as equal to "".
    ''' </summary>
    Public cmdline_Profile_P As Integer
    Public cmdline_Profile_W, cmdline_Profile_H As String
    Public cmdline_Profile_MW, cmdline_Profile_MH As Integer

    ' check to see if commandline with path (1) or commandline or path and type (2) or commandline and path with AllTo set is used
    ' if all 4 in use then value is 5

    ' used to add a ICC profile after conversion of the file as part of the process (inserts an ICC profile via Byte transfer and
    ' explains by MemoryStream).
    Public ImageData() As Byte

    ' the language ID to be recorded into the languageid.dll unmanaged language dll with a view to use a callback function to alter text.
    ' variable holds the id language for use with the language dll.
    ' Also used with other codes to force something (ie when used in windows registry) when language ID is needed by an external process
    Public LangID As String

    ' As a random variable used in multiple codes MULTIPLE times

    ' to see if the EXIF data must be retained or not as it makes the code slow to work

    ' for coding within the freeimage library - was using CvImage library but that removed which is a shame as it was very good
    ' and very very fast.
    Private propItems As PropertyItem()

    ' filelist within a single listbox for processing (two filelists created - one as original and the other
    ' as the one to change in conversion which is what is processed)
    Public FileListArray() As String

    ' changed file list as converted files renamed dependent on prefix and suffix parts used in cropping tabs.
    Public FileListArrayToNewPath() As String

    ' count for the number of images used for the 'number to new path'

    ''' <summary>
    ''' 46 is the character code of ".", so a found name whose first character code equals vbDot can
    ''' be recognised, as with the "." and ".." entries.
    ''' </summary>
    Private Const vbDot = 46
    ''' <summary>
    ''' This is the classic Windows path limit in characters, counting the terminating null, so at
    ''' most 259 visible characters fit. It is declared Long, which is 64-bit in VB.NET, while Win32
    ''' buffer sizes are 32-bit, so convert it with CInt before passing it.
    ''' </summary>
    Const MAX_PATH As Long = 260
    ''' <summary>
    ''' FindFirstFile returns this value as an IntPtr when nothing matches or the path is bad.
    ''' Compare it against the handle's ToInt64(), and never hand it to FindClose.
    ''' </summary>
    Const INVALID_HANDLE_VALUE = -1
    Const vbBackslash As String = "\"
    ''' <summary>
    ''' With FindFirstFile, "*.*" matches every entry, including names with no dot. In any folder
    ''' other than a drive root, the results also hold the "." and ".." entries, and these must be
    ''' skipped before recursing or the search walks into itself.
    ''' </summary>
    Const ALL_FILES As String = "*.*"
    ''' <summary>
    ''' This is the fixed length of the short-name array (cAlternateFileName) in the Win32
    ''' WIN32_FIND_DATA layout. Any marshalled declaration of that array must use exactly this size,
    ''' or the structure Windows fills no longer matches.
    ''' </summary>
    Public Const MAX_ALTERNATE = 14

    Private fps As FILE_PARAMS
    ''' <summary>
    ''' FILE_ATTRIBUTE_DIRECTORY is one bit in the find-data attribute mask, so test it with And,
    ''' not with equality. A hidden folder reports &amp;H12 (&amp;H10 plus the hidden bit &amp;H2):
    ''' &amp;H12 = &amp;H10 is False, but (&amp;H12 And &amp;H10) &lt;&gt; 0 is True.
    ''' </summary>
    Const FILE_ATTRIBUTE_DIRECTORY As Long = &H10

    ''' <summary>
    ''' These are Win32 error codes, read with Marshal.GetLastWin32Error() straight after a failing
    ''' call, because any other interop call in between can overwrite the code. Only declarations
    ''' marked SetLastError:=True keep the code. Here those are CreateFile, ReadFile, PathMatchSpec,
    ''' CreateDirectory, GetShortPathName and GetLongPathName.
    ''' </summary>
    Const ERROR_SUCCESS = 0
    Const ERROR_INVALID_FUNCTION = 1
    Const ERROR_FILE_NOT_FOUND = 2
    Const ERROR_PATH_NOT_FOUND = 3
    Const ERROR_TOO_MANY_OPEN_FILES = 4
    Const ERROR_ACCESS_DENIED = 5
    Const ERROR_INVALID_HANDLE = 6
    ''' <summary>
    ''' CreateDirectory fails with this code when the folder is already there. A False return with
    ''' 183 therefore means the target exists, not that it could not be made.
    ''' </summary>
    Const ERROR_ALREADY_EXISTS = 183

    ' http://www.nirsoft.net/vba_tips/obtaining_file_folder_information_using_win32_api.html not sure if useful though!!!
    ' HANDLE WINAPI FindFirstFile(
    '  __in   LPCTSTR lpFileName,
    '  __out  LPWIN32_FIND_DATA lpFindFileData
    ');

    <DllImport("kernel32", EntryPoint:="FindFirstFile", CharSet:=CharSet.Unicode)>
    Public Shared Function FindFirstFile(lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As IntPtr
    End Function

    ''' <summary>
    ''' This returns False both on failure and at the normal end of the listing. Either way, the
    ''' search handle from FindFirstFile stays open until FindClose is called.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="FindNextFile", CharSet:=CharSet.Unicode)>
    Public Shared Function FindNextFile(hFindFile As IntPtr, ByRef lpFindFileData As WIN32_FIND_DATA) As Boolean
    End Function

    ''' <summary>
    ''' Call this once for each handle that FindFirstFile returned successfully, after the last
    ''' FindNextFile. A search handle is not closed with CloseHandle.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="FindClose", CharSet:=CharSet.Unicode)>
    Public Shared Function FindClose(hFindFile As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' The SafeFileHandle closes the OS handle when it is disposed or finalised. Check IsInvalid
    ''' before use, and read Marshal.GetLastWin32Error() straight away on failure. FileMode is
    ''' passed as its number: CreateNew (1) to Truncate (5) line up with the Win32 creation
    ''' dispositions, but Append (6) has no Win32 counterpart.
    ''' </summary>
    <DllImport("Kernel32.dll", EntryPoint:="CreateFile", SetLastError:=True, CharSet:=CharSet.Unicode)>
    Private Shared Function CreateFile(
        ByVal fileName As String,
        <MarshalAs(UnmanagedType.U4)> ByVal fileAccess As FileAccess,
        <MarshalAs(UnmanagedType.U4)> ByVal fileShare As FileShare,
        ByVal securityAttributes As IntPtr,
        <MarshalAs(UnmanagedType.U4)> ByVal creationDisposition As FileMode,
        ByVal flags As Integer,
        ByVal template As IntPtr) As Microsoft.Win32.SafeHandles.SafeFileHandle
    End Function

    ''' <summary>
    ''' A nonzero return means success, and a success that reports lpNumberOfBytesRead = 0 means end
    ''' of file. Buffer must point to at least nNumberOfBytesToRead bytes of unmanaged or pinned
    ''' memory. If hFile is taken from a SafeFileHandle, it stays valid only until that handle is
    ''' disposed.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="ReadFile", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Shared Function ReadFile(ByVal hFile As IntPtr, ByVal Buffer As System.IntPtr, ByVal nNumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByVal lpOverlapped As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' This returns True when the file name fits the wildcard spec, for example "photo.jpg"
    ''' against "*.jpg", and False when it does not.
    ''' </summary>
    <DllImport("shlwapi.dll", EntryPoint:="PathMatchSpec", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Shared Function PathMatchSpec(pszFileParam As String, pszSpec As String) As Boolean
    End Function

    ''' <summary>
    ''' This creates only the last folder of the path, and the parent must already exist. Making
    ''' "C:\out\a\b" while "C:\out\a" is missing returns False with ERROR_PATH_NOT_FOUND (3), so
    ''' nested output folders have to be created from the top down.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="CreateDirectory", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function CreateDirectory(lpPathName As String, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES) As Boolean
    End Function

    ''' <summary>
    ''' This returns the length written without the terminating null. When the buffer is too small
    ''' it returns the size needed, including the null, and it returns 0 on failure. If 8.3 names
    ''' are not generated on the volume, the long path comes back unchanged.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="GetShortPathName", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Shared Function GetShortPathName(lpszLongPath As String, lpszShortPath As System.Text.StringBuilder, cchBuffer As Integer) As Integer
    End Function

    ''' <summary>
    ''' cchBuffer must not exceed the StringBuilder's capacity. The return rule matches
    ''' GetShortPathName: a 40-character result into a capacity of 260 returns 40, but into a
    ''' capacity of 10 it returns 41, and the call must be repeated with a larger buffer.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="GetLongPathName", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Shared Function GetLongPathName(lpszShortPath As String, <MarshalAs(UnmanagedType.LPTStr)> lpszLongPath As System.Text.StringBuilder, <MarshalAs(UnmanagedType.U4)> cchBuffer As Integer) As Integer
    End Function
End Class
