Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Namespace Blocks3D
Partial Public Class MeshBlock3D
    Inherits Block3DGroup
    Implements IDisposable

    ''' <summary>
    ''' Pro kazdy uzel a osu nastavi tepelnou vodivost vazby k dalsimu uzlu z az ctyr okolnich bunek
    ''' (stejne jako CalculateBulkVapourConductivity), z ni tepelny odpor R vazby a plochu S jejiho
    ''' prurezu v bunkach s materialem (ctvrtiny sten bunek).
    ''' </summary>
    Public Sub CalculateBulkHeatConductivity()

        frmPocitam.lbltext = "Výpočet tepelných vodivostí..."

        For i = iMin(obdobi) To iMax(obdobi)
            For j = jMin(obdobi) To jMax(obdobi)
                For k = kMin(obdobi) To kMax(obdobi)
                    Dim uzel As Uzel3D = uzly(obdobi)(i, j, k)
                    Dim area As Double = 0, areaS As Double = 0

                    ' Posledni uzel na ose nema vazbu, jeho vodivost i plocha zustanou 0.
                    uzel.HeatConductivity.x = 0.0
                    area = 0.0 : areaS = 0.0
                    If i < iMax(obdobi) Then
                        If j < jMax(obdobi) AndAlso k < kMax(obdobi) Then PridejBunku(uzel.HeatConductivity.x, area, areaS, uzly(obdobi)(i, j, k), dY(obdobi)(j) * dZ(obdobi)(k))
                        If j > jMin(obdobi) AndAlso k < kMax(obdobi) Then PridejBunku(uzel.HeatConductivity.x, area, areaS, uzly(obdobi)(i, j - 1, k), dY(obdobi)(j - 1) * dZ(obdobi)(k))
                        If k > kMin(obdobi) AndAlso j < jMax(obdobi) Then PridejBunku(uzel.HeatConductivity.x, area, areaS, uzly(obdobi)(i, j, k - 1), dY(obdobi)(j) * dZ(obdobi)(k - 1))
                        If j > jMin(obdobi) AndAlso k > kMin(obdobi) Then PridejBunku(uzel.HeatConductivity.x, area, areaS, uzly(obdobi)(i, j - 1, k - 1), dY(obdobi)(j - 1) * dZ(obdobi)(k - 1))
                        uzel.HeatConductivity.x /= 4 * dX(obdobi)(i)
                        ' Pro jeden material ve vsech bunkach R = dX / lambda.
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

    ''' <summary>Pricte bunku (jejiho vlastnika) o plose steny plocha k vodivosti a plocham vazby.</summary>
    Private Shared Sub PridejBunku(ByRef vodivost As Double, ByRef area As Double, ByRef areaS As Double, ByRef bunka As Uzel3D, ByVal plocha As Double)
        vodivost += bunka.Matter.lambda * plocha
        area += plocha
        If bunka.Matter.lambda > 0 Then areaS += plocha
    End Sub

    ''' <summary>
    ''' Pro kazdy uzel a osu urci plochu SBoundary steny uzlu kolme na osu (ctvrtiny sten okolnich
    ''' bunek); u uzlu s okrajovou podminkou na teto ose jen ty steny, ktere na okrajove plose lezi
    ''' (IshsDefinition jejich vlastnika). Z ni tepelnou vodivost k okrajove podmince hs * SBoundary
    ''' a odpor pri prestupu tepla R = 1 / hs pro obdobi obdobi.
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
    ''' Plocha steny uzlu (i, j, k) kolme na osu: ctvrtiny sten bunek v teto rovine, ktere vlastni
    ''' uzly (a|a-1, b|b-1) v obou smerech roviny. Ma-li uzel na teto ose okrajovou podminku,
    ''' pocitaji se jen steny lezici na okrajove plose.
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
                        ' Bunka musi lezet v siti: vlastnik ma index od Min do Max - 1.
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
    ''' Difuzni vodivost k okrajovym podminkam: vodivost podminky obdobi (delta0 / Sd) krat plocha
    ''' SBoundary (urcena v CalculateBoundaryHeatConductivity) a Sd podminky.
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

    ''' <summary>
    ''' Barva stupnice mapy pro pomernou hodnotu k (0 az 1). Je to stupnice textur TextureMapping,
    ''' aby GetMappingPosition nasel barvu uzlu v texture mapy.
    ''' </summary>
    Public Shared Function PseudoColor(ByVal k As Double, ByVal _viewmode As enViewMode) As Color
        Return TextureMapping.PseudoColor(k, _viewmode)
    End Function

End Class
End Namespace
