' Stand-in for Petzold.Media3D (NuGet does not serve it), written from Bratemex's calls only:
' WireFrame draws line segments as thin 3D geometry; WireLine (WireLine.vb) is one segment.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Namespace Petzold.Media3D

    ''' <summary>
    ''' A visual of straight line segments. Each pair of Points is one segment, drawn as a thin
    ''' square prism in the segment's Color. Thickness is the prism's width in millimetres of the
    ''' model (the model is in metres), so it scales with the view as the blocks do.
    ''' </summary>
    Public Class WireFrame
        Inherits ModelVisual3D

        Private _points As New Point3DCollection
        Private _color As Color = Colors.Black
        Private _thickness As Double = 1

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

        ''' <summary>Builds one mesh of all the segments and sets it as the visual's content.</summary>
        Protected Sub Rebuild()
            Dim mesh As New MeshGeometry3D
            Dim half As Double = _thickness * 0.001 / 2
            For n As Integer = 0 To _points.Count - 2 Step 2
                AddPrism(mesh, _points(n), _points(n + 1), half)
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
