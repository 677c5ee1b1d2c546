' The climate wizard (frmKlimaVenkovni) as the user drives it: country, then locality or region
' and altitude, to the design outdoor temperature. It reads the CSV files of the country folder
' beside the program (the build copies them beside the tests); its paths are written with
' backslashes, which Mono finds with MONO_IOMAP=all (set by the CI). Under the test host,
' Application.StartupPath is the host's folder, not the program's, so the test puts the country
' folder where cbStat_SelectedIndexChanged would (langDir, the program's folder & "\" & country)
' and runs that handler's loader on this thread.
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

<Collection("Program settings and message boxes")>
Public Class KlimaTests

    ''' <summary>What the user's pick in a drop-down list raises (the wizard handles only that).</summary>
    Private Shared Sub Commit(cb As ComboBox, item As String)
        cb.SelectedItem = item
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(cb, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Liberec (Česká republika) takes its region, altitude, design temperature and heating season
    ''' from the localities file; the design temperature is the file's -18, not the region formula's
    ''' -17 for 357 m, and it stays when the field is entered. An altitude typed by hand, 300 m, gives floor(a + b * 2) with the region's a
    ''' and b from the regions file: -17 in region C, -13 in region A. After a change of country to
    ''' Slovenská republika the region list holds that country's regions only, and Oblasť III gives -15.
    ''' </summary>
    <Fact>
    Public Sub Wizard_CountryLocality_GivesDesignTemperatureFromCsv()
        ' The loader switches the cross-thread check off for the whole process; it is put back.
        Dim kontrola = Control.CheckForIllegalCrossThreadCalls
        Try
            Using boxes As New MessageBoxCloser, f As New frmKlimaVenkovni
                Dim t = GetType(frmKlimaVenkovni), flags = BindingFlags.Instance Or BindingFlags.NonPublic
                t.GetField("langDir", flags).SetValue(f, AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\Česká republika")
                t.GetMethod("fillCollLokality", flags).Invoke(f, Nothing)
                Assert.Empty(boxes.Texts)
                Assert.Equal(1, f.cbTem.SelectedIndex)
                Assert.Equal(New Object() {"12", "13", "15"}, f.cbTem.Items.Cast(Of Object).ToArray())

                Commit(f.cbLokalita, "Liberec")
                Assert.Equal("Oblast C", f.cbOblast.Text)
                Assert.Equal("357", f.txtm_n_m.Text)
                Assert.Equal("-18", f.txtTeplotaVenkovni.Text)
                Assert.Equal(2.9, CDbl(f.txtTextPrum.Text))
                Assert.Equal("237", f.txtDelkaOtopObd.Text)
                ' focusing the field keeps the file's value
                GetType(Control).GetMethod("OnEnter", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.txtTeplotaVenkovni, {EventArgs.Empty})
                Assert.Equal("-18", f.txtTeplotaVenkovni.Text)

                f.txtm_n_m.Text = "300"
                Assert.Equal("-17", f.txtTeplotaVenkovni.Text)
                f.cbOblast.SelectedItem = "Oblast A"
                Assert.Equal("-13", f.txtTeplotaVenkovni.Text)

                t.GetField("langDir", flags).SetValue(f, AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\Slovenská republika")
                t.GetMethod("fillCollLokality", flags).Invoke(f, Nothing)
                Assert.Equal(New Object() {"Oblasť I", "Oblasť II", "Oblasť III", "Oblasť IV"}, f.cbOblast.Items.Cast(Of Object).ToArray())
                f.cbOblast.SelectedItem = "Oblasť III"
                Assert.Equal("-15", f.txtTeplotaVenkovni.Text)
                Assert.Empty(boxes.Texts)
            End Using
        Finally
            Control.CheckForIllegalCrossThreadCalls = kontrola
        End Try
    End Sub
    ''' <summary>
    ''' Two loaders at once, as two quick changes of country start them on their threads, while the
    ''' wizard is shown: the lists end with the country's localities, regions and heating-season
    ''' columns once each.
    ''' </summary>
    <Fact>
    Public Sub Wizard_LoadersOfQuickCountryChanges_FillTheListsOnce()
        Dim kontrola = Control.CheckForIllegalCrossThreadCalls
        Try
            Using boxes As New MessageBoxCloser, f As New frmKlimaVenkovni
                f.Show()
                Dim t = GetType(frmKlimaVenkovni), flags = BindingFlags.Instance Or BindingFlags.NonPublic
                t.GetField("langDir", flags).SetValue(f, AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\Česká republika")
                Dim chyby As New Concurrent.ConcurrentBag(Of Exception)
                Dim nacitani As Threading.ThreadStart = Sub()
                                                           Try
                                                               t.GetMethod("fillCollLokality", flags).Invoke(f, Nothing)
                                                           Catch ex As Exception
                                                               chyby.Add(ex)
                                                           End Try
                                                       End Sub
                Dim vlakna = {New Threading.Thread(nacitani), New Threading.Thread(nacitani)}
                For Each v In vlakna : v.Start() : Next
                Do While vlakna.Any(Function(v) v.IsAlive)
                    Application.DoEvents()
                Loop
                Assert.Empty(chyby)
                Dim lokality = f.cbLokalita.Items.Cast(Of Object).ToArray()
                Assert.Contains("Liberec", lokality)
                Assert.Equal(lokality.Distinct().Count(), lokality.Length)
                Assert.Equal(New Object() {"Oblast A", "Oblast B", "Oblast C"}, f.cbOblast.Items.Cast(Of Object).ToArray())
                Assert.Equal(New Object() {"12", "13", "15"}, f.cbTem.Items.Cast(Of Object).ToArray())
                Assert.Empty(boxes.Texts)
            End Using
        Finally
            Control.CheckForIllegalCrossThreadCalls = kontrola
        End Try
    End Sub
    ''' <summary>
    ''' The exterior side of a wall behind a ventilated air layer, as the wizard fills it: every
    ''' month takes the layer's Rse 0.13, and the design row the design temperature in English too.
    ''' </summary>
    <Fact>
    Public Sub UcKlima_ExteriorBehindAVentilatedLayer_TakesItsRse_AndTheDesignTemperatureInEnglish()
        Dim ui = Threading.Thread.CurrentThread.CurrentUICulture
        Try
            Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("en-US")
            Using boxes As New MessageBoxCloser, uc As New ucKlima
                Dim prumTe As Double
                uc.rbIsExternal.Checked = True
                uc.FillVnejsiAndVnitrni(False, 300, -15, frmKlimaVenkovni.enVenkovniKlima.VetranaVzduchVrstva, 20, 50, 3, Bratemex.Blocks3D.enTypKonstrukce.wall, prumTe, 0, "")
                Assert.Equal(12, uc.dgw13788.Rows.Count)
                For Each r As DataGridViewRow In uc.dgw13788.Rows
                    Assert.Equal(0.13, CDbl(r.Cells("dgwcolVrstvaRs13788").Value))
                Next
                Assert.Equal(-15.0, CDbl(uc.dgwNavrhove.Rows(0).Cells("dgwcolTeNavrhove").Value))
                Assert.Empty(boxes.Texts)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentUICulture = ui
        End Try
    End Sub
End Class
