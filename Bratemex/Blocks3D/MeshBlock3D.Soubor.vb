' Loads and saves a MeshBlock3D project as XML. ReadXml rebuilds two children: the block tree,
' read from the first Block3DGroup element by the recursive ReadBlock3DGroup, and the boundary
' groups. For the boundary groups, ReadBlock3DGroupOfBoundary3DGroups builds one condition
' definition per Boundary3DGroup, stores it in collOfBoundaryDefinitions by ID, and passes it to
' GetBlock3DGroupOfBoundary3D for each Boundary3D beneath. Project climate settings come from
' attributes of the second Block3DGroup element. WriteXml writes numbers in the invariant culture
' and marks the root so, and WriteConditionTree writes period elements under the same enObdobi
' names the reader matches.
Imports System.Windows.Media.Media3D
Imports System.IO
Imports System.Windows.Media
Imports System.Xml
Imports Bratemex.MyControls.OutputWindow
Imports Bratemex.Services
Imports Bratemex.MyMath

Namespace Blocks3D



Partial Public Class MeshBlock3D
    Inherits Block3DGroup
    Implements IDisposable

    Private u As Double


   
    ''' <summary>
    ''' Returns False when the file is missing or when the loaded tree holds neither a Block3D nor a
    ''' Boundary3D. Otherwise it returns True, with the old children and boundary definitions
    ''' replaced.
    ''' </summary>
    Public Function ReadXml(ByVal xmlPath As String) As Boolean
        If Not File.Exists(xmlPath) Then Return False
        ' From here on any runtime error just moves on to the next statement. A bad attribute
        ' leaves its target unchanged, and the culture is still restored at the end.
        On Error Resume Next
        Me.Children.Clear()
        ' Two empty groups are added first so that Children(0) and
        ' Children(enChild.BoundaryGroups) can be assigned by index below.
        Me.Children.Add(New Block3DGroup)
        Me.Children.Add(New Block3DGroup)
        ChildrenCount = Children.Count

        collOfBoundaryDefinitions.Clear()

        Dim settings As XmlReaderSettings = New XmlReaderSettings()
        settings.IgnoreWhitespace = True
        settings.IgnoreComments = True
        If Not File.Exists(xmlPath) Then Return False
        Dim reader As XmlReader = XmlReader.Create(xmlPath, settings)

        reader.MoveToContent()
        ' A file whose root says so holds its numbers in the invariant culture (WriteXml). Older
        ' files hold them in the culture of the system that saved them and are read in the current
        ' one, as before.
        Dim kultura As Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        If reader("culture") = "invariant" Then System.Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture

        name = reader("name")
        typKce = CInt(reader("structure.type"))
        Poznamka = reader("comment")
        ' Moves to the first Block3DGroup, which holds the block tree.
        reader.ReadToFollowing("Block3DGroup")

        Children(0) = ReadBlock3DGroup(reader)

        ' The second Block3DGroup carries the project climate and site settings as attributes. The
        ' reader stays on it, so ReadBlock3DGroupOfBoundary3DGroups searches onward from here.
        reader.ReadToFollowing("Block3DGroup")  'nacteni obvdovych kci

        Stat = reader("Stat")
        Lokalita = reader("Lokalita")
        Exterier = CInt(reader("Exterier"))

        cRoZeminy = reader("cRoZeminy")
        LambdaZeminy = reader("lambdaZeminy")
        obvodKce = reader("ObvodKce")
        PlochaKce = reader("plochaKce")
        tloustkaObvodZdi = reader("tloustkaObvodZdi")
        RhNavrhovaVnitrni = reader("RhNavrhovaVnitrni")
        teplotaVzduchuVnitrni = reader("teplotaVzduchuVnitrni")
        teplotaNavrhVnitrni = reader("teplotaNavrhVnitrni")
        KlimOblast = reader("KlimOblast")
        nadmVyska = reader("nadmVyska")
        ZpusobVytapeni = reader("ZpusobVytapeni")
        teplotaVenkovni = reader("TeplotaVenkovni")
        perioda_h = reader("PeriodaTeplotnihoKmitu")
        ' A period of zero or less becomes 24.
        If perioda_h <= 0 Then perioda_h = 24

        RhTrida = reader("RhTrida")
        TypZeminy = reader("TypZeminy")
        StavebniKonstrukce = reader("StavebniKonstrukce")

        Children(enChild.BoundaryGroups) = ReadBlock3DGroupOfBoundary3DGroups(reader)

        reader.Close()
        ' Restored only after the reader is closed, because every attribute conversion above
        ' depends on the culture.
        System.Threading.Thread.CurrentThread.CurrentCulture = kultura
        If CountTotalofChildOfType(Me, GetType(Block3D), New Collection) < 1 AndAlso _
         CountTotalofChildOfType(Me, GetType(Boundary3D), New Collection) < 1 Then Return False

        Return True
    End Function


    ''' <summary>
    ''' Reads the group's own attributes when the reader is on a Block3DGroup element, then reads
    ''' children until the first end tag or end of input. Each nested Block3DGroup therefore needs
    ''' its own end tag, because the recursive call returns at the first EndElement it meets.
    ''' Block3D elements are taken from attributes only.
    ''' </summary>
    Private Function ReadBlock3DGroup(ByVal reader As XmlReader) As Block3DGroup
        Dim Group As New Block3DGroup

        If reader.Name = "Block3DGroup" Then 'nactu atributy ze stromu
            Group.name = reader("name")
            Group.typVrstvy = CInt(reader("layer.type"))
            Dim aMatterGroup As New Matter
            With aMatterGroup
                .mju = reader("mju")
                .lambda = reader("lambda")
                .hustota = reader("density")
                .cp = reader("cp")
            End With
            Group.Matter = aMatterGroup
        End If

        Do While reader.Read()
            Select Case reader.NodeType
                Case XmlNodeType.Element
                    If reader.Name = "Block3DGroup" Then
                        Group.Children.Add(ReadBlock3DGroup(reader))
                    ElseIf reader.Name = "Block3D" Then
                        'nactu 
                        Dim b As New Block3D
                        b.Min = New Point3D(reader("xMin"), reader("yMin"), reader("zMin"))
                        b.Max = New Point3D(reader("xMax"), reader("yMax"), reader("zMax"))
                        b.name = reader("materialName")
                        Dim aMatter As New Matter
                        With aMatter
                            .Name = reader("materialName")
                            .ID = reader("materialID")
                            .mju = reader("mju")
                            .lambda = reader("lambda")
                            .emisivity1 = reader("emissivity1")
                            .emisivity2 = reader("emissivity2")
                            .hustota = reader("density")
                            .cp = reader("cp")
                            .R = reader("R")
                            .Sd = reader("Sd")
                            ' The stored colour keeps its RGB values, but its alpha is replaced by
                            ' OutputWindow.alpha for every block.
                            .color = CType(ColorConverter.ConvertFromString(reader("color")), Color)
                            .color = Color.FromArgb(OutputWindow.alpha, .color.R, .color.G, .color.B)
                        End With
                        b.Matter = aMatter
                        Dim s As String = reader("isDistensible")
                        ' The isDistensible attribute is optional. When it is absent, the block
                        ' keeps its default.
                        If s IsNot Nothing Then b.IsDistensible = New bPseudoVector3D(s)
                        b.pocetKotev_m2 = CInt(reader("numberOfAnchorsPerSqm"))
                        b.bodovyCinitelProstupuTepla = reader("pointThermalTransmittance")
                        b.lambda0 = reader("lambda0")
                        b.typVrstvy = CInt(reader("layer.type"))
                        Group.Children.Add(b)

                    End If
                    ' Updated after each element, so the count matches Children even partway
                    ' through the read.
                    Group.ChildrenCount = Group.Children.Count
                Case XmlNodeType.None
                    Exit Do
                Case XmlNodeType.EndElement
                    Exit Do
                Case Else
            End Select
        Loop
        Return Group
    End Function


    ''' <summary>
    ''' Builds the same nested group shape as ReadBlock3DGroup, but for Boundary3D boxes. Every box
    ''' gets the one definition passed in. The function returns at the first end tag, which is the
    ''' end of the current Block3DGroup.
    ''' </summary>
    Private Function GetBlock3DGroupOfBoundary3D(ByVal _BoundaryCondition As BoundaryConditionDefinition, ByVal reader As XmlReader) As Block3DGroup
        Dim Result As New Block3DGroup
        Do While reader.Read()
            Select Case reader.NodeType
                Case XmlNodeType.Element
                    If reader.Name = "Block3DGroup" Then
                        Result.Children.Add(GetBlock3DGroupOfBoundary3D(_BoundaryCondition, reader))
                    ElseIf reader.Name = "Boundary3D" Then
                        Dim aBoundary As New Boundary3D
                        'nactu 
                        aBoundary.Min = New Point3D(reader("xMin"), reader("yMin"), reader("zMin"))
                        aBoundary.Max = New Point3D(reader("xMax"), reader("yMax"), reader("zMax"))
                        aBoundary.BoundaryCondition = _BoundaryCondition
                        Result.Children.Add(aBoundary)
                    End If
                Case XmlNodeType.None
                    Exit Do
                Case XmlNodeType.EndElement
                    Exit Do
                Case Else
            End Select
        Loop
        Result.ChildrenCount = Result.Children.Count
        Return Result
    End Function

    ''' <summary>
    ''' Reads each Boundary3DGroup that follows. Period elements come first, then one or more
    ''' sibling Block3DGroup elements of boundary boxes. Errors are skipped statement by statement.
    ''' </summary>
    Private Function ReadBlock3DGroupOfBoundary3DGroups(ByVal reader As XmlReader) As Block3DGroup
        On Error Resume Next
        Dim Result As New Block3DGroup
        Dim i As Integer = 0
        Do While reader.ReadToFollowing("Boundary3DGroup")
            Dim aBoundaryGroup As New Boundary3DGroup

            ' Each condition holds a period of 24, per its comment, and is marked as a Te
            ' definition.
            Dim _BoundaryCondition As New BoundaryConditionDefinition(24UI)  'period of day
            _BoundaryCondition.IsTeDefinition = True

            _BoundaryCondition.ID = reader("ID")
            ' Czech or English names for the inner and outer side, in any letter case, are mapped
            ' to the localized resource strings. The rest of the program then sees a single ID for
            ' each side.
            If _BoundaryCondition.ID.ToLower = "Vnitřní".ToLower Or _BoundaryCondition.ID.ToLower = "internal".ToLower Then
                _BoundaryCondition.ID = My.Resources.str_vnitrni
            ElseIf _BoundaryCondition.ID.ToLower = "Vnější".ToLower Or _BoundaryCondition.ID.ToLower = "external".ToLower Then
                _BoundaryCondition.ID = My.Resources.str_venkovni
            End If
            _BoundaryCondition.safetyRhMargin = reader("safetyRhMargin")
            _BoundaryCondition.Rhsicr = reader("Rhsicr")
            Dim s As String = reader("IsInternal")
            ' When IsInternal is missing the condition is external. Otherwise the string is
            ' converted to Boolean.
            If s Is Nothing Then
                _BoundaryCondition.IsInternal = False
            Else
                _BoundaryCondition.IsInternal = s
            End If


            _BoundaryCondition.color = CType(ColorConverter.ConvertFromString(reader("color")), Color)

            ' A colour equal to an unset Color is replaced by a random opaque one, so every
            ' condition can be told apart in the view.
            If _BoundaryCondition.color = New Color Then _BoundaryCondition.color = RandomARGBMediaColor(255, 0, 0, 0, 255, 255, 255)

            Dim aObdobi As enObdobi

            ' začátek definice okrajových podmínek jednotlivých skupin stěn
            reader.Read()
            bVypocetVNavrhovych = False
            bVypocetDle13788 = False
            bVypocetDle730540 = False
            Do
                i += 1
                If i > 100000 Then Exit Do
                For obdobi As enObdobi = enObdobi.Navrhove To enObdobi.posledniObdobi
                    ' The first Block3DGroup child ends the period list.
                    If reader.Name = "Block3DGroup" Then Exit Do
                    If (reader.Name = obdobi.ToString) Then
                        ' These flags record which kinds of calculation the file has data for. The
                        ' design period, January and obdobi1 each switch one on.
                        If obdobi = enObdobi.Navrhove Then bVypocetVNavrhovych = True
                        If obdobi = enObdobi.January Then bVypocetDle13788 = True
                        If obdobi = enObdobi.obdobi1 Then bVypocetDle730540 = True
                        If obdobi <= enObdobi.obdobi7 And obdobi >= enObdobi.obdobi1 Then posledniObdobi730540 = obdobi
                        aObdobi = obdobi
                        Exit For
                    End If
                Next

                _BoundaryCondition.OkrajovaPodminka(aObdobi).dniVObdobi = reader("days")

                _BoundaryCondition.OkrajovaPodminka(aObdobi).T = reader("Te")

                ' hs is the reciprocal of Rse, capped at 10000. For example, Rse 0.04 gives hs 25,
                ' and Rse 0 gives Infinity, which is capped to 10000.
                _BoundaryCondition.OkrajovaPodminka(aObdobi).hs = Math.Min(1 / reader("Rse"), 10000)

                _BoundaryCondition.OkrajovaPodminka(aObdobi).RsLetni = reader("RseSummer")
                ' A summer Rse of zero or less, or a missing one, falls back to the ordinary Rse.
                If _BoundaryCondition.OkrajovaPodminka(aObdobi).RsLetni <= 0 Then _
                        _BoundaryCondition.OkrajovaPodminka(aObdobi).RsLetni = reader("Rse")

                _BoundaryCondition.OkrajovaPodminka(aObdobi).Sd = reader("Sd")

                ' Relative humidity is stored as partial vapour pressure. For example, Rh 50 gives
                ' half of P_sat at the period's Te. WriteConditionTree reverses this.
                _BoundaryCondition.OkrajovaPodminka(aObdobi).p = reader("Rh") / 100 * P_sat(_BoundaryCondition.OkrajovaPodminka(aObdobi).T)
                reader.Read()
            Loop



            aBoundaryGroup.BoundaryCondition = _BoundaryCondition

            ' The Collection is keyed by ID. A second definition with an ID already present raises
            ' a duplicate-key error, which is passed over, so the first definition stays.
            ' WriteConditionTree looks definitions up by this key.
            collOfBoundaryDefinitions.Add(_BoundaryCondition, _BoundaryCondition.ID)
            ' The reader is on the first Block3DGroup, and each call consumes one group.
            ' ReadToNextSibling then moves on to the next group at the same level.
            Do
                aBoundaryGroup.Children.Add(Me.GetBlock3DGroupOfBoundary3D(_BoundaryCondition, reader))

            Loop While reader.ReadToNextSibling("Block3DGroup")

            aBoundaryGroup.ChildrenCount = aBoundaryGroup.Children.Count
            Result.Children.Add(aBoundaryGroup)

            If i > 100000 Then Exit Do
        Loop
        Result.ChildrenCount = Result.Children.Count
        Return Result
    End Function

    ''' <summary>
    ''' Asks for a .real path, saves to it and opens the saved file. Any exception from either step
    ''' is reported with a message instead of being thrown.
    ''' </summary>
    Private Sub SaveAs()
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.InitialDirectory = My.Settings.WorkingDir
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.Filter = My.Resources.str_soubory_Real & ".real)|*.real"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Try
                Me.Save(SaveFileDialog1.FileName)
                MDIParent1.OpenFile(SaveFileDialog1.FileName)
            Catch ex As Exception
                mboxEx(My.Resources.str_Ulozeni_se_nezdarilo)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' An empty path is refused with a message and returns False. Otherwise the result is that of
    ''' WriteXml. Exceptions from deleting or writing reach the caller.
    ''' </summary>
    Public Function Save(ByVal xmlPath As String, Optional ByVal confirmSave As Boolean = True) As Boolean
        If xmlPath = "" Then
            mboxEx(My.Resources.str_Chyba_nebyla_zadana_adresa_pro)
            Return False
        End If

        If UlohaFullPath <> "" Then
            ' The project name is the last path segment without ".real", so a path ending in
            ' \house.real gives "house".
            Dim s() As String = UlohaFullPath.Split("\")
            Dim uloha As String = s.Last.Replace(".real", "")
            name = uloha
        Else
            name = My.Resources.str_Hlavni_skupina_vsech_blok_nove_uloze
        End If
        ' The first child, the block tree, is given the same name as the project.
        TryCast(Me.Children(0), Block3DGroup).name = name
        ' Any existing file is removed first, so the writer creates the file anew.
        File.Delete(xmlPath)
        Dim bSuccess As Boolean = Me.WriteXml(xmlPath)
        If confirmSave Then mbox(My.Resources.str_Uloha_byla_ulozena_do_souboru & xmlPath)
        Return bSuccess
    End Function
    ''' <summary>
    ''' Returns True whenever it finishes. Any write failure comes out as an exception, and the
    ''' thread culture is restored in either case.
    ''' </summary>
    Public Function WriteXml(ByVal xmlPath As String) As Boolean
        ' Numbers are written in the invariant culture (0.25), and the root says so, so a project
        ' saved under one system culture reads the same under another (ReadXml).
        Dim kultura As Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Try
            Dim writer As New XmlTextWriter(xmlPath, System.Text.Encoding.UTF8)
            writer.Formatting = Formatting.Indented
            writer.Indentation = 4

            writer.WriteStartDocument()
            writer.WriteComment(My.Resources.str_Software & Application.CompanyName & "-" & Application.ProductName & " " & Version.ToString & "'")
            writer.WriteStartElement("MeshBlock3D")

            writer.WriteAttributeString("name", name)
            writer.WriteAttributeString("structure.type", CStr(typKce))
            writer.WriteAttributeString("comment", Poznamka)
            writer.WriteAttributeString("culture", "invariant")
            ' The root element stays open while the tree is written into it and is closed by
            ' WriteFullEndElement below.
            WriteBlockTree(Me, writer)

            writer.WriteWhitespace(vbLf)
            writer.WriteFullEndElement()

            writer.Close()
        Finally
            System.Threading.Thread.CurrentThread.CurrentCulture = kultura
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes one element per period, named by enObdobi, with the data of the definition registered
    ''' under this group's ID. U is always written. Other periods are written only when they have
    ''' more than zero days. The loop stops at the end of that definition's period array.
    ''' </summary>
    Private Sub WriteConditionTree(ByVal _boundary As Boundary3DGroup, ByVal writer As XmlTextWriter)
        Dim iObdobi As enObdobi
        For iObdobi = enObdobi.Navrhove To enObdobi.posledniObdobi
            If iObdobi >= collOfBoundaryDefinitions.Item(_boundary.BoundaryCondition.ID).okrajovaPodminka.length Then Exit For
            If iObdobi = enObdobi.U Or (collOfBoundaryDefinitions.Item(_boundary.BoundaryCondition.ID).okrajovaPodminka(iObdobi).dnivobdobi > 0) Then
                writer.WriteStartElement(iObdobi.ToString)
                writer.WriteAttributeString("days", collOfBoundaryDefinitions.Item(_boundary.BoundaryCondition.ID).okrajovaPodminka(iObdobi).dnivobdobi)
                writer.WriteAttributeString("Te", collOfBoundaryDefinitions.Item(_boundary.BoundaryCondition.ID).okrajovaPodminka(iObdobi).T)
                ' Rse is written as 1/hs rounded to three places. For example, hs 25 gives 0.04,
                ' and the cap 10000 gives 0, which reads back as 10000 again.
                writer.WriteAttributeString("Rse", Math.Round((1 / collOfBoundaryDefinitions.Item(_boundary.BoundaryCondition.ID).okrajovaPodminka(iObdobi).hs), 3))
                writer.WriteAttributeString("RseSummer", collOfBoundaryDefinitions.Item(_boundary.BoundaryCondition.ID).okrajovaPodminka(iObdobi).RsLetni)
                writer.WriteAttributeString("Sd", collOfBoundaryDefinitions.Item(_boundary.BoundaryCondition.ID).OkrajovaPodminka(iObdobi).Sd)
                ' Converts vapour pressure back to relative humidity in percent, rounded to one
                ' decimal place.
                writer.WriteAttributeString("Rh", Math.Round((collOfBoundaryDefinitions.Item(_boundary.BoundaryCondition.ID).okrajovaPodminka(iObdobi).p / P_sat(collOfBoundaryDefinitions.Item(_boundary.BoundaryCondition.ID).okrajovaPodminka(iObdobi).T)) * 100, 1))
                writer.WriteEndElement()
            End If
        Next
    End Sub


End Class

End Namespace
