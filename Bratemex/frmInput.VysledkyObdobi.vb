' Finishes each background calculation period and chains the next one. When bgwVypocet completes,
' the handler reads the period just solved from MeshBlock1, derives heat-transfer, vapour and
' surface-humidity results, and appends them to txtVysledkyConsole. It then picks the next period,
' seeds its mesh with CopyMeshFromObdobiToObdobi and calls RunWorkerAsync, so the handler runs
' again after every period. The chain runs U first, then the design period, then the 13788 monthly
' cycle, then the 730540 periods, and skips any stage whose bVypocet flag is off. Per-period
' result strings and surface arrays are form fields indexed by period; the run ends at
' UlohaVypocetnaCheck, which marks the task computed and opens the heat-map view.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading
Imports Microsoft.Office.Interop
Imports Bratemex.Blocks3D.CommonFunctions
Imports Bratemex.Blocks3D
Imports Bratemex.MyMath
Imports Bratemex.Services
Imports Bratemex.My.Resources
Imports System.Windows.Input
Imports System.Windows.Controls
Imports System.Windows
Imports Bratemex.MyControls
Imports System.Linq
Imports MigraDoc
Imports PdfSharp.Charting

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form
#Region "Event Handlers"

    ''' <summary>
    ''' Runs on the UI thread after each worker pass. MeshBlock1.obdobi must still name the period
    ''' the worker solved, because every result below is read and stored under that index.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwVypocet.RunWorkerCompleted

        ' A stop request takes precedence over all results: the flags are cleared and the chain
        ' ends without output, without another pass and without opening the heat-map view.
        If OutputWindow1.MeshBlock1.UkoncitVypocet Then
            frmMessage1.Hide()
            mboxEx(str_Vypocet_byl_ukoncen)
            bUlohaJeVypoctena = False
            IsCalculating = False
            Me.Cursor = System.Windows.Forms.Cursors.Arrow
            Exit Sub
        End If

        ' The Select below branches on this local copy. MeshBlock1.obdobi itself is advanced later
        ' to name the next pass, and a cancelled month overwrites the local copy to force the end
        ' of the year.
        Dim jakeObdobi As Blocks3D.enObdobi = OutputWindow1.MeshBlock1.obdobi
        OutputWindow1.obdobi = jakeObdobi
        OutputWindow1.ViewMode = Blocks3D.enViewMode.heatmap

        ' Surface humidity and moisture results are produced for the design period, for every
        ' month and for 730540 periods up to posledniObdobi730540; U and any later 730540 slot
        ' skip them.
        Dim PocitatOdpar As Boolean
        If jakeObdobi = Blocks3D.enObdobi.Navrhove Then
            PocitatOdpar = True
        ElseIf jakeObdobi = Blocks3D.enObdobi.U Then
            PocitatOdpar = False
        ElseIf (jakeObdobi <= Blocks3D.enObdobi.December And jakeObdobi >= Blocks3D.enObdobi.January) _
        Or (jakeObdobi <= OutputWindow1.MeshBlock1.posledniObdobi730540 And jakeObdobi >= Blocks3D.enObdobi.obdobi1) Then
            PocitatOdpar = True
        Else
            PocitatOdpar = False
        End If

        With OutputWindow1.MeshBlock1

            ' Reference area for the per-area results of the characteristic-section branch; the
            ' other branch divides by the sum of the internal surface components Si instead.
            Dim dPlocha As Double = .S
            ' With a characteristic section and exactly two boundary definitions, results are
            ' expressed per square metre of .S.
            If .IsCharakteristickyVysek.Length > 0 AndAlso .collOfBoundaryDefinitions.Count = 2 Then
                If jakeObdobi = Blocks3D.enObdobi.U Then
                    ' The sum of absolute boundary fluxes counts the same heat once entering and
                    ' once leaving, so halving it gives the through flux. Example: 40 W / 2 / 2 m²
                    ' / |20 − (−15)| K ≈ 0.286 W/(m²K).
                    U = .AbsTokHeatPresOkrajPodminky / 2 / dPlocha / Math.Abs(.TiaPrum(jakeObdobi) - .TePrum(jakeObdobi))
                    ' The ± term scales U by the sum of the convergence and discretisation test
                    ' values. With 0.01 and 0.02 and U = 0.286, it is about 0.009 W/(m²K).
                    strU(jakeObdobi) = String.Format(" U = ({0:0.000}  ± {1:0.000}) W/(m2K)", U, (.TestKonvergenceHeat(jakeObdobi) + .TestDiskreditaceHeat) * U) & vbNewLine
                End If
                ' The vapour flux is halved for the same reason as the heat flux. Condensation,
                ' evaporation potential and moisture are totals for the period divided by the same
                ' area.
                strDifuze(jakeObdobi) = String.Format(str_Stredni_tok_vodni_pary_pres_okraj, .AbsTokVapourPresOkrajPodminky / 2 / dPlocha) & vbNewLine
                strKondenzace(jakeObdobi) = String.Format(str_Kondenzace_obdobi_kg, .KondenzaceV_Obdobi_kg(jakeObdobi) / dPlocha) & vbNewLine
                strOdpar(jakeObdobi) = String.Format(str_Potencial_odparu_obdobi_kg, .PotencialOdparuV_obdobi_kg(jakeObdobi) / dPlocha) & vbNewLine
                strVlhkost(jakeObdobi) = String.Format(str_Vlhkost_obdobi_kg, .Vlhkost_kg(jakeObdobi) / dPlocha) & vbNewLine
            Else
                ' Without a characteristic section no U is formed; the string reports the heat
                ' flux per total internal surface area (Si.x + Si.y + Si.z) and the total flux
                ' itself.
                strU(jakeObdobi) = String.Format(str_Soucinitel_prostupu_tepla_nelze_pro, .tokHeatPresVnitrniPovrchy / (.Si.x + .Si.y + .Si.z), .tokHeatPresVnitrniPovrchy) & vbNewLine
                strDifuze(jakeObdobi) = String.Format(str_Stredni_tok_vodni_pary_pres_vnitrni, .AbsTokVapourPresOkrajPodminky / 2 / (.Si.x + .Si.y + .Si.z)) & vbNewLine
                ' In this branch the period totals are shown unscaled, for the whole model.
                strKondenzace(jakeObdobi) = String.Format(str_Kondenzace_obdobi_kg_obdobi, .KondenzaceV_Obdobi_kg(jakeObdobi)) & vbNewLine
                strOdpar(jakeObdobi) = String.Format(str_Potencial_odparu_obdobi_kg_obdobi, .PotencialOdparuV_obdobi_kg(jakeObdobi)) & vbNewLine
                strVlhkost(jakeObdobi) = String.Format(str_Vlhkost_obdobi_kg_obdobi, .Vlhkost_kg(jakeObdobi)) & vbNewLine
            End If

            Dim i As Integer, j As Integer
            Dim bdOkrajDef As Boundary3D
            Dim bdCon As BoundaryConditionDefinition
            Dim IDOkrDefinice As String
            Dim Tsi As Double, psatMin As Double
            ' Linear thermal coupling values are only formed for the U period.
            If jakeObdobi = Blocks3D.enObdobi.U Then

                If OutputWindow1.MeshBlock1.IsDistensible.Length > 0 AndAlso .collOfBoundaryDefinitions.Count = 2 Then

                    ' An axis qualifies when the model is extensible along it and both the
                    ' external (Se) and internal (Si) surfaces have area on at least one of the
                    ' two other axes.
                    If .IsDistensible.X AndAlso (.Se.Z > 0 Or .Se.Y > 0) AndAlso (.Si.Z > 0 Or .Si.Y > 0) Then
                        ' Uses the same halved flux as U, but divides by the model's length along
                        ' X instead of an area, giving W/(mK). Example: 40 W / 2 / 0.5 m / 35 K ≈
                        ' 1.143 W/(mK).
                        L2D.X = .AbsTokHeatPresOkrajPodminky / 2 / (.Max.X - .Min.X) / Math.Abs(.TiaPrum(jakeObdobi) - .TePrum(jakeObdobi))
                        strU(jakeObdobi) &= String.Format(str_Tepelna_propustnost_na_metr_delky_ve & vbNewLine & "    L2Dx = ({0:0.000}  ± {1:0.000}) W/(mK)", L2D.X, (.TestKonvergenceHeat(jakeObdobi) + .TestDiskreditaceHeat) * L2D.X) & vbNewLine
                    End If
                    If .IsDistensible.Y AndAlso (.Se.Z > 0 Or .Se.X > 0) AndAlso (.Si.Z > 0 Or .Si.X > 0) Then
                        ' Y and Z repeat the X rule with the axes permuted.
                        L2D.Y = .AbsTokHeatPresOkrajPodminky / 2 / (.Max.Y - .Min.Y) / Math.Abs(.TiaPrum(jakeObdobi) - .TePrum(jakeObdobi))
                        strU(jakeObdobi) &= String.Format(str_Tepelna_propustnost_na_metr_delky_ve1 & vbNewLine & "    L2Dy = ({0:0.000}  ± {1:0.000}) W/(mK)", L2D.Y, (.TestKonvergenceHeat(jakeObdobi) + .TestDiskreditaceHeat) * L2D.Y) & vbNewLine
                    End If
                    If .IsDistensible.Z AndAlso (.Se.X > 0 Or .Se.Y > 0) AndAlso (.Si.X > 0 Or .Si.Y > 0) Then
                        L2D.Z = .AbsTokHeatPresOkrajPodminky / 2 / (.Max.Z - .Min.Z) / Math.Abs(.TiaPrum(jakeObdobi) - .TePrum(jakeObdobi))
                        strU(jakeObdobi) &= String.Format(str_Tepelna_propustnost_na_metr_delky_ve & vbNewLine & "    L2Dz = ({0:0.000}  ± {1:0.000}) W/(mK)", L2D.Z, (.TestKonvergenceHeat(jakeObdobi) + .TestDiskreditaceHeat) * L2D.Z) & vbNewLine
                    End If
                End If
            End If

            ' Surface results depend on a vapour solution, so they run only for periods flagged
            ' above.
            If PocitatOdpar Then
                ' Slots hold per-boundary extremes, indexed from 1 by boundary. The sentinels make
                ' the first Math.Max or Math.Min take the node value directly. Slot 0 gets the
                ' same sentinels, but no loop below writes into it.
                RhMaxNaVnitrnichPovrsich(jakeObdobi)(0) = Single.MinValue
                Tsi_MinTeplotaNaVnitrnichPovrsich(jakeObdobi)(0) = Single.MaxValue
                ' fRsi is a running minimum over all internal-surface nodes of the design period
                ' and is reset only here. Monthly periods therefore reuse the design value left in
                ' the field.
                If jakeObdobi = Blocks3D.enObdobi.Navrhove Then fRsi = Single.MaxValue
                ' collOfBoundary3D is indexed from 1, matching the per-boundary slots. Every
                ' boundary's slots are reset, not only those of internal boundaries.
                For i = 1 To OutputWindow1.MeshBlock1.collOfBoundary3D.Count
                    bdOkrajDef = TryCast(OutputWindow1.MeshBlock1.collOfBoundary3D(i), Boundary3D)

                    RhMaxNaVnitrnichPovrsich(jakeObdobi)(i) = Single.MinValue
                    Tsi_MinTeplotaNaVnitrnichPovrsich(jakeObdobi)(i) = Single.MaxValue

                    bdCon = bdOkrajDef.BoundaryCondition
                    ' Only internal boundaries are evaluated; external ones keep their sentinel
                    ' values.
                    If bdCon.IsInternal Then
                        IDOkrDefinice = bdOkrajDef.BoundaryCondition.ID
                        Tsi = bdOkrajDef.BoundaryCondition.OkrajovaPodminka(jakeObdobi).T

                        bdCon = bdOkrajDef.BoundaryCondition
                        ' Saturation pressure at which the inside vapour pressure p would reach
                        ' the critical humidity Rhsicr, given in percent. Example: p = 1168 Pa
                        ' with Rhsicr = 80 gives 1460 Pa. T_sat then turns this into the lowest
                        ' acceptable surface temperature.
                        psatMin = bdOkrajDef.BoundaryCondition.OkrajovaPodminka(jakeObdobi).p / (bdCon.Rhsicr / 100)
                        Tsimin(jakeObdobi) = T_sat(psatMin)
                        If OutputWindow1.MeshBlock1.collOfBoundaryDefinitions.Count = 2 Then
                            ' Turns that minimum temperature into a factor between the outside
                            ' mean Te and the inside Tsi. Example: Tsimin 12.6 °C, Tsi 20 °C and
                            ' Te −15 °C give 27.6 / 35 ≈ 0.789.
                            fRsimin(jakeObdobi) = (Tsimin(jakeObdobi) - .TePrum(jakeObdobi)) / (Tsi - .TePrum(jakeObdobi))
                        End If
                        bdCon = bdOkrajDef.BoundaryCondition
                        ' Closed-form critical factor from the saturation-pressure ratio at Tsi.
                        ' Tsicr inverts the factor definition to get the matching surface
                        ' temperature, so a factor of 0 yields Te and a factor of 1 yields Tsi.
                        fRsicr(jakeObdobi) = 1 - (237.3 + 2.1 * Tsi) / (Tsi - .TePrum(jakeObdobi)) * 1 / (1.1 - 17.269 / Math.Log(bdOkrajDef.BoundaryCondition.OkrajovaPodminka(jakeObdobi).p / P_sat(Tsi) / (bdCon.Rhsicr / 100)))
                        Tsicr(jakeObdobi) = fRsicr(jakeObdobi) * (Tsi - .TePrum(jakeObdobi)) + .TePrum(jakeObdobi)

                        ' Scans the node box this boundary occupies in the current period's mesh.
                        ' A node belongs to the boundary when any of its three face boundaries
                        ' carries the condition's ID.
                        For l = bdOkrajDef.iMin(jakeObdobi) To bdOkrajDef.iMax(jakeObdobi)
                            For j = bdOkrajDef.jMin(jakeObdobi) To bdOkrajDef.jMax(jakeObdobi)
                                For k = bdOkrajDef.kMin(jakeObdobi) To bdOkrajDef.kMax(jakeObdobi)
                                    If .uzly(jakeObdobi)(l, j, k).Boundary.X.ID = IDOkrDefinice Or _
                                       .uzly(jakeObdobi)(l, j, k).Boundary.Y.ID = IDOkrDefinice Or _
                                       .uzly(jakeObdobi)(l, j, k).Boundary.Z.ID = IDOkrDefinice Then
                                        ' Node relative humidity in percent, from its vapour
                                        ' pressure over the saturation pressure at its
                                        ' temperature; the boundary keeps the highest value.
                                        RhMaxNaVnitrnichPovrsich(jakeObdobi)(i) = Math.Max(RhMaxNaVnitrnichPovrsich(jakeObdobi)(i), 100 * .uzly(jakeObdobi)(l, j, k).pressure / P_sat(.uzly(jakeObdobi)(l, j, k).temperature))
                                        ' The design period takes temperatures straight from the
                                        ' converged nodes. Other periods scale the stored design
                                        ' factor fRsi to their own Tsi and Te, so every matching
                                        ' node writes the same value.
                                        If jakeObdobi = Blocks3D.enObdobi.Navrhove Then
                                            Dim TemperatureKonverged As Double = .uzly(jakeObdobi)(l, j, k).temperature
                                            If OutputWindow1.MeshBlock1.collOfBoundaryDefinitions.Count = 2 Then
                                                ' Local temperature factor of this node. The minimum
                                                ' over the nodes of all internal boundaries is what
                                                ' gets reported as fRsi.
                                                Dim fRsi_local As Double = (TemperatureKonverged - .TePrum(jakeObdobi)) / (Tsi - .TePrum(jakeObdobi))
                                                fRsi = Math.Min(fRsi, fRsi_local)
                                            End If
                                            Tsi_MinTeplotaNaVnitrnichPovrsich(jakeObdobi)(i) = Math.Min(Tsi_MinTeplotaNaVnitrnichPovrsich(jakeObdobi)(i), TemperatureKonverged)
                                        Else
                                            If OutputWindow1.MeshBlock1.collOfBoundaryDefinitions.Count = 2 Then
                                                Tsi_MinTeplotaNaVnitrnichPovrsich(jakeObdobi)(i) = fRsi * (Tsi - .TePrum(jakeObdobi)) + .TePrum(jakeObdobi)
                                            End If
                                        End If
                                    End If
                                Next
                            Next
                        Next
                    End If
                Next
            End If

            ' Halted here and restarted after the output, so the time spent formatting falls
            ' outside the measured intervals.
            stopwatch1.Stop()

            ' Console text accumulates across the whole chain; each pass appends its own block
            ' ending in two blank lines.
            txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Vypoctove_obdobi, Blocks3D.CommonFunctions.ObdobiToString(jakeObdobi)) & vbNewLine
            txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Soucet_abs_hodnot_tep_tok_pres_okraj, .AbsTokHeatPresOkrajPodminky) & vbNewLine
            txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Soucet_tep_tok_pres_okraj_podminky, .TokHeatPresOkrajPodminky) & vbNewLine

            If jakeObdobi = Blocks3D.enObdobi.U Then
                txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(strU(jakeObdobi))

                ' The dynamic values below are printed after FazovyPosun runs, and only when
                ' PocitejFazovyPosun is set.
                FazovyPosun()
                If PocitejFazovyPosun Then
                    ' Value from the first row of the internal-climate layer grid, used as the
                    ' scale in the damping of the refined parallel-flow results.
                    Dim Y11ToFazovyPosunnError As Double = UcKlimaVnitrni.dgwU.Rows(0).Cells(UcKlimaVnitrni.dgwcolVrstvaRsFazPosun.Name).Value
                    txtVysledkyConsole.Text = txtVysledkyConsole.Text & vbNewLine & String.Format(str_Dynamicke_tepelne_charakteristiky) & _
                    vbNewLine
                    txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_CSN) & vbNewLine

                    ' A single phase shift and damping are printed only when there is at most one
                    ' inhomogeneous layer; otherwise only a notice is printed.
                    If pocetNehomogVrstev <= 1 Then
                        txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Fazovy_posun_teplotniho_kmitu, Psihod) & vbNewLine
                        txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Teplotni_utlum, ny) & vbNewLine & vbNewLine
                    Else
                        txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Konstrukce_obsahuje_vice_nez_jednu) & vbNewLine & vbNewLine
                    End If

                    txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_CSN_EN_ISO) & vbNewLine
                    txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Faktor_utlumu_pri_prostupu_tepla, FaktorTeplotnihoUtlumu_f) & vbNewLine
                    txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Dynamicky_soucinitel_prostupu_tepla, Y_ISO(0, 1).Modul) & vbNewLine
                    ' Converts the phase angle in radians to hours via the period length. Example:
                    ' perioda 86400 s and psirad −π/2 give 86400 / 2π / 3600 × π/2 = 6 h.
                    txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Fazovy_posun_dyn_soucinitele, perioda / 2 / Math.PI / 3600 * (-Y_ISO(0, 1).psirad)) & vbNewLine & vbNewLine

                    If VypoctenParalelniTok Then

                        txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Zpresneny_vypocet_pro_nehomogenni) & vbNewLine

                        txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Fazovy_posun_tep_kmitu_vysekem_tep, perioda / 2 / Math.PI / 3600 * (-Ytb(0, 1).psirad)) & vbNewLine
                        txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Fazovy_posun_tep_kmitu_vysekem_mezi, perioda / 2 / Math.PI / 3600 * (-Ym(0, 1).psirad)) & vbNewLine
                        txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Fazovy_posun_souctu_teplotnich_tok, perioda / 2 / Math.PI / 3600 * (-YT(0, 1).psirad)) & vbNewLine

                        ' Damping is the absolute inverse of each admittance magnitude times the
                        ' grid value.
                        txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Teplotni_utlum_toku_vysekem_tepelnym, Math.Abs(1 / (Ytb(0, 1).Modul * Y11ToFazovyPosunnError))) & vbNewLine
                        txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Teplotni_utlum_toku_vysekem_mezi, Math.Abs(1 / (Ym(0, 1).Modul * Y11ToFazovyPosunnError))) & vbNewLine
                        txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Teplotni_utlum_souctu_tep_tok_obema, Math.Abs(1 / (YT(0, 1).Modul * Y11ToFazovyPosunnError))) & vbNewLine
                    End If
                End If
            End If

            If PocitatOdpar Then
                ' The three period strings are already formatted. The combined text is then used
                ' as a format string again, with the convergence plus discretisation tests in
                ' percent as its one argument.
                txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(strDifuze(jakeObdobi) & strKondenzace(jakeObdobi) & strOdpar(jakeObdobi) & str_Nejistota_vlhkosti & vbNewLine, (.testKonvergenceVapour(jakeObdobi) + .TestDiskreditaceVapour) * 100)
            End If

            Dim iJednoObdobi As Integer
            ' Critical factors are printed for periods at or before December in enum order, and
            ' only with two boundary definitions.
            If jakeObdobi <= Blocks3D.enObdobi.December And OutputWindow1.MeshBlock1.collOfBoundaryDefinitions.Count = 2 Then
                For iJednoObdobi = 1 To OutputWindow1.MeshBlock1.collOfBoundary3D.Count
                    If OutputWindow1.MeshBlock1.collOfBoundary3D(iJednoObdobi).BoundaryCondition.IsInternal Then
                        txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Kriticky_teplotni_faktor_na_vnitrnim & vbNewLine, iJednoObdobi)
                        ' Prints fRsimin for the period once per internal boundary; it holds the
                        ' value written for the last internal boundary in the loop above.
                        txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format("     fRsi,cr = {0:0.000}" & vbNewLine, fRsimin(jakeObdobi))
                    End If
                Next
                If jakeObdobi = Blocks3D.enObdobi.Navrhove Then
                    txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_Teplotni_faktor_na_vnitrnim_povrchu & vbNewLine, fRsi)
                End If
            End If
            txtVysledkyConsole.Text = txtVysledkyConsole.Text & vbNewLine & vbNewLine

        End With

        ' Restarts timing before the next pass is chosen.
        stopwatch1.Restart()

        ' Each branch chooses the next period, seeds its mesh and restarts the worker; a branch
        ' with nothing left jumps to UlohaVypocetnaCheck.
        Select Case jakeObdobi
            Case Blocks3D.enObdobi.U
                ' A cancelled U pass only clears its own flag; the chain still continues with the
                ' next enabled stage.
                If e.Cancelled Then
                    mboxEx(String.Format(str_Litujeme_ale_vypocet_pro_obdobi, Blocks3D.CommonFunctions.ObdobiToString(jakeObdobi)))
                    OutputWindow1.MeshBlock1.bVypocetU = False
                End If

                ' The stage order after U is the design period, then the first month of the 13788
                ' cycle, then the first 730540 period.
                If OutputWindow1.MeshBlock1.bVypocetVNavrhovych Then
                    OutputWindow1.MeshBlock1.obdobi = Blocks3D.enObdobi.Navrhove
                ElseIf OutputWindow1.MeshBlock1.bVypocetDle13788 Then
                    OutputWindow1.MeshBlock1.obdobi = prvniMesicVypoctu13788
                ElseIf OutputWindow1.MeshBlock1.bVypocetDle730540 Then
                    OutputWindow1.MeshBlock1.obdobi = Blocks3D.enObdobi.obdobi1
                Else
                    GoTo UlohaVypocetnaCheck
                End If
                ' The next period starts from the HeatMesh state with False passed. The monthly
                ' and 730540 carry-overs instead pass True with a solved period as the source.
                OutputWindow1.MeshBlock1.CopyMeshFromObdobiToObdobi(Blocks3D.enObdobi.HeatMesh, OutputWindow1.MeshBlock1.obdobi, False)

                bgwVypocet.RunWorkerAsync()
            Case Blocks3D.enObdobi.Navrhove

                ' As with U, cancellation disables the design stage and the chain moves on.
                If e.Cancelled Then
                    mboxEx(String.Format(str_Litujeme_ale_vypocet_pro_obdobi, Blocks3D.CommonFunctions.ObdobiToString(jakeObdobi)))
                    OutputWindow1.MeshBlock1.bVypocetVNavrhovych = False
                End If
                If OutputWindow1.MeshBlock1.bVypocetDle13788 Then
                    OutputWindow1.MeshBlock1.obdobi = prvniMesicVypoctu13788
                ElseIf OutputWindow1.MeshBlock1.bVypocetDle730540 Then
                    OutputWindow1.MeshBlock1.obdobi = Blocks3D.enObdobi.obdobi1
                Else
                    GoTo UlohaVypocetnaCheck
                End If
                OutputWindow1.MeshBlock1.CopyMeshFromObdobiToObdobi(Blocks3D.enObdobi.HeatMesh, OutputWindow1.MeshBlock1.obdobi, False)

                stopwatch1.Restart()
                bgwVypocet.RunWorkerAsync()
            Case Blocks3D.enObdobi.January, Blocks3D.enObdobi.February, Blocks3D.enObdobi.March, _
            Blocks3D.enObdobi.April, Blocks3D.enObdobi.May, Blocks3D.enObdobi.June, Blocks3D.enObdobi.July, _
            Blocks3D.enObdobi.August, Blocks3D.enObdobi.September, Blocks3D.enObdobi.Oktober, _
            Blocks3D.enObdobi.November, Blocks3D.enObdobi.December
                'move to next month

                If e.Cancelled Then
                    ' Cancelling a month disables the monthly stage and sets the local period to
                    ' the last month. The code below then takes the end-of-year path, to the
                    ' 730540 stage or to completion.
                    mboxEx(String.Format(str_Litujeme_ale_vypocet_pro_obdobi, Blocks3D.CommonFunctions.ObdobiToString(jakeObdobi)))
                    OutputWindow1.MeshBlock1.bVypocetDle13788 = False
                    jakeObdobi = posledniMesicVypoctu13788
                End If

                With OutputWindow1.MeshBlock1
                    ' Advances to the next month. December is followed by U in the enum, so that
                    ' step wraps to January.
                    .obdobi += 1
                    If .obdobi = Blocks3D.enObdobi.U Then .obdobi = Blocks3D.enObdobi.January
                    ' The year is complete once the last month of the cycle has been solved.
                    If jakeObdobi = posledniMesicVypoctu13788 Then
                        ' A cycle that started at October adds the
                        ' str_Behem_roku_konstrukci_nedochazi_ke text at year end.
                        If prvniMesicVypoctu13788 = Blocks3D.enObdobi.Oktober Then
                            txtVysledkyConsole.Text = txtVysledkyConsole.Text & str_Behem_roku_konstrukci_nedochazi_ke & vbNewLine & vbNewLine
                        End If
                        If .bVypocetDle730540 Then
                            .obdobi = Blocks3D.enObdobi.obdobi1
                            .CopyMeshFromObdobiToObdobi(Blocks3D.enObdobi.HeatMesh, OutputWindow1.MeshBlock1.obdobi, False)
                        Else
                            GoTo UlohaVypocetnaCheck
                        End If
                    Else
                        ' When the chosen first month had no condensation, the first month that
                        ' does condense becomes the new start of the twelve-month cycle.
                        If .KondenzaceV_Obdobi_kg(prvniMesicVypoctu13788) <= 0 Then
                            If .KondenzaceV_Obdobi_kg(jakeObdobi) > 0 Then
                                'prvni měsíc s kondenzací byl zvolen špatně - měla se použít konvergovaná teplota v dalším období
                                'zruším všechno dosavadní 
                                prvniMesicVypoctu13788 = jakeObdobi
                                If prvniMesicVypoctu13788 = Blocks3D.enObdobi.U Then prvniMesicVypoctu13788 = Blocks3D.enObdobi.January
                                ' The cycle ends eleven months later, wrapped by Modulo over 12.
                                ' With months numbered 1 to 12, starting at March (3) gives
                                ' Modulo(14, 12) = 2, which is February.
                                posledniMesicVypoctu13788 = Modulo(prvniMesicVypoctu13788 + 11, 12)

                                txtVysledkyConsole.Text = txtVysledkyConsole.Text & vbNewLine & str_konstrukci_dochazi_poprve_ke & MesicName(CType(prvniMesicVypoctu13788, Integer), 1, Thread.CurrentThread.CurrentUICulture.Name) & vbNewLine
                                ' Carries this month's solved moisture state into the next month
                                ' (True) instead of restarting from the heat mesh.
                                .CopyMeshFromObdobiToObdobi(jakeObdobi, OutputWindow1.MeshBlock1.obdobi, True)
                            Else
                                ' With no condensation yet, the next month again starts from the
                                ' heat-only mesh.
                                .CopyMeshFromObdobiToObdobi(Blocks3D.enObdobi.HeatMesh, OutputWindow1.MeshBlock1.obdobi, False)
                            End If
                        Else
                            ' Once the cycle has condensed, moisture is carried forward while the
                            ' construction still holds any per unit volume; at zero, the next
                            ' month restarts from HeatMesh.
                            If .Vlhkost_kg(jakeObdobi) / .ObjemKonstrukce > 0 Then
                                .CopyMeshFromObdobiToObdobi(jakeObdobi, OutputWindow1.MeshBlock1.obdobi, True)
                            Else
                                .CopyMeshFromObdobiToObdobi(Blocks3D.enObdobi.HeatMesh, OutputWindow1.MeshBlock1.obdobi, False)
                            End If
                        End If
                    End If
                End With

                bgwVypocet.RunWorkerAsync()

            Case Blocks3D.enObdobi.obdobi1, Blocks3D.enObdobi.obdobi2, Blocks3D.enObdobi.obdobi3, _
            Blocks3D.enObdobi.obdobi4, Blocks3D.enObdobi.obdobi5, Blocks3D.enObdobi.obdobi6, Blocks3D.enObdobi.obdobi7, _
            Blocks3D.enObdobi.obdobi8, Blocks3D.enObdobi.obdobi9, Blocks3D.enObdobi.obdobi10
                ' The flag is cleared at the start of each 730540 sequence, so an earlier sequence
                ' cannot steer this one.
                If jakeObdobi = Blocks3D.enObdobi.obdobi1 Then PredchoziObdobiOdpar730540 = False

                ' A cancelled 730540 pass ends the chain at once, without setting
                ' bUlohaJeVypoctena to True and without showing the heat map.
                If e.Cancelled Then
                    mboxEx(String.Format(str_Litujeme_ale_vypocet_pro_obdobi, Blocks3D.CommonFunctions.ObdobiToString(jakeObdobi)))
                    OutputWindow1.MeshBlock1.bVypocetDle730540 = False
                    bUlohaJeVypoctena = False
                    IsCalculating = False
                    Exit Sub
                End If

                ' Reaching posledniObdobi730540 ends the whole chain.
                If jakeObdobi = OutputWindow1.MeshBlock1.posledniObdobi730540 Then GoTo UlohaVypocetnaCheck

                With OutputWindow1.MeshBlock1

                    ' Net condensation above 0.01 per unit volume marks the period as condensing.
                    ' Example: condensation 0.05 kg, evaporation potential 0.02 kg and volume 2
                    ' give 0.015, which exceeds 0.01.
                    If (.KondenzaceV_Obdobi_kg(jakeObdobi) - .PotencialOdparuV_obdobi_kg(jakeObdobi)) / (.ObjemKonstrukce) > 0.01 Then
                        PredchoziObdobiOdpar730540 = True
                        .obdobi += 1
                        .CopyMeshFromObdobiToObdobi(Blocks3D.enObdobi.HeatMesh, OutputWindow1.MeshBlock1.obdobi, False)
                    ElseIf Not PredchoziObdobiOdpar730540 Then
                        .obdobi += 1
                        .CopyMeshFromObdobiToObdobi(Blocks3D.enObdobi.HeatMesh, OutputWindow1.MeshBlock1.obdobi, False)
                    ElseIf PredchoziObdobiOdpar730540 Then

                        ' After condensation, the first non-condensing period is solved again
                        ' rather than advanced. A value of Navrhove in PrvniObdobiSOdparem730540
                        ' serves as the not-yet-found marker, so later periods take the Else
                        ' branch.
                        If PrvniObdobiSOdparem730540 = Blocks3D.enObdobi.Navrhove Then
                            .obdobi = jakeObdobi
                            PrvniObdobiSOdparem730540 = jakeObdobi

                            ' Only the 730540 periods of this run count (obdobi1 to jakeObdobi); the
                            ' months of 13788 share the array and later slots keep an earlier run's values.
                            MaxPole(.Vlhkost_kg.Skip(Blocks3D.enObdobi.obdobi1).Take(jakeObdobi - Blocks3D.enObdobi.obdobi1 + 1).ToArray, PosledniObdobiSDifuzi730540, Double.PositiveInfinity)
                            ' PosledniObdobiSDifuzi730540 comes back as an index into the slice,
                            ' so adding obdobi1 turns it into a period; index 0 maps to obdobi1.
                            PosledniObdobiSDifuzi730540 += Blocks3D.enObdobi.obdobi1
                            ' The message names the first evaporating period and the period two
                            ' places before it in enum order.
                            txtVysledkyConsole.Text = txtVysledkyConsole.Text & String.Format(str_jiz_nedochazi_ke_kondenzaci_Pocitam, Blocks3D.CommonFunctions.ObdobiToString(PrvniObdobiSOdparem730540), Blocks3D.CommonFunctions.ObdobiToString(PrvniObdobiSOdparem730540 - 2)) & vbNewLine & vbNewLine
                        Else
                            .obdobi += 1
                        End If
                        ' Every period in this branch, including the rerun, starts from the mesh
                        ' of PosledniObdobiSDifuzi730540 with True passed.
                        .CopyMeshFromObdobiToObdobi(PosledniObdobiSDifuzi730540, OutputWindow1.MeshBlock1.obdobi, True)
                    Else
                        .obdobi += 1
                        .CopyMeshFromObdobiToObdobi(Blocks3D.enObdobi.HeatMesh, OutputWindow1.MeshBlock1.obdobi, False)
                    End If
                End With

                bgwVypocet.RunWorkerAsync()
        End Select
        ' Branches that started a new pass end here, so only the completion label marks the task
        ' finished.
        Exit Sub

UlohaVypocetnaCheck:
        ' Reached from any stage with nothing left to run. It marks the task computed, clears
        ' IsCalculating and shows the heat-map result window.
        bUlohaJeVypoctena = True
        IsCalculating = False

        ShowWPFWindow(Blocks3D.enViewMode.heatmap)
    End Sub

#End Region

#Region "Functions"
    

#End Region


End Class
