' Handles the main window's commands for the animated-image viewer: stepping back through the
' playlist, showing file properties, changing playback speed, toggling full screen and
' always-on-top, saving one or all frames, closing the current image and hiding the toolbar. Most
' handlers read and write form-wide state shared with the rest of main_form, chiefly gif, fcount,
' findex, Speed, PlayingIndex and IsPlaying. The save handlers pause playback first and resume it
' on every exit path. Full screen, toolbar hiding and the jump-list options command all keep the
' Aero glass margin and back colour in step with whether the window is bordered and the toolbar is
' shown. Many context-menu items simply forward to the matching toolbar handler, so each command's
' behaviour lives in one place.
Imports Microsoft.Win32.Registry
Imports System.Threading
Imports Microsoft.WindowsAPICodePack.Taskbar

Namespace NordeRia
Partial Public Class main_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves to the previous playlist entry whose file still exists on disk, wrapping from the
    ''' first entry to the last, then opens it through OpenGIF. Playlist_Paths is indexed with
    ''' Playlist_Names.Items.Count, so both lists are expected to line up entry for entry.
    ''' </summary>
    Private Sub Prev_file_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPrev_file.Click
        Dim idx As Integer = PlayingIndex
        Dim FilePath As String
        Dim FileIndex As Integer
        ' At index 0 the first candidate wraps to the last entry; for example, with 5 items it
        ' becomes index 4.
        If idx = 0 Then ' cancello l'ultimo della lista
            FilePath = Playlist_Paths(Playlist_Names.Items.Count - 1)
            FileIndex = Playlist_Names.Items.Count - 1
        Else
            FilePath = Playlist_Paths(idx - 1)
            FileIndex = idx - 1
        End If
        ' The scan starts at s = 2 because idx - 1 was already tried, and stops after one lap of
        ' the list. Indexes below zero wrap by adding the item count, e.g. count 5, idx 1, s 2
        ' gives index 4.
        If Not System.IO.File.Exists(FilePath) Then
            Dim trovato As Boolean = False
            Dim s As Integer = 1
            ' s counts how many steps back from idx are being tried, running from 2 up to the item
            ' count. The last step lands back on idx itself: with 5 items, s = 5 gives index idx.
            ' If no candidate exists, the last one tried is still passed on below.
            Do While trovato = False And s < Playlist_Names.Items.Count
                s += 1
                If idx - s < 0 Then
                    FilePath = Playlist_Paths(Playlist_Names.Items.Count + idx - s)
                    FileIndex = Playlist_Names.Items.Count + idx - s
                Else
                    FilePath = Playlist_Paths(idx - s)
                    FileIndex = idx - s
                End If
                If System.IO.File.Exists(FilePath) Then
                    trovato = True
                    Exit Do
                End If
            Loop
        End If
        Slideshow_repeated = 0
        ' PlayingIndex is updated before OpenGIF is called, and the slideshow repeat counter is
        ' cleared whenever the entry changes this way.
        PlayingIndex = FileIndex
        OpenGIF(FilePath, True)
    End Sub

    ''' <summary>
    ''' Builds one localized message box describing the open file: frame-count wording, size,
    ''' attributes, timestamps, pixel size, resolution and frame count. It returns silently when no
    ''' image is loaded or the file at FileOpen no longer exists.
    ''' </summary>
    Private Sub ProprietàFileGIFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProprietàFileGIFToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        If Not System.IO.File.Exists(FileOpen) Then Exit Sub
        Dim framecountText As String
        ' An fcount above 1 selects string 197, and a single frame selects 198.
        If fcount > 1 Then
            framecountText = LanguageManager.GetLanguageString(197)
        Else
            framecountText = LanguageManager.GetLanguageString(198)
        End If
        Dim filePath As String = FileOpen
        Dim Info As New IO.FileInfo(filePath)
        Dim ModifiedDate As String = Info.LastWriteTime.ToString
        Dim AccessDate As String = Info.LastAccessTime.ToString
        Dim CreationDate As String = Info.CreationTime.ToString
        ' The size is first taken in KB, and values above 999 KB are shown in MB with two
        ' decimals. For example, 1,536,000 bytes is 1500 KB and shows as 1.46 MB, while 512,000
        ' bytes shows as 500.00 KB.
        Dim FileSize As Double = (Info.Length) / 1024
        Dim FileSizeString As String
        If FileSize > 999 Then
            FileSizeString = (FileSize / 1024).ToString("#,##0.00") & " MB"
        Else
            FileSizeString = FileSize.ToString("#,##0.00") & " KB"
        End If
        ' fileattr collects the localized names of the set attributes, joined by ", " in a fixed
        ' order: read-only, hidden, encrypted, compressed, system, archive, then the indexing
        ' label.
        Dim fileattr As String = ""
        If Info.IsReadOnly Then
            fileattr = LanguageManager.GetLanguageString(199)
        End If
        Dim hidden As String
        If (IO.File.GetAttributes(filePath) And IO.FileAttributes.Hidden) = IO.FileAttributes.Hidden Then
            hidden = LanguageManager.GetLanguageString(200)
            If fileattr <> "" Then
                fileattr = fileattr + ", " + hidden
            Else
                fileattr = hidden
            End If
        End If
        Dim Encrypted As String
        If (IO.File.GetAttributes(filePath) And IO.FileAttributes.Encrypted) = IO.FileAttributes.Encrypted Then
            Encrypted = LanguageManager.GetLanguageString(201)
            If fileattr <> "" Then
                fileattr = fileattr + ", " + Encrypted
            Else
                fileattr = Encrypted
            End If
        End If
        Dim Compressed As String
        If (IO.File.GetAttributes(filePath) And IO.FileAttributes.Compressed) = IO.FileAttributes.Compressed Then
            Compressed = LanguageManager.GetLanguageString(202)
            If fileattr <> "" Then
                fileattr = fileattr + ", " + Compressed
            Else
                fileattr = Compressed
            End If
        End If
        Dim SystemAttr As String
        If (IO.File.GetAttributes(filePath) And IO.FileAttributes.System) = IO.FileAttributes.System Then
            SystemAttr = LanguageManager.GetLanguageString(203)
            If fileattr <> "" Then
                fileattr = fileattr + ", " + SystemAttr
            Else
                fileattr = SystemAttr
            End If
        End If
        Dim Archive As String
        If (IO.File.GetAttributes(filePath) And IO.FileAttributes.Archive) = IO.FileAttributes.Archive Then
            Archive = LanguageManager.GetLanguageString(204)
            If fileattr <> "" Then
                fileattr = fileattr + ", " + Archive
            Else
                fileattr = Archive
            End If
        End If
        Dim NonIndexed As String
        ' Unlike the checks above, this label is added when the NotContentIndexed flag is absent,
        ' so a file that is content-indexed gets string 205.
        If (IO.File.GetAttributes(filePath) And IO.FileAttributes.NotContentIndexed) <> IO.FileAttributes.NotContentIndexed Then
            NonIndexed = LanguageManager.GetLanguageString(205)
            If fileattr <> "" Then
                fileattr = fileattr + ", " + NonIndexed
            Else
                fileattr = NonIndexed
            End If
        End If
        ' When no label was collected, string 206 is used so the attributes row is never blank.
        If fileattr = "" Then
            fileattr = LanguageManager.GetLanguageString(206)
        End If
        ' Each row is a localized caption followed by its value. String 215 follows the pixel
        ' size, and the dialog title is string 130.
        MessageBox.Show(LanguageManager.GetLanguageString(207) + FileOpen + Environment.NewLine + LanguageManager.GetLanguageString(208) + framecountText + Environment.NewLine + LanguageManager.GetLanguageString(209) + FileSizeString + Environment.NewLine + LanguageManager.GetLanguageString(210) + fileattr + Environment.NewLine + LanguageManager.GetLanguageString(211) + CreationDate + Environment.NewLine + LanguageManager.GetLanguageString(212) + ModifiedDate + Environment.NewLine + LanguageManager.GetLanguageString(213) + AccessDate + Environment.NewLine + LanguageManager.GetLanguageString(214) + gif.Width.ToString + "x" + gif.Height.ToString + LanguageManager.GetLanguageString(215) + Environment.NewLine + LanguageManager.GetLanguageString(216) + gif.HorizontalResolution.ToString + "x" + gif.VerticalResolution.ToString + " DPI" + Environment.NewLine + LanguageManager.GetLanguageString(217) + fcount.ToString, LanguageManager.GetLanguageString(130), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#Region "PULSANTI VELOCITA'"

    ''' <summary>
    ''' Steps playback speed up through 0.25, 0.5, 1, 1.5 and 2, then in whole steps to a ceiling of
    ''' 8. With no image loaded, the speed is reset to 1 instead. The new factor briefly appears on
    ''' LabelZoom when OSD is on.
    ''' </summary>
    Private Sub AvantiVeloceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvantiVeloceToolStripMenuItem.Click
        If gif Is Nothing Then
            Speed = 1
        Else
            If Speed < 1 Then
                Speed = Speed * 2
            Else
                Select Case Speed
                    Case 1
                        Speed = 1.5
                    Case 1.5
                        Speed = 2
                    ' At 8 the handler returns before touching the label, so pressing again at top
                    ' speed shows nothing.
                    Case Is >= 2
                        If Speed < 8 Then
                            Speed += 1
                        Else
                            Exit Sub
                        End If
                End Select
            End If
            If OSD Then
                LabelZoom.Text = Speed.ToString & "X"
                LabelZoom.Visible = True
                ' Turning the timer off and on again restarts its interval, so the label stays up
                ' for a full period after the latest press.
                If ZoomLabelTimer.Enabled = True Then
                    ZoomLabelTimer.Enabled = False
                End If
                ZoomLabelTimer.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reverses the speed-up steps: values up to 1 are halved down to a floor of 0.25, 1.5 drops to
    ''' 1, and anything higher drops by one. So 2 goes straight to 1, and 3 goes to 2.
    ''' </summary>
    Private Sub IndietroVeloceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndietroVeloceToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        If Speed <= 1 Then
            If Speed = 0.25 Then Exit Sub
            Speed = Speed / 2
        Else
            Select Case Speed
                Case 1.5
                    Speed = 1
                Case Else
                    Speed -= 1
            End Select
        End If
        If OSD Then
            LabelZoom.Text = Speed.ToString & "X"
            LabelZoom.Visible = True
            If ZoomLabelTimer.Enabled = True Then
                ZoomLabelTimer.Enabled = False
            End If
            ZoomLabelTimer.Enabled = True
        End If
    End Sub

#End Region

#Region "MENU DEL PULSANTE DESTRO"

    ''' <summary>
    ''' Lets the window be dragged with the left button from any point on the form's own surface.
    ''' This works only in windowed mode; with no border (full screen) nothing happens.
    ''' </summary>
    Private Sub main_form_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        'possibilità di muovere il form trascinandolo col mouse premendo il tasto sinistro del mouse
        If e.Button = Windows.Forms.MouseButtons.Left And Me.FormBorderStyle = FormBorderStyle.Sizable Then
            Me.Capture = False
            ' WM_NCLBUTTONDOWN with HTCAPTION is the Win32 non-client left-button-down on the
            ' caption, so DefWndProc starts a normal window move. Capture is released first so the
            ' default window procedure gets the mouse.
            Dim m As Message = Message.Create(Me.Handle, WM_NCLBUTTONDOWN, _
               New IntPtr(HTCAPTION), IntPtr.Zero)
            DefWndProc(m)
        End If
    End Sub

    ''' <summary>
    ''' Toggles between windowed mode (sizable border, normal state) and full screen (no border,
    ''' maximized). Both the toolbar item and the context-menu item get the same icon and localized
    ''' text. Other handlers in this file read FormBorderStyle as the full-screen flag.
    ''' </summary>
    Private Sub ViewInFullScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewInFullScreenToolStripMenuItem.Click
        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized
            ViewInFullScreenToolStripMenuItem.Image = My.Resources.backfromfullscreen
            ViewInFullScreenModeToolStripMenuItem.Image = My.Resources.backfromfullscreen
            ViewInFullScreenToolStripMenuItem.Text = LanguageManager.GetLanguageString(122)
            ViewInFullScreenModeToolStripMenuItem.Text = LanguageManager.GetLanguageString(122)
            ' Entering full screen removes the glass margin and sets the back colour to AliceBlue,
            ' but only when glass is in use and the toolbar is shown.
            If UseAERO = True And Aero.IsAEROAvailable = True And Me.ToolBar.Visible = True Then
                Aero.AeroGlassFX(Me.Handle, 0, 0, 0, 0)
                Me.BackColor = System.Drawing.Color.AliceBlue
            End If
            Me.SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
        Else
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.WindowState = FormWindowState.Normal
            ViewInFullScreenToolStripMenuItem.Image = My.Resources.fullscreen
            ViewInFullScreenModeToolStripMenuItem.Image = My.Resources.fullscreen
            ViewInFullScreenToolStripMenuItem.Text = LanguageManager.GetLanguageString(123)
            ViewInFullScreenModeToolStripMenuItem.Text = LanguageManager.GetLanguageString(123)
            ' Leaving full screen restores the 37-pixel bottom margin over a black back colour.
            ' That is the same height the toolbar-hide handler adds to or takes from PictureBox1.
            If UseAERO = True And Aero.IsAEROAvailable = True And Me.ToolBar.Visible = True Then
                Me.BackColor = System.Drawing.Color.Black
                Aero.AeroGlassFX(Me.Handle, 0, 0, 0, 37)
            End If
            Me.SizeGripStyle = Windows.Forms.SizeGripStyle.Show
        End If
    End Sub

    ''' <summary>
    ''' Flips TopMost and mirrors the new state onto both the toolbar button and the menu item: the
    ''' active icon and text 125 while on top, and text 124 otherwise.
    ''' </summary>
    Private Sub ToolStriptopmost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStriptopmost.Click
        If Me.TopMost Then
            Me.TopMost = False
            ToolStriptopmost.Image = My.Resources.topmost
            WindowAlwaysOnTopToolStripMenuItem.Image = My.Resources.topmost
            ToolStriptopmost.Text = LanguageManager.GetLanguageString(124)
            WindowAlwaysOnTopToolStripMenuItem.Text = LanguageManager.GetLanguageString(124)
        Else
            Me.TopMost = True
            ToolStriptopmost.Image = My.Resources.topmost_active
            WindowAlwaysOnTopToolStripMenuItem.Image = My.Resources.topmost_active
            ToolStriptopmost.Text = LanguageManager.GetLanguageString(125)
            WindowAlwaysOnTopToolStripMenuItem.Text = LanguageManager.GetLanguageString(125)
        End If
    End Sub

    ''' <summary>
    ''' Runs each time the right-click menu opens, enabling the items that act on the current image
    ''' only when one is loaded.
    ''' </summary>
    Private Sub RightClickContextMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles RightClickContextMenu.Opening
        If gif Is Nothing Then
            CloseToolStripMenuItem.Enabled = False
            ViewInFullScreenModeToolStripMenuItem.Enabled = False
            ToolStripMenuItemDeleteContext.Enabled = False
            ToolStripMenuItemInfo.Enabled = False
            AnimationOptionsToolStripMenuItem.Enabled = False
            ToolStripMenuItemZoom.Enabled = False
        Else
            CloseToolStripMenuItem.Enabled = True
            ViewInFullScreenModeToolStripMenuItem.Enabled = True
            ToolStripMenuItemInfo.Enabled = True
            ToolStripMenuItemDeleteContext.Enabled = True
            ToolStripMenuItemZoom.Enabled = True
        End If
    End Sub

#Region "OPZIONI ANIMAZIONE"

    ''' <summary>
    ''' Saves the frame currently shown to a single file in the format chosen in the dialog.
    ''' Playback is paused first so the frame cannot change while the dialog is open. Every exit,
    ''' including cancel, goes through the esci label so playback resumes.
    ''' </summary>
    Private Sub SaveCurrentFrameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCurrentFrameToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        'scattare uno screenshot del frame corrente e lasciare scegliere all'utente il file
        Dim wPlaying As Boolean
        If IsPlaying = True Then
            Pausa()
            wPlaying = True
        Else
            wPlaying = False
        End If
        SaveFileDialog1.Filter = LanguageManager.GetLanguageString(219)
        SaveFileDialog1.Title = LanguageManager.GetLanguageString(127)
        SaveFileDialog1.DefaultExt = "*.jpg"
        ' The suggested name is the window title up to its first dot.
        SaveFileDialog1.FileName = Me.Text.Split(".").GetValue(0)
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then GoTo esci
        If SaveFileDialog1.FileName = "" Then GoTo esci
        Dim PictureBox2 As New PictureBox
        'se trasparente lo colora col colore di sfondo della PictureBox1
        If SaveFileDialog1.FilterIndex < 3 Then 'per BMP e JPG
            Dim b As New Bitmap(gif.Width, gif.Height)
            Dim gr As Graphics = Graphics.FromImage(b)
            gr.Clear(PictureBox1.BackColor)
            gr.DrawImage(New Bitmap(gif), New Point(0, 0))
            ' The clone lets the bitmap and its Graphics be disposed right away while PictureBox2
            ' keeps its own copy.
            PictureBox2.Image = b.Clone
            gr.Dispose()
            b.Dispose()
        Else
            PictureBox2.Image = New Bitmap(gif)
        End If
        Select Case SaveFileDialog1.FilterIndex
            Case 1
                ' The JPEG path asks for quality in a separate dialog, and any result other than
                ' OK abandons the save.
                If QualityForm.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then GoTo esci
                Dim myEncoder As System.Drawing.Imaging.Encoder
                Dim myEncoderParameter As System.Drawing.Imaging.EncoderParameter
                Dim myEncoderParameters As System.Drawing.Imaging.EncoderParameters
                Dim myImageCodecInfo As System.Drawing.Imaging.ImageCodecInfo
                Dim myImageCodecInfos As System.Drawing.Imaging.ImageCodecInfo()
                myImageCodecInfos = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
                ' Takes the second encoder GDI+ reports and a single Quality parameter. The
                ' quality is the trackbar value times five; for example, a trackbar at 18 gives
                ' 90.
                myImageCodecInfo = myImageCodecInfos(1)
                myEncoder = System.Drawing.Imaging.Encoder.Quality
                myEncoderParameters = New System.Drawing.Imaging.EncoderParameters(1)
                myEncoderParameter = New System.Drawing.Imaging.EncoderParameter(myEncoder, CLng(QualityForm.TrackBar1.Value * 5))
                myEncoderParameters.Param(0) = myEncoderParameter
                PictureBox2.Image.Save(SaveFileDialog1.FileName, myImageCodecInfo, myEncoderParameters)
            Case 2
                PictureBox2.Image.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Bmp)
            Case 3
                PictureBox2.Image.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Gif)
            Case 4
                PictureBox2.Image.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Png)
            Case 5
                PictureBox2.Image.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Tiff)
            Case 6
                PictureBox2.Image.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Wmf)
        End Select
esci:
        'se in play rimette in play il file
        If wPlaying = True Then
            Play()
        End If
    End Sub

    ''' <summary>
    ''' Writes every frame of the image to numbered files based on the chosen name, in the chosen
    ''' format. The quality dialog is shown once and applies to all JPEG frames. The frame that was
    ''' active before is selected again at the end so the display does not jump.
    ''' </summary>
    Private Sub SaveAllFramesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAllFramesToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        'scattare screenshot di tutti i frame e lasciare scegliere all'utente il percorso dove salvarli
        Dim wPlaying As Boolean
        If IsPlaying = True Then
            Pausa()
            wPlaying = True
        Else
            wPlaying = False
        End If
        SaveFileDialog1.Filter = LanguageManager.GetLanguageString(219)
        SaveFileDialog1.Title = LanguageManager.GetLanguageString(128)
        SaveFileDialog1.DefaultExt = "*.jpg"
        SaveFileDialog1.FileName = Me.Text.Split(".").GetValue(0)
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then GoTo esci
        If SaveFileDialog1.FileName = "" Then GoTo esci
        If SaveFileDialog1.FilterIndex = 1 Then
            If QualityForm.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then GoTo esci
        End If
        Dim CurrentIndex As Integer = findex
        ' Cuts the chosen name at its last dot, so anim.jpg becomes anim and frames are saved as
        ' anim_1.jpg, anim_2.jpg and so on. The extension written comes from the selected filter,
        ' not from what was typed.
        Dim filename As String = SaveFileDialog1.FileName.Remove(SaveFileDialog1.FileName.LastIndexOf("."), SaveFileDialog1.FileName.Length - SaveFileDialog1.FileName.LastIndexOf("."))
        ' i counts from 1 for the file names, while SelectActiveFrame takes zero-based indexes,
        ' hence i - 1.
        For i As Integer = 1 To fcount
            Dim PictureBox2 As New PictureBox
            ' Selecting a frame changes which frame gif itself presents, so the new Bitmap(gif)
            ' calls below copy exactly that frame.
            gif.SelectActiveFrame(GifFrameDimension, i - 1)
            'se trasparente lo colora col colore di sfondo della PictureBox1
            If SaveFileDialog1.FilterIndex < 3 Then 'per BMP e JPG
                Dim b As New Bitmap(gif.Width, gif.Height)
                Dim gr As Graphics = Graphics.FromImage(b)
                gr.Clear(PictureBox1.BackColor)
                Dim frame As New Bitmap(gif)
                gr.DrawImage(frame, New Point(0, 0))
                frame.Dispose()
                PictureBox2.Image = b.Clone
                gr.Dispose()
                b.Dispose()
            Else
                PictureBox2.Image = New Bitmap(gif)
            End If
            Select Case SaveFileDialog1.FilterIndex
                Case 1
                    Dim myEncoder As System.Drawing.Imaging.Encoder
                    Dim myEncoderParameter As System.Drawing.Imaging.EncoderParameter
                    Dim myEncoderParameters As System.Drawing.Imaging.EncoderParameters
                    Dim myImageCodecInfo As System.Drawing.Imaging.ImageCodecInfo
                    Dim myImageCodecInfos As System.Drawing.Imaging.ImageCodecInfo()
                    myImageCodecInfos = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
                    myImageCodecInfo = myImageCodecInfos(1)
                    myEncoder = System.Drawing.Imaging.Encoder.Quality
                    myEncoderParameters = New System.Drawing.Imaging.EncoderParameters(1)
                    myEncoderParameter = New System.Drawing.Imaging.EncoderParameter(myEncoder, CLng(QualityForm.TrackBar1.Value * 5))
                    myEncoderParameters.Param(0) = myEncoderParameter
                    PictureBox2.Image.Save(filename & "_" & i & ".jpg", myImageCodecInfo, myEncoderParameters)
                Case 2
                    PictureBox2.Image.Save(filename & "_" & i & ".bmp", Imaging.ImageFormat.Bmp)
                Case 3
                    PictureBox2.Image.Save(filename & "_" & i & ".gif", Imaging.ImageFormat.Gif)
                Case 4
                    PictureBox2.Image.Save(filename & "_" & i & ".png", Imaging.ImageFormat.Png)
                Case 5
                    PictureBox2.Image.Save(filename & "_" & i & ".tiff", Imaging.ImageFormat.Tiff)
                Case 6
                    PictureBox2.Image.Save(filename & "_" & i & ".wmf", Imaging.ImageFormat.Wmf)
            End Select
            ' Each frame's image and PictureBox are disposed inside the loop, so memory use does
            ' not grow with the frame count.
            PictureBox2.Image.Dispose()
            PictureBox2.Dispose()
        Next
        ' Puts gif back on the frame it showed before the loop, taken from findex.
        gif.SelectActiveFrame(GifFrameDimension, CurrentIndex)
esci:
        'se in play rimette in play il file
        If wPlaying = True Then
            Play()
        End If
    End Sub

#End Region

#Region "ESCI CHIUDI RIAPRI"
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unloads the current image and returns the window to its empty state. Playback and the frame
    ''' timer stop, the title goes back to the product name, and image-dependent toolbar, menu and
    ''' taskbar-thumbnail controls are disabled.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        LabelMain.Visible = True
        IsPlaying = False
        FrameTimer.Stop()
        PictureBox1.Invalidate()
        Text = My.Application.Info.ProductName
        ' Disables every toolbar item except the last two, then re-enables the playlist button so
        ' the playlist stays reachable.
        For item As Integer = 0 To ToolBar.Items.Count - 3
            ToolBar.Items(item).Enabled = False
        Next
        ToolStripButtonPlaylist.Enabled = True

        ToolStripButtonPlayPause.Image = My.Resources.play
        ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101)
        ' The taskbar thumbnail play/pause button gets the same play icon and tooltip as the
        ' toolbar button, but is left disabled.
        If UseTaskToolBar = True Then
            thumbButtonPlayPause.Enabled = False
            thumbButtonPlayPause.Icon = Icon.FromHandle(My.Resources.play.GetHicon())
            thumbButtonPlayPause.Tooltip = ToolStripButtonPlayPause.Text
        End If

        SalvaFotogrammaAttualeToolStripMenuItem.Enabled = False
        StampaFotogrammaToolStripMenuItem.Enabled = False
        ProprietàFileGIFToolStripMenuItem.Enabled = False
        ToolStripMenuItemDeleteContext.Enabled = False
        ToolStripMenuItemDelete.Enabled = False
        ViewInFullScreenToolStripMenuItem.Enabled = False
        ToolStripMenuItemInfo.Enabled = False
        ' Full screen is left by calling its toggle handler, which keeps both menu items' icons
        ' and text consistent.
        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then ViewInFullScreenToolStripMenuItem_Click(Me, e)

        ' gif is cleared only after the controls are reset. PlayingIndex -1 marks that no playlist
        ' entry is playing, and the list is asked to repaint.
        gif = Nothing
        Playlist_buttons()
        PlayingIndex = -1
        Playlist_Names.Invalidate()
        ' If a slideshow is running, its menu handler is called too, the same one a click on that
        ' item would run.
        If Slideshow Then
            SlideshowToolStripMenuItem_Click(Me, e)
        End If
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ToolStripButtonOpen_Click(Me, e)
    End Sub

#End Region

#Region "AMMINISTRAZIONE"

    ''' <summary>
    ''' These items forward to existing handlers, passing Me as sender, so the context menu and
    ''' toolbar share one implementation.
    ''' </summary>
    Private Sub ChangeBackgroundColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeBackgroundColorToolStripMenuItem.Click
        BackgroundColorToolStripMenuItem_Click(Me, e)
    End Sub

    Private Sub ViewInFullScreenModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewInFullScreenModeToolStripMenuItem.Click
        ViewInFullScreenToolStripMenuItem_Click(Me, e)
    End Sub

    Private Sub WindowAlwaysOnTopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowAlwaysOnTopToolStripMenuItem.Click
        ToolStriptopmost_Click(Me, e)
    End Sub

#End Region

    ''' <summary>
    ''' Frame-stepping, rewind, speed and zoom items from the right-click menu reuse the toolbar
    ''' handlers in the same way.
    ''' </summary>
    Private Sub NextFrameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextFrameToolStripMenuItem.Click
        next_frame_Click(Me, e)
    End Sub

    Private Sub RewindAnimationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RewindAnimationToolStripMenuItem.Click
        RiavvolgiToolStripMenuItem_Click(Me, e)
    End Sub

    Private Sub PreviousFrameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousFrameToolStripMenuItem.Click
        prev_frame_Click(Me, e)
    End Sub

    Private Sub IncreaseSpeedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncreaseSpeedToolStripMenuItem.Click
        AvantiVeloceToolStripMenuItem_Click(Me, e)
    End Sub

    Private Sub ReduceSpeedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReduceSpeedToolStripMenuItem.Click
        IndietroVeloceToolStripMenuItem_Click(Me, e)
    End Sub

    Private Sub ZoomPlusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomPlusToolStripMenuItem.Click
        Zoom_plus_Click(Me, e)
    End Sub

    Private Sub ZoomMinusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomMinusToolStripMenuItem.Click
        Zoom_min_Click(Me, e)
    End Sub

    Private Sub Zoom100ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom100ToolStripMenuItem.Click
        Zoom_100_Click(Me, e)
    End Sub

    Private Sub FitToWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FitToWindowToolStripMenuItem.Click
        Zoom_fit_Click(Me, e)
    End Sub

    Private Sub ToolStripMenuItemHidetoolbarContext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHidetoolbarContext.Click
        ToolStripMenuItemHidetoolbar_Click(Me, e)
    End Sub

    ''' <summary>
    ''' Shows or hides the toolbar, and PictureBox1 grows or shrinks by 37 pixels to take over or
    ''' give back its strip. In windowed mode the Aero glass margin follows. HideToolbar records the
    ''' choice for the rest of main_form.
    ''' </summary>
    Private Sub ToolStripMenuItemHidetoolbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHidetoolbar.Click
        If ToolBar.Visible = True Then
            HideToolbar = True
            PictureBox1.Height = PictureBox1.Height + 37
            ToolBar.Visible = False
            ToolStripMenuItemHidetoolbarContext.Text = LanguageManager.GetLanguageString(118)
            If UseAERO = True And Aero.IsAEROAvailable = True And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
                Aero.AeroGlassFX(Me.Handle, 0, 0, 0, 0)
                Me.BackColor = System.Drawing.Color.AliceBlue
            End If
            ToolStripMenuItemHidetoolbarContext.Image = My.Resources.showtoolbar
            ToolTip1.IsBalloon = False
            ToolTip1.ToolTipIcon = ToolTipIcon.Info
            ToolTip1.ToolTipTitle = LanguageManager.GetLanguageString(220)
            ' A hint appears for 3500 ms near the bottom centre. Its x position is half the form
            ' width minus 128, for example 272 for an 800-pixel-wide form.
            ToolTip1.Show(LanguageManager.GetLanguageString(221), Me, New Point((Me.Width / 2) - 128, Me.Height - 48), 3500)
        Else
            HideToolbar = False
            PictureBox1.Height = PictureBox1.Height - 37
            ToolBar.Visible = True
            ToolStripMenuItemHidetoolbarContext.Text = LanguageManager.GetLanguageString(119)
            ToolStripMenuItemHidetoolbar.Text = LanguageManager.GetLanguageString(119)
            If UseAERO = True And Aero.IsAEROAvailable = True And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
                Aero.AeroGlassFX(Me.Handle, 0, 0, 0, 37)
                Me.BackColor = System.Drawing.Color.Black
            End If
            ToolStripMenuItemHidetoolbarContext.BackgroundImage = Nothing
            ToolStripMenuItemHidetoolbarContext.Image = My.Resources.hidetoolbar
        End If
    End Sub

    ''' <summary>
    ''' Pauses playback when the form loses focus, but only if the PauseOnLostFocus option is set
    ''' and something is playing.
    ''' </summary>
    Private Sub main_form_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        If PauseOnLostFocus = True AndAlso IsPlaying = True Then
            Pausa()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs a command string passed in from the taskbar jump list. Being Shared, it reaches the
    ''' window through the default My.Forms instances. Each recognised string is checked separately,
    ''' and any other string does nothing.
    ''' </summary>
    Public Shared Sub JumpListCommand(ByVal command As String)
        If command = "-options" Then
            Dim OldLanguage As String = LanguageManager.Language
            My.Forms.settings.ShowDialog(My.Forms.main_form)
            ' Disposed once the dialog has returned, so every opening starts afresh.
            My.Forms.settings.Dispose()
            ' DoEvents lets the main window process pending messages, such as repaints, after the
            ' dialog closes and before the glass is reapplied.
            Application.DoEvents()
            ' The glass margin and back colour are set again from the possibly changed settings,
            ' using the same two looks as the full-screen and toolbar handlers.
            If UseAERO And Aero.IsAEROAvailable And My.Forms.main_form.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
                My.Forms.main_form.BackColor = System.Drawing.Color.Black
                Aero.AeroGlassFX(My.Forms.main_form.Handle, 0, 0, 0, 37)
            Else
                Aero.AeroGlassFX(My.Forms.main_form.Handle, 0, 0, 0, 0)
                My.Forms.main_form.BackColor = System.Drawing.Color.AliceBlue
            End If
            ' The language is compared with the value saved before the dialog, so ChangeLanguage
            ' runs only when the setting actually changed.
            If OldLanguage <> LanguageManager.Language Then
                ChangeLanguage()
            End If
        End If
        If command = "-about" Then
            My.Forms.About.ShowDialog(My.Forms.main_form)
            Application.DoEvents()
        End If
        ' The update search runs on a new thread so the window stays responsive, and LabelUpdates
        ' is shown first as a visible sign that it is running.
        If command = "-update" Then
            My.Forms.main_form.LabelUpdates.Visible = True
            My.Forms.main_form.SearchUpdatesThread = New System.Threading.Thread(AddressOf My.Forms.main_form.SearchUpdates)
            My.Forms.main_form.SearchUpdatesThread.Start()
        End If
    End Sub

End Class
End Namespace
