' Stand-in for the Windows Script Host shell object, which can't be made here: there is no COM,
' so CreateObject("WScript.Shell") makes this class of the program by its ProgId. Only the
' members that the setup calls are here.
<Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WScriptShell
    Public Function CreateShortcut(ByVal path As String) As WScriptShortcut
        Return New WScriptShortcut(path)
    End Function
End Class

''' <summary>
''' A shortcut file at a path; Save writes it, recording its target.
''' </summary>
Public Class WScriptShortcut
    Private ReadOnly path As String
    Public Property TargetPath As String

    Public Sub New(ByVal path As String)
        Me.path = path
    End Sub

    Public Sub Save()
        IO.File.WriteAllText(path, "TargetPath=" & TargetPath & vbCrLf)
    End Sub
End Class
