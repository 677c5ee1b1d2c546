' Snaps nested 3D blocks onto the node grid of this mesh for one enObdobi value, obdobi1, and then
' fills the nodes with materials and boundary conditions. SetMeshParametres calls itself on each
' child of the Block3DGroup it is given. Each child's Min/Max corners are matched to grid-line
' indices in this object's own X, Y and Z arrays. When the group passed in is a MeshBlock3D, the
' method writes a copied Matter into every cell covered by each Block3D. It also writes each
' Boundary3D's condition onto the nodes of its face and computes area-weighted mean internal and
' external temperatures. Clashes with earlier assignments are only reported through
' WarningMessage, and any exception goes to gShowError.
Imports Bratemex.Services
Imports Bratemex.MyMath
Imports System.ComponentModel
Imports System.Threading.Thread
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering
Imports System.Windows.Controls
Imports Bratemex.vgraf
Imports System.Math
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Windows.Forms

Namespace Blocks3D
Partial Public Class MeshBlock3D : Inherits Block3DGroup : Implements IDisposable


    '''metoda provede v Objektu MeshBlock3D
    '''všechny potřebné kroky pro nastavení 
    '''hraničních podmínek, tato metoda se spustí
    '''opakovaně pro všechna nastavení
    '''využívá se také pro definici Boundary3D hraničních oblastí
    Public Sub SetMeshParametres(ByVal blockgr As Block3DGroup, ByVal obdobi1 As enObdobi)


        ' One Try wraps the whole method, so a failure part way through leaves the earlier index,
        ' material and boundary writes in place and only reports the exception.
        Try


            ' These counters are shared by every phase, first as search indices along the grid and
            ' then as node indices in the fill loops.
            Dim x_index, y_index, z_index As Integer


            ' The loop runs from 1 to Count; a group with no children skips it, which ends the
            ' recursion on that branch.
            Dim Poc As Integer = blockgr.collOfBlock3DGroups.Count
            For i As Integer = 1 To Poc
                ' CType throws if an item is not a Block3DGroup, and the Catch then stops the
                ' whole pass.
                Dim xblockgr = CType(blockgr.collOfBlock3DGroups(i), Block3DGroup)




                '-----Definice indexů-----
                For x_index = iMin(obdobi1) To iMax(obdobi1)
                    ' The scan covers this mesh's own range (its iMin..iMax, not the child's) and
                    ' records an index whose coordinate lies within 0.00001 of the child's corner.
                    ' If several grid lines match, the last one wins; if none matches, the child
                    ' keeps whatever index it had before. Example: X = {0, 0.1, 0.25, 0.4} over
                    ' the range 0..3, with a child spanning 0.1 to 0.4, gives iMin = 1 and iMax =
                    ' 3.
                    If AreEqual(X(obdobi1)(x_index), xblockgr.Min.X, 0.00001F) Then xblockgr.iMin(obdobi1) = x_index
                    If AreEqual(X(obdobi1)(x_index), xblockgr.Max.X, 0.00001F) Then xblockgr.iMax(obdobi1) = x_index
                Next
                For y_index = jMin(obdobi1) To jMax(obdobi1)
                    If AreEqual(Y(obdobi1)(y_index), xblockgr.Min.Y, 0.00001F) Then xblockgr.jMin(obdobi1) = y_index
                    If AreEqual(Y(obdobi1)(y_index), xblockgr.Max.Y, 0.00001F) Then xblockgr.jMax(obdobi1) = y_index
                Next
                For z_index = kMin(obdobi1) To kMax(obdobi1)
                    If AreEqual(Z(obdobi1)(z_index), xblockgr.Min.Z, 0.00001F) Then xblockgr.kMin(obdobi1) = z_index
                    If AreEqual(Z(obdobi1)(z_index), xblockgr.Max.Z, 0.00001F) Then xblockgr.kMax(obdobi1) = z_index
                Next
                '-----konec-definice indexu----

                SetMeshParametres(xblockgr, obdobi1)

            Next

            ' The recursive calls pass child groups, so this branch runs only for a call whose
            ' argument is a MeshBlock3D. It then reads this object's own collOfBlock3D and
            ' collOfBoundary3D rather than collections of blockgr.
            If TypeOf blockgr Is MeshBlock3D Then
                '--------------------------ziskani materialu z Block3D----------------------------------------------
                Dim Poc2 As Integer = collOfBlock3D.Count
                ' Blocks are applied in collection order, so where two blocks overlap, the later
                ' block's material ends up in the shared cells along with a warning.
                For j As Integer = 1 To Poc2
                    Dim xblock = CType(collOfBlock3D(j), Block3D)
                    '-----Definice indexů  uvnitř Block3D-----
                    For x_index = iMin(obdobi1) To iMax(obdobi1)
                        ' This uses the same tolerance snapping as for groups and gives the
                        ' block's node-index box on this mesh.
                        If AreEqual(X(obdobi1)(x_index), xblock.Min.X, 0.00001F) Then xblock.iMin(obdobi1) = x_index
                        If AreEqual(X(obdobi1)(x_index), xblock.Max.X, 0.00001F) Then xblock.iMax(obdobi1) = x_index
                    Next
                    For y_index = jMin(obdobi1) To jMax(obdobi1)
                        If AreEqual(Y(obdobi1)(y_index), xblock.Min.Y, 0.00001F) Then xblock.jMin(obdobi1) = y_index
                        If AreEqual(Y(obdobi1)(y_index), xblock.Max.Y, 0.00001F) Then xblock.jMax(obdobi1) = y_index
                    Next
                    For z_index = kMin(obdobi1) To kMax(obdobi1)
                        If AreEqual(Z(obdobi1)(z_index), xblock.Min.Z, 0.00001F) Then xblock.kMin(obdobi1) = z_index
                        If AreEqual(Z(obdobi1)(z_index), xblock.Max.Z, 0.00001F) Then xblock.kMax(obdobi1) = z_index
                    Next
                    '-----konec-definice u indexu-----
                    For x_index = xblock.iMin(obdobi1) To xblock.iMax(obdobi1) - 1
                        ' The upper bounds stop one short of iMax/jMax/kMax, so a block fills the
                        ' cells that start at each node from its min corner up to, but not
                        ' including, its max grid line. With iMin = 1 and iMax = 3, only x_index 1
                        ' and 2 get this material.
                        For y_index = xblock.jMin(obdobi1) To xblock.jMax(obdobi1) - 1
                            For z_index = xblock.kMin(obdobi1) To xblock.kMax(obdobi1) - 1
                                '----vlastni uprava hodnot v Uzel3D
                                '----porovnani se schvalnym sipkomZ-----
                                'Jestliže se odklání materiály pak se ozbykle zapíše hlášení,
                                'v této rutině nejsou upravovány hodnoty ale pouze hlášeny,
                                'uprava se provádí vzady původních definic  
                                If uzly(obdobi1)(x_index, y_index, z_index).Matter.Name IsNot Nothing AndAlso uzly(obdobi1)(x_index, y_index, z_index).Matter.Name <> xblock.Matter.Name Then
                                    ' A conflict is reported only when the node already has a
                                    ' named material that differs from the block's; each conflict
                                    ' assigns WarningMessage again. The node coordinates are
                                    ' multiplied by 1000 before formatting.
                                    WarningMessage = String.Format(My.Resources.str_Varovani_bode_neni_material, 1000 * uzly(obdobi1)(x_index, y_index, z_index).point.X, 1000 * uzly(obdobi1)(x_index, y_index, z_index).point.Y, 1000 * uzly(obdobi1)(x_index, y_index, z_index).point.Z, uzly(obdobi1)(x_index, y_index, z_index).Matter.Name, xblock.Matter.Name)
                                End If
                                '------konec porovnani---------------------------------------------------------
                                Dim NewMatter As New Matter
                                ' A fresh Matter is built for each node and the block's properties
                                ' are copied into it, so the node does not hold the block's Matter
                                ' object itself. Any property not copied here keeps the Matter
                                ' default.
                                NewMatter.Name = xblock.Matter.Name
                                NewMatter.lambda = xblock.Matter.lambda
                                NewMatter.mju = xblock.Matter.mju
                                NewMatter.emisivity1 = xblock.Matter.emisivity1
                                NewMatter.emisivity2 = xblock.Matter.emisivity2
                                NewMatter.hustota = xblock.Matter.hustota
                                NewMatter.cp = xblock.Matter.cp
                                NewMatter.R = xblock.Matter.R
                                NewMatter.Sd = xblock.Matter.Sd
                                ' This assignment runs whether or not a conflict was found, so the
                                ' current block always overrides the node's earlier material.
                                uzly(obdobi1)(x_index, y_index, z_index).Matter = NewMatter
                            Next
                        Next
                    Next
                Next
                '-------------------------ziskani hranicnich podminek z Boundary3D -------------------------- 

                Si = New PseudoVector3D(0, 0, 0)
                ' The area totals and weighted temperature sums are zeroed here because the
                ' boundary loop adds into them with +=. Without this reset, a second call for the
                ' same obdobi1 would add onto the old totals.
                Se = New PseudoVector3D(0, 0, 0)
                TiaPrum(obdobi1) = 0
                TePrum(obdobi1) = 0

                Dim Poc3 As Integer = Me.collOfBoundary3D.Count
                For j As Integer = 1 To Poc3
                    ' TryCast yields Nothing for an item that is not a Boundary3D, and the
                    ' following Min access then throws into the Catch.
                    Dim xboundary = TryCast(collOfBoundary3D(j), Boundary3D)

                    '-----Definice indexů uvnitr Boundary-----
                    For x_index = iMin(obdobi1) To iMax(obdobi1)
                        ' This snaps the boundary's box to grid indices. When Min and Max share a
                        ' coordinate, as for a flat face, both indices along that axis land on the
                        ' same grid line.
                        If AreEqual(X(obdobi1)(x_index), xboundary.Min.X, 0.00001F) Then xboundary.iMin(obdobi1) = x_index
                        If AreEqual(X(obdobi1)(x_index), xboundary.Max.X, 0.00001F) Then xboundary.iMax(obdobi1) = x_index
                    Next
                    For y_index = jMin(obdobi1) To jMax(obdobi1)
                        If AreEqual(Y(obdobi1)(y_index), xboundary.Min.Y, 0.00001F) Then xboundary.jMin(obdobi1) = y_index
                        If AreEqual(Y(obdobi1)(y_index), xboundary.Max.Y, 0.00001F) Then xboundary.jMax(obdobi1) = y_index
                    Next
                    For z_index = kMin(obdobi1) To kMax(obdobi1)
                        If AreEqual(Z(obdobi1)(z_index), xboundary.Min.Z, 0.00001F) Then xboundary.kMin(obdobi1) = z_index
                        If AreEqual(Z(obdobi1)(z_index), xboundary.Max.Z, 0.00001F) Then xboundary.kMax(obdobi1) = z_index
                    Next
                    '-----konec-definice u indexu uvnitr Boundary-----

                    '----vlastni uprava hodnot v Uzel3D
                    '----porovnani se schvalnym sipkomZ-----
                    'Jestliže se odklání hraniční podmínky pak se zpisuje hlášení,
                    'v této rutině nejsou upravovány hodnoty ale pouze hlášeny,
                    'uprava se provádí zadat původních definic  
                    Dim stredID As String = ""
                    ' Only faces perpendicular to x, y or z are handled; with no Case Else, any
                    ' other value adds neither node conditions nor area.
                    Select Case xboundary.IsPerpendicularToAxis
                        Case enAxes.x
                            'nastaveni hraničních ploch pro pomocný algoritmus 
                            'tato část kódu překopírována z části 
                            'Boundary3Dzadat_typ_sten().....      
                            For x_index = xboundary.iMin(obdobi1) To xboundary.iMax(obdobi1)
                                ' Unlike the material loops, these bounds include the max indices,
                                ' because boundary conditions are written on the nodes of the
                                ' face, edges included.
                                For y_index = xboundary.jMin(obdobi1) To xboundary.jMax(obdobi1)
                                    For z_index = xboundary.kMin(obdobi1) To xboundary.kMax(obdobi1)
                                        'porovnani se schvalnym sipkomX-----
                                        stredID = uzly(obdobi1)(x_index, y_index, z_index).Boundary.x.ID
                                        ' The node's previous ID and IshsDefinition are saved
                                        ' before the overwrite. The old ID is compared for the
                                        ' warning, and the old flag is restored on the far edges.
                                        Dim stredIsh = uzly(obdobi1)(x_index, y_index, z_index).Boundary.x.IshsDefinition
                                        uzly(obdobi1)(x_index, y_index, z_index).Boundary.x = xboundary.BoundaryCondition
                                        ' The flags are set through the node's Boundary.x after
                                        ' the assignment above, so they act on the object just
                                        ' assigned.
                                        uzly(obdobi1)(x_index, y_index, z_index).Boundary.x.IsTeDefinition = True
                                        ' Nodes on the face's upper y or z edge keep their earlier
                                        ' IshsDefinition, and every other face node gets True.
                                        ' Example: for a face spanning j 2..4 and k 5..6, only
                                        ' nodes with j = 4 or k = 6 keep the saved flag.
                                        If y_index = xboundary.jMax(obdobi1) Or z_index = xboundary.kMax(obdobi1) Then
                                            uzly(obdobi1)(x_index, y_index, z_index).Boundary.x.IshsDefinition = stredIsh
                                        Else
                                            uzly(obdobi1)(x_index, y_index, z_index).Boundary.x.IshsDefinition = True
                                        End If

                                        '------konec porovnani---------------------------------------------------------
                                        If stredID IsNot Nothing AndAlso stredID <> xboundary.BoundaryCondition.ID Then
                                            ' The warning compares the ID from before the
                                            ' overwrite, so a node whose earlier ID was Nothing
                                            ' produces no warning.
                                            WarningMessage = String.Format(My.Resources.str_Varovani_bode_neni_okrajova_podminka, 1000 * uzly(obdobi1)(x_index, y_index, z_index).point.X, 1000 * uzly(obdobi1)(x_index, y_index, z_index).point.Y, 1000 * uzly(obdobi1)(x_index, y_index, z_index).point.Z, stredID, xboundary.BoundaryCondition.ID)
                                        End If


                                    Next
                                Next
                            Next


                            ' For an x-normal face, the area is its Y extent times its Z extent.
                            ' Internal faces add the area to Si.x and area·T to TiaPrum; all other
                            ' faces add to Se.x and TePrum. Example: a 2 × 1.5 internal face at T
                            ' = 20 adds 3 to Si.x and 60 to TiaPrum.
                            If xboundary.BoundaryCondition.IsInternal Then
                                Si.x += (xboundary.Max.Y - xboundary.Min.Y) * (xboundary.Max.Z - xboundary.Min.Z)
                                TiaPrum(obdobi1) += xboundary.BoundaryCondition.OkrajovaPodminka(obdobi1).T * (xboundary.Max.Y - xboundary.Min.Y) * (xboundary.Max.Z - xboundary.Min.Z)
                            Else
                                Se.x += (xboundary.Max.Y - xboundary.Min.Y) * (xboundary.Max.Z - xboundary.Min.Z)
                                TePrum(obdobi1) += xboundary.BoundaryCondition.OkrajovaPodminka(obdobi1).T * (xboundary.Max.Y - xboundary.Min.Y) * (xboundary.Max.Z - xboundary.Min.Z)
                            End If

                        ' The same steps as the x case, applied to Boundary.y; the face's far
                        ' edges are iMax and kMax, and its area is the X extent times the Z
                        ' extent.
                        Case enAxes.y
                            'nastaveni hraničních ploch pro pomocný algoritmus 
                            'tato část kódu překopírována z části 
                            'Boundary3Dzadat_typ_sten().....   
                            For x_index = xboundary.iMin(obdobi1) To xboundary.iMax(obdobi1)
                                For y_index = xboundary.jMin(obdobi1) To xboundary.jMax(obdobi1)
                                    For z_index = xboundary.kMin(obdobi1) To xboundary.kMax(obdobi1)
                                        'porovnani se schvalnym sipkomY-----
                                        stredID = uzly(obdobi1)(x_index, y_index, z_index).Boundary.y.ID
                                        Dim stredIsh = uzly(obdobi1)(x_index, y_index, z_index).Boundary.y.IshsDefinition
                                        uzly(obdobi1)(x_index, y_index, z_index).Boundary.y = xboundary.BoundaryCondition
                                        uzly(obdobi1)(x_index, y_index, z_index).Boundary.y.IsTeDefinition = True
                                        ' The edge test here uses iMax and kMax, the two in-plane
                                        ' axes of a y-normal face.
                                        If x_index = xboundary.iMax(obdobi1) Or z_index = xboundary.kMax(obdobi1) Then
                                            uzly(obdobi1)(x_index, y_index, z_index).Boundary.y.IshsDefinition = stredIsh
                                        Else
                                            uzly(obdobi1)(x_index, y_index, z_index).Boundary.y.IshsDefinition = True
                                        End If

                                        '------konec porovnani---------------------------------------------------------
                                        If stredID IsNot Nothing AndAlso stredID <> xboundary.BoundaryCondition.ID Then
                                            WarningMessage = String.Format(My.Resources.str_Varovani_bode_neni_okrajova_podminka, 1000 * uzly(obdobi1)(x_index, y_index, z_index).point.X, 1000 * uzly(obdobi1)(x_index, y_index, z_index).point.Y, 1000 * uzly(obdobi1)(x_index, y_index, z_index).point.Z, stredID, xboundary.BoundaryCondition.ID)
                                        End If
                                    Next
                                Next
                            Next
                            ' The area and weighted temperature go into the y components of Si or
                            ' Se.
                            If xboundary.BoundaryCondition.IsInternal Then
                                Si.y += (xboundary.Max.X - xboundary.Min.X) * (xboundary.Max.Z - xboundary.Min.Z)
                                TiaPrum(obdobi1) += xboundary.BoundaryCondition.OkrajovaPodminka(obdobi1).T * (xboundary.Max.X - xboundary.Min.X) * (xboundary.Max.Z - xboundary.Min.Z)
                            Else
                                Se.y += (xboundary.Max.X - xboundary.Min.X) * (xboundary.Max.Z - xboundary.Min.Z)
                                TePrum(obdobi1) += xboundary.BoundaryCondition.OkrajovaPodminka(obdobi1).T * (xboundary.Max.X - xboundary.Min.X) * (xboundary.Max.Z - xboundary.Min.Z)
                            End If

                        ' The z case writes Boundary.z; its far edges are jMax and iMax, and its
                        ' area is the Y extent times the X extent.
                        Case enAxes.z
                            'nastaveni hraničních ploch pro pomocný algoritmus 
                            'tato část kódu překopírována z části 
                            'Boundary3Dzadat_typ_sten().....    
                            For x_index = xboundary.iMin(obdobi1) To xboundary.iMax(obdobi1)
                                For y_index = xboundary.jMin(obdobi1) To xboundary.jMax(obdobi1)
                                    For z_index = xboundary.kMin(obdobi1) To xboundary.kMax(obdobi1)
                                        'porovnani se schvalnym sipkomZ-----
                                        stredID = uzly(obdobi1)(x_index, y_index, z_index).Boundary.z.ID
                                        Dim stredIsh = uzly(obdobi1)(x_index, y_index, z_index).Boundary.z.IshsDefinition
                                        uzly(obdobi1)(x_index, y_index, z_index).Boundary.z = xboundary.BoundaryCondition
                                        uzly(obdobi1)(x_index, y_index, z_index).Boundary.z.IsTeDefinition = True
                                        ' The edge test uses jMax and iMax, the in-plane axes of a
                                        ' z-normal face.
                                        If y_index = xboundary.jMax(obdobi1) Or x_index = xboundary.iMax(obdobi1) Then
                                            uzly(obdobi1)(x_index, y_index, z_index).Boundary.z.IshsDefinition = stredIsh
                                        Else
                                            uzly(obdobi1)(x_index, y_index, z_index).Boundary.z.IshsDefinition = True
                                        End If


                                        '------konec porovnani---------------------------------------------------------
                                        If stredID IsNot Nothing AndAlso stredID <> xboundary.BoundaryCondition.ID Then
                                            WarningMessage = String.Format(My.Resources.str_Varovani_bode_neni_okrajova_podminka, 1000 * uzly(obdobi1)(x_index, y_index, z_index).point.X, 1000 * uzly(obdobi1)(x_index, y_index, z_index).point.Y, 1000 * uzly(obdobi1)(x_index, y_index, z_index).point.Z, stredID, xboundary.BoundaryCondition.ID)
                                        End If
                                    Next
                                Next
                            Next
                            ' The area and weighted temperature go into the z components of Si or
                            ' Se.
                            If xboundary.BoundaryCondition.IsInternal Then
                                Si.z += (xboundary.Max.Y - xboundary.Min.Y) * (xboundary.Max.X - xboundary.Min.X)
                                TiaPrum(obdobi1) += xboundary.BoundaryCondition.OkrajovaPodminka(obdobi1).T * (xboundary.Max.Y - xboundary.Min.Y) * (xboundary.Max.X - xboundary.Min.X)
                            Else
                                Se.z += (xboundary.Max.Y - xboundary.Min.Y) * (xboundary.Max.X - xboundary.Min.X)
                                TePrum(obdobi1) += xboundary.BoundaryCondition.OkrajovaPodminka(obdobi1).T * (xboundary.Max.Y - xboundary.Min.Y) * (xboundary.Max.X - xboundary.Min.X)
                            End If


                    End Select
                Next

                ' Dividing the area-weighted sum by the total internal area gives the mean
                ' internal temperature. Example: internal faces of area 3 at T = 20 and area 1 at
                ' T = 8 give (60 + 8) / 4 = 17. With no internal face the divisor is zero, and the
                ' result then follows the arithmetic rules of TiaPrum's element type.
                TiaPrum(obdobi1) /= (Si.x + Si.y + Si.z)
                ' The external mean uses the same weighting; the Se components are summed across
                ' all three axes, so faces of every orientation count together.
                TePrum(obdobi1) /= (Se.x + Se.y + Se.z)

            End If


        Catch ex As Exception

            ' An exception from any phase ends up here. It is passed to gShowError with the log
            ' path and e-mail setting from My.Settings, and the method returns without rethrowing.
            gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
        End Try

    End Sub

#Region "Slouží k optimalizaci "









#End Region

End Class
End Namespace
