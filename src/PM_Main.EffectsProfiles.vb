#Region "Imports"

Imports System.IO
Imports System.Xml
Imports System.Security.Principal
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Net
#End Region

Partial Public Class PM_Main
    Inherits System.Windows.Forms.Form

    ' Apply / Remove Custom Settings From Image

    ' Used for applying custom settings to images

    ' Used for XML writing / reading

    ' Holds all of the files into an array, might as well control all cases for file listing




    Private Sub ProfileEditor_DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ProfileEditor_DataGridView1.CellEndEdit
        Dim ColIndex As Integer = ProfileEditor_DataGridView1.Columns(e.ColumnIndex).Index
        Dim RowIndex As Integer = e.RowIndex

        ' A value typed into the blank last row adds the next blank row below it.
        If RowIndex = ProfileEditor_DataGridView1.Rows.Count - 1 AndAlso Not String.IsNullOrEmpty(ProfileEditor_DataGridView1.Rows(RowIndex).Cells(ColIndex).FormattedValue.ToString) Then
            CustomDS_Values.Tables(0).Rows.Add()
        End If

        ' Cell indices follow the element order written by CheckForCustomProfileXML. That order is
        ' 0 Name, 1 ResizeNo, then Enabled/Text pairs at 2-3, 4-5 and 6-7, then four "0"/"1" flag
        ' cells at 8 to 11. Reordering that schema shifts every index here.
        Select Case ColIndex

            Case 0
                ' A non-empty name resets ResizeNo to "0".
                If Not String.IsNullOrEmpty(ProfileEditor_DataGridView1.Rows(RowIndex).Cells(0).FormattedValue.ToString) Then
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(1).Value = "0"
                End If

            Case 3

                ' Replace option
                If String.IsNullOrEmpty(ProfileEditor_DataGridView1.Rows(RowIndex).Cells(5).FormattedValue.ToString) And ProfileEditor_DataGridView1.Rows(RowIndex).Cells(3).FormattedValue.ToString > Nothing Then
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(2).Value = "true"
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(4).Value = "false"

                    ' Replace Resize_By_Pixels_Height value with 1
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(8).Value = "1"


                    ' Replace Resize_By_Pixels_Width value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(9).Value = "0"

                    ' Replace ResizeByPercentage value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(11).Value = "0"

                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(6).Value = "false"
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(7).Value = Nothing

                    ' Replace Resize_By_Pixels value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(10).Value = "0"

                ElseIf ProfileEditor_DataGridView1.Rows(RowIndex).Cells(3).FormattedValue.ToString > Nothing And ProfileEditor_DataGridView1.Rows(RowIndex).Cells(5).FormattedValue.ToString > Nothing Then


                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(2).Value = "true"
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(4).Value = "true"

                    ' Replace Resize_By_Pixels_Height value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(8).Value = "0"

                    ' Replace Resize_By_Pixels_Width value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(9).Value = "0"

                    ' Replace ResizeByPercentage value with 1
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(11).Value = "1"


                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(6).Value = "false"
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(7).Value = Nothing

                    ' Replace Resize_By_Pixels value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(10).Value = "0"

                End If
            Case 5

                ' Replace Option
                If String.IsNullOrEmpty(ProfileEditor_DataGridView1.Rows(RowIndex).Cells(3).FormattedValue.ToString) And ProfileEditor_DataGridView1.Rows(RowIndex).Cells(5).FormattedValue.ToString > Nothing Then
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(4).Value = "true"
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(2).Value = "false"

                    ' Replace Resize_By_Pixels_Height value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(8).Value = "0"

                    ' Replace Resize_By_Pixels_Width value with 1
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(9).Value = "1"

                    ' Replace ResizeByPercentage value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(11).Value = "0"

                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(6).Value = "false"
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(7).Value = Nothing

                    ' Replace Resize_By_Pixels value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(10).Value = "0"


                ElseIf ProfileEditor_DataGridView1.Rows(RowIndex).Cells(3).FormattedValue.ToString > Nothing And ProfileEditor_DataGridView1.Rows(RowIndex).Cells(5).FormattedValue.ToString > Nothing Then

                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(2).Value = "true"
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(4).Value = "true"

                    ' Replace Resize_By_Pixels_Height value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(8).Value = "0"

                    ' Replace Resize_By_Pixels_Width value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(9).Value = "0"

                    ' Replace ResizeByPercentage value with 1
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(11).Value = "1"


                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(6).Value = "false"
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(7).Value = Nothing

                    ' Replace Resize_By_Pixels value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(10).Value = "0"


                End If

            Case 7
                ' Choosing a value in cell 7 sets flag cell 10 and clears cells 3 and 5, so the
                ' cell 7 mode and the text box modes never stay active together.
                If Not String.IsNullOrEmpty(ProfileEditor_DataGridView1.Rows(RowIndex).Cells(7).FormattedValue.ToString) Then
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(6).Value = "true"

                    ' Replace Resize_By_Pixels_Height value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(8).Value = "0"

                    ' Replace Resize_By_Pixels_Width value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(9).Value = "0"

                    ' Replace Resize_By_Pixels value with 1
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(10).Value = "1"

                    ' Replace ResizeByPercentage value with 0
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(11).Value = "0"

                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(4).Value = "false"
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(2).Value = "false"
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(3).Value = Nothing
                    ProfileEditor_DataGridView1.Rows(RowIndex).Cells(5).Value = Nothing
                End If


        End Select
    End Sub

    Public Sub CheckForCustomProfileXML()
        ' An existing file is never overwritten, so saved profiles survive. Only a missing file
        ' gets the empty template.
        If File.Exists(userprofilepathXML) Then Exit Sub

        ' Create a file
        If Not Directory.Exists(GetFolderPath(userprofilepathXML)) Then
            Directory.CreateDirectory(GetFolderPath(userprofilepathXML))
        End If

        ' The file holds only the inline schema and no Profile rows, so a DataSet reading it gets
        ' all twelve columns even before any profile exists. The element names here must match the
        ' headers that SaveCustomProfiles sets.
        Using XMLStreamWriter As New StreamWriter(userprofilepathXML, True)
            XMLStreamWriter.WriteLine("<?xml version=" & Chr(34) & "1.0" & Chr(34) & " standalone=" & Chr(34) & "yes" & Chr(34) & "?>")
            XMLStreamWriter.WriteLine("<PM_Profiles>")
            XMLStreamWriter.WriteLine("<xs:schema id=" & Chr(34) & "PM_Profiles" & Chr(34) & " xmlns=" & Chr(34) & Chr(34) & " xmlns:xs=" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & " xmlns:msdata=" & Chr(34) & "urn:schemas-microsoft-com:xml-msdata" & Chr(34) & ">")
            XMLStreamWriter.WriteLine("<xs:element name=" & Chr(34) & "PM_Profiles" & Chr(34) & " msdata:IsDataSet=" & Chr(34) & "true" & Chr(34) & " msdata:Locale=" & Chr(34) & "en-US" & Chr(34) & ">")
            XMLStreamWriter.WriteLine("<xs:complexType>")
            XMLStreamWriter.WriteLine("<xs:choice minOccurs=" & Chr(34) & "0" & Chr(34) & " maxOccurs=" & Chr(34) & "unbounded" & Chr(34) & ">")
            XMLStreamWriter.WriteLine("<xs:element name=" & Chr(34) & "Profile" & Chr(34) & ">")
            XMLStreamWriter.WriteLine("<xs:complexType>")
            XMLStreamWriter.WriteLine("<xs:sequence>")
            XMLStreamWriter.WriteLine("<xs:element name=" & Chr(34) & "Name" & Chr(34) & " type=" & Chr(34) & "xs:string" & Chr(34) & " minOccurs=" & Chr(34) & "0" & Chr(34) & " />")
            XMLStreamWriter.WriteLine("<xs:element name=" & Chr(34) & "ResizeNo" & Chr(34) & " type=" & Chr(34) & "xs:string" & Chr(34) & " minOccurs=" & Chr(34) & "0" & Chr(34) & " />")
            XMLStreamWriter.WriteLine("<xs:element name=" & Chr(34) & "TextBox5.Enabled" & Chr(34) & " type=" & Chr(34) & "xs:string" & Chr(34) & " minOccurs=" & Chr(34) & "0" & Chr(34) & " />")
            XMLStreamWriter.WriteLine("<xs:element name=" & Chr(34) & "TextBox5.Text" & Chr(34) & " type=" & Chr(34) & "xs:string" & Chr(34) & " minOccurs=" & Chr(34) & "0" & Chr(34) & " />")
            XMLStreamWriter.WriteLine("<xs:element name=" & Chr(34) & "TextBox6.Enabled" & Chr(34) & " type=" & Chr(34) & "xs:string" & Chr(34) & " minOccurs=" & Chr(34) & "0" & Chr(34) & " />")
            XMLStreamWriter.WriteLine("<xs:element name=" & Chr(34) & "TextBox6.Text" & Chr(34) & " type=" & Chr(34) & "xs:string" & Chr(34) & " minOccurs=" & Chr(34) & "0" & Chr(34) & " />")
            XMLStreamWriter.WriteLine("<xs:element name=" & Chr(34) & "ComboBox1.Enabled" & Chr(34) & " type=" & Chr(34) & "xs:string" & Chr(34) & " minOccurs=" & Chr(34) & "0" & Chr(34) & " />")
            XMLStreamWriter.WriteLine("<xs:element name=" & Chr(34) & "ComboBox1.Text" & Chr(34) & " type=" & Chr(34) & "xs:string" & Chr(34) & " minOccurs=" & Chr(34) & "0" & Chr(34) & " />")
            XMLStreamWriter.WriteLine("<xs:element name=" & Chr(34) & "ResizeByPixelsWidth" & Chr(34) & " type=" & Chr(34) & "xs:string" & Chr(34) & " minOccurs=" & Chr(34) & "0" & Chr(34) & " />")
            XMLStreamWriter.WriteLine("<xs:element name=" & Chr(34) & "ResizeByPixelsHeight" & Chr(34) & " type=" & Chr(34) & "xs:string" & Chr(34) & " minOccurs=" & Chr(34) & "0" & Chr(34) & " />")
            XMLStreamWriter.WriteLine("<xs:element name=" & Chr(34) & "ResizeByPercentage" & Chr(34) & " type=" & Chr(34) & "xs:string" & Chr(34) & " minOccurs=" & Chr(34) & "0" & Chr(34) & " />")
            XMLStreamWriter.WriteLine("<xs:element name=" & Chr(34) & "ResizeByPixels" & Chr(34) & " type=" & Chr(34) & "xs:string" & Chr(34) & " minOccurs=" & Chr(34) & "0" & Chr(34) & " />")
            XMLStreamWriter.WriteLine("</xs:sequence>")
            XMLStreamWriter.WriteLine("</xs:complexType>")
            XMLStreamWriter.WriteLine("</xs:element>")
            XMLStreamWriter.WriteLine("</xs:choice>")
            XMLStreamWriter.WriteLine("</xs:complexType>")
            XMLStreamWriter.WriteLine("</xs:element>")
            XMLStreamWriter.WriteLine("</xs:schema>")
            XMLStreamWriter.WriteLine("</PM_Profiles>")
        End Using

    End Sub

#Region "Checking For Apply / Remove Custom Settings From Image"

    Sub ApplyEffectsRotate()
        ' Apply Effect Settings
        If ApplyEffect_Greyscale = True Then
            ToGrayscale(img)
        End If

        If ApplyEffect_Negative = True Then
            ToNegative(img)
        End If

        If ApplyEffect_Sepia = True Then
            ToSepia(img)
        End If

        If ApplyEffect_Sharpen = True Then
            Sharpen(img)
        End If

        ' Apply Rotate Settings
        If ApplyRotation_90 = True Then
            img.RotateFlip(RotateFlipType.Rotate90FlipNone)
        End If

        If ApplyRotation_180 = True Then
            img.RotateFlip(RotateFlipType.Rotate180FlipNone)
        End If

        If ApplyRotation_270 = True Then
            img.RotateFlip(RotateFlipType.Rotate270FlipNone)
        End If

        ' Each flip is a pair of rotate-and-flip turns, since libgdiplus ignores a pure flip
        ' (RotateNoneFlipX, Rotate180FlipX) on a bitmap that was drawn on or copied.
        If ApplyFlip_H = True Then
            ' 90 then 270 with FlipX: a horizontal flip.
            img.RotateFlip(RotateFlipType.Rotate90FlipNone)
            img.RotateFlip(RotateFlipType.Rotate270FlipX)
        End If

        If ApplyFlip_V = True Then
            ' 90 then 90 with FlipX is Rotate180FlipX, the same transform as RotateNoneFlipY, a
            ' vertical flip.
            img.RotateFlip(RotateFlipType.Rotate90FlipNone)
            img.RotateFlip(RotateFlipType.Rotate90FlipX)
        End If
    End Sub

#End Region

    ' Hide SplitContainer2.Panel2 and SplitContainer4.Panel2
    Sub HideSplitContainerPanels()
        SplitContainer2.Panel2Collapsed = True
        SplitContainer4.Panel2Collapsed = True
    End Sub

    ' Could create custom color matrices and have another procedure do it for me but oh well easier to do it like this
    Sub ToGrayscale(b As Bitmap)
        ' Each output channel's weights sum to 0.3086 + 0.6094 + 0.082 = 1.0, so white stays
        ' white. Pure red at 255 becomes a grey of about 79.
        Dim cm As New ColorMatrix(New Single()() _
                {New [Single]() {0.3086F, 0.3086F, 0.3086F, 0, 0}, _
                 New [Single]() {0.6094F, 0.6094F, 0.6094F, 0, 0}, _
                 New [Single]() {0.082F, 0.082F, 0.082F, 0, 0}, _
                 New [Single]() {0, 0, 0, 1, 0}, _
                 New [Single]() {0, 0, 0, 0, 1}})

        ApplyColorMatrix(b, cm)
    End Sub

    ' Could create custom color matrices and have another procedure do it for me but oh well easier to do it like this
    Sub ToNegative(b As Bitmap)
        ' The fifth row adds 1 to each channel after it is negated, so a channel c on the 0..1
        ' scale becomes 1 - c; for example, 0.2 turns into 0.8. Alpha is kept.
        Dim cm As New ColorMatrix(New Single()() _
        {New [Single]() {-1, 0, 0, 0, 0}, _
            New [Single]() {0, -1, 0, 0, 0}, _
            New [Single]() {0, 0, -1, 0, 0},
            New [Single]() {0, 0, 0, 1, 0}, _
            New [Single]() {1, 1, 1, 0, 1}})

        ApplyColorMatrix(b, cm)
    End Sub

    ' Could create custom color matrices and have another procedure do it for me but oh well easier to do it like this
    Sub ToSepia(b As Bitmap)
        ' Output red sums to 0.33 + 0.6 + 0.3 = 1.23, green to 1.12 and blue to 0.98. White
        ' therefore turns warm, and bright inputs clip at full red. No offset is added.
        Dim cm As New ColorMatrix(New Single()() _
                    {New [Single]() {0.33F, 0.25F, 0.22F, 0, 0},
                    New [Single]() {0.6F, 0.55F, 0.5F, 0, 0},
                    New [Single]() {0.3F, 0.32F, 0.26F, 0, 0},
                    New [Single]() {0, 0, 0, 1, 0},
                    New [Single]() {0, 0, 0, 0, 0}})


        ApplyColorMatrix(b, cm)
    End Sub

    Sub SetBrightness(b As Bitmap, Brightness As Single)

        ' Brightness is added to each channel on a 0..1 scale, so 0.1 adds about 25 of 255, and
        ' negative values darken.
        Dim cm As New ColorMatrix(New Single()() _
                    {New [Single]() {1, 0, 0, 0, 0}, _
                     New [Single]() {0, 1, 0, 0, 0}, _
                     New [Single]() {0, 0, 1, 0, 0}, _
                     New [Single]() {0, 0, 0, 1, 0}, _
                     New [Single]() {Brightness, Brightness, Brightness, 0, 1}})

        ApplyColorMatrix(b, cm)

    End Sub

    Sub SetContrast(b As Bitmap, Contrast As Single)
        ' Each channel is multiplied by Contrast, scaling from black; for example, Contrast 1.2
        ' turns 100 into 120. The 0.001 row adds about a quarter of one level.
        Dim cm As New ColorMatrix(New Single()() _
                    {New [Single]() {Contrast, 0, 0, 0, 0}, _
                     New [Single]() {0, Contrast, 0, 0, 0}, _
                     New [Single]() {0, 0, Contrast, 0, 0}, _
                     New [Single]() {0, 0, 0, 1, 0}, _
                     New [Single]() {0.001F, 0.001F, 0.001F, 0, 1}})
        ApplyColorMatrix(b, cm)
    End Sub

    Sub ApplyColorMatrix(b As Bitmap, cm As ColorMatrix)
        ' The result is drawn back over b, so every matrix effect changes the caller's bitmap in
        ' place.
        ge = Graphics.FromImage(b)
        Dim ia As New ImageAttributes()

        '//ImageAttributes.SetColorMatrix expects a ColorMatrix
        '//This defines how much to adjust;each color (red,green,blue) and the
        '//transparency by (5x5 matrix) 
        '//$R_1, G_1, B_1, A_1, 1$
        '//$R_2, G_2, B_2, A_2, 1$
        '//$R_3, G_3, B_3, A_3, 1$
        '//$R_4, G_4, B_4, A_4, 1$
        '//$R_5, G_5, B_5, A_5, 1$
        '//Red, Green, Blue, Transparency, W

        ia.SetColorMatrix(cm)
        '//Draw a source image into an area of the same dimensions,
        '//applying the ImageAttributes to adjust the contrast
        ge.DrawImage(b, New Rectangle(0, 0, b.Width, b.Height), 0, 0, _
                    b.Width, b.Height, GraphicsUnit.Pixel, ia)
        ge.Save()
        ia.Dispose()
    End Sub

    Sub SafeImageConvolution(image As Bitmap, fmat As ConvMatrix)
        ' Factor is the divisor below, so zero would divide by zero. In that case the image is
        ' left untouched.
        If fmat.Factor = 0 Then Exit Sub

        Dim sumR As Integer
        Dim sumG As Integer
        Dim sumB As Integer
        Dim x As Integer
        Dim y As Integer
        Dim MidPoint As Integer

        ' Reads come from this copy, so pixels already written into image never feed into a
        ' neighbour's sum.
        Dim ParseImage As Bitmap = CType(image.Clone, Bitmap)
        Dim pixel As System.Drawing.Color

        MidPoint = fmat.Size \ 2

        ' A border MidPoint pixels wide is left unchanged. With Size 3, MidPoint is 1, so only
        ' rows 1 to Height-2 and columns 1 to Width-2 are processed.
        For i As Integer = MidPoint To ParseImage.Height - MidPoint - 1
            For j As Integer = MidPoint To ParseImage.Width - MidPoint - 1
                sumR = 0
                sumG = 0
                sumB = 0

                For x = 0 To fmat.Size - 1
                    For y = 0 To fmat.Size - 1
                        ' The first matrix index steps down rows and the second steps across
                        ' columns.
                        pixel = ParseImage.GetPixel((j + y) - MidPoint, (i + x) - MidPoint)

                        sumR += fmat.Matrix(x, y) * pixel.R
                        sumG += fmat.Matrix(x, y) * pixel.G
                        sumB += fmat.Matrix(x, y) * pixel.B
                    Next
                Next

                ' Each channel is divided by Factor, shifted by Offset and clamped to 0..255, so
                ' negative or overflowing sums saturate instead of wrapping.
                sumR = CInt(Math.Min(Math.Max(sumR / fmat.Factor + fmat.Offset, 0), 255))
                sumG = CInt(Math.Min(Math.Max(sumG / fmat.Factor + fmat.Offset, 0), 255))
                sumB = CInt(Math.Min(Math.Max(sumB / fmat.Factor + fmat.Offset, 0), 255))

                ' Color.FromArgb with three arguments sets alpha to 255, so processed pixels lose
                ' any transparency.
                image.SetPixel(j, i, Color.FromArgb(sumR, sumG, sumB))

            Next
        Next
        ParseImage.Dispose()
    End Sub

    Sub Sharpen(image As Bitmap)
        ' The weights sum to 11 - 4 x 2 = 3, so a flat area comes out at 3 / Factor times its
        ' value, plus Offset.
        Dim fmat As New ConvMatrix With {
            .Size = 3,
            .Matrix = {{0, -2, 0}, {-2, 11, -2}, {0, -2, 0}}
        }

        SafeImageConvolution(image, fmat)
    End Sub

    Sub DisplayPreviousSettingsOptions()
        ' The panel is enabled only when at least one previous setting is non-empty, and
        ' checkboxes for empty settings are disabled. This method only ever disables checkboxes,
        ' so an earlier disabled state is never undone here.
        If My.Settings.PreviousPaths > Nothing Or _
        My.Settings.PreviousProfile > Nothing Or _
        My.Settings.PreviousConversionSettings > Nothing Then

            If My.Settings.PreviousPaths = Nothing Then
                Previous_CheckBox1.Enabled = False
            End If
            If My.Settings.PreviousProfile = Nothing Then
                Previous_CheckBox2.Enabled = False
            End If

            If My.Settings.PreviousConversionSettings = Nothing Then
                Previous_CheckBox3.Enabled = False
            End If

            Previous_Panel1.Enabled = True
        End If
    End Sub

    Private Sub RetrieveOutputFormats()
        ' Formats_ComboBox7 holds RAW, which falls between ComboBox3 and ComboBox4 in this list.
        Formats_ComboBox1.Text = My.Settings.Output_DDS
        Formats_ComboBox2.Text = My.Settings.Output_PCX
        Formats_ComboBox3.Text = My.Settings.Output_PSD
        Formats_ComboBox7.Text = My.Settings.Output_RAW
        Formats_ComboBox4.Text = My.Settings.Output_TARGA
        Formats_ComboBox5.Text = My.Settings.Output_WBMP
        Formats_ComboBox6.Text = My.Settings.Output_WMF
    End Sub

    ' Activate TextBox onCellEdit and set Control value
    Private Sub tx_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Column 0 (Name) accepts any key; every other column accepts only numeric characters and
        ' Backspace. Char.IsNumber also passes non-ASCII numerals.
        If ProfileEditor_DataGridView1.CurrentCell.ColumnIndex <> 0 AndAlso Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    ' Notes: Cannot change Column names after Xml Schema was created.
    Private Sub SaveCustomProfiles()
        ' Button6_Click has already ended the edit and unbound the grid, so only the table is
        ' written.
        ' WriteSchema keeps the schema inline, which is the same layout CheckForCustomProfileXML
        ' creates.
        CustomDS_Values.WriteXml(userprofilepathXML, XmlWriteMode.WriteSchema)


    End Sub

    Public Sub LoadImageFromUrl(ByRef url As String, pb As PictureBox)
        ' Any failure, from a bad address to data that is not an image, clears the picture box
        ' instead of raising an error.
        Try
            Dim webImage As Image
            Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            ' The image is read from a copy of the body, as GDI+ needs its stream for the image's
            ' life and the response is closed, also when reading fails.
            Dim data As New MemoryStream
            Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                response.GetResponseStream().CopyTo(data)
            End Using
            webImage = Image.FromStream(data)
            pb.SizeMode = PictureBoxSizeMode.StretchImage
            pb.Image = webImage
        Catch ex As Exception
            pb.Image = Nothing
        End Try
    End Sub

    Function CurrentBuildVer()
        Dim dVersion As String

        ' FileVersion is Nothing when the executable carries no version resource.
        Dim fvi = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
        dVersion = fvi.FileVersion

        Return dVersion

    End Function

    ' Checks for duplicate files and removes duplicates, please input the file array to clean
    Sub RemoveDuplicates(items() As String)
        Dim i As Integer
        ' A Nothing array leaves FileListArray as it was.
        If items Is Nothing Then Return
        Dim noDups As New ArrayList
        ' Entries are trimmed and compared case-sensitively, and first occurrences are kept in
        ' order. So " a.jpg" and "a.jpg" merge, but "A.jpg" and "a.jpg" do not. Each Contains call
        ' is a linear search, making the method quadratic in the number of files.
        For i = 0 To items.Length - 1
            If Not noDups.Contains(items(i).Trim) Then
                noDups.Add(items(i).Trim)
            End If
        Next i

        ' The result goes to FileListArray, not back into items. An empty input gives ReDim with
        ' an upper bound of -1, which produces an empty array.
        ReDim FileListArray(noDups.Count - 1)
        noDups.CopyTo(FileListArray)
        noDups.Clear()
    End Sub


End Class
