' Edits several database tables through grids on a form whose instance is kept alive between uses.
' Load fills the typed datasets through table adapters and replaces DBNull cells with 0 in three
' grids. Uloz commits pending edits, writes every change through the adapter manager, and then
' refills the tables. Closing the form saves first and then hides it instead of closing, unless
' the MDI parent is itself closing.
Imports Bratemex.Services

Public Class frmDatabaze
    Private Oranzova As Color = Color.FromArgb(237, 128, 0)
    Private Zelena As Color = Color.FromArgb(60, 138, 46)
    Private Modra As Color = Color.FromArgb(0, 166, 235)
    Private Seda As Color = Color.FromArgb(134, 145, 151)

    Private Sub frmDatabaze_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Uloz()
        ' A real close happens only when the MDI parent closes. In every other case the close is
        ' cancelled, the form is hidden, and the parent's ShowPictures is given this form.
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            e.Cancel = True
            Me.Visible = False
            MDIParent1.ShowPictures(Me)
        Else

        End If
    End Sub


    Public Function Uloz()
        Try
            ' Validate and the EndEdit calls push in-progress cell edits into the dataset. Without
            ' them, the last edited value would be missing when UpdateAll runs.
            Me.Validate()
            Me.NateryIzolaceBindingSource.EndEdit()
            MateriálBindingSource.EndEdit()
            HmozdinkyBindingSource.EndEdit()
            PovrchyBindingSource.EndEdit()
            ' After the save, the four tables are refilled so the grids show what the database now
            ' holds.
            Me.KITechTableAdapterManager.UpdateAll(Me.RealDataSet)
            Me.HmozdinkyTableAdapter.Fill(Me.RealDataSet.Hmoždinky)
            Me.MateriálTableAdapter.Fill(Me.RealDataSet.Materiál)
            Me.NátěryTableAdapter1.Fill(Me.RealDataSet.Nátěry)
            Me.PovrchyTableAdapter1.Fill(Me.RealDataSet.Povrchy)
            Return My.Resources.Resources.str_Zmeny_byly_ulozeny_do_databaze
        Catch ex As System.Exception
            ' A failure is logged and reported, and a failure message is returned. Either way the
            ' caller gets a resource string and no exception.
            Services.gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
            Return My.Resources.Resources.str_Ulozeni_zmen_se_nezdarilo
        End Try
    End Function

    Private Sub frmDatabaze_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FólieLDSTableAdapter.Fill(Me.ObvivelInsulationDataSet1.Fólie)
        Me.ObvivelInsulationIzolaceTableAdapter.Fill(Me.ObvivelInsulationDataSet.Izolace)
        Me.HmozdinkyTableAdapter.Fill(Me.RealDataSet.Hmoždinky)
        ' Only the Materiál fill is guarded, so an exception from any other fill escapes Load.
        Try
            Me.MateriálTableAdapter.Fill(Me.RealDataSet.Materiál)
        Catch ex As System.Exception
            Services.gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
        End Try

        Me.NátěryTableAdapter1.Fill(Me.RealDataSet.Nátěry)
        Me.PovrchyTableAdapter1.Fill(Me.RealDataSet.Povrchy)
        ' An empty database value displays as 0 in the three grids below.
        For Each x In dgwObvivelInsulationIzolace.Rows
            For Each y In x.cells
                If DBNull.Value.Equals(y.Value) Then y.Value = 0
            Next
        Next
        For Each x In dgwHmozdinky.Rows
            For Each y In x.cells
                If DBNull.Value.Equals(y.Value) Then y.Value = 0
            Next
        Next
        For Each x In dgwOstMaterialy.Rows
            For Each y In x.cells
                If DBNull.Value.Equals(y.Value) Then y.Value = 0
            Next
        Next

    End Sub

    Private Sub btnUlozitDatabazi_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Uloz()
    End Sub

    Private Sub dgwObvivelInsulationIzolace_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgwObvivelInsulationIzolace.CellContentClick
        ' Clicking any column other than colwebIzolace shows a message. That column's value is
        ' passed to Process.Start, and any failure to open it is ignored.
        If sender.columns(e.ColumnIndex).name <> "colwebIzolace" Then
            mboxEx(My.Resources.Resources.str_Aktualni_databazi_obdrzite_od)
            Return
        End If
        Try
            Process.Start(Me.dgwObvivelInsulationIzolace.CurrentCell.Value)
        Catch ex As System.Exception
            Return
        End Try
    End Sub

    Private Sub dgwIzolaceMy_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        mboxEx(My.Resources.Resources.str_Litujeme_udaje_databazi_izolaci)
    End Sub

    Private Sub dgwOstMaterialy_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgwOstMaterialy.CellContentClick

    End Sub
End Class
