' Solves heat and vapour transport on a 3D node mesh that is kept separately for each period
' (obdobi), and refines that mesh where the solution changes most. CreateHeatMesh copies the basic
' mesh into the current period, doubles its density and seeds a linear temperature profile. It
' then alternates adaptive refinement with a new equilibrium temperature solve until the heat-flow
' tests pass, and stores the result as the heat mesh. Vypocet then works on the current period's
' mesh, optionally re-seeds the profile, and solves temperature and vapour pressure, with optional
' refinement for vapour flow. Both routines share the node arrays, the index bounds per period,
' the Previous* flux totals, the worker, the event arguments and the progress form. Conductivities
' must be recomputed after every mesh change and before each equilibrium solve.
Namespace Blocks3D
Partial Public Class MeshBlock3D
    Inherits Block3DGroup
    Implements System.IDisposable



#Region "Site uzlu"

#End Region

#Region "Site uzlu"
#End Region

    ''' <summary>
    ''' Threshold for the largest local change reported by CalculateChangeOfVapourFlow in Vypocet;
    ''' below it the vapour-driven refinement stops choosing nodes and the loop switches to
    ''' ZahustiSitAdaptivneKdyzRhGT100.
    ''' </summary>
    Private Const MinMaxChangeOfVapourFlow As Double = 5.0E-10

    ''' <summary>
    ''' Fits a parabola T = c0 + c1*s + c2*s^2 through three consecutive nodes along the chosen axis
    ''' and returns its slope at the middle node, with 2*c2 returned through druhaderivaceTeploty.
    ''' Because i, j and k are ByVal, shifting them here does not affect the caller. Example:
    ''' positions 0, 1, 2 with temperatures 0, 1, 4 give coefficients 0, 0, 1, so the gradient is 0
    ''' + 2*1*1 = 2 and the second derivative is 2.
    ''' </summary>
    Private Function gradT(ByVal i As Integer, ByVal j As Integer, ByVal k As Integer, ByRef druhaderivaceTeploty As Double, ByVal normal As enAxes)
        Dim boundari1, boundari2, boundari3 As Double
        Dim y1, y2, y3 As Double
        Select Case normal
            Case enAxes.x
                ' At the lowest index the stencil moves one node inward, so the value returned
                ' belongs to the parabola centred on the neighbouring node, not on the boundary
                ' node itself.
                If i = iMin(obdobi) Then
                    i = i + 1
                End If
                If (i < iMax(obdobi) And i > iMin(obdobi)) Then
                    boundari1 = uzly(obdobi)(i - 1, j, k).point.X
                    boundari2 = uzly(obdobi)(i, j, k).point.X
                    boundari3 = uzly(obdobi)(i + 1, j, k).point.X
                    y1 = uzly(obdobi)(i - 1, j, k).Temperature
                    y2 = uzly(obdobi)(i, j, k).Temperature
                    y3 = uzly(obdobi)(i + 1, j, k).Temperature
                ElseIf i = iMax(obdobi) Then
                    druhaderivaceTeploty = uzly(obdobi)(iMax(obdobi) - 1, j, k).druhaDerivaceTeploty.x
                    Return uzly(obdobi)(iMax(obdobi) - 1, j, k).GradientT.X
                End If

            Case enAxes.y
                If j = jMin(obdobi) Then
                    j = j + 1
                End If
                If (j < jMax(obdobi) And j > jMin(obdobi)) Then
                    boundari1 = uzly(obdobi)(i, j - 1, k).point.Y
                    boundari2 = uzly(obdobi)(i, j, k).point.Y
                    boundari3 = uzly(obdobi)(i, j + 1, k).point.Y
                    y1 = uzly(obdobi)(i, j - 1, k).Temperature
                    y2 = uzly(obdobi)(i, j, k).Temperature
                    y3 = uzly(obdobi)(i, j + 1, k).Temperature
                ElseIf j = jMax(obdobi) Then
                    druhaderivaceTeploty = uzly(obdobi)(i, jMax(obdobi) - 1, k).druhaDerivaceTeploty.y
                    Return uzly(obdobi)(i, jMax(obdobi) - 1, k).GradientT.Y
                End If
            Case enAxes.z
                If k = kMin(obdobi) Then
                    k = k + 1
                End If
                If ((k < kMax(obdobi)) And (k > kMin(obdobi))) Then
                    boundari1 = uzly(obdobi)(i, j, k - 1).point.Z
                    boundari2 = uzly(obdobi)(i, j, k).point.Z
                    boundari3 = uzly(obdobi)(i, j, k + 1).point.Z
                    y1 = uzly(obdobi)(i, j, k - 1).Temperature
                    y2 = uzly(obdobi)(i, j, k).Temperature
                    y3 = uzly(obdobi)(i, j, k + 1).Temperature
                ElseIf k = kMax(obdobi) Then
                    druhaderivaceTeploty = uzly(obdobi)(i, j, kMax(obdobi) - 1).druhaDerivaceTeploty.z
                    Return uzly(obdobi)(i, j, kMax(obdobi) - 1).GradientT.Z
                End If
        End Select

        ' Vandermonde system: each row holds 1, s and s^2 for one of the three node positions, and
        ' the right-hand side holds their temperatures. The solution gives c0, c1 and c2.
        Dim mat1 As New Meta.Numerics.Matrices.SquareMatrix(3)
        mat1(0, 0) = 1
        mat1(0, 1) = boundari1
        mat1(0, 2) = boundari1 ^ 2

        mat1(1, 0) = 1
        mat1(1, 1) = boundari2
        mat1(1, 2) = boundari2 ^ 2

        mat1(2, 0) = 1
        mat1(2, 1) = boundari3
        mat1(2, 2) = boundari3 ^ 2
        Dim colVecT As New Meta.Numerics.Matrices.ColumnVector(3)
        colVecT(0) = y1
        colVecT(1) = y2
        colVecT(2) = y3
        Dim coeffsT As New Meta.Numerics.Matrices.ColumnVector(3)
        coeffsT = MyMath.SolveLinearEquations(mat1, colVecT)
        ' The derivative of the parabola, c1 + 2*c2*s, is evaluated at the middle position
        ' boundari2.
        gradT = coeffsT(1) + 2 * coeffsT(2) * boundari2
        druhaderivaceTeploty = 2 * coeffsT(2)
        Return gradT
    End Function

    ''' <summary>
    ''' Kopiruje síť z pole sití jednoho období do druhého.
    ''' </summary>
    ''' <param name="obdobiFrom">Období, z kterého se síť kopíruje</param>
    ''' <param name="obdobiTo">Období, do kterého se síť ukládá</param>
    Friend Sub CopyMeshFromObdobiToObdobi(ByVal obdobiFrom As enObdobi, ByVal obdobiTo As enObdobi, Optional ByVal copyMoist As Boolean = False)

        ' Bounds, steps and coordinates are copied first, because the ReDim and the node
        ' construction below size and place nodes from the target period's values.
        iMax(obdobiTo) = iMax(obdobiFrom)
        iMin(obdobiTo) = iMin(obdobiFrom)
        jMax(obdobiTo) = jMax(obdobiFrom)
        jMin(obdobiTo) = jMin(obdobiFrom)
        kMax(obdobiTo) = kMax(obdobiFrom)
        kMin(obdobiTo) = kMin(obdobiFrom)

        dX(obdobiTo) = dX(obdobiFrom)
        dY(obdobiTo) = dY(obdobiFrom)
        dZ(obdobiTo) = dZ(obdobiFrom)

        X(obdobiTo) = X(obdobiFrom)
        Y(obdobiTo) = Y(obdobiFrom)
        Z(obdobiTo) = Z(obdobiFrom)

        ' Allocates a fresh node array for the target period with the source's upper bounds, so
        ' the source and target have equal lengths for the copy below.
        ReDim uzly(obdobiTo)(iMax(obdobiTo), jMax(obdobiTo), kMax(obdobiTo))

        ' With copyMoist, the elements of the source array are copied in one call into the new
        ' array. A failure is only reported through gShowError, and the method still goes on to
        ' SetMeshParametres.
        If copyMoist Then
            Try
                Array.Copy(uzly(obdobiFrom), uzly(obdobiTo), uzly(obdobiFrom).Length)
            Catch ex As Exception
                gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
            End Try
        Else
            ' Otherwise every node is rebuilt at its grid coordinates, so no computed field values
            ' carry over from the source period.
            For i = iMin(obdobiTo) To iMax(obdobiTo)
                For j = jMin(obdobiTo) To jMax(obdobiTo)
                    For k = kMin(obdobiTo) To kMax(obdobiTo)
                        uzly(obdobiTo)(i, j, k) = New Uzel3D(X(obdobiTo)(i), Y(obdobiTo)(j), Z(obdobiTo)(k), pocetObdobiCelkem)
                    Next
                Next
            Next
        End If


        ' Runs after the nodes exist, because it is given the target period whose array was just
        ' filled.
        SetMeshParametres(Me, obdobiTo)
    End Sub

    ''' <summary>
    ''' Vytvoří počáteční hodnoty.
    ''' </summary>
    ''' <param name="bCalcIniTemperature">Pokud je true, aktualizují se hodnoty Temperature.</param>
    ''' <param name="bCalcIniPressure">Pokud je true, aktualizují se hodnoty pressure</param>
    Private Sub CalculateInitialTemperatureAndPressure(ByVal bCalcIniTemperature As Boolean, ByVal bCalcIniPressure As Boolean)
        ' Fills nodes with a straight-line profile between the two boundary conditions, weighted
        ' by cumulative thermal resistance for temperature and by cumulative Sd for pressure. Only
        ' the wall type, and beam, column and corner, are handled; other construction types leave
        ' the nodes unchanged.
        If UkoncitVypocet Then Exit Sub
        Select Case typKce
            Case enTypKonstrukce.wall
#Region "nastaveni pocatecnich hodnot"
                ' xR(i) and xSd(i) hold the resistance and Sd summed from the low boundary up to
                ' node i, including that boundary's own share. Index iMax+1 holds the total
                ' through the far boundary, which is why the arrays have one extra slot.
                Dim xR(), xSd() As Double
                ReDim xR(iMax(obdobi) + 1), xSd(iMax(obdobi) + 1)
                For j = jMin(obdobi) To jMax(obdobi)
                    For k = kMin(obdobi) To kMax(obdobi)
                        xSd(iMin(obdobi)) = uzly(obdobi)(iMin(obdobi), j, k).Sd.Boundary.x
                        xR(iMin(obdobi)) = uzly(obdobi)(iMin(obdobi), j, k).R.Boundary.x
                        For i = iMin(obdobi) To iMax(obdobi)
                            If i > iMin(obdobi) Then
                                xR(i) = xR(i - 1) + (uzly(obdobi)(i - 1, j, k).R.x)
                                xSd(i) = xSd(i - 1) + (uzly(obdobi)(i - 1, j, k).Sd.x)
                            End If
                        Next i

                        xSd(iMax(obdobi) + 1) = xSd(iMax(obdobi)) + uzly(obdobi)(iMax(obdobi), j, k).Sd.Boundary.x
                        xR(iMax(obdobi) + 1) = xR(iMax(obdobi)) + uzly(obdobi)(iMax(obdobi), j, k).R.Boundary.x
                        Dim p1, T1, pX, TX, dp, dT As Double
                        p1 = uzly(obdobi)(iMin(obdobi), j, k).Boundary.x.OkrajovaPodminka(obdobi).p
                        T1 = uzly(obdobi)(iMin(obdobi), j, k).Boundary.x.OkrajovaPodminka(obdobi).T
                        pX = uzly(obdobi)(iMax(obdobi), j, k).Boundary.x.OkrajovaPodminka(obdobi).p
                        TX = uzly(obdobi)(iMax(obdobi), j, k).Boundary.x.OkrajovaPodminka(obdobi).T
                        ' Profile slopes per unit of cumulative Sd and R; the totals at iMax+1
                        ' must be nonzero. Example: T1 = 20, TX = -10 and total R = 3 give dT =
                        ' -10, so a node with xR = 1 gets 20 + 1*(-10) = 10.
                        dp = (pX - p1) / xSd(iMax(obdobi) + 1)
                        dT = (TX - T1) / xR(iMax(obdobi) + 1)
                        ' The two flags let callers seed temperature alone, as CreateHeatMesh
                        ' does, or both fields.
                        For i = iMin(obdobi) To iMax(obdobi)
                            If bCalcIniPressure Then
                                uzly(obdobi)(i, j, k).pressure = p1 + (xSd(i) * dp)
                            End If
                            If bCalcIniTemperature Then
                                uzly(obdobi)(i, j, k).Temperature = T1 + xR(i) * dT
                            End If
                        Next

                    Next k
                Next j
#End Region

            ' Same profile as for walls, but built along the y axis and applied separately for
            ' each (i, k) column of nodes.
            Case enTypKonstrukce.beam, enTypKonstrukce.column, enTypKonstrukce.corner
#Region "nastaveni pocatecnich hodnot"
                Dim xR(), xSd() As Double
                ReDim xR(jMax(obdobi) + 1), xSd(jMax(obdobi) + 1)
                For i = iMin(obdobi) To iMax(obdobi)
                    For k = kMin(obdobi) To kMax(obdobi)
                        xSd(jMin(obdobi)) = uzly(obdobi)(i, jMin(obdobi), k).Sd.Boundary.y
                        xR(jMin(obdobi)) = uzly(obdobi)(i, jMin(obdobi), k).R.Boundary.y
                        For j = jMin(obdobi) To jMax(obdobi)
                            If j > jMin(obdobi) Then
                                xR(j) = xR(j - 1) + (uzly(obdobi)(i, j - 1, k).R.y)
                                xSd(j) = xSd(j - 1) + (uzly(obdobi)(i, j - 1, k).Sd.y)
                            End If
                        Next j

                        xSd(jMax(obdobi) + 1) = xSd(jMax(obdobi)) + uzly(obdobi)(i, jMax(obdobi), k).Sd.Boundary.y
                        xR(jMax(obdobi) + 1) = xR(jMax(obdobi)) + uzly(obdobi)(i, jMax(obdobi), k).R.Boundary.y
                        Dim p1, T1, pX, TX, dp, dT As Double
                        p1 = uzly(obdobi)(i, jMin(obdobi), k).Boundary.y.OkrajovaPodminka(obdobi).p
                        T1 = uzly(obdobi)(i, jMin(obdobi), k).Boundary.y.OkrajovaPodminka(obdobi).T
                        pX = uzly(obdobi)(i, jMax(obdobi), k).Boundary.y.OkrajovaPodminka(obdobi).p
                        TX = uzly(obdobi)(i, jMax(obdobi), k).Boundary.y.OkrajovaPodminka(obdobi).T
                        dp = (pX - p1) / xSd(jMax(obdobi) + 1)
                        dT = (TX - T1) / xR(jMax(obdobi) + 1)
                        For j = jMin(obdobi) To jMax(obdobi)
                            If bCalcIniPressure Then
                                uzly(obdobi)(i, j, k).pressure = p1 + (xSd(j) * dp)
                            End If
                            If bCalcIniTemperature Then
                                uzly(obdobi)(i, j, k).Temperature = T1 + xR(j) * dT
                            End If
                        Next
                    Next k
                Next i
#End Region
        End Select
    End Sub

    ''' <summary>
    ''' Builds the converged heat mesh for the current period and stores it in HeatMesh. A False
    ''' result from any equilibrium solve sets e.Cancel and returns at once.
    ''' </summary>
    Public Sub CreateHeatMesh(_worker As System.ComponentModel.BackgroundWorker, _e As System.ComponentModel.DoWorkEventArgs)
        worker = _worker
        e = _e
        frmPocitam = New frmIsCalculating
        Dim iMaxDeviationNode As Integer
        Dim jMaxDeviationNode As Integer
        Dim kMaxDeviationNode As Integer
        Dim deviation As Double
        Dim normalMaxDeviation As enAxes
        Try
            stopwatch1.Reset()
            stopwatch1.Start()

            Dim PocetIteraciVnejsihoCyklu As Integer



            ' Exact mode asks for a tighter convergence tolerance and allows more iterations in
            ' each equilibrium solve.
            If bPresnyVypocet Then
                PozadovanaPresnostKonvergence = 0.01
                PocetIteraciVnejsihoCyklu = 600000
            Else
                PozadovanaPresnostKonvergence = 0.03
                PocetIteraciVnejsihoCyklu = 300000
            End If


            ' Starts from the basic mesh, so any nodes the current period held before are
            ' replaced.
            CopyMeshFromObdobiToObdobi(enObdobi.BasicMesh, obdobi, False)

            ZahustitSitDvakrat()
            frmPocitam.Sit = iMax(obdobi) - iMin(obdobi) & " x " & jMax(obdobi) - jMin(obdobi) & " x " & kMax(obdobi) - kMin(obdobi)

            frmPocitam.txtObdobi.Text = ObdobiToString(obdobi)

            ' The flag is True only on this first call after the mesh is built; every later call
            ' after refinement passes False.
            Me.haVzduchMezery(True)
            Me.CalculateBulkHeatConductivity()


            Me.CalculateBoundaryHeatConductivity()

            ' Only temperature is seeded here; pressure is left to Vypocet.
            CalculateInitialTemperatureAndPressure(True, False)
            If CalculateEquilibriumTemperature(PozadovanaPresnostKonvergence, PocetIteraciVnejsihoCyklu) = False Then
                e.Cancel = True
                Exit Sub
            End If
            If UkoncitVypocet Then Exit Sub

            ' Baseline total boundary heat flow, against which the first refinement round is
            ' compared.
            PreviousTotalTokHeat = AbsTokHeatPresOkrajPodminky
            ' Cell count of the mesh before adaptive refinement, used to scale the convergence
            ' test below.
            Dim PocetDilkichUzlu = (iMax(obdobi) - iMin(obdobi)) * (jMax(obdobi) - jMin(obdobi)) * (kMax(obdobi) - kMin(obdobi))
            Dim testPrvu1 As Integer
            ' At most 40 rounds. Each round either stops because the largest local change is
            ' small, or refines at that node and solves again.
            For testPrvu1 = 1 To 40


                CalculateChangeOfHeatFlow(deviation, normalMaxDeviation, iMaxDeviationNode, jMaxDeviationNode, kMaxDeviationNode)
                If deviation < MinMaxChangeOfHeatFlow Then
                    Exit For
                Else
                    ' Refinement changes the geometry, so the conductivities must be recomputed
                    ' before the next temperature solve.
                    Me.ZahustiSitAdaptivne(normalMaxDeviation, iMaxDeviationNode, jMaxDeviationNode, kMaxDeviationNode)
                    Me.haVzduchMezery(False)
                    Me.CalculateBulkHeatConductivity()


                    Me.CalculateBoundaryHeatConductivity()


                    If CalculateEquilibriumTemperature(PozadovanaPresnostKonvergence, PocetIteraciVnejsihoCyklu) = False Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If

                If UkoncitVypocet Then Exit Sub
                Dim PocetDilkichUzluA = (iMax(obdobi) - iMin(obdobi)) * (jMax(obdobi) - jMin(obdobi)) * (kMax(obdobi) - kMin(obdobi))
                ' Relative change of the total boundary heat flow, scaled by 2 * initial cells /
                ' current cells, so the test value shrinks as the mesh grows. Example: a flow
                ' going from 100 to 101 with cells growing from 1000 to 2000 gives 0.01 * 2 * 1000
                ' / 2000 = 0.01.
                TestDiskreditaceHeat = Math.Abs((AbsTokHeatPresOkrajPodminky - PreviousTotalTokHeat) / PreviousTotalTokHeat) * 2 / PocetDilkichUzluA * PocetDilkichUzlu
                PreviousTotalTokHeat = AbsTokHeatPresOkrajPodminky
                ' Either the period's own limit or the requested accuracy is enough to stop
                ' refining.
                If TestDiskreditaceHeat <= TestKonvergenceHeat(obdobi) Or TestDiskreditaceHeat <= PozadovanaPresnostKonvergence Then
                    PreviousTotalTokHeat = AbsTokHeatPresOkrajPodminky
                    Exit For

                End If
            Next testPrvu1
            ' In exact mode, up to five further uniform doublings follow, each tested on the
            ' unscaled relative change of heat flow.
            If bPresnyVypocet Then
                For testPrvu1 = 1 To 5
                    ZahustitSitDvakrat()
                    Me.haVzduchMezery(False)
                    Me.CalculateBulkHeatConductivity()


                    Me.CalculateBoundaryHeatConductivity()


                    If CalculateEquilibriumTemperature(PozadovanaPresnostKonvergence, PocetIteraciVnejsihoCyklu) = False Then
                        e.Cancel = True
                        Exit Sub
                    End If

                    If UkoncitVypocet Then Exit Sub

                    TestDiskreditaceHeat = Math.Abs((AbsTokHeatPresOkrajPodminky - PreviousTotalTokHeat) / PreviousTotalTokHeat)
                    PreviousTotalTokHeat = AbsTokHeatPresOkrajPodminky
                    If TestDiskreditaceHeat <= TestKonvergenceHeat(obdobi) Or TestDiskreditaceHeat <= PozadovanaPresnostKonvergence Then
                        PreviousTotalTokHeat = AbsTokHeatPresOkrajPodminky
                        Exit For
                    End If
                Next
            End If
            ' The converged mesh is saved as HeatMesh without moisture data.
            CopyMeshFromObdobiToObdobi(obdobi, enObdobi.HeatMesh, False)


            ' Baseline vapour flow for the first comparison in Vypocet.
            PreviousTotalTokVapour = AbsTokVapourPresOkrajPodminky

            worker.ReportProgress(10)
        Catch ex As Exception
            gShowError(ex, My.Settings.LogFilePath, "Name", "", False)
        End Try
        frmPocitam.Close()
        frmPocitam = Nothing

    End Sub


    ''' <summary>
    ''' Solves one period on the current period's mesh: conductivities first, then temperature and
    ''' optionally pressure, with optional refinement for vapour flow. A False result from any
    ''' solver sets e.Cancel and returns.
    ''' </summary>
    Public Sub Vypocet(_worker As System.ComponentModel.BackgroundWorker, _e As System.ComponentModel.DoWorkEventArgs,
                       Optional ByVal bCalculateMoist As Boolean = True, Optional ByVal bZahustovatSitProVlhkost As Boolean = True)

        frmPocitam = New frmIsCalculating
        Dim iMaxDeviationNode As Integer
        Dim jMaxDeviationNode As Integer
        Dim kMaxDeviationNode As Integer
        Dim deviation As Double
        Dim normalMaxDeviation As enAxes
        Try
            worker = _worker
            e = _e

            frmPocitam.txtObdobi.Text = ObdobiToString(obdobi)
            frmPocitam.Sit = iMax(obdobi) - iMin(obdobi) & " x " & jMax(obdobi) - jMin(obdobi) & " x " & kMax(obdobi) - kMin(obdobi)

            Me.haVzduchMezery(False)
            Me.CalculateBulkHeatConductivity()


            Me.CalculateBoundaryHeatConductivity()

            If bCalculateMoist Then
                Me.CalculateBulkVapourConductivity()


                Me.CalculateBoundaryVapourConductivity()

            End If
            ' Every period except the first gets a fresh linear profile and a new temperature
            ' solve; the first period keeps the node temperatures already present in its mesh.
            If obdobi <> PrvniObdobiVypoctu Then

                CalculateInitialTemperatureAndPressure(True, bCalculateMoist)
                If CalculateEquilibriumTemperature(PozadovanaPresnostKonvergence, 150000) = False Then
                    e.Cancel = True
                    Exit Sub
                End If

                PreviousTotalTokHeat = AbsTokHeatPresOkrajPodminky
            End If
            If UkoncitVypocet Then Exit Sub

            If bCalculateMoist Then
                If CalculateEquilibriumPressure(PozadovanaPresnostKonvergence, 250000, False) = False Then
                    e.Cancel = True
                    Exit Sub
                End If
                If UkoncitVypocet Then Exit Sub

                PreviousTotalTokVapour = AbsTokVapourPresOkrajPodminky
                If bZahustovatSitProVlhkost Then
                    Dim testVlhkostiZahuscovatSit As Boolean


                    ' Up to 10 rounds refine at the node of largest vapour-flow change before the
                    ' loop switches to refinement by relative humidity.
                    Dim testPrvu As Integer = 0
                    Dim nejtestPrvu As Integer = 10
                    Dim PocetDilkichUzlu = (iMax(obdobi) - iMin(obdobi)) * (jMax(obdobi) - jMin(obdobi)) * (kMax(obdobi) - kMin(obdobi))


                    Do
                        testPrvu = testPrvu + 1
                        CalculateChangeOfVapourFlow(deviation, normalMaxDeviation, iMaxDeviationNode, jMaxDeviationNode, kMaxDeviationNode)

                        ' Once the round limit, the small-deviation test or the convergence flag
                        ' applies, the only normal way out of the Do loop is
                        ' ZahustiSitAdaptivneKdyzRhGT100 returning False. Otherwise the loop
                        ' repeats, and only a cancelled solve ends it.
                        If testPrvu >= nejtestPrvu Or deviation < MinMaxChangeOfVapourFlow Or testVlhkostiZahuscovatSit = True Then
                            If ZahustiSitAdaptivneKdyzRhGT100() = False Then
                                Exit Do
                            End If
                        Else
                            Me.ZahustiSitAdaptivne(normalMaxDeviation, iMaxDeviationNode, jMaxDeviationNode, kMaxDeviationNode)

                        End If

                        ' After any mesh change, heat is solved before vapour, so the vapour solve
                        ' uses the new temperatures.
                        Me.haVzduchMezery(False)
                        Me.CalculateBulkHeatConductivity()


                        Me.CalculateBoundaryHeatConductivity()

                        If CalculateEquilibriumTemperature(PozadovanaPresnostKonvergence, 300000) = False Then
                            e.Cancel = True
                            Exit Sub
                        End If
                        If UkoncitVypocet Then Exit Sub
                        Me.CalculateBulkVapourConductivity()


                        Me.CalculateBoundaryVapourConductivity()

                        If CalculateEquilibriumPressure(PozadovanaPresnostKonvergence, 300000, False) = False Then
                            e.Cancel = True
                            Exit Sub
                        End If
                        If UkoncitVypocet Then Exit Sub
                        Dim PocetDilkichUzluA = (iMax(obdobi) - iMin(obdobi)) * (jMax(obdobi) - jMin(obdobi)) * (kMax(obdobi) - kMin(obdobi))
                        ' The tolerance is PozadovanaPresnostKonvergence / 2, scaled by current
                        ' cells / initial cells. Example: 0.03 with cells growing from 1000 to
                        ' 2000 gives 0.03 / 2 * 2 = 0.03.
                        Dim tPresnostKonvergenceByLimitValue As Double = PozadovanaPresnostKonvergence / 2 * PocetDilkichUzluA / PocetDilkichUzlu

                        TestDiskreditaceVapour = Math.Abs((AbsTokVapourPresOkrajPodminky - PreviousTotalTokVapour) / PreviousTotalTokVapour)
                        TestDiskreditaceHeat = Math.Abs((AbsTokHeatPresOkrajPodminky - PreviousTotalTokHeat) / PreviousTotalTokHeat)
                        ' Once set, testVlhkostiZahuscovatSit is never cleared, so every later
                        ' round uses only humidity-based refinement.
                        If (TestDiskreditaceVapour < tPresnostKonvergenceByLimitValue Or TestDiskreditaceVapour < testKonvergenceVapour(obdobi)) Then
                            PreviousTotalTokVapour = AbsTokVapourPresOkrajPodminky
                            testVlhkostiZahuscovatSit = True
                        End If
                        ' Both baselines are updated every round, so each test compares two
                        ' consecutive rounds rather than the start of the loop.
                        PreviousTotalTokHeat = AbsTokHeatPresOkrajPodminky
                        PreviousTotalTokVapour = AbsTokVapourPresOkrajPodminky
                        frmPocitam.Sit = iMax(obdobi) - iMin(obdobi) & " x " & jMax(obdobi) - jMin(obdobi) & " x " & kMax(obdobi) - kMin(obdobi)

                    Loop

                End If
            End If
            PreviousTotalTokHeat = AbsTokHeatPresOkrajPodminky
            If bCalculateMoist Then
                ' Vapour conductivities are rebuilt on the final mesh before a last pressure
                ' solve, which passes True where the earlier solves passed False.
                Me.CalculateBulkVapourConductivity()


                Me.CalculateBoundaryVapourConductivity()

                If CalculateEquilibriumPressure(PozadovanaPresnostKonvergence, 50000, True) = False Then
                    e.Cancel = True
                    Exit Sub
                End If

            End If
            If UkoncitVypocet Then Exit Sub
            ' Progress is the current period's position as a share of the periods being computed.
            ' Example: period 3 of 6 reports 50.
            worker.ReportProgress(CInt(obdobi / PocetObdobiAktualnePocitanych * 100))

        Catch ex As Exception
            gShowError(ex, My.Settings.LogFilePath, "Name", "", False)
        End Try
        frmPocitam.Close()
        frmPocitam = Nothing
    End Sub
    ''' <summary>
    ''' Halves the spacing along every axis not flagged IsDistensible by inserting a node midway
    ''' behind each existing node. The index steps by 2 because the inserted node takes position
    ''' i+1, so the next original node is at i+2. Example: if each insertion raises iMax by one,
    ''' nodes 0..2 become 0..4, and the loop stops when i reaches the grown iMax.
    ''' </summary>
    Public Sub ZahustitSitDvakrat()
        Try
            Dim i As Integer
            i = 0
            If Not (IsDistensible.x) Then
                Do Until (i = iMax(obdobi))
                    Me.InsertUzlyBehindPosition_n(i, enAxes.x, 0.5)
                    i = i + 2
                Loop
            End If

            i = 0
            If Not (IsDistensible.y) Then
                Do Until (i = jMax(obdobi))
                    Me.InsertUzlyBehindPosition_n(i, enAxes.y, 0.5)
                    i = i + 2
                Loop
            End If

            i = 0
            If Not (IsDistensible.z) Then
                Do Until (i = kMax(obdobi))
                    Me.InsertUzlyBehindPosition_n(i, enAxes.z, 0.5)
                    i = i + 2
                Loop
            End If


        Catch ex As Exception
            gShowError(ex, My.Settings.LogFilePath, "Name", "", False)
        End Try
    End Sub
End Class
End Namespace
