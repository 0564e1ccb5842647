' Menu, context-menu and mouse handlers of the main form: a file-properties box, playback-speed
' stepping, dragging the window by its client area, full-screen and always-on-top toggles,
' context-menu enabling, and saving the shown frame to an image file. They share form state: the
' loaded image gif, its path FileOpen, the frame count fcount, the frame index findex, Speed, and
' Language. Language selects one of four string sets ("en", "it", "fr", "es"); for any other value
' no text is assigned. Most handlers return at once when gif is Nothing. Saving pauses
' Timer1-driven playback and resumes it at the end only if it had been running.
Imports System.IO
Imports System.Threading
Imports WindowsGifPlayer.GraphicStuff
Namespace WindowsGifPlayer
Partial Public Class main_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by every frame save; its Filter and Title are set again in the current language
    ''' before each ShowDialog.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Toggles the form's TopMost state and keeps its image and text in step with
    ''' WindowAlwaysOnTopToolStripMenuItem.
    ''' </summary>
    Friend WithEvents ToolStriptopmost As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Gathers FileInfo dates and size, the file's attribute flags and the loaded image's pixel
    ''' size, DPI and frame count into one localized message box. It needs both a loaded gif and an
    ''' existing file at FileOpen, otherwise it returns without showing anything.
    ''' </summary>
    Private Sub ProprietàFileGIFToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProprietàFileGIFToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        If Not System.IO.File.Exists(FileOpen) Then Exit Sub
        ' Brackets let the VB keywords ctype and cdate serve as variable names; each string stays
        ' Nothing when Language matches none of the four codes.
        Dim [ctype], kdate, adate, [cdate], status, HiddenAttr, IndexAttr, ReadOnlyAttr, PathFile As String
        Dim archiveAttr, compressAttr, encryptAttr, systemAttr As String
        Dim imageSize As Double
        Dim imageString As String
        ' More than one frame counts as animated; a count of one, or zero, gives the plain label.
        If fcount > 1 Then
            If Language = "en" Then
                [ctype] = "animated GIF file"
            End If
            If Language = "it" Then
                [ctype] = "file GIF animato"
            End If
            If Language = "fr" Then
                [ctype] = "fichier GIF animé"
            End If
            If Language = "es" Then
                [ctype] = "archivo GIF animado"
            End If
        Else
            If Language = "en" Then
                [ctype] = "GIF file"
            End If
            If Language = "it" Then
                [ctype] = "file GIF"
            End If
            If Language = "fr" Then
                [ctype] = "fichier GIF"
            End If
            If Language = "es" Then
                [ctype] = "archivo GIF"
            End If
        End If
        PathFile = FileOpen
        Dim MyFileInfo As New System.IO.FileInfo(PathFile)
        kdate = MyFileInfo.LastWriteTime.ToString
        adate = MyFileInfo.LastAccessTime.ToString
        [cdate] = MyFileInfo.CreationTime.ToString
        ' The size is kept in KB as a Double so the unit can be chosen next, e.g. 512,000 bytes
        ' gives 500 KB and is shown as "500.00 KB".
        imageSize = MyFileInfo.Length / 1024
        ' The switch to MB happens above 999 KB, not 1024, so 1,536,000 bytes (1500 KB) shows as
        ' 1500 / 1024 = "1.46 MB" and 1000 KB already shows as "0.98 MB".
        If imageSize > 999 Then
            imageString = Format(imageSize / 1024, "##,##0.00") + " MB"
        Else
            imageString = Format(imageSize, "##,##0.00") + " KB"
        End If
        ' status collects attribute names in a fixed order (read only, hidden, encrypted,
        ' compressed, system, archive, indexed), joined by ", ".
        status = ""
        If MyFileInfo.IsReadOnly = True Then
            If Language = "en" Then
                ReadOnlyAttr = "read only"
            End If
            If Language = "it" Then
                ReadOnlyAttr = "sola lettura"
            End If
            If Language = "fr" Then
                ReadOnlyAttr = "lecture seulement"
            End If
            If Language = "es" Then
                ReadOnlyAttr = "sólo lectura"
            End If
            status = ReadOnlyAttr
        End If
        ' Each flag test masks one bit out of the value returned by File.GetAttributes, which is
        ' read from disk again for every check.
        If (File.GetAttributes(PathFile) And FileAttributes.Hidden) = FileAttributes.Hidden Then
            If Language = "en" Then
                HiddenAttr = "hidden"
            End If
            If Language = "it" Then
                HiddenAttr = "nascosto"
            End If
            If Language = "fr" Then
                HiddenAttr = "caché"
            End If
            If Language = "es" Then
                HiddenAttr = "oculto"
            End If
            ' The first matched attribute is stored without a leading separator; each later match
            ' appends ", " plus its name.
            If status <> "" Then
                status = status + ", " + HiddenAttr
            Else
                status = HiddenAttr
            End If
        End If
        If (File.GetAttributes(PathFile) And FileAttributes.Encrypted) = FileAttributes.Encrypted Then
            If Language = "en" Then
                encryptAttr = "encrypted"
            End If
            If Language = "it" Then
                encryptAttr = "criptato"
            End If
            If Language = "fr" Then
                encryptAttr = "crypté"
            End If
            If Language = "es" Then
                encryptAttr = "criptado"
            End If
            If status <> "" Then
                status = status + ", " + encryptAttr
            Else
                status = encryptAttr
            End If
        End If
        If (File.GetAttributes(PathFile) And FileAttributes.Compressed) = FileAttributes.Compressed Then
            If Language = "en" Then
                compressAttr = "compressed"
            End If
            If Language = "it" Then
                compressAttr = "compresso"
            End If
            If Language = "fr" Then
                compressAttr = "compressé"
            End If
            If Language = "es" Then
                compressAttr = "comprimido"
            End If
            If status <> "" Then
                status = status + ", " + compressAttr
            Else
                status = compressAttr
            End If
        End If
        If (File.GetAttributes(PathFile) And FileAttributes.System) = FileAttributes.System Then
            If Language = "en" Then
                systemAttr = "system"
            End If
            If Language = "it" Then
                systemAttr = "sistema"
            End If
            If Language = "fr" Then
                systemAttr = "système"
            End If
            If Language = "es" Then
                systemAttr = "sistema"
            End If
            If status <> "" Then
                status = status + ", " + systemAttr
            Else
                status = systemAttr
            End If
        End If
        If (File.GetAttributes(PathFile) And FileAttributes.Archive) = FileAttributes.Archive Then
            If Language = "en" Then
                archiveAttr = "archive"
            End If
            If Language = "it" Then
                archiveAttr = "archivio"
            End If
            If Language = "fr" Then
                archiveAttr = "archive"
            End If
            If Language = "es" Then
                archiveAttr = "archivo"
            End If
            If status <> "" Then
                status = status + ", " + archiveAttr
            Else
                status = archiveAttr
            End If
        End If
        ' The test is inverted: "indexed" is reported when the NotContentIndexed flag is absent.
        If Not ((File.GetAttributes(PathFile) And FileAttributes.NotContentIndexed) = FileAttributes.NotContentIndexed) Then
            If Language = "en" Then
                IndexAttr = "indexed"
            End If
            If Language = "it" Then
                IndexAttr = "indicizzato"
            End If
            If Language = "fr" Then
                IndexAttr = "indexé"
            End If
            If Language = "es" Then
                IndexAttr = "indexado"
            End If
            If status <> "" Then
                status = status + ", " + IndexAttr
            Else
                status = IndexAttr
            End If
        End If
        ' When no attribute matched, a localized word for "none" fills status, reusing the
        ' IndexAttr variable.
        If status = "" Then
            If Language = "en" Then
                IndexAttr = "no one"
            End If
            If Language = "it" Then
                IndexAttr = "nessuno"
            End If
            If Language = "fr" Then
                IndexAttr = "aucun"
            End If
            If Language = "es" Then
                IndexAttr = "ninguno"
            End If
            status = IndexAttr
        End If
        ' Only the block matching Language runs; the image lines take Width and Height in pixels
        ' and HorizontalResolution and VerticalResolution in DPI from gif.
        If Language = "en" Then
            MessageBox.Show("Path: " & FileOpen & vbLf & "File type: " & [ctype] & vbLf & "File size: " & imageString & vbLf & "Attributes: " & status & vbLf & "File creation time: " & [cdate] & vbLf & "Last write time: " & kdate & vbLf & "Last access time: " _
                            & adate & vbLf & "Resolution: " & gif.Width & "x" & gif.Height & " pixels" & vbLf & "Dots per inch: " & gif.HorizontalResolution & _
                            "x" & gif.VerticalResolution & " DPI" & vbLf & "Frame count: " & fcount, "File properties..", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        If Language = "it" Then
            MessageBox.Show("Percorso: " & FileOpen & vbLf & "Tipo file: " & [ctype] & vbLf & "Dimensione file: " & imageString & vbLf & "Attributi: " & status & vbLf & "Data creazione del file: " & [cdate] & vbLf & "Data ultima modifica: " & kdate & vbLf & "Data ultimo accesso: " _
                            & adate & vbLf & "Risoluzione: " & gif.Width & "x" & gif.Height & " pixels" & vbLf & "Punti per pollice: " & gif.HorizontalResolution & _
                            "x" & gif.VerticalResolution & " DPI" & vbLf & "Numero fotogrammi: " & fcount, "Proprietà file..", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        If Language = "fr" Then
            MessageBox.Show("Parcours: " & FileOpen & vbLf & "Type de fichier: " & [ctype] & vbLf & "Taille de fichier: " & imageString & vbLf & "Attributs: " & status & vbLf & "Date de création du fichier: " & [cdate] & vbLf & "Date dernière modification: " & kdate & vbLf & "Date dernier accès: " _
                            & adate & vbLf & "Résolution: " & gif.Width & "x" & gif.Height & " pixels" & vbLf & "Points par pouce: " & gif.HorizontalResolution & _
                            "x" & gif.VerticalResolution & " DPI" & vbLf & "Nombre photogrammes: " & fcount, "Propriétés du fichier..", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        If Language = "es" Then
            MessageBox.Show("Ruta: " & FileOpen & vbLf & "Tipo de archivo: " & [ctype] & vbLf & "Tamaño del archivo: " & imageString & vbLf & "Atributos : " & status & vbLf & "Creado: " & [cdate] & vbLf & "Modificado: " & kdate & vbLf & "Último acceso: " _
                            & adate & vbLf & "Resolución: " & gif.Width & "x" & gif.Height & " pixels" & vbLf & "Puntos por pulgada: " & gif.HorizontalResolution & _
                            "x" & gif.VerticalResolution & " DPI" & vbLf & "Número de fotogramas: " & fcount, "Propiedades del archivo GIF..", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Steps Speed up the ladder 0.25, 0.5, 1, 2, 3, 4: below 1 it doubles, at 1 or above it adds
    ''' 1, and at 4 the click does nothing. The new value is shown as text such as "2X" in
    ''' LabelZoom.
    ''' </summary>
    Private Sub AvantiVeloceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AvantiVeloceToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        If Not Speed < 1 Then
            If Speed = 4 Then Exit Sub
            Speed += 1
        Else
            Speed *= 2
        End If
        LabelZoom.Text = Speed & "X"
        LabelZoom.Visible = True
        ' Disabling and re-enabling ZoomLabelTimer restarts its countdown from zero on every
        ' press.
        If ZoomLabelTimer.Enabled = True Then
            ZoomLabelTimer.Enabled = False
        End If
        ZoomLabelTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' Mirrors the forward step: above 1 it subtracts 1, at 1 or below it halves, and at 0.25 it
    ''' stops, e.g. 2, 1, 0.5, 0.25.
    ''' </summary>
    Private Sub IndietroVeloceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IndietroVeloceToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        If Speed <= 1 Then
            If Speed = 0.25 Then Exit Sub
            Speed /= 2
        Else
            Speed -= 1
        End If
        LabelZoom.Text = Speed & "X"
        LabelZoom.Visible = True
        If ZoomLabelTimer.Enabled = True Then
            ZoomLabelTimer.Enabled = False
        End If
        ZoomLabelTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' A left-button press in windowed mode is turned into a title-bar drag. Releasing mouse
    ''' capture and passing WM_NCLBUTTONDOWN (&amp;HA1) with HTCAPTION (2) to DefWndProc makes
    ''' Windows move the window. The Sizable check keeps the borderless full-screen window from
    ''' being dragged.
    ''' </summary>
    Private Sub main_form_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
            Me.Capture = False
            Dim m As Message = Message.Create(Me.Handle, &HA1, New IntPtr(2), IntPtr.Zero)
            Me.DefWndProc(m)
        End If
    End Sub
    ''' <summary>
    ''' FormBorderStyle doubles as the full-screen flag: Sizable means windowed. Each branch updates
    ''' the image and text of both menu entries so the entries always name the opposite mode.
    ''' </summary>
    Private Sub ViewInFullScreenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewInFullScreenToolStripMenuItem.Click
        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
            ' The border is removed before maximizing, so the maximized window has no frame.
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized
            ViewInFullScreenToolStripMenuItem.Image = My.Resources.backfromfullscreen
            ViewInFullScreenModeToolStripMenuItem.Image = My.Resources.backfromfullscreen
            If Language = "en" Then
                ViewInFullScreenToolStripMenuItem.Text = "View in window mode"
                ViewInFullScreenModeToolStripMenuItem.Text = "View in window mode"
            End If
            If Language = "it" Then
                ViewInFullScreenToolStripMenuItem.Text = "Visualizza in finestra"
                ViewInFullScreenModeToolStripMenuItem.Text = "Visualizza in finestra"
            End If
            If Language = "fr" Then
                ViewInFullScreenToolStripMenuItem.Text = "Visualiser dans une fenêtre"
                ViewInFullScreenModeToolStripMenuItem.Text = "Visualiser dans une fenêtre"
            End If
            If Language = "es" Then
                ViewInFullScreenToolStripMenuItem.Text = "Ver en ventana"
                ViewInFullScreenModeToolStripMenuItem.Text = "Ver en ventana"
            End If
            ' With Aero enabled and available and the toolbar visible, the glass effect is set
            ' with all-zero values and the back colour changes before the form goes full screen.
            If (UseAERO And Aero.IsAEROAvailable) And ToolBar.Visible = True Then
                Aero.AeroGlassFX(Me.Handle, 0, 0, 0, 0)
                Me.BackColor = Color.AliceBlue
            End If
            Me.SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
            ' Full-screen setup finishes in fullscreen_Click, which is called with this form as
            ' the sender.
            fullscreen_Click(Me, e)
        Else
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.WindowState = FormWindowState.Normal
            ViewInFullScreenToolStripMenuItem.Image = My.Resources.fullscreen
            ViewInFullScreenModeToolStripMenuItem.Image = My.Resources.fullscreen
            If Language = "en" Then
                ViewInFullScreenToolStripMenuItem.Text = "View in full screen mode"
                ViewInFullScreenModeToolStripMenuItem.Text = "View in full screen mode"
            End If
            If Language = "it" Then
                ViewInFullScreenToolStripMenuItem.Text = "Visualizza a pieno schermo"
                ViewInFullScreenModeToolStripMenuItem.Text = "Visualizza a pieno schermo"
            End If
            If Language = "fr" Then
                ViewInFullScreenToolStripMenuItem.Text = "Visualiser en plein écran"
                ViewInFullScreenModeToolStripMenuItem.Text = "Visualiser en plein écran"
            End If
            If Language = "es" Then
                ViewInFullScreenToolStripMenuItem.Text = "Ver en pantalla completa"
                ViewInFullScreenModeToolStripMenuItem.Text = "Ver en pantalla completa"
            End If
            ' Leaving full screen sets the back colour to black and then reapplies the glass
            ' effect with the windowed-mode values.
            If (UseAERO And Aero.IsAEROAvailable) And ToolBar.Visible = True Then
                Me.BackColor = Color.Black
                Aero.AeroGlassFX(Me.Handle, 0, 0, 0, 37)
            End If
            Me.SizeGripStyle = Windows.Forms.SizeGripStyle.Show
            ' Returning to window mode ends by running the 100% zoom handler.
            Zoom_100_Click(Me, e)
        End If
    End Sub
    ''' <summary>
    ''' The image and text on both entries describe what the next click will do: the active icon and
    ''' "disable" wording while the window stays on top.
    ''' </summary>
    Private Sub ToolStriptopmost_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStriptopmost.Click
        If Me.TopMost = True Then
            Me.TopMost = False
            ToolStriptopmost.Image = My.Resources.topmost
            WindowAlwaysOnTopToolStripMenuItem.Image = My.Resources.topmost
            If Language = "en" Then
                ToolStriptopmost.Text = "Window always on top"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Window always on top"
            End If
            If Language = "it" Then
                ToolStriptopmost.Text = "Finestra sempre in primo piano"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Finestra sempre in primo piano"
            End If
            If Language = "fr" Then
                ToolStriptopmost.Text = "Fenêtre au premier plan"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Fenêtre au premier plan"
            End If
            If Language = "es" Then
                ToolStriptopmost.Text = "Ventana siempre en primer plano"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Ventana siempre en primer plano"
            End If
        Else
            Me.TopMost = True
            ToolStriptopmost.Image = My.Resources.topmost_active
            WindowAlwaysOnTopToolStripMenuItem.Image = My.Resources.topmost_active
            If Language = "en" Then
                ToolStriptopmost.Text = "Disable always on top"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Disable always on top"
            End If
            If Language = "it" Then
                ToolStriptopmost.Text = "Disattiva sempre in primo piano"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Disattiva sempre in primo piano"
            End If
            If Language = "fr" Then
                ToolStriptopmost.Text = "Quitter la modalité premier plan"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Quitter la modalité premier plan"
            End If
            If Language = "es" Then
                ToolStriptopmost.Text = "Desactivar siempre en primer plano"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Desactivar siempre en primer plano"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs each time the context menu is about to show. Items that need an image are disabled
    ''' while gif is Nothing and enabled again once one is loaded.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        If gif Is Nothing Then
            CloseToolStripMenuItem.Enabled = False
            ViewInFullScreenModeToolStripMenuItem.Enabled = False
            AnimationOptionsToolStripMenuItem.Enabled = False
            ToolStripMenuItem2.Enabled = False
        Else
            CloseToolStripMenuItem.Enabled = True
            ViewInFullScreenModeToolStripMenuItem.Enabled = True
            ToolStripMenuItem2.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Saves the frame currently shown, in the format picked in the dialog's filter. A running
    ''' animation is paused so the frame cannot change while dialogs are open, and statusPlayGif
    ''' records whether playback must resume.
    ''' </summary>
    Private Sub SaveCurrentFrameToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveCurrentFrameToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        Dim statusPlayGif As Boolean
        Dim pb As New PictureBox
        If Timer1.Enabled = True Then
            Pausa()
            statusPlayGif = True
        Else
            statusPlayGif = False
        End If
        ' The temporary PictureBox is given the same gif object, and every save below goes through
        ' pb.Image.
        pb.Image = gif
        If Language = "en" Then
            SaveFileDialog1.Filter = "JPEG (*.jpg)|*.jpg|Bitmap at 24bit (*.bmp)|*.bmp|Gif at 256 colors (*.gif)|*.gif|PNG at 24bit (*.png)|*.png|Tiff at 24bit (*.tif)|*.tif|WMF at 24bit (*.wmf)|*.wmf"
            SaveFileDialog1.Title = "Save current frame"
        End If
        If Language = "it" Then
            SaveFileDialog1.Filter = "JPEG (*.jpg)|*.jpg|Bitmap a 24bit (*.bmp)|*.bmp|Gif a 256 colori (*.gif)|*.gif|PNG a 24bit (*.png)|*.png|Tiff a 24bit (*.tif)|*.tif|WMF a 24bit (*.wmf)|*.wmf"
            SaveFileDialog1.Title = "Salva fotogramma attuale"
        End If
        If Language = "fr" Then
            SaveFileDialog1.Filter = "JPEG (*.jpg)|*.jpg|Bitmap avec 24bit (*.bmp)|*.bmp|Gif avec 256 couleurs (*.gif)|*.gif|PNG avec 24bit (*.png)|*.png|Tiff avec 24bit (*.tif)|*.tif|WMF avec 24bit (*.wmf)|*.wmf"
            SaveFileDialog1.Title = "Enregistrer photogramme actuel"
        End If
        If Language = "es" Then
            SaveFileDialog1.Filter = "JPEG (*.jpg)|*.jpg|Bitmap de 24 bits (*.bmp)|*.bmp|Gif de 256 colores (*.gif)|*.gif|PNG de 24 bits (*.png)|*.png|Tiff de 24 bits (*.tif)|*.tif|WMF de 24 bits (*.wmf)|*.wmf"
            SaveFileDialog1.Title = "Guardar el fotograma actual"
        End If
        SaveFileDialog1.DefaultExt = "*.jpg"
        ' The suggested file name is the window title up to its first dot, e.g. "clip.gif" gives
        ' "clip".
        SaveFileDialog1.FileName = Me.Text.Split(".").GetValue(0)
        ' Cancelling the dialog or leaving the name empty skips saving, but control still reaches
        ' the resume step at esci.
        If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel AndAlso SaveFileDialog1.FileName <> "" Then
            ' FilterIndex is 1-based and follows the order of the Filter string: JPEG, BMP, GIF,
            ' PNG, TIFF, WMF.
            Select Case SaveFileDialog1.FilterIndex
                Case 1  'JPEG
                    ' JPEG output first asks QualityForm for a quality level; any result other
                    ' than OK abandons the save.
                    Dim result As DialogResult = QualityForm.ShowDialog(Me)
                    If result = Windows.Forms.DialogResult.OK Then
                        ' parameter for quality
                        Dim myEncoder As System.Drawing.Imaging.Encoder = System.Drawing.Imaging.Encoder.Quality

                        Dim myEncoders() As Imaging.ImageCodecInfo = Imaging.ImageCodecInfo.GetImageEncoders()
                        Dim myEncoderParameters As New Imaging.EncoderParameters(1)
                        ' The quality passed to the encoder is the trackbar value times 5, e.g. a
                        ' value of 18 gives 90.
                        Dim myEncoderParameter As New Imaging.EncoderParameter(myEncoder, CLng(QualityForm.TrackBar1.Value * 5))
                        myEncoderParameters.Param(0) = myEncoderParameter
                        ' Encoder index 1 of GetImageEncoders is used, which is JPEG in the
                        ' standard GDI+ encoder list.
                        pb.Image.Save(SaveFileDialog1.FileName, myEncoders(1), myEncoderParameters)
                    Else
                        ' Jumps past the remaining cases to esci, so playback is still resumed
                        ' after the quality dialog is cancelled.
                        GoTo esci
                    End If
                Case 2  'BMP
                    pb.Image.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Bmp)
                Case 3  ' GIF
                    ' For GIF output, frame findex of the time dimension is made active before
                    ' saving; the other cases save whichever frame is currently active on gif.
                    pb.Image.SelectActiveFrame(Imaging.FrameDimension.Time, findex)
                    pb.Image.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Gif)
                Case 4 ' PNG
                    pb.Image.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Png)
                Case 5 ' TIFF
                    pb.Image.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Tiff)
                Case 6 ' WMF
                    pb.Image.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Wmf)
            End Select
        End If
esci:
        ' Playback restarts only if it was running when the handler began, so a paused animation
        ' stays paused.
        If statusPlayGif Then
            Play()
        End If
    End Sub
End Class
End Namespace
