''' <summary>
''' Starts the main form in each startup situation and checks what a user would see. One test writes
''' a full settings file, checks that every key reaches the form or its shared settings fields, and
''' checks that the file is unchanged after closing. Others check that a path given at startup opens
''' and plays, that text under a .gif name leaves the empty label, and that preload mode closes at
''' once without writing settings. The start commands -options, -about and -update must open their
''' dialog or run an update check, and the thumbnail buttons must pause, resume and change file.
''' </summary>
Public Class LoadTests
    ''' <summary>
    ''' xUnit builds a new class instance for each test, so the constructor makes sure this shared
    ''' temp folder exists before every test.
    ''' </summary>
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "7gif-load")

    Public Sub New()
        Directory.CreateDirectory(Dir)
    End Sub

    <Fact>
    Public Sub SettingsComeBackAndAreWrittenAgainUnchanged()
        Dim ini = main_form.SettingsPath().Replace("\", "/")
        ' BGColor=-16777216 is opaque black in ARGB (0xFF000000). Left=50 with Top=40 gives
        ' Location (50, 40), and Width=600 with Height=500 gives Size (600, 500).
        File.WriteAllText(ini, "[Window]" & vbCrLf & "State=0" & vbCrLf & "Top=40" & vbCrLf & "Left=50" & vbCrLf & "Height=500" & vbCrLf & "Width=600" & vbCrLf &
            "[Settings]" & vbCrLf & "SaveXY=True" & vbCrLf & "SaveHW=True" & vbCrLf & "Playlist_size=200" & vbCrLf & "Resize=1" & vbCrLf &
            "BGColor=-16777216" & vbCrLf & "Reposition=False" & vbCrLf & "Language=en" & vbCrLf & "UseAERO=False" & vbCrLf & "UsePreload=True" & vbCrLf &
            "FirstRun=False" & vbCrLf & "HideToolbar=True" & vbCrLf & "AlwaysOnTop=True" & vbCrLf & "PauseOnLostFocus=True" & vbCrLf & "UseJumpList=2" & vbCrLf &
            "Zoom=150" & vbCrLf & "UseTaskToolBar=False" & vbCrLf & "Loop=False" & vbCrLf & "OSD=False" & vbCrLf & "Ss_fs=True" & vbCrLf & "Ss_ra=3" & vbCrLf &
            "Quality=7" & vbCrLf & "AddToPlaylist=True" & vbCrLf)
        Dim before = File.ReadAllText(ini)
        Ui.WithForm(Sub(f)
            Assert.Equal(Color.Black.ToArgb(), f.PictureBox1.BackColor.ToArgb())
            Assert.Equal(New Point(50, 40), f.Location)
            Assert.Equal(New Size(600, 500), f.Size)
            Assert.True(f.TopMost)
            Assert.False(f.ToolBar.Visible)
            Assert.True(main_form.HideToolbar And main_form.PauseOnLostFocus And main_form.UsePreload And main_form.AddToPlaylist And main_form.Slideshow_fullscreen)
            Assert.False(main_form.Reposition Or main_form.UseAERO Or main_form.UseTaskToolBar Or main_form.LoopAnim Or main_form.OSD)
            Assert.Equal({1, 2, 150, 3, 7}, {main_form.WResize, main_form.UseJumpList, main_form.NewZoom, main_form.Slideshow_repeat, main_form.GIFInterpolation})
            Assert.Equal("en", LanguageManager.Language)
        End Sub)
        ' The form writes its settings back on close, and the text must match byte for byte, key
        ' order included.
        Assert.Equal(before, File.ReadAllText(ini))
        File.Delete(ini)
    End Sub

    <Fact>
    Public Sub PathGivenAtStartOpensAndPlays()
        Dim gif = Ui.MakeGif(Path.Combine(Dir, "anim one.gif"), 4)
        ' A quoted path split at its space is rejoined and unquoted.
        Dim args As New ObjectModel.ReadOnlyCollection(Of String)(("""" & gif & """").Split(" "c))
        Ui.Call_(My.MyProject.Application, "OnStartup", New ApplicationServices.StartupEventArgs(args))
        Assert.Equal(gif, main_form.FileOpen)
        Ui.WithForm(Sub(f)
            Assert.Equal("anim one.gif - 7GIF", f.Text)
            Assert.False(f.LabelMain.Visible)
            Dim seen As New HashSet(Of Integer)
            ' seen.Add returns False for an index already recorded, so the wait only succeeds once
            ' a fourth distinct frame index of the four-frame file has been shown.
            Ui.WaitFor(Function() seen.Add(main_form.findex) AndAlso seen.Count = 4, 3000)
            Assert.Equal(4, seen.Count)
        End Sub, gif)
    End Sub

    <Fact>
    Public Sub NonGifPathLeavesTheEmptyLabel()
        Dim txt = Path.Combine(Dir, "note.gif")
        File.WriteAllText(txt, "not a picture")
        Ui.WithForm(Sub(f)
            Assert.True(f.LabelMain.Visible)
            Assert.Null(main_form.gif)
            Assert.False(f.ToolStripButtonPlayPause.Enabled)
        End Sub, txt)
    End Sub

    <Fact>
    Public Sub PreloadClosesAtOnceWithoutWritingSettings()
        Dim ini = main_form.SettingsPath().Replace("\", "/")
        File.Delete(ini)
        Ui.Run(Sub()
                   ' Preloading is shared, so it is reset in Finally; otherwise a failed wait
                   ' would leave every later test starting in preload mode.
                   main_form.Preloading = True
                   Try
                       Dim f = Ui.StartForm()
                       Assert.True(Ui.WaitFor(Function() f.IsDisposed, 2000))
                   Finally
                       main_form.Preloading = False
                   End Try
               End Sub)
        Assert.False(File.Exists(ini))
    End Sub
End Class

Public Class StartCommandTests
    <Fact>
    Public Sub OptionsAndAboutGivenAtStartOpenTheirDialogs()
        For Each startCommand As String In {"-options", "-about"}
            Dim opened As String = Nothing
            Ui.Run(Sub()
                       ' The handler is registered before the form starts because the dialog opens
                       ' during startup, and closing it hands control back to the form.
                       Ui.WhenOpen(Function(d) TypeOf d Is settings OrElse TypeOf d Is About,
                                   Sub(d)
                                       opened = d.GetType().Name
                                       d.Close()
                                   End Sub)
                       Ui.WithForm(Sub(f) Assert.True(f.Visible), runCommand:=startCommand)
                   End Sub)
            Assert.Equal(If(startCommand = "-options", "settings", "About"), opened)
        Next
    End Sub

    <Fact>
    Public Sub UpdateGivenAtStartChecksForUpdates()
        Dim said As Func(Of String) = Nothing
        Ui.Run(Sub()
                   ' said() stays Nothing until a message box has been answered with OK, and it
                   ' then gives that message's text.
                   said = Ui.AnswerMessage("OK")
                   Ui.WithForm(Sub(f)
                       Assert.True(Ui.WaitFor(Function() said() IsNot Nothing, 20000))
                       Assert.True(Ui.WaitFor(Function() Not f.LabelUpdates.Visible))
                   End Sub, runCommand:="-update")
               End Sub)
    End Sub
End Class

Public Class ThumbnailButtonTests
    <Fact>
    Public Sub ThumbnailButtonsPlayPauseAndChangeFile()
        If Not Ui.HasTaskbar() Then Return
        Dim gifs = Ui.GifFolder("7gif-thumbs", "a.gif", "b.gif")
        Dim first = gifs(0), second = gifs(1)
        Ui.WithSettings("AddToPlaylist=True;Language=en", Sub(f)
            ' Pausing sets both the toolbar caption and the thumbnail tooltip to Play, and the
            ' frame index must not move during 200 ms of message pumping.
            main_form.thumbButtonPlayPause.PerformClick()
            Assert.Equal("Play", f.ToolStripButtonPlayPause.Text)
            Dim paused = main_form.findex
            Ui.Pump(200)
            Assert.Equal(paused, main_form.findex)
            Assert.Equal("Play", main_form.thumbButtonPlayPause.Tooltip)
            main_form.thumbButtonPlayPause.PerformClick()
            Assert.Equal("Pause", f.ToolStripButtonPlayPause.Text)
            main_form.thumbButtonNext.PerformClick()
            Assert.Equal(second, main_form.FileOpen)
            main_form.thumbButtonPrev.PerformClick()
            Assert.Equal(first, main_form.FileOpen)
        End Sub, first)
    End Sub
End Class
