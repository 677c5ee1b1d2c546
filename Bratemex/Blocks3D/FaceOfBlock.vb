Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Namespace Blocks3D
''' <summary>
''' A rectangular face of a block, normal to one axis (Min and Max agree on it). The mouse can
''' select it; its area and normal serve to add a boundary condition or a new block.
''' The geometry is in a child, so a hit test finds the face as the parent of the model hit.
''' </summary>
Public Class FaceOfBlock
    Inherits ModelVisual3D

    Public Property Min As Point3D
    Public Property Max As Point3D
    ''' <summary>The face's outward normal.</summary>
    Public Property Normal As Vector3D

    Private _barva As Color
    Private _Selected As Boolean
    Private _model As New ModelVisual3D

    Public Sub New(_min As Point3D, _max As Point3D, _normal As Vector3D, barva As Color)
        Nastav(_min, _max, _normal, barva)
        Me.Children.Add(_model)
    End Sub

    ''' <summary>Sets the face's rectangle and colour: when made, and anew at its block's refresh.</summary>
    Public Sub Nastav(_min As Point3D, _max As Point3D, _normal As Vector3D, barva As Color)
        Min = _min
        Max = _max
        Normal = _normal
        _barva = barva
        Dim mesh As New MeshGeometry3D
        ' The rectangle's corners in order around the face; Min and Max share the normal's coordinate.
        If _normal.X <> 0 Then
            mesh.Positions = New Point3DCollection From {Min, New Point3D(Min.X, Max.Y, Min.Z), Max, New Point3D(Min.X, Min.Y, Max.Z)}
        ElseIf _normal.Y <> 0 Then
            mesh.Positions = New Point3DCollection From {Min, New Point3D(Max.X, Min.Y, Min.Z), Max, New Point3D(Min.X, Min.Y, Max.Z)}
        Else
            mesh.Positions = New Point3DCollection From {Min, New Point3D(Max.X, Min.Y, Min.Z), Max, New Point3D(Min.X, Max.Y, Min.Z)}
        End If
        mesh.Normals = New Vector3DCollection From {_normal, _normal, _normal, _normal}
        mesh.TriangleIndices = New Int32Collection From {0, 1, 2, 0, 2, 3}
        _model.Content = New GeometryModel3D(mesh, Nothing)
        NastavMaterial()
    End Sub

    ''' <summary>Rotating a face rotates its block.</summary>
    Public Sub Rotate(Osa As Vector3D, Bod As Point3D, angle As Double, offset As Vector3D)
        CType(CommonFunctions.ParentOfType(Me, GetType(Block3D)), Block3D).Rotate(Osa, Bod, angle, offset)
    End Sub

    ''' <summary>A selected face is shown red.</summary>
    Public Property Selected As Boolean
        Get
            Return _Selected
        End Get
        Set(value As Boolean)
            _Selected = value
            NastavMaterial()
        End Set
    End Property

    Private Sub NastavMaterial()
        Dim material As New DiffuseMaterial(New SolidColorBrush(If(_Selected, Color.FromArgb(_barva.A, 255, 0, 0), _barva)))
        Dim geometrie = CType(_model.Content, GeometryModel3D)
        ' Faces are drawn on both sides so that they show through transparent blocks too.
        geometrie.Material = material
        geometrie.BackMaterial = material
    End Sub

End Class
End Namespace
