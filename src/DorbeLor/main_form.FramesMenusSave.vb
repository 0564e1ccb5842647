' Frame stepping, file-to-file navigation, speed changes, window modes and frame export for the
' viewer form, all working on the shared gif image with its frame count fcount and 0-based frame
' index findex. Frame steps stop Timer1, wrap the index around and call ShowGif to draw. Speed
' steps only change Speed, which these handlers keep between 0.25 and 4. Export handlers pause
' through Pausa, save one or all frames with GDI+, and call Play again only if the timer was
' running before. The fullscreen and toolbar toggles keep the Aero glass margin and PictureBox1
' height in step, and the focus handlers pause and resume playback around a loss of focus.
Imports System.Drawing.Imaging
Imports System.Threading
Imports Microsoft.WindowsAPICodePack
Imports Microsoft.WindowsAPICodePack.Dialogs
Imports Microsoft.WindowsAPICodePack.Shell
Imports Microsoft.WindowsAPICodePack.Taskbar
Namespace DorbeLor
Partial Public Class main_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used only when UseTaskToolBar is on; each path here that pauses playback also resets this
    ''' button's icon and tooltip to match ToolStripButtonPlayPause.
    ''' </summary>
    Public Shared thumbButtonPlayPause As ThumbnailToolBarButton
    ''' <summary>
    ''' The loaded animation; Nothing means no file is open, and most handlers here exit at once in
    ''' that case.
    ''' </summary>
    Public Shared gif As Image
    ''' <summary>
    ''' Number of frames in gif; frame stepping wraps at this count, and the properties dialog picks
    ''' one of two language strings depending on whether it exceeds 1.
    ''' </summary>
    Public Shared fcount As Integer
    Public Shared UseAERO As Boolean
    ''' <summary>
    ''' Path of the current file; file navigation finds it by exact text in OtherGIFFiles.
    ''' </summary>
    Public Shared FileOpen As String
    Public Shared PauseOnLostFocus As Boolean
    Public Shared UseTaskToolBar As Boolean
    Public Shared HideToolbar As Boolean
    Public Shared OSD As Boolean
    ''' <summary>
    ''' Read here only by the lost-focus handler, to decide whether there is playback to pause.
    ''' </summary>
    Dim IsPlaying As Boolean
    ''' <summary>
    ''' Set only when losing focus paused playback, so regaining focus resumes in that case alone.
    ''' </summary>
    Dim PausedOnLostFocus As Boolean
    ''' <summary>
    ''' Ordered list of file paths used for previous and next navigation; the slideshow menu item is
    ''' enabled only when it holds more than one item.
    ''' </summary>
    Dim OtherGIFFiles As ListBox
    ''' <summary>
    ''' Playback multiplier; the two speed handlers keep it on the steps 0.25, 0.5, 1, 2, 3 and 4.
    ''' </summary>
    Public Shared Speed As Double
    ''' <summary>
    ''' Zero-based index of the shown frame, kept within 0 to fcount - 1 by the stepping handlers.
    ''' </summary>
    Public Shared findex As Integer

    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnimationOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowAlwaysOnTopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewInFullScreenModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHidetoolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemDeleteContext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SlideshowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SlideshowToolStripMenu As System.Windows.Forms.ToolStripMenuItem


    ''' <summary>
    ''' Rewinding only resets the index and redraws; unlike frame stepping, it leaves Timer1
    ''' running.
    ''' </summary>
    Private Sub RiavvolgiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiavvolgiToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        findex = 0
        ShowGif()
    End Sub

    ''' <summary>
    ''' Stepping back pauses first, so the play button and thumbnail button take their play look,
    ''' and then wraps: with fcount 10, index 0 becomes 9 and the label reads 10 / 10.
    ''' </summary>
    Private Sub prev_frame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FotogrammaRecedenteToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        Timer1.Enabled = False
        ToolStripButtonPlayPause.Image = My.Resources.play
        ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101)
        If UseTaskToolBar Then
            thumbButtonPlayPause.Icon = System.Drawing.Icon.FromHandle(My.Resources.play.GetHicon())
            thumbButtonPlayPause.Tooltip = ToolStripButtonPlayPause.Text
        End If
        If findex = 0 Then
            findex = fcount - 1
        Else
            findex -= 1
        End If
        If OSD Then
            LabelZoom.Text = (findex + 1) & " / " & fcount
            LabelZoom.Visible = True
            ' Turning the timer off and on again restarts its interval, so the label stays up for
            ' a full period after each press.
            If ZoomLabelTimer.Enabled Then ZoomLabelTimer.Enabled = False
            ZoomLabelTimer.Enabled = True
        End If
        ShowGif()
    End Sub

    ''' <summary>
    ''' Mirror of the previous-frame step: with fcount 10, index 9 goes to 10, which equals fcount
    ''' and is reset to 0.
    ''' </summary>
    Private Sub next_frame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FotogrammaSuccessivoToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        Timer1.Enabled = False
        ToolStripButtonPlayPause.Image = My.Resources.play
        ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101)
        If UseTaskToolBar Then
            thumbButtonPlayPause.Icon = System.Drawing.Icon.FromHandle(My.Resources.play.GetHicon())
            thumbButtonPlayPause.Tooltip = ToolStripButtonPlayPause.Text
        End If
        findex += 1
        If findex = fcount Then findex = 0
        If OSD Then
            LabelZoom.Text = (findex + 1) & " / " & fcount
            LabelZoom.Visible = True
            If ZoomLabelTimer.Enabled Then ZoomLabelTimer.Enabled = False
            ZoomLabelTimer.Enabled = True
        End If
        ShowGif()
    End Sub

    ''' <summary>
    ''' Picks the list entry after FileOpen, wrapping from the last item to the first; if FileOpen
    ''' is not found, FindStringExact gives -1 and the first item is chosen.
    ''' </summary>
    Private Sub Next_file_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNext_file.Click
        Dim index As Integer = OtherGIFFiles.FindStringExact(FileOpen)
        Dim fname As String
        If index = OtherGIFFiles.Items.Count - 1 Then
            fname = OtherGIFFiles.Items(0).ToString
        Else
            fname = OtherGIFFiles.Items(index + 1).ToString
        End If
        ' Files in the list that no longer exist on disk are skipped, for one lap of the list at
        ' most.
        If Not System.IO.File.Exists(fname) Then
            ' newix is the offset from index: with 5 items and index 3, the candidates are items
            ' 4, 0, 1, 2 and finally 3 itself. The loop stops once newix reaches the item count,
            ' even if no candidate exists.
            Dim newix As Integer = 1
            While Not System.IO.File.Exists(fname) And newix < OtherGIFFiles.Items.Count
                newix += 1
                If index + newix > OtherGIFFiles.Items.Count - 1 Then
                    fname = OtherGIFFiles.Items(index + newix - OtherGIFFiles.Items.Count).ToString
                Else
                    fname = OtherGIFFiles.Items(index + newix).ToString
                End If

            End While
            ' OpenGIF gets False after missing files were skipped and True when the direct
            ' neighbour exists.
            OpenGIF(fname, False)
        Else
            OpenGIF(fname, True)
        End If
    End Sub

    ''' <summary>
    ''' Walks the list backwards with the same skip rule as the next-file handler, wrapping from the
    ''' first item to the last.
    ''' </summary>
    Private Sub Prev_file_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPrev_file.Click
        Dim index As Integer = OtherGIFFiles.FindStringExact(FileOpen)
        ' When FileOpen is not in the list, the search starts past its end, at the last item.
        If index = -1 Then index = OtherGIFFiles.Items.Count
        Dim fname As String
        If index = 0 Then
            fname = OtherGIFFiles.Items(OtherGIFFiles.Items.Count - 1).ToString
        Else
            fname = OtherGIFFiles.Items(index - 1).ToString
        End If
        If Not System.IO.File.Exists(fname) Then
            ' With 5 items and index 1, the candidates are item 0, then 4, 3, 2 and finally 1, the
            ' current file, because a negative position is wrapped by adding the item count.
            Dim newix As Integer = 1
            While Not System.IO.File.Exists(fname) And newix < OtherGIFFiles.Items.Count
                newix += 1
                If index - newix < 0 Then
                    fname = OtherGIFFiles.Items(OtherGIFFiles.Items.Count + index - newix).ToString
                Else
                    fname = OtherGIFFiles.Items(index - newix).ToString
                End If
            End While
            OpenGIF(fname, False)
        Else
            OpenGIF(fname, True)
        End If
    End Sub

    ''' <summary>
    ''' Builds a multi-line summary of the open file from its FileInfo, its attributes and the
    ''' loaded image, and shows it in one message box; nothing appears if the file is no longer on
    ''' disk.
    ''' </summary>
    Private Sub ProprietàFileGIFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProprietàFileGIFToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        If Not System.IO.File.Exists(FileOpen) Then Exit Sub
        Dim message, aatt, estensione, attributi, ditem, html, lassa, archiv, notci, nera As String, cfile As System.IO.FileInfo, muiname As String
        Dim rogne As Double, nser, sser, bimage, ptot As String
        If fcount > 1 Then muiname = LanguageManager.GetLanguageString(197) Else muiname = LanguageManager.GetLanguageString(198)
        ptot = FileOpen
        cfile = New System.IO.FileInfo(ptot)
        sser = cfile.LastWriteTime.ToString
        nser = cfile.LastAccessTime.ToString
        bimage = cfile.CreationTime.ToString
        ' Size is shown in KB up to 999 KB and in MB above that: for example, 2,097,152 bytes is
        ' 2048 KB, which passes 999 and becomes 2048 / 1024 = 2.00 MB.
        rogne = cfile.Length / 1024
        If rogne > 999 Then
            Dim ttl As Double = rogne / 1024
            nera = ttl.ToString("#,##0.00") & " MB"
        Else
            nera = rogne.ToString("#,##0.00") & " KB"
        End If
        ' estensione collects attribute names as a comma-separated list, in the order tested:
        ' read-only, hidden, encrypted, compressed, system, archive, not indexed. It starts empty
        ' so that the first name gets no leading comma.
        estensione = ""
        If cfile.IsReadOnly Then
            lassa = LanguageManager.GetLanguageString(199)
            estensione = lassa
        End If
        ' Comparing the attributes with themselves OR the flag is true exactly when that flag is
        ' already set.
        If System.IO.File.GetAttributes(ptot) = (System.IO.File.GetAttributes(ptot) Or System.IO.FileAttributes.Hidden) Then
            notci = LanguageManager.GetLanguageString(200)
            If estensione <> "" Then
                estensione &= ", " & notci
            Else
                estensione = notci
            End If
        End If
        If System.IO.File.GetAttributes(ptot) = (System.IO.File.GetAttributes(ptot) Or System.IO.FileAttributes.Encrypted) Then
            aatt = LanguageManager.GetLanguageString(201)
            If estensione <> "" Then
                estensione &= ", " & aatt
            Else
                estensione = aatt
            End If
        End If
        If System.IO.File.GetAttributes(ptot) = (System.IO.File.GetAttributes(ptot) Or System.IO.FileAttributes.Compressed) Then
            archiv = LanguageManager.GetLanguageString(202)
            If estensione <> "" Then
                estensione &= ", " & archiv
            Else
                estensione = archiv
            End If
        End If
        If System.IO.File.GetAttributes(ptot) = (System.IO.File.GetAttributes(ptot) Or System.IO.FileAttributes.System) Then
            html = LanguageManager.GetLanguageString(203)
            If estensione <> "" Then
                estensione &= ", " & html
            Else
                estensione = html
            End If
        End If
        If System.IO.File.GetAttributes(ptot) = (System.IO.File.GetAttributes(ptot) Or System.IO.FileAttributes.Archive) Then
            attributi = LanguageManager.GetLanguageString(204)
            If estensione <> "" Then
                estensione &= ", " & attributi
            Else
                estensione = attributi
            End If
        End If
        ' This test is inverted: the name is added when the file is not marked as excluded from
        ' content indexing.
        If Not System.IO.File.GetAttributes(ptot) = (System.IO.File.GetAttributes(ptot) Or System.IO.FileAttributes.NotContentIndexed) Then
            ditem = LanguageManager.GetLanguageString(205)
            If estensione <> "" Then
                estensione &= ", " & ditem
            Else
                estensione = ditem
            End If
        End If
        ' When no attribute name was gathered, a separate fallback string fills the field instead
        ' of leaving it empty.
        If estensione = "" Then
            estensione = LanguageManager.GetLanguageString(206)
        End If
        ' Dimensions come from the image's Width and Height, resolution from its horizontal and
        ' vertical DPI, and the last field is fcount.
        message = LanguageManager.GetLanguageString(207) & FileOpen & Environment.NewLine & LanguageManager.GetLanguageString(208) & muiname & Environment.NewLine & LanguageManager.GetLanguageString(209) & nera & Environment.NewLine & LanguageManager.GetLanguageString(210) & estensione & Environment.NewLine & LanguageManager.GetLanguageString(211) & bimage & Environment.NewLine & LanguageManager.GetLanguageString(212) & sser & Environment.NewLine & LanguageManager.GetLanguageString(213) & nser & Environment.NewLine & LanguageManager.GetLanguageString(214) & gif.Width & "x" & gif.Height & LanguageManager.GetLanguageString(215) & Environment.NewLine & LanguageManager.GetLanguageString(216) & gif.HorizontalResolution & "x" & gif.VerticalResolution & " DPI" & Environment.NewLine & LanguageManager.GetLanguageString(217) & fcount
        MessageBox.Show(message, LanguageManager.GetLanguageString(130), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Below 1 the speed doubles (0.25 to 0.5 to 1); from 1 it rises by 1 per press up to 4, where
    ''' further presses change nothing and no label is shown.
    ''' </summary>
    Private Sub AvantiVeloceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvantiVeloceToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        If Speed < 1 Then
            Speed = Speed * 2
        ElseIf Speed = 4 Then
            Exit Sub
        Else
            Speed += 1
        End If
        If OSD Then
            LabelZoom.Text = Speed & "X"
            LabelZoom.Visible = True
            If ZoomLabelTimer.Enabled Then ZoomLabelTimer.Enabled = False
            ZoomLabelTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reverses the speed-up steps: above 1 it drops by 1 (4, 3, 2, 1), and at 1 or below it
    ''' halves, down to the 0.25 floor.
    ''' </summary>
    Private Sub IndietroVeloceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndietroVeloceToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        If Speed <= 1 Then
            If Speed = 0.25 Then Exit Sub
            Speed = Speed / 2
        Else
            Speed -= 1
        End If
        If OSD Then
            LabelZoom.Text = Speed & "X"
            LabelZoom.Visible = True
            If ZoomLabelTimer.Enabled Then ZoomLabelTimer.Enabled = False
            ZoomLabelTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only for the left button while the border is Sizable, which rules out fullscreen mode
    ''' because that mode sets the border to None; mouse capture is released before the message goes
    ''' to the default window procedure.
    ''' </summary>
    Private Sub main_form_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
            Me.Capture = False
            Dim msg As Message = Message.Create(Me.Handle, &HA1, New IntPtr(2), IntPtr.Zero)
            Me.DefWndProc(msg)
        End If
    End Sub
    ''' <summary>
    ''' The border style serves as the fullscreen flag, with Sizable meaning windowed and None
    ''' meaning fullscreen, and other handlers test it the same way; both menu items get the same
    ''' image and text so they stay in step.
    ''' </summary>
    Private Sub ViewInFullScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewInFullScreenToolStripMenuItem.Click
        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized
            ViewInFullScreenToolStripMenuItem.Image = My.Resources.backfromfullscreen
            ViewInFullScreenModeToolStripMenuItem.Image = My.Resources.backfromfullscreen
            ViewInFullScreenToolStripMenuItem.Text = LanguageManager.GetLanguageString(122)
            ViewInFullScreenModeToolStripMenuItem.Text = LanguageManager.GetLanguageString(122)
            ' With Aero in use and the toolbar visible, fullscreen drops the glass margin to 0,
            ' while windowed mode restores a margin of 37, the same height the toolbar toggle adds
            ' to or takes from PictureBox1.
            If UseAERO And Aero.IsAEROAvailable And ToolBar.Visible Then Aero.AeroGlassFX(Me.Handle, 0, 0, 0, 0) : Me.BackColor = Color.AliceBlue
            Me.SizeGripStyle = SizeGripStyle.Hide
        Else
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.WindowState = FormWindowState.Normal
            ViewInFullScreenToolStripMenuItem.Image = My.Resources.fullscreen
            ViewInFullScreenModeToolStripMenuItem.Image = My.Resources.fullscreen
            ViewInFullScreenToolStripMenuItem.Text = LanguageManager.GetLanguageString(123)
            ViewInFullScreenModeToolStripMenuItem.Text = LanguageManager.GetLanguageString(123)
            If UseAERO And Aero.IsAEROAvailable And ToolBar.Visible Then Me.BackColor = Color.Black : Aero.AeroGlassFX(Me.Handle, 0, 0, 0, 37)
            Me.SizeGripStyle = SizeGripStyle.Show
        End If
    End Sub

    ''' <summary>
    ''' Toggles TopMost and updates the toolbar button and the menu item together, so both show the
    ''' icon and text for the current state.
    ''' </summary>
    Private Sub ToolStriptopmost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStriptopmost.Click
        If Me.TopMost = True Then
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
    ''' Recomputed each time the menu opens, so its items follow whether a file is loaded without
    ''' other handlers having to update them.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        If gif Is Nothing Then
            CloseToolStripMenuItem.Enabled = False
            ViewInFullScreenModeToolStripMenuItem.Enabled = False
            SlideshowToolStripMenu.Enabled = False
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
            ' The two items disabled above without an image follow the rules OpenGIF uses.
            SlideshowToolStripMenu.Enabled = OtherGIFFiles.Items.Count > 1
            AnimationOptionsToolStripMenuItem.Enabled = fcount > 1
        End If
    End Sub

    ''' <summary>
    ''' Playback is paused while the dialogs are open and resumed at esci only if Timer1 was
    ''' running, which is why the quality-cancel path jumps there instead of returning.
    ''' </summary>
    Private Sub SaveCurrentFrameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCurrentFrameToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        Dim wasPlaying As Boolean
        If Timer1.Enabled = True Then
            Pausa()
            wasPlaying = True
        Else
            wasPlaying = False
        End If
        ' q.Image is assigned the same gif object, so whatever frame gif has active is the one
        ' saved.
        Dim q As New PictureBox
        q.Image = gif
        SaveFileDialog1.Filter = LanguageManager.GetLanguageString(219)
        SaveFileDialog1.Title = LanguageManager.GetLanguageString(127)
        SaveFileDialog1.DefaultExt = "*.jpg"
        ' The suggested file name is the window title up to its first dot.
        SaveFileDialog1.FileName = (Me.Text.Split(".").GetValue(0))
        If Not SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            If SaveFileDialog1.FileName <> "" Then
                ' FilterIndex is 1-based and each case saves with the format named in its branch;
                ' only case 1 asks for a quality first.
                Select Case SaveFileDialog1.FilterIndex
                    Case 2
                        q.Image.Save(SaveFileDialog1.FileName, ImageFormat.Bmp)
                    Case 1
                        Dim iht As DialogResult = QualityForm.ShowDialog(Me)
                        If iht = Windows.Forms.DialogResult.OK Then
                            Dim jgpEncoder As System.Drawing.Imaging.ImageCodecInfo() = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders
                            Dim d As New EncoderParameters(1)
                            ' Quality is the QualityForm slider value times 5, so a slider at 18
                            ' gives quality 90; the encoder used is the one at position 1 of the
                            ' installed encoder list.
                            Dim pippo As New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, CLng(QualityForm.TrackBar1.Value * 5))
                            d.Param(0) = pippo
                            q.Image.Save(SaveFileDialog1.FileName, jgpEncoder(1), d)
                        Else
                            GoTo esci
                        End If
                    Case 3
                        ' Only the GIF branch selects findex as the active frame before saving;
                        ' the others save whatever frame gif currently has active.
                        q.Image.SelectActiveFrame(FrameDimension.Time, findex)
                        q.Image.Save(SaveFileDialog1.FileName, ImageFormat.Gif)
                    Case 4
                        q.Image.Save(SaveFileDialog1.FileName, ImageFormat.Png)
                    Case 5
                        q.Image.Save(SaveFileDialog1.FileName, ImageFormat.Tiff)
                    Case 6
                        q.Image.Save(SaveFileDialog1.FileName, ImageFormat.Wmf)
                End Select
            End If
        End If
esci:
        If wasPlaying Then Play()
    End Sub

    ''' <summary>
    ''' Saves every frame as its own file, named from the chosen path with its extension removed,
    ''' plus an underscore, a 1-based frame number and the extension of the chosen format.
    ''' </summary>
    Private Sub SaveAllFramesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAllFramesToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        Dim wasPlaying As Boolean
        If Timer1.Enabled = True Then
            Pausa()
            wasPlaying = True
        Else
            wasPlaying = False
        End If
        SaveFileDialog1.Filter = LanguageManager.GetLanguageString(219)
        SaveFileDialog1.Title = LanguageManager.GetLanguageString(128)
        SaveFileDialog1.DefaultExt = "*.jpg"
        SaveFileDialog1.FileName = (Me.Text.Split(".").GetValue(0))
        If Not SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            If SaveFileDialog1.FileName <> "" Then
                If SaveFileDialog1.FilterIndex = 1 Then
                    ' The quality dialog is shown once, before the loop; its slider value is then
                    ' read again for every frame.
                    Dim iht As DialogResult = QualityForm.ShowDialog(Me)
                    ' This parses as (iht = OK) = False, so any result other than OK skips the save.
                    If iht = Windows.Forms.DialogResult.OK = False Then GoTo esci
                End If
                ' The shown frame is remembered because the loop changes gif's active frame, and
                ' it is selected again afterwards.
                Dim actualframe As Integer = findex
                ' Removes everything from the last dot on: choosing cat.jpg for a three-frame
                ' image writes cat_1.jpg, cat_2.jpg and cat_3.jpg.
                Dim fname As String = SaveFileDialog1.FileName.Remove(SaveFileDialog1.FileName.LastIndexOf("."), SaveFileDialog1.FileName.Length - SaveFileDialog1.FileName.LastIndexOf("."))
                For i As Integer = 1 To fcount
                    Dim q As New PictureBox
                    ' i counts from 1 for the file names while frames are 0-based, hence i - 1.
                    gif.SelectActiveFrame(FrameDimension.Time, i - 1)
                    q.Image = gif
                    Select Case SaveFileDialog1.FilterIndex
                        Case 2
                            q.Image.Save(fname & "_" & i & ".bmp", ImageFormat.Bmp)
                        Case 1
                            Dim jgpEncoder As System.Drawing.Imaging.ImageCodecInfo() = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders
                            Dim d As New EncoderParameters(1)
                            Dim pippo As New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, CLng(QualityForm.TrackBar1.Value * 5))
                            d.Param(0) = pippo
                            q.Image.Save(fname & "_" & i & ".jpg", jgpEncoder(1), d)
                        Case 3
                            q.Image.Save(fname & "_" & i & ".gif", ImageFormat.Gif)
                        Case 4
                            q.Image.Save(fname & "_" & i & ".png", ImageFormat.Png)
                        Case 5
                            q.Image.Save(fname & "_" & i & ".tiff", ImageFormat.Tiff)
                        Case 6
                            q.Image.Save(fname & "_" & i & ".wmf", ImageFormat.Wmf)
                    End Select
                Next
                gif.SelectActiveFrame(FrameDimension.Time, actualframe)
            End If
        End If
esci:
        If wasPlaying Then Play()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    ''' <summary>
    ''' Returns the form to its no-file state: clears gif, stops Timer1, shows Label1 again,
    ''' restores the play look and disables the controls that need an image.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gif = Nothing
        Label1.Visible = True
        Timer1.Enabled = False
        PictureBox1.Invalidate()
        Me.Text = My.Application.Info.ProductName
        ' Disables every toolbar item except the last two.
        For i As Integer = 0 To ToolBar.Items.Count - 3
            ToolBar.Items(i).Enabled = False
        Next
        ToolStripButtonPlayPause.Image = My.Resources.play
        ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101)
        If UseTaskToolBar Then
            thumbButtonPlayPause.Enabled = False
            thumbButtonPlayPause.Icon = System.Drawing.Icon.FromHandle(My.Resources.play.GetHicon())
            thumbButtonPlayPause.Tooltip = ToolStripButtonPlayPause.Text
        End If
        SalvaFotogrammaAttualeToolStripMenuItem.Enabled = False
        StampaFotogrammaToolStripMenuItem.Enabled = False
        ProprietàFileGIFToolStripMenuItem.Enabled = False
        ToolStripMenuItemDeleteContext.Enabled = False
        ToolStripMenuItemDelete.Enabled = False
        ViewInFullScreenToolStripMenuItem.Enabled = False
        SlideshowToolStripMenuItem.Enabled = False
        ToolStripMenuItemInfo.Enabled = False
        ' Leaving fullscreen goes through the toggle, so border, window state, icons and Aero
        ' margin are all restored together.
        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
            ViewInFullScreenToolStripMenuItem_Click(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' This handler and the ones below forward to an existing toolbar or menu handler, so both
    ''' entry points share one implementation.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButtonOpen_Click(Me, e)
    End Sub

    Private Sub ChangeBackgroundColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BackgroundColorToolStripMenuItem_Click(Me, e)
    End Sub

    Private Sub ViewInFullScreenModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ViewInFullScreenToolStripMenuItem_Click(Me, e)
    End Sub

    Private Sub WindowAlwaysOnTopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStriptopmost_Click(Me, e)
    End Sub

    Private Sub NextFrameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        next_frame_Click(Me, e)
    End Sub

    Private Sub RewindAnimationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RiavvolgiToolStripMenuItem_Click(Me, e)
    End Sub

    Private Sub PreviousFrameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        prev_frame_Click(Me, e)
    End Sub

    Private Sub IncreaseSpeedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AvantiVeloceToolStripMenuItem_Click(Me, e)
    End Sub

    Private Sub ReduceSpeedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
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

    Private Sub FitToWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fullscreen_Click(Me, e)
    End Sub

    Private Sub ToolStripMenuItemHidetoolbarContext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHidetoolbarContext.Click
        ToolStripMenuItemHidetoolbar_Click(Me, e)
    End Sub
    ''' <summary>
    ''' PictureBox1 grows by 37 when the toolbar hides and shrinks by 37 when it shows, so the image
    ''' area takes over the toolbar's space; the Aero margin changes only in windowed mode.
    ''' </summary>
    Private Sub ToolStripMenuItemHidetoolbar_Click(ByVal sender As Object, ByVal e As EventArgs)
        If ToolBar.Visible Then
            HideToolbar = True
            PictureBox1.Height += 37
            PictureBox2.Visible = False
            PictureBox3.Visible = False
            ToolBar.Visible = False
            ToolStripMenuItemHidetoolbarContext.Text = LanguageManager.GetLanguageString(118)
            If UseAERO And Aero.IsAEROAvailable And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then Aero.AeroGlassFX(Me.Handle, 0, 0, 0, 0) : BackColor = Color.AliceBlue
            ToolStripMenuItemHidetoolbarContext.Image = My.Resources.showtoolbar
            ToolTip1.IsBalloon = False
            ToolTip1.ToolTipIcon = ToolTipIcon.Info
            ToolTip1.ToolTipTitle = LanguageManager.GetLanguageString(220)
            ' The hint appears near the bottom of the form, 128 pixels left of its centre, for 3.5
            ' seconds.
            ToolTip1.Show(LanguageManager.GetLanguageString(221), Me, New Point(CInt(Me.Width / 2 - 128), Me.Height - 48), 3500)
        Else
            HideToolbar = False
            PictureBox1.Height -= 37
            PictureBox2.Visible = True
            PictureBox3.Visible = True
            ToolBar.Visible = True
            ToolStripMenuItemHidetoolbarContext.Text = LanguageManager.GetLanguageString(119)
            ToolStripMenuItemHidetoolbar.Text = LanguageManager.GetLanguageString(119)
            If UseAERO And Aero.IsAEROAvailable And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then Aero.AeroGlassFX(Me.Handle, 0, 0, 0, 37) : Me.BackColor = Color.Black
            ToolStripMenuItemHidetoolbarContext.BackgroundImage = Nothing
            ToolStripMenuItemHidetoolbarContext.Image = My.Resources.hidetoolbar
        End If
    End Sub

    ''' <summary>
    ''' Pauses only when PauseOnLostFocus is set and playback is running, and records that, so the
    ''' focus-gain handler resumes this pause and not one the user chose.
    ''' </summary>
    Private Sub main_form_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        If PauseOnLostFocus Then
            If IsPlaying Then
                Pausa()
                PausedOnLostFocus = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' With PauseOnLostFocus on, regaining focus starts playback again only if losing focus
    ''' paused it.
    ''' </summary>
    Private Sub main_form_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        If PauseOnLostFocus Then
            If PausedOnLostFocus Then
                ' The flag is cleared before Play, so a later gain of focus after a manual pause
                ' does not restart playback.
                PausedOnLostFocus = False
                Play()
            End If
        End If
    End Sub

End Class
End Namespace
