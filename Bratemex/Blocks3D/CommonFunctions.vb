' Shared helpers for the Blocks3D model. They turn period enum values into display text, deep-copy
' serializable objects, and walk Block3DGroup trees recursively to compute bounding boxes,
' distensibility flags and layer types. Other helpers test two boxes for overlap, climb the WPF
' visual tree, map a point to mesh indices, and count children of a given type. Each tree routine
' handles a group's own blocks first and then descends into collOfBlock3DGroups. SetLayerType
' reads the IsDistensible value that SetDistensibility writes, so running SetDistensibility first
' makes the layer types match the current blocks.
Imports System.Windows.Media.Media3D
Imports System.Windows
Imports System.Windows.Media
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports Bratemex.Blocks3D


Namespace Blocks3D
Public Module CommonFunctions
#Region "Procedures"

    ''' <summary>
    ''' Navrhove and U are tested before the numeric ranges, so they get their resource strings
    ''' wherever they fall numerically. Months get a name from MyMath.MesicName for the current UI
    ''' culture. Values above December become str_obdobi plus an offset from U: a value three above
    ''' U, if it lies past December, gives str_obdobi followed by "3". Any other value returns
    ''' Nothing.
    ''' </summary>
    Public Function ObdobiToString(ByVal _obdobi As enObdobi) As String
        If _obdobi = enObdobi.Navrhove Then
            Return My.Resources.str_Navrhove
        ElseIf _obdobi = enObdobi.U Then
            Return My.Resources.str_Vypocet
        ElseIf CInt(_obdobi) >= enObdobi.January And CInt(_obdobi) <= enObdobi.December Then
            Return MyMath.MesicName(CInt(_obdobi), 1, System.Threading.Thread.CurrentThread.CurrentUICulture.Name)
        ElseIf CInt(_obdobi) > enObdobi.December Then
            Return My.Resources.str_obdobi & CStr(CInt(_obdobi) - enObdobi.U)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The copy is a serialize/deserialize round trip, so T and everything it references must be
    ''' serializable, otherwise Serialize throws.
    ''' </summary>
    Public Function DeepCopy(Of T)(ByVal item As T) As T
        Dim formatter As New BinaryFormatter
        Dim stream As New MemoryStream
        formatter.Serialize(stream, item)
        ' Serialize leaves the position at the end of the stream; without rewinding, Deserialize
        ' would find no data to read.
        stream.Seek(0, SeekOrigin.Begin)
        Dim result As T = CType(formatter.Deserialize(stream), T)
        stream.Close()
        Return result
    End Function

    ''' <summary>
    ''' The bounds start at the Single extremes so the first block always replaces them. A group
    ''' with no direct blocks ends with Max below Min. Example: blocks with Max (2,1,5) and (3,0,4)
    ''' give a group Max of (3,1,5).
    ''' </summary>
    Public Sub SetGroupMinMax(ByVal parent As Block3DGroup)
        Dim MaxX As Double = Single.MinValue
        Dim MaxY As Double = Single.MinValue
        Dim MaxZ As Double = Single.MinValue
        Dim MinX As Double = Single.MaxValue
        Dim MinY As Double = Single.MaxValue
        Dim MinZ As Double = Single.MaxValue

        ' The VB Collection is 1-based. Only direct blocks count here, not the boxes of nested
        ' groups.
        For m = 1 To parent.collOfBlock3D.Count
            With parent.collOfBlock3D.Item(m)
                Dim Pmax As Point3D = .Max
                If MaxX < Pmax.X Then MaxX = Pmax.X
                If MaxY < Pmax.Y Then MaxY = Pmax.Y
                If MaxZ < Pmax.Z Then MaxZ = Pmax.Z
                Dim Pmin As Point3D = .Min
                If MinX > Pmin.X Then MinX = Pmin.X
                If MinY > Pmin.Y Then MinY = Pmin.Y
                If MinZ > Pmin.Z Then MinZ = Pmin.Z
            End With
        Next m

        parent.Max = New Point3D(MaxX, MaxY, MaxZ)
        parent.Min = New Point3D(MinX, MinY, MinZ)
        ' Nested groups are handled after this group's box is set, each from its own blocks.
        For m = 1 To parent.collOfBlock3DGroups.Count
            SetGroupMinMax(CType(parent.collOfBlock3DGroups.Item(m), Block3DGroup))
        Next m
    End Sub

    ''' <summary>
    ''' The layer type depends on IsDistensible.Length and the number of direct blocks. Length 3
    ''' always gives homogenni. Length 2 with two blocks gives linMosty_krokve or linMosty_late,
    ''' chosen by the z flag. Length 2 with one block gives hmozdinky_kvazihomogenni. Length 1 with
    ''' three blocks gives bodoveMosty. Every other combination gives free_3D.
    ''' </summary>
    Friend Sub SetLayerType(ByVal block As Block3DGroup)
        If block.IsDistensible.Length = 3 Then
            block.typVrstvy = enTypVrstvy.homogenni
        ElseIf block.IsDistensible.Length = 2 Then
            If block.collOfBlock3D.Count = 2 Then
                If block.IsDistensible.z = False Then block.typVrstvy = enTypVrstvy.linMosty_krokve Else block.typVrstvy = enTypVrstvy.linMosty_late
            ElseIf block.collOfBlock3D.Count = 1 Then
                block.typVrstvy = enTypVrstvy.hmozdinky_kvazihomogenni
            Else
                block.typVrstvy = enTypVrstvy.free_3D
            End If
        ElseIf block.IsDistensible.Length = 1 Then
            If block.collOfBlock3D.Count = 3 Then
                block.typVrstvy = enTypVrstvy.bodoveMosty
            Else
                block.typVrstvy = enTypVrstvy.free_3D
            End If
        Else
            block.typVrstvy = enTypVrstvy.free_3D
        End If

        ' An exception in any subgroup is caught here and ends the loop, so later sibling
        ' subgroups keep their old typVrstvy.
        Try
            For i = 1 To block.collOfBlock3DGroups.Count
                SetLayerType(CType(block.collOfBlock3DGroups.Item(i), Block3DGroup))
            Next i
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' All three axes start as distensible. An axis is cleared when any direct block is not
    ''' distensible along it, or does not span the group's full BasicMesh index range on it (i for
    ''' x, j for y, k for z). Example: if the group spans i 0..10 and a block spans only i 0..5, x
    ''' is cleared. A group with no blocks stays distensible on all three axes.
    ''' </summary>
    Friend Sub SetDistensibility(ByVal block As Block3DGroup)
        Dim pseudovektor As New bPseudoVector3D
        pseudovektor.x = True : pseudovektor.y = True : pseudovektor.z = True

        For i = 1 To block.collOfBlock3D.Count
            With CType(block.collOfBlock3D.Item(i), Block3D)
                If .IsDistensible.x = False Then pseudovektor.x = False
                If .IsDistensible.y = False Then pseudovektor.y = False
                If .IsDistensible.z = False Then pseudovektor.z = False
                'Za predpokladu, ze v rovine kolma na pricny pohled na strechu by predekly bloiky byly jen po jednom.
                'V takovem pripade jsou pak moznosti pro deformaci omezeny. Coz se deje jen v pripade krajniho vazniku v priciem pohledu.
                'Tento problem je resen nasledujicim zpusobem: Pokud je predekl tvaru [1 1 1], potom je moziny kompletni posun:(x, y, z, xRot, yRot, zRot)  
                If .iMin(enObdobi.BasicMesh) <> block.iMin(enObdobi.BasicMesh) Then pseudovektor.x = False
                If .jMin(enObdobi.BasicMesh) <> block.jMin(enObdobi.BasicMesh) Then pseudovektor.y = False
                If .kMin(enObdobi.BasicMesh) <> block.kMin(enObdobi.BasicMesh) Then pseudovektor.z = False

                ' Together with the Min checks, a block keeps an axis only if it matches both ends
                ' of the group's range.
                If .iMax(enObdobi.BasicMesh) <> block.iMax(enObdobi.BasicMesh) Then pseudovektor.x = False
                If .jMax(enObdobi.BasicMesh) <> block.jMax(enObdobi.BasicMesh) Then pseudovektor.y = False
                If .kMax(enObdobi.BasicMesh) <> block.kMax(enObdobi.BasicMesh) Then pseudovektor.z = False
            End With
        Next i
        ' The whole vector is replaced, so flags from an earlier call never carry over.
        block.IsDistensible = pseudovektor

        Try
            For m = 1 To block.collOfBlock3DGroups.Count
                SetDistensibility(CType(block.collOfBlock3DGroups.Item(m), Block3DGroup))
            Next m
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' A missing file returns Nothing. Otherwise the XML is loaded into a temporary MeshBlock3D and
    ''' its basic mesh is built. The first child is cast to Block3DGroup, and the cast throws if
    ''' that child is of another type.
    ''' </summary>
    Function readBlock3DGroup(ByVal _FilePath As String) As Block3DGroup
        Dim MeshBlock3D1 As New MeshBlock3D

        If File.Exists(_FilePath) = True Then
            MeshBlock3D1.ReadXml(_FilePath)
        Else
            Return Nothing
        End If

        MeshBlock3D1.CreateBasicMesh()
        readBlock3DGroup = CType(MeshBlock3D1.Children.Item(0), Block3DGroup)
        ' Detaching the group from the temporary container means the returned group no longer
        ' belongs to that container.
        MeshBlock3D1.Children.Remove(readBlock3DGroup)
        MeshBlock3D1 = Nothing
    End Function

    ''' <summary>
    ''' The thickness defaults to 1 when the caller omits it.
    ''' </summary>
    Public Function Line(ByVal p1 As Point3D, ByVal p2 As Point3D, ByVal _color As System.Windows.Media.Color, Optional ByVal _thickness As Short = 1) As Petzold.Media3D.WireLine
        Dim Line1 As New Petzold.Media3D.WireLine
        Line1.Point1 = p1
        Line1.Point2 = p2
        Line1.Color = _color
        Line1.Thickness = _thickness
        Return Line1
    End Function

    'rutina, ktera najde P Protinajici se bloky
    Public Function BlokySeProtinaji(ByVal newblock As Block3D, ByVal collOfBlock3D As Collection) As Boolean
        ' True means newblock overlaps block1 with a non-zero volume; newblock itself is skipped by
        ' reference. Once set, True is never cleared, and an empty collection gives False.
        For Each block1 As Block3D In collOfBlock3D
            ' newblock can be a member of the collection, so it is skipped here and not compared
            ' with itself.
            If newblock Is block1 Then
            ElseIf (newblock.Min.X >= block1.Min.X And newblock.Min.X < block1.Max.X And _
           newblock.Min.Y >= block1.Min.Y And newblock.Min.Y < block1.Max.Y And _
           newblock.Min.Z >= block1.Min.Z And newblock.Min.Z < block1.Max.Z) _
           Then
                BlokySeProtinaji = True
            ElseIf (newblock.Min.X >= block1.Min.X And newblock.Min.X < block1.Max.X And _
   newblock.Min.Y >= block1.Min.Y And newblock.Min.Y < block1.Max.Y And _
   newblock.Max.Z > block1.Min.Z And newblock.Max.Z <= block1.Max.Z) _
   Then
                BlokySeProtinaji = True
            ElseIf (newblock.Min.X >= block1.Min.X And newblock.Min.X < block1.Max.X And _
   newblock.Max.Y > block1.Min.Y And newblock.Max.Y <= block1.Max.Y And _
   newblock.Min.Z >= block1.Min.Z And newblock.Min.Z < block1.Max.Z) _
   Then
                BlokySeProtinaji = True
            ElseIf (newblock.Min.X >= block1.Min.X And newblock.Min.X < block1.Max.X And _
   newblock.Max.Y > block1.Min.Y And newblock.Max.Y <= block1.Max.Y And _
   newblock.Max.Z > block1.Min.Z And newblock.Max.Z <= block1.Max.Z) _
   Then
                BlokySeProtinaji = True
            ElseIf (newblock.Max.X > block1.Min.X And newblock.Max.X < block1.Max.X And _
   newblock.Min.Y >= block1.Min.Y And newblock.Min.Y < block1.Max.Y And _
   newblock.Min.Z >= block1.Min.Z And newblock.Min.Z < block1.Max.Z) _
   Then
                BlokySeProtinaji = True
            ElseIf (newblock.Max.X > block1.Min.X And newblock.Max.X < block1.Max.X And _
  newblock.Min.Y >= block1.Min.Y And newblock.Min.Y < block1.Max.Y And _
  newblock.Max.Z > block1.Min.Z And newblock.Max.Z <= block1.Max.Z) _
  Then
                BlokySeProtinaji = True
            ElseIf (newblock.Max.X > block1.Min.X And newblock.Max.X < block1.Max.X And _
  newblock.Max.Y > block1.Min.Y And newblock.Max.Y <= block1.Max.Y And _
  newblock.Min.Z >= block1.Min.Z And newblock.Min.Z < block1.Max.Z) _
  Then
                BlokySeProtinaji = True
            ElseIf (newblock.Max.X > block1.Min.X And newblock.Max.X < block1.Max.X And _
  newblock.Max.Y > block1.Min.Y And newblock.Max.Y <= block1.Max.Y And _
  newblock.Max.Z > block1.Min.Z And newblock.Max.Z <= block1.Max.Z) _
  Then
                BlokySeProtinaji = True
            ElseIf (newblock.Min.X < block1.Max.X And newblock.Max.X > block1.Min.X And _
  newblock.Min.Y < block1.Max.Y And newblock.Max.Y > block1.Min.Y And _
  newblock.Min.Z < block1.Max.Z And newblock.Max.Z > block1.Min.Z) _
  Then
                BlokySeProtinaji = True
            End If
        Next
        Return BlokySeProtinaji
    End Function

    ''' <summary>
    ''' Only ancestors are compared, never VisualHit itself, and the type must match exactly, not a
    ''' subclass. Past the root the parent is Nothing, and calling GetType on it throws. That
    ''' exception, like a failed cast to Visual3D, is caught and gives Nothing.
    ''' </summary>
    Function ParentOfType(ByVal VisualHit As Visual3D, ByVal type1 As Type) As Visual3D
        Try
            Dim partentVisual3D As Visual3D = CType(VisualTreeHelper.GetParent(VisualHit), Visual3D)
            If partentVisual3D.GetType Is type1 Then
                ParentOfType = partentVisual3D
            Else
                ParentOfType = ParentOfType(partentVisual3D, type1)
            End If
        Catch ex As Exception
            ParentOfType = Nothing
        End Try

    End Function

    ''' <summary>
    ''' The list always holds exactly one entry: VisualHit itself if its type matches, otherwise the
    ''' nearest matching ancestor, which can be Nothing.
    ''' </summary>
    Function ListOfParentsOfType(ByVal VisualHit As Visual3D, ByVal type1 As Type) As List(Of Visual3D)
        ListOfParentsOfType = New List(Of Visual3D)
        If VisualHit.GetType Is type1 Then
            ListOfParentsOfType.Add(VisualHit)
        Else
            ListOfParentsOfType.Add(ParentOfType(VisualHit, type1))
        End If
    End Function
    ''' <summary>
    ''' The loop has no exit condition and stops only through the caught exception. That happens
    ''' when a parent is not a Visual3D, or when the walk runs past the root. In the latter case
    ''' Nothing has already been added as the last entry before GetParent fails on it.
    ''' </summary>
    Function ListOfParents(ByVal VisualHit As Visual3D) As List(Of Visual3D)
        ListOfParents = New List(Of Visual3D)
        Try
            Do
                ListOfParents.Add(VisualHit)
                VisualHit = CType(VisualTreeHelper.GetParent(VisualHit), Visual3D)
            Loop
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Each axis is searched in the mesh arrays and index limits for the OutputWindow's current
    ''' obdobi. The results go into the ByRef i, j and k. Because And does not short-circuit, all
    ''' three searches always run. The result is True only if all three succeed, and any exception
    ''' gives False.
    ''' </summary>
    Function Findpoints_ijk(ByVal p As Point3D, ByRef i As Integer, ByRef j As Integer, ByRef k As Integer, ByVal OutputWindow1 As OutputWindow) As Boolean
        Try
            Return MyMath.findValueIndexInSortedArray(p.X, OutputWindow1.MeshBlock1.X(OutputWindow1.obdobi), i, OutputWindow1.MeshBlock1.iMin(OutputWindow1.obdobi), _
                                                        OutputWindow1.MeshBlock1.iMax(OutputWindow1.obdobi)) And _
MyMath.findValueIndexInSortedArray(p.Y, OutputWindow1.MeshBlock1.Y(OutputWindow1.obdobi), j, OutputWindow1.MeshBlock1.jMin(OutputWindow1.obdobi), _
                                                           OutputWindow1.MeshBlock1.jMax(OutputWindow1.obdobi)) And _
MyMath.findValueIndexInSortedArray(p.Z, OutputWindow1.MeshBlock1.Z(OutputWindow1.obdobi), k, OutputWindow1.MeshBlock1.kMin(OutputWindow1.obdobi), _
                                                           OutputWindow1.MeshBlock1.kMax(OutputWindow1.obdobi))
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Funkce vycita pocet zadaneho childa k danemu bloku
    Public Function CountTotalofChildOfType(ByVal block1 As Object, ByVal type As Type, ByRef collOfChildOfType As Collection) As Integer
        ' The recursion descends only into children whose type is exactly Block3DGroup or
        ' Boundary3DGroup. A matching child is not searched further. A child that is not a
        ' DependencyObject makes TryCast return Nothing, and GetType then throws.
        For Each child In block1.Children
            Dim type1 As Type = TryCast(child, DependencyObject).GetType
            If type1 Is type Then
                collOfChildOfType.Add(child)
                CountTotalofChildOfType += 1
            ElseIf type1 Is GetType(Block3DGroup) Or type1 Is GetType(Boundary3DGroup) Then
                CountTotalofChildOfType += CountTotalofChildOfType(child, type, collOfChildOfType)
            End If
        Next child
    End Function

#End Region

End Module
End Namespace
