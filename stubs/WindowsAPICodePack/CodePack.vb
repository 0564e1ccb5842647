' Stand-in for the Windows API Code Pack's taskbar and shell types, with the members the program
' calls. There is no Windows taskbar here: each object keeps what it is given (tasks, recent
' files, buttons and their state), and a thumbnail button raises Click as the shell would.
Imports System.Collections.Generic
Imports System.Drawing

Namespace Microsoft.WindowsAPICodePack.Shell
    Public Structure IconReference
        Public Sub New(ByVal moduleName As String, ByVal resourceId As Integer)
            Me.ModuleName = moduleName
            Me.ResourceId = resourceId
        End Sub
        Public Property ModuleName As String
        Public Property ResourceId As Integer
    End Structure
End Namespace

Namespace Microsoft.WindowsAPICodePack.Taskbar
    Public Enum JumpListKnownCategoryType
        Neither = 0
        Recent = 1
        Frequent = 2
    End Enum

    Public MustInherit Class JumpListTask
    End Class

    Public Class JumpListLink
        Inherits JumpListTask
        Public Sub New(ByVal pathValue As String, ByVal titleValue As String)
            Path = pathValue
            Title = titleValue
        End Sub
        Public Property Path As String
        Public Property Title As String
        Public Property Arguments As String
        Public Property IconReference As Microsoft.WindowsAPICodePack.Shell.IconReference
    End Class

    Public Class JumpList
        ''' <summary>Files added to the shell's recent list, newest last.</summary>
        Public Shared ReadOnly RecentItems As New List(Of String)
        ''' <summary>The tasks as the last Refresh showed them.</summary>
        Public ReadOnly ShownTasks As New List(Of JumpListTask)
        Private ReadOnly tasks As New List(Of JumpListTask)

        Public Property KnownCategoryToDisplay As JumpListKnownCategoryType

        Public Shared Function CreateJumpList() As JumpList
            Return New JumpList()
        End Function

        ''' <summary>
        ''' This stub keeps the path in a shared list, moved to the end if already present, whereas
        ''' the Code Pack adds it to the shell's recent documents.
        ''' </summary>
        Public Shared Sub AddToRecent(ByVal path As String)
            RecentItems.Remove(path)
            RecentItems.Add(path)
        End Sub

        Public Sub AddUserTasks(ByVal ParamArray newTasks As JumpListTask())
            tasks.AddRange(newTasks)
        End Sub

        Public Sub ClearAllUserTasks()
            tasks.Clear()
        End Sub

        ''' <summary>
        ''' This stub only copies the tasks into ShownTasks, whereas the Code Pack commits them to
        ''' the Windows taskbar.
        ''' </summary>
        Public Sub Refresh()
            ShownTasks.Clear()
            ShownTasks.AddRange(tasks)
        End Sub
    End Class

    Public Class ThumbnailButtonClickedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal windowHandle As IntPtr, ByVal button As ThumbnailToolBarButton)
            Me.WindowHandle = windowHandle
            ThumbnailButton = button
        End Sub
        Public Property WindowHandle As IntPtr
        Public Property ThumbnailButton As ThumbnailToolBarButton
    End Class

    Public Class ThumbnailToolBarButton
        Public Sub New(ByVal iconValue As Icon, ByVal tooltipValue As String)
            Icon = iconValue
            Tooltip = tooltipValue
            Enabled = True
            Visible = True
        End Sub
        Public Property Icon As Icon
        Public Property Tooltip As String
        Public Property Enabled As Boolean
        Public Property Visible As Boolean
        Public Property WindowHandle As IntPtr
        Public Event Click As EventHandler(Of ThumbnailButtonClickedEventArgs)

        ''' <summary>What the shell does when the user presses the button: a hidden or disabled
        ''' button raises nothing.</summary>
        Public Sub PerformClick()
            If Visible AndAlso Enabled Then RaiseEvent Click(Me, New ThumbnailButtonClickedEventArgs(WindowHandle, Me))
        End Sub
    End Class

    Public Class ThumbnailToolBarManager
        Public ReadOnly Buttons As New List(Of ThumbnailToolBarButton)

        Public Sub AddButtons(ByVal windowHandle As IntPtr, ByVal ParamArray newButtons As ThumbnailToolBarButton())
            For Each button As ThumbnailToolBarButton In newButtons
                button.WindowHandle = windowHandle
                Buttons.Add(button)
            Next
        End Sub
    End Class

    Public Class TabbedThumbnailManager
        Public Property ThumbnailClip As Rectangle

        ''' <summary>
        ''' This stub ignores the window handle and keeps only the last clip, whereas the Code Pack
        ''' clips that window's thumbnail.
        ''' </summary>
        Public Sub SetThumbnailClip(ByVal windowHandle As IntPtr, ByVal clip As Rectangle)
            ThumbnailClip = clip
        End Sub
    End Class

    Public Class TaskbarManager
        Private Shared ReadOnly instanceValue As New TaskbarManager()
        Public ReadOnly Property ThumbnailToolBars As New ThumbnailToolBarManager()
        Public ReadOnly Property TabbedThumbnail As New TabbedThumbnailManager()
        Public Property ApplicationId As String

        Public Shared ReadOnly Property Instance As TaskbarManager
            Get
                Return instanceValue
            End Get
        End Property
    End Class
End Namespace
