Imports System.Windows.Forms
Imports System.Windows.Media.Media3D

''' <summary>
''' Quasi-homogeneous insulation layer with anchors: one insulation block whose λ is raised by the
''' effect of the anchors. The addition to the thermal transmittance is n * chi (anchors per m2
''' times the point thermal transmittance of one anchor). The equivalent λ makes the layer's
''' resistance drop by exactly as much as the total resistance of the construction drops. The
''' layer thickness then cannot stretch, the other directions can.
''' </summary>
Public Class frmAddHmozdinky
    Private rows As DataGridViewRowCollection
    Private dgwcolBlock3DGroupVrstvaName As String
    Private typKce As Blocks3D.enTypKonstrukce
    Private selectedRowindex As Integer
    Private Meshblock1 As Blocks3D.MeshBlock3D
    ''' <summary>Insulation material from the database or from the layer being edited.</summary>
    Private izolace As Matter
    Private bIzolaceVybrana As Boolean
    ''' <summary>Point transmittances of the anchors [W/K], in the order of the cbTypKotvy items.</summary>
    Private chiKotev As New List(Of Double)
    ''' <summary>Estimated total resistance of the construction without this layer [m2K/W].</summary>
    Private RostatnichVrstev As Double

    ''' <summary>
    ''' OdhadR is the estimated total resistance of the construction (surfaces and all table rows)
    ''' before this edit. For a layer being edited, its current resistance is subtracted from it.
    ''' </summary>
    Sub New(_meshblock As Blocks3D.MeshBlock3D _
            , dgwcolBlock3DGroupVrstvaName1 As String _
            , rows1 As DataGridViewRowCollection _
            , OdhadR As Double _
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
        RostatnichVrstev = OdhadR

        ' Anchor types and their point transmittances come from the database's Hmoždinky table. A
        ' missing χ is read as 0, as frmDatabaze's Load does.
        For Each radek As DataGridViewRow In MDIParent1.Databaze.dgwHmozdinky.Rows
            If radek.IsNewRow Then Continue For
            Me.cbTypKotvy.Items.Add(radek.Cells(MDIParent1.Databaze.dgwcolHmozdinkaTyp.Name).Value)
            Dim chi As Object = radek.Cells(MDIParent1.Databaze.dgwcolBodovýČinitelProstupuTepla.Name).Value
            chiKotev.Add(If(DBNull.Value.Equals(chi), 0, chi))
        Next

        If selectedRowindex >= 0 Then
            Dim skupina As Blocks3D.Block3DGroup = rows(selectedRowindex).Cells(dgwcolBlock3DGroupVrstvaName).Value
            Dim blok As Blocks3D.Block3D = skupina.collOfBlock3D(1)
            Dim d As Double = If(typKce = Blocks3D.enTypKonstrukce.wall, skupina.Max.X - skupina.Min.X, skupina.Max.Y - skupina.Min.Y)
            RostatnichVrstev -= d / blok.Matter.lambda

            izolace = blok.Matter
            izolace.lambda = blok.lambda0
            bIzolaceVybrana = True
            Me.txtVrstvaName.Text = izolace.Name
            Me.txtLambdaIz.Text = blok.lambda0
            Me.txtMjuIz.Text = izolace.mju
            Me.txtRhoIz.Text = izolace.hustota
            Me.txtcpIz.Text = izolace.cp
            Me.txtPocetKotev.Text = blok.pocetKotev_m2
            Me.txtChi.Text = blok.bodovyCinitelProstupuTepla
            Me.txtWidth.Text = Math.Round(d * 1000, 1)
        End If
    End Sub

    ''' <summary>
    ''' Equivalent λ: Rt = R of the other layers + d / λ of the insulation, U' = 1 / Rt + n * chi,
    ''' and the layer gets the resistance d / λ - (Rt - 1 / U'). Example: Rt 5, n 6 and chi 0.002
    ''' give dU 0.012 and a layer resistance lower by 0.28.
    ''' </summary>
    Private Sub Prepocitat() Handles txtWidth.TextChanged, txtLambdaIz.TextChanged, txtPocetKotev.TextChanged, txtChi.TextChanged
        Dim d As Double = Me.txtWidth.GetText / 1000
        Dim lambdaIz As Double = Me.txtLambdaIz.GetText
        If d <= 0 Or lambdaIz <= 0 Then Exit Sub
        Dim Rvrstvy As Double = d / lambdaIz
        Dim Rt As Double = RostatnichVrstev + Rvrstvy
        Dim RtSKotvami As Double = 1 / (1 / Rt + Me.txtPocetKotev.GetText * Me.txtChi.GetText)
        Me.txtEkvivalLambda.Text = d / (Rvrstvy - (Rt - RtSKotvami))
    End Sub

    Private Sub cbTypKotvy_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbTypKotvy.SelectionChangeCommitted
        Me.txtChi.Text = chiKotev(cbTypKotvy.SelectedIndex)
    End Sub

    Private Sub btnSelectMatFromDB_Click(sender As Object, e As EventArgs) Handles btnSelectMatFromDB.Click
        Dim m = frmAddKrokve.VybratMaterial(Meshblock1)
        If m Is Nothing Then Exit Sub
        izolace = m : bIzolaceVybrana = True
        Me.txtVrstvaName.Text = izolace.Name
        Me.txtLambdaIz.Text = izolace.lambda
        Me.txtMjuIz.Text = izolace.mju
        Me.txtRhoIz.Text = izolace.hustota
        Me.txtcpIz.Text = izolace.cp
    End Sub

    Private Function ValidateInput() As Boolean
        If Not bIzolaceVybrana Then
            Services.mboxEx(My.Resources.str_Vyberte_material_izolace_databaze) : Me.btnSelectMatFromDB.Select() : Return False
        ElseIf frmAddKrokve.JeVzduchovaMezera(izolace) Then
            Services.mboxEx(My.Resources.str_Vzduchovou_mezeru_nelze_jako_izolaci) : Me.btnSelectMatFromDB.Select() : Return False
        ElseIf Me.txtWidth.GetText <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_tloustku_vrstvy) : Me.txtWidth.Select() : Return False
        ElseIf Me.txtLambdaIz.GetText <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_soucinitel_tepelne) : Me.txtLambdaIz.Select() : Return False
        ElseIf Me.txtMjuIz.GetText <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_faktor_difuzniho_odporu) : Me.txtMjuIz.Select() : Return False
        ElseIf Me.txtChi.GetText < 0 Or Me.txtPocetKotev.GetText < 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_bodovy_cinitel_prostupu) : Me.txtChi.Select() : Return False
        ElseIf Me.txtEkvivalLambda.GetText <= 0 Then
            ' The anchors would take away more than the resistance of the insulation.
            Services.mboxEx(My.Resources.str_Zadejte_bodovy_cinitel_prostupu) : Me.txtChi.Select() : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Insulation block with the equivalent λ. lambda0 keeps the λ of the insulation alone, and
    ''' pocetKotev_m2 and bodovyCinitelProstupuTepla keep the anchor count and point transmittance,
    ''' so the layer can be edited again.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Prepocitat()
        If ValidateInput() = False Then Exit Sub

        Dim d As Double = Me.txtWidth.GetText / 1000
        Dim mat1 As Matter = izolace
        mat1.lambda = Me.txtEkvivalLambda.GetText
        mat1.mju = Me.txtMjuIz.GetText
        mat1.hustota = Me.txtRhoIz.GetText
        mat1.cp = Me.txtcpIz.GetText
        mat1.R = d / mat1.lambda
        mat1.Sd = d * mat1.mju

        Dim roztazitelnost As bPseudoVector3D
        Dim block3d As New Blocks3D.Block3D
        block3d.Min = New Point3D(0, 0, 0)
        If typKce = Blocks3D.enTypKonstrukce.wall Then
            block3d.Max = New Point3D(d, 0.5, 0.5)
            roztazitelnost = New bPseudoVector3D(False, True, True)
        Else
            block3d.Max = New Point3D(0.5, d, 0.5)
            roztazitelnost = New bPseudoVector3D(True, False, True)
        End If
        block3d.Matter = mat1
        block3d.name = mat1.Name
        ' Unlike the other layer blocks, the anchor block keeps the stretchability of its group:
        ' SetDistensibility and OtocitKonstrukci read it there.
        block3d.IsDistensible = roztazitelnost
        block3d.lambda0 = Me.txtLambdaIz.GetText
        block3d.pocetKotev_m2 = Me.txtPocetKotev.GetText
        block3d.bodovyCinitelProstupuTepla = Me.txtChi.GetText

        frmAddKrokve.VlozitDoRadku(frmAddKrokve.NovaSkupina(Me.txtVrstvaName.Text, mat1, Blocks3D.enTypVrstvy.hmozdinky_kvazihomogenni, roztazitelnost, block3d),
                                   rows, dgwcolBlock3DGroupVrstvaName, selectedRowindex)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
