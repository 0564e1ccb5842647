' Opens a GIF into the shared image and updates the main window's buttons, taskbar thumbnail
' buttons, title, size and position to match it. It also handles zoom, cursor, printing, frame
' stepping and moving to the previous or next GIF in the same folder. OpenGIF is the shared entry
' point and reaches controls through the main_form default instance. It resets findex, fills
' interval with one delay per frame and starts Timer1. It also records FileOpen, which
' Next_file_Click and Prev_file_Click look up in OtherGIFFiles, a list OpenGIF rebuilds unless
' told to skip that step.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft
Imports Microsoft.WindowsAPICodePack.Controls
Imports Microsoft.WindowsAPICodePack.Shell
Imports Microsoft.WindowsAPICodePack.Shell.PropertySystem
Imports Microsoft.WindowsAPICodePack.Dialogs
Imports Microsoft.WindowsAPICodePack.Taskbar
Imports System.Windows.Markup
Imports System.Security.Permissions

Namespace WindowsGifPlayer
Partial Public Class main_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Taskbar thumbnail buttons. They are only touched when UseTaskToolBar is True, so they may be
    ''' Nothing otherwise.
    ''' </summary>
    Public Shared thumbButtonPlayPause As ThumbnailToolBarButton
    Public Shared thumbButtonPrev As ThumbnailToolBarButton
    Public Shared thumbButtonNext As ThumbnailToolBarButton
    ''' <summary>
    ''' Image being shown. Handlers here exit early when it is Nothing, and OpenGIF disposes it
    ''' before loading another.
    ''' </summary>
    Public Shared gif As Image
    ''' <summary>
    ''' Number of time frames in gif. The frame-step handlers use it to wrap findex.
    ''' </summary>
    Public Shared fcount As Integer
    ''' <summary>
    ''' Full path of the open file. Next and Prev look it up by exact text in OtherGIFFiles, so it
    ''' must match an entry's FullName.
    ''' </summary>
    Public Shared FileOpen As String

    Dim IsPlaying As Boolean
    Dim PausedOnLostFocus As Boolean
    ''' <summary>
    ''' Full paths of the *.gif files in the open file's folder, in the order GetFiles returned
    ''' them.
    ''' </summary>
    Dim OtherGIFFiles As ListBox
    Dim PlayReverse As Boolean
    Dim UseCustomDrawPoint As Boolean

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Next_file As System.Windows.Forms.ToolStripButton
    Friend WithEvents Prev_file As System.Windows.Forms.ToolStripButton
    Friend WithEvents SalvaFotogrammaAttualeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelZoom As System.Windows.Forms.Label
    Friend WithEvents StampaFotogrammaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ZoomLabelTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ProprietàFileGIFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewInFullScreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' With JumpFolderSearch True the folder list and prev/next button states are left as they
    ''' were. Every other step still runs.
    ''' </summary>
    Public Shared Sub OpenGIF(ByVal FileToBeOpened As String, Optional ByVal JumpFolderSearch As Boolean = False)


        If File.Exists(FileToBeOpened) = False Then Exit Sub

        ' A three-character buffer; ch(2) declares indices 0 to 2.
        Dim ch(2) As Char
        Dim objStreamReader As StreamReader = File.OpenText(FileToBeOpened)
        ' Only the first three characters are read, to test for the "GIF" signature before any
        ' decoding is tried.
        objStreamReader.ReadBlock(ch, 0, 3)
        objStreamReader.Close()


        ' The old image is released before the signature is judged, so picking a non-GIF file also
        ' clears the current picture.
        If gif IsNot Nothing Then gif.Dispose()
        gif = Nothing

        ' A file that does not start with "GIF" puts the window into its empty state and returns.
        ' The steps match the errore block below.
        If New String(ch) <> "GIF" Then
            main_form.Label1.Visible = True

            main_form.Timer1.Enabled = False
            main_form.PictureBox1.Invalidate()
            main_form.Text = My.Application.Info.ProductName

            ' Count - 3 stops the loop early, so the last two toolbar items stay enabled. For
            ' example, with 8 items, indices 0 to 5 change.
            For c = 0 To main_form.ToolBar.Items.Count - 3
                main_form.ToolBar.Items(c).Enabled = False
            Next

            main_form.ToolStripButton1.Image = My.Resources.play
            If Language = "en" Then main_form.ToolStripButton1.Text = "Play"
            If Language = "it" Then main_form.ToolStripButton1.Text = "Riproduci"
            If Language = "fr" Then main_form.ToolStripButton1.Text = "Regarder"
            If Language = "es" Then main_form.ToolStripButton1.Text = "Reproducir"

            If UseTaskToolBar = True Then
                thumbButtonPlayPause.Enabled = False
                thumbButtonPlayPause.Icon = System.Drawing.Icon.FromHandle(My.Resources.play.GetHicon())
                thumbButtonPlayPause.Tooltip = main_form.ToolStripButton1.Text
            End If
            
            main_form.SalvaFotogrammaAttualeToolStripMenuItem.Enabled = False
            main_form.StampaFotogrammaToolStripMenuItem.Enabled = False
            main_form.ProprietàFileGIFToolStripMenuItem.Enabled = False

            main_form.ViewInFullScreenToolStripMenuItem.Enabled = False
            ' A borderless window is taken out of full screen, and the menu text is set back to
            ' its "enter full screen" wording.
            If main_form.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                If Language = "en" Then main_form.ViewInFullScreenToolStripMenuItem.Text = "View in full screen mode"
                If Language = "it" Then main_form.ViewInFullScreenToolStripMenuItem.Text = "Visualizza a pieno schermo"
                If Language = "fr" Then main_form.ViewInFullScreenToolStripMenuItem.Text = "Visualiser en plein écran"
                If Language = "es" Then main_form.ViewInFullScreenToolStripMenuItem.Text = "Ver en pantalla completa"
                main_form.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                main_form.WindowState = Windows.Forms.FormWindowState.Normal
            End If

            Exit Sub

        End If

        ' The call runs only when the major version is 6 and the minor version is 1 or more. Any
        ' other major version skips the recent-items jump list.
        If (Environment.OSVersion.Version.Major = 6 And Environment.OSVersion.Version.Minor >= 1) Then
            JumpList.AddToRecent(FileToBeOpened)
        End If

        ' Keeps the text after the last backslash. For example, "C:\a\b.gif" gives "b.gif". It is
        ' used for the title and to cut the folder path out below.
        Dim FileTobeOpenedName As String = FileToBeOpened.Split("\").GetValue(FileToBeOpened.Split("\").Length - 1)


        main_form.SalvaFotogrammaAttualeToolStripMenuItem.Enabled = True
        main_form.StampaFotogrammaToolStripMenuItem.Enabled = True
        main_form.ProprietàFileGIFToolStripMenuItem.Enabled = True
        main_form.ViewInFullScreenToolStripMenuItem.Enabled = True


        main_form.Label1.Visible = False

        ' Converts a percentage into a factor. For example, NewZoom 150 gives Zoom 1.5, and this
        ' factor drives the window sizing below.
        Zoom = NewZoom * 0.01
        Speed = 1

        main_form.PlayReverse = False
        main_form.Timer1.Enabled = False

        For c = 0 To main_form.ToolBar.Items.Count - 3
            main_form.ToolBar.Items(c).Enabled = True
        Next

        If UseTaskToolBar = True Then
            thumbButtonPlayPause.Enabled = True
        End If

        ' Every newly opened file starts at frame 0.
        findex = 0

        ' From here on, any runtime error, such as a decoding failure or a missing property item,
        ' jumps to errore.
        On Error GoTo errore

        ' The whole file is read into memory first, so the image is decoded from the byte copy
        ' rather than from an open file stream.
        gif = Image.FromStream(New MemoryStream(File.ReadAllBytes(FileToBeOpened)), True)
        interval.Items.Clear()

        ' More than one time frame means an animation, which starts playing. A single frame sets
        ' up the stopped Play state instead.
        If gif.GetFrameCount(FrameDimension.Time) > 1 Then

            If Language = "en" Then main_form.ToolStripButton1.Text = "Pause"
            If Language = "it" Then main_form.ToolStripButton1.Text = "Pausa"
            If Language = "fr" Then main_form.ToolStripButton1.Text = "Pause"
            If Language = "es" Then main_form.ToolStripButton1.Text = "Pausa"

            main_form.ToolStripButton1.Image = My.Resources.pause

            If UseTaskToolBar = True Then
                thumbButtonPlayPause.Tooltip = main_form.ToolStripButton1.Text
                thumbButtonPlayPause.Icon = System.Drawing.Icon.FromHandle(My.Resources.pause.GetHicon())
            End If

            main_form.AnimationOptionsToolStripMenuItem.Enabled = True
            main_form.AnimationOptionsToolStripMenuItem.DropDown.Enabled = True

            main_form.IsPlaying = True

        Else

            If Language = "en" Then main_form.ToolStripButton1.Text = "Play"
            If Language = "it" Then main_form.ToolStripButton1.Text = "Riproduci"
            If Language = "fr" Then main_form.ToolStripButton1.Text = "Regarder"
            If Language = "es" Then main_form.ToolStripButton1.Text = "Reproducir"

            main_form.ToolStripButton1.Image = My.Resources.play


            If UseTaskToolBar = True Then
                thumbButtonPlayPause.Tooltip = main_form.ToolStripButton1.Text
                thumbButtonPlayPause.Icon = System.Drawing.Icon.FromHandle(My.Resources.play.GetHicon())
                thumbButtonPlayPause.Enabled = False
            End If

            Dim i As Integer = 0

            ' Disables the first three toolbar items, indices 0, 1 and 2, for a single-frame
            ' image. The loop assumes there are at least three items.
            Do
                main_form.ToolBar.Items(i).Enabled = False
                i += 1
            Loop Until i = 3

            main_form.AnimationOptionsToolStripMenuItem.Enabled = False
            main_form.AnimationOptionsToolStripMenuItem.DropDown.Enabled = False

            main_form.IsPlaying = False

        End If

        fcount = gif.GetFrameCount(FrameDimension.Time)


        ' Difference between the outer size and the client size, which is the border and title
        ' bar. It is added so the client area, not the whole window, fits the image.
        Dim sizedelta As Point = New Point(main_form.Width - main_form.ClientSize.Width, main_form.Height - main_form.ClientSize.Height)

        ' The window only grows, never shrinks. For example, a 400-pixel-high image at zoom 1 with
        ' sizedelta.Y 39 asks for 400 + 35 + 39 = 474. If that is taller than the screen, the
        ' window is clamped to the screen height and moved to the top.
        If gif.Height * Zoom > main_form.PictureBox1.Height Then
            Dim newHeight As Integer = gif.Height * Zoom + 35 + sizedelta.Y

            If newHeight > My.Computer.Screen.Bounds.Height Then
                main_form.Height = My.Computer.Screen.Bounds.Height
                main_form.Top = 0
            Else
                main_form.Height = newHeight
            End If

        End If

        If gif.Width * Zoom > main_form.PictureBox1.Width Then
            ' Same growth rule for width, without the extra 35. For example, 600 × 1.5 + 16 = 916
            ' pixels, clamped to the screen width with Left set to 0.
            Dim newWidth As Integer = gif.Width * Zoom + sizedelta.X

            If newWidth > My.Computer.Screen.Bounds.Width Then
                main_form.Width = My.Computer.Screen.Bounds.Width
                main_form.Left = 0
            Else
                main_form.Width = newWidth
            End If
        End If


        ' Pulls the window back onto the screen. For example, Top 500, Height 474 and a 768 screen
        ' give an overflow of 206, so Top becomes 294. Top and Left below 0 are first clamped to
        ' 0.
        If Reposition Then

            If main_form.Top < 0 Then main_form.Top = 0

            If main_form.Height + main_form.Top > My.Computer.Screen.Bounds.Height Then
                main_form.Top = main_form.Top - ((main_form.Height + main_form.Top) - My.Computer.Screen.Bounds.Height)
            End If

            If main_form.Left < 0 Then main_form.Left = 0

            If main_form.Width + main_form.Left > My.Computer.Screen.Bounds.Width Then
                main_form.Left = main_form.Left - ((main_form.Width + main_form.Left) - My.Computer.Screen.Bounds.Width)
            End If

        End If


        main_form.Text = FileTobeOpenedName & " - " & My.Application.Info.ProductName

        main_form.Label1.Visible = False

        ' Tag 20736 (0x5100) is the GDI+ frame-delay property. Its Value packs one 4-byte integer
        ' per frame, in hundredths of a second.
        Dim PropItem As System.Drawing.Imaging.PropertyItem = gif.GetPropertyItem(20736)
        Dim aindex As Integer = 0

        ' Reads the delay of frame fi at byte offset 4 × fi. For example, the third frame is read
        ' at offset 8.
        For fi As Integer = 0 To gif.GetFrameCount(FrameDimension.Time) - 1
            interval.Items.Add(BitConverter.ToInt32(PropItem.Value, aindex))
            aindex = aindex + 4
        Next

        main_form.UseCustomDrawPoint = False

        ' Called after findex, interval and fcount are set, because it works from that shared
        ' state.
        ShowGif()

        ' A delay in hundredths of a second becomes milliseconds. For example, 5 gives 50 ms, and
        ' a delay of 0 falls back to 70 ms.
        If interval.Items.Item(findex) <> 0 Then
            main_form.Timer1.Interval = interval.Items.Item(findex) * 10
        Else
            main_form.Timer1.Interval = 70
        End If

        ' The timer is started even for a single-frame image.
        main_form.Timer1.Start()

        ' Recorded only after a successful load. A failed open leaves FileOpen pointing at the
        ' previous file.
        FileOpen = FileToBeOpened

        If JumpFolderSearch = True Then Exit Sub

        ' Removes the file name from the end of the path and keeps the folder with its trailing
        ' backslash. For example, "C:\a\b.gif" gives "C:\a\".
        Dim currentdir As String = FileToBeOpened.Remove(Len(FileToBeOpened) - Len(FileTobeOpenedName), Len(FileTobeOpenedName))
        Dim DirInfo As New System.IO.DirectoryInfo(currentdir)
        Dim Myfiles As System.IO.FileInfo()
        Dim n As System.IO.FileInfo
        Dim OtherGIFFiles As New ListBox
        Myfiles = DirInfo.GetFiles("*.gif")

        ' The list is rebuilt from scratch on each folder scan. It holds full paths, which is what
        ' FileOpen is compared against.
        main_form.OtherGIFFiles.Items.Clear()
        For Each n In Myfiles
            main_form.OtherGIFFiles.Items.Add(n.FullName)
        Next


        ' Folder navigation is offered only when the folder holds at least one other GIF.
        If main_form.OtherGIFFiles.Items.Count > 1 Then
            main_form.Prev_file.Enabled = True
            main_form.Next_file.Enabled = True
            If UseTaskToolBar = True Then
                thumbButtonNext.Enabled = True
                thumbButtonPrev.Enabled = True
            End If
        Else
            main_form.Prev_file.Enabled = False
            main_form.Next_file.Enabled = False
            If UseTaskToolBar = True Then
                thumbButtonNext.Enabled = False
                thumbButtonPrev.Enabled = False
            End If
        End If

        Exit Sub

' Error path. It mirrors the non-GIF reset above and keeps no image.
errore:
        ' Shows the runtime error's text, then returns the window to the empty state with no image
        ' loaded.
        MsgBox(Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        If gif IsNot Nothing Then gif.Dispose()
        gif = Nothing

        main_form.Label1.Visible = True

        main_form.Timer1.Enabled = False
        main_form.PictureBox1.Invalidate()
        main_form.Text = My.Application.Info.ProductName

        For c = 0 To main_form.ToolBar.Items.Count - 3
            main_form.ToolBar.Items(c).Enabled = False
        Next

        main_form.ToolStripButton1.Image = My.Resources.play
        If Language = "en" Then main_form.ToolStripButton1.Text = "Play"
        If Language = "it" Then main_form.ToolStripButton1.Text = "Riproduci"
        If Language = "fr" Then main_form.ToolStripButton1.Text = "Regarder"
        If Language = "es" Then main_form.ToolStripButton1.Text = "Reproducir"

        If UseTaskToolBar = True Then
            thumbButtonPlayPause.Enabled = False
            thumbButtonPlayPause.Icon = System.Drawing.Icon.FromHandle(My.Resources.play.GetHicon())
            thumbButtonPlayPause.Tooltip = main_form.ToolStripButton1.Text
        End If

        main_form.SalvaFotogrammaAttualeToolStripMenuItem.Enabled = False
        main_form.StampaFotogrammaToolStripMenuItem.Enabled = False
        main_form.ProprietàFileGIFToolStripMenuItem.Enabled = False

        main_form.ViewInFullScreenToolStripMenuItem.Enabled = False
        If main_form.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
            If Language = "en" Then main_form.ViewInFullScreenToolStripMenuItem.Text = "View in full screen mode"
            If Language = "it" Then main_form.ViewInFullScreenToolStripMenuItem.Text = "Visualizza a pieno schermo"
            If Language = "fr" Then main_form.ViewInFullScreenToolStripMenuItem.Text = "Visualiser en plein écran"
            If Language = "es" Then main_form.ViewInFullScreenToolStripMenuItem.Text = "Ver en pantalla completa"
            main_form.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            main_form.WindowState = Windows.Forms.FormWindowState.Normal
        End If

    End Sub

    ''' <summary>
    ''' Wheel down zooms out and wheel up zooms in. A delta of 0 does nothing.
    ''' </summary>
    Private Sub main_form_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        If gif Is Nothing Then Exit Sub
        If e.Delta < 0 Then Zoom_min_Click(Me, e)
        If e.Delta > 0 Then Zoom_plus_Click(Me, e)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        ' The timer's state decides the action, so the button works as a toggle between pause and
        ' play.
        If Timer1.Enabled = True Then
            Pausa()
        Else
            Play()
        End If

    End Sub


    Private Sub PictureBox1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        If gif Is Nothing Then Exit Sub

        ' Shows the open-hand cursor when the zoomed image is larger than the picture box in
        ' either direction. For example, a 300-pixel width at zoom 2 gives 600, which is more than
        ' a 500-pixel box.
        If CInt(gif.Width * Zoom) > PictureBox1.Width Or CInt(gif.Height * Zoom) > PictureBox1.Height Then

            Dim myIcon As System.Drawing.Icon = My.Resources.open_hand
            PictureBox1.Cursor = New System.Windows.Forms.Cursor(myIcon.Handle)

        Else
            PictureBox1.Cursor = Cursors.Arrow

        End If
    End Sub

    Private Sub PictureBox1_MouseEnter(sender As Object, e As System.EventArgs) Handles PictureBox1.MouseEnter
        If gif Is Nothing Then Exit Sub

        ' Same size test as on mouse-up, applied when the pointer enters the picture box.
        If CInt(gif.Width * Zoom) > PictureBox1.Width Or CInt(gif.Height * Zoom) > PictureBox1.Height Then

            Dim myIcon As System.Drawing.Icon = My.Resources.open_hand
            PictureBox1.Cursor = New System.Windows.Forms.Cursor(myIcon.Handle)

        Else
            PictureBox1.Cursor = Cursors.Arrow

        End If
    End Sub

    Private Sub StampaFotogrammaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaFotogrammaToolStripMenuItem.Click

        If gif Is Nothing Then Exit Sub
        ' The window title, which holds the file name, is used as the print job name.
        PrintDocument1.DocumentName = Me.Text
        ' Display the dialog. 
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Call the Print() method to print the document. 

            PrintDocument1.Print()
        End If

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Draws the image at its own pixel size from the graphics origin. Large images are not
        ' scaled to fit the page.
        e.Graphics.DrawImage(gif, 0, 0, gif.Width, gif.Height)
        ' Always a single page.
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Works as a one-shot timer: the first tick hides the zoom label and stops the timer.
    ''' </summary>
    Private Sub ZoomLabelTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomLabelTimer.Tick
        LabelZoom.Visible = False
        ZoomLabelTimer.Enabled = False
    End Sub

    Private Sub ToolStripButton4_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton4.ButtonClick
        ' A click on the main part of the split button opens its drop-down instead of running its
        ' own action.
        ToolStripButton4.ShowDropDown()
    End Sub

    Private Sub RiavvolgiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiavvolgiToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        ' Goes back to frame 0 without changing whether the timer is running.
        findex = 0
        ShowGif()
    End Sub

    Private Sub prev_frame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FotogrammaRecedenteToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        ' Stepping by hand stops playback, and the button and thumbnail are switched to the Play
        ' state to match.
        Timer1.Enabled = False
        ToolStripButton1.Image = My.Resources.play
        If Language = "en" Then ToolStripButton1.Text = "Play"
        If Language = "it" Then ToolStripButton1.Text = "Riproduci"
        If Language = "fr" Then ToolStripButton1.Text = "Regarder"
        If Language = "es" Then ToolStripButton1.Text = "Reproducir"

        If UseTaskToolBar = True Then
            thumbButtonPlayPause.Icon = System.Drawing.Icon.FromHandle(My.Resources.play.GetHicon())
            thumbButtonPlayPause.Tooltip = ToolStripButton1.Text
        End If

        ' Wraps backwards. For example, with fcount 10, frame 0 goes to 9.
        If findex = 0 Then findex = fcount - 1 Else findex -= 1
        ShowGif()
    End Sub

    Private Sub next_frame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FotogrammaSuccessivoToolStripMenuItem.Click
        If gif Is Nothing Then Exit Sub
        Timer1.Enabled = False
        ToolStripButton1.Image = My.Resources.play
        If Language = "en" Then ToolStripButton1.Text = "Play"
        If Language = "it" Then ToolStripButton1.Text = "Riproduci"
        If Language = "fr" Then ToolStripButton1.Text = "Regarder"
        If Language = "es" Then ToolStripButton1.Text = "Reproducir"

        If UseTaskToolBar = True Then
            thumbButtonPlayPause.Icon = System.Drawing.Icon.FromHandle(My.Resources.play.GetHicon())
            thumbButtonPlayPause.Tooltip = ToolStripButton1.Text
        End If

        ' Wraps forwards. For example, with fcount 10, frame 9 becomes 10 and is reset to 0.
        findex += 1
        If findex = fcount Then findex = 0
        ShowGif()
    End Sub

    Private Sub Next_file_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Next_file.Click
        ' Finds the open file in the folder list. From the last entry the next file wraps to entry
        ' 0.
        Dim currentFileIndex As Integer = OtherGIFFiles.FindStringExact(FileOpen)
        If currentFileIndex = OtherGIFFiles.Items.Count - 1 Then
            Dim FileToBeOpened As String = OtherGIFFiles.Items(0).ToString
            ' If the next file has been deleted, the code keeps stepping forward and wrapping
            ' until it finds an existing file. For example, with 5 entries, current index 4 and
            ' entry 0 missing, t = 2 gives index 4 + 2 - 5 = 1. In that case the folder is scanned
            ' again by passing False.
            If File.Exists(FileToBeOpened) = False Then
                Dim t As Integer = 1
                Do Until File.Exists(FileToBeOpened) = True
                    t = t + 1
                    If currentFileIndex + t > OtherGIFFiles.Items.Count - 1 Then
                        FileToBeOpened = OtherGIFFiles.Items(currentFileIndex + t - OtherGIFFiles.Items.Count).ToString
                    Else
                        FileToBeOpened = OtherGIFFiles.Items(currentFileIndex + t).ToString
                    End If
                Loop
                OpenGIF(FileToBeOpened, False)
            Else
                ' The next file exists, so the folder list is still valid and the rescan is
                ' skipped.
                OpenGIF(FileToBeOpened, True)
            End If
        Else
            ' Not at the end, so the following entry is tried first.
            Dim FileToBeOpened As String = OtherGIFFiles.Items(currentFileIndex + 1).ToString
            If File.Exists(FileToBeOpened) = False Then
                Dim t As Integer = 1
                Do Until File.Exists(FileToBeOpened) = True
                    t = t + 1
                    If currentFileIndex + t > OtherGIFFiles.Items.Count - 1 Then
                        FileToBeOpened = OtherGIFFiles.Items(currentFileIndex + t - OtherGIFFiles.Items.Count).ToString
                    Else
                        FileToBeOpened = OtherGIFFiles.Items(currentFileIndex + t).ToString
                    End If
                Loop
                OpenGIF(FileToBeOpened, False)
            Else
                OpenGIF(FileToBeOpened, True)
            End If
        End If
    End Sub

    Private Sub Prev_file_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Prev_file.Click
        ' Mirrors Next_file_Click in the other direction. From entry 0 it wraps to the last entry.
        Dim currentFileIndex As Integer = OtherGIFFiles.FindStringExact(FileOpen)
        If currentFileIndex = 0 Then
            Dim FileToBeOpened As String = OtherGIFFiles.Items(OtherGIFFiles.Items.Count - 1).ToString
            ' Deleted files are skipped backwards with wrap. For example, with 5 entries, current
            ' index 0 and entry 4 missing, t = 2 gives 5 + 0 - 2 = 3. The folder is then scanned
            ' again.
            If File.Exists(FileToBeOpened) = False Then
                Dim t As Integer = 1
                Do Until File.Exists(FileToBeOpened) = True
                    t = t + 1
                    If currentFileIndex - t < 0 Then
                        FileToBeOpened = OtherGIFFiles.Items(OtherGIFFiles.Items.Count + currentFileIndex - t).ToString
                    Else
                        FileToBeOpened = OtherGIFFiles.Items(currentFileIndex - t).ToString
                    End If
                Loop
                OpenGIF(FileToBeOpened, False)

            Else
                OpenGIF(FileToBeOpened, True)
            End If
        Else
            ' Not at the start, so the previous entry is tried first. If it exists, the current
            ' folder list is kept.
            Dim FileToBeOpened As String = OtherGIFFiles.Items(currentFileIndex - 1).ToString
            If File.Exists(FileToBeOpened) = False Then
                Dim t As Integer = 1
                Do Until File.Exists(FileToBeOpened) = True
                    t = t + 1
                    If currentFileIndex - t < 0 Then
                        FileToBeOpened = OtherGIFFiles.Items(OtherGIFFiles.Items.Count + currentFileIndex - t).ToString
                    Else
                        FileToBeOpened = OtherGIFFiles.Items(currentFileIndex - t).ToString
                    End If
                Loop
                OpenGIF(FileToBeOpened, False)

            Else
                OpenGIF(FileToBeOpened, True)
            End If
        End If
    End Sub
End Class
End Namespace
