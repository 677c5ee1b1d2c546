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

    ''' <summary>The calculated periods in the order of the cbVypisObdobi items.</summary>
    Private vypisObdobi As New List(Of enObdobi)

    ''' <summary>True while code fills the listing combo boxes; their handlers then draw nothing.</summary>
    Private bPlnimVypis As Boolean

    ''' <summary>
    ''' Fills cbVypisObdobi with the calculated periods in the order they were calculated (U,
    ''' design, the 13788 months from the first to the last, the 730540 periods) and offers the
    ''' axes x, y, z. Selects the period shown in the 3D window, otherwise the first.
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
        ' The default axis is the thickness direction: x for a wall, y otherwise.
        If cbVypisVeSmeru.SelectedIndex < 0 Then cbVypisVeSmeru.SelectedIndex = If(OutputWindow1.MeshBlock1.typKce = enTypKonstrukce.wall, 0, 1)

        If vypisObdobi.Count > 0 Then
            cbVypisObdobi.SelectedIndex = Math.Max(vypisObdobi.IndexOf(OutputWindow1.obdobi), 0)
            NaplnitVypisSouradnice(vypisObdobi(cbVypisObdobi.SelectedIndex))
        End If
        bPlnimVypis = False
    End Sub

    ''' <summary>
    ''' Fills the combo boxes with the mesh node coordinates of the period in mm and selects the
    ''' middle node.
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
    ''' Lists the mesh nodes of the chosen period along the chosen axis (the combo boxes give the
    ''' other two coordinates) into txtVypisPoli as semicolon CSV, and charts the temperature and
    ''' the vapour pressures against thermal resistance (ChartTeplotavsR) and against equivalent
    ''' diffusion thickness (ChartTeplotavsSd), and relative humidity against the coordinate
    ''' (ChartRhvsX). R and Sd add up from the first node: the stretch between two nodes belongs to
    ''' the cell of the lower node, so it adds dx / lambda and dx * mju of that cell's material.
    ''' </summary>
    Private Sub VypisPoliDrawCharts()
        If cbVypisObdobi.SelectedIndex < 0 Then
            Services.mbox(My.Resources.str_Nejprve_vyberte_vypoctove_obdobi)
            Exit Sub
        End If
        Dim obd As enObdobi = vypisObdobi(cbVypisObdobi.SelectedIndex)
        ' A new calculation empties the coordinate combo boxes (bUlohaJeVypoctena).
        If cbVypisXValue.Items.Count = 0 Then NaplnitVypisSouradnice(obd)

        Dim mb As MeshBlock3D = OutputWindow1.MeshBlock1
        Dim smer As Integer = cbVypisVeSmeru.SelectedIndex
        Dim osy()() As Double = {mb.X(obd), mb.Y(obd), mb.Z(obd)}
        Dim idx() As Integer = {cbVypisXValue.SelectedIndex, cbVypisYValue.SelectedIndex, cbVypisZValue.SelectedIndex}
        Dim osaA As Integer = (smer + 1) Mod 3, osaB As Integer = (smer + 2) Mod 3
        If osaA > osaB Then
            Dim pom = osaA : osaA = osaB : osaB = pom
        End If

        ' The cell beside the listed line: on the upper mesh boundary the cell below it is taken.
        Dim bunka() As Integer = CType(idx.Clone, Integer())
        If bunka(osaA) = osy(osaA).Length - 1 AndAlso bunka(osaA) > 0 Then bunka(osaA) -= 1
        If bunka(osaB) = osy(osaB).Length - 1 AndAlso bunka(osaB) > 0 Then bunka(osaB) -= 1

        Dim hlavicky() As String = {My.Resources.str_Vypis_za_obdobi_Ve_smeru_osy_mm_mm, My.Resources.str_Vypis_za_obdobi_ve_smeru_osy_mm_mm1, My.Resources.str_Vypis_za_obdobi_ve_smeru_osy_mm_mm2}
        Dim vypis As New System.Text.StringBuilder
        ' The header has the columns period; axis; fixed coordinates, with their values below it.
        vypis.AppendLine(hlavicky(smer))
        vypis.AppendLine(Blocks3D.CommonFunctions.ObdobiToString(obd) & ";;" & Math.Round(osy(osaA)(idx(osaA)) * 1000, 1) & ";" & Math.Round(osy(osaB)(idx(osaB)) * 1000, 1))
        vypis.AppendLine()
        ' The node columns: node index; coordinate along the axis; R; Sd; temperature; psat; p.
        Dim sloupce() As String = {My.Resources.str_index_uzlu_mm_Km_Sd_teplota_sat_Pa_Pa, My.Resources.str_index_uzlu_mm_Km_Sd_teplota_sat_Pa_Pa1, My.Resources.str_index_uzlu_mm_Km_Sd_teplota_sat_Pa_Pa2}
        vypis.AppendLine(sloupce(smer))

        Dim rTeplotaR = NovaRada(My.Resources.str_teplota, Drawing.Color.Red, False), rTlakR = NovaRada(My.Resources.str_tlak_par, MDIParent1.Modra, True), rPsatR = NovaRada(My.Resources.str_tlak_sytych_par, MDIParent1.Oranzova, True)
        Dim rTeplotaSd = NovaRada(My.Resources.str_teplota, Drawing.Color.Red, False), rTlakSd = NovaRada(My.Resources.str_tlak_par, MDIParent1.Modra, True), rPsatSd = NovaRada(My.Resources.str_tlak_sytych_par, MDIParent1.Oranzova, True)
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
            Dim uzel As Uzel3D = mb.uzly(obd)(idx(0), idx(1), idx(2))
            Dim psat As Double = MyMath.P_sat(uzel.temperature)
            Dim rh As Double = 100 * uzel.pressure / psat

            Dim radek() As Double = {n, Math.Round(osy(smer)(n) * 1000, 1), Math.Round(R, 3), Math.Round(Sd, 3),
                                     Math.Round(uzel.temperature, 2), Math.Round(psat, 1), Math.Round(uzel.pressure, 1)}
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

    ''' <summary>A line series of the listing charts; pressures go on the secondary Y axis.</summary>
    Private Function NovaRada(nazev As String, barva As Drawing.Color, bOsaY2 As Boolean) As Series
        Dim rada As New Series(nazev)
        rada.ChartType = SeriesChartType.Line
        rada.Color = barva
        rada.BorderWidth = 2
        If bOsaY2 Then rada.YAxisType = AxisType.Secondary
        Return rada
    End Function

    ''' <summary>Saves the listing (txtVypisPoli is semicolon CSV) into the chosen file.</summary>
    Private Sub btnVypisSaveCSV_Click(sender As Object, e As EventArgs) Handles btnVypisSaveCSV.Click
        Dim cesta As String = Services.SaveAs(My.Settings.WorkingDir, My.Resources.str_soubory_csv & " (*.csv)|*.csv", Nothing)
        If cesta <> "" Then IO.File.WriteAllText(cesta, txtVypisPoli.Text, System.Text.Encoding.UTF8)
    End Sub

    Private Sub cbVypisObdobi_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbVypisObdobi.SelectionChangeCommitted
        NaplnitVypisSouradnice(vypisObdobi(cbVypisObdobi.SelectedIndex))
        VypisPoliDrawCharts()
    End Sub

    ''' <summary>The coordinate along the listing axis is not chosen, so its combo box is disabled.</summary>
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

    ''' <summary>Undoes every zoom the user made on the chart axes by selecting with the mouse.</summary>
    Private Sub ZoomReset(graf As Chart)
        With graf.ChartAreas("ChartArea1")
            .AxisX.ScaleView.ZoomReset(0)
            .AxisY.ScaleView.ZoomReset(0)
            .AxisY2.ScaleView.ZoomReset(0)
        End With
    End Sub

    ''' <summary>
    ''' The field listing makes sense only for a calculated task; otherwise the tab does not open.
    ''' </summary>
    Private Sub tcKonstrukce_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tcKonstrukce.Selecting
        If e.TabPage Is tpVypisPoli AndAlso Not bUlohaJeVypoctena Then
            Services.mbox(My.Resources.str_Uloha_jeste_nebyla_vypoctena_Vypocet)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Opening the listing tab offers the calculated periods; after a new calculation (empty
    ''' listing) the listing is drawn at once.
    ''' </summary>
    Private Sub tcKonstrukce_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcKonstrukce.SelectedIndexChanged
        If tcKonstrukce.SelectedTab Is tpVypisPoli Then
            NaplnitVypisObdobi()
            If txtVypisPoli.Text = "" AndAlso cbVypisObdobi.SelectedIndex >= 0 Then VypisPoliDrawCharts()
        End If
    End Sub
End Class
