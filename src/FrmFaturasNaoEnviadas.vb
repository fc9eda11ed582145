Imports Modulos.classPrincipal

''' <summary>
''' The month's invoices (not cancelled) with no NF3e sent for them: group A invoices are looked up
''' in temp_fatura_nf3e_a, the others in temp_fatura_nf3e_b, as FrmConsultaIPIFaturas does.
''' </summary>
Public Class FrmFaturasNaoEnviadas

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub btImportar_Click(sender As Object, e As EventArgs) Handles btImportar.Click
        ' A row only counts as sent when all four keys match and its enviadonf3e flag is 1, so a
        ' matching row with the flag unset leaves the invoice listed.
        Dim enviada As String = "`b`.`numnf` = `a`.`numnf` AND `b`.`livro` = `a`.`livro` AND `b`.`zona` = `a`.`zona` AND `b`.`conta` = `a`.`conta` AND `b`.`enviadonf3e` = 1"
        ' Each NOT EXISTS is gated by the group test, so only one table can exclude a given
        ' invoice; a NULL group goes to the non-A table, and a NULL flgst is kept as not
        ' cancelled.
        PreencherConsulta(Me, txtMesAno, dgvFaturas, lblTotal,
            "SELECT `a`.`numnf`, FORMAT(`a`.`valortot`, 2, 'de_DE'), `a`.`grupo`, `a`.`livro`, `a`.`zona`, `a`.`conta`, DATE_FORMAT(`a`.`dataem`, '%d/%m/%Y'), `a`.`flgst` " &
            "FROM `" & strBD_Faturamento & "`.`nf` `a` WHERE (`a`.`anomes_fat` = @p2 OR `a`.`mesano_ref` = @p2) AND IFNULL(`a`.`flgst`, '') <> 'C' " &
            "AND NOT EXISTS (SELECT 1 FROM `" & strBD_Faturamento & "`.`temp_fatura_nf3e_a` `b` WHERE `a`.`grupo` = 'A' AND " & enviada & ") " &
            "AND NOT EXISTS (SELECT 1 FROM `" & strBD_Faturamento & "`.`temp_fatura_nf3e_b` `b` WHERE IFNULL(`a`.`grupo`, '') <> 'A' AND " & enviada & ") ORDER BY `a`.`numnf`")
    End Sub

    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        ' Enter with an empty box does nothing, so the query never runs without a month.
        If txtMesAno.Text <> String.Empty AndAlso e.KeyCode = Keys.Enter Then btImportar.PerformClick()
    End Sub
End Class
