Imports Bratemex.Blocks3D

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

#Region "DataGrid - druha zalozka"

    ''' <summary>
    ''' Opens the dialog that matches the layer type of the Block3DGroup kept in the row's hidden
    ''' column, then writes the dialog's results back into the same row. It ends by rebuilding the
    ''' mesh and clearing bUlohaJeVypoctena, so every confirmed edit forces a new calculation; a
    ''' cancelled dialog changes nothing.
    ''' </summary>
    Private Sub EditDgwSkladbaKce(e As DataGridViewCellEventArgs)
        ' A cancelled dialog leaves the row as it was, so the colour and tooltip that its value
        ' cells share are kept to be put back (ZrusitUpravuRadku).
        Dim puvodniBarva As Color = dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).Style.ForeColor
        Dim puvodniTip As String = dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).ToolTipText
        'na zacatku vse povolime editovat, pokud se nesetkame s vypocitavanymi hodnotami
        dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaLambda0.Name).Style.ForeColor = Color.Black
        ' All four cells are reset to black with no tooltip first, so only the branches below that
        ' compute values mark them gray. CellClick reads that gray colour to choose its message.
        dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).Style.ForeColor = Color.Black
        dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaMju.Name).Style.ForeColor = Color.Black
        dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaSd.Name).Style.ForeColor = Color.Black
        dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaLambda0.Name).ToolTipText = ""
        dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).ToolTipText = ""
        dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaMju.Name).ToolTipText = ""
        dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaSd.Name).ToolTipText = ""


        ' The cell value is read late-bound as Object. A row without a Block3DGroup in this column
        ' throws here, and the caller's Catch reports it through gShowError.
        Select Case dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolBlock3DGroupVrstva.Name).Value.typVrstvy
            Case enTypVrstvy.homogenni 'pokud je homogenni, tak pudu do klasickeho formulare vrstva homogenni
                Dim frm = New frmAddHomogenniVrstvu(OutputWindow1.MeshBlock1, dgwcolBlock3DGroupVrstva.Name, dgwSkladbaKce.Rows, e.RowIndex, dgwcolMaterial.Name, dgwcolVrstvaThickness.Name)
                frm.StartPosition = FormStartPosition.CenterParent
                ' Show runs the form's Load before the thickness is copied in, so Load cannot
                ' overwrite txtWidth. The form is then hidden because WinForms will not show an
                ' already visible form as a modal dialog.
                frm.Show()
                frm.txtWidth.Text = dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaThickness.Name).Value
                frm.Visible = False
                frm.ShowDialog()
                If frm.DialogResult <> DialogResult.OK Then frm.Dispose() : ZrusitUpravuRadku(e.RowIndex, puvodniBarva, puvodniTip) : Exit Sub
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaThickness.Name).Value = frm.txtWidth.Text
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolMaterial.Name).Value = TryCast(dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolBlock3DGroupVrstva.Name).Value, Blocks3D.Block3DGroup).collOfBlock3D.Item(1).matter.name
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolMaterial.Name).Value = frm.txtVrstvaName.Text 'pokud je homogenni, tak je vrstva stejne jmen jako material!
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaThickness.Name).Value = frm.txtWidth.Text

                'ZMENA TEXTU VE SLOUPCI MARIALA V RADKU, PODLE TOHO, CO BYLO VYBRANO. 
                'PRO PRIPAD MEZERY, KDY dgwcolMaterial.Name JE "VZDUCHOVA MEZERA"
                'materaial se pocita s materialu mezerou, takze se musi prepsat hodnoty v bunkach
                If dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolBlock3DGroupVrstva.Name).Value.collOfBlock3D(1).Matter.ID = enTypVrstvy.vzduchMezeraLambdaAutoPocitana.ToString Then
                    'pokud se nejedna o normalni homogenni material, ale o vzduchovou mezeru,
                    'hodnoty [Lambda, Mju, R, Sd, Rho, cp] se DOPOCITAJI a v bunkach se prepisi
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaLambda0.Name).Style.ForeColor = Color.LightGray
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).Style.ForeColor = Color.LightGray
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaMju.Name).Style.ForeColor = Color.LightGray
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaSd.Name).Style.ForeColor = Color.LightGray

                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaLambda0.Name).ToolTipText = My.Resources.str_Toto_je_jen_predbezny_velmi_hruby
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).ToolTipText = My.Resources.str_Toto_je_jen_predbezny_velmi_hruby
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaMju.Name).ToolTipText = My.Resources.str_Toto_je_jen_predbezny_velmi_hruby
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaSd.Name).ToolTipText = My.Resources.str_Toto_je_jen_predbezny_velmi_hruby

                    Dim blNew3DGr As Blocks3D.Block3DGroup = dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolBlock3DGroupVrstva.Name).Value
                    Dim blNew3D As Blocks3D.Block3D = blNew3DGr.collOfBlock3D.Item(1) 'nevieme jaky block3D je vlastne po homogenite zadan
                    ' The thickness is entered in millimetres and converted to metres, e.g. 40 mm
                    ' gives 0.04 m.
                    Dim d = CDbl(frm.txtWidth.Text) / 1000
                    ' The values written below are read back from the same Matter object after
                    ' this call, so the call must come before them.
                    lambdaEkvVzduchMezery(d, blNew3D.Matter)

                    ' Unlike the ordinary homogeneous case, rho and cp for an air gap also come
                    ' from the computed Matter rather than from the dialog.
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaLambda0.Name).Value = blNew3D.Matter.lambda
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaRho.Name).Value = blNew3D.Matter.hustota
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvacp.Name).Value = blNew3D.Matter.cp
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaMju.Name).Value = blNew3D.Matter.mju
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).Value = blNew3D.Matter.R
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaSd.Name).Value = blNew3D.Matter.Sd
                Else
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaLambda0.Name).Value = frm.txtLambda.GetText
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaMju.Name).Value = frm.txtMju.GetText
                    ' R = d / lambda with d in metres, e.g. 100 mm and lambda 0.04 give 0.1 / 0.04
                    ' = 2.5. Sd = d * mju, e.g. 100 mm and mju 20 give 2. Width text that is not a
                    ' number makes CDbl throw.
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).Value = CDbl(frm.txtWidth.Text) / 1000 / frm.txtLambda.GetText
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaSd.Name).Value = CDbl(frm.txtWidth.Text) / 1000 * frm.txtMju.GetText
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaRho.Name).Value = frm.txtRho.GetText
                    dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvacp.Name).Value = frm.txtcp.GetText
                End If
                frm.Dispose()
            ' Rafters and battens share one dialog. Lambda and mju here are equivalent values for
            ' the mixed layer, so the cells are grayed as computed.
            Case enTypVrstvy.linMosty_krokve, enTypVrstvy.linMosty_late 'krokve, nebo late
                Dim frm = New frmAddKrokve(OutputWindow1.MeshBlock1, dgwcolBlock3DGroupVrstva.Name, dgwSkladbaKce.Rows, e.RowIndex, dgwcolMaterial.Name, dgwcolVrstvaThickness.Name)
                frm.StartPosition = FormStartPosition.CenterParent
                frm.Show()
                frm.txtWidth.Text = dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaThickness.Name).Value
                frm.Visible = False
                frm.ShowDialog()
                If frm.DialogResult <> DialogResult.OK Then frm.Dispose() : ZrusitUpravuRadku(e.RowIndex, puvodniBarva, puvodniTip) : Exit Sub

                'pokud se nacita z frmu krokve, nebo laty
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaLambda0.Name).Style.ForeColor = Color.LightGray
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).Style.ForeColor = Color.LightGray
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaMju.Name).Style.ForeColor = Color.LightGray
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaSd.Name).Style.ForeColor = Color.LightGray

                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaLambda0.Name).ToolTipText = My.Resources.str_Toto_je_jen_predbezny_velmi_hruby
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).ToolTipText = My.Resources.str_Toto_je_jen_predbezny_velmi_hruby
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaMju.Name).ToolTipText = My.Resources.str_Toto_je_jen_predbezny_velmi_hruby
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaSd.Name).ToolTipText = My.Resources.str_Toto_je_jen_predbezny_velmi_hruby

                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaLambda0.Name).Value = frm.ekvivalentniLambda
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaMju.Name).Value = frm.ekvivalentniMju
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaRho.Name).Value = frm.ekvivalentnihustota
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvacp.Name).Value = frm.ekvivalentnicpDleObjemu


                ' Same d / lambda and d * mju formulas as the homogeneous layer, using the
                ' equivalent lambda and mju, e.g. 50 mm and lambda 0.1 give R = 0.5.
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).Value = frm.txtWidth.GetText / 1000 / frm.ekvivalentniLambda
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaSd.Name).Value = frm.txtWidth.GetText / 1000 * frm.ekvivalentniMju

                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaThickness.Name).Value = frm.txtWidth.Text
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolMaterial.Name).Value = frm.txtVrstvaName.Text
                frm.Dispose()

            Case enTypVrstvy.bodoveMosty
                Dim frm = New frmAddBodove(OutputWindow1.MeshBlock1, dgwcolBlock3DGroupVrstva.Name, dgwSkladbaKce.Rows, e.RowIndex, dgwcolMaterial.Name, dgwcolVrstvaThickness.Name)
                frm.StartPosition = FormStartPosition.CenterParent
                frm.Show()
                frm.txtWidth.Text = dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaThickness.Name).Value
                frm.Visible = False
                frm.ShowDialog()
                If frm.DialogResult <> DialogResult.OK Then frm.Dispose() : ZrusitUpravuRadku(e.RowIndex, puvodniBarva, puvodniTip) : Exit Sub

                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaLambda0.Name).Style.ForeColor = Color.LightGray
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).Style.ForeColor = Color.LightGray
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaMju.Name).Style.ForeColor = Color.LightGray
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaSd.Name).Style.ForeColor = Color.LightGray

                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaLambda0.Name).ToolTipText = My.Resources.str_Toto_je_jen_predbezny_velmi_hruby
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).ToolTipText = My.Resources.str_Toto_je_jen_predbezny_velmi_hruby
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaMju.Name).ToolTipText = My.Resources.str_Toto_je_jen_predbezny_velmi_hruby
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaSd.Name).ToolTipText = My.Resources.str_Toto_je_jen_predbezny_velmi_hruby

                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaLambda0.Name).Value = frm.ekvivalentniLambda
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaMju.Name).Value = frm.ekvivalentniMju
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).Value = frm.txtWidth.GetText / 1000 / frm.ekvivalentniLambda
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaSd.Name).Value = frm.txtWidth.GetText / 1000 * frm.ekvivalentniMju


                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaThickness.Name).Value = frm.txtWidth.Text
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolMaterial.Name).Value = frm.lblVrstvaName.Text
                frm.Dispose()
            Case enTypVrstvy.hmozdinky_kvazihomogenni 'kvazihomogenni hmozdinky
                ' The dialog receives OdhadR() as it stands before this edit. The estimate
                ' therefore still reflects the layer's previous values.
                Dim frm = New frmAddHmozdinky(OutputWindow1.MeshBlock1, dgwcolBlock3DGroupVrstva.Name, dgwSkladbaKce.Rows, OdhadR(), e.RowIndex, dgwcolMaterial.Name, dgwcolVrstvaThickness.Name)
                frm.StartPosition = FormStartPosition.CenterParent
                frm.Show()
                frm.txtWidth.Text = dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaThickness.Name).Value
                frm.Visible = False
                frm.ShowDialog()
                If frm.DialogResult <> DialogResult.OK Then frm.Dispose() : ZrusitUpravuRadku(e.RowIndex, puvodniBarva, puvodniTip) : Exit Sub
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaThickness.Name).Value = frm.txtWidth.Text
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolMaterial.Name).Value = frm.txtVrstvaName.Text
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaLambda0.Name).Value = frm.txtEkvivalLambda.GetText
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaMju.Name).Value = frm.txtMjuIz.GetText
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaRho.Name).Value = frm.txtRhoIz.GetText
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvacp.Name).Value = frm.txtcpIz.GetText


                ' Same formulas with the equivalent lambda and the insulation's mju, e.g. 120 mm
                ' and mju 1 give Sd = 0.12.
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaR.Name).Value = CDbl(frm.txtWidth.Text) / 1000 / frm.txtEkvivalLambda.GetText
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaSd.Name).Value = CDbl(frm.txtWidth.Text) / 1000 * frm.txtMjuIz.GetText
                frm.Dispose()
            ' For all other layer types only thickness and name come back from the dialog. The
            ' thermal and vapour cells keep whatever they held before.
            Case Else 'vsechny ostatni MATERIALy
                Dim frm = New frmAdd3DVrstvu(OutputWindow1.MeshBlock1, dgwcolBlock3DGroupVrstva.Name, dgwSkladbaKce.Rows, e.RowIndex, dgwcolMaterial.Name, dgwcolVrstvaThickness.Name)
                frm.StartPosition = FormStartPosition.CenterParent
                frm.Show()
                frm.txtWidth.Text = dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaThickness.Name).Value
                frm.Visible = False
                frm.ShowDialog()
                If frm.DialogResult <> DialogResult.OK Then frm.Dispose() : ZrusitUpravuRadku(e.RowIndex, puvodniBarva, puvodniTip) : Exit Sub
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolVrstvaThickness.Name).Value = frm.txtWidth.Text
                dgwSkladbaKce.Rows(e.RowIndex).Cells(dgwcolMaterial.Name).Value = frm.txtVrstvaName.Text
                frm.Dispose()
        End Select
        dgwRowShowPictures(dgwSkladbaKce.Rows.Count - 1)
        ' The mesh is rebuilt from the grid rows, so every cell the row needs must be written
        ' before this call.
        CreateMeshFromDgwRows()
        bUlohaJeVypoctena = False


    End Sub

    ''' <summary>
    ''' Ends an edit whose dialog was cancelled: the row keeps its values and the model stays as it
    ''' was, and the four value cells get back the colour and tooltip that EditDgwSkladbaKce cleared.
    ''' </summary>
    Private Sub ZrusitUpravuRadku(rowIndex As Integer, barva As Color, tip As String)
        For Each sloupec In {dgwcolVrstvaLambda0.Name, dgwcolVrstvaR.Name, dgwcolVrstvaMju.Name, dgwcolVrstvaSd.Name}
            dgwSkladbaKce.Rows(rowIndex).Cells(sloupec).Style.ForeColor = barva
            dgwSkladbaKce.Rows(rowIndex).Cells(sloupec).ToolTipText = tip
        Next
    End Sub
    ''' <summary>
    ''' Routes a click by column name: the icon columns edit, delete or move a layer, and data
    ''' columns only explain why they cannot be typed into. Any exception from this handler or from
    ''' the edit dialogs ends in the Catch at the bottom, which reports it through gShowError.
    ''' </summary>
    Private Sub dgwSkladbaKce_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgwSkladbaKce.CellClick
        Try
            ' Clicks on the row header report ColumnIndex -1 and carry no action.
            If e.ColumnIndex = -1 Then Exit Sub
            Select Case dgwSkladbaKce.Columns(e.ColumnIndex).Name
                Case dgwcolEdit.Name
                    EditDgwSkladbaKce(e)
                Case dgwcolDelete.Name
                    If mboxq(My.Resources.str_Opravdu_si_prejete_odstranit_tuto, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        Try
                            dgwSkladbaKce.Rows.Remove(dgwSkladbaKce.Rows(e.RowIndex))
                            ' The model is built from the rows; without a rebuild the deleted layer would stay in it.
                            CreateMeshFromDgwRows()
                            bUlohaJeVypoctena = False
                        Catch ex As Exception
                            gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
                        End Try
                    End If
                Case dgwcolUp.Name
                    'nastaveno pro to, abych delal jeste o jeden radek vyssi (-1)
                    If e.RowIndex - 1 >= 0 Then 'pokud je komu vymenit pozici
                        'pokud kliknu na posun nahoru, pak udelam presunuti
                        Dim cellA As DataGridViewRow = dgwSkladbaKce.Rows(e.RowIndex)
                        Dim cellB As DataGridViewRow = dgwSkladbaKce.Rows(e.RowIndex - 1)
                        ' The higher index is removed first so that the lower index still points
                        ' at the right row. E.g. swapping rows 1 and 2 removes 2, then 1, then
                        ' inserts A at 1 and B at 2.
                        dgwSkladbaKce.Rows.Remove(dgwSkladbaKce.Rows(e.RowIndex))
                        dgwSkladbaKce.Rows.Remove(dgwSkladbaKce.Rows(e.RowIndex - 1))
                        dgwSkladbaKce.Rows.Insert(e.RowIndex - 1, cellA)
                        dgwSkladbaKce.Rows.Insert(e.RowIndex, cellB)
                        dgwSkladbaKce.CurrentCell.Selected = False
                        ' Selects the arrow cell of the moved layer at its new index.
                        dgwSkladbaKce.Rows.Item(e.RowIndex - 1).Cells(e.ColumnIndex).Selected = True

                        ' Layer numbers are rebuilt from position, starting at 1, because the swap
                        ' leaves the old numbers on the moved rows.
                        For a = 0 To dgwSkladbaKce.Rows.Count - 1
                            dgwSkladbaKce.Rows.Item(a).Cells(dgwcolNo.Name).Value = a + 1 'nastaveni cisel radek
                        Next
                        'tady kalkulujeme MESH
                        bUlohaJeVypoctena = False
                        CreateMeshFromDgwRows()
                    End If

                Case dgwcolDown.Name
                    'nastaveno pro to, abych delal jeste o jeden radek nizsi (+1)
                    If e.RowIndex + 1 <= dgwSkladbaKce.Rows.Count - 1 Then 'pokud je komu vymenit pozici
                        Dim cellA As DataGridViewRow = dgwSkladbaKce.Rows(e.RowIndex)
                        Dim cellB As DataGridViewRow = dgwSkladbaKce.Rows(e.RowIndex + 1)
                        ' As in the move up, the higher index (e.RowIndex + 1) is removed first so
                        ' the lower one stays valid.
                        dgwSkladbaKce.Rows.Remove(dgwSkladbaKce.Rows(e.RowIndex + 1))
                        dgwSkladbaKce.Rows.Remove(dgwSkladbaKce.Rows(e.RowIndex))
                        dgwSkladbaKce.Rows.Insert(e.RowIndex, cellB)
                        dgwSkladbaKce.Rows.Insert(e.RowIndex + 1, cellA)
                        dgwSkladbaKce.CurrentCell.Selected = False
                        dgwSkladbaKce.Rows.Item(e.RowIndex + 1).Cells(e.ColumnIndex).Selected = True

                        For a = 0 To dgwSkladbaKce.Rows.Count - 1
                            dgwSkladbaKce.Rows.Item(a).Cells(dgwcolNo.Name).Value = a + 1 'nastaveni cisel radek
                        Next
                        'tady kalkulujeme MESH
                        bUlohaJeVypoctena = False
                        CreateMeshFromDgwRows()
                    End If

                Case dgwcolNo.Name
                    mbox(My.Resources.str_Ke_zmene_poradi_radk_pouzijte_sipky_na)
                Case dgwcolMaterial.Name, dgwcolVrstvaLambda0.Name, dgwcolVrstvaMju.Name, dgwcolVrstvaThickness.Name, dgwcolVrstvaR.Name, dgwcolVrstvaSd.Name, dgwcolVrstvaRho.Name, dgwcolVrstvacp.Name
                    ' After a click the clicked cell is the current cell. Gray text means
                    ' EditDgwSkladbaKce computed the value, and any other value can only be
                    ' changed through the edit dialog.
                    If TryCast(sender, DataGridView).CurrentCell.Style.ForeColor = Color.LightGray Then
                        mbox(My.Resources.str_Hodnotu_nelze_menit_je_vypoctena)
                    Else
                        mbox(My.Resources.str_Hodnotu_nelze_menit_primo_kliknutim)
                    End If
            End Select
        Catch ex As Exception
            gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
        End Try
    End Sub
    Private Sub dgwSkladbaKce_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgwSkladbaKce.CellDoubleClick
    End Sub
    Private Sub dgwSkladbaKce_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgwSkladbaKce.CellValueChanged
        ' The label shows U = 1 / R rounded to 4 places, e.g. R = 4 gives 0.25. This handler fires
        ' for every cell written, including each value set during an edit and each renumbering, so
        ' OdhadR runs many times per change.
        Me.lblUOdhad.Text = String.Format(My.Resources.str_Predbezny_velmi_hruby_odhad_hodnoty, Math.Round(1 / OdhadR(), 4))
    End Sub

    ''' <summary>
    ''' Rebuilds the layer table from the model: each group in MeshBlock1.Children(0) gives one
    ''' row. The order is the one CreateMeshFromDgwRows stacks them in: for a wall by X from zero,
    ''' for roofs and floors from the top down, because there the stacking starts at the last row.
    ''' </summary>
    Public Sub CreateDgwRowsFromMesh()
        dgwSkladbaKce.Rows.Clear()

        Dim skupiny As New List(Of Block3DGroup)
        For Each skupina In DirectCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Children
            skupiny.Add(DirectCast(skupina, Block3DGroup))
        Next
        Dim bStena As Boolean = OutputWindow1.MeshBlock1.typKce = enTypKonstrukce.wall
        If bStena Then
            skupiny.Sort(Function(a, b) a.Min.X.CompareTo(b.Min.X))
        Else
            skupiny.Sort(Function(a, b) b.Min.Y.CompareTo(a.Min.Y))
        End If

        For Each skupina In skupiny
            dgwSkladbaKce.Rows.Add((dgwSkladbaKce.Rows.Count + 1).ToString)
            Dim row As DataGridViewRow = dgwSkladbaKce.Rows(dgwSkladbaKce.Rows.Count - 1)
            row.Cells(dgwcolBlock3DGroupVrstva.Name).Value = skupina

            ' Thickness in m in the direction the layers are stacked.
            Dim d As Double = If(bStena, skupina.Max.X - skupina.Min.X, skupina.Max.Y - skupina.Min.Y)

            ' A homogeneous layer keeps its material in its only block; the other types keep in
            ' the group the equivalent values their dialog gave them.
            Dim m As Matter = skupina.Matter
            If skupina.typVrstvy = enTypVrstvy.homogenni OrElse m.lambda <= 0 Then m = skupina.collOfBlock3D(1).Matter
            Dim bVypocteno As Boolean = skupina.typVrstvy <> enTypVrstvy.homogenni
            If m.ID = enTypVrstvy.vzduchMezeraLambdaAutoPocitana.ToString Then
                lambdaEkvVzduchMezery(d, m)
                bVypocteno = True
            End If

            VyplnitRadekVrstvy(row, skupina.name, Math.Round(d * 1000, 1), m.lambda, m.hustota, m.cp, m.mju, bVypocteno)
            dgwRowShowPictures(row.Index)
        Next
        ' The size boxes get the model's extents in mm, as CreateMeshFromDgwRows writes and reads them.
        With OutputWindow1.MeshBlock1
            txtRozmerX.Text = Math.Round((.Max.X - .Min.X) * 1000, 1)
            txtRozmerY.Text = Math.Round((.Max.Y - .Min.Y) * 1000, 1)
            txtRozmerZ.Text = Math.Round((.Max.Z - .Min.Z) * 1000, 1)
        End With
    End Sub

    ''' <summary>
    ''' Writes the name, the thickness in mm and the material values into the row; R = d / lambda
    ''' and Sd = d * mju with d in metres. Computed (equivalent) values are grayed as in
    ''' EditDgwSkladbaKce.
    ''' </summary>
    Private Sub VyplnitRadekVrstvy(row As DataGridViewRow, nazev As String, tloustka_mm As Double, lambda As Double, rho As Double, cp As Double, mju As Double, bVypocteno As Boolean)
        row.Cells(dgwcolMaterial.Name).Value = nazev
        row.Cells(dgwcolVrstvaThickness.Name).Value = tloustka_mm
        row.Cells(dgwcolVrstvaLambda0.Name).Value = lambda
        row.Cells(dgwcolVrstvaRho.Name).Value = rho
        row.Cells(dgwcolVrstvacp.Name).Value = cp
        row.Cells(dgwcolVrstvaMju.Name).Value = mju
        row.Cells(dgwcolVrstvaR.Name).Value = tloustka_mm / 1000 / lambda
        row.Cells(dgwcolVrstvaSd.Name).Value = tloustka_mm / 1000 * mju

        Dim barva As Color = If(bVypocteno, Color.LightGray, Color.Black)
        Dim tip As String = If(bVypocteno, My.Resources.str_Toto_je_jen_predbezny_velmi_hruby, "")
        For Each sloupec In {dgwcolVrstvaLambda0.Name, dgwcolVrstvaR.Name, dgwcolVrstvaMju.Name, dgwcolVrstvaSd.Name}
            row.Cells(sloupec).Style.ForeColor = barva
            row.Cells(sloupec).ToolTipText = tip
        Next
    End Sub

    ''' <summary>
    ''' Gives the row its pictures for editing, moving down, moving up and deleting the layer; the
    ''' down arrow is the up arrow flipped.
    ''' </summary>
    Public Sub dgwRowShowPictures(ByVal rowIndex As Integer)
        ' The flip works on a copy, so the up arrow stays as it is.
        Dim dolu As Bitmap = CType(My.Resources.up.Clone(), Bitmap)
        dolu.RotateFlip(RotateFlipType.RotateNoneFlipY)
        With dgwSkladbaKce.Rows(rowIndex)
            .Cells(dgwcolEdit.Name).Value = My.Resources.edit
            .Cells(dgwcolUp.Name).Value = My.Resources.up
            .Cells(dgwcolDown.Name).Value = dolu
            .Cells(dgwcolDelete.Name).Value = My.Resources.delete
        End With
    End Sub

    ''' <summary>
    ''' Equivalent lambda of an unventilated air gap tl [m] thick (layer
    ''' vzduchMezeraLambdaAutoPocitana), worked out as in MeshBlock3D.haVzduchMezery:
    ''' lambda = (alfaN + alfaR) * tl, radiation at 10 °C. The construction type gives the heat
    ''' flow direction: wall horizontal, floor down, roofs up. Also writes mju, R and Sd into mat.
    ''' Example: wall, 50 mm, emissivities 0.9 give alfaN 1.25, alfaR 4.21 and lambda 0.273.
    ''' </summary>
    Public Sub lambdaEkvVzduchMezery(ByVal tl As Double, ByRef mat As Matter)
        Dim alfaR As Double = 1 / (1 / mat.emisivity1 + 1 / mat.emisivity2 - 1) * MyMath.sigma * 4 * (10 + 273.15) ^ 3
        Dim alfaN As Double
        Select Case OutputWindow1.MeshBlock1.typKce
            Case enTypKonstrukce.wall
                alfaN = Math.Max(1.25, 0.025 / tl)
            Case enTypKonstrukce.floor
                alfaN = Math.Max(0.12 * tl ^ -0.44, 0.025 / tl)
            Case enTypKonstrukce.tilted_roof
                alfaN = Math.Max(1.6, 0.025 / tl)
            Case Else
                alfaN = Math.Max(1.95, 0.025 / tl)
        End Select
        mat.lambda = (alfaN + alfaR) * tl
        ' mju is 1 up to 10 mm thick and 0.01 / tl above, as in haVzduchMezery.
        mat.mju = Math.Min(0.01, tl) / tl
        mat.R = tl / mat.lambda
        mat.Sd = tl * mat.mju
    End Sub

#End Region 'DataGrid - druha zalozka

End Class
