' Provides a dialog for inserting a 3D block or block group into a mesh model, or for editing one
' that is already there. Sizes are entered in millimetres and stored in metres. The constructor
' fills the coordinate combo boxes from the mesh's basic grid and, in edit mode, loads the chosen
' block's extents and material; otherwise a material or predefined group comes from the database
' dialog. TextChanged handlers keep minimum, maximum and extent in step on each axis, anchored by
' the face normal, and recompute foil properties. On OK the inputs are validated, written back to
' SelectedBlock, checked for overlap with existing blocks and, in insert mode, added to the mesh's
' first group.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports Bratemex.Blocks3D

Class frmAdd3DBlock

    ''' <summary>
    ''' The block being inserted or edited; it may be a Block3DGroup, a plain Block3D, or a new
    ''' Block3D created when a material is picked in insert mode.
    ''' </summary>
    Dim SelectedBlock As Block3D
    Dim Group As Block3DGroup

    ''' <summary>
    ''' Mesh that supplies the grid coordinates, the collection used for the overlap test, the
    ''' backup directory, and the group that new blocks are added to.
    ''' </summary>
    Dim meshblock1 As MeshBlock3D
    ''' <summary>
    ''' ID of the chosen material; it stays Nothing until a material is picked or an edited block is
    ''' loaded, and it selects the air-gap branch and the foil branch (foil when it contains
    ''' "Folie").
    ''' </summary>
    Dim selectedMatterID As String
    ''' <summary>
    ''' Untyped; it is only passed on to the material selection dialog.
    ''' </summary>
    Dim MDIParent1
    'normála vybrané plochy do které se vkládá blok
    Dim FaceNormal As Media3D.Vector3D
    ''' <summary>
    ''' Set from the constructor; True edits SelectedBlock in place, False inserts it into the mesh
    ''' on OK.
    ''' </summary>
    Private _RezimEditace As Boolean

    Public Property RezimEditace() As Boolean
        Set(ByVal value As Boolean)
            _RezimEditace = value
        End Set
        Get
            Return _RezimEditace
        End Get
    End Property
    ''' <summary>
    ''' Applies the dialog to SelectedBlock: validate, convert the millimetre inputs to metres, take
    ''' one of three paths by block type, then check overlaps and, in insert mode, attach the block
    ''' to the mesh.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not ValidateInput() Then
            Exit Sub
        End If

        ' Extents in metres from the millimetre boxes; e.g. 250, 1000 and 50 mm give (0.25, 1.0,
        ' 0.05).
        Dim Rozpeti As New Vector3D(txtThicknessX.Text / 1000, txtHeightY.Text / 1000, txtWidthZ.Text / 1000)

        'ask new min
        ' A group gets it through Expand, which moves the members by the change of Min.
        Dim noveMin As New Point3D(cbXmin.Text / 1000, cbYMin.Text / 1000, cbZMin.Text / 1000)

        ' A MeshBlock3D goes through Expand with the last argument True and a Block3DGroup with
        ' False; only a plain block gets its bounds and Matter set directly.
        If TypeOf (SelectedBlock) Is MeshBlock3D Then
            TryCast(SelectedBlock, Block3DGroup).Expand(Rozpeti, noveMin, True)
            SelectedBlock.name = txtVrstvaName.Text
        Else
            If TypeOf (SelectedBlock) Is Block3DGroup Then
                'pokud existuje skupina -- bez ohledu na to jestli ziskana z matter nebo jiny group na ktery se klikne v editaci geometrie -- tak se pouze rozepne
                TryCast(SelectedBlock, Block3DGroup).Expand(Rozpeti, noveMin, False)
                SelectedBlock.name = txtVrstvaName.Text
            Else
                ' Max derives from Min plus extents, so the max combo boxes are not read here;
                ' e.g. Min X 0.1 m and thickness 0.05 m give Max X 0.15 m.
                SelectedBlock.Min = noveMin
                SelectedBlock.Max = SelectedBlock.Min + Rozpeti

                ' A fresh Matter is built from the form each time instead of editing the block's
                ' old one; alpha comes from OutputWindow and RGB from the colour swatch.
                Dim Matter As New Matter(1)
                Matter.Name = txtVrstvaName.Text
                Matter.color = System.Windows.Media.Color.FromArgb(OutputWindow.alpha, txtColor.BackColor.R, txtColor.BackColor.G, txtColor.BackColor.B)

                Matter.ID = selectedMatterID
                Matter.emisivity1 = txtEpsilon1.GetText
                Matter.emisivity2 = txtEpsilon2.GetText
                ' Foil: lambda and mju are derived from R and Sd over the smallest dimension,
                ' taken as the thickness crossed. With a smallest side of 0.2 mm and R 0.01,
                ' lambda is 0.0002/0.01 = 0.02; with Sd 20, mju is 20/0.2*1000 = 100000.
                If selectedMatterID.Contains("Folie") Then
                    'rozměr bloku ve směru prostupu
                    Dim rozmer As Double = Math.Min(txtHeightY.GetText, Math.Min(txtWidthZ.GetText, txtThicknessX.GetText))
                    Matter.Sd = txtSd.GetText
                    Matter.R = txtR.GetText
                    Matter.lambda = rozmer / 1000 / Matter.R
                    Matter.mju = Matter.Sd / rozmer * 1000
                Else
                    ' Other materials take lambda and mju as typed; for an air gap those boxes are
                    ' disabled but are still read here.
                    Matter.lambda = txtLambda.GetText
                    Matter.mju = txtMju.GetText
                End If

                SelectedBlock.Matter = Matter
                SelectedBlock.name = Matter.Name
            End If
        End If

        ' Edit mode checks overlap only for non-group blocks. The check runs after the new extents
        ' were assigned, and an overlap returns with the dialog left open.
        If RezimEditace Then
            'test jestli se blok Meshblock3D protíná s některým jiným
            If (TypeOf (SelectedBlock) Is Block3DGroup) = False Then
                If Blocks3D.CommonFunctions.BlokySeProtinaji(SelectedBlock, meshblock1.collOfBlock3D) Then
                    mboxErr(My.Resources.str_Bloky_se_protinaji)
                    Exit Sub
                End If
            End If
        Else
            ' Insert mode: a group still carrying the default top-group name is renamed through an
            ' input box, which proposes a predefined-layering name.
            If TypeOf (SelectedBlock) Is Block3DGroup Then
                'pojmenovani vkladané skupiny
                If SelectedBlock.name = My.Resources.str_Hlavni_skupina_vsech_blok_nove_uloze Then
                    SelectedBlock.name = mboxIn(My.Resources.str_Pojmenujte_vkladanou_skupinu_blok, My.Resources.str_Moje_preddefinovana_skladba)
                End If
            Else
                'test jestli se blok 3Dblock protíná s některým jiným
                If Blocks3D.CommonFunctions.BlokySeProtinaji(SelectedBlock, meshblock1.collOfBlock3D) Then
                    mboxErr(My.Resources.str_Bloky_se_protinaji)
                    Exit Sub
                End If
            End If

            'smazani puvodniho bloku (pokud se provadi zmena vlastnosti bloku)
            Try
                ' Detaches the block from its former parent group before it is added to the group
                ' held in the mesh's first child; any exception here, such as the block having no
                ' parent yet, is ignored.
                SelectedBlock.MyBlock3DGroup.Children.Remove(SelectedBlock)
            Catch ex As Exception

            End Try

            '-- pridani noveho bloku
            CType(meshblock1.Children.Item(0), Block3DGroup).Children.Add(SelectedBlock)
        End If

        ' Closing with OK tells the caller that the block or mesh was changed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub


    ''' <summary>
    ''' Returns False at the first failing rule after showing a message and focusing the offending
    ''' control, so later rules are not checked. Extents below 0.1 mm are rejected only on enabled
    ''' axes, because a locked axis keeps its loaded size.
    ''' </summary>
    Private Function ValidateInput() As Boolean

        If System.Math.Abs(CDbl(txtThicknessX.Text)) < 0.1 AndAlso txtThicknessX.Enabled Then
            mboxEx(My.Resources.str_Minimalni_rozmer_bloku_je_mm)
            txtThicknessX.Select()
            Return False
        End If

        If System.Math.Abs(CDbl(txtHeightY.Text)) < 0.1 AndAlso txtHeightY.Enabled Then
            mboxEx(My.Resources.str_Minimalni_rozmer_bloku_je_mm)
            txtHeightY.Select()
            Return False
        End If

        If System.Math.Abs(CDbl(txtWidthZ.Text)) < 0.1 AndAlso txtWidthZ.Enabled Then
            mboxEx(My.Resources.str_Minimalni_rozmer_bloku_je_mm)
            txtWidthZ.Select()
            Return False
        End If

        ' Max must exceed Min strictly on each axis, so equal values fail as well.
        If cbXmax.GetText - cbXmin.GetText <= 0 Then
            mboxEx(My.Resources.str_Minimum_nem_ze_byt_vetsi_nez_maximum)
            cbXmin.Select()
            Return False
        End If

        If cbymax.GetText - cbYMin.GetText <= 0 Then
            mboxEx(My.Resources.str_Minimum_nem_ze_byt_vetsi_nez_maximum)
            cbYMin.Select()
            Return False
        End If

        If cbZmax.GetText - cbZMin.GetText <= 0 Then
            mboxEx(My.Resources.str_Minimum_nem_ze_byt_vetsi_nez_maximum)
            cbZMin.Select()
            Return False
        End If

        ' A material or group is required only while the database button is visible; in group edit
        ' mode the button is hidden, and an already loaded SelectedBlock also satisfies the rule.
        If btnSelectMatFromDB.Visible And selectedMatterID Is Nothing And SelectedBlock Is Nothing Then
            mbox(My.Resources.str_Vyberte_material_databaze)
            Return False
        End If
        ' Lambda and mju must be positive only when their boxes are enabled, so foil, air-gap and
        ' group entries skip these two checks.
        If txtLambda.Enabled AndAlso txtLambda.GetText <= 0 Then
            mbox(My.Resources.str_Zadejte_soucinitel_tepelne)
            txtLambda.Select()
            Return False
        End If

        If txtMju.Enabled AndAlso txtMju.GetText <= 0 Then
            mbox(My.Resources.str_Zadejte_faktor_difuzniho_odporu)
            txtMju.Select()
            Return False
        End If

        ' For the air-gap type both emissivities must lie strictly between 0 and 1; e.g. 0.9
        ' passes, while 0 or 1 fails.
        If selectedMatterID = enTypVrstvy.vzduchMezeraLambdaAutoPocitana.ToString Then
            If txtEpsilon1.GetText <= 0 Or txtEpsilon1.GetText >= 1 Then
                mboxEx(My.Resources.str_Emisivita_vnitrniho_povrchu)
                txtEpsilon1.Select()
                Return False
            End If

            If txtEpsilon2.GetText <= 0 Or txtEpsilon2.GetText >= 1 Then
                mboxEx(My.Resources.str_Emisivita_vnitrniho_povrchu)
                txtEpsilon2.Select()
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Focus starts on the material button, the first step when inserting.
    ''' </summary>
    Private Sub frmBlockDefinition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnSelectMatFromDB.Select()
    End Sub

    ''' <summary>
    ''' Stores the context and hides the foil and emissivity inputs. It then fills each min/max
    ''' combo pair with the basic mesh's grid coordinates in millimetres, walked from the highest
    ''' index down to the lowest.
    ''' </summary>
    Public Sub New(ByVal meshblock As MeshBlock3D, ByVal _SelectedBlock As Object, ByVal mdi_Parent As Object, ByVal _face_normal As Media3D.Vector3D, ByVal _rezimeditace As Boolean)
        ' This call is required by the designer.
        InitializeComponent()

        meshblock1 = meshblock
        SelectedBlock = _SelectedBlock
        MDIParent1 = mdi_Parent
        FaceNormal = _face_normal
        RezimEditace = _rezimeditace
        txtSd.Visible = False
        lblSd.Visible = False
        txtR.Visible = False
        lblR.Visible = False
        lblEmisivity.Visible = False
        txtEpsilon1.Visible = False
        txtEpsilon2.Visible = False
        With meshblock1
            For i As Integer = .iMax(enObdobi.BasicMesh) To .iMin(enObdobi.BasicMesh) Step -1
                cbXmin.Items.Add(1000 * .X(enObdobi.BasicMesh)(i))
                cbXmax.Items.Add(1000 * .X(enObdobi.BasicMesh)(i))
            Next
            For j As Integer = .jMax(enObdobi.BasicMesh) To .jMin(enObdobi.BasicMesh) Step -1
                cbYMin.Items.Add(1000 * .Y(enObdobi.BasicMesh)(j))
                cbymax.Items.Add(1000 * .Y(enObdobi.BasicMesh)(j))
            Next
            For k As Integer = .kMax(enObdobi.BasicMesh) To .kMin(enObdobi.BasicMesh) Step -1
                cbZMin.Items.Add(1000 * .Z(enObdobi.BasicMesh)(k))
                cbZmax.Items.Add(1000 * .Z(enObdobi.BasicMesh)(k))
            Next
        End With

        ' Edit mode preloads the form; in insert mode the boxes stay empty until a material or
        ' group is chosen.
        If RezimEditace Then
            'nacitani rezimu editace bloku ci skupiny
            If TypeOf SelectedBlock Is Block3DGroup Then
                ' Groups keep their members' own materials, so material selection and lambda/mju
                ' input are switched off.
                GroupLoad(SelectedBlock)
                txtVrstvaName.Text = SelectedBlock.name
                btnSelectMatFromDB.Visible = False
                txtLambda.Enabled = False
                txtMju.Enabled = False
            ElseIf TypeOf SelectedBlock Is Block3D Then
                ' A plain block shows its Matter values, and its material ID then decides which
                ' boxes are editable, using the same three cases as btnSelectMatFromDB_Click.
                BlockLoad(SelectedBlock)

                txtVrstvaName.Text = SelectedBlock.Matter.Name
                txtLambda.Text = SelectedBlock.Matter.lambda
                txtMju.Text = SelectedBlock.Matter.mju
                txtR.Text = SelectedBlock.Matter.R
                txtSd.Text = SelectedBlock.Matter.Sd
                txtEpsilon1.Text = SelectedBlock.Matter.emisivity1
                txtEpsilon2.Text = SelectedBlock.Matter.emisivity2
                Dim _color As System.Windows.Media.Color = SelectedBlock.Matter.color
                ' The System.Drawing colour is built from RGB only, so the swatch is opaque; alpha
                ' is supplied again from OutputWindow on OK.
                txtColor.BackColor = System.Drawing.Color.FromArgb(_color.R, _color.G, _color.B)


                selectedMatterID = SelectedBlock.Matter.ID
                'vzduchova mezera
                If selectedMatterID = enTypVrstvy.vzduchMezeraLambdaAutoPocitana.ToString Then
                    ' Air gap: lambda and mju are disabled and only the emissivity inputs are
                    ' shown.
                    txtLambda.Enabled = False
                    txtMju.Enabled = False

                    txtSd.Visible = False
                    lblSd.Visible = False

                    txtR.Visible = False
                    lblR.Visible = False

                    lblEmisivity.Visible = True
                    txtEpsilon1.Visible = True
                    txtEpsilon2.Visible = True

                    'folie
                ElseIf selectedMatterID.Contains("Folie") Then
                    'ponechana zadana hodnota lambda i sd i R podle vlastnosti vrstvy a vypoctu
                    txtMju.Enabled = False
                    txtLambda.Enabled = False

                    lblEmisivity.Visible = False
                    txtEpsilon1.Visible = False
                    txtEpsilon2.Visible = False

                    lblSd.Visible = True
                    txtSd.Visible = True

                    txtR.Visible = True
                    lblR.Visible = True

                    'ostatni
                Else
                    ' Any other material: lambda and mju are typed directly, and the foil and
                    ' emissivity inputs are hidden.
                    txtMju.Enabled = True
                    txtLambda.Enabled = True

                    lblEmisivity.Visible = False
                    txtEpsilon1.Visible = False
                    txtEpsilon2.Visible = False

                    txtSd.Visible = False
                    lblSd.Visible = False

                    txtR.Visible = False
                    lblR.Visible = False

                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Cancel closes without touching SelectedBlock or the mesh.
    ''' </summary>
    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shows a group's Min and extents in millimetres rounded to 0.1 mm; e.g. Min X 0.12345 m shows
    ''' as 123.5. Only axes the group may stretch on (IsDistensible) stay editable, together with
    ''' their max box.
    ''' </summary>
    Private Sub GroupLoad(ByVal group As Block3DGroup)

        cbXmin.Text = System.Math.Round(group.Min.X * 1000, 1)
        cbYMin.Text = System.Math.Round(group.Min.Y * 1000, 1)
        cbZMin.Text = System.Math.Round(group.Min.Z * 1000, 1)

        txtThicknessX.Text = System.Math.Round((group.Max.X - group.Min.X) * 1000, 1)
        txtHeightY.Text = System.Math.Round((group.Max.Y - group.Min.Y) * 1000, 1)
        txtWidthZ.Text = System.Math.Round((group.Max.Z - group.Min.Z) * 1000, 1)

        txtThicknessX.Enabled = group.IsDistensible.X
        txtHeightY.Enabled = group.IsDistensible.Y
        txtWidthZ.Enabled = group.IsDistensible.Z

        cbXmax.Enabled = group.IsDistensible.X
        cbymax.Enabled = group.IsDistensible.Y
        cbZmax.Enabled = group.IsDistensible.Z

    End Sub
    ''' <summary>
    ''' Loads a single block the same way GroupLoad loads a group.
    ''' </summary>
    Private Sub BlockLoad(ByVal Block As Block3D)
        cbXmin.Text = System.Math.Round(Block.Min.X * 1000, 1)
        cbYMin.Text = System.Math.Round(Block.Min.Y * 1000, 1)
        cbZMin.Text = System.Math.Round(Block.Min.Z * 1000, 1)

        txtThicknessX.Text = System.Math.Round((Block.Max.X - Block.Min.X) * 1000, 1)
        txtHeightY.Text = System.Math.Round((Block.Max.Y - Block.Min.Y) * 1000, 1)
        txtWidthZ.Text = System.Math.Round((Block.Max.Z - Block.Min.Z) * 1000, 1)

        txtThicknessX.Enabled = Block.IsDistensible.X
        txtHeightY.Enabled = Block.IsDistensible.Y
        txtWidthZ.Enabled = Block.IsDistensible.Z

        cbXmax.Enabled = Block.IsDistensible.X
        cbymax.Enabled = Block.IsDistensible.Y
        cbZmax.Enabled = Block.IsDistensible.Z

    End Sub

    ''' <summary>
    ''' Saves the mesh to a "new" file in its backup directory and passes that path to the selection
    ''' dialog. On OK, the first value of the chosen node's second entry is either a block group or
    ''' a Matter.
    ''' </summary>
    Private Sub btnSelectMatFromDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectMatFromDB.Click

        meshblock1.Save(meshblock1.backupDirectory & "\" & "new", False)

        Dim Form As New frmSelectMatFromDB(MDIParent1, meshblock1.backupDirectory & "\" & "new", True, True)

        Form.StartPosition = FormStartPosition.CenterParent
        Form.ShowDialog()

        ' Any result other than OK leaves the form unchanged.
        If Form.DialogResult <> Windows.Forms.DialogResult.OK Then Exit Sub

        With Form


            If TypeOf (.TreeView1.MySelectedNode.Values(1)(0)) Is Block3DGroup Then
                SelectedBlock = .TreeView1.MySelectedNode.Values(1)(0)

                txtVrstvaName.Text = SelectedBlock.name

                ' Recomputes the group's bounds from its members before its extents are shown.
                Blocks3D.CommonFunctions.SetGroupMinMax(SelectedBlock)

                txtThicknessX.Text = System.Math.Round((CType(SelectedBlock, Block3DGroup).Max.X - CType(SelectedBlock, Block3DGroup).Min.X) * 1000, 1)
                txtHeightY.Text = System.Math.Round((CType(SelectedBlock, Block3DGroup).Max.Y - CType(SelectedBlock, Block3DGroup).Min.Y) * 1000, 1)
                txtWidthZ.Text = System.Math.Round((CType(SelectedBlock, Block3DGroup).Max.Z - CType(SelectedBlock, Block3DGroup).Min.Z) * 1000, 1)

                txtThicknessX.Enabled = SelectedBlock.IsDistensible.X
                txtHeightY.Enabled = SelectedBlock.IsDistensible.Y
                txtWidthZ.Enabled = SelectedBlock.IsDistensible.Z

                txtLambda.Enabled = False
                txtMju.Enabled = False

            ElseIf TypeOf (.TreeView1.MySelectedNode.Values(1)(0)) Is Matter Then
                'vyuziti pomocnou promenou aby mohla byt kontrola bez ovlivneni puvodniho bloku
                If Not RezimEditace Then
                    ' In edit mode the existing block is kept, and only its material changes on
                    ' OK.
                    SelectedBlock = New Block3D
                End If

                txtVrstvaName.Text = .TreeView1.MySelectedNode.Values(1)(0).name
                txtLambda.Text = .TreeView1.MySelectedNode.Values(1)(0).lambda
                txtMju.Text = .TreeView1.MySelectedNode.Values(1)(0).mju
                txtR.Text = .TreeView1.MySelectedNode.Values(1)(0).R
                txtSd.Text = .TreeView1.MySelectedNode.Values(1)(0).Sd

                Dim color As System.Windows.Media.Color = .TreeView1.MySelectedNode.Values(1)(0).color
                txtColor.BackColor = System.Drawing.Color.FromArgb(color.R, color.G, color.B)

                selectedMatterID = .TreeView1.MySelectedNode.Values(1)(0).ID


                'aktivace policek na zapis hodnot podle typu materialu
                If selectedMatterID = enTypVrstvy.vzduchMezeraLambdaAutoPocitana.ToString Then

                    txtLambda.Enabled = False
                    txtMju.Enabled = False

                    lblEmisivity.Visible = True

                    txtEpsilon1.Visible = True
                    txtEpsilon2.Visible = True

                    txtSd.Visible = False
                    lblSd.Visible = False

                    txtR.Visible = False
                    lblR.Visible = False

                ElseIf selectedMatterID.Contains("Folie") Then
                    'ponechana zadana hodnota lambda i sd i R podle vlastnosti vrstvy a vypoctu
                    txtMju.Enabled = False
                    txtLambda.Enabled = False

                    lblEmisivity.Visible = False
                    txtEpsilon1.Visible = False
                    txtEpsilon2.Visible = False

                    lblSd.Visible = True
                    txtSd.Visible = True

                    txtR.Visible = True
                    lblR.Visible = True

                    ' A foil needs a non-zero smallest side before dividing, so only the first
                    ' zero dimension found is set to 0.1 mm. That text change re-runs the size
                    ' handler, which recomputes lambda and mju.
                    If txtThicknessX.GetText = 0 Then
                        txtThicknessX.Text = 0.1
                    ElseIf txtHeightY.GetText = 0 Then
                        txtHeightY.Text = 0.1
                    ElseIf txtWidthZ.GetText = 0 Then
                        txtWidthZ.Text = 0.1
                    Else
                        Dim rozmer As Double = Math.Min(txtHeightY.GetText, Math.Min(txtWidthZ.GetText, txtThicknessX.GetText))
                        txtLambda.Text = rozmer / 1000 / txtR.GetText
                        txtMju.Text = txtSd.GetText / rozmer * 1000
                    End If


                Else
                    txtMju.Enabled = True
                    txtLambda.Enabled = True

                    lblEmisivity.Visible = False
                    txtEpsilon1.Visible = False
                    txtEpsilon2.Visible = False

                    txtSd.Visible = False
                    lblSd.Visible = False

                    txtR.Visible = False
                    lblR.Visible = False

                End If
                ' A picked Matter makes all three extents editable again, undoing locks left by a
                ' previously picked group.
                txtThicknessX.Enabled = True
                txtHeightY.Enabled = True
                txtWidthZ.Enabled = True

            End If
        End With

        Form.Dispose()

    End Sub
    '-- LIVE UPDATE ----------------------

    Private Sub txtThicknessX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtThicknessX.TextChanged, txtWidthZ.TextChanged, txtHeightY.TextChanged
        ' Values with more than one decimal are cut back to 0.1 mm precision and never go below
        ' 0.1; e.g. 12.34 becomes 12.3 and 0.04 becomes 0.1. The Try swallows conversion failures
        ' and a still-unset selectedMatterID, so the bound update below always runs.
        Try
            If (sender.text - System.Math.Round(sender.text, 1)) <> 0 Then
                mbox(My.Resources.str_Rozmery_lze_zadavat_jen_na_desetiny & vbCrLf & My.Resources.str_Minimalni_tloustka_vrstvy_je_mm)
                sender.text = Math.Max(Math.Round(sender.text, 1), 0.1)
            End If
            If selectedMatterID.Contains("Folie") Then
                Dim rozmer As Double = Math.Min(txtHeightY.GetText, Math.Min(txtWidthZ.GetText, txtThicknessX.GetText))
                txtLambda.Text = rozmer / 1000 / txtR.GetText
                txtMju.Text = txtSd.GetText / rozmer * 1000

                ' Warns once the smallest side exceeds 1 mm, since the chosen material is a foil.
                If rozmer > 1 Then
                    mboxEx(My.Resources.str_Zvoleny_material_je_folie)
                End If
            End If
        Catch ex As Exception

        End Try


        ' The face normal picks the anchored side. For a -X, -Y or -Z normal, that axis keeps Max
        ' and moves Min; e.g. Max X 500 with thickness 50 gives Min X 450. Every other axis and
        ' normal keeps Min and sets Max.
        Select Case FaceNormal
            Case New Vector3D(-1, 0, 0)
                cbXmin.Text = System.Math.Round(cbXmax.GetText - txtThicknessX.GetText, 1)
                cbymax.Text = System.Math.Round(cbYMin.GetText + txtHeightY.GetText, 1)
                cbZmax.Text = System.Math.Round(cbZMin.GetText + txtWidthZ.GetText, 1)
            Case New Vector3D(0, -1, 0)
                cbXmax.Text = System.Math.Round(cbXmin.GetText + txtThicknessX.GetText, 1)
                cbYMin.Text = System.Math.Round(cbymax.GetText - txtHeightY.GetText, 1)
                cbZmax.Text = System.Math.Round(cbZMin.GetText + txtWidthZ.GetText, 1)
            Case New Vector3D(0, 0, -1)
                cbXmax.Text = System.Math.Round(cbXmin.GetText + txtThicknessX.GetText, 1)
                cbymax.Text = System.Math.Round(cbYMin.GetText + txtHeightY.GetText, 1)
                cbZMin.Text = System.Math.Round(cbZmax.GetText - txtWidthZ.GetText, 1)
            Case Else
                cbXmax.Text = System.Math.Round(cbXmin.GetText + txtThicknessX.GetText, 1)
                cbymax.Text = System.Math.Round(cbYMin.GetText + txtHeightY.GetText, 1)
                cbZmax.Text = System.Math.Round(cbZMin.GetText + txtWidthZ.GetText, 1)
        End Select

    End Sub

    ''' <summary>
    ''' Edits to Sd or R recompute foil lambda and mju in the same way as a size change; conversion
    ''' failures are swallowed.
    ''' </summary>
    Private Sub txtR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSd.TextChanged, txtR.TextChanged
        Try
            If selectedMatterID.Contains("Folie") Then
                Dim rozmer As Double = Math.Min(txtHeightY.GetText, Math.Min(txtWidthZ.GetText, txtThicknessX.GetText))
                txtLambda.Text = rozmer / 1000 / txtR.GetText
                txtMju.Text = txtSd.GetText / rozmer * 1000
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Applies the same rounding guard as the size boxes, then keeps the X extent in step. An
    ''' editable thickness follows Max minus Min, clipped at 0. A locked thickness instead moves Max
    ''' along when Min changes; e.g. Min 100 with a fixed 50 gives Max 150.
    ''' </summary>
    Private Sub cbXmax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbXmin.TextChanged, cbXmax.TextChanged
        Try
            If (sender.text - System.Math.Round(sender.text, 1)) <> 0 Then
                mbox(My.Resources.str_Rozmery_lze_zadavat_jen_na_desetiny & vbCrLf & My.Resources.str_Minimalni_tloustka_vrstvy_je_mm)
                sender.text = Math.Max(Math.Round(sender.text, 1), 0.1)
            End If
        Catch ex As Exception

        End Try

        If txtThicknessX.Enabled Then
            txtThicknessX.Text = System.Math.Max(0, Math.Round(cbXmax.GetText - cbXmin.GetText, 1))
        ElseIf sender Is cbXmin Then
            cbXmax.Text = System.Math.Round(cbXmin.GetText + txtThicknessX.GetText, 1)
        End If
    End Sub

    ''' <summary>
    ''' Y-axis counterpart of cbXmax_TextChanged, tied to txtHeightY.
    ''' </summary>
    Private Sub cbymax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbYMin.TextChanged, cbymax.TextChanged
        Try
            If (sender.text - System.Math.Round(sender.text, 1)) <> 0 Then
                mbox(My.Resources.str_Rozmery_lze_zadavat_jen_na_desetiny & vbCrLf & My.Resources.str_Minimalni_tloustka_vrstvy_je_mm)
                sender.text = Math.Max(Math.Round(sender.text, 1), 0.1)
            End If
        Catch ex As Exception

        End Try
        If txtHeightY.Enabled Then
            txtHeightY.Text = System.Math.Max(0, Math.Round(cbymax.GetText - cbYMin.GetText, 1))
        ElseIf sender Is cbYMin Then
            cbymax.Text = System.Math.Round(cbYMin.GetText + txtHeightY.GetText, 1)
        End If
    End Sub

    ''' <summary>
    ''' Z-axis counterpart of cbXmax_TextChanged, tied to txtWidthZ.
    ''' </summary>
    Private Sub cbZmax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbZMin.TextChanged, cbZmax.TextChanged
        Try
            If (sender.text - System.Math.Round(sender.text, 1)) <> 0 Then
                mbox(My.Resources.str_Rozmery_lze_zadavat_jen_na_desetiny & vbCrLf & My.Resources.str_Minimalni_tloustka_vrstvy_je_mm)
                sender.text = Math.Max(Math.Round(sender.text, 1), 0.1)
            End If
        Catch ex As Exception
        End Try
        If txtWidthZ.Enabled Then
            txtWidthZ.Text = System.Math.Max(0, Math.Round(cbZmax.GetText - cbZMin.GetText, 1))
        ElseIf sender Is cbZMin Then
            cbZmax.Text = System.Math.Round(cbZMin.GetText + txtWidthZ.GetText, 1)
        End If
    End Sub

    ''' <summary>
    ''' Shows coordinate-entry help, assembled from resource strings, in a modal message form that
    ''' is disposed after it closes.
    ''' </summary>
    Private Sub pbHelp_Click(sender As Object, e As EventArgs) Handles pbHelp.Click
        Dim form1 As New frmMessage(Text, My.Resources.str_Zadejte_souradnice_dvou & vbCrLf _
                               & My.Resources.str_Pokud_lepite_blok_na_vybranou_plochu & vbCrLf _
                               & My.Resources.str_podle_rozmer_plochy_zete_je_ovsem & vbCrLf _
                               & My.Resources.str_Pokud_pridavate_nehomogenni_blok_je & vbCrLf & vbCrLf _
                               & My.Resources.str_Souradnice_osa_smeruje_vzh_ru_to_je, Nothing)
        form1.ShowDialog()
        form1.Dispose()
    End Sub
End Class
