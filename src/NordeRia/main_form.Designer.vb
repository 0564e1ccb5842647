Namespace NordeRia
Partial Class main_form
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form. 
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main_form))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolBar = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonPlayPause = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonStop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButtonAnimOptions = New System.Windows.Forms.ToolStripSplitButton()
        Me.FotogrammaSuccessivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FotogrammaRecedenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RiavvolgiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AvantiVeloceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndietroVeloceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButtonZoom = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripButtonZoomPlus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButtonZoomMinus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonZoom100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButtonZoomFit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonPrev_file = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonPlaylist = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonNext_file = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButtonTools = New System.Windows.Forms.ToolStripSplitButton()
        Me.SalvaFotogrammaAttualeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveCurrentFrameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAllFramesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaFotogrammaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProprietàFileGIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SlideshowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewInFullScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemHidetoolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStriptopmost = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.CercaAggiornamentiOnlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpostazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformazioniSuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelMain = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RightClickContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemDeleteContext = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnimationOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NextFrameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviousFrameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.RewindAnimationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.IncreaseSpeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReduceSpeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemZoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomPlusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomMinusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.Zoom100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FitToWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.SlideshowToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewInFullScreenModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemPlaylist = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHidetoolbarContext = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowAlwaysOnTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeBackgroundColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LabelZoom = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ZoomLabelTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LabelUpdates = New System.Windows.Forms.Label()
        Me.Timer_language = New System.Windows.Forms.Timer(Me.components)
        Me.Playlist_Panel = New System.Windows.Forms.Panel()
        Me.Playlist_Names = New System.Windows.Forms.ListBox()
        Me.Playlist_Grip = New System.Windows.Forms.Panel()
        Me.Playlist_Toolbar = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonRemove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButtonOrder = New System.Windows.Forms.ToolStripSplitButton()
        Me.AlphanumericToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.RandomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBar.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RightClickContextMenu.SuspendLayout()
        Me.Playlist_Panel.SuspendLayout()
        Me.Playlist_Toolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar
        '
        Me.ToolBar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ToolBar.BackColor = System.Drawing.Color.Transparent
        Me.ToolBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolBar.CanOverflow = False
        Me.ToolBar.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonPlayPause, Me.ToolStripButtonStop, Me.ToolStripSplitButtonAnimOptions, Me.ToolStripSplitButtonZoom, Me.ToolStripSeparator1, Me.ToolStripButtonPrev_file, Me.ToolStripButtonPlaylist, Me.ToolStripButtonNext_file, Me.ToolStripSeparator3, Me.ToolStripButtonOpen, Me.ToolStripSplitButtonTools})
        Me.ToolBar.Location = New System.Drawing.Point(88, 306)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolBar.Size = New System.Drawing.Size(249, 25)
        Me.ToolBar.TabIndex = 41
        '
        'ToolStripButtonPlayPause
        '
        Me.ToolStripButtonPlayPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonPlayPause.Enabled = False
        Me.ToolStripButtonPlayPause.Image = Global.My.Resources.Resources.play
        Me.ToolStripButtonPlayPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPlayPause.Name = "ToolStripButtonPlayPause"
        Me.ToolStripButtonPlayPause.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripButtonStop
        '
        Me.ToolStripButtonStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonStop.Enabled = False
        Me.ToolStripButtonStop.Image = Global.My.Resources.Resources.stop_anim
        Me.ToolStripButtonStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonStop.Name = "ToolStripButtonStop"
        Me.ToolStripButtonStop.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripSplitButtonAnimOptions
        '
        Me.ToolStripSplitButtonAnimOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButtonAnimOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FotogrammaSuccessivoToolStripMenuItem, Me.FotogrammaRecedenteToolStripMenuItem, Me.ToolStripSeparator4, Me.RiavvolgiToolStripMenuItem, Me.ToolStripSeparator5, Me.AvantiVeloceToolStripMenuItem, Me.IndietroVeloceToolStripMenuItem})
        Me.ToolStripSplitButtonAnimOptions.Enabled = False
        Me.ToolStripSplitButtonAnimOptions.Image = Global.My.Resources.Resources.video_option
        Me.ToolStripSplitButtonAnimOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButtonAnimOptions.Name = "ToolStripSplitButtonAnimOptions"
        Me.ToolStripSplitButtonAnimOptions.Size = New System.Drawing.Size(32, 22)
        '
        'FotogrammaSuccessivoToolStripMenuItem
        '
        Me.FotogrammaSuccessivoToolStripMenuItem.Image = Global.My.Resources.Resources.next_frame
        Me.FotogrammaSuccessivoToolStripMenuItem.Name = "FotogrammaSuccessivoToolStripMenuItem"
        Me.FotogrammaSuccessivoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.FotogrammaSuccessivoToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'FotogrammaRecedenteToolStripMenuItem
        '
        Me.FotogrammaRecedenteToolStripMenuItem.Image = Global.My.Resources.Resources.prev_frame
        Me.FotogrammaRecedenteToolStripMenuItem.Name = "FotogrammaRecedenteToolStripMenuItem"
        Me.FotogrammaRecedenteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.FotogrammaRecedenteToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(138, 6)
        '
        'RiavvolgiToolStripMenuItem
        '
        Me.RiavvolgiToolStripMenuItem.Image = Global.My.Resources.Resources.repeat
        Me.RiavvolgiToolStripMenuItem.Name = "RiavvolgiToolStripMenuItem"
        Me.RiavvolgiToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RiavvolgiToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(138, 6)
        '
        'AvantiVeloceToolStripMenuItem
        '
        Me.AvantiVeloceToolStripMenuItem.Image = Global.My.Resources.Resources.fwd
        Me.AvantiVeloceToolStripMenuItem.Name = "AvantiVeloceToolStripMenuItem"
        Me.AvantiVeloceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.AvantiVeloceToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'IndietroVeloceToolStripMenuItem
        '
        Me.IndietroVeloceToolStripMenuItem.Image = Global.My.Resources.Resources.fbw
        Me.IndietroVeloceToolStripMenuItem.Name = "IndietroVeloceToolStripMenuItem"
        Me.IndietroVeloceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.IndietroVeloceToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripSplitButtonZoom
        '
        Me.ToolStripSplitButtonZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButtonZoom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonZoomPlus, Me.ToolStripButtonZoomMinus, Me.ToolStripSeparator19, Me.ToolStripButtonZoom100, Me.ToolStripButtonZoomFit})
        Me.ToolStripSplitButtonZoom.Enabled = False
        Me.ToolStripSplitButtonZoom.Image = Global.My.Resources.Resources.zoom
        Me.ToolStripSplitButtonZoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButtonZoom.Name = "ToolStripSplitButtonZoom"
        Me.ToolStripSplitButtonZoom.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButtonZoom.Text = "ToolStripSplitButton2"
        '
        'ToolStripButtonZoomPlus
        '
        Me.ToolStripButtonZoomPlus.Image = Global.My.Resources.Resources.zoom_plus
        Me.ToolStripButtonZoomPlus.Name = "ToolStripButtonZoomPlus"
        Me.ToolStripButtonZoomPlus.ShortcutKeyDisplayString = "+"
        Me.ToolStripButtonZoomPlus.Size = New System.Drawing.Size(121, 22)
        '
        'ToolStripButtonZoomMinus
        '
        Me.ToolStripButtonZoomMinus.Image = Global.My.Resources.Resources.zoom_minus
        Me.ToolStripButtonZoomMinus.Name = "ToolStripButtonZoomMinus"
        Me.ToolStripButtonZoomMinus.ShortcutKeyDisplayString = "-"
        Me.ToolStripButtonZoomMinus.Size = New System.Drawing.Size(121, 22)
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(118, 6)
        '
        'ToolStripButtonZoom100
        '
        Me.ToolStripButtonZoom100.Image = Global.My.Resources.Resources.orginal_size
        Me.ToolStripButtonZoom100.Name = "ToolStripButtonZoom100"
        Me.ToolStripButtonZoom100.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.ToolStripButtonZoom100.Size = New System.Drawing.Size(121, 22)
        '
        'ToolStripButtonZoomFit
        '
        Me.ToolStripButtonZoomFit.Image = Global.My.Resources.Resources.fullwindows
        Me.ToolStripButtonZoomFit.Name = "ToolStripButtonZoomFit"
        Me.ToolStripButtonZoomFit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.ToolStripButtonZoomFit.Size = New System.Drawing.Size(121, 22)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonPrev_file
        '
        Me.ToolStripButtonPrev_file.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonPrev_file.Enabled = False
        Me.ToolStripButtonPrev_file.Image = Global.My.Resources.Resources.file_prev
        Me.ToolStripButtonPrev_file.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPrev_file.Name = "ToolStripButtonPrev_file"
        Me.ToolStripButtonPrev_file.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripButtonPlaylist
        '
        Me.ToolStripButtonPlaylist.CheckOnClick = True
        Me.ToolStripButtonPlaylist.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonPlaylist.Image = Global.My.Resources.Resources.playlist
        Me.ToolStripButtonPlaylist.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPlaylist.Name = "ToolStripButtonPlaylist"
        Me.ToolStripButtonPlaylist.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripButtonNext_file
        '
        Me.ToolStripButtonNext_file.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonNext_file.Enabled = False
        Me.ToolStripButtonNext_file.Image = Global.My.Resources.Resources.file_next
        Me.ToolStripButtonNext_file.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonNext_file.Name = "ToolStripButtonNext_file"
        Me.ToolStripButtonNext_file.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonOpen
        '
        Me.ToolStripButtonOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonOpen.Image = Global.My.Resources.Resources.open
        Me.ToolStripButtonOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonOpen.Name = "ToolStripButtonOpen"
        Me.ToolStripButtonOpen.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripSplitButtonTools
        '
        Me.ToolStripSplitButtonTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButtonTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvaFotogrammaAttualeToolStripMenuItem, Me.ToolStripMenuItemDelete, Me.StampaFotogrammaToolStripMenuItem, Me.ProprietàFileGIFToolStripMenuItem, Me.ToolStripSeparator6, Me.SlideshowToolStripMenuItem, Me.ViewInFullScreenToolStripMenuItem, Me.ToolStripSeparator14, Me.ToolStripMenuItemHidetoolbar, Me.ToolStriptopmost, Me.BackgroundColorToolStripMenuItem, Me.ToolStripSeparator7, Me.CercaAggiornamentiOnlineToolStripMenuItem, Me.ImpostazioniToolStripMenuItem, Me.InformazioniSuToolStripMenuItem})
        Me.ToolStripSplitButtonTools.Image = Global.My.Resources.Resources.options
        Me.ToolStripSplitButtonTools.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButtonTools.Name = "ToolStripSplitButtonTools"
        Me.ToolStripSplitButtonTools.Size = New System.Drawing.Size(32, 22)
        '
        'SalvaFotogrammaAttualeToolStripMenuItem
        '
        Me.SalvaFotogrammaAttualeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveCurrentFrameToolStripMenuItem, Me.SaveAllFramesToolStripMenuItem})
        Me.SalvaFotogrammaAttualeToolStripMenuItem.Enabled = False
        Me.SalvaFotogrammaAttualeToolStripMenuItem.Image = Global.My.Resources.Resources.save
        Me.SalvaFotogrammaAttualeToolStripMenuItem.Name = "SalvaFotogrammaAttualeToolStripMenuItem"
        Me.SalvaFotogrammaAttualeToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'SaveCurrentFrameToolStripMenuItem
        '
        Me.SaveCurrentFrameToolStripMenuItem.Image = Global.My.Resources.Resources.singleframe
        Me.SaveCurrentFrameToolStripMenuItem.Name = "SaveCurrentFrameToolStripMenuItem"
        Me.SaveCurrentFrameToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveCurrentFrameToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        '
        'SaveAllFramesToolStripMenuItem
        '
        Me.SaveAllFramesToolStripMenuItem.Image = Global.My.Resources.Resources.multiframe
        Me.SaveAllFramesToolStripMenuItem.Name = "SaveAllFramesToolStripMenuItem"
        Me.SaveAllFramesToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveAllFramesToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        '
        'ToolStripMenuItemDelete
        '
        Me.ToolStripMenuItemDelete.Enabled = False
        Me.ToolStripMenuItemDelete.Image = Global.My.Resources.Resources.delete
        Me.ToolStripMenuItemDelete.Name = "ToolStripMenuItemDelete"
        Me.ToolStripMenuItemDelete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.ToolStripMenuItemDelete.Size = New System.Drawing.Size(141, 22)
        '
        'StampaFotogrammaToolStripMenuItem
        '
        Me.StampaFotogrammaToolStripMenuItem.Enabled = False
        Me.StampaFotogrammaToolStripMenuItem.Image = Global.My.Resources.Resources.print
        Me.StampaFotogrammaToolStripMenuItem.Name = "StampaFotogrammaToolStripMenuItem"
        Me.StampaFotogrammaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.StampaFotogrammaToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ProprietàFileGIFToolStripMenuItem
        '
        Me.ProprietàFileGIFToolStripMenuItem.Enabled = False
        Me.ProprietàFileGIFToolStripMenuItem.Image = Global.My.Resources.Resources.file_info
        Me.ProprietàFileGIFToolStripMenuItem.Name = "ProprietàFileGIFToolStripMenuItem"
        Me.ProprietàFileGIFToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ProprietàFileGIFToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(138, 6)
        '
        'SlideshowToolStripMenuItem
        '
        Me.SlideshowToolStripMenuItem.Enabled = False
        Me.SlideshowToolStripMenuItem.Image = Global.My.Resources.Resources.slideshow
        Me.SlideshowToolStripMenuItem.Name = "SlideshowToolStripMenuItem"
        Me.SlideshowToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Space), System.Windows.Forms.Keys)
        Me.SlideshowToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ViewInFullScreenToolStripMenuItem
        '
        Me.ViewInFullScreenToolStripMenuItem.Enabled = False
        Me.ViewInFullScreenToolStripMenuItem.Image = Global.My.Resources.Resources.fullscreen
        Me.ViewInFullScreenToolStripMenuItem.Name = "ViewInFullScreenToolStripMenuItem"
        Me.ViewInFullScreenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ViewInFullScreenToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(138, 6)
        '
        'ToolStripMenuItemHidetoolbar
        '
        Me.ToolStripMenuItemHidetoolbar.Image = Global.My.Resources.Resources.hidetoolbar
        Me.ToolStripMenuItemHidetoolbar.Name = "ToolStripMenuItemHidetoolbar"
        Me.ToolStripMenuItemHidetoolbar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemHidetoolbar.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStriptopmost
        '
        Me.ToolStriptopmost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStriptopmost.Image = Global.My.Resources.Resources.topmost
        Me.ToolStriptopmost.Name = "ToolStriptopmost"
        Me.ToolStriptopmost.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.ToolStriptopmost.Size = New System.Drawing.Size(141, 22)
        '
        'BackgroundColorToolStripMenuItem
        '
        Me.BackgroundColorToolStripMenuItem.Image = Global.My.Resources.Resources.background_color
        Me.BackgroundColorToolStripMenuItem.Name = "BackgroundColorToolStripMenuItem"
        Me.BackgroundColorToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BackgroundColorToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(138, 6)
        '
        'CercaAggiornamentiOnlineToolStripMenuItem
        '
        Me.CercaAggiornamentiOnlineToolStripMenuItem.Image = Global.My.Resources.Resources.update
        Me.CercaAggiornamentiOnlineToolStripMenuItem.Name = "CercaAggiornamentiOnlineToolStripMenuItem"
        Me.CercaAggiornamentiOnlineToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.CercaAggiornamentiOnlineToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ImpostazioniToolStripMenuItem
        '
        Me.ImpostazioniToolStripMenuItem.Image = Global.My.Resources.Resources.settings
        Me.ImpostazioniToolStripMenuItem.Name = "ImpostazioniToolStripMenuItem"
        Me.ImpostazioniToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ImpostazioniToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'InformazioniSuToolStripMenuItem
        '
        Me.InformazioniSuToolStripMenuItem.Image = Global.My.Resources.Resources.info
        Me.InformazioniSuToolStripMenuItem.Name = "InformazioniSuToolStripMenuItem"
        Me.InformazioniSuToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
        Me.InformazioniSuToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'LabelMain
        '
        Me.LabelMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMain.AutoEllipsis = True
        Me.LabelMain.BackColor = System.Drawing.Color.AliceBlue
        Me.LabelMain.Location = New System.Drawing.Point(0, 132)
        Me.LabelMain.Name = "LabelMain"
        Me.LabelMain.Size = New System.Drawing.Size(425, 35)
        Me.LabelMain.TabIndex = 5
        Me.LabelMain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ColorDialog1
        '
        Me.ColorDialog1.Color = System.Drawing.Color.White
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.ContextMenuStrip = Me.RightClickContextMenu
        Me.PictureBox1.Location = New System.Drawing.Point(-1, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(427, 301)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'RightClickContextMenu
        '
        Me.RightClickContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.CloseToolStripMenuItem, Me.ToolStripMenuItemDeleteContext, Me.ToolStripMenuItemInfo, Me.ToolStripSeparator15, Me.AnimationOptionsToolStripMenuItem, Me.ToolStripMenuItemZoom, Me.ToolStripSeparator12, Me.SlideshowToolStripMenu, Me.ViewInFullScreenModeToolStripMenuItem, Me.ToolStripSeparator13, Me.ToolStripMenuItemPlaylist, Me.ToolStripMenuItemHidetoolbarContext, Me.WindowAlwaysOnTopToolStripMenuItem, Me.ChangeBackgroundColorToolStripMenuItem, Me.ToolStripSeparator11, Me.ExitToolStripMenuItem})
        Me.RightClickContextMenu.Name = "ContextMenuStrip1"
        Me.RightClickContextMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.RightClickContextMenu.Size = New System.Drawing.Size(142, 314)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = Global.My.Resources.Resources.open
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Image = Global.My.Resources.Resources.close
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripMenuItemDeleteContext
        '
        Me.ToolStripMenuItemDeleteContext.Image = Global.My.Resources.Resources.delete
        Me.ToolStripMenuItemDeleteContext.Name = "ToolStripMenuItemDeleteContext"
        Me.ToolStripMenuItemDeleteContext.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.ToolStripMenuItemDeleteContext.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripMenuItemInfo
        '
        Me.ToolStripMenuItemInfo.Image = Global.My.Resources.Resources.file_info
        Me.ToolStripMenuItemInfo.Name = "ToolStripMenuItemInfo"
        Me.ToolStripMenuItemInfo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemInfo.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(138, 6)
        '
        'AnimationOptionsToolStripMenuItem
        '
        Me.AnimationOptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NextFrameToolStripMenuItem, Me.PreviousFrameToolStripMenuItem, Me.ToolStripSeparator9, Me.RewindAnimationToolStripMenuItem, Me.ToolStripSeparator10, Me.IncreaseSpeedToolStripMenuItem, Me.ReduceSpeedToolStripMenuItem})
        Me.AnimationOptionsToolStripMenuItem.Image = Global.My.Resources.Resources.video_option
        Me.AnimationOptionsToolStripMenuItem.Name = "AnimationOptionsToolStripMenuItem"
        Me.AnimationOptionsToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'NextFrameToolStripMenuItem
        '
        Me.NextFrameToolStripMenuItem.Image = Global.My.Resources.Resources.next_frame
        Me.NextFrameToolStripMenuItem.Name = "NextFrameToolStripMenuItem"
        Me.NextFrameToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.NextFrameToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.NextFrameToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'PreviousFrameToolStripMenuItem
        '
        Me.PreviousFrameToolStripMenuItem.Image = Global.My.Resources.Resources.prev_frame
        Me.PreviousFrameToolStripMenuItem.Name = "PreviousFrameToolStripMenuItem"
        Me.PreviousFrameToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.PreviousFrameToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.PreviousFrameToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(138, 6)
        '
        'RewindAnimationToolStripMenuItem
        '
        Me.RewindAnimationToolStripMenuItem.Image = Global.My.Resources.Resources.repeat
        Me.RewindAnimationToolStripMenuItem.Name = "RewindAnimationToolStripMenuItem"
        Me.RewindAnimationToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RewindAnimationToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(138, 6)
        '
        'IncreaseSpeedToolStripMenuItem
        '
        Me.IncreaseSpeedToolStripMenuItem.Image = Global.My.Resources.Resources.fwd
        Me.IncreaseSpeedToolStripMenuItem.Name = "IncreaseSpeedToolStripMenuItem"
        Me.IncreaseSpeedToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.IncreaseSpeedToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ReduceSpeedToolStripMenuItem
        '
        Me.ReduceSpeedToolStripMenuItem.Image = Global.My.Resources.Resources.fbw
        Me.ReduceSpeedToolStripMenuItem.Name = "ReduceSpeedToolStripMenuItem"
        Me.ReduceSpeedToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.ReduceSpeedToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripMenuItemZoom
        '
        Me.ToolStripMenuItemZoom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomPlusToolStripMenuItem, Me.ZoomMinusToolStripMenuItem, Me.ToolStripSeparator8, Me.Zoom100ToolStripMenuItem, Me.FitToWindowToolStripMenuItem})
        Me.ToolStripMenuItemZoom.Image = Global.My.Resources.Resources.zoom
        Me.ToolStripMenuItemZoom.Name = "ToolStripMenuItemZoom"
        Me.ToolStripMenuItemZoom.Size = New System.Drawing.Size(141, 22)
        '
        'ZoomPlusToolStripMenuItem
        '
        Me.ZoomPlusToolStripMenuItem.Image = Global.My.Resources.Resources.zoom_plus
        Me.ZoomPlusToolStripMenuItem.Name = "ZoomPlusToolStripMenuItem"
        Me.ZoomPlusToolStripMenuItem.ShortcutKeyDisplayString = "+"
        Me.ZoomPlusToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        '
        'ZoomMinusToolStripMenuItem
        '
        Me.ZoomMinusToolStripMenuItem.Image = Global.My.Resources.Resources.zoom_minus
        Me.ZoomMinusToolStripMenuItem.Name = "ZoomMinusToolStripMenuItem"
        Me.ZoomMinusToolStripMenuItem.ShortcutKeyDisplayString = "-"
        Me.ZoomMinusToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(118, 6)
        '
        'Zoom100ToolStripMenuItem
        '
        Me.Zoom100ToolStripMenuItem.Image = Global.My.Resources.Resources.orginal_size
        Me.Zoom100ToolStripMenuItem.Name = "Zoom100ToolStripMenuItem"
        Me.Zoom100ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.Zoom100ToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        '
        'FitToWindowToolStripMenuItem
        '
        Me.FitToWindowToolStripMenuItem.Image = Global.My.Resources.Resources.fullwindows
        Me.FitToWindowToolStripMenuItem.Name = "FitToWindowToolStripMenuItem"
        Me.FitToWindowToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.FitToWindowToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(138, 6)
        '
        'SlideshowToolStripMenu
        '
        Me.SlideshowToolStripMenu.Enabled = False
        Me.SlideshowToolStripMenu.Image = Global.My.Resources.Resources.slideshow
        Me.SlideshowToolStripMenu.Name = "SlideshowToolStripMenu"
        Me.SlideshowToolStripMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Space), System.Windows.Forms.Keys)
        Me.SlideshowToolStripMenu.Size = New System.Drawing.Size(141, 22)
        '
        'ViewInFullScreenModeToolStripMenuItem
        '
        Me.ViewInFullScreenModeToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ViewInFullScreenModeToolStripMenuItem.Image = Global.My.Resources.Resources.fullscreen
        Me.ViewInFullScreenModeToolStripMenuItem.Name = "ViewInFullScreenModeToolStripMenuItem"
        Me.ViewInFullScreenModeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ViewInFullScreenModeToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(138, 6)
        '
        'ToolStripMenuItemPlaylist
        '
        Me.ToolStripMenuItemPlaylist.Image = Global.My.Resources.Resources.playlist
        Me.ToolStripMenuItemPlaylist.Name = "ToolStripMenuItemPlaylist"
        Me.ToolStripMenuItemPlaylist.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemPlaylist.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripMenuItemHidetoolbarContext
        '
        Me.ToolStripMenuItemHidetoolbarContext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStripMenuItemHidetoolbarContext.Image = Global.My.Resources.Resources.hidetoolbar
        Me.ToolStripMenuItemHidetoolbarContext.Name = "ToolStripMenuItemHidetoolbarContext"
        Me.ToolStripMenuItemHidetoolbarContext.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemHidetoolbarContext.Size = New System.Drawing.Size(141, 22)
        '
        'WindowAlwaysOnTopToolStripMenuItem
        '
        Me.WindowAlwaysOnTopToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.WindowAlwaysOnTopToolStripMenuItem.Image = Global.My.Resources.Resources.topmost
        Me.WindowAlwaysOnTopToolStripMenuItem.Name = "WindowAlwaysOnTopToolStripMenuItem"
        Me.WindowAlwaysOnTopToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.WindowAlwaysOnTopToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ChangeBackgroundColorToolStripMenuItem
        '
        Me.ChangeBackgroundColorToolStripMenuItem.Image = Global.My.Resources.Resources.background_color
        Me.ChangeBackgroundColorToolStripMenuItem.Name = "ChangeBackgroundColorToolStripMenuItem"
        Me.ChangeBackgroundColorToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.ChangeBackgroundColorToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(138, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = Global.My.Resources.Resources.quit
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LabelZoom
        '
        Me.LabelZoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelZoom.BackColor = System.Drawing.Color.AliceBlue
        Me.LabelZoom.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZoom.Location = New System.Drawing.Point(315, 10)
        Me.LabelZoom.Name = "LabelZoom"
        Me.LabelZoom.Size = New System.Drawing.Size(100, 30)
        Me.LabelZoom.TabIndex = 45
        Me.LabelZoom.Text = "100%"
        Me.LabelZoom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelZoom.Visible = False
        '
        'PrintDocument1
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'ZoomLabelTimer
        '
        Me.ZoomLabelTimer.Interval = 1500
        '
        'LabelUpdates
        '
        Me.LabelUpdates.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUpdates.BackColor = System.Drawing.Color.AliceBlue
        Me.LabelUpdates.Location = New System.Drawing.Point(0, 132)
        Me.LabelUpdates.Name = "LabelUpdates"
        Me.LabelUpdates.Size = New System.Drawing.Size(425, 35)
        Me.LabelUpdates.TabIndex = 44
        Me.LabelUpdates.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelUpdates.Visible = False
        '
        'Timer_language
        '
        Me.Timer_language.Interval = 500
        '
        'Playlist_Panel
        '
        Me.Playlist_Panel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Playlist_Panel.BackColor = System.Drawing.Color.AliceBlue
        Me.Playlist_Panel.Controls.Add(Me.Playlist_Names)
        Me.Playlist_Panel.Controls.Add(Me.Playlist_Grip)
        Me.Playlist_Panel.Controls.Add(Me.Playlist_Toolbar)
        Me.Playlist_Panel.Location = New System.Drawing.Point(265, 54)
        Me.Playlist_Panel.Name = "Playlist_Panel"
        Me.Playlist_Panel.Size = New System.Drawing.Size(160, 245)
        Me.Playlist_Panel.TabIndex = 46
        Me.Playlist_Panel.Visible = False
        '
        'Playlist_Names
        '
        Me.Playlist_Names.AllowDrop = True
        Me.Playlist_Names.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Playlist_Names.BackColor = System.Drawing.Color.White
        Me.Playlist_Names.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Playlist_Names.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Playlist_Names.Location = New System.Drawing.Point(8, 27)
        Me.Playlist_Names.Name = "Playlist_Names"
        Me.Playlist_Names.Size = New System.Drawing.Size(144, 210)
        Me.Playlist_Names.TabIndex = 3
        '
        'Playlist_Grip
        '
        Me.Playlist_Grip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Playlist_Grip.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.Playlist_Grip.Location = New System.Drawing.Point(0, 1)
        Me.Playlist_Grip.Name = "Playlist_Grip"
        Me.Playlist_Grip.Size = New System.Drawing.Size(4, 244)
        Me.Playlist_Grip.TabIndex = 2
        '
        'Playlist_Toolbar
        '
        Me.Playlist_Toolbar.BackColor = System.Drawing.Color.Transparent
        Me.Playlist_Toolbar.Dock = System.Windows.Forms.DockStyle.None
        Me.Playlist_Toolbar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Playlist_Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonAdd, Me.ToolStripButtonRemove, Me.ToolStripSeparator16, Me.ToolStripButtonMoveUp, Me.ToolStripButtonMoveDown, Me.ToolStripSeparator17, Me.ToolStripSplitButtonOrder})
        Me.Playlist_Toolbar.Location = New System.Drawing.Point(6, 0)
        Me.Playlist_Toolbar.Name = "Playlist_Toolbar"
        Me.Playlist_Toolbar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.Playlist_Toolbar.Size = New System.Drawing.Size(139, 25)
        Me.Playlist_Toolbar.TabIndex = 1
        Me.Playlist_Toolbar.Text = "ToolStrip1"
        '
        'ToolStripButtonAdd
        '
        Me.ToolStripButtonAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAdd.Image = Global.My.Resources.Resources.playlist_add
        Me.ToolStripButtonAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAdd.Name = "ToolStripButtonAdd"
        Me.ToolStripButtonAdd.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripButtonRemove
        '
        Me.ToolStripButtonRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonRemove.Enabled = False
        Me.ToolStripButtonRemove.Image = Global.My.Resources.Resources.playlist_remove
        Me.ToolStripButtonRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRemove.Name = "ToolStripButtonRemove"
        Me.ToolStripButtonRemove.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonMoveUp
        '
        Me.ToolStripButtonMoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonMoveUp.Enabled = False
        Me.ToolStripButtonMoveUp.Image = Global.My.Resources.Resources.playlist_moveup
        Me.ToolStripButtonMoveUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonMoveUp.Name = "ToolStripButtonMoveUp"
        Me.ToolStripButtonMoveUp.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonMoveUp.Text = "ToolStripButton3"
        '
        'ToolStripButtonMoveDown
        '
        Me.ToolStripButtonMoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonMoveDown.Enabled = False
        Me.ToolStripButtonMoveDown.Image = Global.My.Resources.Resources.playlist_movedown
        Me.ToolStripButtonMoveDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonMoveDown.Name = "ToolStripButtonMoveDown"
        Me.ToolStripButtonMoveDown.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonMoveDown.Text = "ToolStripButton1"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSplitButtonOrder
        '
        Me.ToolStripSplitButtonOrder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButtonOrder.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlphanumericToolStripMenuItem, Me.SizeToolStripMenuItem, Me.DateToolStripMenuItem, Me.ToolStripSeparator18, Me.RandomToolStripMenuItem, Me.InvertToolStripMenuItem})
        Me.ToolStripSplitButtonOrder.Enabled = False
        Me.ToolStripSplitButtonOrder.Image = Global.My.Resources.Resources.playlist_order
        Me.ToolStripSplitButtonOrder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButtonOrder.Name = "ToolStripSplitButtonOrder"
        Me.ToolStripSplitButtonOrder.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButtonOrder.Text = "ToolStripSplitButton2"
        '
        'AlphanumericToolStripMenuItem
        '
        Me.AlphanumericToolStripMenuItem.Image = Global.My.Resources.Resources.Playlist_sort_alpha
        Me.AlphanumericToolStripMenuItem.Name = "AlphanumericToolStripMenuItem"
        Me.AlphanumericToolStripMenuItem.Size = New System.Drawing.Size(67, 22)
        '
        'SizeToolStripMenuItem
        '
        Me.SizeToolStripMenuItem.Image = Global.My.Resources.Resources.Playlist_sort_size
        Me.SizeToolStripMenuItem.Name = "SizeToolStripMenuItem"
        Me.SizeToolStripMenuItem.Size = New System.Drawing.Size(67, 22)
        '
        'DateToolStripMenuItem
        '
        Me.DateToolStripMenuItem.Image = Global.My.Resources.Resources.Playlist_sort_date
        Me.DateToolStripMenuItem.Name = "DateToolStripMenuItem"
        Me.DateToolStripMenuItem.Size = New System.Drawing.Size(67, 22)
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(64, 6)
        '
        'RandomToolStripMenuItem
        '
        Me.RandomToolStripMenuItem.Image = Global.My.Resources.Resources.Playlist_sort_random
        Me.RandomToolStripMenuItem.Name = "RandomToolStripMenuItem"
        Me.RandomToolStripMenuItem.Size = New System.Drawing.Size(67, 22)
        '
        'InvertToolStripMenuItem
        '
        Me.InvertToolStripMenuItem.Image = Global.My.Resources.Resources.Playlist_sort_reverse
        Me.InvertToolStripMenuItem.Name = "InvertToolStripMenuItem"
        Me.InvertToolStripMenuItem.Size = New System.Drawing.Size(67, 22)
        '
        'main_form
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(425, 336)
        Me.Controls.Add(Me.Playlist_Panel)
        Me.Controls.Add(Me.LabelUpdates)
        Me.Controls.Add(Me.LabelZoom)
        Me.Controls.Add(Me.LabelMain)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.PictureBox1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(315, 114)
        Me.Name = "main_form"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = appId
        Me.TopMost = True
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RightClickContextMenu.ResumeLayout(False)
        Me.Playlist_Panel.ResumeLayout(False)
        Me.Playlist_Panel.PerformLayout()
        Me.Playlist_Toolbar.ResumeLayout(False)
        Me.Playlist_Toolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
