' Handles the main window's menu commands for saving every frame of the loaded GIF, closing the
' file and showing or hiding the toolbar, and pauses playback while the window is out of focus.
' Most Options and Toolbar menu items only forward to existing toolbar handlers, passing the form
' as sender. The save-all and focus handlers work with Pausa and Play: they pause a running
' animation and later resume it only if they were the ones that paused it. Texts are picked by the
' two-letter Language code; any code other than en, it, fr or es leaves the previous texts in
' place. Closing sets gif to Nothing, which the save-all handler checks first, so saving does
' nothing until another file is loaded.
Imports System.Drawing.Imaging
Imports Microsoft.WindowsAPICodePack.Taskbar

Namespace WindowsGifPlayer
    Partial Public Class main_form
        Inherits System.Windows.Forms.Form

        Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
        ''' <summary>
        ''' Hidden and shown together with the toolbar by the toggle handler below.
        ''' </summary>
        Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
        Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox


#Region "Menù 'File'"
        ''' <summary>
        ''' Writes each frame of gif to its own file, named from the chosen file name plus a 1-based
        ''' frame number, in the format picked in the dialog's filter list.
        ''' </summary>
        Private Sub SaveAllFramesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveAllFramesToolStripMenuItem.Click
            If gif Is Nothing Then
                Exit Sub
            End If

            ' Remembers whether playback was running, so the exit path can restart it after the
            ' dialogs and the export finish.
            Dim [resume] As Boolean

            ' Playback is paused before any dialog opens, so the timer cannot move the active
            ' frame while frames are being selected and saved.
            If Timer1.Enabled = True Then
                Pausa()
                [resume] = True
            Else
                [resume] = False
            End If

            ' Only one of these four blocks runs. With any other Language value the dialog keeps
            ' the filter and title it already had.
            If Language = "en" Then
                SaveFileDialog1.Filter = "JPEG (*.jpg)|*.jpg|Bitmap at 24bit (*.bmp)|*.bmp|Gif at 256 colors (*.gif)|*.gif|PNG at 24bit (*.png)|*.png|Tiff at 24bit (*.tif)|*.tif|WMF at 24bit (*.wmf)|*.wmf"
                SaveFileDialog1.Title = "Save all frames"                                           'SaveFileDialog Title [ENG]
            End If

            If Language = "it" Then
                SaveFileDialog1.Filter = "JPEG (*.jpg)|*.jpg|Bitmap a 24bit (*.bmp)|*.bmp|Gif a 256 colori (*.gif)|*.gif|PNG a 24bit (*.png)|*.png|Tiff a 24bit (*.tif)|*.tif|WMF a 24bit (*.wmf)|*.wmf"
                SaveFileDialog1.Title = "Salva tutti i fotogrammi"                                  'SaveFileDialog Title [ITA]
            End If

            If Language = "fr" Then
                SaveFileDialog1.Filter = "JPEG (*.jpg)|*.jpg|Bitmap avec 24bit (*.bmp)|*.bmp|Gif avec 256 couleurs (*.gif)|*.gif|PNG avec 24bit (*.png)|*.png|Tiff avec 24bit (*.tif)|*.tif|WMF avec 24bit (*.wmf)|*.wmf"
                SaveFileDialog1.Title = "Enregistrer tous les photogrammes"                         'SaveFileDialog Title [FRA]
            End If

            If Language = "es" Then
                SaveFileDialog1.Filter = "JPEG (*.jpg)|*.jpg|Bitmap de 24 bits (*.bmp)|*.bmp|Gif de 256 colores (*.gif)|*.gif|PNG de 24 bits (*.png)|*.png|Tiff de 24 bits (*.tif)|*.tif|WMF de 24 bits (*.wmf)|*.wmf"
                SaveFileDialog1.Title = "Guardar todos los fotogramas"                              'SaveFileDialog Title [ESP]
            End If

            SaveFileDialog1.DefaultExt = "*.jpg"                                                    'Set Default Extension
            ' Proposes the window title up to its first dot as the file name, e.g. a title of
            ' "cat.gif" gives "cat".
            SaveFileDialog1.FileName = Me.Text.Split(".").GetValue(0)

            ' A cancelled dialog or an empty name skips the export and goes straight to the resume
            ' step.
            If SaveFileDialog1.ShowDialog <> System.Windows.Forms.DialogResult.Cancel AndAlso SaveFileDialog1.FileName <> "" Then    'Controllo sull'inserimento del nome

                ' Filter index 1 is the JPEG entry. Cancelling the quality dialog jumps to esci,
                ' so nothing is saved but paused playback still resumes.
                If SaveFileDialog1.FilterIndex = 1 Then                                             'Mostro la maschera per la qualità del JPEG
                    Dim result As DialogResult = QualityForm.ShowDialog(Me)
                    If result <> DialogResult.OK Then
                        GoTo esci
                    End If
                End If

                ' Saves the current frame index so the displayed frame can be put back once the
                ' export loop has moved the active frame.
                Dim it As Integer = findex
                ' Cuts the name from its last dot to the end, e.g. "C:\out\anim.jpg" becomes
                ' "C:\out\anim", and each frame then gets "_N" and an extension appended.
                Dim path As String = SaveFileDialog1.FileName.Remove(SaveFileDialog1.FileName.LastIndexOf("."), (SaveFileDialog1.FileName.Length - SaveFileDialog1.FileName.LastIndexOf(".")))

                ' Frames are numbered from 1 in file names, but SelectActiveFrame is zero-based,
                ' hence Nf - 1. With fcount at 0 the loop body never runs.
                For Nf As Integer = 1 To fcount
                    Dim pic As New PictureBox
                    gif.SelectActiveFrame(FrameDimension.Time, Nf - 1)
                    ' The PictureBox wraps the same gif object, so each Save writes whichever
                    ' frame was just made active.
                    pic.Image = gif

                    Select Case SaveFileDialog1.FilterIndex
                        Case 2
                            pic.Image.Save(path & "_" & Nf & ".bmp", Drawing.Imaging.ImageFormat.Bmp)
                        Case 1
                            ' Takes the encoder at index 1 of the installed encoder list and
                            ' passes a single Quality parameter to it.
                            Dim ImageCodecs As ImageCodecInfo() = ImageCodecInfo.GetImageEncoders()
                            Dim JpegCodecInfo As ImageCodecInfo = ImageCodecs(1)
                            Dim EncoderParams As New EncoderParameters(1)
                            ' The quality is the quality dialog's trackbar value times 5, e.g. a
                            ' trackbar value of 18 gives quality 90.
                            Dim EncoderP As New EncoderParameter(Encoder.Quality, QualityForm.TrackBar1.Value * 5)
                            EncoderParams.Param(0) = EncoderP
                            pic.Image.Save(path & "_" & Nf & ".jpg", JpegCodecInfo, EncoderParams)
                        Case 3
                            pic.Image.Save(path & "_" & Nf & ".gif", Drawing.Imaging.ImageFormat.Gif)
                        Case 4
                            pic.Image.Save(path & "_" & Nf & ".png", Drawing.Imaging.ImageFormat.Png)
                        Case 5
                            pic.Image.Save(path & "_" & Nf & ".tiff", Drawing.Imaging.ImageFormat.Tiff)
                        Case 6
                            pic.Image.Save(path & "_" & Nf & ".wmf", Drawing.Imaging.ImageFormat.Wmf)
                    End Select

                Next
                ' Puts back the frame that was active before the export, so the display and findex
                ' stay in step.
                gif.SelectActiveFrame(FrameDimension.Time, it)
            End If
esci:
            ' Reached both after a finished export and through GoTo esci, so a running animation
            ' always restarts after this handler.
            If [resume] = True Then
                Play()                                                      'Se l'animazione è ripresa procedo colla riproduzione
            End If

        End Sub

        Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
            Me.Close()
        End Sub

        ''' <summary>
        ''' Unloads the current GIF and returns the window to its empty state: the placeholder label
        ''' shows, the timer stops and the playback controls are disabled.
        ''' </summary>
        Private Sub CloseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CloseToolStripMenuItem.Click
            gif = Nothing
            Label1.Visible = True
            Timer1.Enabled = False
            ' Forces a repaint so the last shown frame is cleared from PictureBox1 now that gif is
            ' Nothing.
            PictureBox1.Invalidate()

            Me.Text = My.Application.Info.ProductName

            ' Disables every toolbar item except the last two, e.g. with 12 items indices 0
            ' through 9 are disabled and 10 and 11 stay enabled.
            For i As Integer = 0 To ToolBar.Items.Count - 3
                ToolBar.Items.Item(i).Enabled = False
            Next

            ' Resets the play/pause button to its play state, because the timer has just been
            ' stopped without going through Pausa.
            ToolStripButton1.Image = My.Resources.play
            If Language = "en" Then
                ToolStripButton1.Text = "Play"
            End If

            If Language = "it" Then
                ToolStripButton1.Text = "Riproduci"
            End If

            If Language = "fr" Then
                ToolStripButton1.Text = "Regarder"
            End If

            If Language = "es" Then
                ToolStripButton1.Text = "Reproducir"
            End If

            ' The taskbar thumbnail button is updated only when that feature is on, and it is
            ' given the same caption as the toolbar button.
            If UseTaskToolBar = True Then
                thumbButtonPlayPause.Enabled = False
                thumbButtonPlayPause.Icon = System.Drawing.Icon.FromHandle(My.Resources.play.GetHicon)
                thumbButtonPlayPause.Tooltip = ToolStripButton1.Text
            End If

            SalvaFotogrammaAttualeToolStripMenuItem.Enabled = False       'Disabilito i menu
            StampaFotogrammaToolStripMenuItem.Enabled = False
            ProprietàFileGIFToolStripMenuItem.Enabled = False
            ViewInFullScreenToolStripMenuItem.Enabled = False

            ' A border style of None marks full screen mode. In that case the menu caption is
            ' reset and the window goes back to a sizable, normal-state frame.
            If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                If Language = "en" Then
                    ViewInFullScreenToolStripMenuItem.Text = "View in full screen mode"        'Used Language Flag
                End If

                If Language = "it" Then
                    ViewInFullScreenToolStripMenuItem.Text = "Visualizza a pieno schermo"      'Used Language Flag
                End If

                If Language = "fr" Then
                    ViewInFullScreenToolStripMenuItem.Text = "Visualiser en plein écran"       'Used Language Flag
                End If

                If Language = "es" Then
                    ViewInFullScreenToolStripMenuItem.Text = "Ver en pantalla completa"         'Used Language Flag
                End If

                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable                         'Remove the fullscreen style if it is
                Me.WindowState = FormWindowState.Normal
            Else
                Exit Sub
            End If

        End Sub

        ''' <summary>
        ''' This handler and the menu handlers that follow only forward the click to the toolbar
        ''' handler that does the real work, with the form as sender.
        ''' </summary>
        Private Sub OpenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenToolStripMenuItem.Click
            ToolStripButton2_Click(Me, e)
        End Sub
#End Region

#Region "Menù 'Options'"
        Private Sub ChangeBackgroundColorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ChangeBackgroundColorToolStripMenuItem.Click
            BackgroundColorToolStripMenuItem_Click(Me, e)
        End Sub

        Private Sub ViewInFullScreenModeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewInFullScreenModeToolStripMenuItem.Click
            ViewInFullScreenToolStripMenuItem_Click(Me, e)
        End Sub

        Private Sub WindowAlwaysOnTopToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles WindowAlwaysOnTopToolStripMenuItem.Click
            ToolStriptopmost_Click(Me, e)
        End Sub
#End Region

#Region "Menù 'Toolbar'"
        Private Sub NextFrameToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NextFrameToolStripMenuItem.Click
            next_frame_Click(Me, e)
        End Sub

        Private Sub RewindAnimationToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RewindAnimationToolStripMenuItem.Click
            RiavvolgiToolStripMenuItem_Click(Me, e)
        End Sub

        Private Sub PreviousFrameToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PreviousFrameToolStripMenuItem.Click
            prev_frame_Click(Me, e)
        End Sub

        Private Sub IncreaseSpeedToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles IncreaseSpeedToolStripMenuItem.Click
            AvantiVeloceToolStripMenuItem_Click(Me, e)
        End Sub

        Private Sub ReduceSpeedToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReduceSpeedToolStripMenuItem.Click
            IndietroVeloceToolStripMenuItem_Click(Me, e)
        End Sub

        Private Sub ZoomToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZoomToolStripMenuItem.Click
            Zoom_plus_Click(Me, e)
        End Sub

        Private Sub ZoomToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ZoomToolStripMenuItem1.Click
            Zoom_min_Click(Me, e)
        End Sub

        Private Sub Zoom100ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Zoom100ToolStripMenuItem.Click
            Zoom_100_Click(Me, e)
        End Sub

        Private Sub FitToWindowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FitToWindowToolStripMenuItem.Click
            fullscreen_Click(Me, e)
        End Sub

        Private Sub ToolStripMenuItemHidetoolbarContext_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemHidetoolbarContext.Click
            ToolStripMenuItemHidetoolbar_Click(Me, e)
        End Sub

        ''' <summary>
        ''' Toggles the toolbar based on its current visibility and records the choice in
        ''' HideToolbar. Both the context menu item and the main menu item lead here.
        ''' </summary>
        Private Sub ToolStripMenuItemHidetoolbar_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemHidetoolbar.Click
            If ToolBar.Visible = True Then
                HideToolbar = True
                ' PictureBox1 grows by 37 pixels when the toolbar hides and the other branch takes
                ' the same 37 back, so the two amounts must stay equal or the height drifts with
                ' each toggle.
                PictureBox1.Height += 37
                PictureBox2.Visible = False
                PictureBox3.Visible = False
                ToolBar.Visible = False

                If Language = "en" Then
                    ToolStripMenuItemHidetoolbarContext.Text = "Show toolbar"                                       'Used Language Flag
                End If

                If Language = "it" Then
                    ToolStripMenuItemHidetoolbarContext.Text = "Mostra barra degli strumenti"                         'Used Language Flag
                End If

                If Language = "fr" Then
                    ToolStripMenuItemHidetoolbarContext.Text = "Visualiser la barre outils"                           'Used Language Flag
                End If

                If Language = "es" Then
                    ToolStripMenuItemHidetoolbarContext.Text = "Mostrar la barra de herramientas"                     'Used Language Flag
                End If

                ' With glass on and a sizable border, the glass margins drop to zero while the
                ' toolbar is hidden. The show branch restores a bottom margin of 37 and a black
                ' back color.
                If UseAERO = True And Aero.IsAEROAvailable = True And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
                    Aero.AeroGlassFX(Me.Handle, 0, 0, 0, 0)
                    Me.BackColor = Color.AliceBlue
                End If

                ' Switches the context item's icon to the show-toolbar picture, so the item now
                ' offers the opposite action.
                ToolStripMenuItemHidetoolbarContext.Image = My.Resources.showtoolbar
                ToolTip1.IsBalloon = False
                ToolTip1.ToolTipIcon = ToolTipIcon.Info

                If Language = "en" Then
                    ToolTip1.ToolTipTitle = "Toolbar hided:"                                          'Used Language Flag
                    ' Shows a 3-second hint near the top, shifted left from the middle of the
                    ' window by a fixed amount for each language's message length (107 for
                    ' English, 166 for the others).
                    ToolTip1.Show("Press CTRL+H to show the toolbar", Me, New Point(Me.Width \ 2 - 107, 20), 3000)
                End If

                If Language = "it" Then
                    ToolTip1.ToolTipTitle = "Barra degli strumenti nascosta:"                         'Used Language Flag
                    ToolTip1.Show("Premere CTRL+H per visualizzare la barra degli strumenti", Me, New Point(Me.Width \ 2 - 166, 20), 3000)
                End If

                If Language = "fr" Then
                    ToolTip1.ToolTipTitle = "Barre outils cachée:"                                  'Used Language Flag
                    ToolTip1.Show("Appuyer sur CTRL+H pour visualiser la barre outils", Me, New Point(Me.Width \ 2 - 166, 20), 3000)
                End If

                If Language = "es" Then
                    ToolTip1.ToolTipTitle = "Barra de herramientas ocultada:"                                 'Used Language Flag
                    ToolTip1.Show("Pulsar CTRL+H para ver la barra de herramientas", Me, New Point(Me.Width \ 2 - 166, 20), 3000)
                End If

            Else
                ' Reverses the hide branch: the height comes back, the side pictures and toolbar
                ' show again, and both menu items get the hide caption.
                HideToolbar = False
                PictureBox1.Height -= 37
                PictureBox2.Visible = True
                PictureBox3.Visible = True
                ToolBar.Visible = True

                If Language = "en" Then
                    ToolStripMenuItemHidetoolbarContext.Text = "Hide toolbar"                      'Used Language Flag
                    ToolStripMenuItemHidetoolbar.Text = "Hide toolbar"                              'Used Language Flag
                End If

                If Language = "it" Then
                    ToolStripMenuItemHidetoolbarContext.Text = "Nascondi barra degli strumenti"     'Used Language Flag
                    ToolStripMenuItemHidetoolbar.Text = "Nascondi barra degli strumenti"            'Used Language Flag
                End If

                If Language = "fr" Then
                    ToolStripMenuItemHidetoolbarContext.Text = "Cacher la barre outils"             'Used Language Flag
                    ToolStripMenuItemHidetoolbar.Text = "Cacher la barre outils"                    'Used Language Flag
                End If

                If Language = "es" Then
                    ToolStripMenuItemHidetoolbarContext.Text = "Ocultar la barra de herramientas"         'Used Language Flag
                    ToolStripMenuItemHidetoolbar.Text = "Ocultar la barra de herramientas"                'Used Language Flag
                End If

                If UseAERO = True And Aero.IsAEROAvailable = True And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
                    Aero.AeroGlassFX(Me.Handle, 0, 0, 0, 37)
                    Me.BackColor = Color.Black
                End If

                ' Clears any background image on the context item before giving it the
                ' hide-toolbar icon.
                ToolStripMenuItemHidetoolbarContext.BackgroundImage = Nothing
                ToolStripMenuItemHidetoolbarContext.Image = My.Resources.hidetoolbar
            End If
        End Sub
#End Region

#Region "Various Events"
        ''' <summary>
        ''' Works with main_form_GotFocus through PausedOnLostFocus: the flag is set only when this
        ''' handler paused a running animation.
        ''' </summary>
        Private Sub main_form_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
            'Metto in pausa l'animazione se l'utente dà il focus ad un'altra finestra:
            If PauseOnLostFocus = True Then
                If IsPlaying = True Then
                    Pausa()
                    ' Without this flag, GotFocus could not tell this pause apart from a pause the
                    ' user made.
                    PausedOnLostFocus = True
                End If
            End If
        End Sub

        Private Sub main_form_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
            'Avvio l'esecuzione dell'animazione se l'utente ritorna a dare il focus a Grip:
            If PauseOnLostFocus = True Then
                ' Playback starts again only if losing focus paused it, not after the user's own
                ' pause or a close.
                If PausedOnLostFocus = True Then
                    PausedOnLostFocus = False
                    Play()
                End If
            End If
        End Sub
#End Region

    End Class
End Namespace
