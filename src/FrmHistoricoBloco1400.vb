Imports Modulos.classPrincipal

''' <summary>
''' Bloco 1400: the month's billing (invoices not cancelled) totalled by the consumer's town, the
''' value each town gets in the IPM.
''' </summary>
Public Class FrmHistoricoBloco1400

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub btImportar_Click(sender As Object, e As EventArgs) Handles btImportar.Click
        PreencherConsulta(Me, txtMesAno, dgvBloco1400, lblTotal,
            "SELECT `n`.`ibge`, (SELECT `c`.`descricao` FROM `" & strBD_Cep_Selteza & "`.`cidade` `c` WHERE `c`.`ibge` = `n`.`ibge` LIMIT 1), COUNT(*), FORMAT(SUM(`n`.`valortot`), 2, 'de_DE') " &
            "FROM `" & strBD_Faturamento & "`.`nf` `n` WHERE `n`.`anomes_fat` = @p2 AND IFNULL(`n`.`flgst`, '') <> 'C' GROUP BY `n`.`ibge` ORDER BY `n`.`ibge`")
    End Sub

    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        If txtMesAno.Text <> String.Empty AndAlso e.KeyCode = Keys.Enter Then btImportar.PerformClick()
    End Sub
End Class
