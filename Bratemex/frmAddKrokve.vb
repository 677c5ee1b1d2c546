Imports System.Windows.Forms
Imports System.Windows.Media.Media3D

''' <summary>
''' A layer of rafters (or battens) with infill between them, as one representative section: a
''' rafter of width SirkaKrokve and infill up to the centre spacing RoztecKrokvi. Rafters have a
''' fixed spacing along z, battens along y in walls and along x in roofs and floors. The other
''' directions can stretch. Equivalent values are area-weighted averages of both parts (parallel
''' flow), so they are only a rough estimate.
''' </summary>
Public Class frmAddKrokve
    Private rows As DataGridViewRowCollection
    Private dgwcolBlock3DGroupVrstvaName As String
    Private typKce As Blocks3D.enTypKonstrukce
    Private selectedRowindex As Integer
    Private Meshblock1 As Blocks3D.MeshBlock3D

    ''' <summary>The rafter block (first child of the group). frmInput.FazovyPosun also reads its Matter.</summary>
    Public krokev As Blocks3D.Block3D
    ''' <summary>The infill block between the rafters (second child of the group).</summary>
    Public izolace As Blocks3D.Block3D
    ''' <summary>Centre spacing of the rafters [m].</summary>
    Public RoztecKrokvi As Double
    ''' <summary>Rafter width [m].</summary>
    Public SirkaKrokve As Double

    Public ekvivalentniLambda As Double
    Public ekvivalentniMju As Double
    Public ekvivalentnihustota As Double
    ''' <summary>cp such that hustota * cp is the volume-weighted average heat capacity of both parts.</summary>
    Public ekvivalentnicpDleObjemu As Double

    ''' <summary>
    ''' A negative SelectedRowindex1 means the layer is appended as a new row. Otherwise it is loaded
    ''' from that row and overwritten there on OK. The constructor itself fills krokev, izolace, the
    ''' dimensions and the equivalent values, so they can be read without showing the form.
    ''' </summary>
    Sub New(_meshblock As Blocks3D.MeshBlock3D _
            , dgwcolBlock3DGroupVrstvaName1 As String _
            , rows1 As DataGridViewRowCollection _
            , Optional SelectedRowindex1 As Integer = -1 _
            , Optional dgwcolMaterialName1 As String = "" _
            , Optional dgwcolVrstvaThickness1 As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        Meshblock1 = _meshblock
        rows = rows1
        dgwcolBlock3DGroupVrstvaName = dgwcolBlock3DGroupVrstvaName1
        typKce = Meshblock1.typKce
        selectedRowindex = SelectedRowindex1
        rbKrokve.Checked = True

        If selectedRowindex >= 0 Then
            Dim skupina As Blocks3D.Block3DGroup = rows(selectedRowindex).Cells(dgwcolBlock3DGroupVrstvaName).Value
            krokev = skupina.Children(0)
            izolace = skupina.Children(1)
            rbLate.Checked = skupina.typVrstvy = Blocks3D.enTypVrstvy.linMosty_late
            Dim osa As Integer = OsaRozteci()
            SirkaKrokve = Slozka(krokev.Max - krokev.Min, osa)
            RoztecKrokvi = Slozka(skupina.Max - skupina.Min, osa)

            Me.txtVrstvaName.Text = skupina.name
            Me.txtKrokev.Text = krokev.Matter.Name
            Me.txtIzolace.Text = izolace.Matter.Name
            Me.txtSirkaKrokve.Text = Math.Round(SirkaKrokve * 1000, 1)
            Me.txtRoztecKrokvi.Text = Math.Round(RoztecKrokvi * 1000, 1)
            Me.txtWidth.Text = Math.Round(Slozka(skupina.Max - skupina.Min, OsaTloustky()) * 1000, 1)
        End If
        Prepocitat()
    End Sub

    ''' <summary>0 = x, 1 = y, 2 = z. Thickness runs along x in walls, otherwise along y.</summary>
    Private Function OsaTloustky() As Integer
        Return If(typKce = Blocks3D.enTypKonstrukce.wall, 0, 1)
    End Function

    Private Function OsaRozteci() As Integer
        If rbKrokve.Checked Then Return 2
        Return If(typKce = Blocks3D.enTypKonstrukce.wall, 1, 0)
    End Function

    Friend Shared Function Slozka(v As Vector3D, osa As Integer) As Double
        Return If(osa = 0, v.X, If(osa = 1, v.Y, v.Z))
    End Function

    Friend Shared Function Bod(osa1 As Integer, h1 As Double, osa2 As Integer, h2 As Double, osa3 As Integer, h3 As Double) As Point3D
        Dim h(2) As Double
        h(osa1) = h1 : h(osa2) = h2 : h(osa3) = h3
        Return New Point3D(h(0), h(1), h(2))
    End Function

    ''' <summary>
    ''' Weighted averages of the materials (weights are area or volume fractions). λ, ρ and ρ*cp are
    ''' averaged directly, μ through the diffusion conductances 1/μ. Example: a rafter of 0.18 with
    ''' weight 0.1 and insulation of 0.04 with weight 0.9 give λ 0.054. Also used by frmAddBodove
    ''' and frmAdd3DVrstvu.
    ''' </summary>
    Friend Shared Function VazenyPrumer(vahy As IList(Of Double), materialy As IList(Of Matter)) As Matter
        Dim suma, lambdaV, mjuV, rhoV, rhoCpV As Double
        For i = 0 To vahy.Count - 1
            Dim m As Matter = materialy(i)
            suma += vahy(i)
            lambdaV += vahy(i) * m.lambda
            mjuV += vahy(i) / m.mju
            rhoV += vahy(i) * m.hustota
            rhoCpV += vahy(i) * m.hustota * m.cp
        Next
        Dim ekv As New Matter
        ekv.lambda = lambdaV / suma
        ekv.mju = suma / mjuV
        ekv.hustota = rhoV / suma
        ekv.cp = rhoCpV / rhoV
        Return ekv
    End Function

    ''' <summary>Area-weighted averages with the rafter fraction f = b / s.</summary>
    Private Sub Prepocitat()
        If krokev Is Nothing OrElse izolace Is Nothing OrElse RoztecKrokvi <= 0 Then Exit Sub
        Dim f As Double = SirkaKrokve / RoztecKrokvi
        Dim d As Double = Me.txtWidth.GetText / 1000
        Dim ekv As Matter = VazenyPrumer({f, 1 - f}, {DoplnitFolii(krokev.Matter, d), DoplnitFolii(izolace.Matter, d)})
        ekvivalentniLambda = ekv.lambda
        ekvivalentniMju = ekv.mju
        ekvivalentnihustota = ekv.hustota
        ekvivalentnicpDleObjemu = ekv.cp
        Me.txtEkvLambda.Text = Math.Round(ekvivalentniLambda, 4)
        Me.txtEkvMju.Text = Math.Round(ekvivalentniMju, 2)
    End Sub

    Private Sub txtRozmery_TextChanged(sender As Object, e As EventArgs) Handles txtSirkaKrokve.TextChanged, txtRoztecKrokvi.TextChanged, txtWidth.TextChanged
        SirkaKrokve = Me.txtSirkaKrokve.GetText / 1000
        RoztecKrokvi = Me.txtRoztecKrokvi.GetText / 1000
        Prepocitat()
    End Sub

    ''' <summary>Picks a material from the database as frmAddHomogenniVrstvu does, or with b3DBlok a
    ''' 3D block from the project or from a file. Returns Nothing on cancel. Also used by
    ''' frmAddBodove, frmAddHmozdinky and frmAdd3DVrstvu.</summary>
    Friend Shared Function VybratMaterial(Meshblock1 As Blocks3D.MeshBlock3D, Optional b3DBlok As Boolean = False) As Object
        Meshblock1.Save(Meshblock1.backupDirectory & "\new", False)
        Dim frm1 As New frmSelectMatFromDB(MDIParent1, Meshblock1.backupDirectory & "\new", Not b3DBlok, b3DBlok)
        frm1.StartPosition = FormStartPosition.CenterParent
        frm1.ShowDialog()
        If frm1.DialogResult <> DialogResult.OK Then frm1.Dispose() : Return Nothing
        Dim vybrano As Object = frm1.TreeView1.MySelectedNode.Values(1)(0)
        frm1.Dispose()
        If TypeOf vybrano IsNot Matter Then Return vybrano
        Dim m As Matter = vybrano
        m.color = System.Windows.Media.Color.FromArgb(OutputWindow.alpha, m.color.R, m.color.G, m.color.B)
        Return m
    End Function

    ''' <summary>
    ''' A foil or coating (ID "Folie…") as frmAddHomogenniVrstvu completes it for the layer thickness
    ''' d [m]: λ = d / R and µ = Sd / d. Other materials are returned as they are. Also used by
    ''' frmAddBodove.
    ''' </summary>
    Friend Shared Function DoplnitFolii(m As Matter, d As Double) As Matter
        If m.ID IsNot Nothing AndAlso m.ID.Contains("Folie") Then
            m.lambda = d / m.R
            m.mju = m.Sd / d
        End If
        Return m
    End Function

    ''' <summary>Both air gaps of the picker (their ID is an enTypVrstvy name). Also used by frmAddBodove and frmAddHmozdinky.</summary>
    Friend Shared Function JeVzduchovaMezera(m As Matter) As Boolean
        Return m.ID = Blocks3D.enTypVrstvy.vzduchMezeraLambdaAutoPocitana.ToString OrElse m.ID = Blocks3D.enTypVrstvy.vzduchMezeraLambdaKonst.ToString
    End Function

    Private Sub btnSelectKrokev_Click(sender As Object, e As EventArgs) Handles btnSelectKrokev.Click
        Dim m = VybratMaterial(Meshblock1)
        If m Is Nothing Then Exit Sub
        krokev = New Blocks3D.Block3D
        krokev.Matter = m
        krokev.name = m.Name
        Me.txtKrokev.Text = m.Name
        NazevZMaterialu()
        Prepocitat()
    End Sub

    Private Sub btnSelectIzolace_Click(sender As Object, e As EventArgs) Handles btnSelectIzolace.Click
        Dim m = VybratMaterial(Meshblock1)
        If m Is Nothing Then Exit Sub
        izolace = New Blocks3D.Block3D
        izolace.Matter = m
        izolace.name = m.Name
        Me.txtIzolace.Text = m.Name
        NazevZMaterialu()
        Prepocitat()
    End Sub

    Private Sub NazevZMaterialu()
        If krokev IsNot Nothing AndAlso izolace IsNot Nothing Then Me.txtVrstvaName.Text = krokev.Matter.Name & " + " & izolace.Matter.Name
    End Sub

    Private Function ValidateInput() As Boolean
        If krokev Is Nothing Then
            Services.mboxEx(My.Resources.str_Vyberte_material_databaze) : Me.btnSelectKrokev.Select() : Return False
        ElseIf izolace Is Nothing Then
            Services.mboxEx(My.Resources.str_Vyberte_material_izolace_databaze) : Me.btnSelectIzolace.Select() : Return False
        ElseIf Me.txtWidth.GetText <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_tloustku_vrstvy) : Me.txtWidth.Select() : Return False
        ElseIf SirkaKrokve <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_sirku_linearnich_most) : Me.txtSirkaKrokve.Select() : Return False
        ElseIf RoztecKrokvi <= SirkaKrokve Then
            Services.mboxEx(My.Resources.str_Zadejte_roztec_linearnich_most) : Me.txtRoztecKrokvi.Select() : Return False
        ElseIf JeVzduchovaMezera(izolace.Matter) Then
            Services.mboxEx(My.Resources.str_Vzduchovou_mezeru_nelze_jako_izolaci) : Me.btnSelectIzolace.Select() : Return False
        End If
        ' Foils and coatings are checked with the λ and µ of this thickness.
        Dim d As Double = Me.txtWidth.GetText / 1000
        Dim mKrokev As Matter = DoplnitFolii(krokev.Matter, d), mIzolace As Matter = DoplnitFolii(izolace.Matter, d)
        If mKrokev.lambda <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_soucinitel_tepelne_Kr) : Me.btnSelectKrokev.Select() : Return False
        ElseIf mKrokev.mju <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_faktor_difuzniho_odporu_Kr) : Me.btnSelectKrokev.Select() : Return False
        ElseIf mIzolace.lambda <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_soucinitel_tepelne_Iz) : Me.btnSelectIzolace.Select() : Return False
        ElseIf mIzolace.mju <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_faktor_difuzniho_odporu_Iz) : Me.btnSelectIzolace.Select() : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Builds a group of two new blocks (rafter from 0 to b, infill from b to s along the spacing,
    ''' both through the full thickness and 0.5 m in the remaining direction) and puts it into the
    ''' table row.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If ValidateInput() = False Then Exit Sub

        Dim d As Double = Me.txtWidth.GetText / 1000
        Dim t As Integer = OsaTloustky(), p As Integer = OsaRozteci()
        Dim q As Integer = 3 - t - p
        Dim typ As Blocks3D.enTypVrstvy = If(rbKrokve.Checked, Blocks3D.enTypVrstvy.linMosty_krokve, Blocks3D.enTypVrstvy.linMosty_late)
        Dim roztazitelnost As New bPseudoVector3D(p <> 0, p <> 1, p <> 2)

        Dim novaKrokev As New Blocks3D.Block3D
        novaKrokev.Matter = DoplnitFolii(krokev.Matter, d)
        novaKrokev.name = krokev.Matter.Name
        novaKrokev.Min = New Point3D(0, 0, 0)
        novaKrokev.Max = Bod(t, d, p, SirkaKrokve, q, 0.5)

        Dim novaIzolace As New Blocks3D.Block3D
        novaIzolace.Matter = DoplnitFolii(izolace.Matter, d)
        novaIzolace.name = izolace.Matter.Name
        novaIzolace.Min = Bod(t, 0, p, SirkaKrokve, q, 0)
        novaIzolace.Max = Bod(t, d, p, RoztecKrokvi, q, 0.5)

        krokev = novaKrokev
        izolace = novaIzolace
        Prepocitat()

        Dim ekv As New Matter
        ekv.Name = Me.txtVrstvaName.Text
        ekv.lambda = ekvivalentniLambda
        ekv.mju = ekvivalentniMju
        ekv.hustota = ekvivalentnihustota
        ekv.cp = ekvivalentnicpDleObjemu
        ekv.R = d / ekvivalentniLambda
        ekv.Sd = d * ekvivalentniMju

        VlozitDoRadku(NovaSkupina(Me.txtVrstvaName.Text, ekv, typ, roztazitelnost, novaKrokev, novaIzolace),
                      rows, dgwcolBlock3DGroupVrstvaName, selectedRowindex)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Layer group made of the blocks. The blocks get its type, the stretchability is set on the
    ''' group only (as in frmAddHomogenniVrstvu), and its bounds are computed from the blocks. Also
    ''' used by frmAddHmozdinky and frmAddBodove.
    ''' </summary>
    Friend Shared Function NovaSkupina(nazev As String, ekv As Matter, typ As Blocks3D.enTypVrstvy,
                                       roztazitelnost As bPseudoVector3D, ParamArray bloky() As Blocks3D.Block3D) As Blocks3D.Block3DGroup
        Dim Block3DGroup1 As New Blocks3D.Block3DGroup
        Block3DGroup1.name = nazev
        Block3DGroup1.Matter = ekv
        Block3DGroup1.typVrstvy = typ
        Block3DGroup1.IsDistensible = roztazitelnost
        For Each blok In bloky
            blok.typVrstvy = typ
            Block3DGroup1.Children.Add(blok)
        Next
        Block3DGroup1.Set_MeshBlockCollections()
        Blocks3D.CommonFunctions.SetGroupMinMax(Block3DGroup1)
        Return Block3DGroup1
    End Function

    ''' <summary>
    ''' A negative selectedRowindex appends the group as a new table row. Otherwise the group is
    ''' written into row selectedRowindex. Also used by the other layer dialogs.
    ''' </summary>
    Friend Shared Sub VlozitDoRadku(skupina As Blocks3D.Block3DGroup, rows As DataGridViewRowCollection,
                                    dgwcolBlock3DGroupVrstvaName As String, selectedRowindex As Integer)
        If selectedRowindex < 0 Then
            rows.Add((rows.Count + 1).ToString)
            rows.Item(rows.Count - 1).Cells(dgwcolBlock3DGroupVrstvaName).Value = skupina
        Else
            rows(selectedRowindex).Cells(dgwcolBlock3DGroupVrstvaName).Value = skupina
        End If
    End Sub
End Class
