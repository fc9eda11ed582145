''' <summary>
''' Bloco C100: one month's purchase notes (energy and transport have their own consults). A
''' double-click opens the note in FrmNotaEntrada to update it.
''' </summary>
Public Class FrmConsultaIPINotasEntradas

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub btImportar_Click(sender As Object, e As EventArgs) Handles btImportar.Click
        PreencherConsulta(Me, txtMesAno, dgvBlocoC100, lblTotal, SqlEntradasCompras("NOT IN (1251,1253,1353,2353)"))
    End Sub

    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        If txtMesAno.Text <> String.Empty AndAlso e.KeyCode = Keys.Enter Then btImportar.PerformClick()
    End Sub

    Private Sub dgvBlocoC100_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBlocoC100.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim c As DataGridViewCellCollection = dgvBlocoC100.Rows(e.RowIndex).Cells
        Dim frm As New FrmNotaEntrada(c(0).Value, c(5).Value, c(4).Value, c(2).Value, c(3).Value, c(1).Value, c(8).Value, c(9).Value, c(6).Value, c(10).Value)
        frm.Show(Me)
    End Sub
End Class
