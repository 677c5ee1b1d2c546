' Tests of the program's services as MDIParent1 and the forms join them: the INI file of open
' tasks, the error log, and the options dialog with the registration check. Mono runs them under
' Xvfb; the message boxes the code shows are closed by MessageBoxCloser, and the settings the
' tests change are restored (their Save is cancelled, so nothing is written to the user's files).
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' While alive, closes every message box shown on this thread (a timer on the thread's message
''' loop, which MessageBox.Show runs) and keeps their texts.
''' </summary>
Friend NotInheritable Class MessageBoxCloser
    Implements IDisposable
    Private WithEvents timer As New Timer With {.Interval = 50}
    Public ReadOnly Texts As New List(Of String)

    Public Sub New()
        timer.Start()
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.GetType().DeclaringType Is GetType(MessageBox) Then
                ' Mono's MessageBoxForm keeps the message in msgbox_text.
                Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Texts.Add(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class

''' <summary>Keeps the settings the tests change and puts them back; cancels their saving meanwhile.</summary>
Friend NotInheritable Class SettingsScope
    Implements IDisposable
    Private Shared ReadOnly Names As String() = {"LogFilePath", "CultureInfo", "WorkingDir", "Emajl", "Heslo", "DateOfInstalation"}
    Private ReadOnly saved As New Dictionary(Of String, Object)
    Private ReadOnly uiCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
    Public Saves As Integer

    Public Sub New()
        For Each n In Names
            saved(n) = S(n)
        Next
        AddHandler S.SettingsSaving, AddressOf Saving
    End Sub

    Public Shared ReadOnly Property S As Global.Bratemex.My.MySettings
        Get
            Return Global.Bratemex.My.Settings
        End Get
    End Property

    Private Sub Saving(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Saves += 1
        e.Cancel = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler S.SettingsSaving, AddressOf Saving
        For Each kv In saved
            S(kv.Key) = kv.Value
        Next
        Threading.Thread.CurrentThread.CurrentUICulture = uiCulture
    End Sub
End Class

<Collection("Program settings and message boxes")>
Public Class ServicesTests
    Implements IDisposable

    Private ReadOnly temp As String = Path.Combine(Path.GetTempPath(), "BratemexServicesTests_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(temp)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(temp, True)
    End Sub

    ' ---------- INI of open tasks ----------

    ''' <summary>
    ''' UlozitVse writes a UTF-16 header line, then the tasks under [Ulohy] and the active one under
    ''' [AktivMDIChild]; MDIParent1_Load reads the keys of [Ulohy], splits them on NUL and reads each.
    ''' </summary>
    <Fact>
    Public Sub Ini_TasksWrittenAsUlozitVseAreReadAsMdiParentLoad()
        Dim ini = Path.Combine(temp, "KI-Real.ini")
        Dim ulohy As New Dictionary(Of String, String) From {
            {"frmInput1", "C:\Úlohy\stěna.real"}, {"frmInput3", "D:\x=y\střecha.real"}}
        Using w As New StreamWriter(ini, True, Encoding.GetEncoding("UTF-16"))
            w.WriteLine(Global.Bratemex.My.Resources.str_Software & "KI-Real 2020.0.1'")
        End Using
        For Each kv In ulohy
            Assert.True(Services.INIWrite(ini, "Ulohy", kv.Key, kv.Value))
        Next
        Assert.True(Services.INIWrite(ini, "AktivMDIChild", "AktivMDIChild", "C:\Úlohy\podlaha.real"))

        Dim aID As String = Services.INIRead(ini, "Ulohy")
        Dim words() As String = aID.Split(New Char(0) {})
        Assert.Equal(ulohy.Keys.ToArray(), words)
        For Each w In words
            Assert.Equal(ulohy(w), Services.INIRead(ini, "Ulohy", w))
        Next
        Assert.Equal("C:\Úlohy\podlaha.real", Services.INIRead(ini, "AktivMDIChild", "AktivMDIChild"))
        Assert.StartsWith(Global.Bratemex.My.Resources.str_Software, File.ReadAllLines(ini, Encoding.Unicode)(0))
    End Sub

    ''' <summary>A missing file, section or key gives the default (no tasks at first start); an unwritable path gives False.</summary>
    <Fact>
    Public Sub Ini_MissingFileSectionOrKey_GivesDefault_UnwritablePathGivesFalse()
        Dim ini = Path.Combine(temp, "none.ini")
        Assert.Equal("", Services.INIRead(ini, "Ulohy"))
        Assert.Equal("dflt", Services.INIRead(ini, "INI", "TypUlohy", "dflt"))
        Assert.False(File.Exists(ini))

        Assert.True(Services.INIWrite(ini, "Ulohy", "frmInput0", "a.real"))
        Assert.Equal("", Services.INIRead(ini, "AktivMDIChild"))
        Assert.Equal("", Services.INIRead(ini, "AktivMDIChild", "AktivMDIChild"))
        Assert.Equal("dflt", Services.INIRead(ini, "Ulohy", "frmInput1", "dflt"))

        Assert.False(Services.INIWrite(Path.Combine(temp, "no-such-dir", "x.ini"), "Ulohy", "k", "v"))
    End Sub

    ' ---------- error log ----------

    ''' <summary>
    ''' gShowError as the forms call it appends the error to My.Settings.LogFilePath (creating its
    ''' folder) and tells the user with the log's path; the last argument leaves the message out.
    ''' </summary>
    <Fact>
    Public Sub ShowError_AppendsToLogAndTellsUser_FlagSuppressesMessage()
        Using settings As New SettingsScope, boxes As New MessageBoxCloser
            Dim log = Path.Combine(temp, "log", "KI-Real.log.txt")
            SettingsScope.S.LogFilePath = log
            Dim ex1 = New InvalidOperationException("první chyba")
            Dim ex2 = New IOException("second failure")

            Services.gShowError(ex1, SettingsScope.S.LogFilePath, "user@example.cz", "mnuMdbImport", False)
            Assert.Single(boxes.Texts)
            Assert.Contains("první chyba", boxes.Texts(0))
            Assert.Contains(log, boxes.Texts(0))

            Services.gShowError(ex2, "FillVnitřniaVnejsi", "user@example.cz", "", True)
            Assert.Single(boxes.Texts)

            Dim text = File.ReadAllText(log, Encoding.UTF8)
            Assert.Contains("InvalidOperationException: první chyba", text)
            Assert.Contains("Method: mnuMdbImport", text)
            Assert.Contains("User: user@example.cz", text)
            Assert.Contains("IOException: second failure", text)
            Assert.Contains("Where: FillVnitřniaVnejsi", text)
            Assert.True(text.IndexOf("první chyba") < text.IndexOf("second failure"))
        End Using
    End Sub

    ''' <summary>A log that cannot be written does not throw; the user still gets the message, without a log path.</summary>
    <Fact>
    Public Sub ShowError_UnwritableLog_StillTellsUser()
        Using settings As New SettingsScope, boxes As New MessageBoxCloser
            Dim blocker = Path.Combine(temp, "file")
            File.WriteAllText(blocker, "")
            Dim log = Path.Combine(blocker, "KI-Real.log.txt")
            SettingsScope.S.LogFilePath = log

            Services.gShowError(New InvalidOperationException("chyba"), log, "", "", False)
            Assert.Equal({"chyba"}, boxes.Texts)
        End Using
    End Sub

    ' ---------- options and registration ----------

    Private Shared Function ShowOptions() As frmMoznosti
        Dim frm As New frmMoznosti(Nothing)
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' OK in the options dialog stores the language, the working folder (created when missing),
    ''' the e-mail and the password in My.Settings and saves them; a new language is applied to the
    ''' UI thread with a message. In the trial month no password is needed.
    ''' </summary>
    <Fact>
    Public Sub Options_OkStoresSettingsAndCreatesWorkingDir()
        Using settings As New SettingsScope, boxes As New MessageBoxCloser
            Dim s = SettingsScope.S
            s.CultureInfo = "cs-CZ" : s.WorkingDir = temp : s.Emajl = "" : s.Heslo = ""
            s.DateOfInstalation = Today.AddDays(-10)
            Dim work = Path.Combine(temp, "Pracovní", "KI-Real")
            Using frm = ShowOptions()
                Assert.Equal(0, frm.cbMoznostiJazyk.SelectedIndex)
                Assert.Equal(temp, frm.txtMoznostiAdresar.Text)
                frm.cbMoznostiJazyk.SelectedIndex = 1
                frm.txtMoznostiAdresar.Text = work
                frm.txtMoznostiEmail.Text = " user@example.cz "
                frm.btnMoznostiOK.PerformClick()

                Assert.Equal(DialogResult.OK, frm.DialogResult)
            End Using
            Assert.True(Directory.Exists(work))
            Assert.Equal("en-US", s.CultureInfo)
            Assert.Equal(work, s.WorkingDir)
            Assert.Equal("user@example.cz", s.Emajl)
            Assert.Equal("", s.Heslo)
            Assert.Equal(1, settings.Saves)
            Assert.Equal("en-US", Threading.Thread.CurrentThread.CurrentUICulture.Name)
            Assert.Single(boxes.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' Once the trial month is over, the dialog does not return OK with an empty e-mail, an empty or
    ''' a wrong password, and leaves the settings alone.
    ''' </summary>
    <Fact>
    Public Sub Licence_AfterTrial_EmptyOrWrongPasswordRefused()
        Using settings As New SettingsScope, boxes As New MessageBoxCloser
            Dim s = SettingsScope.S
            s.CultureInfo = "cs-CZ" : s.WorkingDir = temp : s.Emajl = "" : s.Heslo = ""
            s.DateOfInstalation = Today.AddMonths(-1).AddDays(-1)
            Const email As String = "user@example.cz"
            Const heslo As String = "AAAAA-AAAAA-AAAAA-AAAAA"
            Using frm = ShowOptions()
                Dim refused = Sub(mail As String, pwd As String, message As String)
                                  frm.txtMoznostiEmail.Text = mail
                                  frm.txtMoznostiHeslo.Text = pwd
                                  boxes.Texts.Clear()
                                  frm.btnMoznostiOK.PerformClick()
                                  Assert.NotEqual(DialogResult.OK, frm.DialogResult)
                                  Assert.Equal({message}, boxes.Texts)
                              End Sub
                refused("", heslo, Global.Bratemex.My.Resources.str_Chyba_nebyla_zadana_adresa_pro)
                refused(email, "", Global.Bratemex.My.Resources.str_Zadali_jste_spatne_prihlasovaci)
                refused(email, heslo, Global.Bratemex.My.Resources.str_Zadali_jste_spatne_prihlasovaci)
                Assert.Equal("", s.Emajl)
                Assert.Equal(0, settings.Saves)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The language set as the options dialog sets it (the UI culture) picks the texts: the
    ''' dialog's refusal and the materials database's title are English under en-US, Czech under
    ''' cs-CZ.
    ''' </summary>
    <Fact>
    Public Sub Language_MessageAndFormTextFollowUiCulture()
        Using settings As New SettingsScope, boxes As New MessageBoxCloser
            Dim s = SettingsScope.S
            s.WorkingDir = temp : s.Emajl = "" : s.Heslo = ""
            s.DateOfInstalation = Today.AddMonths(-1).AddDays(-1)
            For Each texty In {({"cs-CZ", "Zadali jste špatné přihlašovací údaje.", "Databáze materiálů"}),
                               ({"en-US", "You have entered incorrect login details.", "Materials database"})}
                Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(texty(0))
                Using frm = ShowOptions()
                    frm.txtMoznostiEmail.Text = "user@example.cz"
                    frm.txtMoznostiHeslo.Text = "AAAAA-AAAAA-AAAAA-AAAAA"
                    boxes.Texts.Clear()
                    frm.btnMoznostiOK.PerformClick()
                    Assert.Equal({texty(1)}, boxes.Texts)
                End Using
                Using f As New frmDatabaze
                    Assert.Equal(texty(2), f.Text)
                End Using
            Next
        End Using
    End Sub

End Class
