''' <summary>
''' Map of the climate regions; frmKlimaVenkovni puts the picture into pbMapa.
''' </summary>
Public Class frmMapa

    ''' <summary>The window fits the map's size, at most the screen's working area.</summary>
    Private Sub frmMapa_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If pbMapa.Image Is Nothing Then Exit Sub
        Dim plocha As Rectangle = Screen.FromControl(Me).WorkingArea
        Dim okraj As Size = Me.Size - Me.ClientSize
        Me.ClientSize = New Size(Math.Min(pbMapa.Image.Width, plocha.Width - okraj.Width), Math.Min(pbMapa.Image.Height, plocha.Height - okraj.Height))
        Me.CenterToScreen()
    End Sub

End Class
