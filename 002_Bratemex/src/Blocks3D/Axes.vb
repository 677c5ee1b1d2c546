Imports System.Windows.Media.Media3D

Namespace Blocks3D
''' <summary>
''' Osy souradneho systemu x, y, z z pocatku, kreslene jako dratovy model (barvu nastavuje Color).
''' Na rozdil od samotneho WireFrame je hit test zachyti a OutputWindow na ne nereaguje.
''' </summary>
Public Class Axes
    Inherits Petzold.Media3D.WireFrame

    ''' <param name="delka">Delka kazde osy [m].</param>
    Public Sub New(ByVal delka As Double)
        Dim o As New Point3D(0, 0, 0)
        Points = New Point3DCollection From {o, New Point3D(delka, 0, 0), o, New Point3D(0, delka, 0), o, New Point3D(0, 0, delka)}
    End Sub
End Class
End Namespace
