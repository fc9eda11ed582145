''' <summary>
''' Bloco C100: the notes the program issued (nota) in one month, by issue date.
''' </summary>
Public Class FrmConsultaIPINotasSaidas

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub btImportar_Click(sender As Object, e As EventArgs) Handles btImportar.Click
        ' The server does the display formatting: the total gets de_DE separators (1234.5 becomes
        ' "1.234,50"), the issue date becomes dd/mm/yyyy, and rows are sorted by note number.
        PreencherConsulta(Me, txtMesAno, dgvBlocoC100, lblTotal,
            "SELECT `id`, FORMAT(`total_nota`, 2, 'de_DE'), `numero`, `serie`, DATE_FORMAT(`data_emissao`, '%d/%m/%Y'), `codigodestinatario`, `destrazaosocial`, `descricao_natureza` " &
            "FROM `nota` WHERE `data_emissao` BETWEEN @p0 AND @p1 ORDER BY `numero`")
    End Sub

    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        ' Enter runs the same import as the button, but only when the month field holds text.
        If txtMesAno.Text <> String.Empty AndAlso e.KeyCode = Keys.Enter Then btImportar.PerformClick()
    End Sub
End Class
