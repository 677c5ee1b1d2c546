Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

''' <summary>
''' A label in the 3D scene: text on a rectangle in the xy plane, its lower left corner at poloha.
''' Hit tests skip it (CommonFunctions.MyHitTestFilter).
''' </summary>
Public Class texty
    Inherits ModelVisual3D

    ''' <param name="text">The text shown.</param>
    ''' <param name="poloha">The label's lower left corner [m].</param>
    ''' <param name="vyska">Height of the lettering [m].</param>
    ''' <param name="barva">Colour of the lettering.</param>
    Public Sub New(ByVal text As String, ByVal poloha As Point3D, ByVal vyska As Double, ByVal barva As Color)
        Dim tb As New TextBlock
        tb.Text = text
        tb.Foreground = New SolidColorBrush(barva)
        tb.FontFamily = New FontFamily("Arial")
        ' The rectangle's width follows the aspect ratio of the text set at its usual size.
        tb.Measure(New Size(Double.PositiveInfinity, Double.PositiveInfinity))
        ' Text outside the visual tree is rendered (and shown by the VisualBrush) only after Arrange.
        tb.Arrange(New Rect(tb.DesiredSize))
        Dim sirka As Double = vyska * tb.DesiredSize.Width / Math.Max(tb.DesiredSize.Height, 1)
        Dim mesh As New MeshGeometry3D
        mesh.Positions = New Point3DCollection From {poloha, New Point3D(poloha.X + sirka, poloha.Y, poloha.Z), _
                                                     New Point3D(poloha.X + sirka, poloha.Y + vyska, poloha.Z), New Point3D(poloha.X, poloha.Y + vyska, poloha.Z)}
        mesh.TextureCoordinates = New PointCollection From {New Point(0, 1), New Point(1, 1), New Point(1, 0), New Point(0, 0)}
        mesh.TriangleIndices = New Int32Collection From {0, 1, 2, 0, 2, 3}
        Dim material As New DiffuseMaterial(New VisualBrush(tb))
        Dim model As New GeometryModel3D(mesh, material)
        model.BackMaterial = material
        Content = model
    End Sub
End Class
