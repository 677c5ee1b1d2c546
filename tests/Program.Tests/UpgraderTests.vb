' Tests of the update check (Upgrader.CheckForUpgrades) against an HTTP server that each test starts
' on 127.0.0.1 and stops. My.Settings("SetupUri") points at it and the user's application data folder
' (where the setup is downloaded) lies in a temp folder (XDG_DATA_HOME); both, and the thread's
' cultures that the check sets, are restored afterwards.
Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Bratemex
Imports Xunit

<Collection("Program settings and message boxes")>
Public Class UpgraderTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "BratemexUp" & Guid.NewGuid().ToString("N"))
    Private ReadOnly savedUri As Object = Bratemex.My.Settings("SetupUri")
    Private ReadOnly savedCultureSetting As Object = Bratemex.My.Settings("CultureInfo")
    Private ReadOnly savedXdg As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
    Private ReadOnly savedCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private ReadOnly savedUICulture As CultureInfo = Thread.CurrentThread.CurrentUICulture
    Private ReadOnly setup As Byte() = {77, 90, 1, 2, 3}
    Private listener As HttpListener
    Private upgrader As Upgrader

    Public Sub New()
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", folder)
        Bratemex.My.Settings("CultureInfo") = "cs-CZ"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If upgrader IsNot Nothing Then upgrader.NotifyIcon1.Dispose()
        If listener IsNot Nothing Then listener.Close()
        Bratemex.My.Settings("SetupUri") = savedUri
        Bratemex.My.Settings("CultureInfo") = savedCultureSetting
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", savedXdg)
        Thread.CurrentThread.CurrentCulture = savedCulture
        Thread.CurrentThread.CurrentUICulture = savedUICulture
        Directory.Delete(folder, True)
    End Sub

    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    ''' <summary>
    ''' Serves the setup file with the given Last-Modified until the test ends; returns its URL.
    ''' With cutOff the connection breaks after the first bytes of the file.
    ''' </summary>
    Private Function Serve(lastModified As Date, Optional cutOff As Boolean = False) As String
        Dim url = "http://127.0.0.1:" & FreePort() & "/Real-Setup.exe"
        listener = New HttpListener
        listener.Prefixes.Add(url.Substring(0, url.LastIndexOf("/"c) + 1))
        listener.Start()
        Dim l = listener
        Dim t As New Thread(
            Sub()
                Try
                    Do
                        Dim c = l.GetContext()
                        c.Response.AddHeader("Last-Modified", lastModified.ToUniversalTime().ToString("R"))
                        c.Response.ContentLength64 = If(cutOff, 1000, setup.Length)
                        c.Response.OutputStream.Write(setup, 0, setup.Length)
                        If cutOff Then c.Response.Abort() Else c.Response.Close()
                    Loop
                Catch ex As Exception
                    ' the listener was closed
                End Try
            End Sub) With {.IsBackground = True}
        t.Start()
        Return url
    End Function

    Private Function Check(uri As String) As String
        Bratemex.My.Settings("SetupUri") = uri
        upgrader = New Upgrader(Bratemex.My.Settings)
        Return upgrader.CheckForUpgrades()
    End Function

    Private Shared ReadOnly Property ProgramTime As Date
        Get
            Return File.GetLastWriteTime(Application.ExecutablePath)
        End Get
    End Property

    ' ---------- the job ----------

    ''' <summary>
    ''' A setup more than 7 days newer than the program is downloaded into the user's application
    ''' data folder, left for MDIParent1 to run, and announced. (Under the test host the notice's icon,
    ''' Resources/KI Real 3D.ico beside the running executable, is missing: the error box the check
    ''' then shows is closed.)
    ''' </summary>
    <Fact>
    Public Sub CheckForUpgrades_DownloadsANewerSetup()
        Dim re As String
        Using New MessageBoxCloser
            re = Check(Serve(ProgramTime.AddDays(8)))
        End Using
        Assert.Equal(Bratemex.My.Resources.Resources.str_dispozici_je_nova_verze_Aktualizace, re)
        Assert.True(upgrader.upgradeEXEIsReady)
        Assert.StartsWith(Path.Combine(folder, ""), upgrader.PendingUpgrade)
        Assert.EndsWith("Setup.exe", upgrader.PendingUpgrade)
        Assert.Equal(setup, File.ReadAllBytes(upgrader.PendingUpgrade))
    End Sub

    ' ---------- the rules and error paths it rests on ----------

    ''' <summary>
    ''' A setup less than 7 days newer than the program counts as the same version: nothing is
    ''' downloaded. The server's date is read whatever the user's culture (the program runs in cs-CZ).
    ''' </summary>
    <Fact>
    Public Sub CheckForUpgrades_SetupWithin7Days_IsTheLatest_InACzechCulture()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("cs-CZ")
        Dim re = Check(Serve(ProgramTime.AddDays(6)))
        Assert.Equal(Bratemex.My.Resources.Resources.str_Pouzivate_nejnovejsi_verzi_programu, re)
        Assert.Null(upgrader.PendingUpgrade)
    End Sub

    ''' <summary>No server answering: the user is told the check could not find out.</summary>
    <Fact>
    Public Sub CheckForUpgrades_UnreachableServer_CannotFindOut()
        Dim re = Check("http://127.0.0.1:" & FreePort() & "/Real-Setup.exe")
        Assert.Equal(Bratemex.My.Resources.Resources.str_Litujeme_ale_nedokazeme_zjistit_zda & vbNewLine & Bratemex.My.Resources.Resources.str_Aktualnost_overte_na_domovske, re)
        Assert.Null(upgrader.PendingUpgrade)
    End Sub

    ''' <summary>A download broken off leaves no partial setup for MDIParent1 to run.</summary>
    <Fact>
    Public Sub DownloadFile_BrokenOff_LeavesNoFile()
        Dim url = Serve(ProgramTime.AddDays(8), cutOff:=True)
        Dim path = IO.Path.Combine(folder, "Setup.exe")
        upgrader = New Upgrader(Bratemex.My.Settings)
        Assert.False(upgrader.DownloadFile(url, path, False))
        Assert.False(File.Exists(path))
    End Sub
End Class
