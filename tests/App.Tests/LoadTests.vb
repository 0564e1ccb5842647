Public Class LoadTests
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "7gif-load")

    Public Sub New()
        Directory.CreateDirectory(Dir)
    End Sub

    <Fact>
    Public Sub SettingsComeBackAndAreWrittenAgainUnchanged()
        Dim ini = main_form.SettingsPath().Replace("\", "/")
        File.WriteAllText(ini, "[Window]" & vbCrLf & "State=0" & vbCrLf & "Top=40" & vbCrLf & "Left=50" & vbCrLf & "Height=500" & vbCrLf & "Width=600" & vbCrLf &
            "[Settings]" & vbCrLf & "SaveXY=True" & vbCrLf & "SaveHW=True" & vbCrLf & "Playlist_size=200" & vbCrLf & "Resize=1" & vbCrLf &
            "BGColor=-16777216" & vbCrLf & "Reposition=False" & vbCrLf & "Language=en" & vbCrLf & "UseAERO=False" & vbCrLf & "UsePreload=True" & vbCrLf &
            "FirstRun=False" & vbCrLf & "HideToolbar=True" & vbCrLf & "AlwaysOnTop=True" & vbCrLf & "PauseOnLostFocus=True" & vbCrLf & "UseJumpList=2" & vbCrLf &
            "Zoom=150" & vbCrLf & "UseTaskToolBar=False" & vbCrLf & "Loop=False" & vbCrLf & "OSD=False" & vbCrLf & "Ss_fs=True" & vbCrLf & "Ss_ra=3" & vbCrLf &
            "Quality=7" & vbCrLf & "AddToPlaylist=True" & vbCrLf)
        Dim before = File.ReadAllText(ini)
        Ui.Run(Sub()
                   Dim f = Ui.StartForm()
                   Assert.Equal(Color.Black.ToArgb(), f.PictureBox1.BackColor.ToArgb())
                   Assert.Equal(New Point(50, 40), f.Location)
                   Assert.Equal(New Size(600, 500), f.Size)
                   Assert.True(f.TopMost)
                   Assert.False(f.ToolBar.Visible)
                   Assert.True(main_form.HideToolbar And main_form.PauseOnLostFocus And main_form.UsePreload And main_form.AddToPlaylist And main_form.Slideshow_fullscreen)
                   Assert.False(main_form.Reposition Or main_form.UseAERO Or main_form.UseTaskToolBar Or main_form.LoopAnim Or main_form.OSD)
                   Assert.Equal({1, 2, 150, 3, 7}, {main_form.WResize, main_form.UseJumpList, main_form.NewZoom, main_form.Slideshow_repeat, main_form.GIFInterpolation})
                   Assert.Equal("en", LanguageManager.Language)
                   Ui.CloseForm(f)
               End Sub)
        Assert.Equal(before, File.ReadAllText(ini))
        File.Delete(ini)
    End Sub

    <Fact>
    Public Sub PathGivenAtStartOpensAndPlays()
        Dim gif = Ui.MakeGif(Path.Combine(Dir, "anim one.gif"), 4)
        Ui.Run(Sub()
                   Dim f = Ui.StartForm(gif)
                   Assert.Equal("anim one.gif - 7GIF", f.Text)
                   Assert.False(f.LabelMain.Visible)
                   Dim seen As New HashSet(Of Integer)
                   Ui.WaitFor(Function() seen.Add(main_form.findex) AndAlso seen.Count = 4, 3000)
                   Assert.Equal(4, seen.Count)
                   Ui.CloseForm(f)
               End Sub)
    End Sub

    <Fact>
    Public Sub NonGifPathLeavesTheEmptyLabel()
        Dim txt = Path.Combine(Dir, "note.gif")
        File.WriteAllText(txt, "not a picture")
        Ui.Run(Sub()
                   Dim f = Ui.StartForm(txt)
                   Assert.True(f.LabelMain.Visible)
                   Assert.Null(main_form.gif)
                   Assert.False(f.ToolStripButtonPlayPause.Enabled)
                   Ui.CloseForm(f)
               End Sub)
    End Sub

    <Fact>
    Public Sub PreloadClosesAtOnceWithoutWritingSettings()
        Dim ini = main_form.SettingsPath().Replace("\", "/")
        File.Delete(ini)
        Ui.Run(Sub()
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
