Imports Microsoft.Win32

Public Class SettingsTests
    ''' <summary>
    ''' Language files are read from a languages folder beside the test binaries, and the dialog
    ''' lists them from there.
    ''' </summary>
    Private Shared ReadOnly Languages As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "languages")

    ''' <summary>A language file as the settings dialog lists it: its name in s218.</summary>
    Private Shared Function LanguageFile() As String
        Directory.CreateDirectory(Languages)
        ' Each key is checked: s218 is the name the combo box lists, s133 the dialog title, s116
        ' the Open button, s114 the Next thumbnail tooltip, and the \n in s150 must become a line
        ' break in the empty label.
        Dim lng = Path.Combine(Languages, "xx.lng")
        File.WriteAllText(lng, "[strings]" & vbCrLf & "s218=Testish" & vbCrLf & "s133=Testish settings" & vbCrLf &
                             "s116=Testish open" & vbCrLf & "s114=Testish next" & vbCrLf & "s150=No GIF \n here" & vbCrLf)
        Return lng
    End Function

    ''' <summary>Opens the settings dialog with Ctrl+A and acts on it as a user does.</summary>
    Private Shared Sub InSettings(ByVal f As main_form, ByVal act As Action(Of settings))
        ' The handler is registered before Ctrl+A opens the dialog, and Finally closes the dialog
        ' if act left it open, so a failed assertion cannot leave it showing.
        Ui.WhenOpen(Function(d) TypeOf d Is settings,
                    Sub(d)
                        Try
                            act(DirectCast(d, settings))
                        Finally
                            If Not d.IsDisposed AndAlso d.Visible Then d.Close()
                        End Try
                    End Sub)
        Ui.Key(f, Keys.Control Or Keys.A)
    End Sub

    <Fact>
    Public Sub SettingsShowTheValuesAndOkWritesThemBackAndCloseSavesThem()
        ' With no settings file the dialog shows the defaults: CheckBox4 checked, zoom 100 and
        ' RadioButton3 selected.
        File.Delete(main_form.SettingsPath().Replace("\", "/"))
        Ui.WithForm(Sub(f)
            InSettings(f, Sub(d)
                Assert.True(d.CheckBox4.Checked)
                Assert.Equal(100D, d.NumericUpDown1.Value)
                Assert.True(d.RadioButton3.Checked)
                ' These edits must come back as LoopAnim False, OSD False, NewZoom 150,
                ' Slideshow_repeat 3, WResize 1 and UseJumpList 2.
                d.CheckBox4.Checked = False
                d.CheckBox7.Checked = False
                d.NumericUpDown1.Value = 150
                d.NumericUpDown2.Value = 3
                d.RadioButton2.Checked = True
                d.ComboBox2.SelectedIndex = 2
                Ui.Press(d, "OK")
            End Sub)
            Assert.False(main_form.LoopAnim)
            Assert.False(main_form.OSD)
            Assert.Equal({150, 3, 1}, {main_form.NewZoom, main_form.Slideshow_repeat, main_form.WResize})
            If Ui.HasTaskbar() Then
                Assert.Equal(2, main_form.UseJumpList)
                ' Jump-list setting 2 shows three tasks, and their arguments are the start
                ' commands that StartCommandTests runs.
                Assert.Equal({"-update", "-options", "-about"}, main_form.jumpList.ShownTasks.Cast(Of JumpListLink)().Select(Function(t) t.Arguments).ToArray())
            End If
            Ui.CloseForm(f)
        End Sub)
        Assert.Equal({"False", "False", "150", "3", "1"}, {"Loop", "OSD", "Zoom", "Ss_ra", "Resize"}.Select(Function(k) StartTests.ReadIni("Settings", k)).ToArray())
        File.Delete(main_form.SettingsPath().Replace("\", "/"))
    End Sub

    <Fact>
    Public Sub ALanguageIsPreviewedUndoneByCancelOrCloseAndAppliedByOk()
        Dim lng = LanguageFile()
        Try
            Ui.WithForm(Sub(f)
                ' Both ways of leaving the dialog must undo the preview, so the language is still
                ' en after each.
                For Each leave In {"Cancel", "close"}
                    InSettings(f, Sub(d)
                        Assert.Equal({"English", "Testish"}, d.ComboBox1.Items.Cast(Of String)().ToArray())
                        d.ComboBox1.SelectedIndex = 1
                        ' Choosing a language applies it to the dialog at once, before OK is
                        ' pressed.
                        Assert.Equal("Testish settings", d.Text)
                        If leave = "Cancel" Then d.Cancel_Button.PerformClick() Else d.Close()
                    End Sub)
                    Assert.Equal("en", LanguageManager.Language)
                Next
                InSettings(f, Sub(d)
                    d.ComboBox1.SelectedIndex = 1
                    d.OK_Button.PerformClick()
                End Sub)
                Assert.Equal("xx", LanguageManager.Language)
                Assert.Equal("Testish open", f.ToolStripButtonOpen.Text)
                If Ui.HasTaskbar() Then Assert.Equal("Testish next", main_form.thumbButtonNext.Tooltip)
                Assert.Equal("No GIF" & Environment.NewLine & "here", f.LabelMain.Text)
                ' The language is reset here and the files are deleted in Finally, because OK
                ' saved the choice and later tests expect English.
                LanguageManager.Language = "en"
            End Sub)
        Finally
            File.Delete(lng)
            File.Delete(main_form.SettingsPath().Replace("\", "/"))
        End Try
    End Sub

    <Fact>
    Public Sub AMissingLanguageFileFallsBackToEnglish()
        Dim lng = LanguageFile()
        Dim said As List(Of String) = Nothing
        Ui.WithForm(Sub(f)
            InSettings(f, Sub(d)
                ' The file is deleted after the dialog has listed it, so choosing it finds nothing
                ' to load.
                File.Delete(lng)
                said = Ui.AnswerAll()
                d.ComboBox1.SelectedIndex = 1
                Assert.Equal("en", LanguageManager.Language)
                Ui.Press(d, "Cancel")
            End Sub)
            ' The message box can appear after the dialog's handler returns, so its text is waited
            ' for.
            Assert.True(Ui.WaitFor(Function() said.Count > 0))
        End Sub)
        Assert.StartsWith("Language file not found", said(0))
    End Sub

    <Fact>
    Public Sub AssociatingKeepsThePreviousHandlerAndResetRestoresIt()
        ' A previous handler is registered for .gif and any earlier 7GIF class key is removed, so
        ' the test starts from a known registry state.
        Registry.CurrentUser.CreateSubKey("Software\Classes\.gif").SetValue("", "OtherViewer")
        Registry.CurrentUser.DeleteSubKeyTree("Software\Classes\7GIF", False)
        Try
            Ui.WithForm(Sub(f)
                InSettings(f, Sub(d)
                    Dim jumpListBox = Ui.HasTaskbar()
                    ' The jump-list box stays disabled until the program is associated, and is
                    ' then enabled only where a taskbar exists.
                    Assert.False(d.ComboBox2.Enabled)
                    d.TabControl1.SelectedTab = d.TabPage2
                    Ui.AnswerAll()
                    d.ButtonAssociate.PerformClick()
                    Assert.Equal("7GIF", Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\.gif", "", Nothing))
                    ' Associating keeps the replaced handler in PreviousAssociation, and the reset
                    ' button puts it back and deletes the class key.
                    Assert.Equal("OtherViewer", Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\.gif", "PreviousAssociation", Nothing))
                    Assert.Contains("App.exe", CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\7GIF\shell\open\command", "", Nothing)))
                    Assert.Equal(jumpListBox, d.ComboBox2.Enabled)
                    Assert.True(d.ButtonResetPrev.Enabled)
                    d.ButtonResetPrev.PerformClick()
                    Assert.Equal("OtherViewer", Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\.gif", "", Nothing))
                    Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Classes\7GIF"))
                    Assert.False(d.ComboBox2.Enabled)
                    Ui.Press(d, "Cancel")
                End Sub)
            End Sub)
        Finally
            ' Only the .gif key needs removing here, since the reset already deleted the class
            ' key.
            Registry.CurrentUser.DeleteSubKeyTree("Software\Classes\.gif", False)
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramAndItsLinksOpenTheirAddresses()
        Dim log = Environment.GetEnvironmentVariable("XDG_OPEN_LOG")
        File.Delete(log)
        Dim labels As String() = Nothing
        Ui.WithForm(Sub(f)
            Ui.WhenOpen(Function(d) TypeOf d Is About,
                        Sub(d)
                            Dim a = DirectCast(d, About)
                            labels = {a.LabelProductName.Text, a.LabelVersion.Text, a.LabelCopyright.Text, a.LabelArchitecture.Text}
                            a.TabControl1.SelectedTab = a.TabPage2
                            ' Each link label must be drawn across its full width and must open
                            ' its address when clicked; the five clicks give the five lines the
                            ' log must hold.
                            For Each link In {a.LinkLabel1, a.LinkLabel2, a.LinkLabel3, a.LinkLabel4, a.LinkLabel5}
                                ' Drawn in full: link-blue ink in the label's first and last quarter.
                                Dim bmp As New Bitmap(link.Width, link.Height)
                                link.DrawToBitmap(bmp, New Rectangle(Point.Empty, link.Size))
                                ' inked(x0) scans Width \ 4 columns from x0 for a pixel whose blue
                                ' exceeds its red by more than 100. For an 80-pixel label that
                                ' covers columns 0–19 and 60–79.
                                Dim inked = Function(x0 As Integer) Enumerable.Range(x0, link.Width \ 4).Any(Function(x) Enumerable.Range(0, link.Height).Any(Function(y) bmp.GetPixel(x, y).B > bmp.GetPixel(x, y).R + 100))
                                Assert.True(inked(0) AndAlso inked(link.Width - link.Width \ 4), link.Name)
                                Ui.Call_(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
                            Next
                            Ui.Press(a, "Close")
                        End Sub)
            ' Ctrl+7 opens the About box.
            Ui.Key(f, Keys.Control Or Keys.D7)
        End Sub)
        Assert.Equal({"7GIF", "Version 1.3.0.0", "Copyright © 7GIF", "Architecture: 64bit (x64)"}, labels)
        ' The log is polled because opened addresses can reach it after the dialog has closed.
        Assert.True(Ui.WaitFor(Function() File.Exists(log) AndAlso File.ReadAllLines(log).Length = 5))
        Assert.Contains("http://www.brightway-studio.example/", File.ReadAllLines(log))
    End Sub

    <Fact>
    Public Sub ThumbnailButtonsFollowTheToolbarAndOpenedFilesBecomeRecent()
        If Not Ui.HasTaskbar() Then Return
        Dim a = Ui.GifFolder("7gif-taskbar", "a.gif", "b.gif")(0)
        Ui.WithSettings("AddToPlaylist=True", Sub(f)
            ' Opening a file adds its path to the shell's recent list.
            Assert.Contains(a, JumpList.RecentItems)
            Assert.True(main_form.thumbButtonPlayPause.Enabled And main_form.thumbButtonNext.Enabled And main_form.thumbButtonPrev.Enabled)
            f.CloseToolStripMenuItem.PerformClick()
            ' Closing the file disables all three thumbnail buttons, just as it disables the
            ' toolbar's play button.
            Assert.False(main_form.thumbButtonPlayPause.Enabled Or main_form.thumbButtonNext.Enabled Or main_form.thumbButtonPrev.Enabled)
            Assert.Equal(f.ToolStripButtonPlayPause.Enabled, main_form.thumbButtonPlayPause.Enabled)
        End Sub, a)
    End Sub
End Class
