Imports System.Windows.Forms
Imports System.Windows.Media.Media3D

''' <summary>
''' Vrstva s bodovými tepelnými mosty, jeden charakteristický výsek: most průřezu a x b prochází
''' celou tloušťkou a opakuje se po vzdálenostech sA a sB. Výsek tvoří tři bloky (most a dva bloky
''' materiálu vrstvy kolem něj) a roztažitelná je jen tloušťka. Ekvivalentní hodnoty jsou plošné
''' průměry s podílem mostu f = a * b / (sA * sB).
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
    ''' Se záporným SelectedRowindex1 se vrstva přidá jako nový řádek, jinak se načte z řádku a na
    ''' OK se v něm přepíše.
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

    ''' <summary>osa tloušťky, osa a, osa b (0 = x, 1 = y, 2 = z): u stěny x, y, z, jinak y, x, z</summary>
    Private Function OsyVrstvy() As Integer()
        If typKce = Blocks3D.enTypKonstrukce.wall Then Return {0, 1, 2}
        Return {1, 0, 2}
    End Function

    ''' <summary>bod se souřadnicemi t ve směru tloušťky, a a b v rovině vrstvy</summary>
    Private Function Bod(t As Double, a As Double, b As Double) As Point3D
        Dim osy() As Integer = OsyVrstvy()
        Return frmAddKrokve.Bod(osy(0), t, osy(1), a, osy(2), b)
    End Function

    ''' <summary>
    ''' Plošné průměry s podílem mostu f. Např. most 50 x 50 mm po 500 x 500 mm dá f 0.01.
    ''' </summary>
    Private Sub Prepocitat() Handles txtMostA.TextChanged, txtMostB.TextChanged, txtRoztecA.TextChanged, txtRoztecB.TextChanged
        If Not (bMatriceVybrana And bMostVybran) Then Exit Sub
        Dim plocha As Double = Me.txtRoztecA.GetText * Me.txtRoztecB.GetText
        If plocha <= 0 Then Exit Sub
        Dim f As Double = Me.txtMostA.GetText * Me.txtMostB.GetText / plocha
        ekv = frmAddKrokve.VazenyPrumer({f, 1 - f}, {most, matrice})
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
            Services.mboxEx("Rozměr mostu musí být kladný a menší než vzdálenost mostů.") : Me.txtMostA.Select() : Return False
        ElseIf Me.txtMostB.GetText <= 0 Or Me.txtRoztecB.GetText <= Me.txtMostB.GetText Then
            Services.mboxEx("Rozměr mostu musí být kladný a menší než vzdálenost mostů.") : Me.txtMostB.Select() : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Bloky výseku: most [0, a] x [0, b], materiál vrstvy [a, sA] x [0, sB] a [0, a] x [b, sB],
    ''' všechny přes celou tloušťku.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If ValidateInput() = False Then Exit Sub
        Prepocitat()

        Dim d As Double = Me.txtWidth.GetText / 1000
        Dim a As Double = Me.txtMostA.GetText / 1000, b As Double = Me.txtMostB.GetText / 1000
        Dim sA As Double = Me.txtRoztecA.GetText / 1000, sB As Double = Me.txtRoztecB.GetText / 1000
        Dim roztazitelnost = If(typKce = Blocks3D.enTypKonstrukce.wall, New bPseudoVector3D(True, False, False), New bPseudoVector3D(False, True, False))

        Dim bloky As New List(Of Blocks3D.Block3D)
        For Each rozsah In {New With {.m = most, .min = Bod(0, 0, 0), .max = Bod(d, a, b)},
                            New With {.m = matrice, .min = Bod(0, a, 0), .max = Bod(d, sA, sB)},
                            New With {.m = matrice, .min = Bod(0, 0, b), .max = Bod(d, a, sB)}}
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
