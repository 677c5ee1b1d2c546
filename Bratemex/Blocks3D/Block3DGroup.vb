' Groups 3D blocks and boundaries into a hierarchy and flattens it so that whole-group operations
' reach every leaf. Set_MeshBlockCollections walks the visual children, recursing into nested
' groups, and fills the shared collections. Selected, the mesh flags, RefreshVisualModels, Rotate
' and Expand then iterate those collections, so they see only what the last call collected and it
' must run again after the children change. ViewMode instead walks Children directly. Expand moves
' and resizes the group and its leaves and reports thickness changes along axes that cannot
' stretch, rather than preventing them.
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports Bratemex.MyMath

Namespace Blocks3D
Public Class Block3DGroup
    Inherits Block3D
    Dim SelectedColor As Color

    ''' <summary>
    ''' Rebuilds the flattened collections from Children. Type tests use exact type equality, so a
    ''' child whose runtime type is a subclass not named in a branch goes into no collection. Each
    ''' child inherits this group's MyMeshBlock. That value is only set here when this object is
    ''' exactly a MeshBlock3D; otherwise the group passes on whatever value it already holds.
    ''' </summary>
    Public Sub Set_MeshBlockCollections()
        ' Clearing first makes repeated calls rebuild the lists instead of appending duplicates.
        collOfBlock3D.Clear()
        collOfBlock3DGroups.Clear()
        collOfBoundary3D.Clear()
        Dim typeOfVisual As Type
        typeOfVisual = Me.GetType
        If typeOfVisual Is GetType(MeshBlock3D) Then
            Me.MyMeshBlock = Me
        End If


        Dim typeOfSubVisual As Type
        For Each visual In Me.Children
            Dim blok = TryCast(visual, Block3D)
            ' Assigned before any recursion, so a nested group hands the same mesh block further
            ' down.
            blok.MyMeshBlock = Me.MyMeshBlock
            typeOfSubVisual = visual.GetType
            If typeOfSubVisual Is GetType(Block3D) Then
                collOfBlock3D.Add(visual)
            ElseIf typeOfSubVisual Is GetType(Boundary3D) Then
                collOfBoundary3D.Add(visual)
            ElseIf typeOfSubVisual = GetType(Block3DGroup) Then
                Dim block3DGroupy = TryCast(visual, Block3DGroup)
                collOfBlock3DGroups.Add(block3DGroupy)
                ' The nested group rebuilds its own lists first, and its groups, blocks and
                ' boundaries are then appended here. As a result every ancestor holds all
                ' descendants, not just its direct children.
                block3DGroupy.Set_MeshBlockCollections()
                For Each block3DGroup As Block3DGroup In block3DGroupy.collOfBlock3DGroups
                    collOfBlock3DGroups.Add(block3DGroup)
                Next
                For Each block3D As Block3D In block3DGroupy.collOfBlock3D
                    collOfBlock3D.Add(block3D)
                Next
                For Each boundary3D As Boundary3D In block3DGroupy.collOfBoundary3D
                    collOfBoundary3D.Add(boundary3D)
                Next
            ElseIf typeOfSubVisual = GetType(Boundary3DGroup) Then
                ' A boundary group contributes only its contents. Unlike the Block3DGroup branch,
                ' the boundary group itself is not added to collOfBlock3DGroups.
                Dim boundary3Dgroupy = TryCast(visual, Boundary3DGroup)
                boundary3Dgroupy.Set_MeshBlockCollections()
                For Each block3DGroup As Block3DGroup In boundary3Dgroupy.collOfBlock3DGroups
                    collOfBlock3DGroups.Add(block3DGroup)
                Next
                For Each block3D As Block3D In boundary3Dgroupy.collOfBlock3D
                    collOfBlock3D.Add(block3D)
                Next
                For Each boundary3D As Object In boundary3Dgroupy.collOfBoundary3D
                    collOfBoundary3D.Add(boundary3D)
                Next
            End If
        Next

        ' Filtered after the child loop so that blocks from nested groups are included. The match
        ' compares Matter.ID with the text name of the enum member.
        collOfVzduchMezer.Clear()
        For Each block3D As Block3D In collOfBlock3D
            If block3D.Matter.ID = enTypVrstvy.vzduchMezeraLambdaAutoPocitana.ToString Then
                collOfVzduchMezer.Add(block3D)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Microsoft.VisualBasic Collection objects are 1-based and hold Object. That is why the loops
    ''' below run from 1 to Count and why member calls on the items are late-bound.
    ''' </summary>
    Public Property collOfBlock3DGroups As New Collection
    Public Property collOfBlock3D As New Collection
    Public Property collOfBoundary3D As New Collection
    ''' <summary>
    ''' Air gap blocks whose lambda is calculated (filled by Set_MeshBlockCollections).
    ''' </summary>
    Public Property collOfVzduchMezer As New Collection


    ''' <summary>
    ''' Also sizes the boundary condition definition that Boundary3DGroup creates.
    ''' </summary>
    Public Const pocetObdobiCelkem As UInt32 = 24
    Public PocetObdobiAktualnePocitanych As UInt32
    Private _posledniObdobi730540 As enObdobi = enObdobi.obdobi9
    Public Property posledniObdobi730540 As enObdobi
        Get
            Return _posledniObdobi730540
        End Get
        Set(value As enObdobi)
            _posledniObdobi730540 = value
        End Set
    End Property

    Dim _Selected As Boolean
    ''' <summary>
    ''' The setter pushes the flag to every collected block but not to boundaries. Blocks added
    ''' since the last Set_MeshBlockCollections call are missed.
    ''' </summary>
    Property Selected As Boolean
        Get
            Return _Selected
        End Get
        Set(value As Boolean)
            _Selected = value
            Dim pocet As Integer = collOfBlock3D.Count
            For index = 1 To pocet
                collOfBlock3D(index).selected = _Selected
            Next
        End Set
    End Property

    Dim _bShowBasicMesh As Boolean
    ''' <summary>
    ''' Default indexed property, so group(obdobi) = True sets it. The getter ignores obdobi because
    ''' one flag is shared by all periods. The setter also copies this group's wireframe colour and
    ''' its ViewMode to each block, keeping them in step with the group.
    ''' </summary>
    Default Property bShowBasicMesh(obdobi As enObdobi) As Boolean
        Get
            Return _bShowBasicMesh
        End Get
        Set(value As Boolean)
            _bShowBasicMesh = value
            Dim count As Integer
            count = collOfBlock3D.Count
            For i = 1 To count
                Dim block3D = DirectCast(collOfBlock3D(i), Block3D)
                block3D.WireframeColor = Me.WireframeColor
                block3D.bShowBasicMesh = value
                block3D.ViewMode(obdobi) = Me.ViewMode(obdobi)
            Next

        End Set
    End Property

    Dim _bShowActualMesh As Boolean
    ''' <summary>
    ''' Works like bShowBasicMesh but sets the actual-mesh flag on each block; it is not the default
    ''' property.
    ''' </summary>
    Property bShowActualMesh(obdobi As enObdobi) As Boolean
        Get
            Return _bShowActualMesh
        End Get
        Set(value As Boolean)
            _bShowActualMesh = value
            For i = 1 To collOfBlock3D.Count
                Dim block3D = DirectCast(collOfBlock3D(i), Block3D)
                block3D.WireframeColor = Me.WireframeColor
                block3D.bShowActualMesh = value
                block3D.ViewMode(obdobi) = Me.ViewMode(obdobi)
            Next

        End Set
    End Property

    ''' <summary>
    ''' Only leaf blocks and boundaries are refreshed. Nested groups need no call because their
    ''' leaves are already in the flattened collections.
    ''' </summary>
    Public Sub RefreshVisualModels(konstrukce As Boolean, sit As Boolean)
        For Each block3D As Block3D In collOfBlock3D
            block3D.RefreshVisualModels(konstrukce, sit)
        Next

        For Each Boundary3D As Boundary3D In collOfBoundary3D
            Boundary3D.RefreshVisualModels(konstrukce, sit)
        Next
    End Sub

    Dim _ViewMode As enViewMode
    ''' <summary>
    ''' The getter returns one value whatever obdobi is. The setter walks direct Children rather
    ''' than the flattened collections, so it works before Set_MeshBlockCollections has run. Groups
    ''' recurse, and plain Boundary3D children take the value without a period.
    ''' </summary>
    Property ViewMode(obdobi As enObdobi) As enViewMode
        Get
            Return _ViewMode
        End Get
        Set(value As enViewMode)
            _ViewMode = value
            Dim typeOfSubVisual As Type
            For Each visual In Me.Children
                typeOfSubVisual = visual.GetType
                If typeOfSubVisual = GetType(Block3DGroup) Then
                    TryCast(visual, Block3DGroup).ViewMode(obdobi) = value
                ElseIf typeOfSubVisual = GetType(Block3D) Then
                    Dim block3D = TryCast(visual, Block3D)
                    block3D.ViewMode(obdobi) = value
                ElseIf typeOfSubVisual = GetType(Boundary3D) Then
                    Dim boundary3D = TryCast(visual, Boundary3D)
                    boundary3D.ViewMode = value
                ElseIf typeOfSubVisual = GetType(Boundary3DGroup) Then
                    Dim boundary3derGroup = TryCast(visual, Boundary3DGroup)
                    boundary3derGroup.ViewMode(obdobi) = value
                End If

            Next

        End Set
    End Property


    ''' <summary>
    ''' Every leaf rotates about the same axis Osa through Bod with the same angle and offset, so
    ''' the group turns as one rigid body.
    ''' </summary>
    Public Overloads Sub Rotate(Osa As Vector3D, Bod As Point3D, angle As Double, offset As Vector3D)
        Dim pocet As Integer
        pocet = collOfBlock3D.Count
        For index = 1 To pocet
            collOfBlock3D(index).RotateBlock(Osa, Bod, angle, offset)
        Next
        pocet = collOfBoundary3D.Count
        For index = 1 To pocet
            collOfBoundary3D(index).RotateBlock(Osa, Bod, angle, offset)
        Next
    End Sub

    ''' <summary>
    ''' Returns an empty string when every requested change fits; otherwise it returns the joined
    ''' messages. Geometry is updated before any check, so a non-empty result does not undo the
    ''' move.
    ''' </summary>
    Public Function Expand(newThickness As Vector3D, newMin As Point3D, Optional ByVal expandBoundary As Boolean = False) As String
        Dim posunuti As Vector3D
        ' This shift of the group's minimum corner is applied to every leaf.
        posunuti = newMin - Me.Min
        Dim aktualniTloustka As Vector3D = Me.Max - Me.Min
        Dim ErrorMessage As String = ""
        Me.Min = newMin
        Me.Max = Me.Min + newThickness
        'aktualizuji vsechny Block3D ve Skupine
        Dim count As Integer
        count = collOfBlock3D.Count
        For i = 1 To count
            Dim block3D = DirectCast(collOfBlock3D(i), Block3D)
            block3D.Min = block3D.Min + posunuti
            block3D.Max = block3D.Max + posunuti
            ' On a stretchable axis each block takes the whole new group thickness, measured from
            ' its own minimum. Example: group (0,0,0)-(2,3,4), newMin (1,0,0), newThickness
            ' (2,5,4), block (0,1,0)-(1,2,4). The shift (1,0,0) moves the block to
            ' (1,1,0)-(2,2,4). If y stretches, Max.Y becomes 1+5 = 6; if not, the old height 3
            ' differs from 5 and the height message is added.
            Dim newMax As Point3D
            newMax = block3D.Max
            'x
            If IsDistensible.x Then
                newMax.X = block3D.Min.X + newThickness.X
            Else
                If AreEqual(aktualniTloustka.X, newThickness.X) = False Then
                    ErrorMessage = String.Format( _
                                    My.Resources.Resources.str_Tloustku_skupiny_ve_smeru_nelze, Me.name)
                End If
            End If
            'y
            If IsDistensible.y Then
                newMax.Y = block3D.Min.Y + newThickness.Y
            Else
                ' The Contains test keeps the height message from being repeated once per block.
                If AreEqual(aktualniTloustka.Y, newThickness.Y) = False AndAlso Not ErrorMessage.Contains(String.Format(My.Resources.Resources.str_Vysku_skupiny_ve_smeru_nelze_zmenit, Me.name)) Then
                    ErrorMessage &= String.Format( _
                                    My.Resources.Resources.str_Vysku_skupiny_ve_smeru_nelze_zmenit, Me.name)
                End If
            End If
            'z
            If IsDistensible.z Then
                newMax.Z = block3D.Min.Z + newThickness.Z
            Else
                If AreEqual(aktualniTloustka.Z, newThickness.Z) = False AndAlso Not ErrorMessage.Contains(String.Format(My.Resources.Resources.str_Sirku_ve_smeru_nelze_zmenit, Me.name)) Then
                    ErrorMessage &= String.Format( _
                                    My.Resources.Resources.str_Sirku_ve_smeru_nelze_zmenit, Me.name)
                End If
            End If
            block3D.Max = newMax
        Next

        ' Boundaries move only on request. When this is skipped they keep their old position even
        ' though the group has moved.
        If expandBoundary = True Then
            'aktualizuji vsechny Boundary3D ve Skupine
            count = collOfBoundary3D.Count
            For i = 1 To count
                Dim boundary3D = DirectCast(collOfBoundary3D(i), Boundary3D)
                boundary3D.Min = boundary3D.Min + posunuti
                boundary3D.Max = boundary3D.Max + posunuti
                Dim newMax As Point3D
                newMax = boundary3D.Max
                'x
                If IsDistensible.x Then
                    newMax.X = boundary3D.Min.X + newThickness.X
                Else
                    ' Unlike the block loop, boundary messages are not deduplicated, so each
                    ' boundary adds its own copy.
                    If Not AreEqual(aktualniTloustka.X, newThickness.X) Then
                        ErrorMessage &= String.Format(vbCrLf & My.Resources.Resources.str_Tloustku_hranicni_podminky_skupiny, Me.name)
                    End If
                End If
                'y
                If IsDistensible.y Then
                    newMax.Y = boundary3D.Min.Y + newThickness.Y
                Else
                    If Not AreEqual(aktualniTloustka.Y, newThickness.Y) Then
                        ErrorMessage &= String.Format( _
                                        My.Resources.Resources.str_Vysku_hranicni_podminky_skupiny_ve, Me.name)
                    End If
                End If
                'z
                If IsDistensible.z Then
                    newMax.Z = boundary3D.Min.Z + newThickness.Z
                Else
                    If Not AreEqual(aktualniTloustka.Z, newThickness.Z) Then
                        ErrorMessage &= String.Format( _
                                        My.Resources.Resources.str_Sirku_hranicni_podminky_skupiny_ve, Me.name)
                    End If
                End If
                boundary3D.Max = newMax
            Next
        End If

        Return ErrorMessage
    End Function

End Class
End Namespace
