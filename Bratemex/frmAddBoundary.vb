''' <summary>
''' Defines a flat rectangular boundary on a MeshBlock3D from millimetre inputs: a start corner
''' picked from the mesh's grid coordinates and a size along X, Y and Z, one of which must be zero.
''' The constructor chooses between editing the hit boundary's existing group and creating a new
''' group, and fills the coordinate lists, while Load fills the condition list. The TextChanged
''' handlers keep each axis's Min, size and Max consistent at 0.1 mm steps. On OK the values are
''' divided by 1000 into metres and passed to CreateBoundary, and the dialog closes with OK.
''' </summary>
Friend Class frmAddBoundary
    Private MyBoundary3DGroup As Bratemex.Blocks3D.Boundary3DGroup
    Private HitBoundary As Bratemex.Blocks3D.Boundary3D
    Private Meshblock As Bratemex.Blocks3D.MeshBlock3D
    ''' <summary>
    ''' True when the hit boundary already has a group, in which case OK reuses that group and the
    ''' hit boundary instead of building new ones.
    ''' </summary>
    Private editace As Boolean
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim objectRectSize As System.Windows.Media.Media3D.Vector3D
        Try
            ' Sizes are typed in millimetres and stored in metres, so 50 becomes 0.05. Non-numeric
            ' text fails the conversion and gets the same message as a wrong shape.
            objectRectSize = New System.Windows.Media.Media3D.Vector3D(CType(Me.txtThicknessX.Text, Double) / 1000, CType(Me.txtHeightY.Text, Double) / 1000, CType(Me.txtWidthZ.Text, Double) / 1000)
        Catch ex As InvalidCastException
            mboxEx(My.Resources.str_Jeden_ze_tri_rozmer_musi_byt_nulovy_dva)
            Exit Sub
        End Try
        If Me.cbBoundaryConditions.SelectedItem Is Nothing Then
            mboxEx(My.Resources.str_Nejprve_vyberte_hranicni_podminku)
            Me.cbBoundaryConditions.Select()
            Exit Sub
        ElseIf objectRectSize.X < 0.0000001 And objectRectSize.Y > 0.0001 And objectRectSize.Z > 0.0001 Then
            'ok
        ElseIf objectRectSize.Y < 0.0000001 And objectRectSize.X > 0.0001 And objectRectSize.Z > 0.0001 Then
            'ok
        ElseIf objectRectSize.Z < 0.0000001 And objectRectSize.Y > 0.0001 And objectRectSize.X > 0.0001 Then
            'ok
        Else
            mboxEx(My.Resources.str_Jeden_ze_tri_rozmer_musi_byt_nulovy_dva)
            Exit Sub
        End If
        ' Both corners start from the Min lists, and the far corner is that point plus the size
        ' vector, so the Max lists are not read here.
        If editace Then
            Meshblock.CreateBoundary(New System.Windows.Media.Media3D.Point3D(CType(Me.cbXmin.Text / 1000, Double), CType(Me.cbYMin.Text / 1000, Double), CType(Me.cbZMin.Text / 1000, Double)), New System.Windows.Media.Media3D.Point3D(CType(Me.cbXmin.Text / 1000, Double), CType(Me.cbYMin.Text / 1000, Double), CType(Me.cbZMin.Text / 1000, Double)) + objectRectSize, MyBoundary3DGroup, HitBoundary)
        Else
            ' A new group takes its condition from the selected entry, which Load mapped from its
            ' ID to the definition object.
            MyBoundary3DGroup = New Bratemex.Blocks3D.Boundary3DGroup With {.BoundaryCondition = DirectCast(Me.cbBoundaryConditions.SelectedValues, Bratemex.Blocks3D.BoundaryConditionDefinition)}
            Meshblock.CreateBoundary(New System.Windows.Media.Media3D.Point3D(CType(Me.cbXmin.Text / 1000, Double), CType(Me.cbYMin.Text / 1000, Double), CType(Me.cbZMin.Text / 1000, Double)), New System.Windows.Media.Media3D.Point3D(CType(Me.cbXmin.Text / 1000, Double), CType(Me.cbYMin.Text / 1000, Double), CType(Me.cbZMin.Text / 1000, Double)) + objectRectSize, MyBoundary3DGroup, New Bratemex.Blocks3D.Boundary3D)
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub frmBlockDefinition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cbBoundaryConditions.Items.Clear()
        ' Each condition is listed by its ID, and Values links that ID to the definition that OK
        ' reads back through SelectedValues.
        For Each polozka As Bratemex.Blocks3D.BoundaryConditionDefinition In Meshblock.collOfBoundaryDefinitions
            Me.cbBoundaryConditions.Items.Add(polozka.ID)
            Me.cbBoundaryConditions.Values.Add(polozka, polozka.ID, Nothing, Nothing)
        Next
        Try
            ' Preselects the hit boundary's condition. If this fails, for example when that
            ' condition is Nothing, the error is ignored and nothing is selected.
            Me.cbBoundaryConditions.SelectedItem = HitBoundary.BoundaryCondition.ID
        Catch ex As Exception
            'NIC
        End Try
        Me.cbBoundaryConditions.Select()
    End Sub
    Public Sub New(ByVal meshBlock1 As Bratemex.Blocks3D.MeshBlock3D, ByVal hitBoundary1 As Bratemex.Blocks3D.Boundary3D)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Meshblock = meshBlock1
        HitBoundary = hitBoundary1
        ' The hit boundary's group decides the mode: without a group the user picks a condition
        ' for a new one, and with a group the condition list is locked.
        MyBoundary3DGroup = HitBoundary.MyBoundary3DGroup
        If HitBoundary.MyBoundary3DGroup Is Nothing Then
            Me.cbBoundaryConditions.Enabled = True
            editace = False
        Else
            editace = True
            Me.cbBoundaryConditions.Enabled = False
        End If


        With meshBlock1
            ' Fills the lists from the highest grid index down, converting metres to millimetres,
            ' so each Min list and its Max list hold the same values.
            For i As Integer = .iMax(Bratemex.Blocks3D.enObdobi.BasicMesh) To .iMin(Bratemex.Blocks3D.enObdobi.BasicMesh) Step -1
                Me.cbXmin.Items.Add(1000 * .X(Bratemex.Blocks3D.enObdobi.BasicMesh)(i))
                Me.cbXmax.Items.Add(1000 * .X(Bratemex.Blocks3D.enObdobi.BasicMesh)(i))
            Next
            For j As Integer = .jMax(Bratemex.Blocks3D.enObdobi.BasicMesh) To .jMin(Bratemex.Blocks3D.enObdobi.BasicMesh) Step -1
                Me.cbYMin.Items.Add(1000 * .Y(Bratemex.Blocks3D.enObdobi.BasicMesh)(j))
                Me.cbymax.Items.Add(1000 * .Y(Bratemex.Blocks3D.enObdobi.BasicMesh)(j))
            Next
            For k As Integer = .kMax(Bratemex.Blocks3D.enObdobi.BasicMesh) To .kMin(Bratemex.Blocks3D.enObdobi.BasicMesh) Step -1
                Me.cbZMin.Items.Add(1000 * .Z(Bratemex.Blocks3D.enObdobi.BasicMesh)(k))
                Me.cbZmax.Items.Add(1000 * .Z(Bratemex.Blocks3D.enObdobi.BasicMesh)(k))
            Next
        End With

    End Sub


    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Shared by the three size boxes. A value with more than one decimal is replaced by its 0.1
    ''' rounding, with a floor of 0.1, so 2.37 becomes 2.4 and 0.03 becomes 0.1. Non-numeric text is
    ''' ignored.
    ''' </summary>
    Private Sub txtThicknessX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtThicknessX.TextChanged, txtWidthZ.TextChanged, txtHeightY.TextChanged
        Try
            If sender.text - Math.Round(CDbl(sender.text), 1) <> 0 Then mbox(My.Resources.str_Rozmery_lze_zadavat_jen_na_desetiny & vbNewLine & My.Resources.str_Minimalni_tloustka_vrstvy_je_mm) : sender.text = Math.Max(Math.Round(CDbl(sender.text), 1), 0.1)
            ' Rewriting Text moves the caret, so it is put back at the end to let typing continue.
            CType(sender, System.Windows.Forms.TextBox).SelectionStart = CType(sender, System.Windows.Forms.TextBox).Text.Count
        Catch ex As Exception
        End Try
        ' Every Max is recomputed as Min plus size, rounded to 0.1, for all three axes, whichever
        ' box changed.
        Me.cbXmax.Text = CStr(Math.Round(cbXmin.GetText + txtThicknessX.GetText, 1))
        Me.cbymax.Text = CStr(Math.Round(cbYMin.GetText + txtHeightY.GetText, 1))
        Me.cbZmax.Text = CStr(Math.Round(cbZMin.GetText + txtWidthZ.GetText, 1))
    End Sub

    Private Sub cbXmax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbXmax.TextChanged, cbXmin.TextChanged
        Try
            If sender.text - Math.Round(CDbl(sender.text), 1) <> 0 Then mbox(My.Resources.str_Rozmery_lze_zadavat_jen_na_desetiny & vbNewLine & My.Resources.str_Minimalni_tloustka_vrstvy_je_mm) : sender.text = Math.Max(Math.Round(CDbl(sender.text), 1), 0.1)
        Catch ex As Exception
        End Try
        ' Size is Max minus Min, clamped at zero, so Min 10 and Max 7.5 give 0. Setting it raises
        ' the size handler, which rewrites the Max boxes from Min plus this size.
        Me.txtThicknessX.Text = CStr(Math.Max(0, Math.Round((cbXmax.GetText - cbXmin.GetText), 1)))
    End Sub


    ''' <summary>
    ''' Y counterpart of the X handler, deriving the height.
    ''' </summary>
    Private Sub cbYmax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbymax.TextChanged, cbYMin.TextChanged
        Try
            If sender.text - Math.Round(CDbl(sender.text), 1) <> 0 Then mbox(My.Resources.str_Rozmery_lze_zadavat_jen_na_desetiny & vbNewLine & My.Resources.str_Minimalni_tloustka_vrstvy_je_mm) : sender.text = Math.Max(Math.Round(CDbl(sender.text), 1), 0.1)
        Catch ex As Exception
        End Try
        Me.txtHeightY.Text = CStr(Math.Max(0, Math.Round((cbymax.GetText - cbYMin.GetText), 1)))
    End Sub

    ''' <summary>
    ''' Z counterpart of the X handler, deriving the width.
    ''' </summary>
    Private Sub cbZmax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbZmax.TextChanged, cbZMin.TextChanged
        Try
            If sender.text - Math.Round(CDbl(sender.text), 1) <> 0 Then mbox(My.Resources.str_Rozmery_lze_zadavat_jen_na_desetiny & vbNewLine & My.Resources.str_Minimalni_tloustka_vrstvy_je_mm) : sender.text = Math.Max(Math.Round(CDbl(sender.text), 1), 0.1)
        Catch ex As Exception
        End Try
        Me.txtWidthZ.Text = CStr(Math.Max(0, Math.Round((cbZmax.GetText - cbZMin.GetText), 1)))
    End Sub

End Class
