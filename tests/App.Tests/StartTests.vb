''' <summary>
''' Deletes the settings file, then opens and closes the main window with nothing loaded. It then
''' reads each listed key back from the file that closing wrote. A key that closing does not save
''' makes the test fail.
''' </summary>
Public Class StartTests
    Private Shared ReadOnly ClosingKeys As String() = {"Window/State", "Window/Top", "Window/Left", "Window/Height", "Window/Width",
        "Settings/SaveXY", "Settings/SaveHW", "Settings/Playlist_size", "Settings/Resize", "Settings/BGColor", "Settings/Reposition",
        "Settings/Language", "Settings/UseAERO", "Settings/UsePreload", "Settings/FirstRun", "Settings/HideToolbar",
        "Settings/AlwaysOnTop", "Settings/PauseOnLostFocus", "Settings/UseJumpList", "Settings/Zoom", "Settings/UseTaskToolBar",
        "Settings/Loop", "Settings/OSD", "Settings/Ss_fs", "Settings/Ss_ra", "Settings/Quality", "Settings/AddToPlaylist"}

    Friend Shared Function ReadIni(ByVal section As String, ByVal key As String) As String
        Dim sb As New System.Text.StringBuilder(255)
        ' GetPrivateProfileString copies the value into the 255-character buffer. It gives the
        ' default "<missing>" when the section or key is absent, and the test treats that as not
        ' written.
        main_form.GetPrivateProfileString(section, key, "<missing>", sb, sb.Capacity, main_form.SettingsPath())
        Return sb.ToString()
    End Function

    <Fact>
    Public Sub MainFormOpensEmptyAndClosingWritesEverySetting()
        ' With the file gone, any key found later can only have been written by this run's
        ' closing.
        File.Delete(main_form.SettingsPath().Replace("\", "/"))
        Ui.WithForm(Sub(f)
            Assert.True(f.Visible)
            Assert.True(f.LabelMain.Visible)
            Assert.True(f.ToolBar.Visible)
            Ui.WaitFor(Function() f.LabelMain.Text.StartsWith("No GIF has been loaded"))
            Assert.StartsWith("No GIF has been loaded", f.LabelMain.Text)
        End Sub)
        For Each k In ClosingKeys
            Dim parts = k.Split("/"c)
            Assert.NotEqual("<missing>", ReadIni(parts(0), parts(1)))
        Next
    End Sub
End Class
