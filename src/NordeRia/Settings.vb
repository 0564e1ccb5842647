' Settings dialog that loads main_form's shared option fields into its controls on Load, writes
' them back on OK, and manages two registry entries for the current user: the .gif file
' association and a Run-key preload value. The language combo lists English plus one entry per
' .lng file, and each pick switches LanguageManager.Language at once so ChangeLanguage can relabel
' the form; Cancel or a user close restores the language captured at load. ChangeLanguage also
' reads the current association into ActualAssociation and PreviousAssociation, which the
' associate and reset buttons then update. Taskbar and association features are gated by the
' WindowsVersion number.
Imports Microsoft.WindowsAPICodePack.Taskbar
Imports Microsoft.WindowsAPICodePack.Shell
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Namespace NordeRia
''' <summary>
''' Every option lives in main_form's public fields; this form only copies them in on Load and out
''' on OK, so main_form must be loaded before the dialog opens.
''' </summary>
Public Class settings
    ''' <summary>
    ''' Language in use when the dialog loaded. Cancel and a user close compare
    ''' LanguageManager.Language with it and put it back; OK overwrites it with the current
    ''' language.
    ''' </summary>
    Private TempLanguage As String
    ''' <summary>
    ''' Default value of HKCU\Software\Classes\.gif as last read by ChangeLanguage. It becomes
    ''' "7GIF" after associating and the restored handler after a reset.
    ''' </summary>
    Private ActualAssociation As String
    ''' <summary>
    ''' Handler that was in place before associating. It is read from or written to the
    ''' "PreviousAssociation" value under the same .gif key, and a reset restores it.
    ''' </summary>
    Private PreviousAssociation As String
    ''' <summary>
    ''' Language codes in the same order as ComboBox1's items, so item i maps to LangFilesList(i).
    ''' Slot 0 is always "en".
    ''' </summary>
    Private LangFilesList() As String
    ''' <summary>
    ''' Starts False on Load so that the first SelectedIndexChanged, raised when Load preselects the
    ''' current language, is ignored instead of reapplying it.
    ''' </summary>
    Private FirstRun As Boolean
    ''' <summary>
    ''' Major and Minor are joined as text and then stored as a number: 6 and 1 give "61" and so 61,
    ''' and 10 and 0 give 100. All version checks compare against numbers built this way.
    ''' </summary>
    Private WindowsVersion As Integer = Environment.OSVersion.Version.Major & Environment.OSVersion.Version.Minor

    'Import corretto su Windows XP per la corretta registrazione delle associazioni da my.computer.registry.
    <DllImport("shell32.dll")> _
    Private Shared Sub SHChangeNotify(ByVal wEventID As HChangeNotifyEventID, ByVal uFlags As HChangeNotifyFlags, ByVal dwItem1 As IntPtr, ByVal dwItem2 As IntPtr)
    End Sub

    ''' <summary>
    ''' Only the zero ID-list flag is needed, because SHChangeNotify is called with both item
    ''' pointers set to zero.
    ''' </summary>
    <Flags()> _
    Public Enum HChangeNotifyFlags As Integer
        SHCNF_IDLIST = &H0
    End Enum

    ''' <summary>
    ''' SHCNE_ASSOCCHANGED tells the shell that a file association changed so it refreshes its
    ''' cached types and icons.
    ''' </summary>
    <Flags()> _
    Public Enum HChangeNotifyEventID As Integer
        SHCNE_ASSOCCHANGED = &H8000000
    End Enum

    ''' <summary>
    ''' Copies each control into main_form's fields, rebuilds the jump list and thumbnail buttons
    ''' when the version allows it, updates the Run key, and closes.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        main_form.SaveXY = CheckBox1.Checked
        main_form.SaveHW = CheckBox2.Checked
        main_form.Reposition = CheckBox3.Checked

        ' RadioButton2 maps to 1, RadioButton1 to 2 and RadioButton3 to 0, the reverse of the
        ' mapping in settings_Load. If no radio is checked, WResize keeps its old value.
        If RadioButton2.Checked Then
            main_form.WResize = 1
        End If
        If RadioButton1.Checked Then
            main_form.WResize = 2
        End If
        If RadioButton3.Checked Then
            main_form.WResize = 0
        End If

        main_form.LoopAnim = CheckBox4.Checked
        main_form.UseAERO = CheckBox5.Checked
        main_form.PauseOnLostFocus = CheckBox9.Checked
        main_form.UseTaskToolBar = CheckBox10.Checked
        main_form.NewZoom = NumericUpDown1.Value
        main_form.OSD = CheckBox7.Checked
        main_form.Slideshow_fullscreen = CheckBox8.Checked
        main_form.Slideshow_repeat = NumericUpDown2.Value
        ' OK keeps the language chosen, so no closing event that follows can undo it.
        TempLanguage = LanguageManager.Language


        ' Jump lists and thumbnail buttons are used only on version 61 and up.
        If WindowsVersion >= 61 Then

            ' Each branch clears the user tasks first, so the tasks added below never pile up
            ' across repeated OKs. Index 0 keeps the recent category with no tasks, 1 shows
            ' neither category, and 2 shows recent files plus the tasks.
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

            ' If ComboBox2 has no selection, none of the branches above run, and this test uses
            ' the UseJumpList value from before.
            If main_form.UseJumpList >= 1 Then
                'Jump List Tasks
                main_form.jumpList.AddUserTasks(New JumpListTask() {New JumpListLink(Application.ExecutablePath, LanguageManager.GetLanguageString(132)) With {.Arguments = "-update", .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                ' Each task relaunches the executable with one argument (-update, -options or
                ' -about), using the executable's first icon.
                main_form.jumpList.AddUserTasks(New JumpListTask() {New JumpListLink(Application.ExecutablePath, LanguageManager.GetLanguageString(133)) With {.Arguments = "-options", .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                main_form.jumpList.AddUserTasks(New JumpListTask() {New JumpListLink(Application.ExecutablePath, LanguageManager.GetLanguageString(134)) With {.Arguments = "-about", .IconReference = New IconReference(Application.ExecutablePath, 0)}})
                main_form.jumpList.Refresh()
            End If

            ' Tooltips are refreshed here as well, so a language change made in this dialog
            ' reaches the thumbnail buttons.
            If main_form.UseTaskToolBar Then
                main_form.thumbButtonPlayPause.Tooltip = LanguageManager.GetLanguageString(101)
                main_form.thumbButtonPrev.Tooltip = LanguageManager.GetLanguageString(113)
                main_form.thumbButtonNext.Tooltip = LanguageManager.GetLanguageString(114)

                main_form.thumbButtonPlayPause.Visible = True
                main_form.thumbButtonPrev.Visible = True
                main_form.thumbButtonNext.Visible = True

                ' Pending messages are processed before the thumbnail buttons copy the Enabled
                ' state of the matching toolbar buttons.
                Application.DoEvents()
                main_form.thumbButtonPlayPause.Enabled = main_form.ToolStripButtonPlayPause.Enabled
                main_form.thumbButtonPrev.Enabled = main_form.ToolStripButtonPrev_file.Enabled
                main_form.thumbButtonNext.Enabled = main_form.ToolStripButtonNext_file.Enabled
            Else
                main_form.thumbButtonPlayPause.Visible = False
                main_form.thumbButtonPrev.Visible = False
                main_form.thumbButtonNext.Visible = False
            End If
        Else
            ' -1 marks the feature as unavailable. ChangeLanguage assigns this value to
            ' ComboBox2.SelectedIndex, where -1 leaves the combo with no selection.
            main_form.UseJumpList = -1
        End If

        ' From here on, errors are ignored. If the Run key cannot be opened, UsePreload still
        ' follows CheckBox6 and the dialog still closes.
        On Error Resume Next

        ' The Run value holds the quoted executable path followed by -preload, so the program
        ' starts with that argument at logon. DeleteValue with False does not fail when the value
        ' is already missing.
        If CheckBox6.Checked Then
            main_form.UsePreload = True
            My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True).SetValue("7GIF", """" & Application.ExecutablePath & """ -preload", RegistryValueKind.String)
        Else
            My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True).DeleteValue("7GIF", False)
            main_form.UsePreload = False
        End If
        Me.Close()
        
    End Sub

    ''' <summary>
    ''' Undoes any live language switch made through ComboBox1 by restoring the language saved in
    ''' settings_Load.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        If Not (TempLanguage = LanguageManager.Language) Then
            LanguageManager.Language = TempLanguage
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form stays hidden while it is filled in and relabelled, and is shown only at the end.
    ''' </summary>
    Private Sub settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Hide()
        Me.TopMost = main_form.TopMost

        ' Captured before any combo change can alter the language. Cancel and FormClosing use it
        ' to roll back.
        TempLanguage = LanguageManager.Language

        'Impostazione caselle/valori da opzioni globali
        CheckBox1.Checked = main_form.SaveXY
        CheckBox2.Checked = main_form.SaveHW
        CheckBox3.Checked = main_form.Reposition
        CheckBox4.Checked = main_form.LoopAnim
        CheckBox5.Checked = main_form.UseAERO
        CheckBox6.Checked = main_form.UsePreload
        CheckBox7.Checked = main_form.OSD
        CheckBox8.Checked = main_form.Slideshow_fullscreen
        CheckBox9.Checked = main_form.PauseOnLostFocus
        CheckBox10.Checked = main_form.UseTaskToolBar

        ' CheckBox10 controls the thumbnail toolbar, which needs version 61 or up, so below that
        ' it is shown but locked.
        If WindowsVersion >= 61 Then
            CheckBox10.Enabled = True
        Else
            CheckBox10.Enabled = False
        End If

        NumericUpDown1.Value = main_form.NewZoom
        NumericUpDown2.Value = main_form.Slideshow_repeat

        If Not Aero.IsAEROAvailable Then
            CheckBox5.Enabled = False
        End If

        ' Reset here, before ComboBox1 gets its first selection below, so that the selection's
        ' event is ignored once.
        FirstRun = False

        If main_form.WResize = 1 Then
            RadioButton2.Checked = True
        End If
        If main_form.WResize = 2 Then
            RadioButton1.Checked = True
        End If
        If main_form.WResize = 0 Then
            RadioButton3.Checked = True
        End If


        ' Entry 0 is the built-in English, with no file behind it. The combo and LangFilesList are
        ' filled in step so their indices match.
        ComboBox1.Items.Add("English")
        ReDim LangFilesList(0)
        LangFilesList(0) = "en"

        If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\languages\") Then

            Dim Files() As String = IO.Directory.GetFiles(My.Application.Info.DirectoryPath & "\languages\", "*.lng", IO.SearchOption.TopDirectoryOnly)
            Dim LangFileName As String
            Dim LangFileShortName As String
            Dim sb As System.Text.StringBuilder

            For Each LangFileName In Files
                sb = New System.Text.StringBuilder(127)
                ' Reads key s218 of the [strings] section in each .lng file as its display name,
                ' into a 127-character buffer. A file without that key adds an empty item but
                ' still adds its code.
                main_form.GetPrivateProfileString("strings", "s218", "", sb, sb.Capacity, LangFileName)

                ComboBox1.Items.Add(sb.ToString)

                ' The file name without folder and extension: "C:\App\languages\it.lng" gives "it",
                ' however the system joined the folder and the name.
                LangFileShortName = IO.Path.GetFileNameWithoutExtension(LangFileName)
                ' Grows the array by one slot: a length of 1 becomes 2, and the new code goes into
                ' index 1.
                ReDim Preserve LangFilesList(LangFilesList.Length)
                LangFilesList(LangFilesList.Length - 1) = LangFileShortName

                ' Selecting the matching item raises SelectedIndexChanged, which FirstRun makes
                ' the handler ignore.
                If LangFileShortName = LanguageManager.Language Then
                    ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
                End If
            Next

        End If

        ' English has no file, so the loop never selects it; slot 0 is selected here instead.
        If LanguageManager.Language = "en" Then
            ComboBox1.SelectedIndex = 0
        End If

        ChangeLanguage()

        Me.Show()
    End Sub

''' <summary>
''' Points .gif at this program's ProgID under HKCU\Software\Classes, keeps whatever handler it
''' replaces, then notifies the shell.
''' </summary>
Private Sub ButtonAssociate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAssociate.Click

    Dim Result As DialogResult

    ' Versions below 51 and above 100 ask for confirmation first, and answering No leaves the
    ' registry untouched.
    If WindowsVersion < 51 Then
        Result = MessageBox.Show(Me, LanguageManager.GetLanguageString(178), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        If Result = Windows.Forms.DialogResult.No Then Exit Sub
    End If

    If WindowsVersion >= 61 Then
        ComboBox2.Enabled = True
        Label6.Text = LanguageManager.GetLanguageString(171)
    End If

    If WindowsVersion > 100 Then
        Result = MessageBox.Show(Me, LanguageManager.GetLanguageString(179), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        If Result = Windows.Forms.DialogResult.No Then Exit Sub
    End If

    ' The old handler is saved only when it is some other ProgID. Re-associating while already
    ' associated keeps the saved handler instead of overwriting it with "7GIF". In VB, comparing a
    ' string with Nothing is also true for an empty string.
    If Not ActualAssociation = "7GIF" And Not ActualAssociation = Nothing Then
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\.gif", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("PreviousAssociation", ActualAssociation, RegistryValueKind.String)
        PreviousAssociation = ActualAssociation
        ButtonResetPrev.Text = LanguageManager.GetLanguageString(164)
    Else
        ButtonResetPrev.Text = LanguageManager.GetLanguageString(165)
    End If


    ' The default value of .gif selects the ProgID, and the OpenWithProgids entry lists it among
    ' the alternatives.
    My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\.gif", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("", "7GIF", RegistryValueKind.String)

    My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\.gif\OpenWithProgids", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("7GIF", "", RegistryValueKind.String)

    My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("", LanguageManager.GetLanguageString(177), RegistryValueKind.String)

    ' The friendly name, icon and flag values are written per version band: 60 and up gets one
    ' set, with extra values for exactly 60, 61 and up, exactly 61, and 62 and up, while lower
    ' versions get a different set.
    If WindowsVersion >= 60 Then
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("FriendlyTypeName", "@%SystemRoot%\System32\shell32.dll,-30595", RegistryValueKind.ExpandString)
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF\DefaultIcon", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("", "%SystemRoot%\System32\imageres.dll,-71", RegistryValueKind.String)
        If WindowsVersion = 60 Then
            My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("ImageOptionFlags", "3", RegistryValueKind.DWord)
        End If
        If WindowsVersion >= 61 Then
            My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("AppUserModelID", "7GIF", RegistryValueKind.String)
        End If

        If WindowsVersion = 61 Then
            My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("ImageOptionFlags", "0", RegistryValueKind.String)
        End If

        If WindowsVersion >= 62 Then
            My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("EditFlags", &H200000, RegistryValueKind.DWord)
        End If
    Else
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("EditFlags", &H10000, RegistryValueKind.DWord)
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("ImageOptionFlags", "3", RegistryValueKind.DWord)
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("FriendlyTypeName", "@%SystemRoot%\System32\shimgvw.dll,-302", RegistryValueKind.ExpandString)
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF\DefaultIcon", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("", "shimgvw.dll,2", RegistryValueKind.String)
    End If

    ' Builds a quoted executable path followed by a quoted %1. For folder C:\App and assembly
    ' "app" it gives "C:\App\app.exe" "%1".
    My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes\7GIF\shell\open\command", RegistryKeyPermissionCheck.ReadWriteSubTree).SetValue("", """" & My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"" ""%1""", RegistryValueKind.String)

    ActualAssociation = "7GIF"
    ButtonResetPrev.Enabled = True
    ' Without this broadcast, Explorer could keep showing the old association until it refreshes
    ' by itself.
    SHChangeNotify(HChangeNotifyEventID.SHCNE_ASSOCCHANGED, HChangeNotifyFlags.SHCNF_IDLIST, IntPtr.Zero, IntPtr.Zero)

    ButtonAssociate.Text = LanguageManager.GetLanguageString(163)
    MessageBox.Show(Me, LanguageManager.GetLanguageString(176), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)

End Sub

''' <summary>
''' Restores the saved handler if there is one; otherwise it deletes the user's whole .gif key, so
''' whatever the merged HKEY_CLASSES_ROOT view provides from the machine-wide settings takes over.
''' </summary>
Private Sub ButtonResetPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResetPrev.Click
    ' With a saved handler, only this program's traces under .gif are removed: the saved value and
    ' its OpenWithProgids entry. Other entries under .gif are kept.
    If Not PreviousAssociation = Nothing Then
        My.Computer.Registry.CurrentUser.OpenSubKey("Software\Classes\.gif", True).SetValue("", PreviousAssociation, RegistryValueKind.String)
        My.Computer.Registry.CurrentUser.OpenSubKey("Software\Classes\.gif", True).DeleteValue("PreviousAssociation", False)
        My.Computer.Registry.CurrentUser.OpenSubKey("Software\Classes\.gif\OpenWithProgids", True).DeleteValue("7GIF", False)
    Else
        My.Computer.Registry.CurrentUser.DeleteSubKeyTree("Software\Classes\.gif")
    End If

    ' The ProgID is always removed, whichever branch ran above. The restored handler, if any, is
    ' now the one in use, so associating again keeps it as the previous one.
    My.Computer.Registry.CurrentUser.DeleteSubKeyTree("Software\Classes\7GIF")
    ActualAssociation = PreviousAssociation

    ' After a reset, only associating makes sense again, and on 61 and up the jump list choice is
    ' locked, as it is in ChangeLanguage for a non-associated state.
    ButtonResetPrev.Enabled = False
    ButtonAssociate.Enabled = True

    If WindowsVersion >= 61 Then
        ComboBox2.Enabled = False
        Label6.Text = LanguageManager.GetLanguageString(170)
    End If

    MessageBox.Show(Me, LanguageManager.GetLanguageString(175), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)

End Sub


    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        MessageBox.Show(Me, LanguageManager.GetLanguageString(172), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        MessageBox.Show(Me, LanguageManager.GetLanguageString(174), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Applies the chosen language at once. The first event after Load is skipped through FirstRun.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If FirstRun = False Then
            FirstRun = True
            Exit Sub
        End If

        LanguageManager.Language = LangFilesList(ComboBox1.SelectedIndex)

        ' Only non-English entries need a file on disk. Slot 0 is built in.
        If ComboBox1.SelectedIndex > 0 Then
            If IO.File.Exists(My.Application.Info.DirectoryPath & "\languages\" & LanguageManager.Language & ".lng") = False Then
                LanguageManager.Language = "en"
                ' Setting index 0 re-enters this handler, which sets "en" again and calls
                ' ChangeLanguage. The message shown afterwards is therefore already in English.
                ' For example, picking "it" after it.lng was deleted ends with English labels and
                ' index 0.
                ComboBox1.SelectedIndex = 0
                MessageBox.Show(Me, LanguageManager.GetLanguageString(99), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Else
                ChangeLanguage()
            End If
        Else
            ChangeLanguage()
        End If
    End Sub
    ''' <summary>
    ''' Relabels every control in the current language and re-reads the .gif association state, so
    ''' switching languages also refreshes the association labels, buttons and ComboBox2.
    ''' </summary>
    Private Sub ChangeLanguage()

        Me.Text = LanguageManager.GetLanguageString(133)

        Me.TabPage1.Text = LanguageManager.GetLanguageString(135)
        Me.TabPage2.Text = LanguageManager.GetLanguageString(136)
        Me.TabPage3.Text = LanguageManager.GetLanguageString(137)
        Me.TabPage4.Text = LanguageManager.GetLanguageString(230)

        Me.Cancel_Button.Text = LanguageManager.GetLanguageString(138)
        Me.OK_Button.Text = LanguageManager.GetLanguageString(222)

        Me.CheckBox1.Text = LanguageManager.GetLanguageString(147)
        Me.CheckBox2.Text = LanguageManager.GetLanguageString(148)
        Me.CheckBox3.Text = LanguageManager.GetLanguageString(149)
        Me.CheckBox4.Text = LanguageManager.GetLanguageString(152)
        Me.CheckBox5.Text = LanguageManager.GetLanguageString(153)
        Me.CheckBox6.Text = LanguageManager.GetLanguageString(154)
        Me.CheckBox7.Text = LanguageManager.GetLanguageString(173)
        Me.CheckBox8.Text = LanguageManager.GetLanguageString(239)
        Me.CheckBox9.Text = LanguageManager.GetLanguageString(155)
        Me.CheckBox10.Text = LanguageManager.GetLanguageString(158)

        Me.Label9.Text = LanguageManager.GetLanguageString(157)

        ' Clearing drops the selection, so it is restored from UseJumpList. A value of -1 leaves
        ' no item selected.
        Me.ComboBox2.Items.Clear()
        Me.ComboBox2.Items.Add(LanguageManager.GetLanguageString(159))
        Me.ComboBox2.Items.Add(LanguageManager.GetLanguageString(160))
        Me.ComboBox2.Items.Add(LanguageManager.GetLanguageString(161))
        Me.ComboBox2.SelectedIndex = main_form.UseJumpList

        Me.Label8.Text = LanguageManager.GetLanguageString(156)
        Me.GroupBox1.Text = LanguageManager.GetLanguageString(231)
        Me.RadioButton1.Text = LanguageManager.GetLanguageString(232)
        Me.RadioButton2.Text = LanguageManager.GetLanguageString(233)
        Me.RadioButton3.Text = LanguageManager.GetLanguageString(234)

        Me.Label1.Text = LanguageManager.GetLanguageString(139)
        Me.Label3.Text = LanguageManager.GetLanguageString(140)
        Me.Label4.Text = LanguageManager.GetLanguageString(240)
        Me.Label5.Text = LanguageManager.GetLanguageString(142)

        Dim localizationstatus As String
        Dim myculture As String = My.Application.UICulture.Parent.ToString()
        ' Compares the parent of the UI culture (for example "it" for it-IT) with each available
        ' code. LangFilesList always holds at least "en", so localizationstatus is always
        ' assigned. With codes {"en","it"}, the first pass sets string 144 and the second matches
        ' and sets 143.
        For Each culture In LangFilesList
            If myculture = culture Then
                localizationstatus = LanguageManager.GetLanguageString(143)
                Exit For
            Else
                localizationstatus = LanguageManager.GetLanguageString(144)
            End If
        Next

        Me.Label_autodetect.Text = LanguageManager.GetLanguageString(145) & My.Application.UICulture.DisplayName.ToString() & " (" & My.Application.UICulture.Parent.ToString() & "), " & localizationstatus

        Me.LinkLabel1.Text = LanguageManager.GetLanguageString(146)

        Dim jumpListCase As Integer = 0

        ' Up to version 60 the jump list combo is always locked, whatever the association state.
        If WindowsVersion <= 60 Then
            ComboBox2.Enabled = False
            jumpListCase = 1
        End If

        ' The user's own classes key is checked first, then the merged HKEY_CLASSES_ROOT view, and
        ' finally the case where .gif has no handler at all. An empty default value counts as
        ' missing.
        If Not My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\.gif", "", Nothing) = Nothing Then
            ActualAssociation = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\.gif", "", Nothing)

            ' jumpListCase selects Label6: 1 means version 60 or lower, 2 means version 61 or
            ' higher without the 7GIF association, and 3 means version 61 or higher with it. With
            ' 0, Label6 keeps its current text.
            If ActualAssociation = "7GIF" Then
                If WindowsVersion >= 61 Then
                    ComboBox2.Enabled = True
                    jumpListCase = 3
                End If

                Label2.Text = LanguageManager.GetLanguageString(162)
                ButtonAssociate.Text = LanguageManager.GetLanguageString(163)
                If Not My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\.gif", "PreviousAssociation", Nothing) = Nothing Then
                    PreviousAssociation = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\.gif", "PreviousAssociation", Nothing)
                    ButtonResetPrev.Text = LanguageManager.GetLanguageString(164)
                Else
                    ButtonResetPrev.Text = LanguageManager.GetLanguageString(165)
                End If
                ButtonResetPrev.Enabled = True
            Else
                ComboBox2.Enabled = False

                If WindowsVersion >= 61 Then
                    jumpListCase = 2
                End If

                ButtonAssociate.Text = LanguageManager.GetLanguageString(168)

                ' Label2 tells whether the current handler has an open command registered under
                ' the user's classes.
                If Not My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Classes\" & ActualAssociation & "\shell\open\command", "", Nothing) = Nothing Then
                    Label2.Text = LanguageManager.GetLanguageString(166)
                Else
                    Label2.Text = LanguageManager.GetLanguageString(167)
                End If
            End If
        ElseIf Not My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\.gif", "", Nothing) = Nothing Then
            ' Looks up the open command of the ProgID that the merged view names for .gif.
            If Not My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\" & My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\.gif", "", Nothing).ToString & "\shell\open\command", "", Nothing) = Nothing Then
                Label2.Text = LanguageManager.GetLanguageString(166)
            Else
                Label2.Text = LanguageManager.GetLanguageString(167)
            End If
            ButtonAssociate.Text = LanguageManager.GetLanguageString(168)
            If WindowsVersion >= 61 Then
                jumpListCase = 2
            End If
        Else
            ButtonAssociate.Text = LanguageManager.GetLanguageString(168)
            Label2.Text = LanguageManager.GetLanguageString(167)
            ButtonResetPrev.Enabled = False
            If WindowsVersion >= 61 Then
                jumpListCase = 2
            End If
        End If

        Select Case jumpListCase
            Case 1
                Label6.Text = LanguageManager.GetLanguageString(169)
            Case 2
                Label6.Text = LanguageManager.GetLanguageString(170)
            Case 3
                Label6.Text = LanguageManager.GetLanguageString(171)
        End Select

    End Sub

    ''' <summary>
    ''' Only a close started by the user rolls the language back. Closes for other reasons keep
    ''' whatever is active.
    ''' </summary>
    Private Sub settings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            If Not (TempLanguage = LanguageManager.Language) Then
                LanguageManager.Language = TempLanguage
            End If
        End If
    End Sub


    ''' <summary>
    ''' A value of zero clears and locks CheckBox4, while any other value unlocks it and leaves its
    ''' checked state as it is.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If NumericUpDown1.Value = 0 Then
            CheckBox4.Enabled = False
            CheckBox4.Checked = False
        Else
            CheckBox4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' While RadioButton2 (WResize 1) is selected, the zoom value and its labels are locked. Any
    ''' other choice unlocks them.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            Label8.Enabled = False
            NumericUpDown1.Enabled = False
            Label7.Enabled = False
        Else
            Label8.Enabled = True
            NumericUpDown1.Enabled = True
            Label7.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the language page in Italian when the active language is "it" and the English page
    ''' otherwise.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If LanguageManager.Language = "it" Then
            main_form.OpenAddress("http://www.gifviewer-site.example/7gif/it/languages.html")
        Else
            main_form.OpenAddress("http://www.gifviewer-site.example/7gif/en/languages.html")
        End If
    End Sub

End Class
End Namespace
