Namespace NordeRia
Partial Class main_form
    Inherits System.Windows.Forms.Form

    Friend WithEvents ZoomMinusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FitToWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnimationOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviousFrameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NextFrameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RewindAnimationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IncreaseSpeedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReduceSpeedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowAlwaysOnTopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewInFullScreenModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeBackgroundColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemHidetoolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelUpdates As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItemDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemDeleteContext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_language As System.Windows.Forms.Timer
    Friend WithEvents SlideshowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SlideshowToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Playlist_Panel As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSplitButtonZoom As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripButtonZoomPlus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonZoomMinus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonZoom100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonZoomFit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonPlaylist As System.Windows.Forms.ToolStripButton
    Friend WithEvents Playlist_Toolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSplitButtonOrder As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator

End Class
End Namespace
