Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ignores sender and e; all listing and chart work happens in VypisPoliDrawCharts.
    ''' </summary>
    Private Sub btnVypisPoli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVypisPoli.Click
        VypisPoliDrawCharts()
    End Sub
End Class
