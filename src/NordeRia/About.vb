Namespace NordeRia
Public NotInheritable Class About

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Copied from main_form so that a topmost main window cannot cover this dialog.
        TopMost = main_form.TopMost

        ' Personalizza la modalità di visualizzazione delle informazioni di assembly dell'applicazione dal riquadro "Informazioni" della finestra di dialogo di progetto (Proprietà->Informazioni).
        LabelCopyright.Text = My.Application.Info.Copyright

        ' Detects processor architecture
        Dim MyArchitecture As String

        ' IntPtr.Size gives the width of this process, not of Windows, so a 32-bit process on
        ' 64-bit Windows shows "32bit (x86)".
        If IntPtr.Size = 8 Then
            ' A pointer is 8 bytes only in a 64-bit process, so such a process always gets this
            ' text.
            MyArchitecture = "64bit (x64)"
        Else
            ' Any other pointer size, such as the 4 bytes of a 32-bit process, lands here.
            MyArchitecture = "32bit (x86)"
        End If

        ' The four checks are separate Ifs, not ElseIf. One string can equal only one of these
        ' codes, so at most one block runs. Each block sets the same thirteen controls. A new
        ' language needs a block that sets all of them, or the ones it leaves out keep their
        ' designer text.
        If LanguageManager.Language = "en" Then
            ' With a product name of, for example, "Viewer", the title becomes "About Viewer.."
            ' with two dots.
            Me.Text = "About " & My.Application.Info.ProductName & ".."
            LabelProductName.Text = My.Application.Info.ProductName
            LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
            ' This shows the thread's UI culture, which can differ from LanguageManager.Language, the
            ' value that picks the strings here.
            LabelLang.Text = "Language: " & My.Application.UICulture.NativeName
            ' MyArchitecture was worked out before this block and is not translated. Only the
            ' prefix in front of it changes from language to language.
            LabelArchitecture.Text = "Architecture: " & MyArchitecture
            TabPage1.Text = "Version information"
            TabPage2.Text = "Resources on the Web"
            LinkLabel1.Text = "Visit Brightway Studio's web site"
            LinkLabel2.Text = "Visit 7GIF's web site"
            LinkLabel3.Text = "Make a donation!"
            LinkLabel4.Text = "Show latest news"
            LinkLabel5.Text = "Keyboard shortcuts"
            Button3.Text = "Close"
        End If

        ' This block sets the same controls as the English one, with Italian text.
        If LanguageManager.Language = "it" Then
            Me.Text = "Informazioni su " & My.Application.Info.ProductName & ".."
            LabelProductName.Text = My.Application.Info.ProductName
            LabelVersion.Text = "Versione " & My.Application.Info.Version.ToString
            LabelLang.Text = "Lingua: " & My.Application.UICulture.NativeName
            LabelArchitecture.Text = "Architettura: " & MyArchitecture
            TabPage1.Text = "Informazioni sulla versione"
            TabPage2.Text = "Risorse sul web"
            LinkLabel1.Text = "Visita il sito web di Brightway Studio"
            LinkLabel2.Text = "Visita il sito web di 7GIF"
            LinkLabel3.Text = "Effettua una donazione!"
            LinkLabel4.Text = "Visualizza ultime novità"
            LinkLabel5.Text = "Scorciatoie da tastiera"
            Button3.Text = "Chiudi"
        End If

        ' This block sets the same controls with French text. The architecture string is still the
        ' English one from above.
        If LanguageManager.Language = "fr" Then
            Me.Text = "Informations sur " & My.Application.Info.ProductName & ".."
            LabelProductName.Text = My.Application.Info.ProductName
            LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
            LabelLang.Text = "Langue: " & My.Application.UICulture.NativeName
            LabelArchitecture.Text = "Architecturales: " & MyArchitecture
            TabPage1.Text = "Informations sur la version"
            TabPage2.Text = "Ressources en ligne"
            LinkLabel1.Text = "Venez visiter le site de Brightway Studio"
            LinkLabel2.Text = "Venez visiter le site de 7GIF"
            LinkLabel3.Text = "Faites une donation!"
            LinkLabel4.Text = "Visualiser les dernières nouvelles"
            LinkLabel5.Text = "Raccourcis clavier"
            Button3.Text = "Fermer"
        End If

        ' This block sets the same controls with Spanish text. As in the other blocks, the product
        ' name and the version come from the assembly info and are not translated.
        If LanguageManager.Language = "es" Then
            Me.Text = "Informaciones sobre " & My.Application.Info.ProductName & ".."
            LabelProductName.Text = My.Application.Info.ProductName
            LabelVersion.Text = "Versión " & My.Application.Info.Version.ToString
            LabelLang.Text = "Idioma: " & My.Application.UICulture.NativeName
            LabelArchitecture.Text = "Arquitectura: " & MyArchitecture
            TabPage1.Text = "Informaciones sobre la versión"
            TabPage2.Text = "Recuros en internet"
            LinkLabel1.Text = "Visita el sitio web de Brightway Studio"
            LinkLabel2.Text = "Visita el sitio web de 7GIF"
            LinkLabel3.Text = "Efectua una donación!"
            LinkLabel4.Text = "Visualiza las últimas novedades"
            LinkLabel5.Text = "Accesos directos en el teclado"
            Button3.Text = "Cerrar"
        End If

    End Sub

    ''' <summary>
    ''' This button only closes the form. The dialog keeps no settings, so nothing needs to be saved
    ''' first.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Only Italian has its own pages. English, French and Spanish all open the English pages.
        ' The link handlers below follow the same rule.
        If LanguageManager.Language = "it" Then
            ' OpenAddress hands the address to the shell, which opens the default
            ' browser.
            main_form.OpenAddress("http://it.brightway-studio.example/")
        Else
            ' Any language other than "it" ends up here, including a value that no block in the
            ' Load handler handles.
            main_form.OpenAddress("http://www.brightway-studio.example/")
        End If
    End Sub

    ''' <summary>
    ''' Same two-way choice as LinkLabel1. The two addresses differ only in the language folder, so
    ''' a new language folder needs its own branch here.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If LanguageManager.Language = "it" Then
            main_form.OpenAddress("http://apps.brightway-studio.example/7gif/it/")
        Else
            main_form.OpenAddress("http://apps.brightway-studio.example/7gif/en/")
        End If
    End Sub
    ''' <summary>
    ''' Only Italian gets the Italian page. Every other language opens the English one.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If LanguageManager.Language = "it" Then
            main_form.OpenAddress("http://apps.brightway-studio.example/7gif/it/donations.htm")
        Else
            main_form.OpenAddress("http://apps.brightway-studio.example/7gif/en/donations.htm")
        End If
    End Sub
    ''' <summary>
    ''' The choice depends on LanguageManager.Language at the moment of the click, not on when the
    ''' dialog was loaded.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        If LanguageManager.Language = "it" Then
            main_form.OpenAddress("http://apps.brightway-studio.example/7gif/it/log.html")
        Else
            main_form.OpenAddress("http://apps.brightway-studio.example/7gif/en/log.html")
        End If
    End Sub
    ''' <summary>
    ''' This handler follows the same pattern as the other links. Only the page name changes and the
    ''' language folder stays the same.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        If LanguageManager.Language = "it" Then
            main_form.OpenAddress("http://apps.brightway-studio.example/7gif/it/shortcuts.html")
        Else
            main_form.OpenAddress("http://apps.brightway-studio.example/7gif/en/shortcuts.html")
        End If
    End Sub
End Class
End Namespace
