''' <summary>
''' Bloco C500: one month's energy purchases, the purchase notes with CFOP 1251 or 1253.
''' </summary>
Public Class FrmConsultaIPICompraEnergia

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub btImportar_Click(sender As Object, e As EventArgs) Handles btImportar.Click
        PreencherConsulta(Me, txtMesAno, dgvBlocoC500, lblTotal, SqlEntradasCompras("IN (1251,1253)"))
    End Sub

    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        If txtMesAno.Text <> String.Empty AndAlso e.KeyCode = Keys.Enter Then btImportar.PerformClick()
    End Sub
End Class
