Public Class installer
    ''' <summary>
    ''' Holds the full text of the selected language resource. autodetect and loadresourcelng set
    ''' it, and loadlng parses it.
    ''' </summary>
    Dim lngfile As String
    ''' <summary>
    ''' True only between a mouse-down and a mouse-up on the title area, label or picture. While it
    ''' is true, mouse moves reposition the form.
    ''' </summary>
    Private drag As Boolean
    ''' <summary>
    ''' Horizontal distance from the form's left edge to the cursor, captured at mouse-down so the
    ''' form keeps that offset while dragged.
    ''' </summary>
    Private mousex As Integer
    Private mousey As Integer
    ''' <summary>
    ''' "1" when the main executable already exists in the target folder, otherwise "0". It decides
    ''' whether the databases are kept, whether the old version is read and whether the update
    ''' marker is written. Load, TextChanged and the silent update path recompute it, and
    ''' InstallButton_Click lowers it to 0 if the old version can't be read.
    ''' </summary>
    Private alreadyinstalled As String

    Private Sub FormMenu_MouseDown(ByVal sender As Object,
                                   ByVal e As System.Windows.Forms.MouseEventArgs) Handles FormMenu.MouseDown,
                                                                                           Label2.MouseDown,
                                                                                           PictureBox1.MouseDown
        ' Recording the cursor's offset inside the form stops the form from jumping when the drag
        ' starts. For example, with the cursor at X=500 and Left=420, mousex becomes 80.
        drag = True  'Sets drag to true
        mousex = Windows.Forms.Cursor.Position.X - Me.Left 'Sets variable mousex to “the x coordinate of the cursor minus the x coordinate of the form.
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top 'Sets variable mousey to “the y coordinate of the cursor minus the y coordinate of the form.
    End Sub

    Private Sub FormMenu_MouseMove(ByVal sender As Object,
                                   ByVal e As System.Windows.Forms.MouseEventArgs) Handles FormMenu.MouseMove,
                                                                                           Label2.MouseMove,
                                                                                           PictureBox1.MouseMove
        ' Subtracting the stored offset keeps the same point of the form under the cursor.
        ' Continuing the example, a cursor at X=530 gives Left=450.
        If drag Then 'If drag is true Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey 'Sets the y coordinate of the form to the y coordinate of the cursor minus the variable mousey.
            Me.Left = Windows.Forms.Cursor.Position.X - mousex 'Sets the x coordinate of the form to the x coordinate of the cursor minus the variable mousex.
        End If
    End Sub

    Private Sub FormMenu_MouseUp(ByVal sender As Object,
                                 ByVal e As System.Windows.Forms.MouseEventArgs) Handles FormMenu.MouseUp,
                                                                                         Label2.MouseUp,
                                                                                         PictureBox1.MouseUp
        ' Clearing the flag here means later mouse moves without a pressed button leave the form
        ' in place.
        drag = False 'Sets drag to false.
    End Sub

    Private Sub installer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each item string must match, character for character, the strings used in autodetect, in
        ' loadresourcelng and in the .lng file names written by InstallButton_Click, because the
        ' selection is matched by equality. A new language needs all four places changed.
        ComboBox1.Items.Add("English")
        ComboBox1.Items.Add("Slovak (slovenčina)")
        ComboBox1.Items.Add("Spanish (español)")
        ComboBox1.Items.Add("Portuguese (português)")
        ComboBox1.Items.Add("Vietnamese (Tiếng Việt)")
        ComboBox1.Items.Add("Bosnian (bosanski)")
        ComboBox1.Items.Add("Estonian (Eesti)")
        ComboBox1.Items.Add("Indonesian (Bahasa Indonesia)")
        ComboBox1.Items.Add("Italian (italiano)")
        ComboBox1.Items.Add("Persian (فارسی" & ChrW(&H200E) & ")")
        ComboBox1.Items.Add("Serbian (srpski)")
        ComboBox1.Items.Add("Turkish (Türkçe)")
        ComboBox1.Items.Add("German (Deutsch)")
        ComboBox1.Items.Add("Polish (polski)")
        ComboBox1.Items.Add("Romanian (Română)")
        ComboBox1.Items.Add("Arabic (العَرَبِيةُ" & ChrW(&H200E) & ChrW(&H200E) & ")")
        ComboBox1.Items.Add("French (Français)")
        ComboBox1.Items.Add("Dutch (Nederlands)")


        ' On a 64-bit system the default goes under the 32-bit program files folder. The user can
        ' still change it with Button4.
        If Environment.Is64BitOperatingSystem = True Then
            TextBox1.Text = programFilesX86 & "\Telvevik Personal Guard"
        Else
            TextBox1.Text = programFiles & "\Telvevik Personal Guard"
        End If


        ' Assigning TextBox1.Text above already raised TextChanged, which sets the same flag. This
        ' check repeats it for the default folder.
        If IO.File.Exists(TextBox1.Text & "\Telvevik Personal Guard.exe") Then
            alreadyinstalled = 1
        Else
            alreadyinstalled = 0
        End If

        ' Over an existing installation, the initial scan option starts unchecked.
        If alreadyinstalled = 1 Then
            CheckBox3.Checked = False
        End If

        ' Restores the language saved by a previous install, looking for "lng" first and then
        ' "currentlng.dat". Any exception while reading the file or applying the language falls
        ' back to autodetect, as do a missing file and a fresh install.
        If alreadyinstalled = 1 Then
            If IO.File.Exists(TextBox1.Text & "\lng") Then
                Try
                    ' Setting SelectedItem can itself raise SelectedIndexChanged and run
                    ' loadresourcelng. The explicit call after it makes sure the language is
                    ' applied even when the selection event doesn't fire.
                    ComboBox1.SelectedItem = IO.File.ReadAllText(TextBox1.Text & "\lng")
                    loadresourcelng()
                Catch ex As Exception
                    autodetect()
                End Try

            ElseIf IO.File.Exists(TextBox1.Text & "\currentlng.dat") Then
                Try
                    ComboBox1.SelectedItem = IO.File.ReadAllText(TextBox1.Text & "\currentlng.dat")
                    loadresourcelng()
                Catch ex As Exception
                    autodetect()
                End Try
            Else

                autodetect()
            End If
        Else
            autodetect()
        End If

        ' args(0) is the program's own path, so the loop starts at 1.
        Dim args As String() = Environment.GetCommandLineArgs()
        Dim i As Integer
        For i = 1 To args.Length - 1
            ' The silent update hides the form and clears the shortcut and scan options. It then
            ' installs into the folder the installer runs from and calls InstallButton_Click,
            ' which ends with Application.Exit.
            If args(i) = "-silentupdate" Then

                Me.ShowInTaskbar = False
                Me.Hide()
                CheckBox1.Checked = False
                CheckBox2.Checked = False
                CheckBox3.Checked = False
                ' This assignment raises TextChanged. The check below then recomputes the flag
                ' explicitly from the startup folder.
                TextBox1.Text = Application.StartupPath

                If IO.File.Exists(Application.StartupPath & "\Telvevik Personal Guard.exe") Then
                    alreadyinstalled = 1
                Else
                    alreadyinstalled = 0

                End If
                InstallButton_Click()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Field initializers run before Load, so these are ready when the default folder is chosen.
    ''' </summary>
    Private ReadOnly programFilesX86 As String =
           Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)
    Private ReadOnly programFiles As String =
        Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)

    ''' <summary>
    ''' Root of the drive the installer runs from, for example "C:\" for a startup path on drive C.
    ''' It ends in a backslash, so "startup.xml" is appended to it directly.
    ''' </summary>
    Private ReadOnly driveRoot As String = System.IO.Path.GetPathRoot(Application.StartupPath)

    ''' <summary>
    ''' Parses lngfile into sections opened by bracketed header lines. A header containing the
    ''' form's name switches on text mode, where "Control=Text" lines set control text. The exact
    ''' header "[&lt;form name&gt;_placement]" switches on placement mode, where "Control=x,y" lines
    ''' move controls. Any other header switches both modes off.
    ''' </summary>
    Sub loadlng()

        Dim placement As String
        Dim textmode As String
        Dim str As String

        ' Splitting on CR alone leaves the LF of each CRLF at the start of the next line. The Trim
        ' below removes it.
        For Each line As String In lngfile.Split(New Char() {vbCr})
            str = line
            Try
                ' Besides trimming, a literal backslash-n in a value becomes a real line break, so
                ' one control text can span several lines.
                str = str.Trim.Replace("\n", vbNewLine)
                ' A zero length converts to False, so blank lines are skipped.
                If str.Length Then

                    ' textmode and placement start unset, which compares as not equal to 1, so
                    ' the first header decides the mode.
                    If textmode <> 1 Then
                        ' While text mode is off, a non-header line sets it to 0. Lines before the
                        ' first matching header are therefore ignored.
                        If str.Contains("[") Then

                            If str.Contains(Me.Name) Then
                                textmode = 1
                            Else
                                textmode = 0
                            End If

                        Else
                            textmode = 0
                        End If
                    End If
                    ' Placement mode follows the same rule as text mode: only a header can switch
                    ' it on, and a non-header line while it is off keeps it off.
                    If placement <> 1 Then
                        If str.Contains("[") Then

                            If str = "[" & Me.Name & "_placement]" Then
                                placement = 1
                                textmode = 0
                            Else
                                placement = 0
                            End If
                        Else
                            placement = 0
                        End If
                    End If


                    ' Unlike the guarded blocks above, these checks run on every header even when
                    ' a mode is already 1. A new header therefore always ends the previous
                    ' section.
                    If str.Contains("[") Then

                        If str.Contains(Me.Name) Then
                            textmode = 1
                        Else
                            textmode = 0
                        End If

                    End If
                    ' The placement header also contains the form name, so the check above has
                    ' just set textmode to 1. This check must stay after it to turn textmode back
                    ' to 0.
                    If str.Contains("[") Then

                        If str = "[" & Me.Name & "_placement]" Then
                            placement = 1
                            textmode = 0
                        Else
                            placement = 0
                        End If
                    End If

                    ' The header line itself is skipped. For a line such as "Label4=120,45",
                    ' Controls.Find searches nested containers too, and the control moves only
                    ' when exactly one match is found. A line without "=" or a comma, or with
                    ' non-numeric coordinates, throws, and the catch skips just that line.
                    If placement = 1 Then
                        If Not str = "[" & Me.Name & "_placement]" Then

                            Dim split As String() = str.Split("=")
                            Dim find() As Control = Me.Controls.Find(split(0), True)
                            Dim coordinates As String() = split(1).Split(",")

                            If find.Count = 1 Then
                                find(0).Location = New Point(CInt(coordinates(0)), CInt(coordinates(1)))
                            End If

                        End If
                    End If
                    ' The header line also reaches this block, but no control is named like the
                    ' bracketed header, so it changes nothing.
                    If textmode = 1 Then

                        ' "(ver)" in a text is replaced with the application's product version.
                        str = str.Replace("(ver)", Application.ProductVersion)

                        ' Split cuts at every "=", and only the second piece is used. "Label2=a=b"
                        ' therefore sets the text "a".
                        Dim split As String() = str.Split("=")
                        Dim find() As Control = Me.Controls.Find(split(0), True)

                        If find.Count = 1 Then

                            ' Only a name that matches exactly one control, at any depth, gets its
                            ' text set. Names with no match or several matches are ignored.
                            find(0).Text = split(1)

                        End If

                    End If
                End If

            Catch ex As Exception
            End Try


        Next


    End Sub

    ''' <summary>
    ''' Picks a language from the English name of the current culture, taking the first substring
    ''' that matches. For example, "German (Germany)" contains "German" and selects the German
    ''' resource. Some branches also test region or related names, such as "Arabia", "France" or
    ''' "Flemish". Anything unmatched falls back to English. Setting SelectedItem can also trigger
    ''' loadresourcelng, which loads the same resource.
    ''' </summary>
    Sub autodetect()

        If System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("English") Then
            lngfile = My.Resources.English
            ComboBox1.SelectedItem = "English"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Slovak") Then
            lngfile = My.Resources.Slovak
            ComboBox1.SelectedItem = "Slovak (slovenčina)"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Vietnamese") Then
            lngfile = My.Resources.Vietnamese
            ComboBox1.SelectedItem = "Vietnamese (Tiếng Việt)"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Estonian") Then
            lngfile = My.Resources.Estonian
            ComboBox1.SelectedItem = "Estonian (Eesti)"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Polish") Then
            lngfile = My.Resources.Polish
            ComboBox1.SelectedItem = "Polish (polski)"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("German") Then
            lngfile = My.Resources.German
            ComboBox1.SelectedItem = "German (Deutsch)"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Italian") Then
            lngfile = My.Resources.Italian
            ComboBox1.SelectedItem = "Italian (italiano)"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Indonesia") Then
            lngfile = My.Resources.Indonesian
            ComboBox1.SelectedItem = "Indonesian (Bahasa Indonesia)"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Spanish") Then
            lngfile = My.Resources.Spanish
            ComboBox1.SelectedItem = "Spanish (español)"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Portuguese") Then
            lngfile = My.Resources.Portuguese
            ComboBox1.SelectedItem = "Portuguese (português)"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Serbian") Then
            lngfile = My.Resources.Serbian
            ComboBox1.SelectedItem = "Serbian (srpski)"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Persian") Then
            lngfile = My.Resources.Persian
            ComboBox1.SelectedItem = "Persian (فارسی" & ChrW(&H200E) & ")"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Romanian") Then
            lngfile = My.Resources.Romanian
            ComboBox1.SelectedItem = "Romanian (Română)"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Bosnian") Or System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Croatian") Or System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Montenegrin") Then
            lngfile = My.Resources.Bosnian
            ComboBox1.SelectedItem = "Bosnian (bosanski)"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Turkish") Then
            lngfile = My.Resources.Turkish
            ComboBox1.SelectedItem = "Turkish (Türkçe)"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Arabic") Or System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Arabia") Then
            lngfile = My.Resources.Arabic
            ComboBox1.SelectedItem = "Arabic (العَرَبِيةُ" & ChrW(&H200E) & ChrW(&H200E) & ")"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("French") Or System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("France") Then
            lngfile = My.Resources.french
            ComboBox1.SelectedItem = "French (Français)"

        ElseIf System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Dutch") Or System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("Flemish") Then
            lngfile = My.Resources.Dutch
            ComboBox1.SelectedItem = "Dutch (Nederlands)"


        Else
            lngfile = My.Resources.English
            ComboBox1.SelectedItem = "English"
        End If

        loadlng()

    End Sub

    ''' <summary>
    ''' The product's folder name is appended to the chosen folder, so the install always goes into
    ''' a subfolder. TextChanged then recomputes the installed state for that path.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            TextBox1.Text = FolderBrowserDialog1.SelectedPath & "\Telvevik Personal Guard"
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closing the form before the install button is used leaves the system unchanged.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hover swaps in the green button image with a matching label background. installbutton_leave
    ''' restores the gray pair, so both handlers must change together.
    ''' </summary>
    Private Sub installbutton_hover() Handles Label4.MouseEnter, Label4.MouseHover, PictureBox2.MouseEnter, PictureBox2.MouseHover

        PictureBox2.Image = My.Resources.buttongreen
        Label4.BackColor = ColorTranslator.FromHtml("#229e48")
    End Sub
    Private Sub installbutton_leave() Handles Label4.MouseLeave, PictureBox2.MouseLeave
        PictureBox2.Image = My.Resources.buttongray
        Label4.BackColor = ColorTranslator.FromHtml("#484848")
    End Sub

    ''' <summary>
    ''' Installs in this order: hide the form, stop running components, read the old version, delete
    ''' old files, create folders, drop the old scheduled task, write binaries and language files,
    ''' save the language, mark an update, register the uninstall entry, then add shortcuts, the
    ''' scan tool and the launch. Load also calls it directly for a silent update, which works
    ''' because the handler takes no parameters. Application.Exit runs at the end whether the
    ''' install succeeds or fails.
    ''' </summary>
    Private Sub InstallButton_Click() Handles Label4.Click, PictureBox2.Click

        Me.Hide()
        ' Assigned only when alreadyinstalled is 1, and read only under that same condition
        ' further down.
        Dim installedVersion As String

        Try
            Try
                ' Stops running parts of the product so their files can be replaced, and waits for
                ' each to exit. The current process is skipped because its name may match too. A
                ' process that can't be stopped (already exited, access denied) is passed over.
                For Each pp As Process In Process.GetProcesses
                    If pp.ProcessName.Contains("telvevik-") Or pp.ProcessName.Contains("AlviVio") Or pp.ProcessName = "xvirusupdate" Or pp.ProcessName = "Telvevik Personal Guard" Or pp.ProcessName = "startup" Or pp.ProcessName = "The padlock" Or pp.ProcessName = "The Passguard" Then
                        If Not (pp.Id = Process.GetCurrentProcess.Id) Then
                            Try
                                pp.Kill()
                                pp.WaitForExit()
                            Catch notstopped As Exception
                            End Try
                        End If

                    End If

                Next

            Catch notrunning As Exception
            End Try

            ' The pause gives the stopped processes time to release their files.
            Threading.Thread.Sleep(100)

            ' The version must be read before the executable is deleted below. If it can't be
            ' read, the install is treated as fresh, so the databases are rewritten and no update
            ' marker is written.
            If alreadyinstalled = 1 Then
                Try
                    installedVersion = FileVersionInfo.GetVersionInfo(TextBox1.Text & "\Telvevik Personal Guard.exe").FileVersion
                Catch ex As Exception

                    alreadyinstalled = 0

                End Try
            End If


            Threading.Thread.Sleep(100)

            ' Each old executable is removed so that it is written again from the installer's
            ' embedded resources further down.
            If IO.File.Exists(TextBox1.Text & "\Telvevik Personal Guard.exe") Then
                IO.File.Delete(TextBox1.Text & "\Telvevik Personal Guard.exe")
            End If


            If IO.File.Exists(TextBox1.Text & "\xvirusstart.exe") Then
                IO.File.Delete(TextBox1.Text & "\xvirusstart.exe")
            End If

            If IO.File.Exists(TextBox1.Text & "\xvirusupdate.exe") Then
                IO.File.Delete(TextBox1.Text & "\xvirusupdate.exe")
            End If


            If IO.File.Exists(TextBox1.Text & "\Unin.exe") Then
                IO.File.Delete(TextBox1.Text & "\Unin.exe")

            End If

            If IO.File.Exists(TextBox1.Text & "\The Passguard.exe") Then
                IO.File.Delete(TextBox1.Text & "\The Passguard.exe")
            End If

            If IO.File.Exists(TextBox1.Text & "\The padlock.exe") Then
                IO.File.Delete(TextBox1.Text & "\The padlock.exe")
            End If

            If IO.File.Exists(TextBox1.Text & "\startup.exe") Then
                IO.File.Delete(TextBox1.Text & "\startup.exe")
            End If

            If IO.File.Exists(TextBox1.Text & "\shellfolder.exe") Then
                IO.File.Delete(TextBox1.Text & "\shellfolder.exe")
            End If

            If IO.File.Exists(TextBox1.Text & "\shellfile.exe") Then
                IO.File.Delete(TextBox1.Text & "\shellfile.exe")
            End If

            If IO.File.Exists(TextBox1.Text & "\deleterightclickscan.exe") Then
                IO.File.Delete(TextBox1.Text & "\deleterightclickscan.exe")
            End If


            ' The databases are deleted and rewritten only on a fresh install, so an update keeps
            ' the existing lists untouched.
            If alreadyinstalled = 0 Then
                If IO.File.Exists(TextBox1.Text & "\heurlist.db") Then
                    IO.File.Delete(TextBox1.Text & "\heurlist.db")
                End If
                If IO.File.Exists(TextBox1.Text & "\whitelist.db") Then
                    IO.File.Delete(TextBox1.Text & "\whitelist.db")
                End If
            End If

            ' The whole language folder is removed and recreated, so no language file from an
            ' earlier install remains.
            If IO.Directory.Exists(TextBox1.Text & "\language") Then
                IO.Directory.Delete(TextBox1.Text & "\language", True)
            End If


            If IO.File.Exists(TextBox1.Text & "\firstrun") Then
                IO.File.Delete(TextBox1.Text & "\firstrun")
            End If

            If IO.File.Exists(TextBox1.Text & "\blocked.html") Then
                IO.File.Delete(TextBox1.Text & "\blocked.html")
            End If

            If IO.File.Exists(TextBox1.Text & "\block.png") Then
                IO.File.Delete(TextBox1.Text & "\block.png")
            End If

            ' The scan tool is removed on every run and is written back only when CheckBox3 is
            ' checked.
            If IO.File.Exists(TextBox1.Text & "\initialscan.exe") Then
                IO.File.Delete(TextBox1.Text & "\initialscan.exe")
            End If

            ' CreateDirectory also creates any missing parent folders, so a newly browsed base
            ' folder works as well.
            If Not IO.Directory.Exists(TextBox1.Text) Then
                IO.Directory.CreateDirectory(TextBox1.Text)
            End If


            If Not IO.Directory.Exists(TextBox1.Text & "\logs") Then
                IO.Directory.CreateDirectory(TextBox1.Text & "\logs")
            End If

            If Not IO.Directory.Exists(TextBox1.Text & "\language") Then
                IO.Directory.CreateDirectory(TextBox1.Text & "\language")
            End If

            If Not IO.Directory.Exists(TextBox1.Text & "\quarantine") Then
                IO.Directory.CreateDirectory(TextBox1.Text & "\quarantine")
            End If


            ' The quarantine index is created empty only when absent, so existing entries survive
            ' an update. Dispose releases the handle that File.Create opens.
            If Not IO.File.Exists(TextBox1.Text & "\quarantine\quarantinedata.txt") Then
                IO.File.Create(TextBox1.Text & "\quarantine\quarantinedata.txt").Dispose()
            End If
            Try
                ' A startup.xml at the drive root marks a scheduled-task startup from an earlier
                ' install. The task is deleted with schtasks and the file removed, and failures
                ' here never stop the install. Shell returns without waiting for schtasks to
                ' finish.
                If IO.File.Exists(driveRoot & "startup.xml") Then

                    Try
                        Shell("SchTasks /Delete /TN ""Telvevik startup"" /F", AppWinStyle.Hide)
                        IO.File.Delete(driveRoot & "startup.xml")
                    Catch ex As Exception
                    End Try
                End If

            Catch ex As Exception
            End Try

            ' Each component is written from its embedded byte resource, overwriting any file that
            ' is still present.
            SaveFromResources(TextBox1.Text & "\Telvevik Personal Guard.exe", My.Resources.Telvevik_Personal_Guard)
            SaveFromResources(TextBox1.Text & "\xvirusstart.exe", My.Resources.Xvirusstart)
            SaveFromResources(TextBox1.Text & "\xvirusupdate.exe", My.Resources.xvirusupdate)
            SaveFromResources(TextBox1.Text & "\Unin.exe", My.Resources.Unin)
            SaveFromResources(TextBox1.Text & "\The Passguard.exe", My.Resources.The_Passguard)
            SaveFromResources(TextBox1.Text & "\The padlock.exe", My.Resources.The_padlock)
            SaveFromResources(TextBox1.Text & "\startup.exe", My.Resources.startup)

            SaveFromResources(TextBox1.Text & "\shellfolder.exe", My.Resources.shellfolder)
            SaveFromResources(TextBox1.Text & "\shellfile.exe", My.Resources.shellfile)


            ' On an update the existing databases were neither deleted nor replaced.
            If alreadyinstalled = 0 Then
                SaveFromResources(TextBox1.Text & "\heurlist.db", My.Resources.heurlist)
                SaveFromResources(TextBox1.Text & "\whitelist.db", My.Resources.whitelist)

            End If


            ' The file names reuse the list item strings, so a saved selection maps directly to
            ' one of these files.
            IO.File.WriteAllText(TextBox1.Text & "\language\English.lng", My.Resources.English)

            IO.File.WriteAllText(TextBox1.Text & "\language\Estonian (Eesti).lng", My.Resources.Estonian)
            IO.File.WriteAllText(TextBox1.Text & "\language\German (Deutsch).lng", My.Resources.German)

            IO.File.WriteAllText(TextBox1.Text & "\language\Persian (فارسی" & ChrW(&H200E) & ").lng", My.Resources.Persian)
            IO.File.WriteAllText(TextBox1.Text & "\language\Polish (polski).lng", My.Resources.Polish)

            IO.File.WriteAllText(TextBox1.Text & "\language\Turkish (Türkçe).lng", My.Resources.Turkish)

            IO.File.WriteAllText(TextBox1.Text & "\language\Vietnamese (Tiếng Việt).lng", My.Resources.Vietnamese)

            IO.File.WriteAllText(TextBox1.Text & "\language\Indonesian (Bahasa Indonesia).lng", My.Resources.Indonesian)

            IO.File.WriteAllText(TextBox1.Text & "\language\Spanish (español).lng", My.Resources.Spanish)
            IO.File.WriteAllText(TextBox1.Text & "\language\Portuguese (português).lng", My.Resources.Portuguese)

            IO.File.WriteAllText(TextBox1.Text & "\language\Bosnian (bosanski).lng", My.Resources.Bosnian)
            IO.File.WriteAllText(TextBox1.Text & "\language\Italian (italiano).lng", My.Resources.Italian)
            IO.File.WriteAllText(TextBox1.Text & "\language\Slovak (slovenčina).lng", My.Resources.Slovak)

            IO.File.WriteAllText(TextBox1.Text & "\language\Serbian (srpski).lng", My.Resources.Serbian)
            IO.File.WriteAllText(TextBox1.Text & "\language\Romanian (Română).lng", My.Resources.Romanian)
            IO.File.WriteAllText(TextBox1.Text & "\language\Arabic (العَرَبِيةُ" & ChrW(&H200E) & ChrW(&H200E) & ").lng", My.Resources.Arabic)
            IO.File.WriteAllText(TextBox1.Text & "\language\French (Français).lng", My.Resources.french)
            IO.File.WriteAllText(TextBox1.Text & "\language\Dutch (Nederlands).lng", My.Resources.Dutch)

            If IO.File.Exists(TextBox1.Text & "\lng") Then
                IO.File.Delete(TextBox1.Text & "\lng")
            End If
            ' "lng" stores the exact selected item text, and Load reads it back to restore the
            ' language on the next run.
            IO.File.WriteAllText((TextBox1.Text & "\lng"), CStr(ComboBox1.SelectedItem))


            If alreadyinstalled = 1 Then
                ' The "updated" marker is written only when an existing installation with a
                ' different file version than this installer's product version is replaced.
                If Not installedVersion = Application.ProductVersion Then
                    IO.File.WriteAllText(TextBox1.Text & "\updated", My.Resources.updated)
                End If

            End If

            ' Registers the uninstall entry under the local machine key, which needs write access
            ' to that registry hive. CreateSubKey opens the key if it already exists. Each
            ' following line reopens it by path to set one value, including the display data and
            ' the uninstall command that points to Unin.exe.
            My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall", True).CreateSubKey("Telvevik Personal Guard")
            My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\Telvevik Personal Guard", True).SetValue("Contact", "support@zenbetec.example")
            My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\Telvevik Personal Guard", True).SetValue("DisplayIcon", TextBox1.Text & "\Unin.exe,0")
            My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\Telvevik Personal Guard", True).SetValue("DisplayName", "Telvevik Personal Guard")
            My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\Telvevik Personal Guard", True).SetValue("DisplayVersion", Application.ProductVersion)
            My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\Telvevik Personal Guard", True).SetValue("HelpLink", "http://www.zenbetec.example")
            My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\Telvevik Personal Guard", True).SetValue("Publisher", "Zenbetec")
            My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\Telvevik Personal Guard", True).SetValue("URLInfoAbout", "http://www.zenbetec.example")
            My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\Telvevik Personal Guard", True).SetValue("UninstallString", TextBox1.Text & "\Unin.exe")


            ' The WScript.Shell COM object, created late-bound, builds the .lnk shortcut. The
            ' target is the freshly written main executable.
            If CheckBox2.Checked = True Then
                Dim WshShell = CreateObject("WScript.Shell")
                Dim directory = Environment.GetFolderPath(Environment.SpecialFolder.StartMenu)
                Dim startmenu = WshShell.CreateShortcut(directory & "\Telvevik.lnk")
                startmenu.TargetPath = TextBox1.Text & "\Telvevik Personal Guard.exe"
                startmenu.Save()

            End If

            ' Same shortcut as the Start Menu branch, placed in the current user's desktop folder.
            If CheckBox1.Checked = True Then

                Dim WshShell = CreateObject("WScript.Shell")
                Dim directory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                Dim desktop = WshShell.CreateShortcut(directory & "\Telvevik.lnk")
                desktop.TargetPath = TextBox1.Text & "\Telvevik Personal Guard.exe"
                desktop.Save()

            End If

            If CheckBox3.Checked = True Then
                ' Written only when chosen, since the file was deleted earlier in this method.
                SaveFromResources(TextBox1.Text & "\initialscan.exe", My.Resources.initialscan)
            End If

            If CheckBox4.Checked = True Then
                ' Starts the installed executable from the target folder, not from the installer's
                ' own resources.
                Process.Start(TextBox1.Text & "\Telvevik Personal Guard.exe")
            End If

        Catch ex As Exception
            ' Any failure, such as access denied on a file or registry key, shows the full
            ' exception text and closes the form. Files already written stay in place.
            MsgBox(ex.ToString)
            Me.Close()
        End Try

        ' Ends the application after the install, including the silent update path where the form
        ' was never shown.
        Application.Exit()

    End Sub
    ''' <summary>
    ''' File must hold a byte array, because it is converted implicitly to Byte(). Passing False for
    ''' append makes WriteAllBytes replace any existing content.
    ''' </summary>
    Public Sub SaveFromResources(ByVal FilePath As String, ByVal File As Object)
        Dim FileData As Byte() = File
        My.Computer.FileSystem.WriteAllBytes(FilePath, FileData, False)
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' Opens the address with the system's default handler.
        Process.Start("https://www.facebook.com/sampledesignstudio")
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

        ' Runs on every text change, including each keystroke, so the installed flag always
        ' reflects the folder currently in the box.
        If IO.File.Exists(TextBox1.Text & "\Telvevik Personal Guard.exe") Then
            alreadyinstalled = 1

        Else
            alreadyinstalled = 0

        End If

    End Sub

    ''' <summary>
    ''' Maps the selected item to its embedded resource, then reapplies the texts and positions
    ''' through loadlng. Slovak and Romanian match by substring, and the others need exact equality.
    ''' Any unmatched selection falls back to English.
    ''' </summary>
    Private Sub loadresourcelng() Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.SelectedItem = "English" Then
            lngfile = My.Resources.English

        ElseIf ComboBox1.SelectedItem.Contains("Slovak") Then
            lngfile = My.Resources.Slovak

        ElseIf ComboBox1.SelectedItem.Contains("Romanian") Then
            lngfile = My.Resources.Romanian

        ElseIf ComboBox1.SelectedItem = "Vietnamese (Tiếng Việt)" Then
            lngfile = My.Resources.Vietnamese

        ElseIf ComboBox1.SelectedItem = "Estonian (Eesti)" Then
            lngfile = My.Resources.Estonian

        ElseIf ComboBox1.SelectedItem = "Polish (polski)" Then
            lngfile = My.Resources.Polish

        ElseIf ComboBox1.SelectedItem = "German (Deutsch)" Then
            lngfile = My.Resources.German

        ElseIf ComboBox1.SelectedItem = "Italian (italiano)" Then
            lngfile = My.Resources.Italian

        ElseIf ComboBox1.SelectedItem = "Indonesian (Bahasa Indonesia)" Then
            lngfile = My.Resources.Indonesian

        ElseIf ComboBox1.SelectedItem = "Spanish (español)" Then
            lngfile = My.Resources.Spanish

        ElseIf ComboBox1.SelectedItem = "Portuguese (português)" Then
            lngfile = My.Resources.Portuguese

        ElseIf ComboBox1.SelectedItem = "Serbian (srpski)" Then
            lngfile = My.Resources.Serbian

        ElseIf ComboBox1.SelectedItem = "Persian (فارسی" & ChrW(&H200E) & ")" Then
            lngfile = My.Resources.Persian

        ElseIf ComboBox1.SelectedItem = "Bosnian (bosanski)" Then
            lngfile = My.Resources.Bosnian

        ElseIf ComboBox1.SelectedItem = "Turkish (Türkçe)" Then
            lngfile = My.Resources.Turkish

        ElseIf ComboBox1.SelectedItem = "Arabic (العَرَبِيةُ" & ChrW(&H200E) & ChrW(&H200E) & ")" Then
            lngfile = My.Resources.Arabic

        ElseIf ComboBox1.SelectedItem = "French (Français)" Then
            lngfile = My.Resources.french

        ElseIf ComboBox1.SelectedItem = "Dutch (Nederlands)" Then
            lngfile = My.Resources.Dutch

        Else
            lngfile = My.Resources.English
        End If
        loadlng()
    End Sub
End Class
