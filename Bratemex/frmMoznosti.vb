Imports System.IO

''' <summary>
''' Options and registration: language (cs-CZ, en-US), working folder, e-mail and registration
''' password. Returns OK only with a valid working folder (created when missing) and a password
''' that matches the e-mail; without a password only during the trial.
''' </summary>
Public Class frmMoznosti

    ' The same product name MDIParent1.New checks the password with.
    Private Const Produkt As String = "KIReal"
    Private ReadOnly Kultury As String() = {"cs-CZ", "en-US"}

    Public Sub New(ByVal owner As Form)
        InitializeComponent()
        Me.Owner = owner
    End Sub

    ''' <summary>
    ''' The trial month since installation is over. A date older than five years is reset to today
    ''' by MDIParent1.New (the trial starts again), so it does not count here.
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
            Directory.CreateDirectory(adresar)
        Catch ex As Exception
            Services.mboxEx(My.Resources.str_Adresar_pro_ukladani_neni_platny)
            txtMoznostiAdresar.Select()
            Exit Sub
        End Try

        ' A password given is always checked; after the trial it is required.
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
