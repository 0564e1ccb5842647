' Updates the main window's captions from LanguageManager string IDs, sends taskbar thumbnail
' buttons and duplicate menu items on to existing form handlers, and manages a playlist kept in
' four parallel collections: the Playlist_Names list box plus Playlist_Paths, Playlist_Sizes and
' Playlist_Dates. Every add, remove, move and sort changes all four in the same way, so one index
' names one file in each of them. PlayingIndex holds the entry of the open file and is moved by
' the reordering and delete code. Slideshow, full-screen and playlist-panel toggles keep their
' captions and icons in step with their state.
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Taskbar
Imports Microsoft.VisualBasic.FileIO

Namespace NordeRia
Partial Public Class main_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so it reaches controls through the form's default instance. Each toolbar button and
    ''' its menu twin read the same string ID, so the two always show the same text. For toggles
    ''' (playlist, hide toolbar, full screen, always on top) the ID is chosen from the current
    ''' state, so calling this again after a state change shows the matching label.
    ''' </summary>
    Public Shared Sub ChangeLanguage() 'Cambia le scritte

        'Toolbar buttons
        NordeRia.main_form.ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101)
        NordeRia.main_form.ToolStripButtonStop.Text = LanguageManager.GetLanguageString(102)
        NordeRia.main_form.ToolStripSplitButtonAnimOptions.Text = LanguageManager.GetLanguageString(103)
        NordeRia.main_form.AnimationOptionsToolStripMenuItem.Text = LanguageManager.GetLanguageString(103)
        NordeRia.main_form.ToolStripSplitButtonZoom.Text = LanguageManager.GetLanguageString(223)
        NordeRia.main_form.ToolStripMenuItemZoom.Text = LanguageManager.GetLanguageString(223)
        NordeRia.main_form.ToolStripButtonZoomMinus.Text = LanguageManager.GetLanguageString(104)
        NordeRia.main_form.ZoomMinusToolStripMenuItem.Text = LanguageManager.GetLanguageString(104)
        NordeRia.main_form.ToolStripButtonZoomPlus.Text = LanguageManager.GetLanguageString(105)
        NordeRia.main_form.ZoomPlusToolStripMenuItem.Text = LanguageManager.GetLanguageString(105)
        NordeRia.main_form.ToolStripButtonZoom100.Text = LanguageManager.GetLanguageString(106)
        NordeRia.main_form.Zoom100ToolStripMenuItem.Text = LanguageManager.GetLanguageString(106)
        NordeRia.main_form.FotogrammaSuccessivoToolStripMenuItem.Text = LanguageManager.GetLanguageString(107)
        NordeRia.main_form.NextFrameToolStripMenuItem.Text = LanguageManager.GetLanguageString(107)
        NordeRia.main_form.FotogrammaRecedenteToolStripMenuItem.Text = LanguageManager.GetLanguageString(108)
        NordeRia.main_form.PreviousFrameToolStripMenuItem.Text = LanguageManager.GetLanguageString(108)

        ' Same 193/192 pair as ToolStripButtonPlaylist_Click uses, so the label here agrees with
        ' the one set when the panel is toggled.
        If NordeRia.main_form.ToolStripButtonPlaylist.Checked Then
            NordeRia.main_form.ToolStripButtonPlaylist.Text = LanguageManager.GetLanguageString(193)
            NordeRia.main_form.ToolStripMenuItemPlaylist.Text = LanguageManager.GetLanguageString(193)
        Else
            NordeRia.main_form.ToolStripButtonPlaylist.Text = LanguageManager.GetLanguageString(192)
            NordeRia.main_form.ToolStripMenuItemPlaylist.Text = LanguageManager.GetLanguageString(192)
        End If
        NordeRia.main_form.RiavvolgiToolStripMenuItem.Text = LanguageManager.GetLanguageString(109)
        NordeRia.main_form.SlideshowToolStripMenuItem.Text = LanguageManager.GetLanguageString(141)
        NordeRia.main_form.SlideshowToolStripMenu.Text = LanguageManager.GetLanguageString(141)
        NordeRia.main_form.RewindAnimationToolStripMenuItem.Text = LanguageManager.GetLanguageString(109)
        NordeRia.main_form.AvantiVeloceToolStripMenuItem.Text = LanguageManager.GetLanguageString(110)
        NordeRia.main_form.IncreaseSpeedToolStripMenuItem.Text = LanguageManager.GetLanguageString(110)
        NordeRia.main_form.IndietroVeloceToolStripMenuItem.Text = LanguageManager.GetLanguageString(111)
        NordeRia.main_form.ReduceSpeedToolStripMenuItem.Text = LanguageManager.GetLanguageString(111)
        NordeRia.main_form.ToolStripButtonZoomFit.Text = LanguageManager.GetLanguageString(112)
        NordeRia.main_form.FitToWindowToolStripMenuItem.Text = LanguageManager.GetLanguageString(112)
        NordeRia.main_form.ToolStripButtonPrev_file.Text = LanguageManager.GetLanguageString(113)
        NordeRia.main_form.ToolStripButtonNext_file.Text = LanguageManager.GetLanguageString(114)
        ' Thumbnail tooltips are set only when UseTaskToolBar is on. The previous and next taskbar
        ' buttons reuse the toolbar's 113 and 114 strings.
        If UseTaskToolBar Then
            thumbButtonNext.Tooltip = LanguageManager.GetLanguageString(114)
            thumbButtonPrev.Tooltip = LanguageManager.GetLanguageString(113)
        End If

        'Menu
        NordeRia.main_form.ToolStripButtonOpen.Text = LanguageManager.GetLanguageString(116)
        NordeRia.main_form.OpenToolStripMenuItem.Text = LanguageManager.GetLanguageString(116)
        NordeRia.main_form.CloseToolStripMenuItem.Text = LanguageManager.GetLanguageString(117)
        ' HideToolbar picks 118 over 119 for both the main menu item and its context-menu copy.
        If HideToolbar Then
            NordeRia.main_form.ToolStripMenuItemHidetoolbarContext.Text = LanguageManager.GetLanguageString(118)
            NordeRia.main_form.ToolStripMenuItemHidetoolbar.Text = LanguageManager.GetLanguageString(118)
        Else
            NordeRia.main_form.ToolStripMenuItemHidetoolbarContext.Text = LanguageManager.GetLanguageString(119)
            NordeRia.main_form.ToolStripMenuItemHidetoolbar.Text = LanguageManager.GetLanguageString(119)
        End If
        NordeRia.main_form.ExitToolStripMenuItem.Text = LanguageManager.GetLanguageString(120)
        NordeRia.main_form.ToolStripSplitButtonTools.Text = LanguageManager.GetLanguageString(121)
        ' A borderless window is taken as full-screen mode. SlideshowToolStripMenuItem_Click tests
        ' the same None and Sizable border styles.
        If NordeRia.main_form.FormBorderStyle = FormBorderStyle.None Then
            NordeRia.main_form.ViewInFullScreenToolStripMenuItem.Text = LanguageManager.GetLanguageString(122)
            NordeRia.main_form.ViewInFullScreenModeToolStripMenuItem.Text = LanguageManager.GetLanguageString(122)
        Else
            NordeRia.main_form.ViewInFullScreenToolStripMenuItem.Text = LanguageManager.GetLanguageString(123)
            NordeRia.main_form.ViewInFullScreenModeToolStripMenuItem.Text = LanguageManager.GetLanguageString(123)
        End If

        ' TopMost False shows string 124 and True shows 125, on both the toolbar item and the menu
        ' item.
        If NordeRia.main_form.TopMost = False Then
            NordeRia.main_form.ToolStriptopmost.Text = LanguageManager.GetLanguageString(124)
            NordeRia.main_form.WindowAlwaysOnTopToolStripMenuItem.Text = LanguageManager.GetLanguageString(124)
        Else
            NordeRia.main_form.ToolStriptopmost.Text = LanguageManager.GetLanguageString(125)
            NordeRia.main_form.WindowAlwaysOnTopToolStripMenuItem.Text = LanguageManager.GetLanguageString(125)
        End If
        NordeRia.main_form.SalvaFotogrammaAttualeToolStripMenuItem.Text = LanguageManager.GetLanguageString(126)
        NordeRia.main_form.SaveCurrentFrameToolStripMenuItem.Text = LanguageManager.GetLanguageString(127)
        NordeRia.main_form.SaveAllFramesToolStripMenuItem.Text = LanguageManager.GetLanguageString(128)
        NordeRia.main_form.StampaFotogrammaToolStripMenuItem.Text = LanguageManager.GetLanguageString(129)
        NordeRia.main_form.ProprietàFileGIFToolStripMenuItem.Text = LanguageManager.GetLanguageString(130)

        ' The delete item and its context-menu copy share string 224, and the info item shares 130
        ' with the GIF properties item.
        NordeRia.main_form.ToolStripMenuItemDelete.Text = LanguageManager.GetLanguageString(224)
        NordeRia.main_form.ToolStripMenuItemDeleteContext.Text = LanguageManager.GetLanguageString(224)
        NordeRia.main_form.ToolStripMenuItemInfo.Text = LanguageManager.GetLanguageString(130)
        NordeRia.main_form.BackgroundColorToolStripMenuItem.Text = LanguageManager.GetLanguageString(131)
        NordeRia.main_form.ChangeBackgroundColorToolStripMenuItem.Text = LanguageManager.GetLanguageString(131)
        NordeRia.main_form.CercaAggiornamentiOnlineToolStripMenuItem.Text = LanguageManager.GetLanguageString(132)
        NordeRia.main_form.ImpostazioniToolStripMenuItem.Text = LanguageManager.GetLanguageString(133)
        NordeRia.main_form.InformazioniSuToolStripMenuItem.Text = LanguageManager.GetLanguageString(134)
        NordeRia.main_form.LabelMain.Text = LanguageManager.GetLanguageString(150)
        NordeRia.main_form.LabelUpdates.Text = LanguageManager.GetLanguageString(151)

        'Playlist controls
        NordeRia.main_form.ToolStripButtonAdd.Text = LanguageManager.GetLanguageString(244)
        ' Captions for the playlist panel's own buttons and sort menu, IDs 244 to 253 in order.
        NordeRia.main_form.ToolStripButtonRemove.Text = LanguageManager.GetLanguageString(245)
        NordeRia.main_form.ToolStripButtonMoveUp.Text = LanguageManager.GetLanguageString(246)
        NordeRia.main_form.ToolStripButtonMoveDown.Text = LanguageManager.GetLanguageString(247)
        NordeRia.main_form.ToolStripSplitButtonOrder.Text = LanguageManager.GetLanguageString(248)
        NordeRia.main_form.AlphanumericToolStripMenuItem.Text = LanguageManager.GetLanguageString(249)
        NordeRia.main_form.SizeToolStripMenuItem.Text = LanguageManager.GetLanguageString(250)
        NordeRia.main_form.DateToolStripMenuItem.Text = LanguageManager.GetLanguageString(251)
        NordeRia.main_form.RandomToolStripMenuItem.Text = LanguageManager.GetLanguageString(252)
        NordeRia.main_form.InvertToolStripMenuItem.Text = LanguageManager.GetLanguageString(253)

    End Sub

    ''' <summary>
    ''' Handlers for the taskbar thumbnail buttons. Each calls the matching toolbar handler on the
    ''' default form instance and passes the form as sender, so a thumbnail click acts like the
    ''' toolbar click.
    ''' </summary>
    Public Shared Sub thumbButtonPlayPause_Click(sender As Object, e As ThumbnailButtonClickedEventArgs)
        My.Forms.main_form.ToolStripButtonPlayPause_Click(My.Forms.main_form, e)
    End Sub

    Public Shared Sub thumbButtonPrev_Click(sender As Object, e As ThumbnailButtonClickedEventArgs)
        My.Forms.main_form.Prev_file_Click(My.Forms.main_form, e)
    End Sub

    Public Shared Sub thumbButtonNext_Click(sender As Object, e As ThumbnailButtonClickedEventArgs)
        My.Forms.main_form.Next_file_Click(My.Forms.main_form, e)
    End Sub

    ''' <summary>
    ''' The info menu item reuses the GIF properties handler.
    ''' </summary>
    Private Sub ToolStripMenuItemInfo_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemInfo.Click
        ProprietàFileGIFToolStripMenuItem_Click(Me, e)
    End Sub

    ''' <summary>
    ''' Sends the open file to the recycle bin through the system dialogs, then drops its entry,
    ''' found at PlayingIndex, from all four playlist lists. It expects PlayingIndex to hold the
    ''' open file's entry. It then opens the entry that now sits at that position.
    ''' </summary>
    Private Sub ToolStripMenuItemDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemDelete.Click
        Dim removeEntry As Boolean = True

        If File.Exists(FileOpen) Then
            Try
                My.Computer.FileSystem.DeleteFile(FileOpen, UIOption.AllDialogs, RecycleOption.SendToRecycleBin)
            Catch ex As Exception
                ' With UIOption.AllDialogs the user can cancel the recycle-bin prompt, which
                ' raises an exception here; the entry then stays in the playlist. A file that is
                ' already gone leaves removeEntry True, so only its entry is dropped.
                removeEntry = False
            End Try
        End If

        If removeEntry = True Then
            Playlist_Names.Items.RemoveAt(PlayingIndex)
            Playlist_Paths.RemoveAt(PlayingIndex)
            Playlist_Sizes.RemoveAt(PlayingIndex)
            Playlist_Dates.RemoveAt(PlayingIndex)
            Playlist_buttons()
            ' If the deleted entry was last, PlayingIndex now equals the count and steps back one.
            ' Example: three entries with index 2 deleted leave a count of 2, so index 1 is
            ' opened. An empty playlist, or a missing file at the new index, closes the view
            ' instead.
            If Playlist_Names.Items.Count > 0 Then
                If PlayingIndex = Playlist_Names.Items.Count Then
                    PlayingIndex -= 1
                End If

                If File.Exists(Playlist_Paths(PlayingIndex)) Then
                    OpenGIF(Playlist_Paths(PlayingIndex), True)
                Else
                    CloseToolStripMenuItem_Click(Me, e)
                End If
            Else
                CloseToolStripMenuItem_Click(Me, e)
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItemDeleteContext_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemDeleteContext.Click
        ToolStripMenuItemDelete_Click(Me, e)
    End Sub

    ''' <summary>
    ''' One-shot timer: it refreshes the captions once, then turns itself off until it is enabled
    ''' again.
    ''' </summary>
    Private Sub Timer_language_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_language.Tick
        ChangeLanguage()
        Timer_language.Enabled = False
    End Sub

    ''' <summary>
    ''' Toggles the slideshow. Stopping restores the plain icon and leaves full screen if the
    ''' slideshow had entered it. Starting with nothing open first loads the selected playlist
    ''' entry, or the first one, and then enters full screen when Slideshow_fullscreen is set.
    ''' ViewInFullScreenToolStripMenuItem_Click acts as a toggle, so the border-style checks stop it
    ''' from running in the wrong state.
    ''' </summary>
    Private Sub SlideshowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlideshowToolStripMenuItem.Click
        If Slideshow Then

            SlideshowToolStripMenuItem.Image = My.Resources.slideshow
            SlideshowToolStripMenu.Image = My.Resources.slideshow
            Slideshow = False

            If Slideshow_fullscreen And FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                ViewInFullScreenToolStripMenuItem_Click(Me, e)
            End If
        Else
            If gif Is Nothing Then
                If Playlist_Names.Items.Count > 0 Then
                    Dim index As Integer = 0

                    ' With no selection, SelectedIndex is -1, so the slideshow starts from entry
                    ' 0.
                    If Playlist_Names.SelectedIndex > -1 Then
                        index = Playlist_Names.SelectedIndex
                    End If

                    If File.Exists(Playlist_Paths(index)) Then
                        OpenGIF(Playlist_Paths(index), True)
                    End If
                End If
            End If

            SlideshowToolStripMenuItem.Image = My.Resources.slideshow_active
            SlideshowToolStripMenu.Image = My.Resources.slideshow_active
            Slideshow = True

            If Slideshow_fullscreen And FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
                ViewInFullScreenToolStripMenuItem_Click(Me, e)
            End If
        End If
        ' Slideshow_repeated goes back to 0 on every toggle, whether starting or stopping.
        Slideshow_repeated = 0
    End Sub

    Private Sub SlideshowToolStripMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlideshowToolStripMenu.Click
        SlideshowToolStripMenuItem_Click(Me, e)
    End Sub

    ''' <summary>
    ''' Clicking the main part of a split button opens its drop-down, so it behaves like the arrow.
    ''' </summary>
    Private Sub ToolStripSplitButtonZoom_ButtonClick(sender As System.Object, e As System.EventArgs) Handles ToolStripSplitButtonZoom.ButtonClick
        ToolStripSplitButtonZoom.ShowDropDown()
    End Sub

    ''' <summary>
    ''' Reads Checked after the click to show or hide the panel. Hiding also clears the list
    ''' selection.
    ''' </summary>
    Private Sub ToolStripButtonPlaylist_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonPlaylist.Click
        If ToolStripButtonPlaylist.Checked Then
            Playlist_Panel.Visible = True
            ToolStripButtonPlaylist.Text = LanguageManager.GetLanguageString(193)
            ToolStripMenuItemPlaylist.Text = LanguageManager.GetLanguageString(193)
        Else
            Playlist_Panel.Visible = False
            Playlist_Names.SelectedIndex = -1
            ToolStripButtonPlaylist.Text = LanguageManager.GetLanguageString(192)
            ToolStripMenuItemPlaylist.Text = LanguageManager.GetLanguageString(192)
        End If
    End Sub

    ''' <summary>
    ''' e.X is measured from the grip, so moving Left by e.X and shrinking Width by the same amount
    ''' keeps the right edge fixed. Example: Left 500, Width 200 and e.X -30 give Left 470 and Width
    ''' 230. The move is accepted only while the new left edge stays between 0 and PictureBox1.Width
    ''' - 160. The resulting width is kept in Playlist_width.
    ''' </summary>
    Private Sub Playlist_Grip_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Playlist_Grip.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim i As Integer = Playlist_Panel.Left
            Dim w As Integer = Playlist_Panel.Width

            If i + e.X <= (PictureBox1.Width - 160) AndAlso i + e.X >= 0 Then
                Playlist_Panel.Left = i + e.X
                Playlist_Panel.Width = w - e.X
                Playlist_width = Playlist_Panel.Width
            End If
        End If
    End Sub

    ''' <summary>
    ''' A dropped folder adds the *.gif files directly inside it, because GetFiles with a pattern
    ''' does not search subfolders. A dropped file is added only when its extension is ".gif" in any
    ''' case. Playlist_buttons runs once after all items are added.
    ''' </summary>
    Private Sub Playlist_Names_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Playlist_Names.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then

            For Each FilePath As String In CType(e.Data.GetData(DataFormats.FileDrop), String())
                If (File.GetAttributes(FilePath) And FileAttributes.Directory) = FileAttributes.Directory Then
                    Dim di As DirectoryInfo = New DirectoryInfo(FilePath)
                    For Each fi As FileInfo In di.GetFiles("*.gif")
                        Playlist_add(fi.FullName)
                    Next
                Else
                    Dim ext As String = Path.GetExtension(FilePath)
                    If String.Equals(ext, ".gif", StringComparison.OrdinalIgnoreCase) Then
                        Playlist_add(FilePath)
                    End If
                End If
            Next

            Playlist_buttons()
        End If
    End Sub

    Private Sub Playlist_Names_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Playlist_Names.DragEnter
        ' Effect starts as None and becomes Copy only if at least one dropped path is a folder or
        ' a ".gif" file, in any case.
        e.Effect = DragDropEffects.None

        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            Dim FilePath As String() = e.Data.GetData(DataFormats.FileDrop)
            ' Several paths are tested one by one. A single path gets the same test on its only
            ' element.
            If FilePath.Length > 1 Then
                For Each droppedPath As String In FilePath
                    If (File.GetAttributes(droppedPath) And FileAttributes.Directory) = FileAttributes.Directory Then
                        e.Effect = DragDropEffects.Copy
                    Else
                        Dim ext As String = Path.GetExtension(droppedPath)
                        If String.Equals(ext, ".gif", StringComparison.OrdinalIgnoreCase) Then
                            e.Effect = DragDropEffects.Copy
                        End If
                    End If
                Next
            Else
                If (File.GetAttributes(FilePath(0)) And FileAttributes.Directory) = FileAttributes.Directory Then
                    e.Effect = DragDropEffects.Copy
                Else
                    Dim ext As String = Path.GetExtension(FilePath(0))
                    If String.Equals(ext, ".gif", StringComparison.OrdinalIgnoreCase) Then
                        e.Effect = DragDropEffects.Copy
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Appends to all four lists together, keeping their indexes aligned, but only when the file
    ''' exists and Playlist_CheckFile(FilePath, True) returns False. The name is the file name
    ''' without extension and the date is the last write time. The size value is the byte length
    ''' divided by 1000, so 153600 bytes gives 153.6. Because And does not short-circuit,
    ''' Playlist_CheckFile is evaluated even when the file is missing.
    ''' </summary>
    Public Sub Playlist_add(FilePath As String)
        If File.Exists(FilePath) And Playlist_CheckFile(FilePath, True) = False Then
            Playlist_Names.Items.Add(Path.GetFileNameWithoutExtension(FilePath))
            Playlist_Paths.Add(FilePath)
            Playlist_Dates.Add(File.GetLastWriteTime(FilePath))
            Playlist_Sizes.Add(New FileInfo(FilePath).Length / 1000)
        End If
    End Sub

    ''' <summary>
    ''' Removes one entry from all four lists, then selects the entry that moved into its place, or
    ''' the previous one if the removed entry was last. Example: removing index 2 of 3 selects 1.
    ''' Removing the only entry sets SelectedIndex to -1.
    ''' </summary>
    Public Sub Playlist_remove(index As Integer)
        Playlist_Names.Items.RemoveAt(index)
        Playlist_Paths.RemoveAt(index)
        Playlist_Sizes.RemoveAt(index)
        Playlist_Dates.RemoveAt(index)

        If Playlist_Names.Items.Count - 1 >= index Then
            Playlist_Names.SelectedIndex = index
        Else
            Playlist_Names.SelectedIndex = index - 1
        End If

        ' An open GIF is closed when Playlist_CheckFile(FileOpen, True) returns False after the
        ' removal. Otherwise the open file is checked again with False.
        If gif IsNot Nothing And Playlist_CheckFile(FileOpen, True) = False Then
            CloseToolStripMenuItem_Click(Me, Nothing)
        Else
            Playlist_CheckFile(FileOpen, False)
        End If
    End Sub

    ''' <summary>
    ''' Empties all four lists together. PlayingIndex -1 means no entry is playing.
    ''' </summary>
    Public Sub Playlist_clear()
        Playlist_Names.Items.Clear()
        Playlist_Paths.Clear()
        Playlist_Sizes.Clear()
        Playlist_Dates.Clear()
        PlayingIndex = -1
    End Sub

    Private Sub ToolStripButtonRemove_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonRemove.Click
        ' Removing needs a selected entry. SelectedIndex -1 would fail in RemoveAt.
        If Playlist_Names.Items.Count >= 1 And Playlist_Names.SelectedIndex > -1 Then
            Playlist_remove(Playlist_Names.SelectedIndex)
            Playlist_buttons()
        End If
    End Sub

    Private Sub ToolStripSplitButtonOrder_ButtonClick(sender As System.Object, e As System.EventArgs) Handles ToolStripSplitButtonOrder.ButtonClick
        ToolStripSplitButtonOrder.ShowDropDown()
    End Sub

    ''' <summary>
    ''' Swaps the selected entry with the one above it by removing and reinserting at index - 1 in
    ''' each of the four lists. Index 0 is skipped because it has nothing above it.
    ''' </summary>
    Private Sub ToolStripButtonMoveUp_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonMoveUp.Click
        If Playlist_Names.Items.Count > 1 And Playlist_Names.SelectedIndex > -1 Then
            Dim index As Integer = Playlist_Names.SelectedIndex

            If index > 0 Then
                Dim s1 As String

                ' s1 is reused as the temporary holder for each list in turn.
                s1 = Playlist_Names.Items(index).ToString
                Playlist_Names.Items.RemoveAt(index)
                Playlist_Names.Items.Insert(index - 1, s1)

                s1 = Playlist_Paths(index)
                Playlist_Paths.RemoveAt(index)
                Playlist_Paths.Insert(index - 1, s1)

                s1 = Playlist_Sizes(index).ToString
                Playlist_Sizes.RemoveAt(index)
                Playlist_Sizes.Insert(index - 1, s1)

                s1 = Playlist_Dates(index).ToString
                Playlist_Dates.RemoveAt(index)
                Playlist_Dates.Insert(index - 1, s1)

                ' Focuses the list so the moved entry shows as selected at its new position.
                Playlist_Names.Select()
                Playlist_Names.SelectedIndex = index - 1

                ' PlayingIndex follows the playing item, whether it is the one moved or the one
                ' it swaps places with.
                If index = PlayingIndex Then
                    PlayingIndex -= 1
                ElseIf index - 1 = PlayingIndex Then
                    PlayingIndex += 1
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Mirrors the move-up handler by reinserting at index + 1. The last entry is skipped because
    ''' index must stay below Count - 1.
    ''' </summary>
    Private Sub ToolStripButtonMoveDown_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonMoveDown.Click
        If Playlist_Names.Items.Count > 1 And Playlist_Names.SelectedIndex > -1 Then
            Dim index As Integer = Playlist_Names.SelectedIndex

            If index < Playlist_Names.Items.Count - 1 Then
                Dim s1 As String

                s1 = Playlist_Names.Items(index).ToString
                Playlist_Names.Items.RemoveAt(index)
                Playlist_Names.Items.Insert(index + 1, s1)

                s1 = Playlist_Paths(index)
                Playlist_Paths.RemoveAt(index)
                Playlist_Paths.Insert(index + 1, s1)

                s1 = Playlist_Sizes(index).ToString
                Playlist_Sizes.RemoveAt(index)
                Playlist_Sizes.Insert(index + 1, s1)

                s1 = Playlist_Dates(index).ToString
                Playlist_Dates.RemoveAt(index)
                Playlist_Dates.Insert(index + 1, s1)

                Playlist_Names.Select()
                Playlist_Names.SelectedIndex = index + 1

                ' PlayingIndex follows the playing item, whether it is the one moved or the one
                ' it swaps places with.
                If index = PlayingIndex Then
                    PlayingIndex += 1
                ElseIf index + 1 = PlayingIndex Then
                    PlayingIndex -= 1
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Multiselect lets several GIFs be added at once. Clearing FileName keeps an earlier choice
    ''' out of the dialog, and the filter lists only *.gif. Any result other than Cancel adds the
    ''' chosen files.
    ''' </summary>
    Private Sub ToolStripButtonAdd_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAdd.Click
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = LanguageManager.GetLanguageString(116) + " " + LanguageManager.GetLanguageString(177)
        OpenFileDialog1.Filter = LanguageManager.GetLanguageString(177) + " (*.gif)|*.gif"
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            For Each g As String In OpenFileDialog1.FileNames
                Playlist_add(g)
            Next

            ' With exactly one entry, that entry is selected. With more entries, an open GIF is
            ' checked against the playlist again with False, and otherwise the first entry is
            ' selected.
            If Playlist_Names.Items.Count = 1 Then
                Playlist_Names.SelectedIndex = 0
            Else
                If gif IsNot Nothing Then
                    Playlist_CheckFile(FileOpen, False)
                Else
                    Playlist_Names.SelectedIndex = 0
                End If
            End If
            Playlist_buttons()
        End If
    End Sub

    ''' <summary>
    ''' The sort menu maps to Playlist_Sort codes: 1 alphanumeric, 2 random, 3 size and 4 date.
    ''' </summary>
    Private Sub AlphanumericToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AlphanumericToolStripMenuItem.Click
        Playlist_Sort(1)
    End Sub

    Private Sub RandomToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RandomToolStripMenuItem.Click
        Playlist_Sort(2)
    End Sub

    Private Sub SizeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SizeToolStripMenuItem.Click
        Playlist_Sort(3)
    End Sub

    Private Sub DateToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DateToolStripMenuItem.Click
        Playlist_Sort(4)
    End Sub

    ''' <summary>
    ''' Copies each entry's four fields into one tuple so they move together, reorders the tuples,
    ''' then rebuilds the four lists from them. Any code other than 1 to 4 rebuilds them in the same
    ''' order.
    ''' </summary>
    Private Sub Playlist_Sort(ListToSort As Integer)
        Dim playlistitems As New List(Of Tuple(Of String, String, Integer, DateTime))
        Dim MaxIndex As Integer = Playlist_Names.Items.Count - 1

        For i As Integer = 0 To MaxIndex
            playlistitems.Add(New Tuple(Of String, String, Integer, DateTime)(Playlist_Names.Items(i).ToString, Playlist_Paths(i), Playlist_Sizes(i), Playlist_Dates(i)))
        Next

        Select Case ListToSort
            Case 1
                ' String.CompareTo compares by the current culture, and List.Sort is not stable,
                ' so entries that compare equal may swap.
                playlistitems.Sort(Function(x, y) x.Item1.CompareTo(y.Item1))
            Case 2
                ' Fisher-Yates shuffle: n runs from Count - 1 down to 1, and Random.Next(n + 1)
                ' picks k from 0 to n inclusive. With three entries, n = 2 picks from {0, 1, 2},
                ' then n = 1 picks from {0, 1}.
                Dim n As Integer = playlistitems.Count
                While n > 1
                    n -= 1
                    Dim k As Integer = rng.Next(n + 1)
                    ' The item at k is kept before playlistitems(k) is overwritten, so the swap
                    ' does not lose it.
                    Dim value As Tuple(Of String, String, Integer, DateTime) = playlistitems(k)
                    playlistitems(k) = playlistitems(n)
                    playlistitems(n) = value
                End While
            Case 3
                ' Cases 3 and 4 sort in ascending order, smallest size first and oldest date
                ' first.
                playlistitems.Sort(Function(x, y) x.Item3.CompareTo(y.Item3))
            Case 4
                playlistitems.Sort(Function(x, y) x.Item4.CompareTo(y.Item4))
        End Select

        Playlist_Names.Items.Clear()
        Playlist_Paths.Clear()
        Playlist_Sizes.Clear()
        Playlist_Dates.Clear()
        ' BeginUpdate holds back list box repainting while every entry is added again, and
        ' EndUpdate repaints once.
        Playlist_Names.BeginUpdate()

        For i As Integer = 0 To MaxIndex
            Playlist_Names.Items.Add(playlistitems(i).Item1)
            Playlist_Paths.Add(playlistitems(i).Item2)
            Playlist_Sizes.Add(playlistitems(i).Item3)
            Playlist_Dates.Add(playlistitems(i).Item4)
        Next

        Playlist_Names.EndUpdate()
        ' Once the new order is in place, the open file is checked against the playlist again with
        ' False, as the add handler does.
        Playlist_CheckFile(FileOpen, False)
    End Sub

    ''' <summary>
    ''' AndAlso stops evaluation before Playlist_Paths is indexed with -1 when nothing is selected.
    ''' A missing file is ignored rather than opened.
    ''' </summary>
    Private Sub Playlist_Names_DoubleClick(sender As Object, e As System.EventArgs) Handles Playlist_Names.DoubleClick
        If Playlist_Names.Items.Count > 0 AndAlso Playlist_Names.SelectedIndex > -1 AndAlso File.Exists(Playlist_Paths(Playlist_Names.SelectedIndex)) Then
            OpenGIF(Playlist_Paths(Playlist_Names.SelectedIndex), True)
        End If
    End Sub

End Class
End Namespace
