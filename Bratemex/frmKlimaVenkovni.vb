' Dialog for entering the outdoor climate of a construction. The chosen country names a folder
' under the application's startup path, and CSV files in that folder supply region coefficients
' and climatic localities. Changing cbStat starts a loader thread that runs fillCollLokality on
' the UI thread. Klima refills the shared CollOblasti with region rows and returns the locality
' rows that are kept in CollLokality. Picking a locality copies its data into the text boxes, and
' changes to altitude or region recompute the design temperature through Te_n; cbExterier decides
' which soil and heat-flow controls show, and Validate_frm checks them before OK.
Imports System.Threading
Imports Bratemex.MyControls.ComboBox
Imports Bratemex.MyControls.ComboBox.comboTextValuePairs
Imports System.IO

Partial Public Class frmKlimaVenkovni

#Region "Enumerations"
    ''' <summary>
    ''' Druh vnějšího prostředí (konstrukce mající vliv na její tepelne toky)
    ''' </summary>
    Public Enum enVenkovniKlima
        ''' <summary>
        ''' The constructor offers only the members from Venkovni through ZeminaUSvisle2_3m in
        ''' cbExterier. The four Exterier_Aproximace members are never added there.
        ''' </summary>
        Venkovni
        VetranaVzduchVrstva
        PodstresniProstorPodNetesnou
        PodstresniProstorPodTesnouSPodbitim
        PodstresniProstorPodtesnouSReflexPodbitim
        NevytapenyProstor
        ZeminaPodPodlahou
        ZeminaUSvisle1m
        ZeminaUSvisle1_2m
        ZeminaUSvisle2_3m
        Exterier_Aproximace_T0z
        Exterier_Aproximace_T0m
        Exterier_Aproximace_T0md
        Exterier_Aproximace_T0zd
    End Enum

    ''' <summary>
    ''' Typy zeminy. Hodnoty jsou pořadím v Combu....
    ''' </summary>
    Public Enum enTypZeminy
        ''' <summary>
        ''' The values 0, 1 and 2 follow the order of cbTypZemina's items, but
        ''' cboTypZemina_SelectedIndexChanged picks soil defaults by display text, not by this
        ''' value.
        ''' </summary>
        HlinyAJily  'takže to není tepelná vodivost My.Resources.str_HlinyaJily, ale od 0 
        PiskyASterky
        KompaktniSkala
    End Enum

#End Region
    ''' <summary>
    ''' Only the most recently started loader thread is kept here; earlier ones are not tracked.
    ''' </summary>
    Private FillCollLokalityThread As Thread
    ''' <summary>
    ''' Locality rows from Klima, each a string array split on semicolons. Column 0 is the name,
    ''' columns 1 and 2 go to altitude and design temperature, column 10 to the region, and pairs
    ''' from column 4 on feed the mean temperature and heating period. Holds Nothing if Klima
    ''' failed.
    ''' </summary>
    Dim CollLokality As Collection
    ''' <summary>
    ''' Folder of the selected country under the application's startup path; both CSV files and
    ''' MapaOblasti.png are read from it. It stays Nothing until a country is chosen.
    ''' </summary>
    Private langDir As String
    ''' <summary>
    ''' Region rows shared with Te_n: column 0 is the name shown in cbOblast, and columns 1 and 2
    ''' are the coefficients a and b. Klima clears and refills it on each country change.
    ''' </summary>
    Public CollOblasti As New Collection
    ''' <summary>
    ''' Fills the three fixed combo boxes with resource strings paired with enum values, so
    ''' SelectedValue yields an enum member rather than text.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        With cbExterier
            .Items.Clear()
            ' Add any initialization after the InitializeComponent() call.
            .Values.Clear()

            ' Display texts come from resources, so code that compares cbExterier.Text must use
            ' the same resource strings, as Validate_frm does for soil under the floor.
            Dim alVenkovniKlima As New ArrayList
            alVenkovniKlima.Add(New comboTextValuePairs(My.Resources.str_Venkovni_prostredi, enVenkovniKlima.Venkovni))
            alVenkovniKlima.Add(New comboTextValuePairs(My.Resources.str_Silne_vetrana_vzduchova_vrstva_Re_Ri, enVenkovniKlima.VetranaVzduchVrstva))
            alVenkovniKlima.Add(New comboTextValuePairs(My.Resources.str_Podstresni_prostor_pod_netesnou, enVenkovniKlima.PodstresniProstorPodNetesnou))
            alVenkovniKlima.Add(New comboTextValuePairs(My.Resources.str_Podstresni_prostor_pod_tesnou, enVenkovniKlima.PodstresniProstorPodTesnouSPodbitim))
            alVenkovniKlima.Add(New comboTextValuePairs(My.Resources.str_Podstresni_prostor_pod_tesnou1, enVenkovniKlima.PodstresniProstorPodtesnouSReflexPodbitim))
            alVenkovniKlima.Add(New comboTextValuePairs(My.Resources.str_Nevytapeny_prostor_Re_Re, enVenkovniKlima.NevytapenyProstor))
            alVenkovniKlima.Add(New comboTextValuePairs(My.Resources.str_Zemina_pod_podlahou_urovni_terenu, enVenkovniKlima.ZeminaPodPodlahou))
            alVenkovniKlima.Add(New comboTextValuePairs(My.Resources.str_Zemina_svisle_steny_do_hloubky, enVenkovniKlima.ZeminaUSvisle1m))
            alVenkovniKlima.Add(New comboTextValuePairs(My.Resources.str_Zemina_svisle_steny_hloubce, enVenkovniKlima.ZeminaUSvisle1_2m))
            alVenkovniKlima.Add(New comboTextValuePairs(My.Resources.str_Zemina_svisle_steny_hloubce1, enVenkovniKlima.ZeminaUSvisle2_3m))
            ' The members go first: Mono raises SelectedIndexChanged when DataSource is set, and
            ' cboExterier_SelectedIndexChanged reads SelectedValue as an enVenkovniKlima.
            .DisplayMember = "TextToDisplay"
            .ValueMember = "Value"
            .DataSource = alVenkovniKlima
        End With

        With cbTypZemina
            .Items.Clear()
            Dim alTypyZemin As New ArrayList
            alTypyZemin.Add(New comboTextValuePairs(My.Resources.str_Hliny_jily, enTypZeminy.HlinyAJily))
            alTypyZemin.Add(New comboTextValuePairs(My.Resources.str_Pisky_sterky, enTypZeminy.PiskyASterky))
            alTypyZemin.Add(New comboTextValuePairs(My.Resources.str_Kompaktni_skala, enTypZeminy.KompaktniSkala))
            .DataSource = alTypyZemin
            .DisplayMember = "TextToDisplay"
            .ValueMember = "Value"

            ' With no item selected, the prompt text stands in the box. Validate_frm tests
            ' SelectedIndex = -1 to catch a soil type that was never chosen.
            .SelectedIndex = -1
            .Text = My.Resources.str_Vyberte_typ_zeminy
        End With

        Dim alTypKce As New ArrayList

        ' Heat-flow directions map to Blocks3D.enTypKonstrukce. free_3D is not offered here, yet
        ' Validate_frm rejects it along with no selection.
        alTypKce.Add(New comboTextValuePairs(My.Resources.str_vodorovne, Blocks3D.enTypKonstrukce.wall))
        alTypKce.Add(New comboTextValuePairs(My.Resources.str_kolmo_vzh_ru, Blocks3D.enTypKonstrukce.roof))
        alTypKce.Add(New comboTextValuePairs(My.Resources.str_sikmo_vzh_ru, Blocks3D.enTypKonstrukce.tilted_roof))
        alTypKce.Add(New comboTextValuePairs(My.Resources.str_shora_dol, Blocks3D.enTypKonstrukce.floor))
        With cbtypKce
            .DataSource = alTypKce
            .DisplayMember = "TextToDisplay"
            .ValueMember = "Value"

            ' Left unselected so the user must choose a heat-flow direction once the ventilated
            ' layer is picked.
            .SelectedIndex = -1
            .Text = My.Resources.str_Vyberte_smer_toku_tepla
        End With

    End Sub

    Private Sub frmKlimaDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' When validation fails, DialogResult stays unset and the dialog stays open; Validate_frm
        ' has already shown the reason.
        If Validate_frm() Then DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmKlimaVenkovni_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Any close other than a validated OK, such as the window's close box, is reported as
        ' Cancel.
        If DialogResult <> Windows.Forms.DialogResult.OK Then DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Estimates the design outdoor temperature as Floor(a + b * (altitude - 100) / 100), using a
    ''' and b from the region named in cbOblast. For example, a = -12, b = -0.6 and altitude 300
    ''' give -12 - 1.2 = -13.2, which floors to -14. Returns an empty string when altitude or region
    ''' is blank; a non-numeric altitude shows an error and leaves the result empty.
    ''' </summary>
    Private Function Te_n() As String
        Dim pom As String = ""
        Try
            If txtm_n_m.Text <> "" And cbOblast.Text <> "" Then

                Dim a As Double
                Dim b As Double

                ' If several rows share the name, the last one wins. With no match, a and b stay
                ' 0, so the result is "0".
                For Each record As String() In CollOblasti
                    If record(0) = cbOblast.Text Then
                        a = CarkaToDot(record(1))
                        b = CarkaToDot(record(2))
                    End If
                Next
                'a a b jsou hodnoty a a b rovnice y=ax N
                pom = CInt(Math.Floor(a + b * (txtm_n_m.Text - 100) / 100))
            Else
                pom = ""
            End If
        Catch ex As Exception
            mboxEx(My.Resources.str_Nektery_udaj_neni_vyplnen_ve_spravnem)
        End Try


        Return pom

    End Function

    ''' <summary>
    ''' Fills the temperature only when the box is empty, so a value the user typed is kept when the
    ''' box gets focus.
    ''' </summary>
    Private Sub txtTeplotaVenkovni_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTeplotaVenkovni.Enter
        If txtTeplotaVenkovni.Text = "" Then txtTeplotaVenkovni.Text = Te_n()
    End Sub

    ''' <summary>
    ''' Mirrors each listed control's tooltip in the status bar while the mouse is over it; the
    ''' MouseLeave handler clears it.
    ''' </summary>
    Private Sub cboOblast_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOblast.MouseEnter, cbExterier.MouseEnter, txtm_n_m.MouseEnter, txtTeplotaVenkovni.MouseEnter, Label5.MouseEnter, txtDelkaOtopObd.MouseEnter, txtPerioda.MouseEnter, txtTextPrum.MouseEnter, txtcRoZemina.MouseEnter, txtPlochaKce.MouseEnter, txtObvodKce.MouseEnter, txtCelkW.MouseEnter, txtLambdaZemina.MouseEnter, Label4.MouseEnter, Label3.MouseEnter, Label2.MouseEnter, Label1.MouseEnter
        StatusBarPanel1.Text = ToolTip1.GetToolTip(sender)
    End Sub

    Private Sub cboOblast_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOblast.MouseLeave, cbExterier.MouseLeave, txtm_n_m.MouseLeave, txtTeplotaVenkovni.MouseLeave, Label5.MouseLeave, txtDelkaOtopObd.MouseLeave, txtPerioda.MouseLeave, txtTextPrum.MouseLeave, txtcRoZemina.MouseLeave, txtPlochaKce.MouseLeave, txtObvodKce.MouseLeave, txtCelkW.MouseLeave, txtLambdaZemina.MouseLeave, Label4.MouseLeave, Label3.MouseLeave, Label2.MouseLeave, Label1.MouseLeave
        StatusBarPanel1.Text = ""
    End Sub

    ''' <summary>
    ''' Checks run in order, and the first failure shows its message and returns False. The order
    ''' is: altitude, design temperature, heat-flow direction when its combo is visible,
    ''' environment, soil type for any soil case, then floor area of at least 10 and perimeter of at
    ''' least 1 for soil under the floor.
    ''' </summary>
    Private Function Validate_frm() As Boolean

        Try

            If txtm_n_m.Text = "" Then
                mbox(My.Resources.str_Nezadali_jste_nadmorskou_vysku)
                Validate_frm = False
                Exit Function
            End If
            ' A blank temperature is first derived from altitude and region, so OK works without
            ' ever visiting the temperature box.
            If txtTeplotaVenkovni.Text = "" Then
                txtTeplotaVenkovni.Text = Te_n()
                If txtTeplotaVenkovni.Text = "" Then
                    mbox(My.Resources.str_Neni_definovana_navrhova_venkovni)
                    Validate_frm = False
                    Exit Function
                End If
            End If

            ' Enforced only when both the group box and cbtypKce are visible, which
            ' cboExterier_SelectedIndexChanged arranges for the ventilated air layer alone.
            If (cbtypKce.SelectedValue Is Nothing Or (cbtypKce.SelectedValue = Blocks3D.enTypKonstrukce.free_3D)) AndAlso Me.gbProstrediNaVenkovniStrane.Visible AndAlso cbtypKce.Visible Then
                mbox(My.Resources.str_Zvolte_smer_toku_tepla_pres_vnejsi)
                Validate_frm = False
                Exit Function
            End If
            If cbExterier.SelectedItem Is Nothing AndAlso gbProstrediNaVenkovniStrane.Visible Then
                mbox(My.Resources.str_Je_treba_specifikovat_prostredi_na)
                Validate_frm = False
                Exit Function
            End If

            ' SelectedValue here is the enVenkovniKlima member bound in the constructor.
            Select Case cbExterier.SelectedValue
                Case frmKlimaVenkovni.enVenkovniKlima.ZeminaPodPodlahou, frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle1m, frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle1_2m, frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle2_3m
                    If cbTypZemina.SelectedIndex = -1 Then
                        mboxEx(My.Resources.str_Nejprve_vyberte_typ_zeminy)
                        cbTypZemina.Select()
                        Validate_frm = False
                        Exit Function
                    End If
            End Select

            'pokud je zeminu pod podlahou
            If cbExterier.Text = My.Resources.str_Zemina_pod_podlahou_urovni_terenu Then
                Try
                    ' CDbl throws on empty or non-numeric text, and the catch below turns that
                    ' into the same message as an area below 10.
                    If CDbl(txtPlochaKce.Text) < 10 Then
                        mbox(My.Resources.str_Nezadali_jste_plochu_podlahy_nebo_je)
                        Validate_frm = False
                        Exit Function
                    End If
                Catch ex As Exception
                    mbox(My.Resources.str_Nezadali_jste_plochu_podlahy_nebo_je)
                    Validate_frm = False
                    Exit Function

                End Try
                Try
                    ' The perimeter must be at least 1; blank or non-numeric text gets the same
                    ' message through the catch.
                    If CDbl(txtObvodKce.Text) < 1 Then
                        mbox(My.Resources.str_Nezadali_jste_obvod_podlahy_nebo_je)
                        Validate_frm = False
                        Exit Function
                    End If
                Catch ex As Exception
                    mbox(My.Resources.str_Nezadali_jste_obvod_podlahy_nebo_je)
                    Validate_frm = False
                    Exit Function

                End Try
            End If

        Catch ex As Exception
            mboxEx(My.Resources.str_Nektery_udaj_neni_vyplnen_ve_spravnem)
        End Try

        Return True


    End Function

    ''' <summary>
    ''' Pressing Enter on the form or on any listed input acts like clicking OK, validation
    ''' included.
    ''' </summary>
    Private Sub frmKlimaVenkovni_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown, cbOblast.KeyDown, cbExterier.KeyDown, txtm_n_m.KeyDown, txtTeplotaVenkovni.KeyDown, txtPerioda.KeyDown, txtcRoZemina.KeyDown, txtPlochaKce.KeyDown, txtObvodKce.KeyDown, txtLambdaZemina.KeyDown, txtCelkW.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnOK_Click(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Shows the region map from the country folder. If no country is chosen or the image is
    ''' missing, loading fails and the user is asked to pick a country.
    ''' </summary>
    Private Sub btnMapa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMapa.Click
        Try
            Dim frmOblast As New frmMapa
            frmOblast.pbMapa.Image = Image.FromFile(langDir + "\MapaOblasti.png")
            frmOblast.pbMapa.Visible = True

            frmOblast.ShowDialog()
        Catch ex As Exception
            mboxEx(My.Resources.str_Nejprve_vyberte_stat)
        End Try
    End Sub


    ''' <summary>
    ''' Recomputes the design temperature on every altitude edit and overwrites any typed value.
    ''' Te_n returns empty while altitude or region is blank.
    ''' </summary>
    Private Sub txtm_n_m_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtm_n_m.TextChanged
        txtTeplotaVenkovni.Text = Te_n()
    End Sub

    ''' <summary>
    ''' A new region likewise replaces the temperature with the value from Te_n.
    ''' </summary>
    Private Sub cboOblast_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOblast.SelectedIndexChanged
        txtTeplotaVenkovni.Text = Te_n()
    End Sub

    ''' <summary>
    ''' Hides every optional control first, then shows the set for the chosen environment. Soil
    ''' under the floor shows all soil and floor geometry fields, walls against soil show only the
    ''' soil fields, and the ventilated layer shows the heat-flow direction; other choices show none
    ''' of them.
    ''' </summary>
    Private Sub cboExterier_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbExterier.SelectedIndexChanged
        txtLambdaZemina.Visible = False
        lblSoucTepVod.Visible = False
        txtcRoZemina.Visible = False
        lblcRoZemina.Visible = False
        lblTypZemina.Visible = False
        cbTypZemina.Visible = False
        txtObvodKce.Visible = False
        txtPlochaKce.Visible = False
        lblObvodKce.Visible = False
        lblPlochaKce.Visible = False
        lblCelkW.Visible = False
        txtCelkW.Visible = False
        cbtypKce.Visible = False
        lblTypKce.Visible = False
        Select Case cbExterier.SelectedValue

            Case enVenkovniKlima.ZeminaPodPodlahou
                txtLambdaZemina.Visible = True
                lblSoucTepVod.Visible = True
                txtcRoZemina.Visible = True
                lblcRoZemina.Visible = True
                lblTypZemina.Visible = True
                cbTypZemina.Visible = True
                txtObvodKce.Visible = True
                txtPlochaKce.Visible = True
                lblObvodKce.Visible = True
                lblPlochaKce.Visible = True
                lblCelkW.Visible = True
                txtCelkW.Visible = True

            Case enVenkovniKlima.ZeminaUSvisle1m, enVenkovniKlima.ZeminaUSvisle1_2m, enVenkovniKlima.ZeminaUSvisle2_3m '(steny)
                txtLambdaZemina.Visible = True
                lblSoucTepVod.Visible = True
                txtcRoZemina.Visible = True
                lblcRoZemina.Visible = True
                lblTypZemina.Visible = True
                cbTypZemina.Visible = True
                txtObvodKce.Visible = False
                txtPlochaKce.Visible = False
                lblObvodKce.Visible = False
                lblPlochaKce.Visible = False
                lblCelkW.Visible = False
                txtCelkW.Visible = False

            Case enVenkovniKlima.VetranaVzduchVrstva '(tj.Re1 je traktována jako povrch konstrukce vůči exteriéru)
                cbtypKce.Visible = True
                lblTypKce.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' Fills default soil properties for the chosen soil type, matching by resource text, so these
    ''' cases must match the constructor's items. The numbers reach Text through implicit conversion
    ''' with the current culture's decimal separator, and the CDbl check in txtcRoZemina_TextChanged
    ''' reads them back with the same culture.
    ''' </summary>
    Private Sub cboTypZemina_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTypZemina.SelectedIndexChanged
        Select Case cbTypZemina.Text
            Case My.Resources.str_Hliny_jily
                txtLambdaZemina.Text = 1.5
                txtcRoZemina.Text = 3 * 1000000
            Case My.Resources.str_Pisky_sterky
                txtLambdaZemina.Text = 2
                txtcRoZemina.Text = 2 * 1000000
            Case My.Resources.str_Kompaktni_skala 'kompaktní skála
                txtLambdaZemina.Text = 3.5
                txtcRoZemina.Text = 2 * 1000000
        End Select
    End Sub

    ''' <summary>
    ''' Shared numeric check for the listed text boxes, reading the sender's Text late-bound. Any
    ''' non-empty text that CDbl cannot parse shows an error on every change, but the text is left
    ''' as typed.
    ''' </summary>
    Private Sub txtcRoZemina_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcRoZemina.TextChanged, txtPlochaKce.TextChanged, txtObvodKce.TextChanged, txtLambdaZemina.TextChanged, txtPerioda.TextChanged, txtCelkW.TextChanged, txtm_n_m.TextChanged, txtTeplotaVenkovni.TextChanged, txtDelkaOtopObd.TextChanged, txtTextPrum.TextChanged

        If sender.text <> "" Then
            Try
                Dim dummy = CDbl(sender.text)
            Catch ex As Exception
                mboxErr(My.Resources.str_Nektery_udaj_neni_vyplnen_ve_spravnem)
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Runs when the locality list closes empty, which means no country has loaded yet, and moves
    ''' focus to the country combo.
    ''' </summary>
    Private Sub cboLokalita_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLokalita.DropDownClosed
        If (cbLokalita.Items.Count = 0) Then
            mboxEx(My.Resources.str_Pro_nabidku_lokalit_je_treba_nejprve)
            cbStat.Select()
        End If
    End Sub

    ''' <summary>
    ''' Handles SelectionChangeCommitted, so it runs only on user choices, not when fillCollLokality
    ''' sets SelectedIndex in code. It copies the matching locality's data into the fields.
    ''' </summary>
    Private Sub cboLokalita_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLokalita.SelectionChangeCommitted
        Dim record(10) As String
        For Each record In CollLokality
            If CStr(cbLokalita.SelectedItem) = record(0) Then
                ' Region and altitude are set before the temperature because each triggers Te_n
                ' through its change handler. Setting the temperature last keeps the locality's
                ' own value.
                cbOblast.SelectedItem = record(10)
                txtm_n_m.Text = record(1)
                txtTeplotaVenkovni.Text = record(2)
                If cbTem.SelectedIndex <> -1 Then
                    ' cbTem index k selects columns 4 + 2k and 5 + 2k, so k = 1 gives columns 6
                    ' and 7. Both fields stay unchanged when no cbTem entry is selected.
                    txtTextPrum.Text = record(4 + (2 * cbTem.SelectedIndex))
                    txtDelkaOtopObd.Text = record(5 + (2 * cbTem.SelectedIndex))
                End If
            End If
        Next

    End Sub

    Private Sub fillCollLokality()
        ' A loader thread hands the work to the UI thread, which owns cbLokalita, cbOblast and
        ' cbTem: loaders started by quick changes of country then run one after another, and none
        ' meets the user's typing. Each fills both lists afresh from the current country.
        If Me.InvokeRequired Then Me.Invoke(New MethodInvoker(AddressOf fillCollLokality)) : Exit Sub
        ' This setting is shared: it turns off cross-thread checks for all controls in the
        ' process, not only on this form.
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False
        cbLokalita.Text = My.Resources.str_Cekejte


        ' As side effects, Klima also clears and refills CollOblasti and cbTem, so the region list
        ' below belongs to the same country.
        CollLokality = Klima()
        Dim record As String()
        Try
            cbLokalita.Items.Clear()
            For Each record In CollLokality
                If record(0) <> "" Then cbLokalita.Items.Add(record(0))

            Next

            cbOblast.Items.Clear()
            For Each record In CollOblasti
                If record(0) <> "" Then cbOblast.Items.Add(record(0))

            Next
        Catch ex As Exception
            gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
        End Try

        ' Selecting in code does not raise SelectionChangeCommitted, so fields are not copied
        ' until the user picks a locality. The second cbTem entry becomes the default column.
        If cbLokalita.Items.Count > 0 Then cbLokalita.SelectedIndex = 0
        If cbTem.Items.Count > 1 Then cbTem.SelectedIndex = 1

    End Sub

    ''' <summary>
    ''' Reads the country's two semicolon-separated CSV files in Windows-1250 encoding. The regions
    ''' file skips four header lines and adds up to six rows to CollOblasti. The localities file
    ''' skips three lines, takes cbTem entries from the fourth, skips two more, and returns up to
    ''' 101 rows passed through CarkaToDot.
    ''' </summary>
    Function Klima() As Collection
        Try

            Dim record(100) As String

            Try
                Dim objReader As New StreamReader(langDir + My.Resources.str_ClimaWizzardOblasti_csv, System.Text.Encoding.GetEncoding(1250))
                Dim I As Integer
                Dim J As Integer
                Dim helper As String
                Dim CollOblasti1 As New Collection
                CollOblasti.Clear() 'globalni kolekce by tam neměla zůstávat
                For I = 0 To 3
                    objReader.ReadLine()
                Next
                ',Nadmorska;kappa;Průměr.teplota;Sever; 1;Prům den tep;Délka ot období;Jih; 2;Prům den tep;Délka ot období;Východ; 3;Prům den tep;Délka ot období;Západ; 4;Prům den tep;Délka ot období;Střed; 5;Prům den tep;Délka ot období;Sever.východ; 6;Prům den tep;Délka ot období

                For I = 1 To 6
                    Dim helperd() As String
                    helperd = New String(2) {}
                    Try
                        ' At end of file ReadLine returns Nothing and Split throws, which ends the
                        ' loop, so fewer than six region rows are accepted.
                        helper = objReader.ReadLine()
                        helperd = helper.Split(New Char() {";"c})
                        CollOblasti.Add(helperd)
                    Catch ex As Exception
                        Exit For
                    End Try
                Next

                objReader.Close()

                ' Cleared and refilled here; fillCollLokality then chooses its default entry.
                cbTem.Items.Clear()

                Dim objReaderLok As New StreamReader(langDir + My.Resources.str_ClimaWizzardLokality_csv, System.Text.Encoding.GetEncoding(1250))
                For I = 0 To 2
                    objReaderLok.ReadLine()
                Next

                helper = objReaderLok.ReadLine
                Dim helped As String() = helper.Split(New Char() {";"c})

                ' J = 4, 6 and 8 give three cbTem entries. Their positions 0, 1 and 2 match the
                ' column pairs read in cboLokalita_SelectedIndexChanged.
                For J = 4 To 8 Step 2
                    cbTem.Items.Add(CarkaToDot(helped(J)))

                Next


                helper = objReaderLok.ReadLine

                helper = objReaderLok.ReadLine
                'Vysce	Oblast B											           Oblast A										   	
                'Nadmořská výška (m n.m)	Klimatologická lokalita	Celkový inteval vysky	benesov	Navrhová teplota te(min)	Průměrná denní teplota(°C)	Délka otopného období (počet dní)	Průměrná denní teplota(°C)	Délka otopného období (počet dní)	Průměrná denní teplota(°C)	Délka otopného období (počet dní)	Průměrná denní teplota(°C)	Délka otopného období (počet dní)	Průměrná denní teplota(°C)	Délka otopného období (počet dní)	Oblast
                For I = 1 To 101 'Vsechny lokality

                    Try
                        Dim helper2(10) As String


                        ' A missing line ends the loop the same way as for regions, so the file
                        ' may hold fewer than 101 localities.
                        helper = objReaderLok.ReadLine

                        helper2 = helper.Split(New Char() {";"c})

                        CollOblasti1.Add(CarkaToDot(helper2))
                    Catch ex As Exception
                        Exit For
                    End Try

                Next

                objReaderLok.Close()
                Return CollOblasti1

            Catch ex As Exception
                gShowError(ex, "KlimaLokalita", My.Settings.Emajl, "", False)
            End Try

        Catch ex As Exception
            gShowError(ex, "Dim KlimaLokalita", My.Settings.Emajl, "", False)
        End Try

        ' Reached only after an error has been reported; fillCollLokality then stores Nothing in
        ' CollLokality.
        Return Nothing
    End Function

    Delegate Sub SetTextCallback(ByVal [text] As String)
    ''' <summary>
    ''' Adds one locality name to cbLokalita, re-invoking itself on the UI thread when called from
    ''' another thread.
    ''' </summary>
    Private Sub SetText(ByVal [text] As String)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.cbLokalita.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf SetText)
            Me.Invoke(d, New Object() {[text]})
        Else
            cbLokalita.Items.Add(text)
        End If
    End Sub

    Private Sub cbStat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbStat.SelectedIndexChanged
        ' Country names double as folder names next to the executable, and all climate data and
        ' the map come from this folder.
        langDir = Application.StartupPath + "\" + cbStat.Text
        cbLokalita.Items.Clear()
        ' Each country change starts a new lowest-priority thread; earlier threads are neither
        ' stopped nor awaited.
        FillCollLokalityThread = New Thread(AddressOf fillCollLokality)
        FillCollLokalityThread.Priority = ThreadPriority.Lowest
        FillCollLokalityThread.Name = "FillCollThread"

        FillCollLokalityThread.Start()

    End Sub

End Class
