' Stand-in for Petzold.Media3D (NuGet does not serve it), written from Bratemex's calls only:
' WireLine is one segment from Point1 to Point2, drawn by WireFrame as thin 3D geometry.
Imports System.Windows.Media.Media3D

Namespace Petzold.Media3D

    ''' <summary>One line from Point1 to Point2 (Bratemex uses it for axes and for rotation axes).</summary>
    Public Class WireLine
        Inherits WireFrame

        Private _point1 As New Point3D
        Private _point2 As New Point3D

        Public Property Point1 As Point3D
            Get
                Return _point1
            End Get
            Set(value As Point3D)
                _point1 = value
                Points = New Point3DCollection From {_point1, _point2}
            End Set
        End Property

        Public Property Point2 As Point3D
            Get
                Return _point2
            End Get
            Set(value As Point3D)
                _point2 = value
                Points = New Point3DCollection From {_point1, _point2}
            End Set
        End Property

    End Class

End Namespace
