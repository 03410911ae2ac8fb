' Stand-in for the product's programs, which can't be had here: every .exe that the setup
' installs is this program. When run it appends its own file name and arguments to standin.log
' beside itself, so that a start after install can be seen.
Module StandIn
    Sub Main(ByVal args As String())
        Dim exe As String = System.Reflection.Assembly.GetExecutingAssembly().Location
        IO.File.AppendAllText(IO.Path.Combine(IO.Path.GetDirectoryName(exe), "standin.log"),
                              IO.Path.GetFileName(exe) & " " & String.Join(" ", args) & vbCrLf)
    End Sub
End Module
