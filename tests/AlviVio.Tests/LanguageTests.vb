Imports System.Reflection

Public Class LanguageTests
    Inherits SetupTest

    <Theory>
    <InlineData("de-DE", "German (Deutsch)", "Installieren")>
    <InlineData("hr-HR", "Bosnian (bosanski)", "Instaliraj")>
    <InlineData("ja-JP", "English", "Install")>
    Public Sub AutodetectPicksTheCulturesLanguage(ByVal culture As String, ByVal item As String, ByVal install As String)
        ' This runs after the base constructor sets en-US, so the form opens under the culture
        ' given here.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(culture)
        Dim form = Open()
        Assert.Equal(item, form.ComboBox1.SelectedItem)
        Assert.Equal(install, form.Label4.Text)
        Assert.Contains("5.4.0.0", form.Label2.Text)
        form.Close()
    End Sub

    <Theory>
    <InlineData("lng", "Polish (polski)", "Polish (polski)")>
    <InlineData("currentlng.dat", "Turkish (Türkçe)", "Turkish (Türkçe)")>
    <InlineData("lng", "Klingon", "English")>
    Public Sub ExistingInstallRestoresItsLanguage(ByVal file As String, ByVal saved As String, ByVal item As String)
        ' The default folder is used because the form checks that folder when it opens. Finally
        ' removes it so that later tests see no install there.
        Dim folder = DefaultFolder
        IO.Directory.CreateDirectory(folder)
        Try
            IO.File.WriteAllText(folder & "\Telvevik Personal Guard.exe", "")
            IO.File.WriteAllText(folder & "\" & file, saved)
            Dim form = Open()
            Assert.Equal(item, form.ComboBox1.SelectedItem)
            Assert.False(form.CheckBox3.Checked)
            form.Close()
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub PickingALanguageRewritesTextsAndPlacement()
        Dim form = Open()
        form.ComboBox1.SelectedItem = "French (Français)"
        Assert.Equal("Installer", form.Label4.Text)
        ' Picking a language applies its placement section as well as its texts, here moving the
        ' install label.
        Assert.Equal(New Point(326, 183), form.Label4.Location)
        Assert.Equal("Créer un raccourci" & vbNewLine & "sur le bureau", form.CheckBox1.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub LanguageLinesWithoutEqualsSignAreSkipped()
        Dim form = Open()
        ' The lngfile field is set by reflection to text in which "Label1" and "Label4" have no
        ' "=". Those lines must be skipped, and the lines after them must still apply:
        ' "Label3=Shown" sets a text, and "1,2" under the placement section becomes Point(1, 2).
        GetType(installer).GetField("lngfile", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form,
            "[installer]" & vbCrLf & "Label1" & vbCrLf & "Label3=Shown" & vbCrLf & "[installer_placement]" & vbCrLf & "Label4" & vbCrLf & "Label4=1,2" & vbCrLf)
        form.loadlng()
        Assert.Equal("Shown", form.Label3.Text)
        Assert.Equal(New Point(1, 2), form.Label4.Location)
        form.Close()
    End Sub
End Class
