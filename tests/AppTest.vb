Imports System.Drawing.Imaging

' What the tests share: fresh settings and forms for each test, a folder of its own, images made
' by the test, and answers to the message boxes the program shows.
Public MustInherit Class AppTest
    Implements IDisposable

    Protected ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "cymevel-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly InDir As String = Path.Combine(Root, "in")
    Protected ReadOnly OutDir As String = Path.Combine(Root, "out")
    ' The texts of the message boxes answered by Answering.
    Protected ReadOnly Messages As New List(Of String)

    Protected Sub New()
        Directory.CreateDirectory(Root)
        CymeVel.My.MySettings.Default.Reset()
        File.Delete(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "CymeVel", "CustomProfiles.xml"))
    End Sub

    ' Opens the main window as the program does, through its default instance, given these
    ' command-line arguments.
    Protected Function StartMain(ParamArray args As String()) As CymeVel.PM_Main
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            SetValue(CymeVel.My.MyProject.Application, New ObjectModel.ReadOnlyCollection(Of String)(args))
        Dim main As CymeVel.PM_Main = CymeVel.My.MyProject.Forms.PM_Main
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ' The main window with the input folder listed, an output folder and a profile chosen.
    Protected Function Ready(profile As String, Optional subfolders As Boolean = False) As CymeVel.PM_Main
        Dim main As CymeVel.PM_Main = StartMain()
        main.ComboBox3.SelectedItem = profile
        main.CheckBox1.Checked = subfolders
        TypeFolder(main, InDir)
        main.TextBox2.Text = OutDir
        Return main
    End Function

    ' Types a folder into the Convert tab's input box and waits for its listing.
    Protected Shared Sub TypeFolder(main As CymeVel.PM_Main, folder As String)
        main.TextBox1.Text = folder
        Raise(main.TextBox1, "OnKeyUp", New KeyEventArgs(Keys.End))
        Settle(main)
    End Sub

    ' Raises one of a control's events as Windows Forms does, through its protected On... method.
    Protected Shared Sub Raise(target As Control, onEvent As String, e As EventArgs)
        GetType(Control).GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Sub

    ' Lets the listing thread the program started finish, answering its calls to the window.
    Protected Shared Sub Settle(main As CymeVel.PM_Main)
        Do While main.thread_GetList IsNot Nothing AndAlso main.thread_GetList.IsAlive
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Application.DoEvents()
    End Sub

    ' A port on 127.0.0.1 that nothing listens on.
    Protected Shared Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

    ' Runs the program as its own process with these arguments and waits for it to end.
    Protected Shared Function RunProgram(ParamArray args As String()) As Process
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "CymeVel.exe") & """ " &
                                                              String.Join(" ", args.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False})
        If Not p.WaitForExit(60000) Then p.Kill()
        Return p
    End Function

    ' Writes a w x h image filled with one colour, in the format its extension names.
    Protected Function MakeImage(relativePath As String, w As Integer, h As Integer, colour As Color) As String
        Dim file As String = Path.Combine(Root, relativePath)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using b As New Bitmap(w, h)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(colour)
            End Using
            Select Case LCase(Path.GetExtension(file))
                Case ".png" : b.Save(file, ImageFormat.Png)
                Case ".bmp" : b.Save(file, ImageFormat.Bmp)
                Case ".tif" : b.Save(file, ImageFormat.Tiff)
                Case ".gif" : b.Save(file, ImageFormat.Gif)
                Case Else : b.Save(file, ImageFormat.Jpeg)
            End Select
        End Using
        Return file
    End Function

    ' Writes a placeable metafile, 100 x 50 units at 96 a inch, holding one rectangle.
    Protected Sub MakeWmf(relativePath As String)
        Dim file As String = Path.Combine(Root, relativePath)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Dim words As Short() = {&HCDD7S, &H9AC6S, 0, 0, 0, 100, 50, 96, 0, 0, 0,
                                1, 9, &H300S, 19, 0, 0, 7, 0, 0,
                                7, 0, &H41BS, 50, 100, 0, 0,
                                3, 0, 0}
        For i As Integer = 0 To 9
            words(10) = words(10) Xor words(i)
        Next
        IO.File.WriteAllBytes(file, words.SelectMany(Function(w) BitConverter.GetBytes(w)).ToArray())
    End Sub

    ' Runs body while a timer closes each message box the program shows, keeping its text.
    Protected Sub Answering(body As Action, Optional answer As DialogResult = DialogResult.OK)
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.GetType().Name = "MessageBoxForm" Then
                                           Messages.Add(MessageText(f))
                                           f.DialogResult = answer
                                           Exit For
                                       End If
                                   Next
                               End Sub
            t.Start()
            body()
        End Using
    End Sub

    Private Shared Function MessageText(box As Form) As String
        For Each field As Reflection.FieldInfo In box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If field.FieldType Is GetType(String) AndAlso field.Name.Contains("text") Then Return CStr(field.GetValue(box))
        Next
        Return box.Text
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        CymeVel.My.MyProject.Forms.PM_Main = Nothing
        CymeVel.My.MyProject.Forms.Processing = Nothing
        CymeVel.My.MyProject.Forms.QuickConvert = Nothing
        Try
            If Environment.GetEnvironmentVariable("KEEP") = "" Then Directory.Delete(Root, True)
        Catch
        End Try
    End Sub
End Class
