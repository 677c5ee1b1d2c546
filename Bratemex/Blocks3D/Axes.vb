Imports System.Windows.Media.Media3D

Namespace Blocks3D
''' <summary>
''' The x, y and z axes from the origin, drawn as a wire frame (Color sets their colour). Unlike a
''' plain WireFrame, hit tests catch them, and OutputWindow ignores such a hit.
''' </summary>
Public Class Axes
    Inherits Petzold.Media3D.WireFrame

    ''' <param name="delka">Length of each axis [m].</param>
    Public Sub New(ByVal delka As Double)
        Dim o As New Point3D(0, 0, 0)
        Points = New Point3DCollection From {o, New Point3D(delka, 0, 0), o, New Point3D(0, delka, 0), o, New Point3D(0, 0, delka)}
    End Sub
End Class
End Namespace
