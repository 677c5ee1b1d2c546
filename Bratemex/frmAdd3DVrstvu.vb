Imports System.Windows.Forms
Imports System.Windows.Media.Media3D

''' <summary>
''' 3D layer: an inhomogeneous block (a group of blocks) picked from the current project or from a
''' project file through frmSelectMatFromDB. The thickness can change only if the block can stretch
''' along the thickness. The group gets the volume-weighted averages of its blocks as its Matter,
''' which the layer table shows as a rough estimate.
''' </summary>
Public Class frmAdd3DVrstvu
    Private rows As DataGridViewRowCollection
    Private dgwcolBlock3DGroupVrstvaName As String
    Private typKce As Blocks3D.enTypKonstrukce
    Private selectedRowindex As Integer
    Private Meshblock1 As Blocks3D.MeshBlock3D
    Private skupina As Blocks3D.Block3DGroup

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
            NacistSkupinu(rows(selectedRowindex).Cells(dgwcolBlock3DGroupVrstvaName).Value)
        End If
    End Sub

    ''' <summary>Thickness of the group in m: along x in walls, otherwise along y.</summary>
    Private Function Tloustka() As Double
        If typKce = Blocks3D.enTypKonstrukce.wall Then Return skupina.Max.X - skupina.Min.X
        Return skupina.Max.Y - skupina.Min.Y
    End Function

    Private Sub NacistSkupinu(_skupina As Blocks3D.Block3DGroup)
        skupina = _skupina
        Me.txtVrstvaName.Text = skupina.name
        Me.txtWidth.Text = Math.Round(Tloustka() * 1000, 1)
        Me.txtWidth.Enabled = If(typKce = Blocks3D.enTypKonstrukce.wall, skupina.IsDistensible.x, skupina.IsDistensible.y)
    End Sub

    Private Sub btnSelect3DBlok_Click(sender As Object, e As EventArgs) Handles btnSelect3DBlok.Click
        Dim vybrano As Object = frmAddKrokve.VybratMaterial(Meshblock1, True)
        If TypeOf vybrano Is Blocks3D.Block3DGroup Then
            ' A picked sub-group is still a child of the group that was read; it is detached from it,
            ' as frmAdd3DBlock does, so that the scene can take it.
            If vybrano.MyBlock3DGroup IsNot Nothing Then vybrano.MyBlock3DGroup.Children.Remove(vybrano)
            ' The group bounds are recomputed from its blocks before the thickness is read from them.
            Blocks3D.CommonFunctions.SetGroupMinMax(vybrano)
            NacistSkupinu(vybrano)
        End If
    End Sub

    ''' <summary>Volume-weighted averages of the blocks of the group.</summary>
    Private Function EkvivalentniMatter() As Matter
        Dim objemy As New List(Of Double), materialy As New List(Of Matter)
        For Each blok As Blocks3D.Block3D In skupina.collOfBlock3D
            Dim rozmer As Vector3D = blok.Max - blok.Min
            objemy.Add(rozmer.X * rozmer.Y * rozmer.Z)
            materialy.Add(blok.Matter)
        Next
        Dim ekv As Matter = frmAddKrokve.VazenyPrumer(objemy, materialy)
        ekv.Name = Me.txtVrstvaName.Text
        ekv.R = Tloustka() / ekv.lambda
        ekv.Sd = Tloustka() * ekv.mju
        Return ekv
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If skupina Is Nothing Then
            Services.mboxEx(My.Resources.str_Vyberte_material_databaze) : Me.btnSelect3DBlok.Select() : Exit Sub
        ElseIf Me.txtWidth.GetText <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_tloustku_vrstvy) : Me.txtWidth.Select() : Exit Sub
        End If

        ' The group is moved to the origin and gets the entered thickness along the thickness
        ' direction. Expand returns a message if it cannot stretch that way. A thickness equal to the
        ' shown one, rounded to 0.1 mm, means no change.
        Dim rozmer As Vector3D = skupina.Max - skupina.Min
        If Math.Round(Tloustka() * 1000, 1) = Me.txtWidth.GetText Then
        ElseIf typKce = Blocks3D.enTypKonstrukce.wall Then
            rozmer.X = Me.txtWidth.GetText / 1000
        Else
            rozmer.Y = Me.txtWidth.GetText / 1000
        End If
        Dim zprava As String = skupina.Expand(rozmer, New Point3D(0, 0, 0), False)
        If zprava <> "" Then
            Services.mboxEx(zprava) : Exit Sub
        End If

        skupina.name = Me.txtVrstvaName.Text
        skupina.typVrstvy = Blocks3D.enTypVrstvy.free_3D
        skupina.Matter = EkvivalentniMatter()

        frmAddKrokve.VlozitDoRadku(skupina, rows, dgwcolBlock3DGroupVrstvaName, selectedRowindex)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
