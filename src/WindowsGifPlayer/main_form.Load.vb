' Runs once when the main form loads. It hides the form, reads the saved preferences from an INI
' file into the form's shared settings fields, and then sizes and places the window and applies
' the glass, toolbar and always-on-top state. It builds a two-digit Windows version number that
' controls the taskbar thumbnail buttons, the compatibility prompts, the default icon choice and
' the jump list. It then checks the GIF file association in the registry and, after asking,
' rewrites it under the current user's classes. Only after ChangeLanguage, and after opening any
' file named in FileOpen, does it show the form and build the jump list, whose content depends on
' Associated and UseJumpList.
Imports System
Imports System.IO
Imports System.Threading
Imports Microsoft.WindowsAPICodePack.Taskbar
Imports Microsoft.WindowsAPICodePack.Shell
Imports System.Runtime.InteropServices
Imports System.Text
Namespace WindowsGifPlayer
Partial Public Class main_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of steps matters. Language must be read before any localized text is set.
    ''' WinVersion must exist before the taskbar, version and icon steps. Associated must be decided
    ''' before the jump list is built.
    ''' </summary>
    Private Sub main_form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form stays hidden until Show near the end, so it is not seen resizing, moving or
        ' being relabelled while the settings are applied.
        Me.Hide() 'Main form invisible
        ' A preloading start skips all of the setup below. Pending messages are pumped before
        ' Close, and the handler returns at once.
        If Preloading = True Then
            Application.DoEvents()
            Close() 'Exiting if it is preloading
            Exit Sub
        End If
        KeyPreview = True 'Allows key interception by the main form
        ToolBar.Parent = PictureBox3 'Toolbar parent is PictureBox3
        ' Re-parenting makes Location relative to PictureBox3. For example, a strip 461 wide and a
        ' toolbar 300 wide give 161 / 2 = 80.5, which CInt rounds half to even, so X is 80. A Y of
        ' -1 puts the toolbar one pixel above the strip's top edge.
        ToolBar.Location = New Point(CInt((PictureBox3.Width - ToolBar.Width) / 2), -1) 'Center the toolbar in PictureBox3
        ' GetPrivateProfileString writes either the stored value or the supplied default into this
        ' same builder. Each read therefore replaces the one before, so its text must be used
        ' before the next call. Values longer than the capacity are cut off.
        Dim nSize As New System.Text.StringBuilder(255) 'Initialize a buffer for loading data from INI files
        Dim IniPath As String
        ' The common application data folder is used only when the major version is 6 and the
        ' executable's folder path contains the Program Files path. Any other major version,
        ' including 10, reads settings.ini from beside the executable.
        If Environment.OSVersion.Version.Major = 6 Then
            If My.Application.Info.DirectoryPath.IndexOf(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)) > -1 Then
                IniPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\7GIF\settings.ini" 'Current folder is PF
            Else
                IniPath = My.Application.Info.DirectoryPath & "\settings.ini" 'Current folder is not PF
            End If
        Else
            IniPath = My.Application.Info.DirectoryPath & "\settings.ini" 'Windows version is not Vista/7
        End If
        GetPrivateProfileString("Settings", "SaveBG", "True", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        ' The string is converted to Boolean implicitly. "True" and "False" convert in any letter
        ' case, but any other text raises an InvalidCastException and stops the load.
        SaveBG = nSize.ToString 'Write obtained value
        If SaveBG = True Then
            GetPrivateProfileString("Settings", "BGColor", "-1", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
            ' The default "-1" read as a 32-bit ARGB value has every bit set, which gives opaque
            ' white. A stored value that is not numeric makes CInt throw.
            PictureBox1.BackColor = Color.FromArgb(CInt(nSize.ToString))
        End If
        GetPrivateProfileString("Settings", "SaveHW", "True", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        SaveHW = nSize.ToString
        ' When SaveHW is off, any stored size is ignored and a fixed 442 by 477 is used. The
        ' stored strings are converted to Integer implicitly.
        If SaveHW = True Then
            GetPrivateProfileString("Window", "Height", "442", nSize, nSize.Capacity, IniPath)
            Height = nSize.ToString
            GetPrivateProfileString("Window", "Width", "477", nSize, nSize.Capacity, IniPath)
            Width = nSize.ToString
        Else
            Height = 442
            Width = 477
        End If
        GetPrivateProfileString("Settings", "SaveXY", "True", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        SaveXY = nSize.ToString
        ' The size must be set before this point, because the default position is computed from
        ' the current Height and Width. For example, a 1080-high screen and a 442-high window give
        ' a default Top of (1080 - 442) / 2 = 319.
        If SaveXY = True Then
            ' If the difference is odd, the default string carries a half: 639 / 2 gives "319.5".
            ' Assigning that to Top rounds half to even, which gives 320.
            GetPrivateProfileString("Window", "Top", CStr((My.Computer.Screen.Bounds.Height - Height) / 2), nSize, nSize.Capacity, IniPath)
            Top = nSize.ToString
            GetPrivateProfileString("Window", "Left", CStr((My.Computer.Screen.Bounds.Width - Width) / 2), nSize, nSize.Capacity, IniPath)
            Left = nSize.ToString
        Else
            ' This is the same centering as the stored-position defaults, but CInt rounds the
            ' Double directly.
            Top = CInt((My.Computer.Screen.Bounds.Height - Height) / 2)
            Left = CInt((My.Computer.Screen.Bounds.Width - Width) / 2)
        End If
        GetPrivateProfileString("Settings", "Reposition", "True", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        Reposition = nSize.ToString 'Write obtained value to "Reposition"
        GetPrivateProfileString("Settings", "UsePreload", "False", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        UsePreload = nSize.ToString 'Write obtained value to "UsePreload"
        GetPrivateProfileString("Settings", "UseAERO", "True", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        UseAERO = nSize.ToString 'Write obtained value to "UseAERO"
        Application.DoEvents() 'Forces a paint of the DWM border manually because of a bug of some props
        ' Glass is applied here before HideToolbar is read. The same 37 appears below, where
        ' hiding the toolbar adds 37 pixels to PictureBox1 and the glass call is repeated with all
        ' zeros.
        If UseAERO = True And Aero.IsAEROAvailable = True Then 'Shows and updates an opaque border of DWM
            BackColor = Color.Black 'This will avoid the default AliceBlue color is used as the transparent key for the border
            Aero.AeroGlassFX(Handle, 0, 0, 0, 37)
        End If
        Dim lang As String 'Default language, decided from the UI culture
        ' Parent turns a specific culture into its neutral one, so it-IT gives "it". Any culture
        ' other than Italian, French or Spanish falls back to "en". This value is only the
        ' default; a stored Language setting overrides it.
        If My.Application.UICulture.Parent.ToString = "it" Then 'Check which language is the appropriate
            lang = "it"
        ElseIf My.Application.UICulture.Parent.ToString = "fr" Then
            lang = "fr"
        ElseIf My.Application.UICulture.Parent.ToString = "es" Then
            lang = "es"
        Else
            lang = "en"
        End If
        GetPrivateProfileString("Settings", "Language", lang, nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        ' Language is compared exactly against "en", "it", "fr" and "es" throughout this handler.
        ' A stored value outside these four gets none of the localized texts, buttons or dialogs
        ' set here.
        Language = nSize.ToString 'Write obtained value to "Language"
        GetPrivateProfileString("Window", "State", "0", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        ' The string converts to the FormWindowState enumeration, where 0 is Normal, 1 is
        ' Minimized and 2 is Maximized.
        WindowState = nSize.ToString 'Write obtained value to the form
        ' The major and minor numbers are joined as text: 6.1 gives "6" & "1" = 61, 5.1 gives 51
        ' and 6.2 gives 62. Every later version test compares against these joined numbers.
        Dim WinVersion As Integer = CInt(CStr(Environment.OSVersion.Version.Major) & CStr(Environment.OSVersion.Version.Minor))
        ' A three-digit result from a one-digit major drops its third digit. 10.0 stays 100, above
        ' every version named here.
        If Len(WinVersion.ToString) > 2 And Environment.OSVersion.Version.Major < 10 Then WinVersion = WinVersion.ToString.Remove(2, 1)
        GetPrivateProfileString("Settings", "AlwaysOnTop", "False", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        TopMost = nSize.ToString 'Apply setting to the form
        ' The labels reflect the state just applied. Only the always-on-top branch replaces the
        ' images with the active icon; the other branch changes text only.
        If TopMost = False Then 'Change related icons
            If Language = "en" Then
                ToolStriptopmost.Text = "Window always on top"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Window always on top"
            End If
            If Language = "it" Then
                ToolStriptopmost.Text = "Finestra sempre in primo piano"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Finestra sempre in primo piano"
            End If
            If Language = "fr" Then
                ToolStriptopmost.Text = "Fenêtre au premier plan"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Fenêtre au premier plan"
            End If
            If Language = "es" Then
                ToolStriptopmost.Text = "Ventana siempre en primer plano"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Ventana siempre en primer plano"
            End If
        Else
            ToolStriptopmost.Image = My.Resources.topmost_active
            WindowAlwaysOnTopToolStripMenuItem.Image = My.Resources.topmost_active
            If Language = "en" Then
                ToolStriptopmost.Text = "Disable always on top"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Disable always on top"
            End If
            If Language = "it" Then
                ToolStriptopmost.Text = "Disattiva sempre in primo piano"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Disattiva sempre in primo piano"
            End If
            If Language = "fr" Then
                ToolStriptopmost.Text = "Quitter la modalité premier plan"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Quitter la modalité premier plan"
            End If
            If Language = "es" Then
                ToolStriptopmost.Text = "Desactivar siempre en primer plano"
                WindowAlwaysOnTopToolStripMenuItem.Text = "Desactivar siempre en primer plano"
            End If
        End If
        GetPrivateProfileString("Settings", "PauseOnLostFocus", "False", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        PauseOnLostFocus = nSize.ToString 'Write obtained value to "PauseOnLostFocus"
        GetPrivateProfileString("Settings", "HideToolbar", "False", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        HideToolbar = nSize.ToString 'Write obtained value to "HideToolbar"
        ' Hiding the toolbar gives its 37-pixel strip to PictureBox1 and hides both strip boxes
        ' and the toolbar. The context item then shows the icon for bringing the toolbar back.
        If HideToolbar = True Then
            PictureBox1.Height = PictureBox1.Height + 37
            PictureBox2.Visible = False
            PictureBox3.Visible = False
            ToolBar.Visible = False
            ToolStripMenuItemHidetoolbarContext.Image = My.Resources.showtoolbar
            ' This undoes the glass and black back color set earlier, by using zero margins and
            ' AliceBlue again. It does so only when glass was applied and the border is sizable.
            If UseAERO = True And Aero.IsAEROAvailable = True And FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then 'Sets again BackColor
                Aero.AeroGlassFX(Handle, 0, 0, 0, 0)
                BackColor = Color.AliceBlue
            End If
        End If
        ' The default depends on the version. On 61 and above the default is 0, which gives the
        ' recent-files category only. Older versions default to -1, which matches none of the jump
        ' list branches.
        If WinVersion >= 61 Then
            GetPrivateProfileString("Settings", "UseJumpList", "0", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        Else
            GetPrivateProfileString("Settings", "UseJumpList", "-1", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        End If
        UseJumpList = nSize.ToString 'Write obtained value to "UseJumpList"
        GetPrivateProfileString("Settings", "Zoom", "100", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        ' The zoom is read as text and converted implicitly when stored; the default is 100.
        NewZoom = nSize.ToString 'Write obtained value to "NewZoom"
        GetPrivateProfileString("Settings", "UseTaskToolBar", "True", nSize, nSize.Capacity, IniPath) 'Get the setting value from INI
        UseTaskToolBar = nSize.ToString 'Write obtained value to "UseTaskToolBar"
        ' On 61 and above, three thumbnail buttons are built with localized tooltips, registered
        ' for this window, and then disabled. Their visibility follows UseTaskToolBar.
        If WinVersion >= 61 Then 'Toolbar implementation is available on Windows 7 only
            UseTaskToolBar = nSize.ToString 'Write obtained value to "UseTaskToolBar"
            If Language = "en" Then
                ' Each icon wraps the handle from the bitmap's GetHicon. All four language blocks
                ' wire the same three click handlers.
                thumbButtonPlayPause = New ThumbnailToolBarButton(
     Drawing.Icon.FromHandle(My.Resources.play.GetHicon), "Play")
                AddHandler thumbButtonPlayPause.Click, AddressOf thumbButtonPlayPause_Click
                thumbButtonPrev = New ThumbnailToolBarButton(
     Drawing.Icon.FromHandle(My.Resources.file_prev.GetHicon), "Previous file")
                AddHandler thumbButtonPrev.Click, AddressOf thumbButtonPrev_Click
                thumbButtonNext = New ThumbnailToolBarButton(
     Drawing.Icon.FromHandle(My.Resources.file_next.GetHicon), "Next file")
                AddHandler thumbButtonNext.Click, AddressOf thumbButtonNext_Click
            End If
            If Language = "it" Then
                thumbButtonPlayPause = New ThumbnailToolBarButton(
     Drawing.Icon.FromHandle(My.Resources.play.GetHicon), "Riproduci")
                AddHandler thumbButtonPlayPause.Click, AddressOf thumbButtonPlayPause_Click
                thumbButtonPrev = New ThumbnailToolBarButton(
     Drawing.Icon.FromHandle(My.Resources.file_prev.GetHicon), "File precedente")
                AddHandler thumbButtonPrev.Click, AddressOf thumbButtonPrev_Click
                thumbButtonNext = New ThumbnailToolBarButton(
     Drawing.Icon.FromHandle(My.Resources.file_next.GetHicon), "File successivo")
                AddHandler thumbButtonNext.Click, AddressOf thumbButtonNext_Click
            End If
            If Language = "fr" Then
                thumbButtonPlayPause = New ThumbnailToolBarButton(
     Drawing.Icon.FromHandle(My.Resources.play.GetHicon), "Regarder")
                AddHandler thumbButtonPlayPause.Click, AddressOf thumbButtonPlayPause_Click
                thumbButtonPrev = New ThumbnailToolBarButton(
     Drawing.Icon.FromHandle(My.Resources.file_prev.GetHicon), "Fichier précédent")
                AddHandler thumbButtonPrev.Click, AddressOf thumbButtonPrev_Click
                thumbButtonNext = New ThumbnailToolBarButton(
     Drawing.Icon.FromHandle(My.Resources.file_next.GetHicon), "Fichier suivant")
                AddHandler thumbButtonNext.Click, AddressOf thumbButtonNext_Click
            End If
            If Language = "es" Then
                thumbButtonPlayPause = New ThumbnailToolBarButton(
     Drawing.Icon.FromHandle(My.Resources.play.GetHicon), "Reproducir")
                AddHandler thumbButtonPlayPause.Click, AddressOf thumbButtonPlayPause_Click
                thumbButtonPrev = New ThumbnailToolBarButton(
     Drawing.Icon.FromHandle(My.Resources.file_prev.GetHicon), "Archivo anterior")
                AddHandler thumbButtonPrev.Click, AddressOf thumbButtonPrev_Click
                thumbButtonNext = New ThumbnailToolBarButton(
     Drawing.Icon.FromHandle(My.Resources.file_next.GetHicon), "Archivo siguiente")
                AddHandler thumbButtonNext.Click, AddressOf thumbButtonNext_Click
            End If
            ' One call registers all three buttons against this form's handle. DoEvents then pumps
            ' messages before the buttons' Enabled and Visible states are set.
            TaskbarManager.Instance.ThumbnailToolBars.AddButtons(Handle, thumbButtonPlayPause, thumbButtonPrev, thumbButtonNext)
            Application.DoEvents()
            thumbButtonPlayPause.Enabled = False 'Toolbar buttons are disabled at the startup
            thumbButtonPrev.Enabled = False
            thumbButtonNext.Enabled = False
            If UseTaskToolBar = True Then 'Shows toolbar buttons
                thumbButtonPlayPause.Visible = True
                thumbButtonPrev.Visible = True
                thumbButtonNext.Visible = True
            Else 'Hides toolbar buttons
                thumbButtonPlayPause.Visible = False
                thumbButtonPrev.Visible = False
                thumbButtonNext.Visible = False
            End If
        Else
            ' Below 61 the stored preference is overridden, so UseTaskToolBar is False whenever no
            ' thumbnail buttons were created.
            UseTaskToolBar = False
        End If
        ' 5.0 gives 50 and passes, and anything older asks first. Application.Exit returns to the
        ' caller, so the handler returns at once after a No.
        If Val(WinVersion) < 50 Then 'Check if the Windows version is supported
            Dim RetDlgError As MsgBoxResult
            If Language = "en" Then
                RetDlgError = MsgBox("This version of Windows is not compatible with 7GIF, unexpected errors" + vbLf +
                    "may occur while using the program, are you sure you want to continue?",
                   MsgBoxStyle.YesNo + MsgBoxStyle.Critical, My.Application.Info.Title & " - incompatible Windows version")
            End If
            If Language = "it" Then
                RetDlgError = MsgBox("La versione di Windows in uso è incompatibile con 7GIF, potrebbero" + vbLf +
                     "verificarsi errori non previsti durante l'utilizzo del programma," + vbLf +
                     "si è sicuri di voler continuare?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical,
                   My.Application.Info.Title & " - versione di Windows incompatibile")
            End If
            If Language = "fr" Then
                RetDlgError = MsgBox("La version de Windows utilisée est incompatible avec 7GIF, il est possible" + vbLf +
                     "que des erreurs imprévus  se produisent pendant l’utilisation du programme," + vbLf +
                     "on est sur de continuer?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical,
                   My.Application.Info.Title & " - version de Windows incompatible")
            End If
            If Language = "es" Then
                RetDlgError = MsgBox("La versión de windows en uso no es compatible con 7GIF, pueden producirse" + vbLf +
                     "errores no previstos durante el uso del programa, " + vbLf +
                     "¿está seguro de que desea continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical,
                   My.Application.Info.Title & " - versión de Windows no compatible")
            End If
            If RetDlgError = MsgBoxResult.No Then Application.Exit() : Exit Sub
        End If
        ' A value of 62 passes this check, while 6.3 gives 63 and 10.0 gives 100, and both of
        ' those ask first. A No answer exits in the same way as the check above.
        If WinVersion > 62 Then 'Check if the Windows version is known
            Dim RetDlgUnknown As MsgBoxResult
            If Language = "en" Then
                RetDlgUnknown = MsgBox("This version of Windows is unknown to 7GIF, compatibility errors" + vbLf +
                     "may occur while using the program, are you sure you want to continue?",
                    MsgBoxStyle.YesNo + MsgBoxStyle.Critical, My.Application.Info.Title & " - unknown Windows version")
            End If
            If Language = "it" Then
                RetDlgUnknown = MsgBox("La versione di Windows in uso è sconosciuta a 7GIF, potrebbero" + vbLf +
                    "verificarsi errori di compatibilità durante l'utilizzo del programma," + vbLf +
                    "si è sicuri di voler continuare?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical,
                   My.Application.Info.Title & " - versione di Windows sconosciuta")
            End If
            If Language = "fr" Then
                RetDlgUnknown = MsgBox("La version de Windows utilisée est inconnue par 7GIF, il est possible" + vbLf +
                    "que des erreurs de compatibilité se produisent pendant l’utilisation du programme," + vbLf +
                    "êtes-vous certain de vouloir continuer?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical,
                   My.Application.Info.Title & " - version de Windows inconnue")
            End If
            If Language = "es" Then
                RetDlgUnknown = MsgBox("Su versión de Windows es desconocida a 7GIF, pueden producirse" + vbLf +
                    "errores de compatibilidad durante el uso del programa," + vbLf +
                    "¿está seguro de que desea continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical,
                   My.Application.Info.Title & " - versión de Windows desconocida")
            End If
            If RetDlgUnknown = MsgBoxResult.No Then Application.Exit() : Exit Sub
        End If
        ' HKEY_CLASSES_ROOT merges the per-user and machine-wide classes, so the default value of
        ' .gif can match appId from either one.
        If Microsoft.Win32.Registry.GetValue("HKEY_CLASSES_ROOT\.gif", "", Nothing) = appId Then 'Checks if files GIF are correctly associated
            Dim KeyValue As Object = Microsoft.Win32.Registry.GetValue("HKEY_CLASSES_ROOT\7GIF\shell\open\command", "", Nothing) 'Gets the key of current 7GIF association
            ' The expected command is the quoted executable path followed by %1. For example,
            ' folder C:\Apps and assembly name Viewer give "C:\Apps\Viewer.exe" in quotes, then
            ' %1. A moved install folder or a missing value, which compares as an empty string,
            ' leads to the prompt.
            If KeyValue <> """" & My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"" %1" Then
                Dim RetDlgWrongExeAssoc As MsgBoxResult
                If Language = "en" Then
                    RetDlgWrongExeAssoc = MsgBox("The association of GIF files with 7GIF is incorrect: the saved location of 7GIF is not the same as the current one; it is necessary to update the file association settings by inputting the new location of 7GIF, in order to avoid errors when opening files from Windows Explorer." + vbLf +
                       "Do you want to update the association now?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical,
                       My.Application.Info.Title & " - GIF file association error")
                End If
                If Language = "it" Then
                    RetDlgWrongExeAssoc = MsgBox("L'associazione dei files GIF a 7GIF risulta errata: la posizione salvata di 7GIF non è pari all'attuale, è necessario aggiornare l'associazione con la nuova posizione di 7GIF per evitare errori durante l'apertura di file da Esplora Risorse." + vbLf +
                          "Aggiornare l'associazione adesso?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical,
                        My.Application.Info.Title & " - errore nell'associazione dei file GIF")
                End If
                If Language = "fr" Then
                    RetDlgWrongExeAssoc = MsgBox("Association des fichiers GIF à 7GIF erronée: la place de 7GIF sauvée ne corresponde pas à l’actuelle, il est nécessaire de mettre à jour l’association avec la nouvelle place de 7GIF pour éviter des erreurs pendant l’ouverture des fichiers provenant de Explorateur Windows." + vbLf +
                         "Mettre à jour l'association maintenant?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical,
                       My.Application.Info.Title & " - erreur d’association des fichiers GIF")
                End If
                If Language = "es" Then
                    RetDlgWrongExeAssoc = MsgBox("La asociación de los archivos GIF a 7GIF es incorrecta: la posición guardada de 7GIF no es igual a la corriente, es necesario actualizar la asociación con la nueva posición de 7GIF para evitar errores durante la apertura del archivo desde el explorador de Windows." + vbLf +
                         "¿Actualizar ahora la asociación?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical,
                       My.Application.Info.Title & " - error en la asociación de los archivos GIF")
                End If
                If RetDlgWrongExeAssoc = MsgBoxResult.Yes Then 'Updates the association
                    Dim KeyGIFOpen As Microsoft.Win32.RegistryKey
                    ' The repair rewrites only the open command, under the current user's classes.
                    KeyGIFOpen = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF\shell\open\command", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                    KeyGIFOpen.SetValue("", """" & My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"" %1", Microsoft.Win32.RegistryValueKind.String)
                End If
            End If
            ' Associated becomes True once the match is found, whatever answer is given to the
            ' repair prompt.
            Associated = True 'Everything is ok
        Else
            ' FirstRun defaults to True, and the prompt appears only while it reads as True.
            ' Otherwise Associated is left unchanged here.
            GetPrivateProfileString("Settings", "FirstRun", "True", nSize, nSize.Capacity, IniPath) 'Checks if it is the first run of 7GIF
            If CBool(nSize.ToString) Then 'Shows the association startup suggestion
                Dim RetDlgAskAssoc As MsgBoxResult
                If Language = "en" Then
                    RetDlgAskAssoc = MsgBox("7GIF is not currently set as the default program for opening image files in the GIF format: do you want to associate GIF files to 7GIF now?" + vbLf + vbLf +
                        "The association can also be made later on from the settings window of 7GIF.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, My.Application.Info.Title & " - association of GIF files with 7GIF")
                End If
                If Language = "it" Then
                    RetDlgAskAssoc = MsgBox("7GIF non è attualmente impostato come programma predefinito per l'apertura delle immagini GIF, si desidera associazione 7GIF ai files GIF in questo momento?" + vbLf + vbLf +
                             "E' comunque possibile effettuare l'associazione in un secondo momento dalla finestra delle impostazioni di 7GIF.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, My.Application.Info.Title & " - associazione delle immagini GIF a 7GIF")
                End If
                If Language = "fr" Then
                    RetDlgAskAssoc = MsgBox("7GIF n’est pas actuellement le programme prédéfini pour ouvrir des images GIF, on veut associer 7GIF aux fichiers GIF maintenant?" + vbLf + vbLf +
                                         "En tout cas, l’association sera possible plus tard à travers le menu paramètres 7GIF.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, My.Application.Info.Title & " - association des images GIF à 7GIF")
                End If
                If Language = "es" Then
                    RetDlgAskAssoc = MsgBox("7GIF no està establecido actualmente como programa predeterminado para abrir las imágenes en formato GIF, ¿se desea la asociación 7Gif a los archivos GIF en este momento?" + vbLf + vbLf +
                                         "Es posible hacer la asociación en otro momento a través de la ventana configuración de 7 GIF.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, My.Application.Info.Title & " - asociación de las imágenes GIF a 7GIF")
                End If
                If RetDlgAskAssoc = MsgBoxResult.Yes Then
                    ' Any existing per-user default for .gif is copied into a PreviousAssociation
                    ' value on the same key before it is overwritten.
                    If Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\.gif", "", Nothing) <> Nothing Then 'Check if there is already an association to another program to create a backup of the association
                        Dim CurrentAssociation As String = CStr(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\.gif", "", Nothing))
                        Dim KeyGIFExtAssocBackup As Microsoft.Win32.RegistryKey
                        KeyGIFExtAssocBackup = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\.gif", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                        KeyGIFExtAssocBackup.SetValue("PreviousAssociation", CurrentAssociation) 'Creates the backup
                    End If
                    Dim KeyGIFExtAssoc As Microsoft.Win32.RegistryKey
                    ' CreateSubKey opens a key that already exists, so answering Yes again
                    ' overwrites these values instead of failing. The .gif default is pointed at
                    ' appId, and appId is also listed under OpenWithProgids with empty data.
                    KeyGIFExtAssoc = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\.gif", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree) 'Assigns files GIF to 7GIF
                    KeyGIFExtAssoc.SetValue("", appId, Microsoft.Win32.RegistryValueKind.String)
                    Dim KeyGIFExtAssoc2 As Microsoft.Win32.RegistryKey
                    KeyGIFExtAssoc2 = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\.gif\OpenWithProgids", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree) 'Assigns files GIF to 7GIF
                    KeyGIFExtAssoc2.SetValue(appId, "", Microsoft.Win32.RegistryValueKind.String)
                    If Language = "en" Then
                        Dim KeyGIFExeAssoc As Microsoft.Win32.RegistryKey 'Creates the association to 7GIF
                        KeyGIFExeAssoc = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                        KeyGIFExeAssoc.SetValue("", "GIF image", Microsoft.Win32.RegistryValueKind.String)
                    End If
                    If Language = "it" Then
                        Dim KeyGIFExeAssoc As Microsoft.Win32.RegistryKey 'Creates the association to 7GIF
                        KeyGIFExeAssoc = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                        KeyGIFExeAssoc.SetValue("", "Immagine GIF", Microsoft.Win32.RegistryValueKind.String)
                    End If
                    If Language = "fr" Then
                        Dim KeyGIFExeAssoc As Microsoft.Win32.RegistryKey 'Creates the association to 7GIF
                        KeyGIFExeAssoc = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                        KeyGIFExeAssoc.SetValue("", "Image GIF", Microsoft.Win32.RegistryValueKind.String)
                    End If
                    If Language = "es" Then
                        Dim KeyGIFExeAssoc As Microsoft.Win32.RegistryKey 'Creates the association to 7GIF
                        KeyGIFExeAssoc = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                        KeyGIFExeAssoc.SetValue("", "Imagen GIF", Microsoft.Win32.RegistryValueKind.String)
                    End If
                    Dim KeyAppID As Microsoft.Win32.RegistryKey
                    ' The class key gets appId as both AppUserModelID and CurVer, the same id that
                    ' is later given to the taskbar for the jump list.
                    KeyAppID = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree) 'Sets the AppId for jumplists
                    KeyAppID.SetValue("AppUserModelID", appId, Microsoft.Win32.RegistryValueKind.String)
                    Dim KeyAppVer As Microsoft.Win32.RegistryKey
                    KeyAppVer = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree) 'Sets the AppId version
                    KeyAppVer.SetValue("CurVer", appId, Microsoft.Win32.RegistryValueKind.String)
                    ' Version 51 gets an icon from the image viewer library, and 60 or higher gets
                    ' the imageres resource. Other values, such as 52, get no DefaultIcon.
                    If WinVersion = 51 Then
                        Dim KeyGIFDiconAssoc As Microsoft.Win32.RegistryKey 'Sets the icon for GIF files on Windows XP
                        KeyGIFDiconAssoc = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF\DefaultIcon", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                        KeyGIFDiconAssoc.SetValue("", "shimgvw.dll,2", Microsoft.Win32.RegistryValueKind.String)
                    End If
                    If WinVersion >= 60 Then
                        Dim KeyGIFDiconAssoc As Microsoft.Win32.RegistryKey 'Sets the icon for GIF files on Windows Vista and newer OS versions
                        KeyGIFDiconAssoc = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF\DefaultIcon", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                        KeyGIFDiconAssoc.SetValue("", "%SystemRoot%\System32\imageres.dll,-71", Microsoft.Win32.RegistryValueKind.String)
                    End If
                    Dim KeyGIFOpen As Microsoft.Win32.RegistryKey 'Sets which executable should be launched
                    KeyGIFOpen = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF\shell\open\command", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                    ' The command value is built exactly as the repair path builds it, so the
                    ' check above matches on later starts.
                    KeyGIFOpen.SetValue("", """" & My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"" %1", Microsoft.Win32.RegistryValueKind.String)
                    Associated = True 'Everything is okay
                Else
                    ' When the user declines, Associated is False, and that later stops the jump
                    ' list from being built.
                    Associated = False
                End If
            End If
        End If
        ChangeLanguage() 'Finally we call ChangeLanguage() so the interface will be translated, this can't be done before the association check
        If FileOpen <> "" Then
            ' The file is opened before Show, so the form appears with the image already loaded.
            OpenGIF(FileOpen, False) 'Opens the GIF file in the variable fileopen (from the command line or file association)
        End If
        Show()
        If WinVersion >= 61 Then
            ' The application id is set before CreateJumpList and matches the AppUserModelID
            ' written to the class key.
            windowsTaskbar = TaskbarManager.Instance 'Sets the Application User Model Id for the jumplists
            windowsTaskbar.ApplicationId = appId
            jumpList = Microsoft.WindowsAPICodePack.Taskbar.JumpList.CreateJumpList 'Creates a new jumplist
            Application.DoEvents() 'Forces paint to avoid that 7GIF remains a frozen window until the jumplist is being created
            ' The UseJumpList values work as follows. 0 gives the recent category with no tasks. 1
            ' gives no known category plus three tasks. 2 gives the recent category plus tasks. A
            ' value above 2 adds tasks without clearing existing ones, and a value below 0 changes
            ' nothing.
            If Associated = True Then 'Makes a decision for the use of jumplists for latest GIF files (and optionally built-in tasks)
                If UseJumpList = 0 Then
                    jumpList.ClearAllUserTasks()
                    jumpList.KnownCategoryToDisplay = JumpListKnownCategoryType.Recent
                    jumpList.Refresh()
                End If
                If UseJumpList = 1 Then
                    jumpList.ClearAllUserTasks()
                    jumpList.KnownCategoryToDisplay = JumpListKnownCategoryType.Neither
                End If
                If UseJumpList = 2 Then
                    jumpList.ClearAllUserTasks()
                    jumpList.KnownCategoryToDisplay = JumpListKnownCategoryType.Recent
                End If
                If UseJumpList >= 1 Then
                    If Language = "en" Then
                        ' Each task relaunches this same executable with one command-line switch
                        ' and uses icon index 0 of the executable.
                        jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, "Check for updates online") With {.Arguments = "-update", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                        jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, "Advanced options") With {.Arguments = "-options", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                        jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, "About 7GIF..") With {.Arguments = "-about", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                    End If
                    If Language = "it" Then
                        jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, "Cerca aggionamenti online") With {.Arguments = "-update", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                        jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, "Opzioni avanzate") With {.Arguments = "-options", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                        jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, "Informazioni su 7GIF..") With {.Arguments = "-about", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                    End If
                    If Language = "fr" Then
                        jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, "Rechercher mises à jour en ligne") With {.Arguments = "-update", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                        jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, "Paramètres avancés") With {.Arguments = "-options", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                        jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, "Informations sur 7GIF..") With {.Arguments = "-about", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                    End If
                    If Language = "es" Then
                        jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, "Búsqueda de actualizaciones en la red") With {.Arguments = "-update", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                        jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, "Avanzados") With {.Arguments = "-options", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                        jumpList.AddUserTasks(New JumpListLink(Application.ExecutablePath, "Informaciones sobre 7GIF..") With {.Arguments = "-about", .IconReference = New IconReference(Application.ExecutablePath, 0)})
                    End If
                End If
                ' Refresh publishes the category and task changes to the taskbar. Without it, the
                ' choices made above are not applied.
                jumpList.Refresh()
            End If
        End If
    End Sub
End Class
End Namespace
