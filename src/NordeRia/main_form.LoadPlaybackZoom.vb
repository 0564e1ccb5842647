' Keeps a GIF viewer's main window running: it restores settings from an INI file when the form
' loads, saves them when it closes, and draws, zooms, pans and animates the loaded GIF in
' PictureBox1. Playback runs on a one-shot System.Timers.Timer. FrameTimer_callback moves findex
' forward or back, calls ShowGif to select that frame (moving to the UI thread when needed), then
' sets the next interval and starts the timer again. Paint draws the frame at DrawPoint, scaled by
' Zoom. The zoom and mouse handlers change Zoom, DrawPoint and UseCustomDrawPoint, which Paint
' reads to decide whether to re-centre. The update check runs on its own thread and reaches the UI
' only through Invoke.
Imports System.Threading

Namespace NordeRia
Partial Public Class main_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Where settings.ini is read at start and written on close.
    ''' </summary>
    Friend Shared Function SettingsPath() As String
        ' When the OS major version is 6 or higher and the program's folder path contains the
        ' Program Files path, settings go in a subfolder of the common application data folder,
        ' created on first use. Otherwise, or on older versions, the file sits beside the
        ' executable.
        Dim croot As String 'Path config. file
        If Environment.OSVersion.Version.Major >= 6 Then
            If My.Application.Info.DirectoryPath.IndexOf(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)) > -1 Then 'Verifica se l'app base è su una cartella di sistema
                If Not System.IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\7GIF") Then 'verifica che la cartella per il config file sia stata gia creata
                    System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\7GIF\") 'se no la crea
                End If
                croot = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\7GIF\settings.ini"
            Else
                croot = My.Application.Info.DirectoryPath & "\settings.ini" 'file su disco
            End If
        Else
            croot = My.Application.Info.DirectoryPath & "\settings.ini" 'file su disco
        End If
        Return croot
    End Function

    Private Sub main_form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form stays hidden while settings are applied and is shown only near the end, so it
        ' first appears with its restored size, position and state.
        Me.Hide()
        ' A preloading instance closes at once without reading anything, and FormClosing skips
        ' saving for it too.
        If Preloading = True Then
            Application.DoEvents()
            Close()
            Exit Sub
        End If
        ' KeyPreview lets main_form_KeyDown see keys before the focused control does.
        KeyPreview = True
        ' One buffer is reused for every read, so its text must be taken before the next call.
        Dim nSize As New System.Text.StringBuilder(255)
        Dim IniPath As String = SettingsPath()
        ' BGColor holds a signed ARGB integer. The default -1 is opaque white.
        GetPrivateProfileString("Settings", "BGColor", "-1", nSize, nSize.Capacity, IniPath)
        ' The text is converted with CInt, so the stored value must be a whole number; the default
        ' gives Color.FromArgb(-1).
        PictureBox1.BackColor = Color.FromArgb(CInt(nSize.ToString))
        GetPrivateProfileString("Settings", "SaveHW", "True", nSize, nSize.Capacity, IniPath)
        SaveHW = nSize.ToString
        If SaveHW = True Then
            ' The defaults 442 and 477 are the same sizes FormClosing writes when SaveHW is off.
            GetPrivateProfileString("Window", "Height", "442", nSize, nSize.Capacity, IniPath)
            Height = nSize.ToString
            GetPrivateProfileString("Window", "Width", "477", nSize, nSize.Capacity, IniPath)
            Width = nSize.ToString
        Else
            Height = 442
            Width = 477
        End If
        GetPrivateProfileString("Settings", "SaveXY", "True", nSize, nSize.Capacity, IniPath)
        SaveXY = nSize.ToString
        If SaveXY = True Then
            ' The default position centres the window using the Height and Width set just above,
            ' so size must be read before position. For example, a 1080-pixel-high screen and a
            ' height of 442 give a Top of (1080 - 442) / 2 = 319.
            GetPrivateProfileString("Window", "Top", CStr((My.Computer.Screen.Bounds.Height - Height) / 2), nSize, nSize.Capacity, IniPath)
            Top = nSize.ToString
            GetPrivateProfileString("Window", "Left", CStr((My.Computer.Screen.Bounds.Width - Width) / 2), nSize, nSize.Capacity, IniPath)
            Left = nSize.ToString
        Else
            Top = CInt((My.Computer.Screen.Bounds.Height - Height) / 2)
            Left = CInt((My.Computer.Screen.Bounds.Width - Width) / 2)
        End If
        GetPrivateProfileString("Settings", "Reposition", "True", nSize, nSize.Capacity, IniPath)
        Reposition = nSize.ToString
        GetPrivateProfileString("Settings", "UsePreload", "False", nSize, nSize.Capacity, IniPath)
        UsePreload = nSize.ToString
        GetPrivateProfileString("Settings", "UseAERO", "True", nSize, nSize.Capacity, IniPath)
        UseAERO = nSize.ToString
        Application.DoEvents()
        ' Glass is applied only when both the setting and Aero.IsAEROAvailable are true. If
        ' HideToolbar turns out true below, it is undone for sizable windows by calling
        ' AeroGlassFX again with 0.
        If UseAERO = True And Aero.IsAEROAvailable = True Then
            BackColor = Color.Black
            Aero.AeroGlassFX(Handle, 0, 0, 0, 37)
        End If
        Dim lang As String
        ' The default language comes from the parent of the UI culture: it, fr or es, otherwise
        ' en. A Language value already in the file overrides it.
        If My.Application.UICulture.Parent.ToString = "it" Then
            lang = "it"
        ElseIf My.Application.UICulture.Parent.ToString = "fr" Then
            lang = "fr"
        ElseIf My.Application.UICulture.Parent.ToString = "es" Then
            lang = "es"
        Else
            lang = "en"
        End If
        GetPrivateProfileString("Settings", "Language", lang, nSize, nSize.Capacity, IniPath)
        LanguageManager.Language = nSize.ToString
        GetPrivateProfileString("Window", "State", "0", nSize, nSize.Capacity, IniPath)
        ' State 0 is FormWindowState.Normal. FormClosing writes 0 for a minimized window, so a
        ' window closed while minimized reopens normal.
        WindowState = nSize.ToString
        ' Major and Minor are joined as digits, cut to two after a one-digit major, so 6.1 gives 61
        ' and 10.0 gives 100.
        Dim WinVersion As Integer = CInt(CStr(Environment.OSVersion.Version.Major) & CStr(Environment.OSVersion.Version.Minor))
        ' The cut applies only when the major version is below 10. A two-digit minor such as 6.10
        ' gives 610, which becomes 61, while 10.0 keeps 100 and still passes the ">= 61" checks
        ' below.
        If Len(WinVersion.ToString) > 2 And Environment.OSVersion.Version.Major < 10 Then WinVersion = WinVersion.ToString.Remove(2, 1)
        GetPrivateProfileString("Settings", "AlwaysOnTop", "False", nSize, nSize.Capacity, IniPath)
        TopMost = nSize.ToString
        ' The topmost images mark the toolbar button and menu item as active when the window
        ' restores as always-on-top.
        If TopMost = True Then
            ToolStriptopmost.Image = My.Resources.topmost_active
            WindowAlwaysOnTopToolStripMenuItem.Image = My.Resources.topmost_active
        End If
        GetPrivateProfileString("Settings", "PauseOnLostFocus", "False", nSize, nSize.Capacity, IniPath)
        PauseOnLostFocus = nSize.ToString
        GetPrivateProfileString("Settings", "HideToolbar", "False", nSize, nSize.Capacity, IniPath)
        HideToolbar = nSize.ToString
        If HideToolbar = True Then
            ' With the toolbar hidden, the picture box grows by 37 pixels to take the toolbar's
            ' space.
            PictureBox1.Height = PictureBox1.Height + 37
            ToolBar.Visible = False
            ToolStripMenuItemHidetoolbarContext.Image = My.Resources.showtoolbar
            If UseAERO = True And Aero.IsAEROAvailable = True And FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
                Aero.AeroGlassFX(Handle, 0, 0, 0, 0)
                BackColor = Color.AliceBlue
            End If
        End If
        ' On Windows 7 and later the default is 0, showing recent files. Elsewhere it is -1, which
        ' matches none of the jump-list branches below.
        If WinVersion >= 61 Then
            GetPrivateProfileString("Settings", "UseJumpList", "0", nSize, nSize.Capacity, IniPath)
        Else
            GetPrivateProfileString("Settings", "UseJumpList", "-1", nSize, nSize.Capacity, IniPath)
        End If
        UseJumpList = nSize.ToString
        GetPrivateProfileString("Settings", "Zoom", "100", nSize, nSize.Capacity, IniPath)
        NewZoom = nSize.ToString
        GetPrivateProfileString("Settings", "UseTaskToolBar", "True", nSize, nSize.Capacity, IniPath)
        UseTaskToolBar = nSize.ToString
        GetPrivateProfileString("Settings", "Playlist_size", "160", nSize, nSize.Capacity, IniPath)
        Playlist_width = nSize.ToString
        ' The playlist panel gets its kept width back, its right edge staying where it is.
        Playlist_Panel.Left = Playlist_Panel.Right - Playlist_width
        ' Left is set before Width so the right edge ends where it was. With Right at 400 and a
        ' kept width of 160, Left becomes 240, and after the width is set the panel again ends at
        ' 400.
        Playlist_Panel.Width = Playlist_width
        GetPrivateProfileString("Settings", "Resize", "0", nSize, nSize.Capacity, IniPath)
        WResize = nSize.ToString
        GetPrivateProfileString("Settings", "Loop", "True", nSize, nSize.Capacity, IniPath)
        LoopAnim = nSize.ToString
        GetPrivateProfileString("Settings", "OSD", "True", nSize, nSize.Capacity, IniPath)
        OSD = nSize.ToString
        GetPrivateProfileString("Settings", "Ss_fs", "False", nSize, nSize.Capacity, IniPath)
        Slideshow_fullscreen = nSize.ToString
        GetPrivateProfileString("Settings", "Ss_ra", "1", nSize, nSize.Capacity, IniPath)
        Slideshow_repeat = nSize.ToString
        GetPrivateProfileString("Settings", "Quality", "0", nSize, nSize.Capacity, IniPath)
        GIFInterpolation = nSize.ToString
        GetPrivateProfileString("Settings", "AddToPlaylist", "False", nSize, nSize.Capacity, IniPath)
        AddToPlaylist = nSize.ToString
        ' The frame timer is restarted by its own callback after each frame.
        FrameTimer = New System.Timers.Timer
        ' With AutoReset off, each Elapsed fires once. FrameTimer_callback sets the next frame's
        ' Interval and starts the timer again.
        FrameTimer.AutoReset = False
        AddHandler FrameTimer.Elapsed, AddressOf FrameTimer_callback
        If WinVersion >= 61 Then 'Thumbnail toolbar buttons exist from Windows 7 on
            ' Each button's icon is built from a resource bitmap through GetHicon, and its tooltip
            ' comes from LanguageManager.
            thumbButtonPlayPause = New ThumbnailToolBarButton(Drawing.Icon.FromHandle(My.Resources.play.GetHicon), LanguageManager.GetLanguageString(101))
            AddHandler thumbButtonPlayPause.Click, AddressOf thumbButtonPlayPause_Click
            thumbButtonPrev = New ThumbnailToolBarButton(Drawing.Icon.FromHandle(My.Resources.file_prev.GetHicon), LanguageManager.GetLanguageString(113))
            AddHandler thumbButtonPrev.Click, AddressOf thumbButtonPrev_Click
            thumbButtonNext = New ThumbnailToolBarButton(Drawing.Icon.FromHandle(My.Resources.file_next.GetHicon), LanguageManager.GetLanguageString(114))
            AddHandler thumbButtonNext.Click, AddressOf thumbButtonNext_Click
            TaskbarManager.Instance.ThumbnailToolBars.AddButtons(Handle, thumbButtonPlayPause, thumbButtonPrev, thumbButtonNext)
            Application.DoEvents()
            thumbButtonPlayPause.Enabled = False 'Toolbar buttons are disabled at the startup
            thumbButtonPrev.Enabled = False
            thumbButtonNext.Enabled = False
            thumbButtonPlayPause.Visible = UseTaskToolBar
            thumbButtonPrev.Visible = UseTaskToolBar
            thumbButtonNext.Visible = UseTaskToolBar
        Else
            ' On systems without thumbnail toolbars the setting is forced off. Stop_Click, Play
            ' and Pausa touch thumbButtonPlayPause only when UseTaskToolBar is true, so they skip
            ' the buttons that were not created here.
            UseTaskToolBar = False
        End If
        ' The jump list is built only while .gif files are associated with this program.
        If Microsoft.Win32.Registry.GetValue("HKEY_CLASSES_ROOT\.gif", "", Nothing) = appId Then
            Associated = True
        End If
        ' Timer_language calls ChangeLanguage once the window is up.
        Timer_language.Enabled = True
        ' A file already named in FileOpen is opened before the window is shown.
        If FileOpen <> "" Then
            OpenGIF(FileOpen, False)
        End If
        Show()
        If WinVersion >= 61 Then
            windowsTaskbar = TaskbarManager.Instance
            ' ApplicationId is set on the taskbar manager before the jump list is created.
            windowsTaskbar.ApplicationId = appId
            jumpList = Microsoft.WindowsAPICodePack.Taskbar.JumpList.CreateJumpList()
            Application.DoEvents()
            If Associated = True Then
                ' UseJumpList 0 shows recent files, 1 tasks only, 2 recent files and tasks.
                If UseJumpList = 0 Then
                    jumpList.ClearAllUserTasks()
                    jumpList.KnownCategoryToDisplay = JumpListKnownCategoryType.Recent
                    jumpList.Refresh()
                End If
                If UseJumpList = 1 Then
                    jumpList.ClearAllUserTasks()
                    jumpList.KnownCategoryToDisplay = JumpListKnownCategoryType.Neither
                End If
                If UseJumpList = 2 Then
                    jumpList.ClearAllUserTasks()
                    jumpList.KnownCategoryToDisplay = JumpListKnownCategoryType.Recent
                End If
                ' Values 1 and 2 add three tasks, each starting this executable again with
                ' -update, -options or -about and using its first icon.
                If UseJumpList >= 1 Then
                    jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, LanguageManager.GetLanguageString(132)) With {.Arguments = "-update", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                    jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, LanguageManager.GetLanguageString(133)) With {.Arguments = "-options", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                    jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, LanguageManager.GetLanguageString(134)) With {.Arguments = "-about", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                End If
                jumpList.Refresh()
            End If
        End If
        ' A pending command runs last, once the window and jump list exist. It goes through
        ' JumpListCommand, the same path the options menu item uses.
        If RunCommand <> "" Then
            JumpListCommand(RunCommand)
        End If
    End Sub

    Private Sub main_form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A preloading instance loaded no settings, so it saves none.
        If Not Preloading Then
            ' Playback stops first so the timer callback does not change frames while settings are
            ' written.
            IsPlaying = False
            FrameTimer.Stop()
            Dim croot As String = SettingsPath() 'Path config. file


            If Me.WindowState = FormWindowState.Minimized Then
                WritePrivateProfileString("Window", "State", "0", croot)
            Else
                ' The WindowState value is written as its number, and Load assigns that number
                ' back to WindowState.
                WritePrivateProfileString("Window", "State", Me.WindowState, croot)
            End If

            ' The window is restored to Normal before its bounds are read, so the Top, Left,
            ' Height and Width written below are those of the normal window.
            If Me.WindowState <> FormWindowState.Normal Then Me.WindowState = FormWindowState.Normal

            'save location form
            WritePrivateProfileString("Settings", "SaveXY", SaveXY, croot)
            If SaveXY = True Then
                WritePrivateProfileString("Window", "Top", Me.Top, croot)
                WritePrivateProfileString("Window", "Left", Me.Left, croot)
            Else
                ' With SaveXY off, the saved position centres the default 442 by 477 size, not the
                ' current size.
                WritePrivateProfileString("Window", "Top", CInt((My.Computer.Screen.Bounds.Height - 442) / 2), croot)
                WritePrivateProfileString("Window", "Left", CInt((My.Computer.Screen.Bounds.Width - 477) / 2), croot)
            End If

            'save size form
            WritePrivateProfileString("Settings", "SaveHW", SaveHW, croot)
            If SaveHW = True Then
                WritePrivateProfileString("Window", "Height", Me.Height, croot)
                WritePrivateProfileString("Window", "Width", Me.Width, croot)
            Else
                WritePrivateProfileString("Window", "Height", 442, croot)
                WritePrivateProfileString("Window", "Width", 477, croot)
            End If

            WritePrivateProfileString("Settings", "Playlist_size", Playlist_width, croot)
            WritePrivateProfileString("Settings", "Resize", WResize, croot)

            ' The colour is stored as its signed ARGB integer, which Load passes back to
            ' Color.FromArgb.
            WritePrivateProfileString("Settings", "BGColor", PictureBox1.BackColor.ToArgb, croot)
            WritePrivateProfileString("Settings", "Reposition", Reposition, croot)
            WritePrivateProfileString("Settings", "Language", LanguageManager.Language, croot)
            WritePrivateProfileString("Settings", "UseAERO", UseAERO, croot)
            WritePrivateProfileString("Settings", "UsePreload", UsePreload, croot)
            WritePrivateProfileString("Settings", "FirstRun", "False", croot)
            WritePrivateProfileString("Settings", "HideToolbar", HideToolbar, croot)
            WritePrivateProfileString("Settings", "AlwaysOnTop", TopMost, croot)
            WritePrivateProfileString("Settings", "PauseOnLostFocus", PauseOnLostFocus, croot)
            WritePrivateProfileString("Settings", "UseJumpList", UseJumpList, croot)
            WritePrivateProfileString("Settings", "Zoom", NewZoom, croot)
            WritePrivateProfileString("Settings", "UseTaskToolBar", UseTaskToolBar, croot)
            WritePrivateProfileString("Settings", "Loop", LoopAnim, croot)
            WritePrivateProfileString("Settings", "OSD", OSD, croot)
            WritePrivateProfileString("Settings", "Ss_fs", Slideshow_fullscreen, croot)
            WritePrivateProfileString("Settings", "Ss_ra", Slideshow_repeat, croot)
            WritePrivateProfileString("Settings", "Quality", GIFInterpolation, croot)
            WritePrivateProfileString("Settings", "AddToPlaylist", AddToPlaylist, croot)

            ' The timer is disposed only after playback has stopped and every setting is written.
            FrameTimer.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' The frame timer is a System.Timers.Timer, so this may run on a pool thread. It re-enters
    ''' itself on the UI thread through the picture box it checked, and any exception from Invoke
    ''' is discarded.
    ''' </summary>
    Private Sub ShowGif()
        If PictureBox1.InvokeRequired Then
            Try
                PictureBox1.Invoke(New ShowGIFCallback(AddressOf ShowGif))
            Catch ex As Exception

            End Try

        Else
            ' With no image loaded there is nothing to select or redraw.
            If gif Is Nothing Then
            Else
                ' SelectActiveFrame makes gif draw frame findex, and Invalidate lets
                ' PictureBox1_Paint draw it. findex must lie from 0 to fcount - 1, which
                ' FrameTimer_callback keeps by wrapping or stopping.
                gif.SelectActiveFrame(GifFrameDimension, findex)
                PictureBox1.Invalidate()
            End If
        End If
    End Sub

    'mouse drag

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        If gif Is Nothing Then
        Else
            ' Panning starts only when the zoomed image is wider or taller than the box. The mouse
            ' point and the current DrawPoint are kept so MouseMove can move the image by the
            ' mouse's offset from them.
            If CInt(gif.Width * Zoom) > PictureBox1.Width Or CInt(gif.Height * Zoom) > PictureBox1.Height Then
                MouseStartPoint = New Point(e.X, e.Y)
                PictureStartPoint = New Point(DrawPoint)
                PictureBox1.Cursor = New Cursor(My.Resources.closed_hand.Handle)
            End If
        End If
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If gif Is Nothing Then
        Else
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If CInt(gif.Width * Zoom) > PictureBox1.Width Or CInt(gif.Height * Zoom) > PictureBox1.Height Then
                    ' The new origin is the starting origin moved by the mouse's travel since
                    ' MouseDown.
                    Dim drawX As Integer = PictureStartPoint.X - (MouseStartPoint.X - e.X)
                    Dim drawY As Integer = PictureStartPoint.Y - (MouseStartPoint.Y - e.Y)

                    ' Each axis is clamped between the box size minus the image size and 0, so no
                    ' gap opens at either edge. With a 400-pixel box and a 600-pixel image, a drag
                    ' to -250 becomes -200, and a drag to 30 becomes 0.
                    Dim maxDrawX As Integer = PictureBox1.Width - CInt(gif.Width * Zoom)
                    Dim maxDrawY As Integer = PictureBox1.Height - CInt(gif.Height * Zoom)

                    If drawX > 0 Then drawX = 0
                    If drawY > 0 Then drawY = 0
                    ' When the image fits on an axis, its lower bound is replaced by the centred
                    ' position. With a 300-pixel image in a 400-pixel box, the bound becomes 49,
                    ' and since drawX was already held at 0 or below, it is raised to 49, which
                    ' keeps that axis centred.
                    If maxDrawY > 0 Then maxDrawY = PictureBox1.Height / 2 - gif.Height * Zoom / 2 - 1
                    If maxDrawX > 0 Then maxDrawX = PictureBox1.Width / 2 - gif.Width * Zoom / 2 - 1
                    If drawX < maxDrawX Then drawX = maxDrawX
                    If drawY < maxDrawY Then drawY = maxDrawY
                    DrawPoint = New Point(drawX, drawY)
                    ' Setting the flag stops Paint from re-centring over the dragged position.
                    UseCustomDrawPoint = True
                    PictureBox1.Invalidate()
                End If
            End If
        End If
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        ' While LabelMain is visible, no image is drawn.
        If LabelMain.Visible = True Then Exit Sub
        If gif Is Nothing Then
        Else
            'start: fix loading image when use custom drag point
            If UseCustomDrawPoint = False Then
                ' The image is centred. With a 400-pixel box and a 200-pixel image at zoom 1, X is
                ' 400 / 2 - 100 - 1 = 99.
                DrawPoint = New Point(PictureBox1.Width / 2 - gif.Width * Zoom / 2 - 1, PictureBox1.Height / 2 - gif.Height * Zoom / 2 - 1)
            Else
                ' A dragged position is dropped once the zoomed image fits inside the box both
                ' ways, and the image is centred again.
                If CInt(gif.Width * Zoom) < PictureBox1.Width And CInt(gif.Height * Zoom) < PictureBox1.Height Then
                    UseCustomDrawPoint = False
                    DrawPoint = New Point(PictureBox1.Width / 2 - gif.Width * Zoom / 2 - 1, PictureBox1.Height / 2 - gif.Height * Zoom / 2 - 1)
                End If
            End If
            'end: fix loading image when use custom drag point
            e.Graphics.InterpolationMode = GIFInterpolation

            ' The frame is drawn at DrawPoint scaled by Zoom, with the smoothing chosen by the
            ' Quality setting assigned just above.
            e.Graphics.DrawImage(gif, DrawPoint.X, DrawPoint.Y, CInt(gif.Width * Zoom), CInt(gif.Height * Zoom))
            e.Dispose()
        End If
    End Sub

    Private Sub Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonStop.Click
        If gif Is Nothing Then
        Else
            ' The frame timer stops, the play button returns to its play image and text, and
            ' findex goes back to 0 so ShowGif shows the first frame.
            IsPlaying = False
            FrameTimer.Stop()
            ToolStripButtonPlayPause.Image = My.Resources.play
            ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101)
            If UseTaskToolBar Then
                thumbButtonPlayPause.Icon = Icon.FromHandle(My.Resources.play.GetHicon)
                thumbButtonPlayPause.Tooltip = ToolStripButtonPlayPause.Text
            End If
            findex = 0
            ShowGif()
        End If
    End Sub

    Private Sub Zoom_min_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonZoomMinus.Click
        If gif Is Nothing Then
        Else
            ' Zoom drops in steps of 0.1 only while it is above 0.11, so the smallest reachable
            ' zoom is about 10%.
            If Zoom > 0.11 Then
                If UseCustomDrawPoint Then
                    ' With a dragged position, the origin moves by half the size lost, keeping the
                    ' image centre in place. A 500-pixel-wide image at zoom 2.0 loses 50 pixels,
                    ' so X moves right by 25. The origin is then held at 0 or below, and if the
                    ' far edge would fall short of the box, the image is shifted to meet it.
                    Dim drawX As Integer = DrawPoint.X + CInt((gif.Width * Zoom - (gif.Width * (Zoom - 0.1))) / 2)
                    Dim drawY As Integer = DrawPoint.Y + CInt((gif.Height * Zoom - (gif.Height * (Zoom - 0.1))) / 2)

                    Dim sizeY As Integer = drawY + gif.Height * (Zoom - 0.1)
                    Dim sizeX As Integer = drawX + gif.Width * (Zoom - 0.1)
                    If drawX > 0 Then drawX = 0
                    If drawY > 0 Then drawY = 0
                    If sizeY < PictureBox1.Height Then drawY += (PictureBox1.Height - sizeY)
                    If sizeX < PictureBox1.Width Then drawX += (PictureBox1.Width - sizeX)
                    DrawPoint = New Point(drawX, drawY)
                End If
                ' The cursor is chosen from the zoom about to be applied: an open hand while the
                ' image will still overflow, otherwise an arrow.
                If CInt(gif.Width * (Zoom - 0.1)) > PictureBox1.Width Or CInt(gif.Height * (Zoom - 0.1)) > PictureBox1.Height Then
                    PictureBox1.Cursor = New Cursor(My.Resources.open_hand.Handle)
                Else
                    PictureBox1.Cursor = Cursors.Arrow
                End If
                Zoom -= 0.1

                If OSD Then
                    ' The percentage is shown on screen, and the label timer is disabled and
                    ' enabled again so its count restarts on every step.
                    LabelZoom.Text = CInt(Zoom * 100) & "%"
                    LabelZoom.Visible = True

                    If ZoomLabelTimer.Enabled Then ZoomLabelTimer.Enabled = False
                    ZoomLabelTimer.Enabled = True
                End If

                PictureBox1.Invalidate()
            End If
        End If
    End Sub
    Private Sub Zoom_plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonZoomPlus.Click
        If gif Is Nothing Then
        Else
            ' Zoom rises in steps of 0.1 only while it is below 9.99, so the largest reachable
            ' zoom is about 1000%.
            If Zoom < 9.99 Then
                If UseCustomDrawPoint Then
                    ' With a dragged position, the origin moves left and up by half the growth so
                    ' the image centre stays put.
                    Dim drawX As Integer = DrawPoint.X - CInt((gif.Width * (Zoom + 0.1) - (gif.Width * Zoom)) / 2)
                    Dim drawY As Integer = DrawPoint.Y - CInt((gif.Height * (Zoom + 0.1) - (gif.Height * Zoom)) / 2)

                    DrawPoint = New Point(drawX, drawY)
                End If
                If CInt(gif.Width * (Zoom + 0.1)) > PictureBox1.Width Or CInt(gif.Height * (Zoom + 0.1)) > PictureBox1.Height Then
                    PictureBox1.Cursor = New Cursor(My.Resources.open_hand.Handle)
                Else
                    PictureBox1.Cursor = Cursors.Arrow
                End If
                Zoom += 0.1

                If OSD Then
                    LabelZoom.Text = CInt(Zoom * 100) & "%"
                    LabelZoom.Visible = True

                    If ZoomLabelTimer.Enabled Then ZoomLabelTimer.Enabled = False
                    ZoomLabelTimer.Enabled = True
                End If

                PictureBox1.Invalidate()
            End If
        End If
    End Sub

    Private Sub Zoom_100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonZoom100.Click
        If gif Is Nothing Then
        Else
            ' Clearing the flag makes Paint centre the image at 100%.
            UseCustomDrawPoint = False
            Zoom = 1

            If OSD Then
                LabelZoom.Text = CInt(Zoom * 100) & "%"
                LabelZoom.Visible = True

                If ZoomLabelTimer.Enabled Then ZoomLabelTimer.Enabled = False
                ZoomLabelTimer.Enabled = True
            End If

            PictureBox1.Invalidate()
        End If
    End Sub

    Private Sub Zoom_fit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonZoomFit.Click
        If gif Is Nothing Then
        Else
            UseCustomDrawPoint = False
            ' The zoom is chosen by whichever side limits the fit. For a 400 by 300 box and a 200
            ' by 100 image, width scaling gives a height of 200, which fits, so Zoom is 2. For a
            ' 100 by 200 image, width scaling would give 800, so Zoom is 300 / 200 = 1.5.
            If (PictureBox1.Width / gif.Width * gif.Height) > PictureBox1.Height Then
                Zoom = PictureBox1.Height / gif.Height
            Else
                Zoom = PictureBox1.Width / gif.Width
            End If

            If OSD Then
                LabelZoom.Text = CInt(Zoom * 100) & "%"
                LabelZoom.Visible = True

                If ZoomLabelTimer.Enabled Then ZoomLabelTimer.Enabled = False
                ZoomLabelTimer.Enabled = True
            End If

            PictureBox1.Invalidate()
        End If
    End Sub

    Private Sub main_form_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim s() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' A drop is accepted only for a single path that is not a folder and has a .gif
            ' extension in any letter case. The path is stored in FileOpen and then opened.
            If s.Length <= 1 Then
                If (System.IO.File.GetAttributes(s(0)) And System.IO.FileAttributes.Directory) <> System.IO.FileAttributes.Directory Then
                    If String.Equals(System.IO.Path.GetExtension(s(0)), ".gif", StringComparison.OrdinalIgnoreCase) Then
                        FileOpen = s(0)
                        OpenGIF(FileOpen, False)
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub main_form_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' The effect stays None unless the dragged data passes the same test DragDrop uses, so
        ' other drops are refused at the cursor.
        e.Effect = DragDropEffects.None
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim s() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            If s.Length <= 1 Then
                If (System.IO.File.GetAttributes(s(0)) And System.IO.FileAttributes.Directory) <> System.IO.FileAttributes.Directory Then
                    If String.Equals(System.IO.Path.GetExtension(s(0)), ".gif", StringComparison.OrdinalIgnoreCase) Then
                        e.Effect = DragDropEffects.Move
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub InformazioniSuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazioniSuToolStripMenuItem.Click
        My.Forms.About.ShowDialog()
    End Sub

    Private Sub main_form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control = True And e.KeyCode = Keys.O Then Me.ToolStripButtonOpen_Click(Me, e)
        If e.Control = True And e.KeyCode = Keys.L Then Me.ToolStripMenuItemPlaylist_Click(Me, e)
        ' The Apps key opens the context menu at point 64,64 inside the picture box.
        If e.KeyCode = Keys.Apps Then RightClickContextMenu.Show(PictureBox1, New Point(64, 64))
        If e.KeyCode = Keys.Escape Then
            ' Escape leaves borderless full-screen mode if it is active; otherwise it closes the
            ' window.
            If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                Me.ViewInFullScreenToolStripMenuItem_Click(Me, e)
            Else
                Me.Close()
            End If
        End If
        ' The remaining keys act only when an image is loaded. Frame stepping and Space need more
        ' than one frame, and Left or Right need more than one playlist entry.
        If gif Is Nothing Then
        Else
            If e.Alt = True And e.KeyCode = Keys.Enter Then Me.ViewInFullScreenToolStripMenuItem_Click(Me, e)
            If e.KeyCode = Keys.Add Then Me.Zoom_plus_Click(Me, e)
            If e.KeyCode = Keys.Subtract Then Me.Zoom_min_Click(Me, e)
            If gif.GetFrameCount(GifFrameDimension) > 1 Then
                If e.KeyCode = Keys.Up Then Me.next_frame_Click(Me, e)
                If e.KeyCode = Keys.Down Then Me.prev_frame_Click(Me, e)
                If e.KeyCode = Keys.Space Then
                    If IsPlaying = True Then
                        Pausa()
                    Else
                        Play()
                    End If
                End If
            End If
            If Playlist_Names.Items.Count > 1 Then
                If e.KeyCode = Keys.Right Then Me.Next_file_Click(Me, e)
                If e.KeyCode = Keys.Left Then Me.Prev_file_Click(Me, e)
            End If
        End If

    End Sub

    Private Sub CercaAggiornamentiOnlineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CercaAggiornamentiOnlineToolStripMenuItem.Click
        LabelUpdates.Visible = True

        ' The update check runs on its own thread. LabelUpdates stays visible until ThreadEnded
        ' hides it from the UI thread.
        SearchUpdatesThread = New Threading.Thread(AddressOf SearchUpdates)
        SearchUpdatesThread.Start()
    End Sub

    Private Sub SearchUpdates()
        Try
            Dim HtmlCode As System.IO.Stream = System.Net.WebRequest.Create("http://www.updates.example/updates/update.php?id=7gif&version=" & My.Application.Info.Version.Major & My.Application.Info.Version.Minor & My.Application.Info.Version.Build & My.Application.Info.Version.Revision).GetResponse.GetResponseStream
            Dim Reader As New System.IO.StreamReader(HtmlCode, System.Text.Encoding.UTF8)
            Dim HtmlCodeText As String = Reader.ReadToEnd()
            Reader.Close()
            HtmlCode.Close()
            ' The label is hidden as soon as the reply has been read, before any message box
            ' appears.
            ThreadEnded()
            ' A reply of "false" means no newer version. Any other reply is offered, and it is
            ' opened only if it is an http or https address on the update server's own host.
            If HtmlCodeText <> "false" Then
                If ShowMessage(Me, LanguageManager.GetLanguageString(194), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If HtmlCodeText.StartsWith("http://www.updates.example/", StringComparison.OrdinalIgnoreCase) OrElse HtmlCodeText.StartsWith("https://www.updates.example/", StringComparison.OrdinalIgnoreCase) Then
                        OpenAddress(HtmlCodeText)
                    End If
                End If
            Else
                ShowMessage(Me, LanguageManager.GetLanguageString(195), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch
            ' A failure anywhere in the check, including the request, shows an error message and
            ' hides the label.
            ShowMessage(Me, LanguageManager.GetLanguageString(196), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ThreadEnded()
        End Try
    End Sub
    Private Function ShowMessage(ByVal owner As System.Windows.Forms.IWin32Window, _
                                 ByVal message As String, _
                                 ByVal buttons As System.Windows.Forms.MessageBoxButtons, _
                                 ByVal icon As System.Windows.Forms.MessageBoxIcon) As Windows.Forms.DialogResult
        ' When called from the update thread, the call is sent to the UI thread through
        ' LabelUpdates, and the boxed result is turned back into a DialogResult. The box's caption
        ' is the application title.
        If LabelUpdates.InvokeRequired Then
            Return CType(LabelUpdates.Invoke(New ShowMessageInvoker(AddressOf ShowMessage), owner, message, buttons, icon), DialogResult)
        Else
            Return MessageBox.Show(owner, message, My.Application.Info.Title, buttons, icon)
        End If
    End Function

    Private Sub ThreadEnded()
        ' LabelUpdates may only be changed on the UI thread, so a call from another thread
        ' re-enters this method there.
        If LabelUpdates.InvokeRequired Then
            LabelUpdates.Invoke(New MethodInvoker(AddressOf ThreadEnded))
        Else
            LabelUpdates.Visible = False
        End If
    End Sub

    Private Sub ToolStripSplitButtonTools_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSplitButtonTools.ButtonClick
        ' Clicking the main part of the split button opens the same drop-down as its arrow.
        ToolStripSplitButtonTools.ShowDropDown()
    End Sub

    Private Sub ImpostazioniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpostazioniToolStripMenuItem.Click
        ' The settings menu takes the same path as the "-options" jump-list task.
        JumpListCommand("-options")
    End Sub

    Private Sub BackgroundColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackgroundColorToolStripMenuItem.Click
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen colour becomes the picture box background, which FormClosing saves as
            ' BGColor.
            PictureBox1.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Play()
        If gif Is Nothing Then
        Else
            ' Starting playback always plays forward at speed 1. The first tick uses whatever
            ' Interval the timer already holds, and the callback sets it for each frame after
            ' that.
            IsPlaying = True
            PlayReverse = False
            Speed = 1
            FrameTimer.Start()
            ToolStripButtonPlayPause.Image = My.Resources.pause
            ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(115)
            If UseTaskToolBar Then
                thumbButtonPlayPause.Icon = Icon.FromHandle(My.Resources.pause.GetHicon)
                thumbButtonPlayPause.Tooltip = ToolStripButtonPlayPause.Text
            End If
        End If
    End Sub

    Private Sub Pausa()
        If gif Is Nothing Then
        Else
            ' Pausing keeps findex, so Play resumes from the current frame.
            IsPlaying = False
            FrameTimer.Stop()
            ToolStripButtonPlayPause.Image = My.Resources.play
            ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101)
            If UseTaskToolBar Then
                thumbButtonPlayPause.Icon = Icon.FromHandle(My.Resources.play.GetHicon)
                thumbButtonPlayPause.Tooltip = ToolStripButtonPlayPause.Text
            End If
        End If
    End Sub

    Private Sub ToolStripButtonOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonOpen.Click
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = LanguageManager.GetLanguageString(116) & " " & LanguageManager.GetLanguageString(177)
        OpenFileDialog1.Filter = LanguageManager.GetLanguageString(177) & " (*.gif)|*.gif"
        ' Only a single .gif file can be picked. Cancelling or returning an empty name opens
        ' nothing.
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel AndAlso OpenFileDialog1.FileName <> "" Then
            OpenGIF(OpenFileDialog1.FileName, False)
        End If
    End Sub

    Private Sub FrameTimer_callback(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' A tick that arrives after playback stopped does nothing and does not restart the timer.
        If Not IsPlaying Then Exit Sub
        If PlayReverse = False Then
            If Slideshow And Playlist_Names.Items.Count > 1 Then
                ' In a slideshow, each arrival at the last frame counts one play. With
                ' Slideshow_repeat 2, the first arrival continues playing, and the second resets
                ' the count and loads the next file instead of advancing.
                If findex = fcount - 1 Then
                    Slideshow_repeated += 1
                    If Slideshow_repeated = Slideshow_repeat Then
                        Slideshow_repeated = 0
                        IsPlaying = False
                        SlideShow_LoadNextFile()

                        Exit Sub
                    End If
                End If
            End If
            findex += 1
            ' After the last frame, playback wraps to frame 0 when looping. Otherwise Stop_Click
            ' runs on the UI thread through PictureBox1, which also resets findex to 0.
            If findex = fcount Then
                If LoopAnim = False Then
                    PictureBox1.Invoke(New EventHandler(AddressOf Stop_Click), Me, e)
                    Exit Sub
                Else
                    findex = 0
                End If
            End If
        Else
            findex -= 1
            ' In reverse, stepping past frame 0 wraps to the last frame, or stops when looping is
            ' off.
            If findex < 0 Then
                If LoopAnim = False Then
                    PictureBox1.Invoke(New EventHandler(AddressOf Stop_Click), Me, e)
                    Exit Sub
                Else
                    findex = fcount - 1
                End If
            End If
        End If

        ShowGif()

        If IsPlaying Then
            If interval.Items.Item(findex) <> 0 Then
                ' The entry at findex is a delay in hundredths of a second, so it is multiplied by
                ' 10 for milliseconds and divided by Speed. A delay of 5 at speed 2 gives 25 ms,
                ' and a delay of 0 falls back to 70 ms divided by Speed.
                FrameTimer.Interval = CInt(interval.Items.Item(findex) * 10 / Speed)
            Else
                FrameTimer.Interval = CInt(70 / Speed)
            End If

            ' Because AutoReset is off, the timer has to be started again here for the next frame
            ' to fire.
            If FrameTimer.Enabled = False Then FrameTimer.Start()
        End If
    End Sub

    Private Sub SlideShow_LoadNextFile()
        ' The timer thread cannot open the next file itself, so the call moves to the UI thread
        ' and then runs Next_file_Click with no event arguments.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf SlideShow_LoadNextFile))
        Else
            Next_file_Click(Me, Nothing)
        End If
    End Sub

End Class
End Namespace
