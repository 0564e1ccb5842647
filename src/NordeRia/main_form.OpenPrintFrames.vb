' Opens a GIF file and drives the form's animated viewer, with its menus, toolbar, zoom, playlist
' and printing. OpenGIF is the entry point for loading a file: it checks the signature, loads the
' image, reads per-frame delays into the interval list and sizes or fits the window. It then
' starts FrameTimer and rebuilds the playlist unless told to keep it. The other handlers act on
' the shared state that OpenGIF sets: gif, Zoom, findex, fcount, IsPlaying and DrawPoint. Each one
' does nothing, or only window upkeep, while gif is Nothing.
#Region "Imports"

Imports System.Drawing.Imaging
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar

#End Region

Namespace NordeRia
Partial Public Class main_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared routine that reaches the form through the main_form default instance. A path that
    ''' does not exist is ignored silently. IgnorePlaylist = True keeps the current playlist and
    ''' PlayingIndex, as Next_file needs; False rebuilds the playlist around this file.
    ''' </summary>
    Public Shared Sub OpenGIF(ByVal FileToBeOpened As String, ByVal IgnorePlaylist As Boolean)
        If System.IO.File.Exists(FileToBeOpened) Then

            ' When a slideshow is running, its repeat counter starts over for the newly opened
            ' file.
            If main_form.Slideshow Then
                main_form.Slideshow_repeated = 0
            End If
            main_form.Activate()
            Dim buff(2) As Char
            ' Only the first three characters are read, to compare them with the GIF signature
            ' before the whole file is loaded.
            Dim sr As StreamReader = File.OpenText(FileToBeOpened)
            sr.ReadBlock(buff, 0, 3)
            sr.Close()

            ' The previous image is released before validation, so an invalid file also leaves the
            ' viewer empty rather than showing the old image.
            If gif IsNot Nothing Then
                gif.Dispose()
                gif = Nothing
            End If

            'Controllo Se Il File è Valido
            If New String(buff) <> "GIF" Then
                'Il file non è una gif
                main_form.LabelMain.Visible = True
                ' From here the invalid-file branch resets the UI to its empty state: message
                ' label shown, playback stopped and the title reduced to the product name.
                main_form.IsPlaying = False
                main_form.FrameTimer.Stop()
                main_form.PictureBox1.Invalidate()
                main_form.Text = My.Application.Info.ProductName
                ' Count - 3 leaves the last two toolbar items enabled; with 10 items, indexes 0 to
                ' 7 are disabled and 8 and 9 stay usable.
                For i As Integer = 0 To main_form.ToolBar.Items.Count - 3
                    main_form.ToolBar.Items.Item(i).Enabled = False
                Next
                main_form.ToolStripButtonPlayPause.Image = My.Resources.play
                main_form.ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101)
                If UseTaskToolBar Then
                    thumbButtonPlayPause.Enabled = False
                    thumbButtonPlayPause.Icon = Drawing.Icon.FromHandle(My.Resources.play.GetHicon)
                    thumbButtonPlayPause.Tooltip = main_form.ToolStripButtonPlayPause.Text
                End If
                main_form.SalvaFotogrammaAttualeToolStripMenuItem.Enabled = False
                main_form.StampaFotogrammaToolStripMenuItem.Enabled = False
                main_form.ProprietàFileGIFToolStripMenuItem.Enabled = False
                main_form.ToolStripMenuItemDeleteContext.Enabled = False
                main_form.ToolStripMenuItemDelete.Enabled = False
                main_form.ViewInFullScreenToolStripMenuItem.Enabled = False
                main_form.Playlist_buttons()

                main_form.ToolStripMenuItemInfo.Enabled = False

                'novità 1.2
                If main_form.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                    ' A borderless window is the full-screen view, so it is returned to a normal,
                    ' sizable window and the menu text is reset.
                    main_form.ViewInFullScreenToolStripMenuItem.Text = LanguageManager.GetLanguageString(123)
                    main_form.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                    main_form.WindowState = FormWindowState.Normal

                End If

                'end novità 1.2


                'playlist
                main_form.PlayingIndex = -1
                'playlist stop update
                main_form.Playlist_Names.Invalidate()
                ' Before leaving, PlayingIndex = -1 means no playlist entry is marked as playing,
                ' and the list is redrawn to show that.
                Exit Sub
            End If

            ' Only when the major version is 6 with minor at least 1, or the major version is 10,
            ' is the file added to the taskbar jump list's recent items.
            If System.Environment.OSVersion.Version.Major = 6 And System.Environment.OSVersion.Version.Minor >= 1 Or System.Environment.OSVersion.Version.Major = 10 Then

                JumpList.AddToRecent(FileToBeOpened)

            End If
            Dim originaltitle As String
            ' The file name is the text after the last backslash, or the last separator of the
            ' system the program runs on.
            Dim spl() = FileToBeOpened.Split(New Char() {"\"c, Path.DirectorySeparatorChar})

            ' The last split element is the bare file name, e.g. "C:\a\b.gif" gives "b.gif". It is
            ' used for the window title and later to cut the folder out of the full path.
            originaltitle = spl.GetValue(spl.Length - 1)
            main_form.SalvaFotogrammaAttualeToolStripMenuItem.Enabled = True
            main_form.StampaFotogrammaToolStripMenuItem.Enabled = True
            main_form.ProprietàFileGIFToolStripMenuItem.Enabled = True
            main_form.ToolStripMenuItemDeleteContext.Enabled = True
            main_form.ToolStripMenuItemDelete.Enabled = True
            main_form.ViewInFullScreenToolStripMenuItem.Enabled = True

            main_form.ToolStripMenuItemInfo.Enabled = True
            main_form.LabelMain.Visible = False
            ' When WResize is 1, Zoom is computed later to fit the PictureBox. Otherwise the
            ' stored percentage becomes a factor, e.g. NewZoom 150 gives Zoom 1.5.
            If WResize = 1 Then
            Else
                Zoom = NewZoom * 0.01
            End If

            ' Each newly opened file starts at normal speed, playing forward, with the timer
            ' stopped until the delays are known.
            Speed = 1
            main_form.PlayReverse = False
            main_form.IsPlaying = False
            main_form.FrameTimer.Stop()
            For i As Integer = 0 To main_form.ToolBar.Items.Count - 3
                main_form.ToolBar.Items.Item(i).Enabled = True
            Next
            If UseTaskToolBar Then
                thumbButtonPlayPause.Enabled = True
            End If

            ' Playback and ShowGif start from the first frame.
            findex = 0

            Try



                ' The bytes are read into memory first. Image.FromStream needs its stream for the
                ' image's lifetime, and this way no handle on the file stays open while it is
                ' displayed.
                gif = Drawing.Image.FromStream(New MemoryStream(File.ReadAllBytes(FileToBeOpened)), True)

                interval.Items.Clear()
                Dim times As PropertyItem
                ' More than one frame means the file animates: the button shows pause and
                ' animation options are enabled. A single frame also disables the first three
                ' toolbar items.
                If gif.GetFrameCount(GifFrameDimension) > 1 Then
                    main_form.ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(115)
                    main_form.ToolStripButtonPlayPause.Image = My.Resources.pause
                    If UseTaskToolBar Then
                        thumbButtonPlayPause.Tooltip = main_form.ToolStripButtonPlayPause.Text
                        thumbButtonPlayPause.Icon = Drawing.Icon.FromHandle(My.Resources.pause.GetHicon)
                    End If
                    main_form.AnimationOptionsToolStripMenuItem.Enabled = True
                    main_form.AnimationOptionsToolStripMenuItem.DropDown.Enabled = True
                    main_form.IsPlaying = True
                Else
                    main_form.ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101)
                    main_form.ToolStripButtonPlayPause.Image = My.Resources.play
                    If UseTaskToolBar Then
                        thumbButtonPlayPause.Tooltip = main_form.ToolStripButtonPlayPause.Text
                        thumbButtonPlayPause.Icon = Drawing.Icon.FromHandle(My.Resources.play.GetHicon)
                        thumbButtonPlayPause.Enabled = False
                    End If
                    For i = 0 To 2
                        main_form.ToolBar.Items(i).Enabled = False
                    Next
                    main_form.AnimationOptionsToolStripMenuItem.Enabled = False
                    main_form.AnimationOptionsToolStripMenuItem.DropDown.Enabled = False
                    main_form.IsPlaying = False
                End If
                ' fcount bounds findex everywhere: the frame buttons wrap at 0 and fcount - 1.
                fcount = gif.GetFrameCount(GifFrameDimension)




                ' When WResize is 2, the window is sized to the image at the current Zoom plus the
                ' frame and bars. Each dimension is capped at the screen, and the window is then
                ' moved to the screen edge.
                If WResize = 2 Then
                    'ridimensiona solo se lo schermo non è già più piccolo della gif. 
                    Dim DeltaWindowSize As New Point(main_form.Width - main_form.ClientSize.Width, main_form.Height - main_form.ClientSize.Height)
                    Dim H As Integer
                    Dim W As Integer
                    'adattamento dell'altezza secondo lo zoom attuale della gif
                    H = gif.Height * Zoom + 35 + DeltaWindowSize.Y
                    '35 è la larghezza delle barre e degli spazi dell'immagine all'interno della PictureBox stessa

                    If H > My.Computer.Screen.Bounds.Height Then
                        'ridimensiona solo se lo schermo non è già più piccolo della gif. 

                        main_form.Height = My.Computer.Screen.Bounds.Height
                        ' The window fills the screen height, so it starts at the top.
                        main_form.Top = 0
                    Else
                        main_form.Height = H
                    End If
                    'adattamento della larghezza secondo lo zoom attuale della gif
                    W = gif.Width * Zoom + DeltaWindowSize.X

                    If W > My.Computer.Screen.Bounds.Width Then
                        'ridimensiona solo se lo schermo non è già più piccolo della gif. 
                        main_form.Width = My.Computer.Screen.Bounds.Width
                        main_form.Left = 0
                    Else
                        main_form.Width = W
                    End If
                ElseIf WResize = 1 Then
                    ' When WResize is 1, the ratio is picked so the whole image fits. For a
                    ' 800x600 box and a 400x400 GIF, ratioX = 2 makes the height 800, which is
                    ' over 600, so ratio = 600 / 400 = 1.5.
                    Dim ratioX As Double = main_form.PictureBox1.Width / gif.Width
                    Dim ratio As Double
                    ' Fitting drops any custom draw offset, so the image is placed by the default
                    ' position again.
                    main_form.UseCustomDrawPoint = False

                    If ratioX * gif.Height > main_form.PictureBox1.Height Then
                        ratio = main_form.PictureBox1.Height / gif.Height

                    Else

                        ratio = main_form.PictureBox1.Width / gif.Width
                    End If

                    Zoom = ratio

                    ' With the on-screen display enabled, the zoom percent is shown. Turning the
                    ' timer off and on again restarts its countdown, so ZoomLabelTimer_Tick hides
                    ' the label one full interval after the last change.
                    If OSD Then
                        main_form.LabelZoom.Text = CInt(Zoom * 100) & "%"
                        main_form.LabelZoom.Visible = True
                        If main_form.ZoomLabelTimer.Enabled Then
                            main_form.ZoomLabelTimer.Enabled = False
                        End If
                        main_form.ZoomLabelTimer.Enabled = True
                    End If

                    main_form.PictureBox1.Invalidate()
                End If
                ' When Reposition is enabled, the window is shifted back inside the screen bounds,
                ' top and left first. Example: Height 500, Top 700 and screen height 1080 give an
                ' overflow of 120, so Top becomes 580.
                If Reposition Then

                    If main_form.Top < 0 Then
                        main_form.Top = 0
                    End If
                    If main_form.Height + main_form.Top > My.Computer.Screen.Bounds.Height Then
                        main_form.Top = main_form.Top - (main_form.Height + main_form.Top - My.Computer.Screen.Bounds.Height)
                    End If

                    If main_form.Left < 0 Then
                        main_form.Left = 0
                    End If
                    If main_form.Width + main_form.Left > My.Computer.Screen.Bounds.Width Then
                        main_form.Left = main_form.Left - (main_form.Width + main_form.Left - My.Computer.Screen.Bounds.Width)
                    End If
                End If
                main_form.Text = originaltitle & " - " & My.Application.Info.ProductName

                main_form.LabelMain.Visible = False
                ' The property item read here holds the frame delays as 4-byte integers, read in
                ' sequence at offset pos.
                times = gif.GetPropertyItem(20736)
                Dim pos As Integer = 0
                ' With a 12-byte value and 3 frames, offsets 0, 4 and 8 are read with no frame
                ' switching. With a 4-byte value, frame 1 finds 4 < 8, so that frame is selected,
                ' its item re-read and pos reset to 0.
                For i As Integer = 0 To gif.GetFrameCount(GifFrameDimension) - 1
                    ' Where the property holds only the active frame's delay (libgdiplus), each
                    ' frame is selected in turn to read its own.
                    If times.Value.Length < pos + 4 Then
                        gif.SelectActiveFrame(GifFrameDimension, i)
                        times = gif.GetPropertyItem(20736)
                        pos = 0
                    End If
                    interval.Items.Add(BitConverter.ToInt32(times.Value, pos))
                    pos = pos + 4
                Next


                ' Reset again, so that ShowGif draws with the default placement whatever path was
                ' taken above.
                main_form.UseCustomDrawPoint = False

                main_form.ShowGif()
                main_form.IsPlaying = True
                ' Delays count in hundredths of a second, so 5 becomes a 50 ms interval. A zero
                ' delay falls back to 70 ms.
                If interval.Items(findex) <> 0 Then
                    main_form.FrameTimer.Interval = interval.Items(findex) * 10
                Else
                    main_form.FrameTimer.Interval = 70
                End If
                main_form.FrameTimer.Start()



                ' FileOpen records the current file. When IgnorePlaylist is False, the playlist is
                ' cleared, then refilled with either this file alone or every .gif in its folder,
                ' depending on AddToPlaylist.
                FileOpen = FileToBeOpened

                'playlist

                If IgnorePlaylist = False Then
                    ' playlist
                    main_form.Playlist_clear()
                    If Not AddToPlaylist Then


                        'playlist
                        'aggiunta del file singolo alla playlist
                        main_form.Playlist_add(FileToBeOpened)
                        ' end playlist
                    Else
                        'in caso addirittura setasse AddToPlaylist Vero nel file ini allora aggiungo a playlist tutto ciò che c'è dentro la cartella


                        ' playlist
                        'aggiunta di tutti i file della cartella alla playlist
                        Dim mm As String = FileToBeOpened.Remove(FileToBeOpened.Length - originaltitle.Length, originaltitle.Length)
                        ' mm is the full path minus the file name, e.g. "C:\a\b.gif" gives
                        ' "C:\a\", so every GIF beside the opened one is listed.
                        Dim di As New IO.DirectoryInfo(mm)
                        Dim aryFi As IO.FileInfo() = di.GetFiles("*.gif")
                        Dim fi As IO.FileInfo
                        For Each fi In aryFi
                            main_form.Playlist_add(fi.FullName)

                            ' After each add, the opened file's entry is matched by full path, and
                            ' PlayingIndex takes the index of the last item in Playlist_Names.
                            If fi.FullName = FileToBeOpened Then
                                'playlist
                                main_form.PlayingIndex = main_form.Playlist_Names.Items.Count - 1
                            End If
                            ' end playlist

                        Next



                    End If
                End If
                main_form.Playlist_buttons()
                main_form.Playlist_CheckFile(FileOpen, False)
            Catch ex As Exception
                ' Any failure while loading or reading the delays is reported in a message box.
                ' The UI then goes back to the same empty state as for a non-GIF file, but the
                ' playlist and PlayingIndex are left as they were.
                MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                main_form.LabelMain.Visible = True
                main_form.IsPlaying = False
                main_form.FrameTimer.Stop()
                main_form.PictureBox1.Invalidate()
                main_form.Text = My.Application.Info.ProductName

                ' Count - 3 again leaves the last two toolbar items enabled.
                For i As Integer = 0 To main_form.ToolBar.Items.Count - 3
                    main_form.ToolBar.Items.Item(i).Enabled = False
                Next
                main_form.ToolStripButtonPlayPause.Image = My.Resources.play
                main_form.ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101)
                If UseTaskToolBar Then
                    thumbButtonPlayPause.Enabled = False
                    thumbButtonPlayPause.Icon = Drawing.Icon.FromHandle(My.Resources.play.GetHicon)
                    thumbButtonPlayPause.Tooltip = main_form.ToolStripButtonPlayPause.Text
                End If
                main_form.SalvaFotogrammaAttualeToolStripMenuItem.Enabled = False
                main_form.StampaFotogrammaToolStripMenuItem.Enabled = False
                main_form.ProprietàFileGIFToolStripMenuItem.Enabled = False
                main_form.ToolStripMenuItemDeleteContext.Enabled = False
                main_form.ToolStripMenuItemDelete.Enabled = False
                main_form.ViewInFullScreenToolStripMenuItem.Enabled = False
                main_form.Playlist_buttons()

                main_form.ToolStripMenuItemInfo.Enabled = False
                ' The full-screen view is left here too, so the empty viewer is shown in a normal
                ' window.
                If main_form.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                    main_form.ViewInFullScreenToolStripMenuItem.Text = LanguageManager.GetLanguageString(123)
                    main_form.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                    main_form.WindowState = FormWindowState.Normal

                End If


            End Try
        End If
    End Sub
    ''' <summary>
    ''' Wheel steps reuse the zoom button handlers: scrolling down (negative Delta) zooms out and
    ''' scrolling up zooms in. The wheel does nothing while no image is loaded.
    ''' </summary>
    Private Sub main_form_MouseWheel(ByVal sender As [Object], ByVal e As MouseEventArgs) Handles Me.MouseWheel
        If gif IsNot Nothing Then

            If e.Delta < 0 Then
                'riduci lo zoom

                Zoom_min_Click(Me, e)
            End If
            If e.Delta > 0 Then
                'aumenta lo zoom
                Zoom_plus_Click(Me, e)
            End If

        End If

    End Sub

    ''' <summary>
    ''' One button toggles between Pausa and Play, based on IsPlaying.
    ''' </summary>
    Private Sub ToolStripButtonPlayPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPlayPause.Click

        If IsPlaying Then
            Pausa()
        Else
            Play()
        End If

    End Sub

    ''' <summary>
    ''' After a mouse release the cursor is set again. The open-hand cursor appears when the scaled
    ''' image is larger than the PictureBox in either dimension; otherwise the arrow.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        If gif IsNot Nothing Then
            If CInt(gif.Width * Zoom) > PictureBox1.Width Or CInt(gif.Height * Zoom) > PictureBox1.Height Then

                PictureBox1.Cursor = New Cursor(My.Resources.open_hand.Handle)
            Else

                PictureBox1.Cursor = Cursors.Arrow
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same cursor rule as on mouse up, applied when the pointer enters the PictureBox.
    ''' </summary>
    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        If gif IsNot Nothing Then
            If CInt(gif.Width * Zoom) > PictureBox1.Width Or CInt(gif.Height * Zoom) > PictureBox1.Height Then

                PictureBox1.Cursor = New Cursor(My.Resources.open_hand.Handle)
            Else

                PictureBox1.Cursor = Cursors.Arrow
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps layout state consistent on every resize: tooltips, playlist panel size, the image's
    ''' draw offset and the taskbar thumbnail clip.
    ''' </summary>
    Private Sub main_form_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Toolbar tooltips are turned off only while the window is maximized.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.ToolBar.ShowItemToolTips = False
        Else
            Me.ToolBar.ShowItemToolTips = True
        End If

        If Me.WindowState = FormWindowState.Minimized Then
            ' The panel width is saved on minimize, so it can be put back if the restore leaves
            ' the panel narrower than 160.
            Playlist_width = Playlist_Panel.Width

        End If
        If Me.WindowState = FormWindowState.Minimized = False Then

            If Playlist_Panel.Width < 160 Then
                'če Playlist_Panel.Width falsa in smisla zaradi prilagajanja velikosti okna

                Playlist_Panel.Width = Playlist_width
                ' The panel is re-anchored against the right edge of the PictureBox and stretched
                ' to its bottom, one pixel short.
                Playlist_Panel.Left = PictureBox1.Width - Playlist_width
                Playlist_Panel.Height = PictureBox1.Top + PictureBox1.Height - Playlist_Panel.Top - 1

            End If
        End If
        ' A panel pushed past the left edge is clipped, e.g. Left -20 and Width 200 become Left 0
        ' and Width 180.
        If Playlist_Panel.Left < 0 Then
            Playlist_Panel.Width += Playlist_Panel.Left
            Playlist_Panel.Left = 0
        End If

        If gif IsNot Nothing Then
            ' Only a custom offset on an image larger than the box is adjusted; otherwise
            ' ShowGif's default placement applies.
            If UseCustomDrawPoint Then


                If CInt(gif.Width * Zoom) > PictureBox1.Width Or CInt(gif.Height * Zoom) > PictureBox1.Height Then
                    Dim X As Integer = DrawPoint.X
                    Dim Y As Integer = DrawPoint.Y

                    ' A negative X that would leave a gap on the right is pulled back. Scaled
                    ' width 1000, box 800 and X -300 give S = 700, so X becomes -200 and the
                    ' image's right edge meets the box edge.
                    If X < 0 Then
                        Dim S As Integer = CInt(gif.Width * Zoom) + X
                        If PictureBox1.Width > S Then
                            X = X + (PictureBox1.Width - S)
                        End If
                    End If

                    ' Along an axis where the box is now wider than the image, the image is
                    ' centered instead. Box 800 and image 600 give X = 400 - 300 - 1 = 99.
                    If PictureBox1.Width > CInt(gif.Width * Zoom) Then
                        X = (PictureBox1.Width / 2) - ((gif.Width * Zoom) / 2) - 1
                    End If

                    ' The same gap rule applied vertically.
                    If Y < 0 Then
                        Dim S As Integer = CInt(gif.Height * Zoom) + Y
                        If PictureBox1.Height > S Then
                            Y = Y + (PictureBox1.Height - S)
                        End If
                    End If

                    If PictureBox1.Height > CInt(gif.Height * Zoom) Then
                        Y = (PictureBox1.Height / 2) - ((gif.Height * Zoom) / 2) - 1
                    End If

                    DrawPoint = New Point(X, Y)

                End If
            End If
            ' The taskbar thumbnail is clipped to the PictureBox area in both branches, but only
            ' while the form is visible.
            PictureBox1.Invalidate()
            If Me.Visible Then
                If windowsTaskbar IsNot Nothing Then
                    windowsTaskbar.TabbedThumbnail.SetThumbnailClip(Me.Handle, New Rectangle(Me.PictureBox1.Location, Me.PictureBox1.Size))
                End If
            End If
        Else


            If Me.Visible Then
                If windowsTaskbar IsNot Nothing Then
                    windowsTaskbar.TabbedThumbnail.SetThumbnailClip(Me.Handle, New Rectangle(Me.PictureBox1.Location, Me.PictureBox1.Size))
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Printing is offered only with an image loaded. The print job is named after the window
    ''' title, and it prints only if the dialog is confirmed.
    ''' </summary>
    Private Sub StampaFotogrammaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaFotogrammaToolStripMenuItem.Click

        If gif IsNot Nothing Then
            PrintDocument1.DocumentName = Me.Text
            If PrintDialog1.ShowDialog = DialogResult.OK Then
                PrintDocument1.Print()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Everything goes on one page: the image is drawn at the page origin, sized by its own Width
    ''' and Height.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        e.Graphics.DrawImage(gif, 0, 0, gif.Width, gif.Height)
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Ends the timed on-screen label started by the zoom and frame-step code.
    ''' </summary>
    Private Sub ZoomLabelTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomLabelTimer.Tick
        LabelZoom.Visible = False
        ZoomLabelTimer.Enabled = False

    End Sub

    ''' <summary>
    ''' Clicking the main part of the split button opens the same drop-down as its arrow.
    ''' </summary>
    Private Sub ToolStripSplitButtonAnimOptions_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButtonAnimOptions.ButtonClick
        ToolStripSplitButtonAnimOptions.ShowDropDown()
    End Sub

    ''' <summary>
    ''' Goes back to frame 0 and redraws it, without changing whether playback runs.
    ''' </summary>
    Private Sub RiavvolgiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiavvolgiToolStripMenuItem.Click
        If gif IsNot Nothing Then
            findex = 0
            ShowGif()
        End If

    End Sub

    ''' <summary>
    ''' Stepping back pauses playback first, so the timer does not move away from the chosen frame.
    ''' findex wraps from 0 to fcount - 1, e.g. with 10 frames the label reads "10 / 10".
    ''' </summary>
    Private Sub prev_frame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FotogrammaRecedenteToolStripMenuItem.Click
        If gif IsNot Nothing Then
            If IsPlaying Then
                IsPlaying = False
                FrameTimer.Stop()
                ToolStripButtonPlayPause.Image = My.Resources.play
                ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101)
                If UseTaskToolBar Then
                    thumbButtonPlayPause.Icon = Drawing.Icon.FromHandle(My.Resources.play.GetHicon)
                    thumbButtonPlayPause.Tooltip = ToolStripButtonPlayPause.Text
                End If
            End If
            If findex = 0 Then
                findex = fcount - 1
            Else
                findex -= 1
            End If
            If OSD Then

                ' The on-screen label shows the 1-based frame number over the total, using the
                ' same restartable timer as the zoom label.
                LabelZoom.Text = CStr(findex + 1) & " / " & fcount
                LabelZoom.Visible = True
                If ZoomLabelTimer.Enabled = True Then
                    ZoomLabelTimer.Enabled = False
                End If
                ZoomLabelTimer.Enabled = True

            End If
            ShowGif()
        End If
    End Sub

    ''' <summary>
    ''' Stepping forward pauses like the step back, then wraps from the last frame to 0: with fcount
    ''' 10, findex 9 becomes 0 and the label reads "1 / 10".
    ''' </summary>
    Private Sub next_frame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FotogrammaSuccessivoToolStripMenuItem.Click
        If gif IsNot Nothing Then
            If IsPlaying Then
                IsPlaying = False
                FrameTimer.Stop()
                ToolStripButtonPlayPause.Image = My.Resources.play
                ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101)
                If UseTaskToolBar Then
                    thumbButtonPlayPause.Icon = Drawing.Icon.FromHandle(My.Resources.play.GetHicon)
                    thumbButtonPlayPause.Tooltip = ToolStripButtonPlayPause.Text
                End If
            End If
            findex += 1
            If findex = fcount Then
                findex = 0
            End If
            If OSD Then
                LabelZoom.Text = CStr(findex + 1) & " / " & fcount
                LabelZoom.Visible = True
                If ZoomLabelTimer.Enabled = True Then
                    ZoomLabelTimer.Enabled = False
                End If
                ZoomLabelTimer.Enabled = True
            End If
            ShowGif()
        End If
    End Sub
    ''' <summary>
    ''' Opens the next playlist entry, wrapping from the last entry to the first. IgnorePlaylist is
    ''' passed as True, so the list stays as it is and only PlayingIndex moves.
    ''' </summary>
    Private Sub Next_file_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNext_file.Click


        'playlist


        Dim index As Integer = PlayingIndex

        Dim FileToBeOpened As String
        Dim NewIndex As Integer
        ' At the last entry it wraps: with 5 entries and index 4, entry 0 is next.
        If index = Playlist_Names.Items.Count - 1 Then
            FileToBeOpened = Playlist_Paths(0)
            NewIndex = 0
        Else
            FileToBeOpened = Playlist_Paths(index + 1)
            NewIndex = index + 1
        End If
        ' Entries whose files no longer exist on disk are skipped, for one lap of the list at most.
        If Not File.Exists(FileToBeOpened) Then
            Dim n As Integer = 1


            ' n counts steps from the current entry, modulo the list length. With 5 entries, index
            ' 3 and entry 4 missing, n = 2 gives 3 + 2 - 5 = 0. When no entry exists, the loop
            ' stops after one lap and OpenGIF ignores the path.
            While Not File.Exists(FileToBeOpened) And n < Playlist_Names.Items.Count
                n += 1
                If index + n > Playlist_Names.Items.Count - 1 Then
                    FileToBeOpened = Playlist_Paths(index + n - Playlist_Names.Items.Count)
                    NewIndex = index + n - Playlist_Names.Items.Count
                Else
                    FileToBeOpened = Playlist_Paths(index + n)
                    NewIndex = index + n

                End If
            End While
        End If
        ' The slideshow counter is reset and PlayingIndex set before opening, because OpenGIF with
        ' IgnorePlaylist True leaves both playlist and index alone.
        Slideshow_repeated = 0
        PlayingIndex = NewIndex
        OpenGIF(FileToBeOpened, True)


        'playlist
    End Sub
End Class
End Namespace
