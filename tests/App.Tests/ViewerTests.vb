''' <summary>
''' Tests that drive the real main window on the shared window thread through Ui. Each test builds
''' small GIFs in temp folders and starts the form with WithForm, optionally opening a file. It then
''' acts as a user would: clicking items, sending keys through Key, or raising protected handlers
''' with Call_. It checks the shared state on main_form and private fields read by reflection. Modal
''' dialogs are answered by timers registered before the action that opens them, because that action
''' returns only once the dialog has closed. After each body the form is closed and main_form's
''' shared file state is cleared.
''' </summary>
Public Class OpenTests
    ''' <summary>
    ''' Every test GIF goes in one temp folder; CreateDirectory does nothing if the folder exists,
    ''' and a file of the same name is rewritten with a delay of 5 (1/100 s) per frame.
    ''' </summary>
    Friend Shared Function Gif(ByVal name As String, ByVal frames As Integer, Optional ByVal size As Byte = 16) As String
        Dim dir = Path.Combine(Path.GetTempPath(), "7gif-viewer")
        Directory.CreateDirectory(dir)
        Return Ui.MakeGif(Path.Combine(dir, name), frames, 5, size)
    End Function

    ''' <summary>
    ''' Reads the form's private IsPlaying field by reflection; GetField returns Nothing if that
    ''' field is renamed, and the call then fails.
    ''' </summary>
    Friend Shared Function Playing(ByVal f As main_form) As Boolean
        Return CBool(Ui.Field(f, "IsPlaying"))
    End Function

    ''' <summary>
    ''' Wraps the paths as a FileDrop list, with no key state, position 0,0, all effects allowed and
    ''' none chosen yet.
    ''' </summary>
    Private Shared Function Drop(ByVal ParamArray files As String()) As DragEventArgs
        Return New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
    End Function

    <Fact>
    Public Sub OpenButtonCtrlOAndContextMenuOpenThroughTheDialog()
        Dim a = Gif("open a.gif", 2), b = Gif("open b.gif", 2), c = Gif("open c.gif", 2)
        Ui.WithForm(Sub(f)
            ' The answerer must exist before the click because the open dialog is modal:
            ' PerformClick returns only after the timer has typed the path and pressed Open.
            Ui.AnswerFile(a, "Open")
            f.ToolStripButtonOpen.PerformClick()
            Assert.Equal(a, main_form.FileOpen)
            Ui.AnswerFile(b, "Open")
            ' Key offers Ctrl+O to ProcessCmdKey first, so the menu shortcut is what opens the
            ' dialog.
            Ui.Key(f, Keys.Control Or Keys.O)
            Assert.Equal(b, main_form.FileOpen)
            Ui.AnswerFile(c, "Open")
            f.OpenToolStripMenuItem.PerformClick()
            Assert.Equal(c, main_form.FileOpen)
            Assert.Equal("open c.gif - 7GIF", f.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub DroppingOneGifOpensItAndOtherDropsDoNothing()
        Dim a = Gif("drop.gif", 2)
        Dim txt = Path.ChangeExtension(a, ".txt")
        File.WriteAllText(txt, "x")
        Ui.WithForm(Sub(f)
            ' Neither a non-GIF file nor a two-file drop may open anything, so the empty-window
            ' label must stay visible.
            Ui.Call_(f, "OnDragDrop", Drop(txt))
            Ui.Call_(f, "OnDragDrop", Drop(a, a))
            Assert.True(f.LabelMain.Visible)
            Dim enter = Drop(a)
            Ui.Call_(f, "OnDragEnter", enter)
            ' A single GIF is expected to be accepted on enter with the Move effect.
            Assert.Equal(DragDropEffects.Move, enter.Effect)
            Ui.Call_(f, "OnDragDrop", Drop(a))
            Assert.Equal(a, main_form.FileOpen)
            Assert.False(f.LabelMain.Visible)
        End Sub)
    End Sub

    <Fact>
    Public Sub SecondStartHandsItsPathToTheRunningWindow()
        Dim a = Gif("second start.gif", 2)
        Ui.WithForm(Sub(f)
            ' Splitting on spaces mimics an unquoted command line: a path ending in "second
            ' start.gif" arrives as separate arguments, and the window is expected to join them
            ' back into the full path.
            Dim args As New ObjectModel.ReadOnlyCollection(Of String)(a.Split(" "c))
            ' OnStartupNextInstance is protected, so it is invoked by reflection on the
            ' application object, as a second start would raise it.
            Ui.Call_(My.MyProject.Application, "OnStartupNextInstance", New ApplicationServices.StartupNextInstanceEventArgs(args, False))
            Assert.Equal(a, main_form.FileOpen)
            Assert.Equal("second start.gif - 7GIF", f.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub OneFrameGifShowsWithoutPlaying()
        Ui.WithForm(Sub(f)
            Assert.False(f.LabelMain.Visible)
            Assert.False(f.ToolStripButtonPlayPause.Enabled)
            ' Space must not start a single frame playing: after 300 ms the index is still 0 and
            ' animation options stay disabled.
            Ui.Key(f, Keys.Space)
            Ui.Pump(300)
            Assert.Equal(0, main_form.findex)
            Assert.False(f.AnimationOptionsToolStripMenuItem.Enabled)
        End Sub, Gif("still.gif", 1))
    End Sub
End Class

Public Class AnimationTests
    <Fact>
    Public Sub SpaceAndButtonPlayAndPauseAndStopGoesToTheFirstFrame()
        Ui.WithForm(Sub(f)
            ' Opening a four-frame GIF starts playback, so this first Space pauses it.
            Ui.Key(f, Keys.Space)
            Assert.False(OpenTests.Playing(f))
            Dim at = main_form.findex
            ' 200 ms is four of the GIF's 50 ms delays; the frame must not move while paused.
            Ui.Pump(200)
            Assert.Equal(at, main_form.findex)
            Ui.Key(f, Keys.Space)
            Assert.True(Ui.WaitFor(Function() main_form.findex <> at, 2000))
            f.ToolStripButtonPlayPause.PerformClick()
            Assert.False(OpenTests.Playing(f))
            f.ToolStripButtonPlayPause.PerformClick()
            Assert.True(OpenTests.Playing(f))
            f.ToolStripButtonStop.PerformClick()
            Assert.False(OpenTests.Playing(f))
            Assert.Equal(0, main_form.findex)
        End Sub, OpenTests.Gif("play.gif", 4))
    End Sub

    <Fact>
    Public Sub FrameSteppingWrapsAtBothEndsAndRewindGoesToTheFirst()
        Ui.WithForm(Sub(f)
            f.FotogrammaSuccessivoToolStripMenuItem.PerformClick()
            Assert.False(OpenTests.Playing(f))
            f.RiavvolgiToolStripMenuItem.PerformClick()
            Assert.Equal(0, main_form.findex)
            ' Down from frame 0 wraps to the last frame, index 2 of 3; the label counts from one,
            ' hence "3 / 3".
            Ui.Key(f, Keys.Down)
            Assert.Equal(2, main_form.findex)
            Assert.Equal("3 / 3", f.LabelZoom.Text)
            Ui.Key(f, Keys.Up)
            Assert.Equal(0, main_form.findex)
            f.NextFrameToolStripMenuItem.PerformClick()
            Assert.Equal(1, main_form.findex)
            f.PreviousFrameToolStripMenuItem.PerformClick()
            ' Two steps back from frame 1 go to 0 and then wrap to 2.
            f.FotogrammaRecedenteToolStripMenuItem.PerformClick()
            Assert.Equal(2, main_form.findex)
            f.RewindAnimationToolStripMenuItem.PerformClick()
            Assert.Equal(0, main_form.findex)
        End Sub, OpenTests.Gif("steps.gif", 3))
    End Sub

    <Fact>
    Public Sub SpeedStepsBetweenAQuarterAndEightAndScalesTheFrameDelays()
        Ui.WithForm(Sub(f)
            Dim speeds As New List(Of Double)
            For i As Integer = 1 To 9
                ' From 1x, Ctrl+Up goes to 1.5 and 2, then one whole step at a time up to 8, where
                ' the ninth press leaves it.
                Ui.Key(f, Keys.Control Or Keys.Up)
                speeds.Add(main_form.Speed)
            Next
            Assert.Equal(New Double() {1.5, 2, 3, 4, 5, 6, 7, 8, 8}, speeds)
            Assert.Equal("8X", f.LabelZoom.Text)
            Dim timer = DirectCast(Ui.Field(f, "FrameTimer"), Timers.Timer)
            ' The timer is expected at the frame delay divided by the speed: 50 ms / 8 = 6.25,
            ' kept as 6.
            Assert.True(Ui.WaitFor(Function() timer.Interval = 6, 2000))
            speeds.Clear()
            For i As Integer = 1 To 10
                ' Going down, whole steps reach 1, then the speed halves to 0.5 and 0.25 and stays
                ' there.
                f.ReduceSpeedToolStripMenuItem.PerformClick()
                speeds.Add(main_form.Speed)
            Next
            Assert.Equal(New Double() {7, 6, 5, 4, 3, 2, 1, 0.5, 0.25, 0.25}, speeds)
            ' At 0.25x, 50 ms / 0.25 = 200 ms.
            Assert.True(Ui.WaitFor(Function() timer.Interval = 200, 2000))
        End Sub, OpenTests.Gif("speed.gif", 3))
    End Sub

    <Fact>
    Public Sub PlaybackLoopsOrStopsAtTheEndAsTheLoopSettingSays()
        For Each loops In {True, False}
            ' Writes "Loop=True" or "Loop=False" under [Settings] before the form starts, and
            ' deletes the file afterwards.
            Ui.WithSettings("Loop=" & loops, Sub(f)
                ' One second is several passes through three 50 ms frames, so a non-looping GIF
                ' has had time to end.
                Ui.Pump(1000)
                Assert.Equal(loops, OpenTests.Playing(f))
                If loops Then
                    ' Played backwards, frame 0 shows too and the loop goes on.
                    f.GetType().GetField("PlayReverse", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, True)
                    Ui.Pump(200)
                    Dim seen As New HashSet(Of Integer)
                    ' seen.Add is False for an index already seen, so the wait succeeds only when
                    ' a third distinct index, 0 included, is added within 3 s.
                    Assert.True(Ui.WaitFor(Function() seen.Add(main_form.findex) AndAlso seen.Count = 3, 3000))
                Else
                    ' Without looping, playback is expected to have stopped on frame 0.
                    Assert.Equal(0, main_form.findex)
                    ' The end is handled on the window's thread.
                    Dim textSetOn As Threading.Thread = Nothing
                    ' Records the thread that changes the play button's text when playback ends
                    ' again.
                    AddHandler f.ToolStripButtonPlayPause.TextChanged, Sub() textSetOn = Threading.Thread.CurrentThread
                    Ui.Key(f, Keys.Space)
                    Ui.Pump(1000)
                    Assert.False(OpenTests.Playing(f))
                    ' FrameTimer is a System.Timers.Timer, whose ticks can run on a pool thread,
                    ' so this checks that the end reached the window thread; if the text never
                    ' changed, textSetOn stays Nothing and the check fails.
                    Assert.Same(Threading.Thread.CurrentThread, textSetOn)
                End If
            End Sub, OpenTests.Gif("loop.gif", 3))
        Next
    End Sub
End Class

Public Class ZoomTests
    <Fact>
    Public Sub ZoomStepsByTenPercentWithinTheLimitsAndGoesTo100OrFit()
        Ui.WithForm(Sub(f)
            Ui.Key(f, Keys.Add)
            ' One Add press is one 10% step from 100%, also shown in the label.
            Assert.Equal(1.1, main_form.Zoom, 3)
            Assert.Equal("110%", f.LabelZoom.Text)
            Assert.True(f.LabelZoom.Visible)
            Ui.Key(f, Keys.Subtract)
            ' Subtract returns to 1.0, then a wheel notch down (-120) zooms out one step to 0.9,
            ' and a notch up (120) goes back to 1.0.
            Ui.Call_(f, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 10, 10, -120))
            Assert.Equal(0.9, main_form.Zoom, 3)
            Ui.Call_(f, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 120))
            Assert.Equal(1.0, main_form.Zoom, 3)
            ' Nine steps reach the 0.1 floor; the remaining clicks must leave it there.
            For i As Integer = 1 To 20
                f.ToolStripButtonZoomMinus.PerformClick()
            Next
            Assert.Equal(0.1, main_form.Zoom, 3)
            ' From 0.1, 99 steps reach the 10.0 ceiling and the rest are ignored.
            For i As Integer = 1 To 120
                f.ZoomPlusToolStripMenuItem.PerformClick()
            Next
            Assert.Equal(10.0, main_form.Zoom, 3)
            Ui.Key(f, Keys.Control Or Keys.Z)
            Assert.Equal(1.0, main_form.Zoom, 3)
            Ui.Key(f, Keys.Control Or Keys.W)
            ' Fit zoom for the 16×16 GIF is the smaller of box width/16 and height/16; a 400×300
            ' box, for example, gives 18.75.
            Assert.Equal(Math.Min(f.PictureBox1.Width / 16, f.PictureBox1.Height / 16), main_form.Zoom, 3)
        End Sub, OpenTests.Gif("zoom.gif", 2))
    End Sub

    <Fact>
    Public Sub DraggingPansAPictureLargerThanTheBox()
        Ui.WithForm(Sub(f)
            ' Twenty 10% steps from 1.0 give 3.0, so the 200-pixel GIF is drawn at 600 pixels.
            For i As Integer = 1 To 20
                f.ToolStripButtonZoomPlus.PerformClick()
            Next
            ' Paints once so DrawPoint is read after a drawing.
            f.PictureBox1.Refresh()
            Dim before = DirectCast(Ui.Field(f, "DrawPoint"), Point)
            Ui.Call_(f.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0))
            Ui.Call_(f.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 60, 80, 0))
            Ui.Call_(f.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 60, 80, 0))
            ' Dragging from (100,100) to (60,80) moves the mouse by (-40,-20), and the drawn
            ' position is expected to move by the same amount.
            Assert.Equal(New Point(before.X - 40, before.Y - 20), DirectCast(Ui.Field(f, "DrawPoint"), Point))
        End Sub, OpenTests.Gif("pan.gif", 2, 200))
    End Sub
End Class

Public Class WindowTests
    <Fact>
    Public Sub FullScreenWithCtrlFOrAltEnterAndBackWithEsc()
        Ui.WithForm(Sub(f)
            Ui.Key(f, Keys.Control Or Keys.F)
            Assert.Equal(FormBorderStyle.None, f.FormBorderStyle)
            Assert.Equal("View in window mode", f.ViewInFullScreenToolStripMenuItem.Text)
            Ui.Key(f, Keys.Escape)
            Assert.Equal(FormBorderStyle.Sizable, f.FormBorderStyle)
            Assert.Equal(FormWindowState.Normal, f.WindowState)
            Ui.Key(f, Keys.Alt Or Keys.Enter)
            Assert.Equal(FormBorderStyle.None, f.FormBorderStyle)
            Ui.Key(f, Keys.Escape)
            Assert.Equal(FormBorderStyle.Sizable, f.FormBorderStyle)
            ' Esc only leaves full screen; the form must still be open.
            Assert.False(f.IsDisposed)
        End Sub, OpenTests.Gif("full.gif", 2))
    End Sub

    <Fact>
    Public Sub AlwaysOnTopHideToolbarAndBackgroundColour()
        Ui.WithForm(Sub(f)
            Ui.Key(f, Keys.Control Or Keys.T)
            Assert.True(f.TopMost)
            Assert.Equal("Disable always on top", f.ToolStriptopmost.Text)
            ' Ctrl+T and this menu item toggle the same setting, so the click turns it back off.
            f.WindowAlwaysOnTopToolStripMenuItem.PerformClick()
            Assert.False(f.TopMost)
            Dim height = f.PictureBox1.Height
            Ui.Key(f, Keys.Control Or Keys.H)
            Assert.False(f.ToolBar.Visible)
            ' Hiding the toolbar gives its 37 pixels to the picture box, and showing it again
            ' takes them back.
            Assert.Equal(height + 37, f.PictureBox1.Height)
            Assert.Equal("Toolbar hidden:", f.ToolTip1.ToolTipTitle)
            Ui.Key(f, Keys.Control Or Keys.H)
            Assert.True(f.ToolBar.Visible)
            Assert.Equal(height, f.PictureBox1.Height)
            f.ColorDialog1.Color = Color.Navy
            ' The answerer only presses OK, so the dialog returns the Navy set just before.
            Ui.WhenOpen(Function(d) d.Text = "Color", Sub(d) Ui.Press(d, "OK"))
            Ui.Key(f, Keys.Control Or Keys.B)
            ' Colours are compared as ARGB values because Color equality also compares names, so a
            ' named Navy differs from the same value read back.
            Assert.Equal(Color.Navy.ToArgb(), f.PictureBox1.BackColor.ToArgb())
        End Sub, OpenTests.Gif("window.gif", 2))
    End Sub

    <Fact>
    Public Sub LosingFocusPausesOnlyWhenSetTo()
        Ui.WithForm(Sub(f)
            ' PauseOnLostFocus is shared, so the test sets it both ways itself.
            main_form.PauseOnLostFocus = False
            Ui.Call_(f, "OnLostFocus", EventArgs.Empty)
            Assert.True(OpenTests.Playing(f))
            main_form.PauseOnLostFocus = True
            Ui.Call_(f, "OnLostFocus", EventArgs.Empty)
            Assert.False(OpenTests.Playing(f))
        End Sub, OpenTests.Gif("focus.gif", 3))
    End Sub

    <Fact>
    Public Sub ContextMenuItemsNeedAPicture()
        Ui.WithForm(Sub(f)
            f.RightClickContextMenu.Show(f, New Point(10, 10))
            Assert.False(f.CloseToolStripMenuItem.Enabled)
            Assert.False(f.ToolStripMenuItemZoom.Enabled)
            f.RightClickContextMenu.Close()
            ' Opening a GIF directly makes the same items enabled the next time the menu is shown.
            main_form.OpenGIF(OpenTests.Gif("menu.gif", 2), False)
            f.RightClickContextMenu.Show(f, New Point(10, 10))
            Assert.True(f.CloseToolStripMenuItem.Enabled)
            Assert.True(f.ToolStripMenuItemZoom.Enabled)
            f.RightClickContextMenu.Close()
        End Sub)
    End Sub
End Class

Public Class FileTests
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "7gif-save")

    ''' <summary>
    ''' Deletes the target first so that File.Exists proves this save wrote it. The filter index
    ''' picks the format. For index 1 a QualityForm appears as well. Both answerers are registered
    ''' before the click because both dialogs are modal.
    ''' </summary>
    Private Shared Function Saved(ByVal f As main_form, ByVal filterIndex As Integer, ByVal name As String, ByVal menu As ToolStripMenuItem, Optional ByVal quality As Integer = 15) As String
        Directory.CreateDirectory(Dir)
        Dim target = Path.Combine(Dir, name)
        File.Delete(target)
        f.SaveFileDialog1.FilterIndex = filterIndex
        Ui.AnswerFile(target, "Save")
        If filterIndex = 1 Then
            Ui.WhenOpen(Function(d) TypeOf d Is QualityForm,
                        Sub(d)
                            DirectCast(d, QualityForm).TrackBar1.Value = quality
                            Ui.Press(d, "OK")
                        End Sub)
        End If
        menu.PerformClick()
        Return target
    End Function

    ''' <summary>The first value of a JPEG's quantization table: the lower the quality, the larger.</summary>
    Private Shared Function FirstQuantizer(ByVal jpeg As String) As Integer
        Dim b = File.ReadAllBytes(jpeg)
        ' Finds the first FF DB marker; the range stops one byte short so b(k + 1) stays in
        ' bounds, and First throws if there is none.
        Dim i = Enumerable.Range(0, b.Length - 1).First(Function(k) b(k) = &HFF AndAlso b(k + 1) = &HDB)
        ' The marker is followed by two length bytes, then a byte whose high nibble is the
        ' precision. A precision of 0 means 8-bit values, so the first value is at i + 5.
        ' Otherwise the first value is 16-bit big-endian at i + 5 and i + 6.
        Return If(b(i + 4) >> 4 = 0, CInt(b(i + 5)), b(i + 5) * 256 + b(i + 6))
    End Function

    <Fact>
    Public Sub SaveCurrentFrameInEachFormat()
        ' Dictionary order gives the filter indices 1 to 6; each value is the two bytes the saved
        ' file must start with.
        Dim magic As New Dictionary(Of String, Byte()) From {
            {"a.jpg", {&HFF, &HD8}}, {"a.bmp", {&H42, &H4D}}, {"a.gif", {&H47, &H49}},
            {"a.png", {&H89, &H50}}, {"a.tif", {&H49, &H49}}, {"a.wmf", {&H89, &H50}}}
        Ui.WithForm(Sub(f)
            Dim index As Integer = 1
            For Each kv In magic
                Dim target = Saved(f, index, kv.Key, f.SaveCurrentFrameToolStripMenuItem)
                Assert.True(File.Exists(target), kv.Key)
                Assert.Equal(kv.Value, File.ReadAllBytes(target).Take(2).ToArray())
                index += 1
            Next
            ' Quality 1 against 20: the lower quality must give the larger first quantizer.
            Dim low = FirstQuantizer(Saved(f, 1, "low.jpg", f.SaveCurrentFrameToolStripMenuItem, 1))
            Dim high = FirstQuantizer(Saved(f, 1, "high.jpg", f.SaveCurrentFrameToolStripMenuItem, 20))
            Assert.True(high < low)
        End Sub, OpenTests.Gif("save.gif", 3, 64))
    End Sub

    <Fact>
    Public Sub SaveAllFramesWritesOneFilePerFrame()
        ' Old frame files are removed so that the checks below see only this save.
        For i As Integer = 1 To 3
            File.Delete(Path.Combine(Dir, "all_" & i & ".png"))
        Next
        Ui.WithForm(Sub(f)
            ' Saving all frames as "all.png" is expected to write all_1.png to all_3.png, numbered
            ' from one.
            Saved(f, 4, "all.png", f.SaveAllFramesToolStripMenuItem)
            Dim colours As New List(Of Integer)
            For i As Integer = 1 To 3
                ' Using releases each bitmap so that its file is not left open.
                Using b As New Bitmap(Path.Combine(Dir, "all_" & i & ".png"))
                    colours.Add(b.GetPixel(0, 0).ToArgb())
                End Using
            Next
            ' Three different colours in frame order show that each file holds its own frame.
            Assert.Equal({Color.Red.ToArgb(), Color.Blue.ToArgb(), Color.Lime.ToArgb()}, colours)
        End Sub, OpenTests.Gif("saveall.gif", 3))
    End Sub

    <Fact>
    Public Sub FilePropertiesTellPathSizeAndFrames()
        Dim gif = OpenTests.Gif("props.gif", 3)
        Ui.WithForm(Sub(f)
            Dim said = Ui.AnswerMessage("OK")
            Ui.Key(f, Keys.Control Or Keys.I)
            Assert.Contains("Path: " & gif, said())
            Assert.Contains("File type: animated GIF file", said())
            Assert.Contains("Resolution: 16x16 pixels", said())
            Assert.Contains("Frame count: 3", said())
        End Sub, gif)
    End Sub

    <Fact>
    Public Sub CloseEmptiesTheWindowAndExitClosesIt()
        Ui.WithForm(Sub(f)
            f.CloseToolStripMenuItem.PerformClick()
            Assert.True(f.LabelMain.Visible)
            Assert.Null(main_form.gif)
            Assert.Equal("7GIF", f.Text)
            Assert.False(f.ToolStripButtonPlayPause.Enabled)
            ' Exit disposes the form, so the CloseForm that WithForm runs afterwards skips Close.
            f.ExitToolStripMenuItem.PerformClick()
            Assert.True(f.IsDisposed)
        End Sub, OpenTests.Gif("close.gif", 2))
    End Sub
End Class
