' Settings dialog that fills its controls from main_form's public fields when it loads, lets the
' user edit them, and copies them back to main_form only when OK is pressed; Cancel just disposes.
' It also manages the per-user .gif file association under HKEY_CURRENT_USER\Software\Classes, and
' those association writes happen as soon as a button is clicked, whether or not OK follows.
' ChangeLanguage is the shared refresh routine: Load and a language change both call it to rewrite
' every caption in TempLanguage and to re-read the association state into ActualAssociation and
' PreviousAssociation. The associate and restore buttons then read those two fields. Features are
' gated by comparing WindowsVersion against thresholds such as 51, 60, 61 and 62.
Imports Microsoft.WindowsAPICodePack.Taskbar
Imports Microsoft.WindowsAPICodePack.Shell
Imports System.Environment
Imports System.IO

Namespace WindowsGifPlayer
Public Class settings

#Region "Variables"
    ''' <summary>
    ''' Language code the dialog is currently shown in, one of "en", "it", "fr" or "es". Load seeds
    ''' it from main_form.Language and ComboBox1 changes it. Every caption, message box and
    ''' jump-list label branches on it, so a value outside the four codes makes all those branches
    ''' skip and leaves the text unchanged.
    ''' </summary>
    Dim TempLanguage As String
    ''' <summary>
    ''' ProgID currently held in the per-user .gif default value, as last read by ChangeLanguage or
    ''' set by the associate and restore buttons. ButtonAssociate uses it to decide whether there is
    ''' a foreign association worth saving before it overwrites it.
    ''' </summary>
    Dim ActualAssociation As String
    ''' <summary>
    ''' ProgID to restore when unassociating. ChangeLanguage loads it from the PreviousAssociation
    ''' registry value, and ButtonAssociate sets it when it saves one. When it holds Nothing,
    ''' ButtonResetPrev deletes the whole per-user .gif key instead of restoring a value.
    ''' </summary>
    Dim PreviousAssociation As String
    ''' <summary>
    ''' Gate that absorbs exactly one ComboBox1.SelectedIndexChanged event. Load sets it to False
    ''' just before it selects the current language programmatically. The handler then flips it to
    ''' True and returns, so only later user changes re-run ChangeLanguage.
    ''' </summary>
    Dim FirstRun As Boolean
    ''' <summary>
    ''' Major and minor numbers are joined as text and then converted, so 6.1 gives "61", which
    ''' becomes 61, and 5.1 gives 51. Every threshold in this form compares against this two-digit
    ''' form.
    ''' </summary>
    Dim WindowsVersion As Integer = CInt(OSVersion.Version.Major & OSVersion.Version.Minor)
#End Region

    ''' <summary>
    ''' Commits the dialog. It copies each checkbox and the zoom value onto main_form, rebuilds the
    ''' jump list and the thumbnail buttons from the current choices, updates the Run entry and the
    ''' language, then disposes the form. Only the preload setting writes to the registry here; the
    ''' association buttons have already written their own keys when they were clicked.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Each checkbox maps straight to one main_form flag. CheckBox6, the preload option, is
        ' handled further down because it also writes the Run key.
        If CheckBox1.Checked = True Then
            main_form.SaveXY = True
        Else
            main_form.SaveXY = False
        End If
        If CheckBox2.Checked = True Then
            main_form.SaveHW = True
        Else
            main_form.SaveHW = False
        End If
        If CheckBox3.Checked = True Then
            main_form.Reposition = True
        Else
            main_form.Reposition = False
        End If
        If CheckBox4.Checked = True Then
            main_form.SaveBG = True
        Else
            main_form.SaveBG = False
        End If
        If CheckBox5.Checked = True Then
            main_form.UseAERO = True
        Else
            main_form.UseAERO = False
        End If
        If CheckBox9.Checked = True Then
            main_form.PauseOnLostFocus = True
        Else
            main_form.PauseOnLostFocus = False
        End If
        If CheckBox10.Checked = True Then
            main_form.UseTaskToolBar = True
        Else
            main_form.UseTaskToolBar = False
        End If
        main_form.NewZoom = NumericUpDown1.Value
        ' Jump lists and thumbnail buttons are only touched at 61 and above. Otherwise UseJumpList
        ' becomes -1, which ChangeLanguage later turns into ComboBox2 having no selection.
        If WindowsVersion >= 61 Then
            ' Each branch first clears the existing user tasks, so pressing OK more than once
            ' never stacks duplicate tasks. Index 0 shows only the Recent category and refreshes
            ' at once. Indexes 1 and 2 leave the refresh until after the tasks below are added.
            ' When no item is selected, none of the three branches runs and UseJumpList keeps its
            ' earlier value.
            If ComboBox2.SelectedIndex = 0 Then
                main_form.jumpList.ClearAllUserTasks()
                main_form.jumpList.KnownCategoryToDisplay = JumpListKnownCategoryType.Recent
                main_form.jumpList.Refresh()
                main_form.UseJumpList = 0
            End If
            If ComboBox2.SelectedIndex = 1 Then
                main_form.jumpList.ClearAllUserTasks()
                main_form.jumpList.KnownCategoryToDisplay = JumpListKnownCategoryType.Neither
                main_form.UseJumpList = 1
            End If
            If ComboBox2.SelectedIndex = 2 Then
                main_form.jumpList.ClearAllUserTasks()
                main_form.jumpList.KnownCategoryToDisplay = JumpListKnownCategoryType.Recent
                main_form.UseJumpList = 2
            End If
            ' Values 1 and 2 both get the same three tasks. Each task relaunches this executable
            ' with -update, -options or -about and uses the executable's first icon. The captions
            ' follow TempLanguage, which matches the ComboBox1 choice once the user has changed
            ' it.
            If main_form.UseJumpList >= 1 Then
                If TempLanguage = "en" Then
                    main_form.jumpList.AddUserTasks(New JumpListTask() _
                    {New JumpListLink(Application.ExecutablePath, "Check for updates online") _
                    With {.Arguments = "-update", _
                    .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                    main_form.jumpList.AddUserTasks(New JumpListTask() _
                    {New JumpListLink(Application.ExecutablePath, "Advanced options") _
                    With {.Arguments = "-options", _
                    .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                    main_form.jumpList.AddUserTasks(New JumpListTask() _
                    {New JumpListLink(Application.ExecutablePath, "About 7GIF..") _
                    With {.Arguments = "-about", _
                    .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                End If
                If TempLanguage = "it" Then
                    main_form.jumpList.AddUserTasks(New JumpListTask() _
                    {New JumpListLink(Application.ExecutablePath, "Cerca aggionamenti online") _
                    With {.Arguments = "-update", _
                    .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                    main_form.jumpList.AddUserTasks(New JumpListTask() _
                    {New JumpListLink(Application.ExecutablePath, "Opzioni avanzate") _
                    With {.Arguments = "-options", _
                    .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                    main_form.jumpList.AddUserTasks(New JumpListTask() _
                    {New JumpListLink(Application.ExecutablePath, "Informazioni su 7GIF..") _
                    With {.Arguments = "-about", _
                    .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                End If
                If TempLanguage = "fr" Then
                    main_form.jumpList.AddUserTasks(New JumpListTask() _
                    {New JumpListLink(Application.ExecutablePath, "Rechercher mises à jour en ligne") _
                    With {.Arguments = "-update", _
                    .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                    main_form.jumpList.AddUserTasks(New JumpListTask() _
                    {New JumpListLink(Application.ExecutablePath, "Paramètres avancés") _
                    With {.Arguments = "-options", _
                    .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                    main_form.jumpList.AddUserTasks(New JumpListTask() _
                    {New JumpListLink(Application.ExecutablePath, "Informations sur 7GIF..") _
                    With {.Arguments = "-about", _
                    .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                End If
                If TempLanguage = "es" Then
                    main_form.jumpList.AddUserTasks(New JumpListTask() _
                    {New JumpListLink(Application.ExecutablePath, "Búsqueda de actualizaciones en la red") _
                    With {.Arguments = "-update", _
                    .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                    main_form.jumpList.AddUserTasks(New JumpListTask() _
                    {New JumpListLink(Application.ExecutablePath, "Avanzados") _
                    With {.Arguments = "-options", _
                    .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                    main_form.jumpList.AddUserTasks(New JumpListTask() _
                    {New JumpListLink(Application.ExecutablePath, "Informaciones sobre 7GIF..") _
                    With {.Arguments = "-about", _
                    .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                End If
                ' A single Refresh sends both the category setting and the newly added tasks to
                ' the shell.
                main_form.jumpList.Refresh()
            End If
            ' The play/pause tooltip is always set to the "play" wording, whatever the current
            ' playback state is.
            If main_form.UseTaskToolBar = True Then
                If TempLanguage = "en" Then
                    main_form.thumbButtonPlayPause.Tooltip = "Play"
                    main_form.thumbButtonPrev.Tooltip = "Previous file"
                    main_form.thumbButtonNext.Tooltip = "Next file"
                End If
                If TempLanguage = "it" Then
                    main_form.thumbButtonPlayPause.Tooltip = "Riproduci"
                    main_form.thumbButtonPrev.Tooltip = "File precedente"
                    main_form.thumbButtonNext.Tooltip = "File successivo"
                End If
                If TempLanguage = "fr" Then
                    main_form.thumbButtonPlayPause.Tooltip = "Regarder"
                    main_form.thumbButtonPrev.Tooltip = "Fichier précédent"
                    main_form.thumbButtonNext.Tooltip = "Fichier suivant"
                End If
                If TempLanguage = "es" Then
                    main_form.thumbButtonPlayPause.Tooltip = "Reproducir"
                    main_form.thumbButtonPrev.Tooltip = "Archivo anterior"
                    main_form.thumbButtonNext.Tooltip = "Archivo siguiente"
                End If
                ' The buttons are made visible before their enabled states are copied, and both
                ' steps happen only while the toolbar option is on.
                main_form.thumbButtonPlayPause.Visible = True
                main_form.thumbButtonPrev.Visible = True
                main_form.thumbButtonNext.Visible = True
                ' DoEvents processes pending window messages from the visibility change first.
                ' After that, the enabled states are copied from the main form's own play,
                ' previous and next controls, so the thumbnail buttons match them.
                Application.DoEvents()
                main_form.thumbButtonPlayPause.Enabled = main_form.ToolStripButton1.Enabled
                main_form.thumbButtonPrev.Enabled = main_form.Prev_file.Enabled
                main_form.thumbButtonNext.Enabled = main_form.Next_file.Enabled
            Else
                ' When the option is off the thumbnail buttons are only hidden, so a later OK with
                ' the option back on can show them again.
                main_form.thumbButtonPlayPause.Visible = False
                main_form.thumbButtonPrev.Visible = False
                main_form.thumbButtonNext.Visible = False
            End If
        Else
            main_form.UseJumpList = -1
        End If
        ' From here to the end of the procedure, any runtime error is ignored and execution
        ' resumes at the next statement. For example, if OpenSubKey returns Nothing because the
        ' Run key is missing, the failing SetValue call is skipped, and the language assignment
        ' and Dispose still run.
        On Error Resume Next
        If CheckBox6.Checked = True Then
            main_form.UsePreload = True
            ' The Run value is the quoted executable path followed by -preload. The quotes keep a
            ' path with spaces as one argument, and the switch separates a startup launch from a
            ' normal one.
            My.Computer.Registry.CurrentUser.OpenSubKey( _
                    "Software\Microsoft\Windows\CurrentVersion\Run", True). _
                    SetValue("7GIF", """" & Application.ExecutablePath() & """ -preload", Microsoft.Win32.RegistryValueKind.String)
        Else
            ' DeleteValue with False does not raise an error when the value is already absent, so
            ' unchecking the option again when no entry exists has no effect.
            My.Computer.Registry.CurrentUser.OpenSubKey( _
                     "Software\Microsoft\Windows\CurrentVersion\Run", True). _
                     DeleteValue("7GIF", False)
            main_form.UsePreload = False
        End If
        ' Indexes 0 to 3 map to en, it, fr and es, in the same order that Load and the ComboBox1
        ' handler use. Index -1 leaves main_form.Language unchanged.
        If ComboBox1.SelectedIndex = 0 Then
            main_form.Language = "en"
        End If
        If ComboBox1.SelectedIndex = 1 Then
            main_form.Language = "it"
        End If
        If ComboBox1.SelectedIndex = 2 Then
            main_form.Language = "fr"
        End If
        If ComboBox1.SelectedIndex = 3 Then
            main_form.Language = "es"
        End If
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Discards unapplied choices by disposing the form without copying anything to main_form.
    ''' Registry changes already made by the associate or restore buttons stay in place, because
    ''' those buttons write immediately.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Fills the dialog from main_form while it is hidden, then shows it at the end. TempLanguage
    ''' is taken from main_form before ChangeLanguage runs, because every caption, the ComboBox2
    ''' entries and the association messages depend on it.
    ''' </summary>
    Private Sub settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Hide()
        ' The dialog copies main_form's TopMost setting, so it is not placed beneath a main window
        ' that is topmost.
        Me.TopMost = main_form.TopMost
        ' A one-digit major version with a two-digit minor gives three digits, and Remove(2, 1)
        ' drops the third character. 10.0 stays 100. This runs only in Load, so anything reading
        ' WindowsVersion earlier sees the untrimmed value.
        If Len(WindowsVersion.ToString()) > 2 And Environment.OSVersion.Version.Major < 10 Then
            WindowsVersion = CInt(WindowsVersion.ToString().Remove(2, 1))
        End If
        TempLanguage = main_form.Language
        Call ChangeLanguage()
        ' Each checkbox is loaded from the same main_form flag that OK writes back, so opening the
        ' dialog and pressing OK without changes leaves those flags as they were.
        CheckBox1.Checked = main_form.SaveXY
        CheckBox2.Checked = main_form.SaveHW
        CheckBox3.Checked = main_form.Reposition
        CheckBox4.Checked = main_form.SaveBG
        CheckBox5.Checked = main_form.UseAERO
        CheckBox6.Checked = main_form.UsePreload
        CheckBox9.Checked = main_form.PauseOnLostFocus
        CheckBox10.Checked = main_form.UseTaskToolBar
        ' CheckBox10's value is still copied to main_form.UseTaskToolBar on OK, but the thumbnail
        ' buttons themselves are only changed at 61 and above.
        If WindowsVersion >= 61 Then
            CheckBox10.Enabled = True
        Else
            CheckBox10.Enabled = False
        End If
        NumericUpDown1.Value = main_form.NewZoom
        ' CheckBox5 can only be disabled here, never re-enabled, depending on what
        ' Aero.IsAEROAvailable reports.
        If Aero.IsAEROAvailable = False Then
            CheckBox5.Enabled = False
        End If
        ' The gate is reset right before the programmatic selection below, which raises
        ' SelectedIndexChanged once and is absorbed. The gate relies on this assignment actually
        ' changing ComboBox1's index.
        FirstRun = False
        If TempLanguage = "en" Then
            ComboBox1.SelectedIndex = 0
        End If
        If TempLanguage = "it" Then
            ComboBox1.SelectedIndex = 1
        End If
        If TempLanguage = "fr" Then
            ComboBox1.SelectedIndex = 2
        End If
        If TempLanguage = "es" Then
            ComboBox1.SelectedIndex = 3
        End If
        Me.Show()
    End Sub

    ''' <summary>
    ''' Registers the program as the per-user handler for .gif after optional version warnings. It
    ''' saves any foreign association first so that it can be restored, then updates this tab's
    ''' buttons and labels. All writes go under HKEY_CURRENT_USER\Software\Classes, which Windows
    ''' overlays on HKEY_CLASSES_ROOT for the current user.
    ''' </summary>
    Private Sub ButtonAssociate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAssociate.Click
        Dim CompMsg As MsgBoxResult
        ' Below 51 the user is warned and may cancel. CompMsg starts with its default value, so
        ' when TempLanguage matches none of the four codes no box appears and the click goes
        ' ahead.
        If WindowsVersion < 51 Then
            If TempLanguage = "en" Then
                CompMsg = MsgBox("This version of Windows is not compatible with 7GIF, unexpected" + vbLf + "errors may occur while using the program, are you sure you want to continue?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, My.Application.Info.Title + " - incompatible Windows version")
            End If
            If TempLanguage = "it" Then
                CompMsg = MsgBox("La versione di Windows in uso è incompatibile con 7GIF, potrebbero" + vbLf + "verificarsi errori non previsti durante l'utilizzo del programma, si è sicuri di voler continuare?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, My.Application.Info.Title + " - versione di Windows incompatibile")
            End If
            If TempLanguage = "fr" Then
                CompMsg = MsgBox("La version de Windows utilisée est incompatible avec 7GIF, il est possible" + vbLf + "possible que des erreurs imprévus se produisent pendant l’utilisation du programme, on est sur de continuer?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, My.Application.Info.Title + " - version de Windows incompatible")
            End If
            If TempLanguage = "es" Then
                CompMsg = MsgBox("La versión de windows en uso no es compatible con 7GIF, pueden producirse" + vbLf + "errores no previstos durante el uso del programa, ¿está seguro de que desea continuar?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, My.Application.Info.Title + " - versión de Windows no compatible")
            End If
            If CompMsg = vbNo Then
                Exit Sub
            End If
        End If
        ' These jump-list updates run before the unknown-version prompt below, so they stay in
        ' place even if that prompt is answered No.
        If WindowsVersion >= 61 Then
            ComboBox2.Enabled = True
            If TempLanguage = "en" Then
                Label6.Text = "Jump List features are currently enabled. You can change their settings in the ""General"" tab."
            End If
            If TempLanguage = "it" Then
                Label6.Text = "Le caratteristiche della Jump List sono attualmente abilitate. Cambia le loro impostazioni nella scheda ""Generale""."
            End If
            If TempLanguage = "fr" Then
                Label6.Text = "Les caractéristiques de la jump list sont actuellement activées. Changer leurs paramètres dans la fiche ""Général""."
            End If
            If TempLanguage = "es" Then
                Label6.Text = "Las características de la Jump List actualmente están activadas. Cambia sus configuraciones en la pestaña ""General""."
            End If
        End If
        Dim CompMsg2 As MsgBoxResult
        ' Any value above 62 prompts; for instance, version 6.3 concatenates to 63. As with the
        ' first prompt, an unmatched TempLanguage shows no box and the click continues.
        If WindowsVersion > 62 Then
            If TempLanguage = "en" Then
                CompMsg2 = MsgBox("This version of Windows is unknown to 7GIF, compatibility errors" + vbLf + "may occur while using the program, are you sure you want to continue?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, My.Application.Info.Title + " - unknown Windows versione")
            End If
            If TempLanguage = "it" Then
                CompMsg2 = MsgBox("La versione di Windows in uso è sconosciuta a 7GIF, potrebbero" + vbLf + "verificarsi errori di compatibilità durante l'utilizzo del programma, si è sicuri di voler continuare?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, My.Application.Info.Title + " - versione di Windows sconosciuta")
            End If
            If TempLanguage = "fr" Then
                CompMsg2 = MsgBox("La version de Windows utilisée est inconnue par 7GIF, il est possible" + vbLf + "que des erreurs de compatibilité se produisent pendant l’utilisation du programme, on est sur de continuer?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, My.Application.Info.Title + " - version de Windows inconnue")
            End If
            If TempLanguage = "es" Then
                CompMsg2 = MsgBox("Su versión de Windows es desconocida a 7GIF, pueden producirse" + vbLf + "errores de compatibilidad durante el uso del programa, ¿está seguro de que desea continuar?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, My.Application.Info.Title + " - versión de Windows desconocida")
            End If
            If CompMsg2 = vbNo Then
                Exit Sub
            End If
        End If
        ' A foreign ProgID is copied into both the PreviousAssociation registry value and the
        ' field before it is overwritten. In Visual Basic, a String compared with Nothing is
        ' compared as an empty string, so an empty value also counts as "no association" and
        ' nothing is saved. When this program already owns .gif, any earlier saved value is left
        ' as it is.
        If ActualAssociation <> "7GIF" And ActualAssociation <> Nothing Then
            My.Computer.Registry.CurrentUser.CreateSubKey( _
                "Software\Classes\.gif", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("PreviousAssociation", ActualAssociation)
            PreviousAssociation = ActualAssociation
            If TempLanguage = "en" Then
                ButtonResetPrev.Text = "Unassociate and restore previous association"
            End If
            If TempLanguage = "it" Then
                ButtonResetPrev.Text = "Dissocia e ripristina associazione precedente"
            End If
            If TempLanguage = "fr" Then
                ButtonResetPrev.Text = "Dissocier et rétablir l’association précédente"
            End If
            If TempLanguage = "es" Then
                ButtonResetPrev.Text = "Disocia y restaura la asociación anterior"
            End If
        Else
            If TempLanguage = "en" Then
                ButtonResetPrev.Text = "Unassociate GIF files from 7GIF"
            End If
            If TempLanguage = "it" Then
                ButtonResetPrev.Text = "Dissocia i files GIF da 7GIF"
            End If
            If TempLanguage = "fr" Then
                ButtonResetPrev.Text = "Dissocier les fichiers GIF à 7GIF"
            End If
            If TempLanguage = "es" Then
                ButtonResetPrev.Text = "Disociar los archivos GIF de 7GIF"
            End If
        End If
        ' The .gif default value names the ProgID. The OpenWithProgids entry, an empty-string
        ' value named after the ProgID, adds the program to the Open With choices for .gif files.
        My.Computer.Registry.CurrentUser.CreateSubKey( _
            "Software\Classes\.gif", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("", "7GIF", Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.CurrentUser.CreateSubKey( _
            "Software\Classes\.gif\OpenWithProgids", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("7GIF", "", Microsoft.Win32.RegistryValueKind.String)
        ' The ProgID's default value is its localized file-type description. With an unmatched
        ' TempLanguage it is not written at all.
        If TempLanguage = "en" Then
            My.Computer.Registry.CurrentUser.CreateSubKey( _
                "Software\Classes\7GIF", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("", "GIF image", Microsoft.Win32.RegistryValueKind.String)
        End If
        If TempLanguage = "it" Then
            My.Computer.Registry.CurrentUser.CreateSubKey( _
                "Software\Classes\7GIF", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("", "Immagine GIF", Microsoft.Win32.RegistryValueKind.String)
        End If
        If TempLanguage = "fr" Then
            My.Computer.Registry.CurrentUser.CreateSubKey( _
                "Software\Classes\7GIF", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("", "Image GIF", Microsoft.Win32.RegistryValueKind.String)
        End If
        If TempLanguage = "es" Then
            My.Computer.Registry.CurrentUser.CreateSubKey( _
                "Software\Classes\7GIF", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("", "Imagen GIF", Microsoft.Win32.RegistryValueKind.String)
        End If
        ' AppUserModelID and CurVer are both written on the ProgID key, and each time they are
        ' overwritten with the same ProgID name, so repeated clicks leave them unchanged.
        My.Computer.Registry.CurrentUser.CreateSubKey( _
            "Software\Classes\7GIF", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("AppUserModelID", "7GIF", Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.CurrentUser.CreateSubKey( _
            "Software\Classes\7GIF", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("CurVer", "7GIF", Microsoft.Win32.RegistryValueKind.String)
        ' The icon depends on the version. At 51 it is an index into shimgvw.dll. At 60 and above
        ' it is a negative number, which the shell reads as a resource ID in imageres.dll. Any
        ' other value writes no DefaultIcon.
        If WindowsVersion = 51 Then
            My.Computer.Registry.CurrentUser.CreateSubKey( _
                "Software\Classes\7GIF\DefaultIcon", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("", "shimgvw.dll,2", Microsoft.Win32.RegistryValueKind.String)
        End If
        If WindowsVersion >= 60 Then
            My.Computer.Registry.CurrentUser.CreateSubKey( _
                "Software\Classes\7GIF\DefaultIcon", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("", "%SystemRoot%\System32\imageres.dll,-71", Microsoft.Win32.RegistryValueKind.String)
        End If
        ' Assumes the executable is named after the assembly and sits in the application
        ' directory. %1 receives the path of the opened file, quoted so a path with spaces stays one
        ' argument.
        My.Computer.Registry.CurrentUser.CreateSubKey( _
            "Software\Classes\7GIF\shell\open\command", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("", """" & My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"" ""%1""", Microsoft.Win32.RegistryValueKind.String)
        ' Recording the new owner stops a second click from copying the program's own ProgID into
        ' PreviousAssociation, because the check above skips that name.
        ActualAssociation = "7GIF"
        ' The restore button is enabled even when nothing was saved; in that case it takes the
        ' path that deletes the whole .gif key.
        ButtonResetPrev.Enabled = True
        If TempLanguage = "en" Then
            ButtonAssociate.Text = "Reassociate GIF files to 7GIF"
            MsgBox("GIF files are now associated with 7GIF.", MsgBoxStyle.Information, My.Application.Info.Title + " - association completed")
        End If
        If TempLanguage = "it" Then
            ButtonAssociate.Text = "Riassocia i files GIF a 7GIF"
            MsgBox("I files di tipo GIF sono ora associati a 7GIF.", MsgBoxStyle.Information, My.Application.Info.Title + " - associazione completata")
        End If
        If TempLanguage = "fr" Then
            ButtonAssociate.Text = "Associer autre fois les fichiers GIF à 7GIF"
            MsgBox("Les fichiers de type GIF sont maintenant associés à 7GIF.", MsgBoxStyle.Information, My.Application.Info.Title + " - association complétée")
        End If
        If TempLanguage = "es" Then
            ButtonAssociate.Text = "Reasociar los archivos GIF a 7GIF"
            MsgBox("Los archivos de formato GIF ahora están asociados a 7 GIF.", MsgBoxStyle.Information, My.Application.Info.Title + " - asociación terminada")
        End If
    End Sub

    ''' <summary>
    ''' Undoes the association. If a ProgID was saved, it becomes the .gif default again and only
    ''' the program's own entries are removed. If none was saved, the whole per-user .gif key is
    ''' deleted, so whatever HKEY_CLASSES_ROOT provides from machine-wide settings applies again.
    ''' The program's ProgID tree is removed in both cases.
    ''' </summary>
    Private Sub ButtonResetPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResetPrev.Click
        ' Nothing and an empty string both take the delete-everything branch, the same way as in
        ' ButtonAssociate's comparison.
        If PreviousAssociation <> Nothing Then
            My.Computer.Registry.CurrentUser.OpenSubKey( _
                "Software\Classes\.gif", True). _
                SetValue("", PreviousAssociation, Microsoft.Win32.RegistryValueKind.String)
            My.Computer.Registry.CurrentUser.OpenSubKey( _
                "Software\Classes\.gif", True). _
                DeleteValue("PreviousAssociation", False)
            My.Computer.Registry.CurrentUser.OpenSubKey( _
                "Software\Classes\.gif\OpenWithProgids", True). _
                DeleteValue("7GIF", False)
        Else
            ' Deleting the subtree removes every per-user value under .gif, not only the ones the
            ' program wrote.
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree( _
               "Software\Classes\.gif")
        End If
        My.Computer.Registry.CurrentUser.DeleteSubKeyTree( _
            "Software\Classes\7GIF")
        ' ActualAssociation becomes what was restored (Nothing when nothing was), so associating
        ' again keeps it as the previous association. PreviousAssociation keeps its value here
        ' and is refreshed the next time ChangeLanguage runs.
        ActualAssociation = PreviousAssociation
        ' Only the restore button is disabled; the associate button stays usable so the user can
        ' associate again.
        ButtonResetPrev.Enabled = False
        ButtonAssociate.Enabled = True
        ' Mirrors the "disabled" case of ChangeLanguage's Label6 message, so the tab reads
        ' correctly without a full refresh.
        If WindowsVersion >= 61 Then
            ComboBox2.Enabled = False
            If TempLanguage = "en" Then
                Label6.Text = "Jump List features are currently disabled. Associate 7GIF as default GIF file opener to enable them."
            End If
            If TempLanguage = "it" Then
                Label6.Text = "Le caratteristiche della Jump List sono attualmente disabilitate, associa 7GIF ai file di tipo GIF per abilitarle."
            End If
            If TempLanguage = "fr" Then
                Label6.Text = "Les caractéristiques de la Jump List sont actuellement désactivées, vous devez associer 7GIF aux fichiers de type GIF pour les activer."
            End If
            If TempLanguage = "es" Then
                Label6.Text = "Las características de la Jump List actualmente están desactivadas, asocia 7GIF al archivo de tipo GIF para habilitarlas."
            End If
        End If
        ' No title is passed here, unlike in the association message, so MsgBox uses its default
        ' caption.
        If TempLanguage = "en" Then
            MsgBox("GIF files are no longer associated with 7GIF.", MsgBoxStyle.Information)
        End If
        If TempLanguage = "it" Then
            MsgBox("I files di tipo GIF non sono più associati a 7GIF.", MsgBoxStyle.Information)
        End If
        If TempLanguage = "fr" Then
            MsgBox("Les fichiers de type GIF ne sont plus associés à 7GIF.", MsgBoxStyle.Information)
        End If
        If TempLanguage = "es" Then
            MsgBox("Los archivos de formato GIF ya no están asociados.", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Help icon for the preload option. It shows the explanation in TempLanguage and shows nothing
    ''' for a code outside the four.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If TempLanguage = "en" Then
            MsgBox("Preloading 7GIF, at Windows start up, may reduce the loading time " + _
                       "for its first run, however this operation may mildly increase the time needed for Windows to start up.", vbOKOnly + vbInformation, My.Application.Info.Title + " - preloading function")
        End If
        If TempLanguage = "it" Then
            MsgBox("Precaricare 7GIF, all'avvio di Windows, può renderne più veloce la prima esecuzione, " + _
                   "questa operazione potrebbe rallentare leggermente l'avvio di Windows.", vbOKOnly + vbInformation, My.Application.Info.Title + " - funzione di precaricamento")
        End If
        If TempLanguage = "fr" Then
            MsgBox("Précharger 7GIF lors de l’ouverture de Windows, cela peut rendre la première exécution plus " + _
                      "rapide, cette opération pourrait  ralentir l’ouverture de Windows.", vbOKOnly + vbInformation, My.Application.Info.Title + " - fonction de préchargement")
        End If
        If TempLanguage = "es" Then
            MsgBox("Precargar 7GIF al iniciar Windows puede hacer mas rápida la primera ejecución, " + _
                   "esta operación puede ralentizar un poco el tiempo de inicio del sistema de Windows.", vbOKOnly + vbInformation, My.Application.Info.Title + " - función de precarga")
        End If
    End Sub

    ''' <summary>
    ''' Help icon for the transparency checkbox. It is localized the same way and does not check
    ''' whether the effect is currently available.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If TempLanguage = "en" Then
            MsgBox("Toggles the transparency effect (AERO GLASS) " + _
                       "in the window of 7GIF. Note: available only in some editions of Windows Vista and 7.", vbOKOnly + vbInformation, My.Application.Info.Title + " - transparency effect")
        End If
        If TempLanguage = "it" Then
            MsgBox("Attiva o disattiva, per la finestra di 7GIF, l'effetto ""vetro"" (AERO GLASS) " + _
                   "presente su alcune edizioni di Windows Vista e Windows 7.", vbOKOnly + vbInformation, My.Application.Info.Title + " - effetto trasparenza")
        End If
        If TempLanguage = "fr" Then
            MsgBox("Activer ou désactiver, pour la fenêtre de 7GIF, l’effet ""verre"" (AERO GLASS) " + _
                      "présent dans certaines versions de Windows Vista et Windows 7", vbOKOnly + vbInformation, My.Application.Info.Title + " - effet de transparence")
        End If
        If TempLanguage = "es" Then
            MsgBox("Activar o desactivar, para la ventana de 7GIF, los efectos de aero glass que está " + _
                   " presente en alluma versiones Windows Vista y Windows 7", vbOKOnly + vbInformation, My.Application.Info.Title + " - efecto de transparencia")
        End If
    End Sub

    ''' <summary>
    ''' Help icon for the reposition option, localized through the same four TempLanguage branches
    ''' as the other help icons.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If TempLanguage = "en" Then
            MsgBox("Place the 7GIF window within the edges of the screen once a GIF has been loaded. Not " + _
                       "recommended if you are using more than one monitor.", vbOKOnly + vbInformation, My.Application.Info.Title + " - repositioning window")
        End If
        If TempLanguage = "it" Then
            MsgBox("Riposiziona la finestra di 7GIF, nei limiti dello schermo, al caricamento di una GIF. " + _
                   "Sconsigliato se si utilizzano più schermi simultaneamente.", vbOKOnly + vbInformation, My.Application.Info.Title + " - riposizione finestra")
        End If
        If TempLanguage = "fr" Then
            MsgBox("Positionner la fenêtre de 7GIF, dans les limites de l’écran, lors du chargement d’une image GIF. " + _
                      "Déconseillé si vous utilisez plusieurs écrans au même temps.", vbOKOnly + vbInformation, My.Application.Info.Title + " - positionnement fenêtre")
        End If
        If TempLanguage = "es" Then
            MsgBox("Reemplazar la ventana de 7GIF, entre los limites de la pantalla, a la carga de una imagen GIF. " + _
                   "No se recomienda si se utilizan dos o más pantallas al mismo tiempo.", vbOKOnly + vbInformation, My.Application.Info.Title + " - reemplazar ventana")
        End If

    End Sub

    ''' <summary>
    ''' Opens the default mail handler through a mailto URI with the subject and body already filled
    ''' in; the shell chooses which handler runs.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("mailto:admin@evtevex.example?subject= 7GIF Translation&body= Please write your message in English")
    End Sub

    ''' <summary>
    ''' Live preview of the language. A user change re-renders every caption in the new language
    ''' without touching main_form.Language, which only OK commits. The first event after Load is
    ''' absorbed by the FirstRun gate.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If FirstRun = False Then
            FirstRun = True
            Exit Sub
        End If
        ' The index order must match Load and OK: 0 is en, 1 is it, 2 is fr, 3 is es. Index -1
        ' leaves TempLanguage unchanged, but the captions are still re-rendered.
        If ComboBox1.SelectedIndex = 0 Then
            TempLanguage = "en"
        End If
        If ComboBox1.SelectedIndex = 1 Then
            TempLanguage = "it"
        End If
        If ComboBox1.SelectedIndex = 2 Then
            TempLanguage = "fr"
        End If
        If ComboBox1.SelectedIndex = 3 Then
            TempLanguage = "es"
        End If
        Call ChangeLanguage()
    End Sub

    ''' <summary>
    ''' Rewrites every caption for TempLanguage, rebuilds the jump-list choices, then reads the
    ''' registry to describe the current .gif association and refresh ActualAssociation and
    ''' PreviousAssociation. JumpListStatus records the outcome as 1 (version too low), 2 (not
    ''' associated with this program) or 3 (associated and available), and it selects the Label6
    ''' message at the end. Later assignments to it override earlier ones.
    ''' </summary>
    Private Sub ChangeLanguage()
        Dim TranslateTo As String
        Dim CultureName As String
        Dim JumpListStatus As Integer = 0
        If TempLanguage = "en" Then
            Me.Text = "Advanced settings"
            TabPage1.Text = "General"
            TabPage2.Text = "Associate GIF files"
            TabPage3.Text = "Change language"
            Cancel_Button.Text = "Cancel"
            Label1.Text = "To suit your convenience, you can associate GIF files to 7GIF to be opened whenever you double-click on one of them in Windows Explorer"
            Label3.Text = "Select the language in which you want to see menus and warning messages in 7GIF, to apply the new setting click on the OK button."
            Label4.Text = vbLf + "Is your language missing from the list? Do you think you would be able to provide a quality translation for 7GIF? Then"
            Label5.Text = "Translation by EvteVex && bridezo.com"
            ' CultureInfo.Parent of a specific culture is its neutral culture, so an it-IT user
            ' interface gives "it" and is reported as supported.
            CultureName = My.Application.UICulture.Parent.ToString
            If CultureName = "en" Or CultureName = "it" Or CultureName = "fr" Or CultureName = "es" Then
                TranslateTo = "this language is supported by 7GIF. You can select it from the drop down list below."
            Else
                TranslateTo = "this language is not supported by 7GIF. You can select an alternative from the drop down list below."
            End If
            Label_autodetect.Text = "Your system's language is: " + My.Application.UICulture.DisplayName.ToString() + " (" + My.Application.UICulture.Parent.ToString() + "), " + TranslateTo
            LinkLabel1.Text = "contact us!"
            ' Each language branch sets its own pixel offset for the link.
            LinkLabel1.Left = 168
            CheckBox1.Text = "Save the position of the window when closing"
            CheckBox2.Text = "Save window size when closing"
            CheckBox3.Text = "Reposition the window when loading a GIF"
            CheckBox4.Text = "Save the background color when closing"
            CheckBox5.Text = "Enable transparency effect (AERO GLASS)"
            CheckBox6.Text = "Preload 7GIF at Windows start up"
            CheckBox9.Text = "Pause the animation when 7GIF loses focus"
            Label8.Text = "Always open GIF files with this zoom level:"
            Label9.Text = "Use this Jump List feature:"
            CheckBox10.Text = "Enable taskbar thumbnail toolbar"
            ' The items are cleared before the three localized entries are re-added, so the
            ' entries keep indexes 0 to 2, which match UseJumpList. The selection is restored
            ' once, after all the language branches.
            ComboBox2.Items.Clear()
            ComboBox2.Items.Add("Recent")
            ComboBox2.Items.Add("Tasks")
            ComboBox2.Items.Add("Recents and Tasks")
        End If
        If TempLanguage = "it" Then
            Me.Text = "Impostazioni avanzate"
            TabPage1.Text = "Generale"
            TabPage2.Text = "Associazione files GIF"
            TabPage3.Text = "Cambia lingua"
            Cancel_Button.Text = "Annulla"
            Label1.Text = "Per una maggiore comodità, è possibile associere i file di tipo gif a 7GIF così che vengano aperti ogni volta che ci si clicca sopra due volte in esplora risorse."
            Label3.Text = "Selezionare la lingua in cui visualizzare il testo dei menu e i messaggi d'avvertimento in 7GIF, la nuova impostazione verrà applicata premendo il tasto OK."
            Label4.Text = vbLf + "La tua lingua non è presente in elenco? Pensi di essere in grado di fare una traduzione per 7GIF? Allora"
            Label5.Text = "Traduzione di EvteVex"
            CultureName = My.Application.UICulture.Parent.ToString
            If CultureName = "en" Or CultureName = "it" Or CultureName = "fr" Or CultureName = "es" Then
                TranslateTo = "questa lingua è supportata da 7GIF, puoi selezionarla dalla lista a discesa qui sotto."
            Else
                TranslateTo = "questa lingua non è supportata da 7GIF, puoi selezionare un'alternativa dalla lista a discesa qui sotto."
            End If
            Label_autodetect.Text = "La lingua del tuo sistema è: " + My.Application.UICulture.DisplayName.ToString() + " (" + My.Application.UICulture.Parent.ToString() + "), " + TranslateTo
            LinkLabel1.Text = "contattaci!"
            LinkLabel1.Left = 140
            CheckBox1.Text = "Salva la posizione della finestra alla chiusura"
            CheckBox2.Text = "Salva la dimensione della finestra alla chiusura"
            CheckBox3.Text = "Riposiziona la finestra al caricamento di una GIF"
            CheckBox4.Text = "Salva il colore di sfondo della finestra alla chiusura"
            CheckBox5.Text = "Attiva l'effetto trasparenza (Aero Glass)"
            CheckBox6.Text = "Precarica 7GIF all'avvio di Windows"
            CheckBox9.Text = "Pausa animazione quando 7GIF non è più attivo"
            Label8.Text = "Apri sempre le GIF con questo livello di zoom:"
            Label9.Text = "Usa questa caratteristica della Jump List:"
            CheckBox10.Text = "Abilita strumenti sull'anteprima della barra delle applicazioni"
            ComboBox2.Items.Clear()
            ComboBox2.Items.Add("Recenti")
            ComboBox2.Items.Add("Attività")
            ComboBox2.Items.Add("Recenti e attività")
        End If
        If TempLanguage = "fr" Then
            Me.Text = "Paramètres avancés"
            TabPage1.Text = "Général"
            TabPage2.Text = "Association des fichiers GIF"
            TabPage3.Text = "Changer la langue"
            Cancel_Button.Text = "Annuler"
            Label1.Text = "Pour vous faciliter, il est possible d’ associer les fichiers GIF à 7GIF ainsi qu’ on puisse les ouvrir en cliquant deux fois sur Explorateur Windows"
            Label3.Text = "Sélectionner la langue avec laquelle visualiser les menus et les messages d’avertissement de 7GIF, le nouveau paramétrage sera appliqué en appuyant sur la touche OK."
            Label4.Text = vbLf + "Ta langue n’est pas présente dans la liste? Pensez-vous d'être capable de faire une traduction pour 7GIF? Alors"
            Label5.Text = "Traduction de Claire D."
            LinkLabel1.Text = "contactez-nous!"
            LinkLabel1.Left = 141
            CheckBox1.Text = "Enregistrer le disposition de la fenêtre lors de la clôturea"
            CheckBox2.Text = "Enregistrer la taille de la fenêtre lors de la clôture"
            CheckBox3.Text = "Positionner la fenêtre lors du chargement d’une GIF"
            CheckBox4.Text = "Enregistrer la couleur du fond lors de la clôture"
            CheckBox5.Text = "Activer l’effet de transparence (Aero Glass)"
            CheckBox6.Text = "Précharger 7GIF lors de l’ouverture de Windows"
            CultureName = My.Application.UICulture.Parent.ToString
            If CultureName = "en" Or CultureName = "it" Or CultureName = "fr" Or CultureName = "es" Then
                TranslateTo = "cette langue est supportée par 7GIF, vous pouvez la sélectionner dans la liste déroulante au-dessous."
            Else
                TranslateTo = "cette langue n’est pas supportée par 7GIF, vous pouvez sélectionner une alternative dans la liste déroulante au-dessous."
            End If
            Label_autodetect.Text = "La langue de votre système est: " + My.Application.UICulture.DisplayName.ToString() + " (" + My.Application.UICulture.Parent.ToString() + "), " + TranslateTo
            CheckBox9.Text = "Mettre en pause animation lorsque 7GIF n’est plus actif"
            Label8.Text = "Ouvrir les images GIF toujours avec ce niveau de zoom:"
            Label9.Text = "Utiliser cette caractéristique de la Liste de raccourcis:"
            CheckBox10.Text = "Activer outils sur l’avant-première de la barre des tâches"
            ComboBox2.Items.Clear()
            ComboBox2.Items.Add("Récents")
            ComboBox2.Items.Add("Activités")
            ComboBox2.Items.Add("Récents et activités")
        End If
        If TempLanguage = "es" Then
            Me.Text = "Avanzados"
            TabPage1.Text = "General"
            TabPage2.Text = "Asociación archivos GIF"
            TabPage3.Text = "Cambiar el idioma"
            Cancel_Button.Text = "Cancelar"
            Label1.Text = "Para mayor comodidad, es posible asociar los archivos de tipo gif a 7GIF para que vengan abiertos cada vez que se hace doble clic desde el Explorador de Windows."
            Label3.Text = "Seleccionar el idioma en el que se quiere visualisar el texto del menu y los mensajes de advertencia en 7GIF, la nueva configuración será aplicada haciendo clic en el botón OK."
            Label4.Text = vbLf + "¿Tu idioma no está en la lista? ¿Crees ser capaz de hacer una traducción para 7GIF? ¡Entonces"
            Label5.Text = "Traducción de Lucia Romero"
            LinkLabel1.Text = "contáctanos!"
            LinkLabel1.Left = 93
            CheckBox1.Text = "Guardar la posición de la ventana al salir"
            CheckBox2.Text = "Guardar el tamaño de la ventana al salir"
            CheckBox3.Text = "Reemplazar la ventana a la carga de una imagen GIF"
            CheckBox4.Text = "Guardar el color de fondo de la ventana al salir"
            CheckBox5.Text = "Activar los efectos de transparencia (Aero Glass)"
            CheckBox6.Text = "Precarga 7GIF al iniciar Windows"
            CultureName = My.Application.UICulture.Parent.ToString
            If CultureName = "en" Or CultureName = "it" Or CultureName = "fr" Or CultureName = "es" Then
                TranslateTo = "este idioma es soportado por 7GIF, puedes seleccionarlo en la lista desplegable aquí abajo."
            Else
                TranslateTo = "este idioma no es soportado por 7GIF, puedes seleccionar cualquier otro idioma en la lista desplegable aquí abajo."
            End If
            Label_autodetect.Text = "El idioma de tu sistema es: " + My.Application.UICulture.DisplayName.ToString() + " (" + My.Application.UICulture.Parent.ToString() + "), " + TranslateTo
            CheckBox9.Text = "Pausa animaciòn cuando 7GIF ya no està activo"
            Label8.Text = "Abra siempre las imagenes GIF con este nivel de zoom:"
            Label9.Text = "Utiliza esta caracterìstica de la Jump List:"
            CheckBox10.Text = "Habilita herramientas en el avance de la barra de tareas"
            ComboBox2.Items.Clear()
            ComboBox2.Items.Add("Reciente")
            ComboBox2.Items.Add("Actividad")
            ComboBox2.Items.Add("Reciente y actividad")
        End If
        ' Restores the stored jump-list choice after the item rebuild. A UseJumpList of -1, which
        ' OK sets below 61, clears the selection. Any value outside -1 to 2 would make the
        ' ComboBox raise ArgumentOutOfRangeException.
        ComboBox2.SelectedIndex = main_form.UseJumpList
        ' Systems at 60 and below record status 1 here, but the association checks below may
        ' overwrite it.
        If WindowsVersion <= 60 Then
            ComboBox2.Enabled = False
            JumpListStatus = 1
        End If
        ' Registry.GetValue returns Nothing when the key is absent, and the given default (also
        ' Nothing) when the value is absent, so this tests for a per-user .gif default value. Only
        ' this per-user branch updates ActualAssociation.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\.gif", "", Nothing) <> Nothing Then
            ActualAssociation = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\.gif", "", Nothing)
            ' When this program owns .gif, the jump-list combo is enabled and the status becomes
            ' 3, both only at 61 and above.
            If ActualAssociation = "7GIF" Then
                If WindowsVersion >= 61 Then
                    ComboBox2.Enabled = True
                    JumpListStatus = 3
                End If
                If TempLanguage = "en" Then
                    Label2.Text = "GIF files are already associated with 7GIF."
                    ButtonAssociate.Text = "Reassociate GIF files with 7GIF."
                End If
                If TempLanguage = "it" Then
                    Label2.Text = "I files GIF sono già associati a 7GIF."
                    ButtonAssociate.Text = "Riassocia i files GIF a 7GIF."
                End If
                If TempLanguage = "fr" Then
                    Label2.Text = "Les fichiers GIF sont déjà associés à 7GIF."
                    ButtonAssociate.Text = "Associer autre fois les fichiers GIF à 7GIF."
                End If
                If TempLanguage = "es" Then
                    Label2.Text = "Los archivos GIF ya están asociados a 7GIF."
                    ButtonAssociate.Text = "Los archivos GIF ya están asociados a 7GIF."
                End If
                ' The saved ProgID is reloaded from the registry, so ButtonResetPrev can restore
                ' it even after the program has been restarted.
                If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\.gif", "PreviousAssociation", Nothing) <> Nothing Then
                    PreviousAssociation = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\.gif", "PreviousAssociation", Nothing)
                    If TempLanguage = "en" Then
                        ButtonResetPrev.Text = "Unassociate and restore previous association"
                    End If
                    If TempLanguage = "it" Then
                        ButtonResetPrev.Text = "Dissocia e ripristina associazione precedente"
                    End If
                    If TempLanguage = "fr" Then
                        ButtonResetPrev.Text = "Dissocier et rétablir l’association précédente"
                    End If
                    If TempLanguage = "es" Then
                        ButtonResetPrev.Text = "Disocia y restaura la asociación anterior"
                    End If
                Else
                    If TempLanguage = "en" Then
                        ButtonResetPrev.Text = "Unassociate GIF files from 7GIF"
                    End If
                    If TempLanguage = "it" Then
                        ButtonResetPrev.Text = "Dissocia i files GIF da 7GIF"
                    End If
                    If TempLanguage = "fr" Then
                        ButtonResetPrev.Text = "Dissocier les fichiers GIF à 7GIF"
                    End If
                    If TempLanguage = "es" Then
                        ButtonResetPrev.Text = "Disocia y restaura la asociación anterior"
                    End If
                End If
                ButtonResetPrev.Enabled = True
            Else
                ' Another ProgID owns .gif for this user. The combo is disabled on every version,
                ' and status becomes 2 at 61 and above. ButtonAssociate's caption and
                ' ButtonResetPrev's state are not changed in this branch.
                ComboBox2.Enabled = False
                If WindowsVersion >= 61 Then
                    JumpListStatus = 2
                End If
                ' A ProgID only counts as a real program if HKEY_CLASSES_ROOT has a
                ' shell\open\command default for it. A bare name with no command is reported as no
                ' association.
                If My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\" + ActualAssociation + "\shell\open\command", "", Nothing) <> Nothing Then
                    If TempLanguage = "en" Then
                        Label2.Text = "GIF files are already associated with a program."
                    End If
                    If TempLanguage = "it" Then
                        Label2.Text = "I file GIF sono già associati ad un programma."
                    End If
                    If TempLanguage = "fr" Then
                        Label2.Text = "Les fichiers GIF sont déjà associés à un programme."
                    End If
                    If TempLanguage = "es" Then
                        Label2.Text = "Los archivos GIF ya están asociados a un programa."
                    End If
                Else
                    If TempLanguage = "en" Then
                        Label2.Text = "GIF files are not associated with any program."
                    End If
                    If TempLanguage = "it" Then
                        Label2.Text = "I files GIF non sono associati a nessun programma."
                    End If
                    If TempLanguage = "fr" Then
                        Label2.Text = "Les fichiers GIF ne sont pas associés à aucun programme."
                    End If
                    If TempLanguage = "es" Then
                        Label2.Text = "Los archivos GIF no están asociados a ningún programa."
                    End If
                End If
            End If
        ElseIf My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\.gif", "", Nothing) <> Nothing Then
            ' There is no per-user value, so this falls back to the merged HKEY_CLASSES_ROOT view,
            ' which includes machine-wide settings. ActualAssociation keeps whatever it held
            ' (Nothing on the first load), so a machine-wide ProgID is not saved as
            ' PreviousAssociation when associating. If the machine-wide value equals this
            ' program's ProgID, no caption changes and the status stays as it was.
            If My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\.gif", "", Nothing) <> "7GIF" Then
                ' The HKEY_CLASSES_ROOT default is read again to build the command path; reaching
                ' this line means it is not Nothing, so ToString is safe to call on it.
                If My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\" + My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\.gif", "", Nothing).ToString + "\shell\open\command", "", Nothing) <> Nothing Then
                    If TempLanguage = "en" Then
                        Label2.Text = "GIF files are already associated with a program."
                    End If
                    If TempLanguage = "it" Then
                        Label2.Text = "I files GIF sono già associati ad un programma."
                    End If
                    If TempLanguage = "fr" Then
                        Label2.Text = "Les fichiers GIF sont déjà associés à un programme."
                    End If
                    If TempLanguage = "es" Then
                        Label2.Text = "Los archivos GIF ya están asociados a un programa."
                    End If
                Else
                    If TempLanguage = "en" Then
                        Label2.Text = "GIF files are not associated with any program."
                    End If
                    If TempLanguage = "it" Then
                        Label2.Text = "I files GIF non sono associati a nessun programma."
                    End If
                    If TempLanguage = "fr" Then
                        Label2.Text = "Les fichiers GIF ne sont pas associés à aucun programme."
                    End If
                    If TempLanguage = "es" Then
                        Label2.Text = "Los archivos GIF no están asociados a ningún programa."
                    End If
                End If
                If TempLanguage = "en" Then
                    ButtonAssociate.Text = "Associates GIF files with 7GIF"
                End If
                If TempLanguage = "it" Then
                    ButtonAssociate.Text = "Associa i files GIF a 7GIF"
                End If
                If TempLanguage = "fr" Then
                    ButtonAssociate.Text = "Associer les fichiers GIF à 7GIF"
                End If
                If TempLanguage = "es" Then
                    ButtonAssociate.Text = "Asociar los archivos GIF a 7GIF"
                End If
                If WindowsVersion >= 61 Then
                    JumpListStatus = 2
                End If
            End If
        Else
            ' Neither view has a .gif default. Status 2 is set here without a version check, so on
            ' a system at 60 with no association at all, the earlier 1 is replaced and Label6
            ' shows the "associate to enable" text.
            If TempLanguage = "en" Then
                ButtonAssociate.Text = "Associates GIF files with 7GIF"
                Label2.Text = "GIF files are not associated with any program."
            End If
            If TempLanguage = "it" Then
                ButtonAssociate.Text = "Associa i files GIF a 7GIF"
                Label2.Text = "I files GIF non sono associati a nessun programma."
            End If
            If TempLanguage = "fr" Then
                ButtonAssociate.Text = "Associer les fichiers GIF à 7GIF"
                Label2.Text = "Les fichiers GIF ne sont pas associés à aucun programme."
            End If
            If TempLanguage = "es" Then
                ButtonAssociate.Text = "Asociar los archivos GIF a 7GIF"
                Label2.Text = "Los archivos GIF no están asociados a ningún programa."
            End If
            ButtonResetPrev.Enabled = False
            JumpListStatus = 2
        End If
        ' Status 0 matches no case, so Label6 keeps its previous text.
        Select Case JumpListStatus
            Case Is = 1
                If TempLanguage = "en" Then
                    Label6.Text = "Jump List features are not available for your Operating System. You need Windows 7 or newer version to enable them."
                End If
                If TempLanguage = "it" Then
                    Label6.Text = "Le caratteristiche della Jump List non sono disponibili per il tuo Sistema Operativo, hai bisogno di Windows 7 o superiore per abilitarle."
                End If
                If TempLanguage = "fr" Then
                    Label6.Text = "Les caractéristiques de la jump list ne sont pas disponibles pour votre système opératif, vous avez besoin de Windows 7 ou d’un système opératif supérieur pour les activer."
                End If
                If TempLanguage = "es" Then
                    Label6.Text = "Las características de la Jump List ya no están disponibles para tu sistema operativo, necesitas Windows 7 o superior para habilitarlas."
                End If
            Case Is = 2
                If TempLanguage = "en" Then
                    Label6.Text = "Jump List features are currently disabled. Associate 7GIF as default GIF file opener to enable them."
                End If
                If TempLanguage = "it" Then
                    Label6.Text = "Le caratteristiche della jumplist sono attualmente disabilitate, associa 7GIF ai file di tipo GIF per abilitarle."
                End If
                If TempLanguage = "fr" Then
                    Label6.Text = "Les caractéristiques de la jump list sont actuellement désactivées, vous devez associer 7GIF aux fichiers de type GIF pour les activer."
                End If
                If TempLanguage = "es" Then
                    Label6.Text = "Las características de la Jump List actualmente están desactivadas, asocia 7GIF a los archivos de tipo GIF para habilitarlas."
                End If
            Case Is = 3
                If TempLanguage = "en" Then
                    Label6.Text = "Jump List features are currently enabled. You can change their settings in the ""General"" tab."
                End If
                If TempLanguage = "it" Then
                    Label6.Text = "Le caratteristiche della Jump List sono attualmente abilitate. Cambia le loro impostazioni nella scheda ""Generale""."
                End If
                If TempLanguage = "fr" Then
                    Label6.Text = "Les caractéristiques de la Jump List sont actuellement activées. Changer leurs paramètres dans la fiche ""Général""."
                End If
                If TempLanguage = "es" Then
                    Label6.Text = "Las características de la Jump List actualmente están activadas. Cambia sus configuraciones en la pestaña ""General""."
                End If
        End Select
    End Sub

End Class
End Namespace
