Imports System.Windows.Forms
Imports System.Windows.Media.Media3D

''' <summary>
''' A layer with point thermal bridges, as one representative section: a bridge of cross-section
''' a x b runs through the full thickness and repeats at spacings sA and sB. The section is three
''' blocks (the bridge and two blocks of the layer material around it), and only the thickness can
''' stretch. Equivalent values are area-weighted averages with the bridge fraction
''' f = a * b / (sA * sB).
''' </summary>
Public Class frmAddBodove
    Private rows As DataGridViewRowCollection
    Private dgwcolBlock3DGroupVrstvaName As String
    Private typKce As Blocks3D.enTypKonstrukce
    Private selectedRowindex As Integer
    Private Meshblock1 As Blocks3D.MeshBlock3D
    Private matrice, most As Matter
    Private bMatriceVybrana, bMostVybran As Boolean

    Public ekvivalentniLambda As Double
    Public ekvivalentniMju As Double
    Private ekv As Matter

    ''' <summary>
    ''' A negative SelectedRowindex1 means the layer is appended as a new row. Otherwise it is loaded
    ''' from that row and overwritten there on OK.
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

        If selectedRowindex >= 0 Then
            Dim skupina As Blocks3D.Block3DGroup = rows(selectedRowindex).Cells(dgwcolBlock3DGroupVrstvaName).Value
            Dim blokMostu As Blocks3D.Block3D = skupina.Children(0)
            Dim blokMatrice As Blocks3D.Block3D = skupina.Children(1)
            most = blokMostu.Matter : bMostVybran = True
            matrice = blokMatrice.Matter : bMatriceVybrana = True
            Dim osy() As Integer = OsyVrstvy()
            Me.txtMost.Text = most.Name
            Me.txtMatrice.Text = matrice.Name
            Me.txtMostA.Text = Math.Round(frmAddKrokve.Slozka(blokMostu.Max - blokMostu.Min, osy(1)) * 1000, 1)
            Me.txtMostB.Text = Math.Round(frmAddKrokve.Slozka(blokMostu.Max - blokMostu.Min, osy(2)) * 1000, 1)
            Me.txtRoztecA.Text = Math.Round(frmAddKrokve.Slozka(skupina.Max - skupina.Min, osy(1)) * 1000, 1)
            Me.txtRoztecB.Text = Math.Round(frmAddKrokve.Slozka(skupina.Max - skupina.Min, osy(2)) * 1000, 1)
            Me.txtWidth.Text = Math.Round(frmAddKrokve.Slozka(skupina.Max - skupina.Min, osy(0)) * 1000, 1)
            Me.lblVrstvaName.Text = skupina.name
        End If
        Prepocitat()
    End Sub

    ''' <summary>Thickness axis, a axis, b axis (0 = x, 1 = y, 2 = z): x, y, z in walls, otherwise y, x, z.</summary>
    Private Function OsyVrstvy() As Integer()
        If typKce = Blocks3D.enTypKonstrukce.wall Then Return {0, 1, 2}
        Return {1, 0, 2}
    End Function

    ''' <summary>Point with t along the thickness and a and b in the plane of the layer.</summary>
    Private Function Bod(t As Double, a As Double, b As Double) As Point3D
        Dim osy() As Integer = OsyVrstvy()
        Return frmAddKrokve.Bod(osy(0), t, osy(1), a, osy(2), b)
    End Function

    ''' <summary>
    ''' Area-weighted averages with the bridge fraction f. Example: a 50 x 50 mm bridge every
    ''' 500 x 500 mm gives f 0.01.
    ''' </summary>
    Private Sub Prepocitat() Handles txtMostA.TextChanged, txtMostB.TextChanged, txtRoztecA.TextChanged, txtRoztecB.TextChanged, txtWidth.TextChanged
        If Not (bMatriceVybrana And bMostVybran) Then Exit Sub
        Dim plocha As Double = Me.txtRoztecA.GetText * Me.txtRoztecB.GetText
        If plocha <= 0 Then Exit Sub
        Dim f As Double = Me.txtMostA.GetText * Me.txtMostB.GetText / plocha
        Dim d As Double = Me.txtWidth.GetText / 1000
        ekv = frmAddKrokve.VazenyPrumer({f, 1 - f}, {frmAddKrokve.DoplnitFolii(most, d), frmAddKrokve.DoplnitFolii(matrice, d)})
        ekvivalentniLambda = ekv.lambda
        ekvivalentniMju = ekv.mju
        Me.txtEkvLambda.Text = Math.Round(ekvivalentniLambda, 4)
        Me.txtEkvMju.Text = Math.Round(ekvivalentniMju, 2)
    End Sub

    Private Sub btnSelectMatrice_Click(sender As Object, e As EventArgs) Handles btnSelectMatrice.Click
        Dim m = frmAddKrokve.VybratMaterial(Meshblock1)
        If m Is Nothing Then Exit Sub
        matrice = m : bMatriceVybrana = True
        Me.txtMatrice.Text = matrice.Name
        NazevZMaterialu()
        Prepocitat()
    End Sub

    Private Sub btnSelectMost_Click(sender As Object, e As EventArgs) Handles btnSelectMost.Click
        Dim m = frmAddKrokve.VybratMaterial(Meshblock1)
        If m Is Nothing Then Exit Sub
        most = m : bMostVybran = True
        Me.txtMost.Text = most.Name
        NazevZMaterialu()
        Prepocitat()
    End Sub

    Private Sub NazevZMaterialu()
        If bMatriceVybrana And bMostVybran Then Me.lblVrstvaName.Text = matrice.Name & " + " & most.Name
    End Sub

    Private Function ValidateInput() As Boolean
        If Not bMatriceVybrana Then
            Services.mboxEx(My.Resources.str_Vyberte_material_databaze) : Me.btnSelectMatrice.Select() : Return False
        ElseIf Not bMostVybran Then
            Services.mboxEx(My.Resources.str_Vyberte_material_databaze) : Me.btnSelectMost.Select() : Return False
        ElseIf Me.txtWidth.GetText <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_tloustku_vrstvy) : Me.txtWidth.Select() : Return False
        ElseIf Me.txtMostA.GetText <= 0 Or Me.txtRoztecA.GetText <= Me.txtMostA.GetText Then
            Services.mboxEx(My.Resources.str_Zadejte_pr_rez_most) : Me.txtMostA.Select() : Return False
        ElseIf Me.txtMostB.GetText <= 0 Or Me.txtRoztecB.GetText <= Me.txtMostB.GetText Then
            Services.mboxEx(My.Resources.str_Zadejte_pr_rez_most) : Me.txtMostB.Select() : Return False
        ElseIf frmAddKrokve.JeVzduchovaMezera(matrice) Then
            Services.mboxEx(My.Resources.str_Vzduchovou_mezeru_nelze_jako_izolaci) : Me.btnSelectMatrice.Select() : Return False
        End If
        ' The bridge is checked with the rafter's messages and the layer material with the
        ' insulation's; foils and coatings with the λ and µ of this thickness.
        Dim d As Double = Me.txtWidth.GetText / 1000
        Dim mMost As Matter = frmAddKrokve.DoplnitFolii(most, d), mMatrice As Matter = frmAddKrokve.DoplnitFolii(matrice, d)
        If mMost.lambda <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_soucinitel_tepelne_Kr) : Me.btnSelectMost.Select() : Return False
        ElseIf mMost.mju <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_faktor_difuzniho_odporu_Kr) : Me.btnSelectMost.Select() : Return False
        ElseIf mMatrice.lambda <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_soucinitel_tepelne_Iz) : Me.btnSelectMatrice.Select() : Return False
        ElseIf mMatrice.mju <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_faktor_difuzniho_odporu_Iz) : Me.btnSelectMatrice.Select() : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Blocks of the section: bridge [0, a] x [0, b], layer material [a, sA] x [0, sB] and
    ''' [0, a] x [b, sB], all through the full thickness.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If ValidateInput() = False Then Exit Sub
        Prepocitat()

        Dim d As Double = Me.txtWidth.GetText / 1000
        Dim a As Double = Me.txtMostA.GetText / 1000, b As Double = Me.txtMostB.GetText / 1000
        Dim sA As Double = Me.txtRoztecA.GetText / 1000, sB As Double = Me.txtRoztecB.GetText / 1000
        Dim roztazitelnost = If(typKce = Blocks3D.enTypKonstrukce.wall, New bPseudoVector3D(True, False, False), New bPseudoVector3D(False, True, False))

        Dim bloky As New List(Of Blocks3D.Block3D)
        For Each rozsah In {New With {.m = frmAddKrokve.DoplnitFolii(most, d), .min = Bod(0, 0, 0), .max = Bod(d, a, b)},
                            New With {.m = frmAddKrokve.DoplnitFolii(matrice, d), .min = Bod(0, a, 0), .max = Bod(d, sA, sB)},
                            New With {.m = frmAddKrokve.DoplnitFolii(matrice, d), .min = Bod(0, 0, b), .max = Bod(d, a, sB)}}
            Dim blok As New Blocks3D.Block3D
            blok.Matter = rozsah.m
            blok.name = rozsah.m.Name
            blok.Min = rozsah.min
            blok.Max = rozsah.max
            bloky.Add(blok)
        Next

        ekv.Name = Me.lblVrstvaName.Text
        ekv.R = d / ekvivalentniLambda
        ekv.Sd = d * ekvivalentniMju

        frmAddKrokve.VlozitDoRadku(frmAddKrokve.NovaSkupina(Me.lblVrstvaName.Text, ekv, Blocks3D.enTypVrstvy.bodoveMosty, roztazitelnost, bloky.ToArray),
                                   rows, dgwcolBlock3DGroupVrstvaName, selectedRowindex)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
