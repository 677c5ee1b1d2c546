Imports System.Windows.Media.Media3D
Imports System.Windows.Controls.Primitives
Imports System.Windows.Input
Imports System.Windows.Controls
Imports System.Windows.Markup
Imports System.Windows
Imports Bratemex.Blocks3D
Partial Public Class OutputWindow
    Inherits Window
#Region "Proměnné"
    Private mLastPos As Point  'últimá pozice myši, vstupuje v event Mouse_Move a mouse_up
#End Region

    Private Sub BlockDefinitionShow(ByVal _min As Point3D, ByVal _max As Point3D, ByVal _Face_normal As Vector3D)
        Dim dlg As New frmAdd3DBlock(MeshBlock1, Nothing, MDIParent, _Face_normal, False)
        ' A face whose normal points to negative X, Y or Z puts its coordinate into the Max field
        ' of that axis, so the new block ends at the face. Any other normal fills the Min fields,
        ' so the block starts there. Metres become millimetres rounded to 0.1, so 0.1234 m gives
        ' 123.4.
        Select Case _Face_normal
            Case New Vector3D(-1, 0, 0)
                'The selected Boundaryplane has Global-X-coordinate
                dlg.cbXmax.Text = Math.Round(_min.X * 1000, 1)
                dlg.cbYMin.Text = Math.Round(_min.Y * 1000, 1)
                dlg.cbZMin.Text = Math.Round(_min.Z * 1000, 1)
            Case New Vector3D(0, -1, 0)
                'The selected Boundaryplane has Global-Y-coordinate
                dlg.cbXmin.Text = Math.Round(_min.X * 1000, 1)
                dlg.cbymax.Text = Math.Round(_min.Y * 1000, 1)
                dlg.cbZMin.Text = Math.Round(_min.Z * 1000, 1)
            Case New Vector3D(0, 0, -1)
                'The selected Boundaryplane has Global-Z-coordinate
                dlg.cbXmin.Text = Math.Round(_min.X * 1000, 1)
                dlg.cbYMin.Text = Math.Round(_min.Y * 1000, 1)
                dlg.cbZmax.Text = Math.Round(_min.Z * 1000, 1)
            Case Else
                dlg.cbXmin.Text = Math.Round(_min.X * 1000, 1)
                dlg.cbYMin.Text = Math.Round(_min.Y * 1000, 1)
                dlg.cbZMin.Text = Math.Round(_min.Z * 1000, 1)
        End Select
        dlg.txtThicknessX.Text = Math.Round((_max.X - _min.X) * 1000, 1)
        dlg.txtHeightY.Text = Math.Round((_max.Y - _min.Y) * 1000, 1)
        dlg.txtWidthZ.Text = Math.Round((_max.Z - _min.Z) * 1000, 1)
        dlg.ShowDialog()
        If dlg.DialogResult = Forms.DialogResult.OK Then
            BackupAndRefresh(True, False)
            MouseMode = enMouseMode.ShowDetails
            ' Assigning ViewMode to itself runs its setter, which refreshes MeshBlock1.
            ViewMode = ViewMode
            myfrmInput.bUlohaJeVypoctena = False
        End If
        ' Any exception from clearing the selection is ignored, so the camera adjustment below
        ' still runs.
        Try
            'Necháme zaujmout kameru stejný výhled jako před tím, i když se
            'z důvodu propsání detailů geometrie definované v knihovně mohou doménky přidat, nebo odstranit.
            selectedVisual = Nothing
        Catch ex As Exception
        End Try
        'Zajistím, aby kamera neměla střed otáčení blíž než 0.1m 
        'k nejbližšímu bodu na jehož základě se vypočte meshování
        While (Camera1.Position - MeshBlock1.Stred).Length < CameraDistance
            'Move camera
            Dim cam = Camera1
            cam.Position = cam.Position - (Camera1.LookDirection * 0.01) 'Only need to move the camera and the light because it is a child of the camera
        End While
        ' The camera is aimed again only after it has been moved, so it still looks at
        ' CameraCentreOfRotation from its new position.
        Camera1.LookDirection = CameraCentreOfRotation - Camera1.Position
        dlg.Dispose()
    End Sub


    'If the mouse is draging with an Underlying Block3D, then this routine is launched in response to the MouseMove event to 
    'drag/translate the Block3D parallel to the screen, repositioning it within the Canvas = screen coordinate system
    Public Sub MoveBlock3D(ByVal sender As Object, ByVal mouseActualPosition As Point)
        Dim pos As Point      'X,Y souřadnice bodu myši ve 2D ve vztahu ke středu volumetrického světa. [0,0] je střed světa=uprostřed windows/formu 
        ' Screen coordinates are moved so that the window centre is the origin and Y points up.
        ' mLastPos must be in these same coordinates.
        pos = New Point(mouseActualPosition.X - (sender.ActualWidth / 2), (sender.ActualHeight / 2) - mouseActualPosition.Y)
        'Find the world-dimensions of the translation and apply them to the Block3D to affect the translation/dragging
        Dim deltax As Double = (pos.X - mLastPos.X)
        Dim deltay As Double = (pos.Y - mLastPos.Y)
        ' The screen axes are found from the camera position vector, so the drag plane is correct
        ' only while the camera looks at the world origin.
        Dim CoRx As Vector3D = Vector3D.CrossProduct(Camera1.UpDirection, Camera1.Position)
        Dim CoRy As Vector3D = Vector3D.CrossProduct(Camera1.Position, CoRx)
        CoRx.Normalize()
        CoRy.Normalize()
        ' Each pixel of drag moves the block 0.005 world units, so 100 px moves it 0.5.
        Dim blockSize As Double = 0.005             '(The Block3D is 1x1 metres in the object coordinate system.)
        Dim vChange As Vector3D = blockSize * (pos.X * CoRx + pos.Y * CoRy) + Camera1.Position
        Dim vChange1 As Vector3D = blockSize * (deltax * CoRx + deltay * CoRy)
        '(this is similar to the code used to create the Block3D).
        With Block3DHit
            ' Min and Max move together, so the block keeps its size. A move that would intersect
            ' another block is undone completely.
            .Min += vChange1
            .Max += vChange1
            If BlokySeProtinaji(Block3DHit, MeshBlock1.collOfBlock3D) Then
                .Min -= vChange1
                .Max -= vChange1
            End If
        End With
        MeshBlock1.CreateBasicMesh()
        CreateVieport1Models()
        Me.ViewMode = enViewMode.konstrukce
        ' mLastPos is updated even when the move was undone, so a blocked drag does not build up
        ' and jump later.
        mLastPos = pos
    End Sub

    Private Sub btnAddBoundary_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles cmnuAddBoundary.Click, btnAddBoundary.Click
        AddBoundaryShow()
    End Sub

    Private Sub AddBoundaryShow()
        ' With no boundary definitions, the window hides itself and the input form switches to the
        ' climate tab, where they can be defined.
        If MeshBlock1.collOfBoundaryDefinitions.Count <= 0 Then
            Services.mboxEx(My.Resources.str_projektu_nejsou_definovany_zadne)
            MouseMode = enMouseMode.SelectVisual
            Me.ViewMode = enViewMode.konstrukce
            selectedVisual = Nothing
            Hide()
            myfrmInput.tcKonstrukce.SelectedTab = myfrmInput.tpKlima
            Exit Sub
        End If
        ' The type test is exact, so only a FaceOfBlock itself passes and subclasses are refused.
        ' When selectedVisual is Nothing, OrElse stops before the cast.
        If selectedVisual Is Nothing OrElse TryCast(selectedVisual, DependencyObject).GetType IsNot GetType(FaceOfBlock) Then
            Services.mbox(My.Resources.str_Nejprve_vyberte_povrch_na_ktery_se_ma)
            Exit Sub
        End If

        Dim dlg As New frmAddBoundary(MeshBlock1, New Boundary3D)
        dlg.cbXmin.Text = Math.Round(selectedVisual.Min.X * 1000, 1)
        ' Thickness is the rounded Max minus the rounded Min text, so the two fields add up
        ' exactly. Min 0.10004 m gives 100, and Max 0.35 m then gives 250.
        dlg.txtThicknessX.Text = Math.Round((selectedVisual.Max.X * 1000) - dlg.cbXmin.Text, 1)
        dlg.cbYMin.Text = Math.Round(selectedVisual.Min.Y * 1000, 1)
        dlg.txtHeightY.Text = Math.Round((selectedVisual.Max.Y * 1000) - dlg.cbYMin.Text, 1)
        dlg.cbZMin.Text = Math.Round(selectedVisual.Min.Z * 1000, 1)
        dlg.txtWidthZ.Text = Math.Round((selectedVisual.Max.Z * 1000) - dlg.cbZMin.Text, 1)
        dlg.ShowDialog()
        If dlg.DialogResult = Forms.DialogResult.OK Then
            BackupAndRefresh(True, False)
            MouseMode = enMouseMode.ShowDetails
            ViewMode = enViewMode.boundary
            myfrmInput.bUlohaJeVypoctena = False
        End If
        selectedVisual = Nothing
        dlg.Dispose()
    End Sub

    Private Sub btnEditBlock_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles cmnuEditBlock.Click, btnEditBlock.Click
        ' A selected face edits its block, as it turns its block (FaceOfBlock.Rotate).
        Dim blok As Object = If(TypeOf selectedVisual Is FaceOfBlock, Blocks3D.CommonFunctions.ParentOfType(selectedVisual, GetType(Block3D)), selectedVisual)
        Dim dlg As New frmAdd3DBlock(MeshBlock1, blok, MDIParent, New Vector3D(1, 1, 1), True)
        dlg.ShowDialog()
        If dlg.DialogResult = Forms.DialogResult.OK Then
            BackupAndRefresh(True, False)
            MouseMode = enMouseMode.ShowDetails
            ViewMode = ViewMode 'This is correct because ViewMode change helps to refresh MeshBlock1
            selectedVisual = Nothing
            myfrmInput.bUlohaJeVypoctena = False
        End If
        'Zajistím, aby kamera neměla střed otáčení blíž než 0.1m k nejbližšímu bodu na jehož základě se vypočte meshování
        While (Camera1.Position - MeshBlock1.Stred).Length < CameraDistance
            'Move camera
            Dim cam = Camera1
            cam.Position = cam.Position - (Camera1.LookDirection * 0.01) 'Only need to move the camera and the light because it is a child of the camera
        End While
        Camera1.LookDirection = CameraCentreOfRotation - Camera1.Position
        dlg.Dispose()
    End Sub

    Private Sub btnEditBoundary_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles cmnuEditBoundary.Click, btnEditBoundary.Click
        Dim dlg As New frmAddBoundary(MeshBlock1, selectedVisual)
        dlg.cbXmin.Text = Math.Round(selectedVisual.Min.X * 1000, 1)                    'Převádím metry na milimetry
        dlg.cbYMin.Text = Math.Round(selectedVisual.Min.Y * 1000, 1)
        dlg.cbZMin.Text = Math.Round(selectedVisual.Min.Z * 1000, 1)
        dlg.txtThicknessX.Text = Math.Round(((selectedVisual.Max.X - selectedVisual.Min.X) * 1000), 1)
        dlg.txtHeightY.Text = Math.Round((selectedVisual.Max.Y - selectedVisual.Min.Y) * 1000, 1)
        dlg.txtWidthZ.Text = Math.Round(((selectedVisual.Max.Z - selectedVisual.Min.Z) * 1000), 1)              'Převádím metry na milimetry
        dlg.ShowDialog()
        If dlg.DialogResult = Forms.DialogResult.OK Then
            BackupAndRefresh(True, False)
            MouseMode = enMouseMode.ShowDetails
            ViewMode = enViewMode.boundary
            myfrmInput.bUlohaJeVypoctena = False
        End If
        selectedVisual = Nothing
        dlg.Dispose()
    End Sub

    Private Sub timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerCaptureKeyDown.Tick
        If Not Me.IsActive Then Exit Sub
        ' Only one key is handled per tick, in this order. Up and Down are ignored on purpose.
        If KeyboardInfo.GetKeyState(Windows.Forms.Keys.Up).IsPressed Then
            Exit Sub
        End If
        If KeyboardInfo.GetKeyState(Windows.Forms.Keys.Down).IsPressed Then
            Exit Sub
        End If
        If KeyboardInfo.GetKeyState(Windows.Forms.Keys.Right).IsPressed Then
            ' Both arrows call the same handler, and the sender tells it which direction to use.
            ' Like their buttons they are off while a calculation runs, whose period it is too.
            If btnPlus.IsEnabled Then btnMinus_Click(btnPlus, New RoutedEventArgs)
            Exit Sub
        End If
        If KeyboardInfo.GetKeyState(Windows.Forms.Keys.Left).IsPressed Then
            If btnMinus.IsEnabled Then btnMinus_Click(btnMinus, New RoutedEventArgs)
            Exit Sub
        End If

        ' Escape clears the selection and its index and goes back to rotating the camera.
        If KeyboardInfo.GetKeyState(Windows.Forms.Keys.Escape).IsPressed Then
            If selectedVisual IsNot Nothing Then selectedVisual.selected = False
            selectedVisual = Nothing
            index_SelectedVisual = 0
            MouseMode = enMouseMode.RotateCamera
        End If
    End Sub

    Private Sub btnRotateBlock_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles cmnuRotateBlock.Click, btnRotateBlock.Click
        ' The block rotates only once a group has been chosen. Otherwise the user is asked to pick
        ' axes first.
        If MouseMode = enMouseMode.RotateGroup Then
            Rotate(selectedVisual, 90)
            BackupAndRefresh(True, False)
            Exit Sub
        End If
        Services.mbox(My.Resources.str_Nejprve_mysi_vyberte_libovolnou + vbCrLf + My.Resources.str_Rezim_otaceni_ukoncete_tlacitkem_Esc)
        MouseMode = enMouseMode.SelectAxes
    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnSelectByMouse1.Click, btnSelectByMouse.Click
        MouseMode = enMouseMode.SelectVisual
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnDeleteByMouse1.Click, btnDeleteByMouse.Click
        MouseMode = enMouseMode.delete
    End Sub

    Private Sub btnExpose_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnExposeByMouse1.Click, btnExposeByMouse.Click
        MouseMode = enMouseMode.temporaryDelete
    End Sub

    Private Sub btnRotate_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnRotateCamera1.Click, btnRotateCamera.Click
        MouseMode = enMouseMode.RotateCamera
    End Sub


    Private Sub btnMoveCamera_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnMoveCamera1.Click, btnMoveCamera.Click
        MouseMode = enMouseMode.MoveCamera
    End Sub

#Region "Zálohy"

    Public Property PocetZaloh() As Short
        Get
            Return _PocetZaloh
        End Get
        Set(ByVal value As Short)
            _PocetZaloh = value
            ' Setting the count also makes the newest backup current, which turns Redo off.
            AktualniZaloha = _PocetZaloh
        End Set
    End Property
    Public Property AktualniZaloha() As Short
        Get
            Return _AktualniZaloha
        End Get
        Set(ByVal Value As Short)
            _AktualniZaloha = Value

            ' Redo is possible while newer backups exist. Undo needs the current number to be
            ' above 1, so backup 1 is the oldest state and can never be undone.
            If _AktualniZaloha < PocetZaloh Then
                btnRedo.IsEnabled = True
            Else
                btnRedo.IsEnabled = False
            End If
            If _AktualniZaloha > 1 Then
                btnUndo.IsEnabled = True
            Else
                btnUndo.IsEnabled = False
            End If
        End Set
    End Property

    Private Function Undo() As Short
        Try
            ' The current number changes only after the backup file has been read.
            ' BackupAndRefresh still runs when the read fails or throws.
            If MeshBlock1.ReadXml(MeshBlock1.backupDirectory + "\backup_No_" & CStr(AktualniZaloha - 1)) = True Then
                AktualniZaloha = AktualniZaloha - 1
                myfrmInput.Post_Open_Tasks()
            Else
                Services.mboxErr(My.Resources.str_Doslo_chybe_zmeny_nelze_vratit)
            End If
        Catch ex As Exception
            Services.mboxErr(My.Resources.str_Doslo_chybe_zmeny_nelze_vratit)
        End Try
        BackupAndRefresh(False, False)
        Return AktualniZaloha
    End Function

    Private Function Redo() As Short
        Try
            If MeshBlock1.ReadXml(MeshBlock1.backupDirectory + "\backup_No_" & CStr(AktualniZaloha + 1)) = True Then
                AktualniZaloha = AktualniZaloha + 1
                myfrmInput.Post_Open_Tasks()
            Else
                Services.mboxErr(My.Resources.str_Doslo_chybe_zmeny_nelze_vratit)
            End If
        Catch ex As Exception
            Services.mboxErr(My.Resources.str_Doslo_chybe_zmeny_nelze_vratit)
        End Try
        BackupAndRefresh(False, False)
        Return AktualniZaloha
    End Function

    Private Sub btnUndo_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnUndo.Click
        ' Temporarily hidden blocks can be restored first. Undo runs whatever the user answers.
        If zalohaBlokuProReset.Count > 0 Then
            If Services.mboxQEx(My.Resources.str_Pomoci_nastroje_Docasna_guma_jste) = Forms.DialogResult.Yes Then
                ResetView()
            End If
        End If
        Undo()
    End Sub

    Private Sub btnredo_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnRedo.Click
        If zalohaBlokuProReset.Count > 0 Then
            If Services.mboxQEx(My.Resources.str_Pomoci_nastroje_Docasna_guma_jste) = Forms.DialogResult.Yes Then
                ResetView()
            End If
        End If
        Redo()
    End Sub
#End Region

    Private Sub btnReset_Click1(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles cmnuResetView.Click, btnResetView.Click
        ResetView()
    End Sub

    Public Sub ResetView()
        For Each K As Object In zalohaBlokuProReset
            Try
                ' Each entry holds the parent at index 1 and the removed child at index 2. A
                ' failing entry is skipped so that the rest are still restored. The list is
                ' cleared afterwards either way.
                K(1).children.add(K(2))
                K(2).ViewMode = ViewMode
            Catch ex As Exception
            End Try
        Next
        zalohaBlokuProReset.Clear()
        SetCamera()
    End Sub

    Private Sub gbEditace_SizeChanged(ByVal sender As System.Object, ByVal e As System.Windows.SizeChangedEventArgs) Handles gbEditace.SizeChanged
        ' Below 30 px the group box is hidden rather than shown clipped.
        If gbEditace.ActualHeight < 30 Then
            gbEditace.Visibility = Visibility.Hidden
        Else
            gbEditace.Visibility = Visibility.Visible
        End If
    End Sub

#Region "Zobrazení"

    Private Sub rbShowKce_Checked(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles rbShowKce.Checked, rbShowKce1.Checked
        ' The ViewMode setter checks both buttons of a mode; the second check finds the mode set.
        If ViewMode <> enViewMode.konstrukce Then ViewMode = enViewMode.konstrukce
    End Sub

    Private Sub rbShowHeatMap_Checked(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles rbShowHeatMap.Checked, rbShowHeatMap1.Checked
        If ViewMode <> enViewMode.heatmap Then ViewMode = enViewMode.heatmap
    End Sub

    Private Sub rbShowMoistMap_Checked(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles rbShowMoistMap.Checked, rbShowMoistMap1.Checked
        If ViewMode <> enViewMode.moistmap Then ViewMode = enViewMode.moistmap
    End Sub

    Private Sub rbShowRhMap_Checked(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles rbShowRhMap.Checked, rbShowRhMap1.Checked
        If ViewMode <> enViewMode.RhMap Then ViewMode = enViewMode.RhMap
    End Sub

    Private Sub rbShowBoundary_Checked(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles rbShowBoundary.Checked, rbShowBoundary1.Checked
        If ViewMode <> enViewMode.boundary Then ViewMode = enViewMode.boundary
    End Sub

    ''' <summary>
    ''' Shows the basic mesh on the blocks while its button is checked. BackupAndRefresh calls it to
    ''' put the choice back on the rebuilt blocks.
    ''' </summary>
    Public Sub rbShowBasicMesh_Checked(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles rbShowBasicMesh.Checked, rbShowBasicMesh.Unchecked
        MeshBlock1.bShowBasicMesh(obdobi) = rbShowBasicMesh.IsChecked.GetValueOrDefault()
    End Sub

    ''' <summary>Shows the calculation mesh on the blocks while its button is checked.</summary>
    Private Sub rbShowActualMesh_Checked(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles rbShowActualMesh.Checked, rbShowActualMesh.Unchecked
        MeshBlock1.bShowActualMesh(obdobi) = rbShowActualMesh.IsChecked.GetValueOrDefault()
    End Sub

    ''' <summary>
    ''' Steps the shown period to the previous (btnMinus, left arrow) or the next (btnPlus, right
    ''' arrow) calculated one, going round at the ends.
    ''' </summary>
    Private Sub btnMinus_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnMinus.Click, btnPlus.Click
        Dim krok As Integer = If(sender Is btnPlus, 1, -1)
        Dim dalsi As enObdobi = obdobi
        For n As Integer = enObdobi.Navrhove To enObdobi.posledniObdobi
            dalsi = CType(dalsi + krok, enObdobi)
            If dalsi > enObdobi.posledniObdobi Then dalsi = enObdobi.Navrhove
            If dalsi < enObdobi.Navrhove Then dalsi = enObdobi.posledniObdobi
            If ObdobiJeVypocteno(dalsi) Then
                obdobi = dalsi
                lblHelp.Content = My.Resources.OutputWindow.str_Zobrazene_obdobi_obdobi_zmente
                Exit For
            End If
        Next
    End Sub

    ''' <summary>True for the periods the last calculation was set to work out.</summary>
    Private Function ObdobiJeVypocteno(ByVal _obdobi As enObdobi) As Boolean
        With MeshBlock1
            Select Case _obdobi
                Case enObdobi.U : Return .bVypocetU
                Case enObdobi.Navrhove : Return .bVypocetVNavrhovych
                Case enObdobi.January To enObdobi.December : Return .bVypocetDle13788
                Case enObdobi.obdobi1 To .posledniObdobi730540 : Return .bVypocetDle730540
                Case Else : Return False
            End Select
        End With
    End Function

#End Region

    Private Sub btnShowDetails_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnShowDetails1.Click, btnShowDetails.Click
        MouseMode = enMouseMode.ShowDetails
    End Sub

    ''' <summary>
    ''' Glues a new block onto the face picked by the mouse, as AddBoundaryShow does a boundary.
    ''' </summary>
    Private Sub btnAddBlock_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles cmnuAddBlock.Click, btnAddBlock.Click
        If selectedVisual Is Nothing OrElse TryCast(selectedVisual, DependencyObject).GetType IsNot GetType(FaceOfBlock) Then
            Services.mbox(My.Resources.str_Nejprve_vyberte_povrch_na_ktery_se_ma)
            MouseMode = enMouseMode.SelectVisual
            Exit Sub
        End If
        BlockDefinitionShow(selectedVisual.Min, selectedVisual.Max, selectedVisual.Normal)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnHelp.Click
        help.Show()
        help.BringToFront()
    End Sub

    ''' <summary>Starts the calculation, or asks the running one to stop, as the input form's buttons do.</summary>
    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnStop.Click
        myfrmInput.Prepocitat()
    End Sub

    ''' <summary>
    ''' The main light shines from the camera, so the faces turned to the viewer are lit. The XAML
    ''' sets the camera's properties before it creates dirLightMain, which raises this event first.
    ''' </summary>
    Private Sub Camera1_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Camera1.Changed
        If dirLightMain Is Nothing Then Return
        dirLightMain.Direction = Camera1.LookDirection
    End Sub

    ''' <summary>The scrolling info line runs across the whole width of the status canvas.</summary>
    Private Sub MainCanvas_SizeChanged(ByVal sender As Object, ByVal e As System.Windows.SizeChangedEventArgs) Handles MainCanvas.SizeChanged
        lblInfodblAnimation.From = MainCanvas.ActualWidth
        lblInfodblAnimation.To = -MainCanvas.ActualWidth
    End Sub

    ''' <summary>The info box and the point mark stand at viewport positions that a resize makes wrong.</summary>
    Private Sub Viewport1Canvas_SizeChanged(ByVal sender As Object, ByVal e As System.Windows.SizeChangedEventArgs) Handles Viewport1Canvas.SizeChanged
        Viewport1Canvas.Children.Remove(TextBlocUIElement)
        thBod.Visibility = Windows.Visibility.Hidden
    End Sub

    Private Sub OutputWindow_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        ' Left/Right and Esc are read by timer1_Tick while the window is active.
        timerCaptureKeyDown.Interval = 100
        timerCaptureKeyDown.Start()
        ' The info line of a running calculation crosses the status canvas every 10 s.
        lblInfodblAnimation.Duration = New Duration(TimeSpan.FromSeconds(10))
        lblInfodblAnimation.RepeatBehavior = Media.Animation.RepeatBehavior.Forever
        MouseModeOrViewModeChanged()
    End Sub

    ''' <summary>
    ''' The window lives as long as its task form: closing it only hides it and its help, so that
    ''' it can be shown again. Dispose closes it for good.
    ''' </summary>
    Private Sub OutputWindow_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If bDisposed Then Return
        e.Cancel = True
        help.Hide()
        Hide()
    End Sub

    ''' <summary>
    ''' Keys of the window (Left/Right and Esc are read by timer1_Tick): F1 help, Ctrl+Z undo,
    ''' Ctrl+Shift+Z or Ctrl+Y redo, Ctrl+Delete eraser, D temporary eraser, Up/Down camera up and
    ''' down, NumPad4/M and NumPad5/J horizontal orbit, Insert/PageUp and Delete/PageDown vertical
    ''' orbit.
    ''' </summary>
    Private Sub OutputWindow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Input.KeyEventArgs) Handles Me.KeyDown
        ' One press moves the camera by 2 % of its distance or orbits it by 5°.
        Dim krok As Double = 0.02 * CameraDistance
        Dim uhel As Double = 5 * Math.PI / 180
        Dim ctrl As Boolean = (Keyboard.Modifiers And ModifierKeys.Control) = ModifierKeys.Control
        Dim shift As Boolean = (Keyboard.Modifiers And ModifierKeys.Shift) = ModifierKeys.Shift
        Select Case e.Key
            Case Key.F1
                btnHelp_Click(btnHelp, e)
            Case Key.Z
                If Not ctrl Then Return
                If shift Then
                    If btnRedo.IsEnabled Then btnredo_Click(btnRedo, e)
                ElseIf btnUndo.IsEnabled Then
                    btnUndo_Click(btnUndo, e)
                End If
            Case Key.Y
                If Not ctrl Then Return
                If btnRedo.IsEnabled Then btnredo_Click(btnRedo, e)
            Case Key.Delete
                If ctrl Then
                    If btnDeleteByMouse.IsEnabled Then MouseMode = enMouseMode.delete
                Else
                    RotateVertical(-uhel)
                End If
            Case Key.D
                MouseMode = enMouseMode.temporaryDelete
            Case Key.Up
                MoveVertical(-krok)
            Case Key.Down
                MoveVertical(krok)
            Case Key.NumPad4, Key.M
                RotateHorizontal(-uhel)
            Case Key.NumPad5, Key.J
                RotateHorizontal(uhel)
            Case Key.Insert, Key.PageUp
                RotateVertical(uhel)
            Case Key.PageDown
                RotateVertical(-uhel)
            Case Else
                Return
        End Select
        e.Handled = True
    End Sub

End Class
