' Computes temperature gradients for every node of one block in the current period, then averages
' the gradient and temperature over that block. Three separate passes fill the X, Y and Z gradient
' components. Each pass uses gradT when the block spans at least three nodes on that axis, and a
' two-end difference otherwise. The averaging pass has to run after all three, because it sums
' whole gradient vectors. The block and the loop indices are late-bound, so the block only needs
' members named iMin/iMax, jMin/jMax and kMin/kMax.
Imports System.Windows.Media.Media3D
Imports Bratemex.Blocks3D

Namespace Blocks3D
Partial Public Class MeshBlock3D
    Inherits Block3DGroup
    Implements IDisposable

#Region "SOLVER"

    ''' <summary>
    '''Výpočet gradientů teploty
    ''' </summary>
    Public Sub CalculateTemperatureGradients(ByVal _block As Object, ByRef _averageGradientT As Vector3D, ByRef _averageTemperature As Double)
        ' Counts the nodes visited in the averaging pass and is used as the divisor for both
        ' averages.
        Dim _i As Integer
        Try
            ' X pass: each (j, k) line of nodes is handled on its own.
            For _j As Object = _block.jMin(obdobi) To _block.jMax(obdobi) Step 1
                For _k As Object = _block.kMin(obdobi) To _block.kMax(obdobi) Step 1
                    ' A difference above 1 means at least three nodes on the line. For example,
                    ' iMin=3 and iMax=5 gives 2, which takes the central-difference branch.
                    If (_block.iMax(obdobi) - _block.iMin(obdobi)) > 1 Then
                        'Centrální diference
                        For _l As Object = _block.iMin(obdobi) To _block.iMax(obdobi) Step 1
                            uzly(obdobi)(_l, _j, _k).gradientT.X = gradT(_l, _j, _k, uzly(obdobi)(_l, _j, _k).druhaDerivaceTeploty.x, enAxes.x)
                        Next
                    Else
                        ' Two-end difference. For example, T(iMin)=20, T(iMax)=26 and dX(iMin)=0.5
                        ' give a gradient of 12. If iMin equals iMax, the numerator is 0, so the
                        ' gradient is 0.
                        uzly(obdobi)(_block.iMin(obdobi), _j, _k).gradientT.X = (uzly(obdobi)(_block.iMax(obdobi), _j, _k).temperature - uzly(obdobi)(_block.iMin(obdobi), _j, _k).temperature) / dX(obdobi)(_block.iMin(obdobi))
                        ' Both end nodes share one gradient, and their second derivative is zeroed
                        ' because two points cannot give one.
                        uzly(obdobi)(_block.iMax(obdobi), _j, _k).gradientT.X = uzly(obdobi)(_block.iMin(obdobi), _j, _k).gradientT.X
                        uzly(obdobi)(_block.iMin(obdobi), _j, _k).druhaDerivaceTeploty.x = 0
                        uzly(obdobi)(_block.iMax(obdobi), _j, _k).druhaDerivaceTeploty.x = 0
                    End If
                Next
            Next

            ' Y pass, with the same rules as the X pass, using dY.
            For _l As Object = _block.iMin(obdobi) To _block.iMax(obdobi) Step 1
                For _k As Object = _block.kMin(obdobi) To _block.kMax(obdobi) Step 1
                    If (_block.jMax(obdobi) - _block.jMin(obdobi)) > 1 Then
                        'Centrální diference
                        For _m As Object = _block.jMin(obdobi) To _block.jMax(obdobi) Step 1
                            uzly(obdobi)(_l, _m, _k).gradientT.Y = gradT(_l, _m, _k, uzly(obdobi)(_l, _m, _k).druhaDerivaceTeploty.y, enAxes.y)
                        Next
                    Else
                        uzly(obdobi)(_l, _block.jMin(obdobi), _k).gradientT.Y = (uzly(obdobi)(_l, _block.jMax(obdobi), _k).temperature - uzly(obdobi)(_l, _block.jMin(obdobi), _k).temperature) / dY(obdobi)(_block.jMin(obdobi))
                        uzly(obdobi)(_l, _block.jMax(obdobi), _k).gradientT.Y = uzly(obdobi)(_l, _block.jMin(obdobi), _k).gradientT.Y
                        uzly(obdobi)(_l, _block.jMin(obdobi), _k).druhaDerivaceTeploty.y = 0
                        uzly(obdobi)(_l, _block.jMax(obdobi), _k).druhaDerivaceTeploty.y = 0
                    End If
                Next
            Next

            ' Z pass, with the same rules, using dZ.
            For _l As Object = _block.iMin(obdobi) To _block.iMax(obdobi) Step 1
                For _m As Object = _block.jMin(obdobi) To _block.jMax(obdobi) Step 1
                    If (_block.kMax(obdobi) - _block.kMin(obdobi)) > 1 Then
                        'Centrální diference
                        For _n As Object = _block.kMin(obdobi) To _block.kMax(obdobi) Step 1
                            uzly(obdobi)(_l, _m, _n).gradientT.Z = gradT(_l, _m, _n, uzly(obdobi)(_l, _m, _n).druhaDerivaceTeploty.z, enAxes.z)
                        Next
                    Else
                        uzly(obdobi)(_l, _m, _block.kMin(obdobi)).gradientT.Z = (uzly(obdobi)(_l, _m, _block.kMax(obdobi)).temperature - uzly(obdobi)(_l, _m, _block.kMin(obdobi)).temperature) / dZ(obdobi)(_block.kMin(obdobi))
                        uzly(obdobi)(_l, _m, _block.kMax(obdobi)).gradientT.Z = uzly(obdobi)(_l, _m, _block.kMin(obdobi)).gradientT.Z
                        uzly(obdobi)(_l, _m, _block.kMin(obdobi)).druhaDerivaceTeploty.z = 0
                        uzly(obdobi)(_l, _m, _block.kMax(obdobi)).druhaDerivaceTeploty.z = 0
                    End If
                Next
            Next
            _i = 0
            ' The ByRef averages are added to rather than reset, so they form a plain mean only if
            ' the caller passes them in as zero.
            For _l As Object = _block.iMin(obdobi) To _block.iMax(obdobi) Step 1
                For _m As Object = _block.jMin(obdobi) To _block.jMax(obdobi) Step 1
                    For _n As Object = _block.kMin(obdobi) To _block.kMax(obdobi) Step 1
                        'Průměrný gradient T
                        _averageGradientT += uzly(obdobi)(_l, _m, _n).gradientT
                        'Průměrná teplota
                        _averageTemperature += uzly(obdobi)(_l, _m, _n).temperature
                        _i += 1
                    Next
                Next
            Next
            ' With an empty index range, _i stays 0 and this divides by zero, which gives NaN or
            ' infinity rather than an exception.
            _averageGradientT /= _i
            _averageTemperature /= _i
        Catch ex As System.Exception
            ' Any exception is reported through gShowError and is not rethrown. The outputs may
            ' then hold partial sums.
            Services.gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
        End Try
    End Sub

#End Region

End Class


End Namespace
