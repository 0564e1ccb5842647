' Localizes the main window's visible captions and routes taskbar thumbnail button clicks to the
' form's existing click handlers. ChangeLanguage reads the shared Language code. For one of four
' codes it writes matching text into toolbar buttons, menu items and the two labels, and into the
' thumbnail button tooltips when the taskbar toolbar is enabled. Several captions are chosen from
' the form's current state (toolbar hidden, borderless window, topmost), so each offers the
' opposite of the present state. The three thumbnail handlers are shared and forward to instance
' handlers on the default main_form instance. The structure mirrors the Win32 SHELLEXECUTEINFO
' layout for platform invoke.
Imports System.Runtime.InteropServices
Imports Microsoft.WindowsAPICodePack.Taskbar

Namespace WindowsGifPlayer
Partial Public Class main_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sequential layout keeps the fields in the native declaration order, which the Win32 call
    ''' reads by offset; reordering or inserting a field would shift every later member.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure SHELLEXECUTEINFO
        ''' <summary>
        ''' Byte size of the whole structure, which the Win32 function expects to be set to
        ''' Marshal.SizeOf of this type before the call.
        ''' </summary>
        Public cbSize As Integer
        ''' <summary>
        ''' SEE_MASK_* flag bits that select which optional members below are read or filled in.
        ''' </summary>
        Public fMask As Integer
        ''' <summary>
        ''' Owner window for any dialog the shell shows; IntPtr.Zero means no owner.
        ''' </summary>
        Public hwnd As IntPtr
        ''' <summary>
        ''' LPTStr marshals each string in the platform's default character set, which is wide
        ''' characters on Unicode Windows; a Nothing verb selects the default action for the file.
        ''' </summary>
        <MarshalAs(UnmanagedType.LPTStr)>
        Public lpVerb As String
        <MarshalAs(UnmanagedType.LPTStr)>
        Public lpFile As String
        <MarshalAs(UnmanagedType.LPTStr)>
        Public lpParameters As String
        <MarshalAs(UnmanagedType.LPTStr)>
        Public lpDirectory As String
        ''' <summary>
        ''' SW_* show command applied to the launched application's window.
        ''' </summary>
        Public nShow As Integer
        ''' <summary>
        ''' Written by the shell on return; a value above 32 indicates success.
        ''' </summary>
        Public hInstApp As IntPtr
        ''' <summary>
        ''' Item ID list pointer, read only when the matching mask bit is set in fMask.
        ''' </summary>
        Public lpIDList As IntPtr
        <MarshalAs(UnmanagedType.LPTStr)>
        Public lpClass As String
        Public hkeyClass As IntPtr
        Public dwHotKey As Integer
        ''' <summary>
        ''' In the native structure this slot is a union of hIcon and hMonitor, so a single IntPtr
        ''' covers both meanings.
        ''' </summary>
        Public hIcon As IntPtr
        ''' <summary>
        ''' Receives the launched process handle when SEE_MASK_NOCLOSEPROCESS is set, and the caller
        ''' then owns that handle and must close it.
        ''' </summary>
        Public hProcess As IntPtr
    End Structure

    ''' <summary>
    ''' Shared, so there is no Me: every control is reached through the default main_form instance.
    ''' The four If blocks are independent and each writes the same set of controls, so a control
    ''' added to one language must be added to all four or it keeps the previous language's text
    ''' after a switch.
    ''' </summary>
    Public Shared Sub ChangeLanguage()
        ' Language is read at call time, and a value that matches none of the four codes leaves
        ' every caption as the designer or an earlier call set it.
        If Language = "en" Then
            ' Most captions come in pairs, a toolbar button and a menu item or a context-menu and
            ' main-menu copy for the same action, and both members of a pair always get identical
            ' text.
            With main_form

                .ToolStripButton1.Text = "Play"
                .ToolStripButton3.Text = "Stop"
                .ToolStripButton4.Text = "Animation options"
                .AnimationOptionsToolStripMenuItem.Text = "Animation options"
                .FotogrammaSuccessivoToolStripMenuItem.Text = "Next frame"
                .NextFrameToolStripMenuItem.Text = "Next frame"
                .FotogrammaRecedenteToolStripMenuItem.Text = "Previous frame"
                .PreviousFrameToolStripMenuItem.Text = "Previous frame"
                .RiavvolgiToolStripMenuItem.Text = "Rewind animation"
                .RewindAnimationToolStripMenuItem.Text = "Rewind animation"
                .AvantiVeloceToolStripMenuItem.Text = "Increase speed"
                .IncreaseSpeedToolStripMenuItem.Text = "Increase speed"
                .IndietroVeloceToolStripMenuItem.Text = "Reduce speed"
                .ReduceSpeedToolStripMenuItem.Text = "Reduce speed"
                .ToolStripButton8.Text = "Fit to Window"
                .FitToWindowToolStripMenuItem.Text = "Fit to Window"
                .Prev_file.Text = "Previous file"
                .Next_file.Text = "Next file"
                ' The thumbnail button tooltips are the only captions set outside the With target,
                ' and they are written only when the taskbar toolbar is enabled, so nothing
                ' happens to them when UseTaskToolBar is False.
                If UseTaskToolBar Then
                    thumbButtonNext.Tooltip = "Next file"
                    thumbButtonPrev.Tooltip = "Previous file"
                End If
                .ToolStripButton2.Text = "Open"
                .OpenToolStripMenuItem.Text = "Open"
                .CloseToolStripMenuItem.Text = "Close"
                ' Toggle captions name the action the item would perform next: with HideToolbar
                ' True the toolbar is hidden, so the item offers to show it. The text reflects the
                ' state at the moment of the call and is not refreshed here if that state later
                ' changes.
                If HideToolbar Then
                    .ToolStripMenuItemHidetoolbarContext.Text = "Show toolbar"
                    .ToolStripMenuItemHidetoolbar.Text = "Show toolbar"
                Else
                    .ToolStripMenuItemHidetoolbarContext.Text = "Hide toolbar"
                    .ToolStripMenuItemHidetoolbar.Text = "Hide toolbar"
                End If
                .ExitToolStripMenuItem.Text = "Exit"
                .ToolStripSplitButtonTools.Text = "Tools"
                ' A borderless form counts as the full-screen state, so the item offers to return
                ' to window mode; any other border style offers full screen.
                If .FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                    .ViewInFullScreenToolStripMenuItem.Text = "View in window mode"
                    .ViewInFullScreenModeToolStripMenuItem.Text = "View in window mode"
                Else
                    .ViewInFullScreenToolStripMenuItem.Text = "View in full screen mode"
                    .ViewInFullScreenModeToolStripMenuItem.Text = "View in full screen mode"
                End If
                ' Same pattern for TopMost: a window not on top offers to enable it, and one
                ' already on top offers to disable it.
                If .TopMost = False Then
                    .ToolStriptopmost.Text = "Window always on top"
                    .WindowAlwaysOnTopToolStripMenuItem.Text = "Window always on top"
                Else
                    .ToolStriptopmost.Text = "Disable always on top"
                    .WindowAlwaysOnTopToolStripMenuItem.Text = "Disable always on top"
                End If
                .SalvaFotogrammaAttualeToolStripMenuItem.Text = "Save frames"
                .SaveCurrentFrameToolStripMenuItem.Text = "Save current frame"
                .SaveAllFramesToolStripMenuItem.Text = "Save all frames"
                .StampaFotogrammaToolStripMenuItem.Text = "Print current frame"
                .ProprietàFileGIFToolStripMenuItem.Text = "File properties.."
                .BackgroundColorToolStripMenuItem.Text = "Change background color"
                .ChangeBackgroundColorToolStripMenuItem.Text = "Change background color"
                .CercaAggiornamentiOnlineToolStripMenuItem.Text = "Check for updates online"
                .ImpostazioniToolStripMenuItem.Text = "Advanced settings"
                .InformazioniSuToolStripMenuItem.Text = "About 7GIF.."

                ' vbLf splits the hint over two lines, and Chr(34) supplies the double-quote
                ' characters around the button name.
                .Label1.Text = "No GIF has been loaded," & vbLf & "drag and drop an image onto 7GIF or click " & Chr(34) & "open" & Chr(34) & " to begin."
                ' Set together with everything else so the update-check status reads in the chosen
                ' language whenever it appears.
                .Label2.Text = "Searching for updates:" & vbLf & "connecting to the server, please wait..."

            End With
        End If

        ' This test runs even after the English block matched, but the codes are distinct, so at
        ' most one block applies per call.
        If Language = "it" Then
            With main_form
                .ToolStripButton1.Text = "Riproduci"
                .ToolStripButton3.Text = "Ferma"
                .ToolStripButton4.Text = "Opzioni animazione"
                .AnimationOptionsToolStripMenuItem.Text = "Opzioni animazione"
                .FotogrammaSuccessivoToolStripMenuItem.Text = "Fotogramma successivo"
                .NextFrameToolStripMenuItem.Text = "Fotogramma successivo"
                .FotogrammaRecedenteToolStripMenuItem.Text = "Fotogramma precedente"
                .PreviousFrameToolStripMenuItem.Text = "Fotogramma precedente"
                .RiavvolgiToolStripMenuItem.Text = "Riavvolgi animazione"
                .RewindAnimationToolStripMenuItem.Text = "Riavvolgi animazione"
                .AvantiVeloceToolStripMenuItem.Text = "Aumenta velocità"
                .IncreaseSpeedToolStripMenuItem.Text = "Aumenta velocità"
                .IndietroVeloceToolStripMenuItem.Text = "Riduci velocità"
                .ReduceSpeedToolStripMenuItem.Text = "Riduci velocità"
                .ToolStripButton8.Text = "Adatta a finestra"
                .FitToWindowToolStripMenuItem.Text = "Adatta a finestra"
                .Prev_file.Text = "File precedente"
                .Next_file.Text = "File successivo"
                ' Same guard as in the English block, keeping the thumbnail tooltips in step with
                ' the language only when the taskbar toolbar is enabled.
                If UseTaskToolBar Then
                    thumbButtonNext.Tooltip = "File successivo"
                    thumbButtonPrev.Tooltip = "File precedente"
                End If
                .ToolStripButton2.Text = "Apri"
                .OpenToolStripMenuItem.Text = "Apri"
                .CloseToolStripMenuItem.Text = "Chiudi"
                .ToolStripSplitButtonTools.Text = "Strumenti"
                .ExitToolStripMenuItem.Text = "Esci"
                If HideToolbar Then
                    .ToolStripMenuItemHidetoolbarContext.Text = "Mostra barra degli strumenti"
                    .ToolStripMenuItemHidetoolbar.Text = "Mostra barra degli strumenti"
                Else
                    .ToolStripMenuItemHidetoolbarContext.Text = "Nascondi barra degli strumenti"
                    .ToolStripMenuItemHidetoolbar.Text = "Nascondi barra degli strumenti"
                End If
                If .FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                    .ViewInFullScreenToolStripMenuItem.Text = "Visualizza in finestra"
                    .ViewInFullScreenModeToolStripMenuItem.Text = "Visualizza in finestra"
                Else
                    .ViewInFullScreenToolStripMenuItem.Text = "Visualizza a pieno schermo"
                    .ViewInFullScreenModeToolStripMenuItem.Text = "Visualizza a pieno schermo"
                End If
                If .TopMost = False Then
                    .ToolStriptopmost.Text = "Finestra sempre in primo piano"
                    .WindowAlwaysOnTopToolStripMenuItem.Text = "Finestra sempre in primo piano"
                Else
                    .ToolStriptopmost.Text = "Disattiva sempre in primo piano"
                    .WindowAlwaysOnTopToolStripMenuItem.Text = "Disattiva sempre in primo piano"
                End If
                .SalvaFotogrammaAttualeToolStripMenuItem.Text = "Salva fotogrammi"
                .SaveCurrentFrameToolStripMenuItem.Text = "Salva fotogramma attuale"
                .SaveAllFramesToolStripMenuItem.Text = "Salva tutti i fotogrammi"
                .StampaFotogrammaToolStripMenuItem.Text = "Stampa fotogramma attuale"
                .ProprietàFileGIFToolStripMenuItem.Text = "Proprietà del file GIF.."
                .BackgroundColorToolStripMenuItem.Text = "Cambia colore di sfondo"
                .ChangeBackgroundColorToolStripMenuItem.Text = "Cambia colore di sfondo"
                .CercaAggiornamentiOnlineToolStripMenuItem.Text = "Cerca aggiornamenti online"
                .ImpostazioniToolStripMenuItem.Text = "Impostazioni avanzate"
                .InformazioniSuToolStripMenuItem.Text = "Informazioni su 7GIF.."

                ' Same two-line hint with a quoted button name as the English text, built the same
                ' way with vbLf and Chr(34).
                .Label1.Text = "Nessuna immagine GIF caricata," & vbLf & "trascina una immagine su 7GIF o clicca sul pulsante " & Chr(34) & "apri" & Chr(34) & " per iniziare."
                .Label2.Text = "Ricerca aggiornamenti:" & vbLf & "connessione col server in corso, attendere per favore..."
            End With
        End If

        ' French block, with the same control set and the same state-dependent toggle captions as
        ' the blocks above.
        If Language = "fr" Then
            With main_form
                .ToolStripButton1.Text = "Regarder"
                .ToolStripButton3.Text = "Arrêter"
                .ToolStripButton4.Text = "Options animation"
                .AnimationOptionsToolStripMenuItem.Text = "Options animation"
                .FotogrammaSuccessivoToolStripMenuItem.Text = "Photogramme suivant"
                .NextFrameToolStripMenuItem.Text = "Photogramme suivant"
                .FotogrammaRecedenteToolStripMenuItem.Text = "Photogramme précédent"
                .PreviousFrameToolStripMenuItem.Text = "Photogramme précédent"
                .RiavvolgiToolStripMenuItem.Text = "Rembobiner animation"
                .RewindAnimationToolStripMenuItem.Text = "Rembobiner animation"
                .AvantiVeloceToolStripMenuItem.Text = "Augmenter vitesse"
                .IncreaseSpeedToolStripMenuItem.Text = "Augmenter vitesse"
                .IndietroVeloceToolStripMenuItem.Text = "Diminuer vitesse"
                .ReduceSpeedToolStripMenuItem.Text = "Diminuer vitesse"
                .ToolStripButton8.Text = "Adapter à la fenêtre"
                .FitToWindowToolStripMenuItem.Text = "Adapter à la fenêtre"
                .Prev_file.Text = "Fichier précédent"
                .Next_file.Text = "Fichier suivant"
                If UseTaskToolBar Then
                    thumbButtonNext.Tooltip = "Fichier suivant"
                    thumbButtonPrev.Tooltip = "Fichier précédent"
                End If
                .ToolStripButton2.Text = "Ouvrir"
                .OpenToolStripMenuItem.Text = "Ouvrir"
                .CloseToolStripMenuItem.Text = "Fermer"
                .ToolStripSplitButtonTools.Text = "Outils"
                .ExitToolStripMenuItem.Text = "Quitter"
                If HideToolbar Then
                    .ToolStripMenuItemHidetoolbarContext.Text = "Visualiser la barre outils"
                    .ToolStripMenuItemHidetoolbar.Text = "Visualiser la barre outils"
                Else
                    .ToolStripMenuItemHidetoolbarContext.Text = "Cacher la barre outils"
                    .ToolStripMenuItemHidetoolbar.Text = "Cacher la barre outils"
                End If
                If .FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                    .ViewInFullScreenToolStripMenuItem.Text = "Visualiser dans une fenêtre"
                    .ViewInFullScreenModeToolStripMenuItem.Text = "Visualiser dans une fenêtre"
                Else
                    .ViewInFullScreenToolStripMenuItem.Text = "Visualiser en plein écran"
                    .ViewInFullScreenModeToolStripMenuItem.Text = "Visualiser en plein écran"
                End If
                If .TopMost = False Then
                    .ToolStriptopmost.Text = "Fenêtre au premier plan"
                    .WindowAlwaysOnTopToolStripMenuItem.Text = "Fenêtre au premier plan"
                Else
                    .ToolStriptopmost.Text = "Quitter la modalité premier plan"
                    .WindowAlwaysOnTopToolStripMenuItem.Text = "Quitter la modalité premier plan"
                End If
                .SalvaFotogrammaAttualeToolStripMenuItem.Text = "Enregistrer photogrammes"
                .SaveCurrentFrameToolStripMenuItem.Text = "Enregistrer photogramme actuel"
                .SaveAllFramesToolStripMenuItem.Text = "Enregistrer tous les photogrammes"
                .StampaFotogrammaToolStripMenuItem.Text = "Imprimer photogramme actuel"
                .ProprietàFileGIFToolStripMenuItem.Text = "Propriétés du fichier GIF.."
                .BackgroundColorToolStripMenuItem.Text = "Changer la couleur du fond"
                .ChangeBackgroundColorToolStripMenuItem.Text = "Changer la couleur du fond"
                .CercaAggiornamentiOnlineToolStripMenuItem.Text = "Rechercher mises à jour en ligne"
                .ImpostazioniToolStripMenuItem.Text = "Paramètres avancés"
                .InformazioniSuToolStripMenuItem.Text = "Informations sur 7GIF.."
                ' Here the quotes are typed directly as guillemets instead of being built with
                ' Chr(34).
                .Label1.Text = "Aucune image GIF téléchargée," & vbLf & "déplacer une image sur 7GIF ou cliquer sur « ouvrir » pour commencer."
                .Label2.Text = "Recherche des mises à jour:" & vbLf & "veuillez patienter, connexion en cours..."
            End With
        End If

        ' Spanish block, the last code handled; no fallback follows it, so an unrecognized
        ' Language value changes no caption at all.
        If Language = "es" Then
            With main_form
                .ToolStripButton1.Text = "Reproducir"
                .ToolStripButton3.Text = "Detener"
                .ToolStripButton4.Text = "Opciones de animación"
                .AnimationOptionsToolStripMenuItem.Text = "Opciones de animación"
                .FotogrammaSuccessivoToolStripMenuItem.Text = "Fotograma siguiente"
                .NextFrameToolStripMenuItem.Text = "Fotograma siguiente"
                .FotogrammaRecedenteToolStripMenuItem.Text = "Fotograma anterior"
                .PreviousFrameToolStripMenuItem.Text = "Fotograma anterior"
                .RiavvolgiToolStripMenuItem.Text = "Rebobinar la animación"
                .RewindAnimationToolStripMenuItem.Text = "Rebobinar la animación"
                .AvantiVeloceToolStripMenuItem.Text = "Aumentar la velocidad"
                .IncreaseSpeedToolStripMenuItem.Text = "Aumentar la velocidad"
                .IndietroVeloceToolStripMenuItem.Text = "Reducir la velocidad"
                .ReduceSpeedToolStripMenuItem.Text = "Reducir la velocidad"
                .ToolStripButton8.Text = "Adaptar a tamaño ventana"
                .FitToWindowToolStripMenuItem.Text = "Adaptar a tamaño ventana"
                .Prev_file.Text = "Archivo anterior"
                .Next_file.Text = "Archivo siguiente"
                If UseTaskToolBar Then
                    thumbButtonNext.Tooltip = "Archivo siguiente"
                    thumbButtonPrev.Tooltip = "Archivo anterior"
                End If
                .ToolStripButton2.Text = "Abrir"
                .OpenToolStripMenuItem.Text = "Abrir"
                .CloseToolStripMenuItem.Text = "Cerrar"
                .ToolStripSplitButtonTools.Text = "Herramientas"
                .ExitToolStripMenuItem.Text = "Salir"
                If HideToolbar Then
                    .ToolStripMenuItemHidetoolbarContext.Text = "Mostrar la barra de herramientas"
                    .ToolStripMenuItemHidetoolbar.Text = "Mostrar la barra de herramientas"
                Else
                    .ToolStripMenuItemHidetoolbarContext.Text = "Ocultar la barra de herramientas"
                    .ToolStripMenuItemHidetoolbar.Text = "Ocultar la barra de herramientas"
                End If
                If .FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                    .ViewInFullScreenToolStripMenuItem.Text = "Ver en ventana"
                    .ViewInFullScreenModeToolStripMenuItem.Text = "Ver en ventana"
                Else
                    .ViewInFullScreenToolStripMenuItem.Text = "Ver en pantalla completa"
                    .ViewInFullScreenModeToolStripMenuItem.Text = "Ver en pantalla completa"
                End If
                If .TopMost = False Then
                    .ToolStriptopmost.Text = "Ventana siempre en primer plano"
                    .WindowAlwaysOnTopToolStripMenuItem.Text = "Ventana siempre en primer plano"
                Else
                    .ToolStriptopmost.Text = "Desactivar siempre en primer plano"
                    .WindowAlwaysOnTopToolStripMenuItem.Text = "Desactivar siempre en primer plano"
                End If
                .SalvaFotogrammaAttualeToolStripMenuItem.Text = "Guardar fotogramas"
                .SaveCurrentFrameToolStripMenuItem.Text = "Guardar el fotograma actual "
                .SaveAllFramesToolStripMenuItem.Text = "Guardar todos los fotogramas"
                .StampaFotogrammaToolStripMenuItem.Text = "Imprimir fotograma actual"
                .ProprietàFileGIFToolStripMenuItem.Text = "Propiedades del archivo GIF.."
                .BackgroundColorToolStripMenuItem.Text = "Cambiar el color de fondo"
                .ChangeBackgroundColorToolStripMenuItem.Text = "Cambiar el color de fondo"
                .CercaAggiornamentiOnlineToolStripMenuItem.Text = "Búsqueda de actualizaciones en la red"
                .ImpostazioniToolStripMenuItem.Text = "Avanzados"
                .InformazioniSuToolStripMenuItem.Text = "Informaciones sobre 7GIF.."
                .Label1.Text = "Ninguna imagen GIF cargada," & vbLf & "arrastra una imagen sobre 7GIF o haz clic en el botón " & Chr(34) & "Abrir" & Chr(34) & " para empezar"
                .Label2.Text = "Búsqueda de actualizaciones:" & vbLf & "conexión con el servidor en marcha, esperar por favor..."
            End With
        End If

    End Sub

    ''' <summary>
    ''' Shared handlers with the thumbnail button event signature. Each one forwards to one of the
    ''' form's own click handlers, passing the default main_form instance as sender and the
    ''' thumbnail event args as e, so a taskbar click and a toolbar click run the same code.
    ''' </summary>
    Public Shared Sub thumbButtonPlayPause_Click(sender As Object, e As ThumbnailButtonClickedEventArgs)
        ' Play/pause from the taskbar reuses the handler of ToolStripButton1, the button captioned
        ' Play, so it behaves exactly like a click on that toolbar button.
        main_form.ToolStripButton1_Click(main_form, e)
    End Sub

    Public Shared Sub thumbButtonPrev_Click(sender As Object, e As ThumbnailButtonClickedEventArgs)
        ' Previous-file navigation is delegated to Prev_file_Click, the handler named for the
        ' Prev_file control, so taskbar and window navigation stay identical.
        main_form.Prev_file_Click(main_form, e)
    End Sub

    Public Shared Sub thumbButtonNext_Click(sender As Object, e As ThumbnailButtonClickedEventArgs)
        ' Next-file navigation is likewise delegated to Next_file_Click with the default form
        ' instance as sender.
        main_form.Next_file_Click(main_form, e)
    End Sub

End Class
End Namespace
