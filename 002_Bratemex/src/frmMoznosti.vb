Imports System.IO

''' <summary>
''' Možnosti a registrace: jazyk (cs-CZ, en-US), pracovní složka, e-mail a registrační heslo.
''' Vrací OK jen s platnou pracovní složkou (založí ji, když chybí) a s heslem, které odpovídá
''' e-mailu; bez hesla jen ve zkušební době.
''' </summary>
Public Class frmMoznosti

    ' Stejný název produktu, s jakým heslo ověřuje MDIParent1.New.
    Private Const Produkt As String = "KIReal"
    Private ReadOnly Kultury As String() = {"cs-CZ", "en-US"}

    Public Sub New(ByVal owner As Form)
        InitializeComponent()
        Me.Owner = owner
    End Sub

    ''' <summary>
    ''' Zkušební měsíc od instalace uplynul. Datum starší pěti let MDIParent1.New nastavuje na dnešek
    ''' (začíná zkušební doba), proto se tu nepočítá.
    ''' </summary>
    Private ReadOnly Property ZkusebniDobaUplynula As Boolean
        Get
            Dim d As Date = My.Settings.DateOfInstalation
            Return d >= Today.AddYears(-5) AndAlso d.AddMonths(1) < Today
        End Get
    End Property

    Private Sub frmMoznosti_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        cbMoznostiJazyk.SelectedIndex = Math.Max(0, Array.IndexOf(Kultury, My.Settings.CultureInfo))
        txtMoznostiAdresar.Text = My.Settings.WorkingDir
        txtMoznostiEmail.Text = My.Settings.Emajl
        txtMoznostiHeslo.Text = My.Settings.Heslo
    End Sub

    Private Sub btnMoznostiAdresar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMoznostiAdresar.Click
        Using dlg As New FolderBrowserDialog
            dlg.SelectedPath = txtMoznostiAdresar.Text
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtMoznostiAdresar.Text = dlg.SelectedPath
        End Using
    End Sub

    Private Sub btnMoznostiOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMoznostiOK.Click
        Dim adresar As String = txtMoznostiAdresar.Text.Trim()
        Dim email As String = txtMoznostiEmail.Text.Trim()
        Dim heslo As String = txtMoznostiHeslo.Text.Trim()

        Try
            If adresar = "" Then Throw New ArgumentException(adresar)
            Directory.CreateDirectory(adresar)
        Catch ex As Exception
            Services.mboxEx(My.Resources.str_Adresar_pro_ukladani_neni_platny)
            txtMoznostiAdresar.Select()
            Exit Sub
        End Try

        ' Zadané heslo se vždy ověří; po zkušební době je povinné.
        If heslo <> "" OrElse ZkusebniDobaUplynula Then
            If email = "" Then
                Services.mboxEx(My.Resources.str_Chyba_nebyla_zadana_adresa_pro)
                txtMoznostiEmail.Select()
                Exit Sub
            End If
            If heslo <> New Password.Generator().Heslo(email, Produkt) Then
                Services.mboxEx(My.Resources.str_Zadali_jste_spatne_prihlasovaci)
                txtMoznostiHeslo.Select()
                Exit Sub
            End If
        End If

        Dim kultura As String = Kultury(Math.Max(0, cbMoznostiJazyk.SelectedIndex))
        Dim zmenaJazyka As Boolean = My.Settings.CultureInfo <> "" AndAlso kultura <> My.Settings.CultureInfo
        My.Settings.CultureInfo = kultura
        My.Settings.WorkingDir = adresar
        My.Settings.Emajl = email
        My.Settings.Heslo = heslo
        My.Settings.Save()
        If zmenaJazyka Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(kultura)
            Services.mbox(My.Resources.str_PoZmeneJazyka)
        End If

        Me.DialogResult = DialogResult.OK
    End Sub

End Class
