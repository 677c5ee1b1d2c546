' Shows the mesh model (MeshBlock1) in a WPF 3D viewport with lights and axes. The mouse orbits
' and pans the camera, and lblInfo reports what lies under the cursor for the current view mode.
' ReNew prepares the window: CreateVieport1Models fills Viewport1, then ViewMode,
' SetInitialTransform, SetCamera and MouseModeOrViewModeChanged bring the view, transform, camera
' and tools into line. On each mouse move, OnViewportMouseMove turns the drag into
' MoveHorizontal/MoveVertical or RotateHorizontal/RotateVertical, which change Camera1 and
' CameraCentreOfRotation together. It then hit-tests the viewport. The model and the axes share
' one Transform3DGroup, and the period is read from and written to MeshBlock1.
Imports System.ComponentModel
Imports System.Windows
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Media.Media3D
Imports Petzold.Media3D
Imports Bratemex.Blocks3D

Partial Public Class OutputWindow
    Inherits System.Windows.Window

#Region "Variables, Definitions"

    Private _previousPosition3D As New Vector3D(0, 0, 1)
    Friend zalohaBlokuProReset As New Collection

    ''' <summary>
    ''' Drag state read by OnViewportMouseMove: while mDown is true, each move applies only the
    ''' distance from mouseLastPosition, which that step then moves on to the current point.
    ''' </summary>
    Dim mDown As Boolean
    Dim mouseLastPosition As Point

    ''' Lighting and texture mapping
    Dim AmbientLight1 As New AmbientLight(Colors.LightGray)
    ''' <summary>
    ''' Shines from the (+,+,+) side, the side SetCamera places the camera on, so the faces seen at
    ''' the start are lit.
    ''' </summary>
    Dim DirectionalLight1 As New DirectionalLight(Colors.White, New Vector3D(-1, -1, -1))
    Dim _mapping As New TextureMapping()
    ''' <summary>
    ''' Shared by the axes and MeshBlock1 (CreateVieport1Models), so a rotation added to it turns
    ''' both, and SetInitialTransform clears all of them at once.
    ''' </summary>
    Dim myTransform3DGroup As New Transform3DGroup
    Dim myScaleTransform3D As New ScaleTransform3D
    Public MeshBlock1 As New MeshBlock3D
    Dim PointHit As Point3D
    Public VisualHit As Visual3D
    ''' <summary>
    ''' Collects the ray hits of one hit test; it is cleared before each test so that only hits
    ''' under the current mouse point are read.
    ''' </summary>
    Private hitResultsList As New List(Of RayMeshGeometry3DHitTestResult)

    Dim light1 As New ModelVisual3D
    Dim light2 As New ModelVisual3D
    Public help As New frmHelp
    Public lblInfodblAnimation As New DoubleAnimation
    Private resources1 As New ComponentResourceManager(GetType(OutputWindow))
    Private WithEvents timerCaptureKeyDown As New System.Windows.Forms.Timer
    Private Block3DHit As Block3D
    Private Boundary3DHit As Boundary3D
    Dim index_SelectedVisual As Short = 0
    Dim _SelectedAxes As New WireLine
    ''' <summary>
    ''' The info box placed on Viewport1Canvas; it is taken off the canvas as soon as a camera drag
    ''' starts.
    ''' </summary>
    Dim TextBlocUIElement As UIElement
    Dim _ViewMode As enViewMode

    Public lblInfoStoryboard As Storyboard
    Private _PocetZaloh As Short = 0
    Private _AktualniZaloha As Short = 0

#End Region 'Variables, Definitions

    Public Sub OnViewportMouseMove(sender As Object, e As System.Windows.Input.MouseEventArgs)
        ' Halts the Canvas.Left animation that the constructor set up on lblInfo.
        lblInfoStoryboard.Stop(lblInfo)
        ' Metres become whole millimetres. PointHit is updated further down, so this line shows
        ' the point found by the previous move; a value of 0.1234 shows as 123 mm.
        lblPosition.Content = My.Resources.str_Pozice_kurzoru & "  x = " & MyMath.RoundTXT(PointHit.X * 1000, 0) & " mm  y = " & MyMath.RoundTXT(PointHit.Y * 1000, 0) & " mm  z = " & MyMath.RoundTXT(PointHit.Z * 1000, 0) & " mm"
        Dim mousePosition As Point = Mouse.GetPosition(sender)
        Dim coef As Double
        Dim delta As Vector
        If mDown Then
            delta = mousePosition - mouseLastPosition
            If MouseMode = enMouseMode.MoveCamera Then
                Viewport1Canvas.Children.Remove(TextBlocUIElement)
                thBod.Visibility = System.Windows.Visibility.Collapsed
                ' Pan speed is 0.0005 m per pixel sideways and three times that upward: a 100 px
                ' drag to the right moves the camera 0.05 m left, so the model seems to follow the
                ' mouse.
                coef = 0.0005
                MoveVertical(-delta.Y * coef * 3)
                MoveHorizontal(-delta.X * coef)
            End If
            If MouseMode = enMouseMode.RotateCamera Then
                Viewport1Canvas.Children.Remove(TextBlocUIElement)
                thBod.Visibility = System.Windows.Visibility.Collapsed
                ' Orbit speed is 0.01 rad per pixel sideways and 0.02 rad up and down: a 100 px
                ' horizontal drag turns the view by 1 rad (about 57°).
                coef = 0.01
                RotateHorizontal(delta.X * coef)
                RotateVertical(delta.Y * coef * 2)
            End If
            mouseLastPosition = mousePosition
        End If

        hitResultsList.Clear()
        ' The hit test runs on every move, dragging or not, so that the info label follows the
        ' cursor.
        VisualTreeHelper.HitTest(Viewport1, New HitTestFilterCallback(AddressOf CommonFunctions.MyHitTestFilter), New HitTestResultCallback(AddressOf MyHitTestResult), New PointHitTestParameters(mousePosition))

        If hitResultsList.Count > 0 Then
            ' The first ray hit is used; its mesh, vertex indices and weights feed the result maps
            ' below.
            Dim rayHit As RayMeshGeometry3DHitTestResult = hitResultsList.First()
            PointHit = rayHit.PointHit
            VisualHit = hitResultsList(0).VisualHit
            ' Wire lines and axes carry no information, so the method returns before lblInfo is
            ' touched and the previous text stays.
            If VisualHit.GetType() Is GetType(WireLine) Then Exit Sub
            Dim parents As List(Of Visual3D) = Blocks3D.CommonFunctions.ListOfParents(VisualHit)
            ' Each enclosing object of the hit visual is looked up by type. A result is Nothing
            ' when the visual has no such parent, and the Try blocks below then leave info empty.
            FaceOfBlockHit = CType(Blocks3D.CommonFunctions.ParentOfType(VisualHit, GetType(FaceOfBlock)), FaceOfBlock)
            Dim info As String = ""
            Block3DHit = CType(Blocks3D.CommonFunctions.ParentOfType(VisualHit, GetType(Block3D)), Block3D)
            Boundary3DHit = CType(Blocks3D.CommonFunctions.ParentOfType(VisualHit, GetType(Boundary3D)), Boundary3D)
            If VisualHit.GetType() Is GetType(WireLine) Then Exit Sub
            If VisualHit.GetType() Is GetType(Axes) Then Exit Sub

            With MeshBlock1
                ' In the add modes the label gives the hit point, so the user sees where the new
                ' block or boundary will go.
                If MouseMode = enMouseMode.addBlock Or MouseMode = enMouseMode.addBoundary Then
                    info = My.Resources.str_Pozice_kurzoru1 & " (mm):  x = " & MyMath.RoundTXT(PointHit.X * 1000, 0) & " mm  y = " & MyMath.RoundTXT(PointHit.Y * 1000, 0) & " mm  z = " & MyMath.RoundTXT(PointHit.Z * 1000, 0) & " mm"
                ElseIf ViewMode = enViewMode.konstrukce Then
                    ' If the hit is not inside a Block3D, Block3DHit is Nothing. The exception is
                    ' swallowed and the label is cleared, because info stays empty.
                    Try
                        ' Gives the material and the block's extent in mm to one place: Min.X =
                        ' 0.05 and Max.X = 0.35 show as "x: 50 - 350 mm".
                        info = Block3DHit.Matter.Name & "   x: " & MyMath.RoundTXT(Block3DHit.Min.X * 1000, 1) & " - " & MyMath.RoundTXT(Block3DHit.Max.X * 1000, 1) & " mm   y: " & MyMath.RoundTXT(Block3DHit.Min.Y * 1000, 1) & " - " & MyMath.RoundTXT(Block3DHit.Max.Y * 1000, 1) & " mm   z: " & MyMath.RoundTXT(Block3DHit.Min.Z * 1000, 1) & " - " & MyMath.RoundTXT(Block3DHit.Max.Z * 1000, 1) & " mm"
                    Catch ex As Exception
                    End Try
                ElseIf ViewMode = enViewMode.boundary Then
                    Try
                        ' collOfBoundary3D is a 1-based Collection. The loop stops at the hit
                        ' boundary, so i is the face number shown in the label.
                        Dim count As Integer = MeshBlock1.collOfBoundary3D.Count
                        Dim i As Integer
                        For i = 1 To count
                            If Boundary3DHit Is MeshBlock1.collOfBoundary3D(i) Then
                                Exit For
                            End If
                        Next
                        ' Rs is 1/hs and Rh is the vapour pressure over P_sat(T) in percent, to
                        ' one place. With hs = 25 the label shows Rs = 0.04 m2K/W. With p = 1000
                        ' and P_sat = 2000 it shows Rh = 50 %. If no Boundary3D was hit, the label
                        ' is cleared.
                        info = My.Resources.str_Plocha & i & ". " & My.Resources.str_Okrajova_podminka & Boundary3DHit.BoundaryCondition.ID & ", " & Blocks3D.CommonFunctions.ObdobiToString(obdobi) & ": θ = " & Boundary3DHit.BoundaryCondition.OkrajovaPodminka(obdobi).T & " °C, Rs = " & 1 / Boundary3DHit.BoundaryCondition.OkrajovaPodminka(obdobi).hs & " m2K/W, Rh = " & Math.Round(Boundary3DHit.BoundaryCondition.OkrajovaPodminka(obdobi).p / MyMath.P_sat(Boundary3DHit.BoundaryCondition.OkrajovaPodminka(obdobi).T) * 100, 1) & " %"
                    Catch ex As Exception
                    End Try
                Else
                    ' The three vertices of the hit triangle. VertexWeight1..3 are the barycentric
                    ' weights of PointHit in that triangle, so they sum to 1 and blend the node
                    ' values below.
                    Dim p1 As Point3D = rayHit.MeshHit.Positions(rayHit.VertexIndex1)
                    Dim p2 As Point3D = rayHit.MeshHit.Positions(rayHit.VertexIndex2)
                    Dim p3 As Point3D = rayHit.MeshHit.Positions(rayHit.VertexIndex3)
                    Dim i1, j1, k1, i2, j2, k2, i3, j3, k3 As Integer
                    ' Each vertex gets the i, j, k indices of its mesh node, which then index uzly
                    ' for the current period.
                    Blocks3D.CommonFunctions.Findpoints_ijk(p1, i1, j1, k1, Me)
                    Blocks3D.CommonFunctions.Findpoints_ijk(p2, i2, j2, k2, Me)
                    Blocks3D.CommonFunctions.Findpoints_ijk(p3, i3, j3, k3, Me)
                    Try
                        Select Case ViewMode
                            Case enViewMode.heatmap
                                Dim theta As Double = 0
                                Dim weight As Double = rayHit.VertexWeight1
                                ' Linear blend of the three node temperatures: weights 0.5, 0.3,
                                ' 0.2 on 20, 10 and 0 °C give 10 + 3 + 0 = 13 °C.
                                theta += .uzly(obdobi)(i1, j1, k1).temperature * weight
                                weight = rayHit.VertexWeight2
                                theta += .uzly(obdobi)(i2, j2, k2).temperature * weight
                                weight = rayHit.VertexWeight3
                                theta += .uzly(obdobi)(i3, j3, k3).temperature * weight
                                info = Blocks3D.CommonFunctions.ObdobiToString(obdobi) & ": θ = " & MyMath.RoundTXT(theta, 1) & " °C "

                            Case enViewMode.moistmap
                                Dim u As Double = 0
                                Dim weight As Double
                                Dim volume As Double = 0
                                ' The node's volume is one eighth of each mesh cell it touches.
                                ' dX(n) spans nodes n and n+1, so a node adds the cells below it
                                ' only when above iMin and the cells above only when below iMax,
                                ' and likewise in y and z. An inner node in 0.1 m cells gets 8 ×
                                ' 0.001 / 8 = 0.001 m3. A corner node gets only 0.001 / 8.
                                If i1 > .iMin(obdobi) And j1 > .jMin(obdobi) And k1 > .kMin(obdobi) Then volume += .dX(obdobi)(i1 - 1) * .dY(obdobi)(j1 - 1) * .dZ(obdobi)(k1 - 1)
                                If i1 > .iMin(obdobi) And j1 > .jMin(obdobi) And k1 < .kMax(obdobi) Then volume += .dX(obdobi)(i1 - 1) * .dY(obdobi)(j1 - 1) * .dZ(obdobi)(k1)
                                If i1 > .iMin(obdobi) And j1 < .jMax(obdobi) And k1 > .kMin(obdobi) Then volume += .dX(obdobi)(i1 - 1) * .dY(obdobi)(j1) * .dZ(obdobi)(k1 - 1)
                                If i1 > .iMin(obdobi) And j1 < .jMax(obdobi) And k1 < .kMax(obdobi) Then volume += .dX(obdobi)(i1 - 1) * .dY(obdobi)(j1) * .dZ(obdobi)(k1)
                                If i1 < .iMax(obdobi) And j1 > .jMin(obdobi) And k1 > .kMin(obdobi) Then volume += .dX(obdobi)(i1) * .dY(obdobi)(j1 - 1) * .dZ(obdobi)(k1 - 1)
                                If i1 < .iMax(obdobi) And j1 > .jMin(obdobi) And k1 < .kMax(obdobi) Then volume += .dX(obdobi)(i1) * .dY(obdobi)(j1 - 1) * .dZ(obdobi)(k1)
                                If i1 < .iMax(obdobi) And j1 < .jMax(obdobi) And k1 > .kMin(obdobi) Then volume += .dX(obdobi)(i1) * .dY(obdobi)(j1) * .dZ(obdobi)(k1 - 1)
                                If i1 < .iMax(obdobi) And j1 < .jMax(obdobi) And k1 < .kMax(obdobi) Then volume += .dX(obdobi)(i1) * .dY(obdobi)(j1) * .dZ(obdobi)(k1)
                                volume /= 8
                                weight = rayHit.VertexWeight1
                                ' The node's moisture divided by its volume gives the kg/m3 shown,
                                ' weighted like the temperature.
                                u += .uzly(obdobi)(i1, j1, k1).moist / volume * weight

                                volume = 0
                                ' Same volume sum for the second vertex.
                                If i2 > .iMin(obdobi) And j2 > .jMin(obdobi) And k2 > .kMin(obdobi) Then volume += .dX(obdobi)(i2 - 1) * .dY(obdobi)(j2 - 1) * .dZ(obdobi)(k2 - 1)
                                If i2 > .iMin(obdobi) And j2 > .jMin(obdobi) And k2 < .kMax(obdobi) Then volume += .dX(obdobi)(i2 - 1) * .dY(obdobi)(j2 - 1) * .dZ(obdobi)(k2)
                                If i2 > .iMin(obdobi) And j2 < .jMax(obdobi) And k2 > .kMin(obdobi) Then volume += .dX(obdobi)(i2 - 1) * .dY(obdobi)(j2) * .dZ(obdobi)(k2 - 1)
                                If i2 > .iMin(obdobi) And j2 < .jMax(obdobi) And k2 < .kMax(obdobi) Then volume += .dX(obdobi)(i2 - 1) * .dY(obdobi)(j2) * .dZ(obdobi)(k2)
                                If i2 < .iMax(obdobi) And j2 > .jMin(obdobi) And k2 > .kMin(obdobi) Then volume += .dX(obdobi)(i2) * .dY(obdobi)(j2 - 1) * .dZ(obdobi)(k2 - 1)
                                If i2 < .iMax(obdobi) And j2 > .jMin(obdobi) And k2 < .kMax(obdobi) Then volume += .dX(obdobi)(i2) * .dY(obdobi)(j2 - 1) * .dZ(obdobi)(k2)
                                If i2 < .iMax(obdobi) And j2 < .jMax(obdobi) And k2 > .kMin(obdobi) Then volume += .dX(obdobi)(i2) * .dY(obdobi)(j2) * .dZ(obdobi)(k2 - 1)
                                If i2 < .iMax(obdobi) And j2 < .jMax(obdobi) And k2 < .kMax(obdobi) Then volume += .dX(obdobi)(i2) * .dY(obdobi)(j2) * .dZ(obdobi)(k2)
                                volume /= 8
                                weight = rayHit.VertexWeight2
                                u += .uzly(obdobi)(i2, j2, k2).moist / volume * weight

                                volume = 0
                                ' Same volume sum for the third vertex.
                                If i3 > .iMin(obdobi) And j3 > .jMin(obdobi) And k3 > .kMin(obdobi) Then volume += .dX(obdobi)(i3 - 1) * .dY(obdobi)(j3 - 1) * .dZ(obdobi)(k3 - 1)
                                If i3 > .iMin(obdobi) And j3 > .jMin(obdobi) And k3 < .kMax(obdobi) Then volume += .dX(obdobi)(i3 - 1) * .dY(obdobi)(j3 - 1) * .dZ(obdobi)(k3)
                                If i3 > .iMin(obdobi) And j3 < .jMax(obdobi) And k3 > .kMin(obdobi) Then volume += .dX(obdobi)(i3 - 1) * .dY(obdobi)(j3) * .dZ(obdobi)(k3 - 1)
                                If i3 > .iMin(obdobi) And j3 < .jMax(obdobi) And k3 < .kMax(obdobi) Then volume += .dX(obdobi)(i3 - 1) * .dY(obdobi)(j3) * .dZ(obdobi)(k3)
                                If i3 < .iMax(obdobi) And j3 > .jMin(obdobi) And k3 > .kMin(obdobi) Then volume += .dX(obdobi)(i3) * .dY(obdobi)(j3 - 1) * .dZ(obdobi)(k3 - 1)
                                If i3 < .iMax(obdobi) And j3 > .jMin(obdobi) And k3 < .kMax(obdobi) Then volume += .dX(obdobi)(i3) * .dY(obdobi)(j3 - 1) * .dZ(obdobi)(k3)
                                If i3 < .iMax(obdobi) And j3 < .jMax(obdobi) And k3 > .kMin(obdobi) Then volume += .dX(obdobi)(i3) * .dY(obdobi)(j3) * .dZ(obdobi)(k3 - 1)
                                If i3 < .iMax(obdobi) And j3 < .jMax(obdobi) And k3 < .kMax(obdobi) Then volume += .dX(obdobi)(i3) * .dY(obdobi)(j3) * .dZ(obdobi)(k3)
                                volume /= 8
                                weight = rayHit.VertexWeight3
                                u += .uzly(obdobi)(i3, j3, k3).moist / volume * weight
                                info = Blocks3D.CommonFunctions.ObdobiToString(obdobi) & ": u = " & MyMath.RoundTXT(u, 2) & " kg/m3 "

                            Case enViewMode.RhMap
                                Dim pressure As Double = 0
                                Dim temperature As Double = 0
                                Dim rh As Double = 0
                                Dim weight As Double = rayHit.VertexWeight1
                                pressure = .uzly(obdobi)(i1, j1, k1).pressure
                                temperature = .uzly(obdobi)(i1, j1, k1).temperature
                                ' Rh is worked out at each node before blending: p = 1000 with
                                ' P_sat = 2000 gives 50 %, and with weight 0.4 it adds 20 %.
                                rh += pressure / MyMath.P_sat(temperature) * 100 * weight
                                weight = rayHit.VertexWeight2
                                pressure = .uzly(obdobi)(i2, j2, k2).pressure
                                temperature = .uzly(obdobi)(i2, j2, k2).temperature
                                rh += pressure / MyMath.P_sat(temperature) * 100 * weight
                                weight = rayHit.VertexWeight3
                                pressure = .uzly(obdobi)(i3, j3, k3).pressure
                                temperature = .uzly(obdobi)(i3, j3, k3).temperature
                                rh += pressure / MyMath.P_sat(temperature) * 100 * weight
                                info = Blocks3D.CommonFunctions.ObdobiToString(obdobi) & ": Rh = " & MyMath.RoundTXT(rh, 1) & " % "
                        End Select
                    Catch ex As Exception
                    End Try
                End If

                ' Also runs with an empty info, which clears the label when nothing fitting was
                ' hit.
                lblInfo.Content = info
                If MouseMode = enMouseMode.PushPull Then
                    Dim normal As Vector3D = FaceOfBlockHit.Normal
                End If
            End With
        End If
    End Sub

#Region "Rotace modelu"

    ''' <summary>
    ''' Appends a rotation of _rotation degrees (the WPF quaternion takes degrees) about _axis to
    ''' the model's transform group. Rotations accumulate until SetInitialTransform clears the
    ''' group. If the model's transform is not a Transform3DGroup, nothing is added.
    ''' </summary>
    Public Sub Rotuj_okolo_osy(_model As ModelVisual3D, _axis As Vector3D, _rotation As Double)
        Try
            Dim _3DGroup As Transform3DGroup = TryCast(_model.Transform, Transform3DGroup)
            Dim myQuaternion As New Quaternion(_axis, _rotation)
            Dim rotation As New QuaternionRotation3D(myQuaternion)
            Dim rotationTransform As New RotateTransform3D(rotation)
            _3DGroup.Children.Add(rotationTransform)
        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' WPF allows one Application per AppDomain. One is made only when none exists, so the
    ''' application's resource dictionary is there for lookups when the window is opened from a
    ''' Windows Forms host.
    ''' </summary>
    Public Shared Sub EnsureApplicationResources()
        If System.Windows.Application.Current Is Nothing Then
            ' create the Application object
            Dim app As New System.Windows.Application()

            ' merge in your application resources
            app.Resources.MergedDictionaries.Add(
                TryCast(System.Windows.Application.LoadComponent(
                    New Uri(
                        "/KI-Real;component/application.xaml",
                        UriKind.Relative)),
                    ResourceDictionary))
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Constructor for use under a Windows Forms parent. It keeps the parent and the input form,
    ''' which MouseModeOrViewModeChanged queries.
    ''' </summary>
    Public Sub New(_MdiParent As System.Windows.Forms.Form, _myfrmInput As frmInput)
        InitializeComponent()
        MDIParent = _MdiParent
        myfrmInput = _myfrmInput
        MeshBlock1.Children.Clear()
        ' MeshBlock1 starts with exactly two empty groups.
        MeshBlock1.Children.Add(New Block3DGroup())
        MeshBlock1.Children.Add(New Block3DGroup())
        ' Gives the canvas the viewport's margin, so canvas coordinates match the viewport
        ' coordinates that CreateTextBlock gets.
        Viewport1Canvas.Margin = Viewport1.Margin
        ' Places the help window at the top right of the whole virtual screen.
        help.Location = New System.Drawing.Point(System.Windows.Forms.SystemInformation.VirtualScreen.Width - help.Size.Width, 0)
        lblInfoStoryboard = New Storyboard()
        lblInfoStoryboard.Children.Add(lblInfodblAnimation)
        ' The animation targets lblInfo's Canvas.Left by name; OnViewportMouseMove stops it
        ' through lblInfo.
        Storyboard.SetTargetName(lblInfodblAnimation, lblInfo.Name)
        Storyboard.SetTargetProperty(lblInfodblAnimation, New PropertyPath(System.Windows.Controls.Canvas.LeftProperty))
    End Sub

    Public Sub SetCamera()
        ' Puts the camera on the (+,+,+) diagonal. The centre is set before LookDirection is
        ' worked out from it, so the camera starts aimed at the model centre with y up and a 25°
        ' field of view.
        Camera1.Position = New Point3D(CameraDistance, CameraDistance, CameraDistance)
        CameraCentreOfRotation = MeshBlock1.Stred
        Camera1.LookDirection = CameraCentreOfRotation - Camera1.Position
        Viewport1.Camera = Camera1
        Camera1.UpDirection = New Vector3D(0, 1, 0)
        Camera1.FieldOfView = 25
    End Sub

    Public Sub SetInitialTransform()
        ' Removes every rotation added by Rotuj_okolo_osy from the model and the axes.
        myTransform3DGroup.Children.Clear()
    End Sub

    Public Property ViewMode As enViewMode
        Get
            Return _ViewMode
        End Get
        Set(value As enViewMode)
            ' Both sets of radio buttons are checked so the two controls show the same mode.
            Try
                Select Case value
                    Case enViewMode.konstrukce
                        rbShowKce.IsChecked = True
                        rbShowKce1.IsChecked = True
                    Case enViewMode.heatmap
                        rbShowHeatMap.IsChecked = True
                        rbShowHeatMap1.IsChecked = True
                    Case enViewMode.boundary
                        rbShowBoundary.IsChecked = True
                        rbShowBoundary1.IsChecked = True
                    Case enViewMode.moistmap
                        rbShowMoistMap.IsChecked = True
                        rbShowMoistMap1.IsChecked = True
                    Case enViewMode.RhMap
                        rbShowRhMap.IsChecked = True
                        rbShowRhMap1.IsChecked = True
                End Select
                ' The mode is passed to the mesh for the current period on every set. The
                ' selection is cleared and the tools refreshed only when the mode changes.
                MeshBlock1.ViewMode(obdobi) = value
                If Not _ViewMode = value Then
                    _ViewMode = value
                    selectedVisual = Nothing
                    MouseModeOrViewModeChanged()
                Else
                    _ViewMode = value
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The period whose results the maps show: MeshBlock1's one, which BackupAndRefresh sets to the
    ''' design period and a calculation to the period it works on. Setting it writes its name into
    ''' txtObdobi and redraws the model for that period in the current view mode.
    ''' </summary>
    Public Property obdobi As enObdobi
        Get
            Return MeshBlock1.obdobi
        End Get
        Set(value As enObdobi)
            ' The period is held on MeshBlock1 only; this property has no field of its own.
            MeshBlock1.obdobi = value
            txtObdobi.Text = Blocks3D.CommonFunctions.ObdobiToString(value)
            MeshBlock1.ViewMode(value) = ViewMode
        End Set
    End Property

    Private _MouseMode As enMouseMode = enMouseMode.RotateCamera
    ''' <summary>
    ''' What a click or drag in the viewport does. A change updates the help line, the cursor and
    ''' the tools through MouseModeOrViewModeChanged.
    ''' </summary>
    Public Property MouseMode As enMouseMode
        Get
            Return _MouseMode
        End Get
        Set(value As enMouseMode)
            ' Setting the same mode again does nothing, so the help line and tools are not
            ' rebuilt.
            If _MouseMode <> value Then
                _MouseMode = value
                MouseModeOrViewModeChanged()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The object picked by the mouse for editing (face, block, group, boundary). The one picked
    ''' before loses its highlight and the new one gets it.
    ''' </summary>
    Public Property selectedVisual As Object
        Get
            Return _selectedVisual
        End Get
        Set(value As Object)
            ' Set late-bound through Object, so any value given must have a settable selected
            ' member. Nothing clears the highlight without setting a new one.
            If _selectedVisual IsNot Nothing Then _selectedVisual.selected = False
            _selectedVisual = value
            If _selectedVisual IsNot Nothing Then _selectedVisual.selected = True
        End Set
    End Property

    ''' <summary>The wire line picked as the axis that the selected part turns about.</summary>
    Public Property SelectedAxes As WireLine
        Get
            Return _SelectedAxes
        End Get
        Set(value As WireLine)
            _SelectedAxes = value
        End Set
    End Property

    Private FaceOfBlockHit As FaceOfBlock
    Public MDIParent As System.Windows.Forms.Form
    Public myfrmInput As frmInput
    ''' <summary>The point the camera looks at and orbits about.</summary>
    Public CameraCentreOfRotation As Point3D
    ''' <summary>
    ''' Opacity of every material colour: opaque, inner blocks are shown with the temporary eraser.
    ''' </summary>
    Public Shared alpha As Byte = 255

    ''' <summary>
    ''' Camera distance along each axis from the origin (SetCamera) and the least distance kept
    ''' from the model centre after an edit: twice the model's diagonal, at least 0.1 m.
    ''' </summary>
    Public ReadOnly Property CameraDistance As Double
        Get
            ' Twice the model's diagonal, at least 0.1: a model from (0,0,0) to (1,2,2) has
            ' diagonal 3, so 6 m; one with a 0.02 m diagonal gets 0.1 m.
            Return Math.Max(0.1, 2 * (MeshBlock1.Max - MeshBlock1.Min).Length)
        End Get
    End Property

    ''' <summary>
    ''' Prepares the window to be shown for its task: the model goes into the viewport anew, the
    ''' view mode is set and the camera goes back to its starting place.
    ''' </summary>
    Public Sub ReNew(ByVal _viewMode As enViewMode)
        ' The order counts: the model must be in the viewport before the view mode is passed to
        ' it. The camera is set last, from the model's extent.
        CreateVieport1Models()
        ViewMode = _viewMode
        SetInitialTransform()
        SetCamera()
        MouseModeOrViewModeChanged()
    End Sub

    ''' <summary>
    ''' Brings the window in line with the mouse mode, the view mode and the task: the help line
    ''' and cursor of the mouse mode, the editing tools (only a free 3D construction is edited
    ''' here, and not while it is calculated) and the period stepper of the result maps.
    ''' </summary>
    Public Sub MouseModeOrViewModeChanged()
        ' A new mode starts the cycling selection from the hit face again.
        index_SelectedVisual = 0
        ' Each mouse mode has its own help text and cursor; any other mode only shows what is
        ' under the mouse.
        Select Case MouseMode
            Case enMouseMode.SelectVisual
                lblHelp.Content = My.Resources.OutputWindow.str_Mys_Vyber_objektu_pro_editaci
                Viewport1.Cursor = Input.Cursors.Hand
            Case enMouseMode.RotateCamera
                lblHelp.Content = My.Resources.OutputWindow.str_Mys_otaceni_kamery_kolem_stredu
                Viewport1.Cursor = Input.Cursors.ScrollAll
            Case enMouseMode.MoveCamera
                lblHelp.Content = My.Resources.OutputWindow.str_Mys_pohyb_kamery_pohyb_kamery_rovine
                Viewport1.Cursor = Input.Cursors.SizeAll
            Case enMouseMode.delete
                lblHelp.Content = My.Resources.OutputWindow.str_Guma_CTRL_Delete
                Viewport1.Cursor = Input.Cursors.Cross
            Case enMouseMode.temporaryDelete
                lblHelp.Content = My.Resources.OutputWindow.str_Docasna_guma_Delete
                Viewport1.Cursor = Input.Cursors.Cross
            Case enMouseMode.SelectAxes, enMouseMode.RotateGroup
                lblHelp.Content = My.Resources.OutputWindow.str_Otoc_vybranou_cast_konstrukce
                Viewport1.Cursor = Input.Cursors.Hand
            Case enMouseMode.addBlock
                lblHelp.Content = My.Resources.OutputWindow.str_Pridej_novy_blok_na_vybranou_plochu
                Viewport1.Cursor = Input.Cursors.Cross
            Case enMouseMode.addBoundary
                lblHelp.Content = My.Resources.OutputWindow.str_Pridej_okrajovou_podminku_na
                Viewport1.Cursor = Input.Cursors.Cross
            Case Else
                lblHelp.Content = My.Resources.OutputWindow.str_Mys_informace_zobrazi_co_je_pod_mysi
                Viewport1.Cursor = Input.Cursors.Arrow
        End Select

        ' The other construction types are built from the layer table of the input form.
        Dim lzeEditovat As Boolean = MeshBlock1.typKce = enTypKonstrukce.free_3D AndAlso Not myfrmInput.IsCalculating
        gbEditace.IsEnabled = lzeEditovat
        cmnuAddBlock.IsEnabled = lzeEditovat
        cmnuAddBoundary.IsEnabled = lzeEditovat
        cmnuEditBlock.IsEnabled = lzeEditovat
        cmnuEditBoundary.IsEnabled = lzeEditovat
        cmnuRotateBlock.IsEnabled = lzeEditovat
        btnDeleteByMouse.IsEnabled = lzeEditovat
        btnDeleteByMouse1.IsEnabled = lzeEditovat

        ' Only the result maps differ from period to period.
        If ViewMode = enViewMode.heatmap Or ViewMode = enViewMode.moistmap Or ViewMode = enViewMode.RhMap Then
            stpObdobi.Visibility = Visibility.Visible
        Else
            stpObdobi.Visibility = Visibility.Collapsed
        End If
        txtObdobi.Text = Blocks3D.CommonFunctions.ObdobiToString(obdobi)
    End Sub

    Dim osy As New ModelVisual3D

    ''' <summary>
    ''' Puts the lights, the axes and the model into the viewport anew. The light of the XAML
    ''' (dirLightMain) stays; the model and the axes get the transform group that
    ''' SetInitialTransform and Rotuj_okolo_osy use.
    ''' </summary>
    Public Sub CreateVieport1Models()
        ' Everything is removed first, so repeated calls do not add the same visuals twice. osy
        ' must go before it is replaced with a new object below, or the old axes would stay.
        Viewport1.Children.Remove(light1)
        Viewport1.Children.Remove(light2)
        Viewport1.Children.Remove(osy)
        Viewport1.Children.Remove(MeshBlock1)
        light1.Content = AmbientLight1
        light2.Content = DirectionalLight1
        ' Axes x, y, z from the origin, half the model's diagonal long, named at their ends.
        Dim delka As Double = CameraDistance / 4
        osy = New ModelVisual3D
        osy.Children.Add(New Axes(delka) With {.Color = Colors.DimGray, .Thickness = 2})
        ' Each label sits at the end of its axis, at one tenth of the axis length.
        osy.Children.Add(New texty("x", New Point3D(delka, 0, 0), delka / 10, Colors.DimGray))
        osy.Children.Add(New texty("y", New Point3D(0, delka, 0), delka / 10, Colors.DimGray))
        osy.Children.Add(New texty("z", New Point3D(0, 0, delka), delka / 10, Colors.DimGray))
        osy.Transform = myTransform3DGroup
        MeshBlock1.Transform = myTransform3DGroup
        Viewport1.Children.Add(light1)
        Viewport1.Children.Add(light2)
        Viewport1.Children.Add(osy)
        Viewport1.Children.Add(MeshBlock1)
    End Sub

    ''' <summary>
    ''' Makes the info box shown beside the cursor on Viewport1Canvas (whose coordinates are those
    ''' of the viewport). Near the right or bottom edge it is moved back inside the viewport.
    ''' </summary>
    Public Function CreateTextBlock(ByVal _viewport As Controls.Viewport3D, ByVal _position As Point, ByVal _text As String, ByVal _background As Color) As UIElement
        Dim textBlock As New Controls.TextBlock
        textBlock.Text = _text
        textBlock.Background = New SolidColorBrush(_background)
        textBlock.Foreground = Brushes.Black
        textBlock.Padding = New Thickness(4, 2, 4, 2)
        textBlock.Measure(New Size(Double.PositiveInfinity, Double.PositiveInfinity))
        ' Measure with no limit gives DesiredSize before layout. The box sits 12 px right of and
        ' below the cursor, but not past the edge: in an 800 px viewport a 150 px box at x = 700
        ' goes to min(712, 650) = 650. Max keeps it at 0 when the box is wider than the viewport.
        Controls.Canvas.SetLeft(textBlock, Math.Max(0, Math.Min(_position.X + 12, _viewport.ActualWidth - textBlock.DesiredSize.Width)))
        Controls.Canvas.SetTop(textBlock, Math.Max(0, Math.Min(_position.Y + 12, _viewport.ActualHeight - textBlock.DesiredSize.Height)))
        Return textBlock
    End Function

#Region "Pohyb kamery"

    ''' <summary>Moves the camera and its centre of rotation right (negative: left) by _delta metres.</summary>
    Public Sub MoveHorizontal(ByVal _delta As Double)
        ' Look × up points to the screen's right: look (0,0,-1) and up (0,1,0) give (1,0,0).
        ' Normalising makes _delta a distance in metres.
        Dim doprava As Vector3D = Vector3D.CrossProduct(Camera1.LookDirection, Camera1.UpDirection)
        doprava.Normalize()
        Camera1.Position += doprava * _delta
        ' The centre moves with the camera so later orbits still turn about the point in front of
        ' it.
        CameraCentreOfRotation += doprava * _delta
    End Sub

    ''' <summary>
    ''' Moves the camera and its centre of rotation down (negative: up) by _delta metres, the way the
    ''' screen's y runs (as MoveHorizontal goes with its x): a drag passes minus the mouse's move,
    ''' so the model follows the mouse.
    ''' </summary>
    Public Sub MoveVertical(ByVal _delta As Double)
        Dim doprava As Vector3D = Vector3D.CrossProduct(Camera1.LookDirection, Camera1.UpDirection)
        ' Right × look gives the screen's up: (1,0,0) × (0,0,-1) = (0,1,0).
        Dim nahoru As Vector3D = Vector3D.CrossProduct(doprava, Camera1.LookDirection)
        nahoru.Normalize()
        Camera1.Position -= nahoru * _delta
        CameraCentreOfRotation -= nahoru * _delta
    End Sub

    ''' <summary>Orbits the camera about CameraCentreOfRotation round its up direction; _angle in radians.</summary>
    Public Sub RotateHorizontal(ByVal _angle As Double)
        OrbitCamera(Camera1.UpDirection, _angle)
    End Sub

    ''' <summary>Orbits the camera about CameraCentreOfRotation round the view's horizontal axis; _angle in radians.</summary>
    Public Sub RotateVertical(ByVal _angle As Double)
        OrbitCamera(Vector3D.CrossProduct(Camera1.LookDirection, Camera1.UpDirection), _angle)
    End Sub

    ''' <summary>
    ''' Turns the camera's position, look and up directions together, so that the model seems to
    ''' turn the way the mouse is dragged.
    ''' </summary>
    Private Sub OrbitCamera(ByVal _axis As Vector3D, ByVal _angle As Double)
        ' AxisAngleRotation3D takes degrees, so the radians are converted and negated: 0.1 rad
        ' turns by -5.73°.
        Dim rotation As New RotateTransform3D(New AxisAngleRotation3D(_axis, -_angle * 180 / Math.PI))
        ' Only the offset from the centre is turned, so the distance to CameraCentreOfRotation
        ' stays the same.
        Camera1.Position = CameraCentreOfRotation + rotation.Transform(Camera1.Position - CameraCentreOfRotation)
        Camera1.LookDirection = rotation.Transform(Camera1.LookDirection)
        ' Up is turned with the position and the look direction, so the camera's frame stays at
        ' right angles.
        Camera1.UpDirection = rotation.Transform(Camera1.UpDirection)
    End Sub

#End Region

End Class
