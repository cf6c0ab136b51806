' Stand-in for PM_Launcher.exe, CymeVel's launcher (started by Processing.Button1_Click and
' QuickConvert.exitbox_Click after SetPreviousProfile). It ends the running CymeVel and starts
' CymeVel.exe /RELOAD from its own folder, so the program comes back with the previous settings.
Imports System.Diagnostics
Imports System.IO

Module PM_Launcher
    Sub Main()
        Dim self As Integer = Process.GetCurrentProcess().Id
        For Each p As Process In Process.GetProcesses()
            Try
                If p.Id <> self AndAlso IsCymeVel(p) Then
                    p.Kill()
                    p.WaitForExit(10000)
                End If
            Catch ex As Exception ' gone already, or not ours to see
            End Try
        Next
        Dim dir As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        Process.Start(Path.Combine(dir, "CymeVel.exe"), "/RELOAD")
    End Sub

    ' Under Mono another process's ProcessName is "mono-sgen", not its assembly name, so also
    ' look at /proc/<pid>/cmdline for "mono [options] .../CymeVel.exe".
    Function IsCymeVel(p As Process) As Boolean
        If p.ProcessName = "CymeVel" Then Return True
        Dim cmdline As String = "/proc/" & p.Id & "/cmdline"
        If Not File.Exists(cmdline) Then Return False
        Dim args() As String = File.ReadAllText(cmdline).Split(ChrW(0))
        If Not Path.GetFileName(args(0)).StartsWith("mono") Then Return False
        For Each a As String In args.Skip(1)
            If Not a.StartsWith("-") Then Return String.Equals(a.Split("/"c, "\"c).Last(), "CymeVel.exe", StringComparison.OrdinalIgnoreCase)
        Next
        Return False
    End Function
End Module
