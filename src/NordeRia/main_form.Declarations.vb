Option Explicit On
Imports System.Runtime.CompilerServices
Imports System.Timers
Imports Microsoft.VisualBasic.ApplicationServices


Namespace NordeRia
Partial Public Class main_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fields mirror the Win32 SHELLEXECUTEINFO layout in order, so reordering them breaks
    ''' marshaling; cbSize must hold the structure's size.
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
    ''' Takes no arguments and returns nothing, so a matching method can be handed to Control.Invoke
    ''' to run on the thread that owns the form.
    ''' </summary>
    Public Delegate Sub ShowGIFCallback()

    ''' <summary>
    ''' Returns the DialogResult, so a caller that runs it through Invoke from another thread still
    ''' gets back the button the user pressed.
    ''' </summary>
    Private Delegate Function ShowMessageInvoker(owner As IWin32Window, message As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on main_form's playlist handlers attach to these
    ''' controls; assigning a new control to a field moves its handlers to the new instance.
    ''' </summary>
    Friend WithEvents ToolStripButtonMoveUp As ToolStripButton
    Friend WithEvents Playlist_Grip As Panel
    Friend WithEvents AlphanumericToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Its SelectedIndex is the position the move, remove and double-click handlers act on.
    ''' </summary>
    Friend WithEvents Playlist_Names As ListBox
    Friend WithEvents SizeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RandomToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripButtonMoveDown As ToolStripButton
    Friend WithEvents ToolStripSeparator18 As ToolStripSeparator
    Friend WithEvents InvertToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPlaylist As ToolStripMenuItem
    Friend WithEvents RightClickContextMenu As ContextMenuStrip
End Class
End Namespace
