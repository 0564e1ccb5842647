' Drives a GIF viewer window: it loads a GIF into the shared gif image, animates it by running
' Timer1 on per-frame delays, and keeps toolbar, menu and taskbar thumbnail buttons in step with
' whether an image, an animation and sibling files are present. OpenGIF handles every load. It
' disposes the previous image, fills the shared interval list from the file's frame delays, sets
' Zoom and the window size from WResize, then lists the folder's other .gif files for
' previous/next navigation. Play and Pausa toggle Timer1 and the play/pause visuals, and Play
' reads interval at findex, so it relies on OpenGIF having filled that list. SearchUpdates is
' written to run off the UI thread and reaches the form only through ShowMessage and ThreadEnded,
' which marshal calls with Invoke.
Imports System.Net
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar
Imports System.Drawing.Imaging

Namespace DorbeLor
Partial Public Class main_form
    Inherits Form

    ''' <summary>
    ''' Asks the update service whether a newer build exists. A reply of exactly "false" means none;
    ''' any other reply is treated as the address of the update. Network or parse failures land in
    ''' the Catch, which shows an error message and still hides the busy label.
    ''' </summary>
    Private Sub SearchUpdates()
        Try
            Dim url As String

            url = "http://www.updates.example/updates/update.php?id=7gif&version=" &
                My.Application.Info.Version.Major & My.Application.Info.Version.Minor & My.Application.Info.Version.Build & My.Application.Info.Version.Revision

            Dim request As HttpWebRequest =
                DirectCast(WebRequest.Create(url),
                HttpWebRequest)
            Dim strm As Stream = request.GetResponse().GetResponseStream()

            Dim reader As New System.IO.StreamReader(strm, System.Text.Encoding.UTF8)

            Dim webContent As String = reader.ReadToEnd()
            reader.Close()
            strm.Close()

            ' Hides the busy label before any dialog opens, so it does not stay on screen while
            ' the user reads the answer.
            ThreadEnded()

            If webContent <> "false" Then
                Dim myresult As DialogResult = ShowMessage(Me, LanguageManager.GetLanguageString(194), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If myresult = DialogResult.Yes Then
                    Dim updateUri As Uri = Nothing
                    ' Only an absolute http or https address is launched. Any other reply is
                    ' silently ignored, even after the user clicks Yes.
                    If Uri.TryCreate(webContent, UriKind.Absolute, updateUri) AndAlso (updateUri.Scheme = Uri.UriSchemeHttp OrElse updateUri.Scheme = Uri.UriSchemeHttps) Then
                        Process.Start(updateUri.AbsoluteUri)
                    End If
                End If
            Else
                ShowMessage(Me, LanguageManager.GetLanguageString(195), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch
            ShowMessage(Me, LanguageManager.GetLanguageString(196), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ThreadEnded()
        End Try

    End Sub

    ''' <summary>
    ''' Delegate matching ShowMessage's signature, so a call made from a worker thread can be
    ''' re-posted to the UI thread.
    ''' </summary>
    Private Delegate Function ShowMessageInvoker(owner As IWin32Window, message As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult

    ''' <summary>
    ''' When called off the UI thread, it re-invokes itself through Invoke, which blocks until the
    ''' user closes the box and then hands back the DialogResult. On the UI thread it shows the box
    ''' directly, with the application title as caption.
    ''' </summary>
    Private Function ShowMessage(owner As IWin32Window, message As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
        If InvokeRequired Then
            Dim d As New ShowMessageInvoker(AddressOf ShowMessage)
            Return Invoke(d, owner, message, buttons, icon)
        Else
            Return MessageBox.Show(owner, message, My.Application.Info.Title, buttons, icon, MessageBoxDefaultButton.Button1)
        End If
    End Function

    ''' <summary>
    ''' Marshals itself onto the UI thread in the same way as ShowMessage, because Label2 may only
    ''' be touched from the thread that owns the form.
    ''' </summary>
    Private Sub ThreadEnded()
        If InvokeRequired Then
            Invoke(New MethodInvoker(AddressOf ThreadEnded))
        Else
            Label2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A click on the main part of the split button opens its drop-down, so both halves of the
    ''' button behave alike.
    ''' </summary>
    Private Sub ToolStripSplitButtonTools_ButtonClick(sender As Object, e As EventArgs) Handles ToolStripSplitButtonTools.ButtonClick
        ToolStripSplitButtonTools.ShowDropDown()
    End Sub

    Private Sub ImpostazioniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpostazioniToolStripMenuItem.Click
        JumpListCommand("-options")
    End Sub


    ''' <summary>
    ''' Only the picture box background changes. Cancelling the dialog leaves the current colour in
    ''' place.
    ''' </summary>
    Private Sub BackgroundColorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackgroundColorToolStripMenuItem.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            PictureBox1.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Restarts playback forward at normal speed from the current frame (findex). The first tick
    ''' waits for that frame's own delay, e.g. a stored delay of 8 gives 80 ms.
    ''' </summary>
    Private Sub Play()
        If gif Is Nothing Then
            Exit Sub
        End If

        IsPlaying = True
        PlayReverse = False
        Speed = 1
        ' GIF frame delays are stored in hundredths of a second, so multiplying by 10 gives
        ' milliseconds. A zero delay falls back to 70 ms so the timer never gets a zero interval.
        If interval.Items(findex) <> 0 Then
            Timer1.Interval = interval.Items(findex) * 10
        Else
            Timer1.Interval = 70
        End If

        Timer1.Enabled = True
        ToolStripButtonPlayPause.Image = My.Resources.pause
        ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(115) '"Pause"
        If UseTaskToolBar Then
            thumbButtonPlayPause.Icon = Icon.FromHandle(My.Resources.pause.GetHicon)
            thumbButtonPlayPause.Tooltip = (ToolStripButtonPlayPause.Text)
        End If
        IsPlaying = True
    End Sub
    ''' <summary>
    ''' Stops only the timer and swaps the visuals. findex is left untouched, so Play resumes on the
    ''' same frame.
    ''' </summary>
    Private Sub Pausa()
        If gif Is Nothing Then
            Exit Sub
        End If

        Timer1.Enabled = False
        ToolStripButtonPlayPause.Image = My.Resources.play
        ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101) '"Play"
        If UseTaskToolBar Then
            thumbButtonPlayPause.Icon = Icon.FromHandle(My.Resources.play.GetHicon)
            thumbButtonPlayPause.Tooltip = (ToolStripButtonPlayPause.Text)
        End If
        IsPlaying = False
    End Sub

    Private Sub ToolStripButtonOpen_Click(sender As Object, e As EventArgs) Handles ToolStripButtonOpen.Click

        ' Lets pending window messages be processed before the modal dialog takes over.
        Application.DoEvents()

        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = (LanguageManager.GetLanguageString(116) & " " & LanguageManager.GetLanguageString(177))
        OpenFileDialog1.Filter = LanguageManager.GetLanguageString(177) & " (*.gif)|*.gif"
        ' Any result other than Cancel proceeds, and the empty-name check guards the case where no
        ' file was picked.
        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            If OpenFileDialog1.FileName <> "" Then
                OpenGIF(OpenFileDialog1.FileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared, so it is reached through the form's default instance main_form. A path that does not
    ''' exist is ignored with no state change. When JumpFolderSearch is True, the sibling-file list
    ''' and the navigation buttons keep their current state.
    ''' </summary>
    Public Shared Sub OpenGIF(FileToBeOpened As String, Optional JumpFolderSearch As Boolean = False)
        If Not System.IO.File.Exists(FileToBeOpened) Then
            Exit Sub
        End If

        ' Opening a file during a slideshow resets its repeat counter.
        If main_form.Slideshow Then
            main_form.Slideshow_repeated = 0
        End If

        main_form.Activate()

        ' Reads the first three characters of the file to check for the GIF signature before
        ' handing the file to the image decoder.
        Dim rtb(2) As Char
        Dim rtbReader As StreamReader = File.OpenText(FileToBeOpened)
        rtbReader.ReadBlock(rtb, 0, 3)
        rtbReader.Close()

        ' The previous image is disposed before either branch runs, so after a failed or non-GIF
        ' open, gif is Nothing and every handler that checks gif exits early.
        If gif IsNot Nothing Then
            gif.Dispose()
            gif = Nothing
        End If

        If rtb <> "GIF" Then
            main_form.Label1.Visible = True
            main_form.Timer1.Enabled = False
            main_form.PictureBox1.Invalidate()
            main_form.Text = My.Application.Info.ProductName
            ' Toggles every toolbar item except the last two. With 10 items, indices 0 to 7 change
            ' and 8 and 9 are left as they are.
            For a = 0 To main_form.ToolBar.Items.Count - 3
                main_form.ToolBar.Items(a).Enabled = False
            Next
            main_form.ToolStripButtonPlayPause.Image = My.Resources.play
            main_form.ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101) '"Play"
            If UseTaskToolBar Then
                thumbButtonPlayPause.Enabled = False
                thumbButtonPlayPause.Icon = Icon.FromHandle(My.Resources.play.GetHicon)
                thumbButtonPlayPause.Tooltip = (main_form.ToolStripButtonPlayPause.Text)
            End If
            main_form.SalvaFotogrammaAttualeToolStripMenuItem.Enabled = False
            main_form.StampaFotogrammaToolStripMenuItem.Enabled = False
            main_form.ProprietàFileGIFToolStripMenuItem.Enabled = False
            main_form.ToolStripMenuItemDeleteContext.Enabled = False
            main_form.ToolStripMenuItemDelete.Enabled = False
            main_form.ViewInFullScreenToolStripMenuItem.Enabled = False
            main_form.SlideshowToolStripMenuItem.Enabled = False
            main_form.SlideshowToolStripMenu.Enabled = False
            main_form.ToolStripMenuItemInfo.Enabled = False
            ' A borderless window means full-screen mode is on. It is switched back to a sizable,
            ' normal window, and the menu text is reset to match.
            If main_form.FormBorderStyle = FormBorderStyle.None Then
                main_form.ViewInFullScreenToolStripMenuItem.Text = LanguageManager.GetLanguageString(123) '"View in full screen"
                main_form.FormBorderStyle = FormBorderStyle.Sizable
                main_form.WindowState = FormWindowState.Normal
            End If
        Else
            ' And binds tighter than Or, so this reads (Major = 6 And Minor >= 1) Or Major = 10.
            ' Versions 6.1 and 6.2 pass, while 6.0 and earlier never touch the jump list.
            If Environment.OSVersion.Version.Major = 6 And Environment.OSVersion.Version.Minor >= 1 Or _
                Environment.OSVersion.Version.Major = 10 Then
                JumpList.AddToRecent(FileToBeOpened)
            End If

            ' Takes the text after the last backslash. For C:\a\b.gif the result is b.gif.
            Dim filename As String = FileToBeOpened.Split("\").GetValue(FileToBeOpened.Split("\").Length - 1)

            main_form.SalvaFotogrammaAttualeToolStripMenuItem.Enabled = True
            main_form.StampaFotogrammaToolStripMenuItem.Enabled = True
            main_form.ProprietàFileGIFToolStripMenuItem.Enabled = True
            main_form.ToolStripMenuItemDeleteContext.Enabled = True
            main_form.ToolStripMenuItemDelete.Enabled = True
            main_form.ViewInFullScreenToolStripMenuItem.Enabled = True
            main_form.ToolStripMenuItemInfo.Enabled = True
            main_form.Label1.Visible = False

            ' Fit-to-window mode (WResize = 1) computes its own Zoom further down. Otherwise the
            ' stored percentage is applied, e.g. NewZoom 150 gives Zoom 1.5.
            If WResize <> 1 Then
                Zoom = NewZoom * 0.01
            End If

            Speed = 1
            main_form.PlayReverse = False
            main_form.Timer1.Enabled = False
            For a = 0 To main_form.ToolBar.Items.Count - 3
                main_form.ToolBar.Items(a).Enabled = True
            Next
            If UseTaskToolBar Then
                thumbButtonPlayPause.Enabled = True
            End If

            ' findex is reset before the delays are read, so the first timer interval comes from
            ' frame 0.
            findex = 0

            Try
                ' Decoding from an in-memory copy closes the file as soon as ReadAllBytes returns.
                ' The MemoryStream is not disposed, because the image keeps reading from it.
                gif = Image.FromStream(New System.IO.MemoryStream(IO.File.ReadAllBytes(FileToBeOpened)), True)
                interval.Items.Clear()

                ' More than one frame means an animation, so the controls show Pause and animation
                ' options are enabled. A single frame gets Play, a disabled thumbnail button and
                ' the first three toolbar items disabled.
                If gif.GetFrameCount(FrameDimension.Time) > 1 Then
                    main_form.ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(115) ' "Pause"
                    main_form.ToolStripButtonPlayPause.Image = My.Resources.pause
                    If UseTaskToolBar Then
                        thumbButtonPlayPause.Tooltip = (main_form.ToolStripButtonPlayPause.Text)
                        thumbButtonPlayPause.Icon = Icon.FromHandle(My.Resources.pause.GetHicon)
                    End If

                    main_form.AnimationOptionsToolStripMenuItem.Enabled = True
                    main_form.AnimationOptionsToolStripMenuItem.DropDown.Enabled = True

                    main_form.IsPlaying = True
                Else
                    main_form.ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101) '"Play"
                    main_form.ToolStripButtonPlayPause.Image = My.Resources.play
                    If UseTaskToolBar Then
                        thumbButtonPlayPause.Tooltip = (main_form.ToolStripButtonPlayPause.Text)
                        thumbButtonPlayPause.Icon = Icon.FromHandle(My.Resources.play.GetHicon)
                        thumbButtonPlayPause.Enabled = False
                    End If

                    For a = 0 To 2
                        main_form.ToolBar.Items(a).Enabled = False
                    Next
                    main_form.AnimationOptionsToolStripMenuItem.Enabled = False
                    main_form.AnimationOptionsToolStripMenuItem.DropDown.Enabled = False

                    main_form.IsPlaying = False
                End If

                fcount = gif.GetFrameCount(FrameDimension.Time)

                ' Resizes the window to the zoomed image plus the border size and 35 extra pixels
                ' of height. For a 200x100 image at Zoom 1 with borders of 16x39, the window
                ' becomes 216x174, and each side is clamped to the screen and moved to its edge.
                If WResize = 2 Then
                    Dim diff As Point = New Point(main_form.Width - main_form.ClientSize.Width, main_form.Height - main_form.ClientSize.Height)
                    Dim new_height As Integer = gif.Height * Zoom + 35 + diff.Y
                    If new_height > My.Computer.Screen.Bounds.Height Then
                        main_form.Height = My.Computer.Screen.Bounds.Height
                        main_form.Top = 0
                    Else
                        main_form.Height = new_height
                    End If
                    Dim new_width As Integer = gif.Width * Zoom + diff.X
                    If new_width > My.Computer.Screen.Bounds.Width Then
                        main_form.Width = My.Computer.Screen.Bounds.Width
                        main_form.Left = 0
                    Else
                        main_form.Width = new_width
                    End If
                ElseIf WResize = 1 Then
                    main_form.UseCustomDrawPoint = False

                    Dim scalW As Double = main_form.PictureBox1.Width / gif.Width

                    If scalW * gif.Height > main_form.PictureBox1.Height Then
                        Zoom = main_form.PictureBox1.Height / gif.Height
                    Else
                        Zoom = main_form.PictureBox1.Width / gif.Width
                    End If
                    If OSD Then
                        ' With on-screen display on, shows the zoom as a percentage, e.g. 1.5
                        ' becomes 150%. Disabling and re-enabling ZoomLabelTimer restarts its
                        ' countdown, so the label stays for a full interval after each change.
                        main_form.LabelZoom.Text = CInt(Zoom * 100) & "%"
                        main_form.LabelZoom.Visible = True

                        If main_form.ZoomLabelTimer.Enabled Then
                            main_form.ZoomLabelTimer.Enabled = False
                        End If
                        main_form.ZoomLabelTimer.Enabled = True
                    End If
                    main_form.PictureBox1.Invalidate()
                End If

                ' Moves the window back onto the screen without resizing it. With Top 500, Height
                ' 700 and a 1080-pixel screen, the 120-pixel overflow moves Top to 380.
                If Reposition Then
                    If main_form.Top < 0 Then
                        main_form.Top = 0
                    End If
                    If main_form.Height + main_form.Top > My.Computer.Screen.Bounds.Height Then
                        main_form.Top = main_form.Top - ((main_form.Height + main_form.Top) - My.Computer.Screen.Bounds.Height)
                    End If
                    If main_form.Left < 0 Then
                        main_form.Left = 0
                    End If
                    If main_form.Width + main_form.Left > My.Computer.Screen.Bounds.Width Then
                        main_form.Left = main_form.Left - ((main_form.Width + main_form.Left) - My.Computer.Screen.Bounds.Width)
                    End If
                End If

                main_form.Text = filename & " - " & My.Application.Info.ProductName
                main_form.Label1.Visible = False

                ' Reads the frame-delay property, which holds one 4-byte integer per frame, hence
                ' the step of 4 in cont. If the image lacks this property, GetPropertyItem throws
                ' and the Catch below returns the form to its empty state.
                Dim frate As PropertyItem = gif.GetPropertyItem(&H5100)
                Dim cont As Integer = 0

                For i = 0 To gif.GetFrameCount(FrameDimension.Time) - 1
                    interval.Items.Add(BitConverter.ToInt32(frate.Value, cont))
                    cont += 4
                Next

                ' Cleared again on every load so no point from the previous image carries over.
                main_form.UseCustomDrawPoint = False

                ShowGif()
                If interval.Items(findex) <> 0 Then
                    main_form.Timer1.Interval = interval.Items(findex) * 10
                Else
                    main_form.Timer1.Interval = 70
                End If
                ' Started after every successful load, including single-frame images.
                main_form.Timer1.Start()

                ' FileOpen is updated only once the image has loaded and the delays have been
                ' read.
                FileOpen = FileToBeOpened

                If JumpFolderSearch Then
                    Exit Sub
                End If

                ' Removes the file name but keeps the trailing backslash, so C:\a\b.gif gives
                ' C:\a\.
                Dim folderPath As String = FileToBeOpened.Remove(FileToBeOpened.Length - filename.Length, filename.Length)
                Dim dirinfo As DirectoryInfo = New DirectoryInfo(folderPath)
                Dim fileList As ListBox = New ListBox
                Dim gifFile As FileInfo
                ' The list includes the open file itself, which is why navigation and slideshow
                ' need more than one entry.
                Dim fileInfl() As FileInfo = dirinfo.GetFiles("*.gif")

                main_form.OtherGIFFiles.Items.Clear()

                For Each gifFile In fileInfl
                    main_form.OtherGIFFiles.Items.Add(gifFile.FullName)
                Next
                If main_form.OtherGIFFiles.Items.Count > 1 Then
                    main_form.ToolStripButtonPrev_file.Enabled = True
                    main_form.ToolStripButtonNext_file.Enabled = True
                    main_form.SlideshowToolStripMenuItem.Enabled = True
                    main_form.SlideshowToolStripMenu.Enabled = True
                    If UseTaskToolBar Then
                        thumbButtonNext.Enabled = True
                        thumbButtonPrev.Enabled = True
                    End If
                Else
                    main_form.ToolStripButtonPrev_file.Enabled = False
                    main_form.ToolStripButtonNext_file.Enabled = False
                    main_form.SlideshowToolStripMenuItem.Enabled = False
                    main_form.SlideshowToolStripMenu.Enabled = False
                    If UseTaskToolBar Then
                        thumbButtonNext.Enabled = False
                        thumbButtonPrev.Enabled = False
                    End If
                End If
            Catch ex As Exception
                ' Restores the same no-image state as the non-GIF branch above, with no image
                ' kept. Keep the two in step.
                MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The image may already exist if the failure came after decoding, so it is
                ' disposed here as well.
                If gif IsNot Nothing Then gif.Dispose()
                gif = Nothing

                main_form.Label1.Visible = True
                main_form.Timer1.Enabled = False
                main_form.PictureBox1.Invalidate()
                main_form.Text = My.Application.Info.ProductName
                For a = 0 To main_form.ToolBar.Items.Count - 3
                    main_form.ToolBar.Items(a).Enabled = False
                Next
                main_form.ToolStripButtonPlayPause.Image = My.Resources.play
                main_form.ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101) '"Play"
                If UseTaskToolBar Then
                    thumbButtonPlayPause.Enabled = False
                    thumbButtonPlayPause.Icon = Icon.FromHandle(My.Resources.play.GetHicon)
                    thumbButtonPlayPause.Tooltip = (main_form.ToolStripButtonPlayPause.Text)
                End If
                main_form.SalvaFotogrammaAttualeToolStripMenuItem.Enabled = False
                main_form.StampaFotogrammaToolStripMenuItem.Enabled = False
                main_form.ProprietàFileGIFToolStripMenuItem.Enabled = False
                main_form.ToolStripMenuItemDeleteContext.Enabled = False
                main_form.ToolStripMenuItemDelete.Enabled = False
                main_form.ViewInFullScreenToolStripMenuItem.Enabled = False
                main_form.SlideshowToolStripMenuItem.Enabled = False
                main_form.SlideshowToolStripMenu.Enabled = False
                main_form.ToolStripMenuItemInfo.Enabled = False
                If main_form.FormBorderStyle = FormBorderStyle.None Then
                    main_form.ViewInFullScreenToolStripMenuItem.Text = LanguageManager.GetLanguageString(123) '"View in full screen"
                    main_form.FormBorderStyle = FormBorderStyle.Sizable
                    main_form.WindowState = FormWindowState.Normal
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Wheel delta sets the zoom direction: negative zooms out, positive zooms in, and zero does
    ''' nothing.
    ''' </summary>
    Private Sub main_form_MouseWheel(sender As Object, e As MouseEventArgs)
        If gif Is Nothing Then
            Exit Sub
        End If

        If e.Delta < 0 Then
            Zoom_min_Click(Me, e)
        End If

        If e.Delta > 0 Then
            Zoom_plus_Click(Me, e)
        End If

    End Sub

    Private Sub ToolStripButtonPlayPause_Click(sender As Object, e As EventArgs) Handles ToolStripButtonPlayPause.Click

        ' The choice is driven by Timer1.Enabled rather than IsPlaying, so the button always
        ' follows the actual timer state.
        If Timer1.Enabled = True Then
            Pausa()
        Else

            Play()
        End If
    End Sub

    ''' <summary>
    ''' Shows an open-hand cursor when the zoomed image is larger than the picture box in either
    ''' dimension. A 300x200 image at Zoom 2 is 600x400, so in a 500x500 box its width exceeds the
    ''' box and the hand appears.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp
        If gif Is Nothing Then
            Exit Sub
        End If

        If CInt(gif.Width * Zoom) > PictureBox1.Width Or CInt(gif.Height * Zoom) > PictureBox1.Height Then
            Dim handIcon = My.Resources.open_hand
            PictureBox1.Cursor = New Cursor(handIcon.Handle)
        Else
            PictureBox1.Cursor = Cursors.Arrow
        End If
    End Sub

    ''' <summary>
    ''' Uses the same size test as MouseUp, so the cursor is already right when the pointer enters
    ''' the box.
    ''' </summary>
    Private Sub PictureBox1_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox1.MouseEnter

        If gif Is Nothing Then
            Exit Sub
        End If

        If CInt(gif.Width * Zoom) > PictureBox1.Width Or CInt(gif.Height * Zoom) > PictureBox1.Height Then
            Dim handIcon = My.Resources.open_hand
            PictureBox1.Cursor = New Cursor(handIcon.Handle)
        Else
            PictureBox1.Cursor = Cursors.Arrow
        End If
    End Sub

    ''' <summary>
    ''' The print job is named after the window title, which holds the file name after a successful
    ''' load.
    ''' </summary>
    Private Sub StampaFotogrammaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaFotogrammaToolStripMenuItem.Click
        If gif Is Nothing Then
            Exit Sub
        End If

        PrintDocument1.DocumentName = Me.Text

        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Draws the image at its own pixel size from the page origin, always on a single page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        e.Graphics.DrawImage(gif, 0, 0, gif.Width, gif.Height)
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' One-shot: hides the zoom label and stops, so the label reappears only when the timer is
    ''' restarted.
    ''' </summary>
    Private Sub ZoomLabelTimer_Tick(sender As Object, e As EventArgs) Handles ZoomLabelTimer.Tick
        LabelZoom.Visible = False
        ZoomLabelTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Like the tools button, a click on the main part opens the drop-down.
    ''' </summary>
    Private Sub ToolStripButtonAnimOptions_ButtonClick(sender As Object, e As EventArgs) Handles ToolStripButtonAnimOptions.ButtonClick
        ToolStripButtonAnimOptions.ShowDropDown()
    End Sub

End Class
End Namespace
