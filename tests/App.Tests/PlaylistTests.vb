''' <summary>
''' Checks the playlist panel and its four parallel lists of names, paths, sizes and dates.
''' AssertInStep reads the private lists and requires each row to describe one file and PlayingIndex
''' to point at the open file; the editing tests call it after each change. The tests cover showing
''' and resizing the panel, filling it on open, adding, removing, moving, sorting, dropping files
''' and folders, stepping past missing files, and the slideshow.
''' </summary>
Public Class PlaylistTests
    Private Shared Function Names(ByVal f As main_form) As String()
        Return f.Playlist_Names.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
    End Function

    ''' <summary>Names, paths, sizes and dates must describe the same files, row by row.</summary>
    Private Shared Sub AssertInStep(ByVal f As main_form)
        Dim paths = DirectCast(Ui.Field(f, "Playlist_Paths"), List(Of String))
        Dim sizes = DirectCast(Ui.Field(f, "Playlist_Sizes"), List(Of Integer))
        Dim dates = DirectCast(Ui.Field(f, "Playlist_Dates"), List(Of String))
        ' Rows whose file has been deleted are checked by name only, since their size and date can
        ' no longer be read.
        For i As Integer = 0 To f.Playlist_Names.Items.Count - 1
            Assert.Equal(Path.GetFileNameWithoutExtension(paths(i)), f.Playlist_Names.Items(i).ToString())
            If File.Exists(paths(i)) Then
                ' Sizes are kept in thousands of bytes. The / gives a Double and CInt rounds
                ' halves to even, so both 1500 and 2500 bytes give 2.
                Assert.Equal(CInt(New FileInfo(paths(i)).Length / 1000), sizes(i))
                Assert.Equal(CStr(File.GetLastWriteTime(paths(i))), dates(i))
            End If
        Next
        ' IndexOf gives -1 when the open file is not listed, so PlayingIndex must then be -1 as
        ' well.
        Assert.Equal(paths.IndexOf(main_form.FileOpen), CInt(Ui.Field(f, "PlayingIndex")))
    End Sub

    <Fact>
    Public Sub PanelShowsAndHidesAndKeepsTheWidthItIsDraggedTo()
        Ui.WithSettings("Playlist_size=200", Sub(f)
            Assert.Equal(200, f.Playlist_Panel.Width)
            f.ToolStripButtonPlaylist.PerformClick()
            Assert.True(f.Playlist_Panel.Visible)
            Ui.Key(f, Keys.Control Or Keys.L)
            Assert.False(f.Playlist_Panel.Visible)
            f.ToolStripMenuItemPlaylist.PerformClick()
            Assert.True(f.Playlist_Panel.Visible)
            Dim right = f.Playlist_Panel.Right
            ' The grip moves 30 pixels left (X = -30), so the panel widens from 200 to 230 while
            ' its right edge stays put, and closing saves 230 as Playlist_size.
            Ui.Call_(f.Playlist_Grip, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, -30, 10, 0))
            Assert.Equal(230, f.Playlist_Panel.Width)
            Assert.Equal(right, f.Playlist_Panel.Right)
            Ui.CloseForm(f)
            Assert.Equal("230", StartTests.ReadIni("Settings", "Playlist_size"))
        End Sub)
    End Sub

    <Fact>
    Public Sub OpeningFillsThePlaylistWithTheFileOrItsFolder()
        Dim gifs = Ui.GifFolder("7gif-fill", "a.gif", "b.gif", "c.gif")
        Ui.WithSettings("AddToPlaylist=False", Sub(f)
            ' With AddToPlaylist=False only the opened file is listed; with True its whole folder
            ' is listed, in an order not fixed here, hence the sort.
            Assert.Equal({"b"}, Names(f))
            AssertInStep(f)
        End Sub, gifs(1))
        Ui.WithSettings("AddToPlaylist=True", Sub(f)
            Assert.Equal({"a", "b", "c"}, Names(f).OrderBy(Function(n) n).ToArray())
            AssertInStep(f)
        End Sub, gifs(1))
    End Sub

    <Fact>
    Public Sub AddRemoveAndMoveKeepTheListsInStep()
        Dim gifs = Ui.GifFolder("7gif-edit", "a.gif", "b.gif", "c.gif")
        Ui.WithSettings("AddToPlaylist=False", Sub(f)
            ' The file dialog answers with two quoted paths, so b and c are added after a, the
            ' file opened at start.
            Ui.AnswerFile("""" & gifs(1) & """ """ & gifs(2) & """", "Open")
            f.ToolStripButtonAdd.PerformClick()
            Assert.Equal({"a", "b", "c"}, Names(f))
            f.Playlist_Names.SelectedIndex = 0
            ' The selection follows the moved item. Moving down from index 0 gives b, a, c with a
            ' selected at index 1, so the next Move Up puts a back first.
            f.ToolStripButtonMoveDown.PerformClick()
            Assert.Equal({"b", "a", "c"}, Names(f))
            AssertInStep(f)
            f.ToolStripButtonMoveUp.PerformClick()
            Assert.Equal({"a", "b", "c"}, Names(f))
            AssertInStep(f)
            f.Playlist_Names.SelectedIndex = 1
            f.ToolStripButtonMoveUp.PerformClick()
            Assert.Equal({"b", "a", "c"}, Names(f))
            AssertInStep(f)
            f.ToolStripButtonMoveDown.PerformClick()
            Assert.Equal({"a", "b", "c"}, Names(f))
            AssertInStep(f)
            f.Playlist_Names.SelectedIndex = 1
            f.ToolStripButtonRemove.PerformClick()
            Assert.Equal({"a", "c"}, Names(f))
            AssertInStep(f)
        End Sub, gifs(0))
    End Sub

    <Fact>
    Public Sub SortingByNameSizeDateRandomAndInvertKeepsTheListsInStep()
        Dim gifs = Ui.GifFolder("7gif-sort", "d.gif", "b.gif", "a.gif", "c.gif")
        Ui.WithSettings("AddToPlaylist=True", Sub(f)
            f.AlphanumericToolStripMenuItem.PerformClick()
            Assert.Equal({"a", "b", "c", "d"}, Names(f))
            AssertInStep(f)
            f.SizeToolStripMenuItem.PerformClick()
            ' The size and date orders come from the files GifFolder wrote. Invert reverses the
            ' date order c, a, b, d into d, b, a, c.
            Assert.Equal({"a", "c", "d", "b"}, Names(f))
            AssertInStep(f)
            f.DateToolStripMenuItem.PerformClick()
            Assert.Equal({"c", "a", "b", "d"}, Names(f))
            AssertInStep(f)
            f.InvertToolStripMenuItem.PerformClick()
            Assert.Equal({"d", "b", "a", "c"}, Names(f))
            AssertInStep(f)
            f.RandomToolStripMenuItem.PerformClick()
            Assert.Equal({"a", "b", "c", "d"}, Names(f).OrderBy(Function(n) n).ToArray())
            AssertInStep(f)
        End Sub, gifs(1))
    End Sub

    <Fact>
    Public Sub DoubleClickOpensAnEntryAndDropsAddGifsOfFilesAndFolders()
        Dim gifs = Ui.GifFolder("7gif-drop", "a.gif", "b.gif")
        Dim more = Ui.GifFolder("7gif-drop-folder", "c.gif", "d.gif")
        File.WriteAllText(Path.ChangeExtension(gifs(1), ".txt"), "x")
        Ui.WithSettings("AddToPlaylist=False", Sub(f)
            ' Drops b.gif, a folder holding c.gif and d.gif, and a .txt file. The .txt is left
            ' out, a and b stay first, and c and d follow in an order the assert sorts.
            Dim data As New DataObject(DataFormats.FileDrop, New String() {gifs(1), Path.GetDirectoryName(more(0)), Path.ChangeExtension(gifs(1), ".txt")})
            Ui.Call_(f.Playlist_Names, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None))
            Assert.Equal({"a", "b", "c", "d"}, Names(f).Take(2).Concat(Names(f).Skip(2).OrderBy(Function(n) n)).ToArray())
            f.Playlist_Names.SelectedIndex = Array.IndexOf(Names(f), "c")
            Ui.Call_(f.Playlist_Names, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(more(0), main_form.FileOpen)
            AssertInStep(f)
        End Sub, gifs(0))
    End Sub

    <Fact>
    Public Sub NextAndPreviousFileWrapAndSkipMissingFiles()
        Dim gifs = Ui.GifFolder("7gif-next", "a.gif", "b.gif", "c.gif")
        Ui.WithSettings("AddToPlaylist=True", Sub(f)
            f.AlphanumericToolStripMenuItem.PerformClick()
            File.Delete(gifs(2))
            ' The list is sorted a, b, c with b open and c deleted. Next skips c and wraps to a,
            ' Left goes from a back past c to b, Right again skips c to reach a, and Previous
            ' returns to b.
            f.ToolStripButtonNext_file.PerformClick()
            Assert.Equal(gifs(0), main_form.FileOpen)
            Ui.Key(f, Keys.Left)
            Assert.Equal(gifs(1), main_form.FileOpen)
            Ui.Key(f, Keys.Right)
            Assert.Equal(gifs(0), main_form.FileOpen)
            f.ToolStripButtonPrev_file.PerformClick()
            Assert.Equal(gifs(1), main_form.FileOpen)
            AssertInStep(f)
            ' With every file gone, each search stops after one lap and nothing opens.
            For Each g In gifs
                File.Delete(g)
            Next
            f.ToolStripButtonNext_file.PerformClick()
            f.ToolStripButtonPrev_file.PerformClick()
            Assert.Equal(gifs(1), main_form.FileOpen)
        End Sub, gifs(1))
    End Sub

    <Fact>
    Public Sub SlideshowMovesOnAfterTheSetPassesInFullScreenAndStopsWhenTheFileCloses()
        Dim gifs = Ui.GifFolder("7gif-slides", "a.gif", "b.gif")
        ' Ss_ra is the repeat count read as Slideshow_repeat. Ss_fs makes the slideshow started by
        ' Ctrl+Space take the form borderless.
        Ui.WithSettings("AddToPlaylist=True;Ss_ra=2;Ss_fs=True", Sub(f)
            f.AlphanumericToolStripMenuItem.PerformClick()
            Ui.Key(f, Keys.Control Or Keys.Space)
            Assert.True(CBool(Ui.Field(f, "Slideshow")))
            Assert.Equal(FormBorderStyle.None, f.FormBorderStyle)
            Assert.True(Ui.WaitFor(Function() main_form.FileOpen = gifs(1), 3000))
            Assert.True(Ui.WaitFor(Function() main_form.FileOpen = gifs(0), 3000))
            f.SlideshowToolStripMenu.PerformClick()
            Assert.False(CBool(Ui.Field(f, "Slideshow")))
            Assert.Equal(FormBorderStyle.Sizable, f.FormBorderStyle)
            f.SlideshowToolStripMenuItem.PerformClick()
            f.CloseToolStripMenuItem.PerformClick()
            Assert.False(CBool(Ui.Field(f, "Slideshow")))
        End Sub, gifs(0))
    End Sub
End Class
