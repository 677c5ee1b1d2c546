' A dialog that creates or edits a single-material layer and stores it as a Block3DGroup in a cell
' of the caller's grid rows. The constructor takes a mesh block, the row collection and a column
' name. With a row index of zero or more, it preloads the name, material values and colour from
' the group already in that cell. btnSelectMatFromDB saves the mesh block, opens a material picker
' on the saved copy and copies the chosen material into the text boxes. selectedMatterID decides
' which fields are shown, and for "Folie" IDs the TextChanged handlers derive lambda and mju.
' btnOK validates the input, builds the block and group, writes the group into a new or the
' selected row, and closes with OK.
Imports System.Windows.Forms
Public Class frmAddHomogenniVrstvu
    ''' <summary>
    ''' The caller's row collection; btnOK either appends a row to it or replaces the group cell of
    ''' the selected row.
    ''' </summary>
    Private rows As DataGridViewRowCollection
    ''' <summary>
    ''' Column key for the cell whose Value holds a Block3DGroup, both when reading in the
    ''' constructor and when writing in btnOK.
    ''' </summary>
    Private dgwcolBlock3DGroupVrstvaName As String
    Private dgwcolMaterialName As String
    Private dgwcolVrstvaThickness As String
    ''' <summary>
    ''' Taken from the mesh block; in btnOK it picks the axis that carries the layer thickness.
    ''' </summary>
    Private typKce As Blocks3D.enTypKonstrukce
    ''' <summary>
    ''' -1 (the default) means add a new row; zero or more means edit that row in place.
    ''' </summary>
    Private selectedRowindex As Integer
    ''' <summary>
    ''' Stays Nothing until a material is preloaded or picked, and ValidateInput refuses OK while it
    ''' is Nothing. While it is Nothing, the Contains calls in the TextChanged handlers throw, and
    ''' their empty Catch blocks swallow the error, so nothing is recalculated.
    ''' </summary>
    Private selectedMatterID As String
    Private meshblockFilePath As String
    ''' <summary>
    ''' Supplies typKce and is saved to its backup directory before the material picker opens.
    ''' </summary>
    Private Meshblock1 As Blocks3D.MeshBlock3D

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
        dgwcolMaterialName = dgwcolMaterialName1
        dgwcolVrstvaThickness = dgwcolVrstvaThickness1
        typKce = Meshblock1.typKce
        selectedRowindex = SelectedRowindex1
        meshblockFilePath = Meshblock1.UlohaFullPath

        ' Default layout before any material is known: lambda and mju are shown, while emissivity,
        ' Sd and R are hidden.
        Me.txtLambda.Visible = True
        Me.lblLambda.Visible = True
        Me.lblMju.Visible = True
        Me.txtMju.Visible = True
        Me.lblEmisivity.Visible = False
        Me.txtEpsilon1.Visible = False
        Me.txtEpsilon2.Visible = False
        Me.txtSd.Visible = False
        Me.lblSd.Visible = False
        Me.txtR.Visible = False
        Me.lblR.Visible = False

        'Přebírám stávající hodnoty materiálu
        If selectedRowindex >= 0 Then
            ' Late-bound access: the cell value must expose name and children, and the first child
            ' must carry a matter.
            Me.txtVrstvaName.Text = rows(selectedRowindex).Cells(dgwcolBlock3DGroupVrstvaName).Value.name
            ' Only the first child's material is read; groups built by btnOK hold exactly one
            ' child block.
            With CType(rows(selectedRowindex).Cells(dgwcolBlock3DGroupVrstvaName).Value.children(0).matter, Matter)
                'Set each value from value stored from actual fasade in Cell
                Me.txtLambda.Text = .lambda
                Me.txtMju.Text = .mju
                Me.txtRho.Text = .hustota
                Me.txtcp.Text = .cp
                Me.txtEpsilon1.Text = .emisivity1
                Me.txtEpsilon2.Text = .emisivity2
                Me.txtR.Text = .R
                Me.txtSd.Text = .Sd
                Dim clr As Windows.Media.Color = .color
                ' Only RGB is kept in the colour box; btnOK supplies alpha again from
                ' OutputWindow.alpha.
                Me.txtColor.BackColor = Drawing.Color.FromArgb(clr.R, clr.G, clr.B)
                selectedMatterID = .ID

                ' Exact matches against the two enum names are tested first, so a "Folie"
                ' substring match is reached only for other IDs.
                If selectedMatterID = Blocks3D.enTypVrstvy.vzduchMezeraLambdaAutoPocitana.ToString Then
                    Me.txtLambda.Visible = False
                    Me.lblLambda.Visible = False
                    Me.lblMju.Visible = False
                    Me.txtMju.Visible = False
                    Me.txtRho.Visible = False
                    Me.txtcp.Visible = False
                    Me.lblRho.Visible = False
                    Me.lblcp.Visible = False

                    Me.lblEmisivity.Visible = True
                    Me.txtEpsilon1.Visible = True
                    Me.txtEpsilon2.Visible = True
                    Me.txtSd.Visible = False
                    Me.lblSd.Visible = False
                    Me.txtR.Visible = False
                    Me.lblR.Visible = False

                ElseIf selectedMatterID = Blocks3D.enTypVrstvy.vzduchMezeraLambdaKonst.ToString Then
                    Me.txtLambda.Visible = True
                    Me.lblLambda.Visible = True
                    Me.lblMju.Visible = True
                    Me.txtMju.Visible = True

                    Me.txtRho.Visible = False
                    Me.txtcp.Visible = False
                    Me.lblRho.Visible = False
                    Me.lblcp.Visible = False

                    Me.lblEmisivity.Visible = False
                    Me.txtEpsilon1.Visible = False
                    Me.txtEpsilon2.Visible = False
                    Me.txtSd.Visible = False
                    Me.lblSd.Visible = False
                    Me.txtR.Visible = False
                    Me.lblR.Visible = False

                    ' Re-enabled here because the "Folie" branch disables these boxes.
                    txtMju.Enabled = True
                    txtLambda.Enabled = True

                ElseIf selectedMatterID.Contains("Folie") Then
                    Me.txtLambda.Visible = True
                    Me.lblLambda.Visible = True
                    Me.lblMju.Visible = True
                    Me.txtMju.Visible = True

                    txtMju.Enabled = False
                    txtLambda.Enabled = False

                    Me.lblEmisivity.Visible = False
                    Me.txtEpsilon1.Visible = False
                    Me.txtEpsilon2.Visible = False
                    Me.lblSd.Visible = True
                    Me.txtSd.Visible = True
                    Me.lblR.Visible = True
                    Me.txtR.Visible = True

                    ' A zero width would make the mju formula divide by zero. Setting the text
                    ' fires txtWidth_TextChanged, which recomputes lambda and mju for the foil.
                    If Me.txtWidth.GetText = 0 Then Me.txtWidth.Text = 0.1
                Else 'using for vzduchove podkroví
                    Me.txtLambda.Visible = True
                    Me.lblLambda.Visible = True
                    Me.lblMju.Visible = True
                    Me.txtMju.Visible = True

                    Me.lblEmisivity.Visible = False
                    Me.txtEpsilon1.Visible = False
                    Me.txtEpsilon2.Visible = False
                    Me.txtSd.Visible = False
                    Me.lblSd.Visible = False
                    Me.txtR.Visible = False
                    Me.lblR.Visible = False

                End If

            End With

        End If

    End Sub

    Private Sub frmAddHomogenniVrstvu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Nothing is built or written to the grid unless every check passes.
        If ValidateInput() = False Then Exit Sub
        'Create Block3D in new Block3Dgroup in new Meshblock3D    
        Dim block3d As New Blocks3D.Block3D
        ' The block starts at the origin, so Max alone gives its size.
        block3d.Min = New System.Windows.Media.Media3D.Point3D(0, 0, 0)
        ' Walls take the thickness along X, roofs and floors along Y, both in metres. A 200 mm
        ' wall gives Max (0.2, 0.5, 0.5).
        Select Case typKce
            Case Blocks3D.enTypKonstrukce.wall
                block3d.Max = New System.Windows.Media.Media3D.Point3D(Me.txtWidth.GetText / 1000, 0.5, 0.5)
            Case Else
                block3d.Max = New System.Windows.Media.Media3D.Point3D(0.5, Me.txtWidth.GetText / 1000, 0.5)
        End Select

        Dim mat1 As Matter
        mat1.Name = Me.txtVrstvaName.Text
        mat1.emisivity1 = Me.txtEpsilon1.GetText
        mat1.emisivity2 = Me.txtEpsilon2.GetText
        ' Alpha comes from OutputWindow.alpha, not from the colour that was loaded.
        mat1.color = System.Windows.Media.Color.FromArgb(OutputWindow.alpha _
                                                         , Me.txtColor.BackColor.R _
                                                         , Me.txtColor.BackColor.G _
                                                         , Me.txtColor.BackColor.B)
        mat1.ID = selectedMatterID
        ' Thickness d is width/1000 (millimetres to metres). lambda = d/R and mju = Sd/d. Example:
        ' width 0.1 and R 0.5 give lambda 0.0001/0.5 = 0.0002; Sd 2 gives mju 2/0.1*1000 = 20000.
        If selectedMatterID.Contains("Folie") Then
            mat1.Sd = Me.txtSd.GetText
            mat1.R = Me.txtR.GetText
            mat1.lambda = Me.txtWidth.GetText / 1000 / mat1.R
            mat1.mju = mat1.Sd / Me.txtWidth.GetText * 1000
            mat1.hustota = Me.txtRho.GetText
            mat1.cp = Me.txtcp.GetText
        Else
            ' For every other material, the typed lambda and mju are stored unchanged.
            mat1.lambda = Me.txtLambda.GetText
            mat1.mju = Me.txtMju.GetText
            mat1.hustota = Me.txtRho.GetText
            mat1.cp = Me.txtcp.GetText
        End If

        block3d.Matter = mat1


        ' The group copies the block's bounds and is marked homogenni whatever material ID was
        ' chosen.
        Dim Block3DGroup1 As New Blocks3D.Block3DGroup
        Block3DGroup1.name = Me.txtVrstvaName.Text
        Block3DGroup1.Min = block3d.Min
        Block3DGroup1.Max = block3d.Max
        Block3DGroup1.typVrstvy = Blocks3D.enTypVrstvy.homogenni

        Block3DGroup1.IsDistensible = New bPseudoVector3D(True, True, True)
        Block3DGroup1.Children.Clear()
        Block3DGroup1.Children.Add(block3d)
        ' Called only after the single child block has been added.
        Block3DGroup1.Set_MeshBlockCollections()
        'Add new row in Datagridview

        If selectedRowindex < 0 Then
            'Insert new Meshblock into datagridview into last row
            Me.rows.Add((rows.Count + 1).ToString)
            ' rows.Add put the row number in the first cell. Example: with 3 rows, the new row
            ' gets "4" and index 3.
            Me.rows.Item(rows.Count - 1).Cells(dgwcolBlock3DGroupVrstvaName).Value = Block3DGroup1
        Else
            'Insert new Meshblock into datagridview into selected row
            rows(selectedRowindex).Cells(dgwcolBlock3DGroupVrstvaName).Value = Block3DGroup1
        End If


        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Checks run in order. The first failure shows its message, focuses the offending control and
    ''' returns False. mju must be positive for every material, even when its box is hidden.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        If selectedMatterID Is Nothing Then
            Services.mboxEx(My.Resources.str_Vyberte_material_databaze) : Me.btnSelectMatFromDB.Select() : Return False
        ElseIf Me.txtWidth.GetText <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_tloustku_vrstvy) : Me.txtWidth.Select() : Return False
        ElseIf Me.txtMju.GetText <= 0 Then
            Services.mboxEx(My.Resources.str_Zadejte_faktor_difuzniho_odporu) : Me.txtMju.Select() : Return False

        ElseIf selectedMatterID = Blocks3D.enTypVrstvy.vzduchMezeraLambdaAutoPocitana.ToString Then
            ' Both emissivities must lie strictly between 0 and 1: 0.9 passes, while 0 and 1 fail.
            If Me.txtEpsilon1.GetText <= 0 Or Me.txtEpsilon1.GetText >= 1 Then
                Services.mboxEx(My.Resources.str_Emisivita_vnitrniho_povrchu) : Me.txtEpsilon1.Select() : Return False
            ElseIf Me.txtEpsilon2.GetText <= 0 Or Me.txtEpsilon2.GetText >= 1 Then
                Services.mboxEx(My.Resources.str_Emisivita_vnitrniho_povrchu) : Me.txtEpsilon2.Select() : Return False
            End If
        Else
            ' Every material except the auto-computed air gap needs a positive lambda; for foils
            ' this is the value derived from width and R.
            If Me.txtLambda.GetText <= 0 Then
                Services.mboxEx(My.Resources.str_Zadejte_soucinitel_tepelne) : Me.txtLambda.Select() : Return False
            End If

        End If

        Return True

    End Function

    ''' <summary>
    ''' Saves the mesh block first, so the picker works on a file at backupDirectory\new.
    ''' </summary>
    Private Sub btnSelectMatFromDB_Click(sender As Object, e As EventArgs) Handles btnSelectMatFromDB.Click

        'save to new Meshblock @ same place with suffix new to avoid of rewriting 
        Meshblock1.Save(Meshblock1.backupDirectory & "\new", False)

        Dim frm1 As New frmSelectMatFromDB(MDIParent1, Meshblock1.backupDirectory & "\new", True, False)
        frm1.StartPosition = FormStartPosition.CenterParent

        ' ShowDialog blocks until the picker closes; its values are read afterwards and before it
        ' is disposed.
        frm1.ShowDialog()

        If frm1.DialogResult = DialogResult.OK Then
            With frm1
                'selected matter ID
                selectedMatterID = .TreeView1.MySelectedNode.Values(1)(0).Id

                Me.txtVrstvaName.Text = .TreeView1.MySelectedNode.Values(1)(0).name
                Me.txtLambda.Text = .TreeView1.MySelectedNode.Values(1)(0).lambda
                Me.txtMju.Text = .TreeView1.MySelectedNode.Values(1)(0).mju
                Me.txtRho.Text = .TreeView1.MySelectedNode.Values(1)(0).hustota
                Me.txtcp.Text = .TreeView1.MySelectedNode.Values(1)(0).cp
                Me.txtR.Text = .TreeView1.MySelectedNode.Values(1)(0).R
                Me.txtSd.Text = .TreeView1.MySelectedNode.Values(1)(0).Sd

                Dim clr As Windows.Media.Color = .TreeView1.MySelectedNode.Values(1)(0).color
                Me.txtColor.BackColor = Drawing.Color.FromArgb(clr.R, clr.G, clr.B)

                ' The same ID-based layout as in the constructor. This "Folie" branch also hides
                ' rho and cp, and the final branch shows them again.
                If selectedMatterID = Blocks3D.enTypVrstvy.vzduchMezeraLambdaAutoPocitana.ToString Then
                    Me.txtLambda.Visible = False
                    Me.lblLambda.Visible = False
                    Me.lblMju.Visible = False
                    Me.txtMju.Visible = False
                    Me.txtRho.Visible = False
                    Me.txtcp.Visible = False
                    Me.lblRho.Visible = False
                    Me.lblcp.Visible = False

                    Me.lblEmisivity.Visible = True
                    Me.txtEpsilon1.Visible = True
                    Me.txtEpsilon2.Visible = True
                    Me.txtSd.Visible = False
                    Me.lblSd.Visible = False
                    Me.txtR.Visible = False
                    Me.lblR.Visible = False
                ElseIf selectedMatterID = Blocks3D.enTypVrstvy.vzduchMezeraLambdaKonst.ToString Then
                    Me.txtLambda.Visible = True
                    Me.lblLambda.Visible = True
                    Me.lblMju.Visible = True
                    Me.txtMju.Visible = True

                    Me.txtRho.Visible = False
                    Me.txtcp.Visible = False
                    Me.lblRho.Visible = False
                    Me.lblcp.Visible = False

                    Me.lblEmisivity.Visible = False
                    Me.txtEpsilon1.Visible = False
                    Me.txtEpsilon2.Visible = False
                    Me.txtSd.Visible = False
                    Me.lblSd.Visible = False
                    Me.txtR.Visible = False
                    Me.lblR.Visible = False

                    txtMju.Enabled = True
                    txtLambda.Enabled = True
                ElseIf selectedMatterID.Contains("Folie") Then
                    Me.txtLambda.Visible = True
                    Me.lblLambda.Visible = True
                    Me.lblMju.Visible = True
                    Me.txtMju.Visible = True
                    txtMju.Enabled = False

                    Me.txtRho.Visible = False
                    Me.lblRho.Visible = False
                    Me.lblcp.Visible = False
                    Me.txtcp.Visible = False
                    txtLambda.Enabled = False

                    Me.lblEmisivity.Visible = False
                    Me.txtEpsilon1.Visible = False
                    Me.txtEpsilon2.Visible = False
                    Me.lblSd.Visible = True
                    Me.txtSd.Visible = True
                    Me.lblR.Visible = True
                    Me.txtR.Visible = True

                    ' Prevents a zero width and, through TextChanged, recomputes lambda and mju
                    ' from the newly loaded R and Sd.
                    If Me.txtWidth.GetText = 0 Then Me.txtWidth.Text = 0.1
                Else 'using for ETICS fasade
                    Me.txtLambda.Visible = True
                    Me.lblLambda.Visible = True
                    Me.lblMju.Visible = True
                    Me.txtMju.Visible = True

                    Me.txtRho.Visible = True
                    Me.txtcp.Visible = True
                    Me.lblRho.Visible = True
                    Me.lblcp.Visible = True

                    Me.lblEmisivity.Visible = False
                    Me.txtEpsilon1.Visible = False
                    Me.txtEpsilon2.Visible = False
                    Me.txtSd.Visible = False
                    Me.lblSd.Visible = False
                    Me.txtR.Visible = False
                    Me.lblR.Visible = False
                    ' Re-enables lambda and mju in case an earlier "Folie" pick disabled them.
                    txtMju.Enabled = True
                    txtLambda.Enabled = True
                End If

            End With
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frm1.Dispose()
    End Sub

    ''' <summary>
    ''' Forces the width to one decimal place and, for foils, keeps lambda and mju in step with it.
    ''' </summary>
    Private Sub txtWidth_TextChanged(sender As Object, e As EventArgs) Handles txtWidth.TextChanged
        Try
            ' Late-bound numeric conversion of the text. Example: 12.34 rounds to 12.3, the
            ' difference is non-zero, so the text becomes 12.3. 0.04 rounds to 0, and Math.Max
            ' raises it to 0.1. Setting the text raises this event again, and that pass finds no
            ' difference. Text that cannot be converted throws, and the empty Catch leaves it
            ' unchanged.
            If sender.text - Math.Round(sender.text, 1) <> 0 Then
                Services.mbox(My.Resources.str_Rozmery_lze_zadavat_jen_na_desetiny)
                sender.text = Math.Max(Math.Round(sender.text, 1), 1 / 10)
            End If
            ' Setting Text moves the caret, so it is put back at the end for further typing.
            CType(sender, Bratemex.MyControls.TextBox).SelectionStart = CType(sender, Bratemex.MyControls.TextBox).Text.Count

            'normalni material ktery neni mezera
            If selectedMatterID.Contains("Folie") Then
                Me.txtLambda.Text = Me.txtWidth.GetText / 1000 / Me.txtR.GetText
                Me.txtMju.Text = Me.txtSd.GetText / Me.txtWidth.GetText * 1000
                ' A foil width above 1 only triggers a message; the value is kept and still used.
                If Me.txtWidth.GetText > 1 Then
                    Services.mboxEx(My.Resources.str_Zvoleny_material_je_folie)

                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' One handler for R, Sd and cp. cp is not part of the formulas, but a change to it still
    ''' triggers the foil recalculation. Errors, including a Nothing selectedMatterID or
    ''' unconvertible text, are swallowed.
    ''' </summary>
    Private Sub txtR_TextChanged(sender As Object, e As EventArgs) Handles txtR.TextChanged, txtSd.TextChanged, txtcp.TextChanged
        Try
            'zmena R -> zmena lambda, a mju                    
            'normalni material ktery neni mezera
            If selectedMatterID.Contains("Folie") Then
                Me.txtLambda.Text = Me.txtWidth.GetText / 1000 / Me.txtR.GetText
                Me.txtMju.Text = Me.txtSd.GetText / Me.txtWidth.GetText * 1000
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmAddHomogenniVrstvu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Focuses the material picker button, because OK is refused until a material is chosen.
        Me.btnSelectMatFromDB.Select()
    End Sub
End Class
