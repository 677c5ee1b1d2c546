Imports System.Threading
Imports System.Net
Imports System.Net.Mail
Imports System.IO
Imports System.Globalization


Public Class Upgrader

    ''' <summary>
    ''' Settings is late-bound, so each member used below (cultureInfo, SetupUri, applicationUri,
    ''' ChangelogUri, Emajl, LogFilePath) is looked up by name only when the line runs.
    ''' </summary>
    Private Settings As Object
    Sub New(ByRef _Settings As Object)
        Settings = _Settings
    End Sub


    Friend WithEvents m_CheckForUpgradesThread As Thread
    ''' <summary>
    ''' Runs CheckForUpgrades on a new lowest-priority thread; its returned message is discarded
    ''' there, so the outcome shows only through the balloon and the upgradeEXEIsReady and
    ''' PendingUpgrade fields.
    ''' </summary>
    Public Sub CheckUpgradeAsync()
        m_CheckForUpgradesThread = New Thread(AddressOf CheckForUpgrades)
        m_CheckForUpgradesThread.Priority = ThreadPriority.Lowest
        m_CheckForUpgradesThread.Name = "CheckForUpgradesThread"
        Dim cultureInfo As String
        cultureInfo = Settings.cultureInfo
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(cultureInfo)
        m_CheckForUpgradesThread.Start()
    End Sub

    Private m_UploadsThread As Thread
    Friend WithEvents NotifyIcon1 As New NotifyIcon
    ''' <summary>
    ''' Set by CheckForUpgrades to whether the setup file was downloaded; PendingUpgrade then holds
    ''' that file's full path.
    ''' </summary>
    Public upgradeEXEIsReady As Boolean
    Public PendingUpgrade As String
    Public Function Uploads()
    End Function

    Public attachments As New Collection

    ''' <summary>
    ''' Returns a message from the resources and, when the installed program is stale, also shows it
    ''' in a tray balloon; bAtErrorShowAppUri opens applicationUri only when the check itself fails.
    ''' </summary>
    Public Function CheckForUpgrades(Optional ByVal bAtErrorShowAppUri As Boolean = False) As String
        Dim cultureInfo As String
        cultureInfo = Settings.cultureInfo
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(cultureInfo)
        Dim re As String = ""
        Try
            Dim req As WebRequest = WebRequest.
              Create(New Uri(Settings.SetupUri))
            Dim resp As WebResponse = req.GetResponse()
            ' A response without Last-Modified makes Parse throw, which lands in the general Catch
            ' and yields the cannot-determine message.
            Dim dateLast As Date = Date.Parse(resp.Headers("Last-Modified"), Globalization.CultureInfo.InvariantCulture)
            resp.Close()
            ' The executable counts as outdated only if written more than 7 days before the server
            ' copy: server modified on day 10 gives a threshold of day 3, so an executable from
            ' day 2 triggers the upgrade path while one from day 4 does not.
            If File.GetLastWriteTime(Application.ExecutablePath).CompareTo(dateLast.AddDays(-7)) < 0 Then
                Try
                    ' Errors are not reported here; a failed download instead opens SetupUri
                    ' through the shell so the user can fetch it.
                    upgradeEXEIsReady = DownloadFile(Settings.SetupUri, Application.LocalUserAppDataPath & "/" & Application.ProductName & "Setup.exe", False)
                    If upgradeEXEIsReady = True Then
                        PendingUpgrade = Application.LocalUserAppDataPath & "/" & Application.ProductName & "Setup.exe"
                        re = My.Resources.str_dispozici_je_nova_verze_Aktualizace
                    Else
                        Diagnostics.Process.Start(Settings.setupUri)
                        re = My.Resources.str_Pouzivate_zastaralou_verzi_programu & vbNewLine & My.Resources.str_zete_jej_stahnout_instalovat
                    End If
                Catch ex As Exception
                    ' Launching the URI is wrapped separately so its failure still leaves the
                    ' outdated-version message in re.
                    Try
                        Diagnostics.Process.Start(Settings.setupUri)
                    Catch ex2 As Exception
                    End Try
                    re = My.Resources.str_Pouzivate_zastaralou_verzi_programu & vbNewLine & My.Resources.str_zete_jej_stahnout_instalovat
                End Try
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                Try
                    ' The icon file is read from disk under the startup path; if it is missing,
                    ' the balloon is not shown and the error goes to gShowError.
                    NotifyIcon1.Icon = New Drawing.Icon(Application.StartupPath & "/Resources/KI Real 3D.ico")
                    NotifyIcon1.Visible = True
                    NotifyIcon1.ShowBalloonTip(30000, Application.CompanyName & " " & Application.ProductName, re, ToolTipIcon.Info)
                Catch ex As Exception
                    gShowError(ex, "reply", Settings.Emajl, "", False)
                End Try
            Else
                re = My.Resources.str_Pouzivate_nejnovejsi_verzi_programu
            End If
        Catch err As WebException
            ' Network failures print their status but give the same message as any other error.
            Console.WriteLine(vbLf & vbCr & "The Reason for failure is : {0}", err.Status)
            re = My.Resources.str_Litujeme_ale_nedokazeme_zjistit_zda & vbNewLine & My.Resources.str_Aktualnost_overte_na_domovske
            If bAtErrorShowAppUri = True Then Diagnostics.Process.Start(Settings.applicationUri)
        Catch ex As Exception
            re = My.Resources.str_Litujeme_ale_nedokazeme_zjistit_zda & vbNewLine & My.Resources.str_Aktualnost_overte_na_domovske
            If bAtErrorShowAppUri = True Then Diagnostics.Process.Start(Settings.applicationUri)
        End Try
        Return re
    End Function

    ''' <summary>
    ''' Downloads url to path; returns whether the file arrived. After an error a partial file is
    ''' deleted; with bShowError the error is also logged and reported.
    ''' </summary>
    Public Function DownloadFile(ByVal url As String, ByVal path As String, ByVal bShowError As Boolean) As Boolean
        Try
            ' The target folder is created first; CreateDirectory does nothing if it already
            ' exists.
            Directory.CreateDirectory(System.IO.Path.GetDirectoryName(path))
            Using client As New WebClient
                client.DownloadFile(New Uri(url), path)
                ' Mono's WebClient ends a broken-off download without an error; the length the server gave tells.
                Dim length As String = client.ResponseHeaders("Content-Length")
                If length IsNot Nothing AndAlso New FileInfo(path).Length <> CLng(length) Then Throw New IOException("Incomplete download: " & url)
            End Using
            ' A file that exists but is empty also counts as a failed download.
            Return File.Exists(path) AndAlso New FileInfo(path).Length > 0
        Catch ex As Exception
            ' Deletion has its own Try so a locked partial file cannot stop the False result.
            Try
                If File.Exists(path) Then File.Delete(path)
            Catch
            End Try
            If bShowError Then gShowError(ex, Settings.LogFilePath, Settings.Emajl, "DownloadFile", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closing the balloon hides and disposes the tray icon, so it does not stay in the
    ''' notification area.
    ''' </summary>
    Private Sub NotifyIcon1_BalloonTipClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.BalloonTipClosed
        NotifyIcon1.Visible = False
        NotifyIcon1.Dispose()
    End Sub

    ''' <summary>
    ''' Clicking either the icon or the balloon opens ChangelogUri.
    ''' </summary>
    Private Sub NotifyIcon1_Click(ByVal sender As Object, ByVal e As Object) Handles NotifyIcon1.Click, NotifyIcon1.BalloonTipClicked
        Process.Start(Settings.ChangelogUri)
    End Sub
End Class
