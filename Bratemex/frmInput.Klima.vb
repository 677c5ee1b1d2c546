' Collects exterior and interior climate settings through two modal dialogs and copies them
' between the main form's text boxes, the ucKlima boundary-condition controls and
' OutputWindow1.MeshBlock1. btnKlimaPruvodce_Click runs the flow in a fixed order: it preloads the
' exterior dialog from the form, fills the exterior control and stores site and soil data on the
' mesh block, then optionally runs the interior dialog and fills the interior control. Each
' completed path ends by rebuilding condition definitions, and the interior path also rebuilds the
' mesh for non-free_3D constructions. OdhadR sums surface and layer resistances from the grids as
' an estimate.
Imports System.XML

Imports Bratemex.Blocks3D

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

#Region "Klima"
    ''' <summary>
    ''' The sender can be any of the three wired controls, so its parent tab decides which ucKlima
    ''' is edited. If the tab holds several, the last one found in the loop wins. If the tab holds
    ''' none, the new unnamed instance stays in use.
    ''' </summary>
    Private Sub btnKlimaPruvodce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKlimaPruvodce.Click, btnklimaPruvodce2.Click, pbAddStandardKlima.Click
        Dim ucKlima1 As New ucKlima
        Dim bcZadatVnitrni, bcZadatVnejsi As Boolean
        Dim prum_text As Double

        For Each ctl As Object In CType(sender.Parent, TabPage).Controls
            If TypeOf ctl Is ucKlima Then
                ucKlima1 = ctl
            End If
        Next
        ' The standard pair and the add-standard button request both sides and start on the
        ' exterior control. If the sender is none of the named buttons and the control is not one
        ' of the pair, both flags stay False and only the exterior dialog may appear.
        If ucKlima1.Name = UcKlimaVnitrni.Name Or ucKlima1.Name = UcKlimaVnejsi.Name Or sender.name = pbAddStandardKlima.Name Then
            bcZadatVnitrni = True : bcZadatVnejsi = True
            ucKlima1 = UcKlimaVnejsi
            ucKlima1.rbIsExternal.Checked = True
        ElseIf sender.name = "btnVnitrni" Then
            bcZadatVnitrni = True : bcZadatVnejsi = False
            ucKlima1.rbIsInternal.Checked = True
        ElseIf sender.name = "btnVnejsi" Then
            bcZadatVnitrni = False : bcZadatVnejsi = True
            ucKlima1.rbIsExternal.Checked = True
        End If
        If bcZadatVnejsi Or Not bcZadatVnitrni Then ucKlima1.rbIsInternal.Checked = False
        ' "-" stays as the value unless the interior branch later sets 80 or 100.
        ucKlima1.txtRhsicr.Text = "-"

        ' A disabled exterior dialog means it is not ready, so the user gets a message and nothing
        ' is changed.
        If frmKlimaVenkovni1.Enabled Then
            If txtStat.Text <> "" Then frmKlimaVenkovni1.cbStat.Text = txtStat.Text
            If txtLokalita.Text <> "" Then frmKlimaVenkovni1.cbLokalita.Text = txtLokalita.Text
            frmKlimaVenkovni1.cbOblast.Text = txtOblast.Text
            frmKlimaVenkovni1.txtm_n_m.Text = txtmnm.Text
            frmKlimaVenkovni1.cbTem.Text = txtEko_Tem.Text
            frmKlimaVenkovni1.txtLambdaZemina.Text = txtLambdaZemina.Text
            frmKlimaVenkovni1.txtcRoZemina.Text = txtcRoZemina.Text
            frmKlimaVenkovni1.cbTypZemina.SelectedValue = OutputWindow1.MeshBlock1.TypZeminy
            frmKlimaVenkovni1.txtObvodKce.Text = txtObvodKce.Text
            frmKlimaVenkovni1.txtPlochaKce.Text = txtPlocha_Strechy.Text
            frmKlimaVenkovni1.txtCelkW.Text = txtEko_CelkW.Text
            If txtPerioda.Text <> "" Then
                frmKlimaVenkovni1.txtPerioda.Text = txtPerioda.Text
            Else
                ' An empty period field defaults to 24 before the dialog opens.
                frmKlimaVenkovni1.txtPerioda.Text = 24
            End If
        Else
            Services.mbox(My.Resources.str_Chvilicku_vyckejte_probiha_nacitani)
            Exit Sub
        End If

        frmKlimaVenkovni1.cbOblast.SelectedItem = "-1"
        frmKlimaVenkovni1.cbExterier.SelectedValue = OutputWindow1.MeshBlock1.Exterier

        ' Only free_3D lets the user pick the construction type in the dialog. Otherwise the combo
        ' is locked to the mesh block's type.
        If OutputWindow1.MeshBlock1.typKce = enTypKonstrukce.free_3D Then
        Else
            frmKlimaVenkovni1.cbtypKce.Enabled = False
            frmKlimaVenkovni1.cbtypKce.SelectedValue = OutputWindow1.MeshBlock1.typKce
        End If
        frmKlimaVenkovni1.gbProstrediNaVenkovniStrane.Visible = bcZadatVnejsi
        ' The exterior dialog is skipped only for interior-only requests that already have a
        ' locality. Cancel exits before any form or mesh value is overwritten.
        If bcZadatVnejsi = True Or frmKlimaVenkovni1.cbLokalita.Text = "" Then
            If frmKlimaVenkovni1.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then Exit Sub
        End If

        Dim typKce As enTypKonstrukce
        typKce = OutputWindow1.MeshBlock1.typKce
        If OutputWindow1.MeshBlock1.typKce = enTypKonstrukce.free_3D Then
            typKce = frmKlimaVenkovni1.cbtypKce.SelectedValue
        End If

        Dim rcs As Double
        Try
            ' Both texts are converted to Double for the division. Text that cannot be parsed
            ' throws and yields 0. A zero divisor gives Infinity rather than an exception.
            rcs = (frmKlimaVenkovni1.txtLambdaZemina.Text / frmKlimaVenkovni1.txtcRoZemina.Text)
        Catch ex As Exception
            rcs = 0
        End Try
        prum_text = frmKlimaVenkovni1.txtTextPrum.GetText

        ' 20 is passed as the interior air temperature here because the interior values are not
        ' known yet. The interior humidity comes from the interior dialog's current state.
        If bcZadatVnejsi Then ucKlima1.FillVnejsiAndVnitrni(False, frmKlimaVenkovni1.txtm_n_m.Text, frmKlimaVenkovni1.txtTeplotaVenkovni.Text, frmKlimaVenkovni1.cbExterier.SelectedValue, 20, frmKlimaVnitrni1.txtVlhkostVnitrni.Text, frmKlimaVnitrni1.cboVlhkostniTrida.SelectedValue, typKce, prum_text, rcs, "")

        If ucKlima1.Name = UcKlimaVnitrni.Name Or ucKlima1.Name = UcKlimaVnejsi.Name Or sender.name = pbAddStandardKlima.Name Then
            txtStat.Text = frmKlimaVenkovni1.cbStat.Text
            txtLokalita.Text = frmKlimaVenkovni1.cbLokalita.Text
            txtEko_Tem.Text = frmKlimaVenkovni1.cbTem.Text
            txtEkot_DelkaOtop.Text = frmKlimaVenkovni1.txtDelkaOtopObd.Text
            txtEkot_Ext.Text = MyMath.RoundTXT(prum_text, 1)
            txtExterier.Text = frmKlimaVenkovni1.cbExterier.Text
            txtmnm.Text = frmKlimaVenkovni1.txtm_n_m.Text
            txtOblast.Text = frmKlimaVenkovni1.cbOblast.Text
            txtLambdaZemina.Text = frmKlimaVenkovni1.txtLambdaZemina.Text
            txtcRoZemina.Text = frmKlimaVenkovni1.txtcRoZemina.Text
            txtTypZemina.Text = frmKlimaVenkovni1.cbTypZemina.Text
            txtEko_T_Prum_Anual.Text = Math.Round(UcKlimaVnejsi.prumTeVzduch, 1)
            ' The amplitude is half the range of the exterior air temperature. For example, a max
            ' of 25 and a min of -5 give 15.0.
            txtEko_T_Amp_Anual.Text = Math.Round(CSng((UcKlimaVnejsi.maxTeVzduch - UcKlimaVnejsi.minTeVzduch) / 2), 1)
            txtObvodKce.Text = frmKlimaVenkovni1.txtObvodKce.Text
            txtPlocha_Strechy.Text = frmKlimaVenkovni1.txtPlochaKce.Text
            txtEko_CelkW.Text = frmKlimaVenkovni1.txtCelkW.Text
            txtPerioda.Text = frmKlimaVenkovni1.txtPerioda.Text
            txtTe_n.Text = frmKlimaVenkovni1.txtTeplotaVenkovni.Text
        End If
        ' The site and soil values are stored on the mesh block from the form boxes, so on
        ' exterior-only or interior-only paths they keep whatever the form already held. Exterier
        ' is the exception and always comes from the dialog.
        With OutputWindow1.MeshBlock1
            .Stat = txtStat.GetText
            .Lokalita = txtLokalita.GetText
            .Exterier = frmKlimaVenkovni1.cbExterier.SelectedValue
            .KlimOblast = txtOblast.GetText
            .cRoZeminy = txtcRoZemina.GetText
            .LambdaZeminy = txtLambdaZemina.GetText
            .PlochaKce = txtPlocha_Strechy.GetText
            .obvodKce = txtObvodKce.GetText
            .tloustkaObvodZdi = txtEko_CelkW.GetText
            .TypZeminy = frmKlimaVenkovni1.cbTypZemina.SelectedValue
            .nadmVyska = txtmnm.GetText
        End With
        ' Exterior-only requests stop here, after rebuilding conditions, with no interior dialog.
        If bcZadatVnitrni = False Then
            CreateConditionDefinitionFromDGWs()
            Exit Sub
        Else
            frmKlimaVnitrni1.cboVlhkostniTrida.SelectedItem = txtRhTrida.Text
            frmKlimaVnitrni1.cboZpusobVytapeni.SelectedItem = txtVytapeni.Text
            frmKlimaVnitrni1.cbStavebniKOnstrukce.SelectedItem = txtStavebniKonstrukce.Text
            frmKlimaVnitrni1.txtTiVzduch.Text = txtt_Int.Text
            frmKlimaVnitrni1.txtVlhkostVnitrni.Text = txtRhInt.Text
            ' A field that reads "0" (for example an empty interior value) gets defaults: 50 %
            ' humidity and 20 °C.
            If frmKlimaVnitrni1.txtVlhkostVnitrni.GetText = "0" Then
                frmKlimaVnitrni1.txtVlhkostVnitrni.Text = 50
            End If
            frmKlimaVnitrni1.txtTeplotaVnitrni.Text = txtTi_n.Text
            If frmKlimaVnitrni1.txtTeplotaVnitrni.GetText = "0" Then
                frmKlimaVnitrni1.txtTeplotaVnitrni.Text = 20
            End If
            If OutputWindow1.MeshBlock1.typKce = enTypKonstrukce.free_3D Then
            Else
                frmKlimaVnitrni1.cbtypKce.Enabled = False
                frmKlimaVnitrni1.cbtypKce.SelectedValue = OutputWindow1.MeshBlock1.typKce
            End If

            If frmKlimaVnitrni1.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtt_Int.Text = MyMath.RoundTXT(frmKlimaVnitrni1.txtTiVzduch.Text, 1)
                txtRhTrida.Text = frmKlimaVnitrni1.cboVlhkostniTrida.Text
                txtVytapeni.Text = frmKlimaVnitrni1.cboZpusobVytapeni.Text
                txtRhInt.Text = frmKlimaVnitrni1.txtVlhkostVnitrni.Text
                txtTi_n.Text = frmKlimaVnitrni1.txtTeplotaVnitrni.Text
                txtStavebniKonstrukce.Text = frmKlimaVnitrni1.cbStavebniKOnstrukce.Text
                typKce = OutputWindow1.MeshBlock1.typKce
                If OutputWindow1.MeshBlock1.typKce = enTypKonstrukce.free_3D Then
                    typKce = frmKlimaVnitrni1.cbtypKce.SelectedValue
                End If
                Try
                    ' For the standard pair, the interior fill goes to UcKlimaVnitrni even though
                    ' the exterior pass used UcKlimaVnejsi.
                    If ucKlima1.Name = UcKlimaVnitrni.Name Or ucKlima1.Name = UcKlimaVnejsi.Name Then ucKlima1 = UcKlimaVnitrni
                    ucKlima1.rbIsInternal.Checked = True
                    ucKlima1.FillVnejsiAndVnitrni(True, frmKlimaVenkovni1.txtm_n_m.Text, frmKlimaVenkovni1.txtTeplotaVenkovni.Text, frmKlimaVenkovni1.cbExterier.SelectedValue, frmKlimaVnitrni1.txtTiVzduch.Text, frmKlimaVnitrni1.txtVlhkostVnitrni.Text, frmKlimaVnitrni1.cboVlhkostniTrida.SelectedValue, typKce, prum_text, rcs, txtStavebniKonstrukce.Text)

                    ' Rhsicr is 80 for a building structure and 100 for an opening fill. Any other
                    ' selection leaves the "-" set earlier.
                    Select Case txtStavebniKonstrukce.Text
                        Case My.Resources.str_Stavebni_konstrukce
                            ucKlima1.txtRhsicr.Text = "80"
                        Case My.Resources.str_Vypln_otvoru
                            ucKlima1.txtRhsicr.Text = "100"
                    End Select

                Catch ex As Exception
                    ' Any failure while filling shows an error and exits before the interior
                    ' values reach the mesh block or conditions are rebuilt.
                    Services.mboxEx(My.Resources.str_Nektery_udaj_neni_vyplnen_ve_spravnem)
                    Exit Sub
                End Try
            Else
                Exit Sub
            End If
            With OutputWindow1.MeshBlock1
                .ZpusobVytapeni = txtVytapeni.Text
                .RhTrida = txtRhTrida.Text
                .teplotaNavrhVnitrni = txtTi_n.Text
                .RhNavrhovaVnitrni = txtRhInt.Text
                .teplotaVzduchuVnitrni = txtt_Int.Text
                .StavebniKonstrukce = txtStavebniKonstrukce.Text
                .teplotaVenkovni = txtTe_n.Text
            End With

            CreateConditionDefinitionFromDGWs()

            ' free_3D meshes are not regenerated from the grid rows. Only condition definitions
            ' are refreshed for them.
            If OutputWindow1.MeshBlock1.typKce <> enTypKonstrukce.free_3D Then
                CreateMeshFromDgwRows()
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Any climate data change invalidates the existing result, so conditions are rebuilt and the
    ''' task is marked as not computed.
    ''' </summary>
    Private Sub UcKlima_dataChanged()
        CreateConditionDefinitionFromDGWs()
        bUlohaJeVypoctena = False
    End Sub

    Private Sub pbAddKlimaPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbAddKlimaPlus.Click
        AddKlimaPlus()
        ' After the addition, the climate tab is shown so the user sees it.
        tcKonstrukce.SelectTab(tpKlima)
    End Sub

    ''' <summary>
    ''' Estimates total resistance as the interior and exterior surface values from row 0 of each
    ''' dgwU grid plus every layer's R. For example, 0.13 + 0.04 + layers of 1.5 and 0.5 gives 2.17.
    ''' Both dgwU grids must have a first row. An empty layer grid leaves only the two surface
    ''' values.
    ''' </summary>
    Private Function OdhadR() As Double
        Dim Rs As Double = UcKlimaVnitrni.dgwU.Rows(0).Cells(UcKlimaVnitrni.dgwcolVrstvaRsU.Name).Value
        Rs += UcKlimaVnejsi.dgwU.Rows(0).Cells(UcKlimaVnejsi.dgwcolVrstvaRsU.Name).Value
        For i = 0 To dgwSkladbaKce.Rows.Count - 1
            Rs += dgwSkladbaKce.Rows(i).Cells(dgwcolVrstvaR.Name).Value
        Next
        Return Rs
    End Function

#End Region

End Class
