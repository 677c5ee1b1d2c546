' Moves a loaded task's data from the mesh block into the input form and runs the calculation in
' two stages. Post_Open_Tasks fills the text boxes and grids after a task is opened and marks it
' as not calculated. Prepocitat checks the geometry and inputs, gets the calculation options from
' a dialog, writes them to the mesh block and starts bgwCreateHeatMesh. When that worker ends
' without a stop request, error or cancellation, its completion handler starts bgwVypocet. Both
' workers share state on OutputWindow1.MeshBlock1, mainly the period flags and UkoncitVypocet, and
' both advance the same progress bar.
Imports Bratemex.Blocks3D
Imports System.Windows.Controls
Imports Bratemex.MyMath
Imports System.ComponentModel

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

    Public Sub Post_Open_Tasks()

        OutputWindow1.Title = UlohaShortName

        With OutputWindow1.MeshBlock1
            Me.txtPoznamka.Text = .Poznamka
            Me.txtStat.Text = .Stat
            Me.txtLokalita.Text = .Lokalita
            Me.txtExterier.Text = .Exterier
            Me.txtOblast.Text = .KlimOblast
            Me.txtmnm.Text = .nadmVyska
            Me.txtcRoZemina.Text = .cRoZeminy
            Me.txtLambdaZemina.Text = .LambdaZeminy
            Me.txtPlocha_Strechy.Text = .PlochaKce
            Me.txtObvodKce.Text = .obvodKce
            Me.txtEko_CelkW.Text = .tloustkaObvodZdi
            Me.txtTypZemina.Text = .TypZeminy
            Me.txtTe_n.Text = .teplotaVenkovni
            Me.txtPerioda.Text = .perioda_h
            Me.txtVytapeni.Text = .ZpusobVytapeni

            Me.txtStavebniKonstrukce.Text = .StavebniKonstrukce
            Me.txtRhTrida.Text = .RhTrida
            Me.txtTi_n.Text = .teplotaNavrhVnitrni
            Me.txtRhInt.Text = .RhNavrhovaVnitrni
            Me.txtt_Int.Text = .teplotaVzduchuVnitrni

            ' The basic mesh is built only after the text boxes are filled, and the layer grid
            ' rows created below are read from this mesh.
            .CreateBasicMesh()
        End With

        ' Selects the combo item whose key is the name of the mesh's construction type, so the
        ' combo matches the loaded task.
        Me.cbTypKonstrukce.SelectedItem = Me.cbTypKonstrukce.Key(OutputWindow1.MeshBlock1.typKce.ToString)
        ' Assigning the property to itself runs its setter again with the unchanged mode after the
        ' mesh was rebuilt.
        OutputWindow1.ViewMode = OutputWindow1.ViewMode

        ' Every model fills the climate tabs from the condition definitions. Other types than free
        ' 3D also build the layer grid from the mesh created just above.
        CreateDGWFromConditionDefinition()
        If OutputWindow1.MeshBlock1.typKce <> enTypKonstrukce.free_3D Then
            CreateDgwRowsFromMesh()
        End If

        ' A freshly opened task counts as not calculated until a full run completes.
        bUlohaJeVypoctena = False

    End Sub

    ''' <summary>
    ''' Checks that a calculation can run, collects its options and starts the first background
    ''' stage; each failed check shows a message and returns before anything is started.
    ''' </summary>
    Public Sub Prepocitat()

        ' For every type except free 3D, all layer groups under the first child must share the
        ' same cross-section: Z and Y extents for a wall, Z and X extents otherwise.
        If Not OutputWindow1.MeshBlock1.typKce = enTypKonstrukce.free_3D Then
            OutputWindow1.ResetView()
            Dim rozmZ As Double
            Dim rozmY As Double
            Dim rozmX As Double
            ' The reference sizes start at zero, so the first group only records its extents and
            ' each later group is compared with the one before it.
            For i = 0 To DirectCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Children.Count - 1
                Dim blgr = DirectCast(DirectCast(OutputWindow1.MeshBlock1.Children(0), Block3DGroup).Children(i), Block3DGroup)
                Select Case OutputWindow1.MeshBlock1.typKce
                    Case enTypKonstrukce.wall
                        ' Example: with group heights 0.30 and 0.30 the check passes, while 0.30
                        ' then 0.35 differ by more than the 0.0001 tolerance, so the construction
                        ' view is shown and the method returns.
                        If (rozmZ > 0 AndAlso Not MyMath.AreEqual(rozmZ, blgr.Max.Z - blgr.Min.Z, 0.0001F)) Or
                            (rozmY > 0 AndAlso Not MyMath.AreEqual(rozmY, blgr.Max.Y - blgr.Min.Y, 0.0001F)) Then
                            ShowWPFWindow(enViewMode.konstrukce)
                            Call mboxEx(My.Resources.str_Vypocet_nelze_provest_nebot_rozmery)
                            Exit Sub
                        Else
                            rozmZ = blgr.Max.Z - blgr.Min.Z
                            rozmY = blgr.Max.Y - blgr.Min.Y
                        End If
                    Case Else
                        If (rozmZ > 0 AndAlso Not MyMath.AreEqual(rozmZ, blgr.Max.Z - blgr.Min.Z, 0.0001F)) Or
                            (rozmX > 0 AndAlso Not MyMath.AreEqual(rozmX, blgr.Max.X - blgr.Min.X, 0.0001F)) Then
                            ShowWPFWindow(enViewMode.konstrukce)
                            Call mboxEx(My.Resources.str_Vypocet_nelze_provest_nebot_rozmery)
                            Exit Sub
                        Else
                            rozmZ = blgr.Max.Z - blgr.Min.Z
                            rozmX = blgr.Max.X - blgr.Min.X
                        End If
                End Select

            Next i
        Else
            ' In free 3D mode the view is reset only when a backup of blocks exists and the user
            ' answers Yes.
            If OutputWindow1.zalohaBlokuProReset.Count > 0 AndAlso
                mboxQEx(My.Resources.str_Pomoci_nastroje_Docasna_guma_jste) = Windows.Forms.DialogResult.Yes Then
                OutputWindow1.ResetView()
            End If
        End If

        ' Free 3D models are edited in the output window, so it is brought forward; the other
        ' types go back to the construction tab on the form.
        If OutputWindow1.MeshBlock1.collOfBlock3D.Count <= 0 Then
            If OutputWindow1.MeshBlock1.typKce = enTypKonstrukce.free_3D Then
                mboxEx(My.Resources.str_modelu_nejsou_definovany_zadne_bloky)
                OutputWindow1.Show()
                OutputWindow1.Activate()
            Else
                mboxEx(My.Resources.str_modelu_nejsou_definovany_zadne)
                OutputWindow1.Hide()
                Me.tcKonstrukce.SelectedTab = Me.tpKonstrukce
            End If
            Exit Sub
        End If

        If OutputWindow1.MeshBlock1.collOfBoundaryDefinitions.Count <= 0 Then
            mboxEx(My.Resources.str_modelu_nejsou_definovany_zadne1)
            OutputWindow1.Hide()
            Me.tcKonstrukce.SelectedTab = Me.tpKlima
            Exit Sub
        End If

        If OutputWindow1.MeshBlock1.collOfBoundary3D.Count <= 0 Then
            mboxEx(My.Resources.str_modelu_nejsou_zadne_plochy)
            If OutputWindow1.MeshBlock1.typKce = enTypKonstrukce.free_3D Then
                OutputWindow1.Show()
                OutputWindow1.Activate()
            End If
            Exit Sub
        End If

        If OutputWindow1.MeshBlock1.Si.Length <= 0 Then
            mboxEx(My.Resources.str_Projekt_neobsahuje_zadne_vnitrni)
            Exit Sub
        End If

        ' A task with no file path has not been saved yet, so the user is offered a save before
        ' the run.
        If OutputWindow1.MeshBlock1.UlohaFullPath = "" Then
            If mboxq(My.Resources.str_Pred_zahajenim_vypoctu_doporucujeme) = Windows.Forms.DialogResult.Yes Then
                Me.Save(True)
            End If
        End If

        OutputWindow1.MeshBlock1.RefreshVisualModels(False, False)

        ' Calling this while either worker is busy acts as a stop request: it sets UkoncitVypocet
        ' and shows a wait message instead of starting a new run.
        If Me.bgwCreateHeatMesh.IsBusy Or Me.bgwVypocet.IsBusy Then
            OutputWindow1.MeshBlock1.UkoncitVypocet = True
            Me.frmMessage1.lblMessage.Text = My.Resources.str_Vyckejte_na_ukonceni_vypoctu
            Me.frmMessage1.Show()
            Exit Sub
        End If

        frmParametryVypoctu1 = New frmParametryVypoctu(Me.Text)

        With frmParametryVypoctu1
            .cbVypocetVNavrhovych.Checked = OutputWindow1.MeshBlock1.bVypocetVNavrhovych
            .cbVypocetDle13788.Checked = OutputWindow1.MeshBlock1.bVypocetDle13788
            .cbVypocetDle730540.Checked = OutputWindow1.MeshBlock1.bVypocetDle730540
            .cbVypocetU.Checked = OutputWindow1.MeshBlock1.bVypocetU
            .rbPresnyVypocet.Checked = OutputWindow1.MeshBlock1.bPresnyVypocet

            ' Options whose climate data are missing are unchecked and disabled: the 730540 grid
            ' needs more than one row, and the other grids need a value in their first data cell.
            .cbVypocetDle730540.Checked = If(Me.UcKlimaVnejsi.dgw730540.Rows.Count > 1, .cbVypocetDle730540.Checked, False)
            .cbVypocetDle13788.Checked = If(Me.UcKlimaVnejsi.dgw13788.Rows(0).Cells(2).Value Is Nothing, False, .cbVypocetDle13788.Checked)
            .cbVypocetVNavrhovych.Checked = If(Me.UcKlimaVnejsi.dgwNavrhove.Rows(0).Cells(2).Value Is Nothing, False, .cbVypocetVNavrhovych.Checked)
            .cbVypocetU.Checked = If(Me.UcKlimaVnejsi.dgwU.Rows(0).Cells(0).Value Is Nothing, False, .cbVypocetU.Checked)
            .cbVypocetDle730540.Enabled = Me.UcKlimaVnejsi.dgw730540.Rows.Count > 1
            .cbVypocetDle13788.Enabled = If(Me.UcKlimaVnejsi.dgw13788.Rows(0).Cells(2).Value Is Nothing, False, True)
            .cbVypocetVNavrhovych.Enabled = If(Me.UcKlimaVnejsi.dgwNavrhove.Rows(0).Cells(2).Value Is Nothing, False, True)
            .cbVypocetU.Enabled = If(Me.UcKlimaVnejsi.dgwU.Rows(0).Cells(0).Value Is Nothing, False, True)

            ' When the 13788 option is checked, the design-condition checkbox is disabled.
            If .cbVypocetDle13788.Checked Then .cbVypocetVNavrhovych.Enabled = False

            If Not .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then Exit Sub

            OutputWindow1.MeshBlock1.bVypocetU = .cbVypocetU.Checked
            OutputWindow1.MeshBlock1.bVypocetVNavrhovych = .cbVypocetVNavrhovych.Checked
            OutputWindow1.MeshBlock1.bVypocetDle13788 = .cbVypocetDle13788.Checked
            OutputWindow1.MeshBlock1.bVypocetDle730540 = .cbVypocetDle730540.Checked
            ' The count starts at zero because it is rebuilt from the dialog's choices on every
            ' run.
            OutputWindow1.MeshBlock1.PocetObdobiAktualnePocitanych = 0
            ' The first checked option, in the order U, design, 13788, 730540, decides the period
            ' the run starts with, and the background worker uses the same order.
            If .cbVypocetU.Checked Then
                OutputWindow1.MeshBlock1.PrvniObdobiVypoctu = enObdobi.U
                OutputWindow1.MeshBlock1.PocetObdobiAktualnePocitanych += 1
            ElseIf .cbVypocetVNavrhovych.Checked Then
                OutputWindow1.MeshBlock1.PrvniObdobiVypoctu = enObdobi.Navrhove
                OutputWindow1.MeshBlock1.PocetObdobiAktualnePocitanych += 1
            ElseIf .cbVypocetDle13788.Checked Then
                OutputWindow1.MeshBlock1.PrvniObdobiVypoctu = Me.prvniMesicVypoctu13788
                OutputWindow1.MeshBlock1.PocetObdobiAktualnePocitanych += 12
            ElseIf .cbVypocetDle730540.Checked Then
                OutputWindow1.MeshBlock1.PrvniObdobiVypoctu = enObdobi.obdobi1
                OutputWindow1.MeshBlock1.PocetObdobiAktualnePocitanych += OutputWindow1.MeshBlock1.posledniObdobi730540 - 14
            Else
                ' With nothing checked the run stops here, so the count used as a divisor by the
                ' progress handlers is never left at zero.
                mboxEx(My.Resources.str_Opravdu_nechcete_nic_vypocitat)
                Exit Sub
            End If

            If .cbVypocetU.Checked Then OutputWindow1.MeshBlock1.PocetObdobiAktualnePocitanych += 1
            If .cbVypocetVNavrhovych.Checked Then OutputWindow1.MeshBlock1.PocetObdobiAktualnePocitanych += 1
            If .cbVypocetDle13788.Checked Then OutputWindow1.MeshBlock1.PocetObdobiAktualnePocitanych += 12
            If .cbVypocetDle730540.Checked Then OutputWindow1.MeshBlock1.PocetObdobiAktualnePocitanych += OutputWindow1.MeshBlock1.posledniObdobi730540 - 14

            OutputWindow1.MeshBlock1.bPresnyVypocet = .rbPresnyVypocet.Checked

        End With

        ' UkoncitVypocet is cleared before the worker starts so that an earlier stop request does
        ' not end the new run at once.
        IsCalculating = True
        OutputWindow1.MeshBlock1.UkoncitVypocet = False

        OutputWindow1.progressBar1.Value = 0
        stopwatch1.Restart()
        ' The mesh block is passed as the worker argument, although DoWork reads it again through
        ' OutputWindow1.
        Me.bgwCreateHeatMesh.RunWorkerAsync(OutputWindow1.MeshBlock1)

    End Sub

    Private Sub bgwCreateHeatMesh_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwCreateHeatMesh.DoWork

        Dim senderx As BackgroundWorker = CType(sender, BackgroundWorker)

        ' This value is the threshold that bgwVypocet_DoWork compares 730540 periods against.
        Me.PrvniObdobiSOdparem730540 = enObdobi.Navrhove
        If OutputWindow1.MeshBlock1.bVypocetU Then
            OutputWindow1.MeshBlock1.obdobi = enObdobi.U
        ElseIf OutputWindow1.MeshBlock1.bVypocetVNavrhovych Then
            OutputWindow1.MeshBlock1.obdobi = enObdobi.Navrhove
        ElseIf OutputWindow1.MeshBlock1.bVypocetDle13788 Then
            OutputWindow1.MeshBlock1.obdobi = Me.prvniMesicVypoctu13788
        ElseIf OutputWindow1.MeshBlock1.bVypocetDle730540 Then
            OutputWindow1.MeshBlock1.obdobi = enObdobi.obdobi1
        End If

        ' The heat mesh is built on the worker thread and gets the worker and its event args for
        ' progress and result reporting.
        OutputWindow1.MeshBlock1.CreateHeatMesh(senderx, e)

    End Sub

    Private Sub bgwCreateHeatMesh_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwCreateHeatMesh.RunWorkerCompleted
        ' A stop request is checked first, so a run stopped by the user shows the stop message
        ' even if an error or cancellation was also reported.
        If OutputWindow1.MeshBlock1.UkoncitVypocet Then
            Me.frmMessage1.Hide()
            mboxEx(My.Resources.str_Vypocet_byl_ukoncen)
            bUlohaJeVypoctena = False
            IsCalculating = False
            Me.Cursor = Cursors.Arrow
        ElseIf e.Error IsNot Nothing Then
            mboxEx(e.Error.Message)
            bUlohaJeVypoctena = False
            IsCalculating = False
            Me.Cursor = Cursors.Arrow
        ElseIf e.Cancelled = True Then
            ' A cancelled worker is reported to the user as a calculation that does not converge.
            mboxEx(My.Resources.str_Litujeme_ale_vypocet_nekonverguje)
            bUlohaJeVypoctena = False
            IsCalculating = False
            Me.Cursor = Cursors.Arrow
        Else
            Me.Cursor = Cursors.Arrow
            ' Only a successful mesh stage starts the calculation stage, and IsCalculating stays
            ' True because the run goes on.
            Me.bgwVypocet.RunWorkerAsync()
        End If

    End Sub

    Private Sub bgwCreateHeatMesh_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwCreateHeatMesh.ProgressChanged
        ' Each report adds 100 divided by the period count; with a count of 4, each report adds
        ' 25.
        Me.OutputWindow1.progressBar1.Value += 1 / OutputWindow1.MeshBlock1.PocetObdobiAktualnePocitanych * 100
    End Sub

    Private Sub BackgroundWorker2_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwVypocet.ProgressChanged
        Me.OutputWindow1.progressBar1.Value += 1 / OutputWindow1.MeshBlock1.PocetObdobiAktualnePocitanych * 100
    End Sub

    Private Sub bgwVypocet_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwVypocet.DoWork

        Dim senderx As BackgroundWorker = CType(sender, BackgroundWorker)

        Dim bOsaz As Boolean
        Dim bBezOdparu As Boolean = True
        With OutputWindow1.MeshBlock1
            ' The ElseIf order matters: U and design are tested before the enum range checks for
            ' months 1–12 and for periods 1 up to posledniObdobi730540, and any other value leaves
            ' bOsaz False.
            If .obdobi = enObdobi.U Then
                bOsaz = False
            ElseIf .obdobi = enObdobi.Navrhove Then
                bOsaz = True
            ElseIf .obdobi <= enObdobi.mesic12 And .obdobi >= enObdobi.mesic1 Then
                bOsaz = True
            ElseIf .obdobi <= .posledniObdobi730540 And .obdobi >= enObdobi.obdobi1 Then
                bOsaz = True
                ' Periods at or after PrvniObdobiSOdparem730540 are calculated with bBezOdparu set
                ' to False.
                If .obdobi >= Me.PrvniObdobiSOdparem730540 Then bBezOdparu = False
            Else
                bOsaz = False
            End If
        End With

        OutputWindow1.MeshBlock1.Vypocet(senderx, e, bOsaz, bBezOdparu)

        ' Dispatcher.Invoke runs CreateColorMaps on the WPF UI thread and blocks this worker until
        ' the colour maps for the current period are built.
        Dim dCreateColorMaps As CreateColorMapsFunctionDelegate = AddressOf CreateColorMaps
        System.Windows.Application.Current.Dispatcher.Invoke(dCreateColorMaps, OutputWindow1.MeshBlock1.obdobi, bOsaz)

    End Sub

End Class
