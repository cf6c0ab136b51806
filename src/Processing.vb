''' <summary>
''' Serves as the progress and follow-up window for a batch run driven by PM_Main. On load it sizes
''' ProgressBar1 to the length of PM_Main.FileListArray. Its buttons either set
''' PM_Main.CancelProcessing, or hide the window and hand off to FTP_Client, SendMail,
''' PM_Launcher.exe or a plugin uploader. MouseDown, MouseMove and MouseUp share MyX, MyY and
''' isMouseDown so the form can be dragged by its client area. Before PM_Launcher.exe starts,
''' SetPreviousProfile stores the current PM_Main paths, resize options and conversion checkboxes as
''' three star-separated settings strings.
''' </summary>
Public Class Processing
    ''' <summary>
    ''' Cursor offset inside the form, captured at MouseDown and kept fixed for the whole drag.
    ''' </summary>
    Private MyX As Integer
    Private MyY As Integer
    ''' <summary>
    ''' Drag flag: 1 from MouseDown until MouseUp, 0 otherwise.
    ''' </summary>
    Private isMouseDown As Integer
    ''' <summary>
    ''' Button3 builds the uploader path from this folder under the application directory.
    ''' </summary>
    Public PluginPath As String = Application.StartupPath + "\plugins"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Processing_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Processing_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        isMouseDown = 1
        MyX = e.X
        MyY = e.Y
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub Processing_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If isMouseDown = 1 Then
            ' Example: grab at client (10,20) with the form at screen (400,300), then move to
            ' client (15,25). Screen point (415,325) minus the offset gives location (405,305), so
            ' the form follows the cursor by 5,5.
            Dim posNew As New Point(e.X, e.Y)
            Dim posScreen As Point = Me.PointToScreen(posNew)
            Me.Location = New Point(posScreen.X - MyX, posScreen.Y - MyY)
        End If
    End Sub
    Private Sub Processing_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        isMouseDown = 0
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Processing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = PM_Main.Processing_txt
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        ' Value can run from 0 up to the number of entries in FileListArray.
        ProgressBar1.Maximum = PM_Main.FileListArray.Length()

    End Sub
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' This only raises the flag; the run stops only if PM_Main reads CancelProcessing.
        PM_Main.CancelProcessing = 1
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The window is hidden and reset to its in-progress state: only Cancel is visible, and the
        ' timer labels and counters are zeroed.
        Me.Hide()
        Button1.Visible = False
        Button2.Visible = False
        Button3.Visible = False
        Button8.Visible = False
        Button11.Visible = True
        ProgressBar1.Visible = True
        Label1.Visible = False

        If PM_Main.IsErrorTabCreated Then
            PM_Main.ViewErrorLog()
        End If
        Label_h.Text = "00"
        Label_m.Text = "00"
        Label_s.Text = "00"
        Label23.Text = "0"
        Label33.Text = "0"
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        ProgressBar1.Maximum = PM_Main.FileListArray.Length()
        PM_Main.Previous_Panel1.Enabled = True

        ' All three settings strings are saved before the launcher process starts.
        SetPreviousProfile()

        Diagnostics.Process.Start(Application.StartupPath + "\PM_Launcher.exe")

    End Sub

    ''' <summary>
    ''' Each setting is saved as soon as it is built. Example: CheckBox2 checked and TextBox1
    ''' "C:\in" give "tb1=C:\in". Percentage resize with ComboBox3 index 2 and ComboBox1 "50" gives
    ''' "combo3=2*combo1=50".
    ''' </summary>
    Sub SetPreviousProfile()

        Dim previouspaths As String = Nothing
        ' A checked CheckBox2 means only one path is recorded; the same box also yields "check2"
        ' in the conversion settings.
        If (PM_Main.CheckBox2.Checked = True) Then
            previouspaths = "tb1=" + PM_Main.TextBox1.Text             'selected one path
        Else
            previouspaths = "tb1=" + PM_Main.TextBox1.Text + "*tb2=" + PM_Main.TextBox2.Text 'selectd 2 paths
        End If
        My.Settings.PreviousPaths = previouspaths
        My.Settings.Save()

        ' Save last action parameters
        Dim previousprofile = "combo3=" & PM_Main.ComboBox3.SelectedIndex

        ' The four resize flags are tested independently, so if several are 1, tb5 or tb6 can
        ' appear more than once.
        If PM_Main.ResizeByPixels = 1 Then
            previousprofile = previousprofile & "*tb5=" & PM_Main.TextBox5.Text & "*tb6=" & PM_Main.TextBox6.Text 'pixels selected
        End If

        If PM_Main.ResizeByPixelsWidth = 1 Then
            previousprofile = previousprofile & "*tb5=" & PM_Main.TextBox5.Text
        End If

        If PM_Main.ResizeByPixelsHeight = 1 Then
            previousprofile = previousprofile & "*tb6=" & PM_Main.TextBox6.Text
        End If

        If PM_Main.ResizeByPercentage = 1 Then
            previousprofile = previousprofile & "*combo1=" & PM_Main.ComboBox1.Text
        End If

        My.Settings.PreviousProfile = previousprofile
        My.Settings.Save()

        ' Save conversion settings

        Dim previousconversionsettings As String = Nothing
        If PM_Main.CheckBox1.Checked = True Then
            previousconversionsettings = previousconversionsettings & "check1" & "*"
        End If
        If PM_Main.CheckBox2.Checked = True Then
            previousconversionsettings = previousconversionsettings & "check2" & "*"
        End If
        If PM_Main.CheckBox7.Checked = True Then
            previousconversionsettings = previousconversionsettings & "check7" & "*"
        End If
        If PM_Main.CheckBox9.Checked = True Then
            previousconversionsettings = previousconversionsettings & "check9" & "*" & "tb3=" & PM_Main.TextBox3.Text & "*tb4=" & PM_Main.TextBox4.Text & "*"
        End If
        If PM_Main.CheckBox10.Checked = True Then
            previousconversionsettings = previousconversionsettings & "check10" & "*" & "tb10=" & PM_Main.TextBox10.Text & "*"
        End If
        If PM_Main.CheckBox3.Checked = True Then
            previousconversionsettings = previousconversionsettings & "check3" & "*"
        End If
        If PM_Main.CheckBox4.Checked = True Then
            previousconversionsettings = previousconversionsettings & "check4" & "*"
        End If
        If PM_Main.CheckBox5.Checked = True Then
            ' The date is converted to text by the & operator, so its format follows the current
            ' culture.
            previousconversionsettings = previousconversionsettings & "check5" & "*" & "dtp1=" & PM_Main.DateTimePicker1.Value & "*"
        End If
        My.Settings.PreviousConversionSettings = previousconversionsettings
        My.Settings.Save()

        ' PM_Main refreshes its previous-settings display only after all three strings are saved.
        PM_Main.DisplayPreviousSettingsOptions()

    End Sub


    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Button1.Visible = False
        Button2.Visible = False
        Button3.Visible = False
        Button8.Visible = False
        Button11.Visible = True
        ProgressBar1.Visible = True
        Label1.Visible = False

        If PM_Main.IsErrorTabCreated Then
            PM_Main.ViewErrorLog()
        End If

        ' Unlike Button1, this hands off without resetting the counters or saving settings.
        FTP_Client.Show()
        Me.Hide()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button1.Visible = False
        Button2.Visible = False
        Button3.Visible = False
        Button8.Visible = False
        Button11.Visible = True
        ProgressBar1.Visible = True
        Label1.Visible = False

        If PM_Main.IsErrorTabCreated Then
            PM_Main.ViewErrorLog()
        End If

        ' Pending window messages are processed before the hide and again after SendMail is shown.
        Application.DoEvents()

        Me.Hide()

        SendMail.Show()

        Application.DoEvents()


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The second path is used only when TextBox2 is enabled and non-empty; otherwise TextBox1
        ' is used. The path is wrapped in double quotes so that spaces stay within one argument.
        If PM_Main.TextBox2.Enabled = True And PM_Main.TextBox2.Text > "" Then
            Diagnostics.Process.Start(PluginPath & "\facebook\FacebookUploader.exe", """" & PM_Main.TextBox2.Text & """")
        Else
            Diagnostics.Process.Start(PluginPath & "\facebook\FacebookUploader.exe", """" & PM_Main.TextBox1.Text & """")
        End If
    End Sub
End Class
