Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports Petzold.Media3D

Namespace Blocks3D
''' <summary>
''' Kvadr materialu v 3D modelu (souradnice v metrech, hrany rovnobezne s osami). Je zakladem
''' Block3DGroup, Boundary3D a MeshBlock3D. Potomky (Children) ma jen to, co se prave zobrazuje:
''' konstrukce (steny a hrany), barevna mapa obdobi, zakladni a aktualni vypocetni sit.
''' </summary>
Public Class Block3D
    Inherits ModelVisual3D

#Region "Geometrie a vlastnosti vrstvy"

    ''' <summary>Rozsahy indexu bloku ve vypocetnich sitich jednotlivych obdobi (index enObdobi).</summary>
    Public iMin(25), iMax(25), jMin(25), jMax(25), kMin(25), kMax(25) As Integer

    Public name As String
    Public typVrstvy As enTypVrstvy
    ''' <summary>Ve kterych smerech lze blok roztahovat (vychozi ve vsech).</summary>
    Public IsDistensible As New bPseudoVector3D(True, True, True)
    ''' <summary>Bodovy cinitel prostupu tepla kotvy [W/K].</summary>
    Public bodovyCinitelProstupuTepla As Double
    ''' <summary>Deklarovana tepelna vodivost lambda0 [W/(mK)].</summary>
    Public lambda0 As Double
    ''' <summary>Pocet kotev na m2.</summary>
    Public pocetKotev_m2 As Integer
    ''' <summary>Pocet potomku po posledni zmene Children.</summary>
    Public ChildrenCount As Integer
    ''' <summary>Rezijni blok, do jehoz site blok patri (nastavuje Set_MeshBlockCollections).</summary>
    Public MyMeshBlock As MeshBlock3D
    ''' <summary>Barva hran a sitoveho modelu.</summary>
    Public WireframeColor As Color = Colors.Black

    Private _Min As Point3D
    Private _Max As Point3D
    Private _Matter As Matter

    Public Property Min As Point3D
        Get
            Return _Min
        End Get
        Set(value As Point3D)
            _Min = value
        End Set
    End Property

    Public Property Max As Point3D
        Get
            Return _Max
        End Get
        Set(value As Point3D)
            _Max = value
        End Set
    End Property

    ''' <summary>
    ''' Material bloku. Barva se do sten promitne pri RefreshVisualModels (setter se vola i z vlakna vypoctu,
    ''' proto nesaha na vizualni objekty).
    ''' </summary>
    Public Property Matter As Matter
        Get
            Return _Matter
        End Get
        Set(value As Matter)
            _Matter = value
        End Set
    End Property

    ''' <summary>Skupina, ve ktere blok lezi.</summary>
    Public ReadOnly Property MyBlock3DGroup As Block3DGroup
        Get
            Return CType(ParentOfType(Me, GetType(Block3DGroup)), Block3DGroup)
        End Get
    End Property

    ''' <summary>
    ''' Otoci blok kolem osy Osa prochazejici bodem Bod o angle stupnu a posune jej o offset.
    ''' Otoceny kvadr je opet rovnobezny s osami (otaci se po 90°), Min a Max se proto seradi.
    ''' </summary>
    Public Sub RotateBlock(Osa As Vector3D, Bod As Point3D, angle As Double, offset As Vector3D)
        Dim m As New Matrix3D
        m.RotateAt(New Quaternion(Osa, angle), Bod)
        m.Translate(offset)
        Dim p1 As Point3D = m.Transform(Min)
        Dim p2 As Point3D = m.Transform(Max)
        ' Zaokrouhleni na mikrometry odstrani zbytky typu 1E-17 z cos(90°), ktere by v siti vytvorily
        ' zbytecne tenke bunky.
        Min = New Point3D(Math.Round(Math.Min(p1.X, p2.X), 6), Math.Round(Math.Min(p1.Y, p2.Y), 6), Math.Round(Math.Min(p1.Z, p2.Z), 6))
        Max = New Point3D(Math.Round(Math.Max(p1.X, p2.X), 6), Math.Round(Math.Max(p1.Y, p2.Y), 6), Math.Round(Math.Max(p1.Z, p2.Z), 6))
    End Sub

    Public Sub Rotate(Osa As Vector3D, Bod As Point3D, angle As Double, offset As Vector3D)
        RotateBlock(Osa, Bod, angle, offset)
    End Sub

#End Region

#Region "Zobrazeni"

    Private _steny As List(Of FaceOfBlock)
    Private _hrany As ModelVisual3D
    Private _zakladniSit As New WireFrame
    Private _aktualniSit As New WireFrame
    Private _mv3dkonstrukce As New ModelVisual3D
    ''' <summary>Barevne mapy, klicem je obdobi a pohled (viz KlicMapy).</summary>
    Private _mapy As New Dictionary(Of String, ModelVisual3D)

    Private _ViewMode As enViewMode
    Private _obdobiZobrazeni As enObdobi
    Private _bShowBasicMesh As Boolean
    Private _bShowActualMesh As Boolean
    Private _Selected As Boolean

    Public Property bShowBasicMesh As Boolean
        Get
            Return _bShowBasicMesh
        End Get
        Set(value As Boolean)
            _bShowBasicMesh = value
            ' Zakladni sit se sestavi i blokum, ktere MeshBlock3D.CreateMV3dColorMaps neprochazi (okrajove podminky).
            If value AndAlso MyMeshBlock IsNot Nothing AndAlso MyMeshBlock.X(enObdobi.BasicMesh) IsNot Nothing Then
                CreateMV3dColorMaps(enObdobi.BasicMesh, enViewMode.sit)
            End If
        End Set
    End Property

    Public Property bShowActualMesh As Boolean
        Get
            Return _bShowActualMesh
        End Get
        Set(value As Boolean)
            _bShowActualMesh = value
        End Set
    End Property

    ''' <summary>Vybrany blok ma hrany zvyraznene.</summary>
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
    ''' Steny bloku v barve materialu s hranami, a zakladni/aktualni sit, jsou-li zapnuty.
    ''' </summary>
    Public ReadOnly Property mv3dkonstrukce As ModelVisual3D
        Get
            Return Sestav(True)
        End Get
    End Property

    ''' <summary>Pohled bloku pro obdobi: nastavi potomky, ktere se maji zobrazit.</summary>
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
                    ' Okrajove podminky lezi na stenach bloku, proto se zde kresli jen hrany a site.
                    Me.Children.Add(Sestav(False))
            End Select
            ChildrenCount = Me.Children.Count
        End Set
    End Property

    ''' <summary>Pohled pro naposledy zobrazene obdobi.</summary>
    Public Overloads Property ViewMode As enViewMode
        Get
            Return _ViewMode
        End Get
        Set(value As enViewMode)
            ViewMode(_obdobiZobrazeni) = value
        End Set
    End Property

    ''' <summary>
    ''' Obnovi modely bloku. Barevne mapy a aktualni sit (vysledky predchoziho vypoctu) se vzdy zahodi;
    ''' konstrukce = znovu sestavit steny a hrany z Min, Max a Matter; sit = zahodit i zakladni sit,
    ''' kterou znovu vytvori CreateMV3dColorMaps(BasicMesh, sit).
    ''' </summary>
    Public Sub RefreshVisualModels(konstrukce As Boolean, sit As Boolean)
        For Each mapa In _mapy.Values
            mapa.Content = Nothing
        Next
        _mapy.Clear()
        _aktualniSit.Points = New Point3DCollection
        If sit Then _zakladniSit.Points = New Point3DCollection
        If konstrukce Then
            VytvorSteny()
            VytvorHrany()
        End If
    End Sub

    ''' <summary>
    ''' Vytvori z uzlu site obdobi model bloku: pro pohled sit dratovy model site (pro BasicMesh
    ''' zakladni sit, jinak aktualni), pro heatmap, moistmap a RhMap barevnou mapu na stenach bloku
    ''' z barev uzlu (mapcolors, pripravi MeshBlock3D.PrepareHeatMapColour).
    ''' </summary>
    Public Sub CreateMV3dColorMaps(obdobi As enObdobi, ViewMode1 As enViewMode)
        Dim mb As MeshBlock3D = MyMeshBlock
        If ViewMode1 = enViewMode.sit Then
            Dim body As New Point3DCollection
            ' Na kazde stene cary site v obou smerech.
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
            Dim sitObdobi As WireFrame = If(obdobi = enObdobi.BasicMesh, _zakladniSit, _aktualniSit)
            sitObdobi.Color = WireframeColor
            sitObdobi.Points = body
            Return
        End If

        Dim mesh As New MeshGeometry3D
        Dim u = mb.uzly(obdobi)
        ' Dve steny kolme na kazdou osu; (a, b) jsou indexy uzlu ve stene.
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
    ''' Prida do mesh stenu z uzlu (a, b), a = aOd..aDo, b = bOd..bDo; texturova souradnice uzlu je
    ''' poloha jeho barvy v texture pohledu.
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

    ''' <summary>Kontejner modelu: steny (jsou-li pozadovany), hrany a zapnute site.</summary>
    Private Function Sestav(steny As Boolean) As ModelVisual3D
        If _steny Is Nothing Then VytvorSteny()
        If _hrany Is Nothing Then VytvorHrany()
        ' Model muze mit jen jednoho rodice, proto se kontejner nejprve odpoji a vyprazdni.
        Dim rodic = TryCast(VisualTreeHelper.GetParent(_mv3dkonstrukce), ModelVisual3D)
        If rodic IsNot Nothing Then rodic.Children.Remove(_mv3dkonstrukce)
        _mv3dkonstrukce.Children.Clear()
        ' Steny jsou primo v kontejneru: mezi stenou a blokem je tak jen jeden ModelVisual3D, ktery
        ' vyber mysi (OutputWindow) preskakuje.
        If steny Then
            For Each stena In _steny
                _mv3dkonstrukce.Children.Add(stena)
            Next
        End If
        _mv3dkonstrukce.Children.Add(_hrany)
        If _bShowBasicMesh Then _mv3dkonstrukce.Children.Add(_zakladniSit)
        If _bShowActualMesh Then _mv3dkonstrukce.Children.Add(_aktualniSit)
        Return _mv3dkonstrukce
    End Function

    ''' <summary>Sest sten kvadru v barve materialu.</summary>
    Private Sub VytvorSteny()
        ' Nove steny nahradi stare i v zobrazenem kontejneru.
        Dim zobrazeno As Boolean = _steny IsNot Nothing AndAlso _mv3dkonstrukce.Children.Contains(_steny(0))
        If _steny IsNot Nothing Then
            For Each stena In _steny
                _mv3dkonstrukce.Children.Remove(stena)
            Next
        End If
        _steny = New List(Of FaceOfBlock)
        Dim barva As Color = Matter.color
        _steny.Add(New FaceOfBlock(Min, New Point3D(Min.X, Max.Y, Max.Z), New Vector3D(-1, 0, 0), barva))
        _steny.Add(New FaceOfBlock(New Point3D(Max.X, Min.Y, Min.Z), Max, New Vector3D(1, 0, 0), barva))
        _steny.Add(New FaceOfBlock(Min, New Point3D(Max.X, Min.Y, Max.Z), New Vector3D(0, -1, 0), barva))
        _steny.Add(New FaceOfBlock(New Point3D(Min.X, Max.Y, Min.Z), Max, New Vector3D(0, 1, 0), barva))
        _steny.Add(New FaceOfBlock(Min, New Point3D(Max.X, Max.Y, Min.Z), New Vector3D(0, 0, -1), barva))
        _steny.Add(New FaceOfBlock(New Point3D(Min.X, Min.Y, Max.Z), Max, New Vector3D(0, 0, 1), barva))
        If zobrazeno Then
            For n = 0 To _steny.Count - 1
                _mv3dkonstrukce.Children.Insert(n, _steny(n))
            Next
        End If
    End Sub

    ''' <summary>Dvanact hran kvadru jako WireLine (lze je vybrat mysi jako osu otaceni).</summary>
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
