' Dialog for picking a JPEG export quality with a trackbar shown as a percentage. OK and Cancel
' close it with the matching DialogResult, and its captions come from the language manager on
' load.
Namespace DorbeLor
Public Class QualityForm

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll

        ' Each trackbar step is 5 percent, so a value of 18 shows "90%".
        Label1.Text = TrackBar1.Value * 5 & "%"

    End Sub

    Private Sub QualityForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = LanguageManager.GetLanguageString(180)
        Label2.Text = LanguageManager.GetLanguageString(181)

        Cancel_Button.Text = LanguageManager.GetLanguageString(138)
        OK_Button.Text = LanguageManager.GetLanguageString(222)

    End Sub
End Class
End Namespace
