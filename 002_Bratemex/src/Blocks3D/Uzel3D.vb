Imports System.Windows.Media.Media3D

Namespace Blocks3D

    ''' <summary>
    ''' Hodnoty vazeb uzlu ve smerech x, y, z (vazba k sousednimu uzlu s vyssim indexem)
    ''' a v Boundary vazba k okrajove podmince kolme na danou osu.
    ''' </summary>
    <Serializable()> _
    Public Structure HodnotyVeSmerech
        Public x As Double
        Public y As Double
        Public z As Double
        Public Boundary As PseudoVector3D
    End Structure

    ''' <summary>
    ''' Okrajove podminky uzlu pro plochy kolme k osam x, y, z.
    ''' </summary>
    <Serializable()> _
    Public Structure OkrajovePodminkyUzlu
        Public x As BoundaryConditionDefinition
        Public y As BoundaryConditionDefinition
        Public z As BoundaryConditionDefinition
    End Structure

    ''' <summary>
    ''' Uzel vypocetni site. Uzel (i, j, k) vlastni bunku mezi uzly i..i+1, j..j+1, k..k+1:
    ''' Matter je material teto bunky, vodivosti x, y, z patri vazbam k uzlum i+1, j+1, k+1.
    ''' Je to hodnota: sit obdobi zkopirovana i s vlhkosti (CopyMeshFromObdobiToObdobi) ma vlastni
    ''' teploty, tlaky a vlhkosti, takze vysledky drivejsich obdobi zustanou.
    ''' </summary>
    <Serializable()> _
    Public Structure Uzel3D

        ''' <summary>Souradnice uzlu [m].</summary>
        Public point As Point3D
        ''' <summary>Teplota [°C].</summary>
        Public temperature As Double
        ''' <summary>Parcialni tlak vodni pary [Pa].</summary>
        Public pressure As Double
        ''' <summary>Zkondenzovana vlhkost v kontrolnim objemu uzlu [kg].</summary>
        Public moist As Double
        ''' <summary>Material bunky, kterou uzel vlastni (Name je Nothing mimo bloky).</summary>
        Public Matter As Matter

        ''' <summary>Tepelne vodivosti vazeb [W/K], v Boundary k okrajovym podminkam.</summary>
        Public HeatConductivity As HodnotyVeSmerech
        ''' <summary>Difuzni vodivosti vazeb [kg/(s.Pa)], v Boundary k okrajovym podminkam.</summary>
        Public VapourConductivity As HodnotyVeSmerech
        ''' <summary>Tepelne odpory vazeb [m2K/W], v Boundary odpory pri prestupu tepla Rs.</summary>
        Public R As HodnotyVeSmerech
        ''' <summary>Ekvivalentni difuzni tloustky vazeb [m], v Boundary Sd okrajovych podminek.</summary>
        Public Sd As HodnotyVeSmerech

        ''' <summary>Okrajove podminky uzlu pro plochy kolme k osam.</summary>
        Public Boundary As OkrajovePodminkyUzlu
        ''' <summary>Plochy prurezu vazeb s materialem [m2] (ctvrtiny sten prilehlych bunek).</summary>
        Public S As Vector3D
        ''' <summary>Plochy okrajovych podminek prislusne uzlu [m2].</summary>
        Public SBoundary As Vector3D

        ''' <summary>Difuzni vodivost vzduchu delta0 [kg/(m.s.Pa)].</summary>
        Public delta As Double

        ''' <summary>Gradient teploty [K/m].</summary>
        Public gradientT As Vector3D
        ''' <summary>Druhe derivace teploty podle os [K/m2].</summary>
        Public druhaDerivaceTeploty As PseudoVector3D

        ''' <summary>Tok vodni pary vazbou ve smeru osy [kg/s] (index enAxes).</summary>
        Public vapourFlow() As Double
        ''' <summary>Zmeny toku tepla a vodni pary mezi stranami uzlu po osach (index enAxes) a tytez zmeny vazene roztecemi uzlu.</summary>
        Public zmenaHeatFlow() As Double
        Public zmenaVapourFlow() As Double
        Public RelativniZmenaHeatFlow() As Double
        Public RelativniZmenaVapourFlow() As Double

        ''' <summary>Barvy uzlu v barevnych mapach, klicem je nazev enViewMode.</summary>
        Public mapcolors As Collection

        ''' <summary>Spolecna prazdna okrajova podminka uzlu bez okraje (pole OkrajovaPodminka je jen cteno).</summary>
        Private Shared _bezOkrajovePodminky As BoundaryConditionDefinition

        ''' <param name="pocetObdobi">Pocet obdobi, pro ktera se zaklada prazdna okrajova podminka.</param>
        Public Sub New(ByVal x As Double, ByVal y As Double, ByVal z As Double, ByVal pocetObdobi As Integer)
            point = New Point3D(x, y, z)
            delta = 0.0000000002
            ReDim vapourFlow(2), zmenaHeatFlow(2), zmenaVapourFlow(2), RelativniZmenaHeatFlow(2), RelativniZmenaVapourFlow(2)
            mapcolors = New Collection
            If _bezOkrajovePodminky.OkrajovaPodminka Is Nothing Then _bezOkrajovePodminky = New BoundaryConditionDefinition(pocetObdobi)
            Boundary.x = _bezOkrajovePodminky
            Boundary.y = _bezOkrajovePodminky
            Boundary.z = _bezOkrajovePodminky
        End Sub

        ''' <summary>
        ''' Difuzni vodivost materialu bunky delta0 / mju [kg/(m.s.Pa)]; bunka bez materialu (mju 0) nevede.
        ''' </summary>
        Public Function vapourVodivost(ByVal obdobi As enObdobi) As Double
            If Matter.mju <= 0 Then Return 0
            Return delta / Matter.mju
        End Function

    End Structure

End Namespace
