Imports System.Windows.Forms.DataVisualization.Charting
Imports Bratemex.Blocks3D

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ignores sender and e; all listing and chart work happens in VypisPoliDrawCharts.
    ''' </summary>
    Private Sub btnVypisPoli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVypisPoli.Click
        VypisPoliDrawCharts()
    End Sub

    ''' <summary>vypočtená období v pořadí položek cbVypisObdobi</summary>
    Private vypisObdobi As New List(Of enObdobi)

    ''' <summary>True, dokud kód plní kombo boxy výpisu; jejich handlery pak nic nekreslí</summary>
    Private bPlnimVypis As Boolean

    ''' <summary>
    ''' Naplní cbVypisObdobi vypočtenými obdobími ve stejném pořadí, v jakém se počítala (U,
    ''' návrhové, měsíce 13788 od prvního do posledního, období 730540), a nabídne osy x, y, z.
    ''' Vybere období zobrazené ve 3D okně, jinak první.
    ''' </summary>
    Private Sub NaplnitVypisObdobi()
        bPlnimVypis = True
        cbVypisObdobi.Items.Clear()
        vypisObdobi.Clear()
        With OutputWindow1.MeshBlock1
            If .bVypocetU Then vypisObdobi.Add(enObdobi.U)
            If .bVypocetVNavrhovych Then vypisObdobi.Add(enObdobi.Navrhove)
            If .bVypocetDle13788 Then
                Dim mesic As enObdobi = prvniMesicVypoctu13788
                Do
                    vypisObdobi.Add(mesic)
                    If mesic = posledniMesicVypoctu13788 Then Exit Do
                    mesic += 1
                    If mesic = enObdobi.U Then mesic = enObdobi.January
                Loop
            End If
            If .bVypocetDle730540 Then
                For obd As enObdobi = enObdobi.obdobi1 To .posledniObdobi730540
                    vypisObdobi.Add(obd)
                Next
            End If
        End With
        For Each obd In vypisObdobi
            cbVypisObdobi.Items.Add(Blocks3D.CommonFunctions.ObdobiToString(obd))
        Next

        If cbVypisVeSmeru.Items.Count = 0 Then cbVypisVeSmeru.Items.AddRange({"x", "y", "z"})
        ' Výchozí osa je směr tloušťky: u stěny x, jinak y.
        If cbVypisVeSmeru.SelectedIndex < 0 Then cbVypisVeSmeru.SelectedIndex = If(OutputWindow1.MeshBlock1.typKce = enTypKonstrukce.wall, 0, 1)

        If vypisObdobi.Count > 0 Then
            cbVypisObdobi.SelectedIndex = Math.Max(vypisObdobi.IndexOf(OutputWindow1.obdobi), 0)
            NaplnitVypisSouradnice(vypisObdobi(cbVypisObdobi.SelectedIndex))
        End If
        bPlnimVypis = False
    End Sub

    ''' <summary>
    ''' Naplní kombo boxy souřadnicemi uzlů sítě daného období v mm a vybere prostřední uzel.
    ''' </summary>
    Private Sub NaplnitVypisSouradnice(obd As enObdobi)
        Dim bPlnil As Boolean = bPlnimVypis
        bPlnimVypis = True
        With OutputWindow1.MeshBlock1
            Dim osy()() As Double = {.X(obd), .Y(obd), .Z(obd)}
            Dim komba() As ComboBox = {cbVypisXValue, cbVypisYValue, cbVypisZValue}
            For osa = 0 To 2
                komba(osa).Items.Clear()
                For Each souradnice In osy(osa)
                    komba(osa).Items.Add(Math.Round(souradnice * 1000, 1))
                Next
                komba(osa).SelectedIndex = komba(osa).Items.Count \ 2
            Next
        End With
        bPlnimVypis = bPlnil
    End Sub

    ''' <summary>
    ''' Vypíše uzly sítě zvoleného období podél zvolené osy (ostatní dvě souřadnice dávají kombo
    ''' boxy) do txtVypisPoli jako CSV se středníky a nakreslí teplotu a tlaky vodní páry podle
    ''' tepelného odporu (ChartTeplotavsR) a podle ekvivalentní difuzní tloušťky (ChartTeplotavsSd)
    ''' a relativní vlhkost podle souřadnice (ChartRhvsX). R a Sd se sčítají od prvního uzlu: úsek
    ''' mezi dvěma uzly patří buňce dolního uzlu, tedy dx / lambda a dx * mju jeho materiálu.
    ''' </summary>
    Private Sub VypisPoliDrawCharts()
        If cbVypisObdobi.SelectedIndex < 0 Then
            Services.mbox(My.Resources.str_Nejprve_vyberte_vypoctove_obdobi)
            Exit Sub
        End If
        Dim obd As enObdobi = vypisObdobi(cbVypisObdobi.SelectedIndex)
        ' Nový výpočet kombo boxy souřadnic vyprázdní (bUlohaJeVypoctena).
        If cbVypisXValue.Items.Count = 0 Then NaplnitVypisSouradnice(obd)

        Dim mb As MeshBlock3D = OutputWindow1.MeshBlock1
        Dim smer As Integer = cbVypisVeSmeru.SelectedIndex
        Dim osy()() As Double = {mb.X(obd), mb.Y(obd), mb.Z(obd)}
        Dim idx() As Integer = {cbVypisXValue.SelectedIndex, cbVypisYValue.SelectedIndex, cbVypisZValue.SelectedIndex}
        Dim osaA As Integer = (smer + 1) Mod 3, osaB As Integer = (smer + 2) Mod 3
        If osaA > osaB Then
            Dim pom = osaA : osaA = osaB : osaB = pom
        End If

        ' Buňka vedle vyšetřované přímky: na horní hranici sítě se bere buňka pod ní.
        Dim bunka() As Integer = CType(idx.Clone, Integer())
        If bunka(osaA) = osy(osaA).Length - 1 AndAlso bunka(osaA) > 0 Then bunka(osaA) -= 1
        If bunka(osaB) = osy(osaB).Length - 1 AndAlso bunka(osaB) > 0 Then bunka(osaB) -= 1

        Dim hlavicky() As String = {My.Resources.str_Vypis_za_obdobi_Ve_smeru_osy_mm_mm, My.Resources.str_Vypis_za_obdobi_ve_smeru_osy_mm_mm1, My.Resources.str_Vypis_za_obdobi_ve_smeru_osy_mm_mm2}
        Dim vypis As New System.Text.StringBuilder
        ' Hlavička nese sloupce období; osa; pevné souřadnice, pod ní jsou jejich hodnoty.
        vypis.AppendLine(hlavicky(smer))
        vypis.AppendLine(Blocks3D.CommonFunctions.ObdobiToString(obd) & ";;" & Math.Round(osy(osaA)(idx(osaA)) * 1000, 1) & ";" & Math.Round(osy(osaB)(idx(osaB)) * 1000, 1))
        vypis.AppendLine()
        Dim nazvyOs() As String = {"x", "y", "z"}
        vypis.AppendLine(nazvyOs(smer) & " (mm);θ (°C);p (Pa);psat (Pa);φ (%);R (m2K/W);Sd (m);λ (W/mK);µ (-)")

        Dim rTeplotaR = NovaRada("θ (°C)", Drawing.Color.Red, False), rTlakR = NovaRada("p (Pa)", MDIParent1.Modra, True), rPsatR = NovaRada("psat (Pa)", MDIParent1.Oranzova, True)
        Dim rTeplotaSd = NovaRada("θ (°C)", Drawing.Color.Red, False), rTlakSd = NovaRada("p (Pa)", MDIParent1.Modra, True), rPsatSd = NovaRada("psat (Pa)", MDIParent1.Oranzova, True)
        Dim rRh = NovaRada("φ (%)", MDIParent1.Modra, False)

        Dim R As Double = 0, Sd As Double = 0
        For n = 0 To osy(smer).Length - 1
            If n > 0 Then
                bunka(smer) = n - 1
                Dim m As Matter = mb.uzly(obd)(bunka(0), bunka(1), bunka(2)).Matter
                Dim dx As Double = osy(smer)(n) - osy(smer)(n - 1)
                R += dx / m.lambda
                Sd += dx * m.mju
            End If
            idx(smer) = n
            bunka(smer) = Math.Min(n, osy(smer).Length - 2)
            Dim mat As Matter = mb.uzly(obd)(bunka(0), bunka(1), bunka(2)).Matter
            Dim uzel As Uzel3D = mb.uzly(obd)(idx(0), idx(1), idx(2))
            Dim psat As Double = MyMath.P_sat(uzel.temperature)
            Dim rh As Double = 100 * uzel.pressure / psat

            Dim radek() As Double = {Math.Round(osy(smer)(n) * 1000, 1), Math.Round(uzel.temperature, 2), Math.Round(uzel.pressure, 1), Math.Round(psat, 1), Math.Round(rh, 1),
                                     Math.Round(R, 3), Math.Round(Sd, 3), mat.lambda, mat.mju}
            vypis.AppendLine(String.Join(";", Array.ConvertAll(radek, Function(v) CStr(v))))

            rTeplotaR.Points.AddXY(R, uzel.temperature) : rTlakR.Points.AddXY(R, uzel.pressure) : rPsatR.Points.AddXY(R, psat)
            rTeplotaSd.Points.AddXY(Sd, uzel.temperature) : rTlakSd.Points.AddXY(Sd, uzel.pressure) : rPsatSd.Points.AddXY(Sd, psat)
            rRh.Points.AddXY(osy(smer)(n) * 1000, rh)
        Next
        txtVypisPoli.Text = vypis.ToString

        ChartTeplotavsR.Series.Clear()
        ChartTeplotavsR.Series.Add(rTeplotaR) : ChartTeplotavsR.Series.Add(rTlakR) : ChartTeplotavsR.Series.Add(rPsatR)
        ChartTeplotavsSd.Series.Clear()
        ChartTeplotavsSd.Series.Add(rTeplotaSd) : ChartTeplotavsSd.Series.Add(rTlakSd) : ChartTeplotavsSd.Series.Add(rPsatSd)
        ChartRhvsX.Series.Clear()
        ChartRhvsX.Series.Add(rRh)
        For Each graf In {ChartTeplotavsR, ChartTeplotavsSd, ChartRhvsX}
            graf.ResetAutoValues()
        Next
    End Sub

    ''' <summary>Čárová řada grafu výpisu; tlaky patří na druhou osu Y.</summary>
    Private Function NovaRada(nazev As String, barva As Drawing.Color, bOsaY2 As Boolean) As Series
        Dim rada As New Series(nazev)
        rada.ChartType = SeriesChartType.Line
        rada.Color = barva
        rada.BorderWidth = 2
        If bOsaY2 Then rada.YAxisType = AxisType.Secondary
        Return rada
    End Function

    ''' <summary>Uloží výpis (txtVypisPoli je CSV se středníky) do zvoleného souboru.</summary>
    Private Sub btnVypisSaveCSV_Click(sender As Object, e As EventArgs) Handles btnVypisSaveCSV.Click
        Dim cesta As String = Services.SaveAs(My.Settings.WorkingDir, My.Resources.str_soubory_csv & " (*.csv)|*.csv", Nothing)
        If cesta <> "" Then IO.File.WriteAllText(cesta, txtVypisPoli.Text, System.Text.Encoding.UTF8)
    End Sub

    Private Sub cbVypisObdobi_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbVypisObdobi.SelectionChangeCommitted
        NaplnitVypisSouradnice(vypisObdobi(cbVypisObdobi.SelectedIndex))
        VypisPoliDrawCharts()
    End Sub

    ''' <summary>Souřadnice ve směru výpisu se nevolí, proto je její kombo box vypnutý.</summary>
    Private Sub cbVypisVeSmeru_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbVypisVeSmeru.SelectedIndexChanged
        cbVypisXValue.Enabled = cbVypisVeSmeru.SelectedIndex <> 0
        cbVypisYValue.Enabled = cbVypisVeSmeru.SelectedIndex <> 1
        cbVypisZValue.Enabled = cbVypisVeSmeru.SelectedIndex <> 2
        If Not bPlnimVypis Then VypisPoliDrawCharts()
    End Sub

    Private Sub cbVypisXValue_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbVypisXValue.SelectedIndexChanged, cbVypisYValue.SelectedIndexChanged, cbVypisZValue.SelectedIndexChanged
        If Not bPlnimVypis Then VypisPoliDrawCharts()
    End Sub

    Private Sub btnZoomResetR_Click(sender As Object, e As EventArgs) Handles btnZoomResetR.Click
        ZoomReset(ChartTeplotavsR)
    End Sub

    Private Sub btnZoomResetSd_Click(sender As Object, e As EventArgs) Handles btnZoomResetSd.Click
        ZoomReset(ChartTeplotavsSd)
    End Sub

    Private Sub btnZoomResetX_Click(sender As Object, e As EventArgs) Handles btnZoomResetX.Click
        ZoomReset(ChartRhvsX)
    End Sub

    ''' <summary>Zruší všechna přiblížení os grafu, která uživatel udělal výběrem myší.</summary>
    Private Sub ZoomReset(graf As Chart)
        With graf.ChartAreas("ChartArea1")
            .AxisX.ScaleView.ZoomReset(0)
            .AxisY.ScaleView.ZoomReset(0)
            .AxisY2.ScaleView.ZoomReset(0)
        End With
    End Sub

    ''' <summary>
    ''' Výpis polí má smysl jen pro vypočtenou úlohu; jinak se záložka neotevře.
    ''' </summary>
    Private Sub tcKonstrukce_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tcKonstrukce.Selecting
        If e.TabPage Is tpVypisPoli AndAlso Not bUlohaJeVypoctena Then
            Services.mbox(My.Resources.str_Uloha_jeste_nebyla_vypoctena_Vypocet)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Při otevření záložky výpisu se nabídnou vypočtená období; po novém výpočtu (prázdný výpis)
    ''' se výpis rovnou vykreslí.
    ''' </summary>
    Private Sub tcKonstrukce_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcKonstrukce.SelectedIndexChanged
        If tcKonstrukce.SelectedTab Is tpVypisPoli Then
            NaplnitVypisObdobi()
            If txtVypisPoli.Text = "" AndAlso cbVypisObdobi.SelectedIndex >= 0 Then VypisPoliDrawCharts()
        End If
    End Sub
End Class
