' Builds and maintains a layered 3D model of a building construction (wall, roof, tilted roof,
' floor or free 3D) inside OutputWindow1.MeshBlock1, and saves or opens it as a .real task file.
' CreateMeshFromDgwRows takes the layer block groups stored in the dgwSkladbaKce grid rows and
' stacks them into child group 0 along the thickness axis. It then gives the layers one common
' cross-section and adds the two boundary conditions on the outer faces. OtocitKonstrukci rotates
' an existing model when the construction type changes and resets which axes dowel-type layers may
' stretch in. Save and OtevřítUlohu keep the task path, window title, file label and recent-file
' list in step with the mesh block's file.
Imports System.IO
Imports System.Windows.Media.Media3D
Imports Bratemex.Blocks3D

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the model from the grid. Layers are first placed one after another along the
    ''' thickness axis (X for a wall, Y otherwise) at their own size. A second pass stretches every
    ''' layer to a shared cross-section. Axes where some layer cannot stretch take that layer's
    ''' size. Free axes take the value from the dimension text box, given in millimetres, or a
    ''' fallback of at least 0.5. The text boxes are finally refilled from the finished mesh.
    ''' </summary>
    Public Sub CreateMeshFromDgwRows()
        'vymaže připadné stopy po konstrukci
        DirectCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Children.Clear()
        ' Child group 0 receives the layer blocks below; both groups are emptied first so a
        ' rebuild does not add to the previous construction.
        DirectCast(OutputWindow1.MeshBlock1.Children(1), Block3DGroup).Children.Clear()

        Dim RozmerX As Double = 0
        Dim RozmerY As Double = 0
        Dim RozmerZ As Double = 0
        Dim rngX As Double = 0
        Dim rngY As Double = 0
        Dim rngZ As Double = 0
        Dim Tloustka As Double

        ' With no rows the method ends here, so the mesh stays empty and the dimension text boxes
        ' keep their old values.
        If dgwSkladbaKce.Rows.Count <= 0 Then Exit Sub

        Dim BC_Start As New Boundary3DGroup
        Dim BC_End As New Boundary3DGroup

        'najdou se vnější a vnitřní okrajové podmínky a uloží se do proměnné
        For Each OkrPodm In OutputWindow1.MeshBlock1.collOfBoundaryDefinitions
            ' The definition whose id equals str_vnitrni becomes BC_End, and the one matching
            ' str_venkovni becomes BC_Start; if several share an id, the last one in the
            ' collection wins.
            If OkrPodm.id = My.Resources.str_vnitrni Then
                BC_End.BoundaryCondition = CType(OkrPodm, BoundaryConditionDefinition)
            ElseIf OkrPodm.id = My.Resources.str_venkovni Then
                BC_Start.BoundaryCondition = CType(OkrPodm, BoundaryConditionDefinition)
            End If
        Next


        Select Case cbTypKonstrukce.SelectedValues

            Case enTypKonstrukce.wall
                Dim RozmerYZ As New Vector3D
                For irow = 0 To dgwSkladbaKce.Rows.Count - 1
                    ' The grid cell holds the Block3DGroup object itself, so the expansions below
                    ' act on the very object stored in the row.
                    Dim tmpblok As Block3DGroup = DirectCast(dgwSkladbaKce.Rows(irow).Cells(dgwcolBlock3DGroupVrstva.Name).Value, Block3DGroup)


                    ' The layer keeps its own size but is moved to start at the running X offset.
                    ' Example: layers 0.2 and 0.05 thick put the second one at X = 0.2, and
                    ' RozmerX ends at 0.25.
                    Tloustka = tmpblok.Max.X - tmpblok.Min.X

                    'naplnění OutputWindow
                    tmpblok.Expand(tmpblok.Max - tmpblok.Min,
                                   New Point3D(RozmerX, 0, 0), False)
                    DirectCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Children.Add(tmpblok)

                    ' The first layer that cannot stretch in Y fixes the wall height; zero here
                    ' means no such layer has been seen yet.
                    If Not tmpblok.IsDistensible.y Then
                        If RozmerYZ.Y = 0 Then
                            RozmerYZ.Y = tmpblok.Max.Y - tmpblok.Min.Y
                        Else
                            ' Sizes are compared as Single with a 0.00001 tolerance; a mismatch
                            ' only shows a warning, and building goes on with the first size.
                            If Not MyMath.AreEqual(CSng(RozmerYZ.Y), CSng(tmpblok.Max.Y - tmpblok.Min.Y), 0.00001) Then
                                Services.mboxEx(My.Resources.str_Konstrukce_obsahuje_dve_heterogenni_y)
                            End If
                        End If
                    End If

                    If Not tmpblok.IsDistensible.z Then
                        If RozmerYZ.Z = 0 Then
                            RozmerYZ.Z = tmpblok.Max.Z - tmpblok.Min.Z
                        Else
                            If Not MyMath.AreEqual(CSng(RozmerYZ.Z), CSng(tmpblok.Max.Z - tmpblok.Min.Z), 0.00001) Then
                                Services.mboxEx(My.Resources.str_Konstrukce_obsahuje_dve_heterogenni_z)
                            End If
                        End If
                    End If

                    ' RozmerX is the total wall thickness and the X start of the next layer.
                    RozmerX += Tloustka
                Next


                ' A zero Y means every layer can stretch in Y, so the user may enter the height
                ' and the text box is enabled.
                If RozmerYZ.Y = 0 Then
                    txtRozmerY.Enabled = True
                    If txtRozmerY.GetText > 0 Then
                        ' The text box is in millimetres and the model in metres: 600 gives 0.6.
                        RozmerYZ.Y = txtRozmerY.GetText / 1000
                    Else
                        ' The fallback is the largest of the total thickness, the Z size and 0.5.
                        ' Example: thickness 0.3 with Z still zero gives 0.5.
                        RozmerYZ.Y = Math.Max(Math.Max(RozmerX, RozmerYZ.Z), 0.5)
                    End If
                Else
                    txtRozmerY.Enabled = False
                End If

                ' Z is settled after Y, so its fallback already sees the final Y. With thickness
                ' 0.3 and Y = 0.5 this gives 0.5.
                If RozmerYZ.Z = 0 Then
                    txtRozmerZ.Enabled = True
                    If txtRozmerZ.GetText > 0 Then
                        RozmerYZ.Z = txtRozmerZ.GetText / 1000
                    Else
                        RozmerYZ.Z = Math.Max(Math.Max(RozmerX, RozmerYZ.Y), 0.5)
                    End If
                Else
                    txtRozmerZ.Enabled = False
                End If

                'Zde se prochází podle sloupce, aby byla v každém řádku stejná tlouška, 
                'která se naukládala v předcjozím cyklu
                For icol = 0 To DirectCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Children.Count - 1
                    Dim tmpBlok As Block3DGroup = DirectCast(DirectCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Children(icol), Block3DGroup)
                    RozmerYZ.X = tmpBlok.Max.X - tmpBlok.Min.X
                    ' Each layer keeps its own X thickness and its Min corner, but takes the
                    ' common Y and Z sizes, so all layers share one cross-section.
                    tmpBlok.Expand(RozmerYZ, tmpBlok.Min, False)
                Next



                '       poslední vrstva by se měla změnit na vnější okrajový typ
                If OutputWindow1.MeshBlock1.collOfBoundaryDefinitions.Count > 0 Then
                    ' The face at X = 0 gets BC_Start and the face at the total thickness gets
                    ' BC_End, each spanning the full Y by Z section. No boundaries are made when
                    ' no definitions exist.
                    OutputWindow1.MeshBlock1.CreateBoundary(New Point3D(0, 0, 0), New Point3D(0, RozmerYZ.Y, RozmerYZ.Z), BC_Start, New Boundary3D)
                    OutputWindow1.MeshBlock1.CreateBoundary(New Point3D(RozmerX, 0, 0), New Point3D(RozmerX, RozmerYZ.Y, RozmerYZ.Z), BC_End, New Boundary3D)

                End If

            Case enTypKonstrukce.roof, enTypKonstrukce.floor, enTypKonstrukce.tilted_roof
                Dim RozmerXZ As New Vector3D

                ' Rows are walked from last to first, so the last grid row lands at Y = 0 and the
                ' first row ends up on top.
                For irow = dgwSkladbaKce.Rows.Count - 1 To 0 Step -1
                    Dim tmpblok As Block3DGroup = DirectCast(dgwSkladbaKce.Rows(irow).Cells(dgwcolBlock3DGroupVrstva.Name).Value, Block3DGroup)

                    Tloustka = tmpblok.Max.Y - tmpblok.Min.Y
                    ' Each layer moves so it starts at the running height rngY and keeps its own
                    ' size.
                    tmpblok.Expand(tmpblok.Max - tmpblok.Min,
                                   New Point3D(0, rngY, 0), False)

                    'naplnění OutputWindow
                    DirectCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Children.Add(tmpblok)

                    ' Same check as for a wall, but here the first layer that cannot stretch in X
                    ' fixes the span in X.
                    If Not tmpblok.IsDistensible.x Then
                        If RozmerXZ.X = 0 Then
                            RozmerXZ.X = tmpblok.Max.X - tmpblok.Min.X
                        Else
                            If Not MyMath.AreEqual(CSng(RozmerXZ.X), CSng(tmpblok.Max.X - tmpblok.Min.X), 0.00001) Then
                                Services.mboxEx(My.Resources.str_Konstrukce_obsahuje_dve_heterogenni_x)
                            End If
                        End If
                    End If


                    If Not tmpblok.IsDistensible.z Then
                        If RozmerXZ.Z = 0 Then
                            RozmerXZ.Z = tmpblok.Max.Z - tmpblok.Min.Z
                        Else
                            If Not MyMath.AreEqual(CSng(RozmerXZ.Z), CSng(tmpblok.Max.Z - tmpblok.Min.Z), 0.00001) Then
                                Services.mboxEx(My.Resources.str_Konstrukce_obsahuje_dve_heterogenni_z)
                            End If
                        End If
                    End If

                    ' rngY becomes the total thickness and the start height of the next layer.
                    rngY += Tloustka
                Next


                If RozmerXZ.X = 0 Then
                    txtRozmerX.Enabled = True
                    If txtRozmerX.GetText > 0 Then
                        ' Millimetres to metres, as for the wall height.
                        RozmerXZ.X = txtRozmerX.GetText / 1000
                    Else
                        ' X is settled before Z, so this fallback may still see Z as zero and then
                        ' gives at least 0.5.
                        RozmerXZ.X = Math.Max(Math.Max(rngY, RozmerXZ.Z), 0.5)
                    End If
                Else
                    txtRozmerX.Enabled = False
                End If
                If RozmerXZ.Z = 0 Then
                    txtRozmerZ.Enabled = True
                    If txtRozmerZ.GetText > 0 Then
                        RozmerXZ.Z = txtRozmerZ.GetText / 1000
                    Else
                        RozmerXZ.Z = Math.Max(Math.Max(rngY, RozmerXZ.X), 0.5)
                    End If
                Else
                    txtRozmerZ.Enabled = False
                End If

                For icol = 0 To DirectCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Children.Count - 1
                    Dim tmpBlok As Block3DGroup = DirectCast(DirectCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Children(icol), Block3DGroup)
                    ' Each layer keeps its own Y thickness and its Min corner, and takes the
                    ' common X and Z sizes.
                    tmpBlok.Expand(New Vector3D(RozmerXZ.X, tmpBlok.Max.Y - tmpBlok.Min.Y, RozmerXZ.Z), tmpBlok.Min, False)
                Next

                'u podlahy nebo střechy se automaticky nastaví spodní 
                'deska pro podlahu jako venkovní okrajová deska a 
                'horná deska pro střechu jako venkovní okrajová deska
                If cbTypKonstrukce.SelectedValues = enTypKonstrukce.floor Then
                    If OutputWindow1.MeshBlock1.collOfBoundaryDefinitions.Count > 0 Then
                        ' For a floor, the bottom face at Y = 0 gets BC_Start (the str_venkovni
                        ' definition) and the top face at rngY gets BC_End.
                        OutputWindow1.MeshBlock1.CreateBoundary(New Point3D(0, 0, 0), New Point3D(RozmerXZ.X, 0, RozmerXZ.Z), BC_Start, New Boundary3D)
                        OutputWindow1.MeshBlock1.CreateBoundary(New Point3D(0, rngY, 0), New Point3D(RozmerXZ.X, rngY, RozmerXZ.Z), BC_End, New Boundary3D)
                    End If
                Else

                    If OutputWindow1.MeshBlock1.collOfBoundaryDefinitions.Count > 0 Then
                        ' For roofs the two conditions are swapped: BC_End goes on the bottom face
                        ' and BC_Start on the top.
                        OutputWindow1.MeshBlock1.CreateBoundary(New Point3D(0, 0, 0), New Point3D(RozmerXZ.X, 0, RozmerXZ.Z), BC_End, New Boundary3D)
                        OutputWindow1.MeshBlock1.CreateBoundary(New Point3D(0, rngY, 0), New Point3D(RozmerXZ.X, rngY, RozmerXZ.Z), BC_Start, New Boundary3D)
                    End If

                End If

            ' A free 3D construction is not rebuilt from the grid, but the refresh and text box
            ' update below still run.
            Case enTypKonstrukce.free_3D

        End Select

        'refresh 3d scény
        OutputWindow1.BackupAndRefresh(False, True)
        With OutputWindow1.MeshBlock1
            ' The text boxes show the whole mesh's extents in millimetres, rounded to one decimal.
            ' Example: 0.2535 m is shown as 253.5.
            txtRozmerX.Text = Math.Round((.Max.X - .Min.X) * 1000, 1)
            txtRozmerY.Text = Math.Round((.Max.Y - .Min.Y) * 1000, 1)
            txtRozmerZ.Text = Math.Round((.Max.Z - .Min.Z) * 1000, 1)
            ' These settings come from the whole mesh block and replace the enabling decided
            ' earlier in the method.
            txtRozmerX.Enabled = .IsDistensible.x
            txtRozmerY.Enabled = .IsDistensible.y
            txtRozmerZ.Enabled = .IsDistensible.z
        End With
        ' Assigning the property its own value runs its setter again with the current view mode.
        OutputWindow1.ViewMode = OutputWindow1.ViewMode
    End Sub

    ''' <summary>
    ''' Turns the current model when the construction type changes, so the thickness runs along X
    ''' for a wall and along Y for a roof or floor. Then it sets which axes blocks of type
    ''' hmozdinky_kvazihomogenni may stretch in. The parameters are untyped and are compared with
    ''' enTypKonstrukce values. Any pair not listed, such as wall to wall, rotates nothing but still
    ''' resets the stretch flags.
    ''' </summary>
    Private Sub OtocitKonstrukci(ByVal OldTypKce, ByVal newTypKce)

        Select Case newTypKce
            Case enTypKonstrukce.wall
                '-------------------------------------------------------------------------------------------------------
                'ze střechy (podlahy) se stane stěna
                'otočet celou konstrukci tak, aby x byla směr horizontální tloušťky stěny 
                '-------------------------------------------------------------------------------------------------------
                Select Case OldTypKce
                    Case enTypKonstrukce.roof, enTypKonstrukce.tilted_roof
                        ' A quarter turn about the Z axis through the origin, followed by a shift
                        ' along X by the group's Y extent before the turn, so the former roof
                        ' thickness now runs along X.
                        TryCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Rotate(New System.Windows.Media.Media3D.Vector3D(0, 0, 1), New Point3D, 90.0, New System.Windows.Media.Media3D.Vector3D(TryCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Max.Y, 0, 0))
                        ' Child group 1 gets the same turn so it stays aligned with the layers;
                        ' its shift is read from group 0 after group 0 has already been turned.
                        TryCast(OutputWindow1.MeshBlock1.Children(1), Block3DGroup).Rotate(New System.Windows.Media.Media3D.Vector3D(0, 0, 1), New Point3D, 90.0, New System.Windows.Media.Media3D.Vector3D(TryCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Max.Y, 0, 0))
                    Case enTypKonstrukce.floor
                        ' From a floor the turn is the other way (-90°), with the shift taken
                        ' along Y from group 0's X extent.
                        TryCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Rotate(New System.Windows.Media.Media3D.Vector3D(0, 0, 1), New Point3D, -90.0, New System.Windows.Media.Media3D.Vector3D(0, TryCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Max.X, 0))
                        TryCast(OutputWindow1.MeshBlock1.Children(1), Block3DGroup).Rotate(New System.Windows.Media.Media3D.Vector3D(0, 0, 1), New Point3D, -90.0, New System.Windows.Media.Media3D.Vector3D(0, TryCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Max.X, 0))
                        'u podlahy se musí změnit okrajové podmínky
                End Select
                ' In a wall these blocks may not stretch along X, the thickness, but may stretch
                ' in Y and Z.
                For Each block As Block3D In OutputWindow1.MeshBlock1.collOfBlock3D
                    'to je pro vsechny, jen to zdvojim, az zjistim, jak pracovat s okrajovými podm.
                    If block.typVrstvy = enTypVrstvy.hmozdinky_kvazihomogenni Then
                        block.IsDistensible = New bPseudoVector3D(False, True, True)
                    End If
                Next

            Case enTypKonstrukce.roof, enTypKonstrukce.tilted_roof
                '---------------------------------------------------------------------------------------------------------
                'ze stěny se stane střecha
                'otočit konstrukci tak, aby y odpovídala tloušťce střechy (podlahy)
                '---------------------------------------------------------------------------------------------------------
                Select Case OldTypKce
                    Case enTypKonstrukce.wall
                        '       stěna
                        TryCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Rotate(New System.Windows.Media.Media3D.Vector3D(0, 0, 1), New Point3D, -90.0, New System.Windows.Media.Media3D.Vector3D(0, TryCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Max.X, 0))
                        TryCast(OutputWindow1.MeshBlock1.Children(1), Block3DGroup).Rotate(New System.Windows.Media.Media3D.Vector3D(0, 0, 1), New Point3D, -90.0, New System.Windows.Media.Media3D.Vector3D(0, TryCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Max.X, 0))
                    Case enTypKonstrukce.floor
                        ' Going from floor to roof, the layer order is turned upside down about
                        ' the mesh centre Stred only if the user answers Yes.
                        If Services.mboxq(My.Resources.str_Otocit_poradi_vrstev) = DialogResult.Yes Then
                            TryCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Rotate(New System.Windows.Media.Media3D.Vector3D(0, 0, 1), OutputWindow1.MeshBlock1.Stred, 180.0, New System.Windows.Media.Media3D.Vector3D(0, 0, 0))
                        End If
                        ' Group 1 is turned 180° whatever the user answered.
                        TryCast(OutputWindow1.MeshBlock1.Children(1), Block3DGroup).Rotate(New System.Windows.Media.Media3D.Vector3D(0, 0, 1), OutputWindow1.MeshBlock1.Stred, 180.0, New System.Windows.Media.Media3D.Vector3D(0, 0, 0))

                        'u podlahy se musí změnit okrajové podmínky
                    Case enTypKonstrukce.tilted_roof, enTypKonstrukce.roof

                End Select
                For Each block As Block3D In OutputWindow1.MeshBlock1.collOfBlock3D
                    If block.typVrstvy = enTypVrstvy.hmozdinky_kvazihomogenni Then
                        ' In a roof or floor these blocks may not stretch along Y, now the
                        ' thickness, but may stretch in X and Z.
                        block.IsDistensible = New bPseudoVector3D(True, False, True)
                    End If
                Next

            Case enTypKonstrukce.floor
                '-------------------------------------------------------------
                'ze stěny se stane podlaha 
                '-------------------------------------------------------------
                Select Case OldTypKce
                    Case enTypKonstrukce.wall
                        '       stěna
                        TryCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Rotate(New System.Windows.Media.Media3D.Vector3D(0, 0, 1), New Point3D, 90.0, New System.Windows.Media.Media3D.Vector3D(TryCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Max.Y, 0, 0))
                        TryCast(OutputWindow1.MeshBlock1.Children(1), Block3DGroup).Rotate(New System.Windows.Media.Media3D.Vector3D(0, 0, 1), New Point3D, 90.0, New System.Windows.Media.Media3D.Vector3D(TryCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Max.Y, 0, 0))
                    Case enTypKonstrukce.roof, enTypKonstrukce.tilted_roof
                        '       střecha
                        If Services.mboxq(My.Resources.str_Otocit_poradi_vrstev) = DialogResult.Yes Then
                            ' Same question as floor to roof: the layers are flipped about Stred
                            ' only on Yes, while group 1 is always flipped.
                            TryCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Rotate(New System.Windows.Media.Media3D.Vector3D(0, 0, 1), OutputWindow1.MeshBlock1.Stred, 180.0, New System.Windows.Media.Media3D.Vector3D(0, 0, 0))
                        End If
                        TryCast(OutputWindow1.MeshBlock1.Children(1), Block3DGroup).Rotate(New System.Windows.Media.Media3D.Vector3D(0, 0, 1), OutputWindow1.MeshBlock1.Stred, 180.0, New System.Windows.Media.Media3D.Vector3D(0, 0, 0))
                End Select

                For Each block As Block3D In OutputWindow1.MeshBlock1.collOfBlock3D
                    If block.typVrstvy = enTypVrstvy.hmozdinky_kvazihomogenni Then
                        block.IsDistensible = New bPseudoVector3D(True, False, True)
                    End If
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Writes the model to its task file and returns whether MeshBlock1.Save succeeded. It asks for
    ''' a path first when the task has none. Returns False when there is nothing to save, when the
    ''' dialog is cancelled, or when any exception occurs.
    ''' </summary>
    Public Function Save(Optional ByVal confirmSave As Boolean = True) As Boolean
        Try
            ' When there are no blocks and no boundaries, the function leaves without a Return, so
            ' it gives the Boolean default False and writes nothing.
            If OutputWindow1.MeshBlock1.collOfBlock3D.Count = 0 And OutputWindow1.MeshBlock1.collOfBoundary3D.Count = 0 Then Exit Function

            'Save input boundary definitions
            For Each okmd In OutputWindow1.MeshBlock1.collOfBoundaryDefinitions
                Dim Okmz As New Boundary3DGroup
                Okmz.BoundaryCondition = CType(okmd, BoundaryConditionDefinition)
                ' Each definition is handed to CreateBoundary inside its own group, with a
                ' zero-size box at the origin and Nothing in place of a Boundary3D.
                OutputWindow1.MeshBlock1.CreateBoundary(New Point3D(0, 0, 0), New Point3D(0, 0, 0), Okmz, Nothing)
            Next

            ' An empty path marks a task that has never been saved.
            If OutputWindow1.MeshBlock1.UlohaFullPath = "" Then
                'Pokud je uložené jako nová úloha
                OutputWindow1.MeshBlock1.UlohaFullPath = Services.SaveAs(My.Settings.WorkingDir, My.Resources.str_soubory_Real & "  (*.real)|*.real", Nothing)
                ' A cancelled dialog gives no path: nothing is saved.
                If OutputWindow1.MeshBlock1.UlohaFullPath = "" Then Return False
                ' The short name is everything after the last backslash, with ".real" removed:
                ' "...\stena.real" becomes "stena". A path with no backslash is kept whole.
                UlohaShortName = OutputWindow1.MeshBlock1.UlohaFullPath.Remove(0, OutputWindow1.MeshBlock1.UlohaFullPath.LastIndexOfAny("\") + 1).Replace(".real", "")
                Me.Text = UlohaShortName
                OutputWindow1.Title = Me.Text
                lblProjektUlohaName.Text = My.Resources.str_Soubor & OutputWindow1.MeshBlock1.UlohaFullPath
            End If


            ' Fixed-type constructions always reset the view before saving. A free 3D model resets
            ' it only if a backup for reset exists and the user agrees.
            If OutputWindow1.MeshBlock1.typKce <> enTypKonstrukce.free_3D Then
                OutputWindow1.ResetView()
            ElseIf OutputWindow1.zalohaBlokuProReset.Count > 0 Then
                If Services.mboxQEx(My.Resources.str_Pomoci_nastroje_Docasna_guma_jste) = DialogResult.Yes Then
                    OutputWindow1.ResetView()
                End If
            End If

            ' The period text is assigned to perioda_h through VB's implicit conversion; text that
            ' does not convert ends up in the Catch below.
            OutputWindow1.MeshBlock1.perioda_h = txtPerioda.Text

            ' The path goes on the recent-file list before the write, so it is listed even if
            ' MeshBlock1.Save then fails.
            MDIParent1.mruList.AddItem(OutputWindow1.MeshBlock1.UlohaFullPath)

            Return OutputWindow1.MeshBlock1.Save(OutputWindow1.MeshBlock1.UlohaFullPath, confirmSave)
        Catch ex As Exception
            ' Every exception is turned into False, with no message.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the task at the given path into this window. It updates the title and file label, then
    ''' runs Post_Open_Tasks, hooks both climate controls to UcKlima_dataChanged and refreshes the
    ''' view. A task already open in another window is refused.
    ''' </summary>
    Public Sub OtevřítUlohu(ByVal _UlohaFullPath As String)

        ' The output window is hidden before any check; the refusal path below leaves it hidden.
        OutputWindow1.Hide()

        ' The refusal comes before the path is stored, so this window keeps its current task.
        If MDIParent1.UlohaIsOpen(_UlohaFullPath, Me) Then
            Services.mboxEx(My.Resources.str_Tato_uloha_je_jiz_otevrena_jinem_okne)
            Exit Sub
        End If

        OutputWindow1.MeshBlock1.UlohaFullPath = _UlohaFullPath

        UlohaShortName = OutputWindow1.MeshBlock1.UlohaFullPath.Remove(0, OutputWindow1.MeshBlock1.UlohaFullPath.LastIndexOfAny("\") + 1).Replace(".real", "")

        Me.Text = UlohaShortName
        lblProjektUlohaName.Text = My.Resources.str_Soubor & OutputWindow1.MeshBlock1.UlohaFullPath

        ' ReadXml runs only for an existing file. A missing non-empty path shows an error, and an
        ' empty path shows nothing; in both cases the later steps still run on the current mesh.
        If File.Exists(OutputWindow1.MeshBlock1.UlohaFullPath) Then
            OutputWindow1.MeshBlock1.ReadXml(OutputWindow1.MeshBlock1.UlohaFullPath)
        ElseIf OutputWindow1.MeshBlock1.UlohaFullPath <> "" Then
            Services.mboxErr("Úloha " & OutputWindow1.MeshBlock1.UlohaFullPath & " neexistuje")
        End If


        Post_Open_Tasks()

        ' The handlers are attached after the file is read and Post_Open_Tasks has run; each call
        ' adds them again.
        AddHandler UcKlimaVnitrni.dataChanged, AddressOf UcKlima_dataChanged
        AddHandler UcKlimaVnejsi.dataChanged, AddressOf UcKlima_dataChanged

        ' Refresh with a backup, using the same routine that ends CreateMeshFromDgwRows but with
        ' True as the first argument.
        OutputWindow1.BackupAndRefresh(True, True)
    End Sub


End Class
