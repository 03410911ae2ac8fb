Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the start script gives the setup: a registry store in which HKLM's Uninstall key exists,
''' stubs/ at the end of PATH and a Desktop folder. Also opens forms and raises their events as
''' a user's input would.
''' </summary>
Public MustInherit Class SetupTest
    Protected Shared ReadOnly Temp As String = IO.Path.GetTempPath()

    Shared Sub New()
        Dim store = IO.Path.Combine(Temp, "telvevik-test-registry")
        If IO.Directory.Exists(store) Then IO.Directory.Delete(store, True)
        IO.Directory.CreateDirectory(IO.Path.Combine(store, "LocalMachine/software/microsoft/windows/currentversion/uninstall"))
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", store)
        Dim stubs = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs"))
        Environment.SetEnvironmentVariable("PATH", Environment.GetEnvironmentVariable("PATH") & ":" & stubs)
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
    End Sub

    Protected Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
    End Sub

    ''' <summary>The setup window, opened as the program opens it.</summary>
    Protected Shared Function Open() As installer
        Dim form As New installer()
        form.Show()
        Return form
    End Function

    ''' <summary>Raises a control event (OnClick, OnMouseEnter, ...) as input would.</summary>
    Protected Shared Sub Raise(ByVal control As Control, ByVal handler As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {e})
    End Sub

    ''' <summary>The folder that the setup offers at first.</summary>
    Protected Shared ReadOnly DefaultFolder As String = Environment.GetFolderPath(If(Environment.Is64BitOperatingSystem,
        Environment.SpecialFolder.ProgramFilesX86, Environment.SpecialFolder.ProgramFiles)) & "\Telvevik Personal Guard"

    Protected Shared Function NewFolder() As String
        Return IO.Path.Combine(Temp, "telvevik-test-" & Guid.NewGuid().ToString("N"))
    End Function

    ''' <summary>
    ''' Opens the setup, types the folder and clicks Install. The shortcut and start boxes, whose
    ''' work lands outside the folder, are unchecked unless the options check them again.
    ''' </summary>
    Protected Shared Function Install(ByVal folder As String, Optional ByVal options As Action(Of installer) = Nothing) As installer
        Dim form = Open()
        form.TextBox1.Text = folder
        form.CheckBox1.Checked = False
        form.CheckBox2.Checked = False
        form.CheckBox4.Checked = False
        If options IsNot Nothing Then options(form)
        Raise(form.Label4, "OnClick", EventArgs.Empty)
        Return form
    End Function

    ''' <summary>Waits up to ten seconds for a file that another process writes.</summary>
    Protected Shared Function WaitForText(ByVal path As String) As String
        For i = 1 To 100
            If IO.File.Exists(path) AndAlso IO.File.ReadAllText(path) <> "" Then Return IO.File.ReadAllText(path)
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function
End Class
