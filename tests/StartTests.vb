' Jobs 1, 2, 5, 6 and 15: the start, the tabs, the resize profiles, the profile editor and the
' About links.
Public Class StartTests
    Inherits AppTest

    <Fact>
    Public Sub StartOpensTheConvertTabWithUkTextsAndProfiles()
        Dim main As CymeVel.PM_Main = StartMain()
        Assert.True(main.Visible)
        Assert.True(main.Panel1.Visible)
        Assert.False(main.Panel5.Visible)
        Assert.Equal("Resize", main.ButtonTab1.Text)
        Assert.Equal("Convert", main.Button5.Text)
        Assert.Equal("UK", main.ComboBox4.SelectedItem)
        ' Nineteen languages are offered, and UK is chosen on a fresh start.
        Assert.Equal(19, main.ComboBox4.Items.Count)
        Assert.Equal("No resize", main.ComboBox3.Items(0))
        Assert.Contains("(*) Web :: 800x600", main.ComboBox3.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub AboutLinksAndTheErrorLogGoToTheDesktopsOpener()
        ' A stand-in xdg-open, first on PATH, logs what it is given.
        Dim log As String = Path.Combine(Root, "opened.log")
        ' The script appends its first argument as one line to opened.log.
        File.WriteAllText(Path.Combine(Root, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & log & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(Root, "xdg-open")).WaitForExit()
        ' With Root first on PATH, this script is found before any system xdg-open.
        Environment.SetEnvironmentVariable("PATH", Root & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim main As CymeVel.PM_Main = StartMain()
        Dim clicked As Control() = {main.About_Label2, main.About_Label3, main.About_Label4, main.PictureBox23, main.PictureBox32, main.PictureBox22}
        ' Each opener runs as its own process, so after each click the loop waits up to 100 x 50
        ' ms for the log to reach i lines. This also keeps the lines in click order.
        For i As Integer = 1 To clicked.Length
            Raise(clicked(i - 1), "OnClick", EventArgs.Empty)
            For wait As Integer = 1 To 100
                If File.Exists(log) AndAlso File.ReadAllLines(log).Length = i Then Exit For
                Threading.Thread.Sleep(50)
            Next
        Next

        Dim opened As String() = File.ReadAllLines(log)
        ' The three About labels open their own text, the two pictures open web addresses, and
        ' PictureBox22 opens the error log in the program folder.
        Assert.Equal({main.About_Label2.Text, main.About_Label3.Text, main.About_Label4.Text}, opened.Take(3))
        Assert.StartsWith("https://www.paypal.com/", opened(3))
        Assert.StartsWith("http://www.justhost.com/", opened(4))
        Assert.Equal(Path.Combine(Application.StartupPath, "errorlog.html"), opened(5))
    End Sub

    <Fact>
    Public Sub TabsSwitchPanels()
        Dim main As CymeVel.PM_Main = StartMain()
        main.ButtonTab2.PerformClick()
        Assert.True(main.Panel2.Visible)
        Assert.False(main.Panel1.Visible)
        main.ButtonTab3.PerformClick()
        Assert.True(main.Panel3.Visible)
        ' The Formats tab starts on PNG, the format the WMF test's output gets.
        Assert.Equal("PNG", main.Formats_ComboBox4.Text)
        main.ButtonTab1.PerformClick()
        Assert.True(main.Panel1.Visible)
        Assert.False(main.Panel3.Visible)
    End Sub

    <Fact>
    Public Sub ProfileChoiceSetsResizeModeAndFields()
        Dim main As CymeVel.PM_Main = StartMain()
        main.ComboBox3.SelectedItem = "(*) Web :: 800x600"
        ' Each profile sets one resize mode to 1 and the one set before it to 0, as the pairs of
        ' asserts show.
        Assert.Equal(1, main.ResizeByPixels)
        Assert.Equal("800", main.TextBox5.Text)
        Assert.Equal("600", main.TextBox6.Text)

        main.ComboBox3.SelectedItem = "(*) Quarter size :: 25%"
        Assert.Equal(1, main.ResizeByPercentage)
        Assert.Equal(0, main.ResizeByPixels)
        Assert.Equal("25", main.ComboBox1.Text)
        ' The percentage box is enabled in percentage mode.
        Assert.True(main.ComboBox1.Enabled)

        main.ComboBox3.SelectedItem = "Resize to width"
        Assert.Equal(1, main.ResizeByPixelsWidth)
        ' Width-only mode leaves the height box disabled.
        Assert.True(main.TextBox5.Enabled)
        Assert.False(main.TextBox6.Enabled)

        main.ComboBox3.SelectedItem = "No resize"
        Assert.Equal(1, main.ResizeNo)
        Assert.Equal(0, main.ResizeByPixelsWidth)
    End Sub

    <Fact>
    Public Sub ProfileEditorSavesTypedProfilesDeletesOneAndOpensAgain()
        Dim main As CymeVel.PM_Main = StartMain()
        Dim grid As DataGridView = main.ProfileEditor_DataGridView1
        main.Button2.PerformClick()
        ' Two profiles typed into the grid's last row with the keys: Tab and Shift+Tab between
        ' cells, and Enter after each, which begins an edit in the blank row below.
        TypeCell(grid, grid.Rows.Count - 1, 0, "Wide")
        Press(grid, Keys.Tab)
        grid.EditingControl.Text = "800"
        ' Enter commits Wide. Shift+Tab then steps back to column 0 of the next row for Half, and
        ' three Tabs reach column 3, which gets 50.
        Press(grid, Keys.Enter)
        Press(grid, Keys.Shift Or Keys.Tab)
        grid.EditingControl.Text = "Half"
        For i As Integer = 1 To 3
            Press(grid, Keys.Tab)
        Next
        grid.EditingControl.Text = "50"
        Press(grid, Keys.Enter)
        ' Button6 saves the grid, after which ComboBox3 offers both profiles.
        main.Button6.PerformClick()

        Assert.Equal({"Wide", "Half"}, Profiles(main))
        main.ComboBox3.SelectedItem = "Wide"
        ' A profile with only column 1 filled resizes to width, and one with only column 3 filled
        ' resizes by percentage.
        Assert.Equal(1, main.ResizeByPixelsWidth)
        Assert.Equal("800", main.TextBox5.Text)
        main.ComboBox3.SelectedItem = "Half"
        Assert.Equal(1, main.ResizeByPercentage)
        Assert.Equal("50", main.ComboBox1.Text)

        main.Button2.PerformClick()
        ' Half's cell is current, and Wide is picked by a click on its row header.
        grid.CurrentCell = grid(0, 1)
        ' An X of 5 falls in the row header and the Y in the middle of row 0, so the click selects
        ' Wide's row although Half holds the current cell.
        Dim header As New MouseEventArgs(MouseButtons.Left, 1, 5, grid.ColumnHeadersHeight + grid.Rows(0).Height \ 2, 0)
        Raise(grid, "OnMouseDown", header)
        Raise(grid, "OnMouseUp", header)
        ' Button1 removes the selected row, which must be Wide and not the row of the current
        ' cell. The profiles are then saved and the editor reopened.
        main.Button1.PerformClick()
        main.Button6.PerformClick()
        main.Button2.PerformClick()
        main.Button7.PerformClick()
        ' Only Half remains in the file, and Wide is gone from the profile list.
        Assert.Equal({"Half"}, Profiles(main))
        Assert.DoesNotContain("Wide", main.ComboBox3.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub ClosingWithPictureBox2SavesTheSettings()
        ' Runs the program as its start does, and clicks PictureBox2 once the window is up.
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   ' The timer can fire before the window opens, so it returns
                                   ' until a form exists and then stops, which makes the clicks
                                   ' happen once.
                                   If Application.OpenForms.Count = 0 Then Return
                                   t.Stop()
                                   Dim main As CymeVel.PM_Main = CymeVel.My.MyProject.Forms.PM_Main
                                   main.UpdateForm_CheckBox1.Checked = True
                                   Raise(main.PictureBox2, "OnClick", EventArgs.Empty)
                               End Sub
            t.Start()
            ' Application.Run starts the program as its normal start does, and it returns only
            ' once the PictureBox2 click has closed the window.
            CymeVel.My.MyProject.Application.Run({})
        End Using
        ' Reload rereads the saved settings, so the asserted UseProxy value is the one the close
        ' wrote out after UpdateForm_CheckBox1 was checked, not the one in memory.
        CymeVel.My.MySettings.Default.Reload()
        Assert.Equal(1, CymeVel.My.MySettings.Default.UseProxy)
    End Sub

    <Fact>
    Public Sub ProfileEditorTakesOnlyDigitsInTheSizeColumns()
        Dim main As CymeVel.PM_Main = StartMain()
        Dim grid As DataGridView = main.ProfileEditor_DataGridView1
        main.Button2.PerformClick()
        ' Column 0 is the name column and takes a letter; in columns 3, 5 and 7 the key press is
        ' marked handled, which refuses it.
        For Each column As Integer In {0, 3, 5, 7}
            TypeCell(grid, 0, column, "")
            Dim key As New KeyPressEventArgs("b"c)
            Raise(grid.EditingControl, "OnKeyPress", key)
            Assert.Equal(column <> 0, key.Handled)
        Next
    End Sub

    ' Enters a cell of the grid and types into it; entering the next cell leaves it.
    Private Shared Sub TypeCell(grid As DataGridView, row As Integer, column As Integer, value As String)
        grid.CurrentCell = grid(column, row)
        ' BeginEdit(True) selects the cell's whole text, and EditingControl exists only once
        ' editing has begun.
        grid.BeginEdit(True)
        grid.EditingControl.Text = value
    End Sub

    ' Presses a key in the grid, as its editing box hands Tab and Enter on to it.
    Private Shared Sub Press(grid As DataGridView, key As Keys)
        ' The key goes to the grid's own OnKeyDown, not to the editing box.
        Raise(grid, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ' The names of the profiles in CustomProfiles.xml, after checking that each holds its values.
    Private Shared Function Profiles(main As CymeVel.PM_Main) As String()
        Dim saved As IEnumerable(Of Xml.Linq.XElement) = Xml.Linq.XElement.Load(main.userprofilepathXML).Elements("Profile")
        ' Each saved profile must hold at least 10 child elements, so a row saved with blanks
        ' still writes every field.
        Assert.All(saved, Sub(p) Assert.True(p.Elements().Count() >= 10))
        ' CStr of a missing Name element gives Nothing, which then fails the name comparison.
        Return saved.Select(Function(p) CStr(p.Element("Name"))).ToArray()
    End Function
End Class
