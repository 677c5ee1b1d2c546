' Tests of the program's own controls as the designers and forms set them up: the entry rules of
' MyControls.TextBox and ComboBox, the values behind the ComboBox items, and the recent-files
' submenu (MRUMenu) with its list kept in the registry (Mono keeps it under ~/.mono/registry; the
' test removes what it wrote).
Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Xunit
Imports MyTextBox = Bratemex.MyControls.TextBox
Imports MyComboBox = Bratemex.MyControls.ComboBox
Imports MRUMenu = Bratemex.MyControls.MRUMenu

<Collection("Program settings and message boxes")>
Public Class ControlsTests

    ''' <summary>Types keys into the control as WinForms would raise them; returns the characters
    ''' that got through (as rewritten by the control).</summary>
    Private Shared Function TypeKeys(onKeyPress As Action(Of KeyPressEventArgs), keys As String) As String
        Dim accepted As String = ""
        For Each c In keys
            Dim e As New KeyPressEventArgs(c)
            onKeyPress(e)
            If Not e.Handled Then accepted &= e.KeyChar
        Next
        Return accepted
    End Function

    Private Class TypedTextBox
        Inherits MyTextBox
        Public Function Type(keys As String) As String
            Return TypeKeys(AddressOf OnKeyPress, keys)
        End Function
    End Class

    Private Class TypedComboBox
        Inherits MyComboBox
        Public Function Type(keys As String) As String
            Return TypeKeys(AddressOf OnKeyPress, keys)
        End Function
    End Class

    Private Shared Sub InCulture(name As String, body As Action)
        Dim t = Thread.CurrentThread, c = t.CurrentCulture
        Try
            t.CurrentCulture = New CultureInfo(name)
            body()
        Finally
            t.CurrentCulture = c
        End Try
    End Sub

    ' ---------- TextBox and ComboBox ----------

    ''' <summary>
    ''' What each entry type the designers use lets through: decimal kinds digits, minus and either
    ''' separator written as the culture's; numberDotOnly only the dot; integers no separator; text
    ''' kinds everything; ReadOnly only control keys.
    ''' </summary>
    <Fact>
    Public Sub TextBox_KeyPress_FollowsEntryType()
        Const keys As String = "7a-.,x" & ChrW(8)
        Dim expected As New Dictionary(Of MyTextBox.enEntryType, String) From {
            {MyTextBox.enEntryType.Num, "7-,," & ChrW(8)},
            {MyTextBox.enEntryType.RealNumber, "7-,," & ChrW(8)},
            {MyTextBox.enEntryType.DecimalNumber, "7-,," & ChrW(8)},
            {MyTextBox.enEntryType.NumberValue, "7-,," & ChrW(8)},
            {MyTextBox.enEntryType.number, "7-,," & ChrW(8)},
            {MyTextBox.enEntryType.numberDotOnly, "7-." & ChrW(8)},
            {MyTextBox.enEntryType.IntegerNumber, "7-" & ChrW(8)},
            {MyTextBox.enEntryType.String, keys},
            {MyTextBox.enEntryType.NotSet, keys},
            {MyTextBox.enEntryType.ReadOnly, ChrW(8)}}
        InCulture("cs-CZ",
            Sub()
                For Each kv In expected
                    Using txt As New TypedTextBox With {.EntryType = kv.Key}
                        Assert.Equal(kv.Value, txt.Type(keys))
                    End Using
                Next
                Using cb As New TypedComboBox With {.EntryType = MyComboBox.enEntryType.DecimalNumber}
                    Assert.Equal("7-,," & ChrW(8), cb.Type(keys))
                    cb.EntryType = MyComboBox.enEntryType.IntegerNumber
                    Assert.Equal("7-" & ChrW(8), cb.Type(keys))
                    cb.EntryType = MyComboBox.enEntryType.text
                    Assert.Equal(keys, cb.Type(keys))
                    cb.Enabled = False
                    Assert.Equal("", cb.Type(keys))
                End Using
            End Sub)
        InCulture("en-US",
            Sub()
                Using txt As New TypedTextBox With {.EntryType = MyTextBox.enEntryType.Num}
                    Assert.Equal("7-.." & ChrW(8), txt.Type(keys))
                End Using
            End Sub)
    End Sub

    ''' <summary>A disabled box (frmInput's txtRozmerX) stays read-only and answers a key with its message.</summary>
    <Fact>
    Public Sub TextBox_Disabled_RefusesKeysWithItsMessage()
        Using boxes As New MessageBoxCloser,
              txt As New TypedTextBox With {.EntryType = MyTextBox.enEntryType.Num, .KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit!"}
            txt.Enabled = False
            Assert.True(txt.ReadOnly)
            Assert.Equal(ChrW(8), txt.Type("5" & ChrW(8)))
            Assert.Equal({"Hodnotu nelze měnit!"}, boxes.Texts)
            txt.Enabled = True
            Assert.False(txt.ReadOnly)
            Assert.Equal("5", txt.Type("5"))
        End Using
    End Sub

    ''' <summary>
    ''' GetText gives a number for numeric kinds (dot or comma), NaN for what is no number, 0 with
    ''' ConvertNaNToZero, and 0 for an empty ComboBox with ConvertEmptyValue; text kinds give the text.
    ''' </summary>
    <Fact>
    Public Sub GetText_NumberNaNOrText()
        InCulture("cs-CZ",
            Sub()
                Using txt As New MyTextBox With {.EntryType = MyTextBox.enEntryType.RealNumber}
                    txt.Text = "1.25" : Assert.Equal(1.25, txt.GetText())
                    txt.Text = " -1,5 " : Assert.Equal(-1.5, txt.GetText())
                    txt.Text = "abc" : Assert.True(Double.IsNaN(txt.GetText()))
                    txt.Text = "" : Assert.True(Double.IsNaN(txt.GetText()))
                    txt.ConvertNaNToZero = True
                    txt.Text = "abc" : Assert.Equal(0.0, txt.GetText())
                    txt.EntryType = MyTextBox.enEntryType.String
                    txt.Text = "1.25" : Assert.Equal("1.25", txt.GetText())
                End Using
                Using cb As New MyComboBox With {.EntryType = MyComboBox.enEntryType.IntegerNumber}
                    cb.Text = "" : Assert.True(Double.IsNaN(cb.GetText()))
                    cb.ConvertEmptyValue = True
                    Assert.Equal(0.0, cb.GetText())
                    cb.Text = "x" : Assert.True(Double.IsNaN(cb.GetText()))
                    cb.ConvertNaNToZero = True
                    Assert.Equal(0.0, cb.GetText())
                    cb.Text = "3" : Assert.Equal(3.0, cb.GetText())
                End Using
            End Sub)
    End Sub

    ''' <summary>
    ''' frmInput fills cbTypKonstrukce's Items, Values and Key with one display text per type;
    ''' MDIParent1 selects an item through Key and frmInput reads the type back from SelectedValues.
    ''' </summary>
    <Fact>
    Public Sub ComboBox_KeySelectsItemAndSelectedValuesGivesItsValue()
        Using cb As New MyComboBox
            Assert.Null(cb.SelectedValues)
            For Each typ In {Blocks3D.enTypKonstrukce.tilted_roof, Blocks3D.enTypKonstrukce.wall, Blocks3D.enTypKonstrukce.floor}
                Dim text As Object = "Typ " & typ.ToString()
                cb.Items.Add(text)
                cb.Values.Add(typ, text, Nothing, Nothing)
                cb.Key.Add(typ.ToString, text)
            Next
            cb.SelectedItem = cb.Key(Blocks3D.enTypKonstrukce.wall.ToString)
            Assert.Equal(1, cb.SelectedIndex)
            Assert.Equal(Blocks3D.enTypKonstrukce.wall, CType(cb.SelectedValues, Blocks3D.enTypKonstrukce))
            cb.SelectedIndex = 2
            Assert.Equal(Blocks3D.enTypKonstrukce.floor, CType(cb.SelectedValues, Blocks3D.enTypKonstrukce))
        End Using
    End Sub

    ' ---------- recent files ----------

    ''' <summary>
    ''' MDIParent1's recent-files list: the newest file first, a file opened again moves up, at most
    ''' MaxItems; Save keeps it in the registry and Load in the next session rebuilds the submenu,
    ''' whose items raise mruItemClick with their path.
    ''' </summary>
    <Fact>
    Public Sub Mru_AddSaveLoadAndClick()
        Dim companyKey = "Software\" & Application.CompanyName
        Dim existed As Boolean
        ' Mono keeps HKCU under ~/.mono/registry: what of it this test makes is removed afterwards.
        Dim store = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".mono", "registry")
        Dim made = {Path.GetDirectoryName(store), store, Path.Combine(store, "last-btime"), Path.Combine(store, "CurrentUser"),
                    Path.Combine(store, "CurrentUser", "software")}.Where(Function(p) Not File.Exists(p) AndAlso Not Directory.Exists(p)).ToArray()
        Using k = Registry.CurrentUser.OpenSubKey(companyKey)
            existed = k IsNot Nothing
        End Using
        Dim errors As New List(Of MRUMenu.MruException)
        Try
            Dim menu1 As New ToolStripMenuItem("Recent")
            Dim mru1 As New MRUMenu(menu1, Nothing) With {.MaxItems = 3}
            AddHandler mru1.MruError, Sub(ex) errors.Add(ex)
            For Each f In {"/ulohy/a.real", "/ulohy/b.real", "/ulohy/R&D.real", "/ulohy/r&d.REAL", "/ulohy/d.real"}
                mru1.AddItem(f)
            Next
            Assert.Equal({"&1 /ulohy/d.real", "&2 /ulohy/r&&d.REAL", "&3 /ulohy/b.real"},
                         menu1.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray())
            mru1.Save()

            Dim menu2 As New ToolStripMenuItem("Recent")
            Dim mru2 As New MRUMenu(menu2, Nothing)
            AddHandler mru2.MruError, Sub(ex) errors.Add(ex)
            Assert.False(menu2.Enabled)
            mru2.MaxItems = 10
            mru2.Load()
            Assert.True(menu2.Enabled)
            Dim clicked As New List(Of String)
            AddHandler mru2.mruItemClick, Sub(p) clicked.Add(p)
            For Each item As ToolStripItem In menu2.DropDownItems
                item.PerformClick()
            Next
            Assert.Equal({"/ulohy/d.real", "/ulohy/r&d.REAL", "/ulohy/b.real"}, clicked)
            Assert.Empty(errors)
        Finally
            If Not existed Then Registry.CurrentUser.DeleteSubKeyTree(companyKey, False)
            For Each p In made.Reverse()
                If File.Exists(p) Then File.Delete(p)
                If Directory.Exists(p) AndAlso Not Directory.EnumerateFileSystemEntries(p).Any() Then Directory.Delete(p)
            Next
        End Try
    End Sub

End Class
