' Stand-in for the product's programs, which can't be had here: every .exe that the setup
' installs is this program. When run it appends its own file name and arguments to standin.log
' beside itself, so that a start after install can be seen.
Module StandIn
    Sub Main(ByVal args As String())
        ' Mono takes a started path that begins with a backslash as relative to the current folder,
        ' so the path is read as given to mono, with the backslashes as separators.
        Dim started As String = IO.File.ReadAllText("/proc/self/cmdline").Split(ChrW(0))(1)
        Dim exe As String = IO.Path.GetFullPath(started.Replace("\"c, "/"c))
        IO.File.AppendAllText(IO.Path.Combine(IO.Path.GetDirectoryName(exe), "standin.log"),
                              IO.Path.GetFileName(exe) & " " & String.Join(" ", args) & vbCrLf)
    End Sub
End Module
