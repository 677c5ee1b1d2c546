Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports Petzold.Media3D

Namespace Blocks3D
''' <summary>
''' A box of material in the 3D model (coordinates in metres, edges parallel to the axes). It is
''' the base of Block3DGroup, Boundary3D and MeshBlock3D. Its Children hold only what is shown:
''' the construction (faces and edges), a period's colour map, and the basic and actual meshes.
''' </summary>
Public Class Block3D
    Inherits ModelVisual3D

#Region "Geometry and layer properties"

    ''' <summary>The block's index ranges in each period's grid (indexed by enObdobi).</summary>
    Public iMin(25), iMax(25), jMin(25), jMax(25), kMin(25), kMax(25) As Integer

    Public name As String
    Public typVrstvy As enTypVrstvy
    ''' <summary>The axes along which the block can be stretched (all by default).</summary>
    Public IsDistensible As New bPseudoVector3D(True, True, True)
    ''' <summary>Point thermal transmittance of one anchor [W/K].</summary>
    Public bodovyCinitelProstupuTepla As Double
    ''' <summary>Declared thermal conductivity lambda0 [W/(mK)].</summary>
    Public lambda0 As Double
    ''' <summary>Anchors per m2.</summary>
    Public pocetKotev_m2 As Integer
    ''' <summary>Children.Count after the last change of Children.</summary>
    Public ChildrenCount As Integer
    ''' <summary>The mesh block whose grid the block belongs to (set by Set_MeshBlockCollections).</summary>
    Public MyMeshBlock As MeshBlock3D
    ''' <summary>Colour of the edges and of the mesh wire frames.</summary>
    Public WireframeColor As Color = Colors.Black

    Public Property Min As Point3D
    Public Property Max As Point3D

    ''' <summary>
    ''' The block's material. Its colour reaches the faces at RefreshVisualModels: the calculation
    ''' thread sets it too, so setting it touches no visuals.
    ''' </summary>
    Public Property Matter As Matter

    ''' <summary>The group the block lies in.</summary>
    Public ReadOnly Property MyBlock3DGroup As Block3DGroup
        Get
            Return CType(ParentOfType(Me, GetType(Block3DGroup)), Block3DGroup)
        End Get
    End Property

    ''' <summary>
    ''' Rotates the block by angle degrees about the axis Osa through Bod, then moves it by offset.
    ''' Rotations go in steps of 90°, so the box stays parallel to the axes; Min and Max are sorted.
    ''' </summary>
    Public Sub RotateBlock(Osa As Vector3D, Bod As Point3D, angle As Double, offset As Vector3D)
        Dim m As New Matrix3D
        m.RotateAt(New Quaternion(Osa, angle), Bod)
        m.Translate(offset)
        Dim p1 As Point3D = m.Transform(Min)
        Dim p2 As Point3D = m.Transform(Max)
        ' Rounding to micrometres removes remainders such as 1E-17 from cos(90°), which would make
        ' needlessly thin cells in the grid.
        Min = New Point3D(Math.Round(Math.Min(p1.X, p2.X), 6), Math.Round(Math.Min(p1.Y, p2.Y), 6), Math.Round(Math.Min(p1.Z, p2.Z), 6))
        Max = New Point3D(Math.Round(Math.Max(p1.X, p2.X), 6), Math.Round(Math.Max(p1.Y, p2.Y), 6), Math.Round(Math.Max(p1.Z, p2.Z), 6))
    End Sub

    Public Sub Rotate(Osa As Vector3D, Bod As Point3D, angle As Double, offset As Vector3D)
        RotateBlock(Osa, Bod, angle, offset)
    End Sub

#End Region

#Region "Display"

    Private _steny As List(Of FaceOfBlock)
    Private _hrany As ModelVisual3D
    Private _zakladniSit As New WireFrame
    ''' <summary>The actual (calculation) meshes by period, kept as the colour maps are.</summary>
    Private _aktualniSite As New Dictionary(Of enObdobi, WireFrame)
    Private _mv3dkonstrukce As New ModelVisual3D
    ''' <summary>Colour maps keyed by period and view (see KlicMapy).</summary>
    Private _mapy As New Dictionary(Of String, ModelVisual3D)

    Private _ViewMode As enViewMode
    Private _obdobiZobrazeni As enObdobi
    Private _bShowBasicMesh As Boolean
    Private _Selected As Boolean

    Public Property bShowBasicMesh As Boolean
        Get
            Return _bShowBasicMesh
        End Get
        Set(value As Boolean)
            _bShowBasicMesh = value
            ' Builds the basic mesh also for blocks that MeshBlock3D.CreateMV3dColorMaps skips (boundary conditions).
            If value AndAlso MyMeshBlock IsNot Nothing AndAlso MyMeshBlock.X(enObdobi.BasicMesh) IsNot Nothing Then
                CreateMV3dColorMaps(enObdobi.BasicMesh, enViewMode.sit)
            End If
        End Set
    End Property

    Public Property bShowActualMesh As Boolean

    ''' <summary>A selected block has its edges highlighted.</summary>
    Public Property Selected As Boolean
        Get
            Return _Selected
        End Get
        Set(value As Boolean)
            _Selected = value
            If _hrany IsNot Nothing Then VytvorHrany()
        End Set
    End Property

    ''' <summary>
    ''' The block's faces in the material's colour with its edges, and the basic and actual meshes
    ''' when switched on.
    ''' </summary>
    Public ReadOnly Property mv3dkonstrukce As ModelVisual3D
        Get
            Return Sestav(True)
        End Get
    End Property

    ''' <summary>The block's view for a period: sets the children to be shown.</summary>
    Public Overloads Property ViewMode(obdobi As enObdobi) As enViewMode
        Get
            Return _ViewMode
        End Get
        Set(value As enViewMode)
            _ViewMode = value
            _obdobiZobrazeni = obdobi
            Me.Children.Clear()
            Select Case value
                Case enViewMode.konstrukce
                    Me.Children.Add(Sestav(True))
                Case enViewMode.heatmap, enViewMode.moistmap, enViewMode.RhMap
                    Dim mapa As ModelVisual3D = Nothing
                    Dim bylaMapa As Boolean = _mapy.TryGetValue(KlicMapy(obdobi, value), mapa)
                    Me.Children.Add(Sestav(False))
                    If bylaMapa Then Me.Children.Add(mapa)
                Case Else
                    ' Boundary conditions lie on the block's faces, so only edges and meshes are drawn here.
                    Me.Children.Add(Sestav(False))
            End Select
            ChildrenCount = Me.Children.Count
        End Set
    End Property

    ''' <summary>The view for the period shown last.</summary>
    Public Overloads Property ViewMode As enViewMode
        Get
            Return _ViewMode
        End Get
        Set(value As enViewMode)
            ViewMode(_obdobiZobrazeni) = value
        End Set
    End Property

    ''' <summary>
    ''' Refreshes the block's models. Colour maps and actual meshes (results of the previous
    ''' calculation) are always dropped; konstrukce rebuilds faces and edges from Min, Max and Matter;
    ''' sit drops the basic mesh too unless it is shown, as not every caller builds it again
    ''' (bShowBasicMesh builds it when it is switched on).
    ''' </summary>
    Public Sub RefreshVisualModels(konstrukce As Boolean, sit As Boolean)
        For Each mapa In _mapy.Values
            mapa.Content = Nothing
        Next
        _mapy.Clear()
        For Each sitObdobi In _aktualniSite.Values
            sitObdobi.Points = New Point3DCollection
        Next
        _aktualniSite.Clear()
        If sit AndAlso Not _bShowBasicMesh Then _zakladniSit.Points = New Point3DCollection
        If konstrukce Then
            VytvorSteny()
            VytvorHrany()
        End If
    End Sub

    ''' <summary>
    ''' Builds the block's model from the period's grid nodes: for the sit view a wire frame of the
    ''' grid (the basic mesh for BasicMesh, the actual one otherwise); for heatmap, moistmap and RhMap
    ''' a colour map on the block's faces from the nodes' colours (mapcolors, prepared by
    ''' MeshBlock3D.PrepareHeatMapColour).
    ''' </summary>
    Public Sub CreateMV3dColorMaps(obdobi As enObdobi, ViewMode1 As enViewMode)
        Dim mb As MeshBlock3D = MyMeshBlock
        If ViewMode1 = enViewMode.sit Then
            Dim body As New Point3DCollection
            ' Grid lines in both directions on every face.
            For i = iMin(obdobi) To iMax(obdobi)
                Dim x As Double = mb.X(obdobi)(i)
                For Each y In New Double() {Min.Y, Max.Y}
                    body.Add(New Point3D(x, y, Min.Z)) : body.Add(New Point3D(x, y, Max.Z))
                Next
                For Each z In New Double() {Min.Z, Max.Z}
                    body.Add(New Point3D(x, Min.Y, z)) : body.Add(New Point3D(x, Max.Y, z))
                Next
            Next
            For j = jMin(obdobi) To jMax(obdobi)
                Dim y As Double = mb.Y(obdobi)(j)
                For Each x In New Double() {Min.X, Max.X}
                    body.Add(New Point3D(x, y, Min.Z)) : body.Add(New Point3D(x, y, Max.Z))
                Next
                For Each z In New Double() {Min.Z, Max.Z}
                    body.Add(New Point3D(Min.X, y, z)) : body.Add(New Point3D(Max.X, y, z))
                Next
            Next
            For k = kMin(obdobi) To kMax(obdobi)
                Dim z As Double = mb.Z(obdobi)(k)
                For Each x In New Double() {Min.X, Max.X}
                    body.Add(New Point3D(x, Min.Y, z)) : body.Add(New Point3D(x, Max.Y, z))
                Next
                For Each y In New Double() {Min.Y, Max.Y}
                    body.Add(New Point3D(Min.X, y, z)) : body.Add(New Point3D(Max.X, y, z))
                Next
            Next
            If obdobi <> enObdobi.BasicMesh AndAlso Not _aktualniSite.ContainsKey(obdobi) Then _aktualniSite.Add(obdobi, New WireFrame)
            Dim sitObdobi As WireFrame = If(obdobi = enObdobi.BasicMesh, _zakladniSit, _aktualniSite(obdobi))
            sitObdobi.Color = WireframeColor
            sitObdobi.Points = body
            Return
        End If

        Dim mesh As New MeshGeometry3D
        Dim u = mb.uzly(obdobi)
        ' Two faces normal to each axis; (a, b) are the node indexes within the face.
        For Each i In New Integer() {iMin(obdobi), iMax(obdobi)}
            PridejStenu(mesh, jMin(obdobi), jMax(obdobi), kMin(obdobi), kMax(obdobi), Function(a, b) u(i, a, b), ViewMode1)
        Next
        For Each j In New Integer() {jMin(obdobi), jMax(obdobi)}
            PridejStenu(mesh, iMin(obdobi), iMax(obdobi), kMin(obdobi), kMax(obdobi), Function(a, b) u(a, j, b), ViewMode1)
        Next
        For Each k In New Integer() {kMin(obdobi), kMax(obdobi)}
            PridejStenu(mesh, iMin(obdobi), iMax(obdobi), jMin(obdobi), jMax(obdobi), Function(a, b) u(a, b, k), ViewMode1)
        Next
        Dim material As Material = CType(MeshBlock3D._mapping.materials(ViewMode1.ToString), Material)
        Dim model As New GeometryModel3D(mesh, material)
        model.BackMaterial = material
        Dim klic As String = KlicMapy(obdobi, ViewMode1)
        If Not _mapy.ContainsKey(klic) Then _mapy.Add(klic, New ModelVisual3D)
        _mapy(klic).Content = model
    End Sub

    ''' <summary>
    ''' Adds to mesh a face of nodes (a, b), a = aOd..aDo, b = bOd..bDo; a node's texture coordinate
    ''' is the position of its colour in the view's texture.
    ''' </summary>
    Private Shared Sub PridejStenu(mesh As MeshGeometry3D, aOd As Integer, aDo As Integer, bOd As Integer, bDo As Integer, uzel As Func(Of Integer, Integer, Uzel3D), pohled As enViewMode)
        Dim prvni As Integer = mesh.Positions.Count
        Dim pocetB As Integer = bDo - bOd + 1
        For a = aOd To aDo
            For b = bOd To bDo
                Dim uz As Uzel3D = uzel(a, b)
                mesh.Positions.Add(uz.point)
                Dim barva As Color = CType(uz.mapcolors(pohled.ToString), Color)
                mesh.TextureCoordinates.Add(TextureMapping.GetMappingPosition(barva, True, pohled))
            Next
        Next
        For a = 0 To aDo - aOd - 1
            For b = 0 To bDo - bOd - 1
                Dim n As Integer = prvni + a * pocetB + b
                mesh.TriangleIndices.Add(n) : mesh.TriangleIndices.Add(n + pocetB) : mesh.TriangleIndices.Add(n + pocetB + 1)
                mesh.TriangleIndices.Add(n) : mesh.TriangleIndices.Add(n + pocetB + 1) : mesh.TriangleIndices.Add(n + 1)
            Next
        Next
    End Sub

    Private Shared Function KlicMapy(obdobi As enObdobi, pohled As enViewMode) As String
        Return obdobi.ToString & "_" & pohled.ToString
    End Function

    ''' <summary>The model container: faces (when asked for), edges and the meshes switched on.</summary>
    Private Function Sestav(steny As Boolean) As ModelVisual3D
        If _steny Is Nothing Then VytvorSteny()
        If _hrany Is Nothing Then VytvorHrany()
        ' A visual can have only one parent, so the container is first detached and emptied.
        Dim rodic = TryCast(VisualTreeHelper.GetParent(_mv3dkonstrukce), ModelVisual3D)
        If rodic IsNot Nothing Then rodic.Children.Remove(_mv3dkonstrukce)
        _mv3dkonstrukce.Children.Clear()
        ' The faces sit directly in the container, so only one ModelVisual3D lies between a face and
        ' the block, which mouse selection (OutputWindow) skips.
        If steny Then
            For Each stena In _steny
                _mv3dkonstrukce.Children.Add(stena)
            Next
        End If
        _mv3dkonstrukce.Children.Add(_hrany)
        If _bShowBasicMesh Then _mv3dkonstrukce.Children.Add(_zakladniSit)
        ' The actual mesh of the period shown.
        If bShowActualMesh AndAlso _aktualniSite.ContainsKey(_obdobiZobrazeni) Then _mv3dkonstrukce.Children.Add(_aktualniSite(_obdobiZobrazeni))
        Return _mv3dkonstrukce
    End Function

    ''' <summary>
    ''' The box's six faces in the material's colour. A refresh sets the faces anew rather than
    ''' replacing them, so that a selected face stays the block's face.
    ''' </summary>
    Private Sub VytvorSteny()
        If _steny Is Nothing Then _steny = New List(Of FaceOfBlock)
        Dim barva As Color = Matter.color
        NastavStenu(0, Min, New Point3D(Min.X, Max.Y, Max.Z), New Vector3D(-1, 0, 0), barva)
        NastavStenu(1, New Point3D(Max.X, Min.Y, Min.Z), Max, New Vector3D(1, 0, 0), barva)
        NastavStenu(2, Min, New Point3D(Max.X, Min.Y, Max.Z), New Vector3D(0, -1, 0), barva)
        NastavStenu(3, New Point3D(Min.X, Max.Y, Min.Z), Max, New Vector3D(0, 1, 0), barva)
        NastavStenu(4, Min, New Point3D(Max.X, Max.Y, Min.Z), New Vector3D(0, 0, -1), barva)
        NastavStenu(5, New Point3D(Min.X, Min.Y, Max.Z), Max, New Vector3D(0, 0, 1), barva)
    End Sub

    ''' <summary>Sets the face n anew, or makes it when the block has none yet.</summary>
    Private Sub NastavStenu(n As Integer, a As Point3D, b As Point3D, normala As Vector3D, barva As Color)
        If n < _steny.Count Then
            _steny(n).Nastav(a, b, normala, barva)
        Else
            _steny.Add(New FaceOfBlock(a, b, normala, barva))
        End If
    End Sub

    ''' <summary>The box's twelve edges as WireLines (the mouse can pick them as rotation axes).</summary>
    Private Sub VytvorHrany()
        If _hrany Is Nothing Then _hrany = New ModelVisual3D
        _hrany.Children.Clear()
        Dim barva As Color = If(_Selected, Colors.Red, WireframeColor)
        Dim tloustka As Short = If(_Selected, 3S, 1S)
        Dim r() As Point3D = {Min, Max}
        For a = 0 To 1
            For b = 0 To 1
                _hrany.Children.Add(Line(New Point3D(Min.X, r(a).Y, r(b).Z), New Point3D(Max.X, r(a).Y, r(b).Z), barva, tloustka))
                _hrany.Children.Add(Line(New Point3D(r(a).X, Min.Y, r(b).Z), New Point3D(r(a).X, Max.Y, r(b).Z), barva, tloustka))
                _hrany.Children.Add(Line(New Point3D(r(a).X, r(b).Y, Min.Z), New Point3D(r(a).X, r(b).Y, Max.Z), barva, tloustka))
            Next
        Next
    End Sub

#End Region

End Class
End Namespace
