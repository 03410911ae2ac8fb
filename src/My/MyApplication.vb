Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' Makes a new setup window the form the application starts with.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.AlviVio.installer
        End Sub
    End Class
End Namespace
