' Dialog that collects indoor climate inputs (humidity class, construction type, heating method,
' indoor design temperature and humidity, heat flow direction) and closes with OK only after
' validation passes. The constructor fills the combo boxes with resource texts paired with numeric
' values. The OK button and the Enter key both go through Validate_frm. The air temperature box is
' filled by TiVzduch, which adds an offset picked by heating method to the design temperature.
' TiVzduch runs when the box is entered, or during validation if the box is still empty.
Imports System.ComponentModel
Public Class frmKlimaVnitrni
    ''' <summary>
    ''' Pairs an integer code with a text; ToString gives "code - text", e.g. code 3 and text "X"
    ''' become "3 - X".
    ''' </summary>
    Public Class clsVlhTrida
        Private myShortName As Integer
        Private myLongName As String
        Public Sub New(ByVal strlongName As String, ByVal strShortName As Integer)
            myShortName = strShortName
            myLongName = strlongName
        End Sub


        Public ReadOnly Property ShortName() As Integer
            Get
                Return myShortName
            End Get

        End Property

        Public ReadOnly Property LongName() As String
            Get
                Return myLongName
            End Get

        End Property
        Public Overrides Function ToString() As String
            Return ShortName & " - " & LongName
        End Function
    End Class

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'Naplňování COmboBoxů

        Dim allCatgIS As New System.Collections.ArrayList
        ' Each resource text is paired with its code 1 to 5, so SelectedValue returns that number.
        allCatgIS.Add(New MyControls.ComboBox.comboTextValuePairs(My.Resources.str_typBudovy1, 1))
        allCatgIS.Add(New MyControls.ComboBox.comboTextValuePairs(My.Resources.str_typBudovy2, 2))
        allCatgIS.Add(New MyControls.ComboBox.comboTextValuePairs(My.Resources.str_typBudovy3, 3))
        allCatgIS.Add(New MyControls.ComboBox.comboTextValuePairs(My.Resources.str_typBudovy4, 4))
        allCatgIS.Add(New MyControls.ComboBox.comboTextValuePairs(My.Resources.str_typBudovy5, 5))

        ' The DisplayMember Property specifies the field 
        '    to look in for text to display in the ComboBox

        ' The ValueMember Property specifies the field 
        '    to look in for the underlying value 
        '    associated with each text string displayed

        cboVlhkostniTrida.DataSource = allCatgIS
        cboVlhkostniTrida.DisplayMember = "TextToDisplay"
        cboVlhkostniTrida.ValueMember = "Value"
        ' DataSource is assigned first because SelectedIndex needs the items to exist. Index 2
        ' preselects the third entry, whose value is 3.
        cboVlhkostniTrida.SelectedIndex = 2

        Dim alTypKce As New System.Collections.ArrayList
        ' Values are enTypKonstrukce members, so SelectedValue can be compared directly with the
        ' enum in validation.
        alTypKce.Add(New MyControls.ComboBox.comboTextValuePairs(My.Resources.str_vodorovne, Blocks3D.enTypKonstrukce.wall))
        alTypKce.Add(New MyControls.ComboBox.comboTextValuePairs(My.Resources.str_kolmo_vzh_ru, Blocks3D.enTypKonstrukce.roof))
        alTypKce.Add(New MyControls.ComboBox.comboTextValuePairs(My.Resources.str_sikmo_vzh_ru, Blocks3D.enTypKonstrukce.tilted_roof))
        alTypKce.Add(New MyControls.ComboBox.comboTextValuePairs(My.Resources.str_shora_dol, Blocks3D.enTypKonstrukce.floor))
        cbtypKce.DataSource = alTypKce
        cbtypKce.DisplayMember = "TextToDisplay"
        cbtypKce.ValueMember = "Value"
        ' Index -1 leaves nothing selected, so the prompt text set next is shown and validation
        ' forces a choice.
        cbtypKce.SelectedIndex = -1
        cbtypKce.Text = My.Resources.str_Vyberte_smer_toku_tepla

        ' Both combo boxes start on their first entry, so they are never empty at first display.
        cbStavebniKOnstrukce.SelectedIndex = 0
        cboZpusobVytapeni.SelectedIndex = 0
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Validate_frm() Then
            ' On a modal form, setting DialogResult closes it, so the dialog closes only when
            ' validation succeeds.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub cboVlhkostniTrida_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.MouseEnter, cbStavebniKOnstrukce.MouseEnter, cboZpusobVytapeni.MouseEnter, txtTiVzduch.MouseEnter, txtVlhkostVnitrni.MouseEnter, txtTeplotaVnitrni.MouseEnter, cboVlhkostniTrida.MouseEnter

    End Sub

    ''' <summary>
    ''' Checks run in order, and the first failure shows its message and returns False. Any
    ''' exception is reported as a wrong-format message.
    ''' </summary>
    Private Function Validate_frm() As Boolean
        Try
            If txtVlhkostVnitrni.Text = "" Then
                mbox(My.Resources.str_Neni_definovana_navrhova_vnitrni)

                Return False
            End If
            If cboVlhkostniTrida.SelectedValue Is Nothing Then
                mbox(My.Resources.str_Neni_zadana_vlhkostni_trida)
                Return False
            End If
            If cbStavebniKOnstrukce.SelectedItem Is Nothing Then
                mbox(My.Resources.str_Neni_zadan_typ_stavebni_konstrukce)

                Return False
            End If


            ' A value the user typed into the air temperature box is kept; a derived value is
            ' computed only when the box is empty.
            If txtTiVzduch.Text = "" Then
                If txtTeplotaVnitrni.Text = "" Then
                    mbox(My.Resources.str_Nezadali_jste_navrhovou_vnitrni)

                    Return False
                End If
                If cboZpusobVytapeni.SelectedItem Is Nothing Then
                    mbox(My.Resources.str_Neni_udan_zp_sob_vytapeni_budovy)

                    Return False
                End If

                ' TiVzduch returns an empty string on failure, which the next check catches.
                txtTiVzduch.Text = TiVzduch()

                If txtTiVzduch.Text = "" Then
                    mbox(My.Resources.str_Neni_definovana_navrhova_teplota)
                    Return False
                End If
            End If

            ' Rejects both no selection and free_3D, which is not among the listed choices.
            If cbtypKce.SelectedValue Is Nothing Or _
                cbtypKce.SelectedValue = Blocks3D.enTypKonstrukce.free_3D Then
                mbox(My.Resources.str_Zvolte_smer_toku_tepla_pres_vnitrni)
                Return False
            End If


            ' The implicit String-to-Double conversions serve as numeric checks: non-numeric
            ' humidity or air temperature throws and lands in the Catch.
            Dim vlh As Double = txtVlhkostVnitrni.Text
            vlh = txtTiVzduch.Text
        Catch ex As Exception
            mboxEx(My.Resources.str_Nektery_udaj_neni_vyplnen_ve_spravnem)
            Return False
        End Try

        Return True
    End Function

    Private Sub frmKlimaVnitrni_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' Closing by other means leaves a result other than OK, which is forced to Cancel, so the
        ' caller sees only OK or Cancel.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Enter in any of these controls goes through the same validated OK path.
    ''' </summary>
    Private Sub frmKlimaVnitrni_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown, cboVlhkostniTrida.KeyDown, txtVlhkostVnitrni.KeyDown, txtTeplotaVnitrni.KeyDown, cbStavebniKOnstrukce.KeyDown, cboZpusobVytapeni.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnOK_Click(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub txtTiVzduch_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtTiVzduch.Enter
        ' Entering the box overwrites any typed value with a freshly computed one.
        txtTiVzduch.Text = TiVzduch()
    End Sub

    ''' <summary>
    ''' Matches the heating method text against resource strings. The + converts the temperature
    ''' text to a number before adding, e.g. "20" with radiators gives 20.6, returned as text.
    ''' Non-numeric temperature text throws and yields "".
    ''' </summary>
    Private Function TiVzduch() As String
        Try

            Select Case cboZpusobVytapeni.Text
                Case My.Resources.str_Radiatory
                    Return txtTeplotaVnitrni.Text + 0.6
                Case My.Resources.str_Salavy_nizkoteplotni_zdroj
                    Return txtTeplotaVnitrni.Text + 0.3
                Case My.Resources.str_Konvektory
                    Return txtTeplotaVnitrni.Text + 0.9
                Case My.Resources.str_Nizkoenergeticke_budovy
                    Return txtTeplotaVnitrni.Text + 0
                Case Else
                    ' An unrecognized heating method shows a message and returns "", as the
                    ' exception path does.
                    mbox(My.Resources.str_Neni_uveden_zp_sob_vytapeni_budovy)
                    Return ""
            End Select

        Catch ex As Exception
            mboxEx(My.Resources.str_Nektery_udaj_neni_vyplnen_ve_spravnem)
            Return ""
        End Try
    End Function
End Class
