''' <summary>
''' Contacts of the maker: home page and e-mail addresses; clicking a link opens it.
''' </summary>
Public Class frmKontakty

    Private Sub frmKontakty_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lblKontaktyFirma.Text = Application.CompanyName
        NastavOdkaz(llKontaktyWeb, My.Resources.str_http_www_lannevel_cz)
        NastavOdkaz(llKontaktyMail1, My.Resources.str_mailto_jiri_novak_lannevel_com)
        NastavOdkaz(llKontaktyMail2, My.Resources.str_mailto_petra_dvorakova)
    End Sub

    ''' <summary>The link opens the address in Tag and shows it without the mailto: prefix.</summary>
    Private Sub NastavOdkaz(ByVal odkaz As LinkLabel, ByVal adresa As String)
        odkaz.Tag = adresa
        odkaz.Text = If(adresa, "").Replace("mailto:", "")
    End Sub

    Private Sub Odkaz_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles llKontaktyWeb.LinkClicked, llKontaktyMail1.LinkClicked, llKontaktyMail2.LinkClicked
        Try
            Process.Start(CStr(CType(sender, LinkLabel).Tag))
        Catch ex As Exception
            Services.mbox(My.Resources.str_Pro_tuto_lokalizaci_neexistuji)
        End Try
    End Sub

    Private Sub btnKontaktyZavrit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnKontaktyZavrit.Click
        Me.Close()
    End Sub

End Class
