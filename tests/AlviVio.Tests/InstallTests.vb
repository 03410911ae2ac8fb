Imports Microsoft.Win32

Public Class InstallTests
    Inherits SetupTest

    ''' <summary>
    ''' These are the executables that a default install must write. The initial scan is among them
    ''' because Install leaves CheckBox3 at its default, which is checked.
    ''' </summary>
    Private Shared ReadOnly Programs As String() = {"Telvevik Personal Guard", "xvirusstart", "xvirusupdate", "Unin",
        "The Passguard", "The padlock", "startup", "shellfolder", "shellfile", "initialscan"}

    <Fact>
    Public Sub FreshInstallWritesTheProductAndItsUninstallEntry()
        Dim folder = NewFolder()
        ' German is chosen so that the saved language name and a translated string can both be
        ' checked.
        Dim form = Install(folder, Sub(f) f.ComboBox1.SelectedItem = "German (Deutsch)")
        For Each program In Programs
            Assert.True(IO.File.Exists(folder & "/" & program & ".exe"), program)
        Next
        Assert.True(IO.Directory.Exists(folder & "/logs"))
        ' One language file is expected for each of the 18 entries in the language list.
        Assert.Equal(18, IO.Directory.GetFiles(folder & "/language", "*.lng").Length)
        Assert.Contains("Label4=Installieren", IO.File.ReadAllText(folder & "/language/German (Deutsch).lng"))
        Assert.Equal("", IO.File.ReadAllText(folder & "/quarantine/quarantinedata.txt"))
        Assert.StartsWith("Placeholder for heurlist.db", IO.File.ReadAllText(folder & "/heurlist.db"))
        Assert.StartsWith("Placeholder for whitelist.db", IO.File.ReadAllText(folder & "/whitelist.db"))
        Assert.Equal("German (Deutsch)", IO.File.ReadAllText(folder & "/lng"))
        ' On a fresh install the "updated" marker is absent. The upgrade test below shows when it
        ' is written.
        Assert.False(IO.File.Exists(folder & "/updated"))

        ' The registry here is the store that SetupTest's shared constructor points Mono at
        ' through MONO_REGISTRY_PATH. Its Uninstall key is created beforehand so that the setup
        ' can add a subkey under it.
        Dim entry = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\Telvevik Personal Guard")
        Assert.Equal("Telvevik Personal Guard", entry.GetValue("DisplayName"))
        Assert.Equal("5.4.0.0", entry.GetValue("DisplayVersion"))
        ' Both values join the folder with a backslash. The icon value adds ",0", which selects
        ' the first icon in the file.
        Assert.Equal(folder & "\Unin.exe", entry.GetValue("UninstallString"))
        Assert.Equal(folder & "\Unin.exe,0", entry.GetValue("DisplayIcon"))
        Assert.Equal("Zenbetec", entry.GetValue("Publisher"))
        ' After a finished install the window is no longer visible.
        Assert.False(form.Visible)
        IO.Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub UncheckedInitialScanIsNotInstalled()
        Dim folder = NewFolder()
        ' With CheckBox3 cleared, the main program is still written but the initial scan is left
        ' out.
        Install(folder, Sub(f) f.CheckBox3.Checked = False)
        Assert.True(IO.File.Exists(folder & "/Telvevik Personal Guard.exe"))
        Assert.False(IO.File.Exists(folder & "/initialscan.exe"))
        IO.Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub ProductStartsAfterInstallation()
        Dim folder = NewFolder()
        Install(folder, Sub(f) f.CheckBox4.Checked = True)
        Assert.Equal("Telvevik Personal Guard.exe " & vbCrLf, WaitForText(folder & "/standin.log"))
        IO.Directory.Delete(folder, True)
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub UpgradeKeepsDataAndMarksANewVersion(ByVal sameVersion As Boolean)
        Dim folder = NewFolder()
        IO.Directory.CreateDirectory(folder & "/language")
        IO.Directory.CreateDirectory(folder & "/quarantine")
        ' With sameVersion, the existing exe holds exactly the embedded resource's bytes.
        ' Otherwise the test assembly is copied in to act as a different build.
        If sameVersion Then
            IO.File.WriteAllBytes(folder & "/Telvevik Personal Guard.exe", Global.AlviVio.My.Resources.Telvevik_Personal_Guard)
        Else
            IO.File.Copy(GetType(InstallTests).Assembly.Location, folder & "/Telvevik Personal Guard.exe")
        End If
        ' The data files get known old contents, so any overwrite would show.
        IO.File.WriteAllText(folder & "/heurlist.db", "old heuristics")
        IO.File.WriteAllText(folder & "/whitelist.db", "old whitelist")
        IO.File.WriteAllText(folder & "/quarantine/quarantinedata.txt", "old record")
        IO.File.WriteAllText(folder & "/language/Old.lng", "")

        Install(folder)
        Assert.Equal("old heuristics", IO.File.ReadAllText(folder & "/heurlist.db"))
        Assert.Equal("old whitelist", IO.File.ReadAllText(folder & "/whitelist.db"))
        Assert.Equal("old record", IO.File.ReadAllText(folder & "/quarantine/quarantinedata.txt"))
        ' The stale language file is gone and the folder again holds exactly 18 files, so the
        ' language folder is replaced rather than merged.
        Assert.False(IO.File.Exists(folder & "/language/Old.lng"))
        Assert.Equal(18, IO.Directory.GetFiles(folder & "/language", "*.lng").Length)
        ' In both cases the exe ends up as the resource's bytes.
        Assert.Equal(Global.AlviVio.My.Resources.Telvevik_Personal_Guard, IO.File.ReadAllBytes(folder & "/Telvevik Personal Guard.exe"))
        ' The marker is created only when the old exe differed. For example, sameVersion True
        ' gives Not True = False, so no marker is expected.
        Assert.Equal(Not sameVersion, IO.File.Exists(folder & "/updated"))
        IO.Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub SilentUpdateInstallsIntoItsOwnFolderAndStartsTheProduct()
        Dim folder = NewFolder()
        IO.Directory.CreateDirectory(folder)
        Dim setup = AppDomain.CurrentDomain.BaseDirectory
        For Each file In IO.Directory.GetFiles(setup, "AlviVio.exe").Concat(IO.Directory.GetFiles(setup, "System.*.dll"))
            IO.File.Copy(file, IO.Path.Combine(folder, IO.Path.GetFileName(file)))
        Next
        Dim desktopShortcut = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "/Telvevik.lnk"
        ' The shortcut is removed first, so its absence afterwards shows that the silent update
        ' made none.
        IO.File.Delete(desktopShortcut)

        Using run = Process.Start(New ProcessStartInfo("mono", """" & folder & "/AlviVio.exe"" -silentupdate") With {.UseShellExecute = False})
            ' The process must exit by itself within 60 seconds, or the test fails.
            Assert.True(run.WaitForExit(60000))
        End Using
        Assert.True(IO.File.Exists(folder & "/Unin.exe"))
        Assert.True(IO.File.Exists(folder & "/heurlist.db"))
        ' No initial scan is written, unlike a default interactive install.
        Assert.False(IO.File.Exists(folder & "/initialscan.exe"))
        Assert.False(IO.File.Exists(desktopShortcut))
        ' Mono raises Load again when ShowInTaskbar recreates the window, so the update runs twice.
        Assert.StartsWith("Telvevik Personal Guard.exe " & vbCrLf, WaitForText(folder & "/standin.log"))
        IO.Directory.Delete(folder, True)
    End Sub
End Class
