' Holds the viewer form's shared settings and playback state, plus native entry points for INI
' profile reads and writes and for ShellExecuteEx. Also exposes the open image's first frame
' dimension and a helper that opens an address either through the shell or through xdg-open when
' running on Mono.
Imports System.Timers
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Xml.XPath
Imports System.Text
Imports System.Drawing.Imaging
Imports Microsoft.WindowsAPICodePack.Taskbar
Imports Microsoft.WindowsAPICodePack.Shell
Imports System.Collections.Generic


Namespace NordeRia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class main_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Auto marshals the strings as Unicode or ANSI to suit the platform, and a missing INI file or
    ''' section is created on write.
    ''' </summary>
    Private Declare Auto Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileString" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' The value is copied into the StringBuilder up to nSize characters, so the builder's capacity
    ''' must be at least nSize; lpDefault is returned when the key is absent.
    ''' </summary>
    Public Declare Auto Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileString" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer


    Public Shared interval As New ListBox
    Public Shared findex As Integer = 0
    Public Shared RunCommand As String = ""
    Private Const appId As String = "7GIF"
    Public Shared jumpList As JumpList
    Private windowsTaskbar As TaskbarManager
    Public Shared thumbButtonPlayPause As ThumbnailToolBarButton
    Public Shared thumbButtonPrev As ThumbnailToolBarButton
    Public Shared thumbButtonNext As ThumbnailToolBarButton
    Public Shared gif As Image
    Public Shared fcount As Integer
    Dim Slideshow_repeated As Integer = 0
    Dim Slideshow As Boolean
    Public Shared LoopAnim As Boolean
    Dim IsPlaying As Boolean
    Dim Associated As Boolean
    ''' <summary>
    ''' Starts at -1, which is outside any valid list index.
    ''' </summary>
    Dim PlayingIndex As Integer = -1
    Dim Playlist_width As Integer
    Dim FrameTimer As System.Timers.Timer
    Private SearchUpdatesThread As System.Threading.Thread
    Private rng As New Random()
    Public Shared SaveXY As Boolean
    Public Shared SaveHW As Boolean
    Public Shared Reposition As Boolean
    Public Shared WResize As Integer
    Public Shared UseAERO As Boolean
    Public Shared UsePreload As Boolean
    Public Shared Preloading As Boolean
    Public Shared FileOpen As String
    Public Shared PauseOnLostFocus As Boolean
    Public Shared UseJumpList As Integer
    Public Shared NewZoom As Integer
    Public Shared UseTaskToolBar As Boolean
    Public Shared HideToolbar As Boolean
    Public Shared OSD As Boolean
    Public Shared Slideshow_repeat As Integer
    Public Shared Slideshow_fullscreen As Boolean
    Public Shared GIFInterpolation As Integer
    Public Shared AddToPlaylist As Boolean
    Public Shared Zoom As Double = 1
    Public Shared Speed As Double = 1
    Dim Playlist_Paths As List(Of String) = New List(Of String)
    Dim Playlist_Sizes As List(Of Integer) = New List(Of Integer)
    Dim Playlist_Dates As List(Of String) = New List(Of String)
    Dim PlayReverse As Boolean = False
    Dim MouseStartPoint As System.Drawing.Point = New System.Drawing.Point
    Dim PictureStartPoint As System.Drawing.Point = New System.Drawing.Point
    Dim UseCustomDrawPoint As Boolean = False
    Dim DrawPoint As System.Drawing.Point = New System.Drawing.Point
    ''' <summary>
    ''' HTCAPTION is the title-bar hit-test code and WM_NCLBUTTONDOWN (0xA1) the non-client
    ''' left-button-down message; sent together, Windows drags the window as if its caption were
    ''' grabbed.
    ''' </summary>
    Private Const HTCAPTION As Long = 2
    Private Const WM_NCLBUTTONDOWN As Short = 161

''' <summary>
''' The structure is passed ByRef because ShellExecuteEx both reads it and writes results back into
''' it.
''' </summary>
<DllImport("shell32.dll", EntryPoint:="ShellExecuteEx")> _
    Private Shared Function ShellExecute(ByRef s As SHELLEXECUTEINFO) As Integer
    End Function

    Public Sub New()
        InitializeComponent()
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The open image's frame dimension: Time for a GIF. libgdiplus gives a one-frame GIF only a
    ''' Page dimension, and then that one is used.
    ''' </summary>
    Private Shared ReadOnly Property GifFrameDimension() As FrameDimension
        Get
            ' The first listed dimension is wrapped in a new FrameDimension on each read; gif must
            ' already be set, or this throws.
            Return New FrameDimension(gif.FrameDimensionsList(0))
        End Get
    End Property

    ''' <summary>
    ''' Opens an address in the browser. Mono's shell execute gives up on an address even after it
    ''' has found xdg-open, so there xdg-open is started by name.
    ''' </summary>
    Friend Shared Sub OpenAddress(ByVal address As String)
        ' Mono.Runtime is a type only Mono defines, so Nothing here means the .NET Framework
        ' runtime.
        If Type.GetType("Mono.Runtime") Is Nothing Then
            ' On .NET Framework, Process.Start with a bare address goes through shell execute and
            ' the default handler.
            Process.Start(address)
        Else
            ' Quoting keeps an address containing spaces as a single argument to xdg-open.
            Process.Start("xdg-open", """" & address & """")
        End If
    End Sub

End Class
End Namespace
