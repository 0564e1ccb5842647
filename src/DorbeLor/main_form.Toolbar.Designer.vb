Namespace DorbeLor
Partial Class main_form
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonZoomMinus As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonZoomPlus As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonZoom100 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonZoomFit As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripButtonNext_file As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonPrev_file As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSplitButtonTools As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents CercaAggiornamentiOnlineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformazioniSuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImpostazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents SalvaFotogrammaAttualeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripButtonPlayPause As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelZoom As System.Windows.Forms.Label
    Friend WithEvents StampaFotogrammaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ZoomLabelTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolStripButtonAnimOptions As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents RiavvolgiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FotogrammaSuccessivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FotogrammaRecedenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProprietàFileGIFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AvantiVeloceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndietroVeloceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewInFullScreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStriptopmost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemHidetoolbarContext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemZoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCurrentFrameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAllFramesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom100ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomPlusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomMinusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
