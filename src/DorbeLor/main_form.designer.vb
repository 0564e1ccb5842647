Namespace DorbeLor
Partial Class main_form
    Inherits System.Windows.Forms.Form

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main_form))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolBar = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonPlayPause = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonStop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAnimOptions = New System.Windows.Forms.ToolStripSplitButton()
        Me.FotogrammaSuccessivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FotogrammaRecedenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RiavvolgiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AvantiVeloceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndietroVeloceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonZoomMinus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonZoomPlus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonZoom100 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonZoomFit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonPrev_file = New System.Windows.Forms.ToolStripButton()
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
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
        Me.ToolStripMenuItemHidetoolbarContext = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowAlwaysOnTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeBackgroundColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LabelZoom = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ZoomLabelTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolBar.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonPlayPause, Me.ToolStripButtonStop, Me.ToolStripButtonAnimOptions, Me.ToolStripSeparator2, Me.ToolStripButtonZoomMinus, Me.ToolStripButtonZoomPlus, Me.ToolStripButtonZoom100, Me.ToolStripButtonZoomFit, Me.ToolStripSeparator1, Me.ToolStripButtonPrev_file, Me.ToolStripButtonNext_file, Me.ToolStripSeparator3, Me.ToolStripButtonOpen, Me.ToolStripSplitButtonTools})
        Me.ToolBar.Location = New System.Drawing.Point(100, 306)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolBar.Size = New System.Drawing.Size(292, 25)
        Me.ToolBar.TabIndex = 41
        '
        'ToolStripButtonPlayPause
        '
        Me.ToolStripButtonPlayPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonPlayPause.Enabled = False
        Me.ToolStripButtonPlayPause.Image = My.Resources.Resources.play
        Me.ToolStripButtonPlayPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPlayPause.Name = "ToolStripButtonPlayPause"
        Me.ToolStripButtonPlayPause.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripButtonStop
        '
        Me.ToolStripButtonStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonStop.Enabled = False
        Me.ToolStripButtonStop.Image = My.Resources.Resources.stop_anim
        Me.ToolStripButtonStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonStop.Name = "ToolStripButtonStop"
        Me.ToolStripButtonStop.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripButtonAnimOptions
        '
        Me.ToolStripButtonAnimOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAnimOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FotogrammaSuccessivoToolStripMenuItem, Me.FotogrammaRecedenteToolStripMenuItem, Me.ToolStripSeparator4, Me.RiavvolgiToolStripMenuItem, Me.ToolStripSeparator5, Me.AvantiVeloceToolStripMenuItem, Me.IndietroVeloceToolStripMenuItem})
        Me.ToolStripButtonAnimOptions.Enabled = False
        Me.ToolStripButtonAnimOptions.Image = My.Resources.Resources.video_option
        Me.ToolStripButtonAnimOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAnimOptions.Name = "ToolStripButtonAnimOptions"
        Me.ToolStripButtonAnimOptions.Size = New System.Drawing.Size(32, 22)
        '
        'FotogrammaSuccessivoToolStripMenuItem
        '
        Me.FotogrammaSuccessivoToolStripMenuItem.Image = My.Resources.Resources.next_frame
        Me.FotogrammaSuccessivoToolStripMenuItem.Name = "FotogrammaSuccessivoToolStripMenuItem"
        Me.FotogrammaSuccessivoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.FotogrammaSuccessivoToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        '
        'FotogrammaRecedenteToolStripMenuItem
        '
        Me.FotogrammaRecedenteToolStripMenuItem.Image = My.Resources.Resources.prev_frame
        Me.FotogrammaRecedenteToolStripMenuItem.Name = "FotogrammaRecedenteToolStripMenuItem"
        Me.FotogrammaRecedenteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.FotogrammaRecedenteToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(129, 6)
        '
        'RiavvolgiToolStripMenuItem
        '
        Me.RiavvolgiToolStripMenuItem.Image = My.Resources.Resources.repeat
        Me.RiavvolgiToolStripMenuItem.Name = "RiavvolgiToolStripMenuItem"
        Me.RiavvolgiToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RiavvolgiToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(129, 6)
        '
        'AvantiVeloceToolStripMenuItem
        '
        Me.AvantiVeloceToolStripMenuItem.Image = My.Resources.Resources.fwd
        Me.AvantiVeloceToolStripMenuItem.Name = "AvantiVeloceToolStripMenuItem"
        Me.AvantiVeloceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.AvantiVeloceToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        '
        'IndietroVeloceToolStripMenuItem
        '
        Me.IndietroVeloceToolStripMenuItem.Image = My.Resources.Resources.fbw
        Me.IndietroVeloceToolStripMenuItem.Name = "IndietroVeloceToolStripMenuItem"
        Me.IndietroVeloceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.IndietroVeloceToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonZoomMinus
        '
        Me.ToolStripButtonZoomMinus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonZoomMinus.Enabled = False
        Me.ToolStripButtonZoomMinus.Image = My.Resources.Resources.zoom_minus
        Me.ToolStripButtonZoomMinus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonZoomMinus.Name = "ToolStripButtonZoomMinus"
        Me.ToolStripButtonZoomMinus.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripButtonZoomPlus
        '
        Me.ToolStripButtonZoomPlus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonZoomPlus.Enabled = False
        Me.ToolStripButtonZoomPlus.Image = My.Resources.Resources.zoom_plus
        Me.ToolStripButtonZoomPlus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonZoomPlus.Name = "ToolStripButtonZoomPlus"
        Me.ToolStripButtonZoomPlus.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripButtonZoom100
        '
        Me.ToolStripButtonZoom100.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonZoom100.Enabled = False
        Me.ToolStripButtonZoom100.Image = My.Resources.Resources.orginal_size
        Me.ToolStripButtonZoom100.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonZoom100.Name = "ToolStripButtonZoom100"
        Me.ToolStripButtonZoom100.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripButtonZoomFit
        '
        Me.ToolStripButtonZoomFit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonZoomFit.Enabled = False
        Me.ToolStripButtonZoomFit.Image = My.Resources.Resources.fullwindows
        Me.ToolStripButtonZoomFit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonZoomFit.Name = "ToolStripButtonZoomFit"
        Me.ToolStripButtonZoomFit.Size = New System.Drawing.Size(23, 22)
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
        Me.ToolStripButtonPrev_file.Image = My.Resources.Resources.file_prev
        Me.ToolStripButtonPrev_file.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPrev_file.Name = "ToolStripButtonPrev_file"
        Me.ToolStripButtonPrev_file.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripButtonNext_file
        '
        Me.ToolStripButtonNext_file.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonNext_file.Enabled = False
        Me.ToolStripButtonNext_file.Image = My.Resources.Resources.file_next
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
        Me.ToolStripButtonOpen.Image = My.Resources.Resources.open
        Me.ToolStripButtonOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonOpen.Name = "ToolStripButtonOpen"
        Me.ToolStripButtonOpen.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripSplitButtonTools
        '
        Me.ToolStripSplitButtonTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButtonTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvaFotogrammaAttualeToolStripMenuItem, Me.ToolStripMenuItemDelete, Me.StampaFotogrammaToolStripMenuItem, Me.ProprietàFileGIFToolStripMenuItem, Me.ToolStripSeparator6, Me.SlideshowToolStripMenuItem, Me.ViewInFullScreenToolStripMenuItem, Me.ToolStripSeparator14, Me.ToolStripMenuItemHidetoolbar, Me.ToolStriptopmost, Me.BackgroundColorToolStripMenuItem, Me.ToolStripSeparator7, Me.CercaAggiornamentiOnlineToolStripMenuItem, Me.ImpostazioniToolStripMenuItem, Me.InformazioniSuToolStripMenuItem})
        Me.ToolStripSplitButtonTools.Image = My.Resources.Resources.options
        Me.ToolStripSplitButtonTools.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButtonTools.Name = "ToolStripSplitButtonTools"
        Me.ToolStripSplitButtonTools.Size = New System.Drawing.Size(32, 22)
        '
        'SalvaFotogrammaAttualeToolStripMenuItem
        '
        Me.SalvaFotogrammaAttualeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveCurrentFrameToolStripMenuItem, Me.SaveAllFramesToolStripMenuItem})
        Me.SalvaFotogrammaAttualeToolStripMenuItem.Enabled = False
        Me.SalvaFotogrammaAttualeToolStripMenuItem.Image = My.Resources.Resources.save
        Me.SalvaFotogrammaAttualeToolStripMenuItem.Name = "SalvaFotogrammaAttualeToolStripMenuItem"
        Me.SalvaFotogrammaAttualeToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'SaveCurrentFrameToolStripMenuItem
        '
        Me.SaveCurrentFrameToolStripMenuItem.Image = My.Resources.Resources.singleframe
        Me.SaveCurrentFrameToolStripMenuItem.Name = "SaveCurrentFrameToolStripMenuItem"
        Me.SaveCurrentFrameToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveCurrentFrameToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        '
        'SaveAllFramesToolStripMenuItem
        '
        Me.SaveAllFramesToolStripMenuItem.Image = My.Resources.Resources.multiframe
        Me.SaveAllFramesToolStripMenuItem.Name = "SaveAllFramesToolStripMenuItem"
        Me.SaveAllFramesToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveAllFramesToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        '
        'ToolStripMenuItemDelete
        '
        Me.ToolStripMenuItemDelete.Enabled = False
        Me.ToolStripMenuItemDelete.Image = My.Resources.Resources.delete
        Me.ToolStripMenuItemDelete.Name = "ToolStripMenuItemDelete"
        Me.ToolStripMenuItemDelete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.ToolStripMenuItemDelete.Size = New System.Drawing.Size(152, 22)
        '
        'StampaFotogrammaToolStripMenuItem
        '
        Me.StampaFotogrammaToolStripMenuItem.Enabled = False
        Me.StampaFotogrammaToolStripMenuItem.Image = My.Resources.Resources.print
        Me.StampaFotogrammaToolStripMenuItem.Name = "StampaFotogrammaToolStripMenuItem"
        Me.StampaFotogrammaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.StampaFotogrammaToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'ProprietàFileGIFToolStripMenuItem
        '
        Me.ProprietàFileGIFToolStripMenuItem.Enabled = False
        Me.ProprietàFileGIFToolStripMenuItem.Image = My.Resources.Resources.file_info
        Me.ProprietàFileGIFToolStripMenuItem.Name = "ProprietàFileGIFToolStripMenuItem"
        Me.ProprietàFileGIFToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ProprietàFileGIFToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(149, 6)
        '
        'SlideshowToolStripMenuItem
        '
        Me.SlideshowToolStripMenuItem.Enabled = False
        Me.SlideshowToolStripMenuItem.Image = My.Resources.Resources.slideshow
        Me.SlideshowToolStripMenuItem.Name = "SlideshowToolStripMenuItem"
        Me.SlideshowToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Space), System.Windows.Forms.Keys)
        Me.SlideshowToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'ViewInFullScreenToolStripMenuItem
        '
        Me.ViewInFullScreenToolStripMenuItem.Enabled = False
        Me.ViewInFullScreenToolStripMenuItem.Image = My.Resources.Resources.fullscreen
        Me.ViewInFullScreenToolStripMenuItem.Name = "ViewInFullScreenToolStripMenuItem"
        Me.ViewInFullScreenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ViewInFullScreenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(149, 6)
        '
        'ToolStripMenuItemHidetoolbar
        '
        Me.ToolStripMenuItemHidetoolbar.Image = My.Resources.Resources.hidetoolbar
        Me.ToolStripMenuItemHidetoolbar.Name = "ToolStripMenuItemHidetoolbar"
        Me.ToolStripMenuItemHidetoolbar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemHidetoolbar.Size = New System.Drawing.Size(152, 22)
        '
        'ToolStriptopmost
        '
        Me.ToolStriptopmost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStriptopmost.Image = My.Resources.Resources.topmost
        Me.ToolStriptopmost.Name = "ToolStriptopmost"
        Me.ToolStriptopmost.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.ToolStriptopmost.Size = New System.Drawing.Size(152, 22)
        '
        'BackgroundColorToolStripMenuItem
        '
        Me.BackgroundColorToolStripMenuItem.Image = My.Resources.Resources.background_color
        Me.BackgroundColorToolStripMenuItem.Name = "BackgroundColorToolStripMenuItem"
        Me.BackgroundColorToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BackgroundColorToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(149, 6)
        '
        'CercaAggiornamentiOnlineToolStripMenuItem
        '
        Me.CercaAggiornamentiOnlineToolStripMenuItem.Image = My.Resources.Resources.update
        Me.CercaAggiornamentiOnlineToolStripMenuItem.Name = "CercaAggiornamentiOnlineToolStripMenuItem"
        Me.CercaAggiornamentiOnlineToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.CercaAggiornamentiOnlineToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'ImpostazioniToolStripMenuItem
        '
        Me.ImpostazioniToolStripMenuItem.Image = My.Resources.Resources.settings
        Me.ImpostazioniToolStripMenuItem.Name = "ImpostazioniToolStripMenuItem"
        Me.ImpostazioniToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ImpostazioniToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'InformazioniSuToolStripMenuItem
        '
        Me.InformazioniSuToolStripMenuItem.Image = My.Resources.Resources.info
        Me.InformazioniSuToolStripMenuItem.Name = "InformazioniSuToolStripMenuItem"
        Me.InformazioniSuToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
        Me.InformazioniSuToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.AliceBlue
        Me.Label1.Location = New System.Drawing.Point(0, 132)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(425, 35)
        Me.Label1.TabIndex = 5
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ColorDialog1
        '
        Me.ColorDialog1.Color = System.Drawing.Color.White
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.PictureBox2.Location = New System.Drawing.Point(66, 330)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(300, 4)
        Me.PictureBox2.TabIndex = 42
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PictureBox1.Location = New System.Drawing.Point(-1, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(427, 301)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.CloseToolStripMenuItem, Me.ToolStripMenuItemDeleteContext, Me.ToolStripMenuItemInfo, Me.ToolStripSeparator15, Me.AnimationOptionsToolStripMenuItem, Me.ToolStripMenuItemZoom, Me.ToolStripSeparator12, Me.SlideshowToolStripMenu, Me.ViewInFullScreenModeToolStripMenuItem, Me.ToolStripSeparator13, Me.ToolStripMenuItemHidetoolbarContext, Me.WindowAlwaysOnTopToolStripMenuItem, Me.ChangeBackgroundColorToolStripMenuItem, Me.ToolStripSeparator11, Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 314)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = My.Resources.Resources.open
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Image = My.Resources.Resources.close
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'ToolStripMenuItemDeleteContext
        '
        Me.ToolStripMenuItemDeleteContext.Image = My.Resources.Resources.delete
        Me.ToolStripMenuItemDeleteContext.Name = "ToolStripMenuItemDeleteContext"
        Me.ToolStripMenuItemDeleteContext.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.ToolStripMenuItemDeleteContext.Size = New System.Drawing.Size(152, 22)
        '
        'ToolStripMenuItemInfo
        '
        Me.ToolStripMenuItemInfo.Image = My.Resources.Resources.file_info
        Me.ToolStripMenuItemInfo.Name = "ToolStripMenuItemInfo"
        Me.ToolStripMenuItemInfo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemInfo.Size = New System.Drawing.Size(152, 22)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(149, 6)
        '
        'AnimationOptionsToolStripMenuItem
        '
        Me.AnimationOptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NextFrameToolStripMenuItem, Me.PreviousFrameToolStripMenuItem, Me.ToolStripSeparator9, Me.RewindAnimationToolStripMenuItem, Me.ToolStripSeparator10, Me.IncreaseSpeedToolStripMenuItem, Me.ReduceSpeedToolStripMenuItem})
        Me.AnimationOptionsToolStripMenuItem.Image = My.Resources.Resources.video_option
        Me.AnimationOptionsToolStripMenuItem.Name = "AnimationOptionsToolStripMenuItem"
        Me.AnimationOptionsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'NextFrameToolStripMenuItem
        '
        Me.NextFrameToolStripMenuItem.Image = My.Resources.Resources.next_frame
        Me.NextFrameToolStripMenuItem.Name = "NextFrameToolStripMenuItem"
        Me.NextFrameToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.NextFrameToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.NextFrameToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        '
        'PreviousFrameToolStripMenuItem
        '
        Me.PreviousFrameToolStripMenuItem.Image = My.Resources.Resources.prev_frame
        Me.PreviousFrameToolStripMenuItem.Name = "PreviousFrameToolStripMenuItem"
        Me.PreviousFrameToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.PreviousFrameToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.PreviousFrameToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(129, 6)
        '
        'RewindAnimationToolStripMenuItem
        '
        Me.RewindAnimationToolStripMenuItem.Image = My.Resources.Resources.repeat
        Me.RewindAnimationToolStripMenuItem.Name = "RewindAnimationToolStripMenuItem"
        Me.RewindAnimationToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RewindAnimationToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(129, 6)
        '
        'IncreaseSpeedToolStripMenuItem
        '
        Me.IncreaseSpeedToolStripMenuItem.Image = My.Resources.Resources.fwd
        Me.IncreaseSpeedToolStripMenuItem.Name = "IncreaseSpeedToolStripMenuItem"
        Me.IncreaseSpeedToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.IncreaseSpeedToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        '
        'ReduceSpeedToolStripMenuItem
        '
        Me.ReduceSpeedToolStripMenuItem.Image = My.Resources.Resources.fbw
        Me.ReduceSpeedToolStripMenuItem.Name = "ReduceSpeedToolStripMenuItem"
        Me.ReduceSpeedToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.ReduceSpeedToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        '
        'ToolStripMenuItemZoom
        '
        Me.ToolStripMenuItemZoom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomPlusToolStripMenuItem, Me.ZoomMinusToolStripMenuItem, Me.ToolStripSeparator8, Me.Zoom100ToolStripMenuItem, Me.FitToWindowToolStripMenuItem})
        Me.ToolStripMenuItemZoom.Image = My.Resources.Resources.zoom
        Me.ToolStripMenuItemZoom.Name = "ToolStripMenuItemZoom"
        Me.ToolStripMenuItemZoom.Size = New System.Drawing.Size(152, 22)
        '
        'ZoomPlusToolStripMenuItem
        '
        Me.ZoomPlusToolStripMenuItem.Image = My.Resources.Resources.zoom_plus
        Me.ZoomPlusToolStripMenuItem.Name = "ZoomPlusToolStripMenuItem"
        Me.ZoomPlusToolStripMenuItem.ShortcutKeyDisplayString = "+"
        Me.ZoomPlusToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        '
        'ZoomMinusToolStripMenuItem
        '
        Me.ZoomMinusToolStripMenuItem.Image = My.Resources.Resources.zoom_minus
        Me.ZoomMinusToolStripMenuItem.Name = "ZoomMinusToolStripMenuItem"
        Me.ZoomMinusToolStripMenuItem.ShortcutKeyDisplayString = "-"
        Me.ZoomMinusToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(109, 6)
        '
        'Zoom100ToolStripMenuItem
        '
        Me.Zoom100ToolStripMenuItem.Image = My.Resources.Resources.orginal_size
        Me.Zoom100ToolStripMenuItem.Name = "Zoom100ToolStripMenuItem"
        Me.Zoom100ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.Zoom100ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        '
        'FitToWindowToolStripMenuItem
        '
        Me.FitToWindowToolStripMenuItem.Image = My.Resources.Resources.fullwindows
        Me.FitToWindowToolStripMenuItem.Name = "FitToWindowToolStripMenuItem"
        Me.FitToWindowToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.FitToWindowToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(149, 6)
        '
        'SlideshowToolStripMenu
        '
        Me.SlideshowToolStripMenu.Enabled = False
        Me.SlideshowToolStripMenu.Image = My.Resources.Resources.slideshow
        Me.SlideshowToolStripMenu.Name = "SlideshowToolStripMenu"
        Me.SlideshowToolStripMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Space), System.Windows.Forms.Keys)
        Me.SlideshowToolStripMenu.Size = New System.Drawing.Size(152, 22)
        '
        'ViewInFullScreenModeToolStripMenuItem
        '
        Me.ViewInFullScreenModeToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ViewInFullScreenModeToolStripMenuItem.Image = My.Resources.Resources.fullscreen
        Me.ViewInFullScreenModeToolStripMenuItem.Name = "ViewInFullScreenModeToolStripMenuItem"
        Me.ViewInFullScreenModeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ViewInFullScreenModeToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(149, 6)
        '
        'ToolStripMenuItemHidetoolbarContext
        '
        Me.ToolStripMenuItemHidetoolbarContext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStripMenuItemHidetoolbarContext.Image = My.Resources.Resources.hidetoolbar
        Me.ToolStripMenuItemHidetoolbarContext.Name = "ToolStripMenuItemHidetoolbarContext"
        Me.ToolStripMenuItemHidetoolbarContext.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemHidetoolbarContext.Size = New System.Drawing.Size(152, 22)
        '
        'WindowAlwaysOnTopToolStripMenuItem
        '
        Me.WindowAlwaysOnTopToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.WindowAlwaysOnTopToolStripMenuItem.Image = My.Resources.Resources.topmost
        Me.WindowAlwaysOnTopToolStripMenuItem.Name = "WindowAlwaysOnTopToolStripMenuItem"
        Me.WindowAlwaysOnTopToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.WindowAlwaysOnTopToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'ChangeBackgroundColorToolStripMenuItem
        '
        Me.ChangeBackgroundColorToolStripMenuItem.Image = My.Resources.Resources.background_color
        Me.ChangeBackgroundColorToolStripMenuItem.Name = "ChangeBackgroundColorToolStripMenuItem"
        Me.ChangeBackgroundColorToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.ChangeBackgroundColorToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(149, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.quit
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.PictureBox3.Image = My.Resources.Resources.whiteglow
        Me.PictureBox3.Location = New System.Drawing.Point(66, 308)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(300, 22)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 43
        Me.PictureBox3.TabStop = False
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
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.AliceBlue
        Me.Label2.Location = New System.Drawing.Point(0, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(425, 35)
        Me.Label2.TabIndex = 44
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Visible = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 500
        '
        'main_form
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(425, 336)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelZoom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox3)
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
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
