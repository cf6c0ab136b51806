' Loads the user-interface text for this form and several other forms from a language file, fills
' PermanentProfileComboBox with built-in profiles from an XML file and user profiles from an INI
' file, appends to an error log, toggles option controls, rescans the image list when a watched
' folder changes, and picks an image format from a file name. The methods share form fields.
' GetLangXML saves the language into My.Settings.LangToUse, and GetProfileXML_Names uses that
' setting to choose the localized name column. GetProfileXML_Names clears and refills the combo
' box, so GetCustomProfiles must run after it. GetProfileXML_Values turns the combo's selected
' position into a profile key.
Imports System
Imports System.IO
Imports System.Threading
Imports System.Data
Imports System.Xml
Imports System.Security.Permissions
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports FreeImageAPI


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Language file"
    ''' <summary>
    ''' Fills string fields and control captions from one language file. When nothing is selected in
    ''' LanguangesComboBox it falls back to the language saved in settings, so a call made before
    ''' the user picks a language still finds a file.
    ''' </summary>
    Sub GetLangXML()
        Dim langName As String = Nothing

        If LanguangesComboBox.SelectedItem = Nothing Then
            langName = My.Settings.LangToUse
        Else
            langName = LanguangesComboBox.SelectedItem
        End If

        Dim xmlTextReader As XmlTextReader
        ' The path is the language name plus ".pml" in PM_Languages beside the executable, so the
        ' name "English" opens PM_Languages\English.pml. A missing or unreadable file raises an
        ' exception that is not caught here.
        Dim xmlPATH As String = Application.StartupPath + "\PM_Languages\" + langName + ".pml"
        xmlTextReader = New XmlTextReader(xmlPATH)
        ' Clearing the resolver stops the reader from fetching external resources, such as DTDs,
        ' that the file refers to.
        xmlTextReader.XmlResolver = Nothing
        xmlTextReader.WhitespaceHandling = WhitespaceHandling.None
        ' With whitespace skipped, these two reads expect an XML declaration followed by the root
        ' element, so the loop's first Read lands on a language block under the root.
        xmlTextReader.Read()
        xmlTextReader.Read()

        ' Each pass handles one start element under the root. After the last ReadElementString the
        ' reader sits on that block's end tag, so the next Read reaches either another block or
        ' the root's end tag, where IsStartElement returns false and the loop ends.
        While Not xmlTextReader.EOF
            xmlTextReader.Read()
            If Not xmlTextReader.IsStartElement() Then
                Exit While
            End If
            ' The block's lang attribute is kept in LangID and saved to settings at the end. For
            ' the settings fallback to reopen the same file on a later call, it must match the
            ' file's base name.
            LangID = xmlTextReader.GetAttribute("lang")
            ' Steps into the block's first child. Each ReadElementString needs the current element
            ' to have exactly the given name and then moves past it, so the file must list these
            ' elements in this order. A missing, renamed or reordered element throws XmlException
            ' and leaves the remaining captions unchanged.
            xmlTextReader.Read()

            'About
            About_text = xmlTextReader.ReadElementString("about")
            About_mi1 = xmlTextReader.ReadElementString("about_mi1")

            AboutBox.Text = About_text
            AboutBox.AboutToolStripMenuItem.Text = About_mi1

            'Form1
            Form1_But2 = xmlTextReader.ReadElementString("form1_but2")
            Form1_But5 = xmlTextReader.ReadElementString("form1_but5")

            Button2.Text = Form1_But2
            Button5.Text = Form1_But5

            Form1_gbox1 = xmlTextReader.ReadElementString("form1_gbox1")
            Form1_gbox2 = xmlTextReader.ReadElementString("form1_gbox2")
            Form1_gbox3 = xmlTextReader.ReadElementString("form1_gbox3")

            GroupBox1.Text = Form1_gbox1
            GroupBox2.Text = Form1_gbox2
            GroupBox3.Text = Form1_gbox3


            Form1_chb1 = xmlTextReader.ReadElementString("form1_chb1")
            Form1_chb2 = xmlTextReader.ReadElementString("form1_chb2")
            Form1_chb3 = xmlTextReader.ReadElementString("form1_chb3")
            Form1_chb4 = xmlTextReader.ReadElementString("form1_chb4")

            Form1_chb7 = xmlTextReader.ReadElementString("form1_chb7")

            Form1_chb9 = xmlTextReader.ReadElementString("form1_chb9")
            Form1_chb10 = xmlTextReader.ReadElementString("form1_chb10")

            CheckBox1.Text = Form1_chb1
            CheckBox2.Text = Form1_chb2
            CheckBox3.Text = Form1_chb3
            CheckBox4.Text = Form1_chb4

            CheckBox7.Text = Form1_chb7

            CheckBox9.Text = Form1_chb9
            CheckBox10.Text = Form1_chb10

            Form1_lb1 = xmlTextReader.ReadElementString("form1_lb1")
            Form1_lb2 = xmlTextReader.ReadElementString("form1_lb2")

            Form1_lb5 = xmlTextReader.ReadElementString("form1_lb5")
            Form1_lb6 = xmlTextReader.ReadElementString("form1_lb6")
            Form1_Lb7 = xmlTextReader.ReadElementString("form1_lb7")
            Form1_lb9 = xmlTextReader.ReadElementString("form1_lb9")
            Form1_lb10 = xmlTextReader.ReadElementString("form1_lb10")
            Form1_lb11 = xmlTextReader.ReadElementString("form1_lb11")
            Form1_lb12 = xmlTextReader.ReadElementString("form1_lb12")
            Form1_lb13 = xmlTextReader.ReadElementString("form1_lb13")
            Form1_lb14 = xmlTextReader.ReadElementString("form1_lb14")
            Form1_lb15 = xmlTextReader.ReadElementString("form1_lb15")
            Form1_lb16 = xmlTextReader.ReadElementString("form1_lb16")
            Form1_lb17 = xmlTextReader.ReadElementString("form1_lb17")
            Form1_lb21 = xmlTextReader.ReadElementString("form1_lb21")
            Form1_lb24 = xmlTextReader.ReadElementString("form1_lb24")

            Label1.Text = Form1_lb1
            Label2.Text = Form1_lb2

            Label6.Text = Form1_lb6
            Label7.Text = Form1_Lb7
            Label9.Text = Form1_lb9
            Label10.Text = Form1_lb10
            Label11.Text = Form1_lb11
            Label12.Text = Form1_lb12
            Label13.Text = Form1_lb13
            Label14.Text = Form1_lb14
            Label15.Text = Form1_lb15
            Label16.Text = Form1_lb16
            Label17.Text = Form1_lb17
            Label21.Text = Form1_lb21
            ' Label2_1 shows the same form1_lb21 text as Label21.
            Label2_1.Text = Form1_lb21
            PLabel8.Text = Form1_lb24

            'Form1 - Menus
            Form1_mi1 = xmlTextReader.ReadElementString("form1_mi1")
            Form1_mi3 = xmlTextReader.ReadElementString("form1_mi3")
            Form1_mi4 = xmlTextReader.ReadElementString("form1_mi4")
            Form1_mi5 = xmlTextReader.ReadElementString("form1_mi5")
            Form1_mi6 = xmlTextReader.ReadElementString("form1_mi6")
            Form1_mi7 = xmlTextReader.ReadElementString("form1_mi7")
            Form1_mi8 = xmlTextReader.ReadElementString("form1_mi8")
            ' The toolbar item reuses the File menu text, so the file needs no form1_mi9 element
            ' in the sequence.
            Form1_mi9 = Form1_mi1
            Form1_mi10 = xmlTextReader.ReadElementString("form1_mi10")
            Form1_mi11 = xmlTextReader.ReadElementString("form1_mi11")
            Form1_mi12 = xmlTextReader.ReadElementString("form1_mi12")
            Form1_mi13 = xmlTextReader.ReadElementString("form1_mi13")
            Form1_mi14 = xmlTextReader.ReadElementString("form1_mi14")

            FileToolStripMenuItem.Text = Form1_mi1
            LanguageToolStripMenuItem.Text = Form1_mi3
            HelpToolStripMenuItem.Text = Form1_mi4
            HelpIndexToolStripMenuItem.Text = Form1_mi5
            ' Each split button shows the localized caption, six spaces, then the last input or
            ' output folder from settings, so the path is rebuilt whenever the language is
            ' reloaded.
            ToolStripSplitButton1.Text = Form1_mi6 + "      " + My.Settings.InputPreviousPath
            ToolStripSplitButton2.Text = Form1_mi6 + "      " + My.Settings.OutputPreviousPath
            ToolBarToolStripMenuItem.Text = Form1_mi9
            VirtualFoldersToolStripMenuItem.Text = Form1_mi10
            BatchFileRenamerToolStripMenuItem.Text = Form1_mi11
            ConvertImagesToolStripMenuItem.Text = Form1_mi12
            ProfileEditorToolStripMenuItem.Text = Form1_mi13
            ErrorLogViewerToolStripMenuItem.Text = Form1_mi14

            'Form1 - MessageBoxes
            Form1_msg1 = xmlTextReader.ReadElementString("form1_msg1")
            Form1_msg2 = xmlTextReader.ReadElementString("form1_msg2")
            Form1_msg3 = xmlTextReader.ReadElementString("form1_msg3")
            Form1_msg4 = xmlTextReader.ReadElementString("form1_msg4")
            Form1_msg5 = xmlTextReader.ReadElementString("form1_msg5")
            Form1_msg6 = xmlTextReader.ReadElementString("form1_msg6")
            Form1_msg7 = xmlTextReader.ReadElementString("form1_msg7")
            Form1_msg8 = xmlTextReader.ReadElementString("form1_msg8")
            Form1_msg9 = xmlTextReader.ReadElementString("form1_msg9")
            Form1_msg10 = xmlTextReader.ReadElementString("form1_msg10")
            Form1_msg11 = xmlTextReader.ReadElementString("form1_msg11")
            Form1_msg12 = xmlTextReader.ReadElementString("form1_msg12")
            Form1_msg13 = xmlTextReader.ReadElementString("form1_msg13")
            Form1_msg14 = xmlTextReader.ReadElementString("form1_msg14")
            Form1_msg15 = xmlTextReader.ReadElementString("form1_msg15")
            Form1_msg16 = xmlTextReader.ReadElementString("form1_msg16")
            Form1_msg17 = xmlTextReader.ReadElementString("form1_msg17")
            Form1_msg18 = xmlTextReader.ReadElementString("form1_msg18")

            'Form1  - Error
            Form1_err1 = xmlTextReader.ReadElementString("form1_err1")
            Form1_err2 = xmlTextReader.ReadElementString("form1_err2")

            'ErrorLogViewer
            ErrorLogViewer_txt = xmlTextReader.ReadElementString("errorlogviewer_txt")
            ErrorLogViewer_mi1 = xmlTextReader.ReadElementString("errorlogviewer_mi1")
            ErrorLogViewer_mi2 = xmlTextReader.ReadElementString("errorlogviewer_mi2")

            'FileFormats
            Formats_txt = xmlTextReader.ReadElementString("formats_txt")
            Formats_mi1 = xmlTextReader.ReadElementString("formats_mi1")

            SupportedFormatsForm.Text = Formats_txt
            SupportedFormatsForm.ToolStripMenuItem1.Text = Formats_mi1

            'MessageForm
            MsgForm_txt = xmlTextReader.ReadElementString("msgform_txt")
            MsgForm_lb1 = xmlTextReader.ReadElementString("msgform_lb1")
            MsgForm_lb2 = xmlTextReader.ReadElementString("msgform_lb2")

            MessageForm.Text = MsgForm_txt
            MessageForm.Label1.Text = MsgForm_lb1
            MessageForm.Label2.Text = MsgForm_lb2

            'Processing
            Processing_txt = xmlTextReader.ReadElementString("processing_txt")
            Processing_but2 = xmlTextReader.ReadElementString("processing_but2")
            Processing_but11 = xmlTextReader.ReadElementString("processing_but11")
            Processing_lb22 = xmlTextReader.ReadElementString("processing_lb22")
            Processing_lb34 = xmlTextReader.ReadElementString("processing_lb34")

            Processing_lb2 = xmlTextReader.ReadElementString("processing_lb2")
            Processing_lb7 = xmlTextReader.ReadElementString("processing_lb7")

            Processing.Text = Processing_txt
            Processing.ToolStripMenuItem1.Text = Processing_but2
            Processing.ToolStripMenuItem2.Text = Processing_but11
            Processing.Label22.Text = Processing_lb22
            Processing.Label34.Text = Processing_lb34

            Processing.Label2.Text = Processing_lb2
            Processing.Label7.Text = Processing_lb7

            'ProfileEditor
            ProfileEditor_txt = xmlTextReader.ReadElementString("profileeditor_txt")
            ProfileEditor_mi1 = xmlTextReader.ReadElementString("profileeditor_mi1")
            ProfileEditor_mi2 = xmlTextReader.ReadElementString("profileeditor_mi2")
            ProfileEditor_gbox1 = xmlTextReader.ReadElementString("profileeditor_gbox1")
            ProfileEditor_mi3 = xmlTextReader.ReadElementString("profileeditor_mi3")
            ProfileEditor_Cl1 = xmlTextReader.ReadElementString("profileeditor_Cl1")
            ProfileEditor_Cl2 = xmlTextReader.ReadElementString("profileeditor_Cl2")
            ProfileEditor_Cl3 = xmlTextReader.ReadElementString("profileeditor_Cl3")
            ProfileEditor_Cl4 = xmlTextReader.ReadElementString("profileeditor_Cl4")

            ProfileEditor_msg1 = xmlTextReader.ReadElementString("profileeditor_msg1")
            ProfileEditor_msg2 = xmlTextReader.ReadElementString("profileeditor_msg2")
            ProfileEditor_msg3 = xmlTextReader.ReadElementString("profileeditor_msg3")
            ProfileEditor_msg4 = xmlTextReader.ReadElementString("profileeditor_msg4")

            ProfileEditor.Text = ProfileEditor_txt
            ProfileEditor.NewToolStripMenuItem.Text = ProfileEditor_mi1
            ProfileEditor.EditToolStripMenuItem.Text = ProfileEditor_mi2
            ProfileEditor.GroupBox1.Text = ProfileEditor_gbox1
            ProfileEditor.DeleteToolStripMenuItem.Text = ProfileEditor_mi3

            ProfileEditor.Column1.HeaderText = ProfileEditor_Cl1
            ProfileEditor.Column2.HeaderText = ProfileEditor_Cl2
            ProfileEditor.Column3.HeaderText = ProfileEditor_Cl3
            ProfileEditor.Column4.HeaderText = ProfileEditor_Cl4

            'QuickConvert
            QuickConvert_bt1 = xmlTextReader.ReadElementString("quickconvert_bt1")
            QuickConvert_bt2 = xmlTextReader.ReadElementString("quickconvert_bt2")
            QuickConvert_lb1 = xmlTextReader.ReadElementString("quickconvert_lb1")
            QuickConvert_msg1 = xmlTextReader.ReadElementString("quickconvert_msg1")
            QuickConvert_msg2 = xmlTextReader.ReadElementString("quickconvert_msg2")

            QuickConvert.ButtonAddImage.Text = QuickConvert_bt1
            QuickConvert.ButtonRemoveAll.Text = QuickConvert_bt2
            QuickConvert.LabelExamples.Text = QuickConvert_lb1

            'Update
            UpdateForm_txt = xmlTextReader.ReadElementString("updateform_txt")
            UpdateForm_bt1 = xmlTextReader.ReadElementString("updateform_bt1")
            UpdateForm_bt2 = xmlTextReader.ReadElementString("updateform_bt2")
            UpdateForm_cb1 = xmlTextReader.ReadElementString("updateform_cb1")
            UpdateForm_cb2 = xmlTextReader.ReadElementString("updateform_cb2")
            UpdateForm_gbox1 = xmlTextReader.ReadElementString("updateform_gbox1")
            UpdateForm_lb1 = xmlTextReader.ReadElementString("updateform_lb1")
            UpdateForm_lb2 = xmlTextReader.ReadElementString("updateform_lb2")
            UpdateForm_lb6 = xmlTextReader.ReadElementString("updateform_lb6")
            UpdateForm_lb7 = xmlTextReader.ReadElementString("updateform_lb7")
            UpdateForm_lb8 = xmlTextReader.ReadElementString("updateform_lb8")
            UpdateForm_lb9 = xmlTextReader.ReadElementString("updateform_lb9")
            UpdateForm_lb10 = xmlTextReader.ReadElementString("updateform_lb10")
            UpdateForm_lb3_1 = xmlTextReader.ReadElementString("updateform_lb3_1")
            UpdateForm_lb3_2 = xmlTextReader.ReadElementString("updateform_lb3_2")
            UpdateForm_msg1 = xmlTextReader.ReadElementString("updateform_msg1")
            UpdateForm_msg2 = xmlTextReader.ReadElementString("updateform_msg2")
            UpdateForm_msg3 = xmlTextReader.ReadElementString("updateform_msg3")
            UpdateForm_msg4 = xmlTextReader.ReadElementString("updateform_msg4")
            UpdateForm_msg5 = xmlTextReader.ReadElementString("updateform_msg5")
            UpdateForm_msg6 = xmlTextReader.ReadElementString("updateform_msg6")
            UpdateForm_msg7 = xmlTextReader.ReadElementString("updateform_msg7")
            UpdateForm_msg8 = xmlTextReader.ReadElementString("updateform_msg8")

            UpdateForm_mi1 = xmlTextReader.ReadElementString("updateform_mi1")
            UpdateForm.ToolStripMenuItem1.Text = UpdateForm_mi1

            UpdateForm.Text = UpdateForm_txt
            UpdateForm.Button1.Text = UpdateForm_bt1
            UpdateForm.Button2.Text = UpdateForm_bt2
            UpdateForm.CheckBox1.Text = UpdateForm_cb1
            UpdateForm.CheckBox2.Text = UpdateForm_cb2
            UpdateForm.GroupBox1.Text = UpdateForm_gbox1
            UpdateForm.Label1.Text = UpdateForm_lb1
            UpdateForm.Label2.Text = UpdateForm_lb2
            UpdateForm.Label6.Text = UpdateForm_lb6
            UpdateForm.Label7.Text = UpdateForm_lb7
            UpdateForm.Label8.Text = UpdateForm_lb8
            UpdateForm.Label9.Text = UpdateForm_lb9
            UpdateForm.Label10.Text = UpdateForm_lb10

        End While

        xmlTextReader.Close()
        Refresh()
        ' The saved value is LangID from the file, not langName. If the file held no language
        ' block, LangID keeps whatever it held before this call.
        My.Settings.LangToUse = LangID
        My.Settings.Save()

    End Sub
#End Region

    ''' <summary>
    ''' Reads every profile row from PM_Profiles_XMLPath into ds_names and lists one localized name
    ''' per row, sorted by the "name" column. Clearing both first stops repeated calls from stacking
    ''' rows, since ReadXml adds to the tables already in the set.
    ''' </summary>
    Sub GetProfileXML_Names()


#Region "Profile names"
        'For Form1Load Event

        PermanentProfileComboBox.Items.Clear()
        ds_names.Clear()

        Dim xmlFile As XmlReader
        xmlFile = XmlReader.Create(PM_Profiles_XMLPath, New XmlReaderSettings())
        ds_names.ReadXml(xmlFile)

        Dim dv As DataView = New DataView(ds_names.Tables(0))
        ' This sort order must match the one in GetProfileXML_Values, which turns the selected
        ' index back into a "name" key.
        dv.Sort = "name"

        Dim rowcounter2 As Integer
        rowcounter2 = dv.Table.Rows.Count

        For i As Integer = 0 To rowcounter2 - 1
            ' The column is picked by the saved language, so LangToUse "EN" reads "name_EN". An
            ' empty cell or DBNull gives an empty string, which VB treats as equal to Nothing, so
            ' "Default" is shown instead. A column that does not exist throws.
            If dv.Item(i)("name_" + My.Settings.LangToUse).ToString() = Nothing Then
                PermanentProfileComboBox.Items.Add("Default")
            Else
                PermanentProfileComboBox.Items.Add(dv.Item(i)("name_" + My.Settings.LangToUse).ToString)
            End If

        Next

        'Resize dropList Width

        Dim newWidth As Integer = 0

        ' Sizes the box to the longest entry at 7 pixels per character, so a 20-character name
        ' gives 140 pixels. Only entries present at this point count; user profiles added later by
        ' GetCustomProfiles do not widen it.
        For Each s As String In PermanentProfileComboBox.Items
            If s.Length > newWidth Then newWidth = s.Length
        Next
        PermanentProfileComboBox.Width = newWidth * 7

        xmlFile.Close()

        'End Form1Load Event
#End Region
    End Sub

    ''' <summary>
    ''' Finds the profile row for the selected combo position and copies its columns into P1 to P10,
    ''' the resize fields and the PCheckBox controls. It then binds the whole profile table to
    ''' ProfileViewer's grid.
    ''' </summary>
    Sub GetProfileXML_Values()


#Region "Profile values"
        'For Form1Load Event and ListBoxChanged Event

        ds_values.Clear()
        ' pid is text: the zero-based index plus one, padded to two digits. Index 0 gives "01",
        ' index 8 gives "09", and index 9 gives "10", which becomes "Default". With nothing
        ' selected the index is -1 and pid is "00". Entries added after the built-in ones give
        ' "11", "12" and so on.
        pid = PermanentProfileComboBox.SelectedIndex + 1

        If pid.Length = 1 Then
            pid = "0" + pid
        End If

        If pid = "10" Then
            pid = "Default"
        End If

        Dim xmlFile2 As XmlReader
        xmlFile2 = XmlReader.Create(PM_Profiles_XMLPath, New XmlReaderSettings())
        ' The file is read again into the separate ds_values set, which is the one the grid binds
        ' to.
        ds_values.ReadXml(xmlFile2)
        Dim dv As DataView = New DataView(ds_values.Tables(0))
        dv.Sort = "name"
        Dim rowIndex As Integer
        ' Find searches the sorted "name" column and returns -1 when no row has the key. In that
        ' case the P fields, resize fields and check boxes keep their earlier values, but the grid
        ' is still rebound below.
        rowIndex = dv.Find(pid)

        If rowIndex <> -1 Then
            P1 = dv.Item(rowIndex)("cb1").ToString()

            ' Only a case-insensitive "true" sets the flag. Any other text, an empty cell or
            ' DBNull gives False.
            If dv.Item(rowIndex)("chb1").ToString().ToLower() = "true" Then
                P2 = True
            Else
                P2 = False
            End If

            P3 = dv.Item(rowIndex)("txtbox1").ToString()

            If dv.Item(rowIndex)("chb2").ToString().ToLower() = "true" Then
                P4 = True
            Else
                P4 = False
            End If

            P5 = dv.Item(rowIndex)("txtbox2").ToString()

            If dv.Item(rowIndex)("chb3").ToString().ToLower() = "true" Then
                P6 = True
            Else
                P6 = False
            End If

            P7 = dv.Item(rowIndex)("txtbox3").ToString()
            P8 = dv.Item(rowIndex)("txtbox4").ToString()
            P9 = dv.Item(rowIndex)("txtbox5").ToString()
            P10 = dv.Item(rowIndex)("txtbox6").ToString()

            ' The chb flags decide whether each PCheckBox can be used, and txtbox1 and txtbox2
            ' become the first two captions. PCheckBox3 gets its enabled state from the profile
            ' but no caption.
            ResizeNo = P1
            PCheckBox1.Enabled = P2
            PCheckBox1.Text = P3
            PCheckBox2.Enabled = P4
            PCheckBox2.Text = P5
            PCheckBox3.Enabled = P6
            ResizeByPixelsWidth = P7
            ResizeByPixelsHeight = P8
            ResizeByPercentage = P9
            ResizeByPixels = P10

        End If

        ' A new BindingSource is made on each call, so the grid shows every row of the freshly
        ' read table, not only the selected profile.
        Dim profileBindingSource As New BindingSource()
        profileBindingSource.DataSource = ds_values.Tables(0)
        ProfileViewer.DataGridView1.DataSource = profileBindingSource

        xmlFile2.Close()

        'End Form1Load Event and ListBoxChanged Event
#End Region
    End Sub

    ''' <summary>
    ''' Appends one combo entry per user profile from the INI file at userprofilepath, after the
    ''' built-in names. GetProfileXML_Names clears the list, so this must be called after it.
    ''' </summary>
    Sub GetCustomProfiles()


#Region "Custom profiles"
        'For CustomProfiles - Form1Load and ListBoxChanged events

        Dim CustomPath As New clsIniFile(userprofilepath)
        ' Section "Total", key "Items" holds the count. Profiles use keys Item_1_name, Item_1_v1
        ' and so on up to that count. A count of zero or less adds nothing.
        Dim TotalProfiles As Integer = CustomPath.GetValue("Total", "Items", "")

        If TotalProfiles > 0 Then
            Dim CustomNameString As String
            Dim CustomValueString_1 As String
            Dim CustomValueString_2 As String
            Dim CustomValueString_3 As String

            For i As Integer = 1 To TotalProfiles
                CustomNameString = CustomPath.GetValue("Total", "Item_" + CStr(i) + "_name", "")
                CustomValueString_1 = CustomPath.GetValue("Total", "Item_" + CStr(i) + "_v1", "")
                CustomValueString_2 = CustomPath.GetValue("Total", "Item_" + CStr(i) + "_v2", "")
                CustomValueString_3 = CustomPath.GetValue("Total", "Item_" + CStr(i) + "_v3", "")

                ' Without v3 the entry is "User-->" name "-->" v1 "-->" v2, so name "Web" with v1
                ' "800" and v2 "600" gives "User-->Web-->800-->600". With v3 "50" it becomes
                ' "User-->Web-->50--". An empty v3 counts as missing.
                If (CustomValueString_3 = Nothing) Then
                    CustomProfile = "User-->" + CustomNameString + "-->" + CustomValueString_1 + "-->" + CustomValueString_2
                Else
                    CustomProfile = "User-->" + CustomNameString + "-->" + CustomValueString_3 + "--"
                End If

                ' CustomProfile keeps only the last entry built once the loop ends.
                PermanentProfileComboBox.Items.Add(CustomProfile)
            Next
        End If
        'End For CustomProfiles - Form1Load and ListBoxChanged events
#End Region

    End Sub

    ''' <summary>
    ''' Appends one line, "-time-Reason-filename-", to the file at errorlog. Before the first entry
    ''' of a session it writes a header, and it makes sure the error log tab is shown.
    ''' </summary>
    Sub WriteToErrorLog(ByVal filename As String, ByVal Reason As String)

#Region "Error log"
        Dim FileExists As Boolean = File.Exists(errorlog)
        'Check if Errors.txt exists - if so Creates View ErrorLog Tab - if not creates it
        'when calling from a Sub use (filename, "File is already Open")

        'StreamWriter for ErrorLog
        If (FileExists = True) Then

            RemoveErrorLogTab()
            CreateLogDir()
            ViewErrorLog()

        Else

            ' Without the append flag this writer creates the file. It runs only when the file is
            ' absent, while the writer below passes True and appends.
            Dim objWriter As New StreamWriter(errorlog)
            objWriter.WriteLine("file://")
            objWriter.Close()

        End If
        'End StreamWriter for ErrorLog

        'Create a new stream to write to the file
        Dim objWriter4 As New StreamWriter(errorlog, True)

        'GetTime stored in 'Tijd' variable - Use as Log
        Dim tijd4 As String
        Dim time2 As DateTime = DateTime.Now

        ' Parts are not zero-padded and follow day/month/year order, so 9:07:03 is written
        ' "9:7:3".
        tijd4 = CStr(time2.Day) + "/" + CStr(time2.Month) + "/" + CStr(time2.Year) + " " + CStr(time2.Hour) + ":" + CStr(time2.Minute) + ":" + CStr(time2.Second)
        'End GetTime

        'Check for First Error Append after each Load of CymeVel
        If WriteErrorStyle = 0 Then
            ' While WriteErrorStyle is 0, the two header lines go before the entry. Setting it to
            ' 1 stops later calls from repeating them until something resets it.
            objWriter4.WriteLine("*************************************")
            objWriter4.WriteLine("*        NEW SESSION ERRORLOG       *")
            WriteErrorStyle = 1
        End If
        'End Check for First Error Append

        'WriteLine for Errors
        objWriter4.WriteLine("-" + tijd4 + "-" + Reason + "-" + filename + "-")
        'Close the Filestream
        objWriter4.Close()
        'End WriteLine for Errors

        If IsErrorTabCreated = False Then
            ' This method never sets IsErrorTabCreated, so while that flag stays False the tab is
            ' rebuilt here on every call, even right after the rebuild at the top.
            RemoveErrorLogTab()
            CreateLogDir()
            ViewErrorLog()

        End If
        Refresh()

#End Region

    End Sub

    ''' <summary>
    ''' Takes one of three exact, case-sensitive commands. Any other string changes nothing.
    ''' </summary>
    Sub ShowHideControls(ByVal ans As String)


#Region "Show or hide controls"
        'Sub to Show or Hide Controls in Form1
        If ans = "Disable" Then

            CheckBox1.Enabled = False
            CheckBox2.Enabled = False
            CheckBox3.Enabled = False
            CheckBox4.Enabled = False

            CheckBox7.Enabled = False
            CheckBox9.Enabled = False

            ' "Disable" also turns off CheckBox5, 6, 8 and 11 and the three PCheckBox controls,
            ' which "Enable" leaves off. In this file, GetProfileXML_Values sets the PCheckBox
            ' controls from the profile flags.
            CheckBox5.Enabled = False
            CheckBox6.Enabled = False
            CheckBox8.Enabled = False

            CheckBox10.Enabled = False
            CheckBox11.Enabled = False

            PCheckBox1.Enabled = False
            PCheckBox2.Enabled = False
            PCheckBox3.Enabled = False

        End If
        'End Sub to Show or Hide Controls in Form1

        'Other
        If ans = "Enable" Then
            CheckBox1.Enabled = True
            CheckBox2.Enabled = True
            CheckBox3.Enabled = True
            CheckBox4.Enabled = True
            CheckBox7.Enabled = True
            CheckBox9.Enabled = True
            CheckBox10.Enabled = True

        End If

        ' "EnableCustom" affects only the profile combo box, not the check boxes.
        If ans = "EnableCustom" Then
            PermanentProfileComboBox.Enabled = True

        End If
#End Region

    End Sub

    ''' <summary>
    ''' The watched path is read from TextBox4 at start time. A path that is not an existing
    ''' directory makes the assignment throw before events are enabled, and later edits to the text
    ''' box have no effect until the next start.
    ''' </summary>
    Sub StartFolderMonitor()
        FolderMonitor.Path = TextBox4.Text
        FolderMonitor.EnableRaisingEvents = True
    End Sub
    Sub StopFolderMonitor()
        ' Turning off EnableRaisingEvents stops events but keeps the watcher and its path, so
        ' StartFolderMonitor can start it again.
        FolderMonitor.EnableRaisingEvents = False

    End Sub
    ''' <summary>
    ''' Handles Created despite its name. The 100 ms pause gives a file that is still being written
    ''' some time before GetImgList rescans. Any exception from the rescan is discarded, so a failed
    ''' refresh is silent.
    ''' </summary>
    Private Sub FolderMonitor_Changed(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FolderMonitor.Created


#Region "Refresh list on Created"
        Try
            Threading.Thread.Sleep(100)
            GetImgList()
        Catch ex As Exception
        End Try

#End Region

    End Sub

    ''' <summary>
    ''' Handles Changed with the same pause and rescan, so every Changed event the watcher raises
    ''' for a file causes its own rescan.
    ''' </summary>
    Private Sub FolderMonitor_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FolderMonitor.Changed

#Region "Refresh list on Changed"
        Try
            Threading.Thread.Sleep(100)
            GetImgList()
        Catch ex As Exception
        End Try
#End Region

    End Sub
    ''' <summary>
    ''' Handles Deleted with the same pause, rescan and discarded exceptions.
    ''' </summary>
    Private Sub FolderMonitor_Created2(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FolderMonitor.Deleted
#Region "Refresh list on Deleted"
        Try
            Threading.Thread.Sleep(100)
            GetImgList()
        Catch ex As Exception
        End Try
#End Region

    End Sub
    ''' <summary>
    ''' Shares the Changed handler's name but takes RenamedEventArgs and handles Renamed, so a
    ''' rename triggers a full rescan like the other three events.
    ''' </summary>
    Private Sub FolderMonitor_Created(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles FolderMonitor.Renamed
#Region "Refresh list on Renamed"
        'Sub is used to Get the Number of Images and add them to ListView
        Try
            Threading.Thread.Sleep(100)
            GetImgList()
        Catch ex As Exception

        End Try
        'End Sub is used to Get the Number of Images and add them to ListView
#End Region

    End Sub
    ''' <summary>
    ''' Matches the extension anywhere in the name, ignoring case, and the first test that hits
    ''' wins, so "a.jpg.png" gives Jpeg. A name with none of these extensions leaves ImgFormat as it was.
    ''' </summary>
    Sub SetImgFormat(ByVal filename As String)
#Region "Image format from extension"
        ' UCase makes the test ignore case, and InStr returns a 1-based position or 0 when not
        ' found, so "photo.JPG" matches at position 6.
        If InStr(UCase(filename), ".JPG") > 0 _
        Or InStr(UCase(filename), ".JPEG") > 0 Then
            ImgFormat = Imaging.ImageFormat.Jpeg
        ElseIf InStr(UCase(filename), ".PNG") > 0 Then
            ImgFormat = Imaging.ImageFormat.Png
        ElseIf InStr(UCase(filename), ".BMP") > 0 Then
            ImgFormat = Imaging.ImageFormat.Bmp
        ElseIf InStr(UCase(filename), ".TIFF") > 0 _
        Or InStr(UCase(filename), ".TIF") > 0 Then
            ImgFormat = Imaging.ImageFormat.Tiff
        ElseIf InStr(UCase(filename), ".GIF") > 0 Then
            ImgFormat = Imaging.ImageFormat.Gif
        End If
#End Region

    End Sub

End Class
