Imports System.Windows.Media.Media3D

Namespace Blocks3D

    ''' <summary>
    ''' Values of a node's links along x, y and z (the link to the neighbour with the higher index),
    ''' and in Boundary the link to the boundary condition normal to each axis.
    ''' </summary>
    <Serializable()> _
    Public Structure HodnotyVeSmerech
        Public x As Double
        Public y As Double
        Public z As Double
        Public Boundary As PseudoVector3D
    End Structure

    ''' <summary>
    ''' A node's boundary conditions on the faces normal to x, y and z.
    ''' </summary>
    <Serializable()> _
    Public Structure OkrajovePodminkyUzlu
        Public x As BoundaryConditionDefinition
        Public y As BoundaryConditionDefinition
        Public z As BoundaryConditionDefinition
    End Structure

    ''' <summary>
    ''' A grid node. Node (i, j, k) owns the cell between nodes i..i+1, j..j+1, k..k+1: Matter is
    ''' that cell's material, and the x, y, z conductivities belong to the links to nodes i+1, j+1,
    ''' k+1. It is a value: a period's grid copied with its moisture (CopyMeshFromObdobiToObdobi)
    ''' has its own temperatures, pressures and moisture, so earlier periods' results stay.
    ''' </summary>
    <Serializable()> _
    Public Structure Uzel3D

        ''' <summary>Node position [m].</summary>
        Public point As Point3D
        ''' <summary>Temperature [°C].</summary>
        Public temperature As Double
        ''' <summary>Partial pressure of water vapour [Pa].</summary>
        Public pressure As Double
        ''' <summary>Condensed moisture in the node's control volume [kg].</summary>
        Public moist As Double
        ''' <summary>Material of the cell the node owns (Name is Nothing outside blocks).</summary>
        Public Matter As Matter

        ''' <summary>Thermal conductances of the links [W/K]; in Boundary, to the boundary conditions.</summary>
        Public HeatConductivity As HodnotyVeSmerech
        ''' <summary>Vapour conductances of the links [kg/(s.Pa)]; in Boundary, to the boundary conditions.</summary>
        Public VapourConductivity As HodnotyVeSmerech
        ''' <summary>Thermal resistances of the links [m2K/W]; in Boundary, the surface resistances Rs.</summary>
        Public R As HodnotyVeSmerech
        ''' <summary>Equivalent air layer thicknesses of the links [m]; in Boundary, the conditions' Sd.</summary>
        Public Sd As HodnotyVeSmerech

        ''' <summary>The node's boundary conditions on the faces normal to the axes.</summary>
        Public Boundary As OkrajovePodminkyUzlu
        ''' <summary>Cross-section areas of the links through material [m2] (quarters of the adjacent cells' faces).</summary>
        Public S As Vector3D
        ''' <summary>The node's areas of boundary condition [m2].</summary>
        Public SBoundary As Vector3D

        ''' <summary>Vapour permeability of air delta0 [kg/(m.s.Pa)].</summary>
        Public delta As Double

        ''' <summary>Temperature gradient [K/m].</summary>
        Public gradientT As Vector3D
        ''' <summary>Second derivatives of temperature along the axes [K/m2].</summary>
        Public druhaDerivaceTeploty As PseudoVector3D

        ''' <summary>Vapour flow through the link along each axis [kg/s] (indexed by enAxes).</summary>
        Public vapourFlow() As Double
        ''' <summary>Changes of heat and vapour flow across the node along each axis (indexed by enAxes), and the same weighted by node spacing.</summary>
        Public zmenaHeatFlow() As Double
        Public zmenaVapourFlow() As Double
        Public RelativniZmenaHeatFlow() As Double
        Public RelativniZmenaVapourFlow() As Double

        ''' <summary>The node's colours in the colour maps, keyed by enViewMode name.</summary>
        Public mapcolors As Collection

        ''' <summary>The empty boundary condition shared by nodes off the boundary (its OkrajovaPodminka array is only read).</summary>
        Private Shared _bezOkrajovePodminky As BoundaryConditionDefinition

        ''' <param name="pocetObdobi">Passed to the BoundaryConditionDefinition constructor, which ignores it.</param>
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
        ''' Vapour permeability of the cell's material delta0 / mju [kg/(m.s.Pa)]; a cell without
        ''' material (mju 0) conducts nothing. The period is not used.
        ''' </summary>
        Public Function vapourVodivost(ByVal obdobi As enObdobi) As Double
            If Matter.mju <= 0 Then Return 0
            Return delta / Matter.mju
        End Function

    End Structure

End Namespace
