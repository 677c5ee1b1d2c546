''' <summary>
''' Dialog for choosing which calculations to run; it closes with DialogResult.OK only when at least
''' one option is ticked. Ticking the 13788 option also ticks and locks the design-conditions
''' option, and focus returns to OK after each option click.
''' </summary>
Public Class frmParametryVypoctu

    Private Sub frmParametryVypoctu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnOK.Select()
    End Sub
    Public Sub New(Text As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = Text & My.Resources.str_parametry_vypoctu

        'vypocet podle navrhove normy
        If Threading.Thread.CurrentThread.CurrentUICulture.Name <> "cs-CZ" Then
            ' Outside the cs-CZ UI culture this option is unticked and hidden, so it cannot be
            ' what satisfies Validate_Input.
            cbVypocetDle730540.Checked = False
            cbVypocetDle730540.Visible = False
        End If

    End Sub


    Private Function Validate_Input() As Boolean

        If cbVypocetU.Checked = True OrElse
            cbVypocetVNavrhovych.Checked = True OrElse
            cbVypocetDle13788.Checked = True OrElse
            cbVypocetDle730540.Checked = True Then
            Return True
        Else
            ' With nothing ticked, the message is shown and the dialog stays open.
            Services.mboxEx(My.Resources.str_Opravdu_nechcete_nic_vypocitat)
            Return False
        End If

    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        If Not Validate_Input() Then Exit Sub

        ' Setting DialogResult before Close lets the caller of ShowDialog receive OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub cbVypocetDle13788_CheckedChanged(sender As Object, e As EventArgs) Handles cbVypocetDle13788.CheckedChanged
        If cbVypocetDle13788.Checked Then
            cbVypocetVNavrhovych.Checked = True
            cbVypocetVNavrhovych.Enabled = False
        Else
            ' Unticking 13788 only re-enables the design-conditions option and leaves it ticked.
            cbVypocetVNavrhovych.Enabled = True
        End If
        btnOK.Select()
    End Sub

    Private Sub cbVypocetU_Click(sender As Object, e As EventArgs) Handles cbVypocetU.Click,
                                                                            cbVypocetVNavrhovych.Click,
                                                                            cbVypocetDle730540.Click
        btnOK.Select()
    End Sub
End Class
