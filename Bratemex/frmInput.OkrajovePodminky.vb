' Converts between the climate grids on the tcKlima tab pages and the BoundaryConditionDefinition
' objects kept in OutputWindow1.MeshBlock1.collOfBoundaryDefinitions, and lets the user add
' further named conditions. Each definition holds a row of periods: index 0 for the design values,
' then the monthly values, the index after December for the dgwU values, and the periods after
' that for the dgw730540 rows. CreateConditionDefinitionFromDGWs reads every ucKlima into
' definitions keyed by tab text, re-points existing boundaries and finally rebuilds the mesh.
' CreateDGWFromConditionDefinition does the reverse for loading. The last tab is always a " + "
' page, which AddButtonsToTp appends and tcKlima_Selecting intercepts.
Imports Bratemex.Blocks3D
Imports Bratemex.Services
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Forms.DataVisualization.Charting
Imports Bratemex.My.Resources
Imports Bratemex.MyMath
Imports Bratemex.Material_NEW


Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one definition per ucKlima found on any tab page, replacing any stored definition
    ''' with the same ID, and then updates boundaries and the mesh. Must run before anything reads
    ''' collOfBoundaryDefinitions after an edit.
    ''' </summary>
    Private Sub CreateConditionDefinitionFromDGWs()

        For Each tp As TabPage In tcKlima.TabPages
            For Each ctrl In tp.Controls
                If TypeOf ctrl Is ucKlima Then
                    Dim klima As ucKlima = CType(ctrl, ucKlima)

                    ' Overwritten by every tab, so the last tab's row count wins; e.g. 5 rows in
                    ' dgw730540 give 17.
                    OutputWindow1.MeshBlock1.posledniObdobi730540 = klima.dgw730540.Rows.Count + 12

                    Dim bcd As New BoundaryConditionDefinition(24UI)
                    bcd.ID = tp.Text
                    bcd.IsInternal = klima.rbIsInternal.Checked
                    ' Throws if the text box does not hold a number, before anything is stored for
                    ' this tab.
                    bcd.Rhsicr = CDbl(klima.txtRhsicr.GetText)

                    ' Internal conditions get a relative humidity margin of 5, all others 0.
                    If klima.rbIsInternal.Checked = True Then
                        bcd.safetyRhMargin = 5
                    Else
                        bcd.safetyRhMargin = 0
                    End If

                    bcd.OkrajovaPodminka(0).dniVObdobi = 1
                    ' Design values go to period 0, which spans one day; cell 3 holds a surface
                    ' resistance, turned into a coefficient by 1 / R and capped at 10000 so a
                    ' resistance of 0 gives 10000 instead of infinity. Cell 4 is relative humidity
                    ' in percent, so 50 becomes 0.5 × P_sat(T).
                    bcd.OkrajovaPodminka(0).T = klima.dgwNavrhove.Rows(0).Cells(2).Value
                    'alfa ve [W/m2K]
                    bcd.OkrajovaPodminka(0).hs = Math.Min(1 / klima.dgwNavrhove.Rows(0).Cells(3).Value, 10000)
                    'P v [Pa]
                    bcd.OkrajovaPodminka(0).p = klima.dgwNavrhove.Rows(0).Cells(4).Value / 100 * P_sat(bcd.OkrajovaPodminka(0).T)
                    'Sd v [m]
                    bcd.OkrajovaPodminka(0).Sd = klima.dgwNavrhove.Rows(0).Cells(5).Value
                    'Kopie do ostatnich obdobi
                    For obd = enObdobi.January To enObdobi.December
                        ' Month obd reads grid row obd - 1; the Sd of every month is copied from
                        ' the design row, not from dgw13788.
                        bcd.OkrajovaPodminka(obd).dniVObdobi = CShort(DnuVMesici(obd))
                        bcd.OkrajovaPodminka(obd).T = klima.dgw13788.Rows(obd - 1).Cells(2).Value
                        'alfa ve [W/m2K]
                        bcd.OkrajovaPodminka(obd).hs = Math.Min(1 / klima.dgw13788.Rows(obd - 1).Cells(3).Value, 10000)
                        'P v [Pa]
                        bcd.OkrajovaPodminka(obd).p = klima.dgw13788.Rows(obd - 1).Cells(4).Value / 100 * P_sat(bcd.OkrajovaPodminka(obd).T)
                        'Sd v [m]
                        bcd.OkrajovaPodminka(obd).Sd = klima.dgwNavrhove.Rows(0).Cells(5).Value
                    Next
                    ' The period after December holds only T, hs and RsLetni from dgwU; dniVObdobi
                    ' and p are not set here.
                    bcd.OkrajovaPodminka(Blocks3D.enObdobi.December + 1).T = klima.dgwU.Rows(0).Cells(0).Value
                    bcd.OkrajovaPodminka(Blocks3D.enObdobi.December + 1).hs = Math.Min(1 / CDbl(klima.dgwU.Rows(0).Cells(1).Value), 10000)
                    bcd.OkrajovaPodminka(Blocks3D.enObdobi.December + 1).RsLetni = klima.dgwU.Rows(0).Cells(2).Value

                    ' Period obd reads dgw730540 row obd - 14, so the first period after the dgwU
                    ' one maps to row 0.
                    For obd = Blocks3D.enObdobi.December + 2 To klima.dgw730540.Rows.Count + Blocks3D.enObdobi.December
                        bcd.OkrajovaPodminka(obd).dniVObdobi = klima.dgw730540.Rows(obd - 14).Cells(1).Value
                        ' delkaObdobi730540 is shared by all tabs: the first tab that finds a zero
                        ' length sets it, and a later tab with a different length leaves it
                        ' unchanged.
                        If delkaObdobi730540(obd) = 0 Then
                            delkaObdobi730540(obd) = CByte(klima.dgw730540.Rows(obd - 14).Cells(1).Value)
                        Else
                            If delkaObdobi730540(obd) <> klima.dgw730540.Rows(obd - 14).Cells(1).Value Then
                            End If
                        End If

                        bcd.OkrajovaPodminka(obd).T = klima.dgw730540.Rows(obd - 14).Cells(2).Value
                        'alfa ve [W/m2K]
                        bcd.OkrajovaPodminka(obd).hs = Math.Min(1 / klima.dgw730540.Rows(obd - 14).Cells(3).Value, 10000)
                        'P v [Pa]
                        bcd.OkrajovaPodminka(obd).p = klima.dgw730540.Rows(obd - 14).Cells(4).Value / 100 * P_sat(bcd.OkrajovaPodminka(obd).T)
                        'Sd v [m]
                        bcd.OkrajovaPodminka(obd).Sd = klima.dgwNavrhove.Rows(0).Cells(5).Value
                    Next


                    ' The 730540 calculation is only switched off here, never on.
                    If klima.dgw730540.Rows.Count <= 1 Then
                        OutputWindow1.MeshBlock1.bVypocetDle730540 = False
                    End If
                    'Nastaveni barev do OutputWindow.color
                    If bcd.ID = My.Resources.str_vnitrni Then
                        ' The two built-in conditions get fixed colours from MDIParent1 with the
                        ' common alpha, and the tab control is tinted to match.
                        bcd.color = System.Windows.Media.Color.FromArgb(OutputWindow.alpha, MDIParent1.Oranzova.R, MDIParent1.Oranzova.G, MDIParent1.Oranzova.B)
                        klima.BackColor = MDIParent1.Oranzova
                    ElseIf bcd.ID = My.Resources.str_venkovni Then
                        bcd.color = System.Windows.Media.Color.FromArgb(OutputWindow.alpha, MDIParent1.Modra.R, MDIParent1.Modra.G, MDIParent1.Modra.B)
                        klima.BackColor = MDIParent1.Modra
                    Else
                        ' Other conditions get a random colour, drawn with one set of arguments
                        ' for internal and another for external ones.
                        If bcd.IsInternal Then
                            bcd.color = MyMath.RandomARGBMediaColor(CInt(OutputWindow.alpha), 100, 100, 50, 255, 255, 200)
                        Else
                            bcd.color = MyMath.RandomARGBMediaColor(CInt(OutputWindow.alpha), 50, 50, 100, 200, 200, 255)
                        End If
                    End If


                    ' Remove before Add because the collection is keyed by ID; a second tab with
                    ' the same text replaces the first one's definition.
                    If OutputWindow1.MeshBlock1.collOfBoundaryDefinitions.Contains(bcd.ID) Then
                        OutputWindow1.MeshBlock1.collOfBoundaryDefinitions.Remove(bcd.ID)
                    End If
                    OutputWindow1.MeshBlock1.collOfBoundaryDefinitions.Add(bcd, bcd.ID)
                End If
            Next
        Next

        'Vyvola listenery na prepis Boundaries, tudiz i BoundaryCondition v Boundaries
        'listenery v OutputWindow1

        Select Case OutputWindow1.MeshBlock1.typKce
            Case enTypKonstrukce.typPodlahaDeskove, enTypKonstrukce.free_3D

                ' Boundaries are re-pointed to the new definitions only for slab floors and free 3D
                ' tasks. Other construction types keep their previous references.
                For Each bcd As BoundaryConditionDefinition In OutputWindow1.MeshBlock1.collOfBoundaryDefinitions

                    ' Boundaries hold their own reference to a definition, matched here by ID, so
                    ' without this step they would keep the object built before.
                    For Each b As Boundary3D In OutputWindow1.MeshBlock1.collOfBoundary3D
                        If b.BoundaryCondition.ID = bcd.ID Then
                            b.BoundaryCondition = bcd
                        End If
                    Next
                    ' Boundary groups under the BoundaryGroups child carry the same reference and
                    ' are re-pointed the same way.
                    For Each bg As Boundary3DGroup In TryCast(OutputWindow1.MeshBlock1.Children(Blocks3D.enChild.BoundaryGroups), Block3DGroup).Children
                        If bg.BoundaryCondition.ID = bcd.ID Then
                            bg.BoundaryCondition = bcd
                        End If
                    Next
                Next


        End Select

        'poslední věc!!!
        ' For free_3D the existing mesh is kept.
        If OutputWindow1.MeshBlock1.typKce <> enTypKonstrukce.free_3D Then
            ' Runs last so the mesh is built from the definitions stored above.
            CreateMeshFromDgwRows()
        End If
    End Sub

    ''' <summary>
    ''' Fills the grids from the stored definitions, the reverse of
    ''' CreateConditionDefinitionFromDGWs. The two built-in IDs reuse the existing controls; any
    ''' other ID gets a new ucKlima on the current " + " tab, which is renamed, and AddButtonsToTp
    ''' appends a fresh " + " tab for the next one.
    ''' </summary>
    Private Sub CreateDGWFromConditionDefinition()

        For Each bcd As BoundaryConditionDefinition In OutputWindow1.MeshBlock1.collOfBoundaryDefinitions
            Dim klima As New ucKlima
            If bcd.ID = str_vnitrni Then
                klima = UcKlimaVnitrni
            ElseIf bcd.ID = str_venkovni Then
                klima = UcKlimaVnejsi
            Else
                tcKlima.TabPages(tcKlima.TabPages.Count - 1).Text = bcd.ID
                tcKlima.TabPages(tcKlima.TabPages.Count - 1).Controls.Add(klima)
                AddButtonsToTp(tcKlima.TabPages(tcKlima.TabPages.Count - 1))
            End If
            klima.BackColor = System.Drawing.Color.FromArgb(bcd.color.A, bcd.color.R, bcd.color.G, bcd.color.B)
            klima.rbIsInternal.Checked = bcd.IsInternal
            klima.rbIsExternal.Checked = Not bcd.IsInternal

            klima.CreateHeaders(OutputWindow1.MeshBlock1.typKce, OutputWindow1.MeshBlock1.Exterier)

            ' ''Nove vyplnovani podle obdobi

            'tab Navrhove hodnoty A
            klima.dgwNavrhove.Rows(0).Cells(2).Value = bcd.OkrajovaPodminka(0).T
            ' Inverse of the reading step: a stored hs of 10000 gives 1/10000 = 0.0001, which
            ' rounds to 0.
            klima.dgwNavrhove.Rows(0).Cells(3).Value = Math.Round(CSng(1 / bcd.OkrajovaPodminka(0).hs), 3)
            'baze 20, nulta vzdalenost, relativni vlhkost vzduchu
            klima.dgwNavrhove.Rows(0).Cells(4).Value = Math.Round(CSng(bcd.OkrajovaPodminka(0).p / P_sat(bcd.OkrajovaPodminka(0).T) * 100), 1)
            ' Only the design row shows Sd, because every other period was given that same value.
            klima.dgwNavrhove.Rows(0).Cells(5).Value = bcd.OkrajovaPodminka(0).Sd

            'tab Normova data T, alfa, relativni vlhkost, difuzni odpor
            'tab minimalni teploty 12 obdobi
            For obd = enObdobi.January To enObdobi.December
                klima.dgw13788.Rows(obd - 1).Cells(2).Value = bcd.OkrajovaPodminka(obd).T
                'alfa ve [W/m2K]
                klima.dgw13788.Rows(obd - 1).Cells(3).Value = Math.Round(CSng(1 / bcd.OkrajovaPodminka(obd).hs), 3)
                'baze 20, nulta vzdalenost
                klima.dgw13788.Rows(obd - 1).Cells(4).Value = Math.Round(CSng(bcd.OkrajovaPodminka(obd).p / P_sat(bcd.OkrajovaPodminka(obd).T) * 100), 1)
            Next


            ' The stored ratio goes back through the TextBox's Text property.
            CType(klima.txtRhsicr, TextBox).Text = bcd.Rhsicr

            'tab prenosovy odpor
            klima.dgwU.Rows(0).Cells(1).Value = Math.Round(CSng(1 / bcd.OkrajovaPodminka(Blocks3D.enObdobi.December + 1).hs), 3)
            klima.dgwU.Rows(0).Cells(0).Value = bcd.OkrajovaPodminka(Blocks3D.enObdobi.December + 1).T
            klima.dgwU.Rows(0).Cells(2).Value = bcd.OkrajovaPodminka(Blocks3D.enObdobi.December + 1).RsLetni


            ' tab 730540()
            klima.dgw730540.Rows.Clear()
            ' The grid is rebuilt with one row per period up to posledniObdobi730540; each row is
            ' labelled obd - 13, one more than its index obd - 14.
            For obd As Blocks3D.enObdobi = Blocks3D.enObdobi.obdobi1 To OutputWindow1.MeshBlock1.posledniObdobi730540
                klima.dgw730540.Rows.Add(CStr(obd - 13))
                klima.dgw730540.Rows(obd - 14).Cells(1).Value = bcd.OkrajovaPodminka(obd).dniVObdobi
                klima.dgw730540.Rows(obd - 14).Cells(2).Value = bcd.OkrajovaPodminka(obd).T
                'alfa ve [W/m2K]
                klima.dgw730540.Rows(obd - 14).Cells(3).Value = Math.Round(CSng(1 / bcd.OkrajovaPodminka(obd).hs), 3)
                'baze 20, nulta vzdalenost
                klima.dgw730540.Rows(obd - 14).Cells(4).Value = Math.Round(CSng(bcd.OkrajovaPodminka(obd).p / P_sat(bcd.OkrajovaPodminka(obd).T) * 100), 1)
            Next
            ' Subscribes each filled control so later edits raise UcKlima_dataChanged.
            AddHandler klima.dataChanged, AddressOf UcKlima_dataChanged
        Next
    End Sub
    ''' <summary>
    ''' Clicking the last tab, the " + " page, adds a condition; the click is cancelled for every
    ''' type except typPodlahaDeskove, or when the user gives no name.
    ''' </summary>
    Private Sub tcKlima_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tcKlima.Selecting
        'User cliknul na Tab x plus
        If e.TabPageIndex = (sender.controls.count) - 1 Then

            'Kvuli typOknoRotoDole
            If OutputWindow1.MeshBlock1.typKce <> enTypKonstrukce.typPodlahaDeskove Then
                mboxEx(str_Pridavat_dalsi_okrajovou_podminku_ma)
                e.Cancel = True
                Exit Sub
            End If


            If AddKlimaPlus() = False Then
                e.Cancel = True
                Exit Sub
            End If

        End If
    End Sub
    ''' <summary>
    ''' Counter for default names and control names of added conditions; it is never decremented.
    ''' </summary>
    Private ai As Integer
    ''' <summary>
    ''' Turns the " + " tab into a named condition tab and returns True, or restores the previous
    ''' selection and returns False.
    ''' </summary>
    Private Function AddKlimaPlus() As Boolean

        Dim tpSelected = tcKlima.SelectedTab()
        tcKlima.SelectTab(tcKlima.TabPages.Count - 1)

        ' Incremented before the prompt, so a cancelled prompt still uses up a number.
        ai += 1

        Dim s As String = mboxIn(str_Pojmenujte_nove_okrajove_podminky, str_Podminka & ai)


        If s = "" Then
            tcKlima.SelectedTab = tpSelected
            Return False
        Else
            ' The " + " tab itself becomes the new condition's page; AddButtonsToTp then appends a
            ' new " + " tab.
            tcKlima.SelectedTab.Text = s
            Dim klima As ucKlima

            klima = New ucKlima
            klima.Name = "ucKlima" & ai
            AddHandler klima.dataChanged, AddressOf UcKlima_dataChanged

            tcKlima.SelectedTab.Controls.Add(klima)
            AddButtonsToTp(tcKlima.SelectedTab)
            Return True
        End If
    End Function
    ''' <summary>
    ''' Adds the two wizard buttons and then appends a new " + " tab to tcKlima, so each caller that
    ''' turns the last tab into a condition page keeps a " + " tab at the end.
    ''' </summary>
    Private Sub AddButtonsToTp(ByVal tp As TabPage)

        Dim btn As New System.Windows.Forms.Button
        ' Both buttons share one click handler; they differ in Name and Text.
        AddHandler btn.Click, AddressOf btnKlimaPruvodce_Click
        ' Fixed positions: the second button sits at y = 62, below the first button's 17 + 40 with
        ' a 5 pixel gap.
        btn.Location = New System.Drawing.Point(896, 17)
        btn.Name = "btnVnitrni"
        btn.Size = New System.Drawing.Size(128, 40)
        btn.TabIndex = 0
        btn.Text = str_Pr_vodce_vnitrni_klima
        btn.UseVisualStyleBackColor = True
        tp.Controls.Add(btn)

        Dim btn2 As New System.Windows.Forms.Button
        AddHandler btn2.Click, AddressOf btnKlimaPruvodce_Click
        btn2.Location = New System.Drawing.Point(896, 62)
        btn2.Name = "btnVnejsi"
        btn2.Size = New System.Drawing.Size(128, 40)
        btn2.TabIndex = 0
        btn2.Text = str_Pr_vodce_vnejsi_klima
        btn2.UseVisualStyleBackColor = True
        tp.Controls.Add(btn2)

        Dim tpDel As New System.Windows.Forms.TabPage
        tpDel.Text = " + "

        tcKlima.Controls.Add(tpDel)
    End Sub

    ''' <summary>
    ''' Removes the tab page that is the clicked button's parent; any failure in the cast or the
    ''' removal is ignored and leaves the tabs unchanged.
    ''' </summary>
    Private Sub btnKlimaDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            tcKlima.TabPages.Remove(CType(sender, System.Windows.Forms.Button).Parent)
        Catch ex As Exception

        End Try
    End Sub


End Class
