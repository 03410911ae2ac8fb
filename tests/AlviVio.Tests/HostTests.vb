''' <summary>
''' Checks the setup's work that lands outside the install folder: shortcut files on the desktop and
''' in the Start menu, and removal of an old scheduled startup task. Each test installs into a fresh
''' temporary folder through Install and deletes that folder at the end.
''' </summary>
Public Class HostTests
    Inherits SetupTest

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub CheckedBoxesCreateShortcutsToTheProduct(ByVal checked As Boolean)
        ' Both paths are deleted before the install so that a file left by an earlier run can't
        ' pass the unchecked case, and they are deleted again afterwards.
        Dim shortcuts = {Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Telvevik.lnk",
                         Environment.GetFolderPath(Environment.SpecialFolder.StartMenu) & "\Telvevik.lnk"}
        Array.ForEach(shortcuts, AddressOf IO.File.Delete)
        Dim folder = NewFolder()
        Install(folder, Sub(f)
                            f.CheckBox1.Checked = checked
                            f.CheckBox2.Checked = checked
                        End Sub)
        For Each shortcut In shortcuts
            Assert.Equal(checked, IO.File.Exists(shortcut))
            ' The shortcut stub's Save writes "TargetPath=", the target and a CRLF, so the file's
            ' text shows where the shortcut points.
            If checked Then Assert.Equal("TargetPath=" & folder & "\Telvevik Personal Guard.exe" & vbCrLf, IO.File.ReadAllText(shortcut))
        Next
        Array.ForEach(shortcuts, AddressOf IO.File.Delete)
        IO.Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub OldStartupTaskIsDeletedWithItsMarker()
        ' The marker sits at the root of the drive that holds the running program.
        Dim marker = IO.Path.GetPathRoot(Application.StartupPath) & "startup.xml"
        Dim log = IO.Path.Combine(Temp, "SchTasks.log")
        IO.File.Delete(log)
        IO.File.WriteAllText(marker, "")
        Dim folder = NewFolder()
        Install(folder)
        Assert.False(IO.File.Exists(marker))
        ' A separate process writes this log, so WaitForText polls for it. The expected text is
        ' the delete command for the old task, ending in a bare LF.
        Assert.Equal("/Delete /TN Telvevik startup /F" & vbLf, WaitForText(log))
        IO.Directory.Delete(folder, True)
    End Sub
End Class
