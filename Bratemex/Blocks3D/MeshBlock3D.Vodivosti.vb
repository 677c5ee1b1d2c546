Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Namespace Blocks3D
Partial Public Class MeshBlock3D
    Inherits Block3DGroup
    Implements IDisposable

    ''' <summary>
    ''' Sets, for each node and axis, the thermal conductance of the link to the next node from up
    ''' to four surrounding cells (as CalculateBulkVapourConductivity does), from it the link's
    ''' thermal resistance R, and the area S of its cross-section through material (quarters of
    ''' the cells' faces).
    ''' </summary>
    Public Sub CalculateBulkHeatConductivity()

        frmPocitam.lbltext = "Výpočet tepelných vodivostí..."

        For i = iMin(obdobi) To iMax(obdobi)
            For j = jMin(obdobi) To jMax(obdobi)
                For k = kMin(obdobi) To kMax(obdobi)
                    Dim uzel As Uzel3D = uzly(obdobi)(i, j, k)
                    Dim area, areaS As Double

                    ' The last node along an axis has no link; its conductance and area stay 0.
                    uzel.HeatConductivity.x = 0.0
                    area = 0.0 : areaS = 0.0
                    If i < iMax(obdobi) Then
                        If j < jMax(obdobi) AndAlso k < kMax(obdobi) Then PridejBunku(uzel.HeatConductivity.x, area, areaS, uzly(obdobi)(i, j, k), dY(obdobi)(j) * dZ(obdobi)(k))
                        If j > jMin(obdobi) AndAlso k < kMax(obdobi) Then PridejBunku(uzel.HeatConductivity.x, area, areaS, uzly(obdobi)(i, j - 1, k), dY(obdobi)(j - 1) * dZ(obdobi)(k))
                        If k > kMin(obdobi) AndAlso j < jMax(obdobi) Then PridejBunku(uzel.HeatConductivity.x, area, areaS, uzly(obdobi)(i, j, k - 1), dY(obdobi)(j) * dZ(obdobi)(k - 1))
                        If j > jMin(obdobi) AndAlso k > kMin(obdobi) Then PridejBunku(uzel.HeatConductivity.x, area, areaS, uzly(obdobi)(i, j - 1, k - 1), dY(obdobi)(j - 1) * dZ(obdobi)(k - 1))
                        uzel.HeatConductivity.x /= 4 * dX(obdobi)(i)
                        ' With one material in all four cells R = dX / lambda.
                        uzel.R.x = area / (4 * uzel.HeatConductivity.x)
                    End If
                    Dim Sx As Double = areaS / 4

                    uzel.HeatConductivity.y = 0.0
                    area = 0.0 : areaS = 0.0
                    If j < jMax(obdobi) Then
                        If i < iMax(obdobi) AndAlso k < kMax(obdobi) Then PridejBunku(uzel.HeatConductivity.y, area, areaS, uzly(obdobi)(i, j, k), dX(obdobi)(i) * dZ(obdobi)(k))
                        If i > iMin(obdobi) AndAlso k < kMax(obdobi) Then PridejBunku(uzel.HeatConductivity.y, area, areaS, uzly(obdobi)(i - 1, j, k), dX(obdobi)(i - 1) * dZ(obdobi)(k))
                        If k > kMin(obdobi) AndAlso i < iMax(obdobi) Then PridejBunku(uzel.HeatConductivity.y, area, areaS, uzly(obdobi)(i, j, k - 1), dX(obdobi)(i) * dZ(obdobi)(k - 1))
                        If i > iMin(obdobi) AndAlso k > kMin(obdobi) Then PridejBunku(uzel.HeatConductivity.y, area, areaS, uzly(obdobi)(i - 1, j, k - 1), dX(obdobi)(i - 1) * dZ(obdobi)(k - 1))
                        uzel.HeatConductivity.y /= 4 * dY(obdobi)(j)
                        uzel.R.y = area / (4 * uzel.HeatConductivity.y)
                    End If
                    Dim Sy As Double = areaS / 4

                    uzel.HeatConductivity.z = 0.0
                    area = 0.0 : areaS = 0.0
                    If k < kMax(obdobi) Then
                        If i < iMax(obdobi) AndAlso j < jMax(obdobi) Then PridejBunku(uzel.HeatConductivity.z, area, areaS, uzly(obdobi)(i, j, k), dX(obdobi)(i) * dY(obdobi)(j))
                        If i > iMin(obdobi) AndAlso j < jMax(obdobi) Then PridejBunku(uzel.HeatConductivity.z, area, areaS, uzly(obdobi)(i - 1, j, k), dX(obdobi)(i - 1) * dY(obdobi)(j))
                        If j > jMin(obdobi) AndAlso i < iMax(obdobi) Then PridejBunku(uzel.HeatConductivity.z, area, areaS, uzly(obdobi)(i, j - 1, k), dX(obdobi)(i) * dY(obdobi)(j - 1))
                        If i > iMin(obdobi) AndAlso j > jMin(obdobi) Then PridejBunku(uzel.HeatConductivity.z, area, areaS, uzly(obdobi)(i - 1, j - 1, k), dX(obdobi)(i - 1) * dY(obdobi)(j - 1))
                        uzel.HeatConductivity.z /= 4 * dZ(obdobi)(k)
                        uzel.R.z = area / (4 * uzel.HeatConductivity.z)
                    End If
                    Dim Sz As Double = areaS / 4

                    uzel.S = New Vector3D(Sx, Sy, Sz)
                    uzly(obdobi)(i, j, k) = uzel
                Next
            Next
        Next

    End Sub

    ''' <summary>Adds a cell (given by its owner node) with face area plocha to the link's conductance and areas.</summary>
    Private Shared Sub PridejBunku(ByRef vodivost As Double, ByRef area As Double, ByRef areaS As Double, ByRef bunka As Uzel3D, ByVal plocha As Double)
        vodivost += bunka.Matter.lambda * plocha
        area += plocha
        If bunka.Matter.lambda > 0 Then areaS += plocha
    End Sub

    ''' <summary>
    ''' Sets, for each node and axis, the area SBoundary of the node's face normal to the axis
    ''' (quarters of the surrounding cells' faces); for a node with a boundary condition on that
    ''' axis, only the faces lying on the boundary surface (IshsDefinition of their owner). From it
    ''' the conductance to the boundary condition hs * SBoundary and the surface resistance
    ''' R = 1 / hs for the period obdobi.
    ''' </summary>
    Public Sub CalculateBoundaryHeatConductivity()

        For i = iMin(obdobi) To iMax(obdobi)
            For j = jMin(obdobi) To jMax(obdobi)
                For k = kMin(obdobi) To kMax(obdobi)
                    Dim uzel As Uzel3D = uzly(obdobi)(i, j, k)
                    uzel.SBoundary = New Vector3D(PlochaSteny(enAxes.x, i, j, k), PlochaSteny(enAxes.y, i, j, k), PlochaSteny(enAxes.z, i, j, k))

                    uzel.HeatConductivity.Boundary = New PseudoVector3D(0, 0, 0)
                    uzel.R.Boundary = New PseudoVector3D(0, 0, 0)
                    If uzel.Boundary.x.IsTeDefinition Then
                        uzel.HeatConductivity.Boundary.x = uzel.Boundary.x.OkrajovaPodminka(obdobi).hs * uzel.SBoundary.X
                        uzel.R.Boundary.x = 1 / uzel.Boundary.x.OkrajovaPodminka(obdobi).hs
                    End If
                    If uzel.Boundary.y.IsTeDefinition Then
                        uzel.HeatConductivity.Boundary.y = uzel.Boundary.y.OkrajovaPodminka(obdobi).hs * uzel.SBoundary.Y
                        uzel.R.Boundary.y = 1 / uzel.Boundary.y.OkrajovaPodminka(obdobi).hs
                    End If
                    If uzel.Boundary.z.IsTeDefinition Then
                        uzel.HeatConductivity.Boundary.z = uzel.Boundary.z.OkrajovaPodminka(obdobi).hs * uzel.SBoundary.Z
                        uzel.R.Boundary.z = 1 / uzel.Boundary.z.OkrajovaPodminka(obdobi).hs
                    End If
                    uzly(obdobi)(i, j, k) = uzel
                Next
            Next
        Next

    End Sub

    ''' <summary>
    ''' Area of the face of node (i, j, k) normal to the axis: quarters of the faces, in this plane,
    ''' of the cells owned by nodes (a|a-1, b|b-1) in both directions of the plane. When the node
    ''' has a boundary condition on this axis, only the faces lying on the boundary surface count.
    ''' </summary>
    Private Function PlochaSteny(ByVal osa As enAxes, ByVal i As Integer, ByVal j As Integer, ByVal k As Integer) As Double
        Dim plocha As Double = 0
        For da = -1 To 0
            For db = -1 To 0
                Dim a, aMax, b, bMax As Integer
                Dim roztecA(), roztecB() As Double
                Dim okraj, okrajVlastnika As BoundaryConditionDefinition
                Select Case osa
                    Case enAxes.x
                        a = j + da : aMax = jMax(obdobi) : roztecA = dY(obdobi)
                        b = k + db : bMax = kMax(obdobi) : roztecB = dZ(obdobi)
                        ' The cell must lie in the grid: its owner's index runs from Min to Max - 1.
                        If a < jMin(obdobi) OrElse a >= aMax OrElse b < kMin(obdobi) OrElse b >= bMax Then Continue For
                        okraj = uzly(obdobi)(i, j, k).Boundary.x : okrajVlastnika = uzly(obdobi)(i, a, b).Boundary.x
                    Case enAxes.y
                        a = i + da : aMax = iMax(obdobi) : roztecA = dX(obdobi)
                        b = k + db : bMax = kMax(obdobi) : roztecB = dZ(obdobi)
                        If a < iMin(obdobi) OrElse a >= aMax OrElse b < kMin(obdobi) OrElse b >= bMax Then Continue For
                        okraj = uzly(obdobi)(i, j, k).Boundary.y : okrajVlastnika = uzly(obdobi)(a, j, b).Boundary.y
                    Case Else
                        a = i + da : aMax = iMax(obdobi) : roztecA = dX(obdobi)
                        b = j + db : bMax = jMax(obdobi) : roztecB = dY(obdobi)
                        If a < iMin(obdobi) OrElse a >= aMax OrElse b < jMin(obdobi) OrElse b >= bMax Then Continue For
                        okraj = uzly(obdobi)(i, j, k).Boundary.z : okrajVlastnika = uzly(obdobi)(a, b, k).Boundary.z
                End Select
                If okraj.IsTeDefinition AndAlso Not okrajVlastnika.IshsDefinition Then Continue For
                plocha += roztecA(a) * roztecB(b)
            Next
        Next
        Return plocha / 4
    End Function

    ''' <summary>
    ''' Vapour conductance to the boundary conditions: the condition's conductance in the period
    ''' (delta0 / Sd) times the area SBoundary (set by CalculateBoundaryHeatConductivity), and the
    ''' condition's Sd.
    ''' </summary>
    Public Sub CalculateBoundaryVapourConductivity()

        For i = iMin(obdobi) To iMax(obdobi)
            For j = jMin(obdobi) To jMax(obdobi)
                For k = kMin(obdobi) To kMax(obdobi)
                    Dim uzel As Uzel3D = uzly(obdobi)(i, j, k)
                    uzel.VapourConductivity.Boundary = New PseudoVector3D(0, 0, 0)
                    uzel.Sd.Boundary = New PseudoVector3D(0, 0, 0)
                    If uzel.Boundary.x.IsTeDefinition Then
                        uzel.VapourConductivity.Boundary.x = uzel.Boundary.x.OkrajovaPodminka(obdobi).vapourVodivost * uzel.SBoundary.X
                        uzel.Sd.Boundary.x = uzel.Boundary.x.OkrajovaPodminka(obdobi).Sd
                    End If
                    If uzel.Boundary.y.IsTeDefinition Then
                        uzel.VapourConductivity.Boundary.y = uzel.Boundary.y.OkrajovaPodminka(obdobi).vapourVodivost * uzel.SBoundary.Y
                        uzel.Sd.Boundary.y = uzel.Boundary.y.OkrajovaPodminka(obdobi).Sd
                    End If
                    If uzel.Boundary.z.IsTeDefinition Then
                        uzel.VapourConductivity.Boundary.z = uzel.Boundary.z.OkrajovaPodminka(obdobi).vapourVodivost * uzel.SBoundary.Z
                        uzel.Sd.Boundary.z = uzel.Boundary.z.OkrajovaPodminka(obdobi).Sd
                    End If
                    uzly(obdobi)(i, j, k) = uzel
                Next
            Next
        Next

    End Sub

End Class
End Namespace
