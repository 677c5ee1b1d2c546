''' <summary>
''' Help panel (průvodce) of the 3D window: the mouse modes, the keys of the camera and the tools,
''' in the texts of the Bratemex.OutputWindow resources. OutputWindow owns one as help, places it
''' at the top right of the screen and shows it with btnHelp or F1; MDIParent1.skrytPruvodce hides it.
''' </summary>
Public Class frmHelp

    Public Sub New()
        InitializeComponent()
        Dim radky As String() = {
            My.Resources.OutputWindow.str_Rezim_mysi,
            "  " & My.Resources.OutputWindow.str_Mys_Vyber_objektu_pro_editaci,
            "  " & My.Resources.OutputWindow.str_Mys_informace_zobrazi_co_je_pod_mysi,
            "  " & My.Resources.OutputWindow.str_Mys_otaceni_kamery_kolem_stredu,
            "  " & My.Resources.OutputWindow.str_Mys_pohyb_kamery_pohyb_kamery_rovine,
            "  " & My.Resources.OutputWindow.str_Guma_CTRL_Delete,
            "  " & My.Resources.OutputWindow.str_Docasna_guma_Delete,
            "",
            My.Resources.OutputWindow.str_Pohyb_kamery_nahoru_dol,
            My.Resources.OutputWindow.str_Pohyb_kamery_po_horizontalni_orbite,
            My.Resources.OutputWindow.str_Pohyb_kamery_po_vertikalni_orbite,
            My.Resources.OutputWindow.str_Obnovit_pohled1 & ": " & My.Resources.OutputWindow.str_Vrati_kameru_do_zakladniho_postaveni,
            "",
            My.Resources.OutputWindow.str_Zobrazeni,
            "  " & My.Resources.OutputWindow.str_Dostupne_rezimy_zobrazeni_ze_nalezt,
            "  " & My.Resources.OutputWindow.str_Obdobi & ": " & My.Resources.OutputWindow.str_Zmena_zobrazeneho_obdobi_vlevo & " " & My.Resources.OutputWindow.str_Zmena_zobrazeneho_obdobi_vpravo,
            "",
            My.Resources.OutputWindow.str_Editace,
            "  " & My.Resources.OutputWindow.str_Dostupne_rezimy_editace_lze_nalezt,
            "  " & My.Resources.OutputWindow.str_Na_vybranou_plochu_prilep_novy_blok,
            "  " & My.Resources.OutputWindow.str_Na_vybranou_plochu_prilep_novou,
            "  " & My.Resources.OutputWindow.str_Edituj_vybrany_objekt,
            "  " & My.Resources.OutputWindow.str_Otoc_vybranou_cast_konstrukce,
            "  " & My.Resources.OutputWindow.str_Zpet_Ctrl,
            "  " & My.Resources.OutputWindow.str_Znovu_Ctrl_Shift}
        txtHelp.Text = String.Join(vbCrLf, radky)
    End Sub

    ''' <summary>The panel is kept for the whole life of its window: closing only hides it.</summary>
    Private Sub frmHelp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub

End Class
