Imports System.Net
Imports System.IO
Imports System.Text

Partial Public Class PM_Main
    Inherits System.Windows.Forms.Form

#Region "Variables & Enums"
#End Region

#Region "Controls"
#End Region

#Region "Download update EXE"

    ''' <summary>
    ''' Runs on the BackgroundWorker thread, so every UI update goes through Me.Invoke with a
    ''' delegate. It downloads the file at updatefilepath, which UpdateForm_Button1_Click reads from
    ''' the server, into UpdateEXEPath. It ends by calling DownloadComplete with True on connection
    ''' failure or cancel and False once the whole stream is saved.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        'Check if folder exists
        If Not Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\CymeVel") Then
            ' Creates the shared application-data subfolder before anything is written, so a first
            ' run on a machine still finds the folder in place.
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\CymeVel")
        End If

        Dim speed As Double
        Dim totalBytes As Long
        Dim downloadedBytes As Integer
        Dim currentbytes As Integer

        'Try connect to the server
        Dim UpdateEXERequest As HttpWebRequest
        Dim UpdateEXEResponse As HttpWebResponse
        Try
            UpdateEXERequest = WebRequest.Create(updatefilepath)
            UpdateEXEResponse = UpdateEXERequest.GetResponse()
        Catch ex As Exception
            ' Any failure to create the request or get a response lands here: the three message
            ' parts are joined by newlines, and DownloadComplete is passed True, the same flag the
            ' cancel path uses.
            MessageBox.Show(UpdateForm_msg3 + vbNewLine + UpdateForm_msg4 + vbNewLine + UpdateForm_msg5, MsgBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Dim d As New DownloadCompleteSafe(AddressOf DownloadComplete)
            Me.Invoke(d, New Object() {True})

            Exit Sub
        End Try

        'Get the content length
        totalBytes = UpdateEXEResponse.ContentLength

        'Start download

        'Change the buttons to downlaod
        Dim c As New ChangeTextsSafe(AddressOf ChangeTexts)
        ' The first report gives the total length with zero bytes, zero percent and zero speed,
        ' before any data is read.
        Me.Invoke(c, New Object() {totalBytes, 0, 0, 0})

        ' FileMode.Create truncates any file already at UpdateEXEPath, so a leftover from an
        ' earlier attempt is overwritten.
        Dim UpdateEXEStream As New FileStream(UpdateEXEPath, FileMode.Create)

        ' speed starts at -1.0, and that value goes to ChangeTexts with every block report.
        speed = -1.0
        Dim counter As Integer = 0
        Dim percentCompleted As Short

        ' Each pass checks for cancellation, reads up to 4096 bytes, reports progress, then writes
        ' the block or stops when Read returns 0. For a 10000-byte file the reads give 4096, 4096,
        ' 1808 and 0, so the reported percentages are 41, 82, 100 and 100 again.
        Do

            If BackgroundWorker1.CancellationPending = True Then

                Exit Do

            End If

            ' A fresh buffer is allocated each pass; only the first currentbytes entries are
            ' written out.
            Dim bytes(4095) As Byte
            currentbytes = UpdateEXEResponse.GetResponseStream.Read(bytes, 0, 4096)
            downloadedBytes += currentbytes
            ' A response without a length (-1) gives no percentage.
            If totalBytes > 0 Then percentCompleted = Math.Round((downloadedBytes * 100.0) / totalBytes)

            ' Invoke is synchronous, so the worker waits for the UI thread to update after every
            ' block. The report comes before the zero check, so the final empty read still reports
            ' the full count.
            Me.Invoke(c, New Object() {totalBytes, downloadedBytes, percentCompleted, speed})

            If currentbytes = 0 Then
                Exit Do
            Else
                UpdateEXEStream.Write(bytes, 0, currentbytes)
                counter += 1
            End If
        Loop

        ' Both streams are closed before the cancel check so the partial file is no longer held
        ' open when File.Delete runs.
        UpdateEXEResponse.GetResponseStream().Close()
        UpdateEXEStream.Close()

        ' The loop exits the same way on cancel and on end of stream, so CancellationPending tells
        ' them apart. A cancel set after the last read also deletes a complete file.
        If BackgroundWorker1.CancellationPending = True Then
            File.Delete(UpdateEXEPath)

            Dim d As New DownloadCompleteSafe(AddressOf DownloadComplete)
            Me.Invoke(d, New Object() {True})

            Exit Sub

        End If


        Dim d1 As New DownloadCompleteSafe(AddressOf DownloadComplete)
        Me.Invoke(d1, New Object() {False})
    End Sub

#End Region

#Region "Error Log"

    ''' <summary>
    ''' Any exception is swallowed, leaving the picture and button visible. File.Delete does not
    ''' throw for a missing file, so a log that is already gone still hides both.
    ''' </summary>
    Private Sub ErrorLog_ButtonClear_Click(sender As Object, e As EventArgs) Handles ErrorLog_ButtonClear.Click
        Try
            File.Delete(errorlog)
            PictureBox22.Visible = False
            ErrorLog_ButtonClear.Visible = False
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Misc Functions"

    ''' <summary>
    ''' Restores the last session from three settings strings. Each holds '*'-separated entries,
    ''' either key=value pairs or bare flags such as "check2", and each group is applied only when
    ''' its Previous_ checkbox is ticked.
    ''' </summary>
    Private Sub Previous_Button1_Click(sender As Object, e As EventArgs) Handles Previous_Button1.Click
        Dim paths As String = My.Settings.PreviousPaths
        Dim profile As String = My.Settings.PreviousProfile
        Dim conversionsettings As String = My.Settings.PreviousConversionSettings

        Dim splitcharacter(0) As Char
        splitcharacter(0) = "*"


        ' RemoveEmptyEntries drops blanks from doubled or trailing '*'. An empty setting gives an
        ' empty array, so no branch for that group runs.
        Dim PPaths() As String = paths.Split(splitcharacter, StringSplitOptions.RemoveEmptyEntries)
        Dim PProfile() As String = profile.Split(splitcharacter, StringSplitOptions.RemoveEmptyEntries)
        Dim PConversionSettings() As String = conversionsettings.Split(splitcharacter, StringSplitOptions.RemoveEmptyEntries)

        'Restore previous settings if selected

        'Paths
        If Previous_CheckBox1.Checked = True Then
            ' With one entry only TextBox1 is set and TextBox2 keeps its text; three or more
            ' entries set neither box.
            If PPaths.Length = 2 Then
                TextBox1.Text = PPaths(0).Replace("tb1=", "")
                TextBox2.Text = PPaths(1).Replace("tb2=", "")
            ElseIf PPaths.Length = 1 Then
                TextBox1.Text = PPaths(0).Replace("tb1=", "")
            End If
        End If


        'Profile
        If Previous_CheckBox2.Checked = True Then
            For Each v As String In PProfile

                ' InStr returns a 1-based position, so a value above 0 means the key appears
                ' anywhere in the entry; the first matching test wins.
                If InStr(v, "combo3=") > 0 Then
                    ' The remaining text is converted to Integer implicitly; a number outside the
                    ' item range raises ArgumentOutOfRangeException.
                    ComboBox3.SelectedIndex = v.Replace("combo3=", "")
                ElseIf InStr(v, "tb5=") > 0 Then
                    TextBox5.Text = v.Replace("tb5=", "")
                ElseIf InStr(v, "tb6=") > 0 Then
                    TextBox6.Text = v.Replace("tb6=", "")
                ElseIf InStr(v, "combo1=") > 0 Then
                    ComboBox1.Text = v.Replace("combo1=", "")
                End If

            Next
        End If

        'Conversion settings
        Dim check1before As Boolean = CheckBox1.Checked
        If Previous_CheckBox3.Checked = True Then
            For Each v As String In PConversionSettings
                ' Flags only ever tick boxes. A box already ticked stays ticked when its flag is
                ' absent.
                If v = "check1" Then
                    CheckBox1.Checked = True
                ElseIf v = "check2" Then
                    CheckBox2.Checked = True
                ElseIf v = "check3" Then
                    CheckBox3.Checked = True
                ElseIf v = "check4" Then
                    CheckBox4.Checked = True
                ElseIf InStr(v, "dtp1=") > 0 Then
                    ' The date text is converted to Date implicitly, using the current culture.
                    DateTimePicker1.Value = v.Replace("dtp1=", "")
                ElseIf v = "check5" Then
                    CheckBox5.Checked = True
                ElseIf v = "check7" Then
                    CheckBox7.Checked = True
                ElseIf v = "check9" Then
                    CheckBox9.Checked = True
                ElseIf InStr(v, "tb3=") > 0 Then
                    TextBox3.Text = v.Replace("tb3=", "")
                ElseIf InStr(v, "tb4=") > 0 Then
                    TextBox4.Text = v.Replace("tb4=", "")
                ElseIf v = "check10" Then
                    CheckBox10.Checked = True
                ElseIf InStr(v, "tb10=") > 0 Then
                    TextBox10.Text = v.Replace("tb10=", "")
                End If
            Next
        End If

        ' Ticking CheckBox1 here has listed the folder already (CheckBox1_CheckedChanged).
        If CheckBox1.Checked <> check1before Then
            Return
        End If
        ' TextBox1_KeyUp is called with Nothing for its event args, so it must not read them.
        TextBox1_KeyUp(sender, Nothing)


    End Sub

#End Region

#Region "PM Menu Buttons"
    ''' <summary>
    ''' Shows a hand cursor while the pointer is over Button7; the MouseLeave handler below restores
    ''' the default.
    ''' </summary>
    Private Sub Button7_MouseMove(sender As Object, e As MouseEventArgs) Handles Button7.MouseMove
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub Button7_MouseLeave(sender As Object, e As EventArgs) Handles Button7.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Unbound, so that Button2 clears and reads again a table no grid is editing; Mono's grid
        ' fails once the table under its current cell is cleared.
        ProfileEditor_DataGridView1.DataSource = Nothing

        ' Closes the profile editor: Button2 shows again, the editor pane collapses and Panel1
        ' returns to 608 by 350.
        Button2.Visible = True
        SplitContainer4.Panel2Collapsed = True
        Panel1.Size = New Point(608, 350)
        Refresh()
        ProfileEditorOpen = False

    End Sub

    ''' <summary>
    ''' Checks for updates by reading the first line of two server text files: the published version
    ''' string and the download URL. The URL is kept in updatefilepath, where
    ''' BackgroundWorker1_DoWork later reads it.
    ''' </summary>
    Private Sub UpdateForm_Button1_Click(sender As Object, e As EventArgs) Handles UpdateForm_Button1.Click
        PictureBox7.Visible = True
        ' DoEvents lets the busy picture paint before the blocking network calls run on the UI
        ' thread.
        System.Windows.Forms.Application.DoEvents()

        Dim current_temp As String
        Dim online_temp As String
        Dim temp_split As String()
        Dim temp_split2 As String()
        Dim Response As HttpWebResponse = Nothing, Response2 As HttpWebResponse = Nothing

        Try

            current_temp = CurrentBuildVer()

            'getting the version information from net
            Dim myWebRequest As HttpWebRequest
            Dim myWebRequest2 As HttpWebRequest
            myWebRequest = DirectCast(WebRequest.Create(VerTxtFile), HttpWebRequest)
            myWebRequest2 = DirectCast(WebRequest.Create(UpdateTxtFile), HttpWebRequest)


            'Proxy part
            If UpdateForm_CheckBox1.Checked = True Then

                Dim MyWebProxy As New WebProxy("http://" + UpdateForm_TextBox3.Text + ":" + UpdateForm_TextBox4.Text + "/", True)
                MyWebProxy.Credentials = New NetworkCredential(UpdateForm_TextBox1.Text, UpdateForm_MaskedTextBox1.Text, UpdateForm_TextBox2.Text)
                myWebRequest.Proxy = MyWebProxy
                myWebRequest2.Proxy = MyWebProxy
            End If

            Response = DirectCast(myWebRequest.GetResponse(), HttpWebResponse)
            Response2 = DirectCast(myWebRequest2.GetResponse(), HttpWebResponse)
            Dim myStreamReader As New StreamReader(Response.GetResponseStream(), Encoding.ASCII)
            Dim myStreamReader2 As New StreamReader(Response2.GetResponseStream(), Encoding.ASCII)
            online_temp = myStreamReader.ReadLine()
            updatefilepath = myStreamReader2.ReadLine()

            UpdateForm_Label4.Text = current_temp
            UpdateForm_Label5.Text = online_temp

            ' Both strings are split on '.' and rebuilt from their first four parts, so extra
            ' parts are ignored and fewer than four raise IndexOutOfRangeException, which the
            ' Catch below handles.
            temp_split = Split(current_temp, ".")
            temp_split2 = Split(online_temp, ".")
            current_version = New Version(temp_split(0) & "." & temp_split(1) & "." & temp_split(2) & "." & temp_split(3))
            online_version = New Version(temp_split2(0) & "." & temp_split2(1) & "." & temp_split2(2) & "." & temp_split2(3))

            If current_version < online_version Then
                UpdateForm_Label3.Text = UpdateForm_lb3_1
                UpdateForm_Button2.Enabled = True
                UpdateForm_Lb3_Ans = 1

            Else
                UpdateForm_Label3.Text = UpdateForm_lb3_2
                UpdateForm_Button2.Enabled = False
                UpdateForm_Lb3_Ans = 2

            End If

        Catch ex As Exception
            ' Network, read and parse failures all end in this one message. Labels 4 and 5 may
            ' already show the new strings when parsing fails.
            MsgBox(UpdateForm_msg1, MsgBoxStyle.Exclamation, MsgBoxTitle)
        Finally
            ' Each connection goes back to the pool only once its response is closed.
            If Response IsNot Nothing Then Response.Close()
            If Response2 IsNot Nothing Then Response2.Close()
        End Try
        ' Reached on both outcomes, because the Catch does not rethrow.
        PictureBox7.Visible = False

    End Sub

    Private Sub UpdateForm_Button2_Click(sender As Object, e As EventArgs) Handles UpdateForm_Button2.Click

        UpdateForm_ProgressBar1.Visible = True
        UpdateForm_Label11.Visible = True

        ' The worker downloads from updatefilepath, so this button is only useful after
        ' UpdateForm_Button1_Click has filled it.
        BackgroundWorker1.RunWorkerAsync()

    End Sub


    'Menu 1
    Private Sub ButtonTab1_Click(sender As Object, e As EventArgs) Handles ButtonTab1.Click
        ' Every tab handler follows one pattern: keep the old name, record the sender's name, then
        ' focus the panel again if it is unchanged or call SetButtons if it differs. Here the form
        ' itself may be the sender, and then ButtonInUse stays as it was.
        ButtonPrevious = ButtonInUse
        If sender.name = "PM_Main" Then
        Else
            Dim b As Button = CType(sender, Button)
            ButtonInUse = b.Name
        End If

        If ButtonInUse = ButtonPrevious Then
            Panel1.Focus()
        Else
            SetButtons()
        End If

        Button5.Visible = True
        Button5.Show()
        Button5.BringToFront()
    End Sub

    'Menu 2
    Private Sub ButtonTab2_Click(sender As Object, e As EventArgs) Handles ButtonTab2.Click
        ButtonPrevious = ButtonInUse
        ' Unlike tabs 1 and 5, this cast needs the sender to be a Button.
        Dim b As Button = CType(sender, Button)
        ButtonInUse = b.Name

        If ButtonInUse = ButtonPrevious Then
            Panel2.Focus()
        Else
            SetButtons()
        End If
    End Sub

    'Menu 3
    Private Sub ButtonTab3_Click(sender As Object, e As EventArgs) Handles ButtonTab3.Click
        ButtonPrevious = ButtonInUse
        Dim b As Button = CType(sender, Button)
        ButtonInUse = b.Name

        ' The format combos are reloaded from settings on every click, so unsaved choices are
        ' replaced.
        Formats_ComboBox1.Text = My.Settings.Output_DDS
        Formats_ComboBox2.Text = My.Settings.Output_PCX
        Formats_ComboBox3.Text = My.Settings.Output_PSD
        Formats_ComboBox4.Text = My.Settings.Output_TARGA
        Formats_ComboBox5.Text = My.Settings.Output_WBMP
        Formats_ComboBox6.Text = My.Settings.Output_WMF
        Formats_ComboBox7.Text = My.Settings.Output_RAW

        If ButtonInUse = ButtonPrevious Then
            Panel3.Focus()
        Else
            SetButtons()
        End If
    End Sub

    'Menu 4
    Private Sub ButtonTab4_Click(sender As Object, e As EventArgs) Handles ButtonTab4.Click

        ButtonPrevious = ButtonInUse
        Dim b As Button = CType(sender, Button)
        ButtonInUse = b.Name

        If ButtonInUse = ButtonPrevious Then
            Panel4.Focus()
        Else
            SetButtons()
        End If

        ' The help page is loaded again on every click, even when tab 4 was already open.
        WebBrowser1.Navigate(cmdhlpfile)
    End Sub

    'Menu 5
    Private Sub ButtonTab5_Click(sender As Object, e As EventArgs) Handles ButtonTab5.Click
        ' Declared as Object so that Name is read late-bound and works for both a Button and the
        ' form.
        Dim b As Object = sender


        ButtonPrevious = ButtonInUse
        ButtonInUse = b.Name

        If ButtonInUse = ButtonPrevious Then
            Panel5.Focus()
        Else
            SetButtons()
        End If

        UpdateForm_ProgressBar1.Visible = False
        UpdateForm_Label11.Visible = False

        UpdateForm_TextBox1.Text = My.Settings.ProxyUserName
        UpdateForm_TextBox2.Text = My.Settings.ProxyDomain
        UpdateForm_TextBox3.Text = My.Settings.ProxyServer
        UpdateForm_TextBox4.Text = My.Settings.ProxyPort
        UpdateForm_MaskedTextBox1.Text = My.Settings.ProxyUserPassword

        ' The settings store 1 for on; any other value counts as off.
        If My.Settings.AutoUpdate = 1 Then
            UpdateForm_CheckBox2.Checked = True
        Else
            UpdateForm_CheckBox2.Checked = False
        End If

        If My.Settings.UseProxy = 1 Then
            UpdateForm_CheckBox1.Checked = True
        Else
            UpdateForm_CheckBox1.Checked = False
        End If

        ' The proxy fields pane stays collapsed unless the proxy box is ticked.
        If UpdateForm_CheckBox1.Checked Then
            SplitContainer2.Panel2Collapsed = False
        Else
            SplitContainer2.Panel2Collapsed = True
        End If

        ' When the form is the sender, Panel5 is shown and brought to the front here directly.
        If b.Name = "PM_Main" Then
            Panel5.Show()
            Panel5.BringToFront()
        End If

        UpdateForm_Button1.Focus()

    End Sub

    Private Sub ButtonQCM_Click(sender As Object, e As EventArgs) Handles ButtonQCM.Click
        PictureBox5.Focus()
        ' Hides the main form and its taskbar entry while the QuickConvert form is shown.
        Me.ShowInTaskbar = False
        Me.Hide()
        QuickConvert.Show()
        QuickConvert.BringToFront()

        ' In VB a Nothing string equals "", so both Nothing and empty lead to the folder prompt.
        ' Cancelling leaves QC_SelectedPath unset, and the next click prompts again.
        If QC_SelectedPath > "" Then
            Return
        Else
            QuickConvert.FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
            If QuickConvert.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                QC_SelectedPath = QuickConvert.FolderBrowserDialog1.SelectedPath
            End If
        End If

    End Sub
#End Region

End Class
