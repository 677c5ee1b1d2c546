' Stand-in for Petzold.Media3D (NuGet does not serve it), written from Bratemex's calls only:
' WireFrame draws line segments as thin 3D geometry; WireLine (WireLine.vb) is one segment.
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Namespace Petzold.Media3D

    ''' <summary>
    ''' A visual of straight line segments. Each pair of Points is one segment, drawn as a thin
    ''' square prism in the segment's Color. Thickness is the line's width in pixels: while a
    ''' Viewport3D shows the visual, the prisms are built again whenever its perspective camera
    ''' moves or its width changes (the visual's coordinates are taken as the scene's). Unseen, a pixel counts as a
    ''' millimetre of the model (the model is in metres).
    ''' </summary>
    Public Class WireFrame
        Inherits ModelVisual3D

        ''' <summary>Every wire frame made, held weakly; one Rendering handler looks after them all.</summary>
        Private Shared ReadOnly _vsechny As New List(Of WeakReference)
        Private Shared _sleduje As Boolean

        Private _points As New Point3DCollection
        Private _color As Color = Colors.Black
        Private _thickness As Double = 1
        ' The camera and viewport width the prisms were last built for (width 0: built unseen).
        Private _kameraPozice As Point3D
        Private _kameraSmer As Vector3D
        Private _oknoSirka As Double

        Public Sub New()
            If Not _sleduje Then
                AddHandler CompositionTarget.Rendering, AddressOf PoSnimku
                _sleduje = True
            End If
            _vsechny.Add(New WeakReference(Me))
        End Sub

        Public Property Points As Point3DCollection
            Get
                Return _points
            End Get
            Set(value As Point3DCollection)
                _points = value
                Rebuild()
            End Set
        End Property

        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value
                Rebuild()
            End Set
        End Property

        Public Property Thickness As Double
            Get
                Return _thickness
            End Get
            Set(value As Double)
                _thickness = value
                Rebuild()
            End Set
        End Property

        ''' <summary>Before each frame: the wire frames whose camera has moved are built again.</summary>
        Private Shared Sub PoSnimku(ByVal sender As Object, ByVal e As EventArgs)
            _vsechny.RemoveAll(Function(w) Not w.IsAlive)
            For n As Integer = 0 To _vsechny.Count - 1
                Dim wf As WireFrame = TryCast(_vsechny(n).Target, WireFrame)
                If wf IsNot Nothing AndAlso wf.CheckAccess() AndAlso wf.PohledSeZmenil() Then wf.Rebuild()
            Next
        End Sub

        ''' <summary>
        ''' The perspective camera of the viewport that shows this visual, and its width; Nothing when
        ''' none does. Bratemex's one camera is a PerspectiveCamera of fixed field of view.
        ''' </summary>
        Private Function Kamera(ByRef sirka As Double) As PerspectiveCamera
            Dim o As DependencyObject = Me
            Do While TypeOf o Is Visual3D
                o = VisualTreeHelper.GetParent(o)
            Loop
            Dim vp As Viewport3DVisual = TryCast(o, Viewport3DVisual)
            If vp Is Nothing Then Return Nothing
            sirka = vp.Viewport.Width
            Return TryCast(vp.Camera, PerspectiveCamera)
        End Function

        Private Function PohledSeZmenil() As Boolean
            Dim sirka As Double = 0
            Dim k As PerspectiveCamera = Kamera(sirka)
            If k Is Nothing OrElse sirka <= 0 Then Return False
            Return sirka <> _oknoSirka OrElse k.Position <> _kameraPozice OrElse k.LookDirection <> _kameraSmer
        End Function

        ''' <summary>Model units that one pixel covers at point p; a millimetre where no camera shows it.</summary>
        Private Shared Function NaPixel(ByVal k As PerspectiveCamera, ByVal sirka As Double, ByVal p As Point3D) As Double
            If k IsNot Nothing Then
                Dim smer As Vector3D = k.LookDirection
                smer.Normalize()
                Dim hloubka As Double = Vector3D.DotProduct(p - k.Position, smer)
                If hloubka > 0 Then Return 2 * hloubka * Math.Tan(k.FieldOfView * Math.PI / 360) / sirka
            End If
            Return 0.001
        End Function

        ''' <summary>Builds one mesh of all the segments and sets it as the visual's content.</summary>
        Private Sub Rebuild()
            Dim sirka As Double = 0
            Dim k As PerspectiveCamera = Kamera(sirka)
            If k Is Nothing OrElse sirka <= 0 Then
                k = Nothing
                _oknoSirka = 0
            Else
                _oknoSirka = sirka
                _kameraPozice = k.Position
                _kameraSmer = k.LookDirection
            End If
            Dim mesh As New MeshGeometry3D
            For n As Integer = 0 To _points.Count - 2 Step 2
                Dim stred As Point3D = _points(n) + (_points(n + 1) - _points(n)) / 2
                AddPrism(mesh, _points(n), _points(n + 1), _thickness / 2 * NaPixel(k, sirka, stred))
            Next
            Dim brush As New SolidColorBrush(_color)
            Dim material As New MaterialGroup
            material.Children.Add(New DiffuseMaterial(brush))
            material.Children.Add(New EmissiveMaterial(brush))
            Dim model As New GeometryModel3D(mesh, material)
            model.BackMaterial = material
            Content = model
        End Sub

        ''' <summary>Adds a prism of half-width h around the segment p1-p2 (8 corners, 4 sides, 2 ends).</summary>
        Private Shared Sub AddPrism(mesh As MeshGeometry3D, p1 As Point3D, p2 As Point3D, h As Double)
            Dim d As Vector3D = p2 - p1
            If d.Length = 0 Then Return
            d.Normalize()
            ' Two directions across the segment: the cross product with the axis least parallel to it.
            Dim helper As Vector3D = If(Math.Abs(d.X) < 0.9, New Vector3D(1, 0, 0), New Vector3D(0, 1, 0))
            Dim u As Vector3D = Vector3D.CrossProduct(d, helper)
            u.Normalize()
            Dim v As Vector3D = Vector3D.CrossProduct(d, u)
            u *= h
            v *= h
            Dim start As Integer = mesh.Positions.Count
            For Each p As Point3D In New Point3D() {p1, p2}
                mesh.Positions.Add(p - u - v)
                mesh.Positions.Add(p + u - v)
                mesh.Positions.Add(p + u + v)
                mesh.Positions.Add(p - u + v)
            Next
            ' Corners 0-3 at p1, 4-7 at p2, in the same order around the segment.
            For side As Integer = 0 To 3
                Dim a As Integer = start + side
                Dim b As Integer = start + (side + 1) Mod 4
                AddQuad(mesh, a, b, b + 4, a + 4)
            Next
            AddQuad(mesh, start + 3, start + 2, start + 1, start)
            AddQuad(mesh, start + 4, start + 5, start + 6, start + 7)
        End Sub

        Private Shared Sub AddQuad(mesh As MeshGeometry3D, a As Integer, b As Integer, c As Integer, d As Integer)
            mesh.TriangleIndices.Add(a) : mesh.TriangleIndices.Add(b) : mesh.TriangleIndices.Add(c)
            mesh.TriangleIndices.Add(a) : mesh.TriangleIndices.Add(c) : mesh.TriangleIndices.Add(d)
        End Sub

    End Class

End Namespace
