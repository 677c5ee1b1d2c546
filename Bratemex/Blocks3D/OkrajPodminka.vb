' Serializable set of values for one boundary-condition entry, each a plain property over a
' private field; the constructor ignores its argument and only sets Sd to positive infinity, while
' a default instance has Sd of zero.
Namespace Blocks3D
<Serializable()> _
Public Structure OkrajPodminka
    Sub New(ByVal blbost As Object)
        Sd = Double.PositiveInfinity
    End Sub
    Private _T As Double 'teplota
    Public Property T() As Double

        Get
            Return _T
        End Get

        Set(ByVal value As Double)
            _T = value
        End Set
    End Property

    Private _Sd As Double
    Public Property Sd() As Double

        Get
            Return _Sd
        End Get

        Set(ByVal value As Double)
            _Sd = value
        End Set
    End Property

    ''' <summary>
    ''' Guards the division: when the absolute value of Sd is below 1e-7 a fixed 10000 is returned,
    ''' otherwise 2e-10 divided by Sd, so Sd = 2 gives 1e-10 and the constructor's infinite Sd gives
    ''' 0.
    ''' </summary>
    Public Function vapourVodivost() As Double
        Dim tmpD As Double
        If Math.Abs(Sd) < 0.0000001 Then
            tmpD = 10000
        Else
            tmpD = 2 * 10 ^ -10 / Sd
        End If

        Return tmpD
    End Function

    Private _hs As Double
    Public Property hs() As Double

        Get
            Return _hs
        End Get

        Set(ByVal value As Double)
            _hs = value
        End Set
    End Property

    Private _RsLetni As Double
    Public Property RsLetni() As Double

        Get
            Return _RsLetni
        End Get

        Set(ByVal value As Double)
            _RsLetni = value
        End Set
    End Property

    Private _p As Double
    Public Property p() As Double

        Get
            Return _p
        End Get

        Set(ByVal value As Double)
            _p = value
        End Set
    End Property

    Private _dniVObdobi As Short
    Public Property dniVObdobi() As Short

        Get
            Return _dniVObdobi
        End Get

        Set(ByVal value As Short)
            _dniVObdobi = value
        End Set
    End Property

End Structure
End Namespace
