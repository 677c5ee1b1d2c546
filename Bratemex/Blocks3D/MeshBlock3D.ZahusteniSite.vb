' Refines the 3D node mesh of the current period (obdobi) where water vapour can condense. It
' works from two signals: the spacing-weighted change in vapour flow between neighbouring nodes,
' and the points on an interval where linearly interpolated vapour pressure reaches the saturation
' pressure. Every routine reads and writes the shared per-period arrays uzly, X/Y/Z and dX/dY/dZ
' and the iMin..kMax bounds, so each InsertUzlyBehindPosition_n call shifts node indices and
' bounds for all later work. CalculateChangeOfVapourFlowOld fills the per-node flow fields through
' VapourFlow and returns the node and axis with the largest change, which are the values
' ZahustiSitAdaptivne takes. Progress text and the resulting mesh size are written to frmPocitam
' as the work proceeds.
Imports System.ComponentModel
Imports Bratemex.MyMath
Imports Bratemex.MyMath.Sorting
Imports System.Windows.Threading
Imports Bratemex.Services

Namespace Blocks3D
Partial Public Class MeshBlock3D
    Inherits Block3DGroup

#Region "Metody"

    ''' <summary>
    ''' Stores on every node, for each axis, its vapour flow, the signed difference from the
    ''' previous node along that axis, and that difference's absolute value times the local spacing.
    ''' It then returns through the ByRef arguments the unsaturated node and axis with the largest
    ''' weighted change.
    ''' </summary>
    Public Sub CalculateChangeOfVapourFlowOld(ByRef maxChange As Double, ByRef normalMaxChange As enAxes, ByRef iMaxChange As Integer, ByRef jMaxChange As Integer, ByRef kMaxChange As Integer)

        Dim normal As enAxes

        ' The x pass walks each line of nodes parallel to x, one line for every fixed (j, k) pair.
        normal = enAxes.x
        For j = jMin(obdobi) To jMax(obdobi)
            For k = kMin(obdobi) To kMax(obdobi)

                ' The flows of the whole line are filled first, because each difference in the
                ' next loop reads both the current node and its predecessor.
                For i = iMin(obdobi) To iMax(obdobi)
                    uzly(obdobi)(i, j, k).vapourFlow(normal) = VapourFlow(i, j, k, normal)
                Next
                ' Starts one past iMin because the first node has no predecessor, so its
                ' zmenaVapourFlow and RelativniZmenaVapourFlow keep whatever they held before.
                For i = iMin(obdobi) + 1 To iMax(obdobi)
                    uzly(obdobi)(i, j, k).zmenaVapourFlow(normal) = uzly(obdobi)(i, j, k).vapourFlow(normal) - uzly(obdobi)(i - 1, j, k).vapourFlow(normal)
                    ' Example: flows 5 and 2 give 3, and with dX(i-1)=0.01 and dX(i)=0.02 an
                    ' interior node gets 3 × 0.03 = 0.09.
                    uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(normal) = Math.Abs(uzly(obdobi)(i, j, k).vapourFlow(normal) - uzly(obdobi)(i - 1, j, k).vapourFlow(normal))
                    ' An interior node is weighted by the two intervals around it, and the last
                    ' node only by the interval behind it, since no interval lies beyond it.
                    If i < iMax(obdobi) Then
                        uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(normal) *= dX(obdobi)(i - 1) + dX(obdobi)(i)
                    Else
                        uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(normal) *= dX(obdobi)(i - 1)
                    End If
                Next

            Next
        Next

        ' The y pass matches the x pass, with neighbours at j-1 and weights from dY.
        normal = enAxes.y
        For i = iMin(obdobi) To iMax(obdobi)
            For k = kMin(obdobi) To kMax(obdobi)

                For j = jMin(obdobi) To jMax(obdobi)
                    uzly(obdobi)(i, j, k).vapourFlow(normal) = VapourFlow(i, j, k, normal)
                Next
                For j = jMin(obdobi) + 1 To jMax(obdobi)

                    uzly(obdobi)(i, j, k).zmenaVapourFlow(normal) = uzly(obdobi)(i, j, k).vapourFlow(normal) - uzly(obdobi)(i, j - 1, k).vapourFlow(normal)
                    uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(normal) = Math.Abs(uzly(obdobi)(i, j, k).vapourFlow(normal) - uzly(obdobi)(i, j - 1, k).vapourFlow(normal))
                    If j < jMax(obdobi) Then
                        uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(normal) *= dY(obdobi)(j - 1) + dY(obdobi)(j)
                    Else
                        uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(normal) *= dY(obdobi)(j - 1)
                    End If
                Next

            Next
        Next

        ' The z pass matches the x pass, with neighbours at k-1 and weights from dZ.
        normal = enAxes.z
        For i = iMin(obdobi) To iMax(obdobi)
            For j = jMin(obdobi) To jMax(obdobi)

                For k = kMin(obdobi) To kMax(obdobi)
                    uzly(obdobi)(i, j, k).vapourFlow(normal) = VapourFlow(i, j, k, normal)
                Next
                For k = kMin(obdobi) + 1 To kMax(obdobi)
                    uzly(obdobi)(i, j, k).zmenaVapourFlow(normal) = uzly(obdobi)(i, j, k).vapourFlow(normal) - uzly(obdobi)(i, j, k - 1).vapourFlow(normal)
                    uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(normal) = Math.Abs(uzly(obdobi)(i, j, k).vapourFlow(normal) - uzly(obdobi)(i, j, k - 1).vapourFlow(normal))
                    If k < kMax(obdobi) Then
                        uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(normal) *= dZ(obdobi)(k - 1) + dZ(obdobi)(k)
                    Else
                        uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(normal) *= dZ(obdobi)(k - 1)
                    End If
                Next

            Next
        Next

        ' Starts below any absolute value so the first qualifying node always wins. If no node
        ' qualifies, maxChange stays at -Single.MaxValue and the index and axis outputs keep the
        ' values the caller passed in.
        maxChange = -Single.MaxValue

        frmPocitam.lbltext = "Adaptace sítě pro výpočet kondenzace..."
        For i = iMin(obdobi) To iMax(obdobi)
            For j = jMin(obdobi) To jMax(obdobi)
                For k = kMin(obdobi) To kMax(obdobi)
                    ' Iterates the enum values x through z, reusing the normal variable as the
                    ' loop counter.
                    For normal = enAxes.x To enAxes.z
                        ' Only nodes whose pressure is below the saturation pressure at their own
                        ' temperature compete. The strict comparison keeps the earliest node in i,
                        ' j, k, axis order when values tie.
                        If Math.Abs(uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(normal)) > maxChange AndAlso uzly(obdobi)(i, j, k).pressure < P_sat(uzly(obdobi)(i, j, k).temperature) Then
                            maxChange = Math.Abs(uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(normal))
                            iMaxChange = i
                            jMaxChange = j
                            kMaxChange = k
                            normalMaxChange = normal
                        End If
                    Next
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Inserts new nodes around one chosen node along one axis, usually the node and axis found by
    ''' CalculateChangeOfVapourFlowOld. Returns False only when an exception was caught. True does
    ''' not mean anything was inserted, because the R check can exit before any insertion.
    ''' </summary>
    Private Function ZahustiSitAdaptivne(ByVal normalMaxChange As enAxes, ByVal iMaxChange As Integer, ByVal jMaxChange As Integer, ByVal kMaxChange As Integer) As Boolean
        Try
            Dim dW As Double
            frmPocitam.lbltext = "Adaptace sítě pro výpočet U..."
            Select Case normalMaxChange
                Case enAxes.x
                    ' For the monthly periods, a node whose R component on this axis is below 0.25
                    ' gets no refinement. For other periods this check is skipped and refinement
                    ' always goes ahead.
                    If (obdobi >= enObdobi.January And obdobi <= enObdobi.December) Then
                        If uzly(obdobi)(iMaxChange, jMaxChange, kMaxChange).R.x < 0.25 Then Exit Select
                    End If
                    Dim axis As enAxes = enAxes.x
                    Dim index As Integer = iMaxChange
                    ' dW, the smaller of the two intervals adjoining the node, is set only for
                    ' interior nodes. The boundary branches below do not use it.
                    If index > iMin(obdobi) And index < iMax(obdobi) Then dW = Math.Min(dX(obdobi)(index), dX(obdobi)(index - 1))
                    ' The last node has no interval after it, so the insertion goes into the
                    ' interval before it, with fraction 0.8.
                    If index = iMax(obdobi) Then
                        ' Prùnik okrajové podmínky - nutno pøidávat uzly pouze na prvu okrajovou podmínku, protože zde nìkdy nelze pøidat
                        InsertUzlyBehindPosition_n(index - 1, axis, 0.8)
                    ElseIf index = iMin(obdobi) Then
                        ' The first node has no interval before it, so a single node is inserted
                        ' into the interval that follows it, with fraction 0.2.
                        InsertUzlyBehindPosition_n(index, axis, 0.2)
                    Else
                        ' Case where the following interval is the shorter one. Here dW equals
                        ' dX(index), so the first fraction is always 0.5.
                        If dX(obdobi)(index) <= dX(obdobi)(index - 1) Then
                            Dim pom As Double = dW / dX(obdobi)(index) / 2
                            InsertUzlyBehindPosition_n(index, axis, pom)
                            If index > iMin(obdobi) Then
                                ' Example: dX(index)=0.01 and dX(index-1)=0.04 give dW=0.01, so
                                ' the fraction is 1 - min(0.5, 0.25) = 0.75 within the preceding
                                ' interval. The Min caps it so that it never falls below 0.5.
                                pom = 1.0 - Math.Min(0.5, dW / dX(obdobi)(index - 1))
                                InsertUzlyBehindPosition_n(index - 1, axis, pom)
                            End If

                        Else
                            ' Case where the preceding interval is shorter, so dW equals
                            ' dX(index-1). Example: dX(index-1)=0.01 and dX(index)=0.04 give
                            ' min(0.5, 0.25) = 0.25.
                            Dim pom As Double = Math.Min(0.5, dW / dX(obdobi)(index))
                            InsertUzlyBehindPosition_n(index, axis, pom)
                            If index > iMin(obdobi) Then
                                ' With dW equal to dX(index-1), this evaluates to 1 - 0.5 = 0.5,
                                ' the middle of the preceding interval.
                                pom = 1.0 - dW / dX(obdobi)(index - 1) / 2
                                InsertUzlyBehindPosition_n(index - 1, axis, pom)
                                iMaxChange += 1
                            End If
                        End If
                    End If


                Case enAxes.y
                    If (obdobi >= enObdobi.January And obdobi <= enObdobi.December) Then
                        If uzly(obdobi)(iMaxChange, jMaxChange, kMaxChange).R.y < 0.25 Then Exit Select
                    End If

                    Dim axis As enAxes = enAxes.y
                    Dim index As Integer = jMaxChange
                    If index > jMin(obdobi) And index < jMax(obdobi) Then dW = Math.Min(dY(obdobi)(index), dY(obdobi)(index - 1))
                    If index = jMax(obdobi) Then
                        ' Prùnik okrajové podmínky - nutno pøidávat uzly pouze na prvu okrajovou podmínku, protože zde nìkdy nelze pøidat
                        InsertUzlyBehindPosition_n(index - 1, axis, 0.8)
                    ElseIf index = jMin(obdobi) Then
                        InsertUzlyBehindPosition_n(index, axis, 0.2)
                    Else
                        If dY(obdobi)(index) <= dY(obdobi)(index - 1) Then
                            Dim pom As Double = dW / dY(obdobi)(index) / 2
                            InsertUzlyBehindPosition_n(index, axis, pom)
                            If index > jMin(obdobi) Then
                                pom = 1.0 - Math.Min(0.5, dW / dY(obdobi)(index - 1))
                                InsertUzlyBehindPosition_n(index - 1, axis, pom)
                            End If
                        Else
                            Dim pom As Double = Math.Min(0.5, dW / dY(obdobi)(index))
                            InsertUzlyBehindPosition_n(index, axis, pom)
                            If index > jMin(obdobi) Then
                                pom = 1.0 - dW / dY(obdobi)(index - 1) / 2
                                InsertUzlyBehindPosition_n(index - 1, axis, pom)
                                jMaxChange += 1
                            End If
                        End If
                    End If


                Case enAxes.z
                    If (obdobi >= enObdobi.January And obdobi <= enObdobi.December) Then
                        If uzly(obdobi)(iMaxChange, jMaxChange, kMaxChange).R.z < 0.25 Then Exit Select
                    End If

                    Dim axis As enAxes = enAxes.z
                    Dim index As Integer = kMaxChange
                    If index > kMin(obdobi) And index < kMax(obdobi) Then dW = Math.Min(dZ(obdobi)(index), dZ(obdobi)(index - 1))
                    If index = kMax(obdobi) Then
                        ' Prùnik okrajové podmínky - nutno pøidávat uzly pouze na prvu okrajovou podmínku, protože zde nìkdy nelze pøidat
                        InsertUzlyBehindPosition_n(index - 1, axis, 0.8)
                    ElseIf index = kMin(obdobi) Then
                        InsertUzlyBehindPosition_n(index, axis, 0.2)
                    Else
                        If dZ(obdobi)(index) <= dZ(obdobi)(index - 1) Then
                            Dim pom As Double = dW / dZ(obdobi)(index) / 2
                            InsertUzlyBehindPosition_n(index, axis, pom)
                            If index > kMin(obdobi) Then
                                pom = 1.0 - Math.Min(0.5, dW / dZ(obdobi)(index - 1))
                                InsertUzlyBehindPosition_n(index - 1, axis, pom)
                            End If
                        Else
                            Dim pom As Double = Math.Min(0.5, dW / dZ(obdobi)(index))
                            InsertUzlyBehindPosition_n(index, axis, pom)
                            If index > kMin(obdobi) Then
                                pom = 1.0 - dW / dZ(obdobi)(index - 1) / 2
                                InsertUzlyBehindPosition_n(index - 1, axis, pom)
                                kMaxChange += 1
                            End If
                        End If
                    End If

            End Select

            ' Reports the mesh size as interval counts per axis (max minus min index), read after
            ' the insertions so it reflects the new bounds.
            frmPocitam.Sit = iMax(obdobi) - iMin(obdobi) & " x " & jMax(obdobi) - jMin(obdobi) & " x " & kMax(obdobi) - kMin(obdobi)
        Catch ex As Exception
            ' The error is logged without rethrowing, and the caller sees only False.
            gShowError(ex, My.Settings.LogFilePath, "Name", "ZahustitSitAdaptivneKdyzRhGT100", False)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Scans every interval between a node and its next neighbour on each axis. It inserts a node
    ''' into the first interval where saturation is reached between the ends, then returns True at
    ''' once. Returns False when no interval qualifies or an exception occurs, so repeated calls
    ''' refine one interval at a time.
    ''' </summary>
    Private Function ZahustiSitAdaptivneKdyzRhGT100() As Boolean

        Try


            frmPocitam.lbltext = "Adaptace sítě dle polohy kondenzační zóny..."

            ' Holds the node's R component for the current axis, which sets how finely the
            ' interval is sampled.
            Dim kratsiDiagonalaElementu As Double
            ' Number of sub-steps the interval is split into for sampling; the samples are taken
            ' at l = 0..pocetElementu.
            Dim pocetElementu As Integer
            For i = iMin(obdobi) To iMax(obdobi)

                For j = jMin(obdobi) To jMax(obdobi)
                    For k = kMin(obdobi) To kMax(obdobi)
                        ' The last node along x has no following neighbour, so no x interval
                        ' starts there.
                        If i < iMax(obdobi) Then
                            kratsiDiagonalaElementu = uzly(obdobi)(i, j, k).R.x
                            ' Example: R = 0.6 gives 2.4, which rounds to 2.4 and ceils to 3
                            ' sub-steps. R = 0.26 gives 1.04, which rounds to 1.0 and ceils to 1.
                            ' NaN or infinite R gives 0.
                            If IsNANorInf(kratsiDiagonalaElementu) Then pocetElementu = 0 Else pocetElementu = Math.Ceiling(Math.Round(kratsiDiagonalaElementu / 0.25, 1))
                            ' An interval with one sub-step or fewer has no interior sample
                            ' points, so it is skipped.
                            If pocetElementu > 1 Then
                                Dim tmaxPom As Double = uzly(obdobi)(i, j, k).temperature
                                Dim tminPom As Double = uzly(obdobi)(i + 1, j, k).temperature
                                Dim pmaxPom As Double = uzly(obdobi)(i, j, k).pressure
                                Dim pminPom As Double = uzly(obdobi)(i + 1, j, k).pressure

                                Dim xmaxPom As Double = X(obdobi)(i)
                                Dim xminPom As Double = X(obdobi)(i + 1)

                                Dim imaxPom As Integer = pocetElementu
                                Dim iminPom As Integer = 0

                                ' The interval is examined only if at least one end is below
                                ' saturation. If both ends are at or above saturation, it is
                                ' skipped.
                                If (pmaxPom < P_sat(tmaxPom) Or pminPom < P_sat(tminPom)) Then
                                    ' Both arrays have pocetElementu + 1 slots, one per sample,
                                    ' pre-filled with extreme sentinels so that unsaturated
                                    ' samples stand out from computed ones.
                                    Dim ksiArrayMAX() As Double = New Double(pocetElementu) {}
                                    Dim ksiArrayMIN() As Double = New Double(pocetElementu) {}
                                    For f = 0 To pocetElementu
                                        ksiArrayMAX(f) = Double.MaxValue
                                        ksiArrayMIN(f) = Double.MinValue
                                    Next
                                    Dim prvekSekanyNasycenim = False
                                    ' Temperature, pressure and coordinate are interpolated
                                    ' linearly from node i (l = 0) to node i+1 (l =
                                    ' pocetElementu). Saturation pressure is then evaluated at the
                                    ' interpolated temperature, so an interior sample can be
                                    ' saturated even when neither end is.
                                    For l = 0 To pocetElementu
                                        Dim tActual As Double = (tminPom - tmaxPom) / pocetElementu * l + tmaxPom
                                        Dim pSatActual As Double
                                        pSatActual = P_sat(tActual)
                                        Dim pActual As Double = (pminPom - pmaxPom) / pocetElementu * l + pmaxPom
                                        Dim xActual As Double = (xminPom - xmaxPom) / pocetElementu * l + xmaxPom
                                        ' A sample counts as saturated when the interpolated
                                        ' pressure reaches the saturation pressure.
                                        If pActual >= pSatActual Then
                                            prvekSekanyNasycenim = True
                                            ' imaxPom starts at pocetElementu and is only ever
                                            ' lowered to 0, which happens exactly when the start
                                            ' node itself is saturated.
                                            If l = 0 Then
                                                imaxPom = 0
                                            ElseIf l = pocetElementu Then
                                                ' iminPom starts at 0 and is only ever raised to
                                                ' pocetElementu, which happens when the end node
                                                ' itself is saturated.
                                                iminPom = pocetElementu
                                            Else
                                                ' Interior saturated samples record the pressure
                                                ' gradient from the start node up to the saturation
                                                ' pressure, and from the saturation pressure on to
                                                ' the end node.
                                                ksiArrayMAX(l) = (pSatActual - pmaxPom) / (xActual - xmaxPom)
                                                ksiArrayMIN(l) = (pminPom - pSatActual) / (xminPom - xActual)
                                            End If
                                        End If
                                    Next
                                    If prvekSekanyNasycenim Then
                                        Dim lastSmaller As Double
                                        Dim firstBigger As Double
                                        lastSmaller = Math.Min(imaxPom, MinPole(ksiArrayMAX, imaxPom, Double.NegativeInfinity))
                                        firstBigger = Math.Max(iminPom, MaxPole(ksiArrayMIN, iminPom, Double.PositiveInfinity))
                                        Dim vlozenyPom As Boolean = False
                                        ' This branch runs when the start node is not saturated.
                                        ' imaxPom still equals pocetElementu here, so the fraction
                                        ' passed is pocetElementu / pocetElementu = 1.
                                        If imaxPom > 0 Then
                                            InsertUzlyBehindPosition_n(i, enAxes.x, imaxPom / pocetElementu)
                                            vlozenyPom = True
                                            If iminPom > imaxPom And iminPom < pocetElementu Then
                                                InsertUzlyBehindPosition_n(i + 1, enAxes.x, (iminPom - imaxPom) / (pocetElementu - imaxPom))
                                                vlozenyPom = True
                                            End If
                                        Else
                                            If (iminPom > imaxPom And iminPom < pocetElementu) Then
                                                InsertUzlyBehindPosition_n(i, enAxes.x, (iminPom - imaxPom) / (pocetElementu - imaxPom))
                                                vlozenyPom = True
                                            End If
                                        End If
                                        If vlozenyPom Then
                                            frmPocitam.Sit = iMax(obdobi) - iMin(obdobi) & " x " & jMax(obdobi) - jMin(obdobi) & " x " & kMax(obdobi) - kMin(obdobi)

                                            ' Returns right after one insertion, because the
                                            ' insertion has changed the node indices and the
                                            ' bounds that these loops were iterating over.
                                            Return True
                                        End If

                                    End If
                                End If
                            End If
                        End If
                        ' The y interval from (i, j, k) to (i, j+1, k) is examined the same way,
                        ' with coordinates taken from Y.
                        If j < jMax(obdobi) Then
                            kratsiDiagonalaElementu = uzly(obdobi)(i, j, k).R.y
                            If IsNANorInf(kratsiDiagonalaElementu) Then pocetElementu = 0 Else pocetElementu = Math.Ceiling(Math.Round(kratsiDiagonalaElementu / 0.25, 1))
                            If pocetElementu > 1 Then
                                Dim tmaxPom As Double = uzly(obdobi)(i, j, k).temperature
                                Dim tminPom As Double = uzly(obdobi)(i, j + 1, k).temperature
                                Dim pmaxPom As Double = uzly(obdobi)(i, j, k).pressure
                                Dim pminPom As Double = uzly(obdobi)(i, j + 1, k).pressure

                                Dim xmaxPom As Double = Y(obdobi)(j)
                                Dim xminPom As Double = Y(obdobi)(j + 1)

                                Dim imaxPom As Integer = pocetElementu
                                Dim iminPom As Integer = 0


                                ' Same gate as on x: skip only when both ends are at or above
                                ' saturation.
                                If (pmaxPom < P_sat(tmaxPom) Or pminPom < P_sat(tminPom)) Then
                                    Dim ksiArrayMAX() As Double = New Double(pocetElementu) {}
                                    Dim ksiArrayMIN() As Double = New Double(pocetElementu) {}
                                    For f = 0 To pocetElementu
                                        ksiArrayMAX(f) = Double.MaxValue
                                        ksiArrayMIN(f) = Double.MinValue
                                    Next
                                    Dim prvekSekanyNasycenim = False
                                    ' Samples the y interval linearly from node j to node j+1.
                                    For l = 0 To pocetElementu
                                        Dim tActual As Double = (tminPom - tmaxPom) / pocetElementu * l + tmaxPom
                                        Dim pSatActual As Double
                                        pSatActual = P_sat(tActual)
                                        Dim pActual As Double = (pminPom - pmaxPom) / pocetElementu * l + pmaxPom
                                        Dim xActual As Double = (xminPom - xmaxPom) / pocetElementu * l + xmaxPom
                                        If pActual >= pSatActual Then
                                            prvekSekanyNasycenim = True
                                            If l = 0 Then
                                                imaxPom = 0
                                            ElseIf l = pocetElementu Then
                                                iminPom = pocetElementu
                                            Else
                                                ksiArrayMAX(l) = (pSatActual - pmaxPom) / (xActual - xmaxPom)
                                                ksiArrayMIN(l) = (pminPom - pSatActual) / (xminPom - xActual)
                                            End If
                                        End If
                                    Next
                                    If prvekSekanyNasycenim Then
                                        Dim lastSmaller As Double
                                        Dim firstBigger As Double
                                        lastSmaller = Math.Min(imaxPom, MinPole(ksiArrayMAX, imaxPom, Double.NegativeInfinity))
                                        firstBigger = Math.Max(iminPom, MaxPole(ksiArrayMIN, iminPom, Double.PositiveInfinity))
                                        Dim vlozenyPom = False
                                        If imaxPom > 0 Then
                                            ' As on x, imaxPom equals pocetElementu here, so the
                                            ' fraction is 1.
                                            InsertUzlyBehindPosition_n(j, enAxes.y, imaxPom / pocetElementu)
                                            vlozenyPom = True
                                            If iminPom > imaxPom And iminPom < pocetElementu Then
                                                InsertUzlyBehindPosition_n(j + 1, enAxes.y, (iminPom - imaxPom) / (pocetElementu - imaxPom))
                                                vlozenyPom = True
                                            End If
                                        Else
                                            If (iminPom > imaxPom And iminPom < pocetElementu) Then
                                                InsertUzlyBehindPosition_n(j, enAxes.y, (iminPom - imaxPom) / (pocetElementu - imaxPom))
                                                vlozenyPom = True
                                            End If

                                        End If
                                        If vlozenyPom Then
                                            frmPocitam.Sit = iMax(obdobi) - iMin(obdobi) & " x " & jMax(obdobi) - jMin(obdobi) & " x " & kMax(obdobi) - kMin(obdobi)

                                            ' One insertion per call; the caller has to call again
                                            ' to refine further.
                                            Return True
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' The z interval from (i, j, k) to (i, j, k+1) is examined the same way,
                        ' with coordinates taken from Z.
                        If k < kMax(obdobi) Then
                            kratsiDiagonalaElementu = uzly(obdobi)(i, j, k).R.z
                            If IsNANorInf(kratsiDiagonalaElementu) Then pocetElementu = 0 Else pocetElementu = Math.Ceiling(Math.Round(kratsiDiagonalaElementu / 0.25, 1))
                            If pocetElementu > 1 Then
                                Dim tmaxPom As Double = uzly(obdobi)(i, j, k).temperature
                                Dim tminPom As Double = uzly(obdobi)(i, j, k + 1).temperature
                                Dim pmaxPom As Double = uzly(obdobi)(i, j, k).pressure
                                Dim pminPom As Double = uzly(obdobi)(i, j, k + 1).pressure

                                Dim xmaxPom As Double = Z(obdobi)(k)
                                Dim xminPom As Double = Z(obdobi)(k + 1)

                                Dim imaxPom As Integer = pocetElementu
                                Dim iminPom As Integer = 0

                                If (pmaxPom < P_sat(tmaxPom) Or pminPom < P_sat(tminPom)) Then
                                    Dim ksiArrayMAX() As Double = New Double(pocetElementu) {}
                                    Dim ksiArrayMIN() As Double = New Double(pocetElementu) {}
                                    For f = 0 To pocetElementu
                                        ksiArrayMAX(f) = Double.MaxValue
                                        ksiArrayMIN(f) = Double.MinValue
                                    Next
                                    Dim prvekSekanyNasycenim = False
                                    ' Samples the z interval linearly from node k to node k+1.
                                    For l = 0 To pocetElementu
                                        Dim tActual As Double = (tminPom - tmaxPom) / pocetElementu * l + tmaxPom
                                        Dim pSatActual As Double
                                        pSatActual = P_sat(tActual)
                                        Dim pActual As Double = (pminPom - pmaxPom) / pocetElementu * l + pmaxPom
                                        Dim xActual As Double = (xminPom - xmaxPom) / pocetElementu * l + xmaxPom
                                        If pActual >= pSatActual Then
                                            prvekSekanyNasycenim = True
                                            If l = 0 Then
                                                imaxPom = 0
                                            ElseIf l = pocetElementu Then
                                                iminPom = pocetElementu
                                            Else
                                                ksiArrayMAX(l) = (pSatActual - pmaxPom) / (xActual - xmaxPom)
                                                ksiArrayMIN(l) = (pminPom - pSatActual) / (xminPom - xActual)
                                            End If
                                        End If
                                    Next
                                    If prvekSekanyNasycenim Then
                                        Dim lastSmaller As Double
                                        Dim firstBigger As Double
                                        lastSmaller = Math.Min(imaxPom, MinPole(ksiArrayMAX, imaxPom, Double.NegativeInfinity))
                                        firstBigger = Math.Max(iminPom, MaxPole(ksiArrayMIN, iminPom, Double.PositiveInfinity))
                                        Dim vlozenyPom = False
                                        If imaxPom > 0 Then
                                            ' As on x, the fraction passed is pocetElementu /
                                            ' pocetElementu = 1.
                                            InsertUzlyBehindPosition_n(k, enAxes.z, imaxPom / pocetElementu)
                                            vlozenyPom = True
                                            If iminPom > imaxPom And iminPom < pocetElementu Then
                                                InsertUzlyBehindPosition_n(k + 1, enAxes.z, (iminPom - imaxPom) / (pocetElementu - imaxPom))
                                                vlozenyPom = True
                                            End If
                                        Else
                                            If (iminPom > imaxPom And iminPom < pocetElementu) Then
                                                InsertUzlyBehindPosition_n(k, enAxes.z, (iminPom - imaxPom) / (pocetElementu - imaxPom))
                                                vlozenyPom = True
                                            End If

                                        End If
                                        If vlozenyPom Then
                                            frmPocitam.Sit = iMax(obdobi) - iMin(obdobi) & " x " & jMax(obdobi) - jMin(obdobi) & " x " & kMax(obdobi) - kMin(obdobi)

                                            Return True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            Next

            ' Reached only when no interval on any axis caused an insertion.
            Return False
        Catch ex As Exception
            ' Errors are logged and the method falls through to return False, the same value as
            ' when nothing was inserted.
            gShowError(ex, My.Settings.LogFilePath, "Name", "ZahustitSitAdaptivneKdyzRhGT100", False)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns the vapour flow leaving node (i, j, k) along one axis. The internal term is the
    ''' node's conductivity times the pressure difference to the next node; a boundary term is the
    ''' boundary conductivity times the difference between the boundary-condition pressure for this
    ''' period and the node pressure. The function-name variable accumulates the result.
    ''' </summary>
    Private Function VapourFlow(ByVal i As Integer, ByVal j As Integer, ByVal k As Integer, ByVal normal As enAxes) As Double
        Select Case normal
            Case enAxes.x

                ' Interior node: the internal term, plus the boundary term when the node carries a
                ' boundary definition on this axis. Example: conductivity 2e-11 with pressures
                ' 1200 and 1000 gives 4e-9.
                If i < iMax(obdobi) And i > iMin(obdobi) Then
                    VapourFlow = uzly(obdobi)(i, j, k).VapourConductivity.x * (uzly(obdobi)(i + 1, j, k).pressure - uzly(obdobi)(i, j, k).pressure)
                    If uzly(obdobi)(i, j, k).Boundary.x.IsTeDefinition Then
                        VapourFlow += uzly(obdobi)(i, j, k).VapourConductivity.Boundary.x * (uzly(obdobi)(i, j, k).Boundary.x.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure)
                    End If
                Else
                    ' The last node has no next neighbour, so only the boundary term is used.
                    ' Without a boundary definition the result stays at 0.
                    If i = iMax(obdobi) AndAlso uzly(obdobi)(i, j, k).Boundary.x.IsTeDefinition Then
                        VapourFlow = uzly(obdobi)(i, j, k).VapourConductivity.Boundary.x * (uzly(obdobi)(i, j, k).Boundary.x.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure)
                    ElseIf i = iMin(obdobi) Then
                        ' At the first node only the internal term is used, even when that node
                        ' has a boundary definition.
                        VapourFlow = uzly(obdobi)(i, j, k).VapourConductivity.x * (uzly(obdobi)(i + 1, j, k).pressure - uzly(obdobi)(i, j, k).pressure)
                    End If
                End If

            Case enAxes.y
                ' Same rules as on x, with the neighbour at j+1 and the y conductivities.
                If j < jMax(obdobi) And j > jMin(obdobi) Then
                    VapourFlow = uzly(obdobi)(i, j, k).VapourConductivity.y * (uzly(obdobi)(i, j + 1, k).pressure - uzly(obdobi)(i, j, k).pressure)
                    If uzly(obdobi)(i, j, k).Boundary.y.IsTeDefinition Then
                        VapourFlow += uzly(obdobi)(i, j, k).VapourConductivity.Boundary.y * (uzly(obdobi)(i, j, k).Boundary.y.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure)
                    End If
                Else
                    If j = jMax(obdobi) AndAlso uzly(obdobi)(i, j, k).Boundary.y.IsTeDefinition Then
                        VapourFlow = uzly(obdobi)(i, j, k).VapourConductivity.Boundary.y * (uzly(obdobi)(i, j, k).Boundary.y.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure)
                    ElseIf j = jMin(obdobi) Then
                        VapourFlow = uzly(obdobi)(i, j, k).VapourConductivity.y * (uzly(obdobi)(i, j + 1, k).pressure - uzly(obdobi)(i, j, k).pressure)
                    End If
                End If

            Case enAxes.z
                ' Same rules as on x, with the neighbour at k+1 and the z conductivities.
                If k < kMax(obdobi) And k > kMin(obdobi) Then
                    VapourFlow = uzly(obdobi)(i, j, k).VapourConductivity.z * (uzly(obdobi)(i, j, k + 1).pressure - uzly(obdobi)(i, j, k).pressure)
                    If uzly(obdobi)(i, j, k).Boundary.z.IsTeDefinition Then
                        VapourFlow += uzly(obdobi)(i, j, k).VapourConductivity.Boundary.z * (uzly(obdobi)(i, j, k).Boundary.z.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure)
                    End If
                Else
                    If k = kMax(obdobi) AndAlso uzly(obdobi)(i, j, k).Boundary.z.IsTeDefinition Then
                        VapourFlow = uzly(obdobi)(i, j, k).VapourConductivity.Boundary.z * (uzly(obdobi)(i, j, k).Boundary.z.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure)
                    ElseIf k = kMin(obdobi) Then
                        VapourFlow = uzly(obdobi)(i, j, k).VapourConductivity.z * (uzly(obdobi)(i, j, k + 1).pressure - uzly(obdobi)(i, j, k).pressure)
                    End If
                End If

        End Select
        ' Returns the accumulated value, which is 0 whenever no branch assigned it.
        Return VapourFlow
    End Function

#End Region

End Class
End Namespace
