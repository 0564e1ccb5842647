' Runs the main form's playlist panel: a list box of file names kept in step with parallel path,
' size and date lists, plus the toolbar, menu and taskbar buttons that act on it. Playlist_buttons
' enables controls from the item count and from whether gif is set. Reversing the order reverses
' every parallel list together, so one index means the same file in each. Playlist_CheckFile maps
' a path to PlayingIndex, which the owner-draw handler reads to highlight the playing row. Key and
' wheel input on the list are swallowed, and the wheel is passed on to the form.
Imports Microsoft.WindowsAPICodePack.Taskbar

Namespace NordeRia
Partial Public Class main_form
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub Playlist_buttons()
        ' Two or more items enable slideshow, removal and reordering. Previous and next file
        ' buttons also need gif to be set. Taskbar thumbnail buttons are changed only when
        ' UseTaskToolBar is true.
        If Playlist_Names.Items.Count > 1 Then
            SlideshowToolStripMenuItem.Enabled = True
            SlideshowToolStripMenu.Enabled = True
            ToolStripButtonRemove.Enabled = True
            ToolStripButtonMoveUp.Enabled = True
            ToolStripButtonMoveDown.Enabled = True
            ToolStripSplitButtonOrder.Enabled = True
            If gif IsNot Nothing Then
                ToolStripButtonPrev_file.Enabled = True
                ToolStripButtonNext_file.Enabled = True

                If UseTaskToolBar = True Then
                    thumbButtonNext.Enabled = True
                    thumbButtonPrev.Enabled = True
                End If

            Else
                ToolStripButtonNext_file.Enabled = False
                ToolStripButtonPrev_file.Enabled = False

                If UseTaskToolBar = True Then
                    thumbButtonNext.Enabled = False
                    thumbButtonPrev.Enabled = False
                End If

            End If
        Else
            SlideshowToolStripMenuItem.Enabled = False
            SlideshowToolStripMenu.Enabled = False

            ' With exactly one item only removal stays enabled; with zero items every playlist
            ' control is disabled.
            If Playlist_Names.Items.Count = 1 Then
                ToolStripButtonRemove.Enabled = True
            Else
                ToolStripButtonRemove.Enabled = False
            End If

            ToolStripButtonPrev_file.Enabled = False
            ToolStripButtonNext_file.Enabled = False
            ToolStripButtonMoveUp.Enabled = False
            ToolStripButtonMoveDown.Enabled = False
            ToolStripSplitButtonOrder.Enabled = False

            If UseTaskToolBar = True Then
                thumbButtonNext.Enabled = False
                thumbButtonPrev.Enabled = False
            End If


        End If
    End Sub

    Private Sub InvertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvertToolStripMenuItem.Click

        ' An upper bound of Count - 1 gives exactly Count slots, for example 3 items give indices
        ' 0 to 2.
        Dim inv_str(Playlist_Names.Items.Count - 1) As String
        Playlist_Names.Items.CopyTo(inv_str, 0)
        Array.Reverse(inv_str)

        Playlist_Names.Items.Clear()
        Playlist_Names.Items.AddRange(inv_str)

        ' Paths, sizes and dates are reversed in the same step so they stay index-aligned with the
        ' names; leaving one out would pair names with the wrong file data.
        Playlist_Paths.Reverse()

        Playlist_Sizes.Reverse()

        Playlist_Dates.Reverse()

        ' Reversal moves the playing file to a new position, so PlayingIndex is recomputed from
        ' FileOpen instead of keeping the old row.
        If gif IsNot Nothing Then
            Playlist_CheckFile(FileOpen, False)
        Else
            Playlist_Names.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns whether FilePath is in Playlist_Paths. When CheckOnlyIfExist is False it also stores
    ''' the position in PlayingIndex (-1 if absent) and repaints the list. For example, paths a, b,
    ''' c and FilePath b give PlayingIndex 1 and True.
    ''' </summary>
    Private Function Playlist_CheckFile(ByVal FilePath As String, ByVal CheckOnlyIfExist As Boolean) As Boolean
        Dim index As Integer = Playlist_Paths.IndexOf(FilePath)

        If index = -1 Then
            If CheckOnlyIfExist = False Then
                PlayingIndex = -1
                Playlist_Names.Invalidate()
            End If
            Return False
        Else

            If CheckOnlyIfExist = False Then
                PlayingIndex = index
                Playlist_Names.Invalidate()
            End If
            Return True
        End If

    End Function

    Private Sub Playlist_Names_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Playlist_Names.KeyDown
        ' Marking every key as handled stops the list box from moving its selection by keyboard.
        e.Handled = True
    End Sub

    Private Sub Playlist_Names_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Playlist_Names.MouseWheel
        ' The wheel event arrives as HandledMouseEventArgs. Setting Handled keeps the list from
        ' scrolling itself, so only the form's wheel handler acts.
        Dim he As HandledMouseEventArgs = DirectCast(e, HandledMouseEventArgs)
        he.Handled = True
        main_form_MouseWheel(sender, e)
    End Sub

    Private Sub Playlist_Names_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles Playlist_Names.DrawItem
        ' An index of -1 means there is no item to draw, and nothing is painted.
        If e.Index > -1 Then
            e.DrawBackground()
            ' There are four styles. Selected and playing rows get deep sky blue with white text.
            ' Selected rows get light sky blue. Playing rows get alice blue with deep sky blue
            ' text. Other rows get black text.
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                If e.Index = PlayingIndex Then
                    e.Graphics.FillRectangle(Brushes.DeepSkyBlue, e.Bounds)
                    e.Graphics.DrawString(sender.Items(e.Index).ToString, e.Font, Brushes.White, e.Bounds, StringFormat.GenericDefault)
                Else
                    e.Graphics.FillRectangle(Brushes.LightSkyBlue, e.Bounds)
                    e.Graphics.DrawString(sender.Items(e.Index).ToString, e.Font, Brushes.White, e.Bounds, StringFormat.GenericDefault)
                End If
            Else
                If e.Index = PlayingIndex Then
                    e.Graphics.FillRectangle(Brushes.AliceBlue, e.Bounds)
                    e.Graphics.DrawString(sender.Items(e.Index).ToString, e.Font, Brushes.DeepSkyBlue, e.Bounds, StringFormat.GenericDefault)
                Else
                    e.Graphics.DrawString(sender.Items(e.Index).ToString, e.Font, Brushes.Black, e.Bounds, StringFormat.GenericDefault)
                End If
            End If
            e.DrawFocusRectangle()
        End If
    End Sub

    Private Sub ToolStripMenuItemPlaylist_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemPlaylist.Click
        ' The button's Checked state decides the direction of the toggle for both the button and
        ' the menu item. Hiding the panel also clears the list selection.
        If ToolStripButtonPlaylist.Checked = False Then
            ToolStripButtonPlaylist.Checked = True

            Playlist_Panel.Visible = True

            ToolStripButtonPlaylist.Text = LanguageManager.GetLanguageString(193)
            ToolStripMenuItemPlaylist.Text = LanguageManager.GetLanguageString(193)
        Else
            ToolStripButtonPlaylist.Checked = False

            Playlist_Panel.Visible = False
            Playlist_Names.SelectedIndex = -1

            ToolStripButtonPlaylist.Text = LanguageManager.GetLanguageString(192)
            ToolStripMenuItemPlaylist.Text = LanguageManager.GetLanguageString(192)
        End If
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose runs even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
