Imports Microsoft.VisualBasic.FileIO

Namespace My
    ''' <summary>
    ''' The run-time library's FileSystem.DeleteFile(file, UIOption, RecycleOption) fails under
    ''' Mono (it calls DeleteDirectory), so My.Computer.FileSystem is this class, which does that
    ''' call's work: it asks first when asked to show dialogs, and recycles into the freedesktop
    ''' trash.
    ''' </summary>
    Partial Friend Class MyComputer
        Private ReadOnly fileSystemValue As New RecyclingFileSystem()

        Public Shadows ReadOnly Property FileSystem() As RecyclingFileSystem
            Get
                Return fileSystemValue
            End Get
        End Property
    End Class

    Friend Class RecyclingFileSystem
        ''' <summary>
        ''' Answering No to the question throws OperationCanceledException, as the run-time
        ''' library does when the user cancels.
        ''' </summary>
        Public Sub DeleteFile(ByVal file As String, ByVal showUI As UIOption, ByVal recycle As RecycleOption)
            Dim fullPath As String = IO.Path.GetFullPath(file)
            If showUI = UIOption.AllDialogs Then
                Dim question As String = If(recycle = RecycleOption.SendToRecycleBin,
                    "Are you sure you want to move this file to the trash?",
                    "Are you sure you want to permanently delete this file?")
                If MessageBox.Show(question & Environment.NewLine & fullPath, "Delete File", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.Yes Then
                    Throw New OperationCanceledException()
                End If
            End If
            If recycle = RecycleOption.DeletePermanently Then
                IO.File.Delete(fullPath)
                Return
            End If
            ' The freedesktop trash: the file goes into files/, and info/ records where it was.
            Dim dataHome As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
            If String.IsNullOrEmpty(dataHome) Then dataHome = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".local", "share")
            Dim trash As String = IO.Path.Combine(dataHome, "Trash")
            IO.Directory.CreateDirectory(IO.Path.Combine(trash, "files"))
            IO.Directory.CreateDirectory(IO.Path.Combine(trash, "info"))
            Dim name As String = IO.Path.GetFileName(fullPath)
            Dim n As Integer = 1
            While IO.File.Exists(IO.Path.Combine(trash, "files", name)) OrElse IO.File.Exists(IO.Path.Combine(trash, "info", name & ".trashinfo"))
                n += 1
                name = IO.Path.GetFileNameWithoutExtension(fullPath) & "." & n & IO.Path.GetExtension(fullPath)
            End While
            IO.File.WriteAllText(IO.Path.Combine(trash, "info", name & ".trashinfo"),
                "[Trash Info]" & vbLf & "Path=" & Uri.EscapeUriString(fullPath) & vbLf &
                "DeletionDate=" & DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss") & vbLf)
            IO.File.Move(fullPath, IO.Path.Combine(trash, "files", name))
        End Sub
    End Class
End Namespace
