' Handles mouse input on a WPF 3D viewport that shows a computational mesh of blocks and boundary
' surfaces. A left-button press hit-tests the viewport. MyHitTestResult collects every mesh hit
' under the cursor, and the closest hit then drives the mode held in MouseMode: picking a rotation
' axis, cycling through the nested objects under the cursor, temporarily removing a block,
' deleting a block or boundary, or by default showing a text block with a value interpolated at
' the clicked point for the current ViewMode and obdobi. Edits go through BackupAndRefresh, which
' rebuilds the models and writes a numbered XML backup. Rotate relies on SelectedAxes chosen by an
' earlier click in axis mode. The text block added on mouse down is removed on mouse up, and both
' mouse up and mouse leave release the capture taken on mouse down.
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls.Primitives
Imports System.Windows.Input
Imports Bratemex.Services

Imports Bratemex.MyMath
Imports Bratemex.Blocks3D
Imports Petzold.Media3D


Partial Public Class OutputWindow
    Inherits System.Windows.Window

    ' Flag indicating whether we are currently dragging the mouse on screen.
    '   Last known position of the mouse on screen. 

    ' Objekt kontejnující výpočetní síť

    ' Seznam trojúhelníků na které bylo myší kliknuto


    '   Storyboard for fading of textblock over viewport 

    Dim _selectedVisual As Object


    ''' <summary>
    ''' Every press that gets past the left-button check sets the drag state and captures the mouse,
    ''' even when nothing is hit. Only a press that hits something goes on to select, delete or show
    ''' info, and each branch either returns early or falls through to the info text at the end.
    ''' </summary>
    Public Sub OnViewportMouseDown(ByVal sender As Object, _
    ByVal e As System.Windows.Input.MouseEventArgs)

        ' Make sure that it was the left button
        If e.LeftButton <> MouseButtonState.Pressed Then
            ' With no left button pressed, nothing changes: mDown, positions and capture keep
            ' their previous values.
            Return
        End If

        ' Je tisknuto levé tlačítko myši
        mDown = True

        ' Save mouse position.
        Dim mousePos As Windows.Point = Mouse.GetPosition(CType(sender, IInputElement))
        ' Converts the click to coordinates centred on the viewport with Y pointing up, e.g. a
        ' click at (500, 100) on an 800 x 600 viewport gives (100, 200). ActualWidth and
        ' ActualHeight are read late-bound on the Object sender.
        mLastPos = New Windows.Point(mousePos.X - sender.ActualWidth / 2, sender.ActualHeight / 2 - mousePos.Y)
        ' The raw viewport position, unlike the centred mLastPos. It is set before any Return below,
        ' so a camera drag begun on a wire line or the axes starts from here.
        mouseLastPosition = mousePos

        ' Capture the mouse so we can drag over elements
        ' that do not have background.
        Mouse.Capture(CType(sender, IInputElement), CaptureMode.Element)

        ' Find the nearest visual object to the cursor.
        ' Clear the contents of the list.
        hitResultsList.Clear()
        ' Perform the hit test on Viewport - do not test axes.
        VisualTreeHelper.HitTest(Viewport1, New HitTestFilterCallback(AddressOf CommonFunctions.MyHitTestFilter), _
                                 New HitTestResultCallback(AddressOf MyHitTestResult), _
                                 New PointHitTestParameters(mousePos))
        ' Debug output only; the count includes every mesh hit along the ray, not just the closest
        ' one.
        Console.WriteLine(My.Resources.str_Number_of_Visuals_Hit & hitResultsList.Count)		'Počet objektů na kterých ukázala myš:

        ' With no hit, no info text is shown.
        If hitResultsList.Count > 0 Then
            ' Only the closest hit is used from here on; the deeper hits gathered by
            ' MyHitTestResult serve only the count above.
            With hitResultsList(0)
                ' The visuals are returned in order of Z with the closest first.
                PointHit = .PointHit
                ' VisualHit, PointHit and the three *Hit fields are shared state that later clicks
                ' and other members can read.
                VisualHit = hitResultsList(0).VisualHit
                ' Position of the intersection with the ray,
                ' the original 3D visual,
                ' and the 3D mesh geometry.

                Dim ListParents = Blocks3D.CommonFunctions.ListOfParents(VisualHit)

                ' Each ParentOfType call returns the nearest ancestor of the given type, so one
                ' hit on a face can set the face, its block and a boundary at once; a lookup that
                ' finds no such ancestor leaves its field to whatever ParentOfType returns for
                ' that case.
                FaceOfBlockHit = CType(Blocks3D.CommonFunctions.ParentOfType(VisualHit, GetType(FaceOfBlock)), FaceOfBlock)
                Block3DHit = CType(Blocks3D.CommonFunctions.ParentOfType(VisualHit, GetType(Block3D)), Block3D)
                Boundary3DHit = CType(Blocks3D.CommonFunctions.ParentOfType(VisualHit, GetType(Boundary3D)), Boundary3D)
            End With  '    with hitResultsList(0)

            ' shortcut to mesh block
            Dim mesBl1 = MeshBlock1


            ' Axis picking needs a wire line: hitting one stores it as the rotation axis and
            ' switches to RotateGroup mode, while any other hit is ignored. In both cases the
            ' method returns, so no info text appears.
            If MouseMode = enMouseMode.SelectAxes Then
                ' úprava MeshBlock3D
                If VisualHit.GetType Is GetType(Petzold.Media3D.WireLine) Then
                    SelectedAxes = CType(hitResultsList(0).VisualHit, Petzold.Media3D.WireLine)
                    MouseMode = enMouseMode.RotateGroup
                End If

                Return
            End If

            ' Lines and axes carry no block data, so any mode other than axis picking stops here.
            If VisualHit.GetType Is GetType(WireLine) OrElse VisualHit.GetType Is GetType(Axes) Then
                Return
            End If

            ' Repeated clicks on the same spot step index_SelectedVisual through the ancestors of
            ' the clicked face, so each click selects the next enclosing object (face, block,
            ' group and so on).
            If MouseMode = enMouseMode.SelectVisual Then
                ' .........výběr Visual Objectu který na hit testu na viewportu reagoval
                ' za každého opakování hit testu z myší na viewportu je vybrán 
                ' další objekt v seznamu objektů pod kursorem myši

                Dim VisualObjectsList As List(Of Media3D.Visual3D) = Blocks3D.CommonFunctions.ListOfParents(FaceOfBlockHit)

                '.............................................................................
                If ViewMode = enViewMode.boundary Then
                    ' In boundary view the cycling is bypassed and the index is left unchanged.
                    selectedVisual = Boundary3DHit
                    Return
                End If
                '.............................................................................
                Try
                    ' Only the five listed types can be selected; any other type at the index
                    ' leaves selectedVisual as it was but still advances the index below. An
                    ' exception such as an index past the end of a shorter list returns before the
                    ' index is advanced.
                    Select Case VisualObjectsList(CInt(index_SelectedVisual)).GetType
                        Case GetType(MeshBlock3D)
                            selectedVisual = TryCast(VisualObjectsList(CInt(index_SelectedVisual)), MeshBlock3D)

                        Case GetType(Block3DGroup)
                            selectedVisual = TryCast(VisualObjectsList(CInt(index_SelectedVisual)), Block3DGroup)

                        Case GetType(Boundary3D)
                            selectedVisual = TryCast(VisualObjectsList(CInt(index_SelectedVisual)), Boundary3D)

                        Case GetType(Block3D)
                            selectedVisual = TryCast(VisualObjectsList(CInt(index_SelectedVisual)), Block3D)

                        Case GetType(FaceOfBlock)
                            selectedVisual = TryCast(VisualObjectsList(CInt(index_SelectedVisual)), FaceOfBlock)
                            ' For a face, the mesh normal at the first vertex of the hit triangle
                            ' is stored alongside the selection.
                            selectedVisual.normal = hitResultsList(0).MeshHit.Normals(hitResultsList(0).VertexIndex1)
                    End Select
                Catch ex As Exception
                    ' Zachycení výjimky
                    Return
                End Try

                '.............................................................................
                If index_SelectedVisual < VisualObjectsList.Count - 1 Then
                    ' Wraps around, e.g. with 4 ancestors an index of 3 goes back to 0.
                    index_SelectedVisual += 1I
                Else : index_SelectedVisual = 0I
                End If
                ' One plain ModelVisual3D entry is stepped over, so the next click lands on a
                ' typed object. A second ModelVisual3D right after it is not skipped.
                If Not VisualObjectsList(CInt(index_SelectedVisual)) Is Nothing AndAlso VisualObjectsList(CInt(index_SelectedVisual)).GetType = GetType(ModelVisual3D) Then
                    index_SelectedVisual += 1I
                    If index_SelectedVisual > VisualObjectsList.Count - 1 Then index_SelectedVisual = 0I
                End If

                Return

            ElseIf MouseMode = enMouseMode.temporaryDelete Then
                '_____odstraněn segment str
                Dim _3DVisual As Object = New Object
                ' The whole block is taken, whichever of its faces was clicked.
                _3DVisual = Block3DHit ' na celý blok, nezáleží na tom, k které stěně byla myš nahlášena

                ' The Collection is 1-based, so the parent is item 1 and the removed block is item
                ' 2; the pair is kept in zalohaBlokuProReset.
                Dim zaloha As New Collection ' použije se jen indexty FirstKey a FirstKey + 1
                Try
                    zaloha.Add(Media.VisualTreeHelper.GetParent(CType(_3DVisual, DependencyObject)))
                    zaloha.Add(_3DVisual)
                    ' The pair is stored before removal, so it is recorded even if the removal
                    ' below throws. This branch does not return, so after the removal the click
                    ' still falls through to the info text.
                    zalohaBlokuProReset.Add(zaloha)
                    Dim VisitParent = TryCast(Media.VisualTreeHelper.GetParent(CType(_3DVisual, DependencyObject)), ModelVisual3D)
                    ' odstraníno
                    VisitParent.Children.Remove(CType(_3DVisual, Media.Media3D.Visual3D))

                Catch ex As Exception

                End Try
                '"_____odstraněn segment end"
            End If ''_____odstraněn segment end"

            ' Permanent deletion acts on the block in construction view and on the boundary
            ' surface in boundary view; any other view only shows a message.
            If MouseMode = enMouseMode.delete Then
                ' Úplné odstranění objektu
                '"_____odstraněn segment start"
                Dim _3DVisual As Object = New Object

                Select Case ViewMode
                    Case enViewMode.konstrukce
                        _3DVisual = Block3DHit ' na celý blok, nezáleží na tom, k které stěně byla myš nahlášena


                        Try
                            Dim _Parent = TryCast(Media.VisualTreeHelper.GetParent(CType(_3DVisual, DependencyObject)), ModelVisual3D)
                            ' At least one block must remain: with a single block left, a message
                            ' is shown and nothing is removed.
                            If MeshBlock1.collOfBlock3D.Count = 1 Then
                                mboxEx(My.Resources.str_Posledni_blok_nelze_smazat_zete_ale)
                            Else
                                _Parent.Children.Remove(CType(_3DVisual, Media.Media3D.Visual3D))
                                MeshBlock1.Set_MeshBlockCollections()
                            End If

                            ' Runs in both branches, so a backup is written even when the deletion
                            ' was refused.
                            BackupAndRefresh(True)
                        Catch ex As Exception

                        End Try

                    Case enViewMode.boundary
                        _3DVisual = Boundary3DHit

                        Try
                            Dim _Parent = TryCast(Media.VisualTreeHelper.GetParent(CType(_3DVisual, DependencyObject)), ModelVisual3D)
                            _Parent.Children.Remove(CType(_3DVisual, Media.Media3D.Visual3D))
                            BackupAndRefresh(True)
                        Catch ex As Exception

                        End Try

                    ' Any view other than construction or boundary only shows the message; nothing
                    ' is removed and no backup is written.
                    Case Else : mboxEx(My.Resources.str_Pro_trvale_odstraneni_blok_materialu)
                End Select

                '"_____odstraněn segment end"

                Return

            End If  '.. if MouseMode = enMouseMode.delete then


            ' _______________________Výpočet parametrů vybraného trojúhelníku_____________________________

            Dim info As String = " "
            ' The three vertices of the hit triangle are mapped to grid node indices. The hit's
            ' VertexWeight1..3 are barycentric weights that sum to 1, and they interpolate each
            ' node value to the clicked point.
            Dim mh = hitResultsList(0).MeshHit

            ' _____________Výpočet parametrů vybraného trojúhelníku____________________
            Dim PosAbs1 As Point3D = mh.Positions(hitResultsList(0).VertexIndex1)
            Dim PosAbs2 As Point3D = mh.Positions(hitResultsList(0).VertexIndex2)
            Dim PosAbs3 As Point3D = mh.Positions(hitResultsList(0).VertexIndex3)

            ' Findpoints_ijk is expected to fill i, j and k as outputs; the values start at 0.
            Dim i1 As Integer
            Dim j1 As Integer
            Dim k1 As Integer
            Call Findpoints_ijk(PosAbs1, i1, j1, k1, Me)
            Dim i2 As Integer
            Dim j2 As Integer
            Dim k2 As Integer
            Call Findpoints_ijk(PosAbs2, i2, j2, k2, Me)
            Dim i3 As Integer
            Dim j3 As Integer
            Dim k3 As Integer
            Call Findpoints_ijk(PosAbs3, i3, j3, k3, Me)

            Try

                ' Any exception in the value lookup is swallowed, leaving info as a single space,
                ' so an empty-looking text block is still shown.
                Select Case Me.ViewMode
                    Case enViewMode.heatmap
                        ' Example: weights 0.5, 0.25, 0.25 on temperatures 20, 10 and 0 °C give
                        ' 12.5 °C.
                        Dim tntsum As Double = 0.0
                        Dim WeightValue As Double
                        WeightValue = hitResultsList(0).VertexWeight1
                        tntsum += mesBl1.uzly(CInt(obdobi))(i1, j1, k1).temperature * WeightValue
                        WeightValue = hitResultsList(0).VertexWeight2
                        tntsum += mesBl1.uzly(CInt(obdobi))(i2, j2, k2).temperature * WeightValue
                        WeightValue = hitResultsList(0).VertexWeight3
                        tntsum += mesBl1.uzly(CInt(obdobi))(i3, j3, k3).temperature * WeightValue

                        info = Blocks3D.CommonFunctions.ObdobiToString(obdobi) & ": " & "θ = " & RoundTXT(tntsum, 1) & " °C "

                    Case enViewMode.moistmap
                        Dim u_sum As Double = 0.0
                        Dim u_V As Double = 0.0

                        ' For each vertex, u_V sums the volumes dX*dY*dZ of the up to eight grid
                        ' cells that touch the node and lie inside the iMin..iMax, jMin..jMax,
                        ' kMin..kMax range. The cell between nodes n-1 and n has size d(n-1). The
                        ' sum is divided by 8, so nodes on edges or faces get a reduced volume.
                        Dim WeightValue As Double

                        '...........................Vertex1..................................................
                        If i1 > mesBl1.iMin(CInt(obdobi)) And j1 > mesBl1.jMin(CInt(obdobi)) And k1 > mesBl1.kMin(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i1 - 1) * mesBl1.dY(CInt(obdobi))(j1 - 1) * mesBl1.dZ(CInt(obdobi))(k1 - 1)
                        If i1 > mesBl1.iMin(CInt(obdobi)) And j1 > mesBl1.jMin(CInt(obdobi)) And k1 < mesBl1.kMax(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i1 - 1) * mesBl1.dY(CInt(obdobi))(j1 - 1) * mesBl1.dZ(CInt(obdobi))(k1)
                        If i1 > mesBl1.iMin(CInt(obdobi)) And j1 < mesBl1.jMax(CInt(obdobi)) And k1 > mesBl1.kMin(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i1 - 1) * mesBl1.dY(CInt(obdobi))(j1) * mesBl1.dZ(CInt(obdobi))(k1 - 1)
                        If i1 > mesBl1.iMin(CInt(obdobi)) And j1 < mesBl1.jMax(CInt(obdobi)) And k1 < mesBl1.kMax(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i1 - 1) * mesBl1.dY(CInt(obdobi))(j1) * mesBl1.dZ(CInt(obdobi))(k1)

                        If i1 < mesBl1.iMax(CInt(obdobi)) And j1 > mesBl1.jMin(CInt(obdobi)) And k1 > mesBl1.kMin(CInt(obdobi)) Then _
                        u_V += mesBl1.dX(CInt(obdobi))(i1) * mesBl1.dY(CInt(obdobi))(j1 - 1) * mesBl1.dZ(CInt(obdobi))(k1 - 1)
                        If i1 < mesBl1.iMax(CInt(obdobi)) And j1 > mesBl1.jMin(CInt(obdobi)) And k1 < mesBl1.kMax(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i1) * mesBl1.dY(CInt(obdobi))(j1 - 1) * mesBl1.dZ(CInt(obdobi))(k1)
                        If i1 < mesBl1.iMax(CInt(obdobi)) And j1 < mesBl1.jMax(CInt(obdobi)) And k1 > mesBl1.kMin(CInt(obdobi)) Then _
                        u_V += mesBl1.dX(CInt(obdobi))(i1) * mesBl1.dY(CInt(obdobi))(j1) * mesBl1.dZ(CInt(obdobi))(k1 - 1)
                        If i1 < mesBl1.iMax(CInt(obdobi)) And j1 < mesBl1.jMax(CInt(obdobi)) And k1 < mesBl1.kMax(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i1) * mesBl1.dY(CInt(obdobi))(j1) * mesBl1.dZ(CInt(obdobi))(k1)

                        ' Example: an interior node with 0.1 m cells gives 8 x 0.001 / 8 = 0.001
                        ' m3, while a corner node has one cell and gives 0.000125 m3. If no cell
                        ' qualifies, u_V stays 0 and the Double division gives Infinity or NaN
                        ' instead of throwing.
                        u_V = u_V / 8.0
                        WeightValue = hitResultsList(0).VertexWeight1
                        ' The node's moist value is divided by its volume share to give a density
                        ' in kg/m3 before weighting.
                        u_sum += mesBl1.uzly(CInt(obdobi))(i1, j1, k1).moist / u_V * WeightValue

                        '...........................Vertex2..................................................
                        u_V = 0.0
                        If i2 > mesBl1.iMin(CInt(obdobi)) And j2 > mesBl1.jMin(CInt(obdobi)) And k2 > mesBl1.kMin(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i2 - 1) * mesBl1.dY(CInt(obdobi))(j2 - 1) * mesBl1.dZ(CInt(obdobi))(k2 - 1)
                        If i2 > mesBl1.iMin(CInt(obdobi)) And j2 > mesBl1.jMin(CInt(obdobi)) And k2 < mesBl1.kMax(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i2 - 1) * mesBl1.dY(CInt(obdobi))(j2 - 1) * mesBl1.dZ(CInt(obdobi))(k2)
                        If i2 > mesBl1.iMin(CInt(obdobi)) And j2 < mesBl1.jMax(CInt(obdobi)) And k2 > mesBl1.kMin(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i2 - 1) * mesBl1.dY(CInt(obdobi))(j2) * mesBl1.dZ(CInt(obdobi))(k2 - 1)
                        If i2 > mesBl1.iMin(CInt(obdobi)) And j2 < mesBl1.jMax(CInt(obdobi)) And k2 < mesBl1.kMax(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i2 - 1) * mesBl1.dY(CInt(obdobi))(j2) * mesBl1.dZ(CInt(obdobi))(k2)

                        If i2 < mesBl1.iMax(CInt(obdobi)) And j2 > mesBl1.jMin(CInt(obdobi)) And k2 > mesBl1.kMin(CInt(obdobi)) Then _
                        u_V += mesBl1.dX(CInt(obdobi))(i2) * mesBl1.dY(CInt(obdobi))(j2 - 1) * mesBl1.dZ(CInt(obdobi))(k2 - 1)
                        If i2 < mesBl1.iMax(CInt(obdobi)) And j2 > mesBl1.jMin(CInt(obdobi)) And k2 < mesBl1.kMax(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i2) * mesBl1.dY(CInt(obdobi))(j2 - 1) * mesBl1.dZ(CInt(obdobi))(k2)
                        If i2 < mesBl1.iMax(CInt(obdobi)) And j2 < mesBl1.jMax(CInt(obdobi)) And k2 > mesBl1.kMin(CInt(obdobi)) Then _
                        u_V += mesBl1.dX(CInt(obdobi))(i2) * mesBl1.dY(CInt(obdobi))(j2) * mesBl1.dZ(CInt(obdobi))(k2 - 1)
                        If i2 < mesBl1.iMax(CInt(obdobi)) And j2 < mesBl1.jMax(CInt(obdobi)) And k2 < mesBl1.kMax(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i2) * mesBl1.dY(CInt(obdobi))(j2) * mesBl1.dZ(CInt(obdobi))(k2)

                        ' The same eight-cell volume is rebuilt for the second vertex, after u_V
                        ' was reset to 0.
                        u_V = u_V / 8.0
                        WeightValue = hitResultsList(0).VertexWeight2
                        u_sum += mesBl1.uzly(CInt(obdobi))(i2, j2, k2).moist / u_V * WeightValue

                        '...........................Vertex3..................................................
                        u_V = 0.0
                        If i3 > mesBl1.iMin(CInt(obdobi)) And j3 > mesBl1.jMin(CInt(obdobi)) And k3 > mesBl1.kMin(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i3 - 1) * mesBl1.dY(CInt(obdobi))(j3 - 1) * mesBl1.dZ(CInt(obdobi))(k3 - 1)
                        If i3 > mesBl1.iMin(CInt(obdobi)) And j3 > mesBl1.jMin(CInt(obdobi)) And k3 < mesBl1.kMax(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i3 - 1) * mesBl1.dY(CInt(obdobi))(j3 - 1) * mesBl1.dZ(CInt(obdobi))(k3)
                        If i3 > mesBl1.iMin(CInt(obdobi)) And j3 < mesBl1.jMax(CInt(obdobi)) And k3 > mesBl1.kMin(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i3 - 1) * mesBl1.dY(CInt(obdobi))(j3) * mesBl1.dZ(CInt(obdobi))(k3 - 1)
                        If i3 > mesBl1.iMin(CInt(obdobi)) And j3 < mesBl1.jMax(CInt(obdobi)) And k3 < mesBl1.kMax(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i3 - 1) * mesBl1.dY(CInt(obdobi))(j3) * mesBl1.dZ(CInt(obdobi))(k3)

                        If i3 < mesBl1.iMax(CInt(obdobi)) And j3 > mesBl1.jMin(CInt(obdobi)) And k3 > mesBl1.kMin(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i3) * mesBl1.dY(CInt(obdobi))(j3 - 1) * mesBl1.dZ(CInt(obdobi))(k3 - 1)
                        If i3 < mesBl1.iMax(CInt(obdobi)) And j3 > mesBl1.jMin(CInt(obdobi)) And k3 < mesBl1.kMax(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i3) * mesBl1.dY(CInt(obdobi))(j3 - 1) * mesBl1.dZ(CInt(obdobi))(k3)
                        If i3 < mesBl1.iMax(CInt(obdobi)) And j3 < mesBl1.jMax(CInt(obdobi)) And k3 > mesBl1.kMin(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i3) * mesBl1.dY(CInt(obdobi))(j3) * mesBl1.dZ(CInt(obdobi))(k3 - 1)
                        If i3 < mesBl1.iMax(CInt(obdobi)) And j3 < mesBl1.jMax(CInt(obdobi)) And k3 < mesBl1.kMax(CInt(obdobi)) Then _
                            u_V += mesBl1.dX(CInt(obdobi))(i3) * mesBl1.dY(CInt(obdobi))(j3) * mesBl1.dZ(CInt(obdobi))(k3)

                        ' Third vertex, computed the same way.
                        u_V = u_V / 8.0
                        WeightValue = hitResultsList(0).VertexWeight3
                        u_sum += mesBl1.uzly(CInt(obdobi))(i3, j3, k3).moist / u_V * WeightValue

                        ' Rounded to two decimals, while temperature and Rh use one.
                        info = Blocks3D.CommonFunctions.ObdobiToString(obdobi) & ": " & "u = " & RoundTXT(u_sum, 2) & " kg/m3 "

                    Case enViewMode.RhMap

                        Dim p_sum As Double = 0.0
                        Dim T_sum As Double = 0.0
                        Dim Rh_sum As Double = 0.0
                        Dim WeightValue As Double

                        '...........................Vertex1..................................................
                        WeightValue = hitResultsList(0).VertexWeight1
                        ' Despite their names, p_sum and T_sum hold only the current vertex's
                        ' values. Only Rh_sum accumulates: relative humidity is computed per node
                        ' as p / P_sat(T) * 100, then weighted.
                        p_sum = mesBl1.uzly(CInt(obdobi))(i1, j1, k1).pressure
                        T_sum = mesBl1.uzly(CInt(obdobi))(i1, j1, k1).temperature
                        ' Example: p = 1169 Pa and P_sat = 2338 Pa give 50 %, contributing 50 x
                        ' weight.
                        Rh_sum += p_sum / P_sat(T_sum) * 100.0 * WeightValue

                        '...........................Vertex2..................................................
                        WeightValue = hitResultsList(0).VertexWeight2
                        p_sum = mesBl1.uzly(CInt(obdobi))(i2, j2, k2).pressure
                        T_sum = mesBl1.uzly(CInt(obdobi))(i2, j2, k2).temperature
                        Rh_sum += p_sum / P_sat(T_sum) * 100.0 * WeightValue

                        '...........................Vertex3..................................................
                        WeightValue = hitResultsList(0).VertexWeight3
                        p_sum = mesBl1.uzly(CInt(obdobi))(i3, j3, k3).pressure
                        T_sum = mesBl1.uzly(CInt(obdobi))(i3, j3, k3).temperature
                        Rh_sum += p_sum / P_sat(T_sum) * 100.0 * WeightValue


                        info = Blocks3D.CommonFunctions.ObdobiToString(obdobi) & ": " & "Rh = " & RoundTXT(Rh_sum, 1) & " % "

                    Case enViewMode.boundary
                        Dim RN As Integer
                        Dim pocetPlochPomocnaPromenna = MeshBlock1.collOfBoundary3D.Count

                        ' RN becomes the 1-based position of the hit boundary in collOfBoundary3D.
                        ' If it is not found, the loop ends with RN = count + 1.
                        For RN = 1 To pocetPlochPomocnaPromenna
                            If Boundary3DHit Is MeshBlock1.collOfBoundary3D(RN) Then Exit For
                        Next

                        ' Rs is shown as 1 / hs, and Rh from the boundary's p and T the same way
                        ' as in RhMap.
                        info = My.Resources.str_Plocha & RN & ". " & Blocks3D.CommonFunctions.ObdobiToString(obdobi) & _
                                    ": " & Boundary3DHit.BoundaryCondition.ID & _
                                    ",  θ = " & CStr(Boundary3DHit.BoundaryCondition.OkrajovaPodminka(CInt(obdobi)).T) & " °C" & _
                                    ", Rs = " & CStr(1 / Boundary3DHit.BoundaryCondition.OkrajovaPodminka(CInt(obdobi)).hs) & " m2K/W" & _
                                    ", Rh = " & CStr(Math.Round(Boundary3DHit.BoundaryCondition.OkrajovaPodminka(CInt(obdobi)).p _
                                                                / P_sat(Boundary3DHit.BoundaryCondition.OkrajovaPodminka(CInt(obdobi)).T) * 100, 1)) & " %"
                    ' Shows the material name and its lambda and mju values.
                    Case enViewMode.konstrukce
                        info = (Block3DHit.Matter.Name & ",  " & "λ = " & Block3DHit.Matter.lambda & ",  " & "μ = " & Block3DHit.Matter.mju)
                End Select

            Catch ex As Exception
                ' Vyber objektu nebyl proveden
            End Try
            '........Parametry vybraného trojúhelníku vypsány..........................


            '........ Create the UIElement Textblock ________    
            TextBlocUIElement = CreateTextBlock(Viewport1, mousePos, info, Colors.White)
            ' Aliased edges keep the text block's outline sharp over the 3D scene.
            RenderOptions.SetEdgeMode(TextBlocUIElement, Media.EdgeMode.Aliased)
            '   ... Add the Textblock UIElement to the Canvas Viewport1Canvas
            Viewport1Canvas.Children.Add(TextBlocUIElement)

            '.........  vymazání pomocných ukazatelů ....................
            mesBl1 = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds all viewport models from MeshBlock1 and optionally resets the camera. When backUp
    ''' is True it also writes the mesh as XML backup number AktualniZaloha + 1 and sets PocetZaloh
    ''' to that number. Example: with AktualniZaloha = 2 and PocetZaloh = 5, file backup_No_3 is
    ''' written and PocetZaloh becomes 3.
    ''' </summary>
    Public Sub BackupAndRefresh(ByVal backUp As Boolean, Optional ByVal _setCamera As Boolean = False)
        ' Drawing the all triangles in Base collections

        MeshBlock1.RefreshVisualModels(True, True)
        ' Set the collections and matrices of Visual3Model collection of MeshBlock1
        MeshBlock1.CreateBasicMesh()

        ' Every refresh switches the mesh back to the Navrhove period, whatever period was shown
        ' before.
        MeshBlock1.obdobi = enObdobi.Navrhove
        ' If ViewMode is a property, assigning it to itself re-runs its setter; for a plain field
        ' it would do nothing.
        ViewMode = ViewMode ' kód zajišťující výpočet stavové veličiny v charakteristickém bodě
        ' Calls the radio-button handler directly so the basic-mesh display is reapplied after the
        ' rebuild.
        rbShowBasicMesh_Checked(rbShowBasicMesh, New RoutedEventArgs)




        CreateVieport1Models()

        ' The camera is reset only on request, so ordinary edits keep the user's current view.
        If _setCamera = True Then
            SetInitialTransform()
            SetCamera()
        End If

        ' Without a backup the method stops after refreshing, and PocetZaloh is unchanged.
        If backUp = False Then Return

        ' CreateDirectory does nothing if the folder already exists.
        System.IO.Directory.CreateDirectory(MeshBlock1.backupDirectory)
        MeshBlock1.WriteXml(MeshBlock1.backupDirectory + "\backup_No_" + CStr(AktualniZaloha + 1I))
        ' CShort throws OverflowException once the number exceeds 32767. AktualniZaloha itself is
        ' not advanced here.
        PocetZaloh = CShort(AktualniZaloha + 1)
    End Sub

    ''' <summary>
    ''' Rotates the given object about the axis picked in SelectAxes mode. SelectedAxes must already
    ''' be set.
    ''' </summary>
    Private Sub Rotate(ByVal _selectedVisual As Object, ByVal angle As Double)
        ' Late-bound call on Object: the target must expose a Rotate method with this signature at
        ' run time. The axis direction is Point2 - Point1, it passes through Point1, and a zero
        ' vector is passed as the fourth argument.
        _selectedVisual.Rotate(SelectedAxes.Point2 - SelectedAxes.Point1, SelectedAxes.Point1, angle, _
                               New System.Windows.Media.Media3D.Vector3D(0.0, 0.0, 0.0))
        ' The rotation is saved as a new backup before the view mode is reapplied.
        Call BackupAndRefresh(True)

        ViewMode = ViewMode
        ' Marks Me.selectedVisual, which is not the parameter (that shadows the _selectedVisual
        ' field), as selected after the refresh.
        Me.selectedVisual.selected = True
    End Sub

    ''' <summary>
    ''' Hit-test callback that collects hits into hitResultsList. The cast assumes every result that
    ''' passes the filter is a mesh hit; any other result type would throw InvalidCastException.
    ''' </summary>
    Private Function MyHitTestResult(ByVal result As System.Windows.Media.HitTestResult) As System.Windows.Media.HitTestResultBehavior
        ' Results List
        hitResultsList.Add(CType(result, System.Windows.Media.Media3D.RayMeshGeometry3DHitTestResult))
        ' Set the behavior to return visuals at all z-order levels. 
        Return System.Windows.Media.HitTestResultBehavior.Continue
    End Function

    ''' <summary>
    ''' Ends a drag, and removes the info text block added by the last mouse down along with the
    ''' thBod marker.
    ''' </summary>
    Public Sub OnViewportMouseUp(ByVal sender As Object, _
    ByVal args As System.Windows.Input.MouseEventArgs)
        mDown = False
        Mouse.Capture(Nothing)
        ' Removes the text block the last mouse down created; if none was added, nothing is
        ' removed.
        Viewport1Canvas.Children.Remove(TextBlocUIElement)
        thBod.Visibility = Windows.Visibility.Hidden
    End Sub

    ''' <summary>
    ''' Clears the info label and stops its fade animation, and releases capture. mDown is not reset
    ''' here; that happens only on mouse up.
    ''' </summary>
    Public Sub OnVieportMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        lblInfo.Content = " "
        ' Stop is given lblInfo because the storyboard was started on that element.
        lblInfoStoryboard.Stop(lblInfo)
        ' Release the mouse capture and stop tracking it.
        Mouse.Capture(Nothing)

    End Sub


End Class
