' Turns finished calculation results into output, and keeps the input form in step with the chosen
' construction type. Vystupy builds the 3D moisture colour maps on OutputWindow1.MeshBlock1 and
' fills two charts: a monthly one (ČSN EN ISO 13788) and a per-period one (ČSN 73 0540-2). It
' reads flags and values that the calculation has already stored on that mesh block. The
' construction-type handlers change icons, button roles and control visibility, and can rotate and
' rebuild the model. ShowWPFWindow opens the 3D window, which those handlers and a button use.
Imports System.Math
Imports Bratemex.Blocks3D
Imports Bratemex.MyMath
Imports Bratemex.MyMath.Geometry
Imports Bratemex.Services
Imports System.Windows.Forms.DataVisualization.Charting
Imports Petzold.Media3D
Imports Bratemex.MyControls
Imports System.Windows

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Always builds the heat map and the mesh map for the given period, and builds the
    ''' relative-humidity map between them only when bmoist is True.
    ''' </summary>
    Private Sub CreateColorMaps(obdobi As enObdobi, bmoist As Boolean)
        OutputWindow1.MeshBlock1.CreateMV3dColorMaps(obdobi, enViewMode.heatmap)
        If bmoist Then OutputWindow1.MeshBlock1.CreateMV3dColorMaps(obdobi, enViewMode.RhMap)
        OutputWindow1.MeshBlock1.CreateMV3dColorMaps(obdobi, enViewMode.sit)
    End Sub

    ''' <summary>
    ''' Expects the calculation to have run, because it reads the result flags and per-period
    ''' kilograms from MeshBlock1. Each chart is filled only when its bVypocet flag is set.
    ''' </summary>
    Private Sub Vystupy()

        ' Update forces the message to paint now, because the colour-map loops below keep the UI
        ' thread busy until the message is closed.
        Dim message = New frmMessage(Me.Text, My.Resources.str_Vypocet_byl_uspesne_dokoncen_Nyni_se, Nothing)
        message.Show()
        message.Update()

        Dim mb1 As MeshBlock3D = OutputWindow1.MeshBlock1

        Me.Cursor = Cursors.Arrow
        If mb1.bVypocetVNavrhovych Then mb1.CreateMV3dColorMaps(enObdobi.Navrhove, enViewMode.moistmap)

        '####################################################
        'Vystupy podle ČSN EN ISO 13788---------------------------------------------------
        '####################################################

        Dim labelMac, labelMc, labeMev As String
        ' i is the X position of the current point. Points added without an X value are plotted at
        ' 1, 2, 3…, so the custom label spanning i-0.5 to i+0.5 sits centred under its column.
        Dim i As Integer = 1

        If mb1.bVypocetDle13788 Then

            labelMac = My.Resources.str_Ma_akumulovana_vlhkost_pr_behu_roku
            labelMc = My.Resources.str_Mc_vodni_para_zkondenzovana_danem
            labeMev = My.Resources.str_Mev_vyparitelna_vodni_para_danem


            ' The title reads kg/m2 only when IsCharakteristickyVysek is non-empty and there are
            ' exactly two boundary definitions. Otherwise it reads kg, though the plotted values
            ' below are divided by S in both cases. And evaluates both sides.
            If mb1.IsCharakteristickyVysek.Length > 0 And mb1.collOfBoundaryDefinitions.Count = 2 Then
                ChartISO13788.Titles("PopisOsyY").Text = "M (kg/m2)"
            Else
                ChartISO13788.Titles("PopisOsyY").Text = "M (kg)"
            End If

            Dim seriesMac = New Series(labelMac)
            seriesMac.ChartType = SeriesChartType.SplineArea
            seriesMac.Color = MDIParent1.Modra

            Dim seriesMc = New Series(labelMc)
            seriesMc.ChartType = SeriesChartType.Column
            seriesMc.Color = Drawing.Color.DarkBlue
            seriesMc.SetCustomProperty("DrawingStyle", "Cylinder")

            Dim seriesMev = New Series(labeMev)
            seriesMev.Color = MDIParent1.Oranzova
            seriesMev.SetCustomProperty("DrawingStyle", "Cylinder")

            ' Series and custom labels are cleared first, so a repeated run replaces the previous
            ' chart instead of adding to it.
            ChartISO13788.Series.Clear()
            ChartISO13788.ChartAreas("ChartArea1").AxisX.CustomLabels.Clear()
            ChartISO13788.Series.Add(seriesMac)
            ChartISO13788.Series.Add(seriesMc)
            ChartISO13788.Series.Add(seriesMev)
            ChartISO13788.ResetAutoValues()

            ' The range 0.5 to 12.5 leaves room for at most twelve monthly positions, each centred
            ' on an integer.
            ChartISO13788.ChartAreas("ChartArea1").AxisX.Minimum = 0.5
            ChartISO13788.ChartAreas("ChartArea1").AxisX.Maximum = 12.5
            ChartISO13788.ChartAreas("ChartArea1").AxisX.MajorTickMark.TickMarkStyle = TickMarkStyle.None

            ' Walks the months from prvniMesicVypoctu13788 to posledniMesicVypoctu13788 and wraps
            ' past the end of the year. For example, October to March gives six points at
            ' positions 1 to 6. If first equals last, there is one point. The last month must be
            ' reachable by stepping forward, or the loop never exits.
            Dim mesic As enObdobi = prvniMesicVypoctu13788
            Do

                mb1.CreateMV3dColorMaps(mesic, enViewMode.moistmap)

                Dim CustomLabel = New CustomLabel
                CustomLabel.RowIndex = 0
                CustomLabel.FromPosition = i - 0.5
                CustomLabel.ToPosition = i + 0.5
                CustomLabel.Text = ObdobiToString(mesic)

                ChartISO13788.ChartAreas("ChartArea1").AxisX.CustomLabels.Add(CustomLabel)
                ChartISO13788.ChartAreas("ChartArea1").AxisX.LabelStyle.Angle = -45

                ' All three values for the month are divided by S.
                seriesMac.Points.Add(mb1.Vlhkost_kg(mesic) / mb1.S)
                seriesMc.Points.Add(mb1.KondenzaceV_Obdobi_kg(mesic) / mb1.S)
                seriesMev.Points.Add(mb1.PotencialOdparuV_obdobi_kg(mesic) / mb1.S)

                ' The exit test comes after the month's point is added, so the last month is
                ' included.
                If (mesic = posledniMesicVypoctu13788) Then Exit Do
                i += 1
                mesic += 1
                ' Reaching enObdobi.U means the step went past the final month, so the walk
                ' restarts at January.
                If mesic = enObdobi.U Then mesic = enObdobi.January
            Loop

        End If
        '####################################################
        '############Dle ČSN 73 0540_2
        '####################################################
        Dim Equation As Double

        ' Unlike the ISO branch, the legend labels here also change with the kg/m2 versus kg
        ' condition.
        If OutputWindow1.MeshBlock1.bVypocetDle730540 Then

            If mb1.IsCharakteristickyVysek.Length > 0 And mb1.collOfBoundaryDefinitions.Count = 2 Then
                labelMac = My.Resources.str_Vlhkost_kg
                labelMc = My.Resources.str_Mc_vodni_para_zkondenzovana_danem1
                labeMev = My.Resources.str_Mev_vyparitelna_vodni_para_danem1
                ChartVlhkost730540.Titles("PopisOsyY").Text = "M (kg/m2)"
            Else
                labelMac = My.Resources.str_Vlhkost_kg1
                labelMc = My.Resources.str_Mc_vodni_para_zkondenzovana_danem1
                labeMev = My.Resources.str_Mev_vyparitelna_vodni_para_obdobi
                ChartVlhkost730540.Titles("PopisOsyY").Text = "M (kg)"
            End If

            Dim seriesMac = New Series(labelMac)
            seriesMac.ChartType = SeriesChartType.SplineArea
            seriesMac.Color = MDIParent1.Modra

            Dim seriesMc = New Series(labelMc)
            seriesMc.ChartType = SeriesChartType.Column
            seriesMc.Color = Drawing.Color.DarkBlue
            seriesMc.SetCustomProperty("DrawingStyle", "Cylinder")

            Dim seriesMev = New Series(labeMev)
            seriesMev.ChartType = SeriesChartType.Column
            seriesMev.Color = MDIParent1.Oranzova
            seriesMev.SetCustomProperty("DrawingStyle", "Cylinder")

            ChartVlhkost730540.Series.Clear()
            ChartVlhkost730540.ChartAreas("ChartArea1").AxisX.CustomLabels.Clear()
            ChartVlhkost730540.Series.Add(seriesMac)
            ChartVlhkost730540.Series.Add(seriesMc)
            ChartVlhkost730540.Series.Add(seriesMev)
            ChartVlhkost730540.ResetAutoValues()

            ' Equation accumulates condensation minus evaporation across periods, so seriesMac
            ' shows a running balance rather than per-period moisture.
            Equation = 0

            ChartVlhkost730540.ChartAreas("ChartArea1").AxisX.Minimum = 0.5
            ' The upper limit is the enum value of the last period minus 11.5. For example, an
            ' enum value of 15 gives a maximum of 3.5.
            ChartVlhkost730540.ChartAreas("ChartArea1").AxisX.Maximum = CInt(mb1.posledniObdobi730540) - 11.5
            ChartVlhkost730540.ChartAreas("ChartArea1").AxisX.MajorTickMark.TickMarkStyle = TickMarkStyle.None
            i = 1

            ' Also builds the moisture colour map for each period while charting it.
            For mesic_ = enObdobi.obdobi1 To mb1.posledniObdobi730540

                mb1.CreateMV3dColorMaps(mesic_, enViewMode.moistmap)

                ' The balance is not clamped and can go negative. For example, 0.3 - 0.1 gives
                ' 0.2, then adding 0.1 - 0.4 gives -0.1.
                Equation += (mb1.KondenzaceV_Obdobi_kg(mesic_) - mb1.PotencialOdparuV_obdobi_kg(mesic_))

                Dim CustomLabel = New CustomLabel
                CustomLabel.RowIndex = 0
                CustomLabel.FromPosition = i - 0.5
                CustomLabel.ToPosition = i + 0.5
                CustomLabel.Text = ObdobiToString(mesic_)

                ChartVlhkost730540.ChartAreas("ChartArea1").AxisX.CustomLabels.Add(CustomLabel)
                ChartVlhkost730540.ChartAreas("ChartArea1").AxisX.LabelStyle.Angle = -45

                seriesMac.Points.Add(Equation / mb1.S)
                seriesMc.Points.Add(mb1.KondenzaceV_Obdobi_kg(mesic_) / mb1.S)
                seriesMev.Points.Add(mb1.PotencialOdparuV_obdobi_kg(mesic_) / mb1.S)

                i += 1
            Next

            ' After the loop, i is one past the last period. The "Celkem" label therefore takes
            ' the next position, where the totals below are added.
            Dim CustomLabel1 = New CustomLabel
            CustomLabel1.RowIndex = 0
            CustomLabel1.FromPosition = i - 0.5
            CustomLabel1.ToPosition = i + 0.5
            CustomLabel1.Text = "Celkem"

            ChartVlhkost730540.ChartAreas("ChartArea1").AxisX.CustomLabels.Add(CustomLabel1)
            ChartVlhkost730540.ChartAreas("ChartArea1").AxisX.LabelStyle.Angle = -45


            ' The totals always sum periods obdobi1 to obdobi10, whatever posledniObdobi730540 is,
            ' and are divided by S. seriesMac gets no point at this position.
            Dim c_ = MyMath.Sum(mb1.KondenzaceV_Obdobi_kg, enObdobi.obdobi1, enObdobi.obdobi10, 0, Double.MaxValue) / mb1.S
            Dim e_ = MyMath.Sum(mb1.PotencialOdparuV_obdobi_kg, enObdobi.obdobi1, enObdobi.obdobi10, 0, Double.MaxValue) / mb1.S

            ' RoundTXT produces a value rounded to 3 decimals, which CDbl converts back before it
            ' is plotted.
            seriesMc.Points.Add(CDbl(MyMath.RoundTXT(c_, 3)))
            seriesMev.Points.Add(CDbl(MyMath.RoundTXT(e_, 3)))
        End If

        ' Closes and disposes the progress message opened at the start.
        mb1 = Nothing
        message.Close()
        message.Dispose()

    End Sub


    ''' <summary>
    ''' Defaults are set first: top button for the outside environment, bottom for inside, and the
    ''' standard 3D image. Each case then overrides only what differs for its type.
    ''' </summary>
    Private Sub cbTypKonstrukce_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTypKonstrukce.SelectedIndexChanged
        tpInputControlsVisible(True)
        OutputWindow1.MouseModeOrViewModeChanged()

        btnKlimaHorni.Text = My.Resources.str_Vnejsi_prostredi
        btnKlimaHorni.BackColor = MDIParent1.Modra

        btnKlimaDolni.Text = My.Resources.str_Vnitrni_prostredi
        btnKlimaDolni.BackColor = MDIParent1.Oranzova

        btnZobrazitWPFWindow.Text = My.Resources.str_Zobrazit_pohled_ctrl

        pbAdd3DVrstvu.Image = My.Resources._3D

        Select Case cbTypKonstrukce.SelectedValues

            Case enTypKonstrukce.tilted_roof
                pbIcon.Image = My.Resources.ŠikmáStřecha
                Me.Icon = My.Resources.ŠikmáStřechaIco

                pbAddHomogenni.Image = My.Resources.homogenni_sikma
                pbAddKrokve.Image = My.Resources.linMost_sikma
                pbAddHmozdinky.Image = My.Resources.Hmozdinky_sikma
                pbAddBodove_mosty.Image = My.Resources.bodMosty_sikma

                pbAdd3DVrstvu.Image = My.Resources._3DVrstvaSikma

            Case enTypKonstrukce.wall
                pbIcon.Image = My.Resources.Stěna
                Me.Icon = My.Resources.StěnyIco

                pbAddHomogenni.Image = My.Resources.homogenni
                pbAddKrokve.Image = My.Resources.linMosty
                pbAddHmozdinky.Image = My.Resources.Hmozdinky
                pbAddBodove_mosty.Image = My.Resources.bodMosty

                pbAdd3DVrstvu.Image = My.Resources._3DVrstvaStena

            Case enTypKonstrukce.roof
                pbIcon.Image = My.Resources.strop1
                Me.Icon = My.Resources.StropIco

                pbAddHomogenni.Image = My.Resources.homogenniPodlaha
                pbAddKrokve.Image = My.Resources.linMostyPodlaha
                pbAddHmozdinky.Image = My.Resources.HmozdinkyPodlaha
                pbAddBodove_mosty.Image = My.Resources.bodMostyPodlaha

                pbAdd3DVrstvu.Image = My.Resources._3DVrstvaPodlaha

            ' For a floor, the top and bottom climate buttons swap roles and colours, because the
            ' inside environment is above.
            Case enTypKonstrukce.floor


                pbIcon.Image = My.Resources.Podlaha
                Me.Icon = My.Resources.PodlahaIco

                btnKlimaHorni.Text = My.Resources.str_Vnitrni_prostredi
                btnKlimaHorni.BackColor = MDIParent1.Oranzova

                btnKlimaDolni.Text = My.Resources.str_Vnejsi_prostredi
                btnKlimaDolni.BackColor = MDIParent1.Modra

                pbAddHomogenni.Image = My.Resources.homogenniPodlaha
                pbAddKrokve.Image = My.Resources.linMostyPodlaha
                pbAddHmozdinky.Image = My.Resources.HmozdinkyPodlaha
                pbAddBodove_mosty.Image = My.Resources.bodMostyPodlaha

                pbAdd3DVrstvu.Image = My.Resources._3DVrstvaPodlaha


            ' Free 3D hides the layer-input controls and locks the type combo through
            ' tpInputControlsVisible(False), then opens the 3D window.
            Case enTypKonstrukce.free_3D
                pbIcon.Image = My.Resources._3D
                Me.Icon = My.Resources._3DIco

                tpInputControlsVisible(False)

                btnZobrazitWPFWindow.Text = My.Resources.str_Otevrit_ve_editoru_ctrl

                ShowWPFWindow(enViewMode.konstrukce)

        End Select
        ' The chosen type is stored on the mesh block after the UI update. The mouse mode then
        ' follows it: select visuals for free 3D, rotate the camera otherwise.
        OutputWindow1.MeshBlock1.typKce = CType(cbTypKonstrukce.SelectedValues, Blocks3D.enTypKonstrukce)

        If OutputWindow1.MeshBlock1.typKce = enTypKonstrukce.free_3D Then
            OutputWindow1.MouseMode = enMouseMode.SelectVisual
        Else
            OutputWindow1.MouseMode = enMouseMode.RotateCamera
        End If

    End Sub

    ''' <summary>
    ''' Most controls follow _visible. pbAddKlimaPlus and lblKlimaPlus do the opposite, so each mode
    ''' shows one of the two sets. Passing False also disables the type combo.
    ''' </summary>
    Private Sub tpInputControlsVisible(ByVal _visible As Boolean)
        lblUOdhad.Visible = _visible
        btnKlimaDolni.Visible = _visible
        btnKlimaHorni.Visible = _visible
        dgwSkladbaKce.Visible = _visible
        pbAddBodove_mosty.Visible = _visible
        pbAddHomogenni.Visible = _visible
        pbAddHmozdinky.Visible = _visible
        pbAdd3DVrstvu.Visible = _visible
        lblLate.Visible = _visible
        lbl3DVrstva.Visible = _visible
        pbAddKrokve.Visible = _visible
        pbAddKlimaPlus.Visible = Not (_visible)
        lblKrokve.Visible = _visible
        LblPridej.Visible = _visible
        lblHomogenni.Visible = _visible
        lblBodove.Visible = _visible

        lblKlimaPlus.Visible = Not (_visible)

        lblSkladbaKce.Visible = _visible

        PictureBox1.Visible = _visible

        cbTypKonstrukce.Enabled = _visible
        gbRozmery.Visible = _visible

    End Sub

    ''' <summary>
    ''' Rebuilds the model for the new type only when the layer grid has rows. Otherwise it just
    ''' shows the warning.
    ''' </summary>
    Private Sub cbTypKonstrukce_SelectionChangeCommitted(sender As System.Object, e As EventArgs) Handles cbTypKonstrukce.SelectionChangeCommitted

        mbox(My.Resources.str_Upozorneni_zmena_typu_konstrukce_ma)

        If dgwSkladbaKce.Rows.Count > 0 Then
            If cbTypKonstrukce.SelectedValues = enTypKonstrukce.free_3D Then

                ' Declining the irreversible switch to free 3D puts the combo back on the current
                ' type and stops before anything changes.
                If mboxQEx(My.Resources.str_Tato_zmena_je_nevratna_ulohu_je_mozne) = System.Windows.Forms.DialogResult.No Then
                    cbTypKonstrukce.SelectedItem = cbTypKonstrukce.Key(OutputWindow1.MeshBlock1.typKce.ToString)
                    Return
                Else
                    OutputWindow1.BackupAndRefresh(True, False)
                End If

            End If

            ' A non-empty reset backup lets the user undo the temporary hiding before the model is
            ' rotated.
            If OutputWindow1.zalohaBlokuProReset.Count > 0 Then

                If mboxQEx(My.Resources.str_Pomoci_nastroje_Docasna_guma_jste) = System.Windows.Forms.DialogResult.Yes Then
                    OutputWindow1.ResetView()
                End If

            End If

            ' OtocitKonstrukci receives the old type from typKce, so it must run before typKce is
            ' overwritten on the next line.
            OtocitKonstrukci(OutputWindow1.MeshBlock1.typKce, cbTypKonstrukce.SelectedValues)
            OutputWindow1.MeshBlock1.typKce = CType(cbTypKonstrukce.SelectedValues, Blocks3D.enTypKonstrukce)
            OutputWindow1.ReNew(enViewMode.konstrukce)

            ' Changing the type invalidates any earlier results.
            bUlohaJeVypoctena = False

            OutputWindow1.BackupAndRefresh(True, True)
            ' Regenerates the grid rows from the rotated mesh, then rebuilds the mesh from those
            ' rows. Reassigning ViewMode to itself re-applies the current view through its setter.
            CreateDgwRowsFromMesh()
            CreateMeshFromDgwRows()
            OutputWindow1.ViewMode = OutputWindow1.ViewMode
        End If

    End Sub

    Private Sub btnZobrazitWPFWindow_Click(sender As System.Object, e As System.EventArgs) Handles btnZobrazitWPFWindow.Click
        ShowWPFWindow(enViewMode.konstrukce)
    End Sub
    ''' <summary>
    ''' Refuses to open when the model has no 3D blocks. Any exception raised while rebuilding or
    ''' showing the window is caught and ignored, so callers get no error.
    ''' </summary>
    Public Sub ShowWPFWindow(Optional ByVal Viewmode1 As enViewMode = enViewMode.konstrukce)
        Try

            If Not OutputWindow1.MeshBlock1.collOfBlock3D.Count > 0 Then
                mboxEx(My.Resources.str_modelu_nejsou_definovany_zadne)
                Exit Sub
            End If

            ' The scene is rebuilt for the requested view mode before the window is shown.
            ' Activate brings it to the front.
            OutputWindow1.ReNew(Viewmode1)

            OutputWindow1.Show()
            OutputWindow1.Visibility = Windows.Visibility.Visible
            OutputWindow1.Activate()


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles txtPoznamka, not a task-name box, and copies the note onto MeshBlock1 on every edit.
    ''' </summary>
    Private Sub txtUlohaName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPoznamka.TextChanged
        OutputWindow1.MeshBlock1.Poznamka = txtPoznamka.Text
    End Sub


End Class
