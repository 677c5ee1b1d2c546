''' <summary>
''' A window with a message (lblMessage) and optionally a picture. Shown modally, OK closes it; a
''' modeless one is only hidden by OK or the close box, so it can be shown again (frmInput.frmMessage1).
''' </summary>
Public Class frmMessage

    Public Sub New(ByVal titulek As String, ByVal zprava As String, ByVal obrazek As Image)
        InitializeComponent()
        Me.Text = titulek
        lblMessage.Text = zprava
        pbObrazek.Image = obrazek
        pbObrazek.Visible = obrazek IsNot Nothing
    End Sub

    Private Sub btnMessageOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMessageOK.Click
        If Me.Modal Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.Hide()
        End If
    End Sub

    Private Sub frmMessage_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing AndAlso Not Me.Modal Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
