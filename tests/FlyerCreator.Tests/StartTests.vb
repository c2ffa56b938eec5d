<Collection("Program")>
Public Class StartTests

    Private ReadOnly program As ProgramFolder

    Public Sub New(ByVal program As ProgramFolder)
        Me.program = program
    End Sub

    <Fact>
    Public Sub StartOpensOnStepOneWithTheTemplatesAndUnregistered()
        UI.Run(Sub()
                   Using dialogs As New Dialogs
                       Dim main As frmMain = UI.Start()
                       Assert.True(dialogs.Seen.Count = 0, String.Join(vbLf, dialogs.Seen))
                       Assert.True(main.grpLayout.Visible)
                       Dim categories As String() = main.lstTemplateCategory.Items.Cast(Of String).ToArray()
                       Assert.Equal({"< Show All >", "< LandScape >", "< Portrait >"}, categories.Take(3))
                       Assert.Equal({"Landscape", "Portrait"}, categories.Skip(3).OrderBy(Function(c) c))
                       Assert.NotEqual(0, main.lvTemplatesNew.Items.Count)
                       Assert.True(main.btnRegister.Visible)
                       Assert.False(main.btnPrint.Enabled Or main.btnSave.Enabled Or main.btnEmail.Enabled Or main.btnUpload.Enabled Or main.CheckUpdatesToolStripMenuItem.Enabled)
                   End Using
               End Sub)
    End Sub

    Private Shared Function Thumbnails(ByVal main As frmMain) As String()
        Return Enumerable.Range(0, main.lvTemplatesNew.Items.Count).Select(Function(i) main.lvTemplatesNew.Items(i).Text).OrderBy(Function(t) t).ToArray()
    End Function

    <Fact>
    Public Sub CategoriesFiltersAndAnAddedFolderFillTheThumbnails()
        Dim mine As String = Directory.CreateDirectory(Path.Combine(program.Home, "My Templates", "Mine")).FullName
        File.Copy(Path.Combine(ProgramFolder.Templates, "Landscape", "Party Banner.fly"), Path.Combine(mine, "Copy.fly"))
        UI.Run(Sub()
                   Using dialogs As New Dialogs
                       Dim main As frmMain = UI.Start()
                       main.lstTemplateCategory.SelectedItem = "< LandScape >"
                       Assert.Equal({"Party Banner.fly"}, Thumbnails(main))
                       main.lstTemplateCategory.SelectedItem = "< Portrait >"
                       Assert.Equal({"Event Flyer.fly", "Sale Flyer.fly"}, Thumbnails(main))
                       main.lstTemplateCategory.SelectedItem = "Landscape"
                       Assert.Equal({"Party Banner.fly"}, Thumbnails(main))

                       dialogs.Answer = Sub(d)
                                            main.FolderBrowserDialog1.SelectedPath = Path.GetDirectoryName(mine)
                                            d.DialogResult = DialogResult.OK
                                        End Sub
                       UI.Raise(main, "btnLoadTemplates_Click")
                       Assert.Equal(Path.GetDirectoryName(mine), main.CmbTemplateLocation.Text)
                       Assert.Contains("Mine", main.lstTemplateCategory.Items.Cast(Of String))
                       Assert.Equal({"Copy.fly"}, Thumbnails(main))
                       main.CmbTemplateLocation.SelectedIndex = 0
                       Assert.Equal(3, main.lvTemplatesNew.Items.Count)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub RegisterShowsTheSerialFlagsEmptyFieldsAndRefusesTheLicence()
        UI.Run(Sub()
                   Using dialogs As New Dialogs
                       Dim main As frmMain = UI.Start()
                       Dim serial As String = Nothing
                       Dim flagged As Color
                       dialogs.Answer = Sub(d)
                                            Dim registration As frmRegistration = TryCast(d, frmRegistration)
                                            If registration Is Nothing Then Exit Sub
                                            serial = registration.txtSerialNumber.Text
                                            UI.Raise(registration, "Register_Click")
                                            flagged = registration.txtFirstname.BackColor
                                            registration.txtFirstname.Text = "Ann"
                                            registration.txtLastName.Text = "Lee"
                                            registration.txtEmail.Text = "ann@example.com"
                                            registration.txtCompany.Text = "Example Ltd"
                                            registration.txtLicenseNumber.Text = "ABCD-EFGH-IJKL-MNOP"
                                            UI.Raise(registration, "Register_Click")
                                        End Sub
                       UI.Raise(main, "btnRegister_Click")
                       Assert.False(String.IsNullOrEmpty(serial))
                       Assert.Equal(Color.FromArgb(250, 188, 199), flagged)
                       Assert.Equal("dlgRegistrationFail", dialogs.Seen.Last().Split(":"c)(0))
                       Assert.True(main.btnRegister.Visible)
                       Assert.False(main.btnSave.Enabled)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub TheLicenceServerStandInRefusesARegistration()
        Dim server As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RegistrationService.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            server.StandardOutput.ReadLine()
            UI.Run(Sub()
                       Using dialogs As New Dialogs
                           Dim main As frmMain = UI.Start()
                           dialogs.Answer = Sub(d)
                                                Dim registration As frmRegistration = TryCast(d, frmRegistration)
                                                If registration IsNot Nothing Then registration.CallWebService()
                                            End Sub
                           UI.Raise(main, "btnRegister_Click")
                           Assert.Equal({"frmRegistration", "dlgRegistrationFail"}, dialogs.Seen.Select(Function(s) s.Split(":"c)(0)))
                       End Using
                   End Sub)
        Finally
            server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub SavedSettingsReadBackTheDefaultsOfTheUnassignedOnes()
        ProgramFolder.ForgetSettings()
        Try
            Dim firstStart As New FlyerCreator.My.MySettings()
            firstStart.TemplatePath = program.Home
            firstStart.Save()
            Dim nextStart As New FlyerCreator.My.MySettings()
            Assert.Equal({"English", program.Home}, {nextStart.CurrLanguage, nextStart.TemplatePath})
        Finally
            ProgramFolder.ForgetSettings()
        End Try
    End Sub

    <Fact>
    Public Sub MainMenuAboutLanguageAndMaximize()
        UI.Run(Sub()
                   Using dialogs As New Dialogs
                       Dim main As frmMain = UI.Start()
                       UI.Raise(main, "PicLogo_Click")
                       Assert.True(main.MainMenu.Visible)
                       main.MainMenu.Close()

                       UI.Raise(main, "AboutToolStripMenuItem_Click")
                       Assert.Equal("frmAboutUs", dialogs.Seen.Last().Split(":"c)(0))

                       Dim english As ToolStripMenuItem = CType(main.LanguageToolStripMenuItem.DropDownItems(0), ToolStripMenuItem)
                       Assert.Equal({"English"}, main.LanguageToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
                       english.PerformClick()
                       Assert.True(english.Checked)
                       Assert.Equal("Next >>", main.btnNext.Text)

                       Dim normal As Rectangle = main.Bounds
                       main.mnuMaximize.PerformClick()
                       Assert.Equal(Screen.FromControl(main).WorkingArea, main.Bounds)
                       Assert.True(main.mnuMaximize.Checked)
                       main.mnuMaximize.PerformClick()
                       Assert.Equal(normal, main.Bounds)
                       Assert.False(main.mnuMaximize.Checked)

                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitEmptiesTheWorkingFolder()
        ' Exit ends the process, so it is tried on the program started as its users start it.
        Dim home As String = Directory.CreateDirectory(Path.Combine(program.Home, "exit")).FullName
        Dim current As String = Directory.CreateDirectory(Path.Combine(home, "Easy Flyer Creator", "CurrentFlyer")).FullName
        File.WriteAllText(Path.Combine(current, "left.png"), "")
        Using display As New OwnDisplay()
            Using running As Process = display.StartProgram(Path.Combine(program.Built, "FlyerCreator.exe"), home)
                display.Xdotool("search --sync --onlyvisible --name ""^Next >>$""")
                display.Xdotool("key alt+x")
                Assert.True(running.WaitForExit(30000))
                Assert.Equal(0, running.ExitCode)
            End Using
        End Using
        Assert.Empty(Directory.GetFiles(current))
    End Sub

    <Fact>
    Public Sub AfterAMaximizedExitDesignFillsTheWindowAtTheNextStart()
        ' The window is sized from the saved settings before it is first shown, so the program is started twice.
        Dim exe As String = Path.Combine(program.Built, "FlyerCreator.exe")
        Dim home As String = Directory.CreateDirectory(Path.Combine(program.Home, "maximized")).FullName
        Using display As New OwnDisplay()
            Using running As Process = display.StartProgram(exe, home)
                display.Xdotool("search --sync --onlyvisible --name ""^Next >>$""")
                display.Xdotool("key alt+x")
                Assert.True(running.WaitForExit(30000))
            End Using
            Dim saved As String = Directory.GetFiles(home, "user.config", SearchOption.AllDirectories).Single()
            File.WriteAllText(saved, Regex.Replace(File.ReadAllText(saved), "(""AppMaximized""[^>]*>\s*<value>)False", "$1True"))
            Using running As Process = display.StartProgram(exe, home)
                Try
                    display.Xdotool("search --sync --onlyvisible --name ""^Next >>$"" mousemove --window %1 10 10 click 1")
                    Dim button As String = display.Xdotool("search --sync --onlyvisible --name ""^Show Page Properties"" sleep 1 getwindowgeometry %1 mousemove --window %1 0 0 getmouselocation")
                    ' The button at the Design panel's bottom right ends near the right edge of the display (1280 wide).
                    Dim right As Integer = CInt(Regex.Match(button, "x:(\d+)").Groups(1).Value) + CInt(Regex.Match(button, "Geometry: (\d+)").Groups(1).Value)
                    Assert.InRange(right, 1280 - 30, 1280)
                Finally
                    running.Kill()
                End Try
            End Using
        End Using
    End Sub

End Class
