' The main MDI window of the program: it opens one frmInput window per task, keeps one shared
' frmDatabaze window beside them, and remembers the open tasks between sessions. The constructor
' runs before InitializeComponent. It restores older user settings, picks the UI culture, sets the
' working folder and log path, starts an update check, checks the licence and points the
' connection strings at culture-specific databases. Load then attaches the database window, loads
' the recent-file menu and reopens the tasks listed in the ini file through OpenFile and ShowFrm.
' UlozitVse saves every child and rewrites that ini file; closing the window, database import and
' database export all call it first.
Imports System.Runtime.InteropServices
Imports System.Globalization
Imports System.Configuration
Imports System.IO
Imports Bratemex.Blocks3D
Imports System.Threading
Imports Bratemex.Constants
Imports System.Text
Imports Bratemex.MyControls
Imports Bratemex.Services
Public Class MDIParent1

#Region "Zastineni Property objektu Pro databazi"
    ''' <summary>
    ''' The one database window for the whole program. New creates it, Load makes it an MDI child,
    ''' and the loops over MdiChildren handle it apart from the task windows, because it is not a
    ''' frmInput.
    ''' </summary>
    Public Shared Databaze As frmDatabaze
#End Region

#Region " Property objektu Pro Xml RZoom.cfg"
    Dim blb As Object = New OutputWindow
#End Region


    '--- info from outside ------


    Public Enum enZadanaVelicina
        Tok
        Tse
        Rozmery
        Nic
    End Enum

    Public Enum enUlozeniPotrubi
        uvnitr_budovy
        v_kanale
        venkovni_vedeni
        pevne_potrubi_v_zemi
        pruzne_potrubi_a_potrubi_zdvojene_v_zemi
        Nic
    End Enum
    Public Enum enTvar
        horizontalni_valec
        vertikalni_valec
        horizontalni_hranol
        vertikalni_hranol
        horizontalni_stena_tok_vzhuru
        horizontalni_stena_tok_dolu
        vertikalni_stena
        koule
        Nic
    End Enum

    Public Enum enZadani
        Tok
        Tse
        Rozmery
        Rhse
        Umax
        U
        Rhsi
        Nic
    End Enum

    Public Enum enPlyny
        kapalina
        vzduch
        sucha_para
        Nic
    End Enum
    Public Enum enProudeni
        Prirozene
        Nucene
        Nic
    End Enum

    Public Enum lang
        cs
        en
    End Enum

    ''' <summary>
    ''' This is the same extension the Open and Save As dialog filters spell out as literal text.
    ''' </summary>
    Public Const FileExtension As String = ".real"
   '
    Private UpgradeVersion As Version
    ''' <summary>
    ''' Field initializers run before the constructor body, so these three fields are ready when New
    ''' and UpgradeSettings read them. userConfig.Exists tells New whether a user.config file exists
    ''' yet at the current settings path.
    ''' </summary>
    Dim UserConfiguration As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.PerUserRoamingAndLocal)
    Dim userConfig As New FileInfo(UserConfiguration.FilePath)
    ''' <summary>
    ''' The folder that holds user.config; New also puts the log file here.
    ''' </summary>
    Friend UserConfigDirectory As DirectoryInfo = userConfig.Directory
    ''' <summary>
    ''' The ini file in the working folder that lists the tasks open at exit. UlozitVse writes it
    ''' and Load reads it back.
    ''' </summary>
    Friend iniFilePath As String
    Dim upgrade As Upgrader
    ''' <summary>
    ''' Declared WithEvents so that MruFileClicked and MruError receive its events. Load creates it,
    ''' and UlozitVse and OpenFile call it.
    ''' </summary>
    Public WithEvents mruList As Bratemex.MyControls.MRUMenu

    ''' <summary>
    ''' New sets this to True while today is still within one month of the stored installation date.
    ''' </summary>
    Public bIsEvaluationVersion As Boolean

    ''' <summary>
    ''' Counts child windows, the database window included, which Load counts first. ShowFrm
    ''' increments it and gives each task the value it had before, so after Load the first task gets
    ''' ChildNumber 1.
    ''' </summary>
    Private m_ChildFormNumber As Integer
    ''' <summary>
    ''' A database file named by UI culture beside the executable, for example Real.cs-CZ.mdb. New
    ''' builds it, and import and export copy this file.
    ''' </summary>
    Dim UserDatabasePath As String

    Dim upgradeFileName As String

    ' Logotype
    Public Shared Oranzova As Color = Color.FromArgb(237, 128, 0)
    Public Shared Zelena As Color = Color.FromArgb(60, 138, 46)
    Public Shared Modra As Color = Color.FromArgb(0, 166, 235)
    ''' <summary>
    ''' Seda is also the background that pbSten_MouseLeave gives back to the start-page pictures.
    ''' </summary>
    Public Shared Seda As Color = Color.FromArgb(134, 145, 151)


#Region "Zobrazeni editoru"
    ''' <summary>
    ''' Each start-page handler for a construction type makes a new task window, selects its
    ''' construction type and shows it through ShowFrm with an empty name, so the window opens
    ''' without a task file behind it.
    ''' </summary>
    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs) Handles mnuStrechaSikma.Click, mnuSikmaStrecha.Click, btnStrecha_sikma.Click, pbStrechaSikma.Click
        Dim ChildForm As New frmInput(Me)

        ChildForm.OutputWindow1.MouseModeOrViewModeChanged()
        ' The combo is keyed by the enum member's name, so ToString on the enum value finds the
        ' matching item.
        ChildForm.cbTypKonstrukce.SelectedItem = ChildForm.cbTypKonstrukce.Key(enTypKonstrukce.tilted_roof.ToString)
        ShowFrm("", ChildForm)
    End Sub

    Private Sub tsbtnCDuct_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuStena.Click, mnuWall.Click, btnStena.Click, pbStena.Click
        Dim ChildForm As New frmInput(Me)
        ChildForm.OutputWindow1.MouseModeOrViewModeChanged()
        ChildForm.cbTypKonstrukce.SelectedItem = ChildForm.cbTypKonstrukce.Key(enTypKonstrukce.wall.ToString)
        ShowFrm("", ChildForm)
    End Sub

    Private Sub pbRoof_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRoof1.Click, mnuRoof.Click, btnStrechaVodor.Click, pbStrecha_vodorovna.Click
        Dim ChildForm As New frmInput(Me)
        ChildForm.OutputWindow1.MouseModeOrViewModeChanged()
        ChildForm.cbTypKonstrukce.SelectedItem = ChildForm.cbTypKonstrukce.Key(enTypKonstrukce.roof.ToString)
        ShowFrm("", ChildForm)
    End Sub

    Private Sub pbFloor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPodlaha1.Click, mnuPodlaha.Click, btnPodlaha.Click, pbPodlaha.Click
        Dim ChildForm As New frmInput(Me)
        ChildForm.OutputWindow1.MouseModeOrViewModeChanged()
        ChildForm.cbTypKonstrukce.SelectedItem = ChildForm.cbTypKonstrukce.Key(enTypKonstrukce.floor.ToString)
        ShowFrm("", ChildForm)
    End Sub

    Private Sub pb3DEditor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu3DEditor.Click, mnu3DKce.Click, pb3DEditor.Click, btn3DEditor.Click
        Dim ChildForm As New frmInput(Me)

        ' The type is set first, so the view reset and ReNew that follow already see the free 3D
        ' construction.
        ChildForm.OutputWindow1.MeshBlock1.typKce = enTypKonstrukce.free_3D
        ChildForm.OutputWindow1.MouseModeOrViewModeChanged()
        ChildForm.OutputWindow1.ReNew(enViewMode.konstrukce)
        ChildForm.OutputWindow1.Show()
        ChildForm.OutputWindow1.Activate()
        ChildForm.btnZobrazitWPFWindow.Text = My.Resources.str_Zobrazit_editor
        ' The starting model "new" ships beside the program.
        ShowFrm(Application.StartupPath & "\new", ChildForm)
        ' The template's path is cleared once it has loaded. UlozitVse then leaves this task out
        ' of the ini file, and UlohaIsOpen can't match it to the template.
        ChildForm.OutputWindow1.MeshBlock1.UlohaFullPath = ""
    End Sub


    ''' <summary>
    ''' Every new or opened task passes through here. It shows the database window, numbers the
    ''' child, hides the start page, shows the form and only then loads the task. A load error is
    ''' reported, but the empty window stays open.
    ''' </summary>
    Private Sub ShowFrm(ByVal UlohaName As String, ByVal ChildForm As frmInput)
        Databaze.Show()
        m_ChildFormNumber += 1
        ChildForm.Text = UlohaName
        ' After the increment above, this is the counter's value before the call. The database
        ' window already took number 0.
        ChildForm.ChildNumber = m_ChildFormNumber - 1

        MyCtrlShowHide(False)
        ChildForm.Show()
        Try
            ChildForm.OtevřítUlohu(UlohaName)

        Catch ex As Exception
            mboxErr(My.Resources.str_Ulohu_nelze_nacist & ex.Message)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Only the chosen path comes from the dialog; the OpenFile overload that takes a path does the
    ''' opening.
    ''' </summary>
    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOpen.Click, btnOpen.Click
        Dim OpenFileDialog As New OpenFileDialog

        OpenFileDialog.InitialDirectory = My.Settings.WorkingDir
        OpenFileDialog.Filter = My.Resources.str_soubory_Real & " (*.real)|*.real|" & My.Resources.str_vsechny_soubory & " (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1

        If OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
            OpenFile(OpenFileDialog.FileName)
        End If
    End Sub


    ''' <summary>
    ''' A path that does not exist is ignored without a message. This also covers the empty strings
    ''' Load passes when the ini file has no entry. An existing file is recorded in the recent list
    ''' before its window opens.
    ''' </summary>
    Public Sub OpenFile(ByVal UlohaName As String)
        If System.IO.File.Exists(UlohaName) Then
            mruList.AddItem(UlohaName)
            Dim ChildForm As Object = New Object()
            ChildForm = New frmInput(Me)
            ShowFrm(UlohaName, ChildForm)

        End If

    End Sub

    ''' <summary>
    ''' Shows the start page again only while the database window is hidden. With the database
    ''' window as caller, two or more MDI children keep the start page hidden. With any other
    ''' caller, it takes more than two children, so the start page still appears with exactly two.
    ''' </summary>
    Sub ShowPictures(ByVal frm As Form)
        If Databaze.Visible = True Then Exit Sub
        If TypeOf (frm) Is frmDatabaze Then
            If Not Databaze.Visible And Me.MdiChildren.Count >= 2 Then Exit Sub
        ElseIf Not Databaze.Visible And Me.MdiChildren.Count > 2 Then
            Exit Sub
        End If

        MyCtrlShowHide(True)

    End Sub

    ''' <summary>
    ''' The start page is these controls. ShowFrm hides them all when a task opens, and ShowPictures
    ''' shows them again.
    ''' </summary>
    Private Sub MyCtrlShowHide(ByVal bvisible As Boolean)
        PictureBox1.Visible = bvisible
        PictureBox2.Visible = bvisible
        PictureBox3.Visible = bvisible
        pbStrechaSikma.Visible = bvisible
        pbStena.Visible = bvisible
        pbStrecha_vodorovna.Visible = bvisible
        pbPodlaha.Visible = bvisible
        pb3DEditor.Visible = bvisible
        lblVyber.Visible = bvisible
        lblPotrubi.Visible = bvisible
        lblCDuct.Visible = bvisible
        lblRDuct.Visible = bvisible
        lblBCyl.Visible = bvisible
        lbl3DEditor.Visible = bvisible
    End Sub

#Region "Ulozeni do jine ulohy"
    ''' <summary>
    ''' The task's path is switched to the chosen name before Save, so the task is written there. On
    ''' success the name goes into the recent list, the window closes, and both the old path and the
    ''' new one are reopened as separate windows. OpenFile skips the old path if no such file
    ''' exists. A False from Save and any exception lead to the same failure message.
    ''' </summary>
    Public Sub SaveAs(ByVal frm As frmInput)
        Dim SaveFileDialog As New SaveFileDialog
        Dim ulohaFullPath As String

        ' The old path is taken before it is overwritten below, so that it can be reopened after
        ' the save.
        ulohaFullPath = frm.OutputWindow1.MeshBlock1.UlohaFullPath
        SaveFileDialog.InitialDirectory = My.Settings.WorkingDir
        SaveFileDialog.AddExtension = True
        SaveFileDialog.Filter = My.Resources.str_soubory_Real & " (*.real)|*.real|" & My.Resources.str_vsechny_soubory & " (*.*)|*.*"

        If SaveFileDialog.ShowDialog(Me) = DialogResult.OK Then

            Try

                frm.OutputWindow1.MeshBlock1.UlohaFullPath = SaveFileDialog.FileName
                ' The task window's Save also stores the climate definitions and the period.
                If Not frm.Save(True) Then Throw New IOException(SaveFileDialog.FileName)
                mruList.AddItem(SaveFileDialog.FileName)
                frm.Close()
                OpenFile(ulohaFullPath)
                OpenFile(SaveFileDialog.FileName)
            Catch ex As Exception
                mboxEx(My.Resources.str_Ulozeni_se_nezdarilo)
            End Try
        End If
    End Sub
#End Region

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CutToolStripMenuItem.Click
        'Use My.Computer.Clipboard to insert the selected text or images into the clipboard
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyToolStripMenuItem.Click
        'Use My.Computer.Clipboard to insert the selected text or images into the clipboard
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PasteToolStripMenuItem.Click
        'Use My.Computer.Clipboard.GetText() or My.Computer.Clipboard.GetData to retrieve information from the clipboard.
    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBarToolStripMenuItem.Click
        ToolStrip.Visible = ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            If Not ChildForm Is Databaze Then ChildForm.Close()
        Next
        ShowPictures(Me)
    End Sub


    ''' <summary>
    ''' Settings, culture and connection strings are all set before InitializeComponent, so the
    ''' designer code loads its resources in the chosen language and the database window gets the
    ''' rewritten connection strings.
    ''' </summary>
    Public Sub New()
        Dim appDataPath As String
        Dim generator As Password.Generator
        Dim heslo As String

        ' An Upgrader exists even without a network, because FormClosing reads
        ' upgrade.PendingUpgrade.
        upgrade = New Upgrader(My.Settings)
        ' On a start with no user.config at the current path, the newest earlier user.config is
        ' copied in, so the settings carry over.
        If Not userConfig.Exists Then UpgradeSettings()

        ' On the first run the culture is chosen from the system UI culture. en-US and cs-CZ are
        ' kept, sk-SK and the neutral cs become cs-CZ, and anything else, for example de-DE,
        ' becomes en-US. The choice is saved, so later starts take the Else branch.
        If My.Settings.CultureInfo = "" Then
            Select Case System.Threading.Thread.CurrentThread.CurrentUICulture.Name
                Case "en-US", "cs-CZ"
                    My.Settings.CultureInfo = System.Threading.Thread.CurrentThread.CurrentUICulture.Name
                Case "sk-SK", "cs"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("cs-CZ")
                    My.Settings.CultureInfo = "cs-CZ"
                Case Else
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
                    My.Settings.CultureInfo = "en-US"
            End Select
            My.Settings.Save()
        Else
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CultureInfo)
        End If

        Services.dateOfchangeOfMinorVersion = CDate("2.1.2020")
        Services.MajorVersion = 2020
        Services.MinorVersion = 0
        Text = Application.CompanyName & "  " & Application.ProductName & "  " & Services.Version.ToString()

        ' The default working folder is the user's Documents folder, then the company name, then
        ' the product name.
        If My.Settings.WorkingDir = "" Then My.Settings.WorkingDir = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\" & Application.CompanyName & "\" & Application.ProductName
        appDataPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        iniFilePath = My.Settings.WorkingDir & "\" & Application.ProductName & ".ini"
        ' The log file sits beside user.config.
        My.Settings.LogFilePath = UserConfigDirectory.FullName & "\" & Application.ProductName & ".log.txt"

        Dim frmNastaveni As frmMoznosti
        ' Without an existing working folder the options dialog opens again and again until the
        ' user closes it with OK.
        If Not System.IO.Directory.Exists(My.Settings.WorkingDir) Then
            frmNastaveni = New frmMoznosti(Me)
            Do
            Loop Until frmNastaveni.ShowDialog() = DialogResult.OK
        End If

        ' The update check is started asynchronously, and only when a network is available.
        If My.Computer.Network.IsAvailable Then
            upgrade = New Upgrader(My.Settings)
            upgrade.CheckUpgradeAsync()
        End If

        ' The expected licence value is generated from the registered e-mail and compared with the
        ' stored Heslo. An installation date more than five years back, such as an unset minimum
        ' date, is replaced by today, which starts a new evaluation month. Example: installed 20
        ' days ago, the date plus one month is still after today, so this is the evaluation
        ' version. Once that month has passed, a mismatch makes the options dialog repeat until
        ' OK.
        generator = New Password.Generator
        heslo = generator.Heslo(My.Settings.Emajl, "KIReal")
        If My.Settings.DateOfInstalation < Today.AddYears(-5) Then My.Settings.DateOfInstalation = Today
        If My.Settings.DateOfInstalation.AddMonths(1) < Today Then
            bIsEvaluationVersion = False
            If heslo <> My.Settings.Heslo Then
                Dim frmHeslo As New frmMoznosti(Me)
                Do
                Loop Until frmHeslo.ShowDialog() = DialogResult.OK
            End If
        Else
            bIsEvaluationVersion = True
        End If

        ' The database window is created here, before InitializeComponent. The Replace changes the
        ' connection string only if it contains the exact token |DataDirectory|\Real.mdb.
        Databaze = New frmDatabaze
        UserDatabasePath = Application.StartupPath & "\Real." & System.Threading.Thread.CurrentThread.CurrentUICulture.Name & ".mdb"
        My.Settings("RealConnectionString") = My.Settings.RealConnectionString.Replace("|DataDirectory|\Real.mdb", UserDatabasePath)
        ' The second connection string is also named by UI culture, but it still resolves through
        ' |DataDirectory|.
        My.Settings("ObvivelInsulationConnectionString") = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\ObvivelInsulation." & System.Threading.Thread.CurrentThread.CurrentUICulture.Name & ".mdb;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"

        ' This call is required by the designer.
        InitializeComponent()
        ' The video tutorial menu item is shown only for the cs-CZ culture.
        If Not System.Threading.Thread.CurrentThread.CurrentUICulture.Name = "cs-CZ" Then Me.MnuVideotutorialy.Visible = False

        ToolTip.ToolTipTitle = My.Resources.strToolTipTitle
    End Sub

    ''' <summary>
    ''' The outer Try swallows every error, so nothing here can stop the window from closing.
    ''' </summary>
    Private Sub MDIParent1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            NotifyIcon1.Dispose()
            ' The path of any downloaded setup is stored, so DoUpgrade can run it later.
            My.Settings.PendingUpgrade = upgrade.PendingUpgrade

            ' A backups folder that cannot be deleted (a file in it is locked) stays, and the
            ' projects are still saved.
            Try
                If IO.Directory.Exists(My.Application.LocalUserAppDataPath & "\BackUps") Then _
                    IO.Directory.Delete(My.Application.LocalUserAppDataPath & "\BackUps", True)
            Catch ex As Exception
            End Try
            ' Saving runs after the backups folder is removed, and it still runs if that removal
            ' fails.
            UlozitVse()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Looks two levels above the current user.config folder. In the usual .NET user-settings
    ''' layout, that is the company folder above the per-executable and per-version folders. It
    ''' picks the newest user.config found under a directory whose name contains the product name.
    ''' </summary>
    Private Sub UpgradeSettings()
        '// Upgrade User Configuration Settings
        UserConfigDirectory.Create()
        Dim userconfigHistory As FileInfo()
        Dim ConfigHistory As DirectoryInfo
        ConfigHistory = UserConfigDirectory.Parent.Parent
        userconfigHistory = ConfigHistory.GetFiles("user.config", SearchOption.AllDirectories)
        If userconfigHistory.Length > 0 Then
            ' The search starts at MinValue, so the first matching file is always taken. When two
            ' files have the same write time, the one found first stays.
            Dim lastDate As Date = Date.MinValue
            Dim lastconfig As FileInfo = Nothing
            For i As Integer = 0 To userconfigHistory.Length - 1
                If userconfigHistory(i).DirectoryName.Contains(Application.ProductName) Then
                    If userconfigHistory(i).LastWriteTime > lastDate Then
                        lastconfig = userconfigHistory(i)
                        lastDate = lastconfig.LastWriteTime
                    End If
                End If
            Next
            If Not lastconfig Is Nothing AndAlso Not userConfig Is Nothing Then
                ' The copy does not overwrite. That holds here because New calls this only when
                ' userConfig does not exist.
                System.IO.File.Copy(lastconfig.FullName, userConfig.FullName)
                ' Reload makes My.Settings read the copied file, and Save then writes it back
                ' through the settings system.
                My.Settings.Reload()
                My.Settings.Save()
            End If
        End If
    End Sub


    ' Set Spash form to this variable to control it from mdiparent
    Private Sub MDIParent1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.WindowState = FormWindowState.Normal
        Me.WindowState = FormWindowState.Maximized

        Me.lblSoftName.Text = Application.CompanyName & "  " & Application.ProductName & "  " & Services.Version.ToString() & "  " & My.Resources.str_Produkt_je_registrovan_na_jmeno & My.Settings.Emajl

        Me.Text = Application.CompanyName & "  " & Application.ProductName & "  " & Services.Version.ToString() & "  " & My.Resources.str_Produkt_je_registrovan_na_jmeno & My.Settings.Emajl

        'umistění okna
        Databaze.MdiParent = Me

        ' The database window takes the first number, so task windows start at ChildNumber 1.
        m_ChildFormNumber += 1
        Databaze.Text = My.Resources.str_Databaze
        Databaze.SendToBack()

        ' The culture's database is copied into the user's app-data folder when it is missing
        ' there. The source name is a relative path, so it is resolved against the current working
        ' folder. If that copy fails for any reason, the en-US insulation database is copied under
        ' the same target name instead.
        If Not System.IO.File.Exists(Application.LocalUserAppDataPath & "\Real." & System.Threading.Thread.CurrentThread.CurrentUICulture.Name & ".mdb") Then
            Try
                System.IO.File.Copy("Real." & System.Threading.Thread.CurrentThread.CurrentUICulture.Name & ".mdb", Application.LocalUserAppDataPath & "\Real." & System.Threading.Thread.CurrentThread.CurrentUICulture.Name & ".mdb")
            Catch ex As Exception
                System.IO.File.Copy("ObvivelInsulation.en-US.mdb", Application.LocalUserAppDataPath & "\Real." & System.Threading.Thread.CurrentThread.CurrentUICulture.Name & ".mdb")
            End Try
        End If

        mruList = New Bratemex.MyControls.MRUMenu(mnuMRU, Me)
        ' The recent-file menu keeps at most ten entries, and its Clear item stays hidden.
        mruList.MaxItems = 10
        mruList.ShowClearRecent("Clear Recent Items") = False ' Optional: set false to hide. 
        mruList.Load() ' Load the recent file list from the registry.  '

        ' The section is read without a key, and the result is split on NUL characters into key
        ' names. Each key is then read for one task path. An empty name in the split gives an
        ' empty path, which OpenFile ignores.
        Dim aID As String = INIRead(iniFilePath, "Ulohy")

        If Not aID = "" Then
            Dim words() As String = aID.Split(New Char(0) {})
            Dim ulohafullPath As String
            Dim TypUlohy As String
            For i As Integer = 0 To words.Length - 1
                ulohafullPath = INIRead(iniFilePath, "Ulohy", words(i))
                OpenFile(ulohafullPath)
            Next
            ulohafullPath = INIRead(iniFilePath, "AktivMDIChild", "AktivMDIChild")
            TypUlohy = INIRead(ulohafullPath, "INI", "TypUlohy", "")
            ' The windows are cascaded whenever the Ulohy section produced at least one name.
            If words.Length > 0 Then
                Me.LayoutMdi(MdiLayout.Cascade)
            End If

        End If
        ' The task that was active (stored only under AktivMDIChild) opens last, so it is active again.
        OpenFile(INIRead(iniFilePath, "AktivMDIChild", "AktivMDIChild"))
    End Sub


    ''' <summary>
    ''' The options dialog repeats until it is closed with OK. The main window's controls are then
    ''' translated into the culture that may just have changed.
    ''' </summary>
    Private Sub MožnostiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMožnosti.Click
        Dim frm As New frmMoznosti(Me)
        While frm.ShowDialog <> Windows.Forms.DialogResult.OK
            'nic
        End While
        TranslateMe(My.Settings.CultureInfo)

    End Sub

    Private Sub KaskádněToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KaskádněToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub VertikálněToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VertikálněToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub HorizontálněToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontálněToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)

    End Sub

    Private Sub IconyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconyToolStripMenuItem.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub


    ''' <summary>
    ''' For the database window the user is asked whether to save and restart. On Yes everything is
    ''' saved, a new instance of the executable is started, and End stops this one at once. For a
    ''' task, only that task is saved. No active child, or any error, ends silently in the Catch.
    ''' </summary>
    Private Sub SaveToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUloz.Click, mnuSave.Click
        Dim frm As Object = Me.ActiveMdiChild
        Try
            If TypeOf frm Is frmDatabaze Then

                If mboxq(frm.uloz & vbCrLf & vbCrLf & My.Resources.str_Aby_se_zmeny_projevily_prave) = System.Windows.Forms.DialogResult.Yes Then
                    UlozitVse()
                    Process.Start(Application.ExecutablePath)
                    End
                End If
            Else
                Dim frmI As frmInput = frm
                frmI.Save(True)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' print is called late-bound, so a child without a print member raises an error. That error,
    ''' or having no active child at all, shows the "cannot print" message.
    ''' </summary>
    Private Sub PrintToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click, PrintToolStripMenuItem.Click
        Dim frm As Object = Me.ActiveMdiChild
        Try
            frm.print()

        Catch ex As Exception
            mboxEx(My.Resources.str_Toto_okno_nelze_vytisknout)
        End Try
    End Sub

    ''' <summary>
    ''' The database window is refused before the cast to frmInput. A failed cast or a failed
    ''' recalculation shows the same message.
    ''' </summary>
    Private Sub ToolStripMenuItemPrepocitat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrepocitat.Click, btnPrepocitat.Click
        Dim frm As Object = Me.ActiveMdiChild
        If TypeOf frm Is frmDatabaze Then
            mboxEx(My.Resources.str_Toto_okno_nelze_prepocitat)
            Exit Sub
        End If
        Try
            Dim frmI As frmInput = frm
            frmI.Prepocitat()
        Catch ex As Exception
            mboxEx(My.Resources.str_Toto_okno_nelze_prepocitat)
        End Try

    End Sub

#Region "Ulozeni uloh"
    ''' <summary>
    ''' Saves every child, the settings and the recent list, then rebuilds the ini file from
    ''' scratch. Only tasks that are open now are listed in it. The first Try wraps the whole loop,
    ''' so one child that fails to save stops the saving of the children after it.
    ''' </summary>
    Private Sub UlozitVse()
        Dim frm As Object
        Try
            For Each frm In Me.MdiChildren
                If TypeOf frm Is frmDatabaze Then
                    frm.uloz()
                Else
                    Dim frmI As frmInput = frm
                    frmI.Save(False)
                End If
            Next

        Catch
        End Try

        My.Settings.Save()
        mruList.Save()

        Dim record As Boolean
        Dim Soubor As System.IO.StreamWriter

        record = False
        Try
            IO.File.Delete(iniFilePath)
            ' The old ini file was deleted just before, so append mode starts a new UTF-16 file
            ' whose first line is the header.
            Soubor = New System.IO.StreamWriter(iniFilePath, True, System.Text.Encoding.GetEncoding("UTF-16"))
            Soubor.WriteLine(My.Resources.str_Software & Application.CompanyName & "-" & Application.ProductName & " " & Services.Version.ToString() & "'")
            Soubor.Close()
        Catch ex As Exception
        End Try

        ' i counts every child, the database window included, so key numbers can have gaps. A form
        ' named frmInput at index 2 is written as key frmInput2.
        Dim i As Integer = 0
        For Each frm In Me.MdiChildren
            Try

                ' The database window has no OutputWindow1, so the late-bound access throws and
                ' the Catch skips it. A task with an empty path is not listed.
                If frm.OutputWindow1.MeshBlock1.UlohaFullPath <> "" Then
                    If frm IsNot Me.ActiveMdiChild Then
                        ' Inactive tasks go under Ulohy, and the active one goes only under
                        ' AktivMDIChild, which Load opens last. A failed Ulohy write shows a
                        ' message and ends the listing. The result of the AktivMDIChild write is
                        ' not checked.
                        If INIWrite(iniFilePath, "Ulohy", frm.name & i, frm.OutputWindow1.MeshBlock1.UlohaFullPath) = False Then
                            mboxEx(My.Resources.str_Projekt_se_nepodarilo_ulozit)
                            Exit Sub
                        End If
                    Else
                        INIWrite(iniFilePath, "AktivMDIChild", "AktivMDIChild", frm.OutputWindow1.MeshBlock1.UlohaFullPath)
                    End If
                End If
            Catch ex As Exception
                ex.ToString()
            End Try
            i += 1
        Next
    End Sub

    Private Sub UložitVšeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UložitVšeToolStripMenuItem.Click
        UlozitVse()

    End Sub
#End Region

    ' otevřena
    Public Function UlohaIsOpen(ByVal _UlohaFullPath As String, ByVal sender As Form) As Boolean
        Dim frm As Object
        For Each frm In Me.MdiChildren
            If Not TypeOf frm Is frmDatabaze And Not frm Is sender Then
                Dim frmInput As frmInput = frm
                If _UlohaFullPath <> "" Then
                    Try
                        If frmInput.OutputWindow1.MeshBlock1.UlohaFullPath.ToLower = _UlohaFullPath.ToLower Then
                            sender.Close()
                            frm.bringtofront()
                            Return True
                        End If
                    Catch ex As Exception
                    End Try
                End If
            End If

        Next

        Return False
    End Function


    ''' <summary>
    ''' pruvodce is called late-bound, so a window without a guide shows the "no guide" message.
    ''' </summary>
    Private Sub PrůvodceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrůvodceToolStripMenuItem.Click
        Dim frm As Object = Me.ActiveMdiChild
        Try
            frm.pruvodce()

        Catch ex As Exception
            mboxEx(My.Resources.str_Toto_okno_nema_pr_vodce)
        End Try
    End Sub

    Private Sub mnuSmazatÚlohu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSmazatÚlohu.Click
        Dim frm As Object = Me.ActiveMdiChild
        ' Button2 is the default, so pressing Enter does not delete the task. On Yes the window
        ' closes and its task file is deleted if it exists. Any error is swallowed.
        If mboxq(My.Resources.str_Uloha_bude_trvale_odstranena, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
            Try
                Dim frmInput As frmInput = frm
                frmInput.Close()

                If IO.File.Exists(frmInput.OutputWindow1.MeshBlock1.UlohaFullPath) Then IO.File.Delete(frmInput.OutputWindow1.MeshBlock1.UlohaFullPath)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Public Sub DoUpgrade()
        ' Starts the downloaded update's setup and forgets it, so it does not run again. The setup
        ' overwrites the program's files, so the program ends.
        Dim setup As String = My.Settings.PendingUpgrade
        ' The pending setup is cleared and saved before the existence check, so a missing setup
        ' file is forgotten as well.
        My.Settings.PendingUpgrade = ""
        My.Settings.Save()
        If IO.File.Exists(setup) Then
            System.Diagnostics.Process.Start(setup)
            End
        End If
    End Sub

    ''' <summary>
    ''' Only the network check runs on the UI thread. The upgrade check and its message run in a
    ''' background task. "beta" is only the state object handed to the action, which does not use
    ''' it.
    ''' </summary>
    Private Sub ZkontrolovatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucheckForUpdates.Click
        Try
            If My.Computer.Network.IsAvailable Then


                Dim ActionVar As Action(Of Object) = Sub(obj)
                                                         Try
                                                             Dim upgradeMessage As String
                                                             upgradeMessage = upgrade.CheckForUpgrades(True)
                                                             mbox(upgradeMessage)


                                                         Catch ex As Exception
                                                             mboxEx(My.Resources.str_Zkontrolovat_aktualnost_se)
                                                         End Try
                                                     End Sub

                Dim UpgradeTask As Task = Task.Factory.StartNew(ActionVar, "beta")
            Else
                mboxEx(My.Resources.str_Litujeme_pripojeni_internetu_nebylo)
                Exit Sub
            End If

        Catch ex As Exception
            mboxEx(My.Resources.str_Zkontrolovat_aktualnost_se)
        End Try

    End Sub


    ''' <summary>
    ''' The web address comes from resources, so each language can have its own. If the process
    ''' can't be started, the message about a missing localisation is shown.
    ''' </summary>
    Private Sub NotifyIcon1_Click(ByVal sender As Object, ByVal e As Object) Handles mnuChangelog.Click
        Try
            System.Diagnostics.Process.Start(My.Resources.str_http_www_lannevel_cz_ki_real)
        Catch ex As Exception
            mbox(My.Resources.str_Pro_tuto_lokalizaci_neexistuji)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the options handler above: the dialog repeats until OK, then the main window is
    ''' translated.
    ''' </summary>
    Private Sub mnuNastavení_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNastavení.Click
        Dim frm As New frmMoznosti(Me)
        While frm.ShowDialog <> Windows.Forms.DialogResult.OK
            'nic
        End While
        TranslateMe(My.Settings.CultureInfo)

    End Sub

    ''' <summary>
    ''' All tasks are saved first. The current database is then backed up beside itself under a
    ''' time-stamped name, after any older file of that exact name is removed. The chosen file
    ''' replaces the current one, and the program restarts so the connection opens the new file.
    ''' Every error is logged through gShowError under the name mnuMdbImport.
    ''' </summary>
    Private Sub ImportovatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportovatToolStripMenuItem.Click
        UlozitVse()
        Dim databasefullPath As String

        Dim ImportDialog As New OpenFileDialog
        ImportDialog.CheckFileExists = True
        ImportDialog.CheckPathExists = True
        ImportDialog.Filter = My.Resources.str_Databaze & " (mdb)|*.mdb|" & My.Resources.str_vsechny_soubory & " (*.*)|*.*"
        Try
            ImportDialog.InitialDirectory = New FileInfo(UserDatabasePath).DirectoryName

            ImportDialog.Title = My.Resources.str_Import_nove_databaze_materialy
            If ImportDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                databasefullPath = ImportDialog.FileName
                ' Colons and slashes in the time stamp become dots because Windows file names cannot
                ' contain them; 12:30:05 becomes 12.30.05. The backup goes beside the database.
                System.IO.File.Delete(ImportDialog.InitialDirectory & "\" & My.Resources.str_Zaloha_ze_dne + Now.ToString.Replace(":", ".").Replace("/", ".") + " Real." & System.Threading.Thread.CurrentThread.CurrentUICulture.Name & ".mdb")
                System.IO.File.Copy(UserDatabasePath, ImportDialog.InitialDirectory & "\" & My.Resources.str_Zaloha_ze_dne & Now.ToString.Replace(":", ".").Replace("/", ".") & " Real." & System.Threading.Thread.CurrentThread.CurrentUICulture.Name & ".mdb")
                ' The current database is deleted only after the backup copy above has succeeded,
                ' because a failed copy throws into the Catch first.
                System.IO.File.Delete(UserDatabasePath)
                If System.IO.File.Exists(databasefullPath) Then
                    System.IO.File.Copy(databasefullPath, UserDatabasePath, True)
                Else
                    mboxEx(My.Resources.str_Databaze_nebyla_nalezena)
                End If
                mbox(My.Resources.str_vodni_databaze_byla_zalohovana_pod & My.Resources.str_Zaloha_ze_dne & Now.ToString.Replace(":", ".").Replace("/", ".") & " Real." & System.Threading.Thread.CurrentThread.CurrentUICulture.Name & ".mdb'." & vbCrLf & vbCrLf & My.Resources.str_Pro_nacteni_databaze_je_treba)
                System.Windows.Forms.Application.Restart()
            End If
            ImportDialog.Dispose()
        Catch ex As Exception
            gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "mnuMdbImport", False)
        End Try

    End Sub

    Private Sub ExportovatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportovatToolStripMenuItem.Click
        ExportDatabaze()
    End Sub

    ''' <summary>
    ''' All tasks are saved before the database file is copied. The suggested name uses the same
    ''' time-stamped pattern as the import backup, and an existing target file is overwritten.
    ''' </summary>
    Friend Sub ExportDatabaze()
        UlozitVse()
        Dim ExportDialog As New SaveFileDialog
        ExportDialog.Filter = My.Resources.str_Databaze & " (mdb)|*.mdb|" & My.Resources.str_vsechny_soubory & " (*.*)|*.*"
        Try
            ExportDialog.InitialDirectory = New FileInfo(UserDatabasePath).DirectoryName
            ExportDialog.Title = My.Resources.str_Export_soucasne_databaze
            ExportDialog.FileName = My.Resources.str_Zaloha_ze_dne & Now.ToString.Replace(":", ".").Replace("/", ".") & " Real." & System.Threading.Thread.CurrentThread.CurrentUICulture.Name & ".mdb"
            If ExportDialog.ShowDialog = DialogResult.OK Then
                System.IO.File.Copy(UserDatabasePath, ExportDialog.FileName, True)
            End If
            ExportDialog.Dispose()
        Catch ex As Exception
            gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "mnuMdbExport", False)
        End Try
    End Sub


    ''' <summary>
    ''' The database window is refused, and only a task window goes on to SaveAs.
    ''' </summary>
    Private Sub UložitJakoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        Dim frm As Object = Me.ActiveMdiChild

        If TypeOf frm Is frmDatabaze Then
            mbox(My.Resources.str_Databazi_nelze_ulozit_pod_jinym)
            Exit Sub
        End If

        Dim frmI As frmInput = frm
        SaveAs(frmI)
    End Sub

    Private Sub KontaktyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKontakty.Click
        Dim ChildForm As New frmKontakty
        ChildForm.Show()

    End Sub

    Private Sub DomovskáStránkaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDomovskáStránka.Click
        System.Diagnostics.Process.Start(My.Settings.ApplicationUri)
    End Sub

    ''' <summary>
    ''' Hides the help panel in every task window and skips the database window.
    ''' </summary>
    Public Sub skrytPruvodce()
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is frmDatabaze Then Continue For
            Dim frmI As frmInput = frm
            frmI.OutputWindow1.help.Hide()
        Next
    End Sub

    Private Sub DPohled3DEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DPohled3DEditorToolStripMenuItem.Click
        Try
            ' TryCast gives Nothing when no task window is active, and the error that follows
            ' becomes the "no task open" message.
            TryCast(ActiveMdiChild, frmInput).ShowWPFWindow(enViewMode.konstrukce)
        Catch ex As Exception
            mboxEx(My.Resources.str_Zadna_uloha_neni_otevrena)
        End Try
    End Sub

    Private Sub MruFileClicked(ByVal mruPath As String) Handles mruList.mruItemClick
        OpenFile(mruPath)
    End Sub

    Private Sub MruError(ByVal ex As MRUMenu.MruException) Handles mruList.MruError
        Dim str As String = "Error: " & ex.ErrorType.ToString() & Chr(13)
        str &= "Message: " & ex.message & Chr(13)
        ' The ?. operator turns a missing inner exception into an empty string instead of an
        ' error.
        str &= "Inner Exception: " & ex.innerException?.ToString()
        mboxEx(str)
    End Sub

    ''' <summary>
    ''' Hovering over a start-page picture gives it a dark background and a border, and leaving it
    ''' sets the Seda background and no border.
    ''' </summary>
    Private Sub pbStena_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbStrechaSikma.MouseEnter, pbStrecha_vodorovna.MouseEnter, pbStena.MouseEnter, pbPodlaha.MouseEnter, pb3DEditor.MouseEnter
        TryCast(sender, System.Windows.Forms.PictureBox).BackColor = SystemColors.ControlDark
        TryCast(sender, System.Windows.Forms.PictureBox).BorderStyle = BorderStyle.FixedSingle

    End Sub
    Private Sub pbSten_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbStrechaSikma.MouseLeave, pbStena.MouseLeave, pbStrecha_vodorovna.MouseLeave, pbPodlaha.MouseLeave, pb3DEditor.MouseLeave
        TryCast(sender, System.Windows.Forms.PictureBox).BackColor = MDIParent1.Seda
        TryCast(sender, System.Windows.Forms.PictureBox).BorderStyle = BorderStyle.None
    End Sub

#Region "Translate"

    ''' <summary>
    ''' Walks the control tree recursively, setting the thread's UI culture and applying resources
    ''' from frmMoznosti to each control by its name. A control whose resources can't be applied is
    ''' skipped, but its children are still visited.
    ''' </summary>
    Sub Translate(ByVal controls1 As Control.ControlCollection, ByVal lang As String)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(lang)
        For Each ctl As Control In controls1

            Try
                Dim resources As System.ComponentModel.ComponentResourceManager =
            New System.ComponentModel.ComponentResourceManager(GetType(frmMoznosti))
                resources.ApplyResources(ctl, ctl.Name, New Globalization.CultureInfo(lang))
            Catch ex As Exception

            End Try

            Translate(ctl.Controls, lang)
        Next

    End Sub

    ''' <summary>
    ''' Top-level controls get the resources of MDIParent1, and their nested controls are handled by
    ''' Translate.
    ''' </summary>
    Private Sub TranslateMe(ByVal lang As String)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(lang)
        For Each ctl As Control In Me.Controls

            Try
                Dim resources As System.ComponentModel.ComponentResourceManager =
            New System.ComponentModel.ComponentResourceManager(GetType(MDIParent1))
                resources.ApplyResources(ctl, ctl.Name, New Globalization.CultureInfo(lang))
            Catch ex As Exception

            End Try

            Translate(ctl.Controls, lang)
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Like the other link handlers below, a failure to start the target shows the message about a
    ''' missing localisation.
    ''' </summary>
    Private Sub mnuSketchUpFree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSketchUpFree.Click
        Try
            System.Diagnostics.Process.Start("https://www.sketchup.com/sketchup/2017/en/sketchupmake-2017-2-2555-90782-en-x64-exe")
        Catch ex As Exception
            mbox(My.Resources.str_Pro_tuto_lokalizaci_neexistuji)
        End Try
    End Sub

    Private Sub mnuPříklady_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPříklady.Click
        Try
            System.Diagnostics.Process.Start(My.Resources.str_http_www_lannevel_cz_ki_real1)
        Catch ex As Exception
            mbox(My.Resources.str_Pro_tuto_lokalizaci_neexistuji)
        End Try
    End Sub

    Private Sub mnuKomentářKVýstupnímuProtokolu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKomentářKVýstupnímuProtokolu.Click
        Try
            ' The PDF name comes from resources, so each language can ship its own file in the
            ' program folder.
            System.Diagnostics.Process.Start(Application.StartupPath & "\" & My.Resources.str_KomentarKProtokolu_pdf)
        Catch ex As Exception
            mbox(My.Resources.str_Pro_tuto_lokalizaci_neexistuji)
        End Try
    End Sub

    Private Sub mnuBIMTools_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBIMTools.Click

        Try
            System.Diagnostics.Process.Start("https://news.example/sketchup-plugin-news/")
        Catch ex As Exception
            mbox(My.Resources.str_Pro_tuto_lokalizaci_neexistuji)
        End Try
    End Sub

    Private Sub MnuVideotutorialy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuVideotutorialy.Click
        Try
            System.Diagnostics.Process.Start("https://videos.example/playlist/tutorials")
        Catch ex As Exception
            mbox(My.Resources.str_Pro_tuto_lokalizaci_neexistuji)
        End Try
    End Sub

    Private Sub mnuSketchUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSketchUp.Click
        Try
            System.Diagnostics.Process.Start("https://www.sketchup.com/")
        Catch ex As Exception
            mbox(My.Resources.str_Pro_tuto_lokalizaci_neexistuji)
        End Try
    End Sub

End Class
