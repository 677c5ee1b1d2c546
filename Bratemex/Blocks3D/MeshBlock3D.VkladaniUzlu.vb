' Inserts one new plane of nodes into the mesh grid of period obdobi, right after index n along
' the chosen axis. The coordinate and spacing arrays of that axis are lengthened and shifted up by
' one, and the node array is rebuilt from the old one with every node past n moved up one index.
' The interval after n is then split by a clamped, randomly jittered fraction. The new nodes get
' temperature and pressure blended from their two neighbours, and SetMeshParametres runs last so
' it sees the enlarged grid.
Namespace Blocks3D
    Partial Public Class MeshBlock3D
        Inherits Block3DGroup

#Region "Grid of points"


#End Region

#Region "Point operations"

        ''' <summary>
        ''' n must lie between the axis minimum and the old maximum minus one, so that nodes n and
        ''' n+2 both exist after the shift; otherwise the neighbour reads run past the array. Only
        ''' period obdobi is changed, and the other periods' arrays keep their sizes.
        ''' </summary>
        Public Sub InsertUzlyBehindPosition_n(ByVal n As Integer, ByVal kolmoNaOsu As enAxes, Optional ByVal fractiondX As Double = 0.5)
            'Presunuti uzlu
            For Each b In collOfBlock3D
                For j = b.iMin(obdobi) To b.iMax(obdobi) - 1
                    For k = b.jMin(obdobi) To b.jMax(obdobi) - 1
                        For l = b.kMin(obdobi) To b.kMax(obdobi) - 1
                        Next
                    Next
                Next
            Next
            'Element uzlu
            Dim uzlyTMP()(,,) As Uzel3D = New Uzel3D(24)(,,) {}
            uzlyTMP(obdobi) = New Uzel3D(iMax(obdobi), jMax(obdobi), kMax(obdobi)) {}
            ' Holds a reference to the old node array, so its nodes stay reachable after the ReDim
            ' without Preserve below gives uzly(obdobi) a fresh, empty array.
            uzlyTMP(obdobi) = uzly(obdobi)
            'Ohraniceni
            fractiondX = Math.Max(fractiondX, 0.1)
            fractiondX = Math.Min(fractiondX, 0.9)
            ' Next(90, 110) excludes 110, so the clamped fraction is scaled by 0.90 to 1.09. A
            ' default of 0.5 therefore ends up between 0.45 and 0.545.
            fractiondX *= MyMath.Rnd.Next(90, 110) / 100.0#
            Select Case kolmoNaOsu
                Case enAxes.x
                    iMax(obdobi) += 1
                    ReDim Preserve X(obdobi)(iMax(obdobi))
                    ' dX holds one spacing per interval, so its top index stays one below that of
                    ' X.
                    ReDim Preserve dX(obdobi)(iMax(obdobi) - 1)
                    ReDim uzly(obdobi)(iMax(obdobi), jMax(obdobi), kMax(obdobi))
                    ' Walks downward so each value is read before it is overwritten. dX is shifted
                    ' only below iMax, because its highest index is iMax-1. Index n+1 is skipped
                    ' here and filled in when the interval is split.
                    For i = iMax(obdobi) To n + 2 Step -1
                        X(obdobi)(i) = X(obdobi)(i - 1)
                        If i < iMax(obdobi) Then dX(obdobi)(i) = dX(obdobi)(i - 1)
                    Next
                    'Posouvani uzlu
                    For j = jMin(obdobi) To jMax(obdobi)
                        For k = kMin(obdobi) To kMax(obdobi)
                            ' Nodes up to n keep their indices, and nodes past n move up one.
                            ' Index n+1 stays empty until the new nodes are created below.
                            For i = iMin(obdobi) To n
                                uzly(obdobi)(i, j, k) = uzlyTMP(obdobi)(i, j, k)
                            Next
                            For i = iMax(obdobi) To n + 2 Step -1
                                uzly(obdobi)(i, j, k) = uzlyTMP(obdobi)(i - 1, j, k)
                            Next
                        Next
                    Next
                    'Pridani uzlu
                    dX(obdobi)(n + 1) = dX(obdobi)(n) * (1 - fractiondX)
                    dX(obdobi)(n) *= fractiondX
                    ' The old interval is divided between dX(n) and dX(n+1), so the total length
                    ' is unchanged. For example, X(n)=0, dX(n)=2 and f=0.5 give X(n+1)=1 with both
                    ' spacings equal to 1.
                    X(obdobi)(n + 1) = X(obdobi)(n) + dX(obdobi)(n)
                    For j = jMin(obdobi) To jMax(obdobi)
                        For k = kMin(obdobi) To kMax(obdobi)
                            uzly(obdobi)(n + 1, j, k) = New Uzel3D(X(obdobi)(n + 1), Y(obdobi)(j), Z(obdobi)(k), pocetObdobiCelkem)
                            ' The new node lies a fraction f of the way from n to n+2, so node n
                            ' is weighted by 1-f and node n+2 by f. With T(n)=10, T(n+2)=20 and
                            ' f=0.25, this gives 12.5.
                            uzly(obdobi)(n + 1, j, k).temperature = uzly(obdobi)(n, j, k).temperature * (1 - fractiondX) + _
                                                           uzly(obdobi)(n + 2, j, k).temperature * fractiondX
                            ' The blended pressure is capped at MyMath.P_sat of the new
                            ' temperature. That temperature must therefore be set on the line
                            ' before.
                            uzly(obdobi)(n + 1, j, k).pressure = Math.Min(uzly(obdobi)(n, j, k).pressure * (1 - fractiondX) + _
                                                           uzly(obdobi)(n + 2, j, k).pressure * fractiondX _
                                                           , MyMath.P_sat(uzly(obdobi)(n + 1, j, k).temperature))
                        Next
                    Next
                ' Same steps as the x case, applied to Y, dY and the second node index.
                Case enAxes.y
                    jMax(obdobi) += 1
                    ReDim Preserve Y(obdobi)(jMax(obdobi))
                    ReDim Preserve dY(obdobi)(jMax(obdobi) - 1)
                    ReDim uzly(obdobi)(iMax(obdobi), jMax(obdobi), kMax(obdobi))
                    For j = jMax(obdobi) To n + 2 Step -1
                        Y(obdobi)(j) = Y(obdobi)(j - 1)
                        If j < jMax(obdobi) Then dY(obdobi)(j) = dY(obdobi)(j - 1)
                    Next
                    'Posouvani uzlu
                    For i = iMin(obdobi) To iMax(obdobi)
                        For k = kMin(obdobi) To kMax(obdobi)
                            For j = jMin(obdobi) To n
                                uzly(obdobi)(i, j, k) = uzlyTMP(obdobi)(i, j, k)
                            Next
                            For j = jMax(obdobi) To n + 2 Step -1
                                uzly(obdobi)(i, j, k) = uzlyTMP(obdobi)(i, j - 1, k)
                            Next
                        Next
                    Next
                    'Pridani uzlu
                    dY(obdobi)(n + 1) = dY(obdobi)(n) * (1 - fractiondX)
                    dY(obdobi)(n) *= fractiondX
                    Y(obdobi)(n + 1) = Y(obdobi)(n) + dY(obdobi)(n)
                    For i = iMin(obdobi) To iMax(obdobi)
                        For k = kMin(obdobi) To kMax(obdobi)
                            uzly(obdobi)(i, n + 1, k) = New Uzel3D(X(obdobi)(i), Y(obdobi)(n + 1), Z(obdobi)(k), pocetObdobiCelkem)
                            uzly(obdobi)(i, n + 1, k).temperature = uzly(obdobi)(i, n, k).temperature * (1 - fractiondX) + _
                                                           uzly(obdobi)(i, n + 2, k).temperature * fractiondX
                            uzly(obdobi)(i, n + 1, k).pressure = Math.Min(uzly(obdobi)(i, n, k).pressure * (1 - fractiondX) + _
                                                           uzly(obdobi)(i, n + 2, k).pressure * fractiondX _
                                                           , MyMath.P_sat(uzly(obdobi)(i, n + 1, k).temperature))
                        Next
                    Next
                ' Same steps as the x case, applied to Z, dZ and the third node index.
                Case enAxes.z
                    kMax(obdobi) += 1
                    ReDim Preserve Z(obdobi)(kMax(obdobi))
                    ReDim Preserve dZ(obdobi)(kMax(obdobi) - 1)
                    ReDim uzly(obdobi)(iMax(obdobi), jMax(obdobi), kMax(obdobi))
                    For k = kMax(obdobi) To n + 2 Step -1
                        Z(obdobi)(k) = Z(obdobi)(k - 1)
                        If k < kMax(obdobi) Then dZ(obdobi)(k) = dZ(obdobi)(k - 1)
                    Next
                    'Posouvani uzlu
                    For i = iMin(obdobi) To iMax(obdobi)
                        For j = jMin(obdobi) To jMax(obdobi)
                            For k = kMin(obdobi) To n
                                uzly(obdobi)(i, j, k) = uzlyTMP(obdobi)(i, j, k)
                            Next
                            For k = kMax(obdobi) To n + 2 Step -1
                                uzly(obdobi)(i, j, k) = uzlyTMP(obdobi)(i, j, k - 1)
                            Next
                        Next
                    Next
                    'Pridani uzlu
                    dZ(obdobi)(n + 1) = dZ(obdobi)(n) * (1 - fractiondX)
                    dZ(obdobi)(n) *= fractiondX
                    Z(obdobi)(n + 1) = Z(obdobi)(n) + dZ(obdobi)(n)
                    For i = iMin(obdobi) To iMax(obdobi)
                        For j = jMin(obdobi) To jMax(obdobi)
                            uzly(obdobi)(i, j, n + 1) = New Uzel3D(X(obdobi)(i), Y(obdobi)(j), Z(obdobi)(n + 1), pocetObdobiCelkem)
                            uzly(obdobi)(i, j, n + 1).temperature = uzly(obdobi)(i, j, n).temperature * (1 - fractiondX) + _
                                                           uzly(obdobi)(i, j, n + 2).temperature * fractiondX
                            uzly(obdobi)(i, j, n + 1).pressure = Math.Min(uzly(obdobi)(i, j, n).pressure * (1 - fractiondX) + _
                                                           uzly(obdobi)(i, j, n + 2).pressure * fractiondX _
                                                           , MyMath.P_sat(uzly(obdobi)(i, j, n + 1).temperature))
                        Next
                    Next
            End Select
            ' Runs only after the coordinates, spacings and node values of period obdobi all have
            ' their new sizes.
            SetMeshParametres(Me, obdobi)
            'Ziskani zmen indexu
            For Each b In collOfBlock3D
                For j = b.iMin(obdobi) To b.iMax(obdobi) - 1
                    For k = b.jMin(obdobi) To b.jMax(obdobi) - 1
                        For l = b.kMin(obdobi) To b.kMax(obdobi) - 1
                        Next
                    Next
                Next
            Next
        End Sub

#End Region

    End Class
End Namespace
