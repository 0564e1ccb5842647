Option Explicit On
Imports System.Runtime.CompilerServices
Imports System.Timers
Imports Microsoft.WindowsAPICodePack.Dialogs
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

    Public Delegate Sub ShowGIFCallback()

    Private Delegate Function ShowMessageInvoker(owner As IWin32Window, message As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult

    Friend WithEvents ToolStripButtonMoveUp As ToolStripButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents AlphanumericToolStripMenuItem As ToolStripMenuItem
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

Namespace NordeRia
''' <summary>
''' Flat white menu renderer with AliceBlue highlight for the selected item.
''' </summary>
Public Class NewClasses
    Inherits ToolStripSystemRenderer

    Protected Overrides Sub OnRenderSeparator(e As ToolStripSeparatorRenderEventArgs)
        If Not e.Vertical Then
            ' Horizontal separators get a white backing before the base draws the line; vertical
            ' ones keep the system look.
            e.Graphics.FillRectangle(Brushes.White, New Rectangle(Point.Empty, e.Item.Size))
        End If
        MyBase.OnRenderSeparator(e)
    End Sub

    Protected Overrides Sub OnRenderToolStripBackground(e As ToolStripRenderEventArgs)
        ' The base is not called, so no system background is painted; a fully transparent fill
        ' leaves the pixels unchanged.
        e.Graphics.FillRectangle(Brushes.Transparent, e.AffectedBounds)
    End Sub

    Protected Overrides Sub OnRenderToolStripBorder(e As ToolStripRenderEventArgs)
        ' Exact type match: MenuStrip, ContextMenuStrip and other derived strips fail this test
        ' and keep the system border.
        If e.ToolStrip.[GetType]() Is GetType(ToolStrip) Then
            e.Graphics.FillRectangle(Brushes.Transparent, e.AffectedBounds)
        Else
            MyBase.OnRenderToolStripBorder(e)
        End If
    End Sub

    Protected Overrides Sub OnRenderItemText(e As ToolStripItemTextRenderEventArgs)
        ' Must come before the base call, which draws with e.TextColor.
        e.TextColor = Color.Black
        MyBase.OnRenderItemText(e)
    End Sub

    Protected Overrides Sub OnRenderMenuItemBackground(e As ToolStripItemRenderEventArgs)
        If e.Item.Selected Then
            e.Graphics.FillRectangle(Brushes.AliceBlue, New Rectangle(Point.Empty, e.Item.Size))
        Else
            e.Graphics.FillRectangle(Brushes.White, New Rectangle(Point.Empty, e.Item.Size))
        End If

        MyBase.OnRenderItemBackground(e)
    End Sub

    Protected Overrides Sub OnRenderArrow(e As ToolStripArrowRenderEventArgs)
        If e.Item.Enabled Then
            e.ArrowColor = Color.Black
        Else
            e.ArrowColor = Color.Gray
        End If

        MyBase.OnRenderArrow(e)
    End Sub
End Class
End Namespace
