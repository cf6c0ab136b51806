' Stand-in for the CymeVel installer (CymeVel_Setup.exe), downloaded and started by the Updates tab
' (src/PM_Main.MenuButtons.vb BackgroundWorker1_DoWork, src/PM_Main.Helpers.vb InstallUpdate).
' It installs nothing. It only records that it ran: it appends one line
'   <local time yyyy-MM-dd HH:mm:ss.fff> CymeVel_Setup ran from <its path> args=[<arg1> <arg2> ...]
' to CymeVel_Setup.log in the system temp folder (Path.GetTempPath()), prints the same line and exits 0.
Option Strict On
Option Explicit On

Imports System
Imports System.IO

Public Module SetupProgram

    Public ReadOnly Property LogPath As String
        Get
            Return Path.Combine(Path.GetTempPath(), "CymeVel_Setup.log")
        End Get
    End Property

    Public Function Main(args As String()) As Integer
        Dim line As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff") &
            " CymeVel_Setup ran from " & System.Reflection.Assembly.GetExecutingAssembly().Location &
            " args=[" & String.Join(" ", args) & "]"
        Try
            File.AppendAllText(LogPath, line & Environment.NewLine)
        Catch ex As Exception
            Console.Error.WriteLine("CymeVel_Setup: cannot write " & LogPath & ": " & ex.Message)
            Return 1
        End Try
        Console.WriteLine(line)
        Console.WriteLine("Logged to " & LogPath)
        Return 0
    End Function

End Module
