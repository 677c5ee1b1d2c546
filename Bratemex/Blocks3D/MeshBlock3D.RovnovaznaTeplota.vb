' Computes per-node transport properties and the steady temperature field on the structured 3D
' node grid uzly for the current obdobi. CalculateBulkVapourConductivity turns per-cell
' vapourVodivost into directional node conductances and Sd values. haVzduchMezery derives an
' equivalent lambda and mju for each air-gap block from its dominant temperature gradient and
' writes that Matter onto the block's cells. CalculateEquilibriumTemperature relaxes node
' temperatures toward the conductance-weighted mean of neighbours and boundary temperatures until
' the net boundary flux balances. All three read the grid bounds iMin..kMax and the spacings dX,
' dY, dZ indexed by obdobi, so obdobi selects which grid they work on.
Imports Bratemex.Blocks3D.Blocks3D
Imports Bratemex.Blocks3D.Blocks3D.Constants
Imports Bratemex.Blocks3D.Blocks3D.enums
Imports Bratemex.Blocks3D.Programs
Imports Bratemex.Blocks3D.Uzel3D
Imports Bratemex.Framework
Imports Bratemex.MyMath.Spline
Imports Bratemex.Services
Imports System.ComponentModel
Imports System.Windows.Media.Media3D

Namespace Blocks3D
Partial Public Class MeshBlock3D
    Inherits Block3DGroup
    Implements IDisposable



    ''' <summary>
    ''' 1.05.10) Minimální změna tepelného toku v okrajových podmínkách
    ''' </summary>
    ''' <remarks>pokud je změna okrajového teperného toku v předešlé iteraci
    ''' menší než tato hodnota, je výpočet teploty považován za konvergentní</remarks>
    Private Const MinMaxChangeOfHeatFlow As Double = 0.00001







    ''' <summary>
    ''' For each node and each axis, averages the vapourVodivost of the up to four cells that touch
    ''' the link to the next node along that axis, weighting each cell by its face area normal to
    ''' the axis. It stores the resulting VapourConductivity and a matching Sd on the node.
    ''' </summary>
    Public Sub CalculateBulkVapourConductivity()

        Dim area As Double = 0.0

        Try

            frmPocitam.lbltext = "Výpočet difusivit..."

            For i = iMin(obdobi) To iMax(obdobi)

                For j = jMin(obdobi) To jMax(obdobi)

                    For k = kMin(obdobi) To kMax(obdobi)

                        ' Each axis component is reset before summing, and area restarts from
                        ' zero, so the three axes never mix contributions.
                        uzly(obdobi)(i, j, k).VapourConductivity.x = 0.0

                        area = 0.0

                        ' Only a node with a +x neighbour gets an x value; nodes on the iMax plane
                        ' keep VapourConductivity.x = 0 and an unchanged Sd.x.
                        If i < iMax(obdobi) Then

                            ' The four cells around the x-link sit in the (j, j-1) by (k, k-1)
                            ' quadrants; any quadrant lying beyond the jMin/jMax or kMin/kMax
                            ' edges is skipped, so an edge node sums two cells and a corner node
                            ' sums one.
                            If j < jMax(obdobi) AndAlso k < kMax(obdobi) Then
                                uzly(obdobi)(i, j, k).VapourConductivity.x += uzly(obdobi)(i, j, k).vapourVodivost(obdobi) * dY(obdobi)(j) * dZ(obdobi)(k)
                                area += dY(obdobi)(j) * dZ(obdobi)(k)
                            End If

                            If j > jMin(obdobi) And k < kMax(obdobi) Then
                                uzly(obdobi)(i, j, k).VapourConductivity.x += uzly(obdobi)(i, j - 1, k).vapourVodivost(obdobi) * dY(obdobi)(j - 1) * dZ(obdobi)(k)
                                area += dY(obdobi)(j - 1) * dZ(obdobi)(k)
                            End If

                            If k > kMin(obdobi) AndAlso j < jMax(obdobi) Then
                                uzly(obdobi)(i, j, k).VapourConductivity.x += uzly(obdobi)(i, j, k - 1).vapourVodivost(obdobi) * dY(obdobi)(j) * dZ(obdobi)(k - 1)
                                area += dY(obdobi)(j) * dZ(obdobi)(k - 1)
                            End If

                            If j > jMin(obdobi) AndAlso k > kMin(obdobi) Then
                                uzly(obdobi)(i, j, k).VapourConductivity.x += uzly(obdobi)(i, j - 1, k - 1).vapourVodivost(obdobi) * dY(obdobi)(j - 1) * dZ(obdobi)(k - 1)
                                area += dY(obdobi)(j - 1) * dZ(obdobi)(k - 1)
                            End If

                            ' Worked example: four cells with vapourVodivost v and dY = dZ = 0.1,
                            ' dX = 0.05 give a sum of 0.04v, so VapourConductivity.x = 0.04v / 0.2
                            ' = 0.2v.
                            uzly(obdobi)(i, j, k).VapourConductivity.x /= 4 * dX(obdobi)(i)
                            ' Continuing the example, area = 0.04 gives Sd.x = 0.04 / (0.8v) *
                            ' delta = 0.05 * delta / v. A corner node with one such cell gives the
                            ' same Sd, because area and conductivity scale together.
                            uzly(obdobi)(i, j, k).Sd.x = area / (4 * uzly(obdobi)(i, j, k).VapourConductivity.x) * uzly(obdobi)(i, j, k).delta
                        End If


                        uzly(obdobi)(i, j, k).VapourConductivity.y = 0.0
                        area = 0.0

                        If j < jMax(obdobi) Then

                            If i < iMax(obdobi) AndAlso k < kMax(obdobi) Then
                                ' Plain assignment here and at the z axis behaves like += because
                                ' the component was zeroed just above.
                                uzly(obdobi)(i, j, k).VapourConductivity.y = uzly(obdobi)(i, j, k).vapourVodivost(obdobi) * dX(obdobi)(i) * dZ(obdobi)(k)
                                area += dX(obdobi)(i) * dZ(obdobi)(k)
                            End If

                            If i > iMin(obdobi) And k < kMax(obdobi) Then
                                uzly(obdobi)(i, j, k).VapourConductivity.y += uzly(obdobi)(i - 1, j, k).vapourVodivost(obdobi) * dX(obdobi)(i - 1) * dZ(obdobi)(k)
                                area += dX(obdobi)(i - 1) * dZ(obdobi)(k)
                            End If

                            If k > kMin(obdobi) And i < iMax(obdobi) Then
                                uzly(obdobi)(i, j, k).VapourConductivity.y += uzly(obdobi)(i, j, k - 1).vapourVodivost(obdobi) * dX(obdobi)(i) * dZ(obdobi)(k - 1)
                                area += dX(obdobi)(i) * dZ(obdobi)(k - 1)
                            End If

                            If i > iMin(obdobi) AndAlso k > kMin(obdobi) Then
                                uzly(obdobi)(i, j, k).VapourConductivity.y += uzly(obdobi)(i - 1, j, k - 1).vapourVodivost(obdobi) * dX(obdobi)(i - 1) * dZ(obdobi)(k - 1)
                                area += dX(obdobi)(i - 1) * dZ(obdobi)(k - 1)
                            End If

                            uzly(obdobi)(i, j, k).VapourConductivity.y /= 4 * dY(obdobi)(j)
                            ' Same averaging as x, with dX*dZ faces divided by 4*dY(j). If the
                            ' summed conductivity is 0, the Double division gives infinity instead
                            ' of raising an error.
                            uzly(obdobi)(i, j, k).Sd.y = area / (4 * uzly(obdobi)(i, j, k).VapourConductivity.y) * uzly(obdobi)(i, j, k).delta

                        End If

                        uzly(obdobi)(i, j, k).VapourConductivity.z = 0.0
                        area = 0.0

                        If k < kMax(obdobi) Then

                            If j < jMax(obdobi) AndAlso i < iMax(obdobi) Then
                                uzly(obdobi)(i, j, k).VapourConductivity.z = uzly(obdobi)(i, j, k).vapourVodivost(obdobi) * dX(obdobi)(i) * dY(obdobi)(j)
                                area += dX(obdobi)(i) * dY(obdobi)(j)
                            End If

                            If i > iMin(obdobi) And j < jMax(obdobi) Then
                                uzly(obdobi)(i, j, k).VapourConductivity.z += uzly(obdobi)(i - 1, j, k).vapourVodivost(obdobi) * dX(obdobi)(i - 1) * dY(obdobi)(j)
                                area += dX(obdobi)(i - 1) * dY(obdobi)(j)
                            End If

                            If j > jMin(obdobi) And i < iMax(obdobi) Then
                                uzly(obdobi)(i, j, k).VapourConductivity.z += uzly(obdobi)(i, j - 1, k).vapourVodivost(obdobi) * dX(obdobi)(i) * dY(obdobi)(j - 1)
                                area += dX(obdobi)(i) * dY(obdobi)(j - 1)
                            End If

                            If i > iMin(obdobi) AndAlso j > jMin(obdobi) Then
                                uzly(obdobi)(i, j, k).VapourConductivity.z += uzly(obdobi)(i - 1, j - 1, k).vapourVodivost(obdobi) * dX(obdobi)(i - 1) * dY(obdobi)(j - 1)
                                area += dX(obdobi)(i - 1) * dY(obdobi)(j - 1)
                            End If

                            uzly(obdobi)(i, j, k).VapourConductivity.z /= 4 * dZ(obdobi)(k)
                            ' The z axis follows the same pattern with dX*dY faces divided by
                            ' 4*dZ(k).
                            uzly(obdobi)(i, j, k).Sd.z = area / (4 * uzly(obdobi)(i, j, k).VapourConductivity.z) * uzly(obdobi)(i, j, k).delta

                        End If

                    Next
                Next

            Next

        Catch ex As Exception
            Stop
        End Try

    End Sub

    ''' <summary>
    ''' For each air gap in collOfVzduchMezer, it picks the axis of the largest temperature gradient
    ''' and sums a convective term alfaN and a radiative term alfaR into a surface coefficient. It
    ''' turns that coefficient into an equivalent lambda over the gap width and copies the updated
    ''' Matter onto every cell of the gap block.
    ''' </summary>
    Private Sub haVzduchMezery(Optional reset As Boolean = False)

        ' Because it is Static, it keeps gradients between calls (it grows with the gaps below);
        ' index 0 is unused.
        Static teplotniGradienty(collOfVzduchMezer.Count) As Vector3D
        ' These Static scalars are shared by all gaps, so a branch that does not set lAir inherits
        ' the value left by the previous gap.
        Static tmpEstimated As Double
        Static lAir As Double
        Static alfaN As Double
        Static alfaR As Double
        Static alfa As Double
        Static lAirMezery(collOfVzduchMezer.Count) As Double
        Static alfaMezery(collOfVzduchMezer.Count) As Double
        ' An air gap added after an earlier calculation needs its own slot.
        If teplotniGradienty.Length <= collOfVzduchMezer.Count Then ReDim Preserve teplotniGradienty(collOfVzduchMezer.Count)
        If lAirMezery.Length <= collOfVzduchMezer.Count Then ReDim Preserve lAirMezery(collOfVzduchMezer.Count) : ReDim Preserve alfaMezery(collOfVzduchMezer.Count)

        For i = 1 To collOfVzduchMezer.Count

            Dim block As Block3D = collOfVzduchMezer(i)
            If teplotniGradienty(i) = Nothing Then teplotniGradienty(i) = New Vector3D(0, 0, 0)

            ' Coefficients are recomputed only for a gap whose stored gradient is still zero or
            ' when reset is requested. Otherwise the cached lAirMezery/alfaMezery values from an
            ' earlier call are reused.
            If teplotniGradienty(i).Length <= 0 Or reset = True Then

                CalculateTemperatureGradients(block, teplotniGradienty(i), tmpEstimated)
                ' Because this assignment follows the gradient call, every radiative term below is
                ' evaluated at 10 °C, i.e. 283.15 K.
                tmpEstimated = 10

                ' An axis wins only if its absolute gradient is strictly larger than both others;
                ' ties and an all-zero gradient fall through to the final Else.
                If Math.Abs(teplotniGradienty(i).X) > Math.Abs(teplotniGradienty(i).Y) AndAlso Math.Abs(teplotniGradienty(i).X) > Math.Abs(teplotniGradienty(i).Z) Then

                    lAir = block.Max.X - block.Min.X
                    ' Worked example: lAir = 0.01 gives 0.025 / 0.01 = 2.5, so alfaN = 2.5. lAir =
                    ' 0.05 gives 0.5, so the floor of 1.25 applies.
                    alfaN = Math.Max(1.25, 0.025 / lAir)
                    ' Linearised radiation between two surfaces using 5.670367E-08, the
                    ' Stefan–Boltzmann constant. With both emissivities 0.9, the factor is 1 /
                    ' 1.222 ≈ 0.818; 4σ·283.15³ ≈ 5.15, so alfaR ≈ 4.21.
                    alfaR = CSng(1 / (1 / block.Matter.emisivity1 + 1 / block.Matter.emisivity2 - 1) * 5.670367E-08 * 4 * (tmpEstimated + 273.15) ^ 3)

                ElseIf Math.Abs(teplotniGradienty(i).Z) > Math.Abs(teplotniGradienty(i).Y) AndAlso Math.Abs(teplotniGradienty(i).Z) > Math.Abs(teplotniGradienty(i).X) Then

                    lAir = block.Max.Z - block.Min.Z
                    alfaN = Math.Max(1.25, 0.025 / lAir)
                    alfaR = CSng(1 / (1 / block.Matter.emisivity1 + 1 / block.Matter.emisivity2 - 1) * 5.670367E-08 * 4 * (tmpEstimated + 273.15) ^ 3)

                ElseIf Math.Abs(teplotniGradienty(i).Y) > Math.Abs(teplotniGradienty(i).X) AndAlso Math.Abs(teplotniGradienty(i).Y) > Math.Abs(teplotniGradienty(i).Z) Then

                    ' A negative Y gradient uses a fixed lower bound that depends on typKce. A
                    ' positive one uses a width-dependent expression, and a Y gradient of exactly
                    ' zero cannot be dominant here.
                    If teplotniGradienty(i).Y < 0 Then


                        lAir = block.Max.Y - block.Min.Y

                        alfaR = CSng(1 / (1 / block.Matter.emisivity1 + 1 / block.Matter.emisivity2 - 1) * 5.670367E-08 * 4 * (tmpEstimated + 273.15) ^ 3)

                        ' Only tilted_roof uses a floor of 1.6; every other construction type,
                        ' listed or not, gets 1.95.
                        Select Case typKce

                            Case enTypKonstrukce.tilted_roof

                                alfaN = Math.Max(1.6, 0.025 / lAir)

                            Case enTypKonstrukce.free_3D, enTypKonstrukce.roof, enTypKonstrukce.floor

                                alfaN = Math.Max(1.95, 0.025 / (block.Max.Y - block.Min.Y))

                            Case Else

                                alfaN = Math.Max(1.95, 0.025 / (block.Max.Y - block.Min.Y))

                        End Select

                    ElseIf teplotniGradienty(i).Y > 0 Then

                        lAir = block.Max.Y - block.Min.Y
                        ' Worked example: lAir = 0.05 gives 0.12 * 0.05^-0.44 ≈ 0.448, below 0.025
                        ' / 0.05 = 0.5, so alfaN = 0.5.
                        alfaN = Math.Max(0.12 * lAir ^ -0.44, 0.025 / lAir)
                        alfaR = CSng(1 / (1 / block.Matter.emisivity1 + 1 / block.Matter.emisivity2 - 1) * 5.670367E-08 * 4 * (tmpEstimated + 273.15) ^ 3)

                    End If

                Else

                    ' With no dominant axis, the gap is treated as pure conduction through its own
                    ' lambda with no radiation. lAir here is whatever the Static holds, and it
                    ' falls back to 0.01 only when that value is not positive.
                    If lAir <= 0 Then lAir = 0.01
                    alfaN = block.Matter.lambda / lAir
                    alfaR = 0

                End If

                ' Cached per gap, so later calls without reset reuse these values instead of
                ' recomputing gradients.
                lAirMezery(i) = lAir
                alfaMezery(i) = alfaN + alfaR

            End If

            lAir = lAirMezery(i)
            alfa = alfaMezery(i)
            ' mju scales with the gap width: lAir = 0.05 gives 0.01 / 0.05 = 0.2, while any gap of
            ' 0.01 or less gives 1.
            Dim ld = Math.Min(0.01, lAir)
            Dim mju = ld / lAir
            Dim m = block.Matter
            Dim Lambda = alfa * lAir
            ' Worked example: alfa = 6.71 and lAir = 0.01 give Lambda = 0.067, which exceeds 0.015
            ' and replaces lambda. Smaller values leave the material lambda as it was.
            If Lambda > 0.015 Then m.lambda = Lambda
            m.mju = mju
            block.Matter = m

            ' Loops stop one short of each max because Matter belongs to the cells between node
            ' planes, indexed by their lower corner node.
            For i1 = block.iMin(obdobi) To block.iMax(obdobi) - 1
                For j1 = block.jMin(obdobi) To block.jMax(obdobi) - 1
                    For k1 = block.kMin(obdobi) To block.kMax(obdobi) - 1
                        uzly(obdobi)(i1, j1, k1).Matter = m
                    Next
                Next
            Next

        Next

    End Sub

    ''' <summary>
    ''' Runs Gauss–Seidel style sweeps with over-relaxation until the boundary heat flow balances
    ''' within PresnostToku. It returns False only when the flux sum becomes infinite or NaN, and
    ''' True on cancel, convergence, or passing maxPocetIteraci, so True does not by itself mean
    ''' converged.
    ''' </summary>
    Public Function CalculateEquilibriumTemperature(Optional PresnostToku As Double = 0.01, Optional maxPocetIteraci As Integer = 150000) As Boolean

        ' Accumulates sweep counts across calls, only for the iteration number shown in
        ' frmPocitam.
        Static IterationStep0 As Integer

        Dim FluxOKP As Double
        Dim iterationStep As Integer
        ' Starts at 1.0 and is raised up to 1.3 after each flux check while the imbalance is
        ' large.
        Dim RelaxCoef As Double = 1.0

        frmPocitam.lbltext = "Výpočet teplotního pole..."

        Do

            If UkoncitVypocet Then Return True

            Try

                TokHeatPresOkrajPodminky = 0
                AbsTokHeatPresOkrajPodminky = 0

                ' The internal-surface flux is summed only for obdobi U, so it is cleared only
                ' then.
                If obdobi = enObdobi.U Then tokHeatPresVnitrniPovrchy = 0

                Dim i, j, k As Integer
                ' Temperatures are overwritten in place, so later nodes in the same sweep already
                ' see the updated values of earlier ones.
                For i = iMin(obdobi) To iMax(obdobi)

                    For j = jMin(obdobi) To jMax(obdobi)


                        For k = kMin(obdobi) To kMax(obdobi)

                            Try

                                Dim Jmenovatel As Double = 0
                                Dim Citatel As Double = 0

                                ' Each link's conductance is stored once on its lower-index node:
                                ' the +i link uses this node's HeatConductivity.x, and the -i link
                                ' uses node i-1's value. The y and z axes follow the same rule.
                                If i < iMax(obdobi) Then
                                    Citatel += uzly(obdobi)(i, j, k).HeatConductivity.x * uzly(obdobi)(i + 1, j, k).temperature
                                    Jmenovatel += uzly(obdobi)(i, j, k).HeatConductivity.x

                                End If

                                If i > iMin(obdobi) Then
                                    Citatel += uzly(obdobi)(i - 1, j, k).HeatConductivity.x * uzly(obdobi)(i - 1, j, k).temperature
                                    Jmenovatel += uzly(obdobi)(i - 1, j, k).HeatConductivity.x

                                End If

                                If j < jMax(obdobi) Then
                                    Citatel += uzly(obdobi)(i, j, k).HeatConductivity.y * uzly(obdobi)(i, j + 1, k).temperature
                                    Jmenovatel += uzly(obdobi)(i, j, k).HeatConductivity.y

                                End If

                                If j > jMin(obdobi) Then
                                    Citatel += uzly(obdobi)(i, j - 1, k).HeatConductivity.y * uzly(obdobi)(i, j - 1, k).temperature
                                    Jmenovatel += uzly(obdobi)(i, j - 1, k).HeatConductivity.y

                                End If

                                If k < kMax(obdobi) Then
                                    Citatel += uzly(obdobi)(i, j, k).HeatConductivity.z * uzly(obdobi)(i, j, k + 1).temperature
                                    Jmenovatel += uzly(obdobi)(i, j, k).HeatConductivity.z

                                End If

                                If k > kMin(obdobi) Then
                                    Citatel += uzly(obdobi)(i, j, k - 1).HeatConductivity.z * uzly(obdobi)(i, j, k - 1).temperature
                                    Jmenovatel += uzly(obdobi)(i, j, k - 1).HeatConductivity.z

                                End If


                                ' A boundary with a defined temperature pulls the node toward
                                ' OkrajovaPodminka.T. All three boundary conductances always enter
                                ' the denominator below, whether or not a temperature is defined.
                                If uzly(obdobi)(i, j, k).Boundary.x.IsTeDefinition Then Citatel += uzly(obdobi)(i, j, k).HeatConductivity.Boundary.x * uzly(obdobi)(i, j, k).Boundary.x.OkrajovaPodminka(obdobi).T
                                If uzly(obdobi)(i, j, k).Boundary.y.IsTeDefinition Then Citatel += uzly(obdobi)(i, j, k).HeatConductivity.Boundary.y * uzly(obdobi)(i, j, k).Boundary.y.OkrajovaPodminka(obdobi).T
                                If uzly(obdobi)(i, j, k).Boundary.z.IsTeDefinition Then Citatel += uzly(obdobi)(i, j, k).HeatConductivity.Boundary.z * uzly(obdobi)(i, j, k).Boundary.z.OkrajovaPodminka(obdobi).T


                                Jmenovatel += uzly(obdobi)(i, j, k).HeatConductivity.Boundary.x + uzly(obdobi)(i, j, k).HeatConductivity.Boundary.y + uzly(obdobi)(i, j, k).HeatConductivity.Boundary.z

                                ' This guards a node with no conductance against division by zero;
                                ' Citatel is then left undivided.
                                If Math.Abs(Jmenovatel) > 1.0E-21 Then Citatel = Citatel / Jmenovatel

                                ' The factor is RelaxCoef plus a random offset of about ±0.1,
                                ' varied per node to break up regular error patterns.
                                Dim RelaxationFactor = RelaxCoef + MyMath.Rnd.Next(-10, 10) / 100
                                Dim DeltaChangeOfTemperature = Citatel - uzly(obdobi)(i, j, k).temperature
                                uzly(obdobi)(i, j, k).temperature += RelaxationFactor * DeltaChangeOfTemperature

                                ' Boundary fluxes are tallied only on sweeps where iterationStep
                                ' mod 971 equals 11, i.e. sweeps 11, 982, 1953 and so on.
                                If MyMath.Modulo(iterationStep, 971) = 11 Then

                                    ' A positive flux means heat flowing from the boundary into
                                    ' the node.
                                    FluxOKP = uzly(obdobi)(i, j, k).HeatConductivity.Boundary.x * (uzly(obdobi)(i, j, k).Boundary.x.OkrajovaPodminka(obdobi).T - uzly(obdobi)(i, j, k).temperature)

                                    TokHeatPresOkrajPodminky += FluxOKP
                                    AbsTokHeatPresOkrajPodminky += Math.Abs(FluxOKP)

                                    If obdobi = enObdobi.U Then

                                        If uzly(obdobi)(i, j, k).Boundary.x.IsInternal Then tokHeatPresVnitrniPovrchy += FluxOKP

                                    End If

                                    FluxOKP = uzly(obdobi)(i, j, k).HeatConductivity.Boundary.y * (uzly(obdobi)(i, j, k).Boundary.y.OkrajovaPodminka(obdobi).T - uzly(obdobi)(i, j, k).temperature)

                                    TokHeatPresOkrajPodminky += FluxOKP
                                    AbsTokHeatPresOkrajPodminky += Math.Abs(FluxOKP)

                                    If obdobi = enObdobi.U Then

                                        If uzly(obdobi)(i, j, k).Boundary.y.IsInternal Then tokHeatPresVnitrniPovrchy += FluxOKP

                                    End If

                                    FluxOKP = uzly(obdobi)(i, j, k).HeatConductivity.Boundary.z * (uzly(obdobi)(i, j, k).Boundary.z.OkrajovaPodminka(obdobi).T - uzly(obdobi)(i, j, k).temperature)

                                    TokHeatPresOkrajPodminky += FluxOKP
                                    AbsTokHeatPresOkrajPodminky += Math.Abs(FluxOKP)

                                    If obdobi = enObdobi.U Then

                                        If uzly(obdobi)(i, j, k).Boundary.z.IsInternal Then tokHeatPresVnitrniPovrchy += FluxOKP

                                    End If

                                End If

                            Catch ex As Exception
                                ' A failing node is reported without stopping the sweep, and the
                                ' loop continues with the next k.
                                Dim kde As String = ""
                                Dim uzivatel As String = ""
                                Dim method As String = "CalculateEqTemp"
                                Services.gShowError(ex, kde, uzivatel, method, False)
                            End Try

                        Next 'k

                    Next

                Next

                If MyMath.Modulo(iterationStep, 971) = 11 Then

                    ' An overflowed or undefined flux total aborts with False, leaving the grid as
                    ' it stands.
                    If AbsTokHeatPresOkrajPodminky = Double.PositiveInfinity Then

                        Return False

                    ElseIf Double.IsNaN(AbsTokHeatPresOkrajPodminky) Then

                        Return False

                    End If

                    ' Worked example: fluxes of +10 and -9.8 give net 0.2 over absolute 19.8, so
                    ' the test is 0.0202. This is above the default 0.01, so iteration continues.
                    TestKonvergenceHeat(obdobi) = Math.Abs(TokHeatPresOkrajPodminky) / AbsTokHeatPresOkrajPodminky * 2.0

                    ' A near-zero total flux counts as converged, which also avoids dividing by
                    ' almost nothing.
                    If AbsTokHeatPresOkrajPodminky < MinMaxChangeOfHeatFlow Then TestKonvergenceHeat(obdobi) = 0

                    ' Continuing the example, RelaxCoef = 1 + min(0.0606, 0.3) = 1.0606; a
                    ' balanced field relaxes with a factor near 1.
                    RelaxCoef = 1.0 + Math.Min(3.0 * TestKonvergenceHeat(obdobi), 0.3)

                    frmPocitam.txtIterace.Text = iterationStep + IterationStep0
                    frmPocitam.txtTokTotal.Text = Math.Round(AbsTokHeatPresOkrajPodminky, 4)
                    frmPocitam.Nejistota = Math.Round(TestKonvergenceHeat(obdobi) * 100.0, 2)

                    If TestKonvergenceHeat(obdobi) < PresnostToku Then Exit Do

                    ' The limit is tested only on flux-check sweeps, so up to 970 extra sweeps can
                    ' run past maxPocetIteraci.
                    If iterationStep > maxPocetIteraci Then
                        Exit Do
                    End If


                End If

                iterationStep += 1

            Catch ex As Exception
                Dim kde As String = ""
                Dim uzivatel As String = ""
                Dim method As String = "CalculateEqTemp"
                Services.gShowError(ex, kde, uzivatel, method, False)
            End Try

        Loop 'iterace

        ' The total is updated only on normal loop exit, not on cancel or a False return.
        IterationStep0 += iterationStep

        Return True

    End Function

End Class
End Namespace
