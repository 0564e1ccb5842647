Namespace WindowsGifPlayer
Partial Class main_form
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata utilizzando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main_form))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolBar = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripSplitButton
        Me.FotogrammaSuccessivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FotogrammaRecedenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.RiavvolgiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.AvantiVeloceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndietroVeloceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Prev_file = New System.Windows.Forms.ToolStripButton
        Me.Next_file = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSplitButtonTools = New System.Windows.Forms.ToolStripSplitButton
        Me.SalvaFotogrammaAttualeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveCurrentFrameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAllFramesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StampaFotogrammaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProprietàFileGIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ViewInFullScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemHidetoolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStriptopmost = New System.Windows.Forms.ToolStripMenuItem
        Me.BackgroundColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.CercaAggiornamentiOnlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImpostazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InformazioniSuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ViewInFullScreenModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnimationOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NextFrameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreviousFrameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.RewindAnimationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.IncreaseSpeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReduceSpeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoomToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.Zoom100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FitToWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemHidetoolbarContext = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowAlwaysOnTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeBackgroundColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.LabelZoom = New System.Windows.Forms.Label
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.ZoomLabelTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolBar.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'ToolBar
        '
        Me.ToolBar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ToolBar.BackColor = System.Drawing.Color.Transparent
        Me.ToolBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolBar.CanOverflow = False
        Me.ToolBar.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripSeparator2, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripSeparator1, Me.Prev_file, Me.Next_file, Me.ToolStripSeparator3, Me.ToolStripButton2, Me.ToolStripSplitButtonTools})
        Me.ToolBar.Location = New System.Drawing.Point(121, 306)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolBar.Size = New System.Drawing.Size(323, 25)
        Me.ToolBar.TabIndex = 41
        Me.ToolBar.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Enabled = False
        Me.ToolStripButton1.Image = My.Resources.Resources.play
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Play"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Enabled = False
        Me.ToolStripButton3.Image = My.Resources.Resources.stop_anim
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "Stop"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FotogrammaSuccessivoToolStripMenuItem, Me.FotogrammaRecedenteToolStripMenuItem, Me.ToolStripSeparator4, Me.RiavvolgiToolStripMenuItem, Me.ToolStripSeparator5, Me.AvantiVeloceToolStripMenuItem, Me.IndietroVeloceToolStripMenuItem})
        Me.ToolStripButton4.Enabled = False
        Me.ToolStripButton4.Image = My.Resources.Resources.video_option
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripButton4.Text = "Animation options"
        '
        'FotogrammaSuccessivoToolStripMenuItem
        '
        Me.FotogrammaSuccessivoToolStripMenuItem.Image = My.Resources.Resources.next_frame
        Me.FotogrammaSuccessivoToolStripMenuItem.Name = "FotogrammaSuccessivoToolStripMenuItem"
        Me.FotogrammaSuccessivoToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.FotogrammaSuccessivoToolStripMenuItem.Text = "Next frame"
        '
        'FotogrammaRecedenteToolStripMenuItem
        '
        Me.FotogrammaRecedenteToolStripMenuItem.Image = My.Resources.Resources.prev_frame
        Me.FotogrammaRecedenteToolStripMenuItem.Name = "FotogrammaRecedenteToolStripMenuItem"
        Me.FotogrammaRecedenteToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.FotogrammaRecedenteToolStripMenuItem.Text = "Previous frame"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(167, 6)
        '
        'RiavvolgiToolStripMenuItem
        '
        Me.RiavvolgiToolStripMenuItem.Image = My.Resources.Resources.repeat
        Me.RiavvolgiToolStripMenuItem.Name = "RiavvolgiToolStripMenuItem"
        Me.RiavvolgiToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RiavvolgiToolStripMenuItem.Text = "Rewind animation"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(167, 6)
        '
        'AvantiVeloceToolStripMenuItem
        '
        Me.AvantiVeloceToolStripMenuItem.Image = My.Resources.Resources.fwd
        Me.AvantiVeloceToolStripMenuItem.Name = "AvantiVeloceToolStripMenuItem"
        Me.AvantiVeloceToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.AvantiVeloceToolStripMenuItem.Text = "Increase speed"
        '
        'IndietroVeloceToolStripMenuItem
        '
        Me.IndietroVeloceToolStripMenuItem.Image = My.Resources.Resources.fbw
        Me.IndietroVeloceToolStripMenuItem.Name = "IndietroVeloceToolStripMenuItem"
        Me.IndietroVeloceToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.IndietroVeloceToolStripMenuItem.Text = "Reduce speed"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Enabled = False
        Me.ToolStripButton5.Image = My.Resources.Resources.zoom_minus
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "Zoom -"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Enabled = False
        Me.ToolStripButton6.Image = My.Resources.Resources.zoom_plus
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Text = "Zoom +"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Enabled = False
        Me.ToolStripButton7.Image = My.Resources.Resources.orginal_size
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton7.Text = "Zoom 100%"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Enabled = False
        Me.ToolStripButton8.Image = My.Resources.Resources.fullwindows
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton8.Text = "Fit to Window"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'Prev_file
        '
        Me.Prev_file.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Prev_file.Enabled = False
        Me.Prev_file.Image = My.Resources.Resources.file_prev
        Me.Prev_file.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Prev_file.Name = "Prev_file"
        Me.Prev_file.Size = New System.Drawing.Size(23, 22)
        Me.Prev_file.Text = "Previous file"
        '
        'Next_file
        '
        Me.Next_file.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Next_file.Enabled = False
        Me.Next_file.Image = My.Resources.Resources.file_next
        Me.Next_file.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Next_file.Name = "Next_file"
        Me.Next_file.Size = New System.Drawing.Size(23, 22)
        Me.Next_file.Text = "Next file"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.open
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "Open"
        '
        'ToolStripSplitButtonTools
        '
        Me.ToolStripSplitButtonTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButtonTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvaFotogrammaAttualeToolStripMenuItem, Me.StampaFotogrammaToolStripMenuItem, Me.ProprietàFileGIFToolStripMenuItem, Me.ToolStripSeparator6, Me.ViewInFullScreenToolStripMenuItem, Me.ToolStripMenuItemHidetoolbar, Me.ToolStriptopmost, Me.BackgroundColorToolStripMenuItem, Me.ToolStripSeparator7, Me.CercaAggiornamentiOnlineToolStripMenuItem, Me.ImpostazioniToolStripMenuItem, Me.InformazioniSuToolStripMenuItem})
        Me.ToolStripSplitButtonTools.Image = My.Resources.Resources.options
        Me.ToolStripSplitButtonTools.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButtonTools.Name = "ToolStripSplitButtonTools"
        Me.ToolStripSplitButtonTools.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButtonTools.Text = "Tools"
        '
        'SalvaFotogrammaAttualeToolStripMenuItem
        '
        Me.SalvaFotogrammaAttualeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveCurrentFrameToolStripMenuItem, Me.SaveAllFramesToolStripMenuItem})
        Me.SalvaFotogrammaAttualeToolStripMenuItem.Enabled = False
        Me.SalvaFotogrammaAttualeToolStripMenuItem.Image = My.Resources.Resources.save
        Me.SalvaFotogrammaAttualeToolStripMenuItem.Name = "SalvaFotogrammaAttualeToolStripMenuItem"
        Me.SalvaFotogrammaAttualeToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.SalvaFotogrammaAttualeToolStripMenuItem.Text = "Save frames"
        '
        'SaveCurrentFrameToolStripMenuItem
        '
        Me.SaveCurrentFrameToolStripMenuItem.Image = My.Resources.Resources.singleframe
        Me.SaveCurrentFrameToolStripMenuItem.Name = "SaveCurrentFrameToolStripMenuItem"
        Me.SaveCurrentFrameToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveCurrentFrameToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.SaveCurrentFrameToolStripMenuItem.Text = "Save current frame"
        '
        'SaveAllFramesToolStripMenuItem
        '
        Me.SaveAllFramesToolStripMenuItem.Image = My.Resources.Resources.multiframe
        Me.SaveAllFramesToolStripMenuItem.Name = "SaveAllFramesToolStripMenuItem"
        Me.SaveAllFramesToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                        Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveAllFramesToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.SaveAllFramesToolStripMenuItem.Text = "Save all frames"
        '
        'StampaFotogrammaToolStripMenuItem
        '
        Me.StampaFotogrammaToolStripMenuItem.Enabled = False
        Me.StampaFotogrammaToolStripMenuItem.Image = My.Resources.Resources.print
        Me.StampaFotogrammaToolStripMenuItem.Name = "StampaFotogrammaToolStripMenuItem"
        Me.StampaFotogrammaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.StampaFotogrammaToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.StampaFotogrammaToolStripMenuItem.Text = "Print current frame"
        '
        'ProprietàFileGIFToolStripMenuItem
        '
        Me.ProprietàFileGIFToolStripMenuItem.Enabled = False
        Me.ProprietàFileGIFToolStripMenuItem.Image = My.Resources.Resources.file_info
        Me.ProprietàFileGIFToolStripMenuItem.Name = "ProprietàFileGIFToolStripMenuItem"
        Me.ProprietàFileGIFToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ProprietàFileGIFToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.ProprietàFileGIFToolStripMenuItem.Text = "File properties.."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(250, 6)
        '
        'ViewInFullScreenToolStripMenuItem
        '
        Me.ViewInFullScreenToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ViewInFullScreenToolStripMenuItem.Enabled = False
        Me.ViewInFullScreenToolStripMenuItem.Image = My.Resources.Resources.fullscreen
        Me.ViewInFullScreenToolStripMenuItem.Name = "ViewInFullScreenToolStripMenuItem"
        Me.ViewInFullScreenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ViewInFullScreenToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.ViewInFullScreenToolStripMenuItem.Text = "View in full screen mode"
        '
        'ToolStripMenuItemHidetoolbar
        '
        Me.ToolStripMenuItemHidetoolbar.Image = My.Resources.Resources.hidetoolbar
        Me.ToolStripMenuItemHidetoolbar.Name = "ToolStripMenuItemHidetoolbar"
        Me.ToolStripMenuItemHidetoolbar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemHidetoolbar.Size = New System.Drawing.Size(253, 22)
        Me.ToolStripMenuItemHidetoolbar.Text = "Hide toolbar"
        '
        'ToolStriptopmost
        '
        Me.ToolStriptopmost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStriptopmost.Image = My.Resources.Resources.topmost
        Me.ToolStriptopmost.Name = "ToolStriptopmost"
        Me.ToolStriptopmost.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.ToolStriptopmost.Size = New System.Drawing.Size(253, 22)
        Me.ToolStriptopmost.Text = "Window always on top"
        '
        'BackgroundColorToolStripMenuItem
        '
        Me.BackgroundColorToolStripMenuItem.Image = My.Resources.Resources.background_color
        Me.BackgroundColorToolStripMenuItem.Name = "BackgroundColorToolStripMenuItem"
        Me.BackgroundColorToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BackgroundColorToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.BackgroundColorToolStripMenuItem.Text = "Change background color"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(250, 6)
        '
        'CercaAggiornamentiOnlineToolStripMenuItem
        '
        Me.CercaAggiornamentiOnlineToolStripMenuItem.Image = My.Resources.Resources.update
        Me.CercaAggiornamentiOnlineToolStripMenuItem.Name = "CercaAggiornamentiOnlineToolStripMenuItem"
        Me.CercaAggiornamentiOnlineToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.CercaAggiornamentiOnlineToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.CercaAggiornamentiOnlineToolStripMenuItem.Text = "Check for updates online"
        '
        'ImpostazioniToolStripMenuItem
        '
        Me.ImpostazioniToolStripMenuItem.Image = My.Resources.Resources.settings
        Me.ImpostazioniToolStripMenuItem.Name = "ImpostazioniToolStripMenuItem"
        Me.ImpostazioniToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ImpostazioniToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.ImpostazioniToolStripMenuItem.Text = "Advanced settings"
        '
        'InformazioniSuToolStripMenuItem
        '
        Me.InformazioniSuToolStripMenuItem.Image = My.Resources.Resources.info
        Me.InformazioniSuToolStripMenuItem.Name = "InformazioniSuToolStripMenuItem"
        Me.InformazioniSuToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
        Me.InformazioniSuToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.InformazioniSuToolStripMenuItem.Text = "About 7GIF.."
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
        Me.Label1.Text = "No GIF has been loaded," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "drag and drop an image onto 7GIF or click ""open"" to b" & _
            "egin."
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
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.CloseToolStripMenuItem, Me.ToolStripSeparator12, Me.ViewInFullScreenModeToolStripMenuItem, Me.AnimationOptionsToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripSeparator13, Me.ToolStripMenuItemHidetoolbarContext, Me.WindowAlwaysOnTopToolStripMenuItem, Me.ChangeBackgroundColorToolStripMenuItem, Me.ToolStripSeparator11, Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(254, 220)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = My.Resources.Resources.open
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Image = My.Resources.Resources.close
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.CloseToolStripMenuItem.Text = "&Close"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(250, 6)
        '
        'ViewInFullScreenModeToolStripMenuItem
        '
        Me.ViewInFullScreenModeToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ViewInFullScreenModeToolStripMenuItem.Image = My.Resources.Resources.fullscreen
        Me.ViewInFullScreenModeToolStripMenuItem.Name = "ViewInFullScreenModeToolStripMenuItem"
        Me.ViewInFullScreenModeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ViewInFullScreenModeToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.ViewInFullScreenModeToolStripMenuItem.Text = "&View in full screen mode"
        '
        'AnimationOptionsToolStripMenuItem
        '
        Me.AnimationOptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NextFrameToolStripMenuItem, Me.PreviousFrameToolStripMenuItem, Me.ToolStripSeparator9, Me.RewindAnimationToolStripMenuItem, Me.ToolStripSeparator10, Me.IncreaseSpeedToolStripMenuItem, Me.ReduceSpeedToolStripMenuItem})
        Me.AnimationOptionsToolStripMenuItem.Image = My.Resources.Resources.video_option
        Me.AnimationOptionsToolStripMenuItem.Name = "AnimationOptionsToolStripMenuItem"
        Me.AnimationOptionsToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.AnimationOptionsToolStripMenuItem.Text = "&Animation options"
        '
        'NextFrameToolStripMenuItem
        '
        Me.NextFrameToolStripMenuItem.Image = My.Resources.Resources.next_frame
        Me.NextFrameToolStripMenuItem.Name = "NextFrameToolStripMenuItem"
        Me.NextFrameToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.NextFrameToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.NextFrameToolStripMenuItem.Text = "Next frame"
        '
        'PreviousFrameToolStripMenuItem
        '
        Me.PreviousFrameToolStripMenuItem.Image = My.Resources.Resources.prev_frame
        Me.PreviousFrameToolStripMenuItem.Name = "PreviousFrameToolStripMenuItem"
        Me.PreviousFrameToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.PreviousFrameToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.PreviousFrameToolStripMenuItem.Text = "Previous frame"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(167, 6)
        '
        'RewindAnimationToolStripMenuItem
        '
        Me.RewindAnimationToolStripMenuItem.Image = My.Resources.Resources.repeat
        Me.RewindAnimationToolStripMenuItem.Name = "RewindAnimationToolStripMenuItem"
        Me.RewindAnimationToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RewindAnimationToolStripMenuItem.Text = "Rewind animation"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(167, 6)
        '
        'IncreaseSpeedToolStripMenuItem
        '
        Me.IncreaseSpeedToolStripMenuItem.Image = My.Resources.Resources.fwd
        Me.IncreaseSpeedToolStripMenuItem.Name = "IncreaseSpeedToolStripMenuItem"
        Me.IncreaseSpeedToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.IncreaseSpeedToolStripMenuItem.Text = "Increase speed"
        '
        'ReduceSpeedToolStripMenuItem
        '
        Me.ReduceSpeedToolStripMenuItem.Image = My.Resources.Resources.fbw
        Me.ReduceSpeedToolStripMenuItem.Name = "ReduceSpeedToolStripMenuItem"
        Me.ReduceSpeedToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ReduceSpeedToolStripMenuItem.Text = "Reduce speed"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomToolStripMenuItem, Me.ZoomToolStripMenuItem1, Me.ToolStripSeparator8, Me.Zoom100ToolStripMenuItem, Me.FitToWindowToolStripMenuItem})
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.zoom
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(253, 22)
        Me.ToolStripMenuItem2.Text = "&Zoom"
        '
        'ZoomToolStripMenuItem
        '
        Me.ZoomToolStripMenuItem.Image = My.Resources.Resources.zoom_plus
        Me.ZoomToolStripMenuItem.Name = "ZoomToolStripMenuItem"
        Me.ZoomToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.ZoomToolStripMenuItem.Text = "Zoom +"
        '
        'ZoomToolStripMenuItem1
        '
        Me.ZoomToolStripMenuItem1.Image = My.Resources.Resources.zoom_minus
        Me.ZoomToolStripMenuItem1.Name = "ZoomToolStripMenuItem1"
        Me.ZoomToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.ZoomToolStripMenuItem1.Text = "Zoom -"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(143, 6)
        '
        'Zoom100ToolStripMenuItem
        '
        Me.Zoom100ToolStripMenuItem.Image = My.Resources.Resources.orginal_size
        Me.Zoom100ToolStripMenuItem.Name = "Zoom100ToolStripMenuItem"
        Me.Zoom100ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.Zoom100ToolStripMenuItem.Text = "Zoom 100%"
        '
        'FitToWindowToolStripMenuItem
        '
        Me.FitToWindowToolStripMenuItem.Image = My.Resources.Resources.fullwindows
        Me.FitToWindowToolStripMenuItem.Name = "FitToWindowToolStripMenuItem"
        Me.FitToWindowToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.FitToWindowToolStripMenuItem.Text = "Fit to window"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(250, 6)
        '
        'ToolStripMenuItemHidetoolbarContext
        '
        Me.ToolStripMenuItemHidetoolbarContext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStripMenuItemHidetoolbarContext.Image = My.Resources.Resources.hidetoolbar
        Me.ToolStripMenuItemHidetoolbarContext.Name = "ToolStripMenuItemHidetoolbarContext"
        Me.ToolStripMenuItemHidetoolbarContext.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemHidetoolbarContext.Size = New System.Drawing.Size(253, 22)
        Me.ToolStripMenuItemHidetoolbarContext.Text = "&Hide toolbar"
        '
        'WindowAlwaysOnTopToolStripMenuItem
        '
        Me.WindowAlwaysOnTopToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.WindowAlwaysOnTopToolStripMenuItem.Image = My.Resources.Resources.topmost
        Me.WindowAlwaysOnTopToolStripMenuItem.Name = "WindowAlwaysOnTopToolStripMenuItem"
        Me.WindowAlwaysOnTopToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.WindowAlwaysOnTopToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.WindowAlwaysOnTopToolStripMenuItem.Text = "&Window always on top"
        '
        'ChangeBackgroundColorToolStripMenuItem
        '
        Me.ChangeBackgroundColorToolStripMenuItem.Image = My.Resources.Resources.background_color
        Me.ChangeBackgroundColorToolStripMenuItem.Name = "ChangeBackgroundColorToolStripMenuItem"
        Me.ChangeBackgroundColorToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.ChangeBackgroundColorToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.ChangeBackgroundColorToolStripMenuItem.Text = "Change &background color"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(250, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.quit
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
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
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.AliceBlue
        Me.Label2.Location = New System.Drawing.Point(0, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(425, 35)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Searching updates:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "connection with the server in progress, please wait..."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Visible = False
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
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'ZoomLabelTimer
        '
        Me.ZoomLabelTimer.Interval = 1500
        '
        'main_form
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(425, 336)
        Me.Controls.Add(Me.LabelZoom)
        Me.Controls.Add(Me.Label2)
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
