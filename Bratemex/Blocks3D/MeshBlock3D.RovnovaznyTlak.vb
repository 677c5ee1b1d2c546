' Computes a steady vapour partial-pressure field on the node grid of one period, then turns node
' values into false-colour maps for display. CalculateEquilibriumPressure relaxes node pressures
' in place, sweep after sweep, capping them at saturation pressure. On its final sweep it books
' the vapour flux that saturation blocks as condensation or evaporation and adds it to node
' moisture. PrepareHeatMapColour reads the resulting temperature, moisture and pressure fields and
' stores one colour per view mode in each node's mapcolors collection. CreateMV3dColorMaps runs
' that step first and then hands the same period and mode to every child block.
Imports System.Windows.Media.Media3D
Imports System.Collections.Generic
Imports Bratemex.MyMath.Services
Imports Bratemex.MyMath.Matrixes
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Linq
Imports Bratemex.Mesh

Namespace Blocks3D
Partial Public Class MeshBlock3D
    Inherits Block3DGroup
    Implements IDisposable




    ''' <summary>
    ''' Returns False when the run is cancelled or the flux sums turn infinite or NaN, and True
    ''' otherwise, including when maxPocetIteraci stops the loop before PresnostToku is reached.
    ''' Node pressures are updated in place, so each sweep already uses the new values of nodes
    ''' visited earlier in that sweep.
    ''' </summary>
    Public Function CalculateEquilibriumPressure(Optional ByVal PresnostToku As Double = 0.001, Optional ByVal maxPocetIteraci As Integer = 250000, Optional ByVal PrepoctiMoist As Boolean = True) As Boolean
        'predpokladame vypocet pro obdobi1
        Dim Deltat As Double = collOfBoundaryDefinitions(1).okrajovaPodminka(obdobi).dnivobdobi
        Dim Iter As Integer
        Dim Tok As Double
        ' n is reset here and only receives the sweep count at the normal exit, so it is not
        ' updated when the function returns False.
        n = 0

        frmPocitam.lbltext = "Výpočet pole parciálních tlaků ..."


        ' Once set, exactly one more sweep runs; that sweep also writes moisture, and the loop
        ' then exits.
        Dim konvNastaven As Boolean = False

        Do
            ' Cancellation is checked once per sweep, so a sweep that has started always runs to
            ' its end.
            If UkoncitVypocet Then Return False
            Try

                ' These totals are filled only on sweeps where the balance is evaluated, so they
                ' are cleared at the start of every sweep.
                TokVapourPresOkrajPodminky = 0
                AbsTokVapourPresOkrajPodminky = 0
                RateOfCondensationTotal_kg_s = 0
                RateOfEvaporationTotal_kg_s = 0

                Vlhkost_kg(obdobi) = 0

                For i As Integer = iMin(obdobi) To iMax(obdobi)
                    For j As Integer = jMin(obdobi) To jMax(obdobi)
                        For k As Integer = kMin(obdobi) To kMax(obdobi)

                            Try

                                Dim Jmenovatel As Double = 0
                                Dim Citatel As Double = 0

                                ' The new pressure is a conductance-weighted mean of the neighbour
                                ' pressures. For example, links of 2 and 1 to neighbours at 1000
                                ' and 1300 give (2000 + 1300) / 3 = 1100.
                                If i < iMax(obdobi) Then
                                    Citatel += uzly(obdobi)(i, j, k).VapourConductivity.x * uzly(obdobi)(i + 1, j, k).pressure
                                    Jmenovatel += uzly(obdobi)(i, j, k).VapourConductivity.x
                                End If
                                ' A link towards a lower index uses the neighbour's conductance,
                                ' so each node's VapourConductivity holds the link to its
                                ' higher-index neighbour and both nodes of a link use the same
                                ' value.
                                If i > iMin(obdobi) Then
                                    'priradime strane tlak sousedni bunky
                                    Citatel += uzly(obdobi)(i - 1, j, k).VapourConductivity.x * uzly(obdobi)(i - 1, j, k).pressure
                                    Jmenovatel += uzly(obdobi)(i - 1, j, k).VapourConductivity.x
                                End If
                                If j < jMax(obdobi) Then
                                    Citatel += uzly(obdobi)(i, j, k).VapourConductivity.y * uzly(obdobi)(i, j + 1, k).pressure
                                    Jmenovatel += uzly(obdobi)(i, j, k).VapourConductivity.y
                                End If
                                If j > jMin(obdobi) Then
                                    Citatel += uzly(obdobi)(i, j - 1, k).VapourConductivity.y * uzly(obdobi)(i, j - 1, k).pressure
                                    Jmenovatel += uzly(obdobi)(i, j - 1, k).VapourConductivity.y
                                End If
                                If k < kMax(obdobi) Then
                                    Citatel += uzly(obdobi)(i, j, k).VapourConductivity.z * uzly(obdobi)(i, j, k + 1).pressure
                                    Jmenovatel += uzly(obdobi)(i, j, k).VapourConductivity.z
                                End If
                                If k > kMin(obdobi) Then
                                    Citatel += uzly(obdobi)(i, j, k - 1).VapourConductivity.z * uzly(obdobi)(i, j, k - 1).pressure
                                    Jmenovatel += uzly(obdobi)(i, j, k - 1).VapourConductivity.z
                                End If
                                ' A boundary condition adds its pressure p like one more
                                ' neighbour, weighted by the node's boundary conductance on that
                                ' axis.
                                If uzly(obdobi)(i, j, k).Boundary.x.IsTeDefinition Then
                                    Citatel += uzly(obdobi)(i, j, k).VapourConductivity.Boundary.x * uzly(obdobi)(i, j, k).Boundary.x.OkrajovaPodminka(obdobi).p
                                End If
                                If uzly(obdobi)(i, j, k).Boundary.y.IsTeDefinition Then
                                    Citatel += uzly(obdobi)(i, j, k).VapourConductivity.Boundary.y * uzly(obdobi)(i, j, k).Boundary.y.OkrajovaPodminka(obdobi).p
                                End If
                                If uzly(obdobi)(i, j, k).Boundary.z.IsTeDefinition Then
                                    Citatel += uzly(obdobi)(i, j, k).VapourConductivity.Boundary.z * uzly(obdobi)(i, j, k).Boundary.z.OkrajovaPodminka(obdobi).p
                                End If

                                ' The boundary conductances go into the denominator whether or not
                                ' a boundary is defined on that axis.
                                Jmenovatel += uzly(obdobi)(i, j, k).VapourConductivity.Boundary.x + uzly(obdobi)(i, j, k).VapourConductivity.Boundary.y + uzly(obdobi)(i, j, k).VapourConductivity.Boundary.z


                                ' When the total conductance is near zero, the undivided sum is
                                ' kept. That sum is itself near zero because every term was scaled
                                ' by a conductance.
                                If Math.Abs(Jmenovatel) > 0.000000000000000000001 Then
                                    Citatel /= Jmenovatel
                                Else
                                End If

                                Dim emergency As Boolean = False

                                ' A mean above saturation is kept only if no existing neighbour is
                                ' below saturation. If any neighbour is below saturation, the node
                                ' is capped at P_sat. Neighbours with lower indices have already
                                ' been updated in this sweep.
                                If Citatel > P_sat(uzly(obdobi)(i, j, k).temperature) Then
                                    emergency = True

                                    If i < iMax(obdobi) Then
                                        If uzly(obdobi)(i + 1, j, k).pressure < P_sat(uzly(obdobi)(i + 1, j, k).temperature) Then
                                            emergency = False
                                        End If
                                    End If

                                    If j < jMax(obdobi) Then
                                        If uzly(obdobi)(i, j + 1, k).pressure < P_sat(uzly(obdobi)(i, j + 1, k).temperature) Then
                                            emergency = False
                                        End If
                                    End If

                                    If k < kMax(obdobi) Then
                                        If uzly(obdobi)(i, j, k + 1).pressure < P_sat(uzly(obdobi)(i, j, k + 1).temperature) Then
                                            emergency = False
                                        End If
                                    End If

                                    If i > iMin(obdobi) Then
                                        If uzly(obdobi)(i - 1, j, k).pressure < P_sat(uzly(obdobi)(i - 1, j, k).temperature) Then
                                            emergency = False

                                        End If
                                    End If

                                    If j > jMin(obdobi) Then
                                        If uzly(obdobi)(i, j - 1, k).pressure < P_sat(uzly(obdobi)(i, j - 1, k).temperature) Then
                                            emergency = False
                                        End If
                                    End If

                                    If k > kMin(obdobi) Then
                                        If uzly(obdobi)(i, j, k - 1).pressure < P_sat(uzly(obdobi)(i, j, k - 1).temperature) Then
                                            emergency = False
                                        End If
                                    End If

                                    If emergency Then
                                        uzly(obdobi)(i, j, k).pressure = Citatel
                                    Else
                                        uzly(obdobi)(i, j, k).pressure = P_sat(uzly(obdobi)(i, j, k).temperature)
                                    End If

                                Else
                                    uzly(obdobi)(i, j, k).pressure = Citatel
                                End If


                                'urceni rozdilu mezi pressure a Psat
                                If uzly(obdobi)(i, j, k).moist > 0 Then
                                    ' A node that holds moisture is pinned at saturation, whatever
                                    ' the mean gave.
                                    uzly(obdobi)(i, j, k).pressure = P_sat(uzly(obdobi)(i, j, k).temperature)
                                End If

                                ' The mass balance and the convergence test run only on sweeps
                                ' where Modulo(Iter, 971) equals 11, and on the final sweep.
                                If Modulo(Iter, 971) = 11 Or konvNastaven Then

                                    Dim RateOfVapourFlowIn_kg_s As Double
                                    ' Citatel still holds the uncapped mean. The difference is
                                    ' therefore non-zero only where the pressure was capped or
                                    ' pinned at P_sat.
                                    RateOfVapourFlowIn_kg_s = (Citatel - uzly(obdobi)(i, j, k).pressure)

                                    ' Since Σg·(p_n − p) = Σg·p_n − p·Σg, multiplying by the total
                                    ' conductance gives the net vapour inflow to the node. For
                                    ' example, 2e-10 × (1200 − 1100) = 2e-8 kg/s.
                                    Dim Tok_kg_s As Double = RateOfVapourFlowIn_kg_s * Jmenovatel


                                    ' Positive inflow is vapour that a saturated node cannot hold,
                                    ' so it counts as condensation; negative inflow counts as
                                    ' evaporation potential, added as a positive amount.
                                    If Tok_kg_s > 0 Then
                                        RateOfCondensationTotal_kg_s += Tok_kg_s
                                    Else
                                        RateOfEvaporationTotal_kg_s -= Tok_kg_s
                                    End If


                                    If konvNastaven Then
                                        If PrepoctiMoist Then
                                            ' Moisture changes by rate × seconds in the period.
                                            ' For example, 2e-8 kg/s over 30 days gives 2e-8 ×
                                            ' 2,592,000 = 0.05184 kg.
                                            uzly(obdobi)(i, j, k).moist += Deltat * 24 * 3600 * Tok_kg_s


                                            ' Evaporation cannot remove more water than the node
                                            ' holds, so moisture is floored at zero.
                                            If uzly(obdobi)(i, j, k).moist < 0 Then
                                                uzly(obdobi)(i, j, k).moist = 0
                                            End If

                                            Vlhkost_kg(obdobi) += uzly(obdobi)(i, j, k).moist


                                            If i = 0 And k = 0 Then
                                            End If
                                        End If
                                    End If


                                    ' Boundary flux is positive when vapour enters the
                                    ' construction. The net sum and the absolute sum feed the
                                    ' balance test below.
                                    Tok = uzly(obdobi)(i, j, k).VapourConductivity.Boundary.x * (uzly(obdobi)(i, j, k).Boundary.x.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure)
                                    TokVapourPresOkrajPodminky += Tok
                                    AbsTokVapourPresOkrajPodminky += Math.Abs(Tok)

                                    Tok = uzly(obdobi)(i, j, k).VapourConductivity.Boundary.y * (uzly(obdobi)(i, j, k).Boundary.y.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure)
                                    TokVapourPresOkrajPodminky += Tok
                                    AbsTokVapourPresOkrajPodminky += Math.Abs(Tok)

                                    Tok = uzly(obdobi)(i, j, k).VapourConductivity.Boundary.z * (uzly(obdobi)(i, j, k).Boundary.z.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure)
                                    TokVapourPresOkrajPodminky += Tok
                                    AbsTokVapourPresOkrajPodminky += Math.Abs(Tok)
                                End If

                            Catch ex As Exception
                                ' An error at one node is reported and the sweep continues with
                                ' the next node, so that node keeps its previous pressure.
                                gShowError(ex, "", "", "CalculateEqTemp")
                            End Try
                        Next
                    Next
                Next

                If Modulo(Iter, 971) = 11 Or konvNastaven Then
                    ' An infinite or NaN flux total aborts with False, before any period totals
                    ' are written.
                    If AbsTokVapourPresOkrajPodminky = Double.PositiveInfinity Then Return False
                    If Double.IsNaN(AbsTokVapourPresOkrajPodminky) Then Return False

                    ' Rates are scaled to kilograms per period in the same way as the node
                    ' moisture.
                    KondenzaceV_Obdobi_kg(obdobi) = RateOfCondensationTotal_kg_s * 24 * 3600 * Deltat
                    PotencialOdparuV_obdobi_kg(obdobi) = RateOfEvaporationTotal_kg_s * 24 * 3600 * Deltat

                    ' At equilibrium the net boundary inflow equals condensation minus
                    ' evaporation. The residual is taken relative to the total absolute boundary
                    ' flux. For example, net 1e-6, condensation 0.9e-6, evaporation 0 and absolute
                    ' 4e-6 give 0.05, shown as 5 % uncertainty.
                    testKonvergenceVapour(obdobi) = Math.Abs(TokVapourPresOkrajPodminky - RateOfCondensationTotal_kg_s + RateOfEvaporationTotal_kg_s) / AbsTokVapourPresOkrajPodminky * 2
                    ' When almost no flux crosses the boundary, the ratio would be meaningless, so
                    ' the test is forced to 0 and counts as converged.
                    If AbsTokVapourPresOkrajPodminky < 0.0000000000001 Then testKonvergenceVapour(obdobi) = 0
                    frmPocitam.txtIterace.Text = Iter + n
                    frmPocitam.txtTokTotal.Text = AbsTokVapourPresOkrajPodminky
                    frmPocitam.txtKondenzace.Text = KondenzaceV_Obdobi_kg(obdobi)
                    frmPocitam.Nejistota = Math.Round(testKonvergenceVapour(obdobi) * 100, 2)

                    ' Exit happens only after the extra sweep that follows convergence, so
                    ' moisture is updated exactly once per call.
                    If konvNastaven Then Exit Do

                    If testKonvergenceVapour(obdobi) < PresnostToku Then
                        konvNastaven = True
                    End If

                    ' Hitting the sweep limit also leads to the final moisture sweep, and the
                    ' function still returns True. The limit is only tested on balance sweeps.
                    If Iter > maxPocetIteraci Then
                        konvNastaven = True

                    End If
                End If
                ' Iter only advances when the whole sweep finished without an exception escaping
                ' to the outer handler.
                Iter += 1


            Catch ex As Exception
                gShowError(ex, "", "", "CalculateEqTemp")

            End Try

        Loop
        ' n holds the number of sweeps used, for readers after this call.
        n += Iter

        Return True

    End Function

    ''' <summary>
    ''' Each node keeps one colour per view mode in mapcolors, keyed by the view mode's name. For
    ''' the mesh view mode no case applies and nothing changes.
    ''' </summary>
    Public Sub PrepareHeatMapColour(ByVal obdobi2 As enObdobi, ByVal _viewmode As enViewMode)
        Try


            Select Case _viewmode
                Case enViewMode.heatmap
                    ' The temperature scale comes from the boundary conditions at indexes 0 to 23
                    ' of every definition, not from the node temperatures.
                    Dim TMin As Double = Double.MaxValue
                    Dim TMax As Double = Double.MinValue

                    Dim h As Long

                    For Each def In collOfBoundaryDefinitions
                        For h = 0 To 23
                            If TMin > def.okrajovaPodminka(h).T Then TMin = def.okrajovaPodminka(h).T
                            If TMax < def.okrajovaPodminka(h).T Then TMax = def.okrajovaPodminka(h).T
                        Next
                    Next

                    For i = iMin(obdobi2) To iMax(obdobi2)
                        For j = jMin(obdobi2) To jMax(obdobi2)
                            For k = kMin(obdobi2) To kMax(obdobi2)
                                ' For example, a range of −15 to 20 and a node at 2.5 give 17.5 /
                                ' 35 = 0.5. Nodes outside the boundary range fall outside 0–1.
                                Dim teplotaRelativni As Double = (uzly(obdobi2)(i, j, k).temperature - TMin) / (TMax - TMin)
                                Dim barva = TextureMapping.PseudoColor(teplotaRelativni, enViewMode.heatmap)
                                ' The old entry is removed first because adding a second item
                                ' under the same key to a keyed collection throws.
                                If uzly(obdobi2)(i, j, k).mapcolors.Contains(enViewMode.heatmap.ToString) Then uzly(obdobi2)(i, j, k).mapcolors.Remove(enViewMode.heatmap.ToString)
                                uzly(obdobi2)(i, j, k).mapcolors.Add(barva, enViewMode.heatmap.ToString)

                            Next
                        Next
                    Next

                Case enViewMode.moistmap
                    ' The scale runs from zero moisture to the largest moisture per unit volume.
                    Dim Mmin, Mmax As Double

                    Mmin = 0
                    Mmax = Double.MinValue
                    Dim fromObd, toObd As enObdobi
                    ' The maximum is taken across a whole family of periods, so colours are
                    ' comparable between periods of the same family: the design period alone, the
                    ' twelve months, or obdobi1 through posledniObdobi730540.
                    If obdobi2 = enObdobi.Navrhove Then
                        fromObd = enObdobi.Navrhove
                        toObd = enObdobi.Navrhove
                    ElseIf obdobi2 >= enObdobi.January And obdobi2 <= enObdobi.December Then
                        fromObd = enObdobi.January
                        toObd = enObdobi.December
                    Else
                        fromObd = enObdobi.obdobi1
                        toObd = posledniObdobi730540
                    End If

                    For obdobi As enObdobi = fromObd To toObd
                        For i = iMin(obdobi) To iMax(obdobi)
                            For j = jMin(obdobi) To jMax(obdobi)
                                For k = kMin(obdobi) To kMax(obdobi)
                                    Try
                                        ' Moisture is divided by the node's control volume so that
                                        ' nodes of different sizes compare as densities.
                                        Dim objem As Double = ObjemBunky(i, j, k, obdobi)
                                        If Mmax < uzly(obdobi)(i, j, k).moist / objem Then Mmax = uzly(obdobi)(i, j, k).moist / objem
                                    Catch ex As Exception
                                        gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "")
                                    End Try
                                Next
                            Next
                        Next
                    Next

                    For i = iMin(obdobi2) To iMax(obdobi2)
                        For j = jMin(obdobi2) To jMax(obdobi2)
                            For k = kMin(obdobi2) To kMax(obdobi2)
                                Try
                                    Dim l As Double

                                    ' If no node in the family holds moisture, every node gets the
                                    ' bottom colour instead of a division by zero.
                                    If Mmax > 0 Then
                                        l = (uzly(obdobi2)(i, j, k).moist / ObjemBunky(i, j, k, obdobi2) - Mmin) / (Mmax - Mmin)
                                    Else
                                        l = 0

                                    End If

                                    If uzly(obdobi2)(i, j, k).mapcolors.Contains(enViewMode.moistmap.ToString) Then uzly(obdobi2)(i, j, k).mapcolors.Remove(enViewMode.moistmap.ToString)
                                    uzly(obdobi2)(i, j, k).mapcolors.Add(TextureMapping.PseudoColor(l, enViewMode.moistmap), enViewMode.moistmap.ToString)
                                Catch ex As Exception
                                    gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "")
                                End Try
                            Next
                        Next
                    Next
                Case enViewMode.RhMap
                    For i = iMin(obdobi2) To iMax(obdobi2)
                        For j = jMin(obdobi2) To jMax(obdobi2)
                            For k = kMin(obdobi2) To kMax(obdobi2)
                                ' Relative humidity is passed without rescaling, so 1 means the
                                ' node is at saturation pressure.
                                Dim rh As Double = uzly(obdobi2)(i, j, k).pressure / P_sat(uzly(obdobi2)(i, j, k).temperature)
                                If uzly(obdobi2)(i, j, k).mapcolors.Contains(enViewMode.RhMap.ToString) Then uzly(obdobi2)(i, j, k).mapcolors.Remove(enViewMode.RhMap.ToString)
                                uzly(obdobi2)(i, j, k).mapcolors.Add(TextureMapping.PseudoColor(rh, enViewMode.RhMap), enViewMode.RhMap.ToString)
                            Next
                        Next
                    Next

            End Select

        Catch ex As Exception
            gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "")
        End Try


    End Sub

    ''' <summary>
    ''' Returns the node's control volume: one eighth of each grid cell that has this node as a
    ''' corner. dX(i) is the spacing between node i and node i + 1, and a cell counts only when both
    ''' of its index ranges exist.
    ''' </summary>
    Private Function ObjemBunky(ByVal i As Integer, ByVal j As Integer, ByVal k As Integer, ByVal obdobi1 As enObdobi) As Double
        Dim objem As Double = 0
        Try


            ' Each line adds one of the up to eight cells around the node. Cells on the low side
            ' use the spacing at index − 1.
            If i > iMin(obdobi1) And j > jMin(obdobi1) And k > kMin(obdobi1) Then objem += dX(obdobi1)(i - 1) * dY(obdobi1)(j - 1) * dZ(obdobi1)(k - 1)
            If i > iMin(obdobi1) And j > jMin(obdobi1) And k < kMax(obdobi1) Then objem += dX(obdobi1)(i - 1) * dY(obdobi1)(j - 1) * dZ(obdobi1)(k)
            If i > iMin(obdobi1) And j < jMax(obdobi1) And k > kMin(obdobi1) Then objem += dX(obdobi1)(i - 1) * dY(obdobi1)(j) * dZ(obdobi1)(k - 1)
            If i > iMin(obdobi1) And j < jMax(obdobi1) And k < kMax(obdobi1) Then objem += dX(obdobi1)(i - 1) * dY(obdobi1)(j) * dZ(obdobi1)(k)

            If i < iMax(obdobi1) And j > jMin(obdobi1) And k > kMin(obdobi1) Then objem += dX(obdobi1)(i) * dY(obdobi1)(j - 1) * dZ(obdobi1)(k - 1)
            If i < iMax(obdobi1) And j > jMin(obdobi1) And k < kMax(obdobi1) Then objem += dX(obdobi1)(i) * dY(obdobi1)(j - 1) * dZ(obdobi1)(k)
            If i < iMax(obdobi1) And j < jMax(obdobi1) And k > kMin(obdobi1) Then objem += dX(obdobi1)(i) * dY(obdobi1)(j) * dZ(obdobi1)(k - 1)
            If i < iMax(obdobi1) And j < jMax(obdobi1) And k < kMax(obdobi1) Then objem += dX(obdobi1)(i) * dY(obdobi1)(j) * dZ(obdobi1)(k)

            ' With uniform 0.1 spacing, an interior node gets 8 × 0.001 / 8 = 0.001, while a
            ' corner node gets 0.001 / 8 = 0.000125.
            objem /= 8
            Return objem
        Catch ex As Exception
            ' Any index error yields a volume of 0.
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Because every cell is shared out in eighths among its eight corners, the sum over all
    ''' BasicMesh nodes equals the total volume of the mesh.
    ''' </summary>
    Public ReadOnly Property ObjemKonstrukce As Double
        Get

            ' The total is cached in _ObjemKonstrukce and recomputed only while it is zero. The
            ' getter itself never clears the cache.
            If _ObjemKonstrukce = 0 Then
                For i = iMin(enObdobi.BasicMesh) To iMax(enObdobi.BasicMesh)
                    For j = jMin(enObdobi.BasicMesh) To jMax(enObdobi.BasicMesh)
                        For k = kMin(enObdobi.BasicMesh) To kMax(enObdobi.BasicMesh)
                            _ObjemKonstrukce += ObjemBunky(i, j, k, enObdobi.BasicMesh)
                        Next
                    Next
                Next

            End If

            Return _ObjemKonstrukce
        End Get
    End Property

    ''' <summary>
    ''' Node colours are written first for every mode except the mesh view mode. The same period and
    ''' mode are then passed to each child block.
    ''' </summary>
    Public Sub CreateMV3dColorMaps(ByVal Obdobi2 As enObdobi, ByVal ViewMode1 As enViewMode)
        Try
            If Not ViewMode1 = enViewMode.sit Then
                PrepareHeatMapColour(Obdobi2, ViewMode1)
            End If

            ' collOfBlock3D is indexed from 1 to Count.
            For z As Integer = 1 To collOfBlock3D.Count
                Dim B3 As Block3D = collOfBlock3D(z)
                B3.CreateMV3dColorMaps(Obdobi2, ViewMode1)

            Next z
        Catch ex As Exception
            gShowError(ex, My.Settings.LogFilePath, "Name", "")
        End Try
    End Sub


End Class
End Namespace
