' Holds the mesh block's node, step and result arrays and writes its block tree to XML.
' WriteBlockTree recurses through the Children of any object, choosing what to write from each
' child's short type name. The constructor creates two empty Block3DGroup children that enChild
' indexes by position, and CreateBoundary places a Boundary3D into a Block3DGroup inside a
' Boundary3DGroup under Children(enChild.BoundaryGroups), reusing a group with an identical
' condition and refusing overlapping boundaries.
Imports System.Windows.Media.Media3D
Imports Bratemex.Blocks3D.Block3D

Namespace Blocks3D
''' <summary>
''' Trida definujici rezijni blok v programu - v zasade se sklada jen z dvou bloku: hmotnych a okrajovych
''' </summary>
Partial Public Class MeshBlock3D
    Inherits Block3DGroup
    Implements IDisposable

    Private stopwatch1 As New Stopwatch
    Public UkoncitVypocet As Boolean = False

    ''' <summary>
    ''' Jagged arrays with 26 outer slots (0 to 25), the same count as the node sets in uzly; the
    ''' inner arrays stay Nothing until assigned.
    ''' </summary>
    Public dX(25)() As Double
    Public dY(25)() As Double
    Public dZ(25)() As Double

    Public X(25)() As Double
    Public Y(25)() As Double
    Public Z(25)() As Double
    ''' <summary>
    ''' Matice uzlu skuplina 26 matic pro vsechny uzly v nasvedujici poradi:
    ''' 1. konstrukce pro zimni - venkovni strana - okrajova podminka
    ''' 2. konstrukce pro zimni - vnitrni strana - horni okrajova podminka
    ''' 3. konstrukce pro letni - venkovni strana - okrajova podminka
    ''' 4. konstrukce pro letni - vnitrni strana - horni okrajova podminka
    ''' 5-15. konstrukce pro zimni - i-ta vrstva
    ''' 16-26. konstrukce pro letni - i-ta vrstva
    ''' </summary>
    Public uzly(25)(,,) As Uzel3D


    ''' <summary>
    ''' These totals have 24 entries (0 to 23), not the 26 used by the node arrays, so an index
    ''' valid for one range is not always valid for the other.
    ''' </summary>
    Public KondenzaceV_Obdobi_kg(23) As Double
    Public PotencialOdparuV_obdobi_kg(23) As Double

    Public Vlhkost_kg(23) As Double

    Public testKonvergenceVapour(23) As Double
    Public TestKonvergenceHeat(23) As Double
    ''' <summary>
    ''' Kolekce definici okrajovych podminek
    ''' </summary>
    Public collOfBoundaryDefinitions As New Collection
    Public frmPocitam As New frmIsCalculating

    Public Si As New PseudoVector3D
    Public Se As New PseudoVector3D

    Public TePrum(25) As Double
    Public TiaPrum(25) As Double

    ''' <summary>
    ''' Evaluated once per instance: the user's local application data path plus \BackUps\ and a
    ''' number from MyMath.Rnd.Next, for example ...\BackUps\1234567, so separate instances normally
    ''' get separate folders; nothing here creates the folder.
    ''' </summary>
    Public backupDirectory As String = Application.LocalUserAppDataPath & "\BackUps\" & MyMath.Rnd.Next


#Region "Serialization"

    ''' <summary>
    ''' Writes one XML element per child of parent1 and recurses into groups, so the element nesting
    ''' mirrors the block tree. Every child must be a DependencyObject, since TryCast otherwise
    ''' yields Nothing and GetType fails. Numbers become attribute text by implicit conversion,
    ''' which follows the current culture.
    ''' </summary>
    Private Sub WriteBlockTree(ByVal parent1 As Object, ByVal writer As System.Xml.XmlTextWriter)
        For Each child1 As Object In parent1.Children
            Dim juncName = TryCast(child1, System.Windows.DependencyObject).GetType.ToString
            ' Keeps only the text after the last dot, so Bratemex.Blocks3D.Block3DGroup becomes
            ' Block3DGroup; a type whose short name matches no case is skipped together with its
            ' whole subtree.
            juncName = juncName.Remove(0, juncName.LastIndexOf(".") + 1)
            Dim child1type As Type = TryCast(child1, System.Windows.DependencyObject).GetType()
            Select Case juncName
                Case "Block3DGroup"
                    ' A group with Block3D content is written as a material group. An unnamed
                    ' group gets a generated name that stays on the object: a random number below
                    ' 100, a colon and two spaces, then each block name followed by ' + ', for
                    ' example '42:  wall + plaster + '.
                    If CommonFunctions.CountTotalofChildOfType(child1, GetType(Bratemex.Blocks3D.Block3D), New Collection) > 0 Then
                        writer.WriteComment("Nehomogenní blok")
                        writer.WriteStartElement(juncName)
                        If child1.name = "" Then
                            Dim r As New Random(Now.Second)
                            child1.name = r.Next(100) & ":  "
                            For Each ch3d As Block3D In child1.collofblock3d
                                child1.name += ch3d.name & " + "
                            Next
                        End If
                        writer.WriteAttributeString("name", child1.Name)
                        writer.WriteAttributeString("layer.type", child1.typVrstvy)
                        writer.WriteAttributeString("lambda", child1.matter.lambda)
                        writer.WriteAttributeString("mju", child1.matter.mju)
                        writer.WriteAttributeString("density", child1.matter.hustota)
                        writer.WriteAttributeString("cp", child1.matter.cp)
                        WriteBlockTree(child1, writer)
                        writer.WriteEndElement()
                    End If

                    ' This test is independent of the one above, so a group holding both Block3D
                    ' and Boundary3DGroup content is written twice. The attributes here come from
                    ' this mesh block's settings, not from child1.
                    If CommonFunctions.CountTotalofChildOfType(child1, GetType(Bratemex.Blocks3D.Boundary3DGroup), New Collection) > 0 Then
                        writer.WriteStartElement(juncName)
                        writer.WriteAttributeString("Stat", Stat)
                        writer.WriteAttributeString("Lokalita", Lokalita)
                        writer.WriteAttributeString("KlimOblast", KlimOblast)
                        writer.WriteAttributeString("Exterier", Exterier)
                        writer.WriteAttributeString("TypZeminy", TypZeminy)
                        writer.WriteAttributeString("cRoZeminy", cRoZeminy)
                        writer.WriteAttributeString("lambdaZeminy", LambdaZeminy)
                        writer.WriteAttributeString("ObvodKce", obvodKce)
                        writer.WriteAttributeString("plochaKce", PlochaKce)
                        writer.WriteAttributeString("tloustkaObvodZdi", tloustkaObvodZdi)
                        writer.WriteAttributeString("nadmVyska", nadmVyska)
                        writer.WriteAttributeString("TeplotaVenkovni", teplotaVenkovni)
                        writer.WriteAttributeString("PeriodaTeplotnihoKmitu", perioda_h)
                        writer.WriteAttributeString("ZpusobVytapeni", ZpusobVytapeni)
                        writer.WriteAttributeString("RhTrida", RhTrida)
                        writer.WriteAttributeString("RhNavrhovaVnitrni", RhNavrhovaVnitrni)
                        writer.WriteAttributeString("teplotaVzduchuVnitrni", teplotaVzduchuVnitrni)
                        writer.WriteAttributeString("teplotaNavrhVnitrni", teplotaNavrhVnitrni)
                        writer.WriteAttributeString("StavebniKonstrukce", StavebniKonstrukce)
                        WriteBlockTree(child1, writer)
                        writer.WriteEndElement()
                    Else
                        ' Reached only without Boundary3DGroup content: a group of plain
                        ' Boundary3D blocks gets an attribute-free element.
                        If CommonFunctions.CountTotalofChildOfType(child1, GetType(Bratemex.Blocks3D.Boundary3D), New Collection) > 0 Then
                            writer.WriteComment("Skupina okrajových podmínek")
                            writer.WriteStartElement(juncName)
                            WriteBlockTree(child1, writer)
                            writer.WriteEndElement()
                        End If
                    End If
                Case "Block3D"
                    Dim b As Bratemex.Blocks3D.Block3D = TryCast(child1, Bratemex.Blocks3D.Block3D)

                    writer.WriteComment("Blok materiálu '" & b.Matter.Name & "'")
                    writer.WriteStartElement(juncName)
                    writer.WriteAttributeString("materialName", b.Matter.Name)

                    writer.WriteAttributeString("xMin", b.Min.X)
                    writer.WriteAttributeString("xMax", b.Max.X)
                    writer.WriteAttributeString("yMin", b.Min.Y)
                    writer.WriteAttributeString("yMax", b.Max.Y)
                    writer.WriteAttributeString("zMin", b.Min.Z)
                    writer.WriteAttributeString("zMax", b.Max.Z)
                    writer.WriteAttributeString("lambda", b.Matter.lambda)
                    writer.WriteAttributeString("mju", b.Matter.mju)
                    writer.WriteAttributeString("emissivity1", b.Matter.emisivity1)
                    writer.WriteAttributeString("emissivity2", b.Matter.emisivity2)
                    writer.WriteAttributeString("density", b.Matter.hustota)
                    writer.WriteAttributeString("Sd", b.Matter.Sd)
                    writer.WriteAttributeString("R", b.Matter.R)
                    writer.WriteAttributeString("cp", b.Matter.cp)
                    writer.WriteAttributeString("color", b.Matter.color.ToString)
                    writer.WriteAttributeString("materialID", b.Matter.ID)
                    ' The next four values are written only when positive, so a zero or negative
                    ' value leaves no attribute and a reader has to supply its own default.
                    If b.pocetKotev_m2 > 0 Then
                        writer.WriteAttributeString("numberOfAnchorsPerSqm", b.pocetKotev_m2)
                    End If
                    If b.bodovyCinitelProstupuTepla > 0 Then
                        writer.WriteAttributeString("pointThermalTransmittance", b.bodovyCinitelProstupuTepla)
                    End If
                    If b.lambda0 > 0 Then
                        writer.WriteAttributeString("lambda0", b.lambda0)
                    End If
                    If b.typVrstvy > 0 Then
                        writer.WriteAttributeString("layer.type", b.typVrstvy)
                    End If

                    If b.IsDistensible.Length < 3 Then
                        writer.WriteAttributeString("isDistensible", b.IsDistensible.ToString)
                    End If

                    writer.WriteEndElement()
                Case "Boundary3D"
                    ' Reading IsPerpendicularToAxis can show a message when no extent is flat; the
                    ' enum is written through implicit string conversion, which gives its numeric
                    ' value.
                    Dim b As Boundary3D = TryCast(child1, Boundary3D)

                    writer.WriteComment(My.Resources.Resources.str_Okrajova_podminka)
                    writer.WriteStartElement(juncName)

                    writer.WriteAttributeString("xMin", b.Min.X)
                    writer.WriteAttributeString("xMax", b.Max.X)
                    writer.WriteAttributeString("yMin", b.Min.Y)
                    writer.WriteAttributeString("yMax", b.Max.Y)
                    writer.WriteAttributeString("zMin", b.Min.Z)
                    writer.WriteAttributeString("zMax", b.Max.Z)
                    writer.WriteAttributeString("normal", b.IsPerpendicularToAxis)

                    writer.WriteEndElement()
                Case "Boundary3DGroup"
                    Dim b As Boundary3DGroup = TryCast(child1, Boundary3DGroup)

                    writer.WriteComment(My.Resources.Resources.str_Skupina_okrajovych_podminek & b.BoundaryCondition.ID & "'")
                    writer.WriteStartElement(juncName)

                    ' The resource texts for the inner and outer conditions are saved as the fixed
                    ' IDs Vnitřní and Vnější, so the stored ID does not depend on what those
                    ' resources contain; any other ID is written unchanged.
                    If b.BoundaryCondition.ID = My.Resources.Resources.str_vnitrni Then
                        writer.WriteAttributeString("ID", "Vnitřní")
                    ElseIf b.BoundaryCondition.ID = My.Resources.Resources.str_venkovni Then
                        writer.WriteAttributeString("ID", "Vnější")
                    Else
                        writer.WriteAttributeString("ID", b.BoundaryCondition.ID)
                    End If

                    writer.WriteAttributeString("IsInternal", (b.BoundaryCondition.IsInternal))
                    writer.WriteAttributeString("safetyRhMargin", b.BoundaryCondition.safetyRhMargin)
                    writer.WriteAttributeString("Rhsicr", (b.BoundaryCondition.Rhsicr))
                    writer.WriteAttributeString("color", b.BoundaryCondition.color.ToString)
                    ' The condition data is written before the group's children, so inside this
                    ' element the child elements follow it.
                    WriteConditionTree(b, writer)
                    WriteBlockTree(b, writer)
                    writer.WriteEndElement()
            End Select
        Next
    End Sub

#End Region

    Public Delegate Sub DelagateForVypocet(ByVal obdobi1 As enObdobi, ByVal _worker As System.ComponentModel.BackgroundWorker, ByVal _e As System.ComponentModel.DoWorkEventArgs, ByVal bCalculateMoist As Boolean, bZahustovatSitProVlhkost As Boolean)

    Private _obdobi As enObdobi = enObdobi.Navrhove
    Public Property ShowBoundary() As Boolean
        Get
            Return _ShowBoundary
        End Get
        Set(ByVal value As Boolean)
            _ShowBoundary = value
        End Set
    End Property

    ''' <summary>
    ''' The two groups are added in a fixed order because CreateBoundary reads
    ''' Children(enChild.BoundaryGroups) by position.
    ''' </summary>
    Public Sub New()
        Children.Clear()
        Children.Add(New Block3DGroup)
        Children.Add(New Block3DGroup)
        ChildrenCount = Children.Count
        ' The mappings are set up only while bMappingExists is False, and the flag is then set, so
        ' later constructions skip this while it remains set.
        If bMappingExists = False Then
            _mapping.SetPseudoMaping(enViewMode.heatmap)
            _mapping.SetPseudoMaping(enViewMode.moistmap)
            _mapping.SetPseudoMaping(enViewMode.RhMap)
            bMappingExists = True
        End If
    End Sub


    ''' <summary>
    ''' Metoda vytvori/upravi okrajovou podminku pro zvoleny rezijni blok
    ''' </summary>
    Public Sub CreateBoundary(ByVal Min As Point3D, ByVal Max As Point3D, ByVal _Boundary3DGroup As Boundary3DGroup, ByVal _Boundary3D As Boundary3D)

        Dim boundaryBlock3DGroup As Block3DGroup
        Dim isNewGroup As Boolean = False
        Dim oldMin As Point3D
        Dim oldMax As Point3D
        ' Editing an existing block: the old extent is kept for a rollback on overlap. Assigning
        ' BoundaryCondition recolors through its setter, but the Matter is then replaced by a new
        ' Matter carrying the condition's color as is, so the setter's alpha and the block's other
        ' Matter values are not kept.
        If _Boundary3D IsNot Nothing Then
            oldMin = _Boundary3D.Min
            oldMax = _Boundary3D.Max
            _Boundary3D.Min = Min
            _Boundary3D.Max = Max

            _Boundary3D.BoundaryCondition = _Boundary3DGroup.BoundaryCondition
            Dim mat1 As New Matter
            mat1.color = _Boundary3DGroup.BoundaryCondition.color
            _Boundary3D.Matter = mat1
            boundaryBlock3DGroup = _Boundary3D.MyBlock3DGroup
        End If

        ' No holding group, which includes a Nothing _Boundary3D: a fresh Block3DGroup is made and
        ' the existing Boundary3DGroups are searched by ID, stopping at the first match. Every
        ' child there must be a Boundary3DGroup or the For Each cast fails.
        If boundaryBlock3DGroup Is Nothing Then
            boundaryBlock3DGroup = New Block3DGroup
            isNewGroup = True

            For Each _b3dgroupOfBoundary As Boundary3DGroup In CType(Children(enChild.BoundaryGroups), Block3DGroup).Children
                If _b3dgroupOfBoundary.BoundaryCondition.ID = _Boundary3DGroup.BoundaryCondition.ID Then 'prozkouma, jestli uz okrajova podminka neexistuje a prirazeni bloku skupiny okrajovych podminek
                    ' Structure Equals compares all fields, the OkrajovaPodminka array by
                    ' reference, so equal values in separately allocated arrays count as
                    ' different. An identical condition reuses the existing group; otherwise the
                    ' user is asked for a new ID for the passed group.
                    If Not _b3dgroupOfBoundary.BoundaryCondition.Equals(_Boundary3DGroup.BoundaryCondition) Then
                        Dim ID1 As String = Services.mboxIn(My.Resources.Resources.str_Vyskytl_se_problem_projektu_jsou, _Boundary3DGroup.BoundaryCondition.ID)
                        ' BoundaryCondition returns a copy of the structure, so the ID is changed
                        ' on a local copy that is then assigned back.
                        Dim bc As BoundaryConditionDefinition = _Boundary3DGroup.BoundaryCondition
                        bc.ID = ID1
                        _Boundary3DGroup.BoundaryCondition = bc

                        Exit For
                    Else
                        _Boundary3DGroup = _b3dgroupOfBoundary
                        Exit For
                    End If
                End If
            Next

        Else
            If _Boundary3D IsNot Nothing Then
                ' The block is taken out of its group here and added back below.
                boundaryBlock3DGroup.Children.Remove(_Boundary3D)
            End If

        End If

        If _Boundary3D IsNot Nothing Then
            ' An overlapping boundary is refused with an error message; an edited block keeps its
            ' previous extent and group.
            If BlokySeProtinaji(_Boundary3D, collOfBoundary3D) Then
                Services.mboxErr(My.Resources.Resources.str_Hranicni_podminky_se_protinaji)
                ' For a new group the block is left outside the tree with its new extent; in both
                ' cases the BoundaryCondition and Matter set above stay changed.
                If Not isNewGroup Then
                    _Boundary3D.Min = oldMin
                    _Boundary3D.Max = oldMax
                    boundaryBlock3DGroup.Children.Add(_Boundary3D)
                End If

                Exit Sub
            End If
        End If

        ' _Boundary3DGroup may by now be the existing group found by the ID search.
        If isNewGroup Then _Boundary3DGroup.Children.Add(boundaryBlock3DGroup)

        If _Boundary3D IsNot Nothing Then boundaryBlock3DGroup.Children.Add(_Boundary3D)

        ' The Add runs on every call, also when _Boundary3DGroup is already in the tree; an
        ' exception from it is caught and dropped so the counts below are still updated.
        Try
            CType(Children(enChild.BoundaryGroups), Block3DGroup).Children.Add(_Boundary3DGroup)
        Catch ex As Exception

        End Try
        ' ChildrenCount is kept equal to Children.Count by hand after each change.
        _Boundary3DGroup.ChildrenCount = _Boundary3DGroup.Children.Count
        boundaryBlock3DGroup.ChildrenCount = boundaryBlock3DGroup.Children.Count

    End Sub


End Class
End Namespace
