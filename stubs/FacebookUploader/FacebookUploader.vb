' Stand-in for plugins\facebook\FacebookUploader.exe (started by Processing.Button3_Click with the
' quoted output or input folder). No social network is reachable here, so it uploads nothing: it
' appends the folder and its image files (top level, sorted) to FacebookUploader.log beside itself.
Imports System.IO
Imports System.Linq

Module FacebookUploader
    Sub Main(args As String())
        Dim folder As String = If(args.Length > 0, args(0).Trim().Trim(""""c), "")
        Dim exts() As String = {".jpg", ".jpeg", ".png", ".bmp", ".gif", ".tif", ".tiff"}
        Dim images() As String = {}
        If folder <> "" AndAlso Directory.Exists(folder) Then
            images = Directory.GetFiles(folder).Where(Function(f) exts.Contains(Path.GetExtension(f).ToLowerInvariant())) _
                .Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
        End If
        Dim log As String = Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location), "FacebookUploader.log")
        Dim lines As New List(Of String) From {"Folder: " & folder}
        lines.AddRange(images)
        File.AppendAllLines(log, lines)
    End Sub
End Module
