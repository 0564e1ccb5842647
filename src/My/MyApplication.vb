' Turns command-line arguments into actions on main_form, both at first launch and when another
' instance starts. At first launch, the joined argument text is stored on main_form as one of
' three things: a preload flag, a pending command, or a file to open. When another instance
' starts, the forwarded arguments act at once through JumpListCommand or OpenGIF, and the window
' is brought to the front.
Imports System.Text
Imports System.IO
Imports System.Drawing.Imaging
Namespace My
Partial Class MyApplication
    ''' <summary>
    ''' Handles "Startup", event, to determine if preloading set, if so show nothing and preload and hide
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        If e.CommandLine.Count > 0 Then
            ' Arguments are rejoined with single spaces, so a path split at spaces is rebuilt:
            ' {"C:\My", "a.gif"} becomes "C:\My a.gif".
            Dim buf As StringBuilder = New StringBuilder("")
            If e.CommandLine.Count = 1 Then
                buf.Append(e.CommandLine(0))
            Else
                buf.Append(e.CommandLine(0))
                For i As Integer = 1 To e.CommandLine.Count - 1
                    buf.Append(" " & e.CommandLine(i))
                Next
            End If
            Dim file_string As String
            ' When the text starts with a double quote, its first and last characters are dropped:
            ' a quoted "a b.gif" gives a b.gif.
            If buf.ToString.StartsWith(Chr(34)) Then
                file_string = buf.ToString(1, buf.Length - 2)
            Else
                file_string = buf.ToString
            End If
            If file_string = "-preload" Then
                main_form.Preloading = True
                ' Preloading clears FileOpen, so no file is set along with it.
                main_form.FileOpen = ""
            Else
                ' These three switches become RunCommand; any other text is taken as a file path.
                If file_string = "-options" Or file_string = "-about" Or file_string = "-update" Then
                    main_form.RunCommand = file_string
                Else
                    'this handles what file is opened and how.
                    main_form.FileOpen = file_string
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' If another instance attempts to load a file this handles it
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        If e.CommandLine.Count > 0 Then

            Dim buf As StringBuilder = New StringBuilder("")
            If e.CommandLine.Count = 1 Then
                buf.Append(e.CommandLine(0))
            Else
                buf.Append(e.CommandLine(0))
                For i As Integer = 1 To e.CommandLine.Count - 1
                    buf.Append(" " & e.CommandLine(i))
                Next
            End If
          
            ' Unlike at startup, no quotes are removed here; the joined text goes as is to
            ' JumpListCommand or OpenGIF.
            e.BringToForeground = True
            If buf.ToString = "-options" Or buf.ToString = "-about" Or buf.ToString = "-update" Then
                main_form.JumpListCommand(buf.ToString)
            Else
                main_form.OpenGIF(buf.ToString, False)
            End If
        End If
    End Sub

End Class
End Namespace
