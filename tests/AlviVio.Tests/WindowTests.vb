Imports System.Reflection

Public Class WindowTests
    Inherits SetupTest

    <Fact>
    Public Sub ProgramStartsWithTheSetupWindow()
        ' MyApplication and its OnCreateMainForm are not public, so both are reached by
        ' reflection. MainForm is then read back to see which form the program would show.
        Dim appType = GetType(installer).Assembly.GetType("AlviVio.My.MyApplication")
        Dim app = Activator.CreateInstance(appType, True)
        appType.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim form = CType(appType.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).GetValue(app), Form)
        Assert.IsType(Of installer)(form)
        form.Show()
        Dim setup = CType(form, installer)

        Assert.Equal(FormBorderStyle.None, setup.FormBorderStyle)
        Assert.Equal("Telvevik Personal Guard 5.4.0.0 Setup", setup.Label2.Text)
        Assert.Equal(18, setup.ComboBox1.Items.Count)
        ' All four boxes start checked, so Install has to clear the ones whose work leaves the
        ' folder.
        Assert.True(setup.CheckBox1.Checked And setup.CheckBox2.Checked And setup.CheckBox3.Checked And setup.CheckBox4.Checked)
        Assert.Equal("Install", setup.Label4.Text)
        setup.Close()
    End Sub

    <Fact>
    Public Sub HeaderDragsTheWindowAndItsButtonsMinimizeAndClose()
        Dim form = Open()
        Dim start = form.Location
        ' The drag is measured from Cursor.Position, not from the event coordinates, which are all
        ' zero. The press at (200, 200) and the move to (230, 220) must shift the window by (30,
        ' 20).
        Cursor.Position = New Point(200, 200)
        Raise(form.FormMenu, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Cursor.Position = New Point(230, 220)
        ' The move is raised on Label2 while the press was on FormMenu, so the header's parts
        ' share one drag.
        Raise(form.Label2, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 0, 0, 0))
        Assert.Equal(New Point(start.X + 30, start.Y + 20), form.Location)

        ' Releasing over PictureBox1 ends the drag, so a later move to (260, 260) leaves the
        ' window where it was.
        Raise(form.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Cursor.Position = New Point(260, 260)
        Raise(form.FormMenu, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0))
        Assert.Equal(New Point(start.X + 30, start.Y + 20), form.Location)

        form.Button2.PerformClick()
        ' Minimizing is done by the window manager, so this waits up to 100 × 20 ms for it.
        For i = 1 To 100
            If form.WindowState = FormWindowState.Minimized Then Exit For
            Application.DoEvents() : Threading.Thread.Sleep(20) ' the window manager minimizes it
        Next
        Assert.Equal(FormWindowState.Minimized, form.WindowState)
        form.Button3.PerformClick()
        ' Button3 closes the window, which also disposes it.
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub InstallButtonTurnsGreenWhileHovered()
        Dim form = Open()
        Raise(form.Label4, "OnMouseEnter", EventArgs.Empty)
        ' Colours are compared by ToArgb, because Color equality also compares whether the colour
        ' is named. Pixel (78, 78) of PictureBox2's image must change too, so the picture is
        ' redrawn along with the label.
        Assert.Equal(ColorTranslator.FromHtml("#229e48").ToArgb(), form.Label4.BackColor.ToArgb())
        Assert.Equal(ColorTranslator.FromHtml("#229e48").ToArgb(), CType(form.PictureBox2.Image, Bitmap).GetPixel(78, 78).ToArgb())

        ' Leaving the picture resets both the label and the picture, although hovering began on
        ' the label.
        Raise(form.PictureBox2, "OnMouseLeave", EventArgs.Empty)
        Assert.Equal(ColorTranslator.FromHtml("#484848").ToArgb(), form.Label4.BackColor.ToArgb())
        Assert.Equal(ColorTranslator.FromHtml("#484848").ToArgb(), CType(form.PictureBox2.Image, Bitmap).GetPixel(78, 78).ToArgb())
        form.Close()
    End Sub

    <Fact>
    Public Sub FolderBoxStartsAtTheDefaultAndRechecksAnExistingInstall()
        Dim form = Open()
        Assert.Equal(DefaultFolder, form.TextBox1.Text)

        Dim folder = NewFolder()
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(folder & "/Telvevik Personal Guard.exe", "")
        ' alreadyinstalled holds "1" or "0" and is worked out again whenever the folder text
        ' changes. A subfolder with no exe gives "0".
        Dim alreadyinstalled = GetType(installer).GetField("alreadyinstalled", BindingFlags.NonPublic Or BindingFlags.Instance)
        form.TextBox1.Text = folder
        Assert.Equal("1", alreadyinstalled.GetValue(form))
        form.TextBox1.Text = folder & "\elsewhere"
        Assert.Equal("0", alreadyinstalled.GetValue(form))
        form.Close()
        IO.Directory.Delete(folder, True)
    End Sub
End Class
