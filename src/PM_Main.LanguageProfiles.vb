' Applies a chosen language file to the main form and its companion forms, loads resize profiles
' into a picker and copies the chosen profile's values into the form, builds the image file list
' with a busy indicator shown from a second thread, and creates destination folders. GetLangXML
' saves the language ID it reads into My.Settings.LangToUse, and both the next language load and
' the built-in profile file path are built from that setting. GetProfileXML_Names must run before
' GetProfileXML_Values, because it fills ComboBox3 and sets profilecnt, which splits the list into
' built-in and custom entries. GetListThread and ProgressBarForListOfFiles only act when called
' off the UI thread, and they marshal their work back onto it with Invoke.
Imports System.IO
Imports System.Threading
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Xml
Partial Public Class PM_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every caption and message string from Lng\&lt;language&gt;.xml under the startup
    ''' folder, stores each in a form-level field and copies the visible ones onto controls here and
    ''' on the Processing and QuickConvert forms. It then saves the file's LangID and reapplies the
    ''' Label3 text that UpdateButtonsThatDontRefresh chooses.
    ''' </summary>
    Public Sub GetLangXML()
        Dim lngstr As String = Nothing
        ' If nothing is picked in ComboBox4, the saved setting is used, so the first load at
        ' startup reuses the last applied language.
        If ComboBox4.SelectedItem = Nothing Then
            lngstr = My.Settings.LangToUse
        Else
            lngstr = ComboBox4.SelectedItem
        End If
        Dim xmlrdr As Xml.XmlTextReader
        ' The file name is the language name taken as given, so the name shown in ComboBox4 must
        ' match a file in the Lng folder.
        Dim LngPath As String = System.Windows.Forms.Application.StartupPath & "\Lng\" & lngstr & ".xml"
        xmlrdr = New Xml.XmlTextReader(LngPath)
        xmlrdr.WhitespaceHandling = Xml.WhitespaceHandling.None
        ' With whitespace nodes skipped, these two reads step over the leading node (normally the
        ' XML declaration) and stop on the root element.
        xmlrdr.Read()
        xmlrdr.Read()
        ' Each pass handles one language entry element under the root. A later entry overwrites
        ' the fields set by an earlier one, so LangID ends up holding the value from the last
        ' entry.
        While xmlrdr.EOF = False
            xmlrdr.Read()
            ' IsStartElement moves to the next content node; the loop ends at the root's end tag
            ' or at any other node that is not an element start.
            If Not xmlrdr.IsStartElement() Then
                Exit While
            End If
            ' The entry's LangID attribute is read before moving inside the element, because
            ' attributes are only readable while the reader sits on the element itself.
            LangID = xmlrdr.GetAttribute("LangID")
            ' This moves into the entry's first child, where the fixed sequence of
            ' ReadElementString calls begins.
            xmlrdr.Read()
            ' ReadElementString checks the element name and throws XmlException on a mismatch, so
            ' the language file must list these elements in exactly this order and with this exact
            ' casing (for example ".text" vs ".Text"). A missing or reordered element aborts the
            ' whole load.
            Effects_Lbl1 = xmlrdr.ReadElementString("Effects_Label1.Text")
            Effect_Chb1 = xmlrdr.ReadElementString("Effect_CheckBox1.Text")
            Effect_Chb2 = xmlrdr.ReadElementString("Effect_CheckBox2.Text")
            Effect_Chb3 = xmlrdr.ReadElementString("Effect_CheckBox3.Text")
            Rotate_Chb1 = xmlrdr.ReadElementString("Rotate_CheckBox1.Text")
            Rotate_Chb2 = xmlrdr.ReadElementString("Rotate_CheckBox2.Text")
            Rotate_Chb3 = xmlrdr.ReadElementString("Rotate_CheckBox3.Text")
            Rotate_Chb4 = xmlrdr.ReadElementString("Rotate_CheckBox4.Text")
            Rotate_Chb5 = xmlrdr.ReadElementString("Rotate_CheckBox5.Text")
            Effects_Label1.Text = Effects_Lbl1
            Effect_CheckBox1.Text = Effect_Chb1
            Effect_CheckBox2.Text = Effect_Chb2
            Effect_CheckBox3.Text = Effect_Chb3
            Rotate_CheckBox1.Text = Rotate_Chb1
            Rotate_CheckBox2.Text = Rotate_Chb2
            Rotate_CheckBox3.Text = Rotate_Chb3
            Rotate_CheckBox4.Text = Rotate_Chb4
            Rotate_CheckBox5.Text = Rotate_Chb5
            Previous_Chb1 = xmlrdr.ReadElementString("Previous_CheckBox1.text")
            Previous_Chb2 = xmlrdr.ReadElementString("Previous_CheckBox2.text")
            Previous_Chb3 = xmlrdr.ReadElementString("Previous_CheckBox3.text")
            Previous_But1 = xmlrdr.ReadElementString("Previous_Button1.text")
            Previous_CheckBox1.Text = Previous_Chb1
            Previous_CheckBox2.Text = Previous_Chb2
            Previous_CheckBox3.Text = Previous_Chb3
            Previous_Button1.Text = Previous_But1
            ' The list is cleared first so that applying a language again replaces the two options
            ' instead of adding a second pair.
            ComboBox5.Items.Clear()
            Form1_Combo5_1 = xmlrdr.ReadElementString("Form1_ComboBox5.Option1")
            Form1_Combo5_2 = xmlrdr.ReadElementString("Form1_ComboBox5.Option2")
            ComboBox5.Items.Add(Form1_Combo5_1)
            ComboBox5.Items.Add(Form1_Combo5_2)
            ' Only two items exist, so the saved TIF_Enc_Comp value must be 0 or 1 or the
            ' assignment throws. Setting the index again also restores the choice that the Clear
            ' above removed.
            ComboBox5.SelectedIndex = My.Settings.TIF_Enc_Comp
            Form1_But5 = xmlrdr.ReadElementString("Form1_Button5.text")
            Button5.Text = Form1_But5
            Form1_gbox1 = xmlrdr.ReadElementString("Form1_TabPage1.text")
            Form1_gbox2 = xmlrdr.ReadElementString("Form1_TabPage2.text")
            Form1_gbox3 = xmlrdr.ReadElementString("Form1_TabPage3.text")
            ButtonTab1.Text = Form1_gbox1
            ButtonTab2.Text = Form1_gbox2
            ButtonTab3.Text = Form1_gbox3
            Form1_chb1 = xmlrdr.ReadElementString("Form1_CheckBox1.text")
            Form1_chb2 = xmlrdr.ReadElementString("Form1_CheckBox2.text")
            Form1_chb3 = xmlrdr.ReadElementString("Form1_CheckBox3.text")
            Form1_chb4 = xmlrdr.ReadElementString("Form1_CheckBox4.text")
            Form1_chb5 = xmlrdr.ReadElementString("Form1_CheckBox5.text")
            Form1_chb7 = xmlrdr.ReadElementString("Form1_CheckBox7.text")
            Form1_chb9 = xmlrdr.ReadElementString("Form1_CheckBox9.text")
            Form1_chb10 = xmlrdr.ReadElementString("Form1_CheckBox10.text")
            Form1_chbSim = xmlrdr.ReadElementString("Form1_CheckBoxSimulation.text")
            CheckBox1.Text = Form1_chb1
            CheckBox2.Text = Form1_chb2
            CheckBox3.Text = Form1_chb3
            CheckBox4.Text = Form1_chb4
            CheckBox5.Text = Form1_chb5
            CheckBox7.Text = Form1_chb7
            CheckBox9.Text = Form1_chb9
            CheckBox10.Text = Form1_chb10
            CheckBox_Simulation.Text = Form1_chbSim
            Form1_lb1 = xmlrdr.ReadElementString("Form1_Label1.text")
            Form1_lb2 = xmlrdr.ReadElementString("Form1_Label2.text")
            Form1_lb5 = xmlrdr.ReadElementString("Form1_Label5.text")
            Form1_Lb7 = xmlrdr.ReadElementString("Form1_Label7.text")
            Form1_lb9 = xmlrdr.ReadElementString("Form1_Label9.text")
            Form1_lb10 = xmlrdr.ReadElementString("Form1_Label10.text")
            Form1_lb11 = xmlrdr.ReadElementString("Form1_Label11.text")
            Form1_lb12 = xmlrdr.ReadElementString("Form1_Label12.text")
            Form1_lb13 = xmlrdr.ReadElementString("Form1_Label13.text")
            Form1_lb14 = xmlrdr.ReadElementString("Form1_Label14.text")
            Form1_lb15 = xmlrdr.ReadElementString("Form1_Label15.text")
            Form1_lb16 = xmlrdr.ReadElementString("Form1_Label16.text")
            Form1_lb17 = xmlrdr.ReadElementString("Form1_Label17.text")
            Form1_lb21 = xmlrdr.ReadElementString("Form1_Label21.text")
            Form1_lb24 = xmlrdr.ReadElementString("Form1_Label24.text")
            ' Keys and controls do not always line up by number: Label1's text goes to
            ' GroupBox1_Label, Label10 to ButtonTab5 and Label13 to ButtonTab4.
            GroupBox1_Label.Text = Form1_lb1
            Label2.Text = Form1_lb2
            Label7.Text = Form1_Lb7
            Label9.Text = Form1_lb9
            ButtonTab5.Text = Form1_lb10
            Label11.Text = Form1_lb11
            Label12.Text = Form1_lb12
            ButtonTab4.Text = Form1_lb13
            Label14.Text = Form1_lb14
            Label15.Text = Form1_lb15
            Label16.Text = Form1_lb16
            Label17.Text = Form1_lb17
            Label21.Text = Form1_lb21
            Label24.Text = Form1_lb24

            Form1_mi1 = xmlrdr.ReadElementString("Form1_QuickConvertModeToolStripMenuItem.text")
            ButtonQCM.Text = Form1_mi1

            ' These message texts only go into fields; the methods that show the message boxes
            ' read them later, so they change language without touching any control.
            Form1_msg1 = xmlrdr.ReadElementString("Form1_Button5_Click.MsgBox1")
            Form1_msg2 = xmlrdr.ReadElementString("Form1_Button5_Click.MsgBox2")
            Form1_msg3 = xmlrdr.ReadElementString("Form1_Button5_Click.MsgBox3")
            Form1_msg4 = xmlrdr.ReadElementString("Form1_Button5_Click.MsgBox4")
            Form1_msg5 = xmlrdr.ReadElementString("Form1_Button5_Click.MsgBox5")
            Form1_msg6 = xmlrdr.ReadElementString("Form1_Button5_Click.MsgBox6")
            Form1_msg7 = xmlrdr.ReadElementString("Form1_Button5_Click.MsgBox7")
            Form1_msg8 = xmlrdr.ReadElementString("Form1_Button5_Click.MsgBox8")
            Form1_msg9 = xmlrdr.ReadElementString("Form1_Button5_Click.MsgBox9")

            Form1_msg10 = xmlrdr.ReadElementString("Form1_ComboBox1_KeyUp.MsgBox1")
            Form1_msg11 = xmlrdr.ReadElementString("Form1_QuickConvertModeToolStripMenuItem_Click.MsgBox1")
            Form1_msg12 = xmlrdr.ReadElementString("Form1_UsePreviousPathToolStripMenuItem_Click.MsgBox1")

            Form1_msg13 = xmlrdr.ReadElementString("Form1_CheckLanguage.MsgBox1")

            Form1_msg14 = xmlrdr.ReadElementString("Form1_FromFile.MsgBox1")
            Form1_msg15 = xmlrdr.ReadElementString("Form1_ToFile.MsgBox1")
            Form1_msg16 = xmlrdr.ReadElementString("Form1_Rescale.MsgBox1")

            ' Form1_msg17 and Form1_msg18 are placed around the file count that GetListThread1
            ' writes into Button5's text.
            Form1_msg17 = xmlrdr.ReadElementString("Form1_GetImageList.Button5Text1")
            Form1_msg18 = xmlrdr.ReadElementString("Form1_GetImageList.Button5Text2")

            Form1_err1 = xmlrdr.ReadElementString("Form1_WriteToErrorLog.text1")
            Form1_err2 = xmlrdr.ReadElementString("Form1_WriteToErrorLog.text2")
            Form1_err3 = xmlrdr.ReadElementString("Form1_WriteToErrorLog.text3")
            Form1_err4 = xmlrdr.ReadElementString("Form1_WriteToErrorLog.text4")
            Form1_err5 = xmlrdr.ReadElementString("Form1_WriteToErrorLog.text5")
            Form1_err6 = xmlrdr.ReadElementString("Form1_WriteToErrorLog.text6")
            Form1_err7 = xmlrdr.ReadElementString("Form1_WriteToErrorLog.text7")

            ErrorLogViewer_txt = xmlrdr.ReadElementString("ErrorLogViewer_ErrorLogViewer.text")
            ErrorLogViewer_mi1 = xmlrdr.ReadElementString("ErrorLogViewer_ClearLogToolStripMenuItem.text")
            ErrorLogViewer_mi2 = xmlrdr.ReadElementString("ErrorLogViewer_ExitLogToolStripMenuItem.text")
            ' Of the three error-log strings, only the clear-log text is placed on a control here.
            ErrorLog_ButtonClear.Text = ErrorLogViewer_mi1

            Processing_txt = xmlrdr.ReadElementString("Processing_Processing.text")
            Processing_but1 = xmlrdr.ReadElementString("Processing_Button1.text")
            Processing_but2 = xmlrdr.ReadElementString("Processing_Button2.text")
            Processing_but8 = xmlrdr.ReadElementString("Processing_Button8.text")
            Processing_but11 = xmlrdr.ReadElementString("Processing_Button11.text")
            Processing_lb22 = xmlrdr.ReadElementString("Processing_Label22.text")
            Processing_lb34 = xmlrdr.ReadElementString("Processing_Label34.text")
            Processing_lb2 = xmlrdr.ReadElementString("Processing_Label2.text")
            Processing_lb7 = xmlrdr.ReadElementString("Processing_Label7.text")

            ' Processing is addressed by form name, so the texts are set on that form whether or
            ' not it is currently shown.
            Processing.Text = Processing_txt
            Processing.Button1.Text = Processing_but1
            Processing.Button2.Text = Processing_but2
            Processing.Button8.Text = Processing_but8
            Processing.Button11.Text = Processing_but11
            Processing.Label22.Text = Processing_lb22
            Processing.Label34.Text = Processing_lb34
            Processing.Label2.Text = Processing_lb2
            Processing.Label7.Text = Processing_lb7


            ProfileEditor_gbox1 = xmlrdr.ReadElementString("ProfileEditor_GroupBox1.text")
            ProfileEditor_Cl1 = xmlrdr.ReadElementString("ProfileEditor_Column1.headertext")
            ProfileEditor_Cl2 = xmlrdr.ReadElementString("ProfileEditor_Column2.headertext")
            ProfileEditor_Cl3 = xmlrdr.ReadElementString("ProfileEditor_Column3.headertext")
            ProfileEditor_Cl4 = xmlrdr.ReadElementString("ProfileEditor_Column4.headertext")
            ProfileEditor_msg1 = xmlrdr.ReadElementString("ProfileEditor_CloseToolStripMenuItem_Click.msgbox")
            ProfileEditor_msg2 = xmlrdr.ReadElementString("ProfileEditor_SaveAllProfilesToolStripMenuItem_Click.msgbox1")
            ProfileEditor_msg3 = xmlrdr.ReadElementString("ProfileEditor_SaveAllProfilesToolStripMenuItem_Click.msgbox2")
            ProfileEditor_msg4 = xmlrdr.ReadElementString("ProfileEditor_SaveAllProfilesToolStripMenuItem_Click.msgbox3")

            ProfileEditor_GroupBox1_Label.Text = ProfileEditor_gbox1
            SplitContainer4.Panel2Collapsed = True

            QuickConvert_bt1 = xmlrdr.ReadElementString("QuickConvert_button1.text")
            QuickConvert_bt2 = xmlrdr.ReadElementString("QuickConvert_button2.text")
            QuickConvert_lb1 = xmlrdr.ReadElementString("QuickConvert_Label2.text")

            QuickConvert_msg1 = xmlrdr.ReadElementString("QuickConvert_ConvertImages.msgbox1")
            QuickConvert_msg2 = xmlrdr.ReadElementString("QuickConvert_ConvertImages.msgbox2")

            QuickConvert.Button1.Text = QuickConvert_bt1
            QuickConvert.Button2.Text = QuickConvert_bt2
            QuickConvert.Label2.Text = QuickConvert_lb1

            UpdateForm_bt1 = xmlrdr.ReadElementString("UpdateForm_Button1.text")
            UpdateForm_bt2 = xmlrdr.ReadElementString("UpdateForm_Button2.text")
            UpdateForm_cb1 = xmlrdr.ReadElementString("UpdateForm_CheckBox1.text")
            UpdateForm_cb2 = xmlrdr.ReadElementString("UpdateForm_CheckBox2.text")
            UpdateForm_gbox1 = xmlrdr.ReadElementString("UpdateForm_GroupBox1.text")
            UpdateForm_lb1 = xmlrdr.ReadElementString("UpdateForm_Label1.text")
            UpdateForm_lb2 = xmlrdr.ReadElementString("UpdateForm_Label2.text")
            UpdateForm_lb6 = xmlrdr.ReadElementString("UpdateForm_Label6.text")
            UpdateForm_lb7 = xmlrdr.ReadElementString("UpdateForm_Label7.text")
            UpdateForm_lb8 = xmlrdr.ReadElementString("UpdateForm_Label8.text")
            UpdateForm_lb9 = xmlrdr.ReadElementString("UpdateForm_Label9.text")
            UpdateForm_lb10 = xmlrdr.ReadElementString("UpdateForm_Label10.text")
            ' These two alternative texts for UpdateForm_Label3 are only stored here;
            ' UpdateButtonsThatDontRefresh picks one of them once the loop ends.
            UpdateForm_lb3_1 = xmlrdr.ReadElementString("UpdateForm_Label3_1.text")
            UpdateForm_lb3_2 = xmlrdr.ReadElementString("UpdateForm_Label3_2.text")

            UpdateForm_msg1 = xmlrdr.ReadElementString("UpdateForm_Button1_Click.msgbox")
            UpdateForm_msg2 = xmlrdr.ReadElementString("UpdateForm_DownloadComplete.msgbox")
            UpdateForm_msg3 = xmlrdr.ReadElementString("UpdateForm_BackgroundWorker1_DoWork.msgbox1")
            UpdateForm_msg4 = xmlrdr.ReadElementString("UpdateForm_BackgroundWorker1_DoWork.msgbox2")
            UpdateForm_msg5 = xmlrdr.ReadElementString("UpdateForm_BackgroundWorker1_DoWork.msgbox3")
            UpdateForm_msg6 = xmlrdr.ReadElementString("UpdateForm_InstallUpdate.msgbox1")
            UpdateForm_msg7 = xmlrdr.ReadElementString("UpdateForm_InstallUpdate.msgbox2")
            UpdateForm_msg8 = xmlrdr.ReadElementString("UpdateForm_InstallUpdate.msgbox3")

            UpdateForm_Button1.Text = UpdateForm_bt1
            UpdateForm_Button2.Text = UpdateForm_bt2
            UpdateForm_CheckBox1.Text = UpdateForm_cb1
            UpdateForm_CheckBox2.Text = UpdateForm_cb2
            UpdateForm_Label12.Text = UpdateForm_gbox1
            UpdateForm_Label1.Text = UpdateForm_lb1
            UpdateForm_Label2.Text = UpdateForm_lb2
            UpdateForm_Label6.Text = UpdateForm_lb6
            UpdateForm_Label7.Text = UpdateForm_lb7
            UpdateForm_Label8.Text = UpdateForm_lb8
            UpdateForm_Label9.Text = UpdateForm_lb9
            UpdateForm_Label10.Text = UpdateForm_lb10


        End While
        ' The reader is closed only on this path, so an exception raised inside the loop leaves
        ' the file open.
        xmlrdr.Close()

        Me.Refresh()

        ' LangID becomes the language name for the next start and for the profile file path, so it
        ' must match the language file's own base name.
        My.Settings.LangToUse = LangID
        My.Settings.Save()
        UpdateButtonsThatDontRefresh()
    End Sub

    ''' <summary>
    ''' Sets UpdateForm_Label3 to the first or second stored text when UpdateForm_Lb3_Ans is 1 or 2.
    ''' Any other value leaves the label unchanged.
    ''' </summary>
    Public Sub UpdateButtonsThatDontRefresh()
        If UpdateForm_Lb3_Ans = 1 Then
            UpdateForm_Label3.Text = UpdateForm_lb3_1
        ElseIf UpdateForm_Lb3_Ans = 2 Then
            UpdateForm_Label3.Text = UpdateForm_lb3_2
        End If

    End Sub
    ''' <summary>
    ''' Fills ComboBox3 with the built-in profiles, sorted by Profile_ID, and then appends the
    ''' user's custom profiles, sorted by Name. It records in profilecnt where the built-in entries
    ''' end and sizes the combo box to fit its longest name.
    ''' </summary>
    Public Sub GetProfileXML_Names()
        'when it is called clear all items, then fill every time it gets called, so update everytime
        ComboBox3.Items.Clear()
        ds_names.Clear()
        CustomDS_names.Clear()

        ' Built-in profiles are stored per language, so changing LangToUse changes which profile
        ' file is listed here.
        Dim PrPath_names As String = System.Windows.Forms.Application.StartupPath & "\Profiles\PM_Profiles_" & My.Settings.LangToUse & ".xml"
        Dim xmlrdr_names As XmlReader = XmlReader.Create(PrPath_names, New XmlReaderSettings())

        ' ReadXml infers the table shape from the file; the profile rows are expected in the first
        ' table.
        ds_names.ReadXml(xmlrdr_names)

        Dim defaultview_names As DataView
        defaultview_names = New DataView(ds_names.Tables(0))
        defaultview_names.Sort = "Profile_ID"

        ' With no row filter, the table's row count equals the view's count, and indexing the
        ' sorted view returns rows in Profile_ID order.
        For q As Integer = 0 To defaultview_names.Table.Rows.Count - 1
            ' In VB, a string compared with Nothing is also equal when it is empty, so rows with
            ' an empty or missing Name get a placeholder entry and keep their place in the list.
            If defaultview_names.Item(q).Item("Name").ToString = Nothing Then
                ComboBox3.Items.Add("Error: No Profile Name")

            Else
                ComboBox3.Items.Add(defaultview_names.Item(q).Item("Name").ToString)

            End If
        Next
        xmlrdr_names.Close()

        ' profilecnt is the last combo index holding a built-in profile. For example, with 5
        ' built-in rows it is 4, so indices 0 to 4 are built-in and 5 and above are custom.
        profilecnt = ds_names.Tables(0).Rows.Count - 1

        ' The custom file is read into a separate DataSet, so built-in and custom rows are never
        ' mixed in one table.
        xmlrdr_names = XmlReader.Create(userprofilepathXML, New XmlReaderSettings())
        CustomDS_names.ReadXml(xmlrdr_names)
        Dim defaultview_CustomDS_names As DataView
        defaultview_CustomDS_names = New DataView(CustomDS_names.Tables(0))
        defaultview_CustomDS_names.Sort = "Name"
        For s As Integer = 0 To defaultview_CustomDS_names.Table.Rows.Count - 1
            If defaultview_CustomDS_names.Item(s).Item("Name").ToString = Nothing Then
                ComboBox3.Items.Add("Error: No Profile Name")
            Else
                ComboBox3.Items.Add((defaultview_CustomDS_names.Item(s).Item("Name").ToString))
            End If
        Next
        xmlrdr_names.Close()

        ' Finds the longest entry in the combo, placeholders included.
        Dim l As Integer = 0
        For Each names As String In ComboBox3.Items
            If names.Length > l Then
                l = names.Length
            End If
        Next

        ' About 7.7 pixels per character. For example, a longest name of 20 characters gives
        ' Math.Round(154.0) = 154, and Button2 then moves to x = 184, y = 33, just right of the
        ' combo. An empty list gives a width of 0.
        ComboBox3.Width = Math.Round(l * 7.7)
        Button2.Location = New Point((ComboBox3.Width + 30), 33)

    End Sub
    ''' <summary>
    ''' Loads the profile selected in ComboBox3 into the Profile* fields, copies them into the
    ''' working resize fields and onto TextBox5, TextBox6 and ComboBox1. Custom or built-in is
    ''' decided by comparing the selected index with profilecnt.
    ''' </summary>
    Public Sub GetProfileXML_Values()
        ' Indices above profilecnt belong to the custom profiles that GetProfileXML_Names appended
        ' after the built-in ones.
        If ComboBox3.SelectedIndex > profilecnt Then
            CustomDS_Values.Clear()
            Dim xmlrdr_CustomDS_values As XmlReader = XmlReader.Create(userprofilepathXML, New XmlReaderSettings())
            CustomDS_Values.ReadXml(xmlrdr_CustomDS_values)
            Dim defaultview_CustomDS_values As DataView
            defaultview_CustomDS_values = New DataView(CustomDS_Values.Tables(0))
            defaultview_CustomDS_values.Sort = "Name"
            ' Find searches the view's sort key (Name) and returns a position in the sorted view,
            ' or -1 if the name is absent; then nothing in the form changes. If two custom
            ' profiles share a name, one of them is matched.
            Dim n As Integer = defaultview_CustomDS_values.Find(ComboBox3.SelectedItem)
            If n <> -1 Then
                ProfileResizeNo = defaultview_CustomDS_values.Item(n).Item("ResizeNo").ToString
                ' Enabled flags are stored as text and compared without case, so "True" and "true"
                ' both enable the box, and any other text disables it.
                If defaultview_CustomDS_values.Item(n).Item("TextBox5.Enabled").ToString.ToLower = "true" Then
                    ProfileWidthEnabled = True
                Else
                    ProfileWidthEnabled = False
                End If
                ProfileWidth = defaultview_CustomDS_values.Item(n).Item("TextBox5.Text").ToString
                If defaultview_CustomDS_values.Item(n).Item("TextBox6.Enabled").ToString.ToLower = "true" Then
                    ProfileHeightEnabled = True
                Else
                    ProfileHeightEnabled = False
                End If
                ProfileHeight = defaultview_CustomDS_values.Item(n).Item("TextBox6.Text").ToString
                If defaultview_CustomDS_values.Item(n).Item("ComboBox1.Enabled").ToString.ToLower = "true" Then
                    ProfilePercentageEnabled = True
                    ' Only the custom branch restores ComboBox1's text; the built-in branch below
                    ' changes only whether ComboBox1 is enabled.
                    ComboBox1.Text = defaultview_CustomDS_values.Item(n).Item("ComboBox1.Text").ToString
                Else
                    ProfilePercentageEnabled = False
                End If
                ProfileResizeByPixelsWidth = defaultview_CustomDS_values.Item(n).Item("ResizeByPixelsWidth").ToString
                ProfileResizeByPixelsHeight = defaultview_CustomDS_values.Item(n).Item("ResizeByPixelsHeight").ToString
                ProfileResizeByPercentage = defaultview_CustomDS_values.Item(n).Item("ResizeByPercentage").ToString
                ProfileResizeByPixels = defaultview_CustomDS_values.Item(n).Item("ResizeByPixels").ToString

                ' The profile values are copied into the working fields the resize code uses, so
                ' choosing a profile replaces the current settings.
                ResizeNo = ProfileResizeNo
                TextBox5.Enabled = ProfileWidthEnabled
                TextBox5.Text = ProfileWidth
                TextBox6.Enabled = ProfileHeightEnabled
                TextBox6.Text = ProfileHeight
                ComboBox1.Enabled = ProfilePercentageEnabled
                ResizeByPixelsWidth = ProfileResizeByPixelsWidth
                ResizeByPixelsHeight = ProfileResizeByPixelsHeight
                ResizeByPercentage = ProfileResizeByPercentage
                ResizeByPixels = ProfileResizeByPixels
            End If
            xmlrdr_CustomDS_values.Close()
        Else
            ds_values.Clear()
            ' The built-in Profile_ID is the combo index plus one, padded to two digits. For
            ' example, index 2 gives "3" and then "03", so stored IDs must be two-digit strings
            ' for Find to match.
            pid = ComboBox3.SelectedIndex + 1
            If pid.Length = 1 Then
                pid = "0" & pid
            End If
            ' When nothing is selected, SelectedIndex is -1 and the ID comes out as "00"; that
            ' case falls back to the first profile, "01".
            If pid = "00" Then
                pid = "01"
            End If
            Dim PrPath_values As String = System.Windows.Forms.Application.StartupPath & "\Profiles\PM_Profiles_" & My.Settings.LangToUse & ".xml"
            Dim xmlrdr_values As XmlReader = XmlReader.Create(PrPath_values, New XmlReaderSettings())
            ds_values.ReadXml(xmlrdr_values)
            Dim defaultview_values As DataView
            defaultview_values = New DataView(ds_values.Tables(0))
            defaultview_values.Sort = "Profile_ID"
            ' Find uses the Profile_ID sort key; -1 means there is no such ID and the form is left
            ' unchanged.
            Dim n As Integer = defaultview_values.Find(pid)
            If n <> -1 Then
                ProfileResizeNo = defaultview_values.Item(n).Item("ResizeNo").ToString
                If defaultview_values.Item(n).Item("TextBox5.Enabled").ToString.ToLower = "true" Then
                    ProfileWidthEnabled = True
                Else
                    ProfileWidthEnabled = False
                End If
                ProfileWidth = defaultview_values.Item(n).Item("TextBox5.Text").ToString
                If defaultview_values.Item(n).Item("TextBox6.Enabled").ToString.ToLower = "true" Then
                    ProfileHeightEnabled = True
                Else
                    ProfileHeightEnabled = False
                End If
                ProfileHeight = defaultview_values.Item(n).Item("TextBox6.Text").ToString
                If defaultview_values.Item(n).Item("ComboBox1.Enabled").ToString.ToLower = "true" Then
                    ProfilePercentageEnabled = True
                Else
                    ProfilePercentageEnabled = False
                End If
                ProfileResizeByPixelsWidth = defaultview_values.Item(n).Item("ResizeByPixelsWidth").ToString
                ProfileResizeByPixelsHeight = defaultview_values.Item(n).Item("ResizeByPixelsHeight").ToString
                ProfileResizeByPercentage = defaultview_values.Item(n).Item("ResizeByPercentage").ToString
                ProfileResizeByPixels = defaultview_values.Item(n).Item("ResizeByPixels").ToString

                ResizeNo = ProfileResizeNo
                TextBox5.Enabled = ProfileWidthEnabled
                TextBox5.Text = ProfileWidth
                TextBox6.Enabled = ProfileHeightEnabled
                TextBox6.Text = ProfileHeight
                ComboBox1.Enabled = ProfilePercentageEnabled
                ResizeByPixelsWidth = ProfileResizeByPixelsWidth
                ResizeByPixelsHeight = ProfileResizeByPixelsHeight
                ResizeByPercentage = ProfileResizeByPercentage
                ResizeByPixels = ProfileResizeByPixels
            End If
            xmlrdr_values.Close()

            ' Only once per run: the first time a built-in profile that resizes by percentage is
            ' loaded, ComboBox1 is set to item 49 and the flag is cleared so later loads keep the
            ' user's choice.
            If OnlyOnFirstRunPercentage = 1 Then
                If ResizeByPercentage = 1 Then
                    ComboBox1.SelectedIndex = 49
                    OnlyOnFirstRunPercentage = 0
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Entry point for the indicator thread started in GetList; it shows PictureBox7 by marshalling
    ''' ProgressBarForListOfFiles1 onto the UI thread. Called on the UI thread, it does nothing.
    ''' </summary>
    Public Sub ProgressBarForListOfFiles()
        Dim d As New Delegate_ProgressBarForListOfFiles(AddressOf ProgressBarForListOfFiles1)
        If PictureBox7.InvokeRequired Then
            Me.Invoke(d, New Object() {0})
        End If
    End Sub
    Public Sub ProgressBarForListOfFiles1()
        PictureBox7.Visible = True
    End Sub
    ''' <summary>
    ''' Runs GetListThread1 on the UI thread via Invoke when called from another thread; when called
    ''' on the UI thread it does nothing.
    ''' </summary>
    Public Sub GetListThread()
        Dim d As New Delegate_ListOfFiles(AddressOf GetListThread1)
        If Me.InvokeRequired Then
            Me.Invoke(d, New Object() {0})
        End If
    End Sub
    ''' <summary>
    ''' Builds the file list, hides the busy indicator and then updates Button5 and the folder
    ''' status icon from the result. Any exception in the update is swallowed.
    ''' </summary>
    Public Sub GetListThread1()
        GetList()
        ' The indicator's call may still wait for this thread: it runs here, before the hide.
        Application.DoEvents()
        PictureBox7.Visible = False
        Try

            ' A null array means no list was produced, so processing stays disabled.
            If FileListArray Is Nothing Then
                Button5.Enabled = False
            Else
                Button5.Enabled = True
                ' For example, with 12 files found the button reads msg17, a space, 12, a space,
                ' then msg18.
                Button5.Text = Form1_msg17 & " " & FileListArray.Length & " " & Form1_msg18
            End If
            ' Image 0 of ImageList2 is shown when the source folder exists, and image 1 otherwise.
            If APIFolderExists(TextBox1.Text) = True Then
                PictureBox6.Image = ImageList2.Images(0)
            Else
                PictureBox6.Image = ImageList2.Images(1)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills FileListArray through the SearchForFiles callback for each extension in
    ''' FileTypesToConvert under TextBox1's folder. A second thread shows the busy indicator during
    ''' the search.
    ''' </summary>
    Public Sub GetList()
        ' The indicator runs on its own thread so that its Invoke can reach the UI thread while
        ' this method is still working.
        thread_pb7 = New Thread(AddressOf ProgressBarForListOfFiles)
        thread_pb7.Start()

        ' Button5 stays disabled until GetListThread1 re-enables it from the result.
        Button5.Enabled = False
        ' An existing array is reset to zero length so the callback starts from an empty list. A
        ' null array stays null until the callback creates one.
        If FileListArray Is Nothing Then
            'do nothing, no files selected to process
        Else
            ReDim FileListArray(-1)
        End If
        ' In this mode each extension gets its own search; any other value than these two strings
        ' runs no search at all.
        If searchtype = "Top Level Only" Then
            Dim i As String
            For Each i In FileTypesToConvert
                Try
                    fps.sFileRoot = QualifyPath(TextBox1.Text) 'textbox = root folder to begin search in and below
                    fps.sFileNameExt = i 'filenames to find
                    fps.bRecurse = CheckBox1.Checked 'recurse subfolders? (no folders if false)
                    SearchForFiles(fps.sFileRoot) 'causes files callback to be invoked
                Catch ex2 As Exception
                End Try
            Next

        End If
        If searchtype = "All Levels" Then
            Dim fileterm As String = Nothing
            Dim i As String
            For Each i In FileTypesToConvert
                ' Appending to Nothing starts from an empty string, so {".jpg", ".png"} gives
                ' "*.jpg; *.png; " for one combined search.
                fileterm = fileterm & "*" & i & "; "
            Next
            Try
                fps.sFileRoot = QualifyPath(TextBox1.Text) 'textbox = root folder to begin search in and below
                fps.sFileNameExt = fileterm 'filenames to find
                fps.bRecurse = CheckBox1.Checked 'recurse subfolders? (no folders if false)
                SearchForFiles(fps.sFileRoot) 'causes files callback to be invoked
            Catch ex2 As Exception
            End Try
        End If
        ' The indicator thread is stopped, and Join waits until it has ended before the method
        ' returns.
        thread_pb7.Abort()
        thread_pb7.Join()
    End Sub
    ''' <summary>
    ''' Makes sure the folder Source\Target exists, creating any missing parent folders. Errors from
    ''' creating the folders are swallowed.
    ''' </summary>
    Public Sub CopyDirStructure(ByVal Source As String, ByVal Target As String)

        ' Target loses a leading backslash and Source gains a trailing one, so they join with one
        ' separator. For example, "D:\Out" and "\A\B" give "D:\Out\A\B".
        If Target.StartsWith("\") Then
            Target = Target.Remove(0, 1)
        Else
            Target = Target
        End If
        If Source.EndsWith("\") Then
            Source = Source
        Else
            Source = Source & "\"
        End If

        ' The existence check uses the plain path; creation only happens when the folder is
        ' missing.
        If APIFolderExists(Source & Target) Then

        Else
            ' The extended-length prefix lets the Windows directory API accept paths longer than
            ' MAX_PATH. For example, "D:\Out\" becomes "\\?\D:\Out\", and the UNC path
            ' "\\srv\share\" becomes "\\?\UNC\srv\share\".
            If Source.StartsWith("\\") = True Then
                Source = Source.Remove(0, 2)
                Source = "\\?\UNC\" & Source
            Else
                Source = "\\?\" & Source
            End If
            Try
                CreatePath(Source & Target)
            Catch ex As Exception
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Creates sPath with the Win32 CreateDirectory call. If the parent is missing, it builds the
    ''' path one component at a time and returns the result of the last CreateDirectory call, which
    ''' is nonzero on success.
    ''' </summary>
    Public Function CreatePath( _
    ByVal sPath As String) As Long

        Dim aryPath() As String, _
            lRet As Long, _
            lCtr As Long
        Dim sTemp As String
        Dim tSecurity As SECURITY_ATTRIBUTES

        ' tSecurity is passed as a default, empty structure.
        lRet = CreateDirectory(sPath, tSecurity)

        If lRet = 0 Then

            Select Case Err.LastDllError

                ' Only a missing parent starts the step-by-step creation; any other first failure
                ' returns 0 at once.
                Case ERROR_PATH_NOT_FOUND
                    '// Split the path into its components
                    aryPath = Split(sPath, "\")

                    ' lCtr is still 0 here, so sTemp starts with the first component. For
                    ' "\\?\D:\Out\A" the pieces are "", "", "?", "D:", "Out" and "A", and sTemp
                    ' grows through "\", "\\?" and "\\?\D:" up to the full path.
                    sTemp = aryPath(lCtr)

                    '// Cycle from the first component to the last
                    For lCtr = 1 To UBound(aryPath)
                        '// Add each successive component to test
                        sTemp = sTemp & "\" & aryPath(lCtr)
                        '// Check path
                        lRet = CreateDirectory(sTemp, tSecurity)

                        ' Failures on the early pieces (the prefix, drive or existing folders) are
                        ' ignored; only the last call's result reaches the return value.
                        If lRet = 0 Then
                            Select Case Err.LastDllError
                                Case ERROR_ALREADY_EXISTS
                                Case Else
                            End Select
                        End If
                        '// process next component
                    Next
            End Select
        End If

        ' Returns True (-1) for success, false (0) for failure
        CreatePath = lRet

    End Function
End Class
