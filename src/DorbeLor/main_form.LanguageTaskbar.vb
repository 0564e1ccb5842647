' Keeps the main window's visible text in the current language and wires several commands to
' shared handlers. ChangeLanguage reads numbered strings from LanguageManager into the toolbar,
' menu and label controls. For the hide-toolbar, full-screen and always-on-top items it picks the
' string from the form's current state. Taskbar thumbnail buttons, context menu items and the
' slideshow menu forward to the existing toolbar and menu click handlers rather than repeating
' their logic. Timer2 applies the language once, deleting the open file ends by moving to the next
' file or closing, and the slideshow toggle can enter or leave full screen through the full-screen
' handler.
Imports System.Runtime.InteropServices
Imports System.IO

Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports System.IO.Path
Imports System.Net.Mime.MediaTypeNames
Imports System.Drawing.Imaging
Imports Microsoft.WindowsAPICodePack.Taskbar


Namespace DorbeLor

Partial Public Class main_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Being Shared, this reaches every control through main_form rather than Me. Most toolbar
    ''' buttons and their matching menu items are given the same string number so the two always
    ''' read alike, for example 104 for both zoom-minus entries.
    ''' </summary>
    Public Shared Sub ChangeLanguage()
        'toolbar
        main_form.ToolStripButtonPlayPause.Text = LanguageManager.GetLanguageString(101)
        main_form.ToolStripButtonStop.Text = LanguageManager.GetLanguageString(102)
        main_form.ToolStripButtonAnimOptions.Text = LanguageManager.GetLanguageString(103)
        main_form.AnimationOptionsToolStripMenuItem.Text = LanguageManager.GetLanguageString(103)

        main_form.ToolStripMenuItemZoom.Text = LanguageManager.GetLanguageString(223)

        main_form.ToolStripButtonZoomMinus.Text = LanguageManager.GetLanguageString(104)
        main_form.ZoomMinusToolStripMenuItem.Text = LanguageManager.GetLanguageString(104)
        main_form.ToolStripButtonZoomPlus.Text = LanguageManager.GetLanguageString(105)
        main_form.ZoomPlusToolStripMenuItem.Text = LanguageManager.GetLanguageString(105)
        main_form.ToolStripButtonZoom100.Text = LanguageManager.GetLanguageString(106)
        main_form.Zoom100ToolStripMenuItem.Text = LanguageManager.GetLanguageString(106)
        main_form.FotogrammaSuccessivoToolStripMenuItem.Text = LanguageManager.GetLanguageString(107)
        main_form.NextFrameToolStripMenuItem.Text = LanguageManager.GetLanguageString(107)
        main_form.FotogrammaRecedenteToolStripMenuItem.Text = LanguageManager.GetLanguageString(108)
        main_form.PreviousFrameToolStripMenuItem.Text = LanguageManager.GetLanguageString(108)
        main_form.RiavvolgiToolStripMenuItem.Text = LanguageManager.GetLanguageString(109)

        main_form.SlideshowToolStripMenuItem.Text = LanguageManager.GetLanguageString(141)
        main_form.SlideshowToolStripMenu.Text = LanguageManager.GetLanguageString(141)
        main_form.RewindAnimationToolStripMenuItem.Text = LanguageManager.GetLanguageString(109)
        main_form.AvantiVeloceToolStripMenuItem.Text = LanguageManager.GetLanguageString(110)
        main_form.IncreaseSpeedToolStripMenuItem.Text = LanguageManager.GetLanguageString(110)
        main_form.IndietroVeloceToolStripMenuItem.Text = LanguageManager.GetLanguageString(111)
        main_form.ReduceSpeedToolStripMenuItem.Text = LanguageManager.GetLanguageString(111)
        main_form.ToolStripButtonZoomFit.Text = LanguageManager.GetLanguageString(112)
        main_form.FitToWindowToolStripMenuItem.Text = LanguageManager.GetLanguageString(112)
        main_form.ToolStripButtonPrev_file.Text = LanguageManager.GetLanguageString(113)
        main_form.ToolStripButtonNext_file.Text = LanguageManager.GetLanguageString(114)
        ' The thumbnail buttons are only touched when the taskbar toolbar is in use, and their
        ' tooltips reuse the previous and next file strings 113 and 114 of the toolbar buttons.
        If UseTaskToolBar Then
            thumbButtonNext.Tooltip = LanguageManager.GetLanguageString(114)
            thumbButtonPrev.Tooltip = LanguageManager.GetLanguageString(113)
        End If


        main_form.ToolStripButtonOpen.Text = LanguageManager.GetLanguageString(116)
        main_form.OpenToolStripMenuItem.Text = LanguageManager.GetLanguageString(116)

        main_form.CloseToolStripMenuItem.Text = LanguageManager.GetLanguageString(117)

        ' The label tracks the flag's value when this runs: HideToolbar True gives string 118 and
        ' False gives 119, applied alike to the context menu and the main menu item.
        If HideToolbar Then
            main_form.ToolStripMenuItemHidetoolbarContext.Text = LanguageManager.GetLanguageString(118) 'hide
            main_form.ToolStripMenuItemHidetoolbar.Text = LanguageManager.GetLanguageString(118) 'hide
        Else
            main_form.ToolStripMenuItemHidetoolbarContext.Text = LanguageManager.GetLanguageString(119)
            main_form.ToolStripMenuItemHidetoolbar.Text = LanguageManager.GetLanguageString(119)
        End If
        main_form.ExitToolStripMenuItem.Text = LanguageManager.GetLanguageString(120)
        main_form.ToolStripSplitButtonTools.Text = LanguageManager.GetLanguageString(121)

        ' A border style of None is taken as full screen and gets string 122; any other border
        ' style gets 123.
        If main_form.FormBorderStyle = FormBorderStyle.None Then
            main_form.ViewInFullScreenToolStripMenuItem.Text = LanguageManager.GetLanguageString(122)
            main_form.ViewInFullScreenModeToolStripMenuItem.Text = LanguageManager.GetLanguageString(122)
        Else
            main_form.ViewInFullScreenToolStripMenuItem.Text = LanguageManager.GetLanguageString(123)
            main_form.ViewInFullScreenModeToolStripMenuItem.Text = LanguageManager.GetLanguageString(123)
        End If                 '"Visualizza in modalità schermo intero" "exit full screen"

        ' TopMost False shows string 124, True shows 125, on both the toolbar item and the menu
        ' item.
        If main_form.TopMost = False Then
            main_form.ToolStriptopmost.Text = LanguageManager.GetLanguageString(124) 'enable top most
            main_form.WindowAlwaysOnTopToolStripMenuItem.Text = LanguageManager.GetLanguageString(124)
        Else
            main_form.ToolStriptopmost.Text = LanguageManager.GetLanguageString(125)
            main_form.WindowAlwaysOnTopToolStripMenuItem.Text = LanguageManager.GetLanguageString(125)
        End If
        ' Unlike the other pairs, the two save-current-frame items take different string numbers,
        ' 126 and 127.
        main_form.SalvaFotogrammaAttualeToolStripMenuItem.Text = LanguageManager.GetLanguageString(126)
        main_form.SaveCurrentFrameToolStripMenuItem.Text = LanguageManager.GetLanguageString(127)
        main_form.SaveAllFramesToolStripMenuItem.Text = LanguageManager.GetLanguageString(128)
        main_form.StampaFotogrammaToolStripMenuItem.Text = LanguageManager.GetLanguageString(129)

        main_form.ProprietàFileGIFToolStripMenuItem.Text = LanguageManager.GetLanguageString(130)
        main_form.ToolStripMenuItemDelete.Text = LanguageManager.GetLanguageString(224)
        main_form.ToolStripMenuItemDeleteContext.Text = LanguageManager.GetLanguageString(224)
        ' The info item shares string 130 with the GIF properties item, and its click handler
        ' below forwards to that item's handler.
        main_form.ToolStripMenuItemInfo.Text = LanguageManager.GetLanguageString(130)
        main_form.BackgroundColorToolStripMenuItem.Text = LanguageManager.GetLanguageString(131)
        main_form.ChangeBackgroundColorToolStripMenuItem.Text = LanguageManager.GetLanguageString(131)
        main_form.CercaAggiornamentiOnlineToolStripMenuItem.Text = LanguageManager.GetLanguageString(132)
        main_form.ImpostazioniToolStripMenuItem.Text = LanguageManager.GetLanguageString(133)
        main_form.InformazioniSuToolStripMenuItem.Text = LanguageManager.GetLanguageString(134)

        main_form.Label1.Text = LanguageManager.GetLanguageString(150)
        main_form.Label2.Text = LanguageManager.GetLanguageString(151)

    End Sub
    ''' <summary>
    ''' Each thumbnail click calls the matching toolbar handler with main_form as sender and the
    ''' taskbar event arguments passed on as e.
    ''' </summary>
    Public Shared Sub thumbButtonPlayPause_Click(sender As Object, e As Microsoft.WindowsAPICodePack.Taskbar.ThumbnailButtonClickedEventArgs)
        main_form.ToolStripButtonPlayPause_Click(main_form, e)
    End Sub
    Public Shared Sub thumbButtonPrev_Click(sender As Object, e As Microsoft.WindowsAPICodePack.Taskbar.ThumbnailButtonClickedEventArgs)
        main_form.Prev_file_Click(main_form, e)
    End Sub
    Public Shared Sub thumbButtonNext_Click(sender As Object, e As Microsoft.WindowsAPICodePack.Taskbar.ThumbnailButtonClickedEventArgs)
        main_form.Next_file_Click(main_form, e)
    End Sub
    Private Sub ToolStripMenuItemInfo_Click(sender As Object, e As EventArgs)
        ProprietàFileGIFToolStripMenuItem_Click(Me, e)
    End Sub

    ''' <summary>
    ''' pass starts True, so when FileOpen no longer exists on disk the code still moves on as if
    ''' the delete had succeeded.
    ''' </summary>
    Private Sub ToolStripMenuItemDelete_Click(sender As Object, e As EventArgs)

        Dim pass As Boolean = True
        If IO.File.Exists(FileOpen) Then
            Try
                ' With AllDialogs the shell shows its own confirmation and progress dialogs, and
                ' cancelling them raises an exception just as a failed delete does.
                My.Computer.FileSystem.DeleteFile(FileOpen, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
            Catch ex As Exception
                ' On any exception nothing else happens: the file stays open and the view is not
                ' changed.
                pass = False
            End Try
        End If
        If pass = True Then
            ' The deleted file still counts in OtherGIFFiles here, so a count of 2 moves to the
            ' other file, while a count of 1 means nothing is left and the viewer is closed.
            If OtherGIFFiles.Items.Count > 1 Then
                'next file 
                Next_file_Click(Me, e)
            Else
                CloseToolStripMenuItem_Click(Me, e)
            End If
        End If

    End Sub

    Private Sub ToolStripMenuItemDeleteContext_Click(sender As Object, e As EventArgs)
        ToolStripMenuItemDelete_Click(Me, e)
    End Sub
    ''' <summary>
    ''' Disabling the timer right after the call makes it apply the language on a single tick only.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs)
        ChangeLanguage()
        Timer2.Enabled = False
    End Sub
    ''' <summary>
    ''' Fields follow the order of the native shell structure of the same name, because a marshalled
    ''' layout depends on field order, so none may be moved or removed.
    ''' </summary>
    Private Structure SHELLEXECUTEINFO
        Public cbSize As Integer
        Public fMask As Integer
        Public hwnd As IntPtr
        Public lpVerb As String
        Public lpFile As String
        Public lpParameters As String
        Public lpDirectory As String
        Public nShow As Integer
        Public hInstApp As IntPtr
        Public lpIDList As IntPtr
        Public lpClass As String
        Public hkeyClass As IntPtr
        Public dwHotKey As Integer
        Public hIcon As IntPtr
        Public hProcess As IntPtr
    End Structure


    ''' <summary>
    ''' The signature matches the MessageBox.Show overload that takes an owner, a message, buttons
    ''' and an icon, and returns the chosen DialogResult.
    ''' </summary>
    Private Delegate Function ShowMessageInvoker(ByVal owner As IWin32Window, ByVal message As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult

    ''' <summary>
    ''' Each call flips Slideshow and swaps the icon on both slideshow menu entries. Full screen is
    ''' only switched through its own toggle handler, and only when Slideshow_fullscreen is set and
    ''' the border style shows the window is in the opposite mode.
    ''' </summary>
    Private Sub SlideshowToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Slideshow Then
            SlideshowToolStripMenuItem.Image = My.Resources.slideshow
            SlideshowToolStripMenu.Image = My.Resources.slideshow
            Slideshow = False
            ' Leaving the slideshow exits full screen only if the window is currently borderless,
            ' so an already windowed form is left as it is.
            If Slideshow_fullscreen And Me.FormBorderStyle = FormBorderStyle.None Then
                ViewInFullScreenToolStripMenuItem_Click(Me, e) 'quit from full screen
            End If
        Else
            SlideshowToolStripMenuItem.Image = My.Resources.slideshow_active
            SlideshowToolStripMenu.Image = My.Resources.slideshow_active
            Slideshow = True
            ' Starting the slideshow enters full screen only from a Sizable border, so calling the
            ' toggle never switches an already full-screen window back.
            If Slideshow_fullscreen And Me.FormBorderStyle = FormBorderStyle.Sizable Then
                ViewInFullScreenToolStripMenuItem_Click(Me, e) 'open full screen
            End If

        End If
        ' The repeat count restarts at 0 on both start and stop, so a new slideshow never carries
        ' over the previous count.
        Slideshow_repeated = 0
    End Sub
    ''' <summary>
    ''' Forwards to the menu item handler so both slideshow entries share one toggle.
    ''' </summary>
    Private Sub SlideshowToolStripMenu_Click(sender As Object, e As EventArgs)
        SlideshowToolStripMenuItem_Click(Me, e)
    End Sub


End Class

End Namespace
