' Tests of the materials database (frmDatabaze, RealDataSet and its table adapters) on the stand-in
' databases that the build makes beside the test dll (stubs/Jet). Each test works on copies of the
' database files in its own temp folder, with My.Settings' two connection strings pointed at them
' as MDIParent1.New rewrites them; the settings are restored afterwards. The tests run in the
' collection of the other tests that change My.Settings, never in parallel with them.
Imports System.Configuration
Imports System.Data.Common
Imports System.IO
Imports System.Windows.Forms
Imports Bratemex
Imports Bratemex.RealDataSetTableAdapters
Imports Xunit

<Collection("Program settings and message boxes")>
Public Class DatabaseTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "BratemexDb" & Guid.NewGuid().ToString("N"))
    Private ReadOnly saved As New Dictionary(Of String, Object)
    Private ReadOnly realDb As String

    Public Sub New()
        Directory.CreateDirectory(folder)
        Dim here = AppDomain.CurrentDomain.BaseDirectory
        For Each s In {"RealConnectionString", "ObvivelInsulationConnectionString"}
            Dim file = If(s.StartsWith("Real"), "Real.cs-CZ.mdb", "ObvivelInsulation.cs-CZ.mdb")
            IO.File.Copy(Path.Combine(here, file), Path.Combine(folder, file))
            saved(s) = Bratemex.My.Settings(s)
            ' the configured string, with the copy's folder where the program has its own
            Bratemex.My.Settings(s) = ConnectionStrings(s).ConnectionString.Replace("|DataDirectory|", folder)
        Next
        realDb = Path.Combine(folder, "Real.cs-CZ.mdb")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each s In saved
            Bratemex.My.Settings(s.Key) = s.Value
        Next
        Directory.Delete(folder, True)
    End Sub

    Private Shared Function ConnectionStrings(setting As String) As ConnectionStringSettings
        Return ConfigurationManager.ConnectionStrings("Bratemex.My.MySettings." & setting)
    End Function

    ''' <summary>Runs sql on the copy of a database through the configured provider; returns the first value.</summary>
    Private Function Sql(text As String, Optional setting As String = "RealConnectionString") As Object
        Dim factory = DbProviderFactories.GetFactory(ConnectionStrings(setting).ProviderName)
        Using c = factory.CreateConnection()
            c.ConnectionString = CStr(Bratemex.My.Settings(setting))
            c.Open()
            Using cmd = c.CreateCommand()
                cmd.CommandText = text
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ' ---------- the job ----------

    <Fact>
    Public Sub FrmDatabaze_LoadsGrids_AndUlozSavesAnEditedCell()
        Sql("UPDATE [Materiál] SET cp = NULL WHERE ID = 3")
        Using f As New frmDatabaze
            f.Show()
            ' a cell the database leaves empty shows 0
            Assert.Equal(0.0, CDbl(f.dgwOstMaterialy.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("colOstatniID").Value) = 3).Cells("colOstatnicp").Value))
            ' each grid, on its tab as the user opens it, shows its table's rows
            For Each g In {({f.dgwOstMaterialy, "colOstatniMat", "SELECT [Materiál] FROM [Materiál]", "RealConnectionString"}),
                           ({f.dgwHmozdinky, "dgwcolHmozdinkaTyp", "SELECT [typ] FROM [Hmoždinky]", "RealConnectionString"}),
                           ({f.dgwNatery, "dgwcolNateryName", "SELECT [Název] FROM [Nátěry]", "RealConnectionString"}),
                           ({f.dgwObvivelInsulationIzolace, "colNázev", "SELECT [Název] FROM [Izolace]", "ObvivelInsulationConnectionString"}),
                           ({f.dgwFolieLDS, "dgwcolFolieLDSName", "SELECT [Název] FROM [Fólie]", "ObvivelInsulationConnectionString"})}
                Dim grid = CType(g(0), DataGridView)
                f.tabControl1.SelectedTab = CType(grid.Parent, TabPage)
                Application.DoEvents()
                Dim shown = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(CStr(g(1))).Value).ToList()
                Assert.Contains(Sql(CStr(g(2)) & " WHERE ID = 1", CStr(g(3))), shown)
                Assert.Contains(Sql(CStr(g(2)) & " WHERE ID = 2", CStr(g(3))), shown)
            Next
            f.tabControl1.SelectedTab = f.tpOstMaterialy

            Dim row = f.dgwOstMaterialy.Rows(1)
            Dim id = CInt(row.Cells("colOstatniID").Value)
            row.Cells("colOstatniLambdaNavrhova").Value = 0.777
            Assert.Equal(Bratemex.My.Resources.Resources.str_Zmeny_byly_ulozeny_do_databaze, f.Uloz())
            Assert.Equal(0.777, CDbl(Sql("SELECT lambda FROM [Materiál] WHERE ID = " & id)))
        End Using
    End Sub

    <Fact>
    Public Sub FrmDatabaze_Uloz_ReportsAFailedSave()
        Using boxes As New MessageBoxCloser, settings As New SettingsScope, f As New frmDatabaze
            SettingsScope.S.LogFilePath = Path.Combine(folder, "log.txt")
            f.Show()
            Sql("DROP TABLE [Materiál]")
            f.dgwOstMaterialy.Rows(1).Cells("colOstatniLambdaNavrhova").Value = 0.777
            Assert.Equal(Bratemex.My.Resources.Resources.str_Ulozeni_zmen_se_nezdarilo, f.Uloz())
            ' the closing form drops the returned text, so the error is shown and logged
            Assert.NotEmpty(boxes.Texts)
            Assert.True(File.Exists(SettingsScope.S.LogFilePath))
        End Using
    End Sub

    ' ---------- the rules the job rests on ----------

    ''' <summary>
    ''' A save that fails in a later table rolls back the earlier tables' writes and leaves every
    ''' change in the DataSet (new rows still added), so the user loses nothing and can save again;
    ''' with BackupDataSetBeforeUpdate the DataSet is restored from its copy.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub UpdateAll_RollsBackAndKeepsChanges_WhenATableFails(backup As Boolean)
        Dim ds As New RealDataSet
        Dim hmozdinky As New HmoždinkyTableAdapter, material As New MateriálTableAdapter
        Dim manager As New TableAdapterManager With {.HmoždinkyTableAdapter = hmozdinky, .MateriálTableAdapter = material, .BackupDataSetBeforeUpdate = backup}
        hmozdinky.Fill(ds.Hmoždinky)
        material.Fill(ds.Materiál)
        Dim hCount = CLng(Sql("SELECT COUNT(*) FROM [Hmoždinky]"))
        Dim hValue = CDbl(Sql("SELECT [bodový činitel prostupu tepla] FROM [Hmoždinky] WHERE ID = 1"))
        ds.Hmoždinky.Rows.Find(1)("bodový činitel prostupu tepla") = 0.5
        ds.Hmoždinky.Rows.Add(Nothing, "Nová", 0.25)
        ds.Materiál.Rows(0)("lambda") = 0.777
        Sql("DROP TABLE [Materiál]")

        Assert.ThrowsAny(Of Exception)(Sub() manager.UpdateAll(ds))

        Assert.Equal(hValue, CDbl(Sql("SELECT [bodový činitel prostupu tepla] FROM [Hmoždinky] WHERE ID = 1")))
        Assert.Equal(hCount, CLng(Sql("SELECT COUNT(*) FROM [Hmoždinky]")))
        Assert.Equal(0.5, CDbl(ds.Hmoždinky.Rows.Find(1)("bodový činitel prostupu tepla")))
        Assert.Equal(DataRowState.Modified, ds.Hmoždinky.Rows.Find(1).RowState)
        Assert.Equal("Nová", Assert.Single(ds.Hmoždinky.Select(Nothing, Nothing, DataViewRowState.Added))("typ"))
        Assert.Equal(0.777, CDbl(ds.Materiál.Rows(0)("lambda")))
        Assert.Equal(DataRowState.Modified, ds.Materiál.Rows(0).RowState)
        Assert.Equal(ConnectionState.Closed, hmozdinky.Connection.State)
    End Sub

    ''' <summary>
    ''' A successful save writes the inserts, updates and deletes of several tables (new rows numbered
    ''' by the database) and leaves the DataSet with no changes.
    ''' </summary>
    <Fact>
    Public Sub UpdateAll_WritesInsertsUpdatesAndDeletes()
        Dim ds As New RealDataSet
        Dim hmozdinky As New HmoždinkyTableAdapter, povrchy As New PovrchyTableAdapter
        Dim manager As New TableAdapterManager With {.HmoždinkyTableAdapter = hmozdinky, .PovrchyTableAdapter = povrchy}
        hmozdinky.Fill(ds.Hmoždinky)
        povrchy.Fill(ds.Povrchy)
        Dim maxId = CLng(Sql("SELECT MAX(ID) FROM [Hmoždinky]"))
        ds.Hmoždinky.Rows.Add(Nothing, "Nová", 0.25)
        ds.Povrchy.Rows.Find(1)("emisivita") = 0.5
        Dim deleted = CInt(ds.Povrchy.Rows(ds.Povrchy.Rows.Count - 1)("ID"))
        ds.Povrchy.Rows(ds.Povrchy.Rows.Count - 1).Delete()

        Assert.Equal(3, manager.UpdateAll(ds))

        Assert.False(ds.HasChanges)
        Assert.Equal(0.25, CDbl(Sql("SELECT [bodový činitel prostupu tepla] FROM [Hmoždinky] WHERE [typ] = 'Nová' AND ID > " & maxId)))
        Assert.Equal(0.5, CDbl(Sql("SELECT emisivita FROM [Povrchy] WHERE ID = 1")))
        Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM [Povrchy] WHERE ID = " & deleted)))
    End Sub
End Class
