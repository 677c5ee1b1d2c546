' Computes, for every node of the uzly(obdobi) grid, the net change of vapour flow (driven by
' pressure) and of heat flow (driven by temperature) along each axis, and reports where the
' largest width-weighted change lies. Each method sweeps x, then y, then z. At each node it forms
' the flux through the lower face and through the upper face from neighbour differences,
' conductivities and boundary conditions, then stores their difference in zmena…Flow and that
' difference times the adjoining cell widths in RelativniZmena…Flow. A final scan over all nodes
' and axes returns the largest absolute weighted value, with its i, j, k and axis, through the
' ByRef arguments. Everything is read from and written to the arrays indexed by obdobi, so obdobi
' and the index bounds must be set before either call.
Imports Bratemex.Services

Namespace Blocks3D
Partial Public Class MeshBlock3D
    Inherits Block3DGroup
    Implements IDisposable



    ''' <summary>
    ''' Fills zmenaVapourFlow and RelativniZmenaVapourFlow on every node for all three axes, then
    ''' returns the largest absolute RelativniZmenaVapourFlow and where it occurs. Example with
    ''' equal S.X = 0.1 on both sides (so no boundary terms), VapourConductivity.x = 0.001 and
    ''' pressures 1000, 1200, 1100 at i-1, i, i+1: the lower flux is -0.001*(1200-1000)/0.1 = -2 and
    ''' the upper flux is -0.001*(1100-1200)/0.1 = 1, so zmena = 1 - (-2) = 3. With dX of 0.05 on
    ''' each side, the relative value is 3*0.1 = 0.3.
    ''' </summary>
    Public Sub CalculateChangeOfVapourFlow(ByRef maxChange As Double, ByRef normalMaxChange As enAxes, ByRef iMaxChange As Integer, ByRef jMaxChange As Integer, ByRef kMaxChange As Integer)
        Try
            Dim i, j, k As Integer
            Dim dS1, dS2, deltaTemp1, deltaTemp2 As Double
            Dim Axis As enAxes
            Axis = enAxes.x
            ' The x sweep walks i innermost. Each node reads only pressures, conductivities and
            ' spacings, and writes only its own results, so within this method the loop order does
            ' not change the values.
            For k = kMin(obdobi) To kMax(obdobi)
                For j = jMin(obdobi) To jMax(obdobi)
                    i = iMin(obdobi)
                    ' Do…Loop Until runs its body once before testing, so the body executes at i =
                    ' iMin even if iMin exceeds iMax. The grid is therefore expected to have at
                    ' least one node along i.
                    Do
                        ' deltaTemp2 collects the flux through the lower face, toward i-1. It is
                        ' reset for each node because the boundary branches add to it with +=.
                        deltaTemp2 = 0
                        If i > iMin(obdobi) Then
                            ' The interior term uses the conductivity and S.X stored on node i-1,
                            ' so those values describe the face between i-1 and i. A zero S.X
                            ' skips the term instead of dividing by zero.
                            If uzly(obdobi)(i - 1, j, k).S.X <> 0 Then
                                deltaTemp2 = -uzly(obdobi)(i - 1, j, k).VapourConductivity.x * (uzly(obdobi)(i, j, k).pressure - uzly(obdobi)(i - 1, j, k).pressure) / uzly(obdobi)(i - 1, j, k).S.X
                            End If
                            ' When node i-1 has the smaller S.X, this node also exchanges vapour
                            ' with its own x boundary condition on its lower side. The exchange is
                            ' driven by node pressure minus OkrajovaPodminka(obdobi).p, divided by
                            ' SBoundary.X.
                            If uzly(obdobi)(i - 1, j, k).S.X < uzly(obdobi)(i, j, k).S.X Then
                                deltaTemp2 += -uzly(obdobi)(i, j, k).VapourConductivity.Boundary.x * (uzly(obdobi)(i, j, k).pressure - uzly(obdobi)(i, j, k).Boundary.x.OkrajovaPodminka(obdobi).p) / uzly(obdobi)(i, j, k).SBoundary.X
                            End If
                            ' dS1 is the cell width on the lower side. It is 0 at iMin, where the
                            ' lower face is purely the boundary.
                            dS1 = dX(obdobi)(i - 1)
                        Else
                            ' At the first node the lower face is always the boundary condition,
                            ' so no neighbour term is used.
                            deltaTemp2 += -uzly(obdobi)(i, j, k).VapourConductivity.Boundary.x * (uzly(obdobi)(i, j, k).pressure - uzly(obdobi)(i, j, k).Boundary.x.OkrajovaPodminka(obdobi).p) / uzly(obdobi)(i, j, k).SBoundary.X
                            dS1 = 0
                        End If
                        ' deltaTemp1 collects the flux through the upper face, toward i+1, using
                        ' this node's own conductivity and S.X.
                        deltaTemp1 = 0
                        If i < iMax(obdobi) Then
                            If uzly(obdobi)(i, j, k).S.X <> 0 Then
                                deltaTemp1 = -uzly(obdobi)(i, j, k).VapourConductivity.x * (uzly(obdobi)(i + 1, j, k).pressure - uzly(obdobi)(i, j, k).pressure) / uzly(obdobi)(i, j, k).S.X
                            End If
                            If i > iMin(obdobi) Then
                                ' When node i-1 has the larger S.X, the boundary exchange is
                                ' counted on the upper face instead. The difference is reversed
                                ' (boundary minus node) to match the upper-face sign convention.
                                ' Equal S.X values add no boundary term on either face.
                                If uzly(obdobi)(i - 1, j, k).S.X > uzly(obdobi)(i, j, k).S.X Then
                                    deltaTemp1 += -uzly(obdobi)(i, j, k).VapourConductivity.Boundary.x * (uzly(obdobi)(i, j, k).Boundary.x.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure) / uzly(obdobi)(i, j, k).SBoundary.X
                                End If
                            End If
                            dS2 = dX(obdobi)(i)
                        Else
                            ' At the last node the upper face is the boundary alone, and dS2 is 0
                            ' because there is no neighbour beyond iMax.
                            deltaTemp1 += -uzly(obdobi)(i, j, k).VapourConductivity.Boundary.x * (uzly(obdobi)(i, j, k).Boundary.x.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure) / uzly(obdobi)(i, j, k).SBoundary.X
                            dS2 = 0
                        End If
                        ' The net change is the upper-face flux minus the lower-face flux. The
                        ' relative value weights it by dS1 + dS2, so an edge node counts only one
                        ' width.
                        uzly(obdobi)(i, j, k).zmenaVapourFlow(Axis) = deltaTemp1 - deltaTemp2
                        uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(Axis) = uzly(obdobi)(i, j, k).zmenaVapourFlow(Axis) * (dS1 + dS2)

                        i += 1
                    Loop Until i > iMax(obdobi)
                Next
            Next

            ' The y sweep repeats the x logic with S.Y, SBoundary.Y, Boundary.y and dY, moving j
            ' innermost. The same at-least-once Do loop rule applies to the j range.
            Axis = enAxes.y
            For i = iMin(obdobi) To iMax(obdobi)
                For k = kMin(obdobi) To kMax(obdobi)
                    j = jMin(obdobi)
                    Do
                        deltaTemp2 = 0
                        If j > jMin(obdobi) Then
                            If uzly(obdobi)(i, j - 1, k).S.Y <> 0 Then
                                deltaTemp2 = -uzly(obdobi)(i, j - 1, k).VapourConductivity.y * (uzly(obdobi)(i, j, k).pressure - uzly(obdobi)(i, j - 1, k).pressure) / uzly(obdobi)(i, j - 1, k).S.Y
                            End If
                            ' The lower or upper placement of the y boundary term follows the same
                            ' S.Y comparison between j-1 and j as in the x sweep.
                            If uzly(obdobi)(i, j - 1, k).S.Y < uzly(obdobi)(i, j, k).S.Y Then
                                deltaTemp2 += -uzly(obdobi)(i, j, k).VapourConductivity.Boundary.y * (uzly(obdobi)(i, j, k).pressure - uzly(obdobi)(i, j, k).Boundary.y.OkrajovaPodminka(obdobi).p) / uzly(obdobi)(i, j, k).SBoundary.Y
                            End If
                            dS1 = dY(obdobi)(j - 1)
                        Else
                            deltaTemp2 += -uzly(obdobi)(i, j, k).VapourConductivity.Boundary.y * (uzly(obdobi)(i, j, k).pressure - uzly(obdobi)(i, j, k).Boundary.y.OkrajovaPodminka(obdobi).p) / uzly(obdobi)(i, j, k).SBoundary.Y
                            dS1 = 0
                        End If
                        deltaTemp1 = 0
                        If j < jMax(obdobi) Then
                            If uzly(obdobi)(i, j, k).S.Y <> 0 Then
                                deltaTemp1 = -uzly(obdobi)(i, j, k).VapourConductivity.y * (uzly(obdobi)(i, j + 1, k).pressure - uzly(obdobi)(i, j, k).pressure) / uzly(obdobi)(i, j, k).S.Y
                            End If
                            If j > jMin(obdobi) Then
                                If uzly(obdobi)(i, j - 1, k).S.Y > uzly(obdobi)(i, j, k).S.Y Then
                                    deltaTemp1 += -uzly(obdobi)(i, j, k).VapourConductivity.Boundary.y * (uzly(obdobi)(i, j, k).Boundary.y.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure) / uzly(obdobi)(i, j, k).SBoundary.Y
                                End If
                            End If
                            dS2 = dY(obdobi)(j)
                        Else
                            deltaTemp1 += -uzly(obdobi)(i, j, k).VapourConductivity.Boundary.y * (uzly(obdobi)(i, j, k).Boundary.y.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure) / uzly(obdobi)(i, j, k).SBoundary.Y
                            dS2 = 0
                        End If
                        ' The y results are stored under Axis = y on the same node, next to the x
                        ' results written earlier.
                        uzly(obdobi)(i, j, k).zmenaVapourFlow(Axis) = deltaTemp1 - deltaTemp2
                        uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(Axis) = uzly(obdobi)(i, j, k).zmenaVapourFlow(Axis) * (dS1 + dS2)
                        j += 1
                    Loop Until j > jMax(obdobi)
                Next
            Next

            ' The z sweep mirrors the other two using S.Z, SBoundary.Z, Boundary.z and dZ, with k
            ' innermost.
            Axis = enAxes.z
            For i = iMin(obdobi) To iMax(obdobi)
                For j = jMin(obdobi) To jMax(obdobi)
                    k = kMin(obdobi)
                    Do
                        deltaTemp2 = 0
                        If k > kMin(obdobi) Then
                            If uzly(obdobi)(i, j, k - 1).S.Z <> 0 Then
                                deltaTemp2 = -uzly(obdobi)(i, j, k - 1).VapourConductivity.z * (uzly(obdobi)(i, j, k).pressure - uzly(obdobi)(i, j, k - 1).pressure) / uzly(obdobi)(i, j, k - 1).S.Z
                            End If
                            If uzly(obdobi)(i, j, k - 1).S.Z < uzly(obdobi)(i, j, k).S.Z Then
                                deltaTemp2 += -uzly(obdobi)(i, j, k).VapourConductivity.Boundary.z * (uzly(obdobi)(i, j, k).pressure - uzly(obdobi)(i, j, k).Boundary.z.OkrajovaPodminka(obdobi).p) / uzly(obdobi)(i, j, k).SBoundary.Z
                            End If
                            dS1 = dZ(obdobi)(k - 1)
                        Else
                            deltaTemp2 += -uzly(obdobi)(i, j, k).VapourConductivity.Boundary.z * (uzly(obdobi)(i, j, k).pressure - uzly(obdobi)(i, j, k).Boundary.z.OkrajovaPodminka(obdobi).p) / uzly(obdobi)(i, j, k).SBoundary.Z
                            dS1 = 0
                        End If
                        deltaTemp1 = 0
                        If k < kMax(obdobi) Then
                            If uzly(obdobi)(i, j, k).S.Z <> 0 Then
                                deltaTemp1 = -uzly(obdobi)(i, j, k).VapourConductivity.z * (uzly(obdobi)(i, j, k + 1).pressure - uzly(obdobi)(i, j, k).pressure) / uzly(obdobi)(i, j, k).S.Z
                            End If
                            If k > kMin(obdobi) Then
                                ' When node k-1 has the larger S.Z, the z boundary exchange is
                                ' added to the upper-face flux with the reversed difference.
                                If uzly(obdobi)(i, j, k - 1).S.Z > uzly(obdobi)(i, j, k).S.Z Then
                                    deltaTemp1 += -uzly(obdobi)(i, j, k).VapourConductivity.Boundary.z * (uzly(obdobi)(i, j, k).Boundary.z.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure) / uzly(obdobi)(i, j, k).SBoundary.Z
                                End If
                            End If
                            dS2 = dZ(obdobi)(k)
                        Else
                            deltaTemp1 += -uzly(obdobi)(i, j, k).VapourConductivity.Boundary.z * (uzly(obdobi)(i, j, k).Boundary.z.OkrajovaPodminka(obdobi).p - uzly(obdobi)(i, j, k).pressure) / uzly(obdobi)(i, j, k).SBoundary.Z
                            dS2 = 0
                        End If
                        uzly(obdobi)(i, j, k).zmenaVapourFlow(Axis) = deltaTemp1 - deltaTemp2
                        uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(Axis) = uzly(obdobi)(i, j, k).zmenaVapourFlow(Axis) * (dS1 + dS2)
                        k += 1
                    Loop Until k > kMax(obdobi)
                Next
            Next


            ' Starting at -Single.MaxValue lets the first value checked win, since any absolute
            ' value is at least 0, so the outputs are set whenever the grid has a node. A NaN
            ' never compares greater and is skipped. If every value is NaN, the indices keep their
            ' incoming values.
            maxChange = -Single.MaxValue
            For i = iMin(obdobi) To iMax(obdobi)
                For j = jMin(obdobi) To jMax(obdobi)
                    For k = kMin(obdobi) To kMax(obdobi)
                        ' Axis takes every enum value from x through z, matching the three
                        ' components filled above. This scan must run after all three sweeps so
                        ' that it sees every axis.
                        For Axis = enAxes.x To enAxes.z
                            ' The strict comparison keeps the first maximum in i, j, k, axis order
                            ' when values tie.
                            If Math.Abs(uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(Axis)) > maxChange Then
                                maxChange = Math.Abs(uzly(obdobi)(i, j, k).RelativniZmenaVapourFlow(Axis))
                                iMaxChange = i
                                jMaxChange = j
                                kMaxChange = k
                                normalMaxChange = Axis
                            End If
                        Next
                    Next
                Next
            Next

        Catch ex As Exception
            ' Any exception is passed to gShowError and swallowed. The ByRef outputs then keep
            ' whatever was assigned before the failure, and some nodes may hold results for only
            ' some axes.
            gShowError(ex, My.Settings.LogFilePath, "Name", "CalculateChangeOfVapourFlow", False)
        End Try
    End Sub

    ''' <summary>
    ''' Same scheme as CalculateChangeOfVapourFlow, but driven by temperature, HeatConductivity and
    ''' the boundary T, filling zmenaHeatFlow and RelativniZmenaHeatFlow. Example with temperatures
    ''' 20, 25, 22 at i-1, i, i+1, HeatConductivity.x = 0.5 and S.X = 0.1: the lower flux is
    ''' -0.5*(25-20)/0.1 = -25 and the upper flux is -0.5*(22-25)/0.1 = 15, so zmena = 40. With dX =
    ''' 0.05 on each side, the relative value is 40*0.1 = 4.
    ''' </summary>
    Public Sub CalculateChangeOfHeatFlow(ByRef maxChange As Double, ByRef normalMaxChange As enAxes, ByRef iMaxChange As Integer, ByRef jMaxChange As Integer, ByRef kMaxChange As Integer)
        Try
            Dim i, j, k As Integer
            Dim dS1, dS2, deltaTemp1, deltaTemp2 As Double
            Dim Axis As enAxes
            Axis = enAxes.x
            For k = kMin(obdobi) To kMax(obdobi)
                For j = jMin(obdobi) To jMax(obdobi)
                    i = iMin(obdobi)
                    Do
                        ' The lower-face heat flux is reset per node because the boundary branches
                        ' accumulate into it.
                        deltaTemp2 = 0
                        If i > iMin(obdobi) Then
                            If uzly(obdobi)(i - 1, j, k).S.X <> 0 Then
                                ' The interior heat flux through the lower face uses node i-1's
                                ' HeatConductivity.x and S.X. It is skipped when that S.X is zero.
                                deltaTemp2 = -uzly(obdobi)(i - 1, j, k).HeatConductivity.x * (uzly(obdobi)(i, j, k).temperature - uzly(obdobi)(i - 1, j, k).temperature) / uzly(obdobi)(i - 1, j, k).S.X
                            End If
                            ' As in the vapour method, a boundary term on the lower face applies
                            ' only when the lower neighbour's S.X is smaller. The upper-face case
                            ' (S.X larger) follows below, and equal values add none.
                            If uzly(obdobi)(i - 1, j, k).S.X < uzly(obdobi)(i, j, k).S.X Then
                                deltaTemp2 += -uzly(obdobi)(i, j, k).HeatConductivity.Boundary.x * (uzly(obdobi)(i, j, k).temperature - uzly(obdobi)(i, j, k).Boundary.x.OkrajovaPodminka(obdobi).T) / uzly(obdobi)(i, j, k).SBoundary.X
                            End If
                            dS1 = dX(obdobi)(i - 1)
                        Else
                            ' At the first node the lower face is only the x boundary, with
                            ' temperature T, and the lower width dS1 is zero.
                            deltaTemp2 += -uzly(obdobi)(i, j, k).HeatConductivity.Boundary.x * (uzly(obdobi)(i, j, k).temperature - uzly(obdobi)(i, j, k).Boundary.x.OkrajovaPodminka(obdobi).T) / uzly(obdobi)(i, j, k).SBoundary.X
                            dS1 = 0
                        End If
                        deltaTemp1 = 0
                        If i < iMax(obdobi) Then
                            If uzly(obdobi)(i, j, k).S.X <> 0 Then
                                deltaTemp1 = -uzly(obdobi)(i, j, k).HeatConductivity.x * (uzly(obdobi)(i + 1, j, k).temperature - uzly(obdobi)(i, j, k).temperature) / uzly(obdobi)(i, j, k).S.X
                            End If
                            If i > iMin(obdobi) Then
                                ' When node i-1 has the larger S.X, the boundary heat exchange
                                ' moves to the upper face with the difference T minus node
                                ' temperature.
                                If uzly(obdobi)(i - 1, j, k).S.X > uzly(obdobi)(i, j, k).S.X Then
                                    deltaTemp1 += -uzly(obdobi)(i, j, k).HeatConductivity.Boundary.x * (uzly(obdobi)(i, j, k).Boundary.x.OkrajovaPodminka(obdobi).T - uzly(obdobi)(i, j, k).temperature) / uzly(obdobi)(i, j, k).SBoundary.X
                                End If
                            End If
                            dS2 = dX(obdobi)(i)
                        Else
                            ' At the last node only the boundary feeds the upper face, and dS2 is
                            ' 0.
                            deltaTemp1 += -uzly(obdobi)(i, j, k).HeatConductivity.Boundary.x * (uzly(obdobi)(i, j, k).Boundary.x.OkrajovaPodminka(obdobi).T - uzly(obdobi)(i, j, k).temperature) / uzly(obdobi)(i, j, k).SBoundary.X
                            dS2 = 0
                        End If
                        ' Upper-face flux minus lower-face flux, then weighted by the adjoining
                        ' widths, as in the vapour method.
                        uzly(obdobi)(i, j, k).zmenaHeatFlow(Axis) = deltaTemp1 - deltaTemp2
                        uzly(obdobi)(i, j, k).RelativniZmenaHeatFlow(Axis) = uzly(obdobi)(i, j, k).zmenaHeatFlow(Axis) * (dS1 + dS2)
                        i += 1
                    Loop Until i > iMax(obdobi)
                Next
            Next

            ' The y sweep for heat uses S.Y, dY and Boundary.y.T, with j innermost.
            Axis = enAxes.y
            For i = iMin(obdobi) To iMax(obdobi)
                For k = kMin(obdobi) To kMax(obdobi)
                    j = jMin(obdobi)
                    Do
                        deltaTemp2 = 0
                        If j > jMin(obdobi) Then
                            If uzly(obdobi)(i, j - 1, k).S.Y <> 0 Then
                                deltaTemp2 = -uzly(obdobi)(i, j - 1, k).HeatConductivity.y * (uzly(obdobi)(i, j, k).temperature - uzly(obdobi)(i, j - 1, k).temperature) / uzly(obdobi)(i, j - 1, k).S.Y
                            End If
                            If uzly(obdobi)(i, j - 1, k).S.Y < uzly(obdobi)(i, j, k).S.Y Then
                                deltaTemp2 += -uzly(obdobi)(i, j, k).HeatConductivity.Boundary.y * (uzly(obdobi)(i, j, k).temperature - uzly(obdobi)(i, j, k).Boundary.y.OkrajovaPodminka(obdobi).T) / uzly(obdobi)(i, j, k).SBoundary.Y
                            End If
                            dS1 = dY(obdobi)(j - 1)
                        Else
                            deltaTemp2 += -uzly(obdobi)(i, j, k).HeatConductivity.Boundary.y * (uzly(obdobi)(i, j, k).temperature - uzly(obdobi)(i, j, k).Boundary.y.OkrajovaPodminka(obdobi).T) / uzly(obdobi)(i, j, k).SBoundary.Y
                            dS1 = 0
                        End If
                        deltaTemp1 = 0
                        If j < jMax(obdobi) Then
                            If uzly(obdobi)(i, j, k).S.Y <> 0 Then
                                deltaTemp1 = -uzly(obdobi)(i, j, k).HeatConductivity.y * (uzly(obdobi)(i, j + 1, k).temperature - uzly(obdobi)(i, j, k).temperature) / uzly(obdobi)(i, j, k).S.Y
                            End If
                            If j > jMin(obdobi) Then
                                ' When node j-1 has the larger S.Y, the y boundary term is added
                                ' to the upper-face heat flux.
                                If uzly(obdobi)(i, j - 1, k).S.Y > uzly(obdobi)(i, j, k).S.Y Then
                                    deltaTemp1 += -uzly(obdobi)(i, j, k).HeatConductivity.Boundary.y * (uzly(obdobi)(i, j, k).Boundary.y.OkrajovaPodminka(obdobi).T - uzly(obdobi)(i, j, k).temperature) / uzly(obdobi)(i, j, k).SBoundary.Y
                                End If
                            End If
                            dS2 = dY(obdobi)(j)
                        Else
                            deltaTemp1 += -uzly(obdobi)(i, j, k).HeatConductivity.Boundary.y * (uzly(obdobi)(i, j, k).Boundary.y.OkrajovaPodminka(obdobi).T - uzly(obdobi)(i, j, k).temperature) / uzly(obdobi)(i, j, k).SBoundary.Y
                            dS2 = 0
                        End If
                        uzly(obdobi)(i, j, k).zmenaHeatFlow(Axis) = deltaTemp1 - deltaTemp2
                        uzly(obdobi)(i, j, k).RelativniZmenaHeatFlow(Axis) = uzly(obdobi)(i, j, k).zmenaHeatFlow(Axis) * (dS1 + dS2)
                        j += 1
                    Loop Until j > jMax(obdobi)
                Next
            Next

            ' The z sweep for heat uses S.Z, dZ and Boundary.z.T, with k innermost.
            Axis = enAxes.z
            For i = iMin(obdobi) To iMax(obdobi)
                For j = jMin(obdobi) To jMax(obdobi)
                    k = kMin(obdobi)
                    Do
                        deltaTemp2 = 0
                        If k > kMin(obdobi) Then
                            If uzly(obdobi)(i, j, k - 1).S.Z <> 0 Then
                                deltaTemp2 = -uzly(obdobi)(i, j, k - 1).HeatConductivity.z * (uzly(obdobi)(i, j, k).temperature - uzly(obdobi)(i, j, k - 1).temperature) / uzly(obdobi)(i, j, k - 1).S.Z
                            End If
                            If uzly(obdobi)(i, j, k - 1).S.Z < uzly(obdobi)(i, j, k).S.Z Then
                                deltaTemp2 += -uzly(obdobi)(i, j, k).HeatConductivity.Boundary.z * (uzly(obdobi)(i, j, k).temperature - uzly(obdobi)(i, j, k).Boundary.z.OkrajovaPodminka(obdobi).T) / uzly(obdobi)(i, j, k).SBoundary.Z
                            End If
                            dS1 = dZ(obdobi)(k - 1)
                        Else
                            deltaTemp2 += -uzly(obdobi)(i, j, k).HeatConductivity.Boundary.z * (uzly(obdobi)(i, j, k).temperature - uzly(obdobi)(i, j, k).Boundary.z.OkrajovaPodminka(obdobi).T) / uzly(obdobi)(i, j, k).SBoundary.Z
                            dS1 = 0
                        End If
                        deltaTemp1 = 0
                        If k < kMax(obdobi) Then
                            If uzly(obdobi)(i, j, k).S.Z <> 0 Then
                                deltaTemp1 = -uzly(obdobi)(i, j, k).HeatConductivity.z * (uzly(obdobi)(i, j, k + 1).temperature - uzly(obdobi)(i, j, k).temperature) / uzly(obdobi)(i, j, k).S.Z
                            End If
                            If k > kMin(obdobi) Then
                                ' When node k-1 has the larger S.Z, the z boundary term goes on
                                ' the upper face.
                                If uzly(obdobi)(i, j, k - 1).S.Z > uzly(obdobi)(i, j, k).S.Z Then
                                    deltaTemp1 += -uzly(obdobi)(i, j, k).HeatConductivity.Boundary.z * (uzly(obdobi)(i, j, k).Boundary.z.OkrajovaPodminka(obdobi).T - uzly(obdobi)(i, j, k).temperature) / uzly(obdobi)(i, j, k).SBoundary.Z
                                End If
                            End If
                            dS2 = dZ(obdobi)(k)
                        Else
                            deltaTemp1 += -uzly(obdobi)(i, j, k).HeatConductivity.Boundary.z * (uzly(obdobi)(i, j, k).Boundary.z.OkrajovaPodminka(obdobi).T - uzly(obdobi)(i, j, k).temperature) / uzly(obdobi)(i, j, k).SBoundary.Z
                            dS2 = 0
                        End If
                        uzly(obdobi)(i, j, k).zmenaHeatFlow(Axis) = deltaTemp1 - deltaTemp2
                        uzly(obdobi)(i, j, k).RelativniZmenaHeatFlow(Axis) = uzly(obdobi)(i, j, k).zmenaHeatFlow(Axis) * (dS1 + dS2)
                        k += 1
                    Loop Until k > kMax(obdobi)
                Next
            Next


            ' The maximum search restarts from -Single.MaxValue, so any node wins first. Ties keep
            ' the earliest i, j, k, axis, and NaN values are passed over.
            maxChange = -Single.MaxValue
            For i = iMin(obdobi) To iMax(obdobi)
                For j = jMin(obdobi) To jMax(obdobi)
                    For k = kMin(obdobi) To kMax(obdobi)
                        For Axis = enAxes.x To enAxes.z
                            If Math.Abs(uzly(obdobi)(i, j, k).RelativniZmenaHeatFlow(Axis)) > maxChange Then
                                maxChange = Math.Abs(uzly(obdobi)(i, j, k).RelativniZmenaHeatFlow(Axis))
                                iMaxChange = i
                                jMaxChange = j
                                kMaxChange = k
                                normalMaxChange = Axis
                            End If
                        Next
                    Next
                Next
            Next

        Catch ex As Exception
            ' Errors are reported and swallowed, so callers get no exception and may receive
            ' partly set outputs.
            gShowError(ex, My.Settings.LogFilePath, "Name", "CalculateChangeOfHeatFlow", False)
        End Try
    End Sub

End Class
End Namespace
