' Saves the main window's position and size and a set of shared settings to an INI file when the
' form closes, using the kernel32 WritePrivateProfileString call. The Shared fields hold the
' settings, and the closing handler turns each one into text under a "Window" or "Settings"
' section. The file's location depends on the OS major version and on whether the application
' directory sits under Program Files. Nothing is written while Preloading is True.
Imports System.Windows
Imports System.IO
Imports System.Drawing.Bitmap

Imports Microsoft.Win32


Namespace WindowsGifPlayer
Partial Public Class main_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declaring the controls WithEvents lets Handles clauses bind their events to methods of this
    ''' class.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItemHidetoolbarContext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCurrentFrameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAllFramesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom100ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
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

    ''' <summary>
    ''' Zoom and Speed start at 1.0; being Shared, they keep one value for every instance of the
    ''' form.
    ''' </summary>
    Public Shared Zoom As Double = 1.0
    Public Shared Speed As Double = 1.0
    Public Shared Language As String, SaveXY As Boolean, SaveHW As Boolean, Reposition As Boolean
    ''' <summary>
    ''' interval is a single ListBox created when the class is first used and shared by all
    ''' instances.
    ''' </summary>
    Public Shared SaveBG As Boolean, UseAERO As Boolean, interval As New ListBox
    Public Shared findex As Integer = 0
    Public Shared UsePreload As Boolean, Preloading As Boolean, PauseOnLostFocus As Boolean
    ''' <summary>
    ''' In a VB declaration, a name without its own As takes the type of the next As clause, so
    ''' UseJumpList is an Integer like NewZoom, and UseTaskToolBar is a Boolean like HideToolbar.
    ''' </summary>
    Public Shared UseJumpList, NewZoom As Integer, UseTaskToolBar, HideToolbar As Boolean
    ''' <summary>
    ''' Auto lets the runtime choose the ANSI or Unicode entry point; the function writes key=value
    ''' under [section] and creates the file if it does not exist.
    ''' </summary>
    Private Declare Auto Function WritePrivateProfileString Lib "kernel32" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Sub main_form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While Preloading is True, closing returns at once and leaves the INI file untouched.
        If Preloading = True Then Exit Sub
        Dim sIniFile As String
        ' Only major version 6 checks for Program Files; any other major version, higher or lower,
        ' writes next to the executable.
        If System.Environment.OSVersion.Version.Major = 6 Then
            ' IndexOf is a case-sensitive substring test, so the Program Files path may appear
            ' anywhere in the application directory.
            If My.Application.Info.DirectoryPath.IndexOf(System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)) > -1 Then
                'potrebbe essere installata in "Programmi"
                If Directory.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\7GIF") = False Then _
                    Directory.CreateDirectory(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\7GIF\")
                ' Under Program Files, the settings go to a 7GIF folder in common application
                ' data, which is created first if it is missing.
                sIniFile = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\7GIF\settings.ini"
            Else
                sIniFile = My.Application.Info.DirectoryPath + "\settings.ini"
            End If
        Else
            sIniFile = My.Application.Info.DirectoryPath + "\settings.ini"
        End If
        Dim Ssec, Skey, Sval As String
        ' Real bounds are saved only in the Normal state; a minimized or maximized window instead
        ' stores a centred 477x442 default.
        If Me.WindowState = FormWindowState.Normal Then
            ' Sval is a String, so the Integer Me.Top is converted implicitly to its decimal text.
            Ssec = "Window" : Skey = "Top" : Sval = Me.Top
            Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

            Ssec = "Window" : Skey = "Left" : Sval = Me.Left
            Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

            Ssec = "Window" : Skey = "Height" : Sval = Me.Height
            Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

            Ssec = "Window" : Skey = "Width" : Sval = Me.Width
            Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)
        Else
            ' On a 1920x1080 screen Top is CInt(638/2) = 319, and Left below is CInt(1443/2) =
            ' CInt(721.5) = 722, because CInt rounds halves to the even number.
            Ssec = "Window" : Skey = "Top" : Sval = CInt((My.Computer.Screen.Bounds.Height - 442) / 2)
            Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

            Ssec = "Window" : Skey = "Left" : Sval = CInt((My.Computer.Screen.Bounds.Width - 477) / 2)
            Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

            Ssec = "Window" : Skey = "Height" : Sval = 442
            Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

            Ssec = "Window" : Skey = "Width" : Sval = 477
            Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)
        End If

        Ssec = "Settings" : Skey = "SaveXY" : Sval = SaveXY.ToString
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

        Ssec = "Settings" : Skey = "SaveHW" : Sval = SaveHW.ToString
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

        Ssec = "Settings" : Skey = "SaveBG" : Sval = SaveBG.ToString
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

        ' ToArgb gives a signed 32-bit value, so opaque colours are stored as negative numbers;
        ' opaque white becomes -1.
        Ssec = "Settings" : Skey = "BGColor" : Sval = PictureBox1.BackColor.ToArgb
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

        Ssec = "Settings" : Skey = "Reposition" : Sval = Reposition.ToString
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

        ' Language must be assigned before the form closes, because calling ToString on Nothing
        ' throws a NullReferenceException.
        Ssec = "Settings" : Skey = "Language" : Sval = Language.ToString
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

        Ssec = "Settings" : Skey = "UseAERO" : Sval = UseAERO.ToString
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

        Ssec = "Settings" : Skey = "UsePreload" : Sval = UsePreload.ToString
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

        ' FirstRun is always written as False, so after any save the next start no longer sees a
        ' first run.
        Ssec = "Settings" : Skey = "FirstRun" : Sval = "False"
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

        ' The implicit conversion of a Boolean gives the same "True" or "False" text as ToString.
        Ssec = "Settings" : Skey = "HideToolbar" : Sval = HideToolbar
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

        ' AlwaysOnTop is read from the form's TopMost property, not from a shared field.
        Ssec = "Settings" : Skey = "AlwaysOnTop" : Sval = Me.TopMost.ToString
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

        Ssec = "Settings" : Skey = "PauseOnLostFocus" : Sval = PauseOnLostFocus
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

        ' UseJumpList is an Integer, so it is written as a number rather than as True or False.
        Ssec = "Settings" : Skey = "UseJumpList" : Sval = UseJumpList
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

        ' The Integer NewZoom is stored under the Zoom key; the Double Zoom field is not written.
        Ssec = "Settings" : Skey = "Zoom" : Sval = NewZoom
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

        Ssec = "Settings" : Skey = "UseTaskToolBar" : Sval = UseTaskToolBar
        Call WritePrivateProfileString(Ssec, Skey, Sval, sIniFile)

    End Sub

End Class
End Namespace
