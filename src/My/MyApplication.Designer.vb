Imports NordeRia

Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = true
            Me.EnableVisualStyles = true
            Me.SaveMySettingsOnExit = false
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = My.Forms.main_form
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            If e.CommandLine.Count > 0 Then
                Dim commandText As New System.Text.StringBuilder("")
                Dim argument As String
                If e.CommandLine.Count = 1 Then
                    commandText.Append(e.CommandLine(0))
                Else
                    commandText.Append(e.CommandLine(0))
                    For i As Integer = 1 To e.CommandLine.Count - 1
                        commandText.Append(" " & e.CommandLine(i))
                    Next
                End If
                If commandText.ToString().StartsWith("""") Then
                    argument = commandText.Remove(1, commandText.Length - 2).ToString()
                Else
                    argument = commandText.ToString()
                End If
                If argument = "-preload" Then
                    main_form.Preloading = True
                    main_form.FileOpen = ""
                    Exit Sub
                End If
                If argument = "-options" Or argument = "-about" Or argument = "-update" Then
                    main_form.RunCommand = argument
                    Exit Sub
                End If
                main_form.FileOpen = argument
            End If
        End Sub

        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            If e.CommandLine.Count > 0 Then
                Dim commandText As New System.Text.StringBuilder("")
                If e.CommandLine.Count = 1 Then
                    commandText.Append(e.CommandLine(0))
                Else
                    commandText.Append(e.CommandLine(0))
                    For i As Integer = 1 To e.CommandLine.Count - 1
                        commandText.Append(" " & e.CommandLine(i))
                    Next
                End If
                e.BringToForeground = True
                If commandText.ToString() = "-options" Or commandText.ToString() = "-about" Or commandText.ToString() = "-update" Then
                    main_form.JumpListCommand(commandText.ToString())
                    Exit Sub
                End If
                main_form.OpenGIF(commandText.ToString(), False)
            End If
        End Sub
    End Class
End Namespace
