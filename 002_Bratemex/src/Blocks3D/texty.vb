Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

''' <summary>
''' Popisek v 3D scene: text na obdelniku v rovine xy s levym dolnim rohem v poloze. Hit test jej
''' preskakuje (CommonFunctions.MyHitTestFilter).
''' </summary>
Public Class texty
    Inherits ModelVisual3D

    ''' <param name="text">Zobrazeny text.</param>
    ''' <param name="poloha">Levy dolni roh popisku [m].</param>
    ''' <param name="vyska">Vyska pisma [m].</param>
    ''' <param name="barva">Barva pisma.</param>
    Public Sub New(ByVal text As String, ByVal poloha As Point3D, ByVal vyska As Double, ByVal barva As Color)
        Dim tb As New TextBlock
        tb.Text = text
        tb.Foreground = New SolidColorBrush(barva)
        tb.FontFamily = New FontFamily("Arial")
        ' Sirka obdelniku podle pomeru stran textu vysazeneho v bezne velikosti.
        tb.Measure(New Size(Double.PositiveInfinity, Double.PositiveInfinity))
        ' Text mimo vizualni strom se vykresli (a VisualBrush jej ukaze) az po Arrange.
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
