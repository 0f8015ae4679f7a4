''' <summary>
''' A help dialog that shows the running application's version on load, closes with an OK or Cancel
''' result for its caller, and has five link labels that each mark themselves visited and then open
''' a web page.
''' </summary>
Public Class Help


    Private Sub Help_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = "App Version: " & My.Application.Info.Version.ToString
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult before Close lets a caller of ShowDialog read OK once the form
        ' closes; the Cancel button does the same with Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub linkMELMEVEX_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkMELMEVEX.LinkClicked
        ' The link is marked visited first, so it stays marked even if the launch below throws.
        linkMELMEVEX.LinkVisited = True
        ' Opens the URL in the user's default browser.
        System.Diagnostics.Process.Start("http://www.contoso-engineering.example")
    End Sub

    Private Sub linkExchange_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkExchange.LinkClicked
        linkExchange.LinkVisited = True
        System.Diagnostics.Process.Start("http://apps.exchange.autodesk.com/CIV3D/list/search?facet=author/Contoso+Engineering%2c+LLC")
    End Sub

    Private Sub linkFacebook_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkFacebook.LinkClicked
        ' Each handler marks only its own label, so visited state is kept per link.
        linkFacebook.LinkVisited = True
        System.Diagnostics.Process.Start("https://www.facebook.com/ContosoEngineering?ref=hl")
    End Sub

    Private Sub linkLinkedIn_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLinkedIn.LinkClicked
        linkLinkedIn.LinkVisited = True
        System.Diagnostics.Process.Start("http://www.linkedin.com/company/contoso-engineering?trk=tyah")
    End Sub

    Private Sub linkYouTube_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkYouTube.LinkClicked
        linkYouTube.LinkVisited = True
        System.Diagnostics.Process.Start("http://www.youtube.com/user/contosoengineering?feature=mhee")
    End Sub

End Class
