Namespace NordeRia
''' <summary>
''' A dialog for picking a percentage: Load fills captions from LanguageManager, the trackbar
''' updates Label1, and either button closes the form with OK or Cancel as its DialogResult.
''' </summary>
Public Class QualityForm

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' DialogResult is set before Close so that ShowDialog returns OK rather than the default
        ' Cancel.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        ' The range of 1 to 20 times 5 gives 5% to 100% in 5% steps. The default of 15 matches the
        ' designer's 75% label.
        Label1.Text = Me.TrackBar1.Value * 5 & "%"
    End Sub
    Private Sub QualityForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Label1 is not set here, so it keeps its designer text until the first scroll.
        Me.Text = LanguageManager.GetLanguageString(180)
        Me.Label2.Text = LanguageManager.GetLanguageString(181)
        Me.Cancel_Button.Text = LanguageManager.GetLanguageString(138)
        Me.OK_Button.Text = LanguageManager.GetLanguageString(222)
    End Sub
End Class
End Namespace
