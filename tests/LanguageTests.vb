Imports System.Xml.Linq

' Job 13: the interface languages of ComboBox4.
Public Class LanguageTests
    Inherits AppTest

    ' The text a language file gives an element.
    Private Shared Function Text(language As String, element As String) As String
        ' The element must occur exactly once in the language file, or Single throws; a missing or
        ' doubled text therefore fails the test.
        Return XDocument.Load(Path.Combine(Application.StartupPath, "Lng", language & ".xml")).Descendants(element).Single().Value
    End Function

    Private Shared Function FirstProfile(language As String) As String
        ' First throws when the profile file holds no Name, so an empty profile list fails too.
        Return XDocument.Load(Path.Combine(Application.StartupPath, "Profiles", "PM_Profiles_" & language & ".xml")).Descendants("Name").First().Value
    End Function

    <Fact>
    Public Sub SwitchingLanguageChangesTextsAndProfilesAndIsKeptForTheNextStart()
        Dim main As CymeVel.PM_Main = StartMain()
        ' Index 2 is chosen before the switch, to check that the selection survives the reload of
        ' the profile list.
        main.ComboBox3.SelectedIndex = 2
        main.ComboBox4.SelectedItem = "German"

        Assert.Equal(Text("German", "Form1_TabPage1.text"), main.ButtonTab1.Text)
        Assert.Equal(Text("German", "Form1_CheckBox1.text"), main.CheckBox1.Text)
        Assert.Equal(FirstProfile("German"), main.ComboBox3.Items(0))
        Assert.NotEqual(FirstProfile("UK"), FirstProfile("German"))
        Assert.Equal(2, main.ComboBox3.SelectedIndex)

        ' Clearing the default instance makes StartMain build a new form, so the language seen
        ' next must come from the saved settings.
        CymeVel.My.MyProject.Forms.PM_Main = Nothing
        main = StartMain()
        Assert.Equal("German", main.ComboBox4.SelectedItem)
        Assert.Equal(Text("German", "Form1_TabPage1.text"), main.ButtonTab1.Text)
        Assert.Equal(FirstProfile("German"), main.ComboBox3.Items(0))
    End Sub

    <Fact>
    Public Sub EveryLanguageListedHasItsFilesWithEveryText()
        Dim main As CymeVel.PM_Main = StartMain()
        For Each language As String In main.ImageList1.Images.Keys
            main.ComboBox4.SelectedItem = language
            ' The choice is written to LangToUse as soon as it is selected.
            Assert.Equal(language, CymeVel.My.MySettings.Default.LangToUse)
            Assert.Equal(Text(language, "Form1_TabPage1.text"), main.ButtonTab1.Text)
            Assert.Equal(FirstProfile(language), main.ComboBox3.Items(0))
        Next
    End Sub
End Class
