''' <summary>
''' The month's ICMS credit report: the CIAP parcels of the month (ciap.ano_mes_parcela), one row per
''' month the goods came in, into dsFiscal's DataTableResumoICMS, shown through the report viewer.
''' </summary>
Public Class FrmRelatorioICMS

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btImprimir_Click(sender As Object, e As EventArgs) Handles btImprimir.Click
        ' The text is expected as MMYYYY without a separator: Mid 1–2 is the month and Mid 3–6 is
        ' the year. The check asks whether day 01 of that month parses as a date in the current
        ' culture.
        If Not IsDate("01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)) Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            txtMesAno.Focus()
            Exit Sub
        End If

        Dim ds As New dsFiscal
        Dim rs As New ADODB.Recordset
        ' Rows are grouped by the month the goods came in (ano_mes), while the filter is on the
        ' parcel month. Each alias must equal a column name of DataTableResumoICMS, and the
        ' company name and CNPJ are repeated on every row.
        Dim sql As String = "SELECT CONCAT(RIGHT(`c`.`ano_mes`, 2), '/', LEFT(`c`.`ano_mes`, 4)) mes_ano, COUNT(DISTINCT `c`.`numero_nf`) qtde_nf, " &
            "SUM(`c`.`valor_total_icms`) valor_inicial_credito, SUM(`c`.`valor`) valor_total_notas, SUM(IFNULL(`c`.`valor_perdas`, 0)) valor_isentas, " &
            "SUM(`c`.`valor_parcela`) valor_despesas_icms, SUM(IFNULL(`c`.`valor_parcela_paga`, 0)) total_credito, SUM(`c`.`valor_curto_prazo`) valor_curto_prazo, " &
            "SUM(IFNULL(`c`.`valor_total_pago`, 0)) total_cred_curto_prazo, SUM(`c`.`valor_longo_prazo`) valor_longo_prazo, " &
            "SUM(`c`.`valor_curto_prazo` + `c`.`valor_longo_prazo`) valor_total, " &
            "(SELECT `razao_social` FROM `empresa` ORDER BY `id` LIMIT 1) razaoEmp, (SELECT `cnpj_formatado` FROM `empresa` ORDER BY `id` LIMIT 1) cnpjEmp " &
            "FROM `ciap` `c` WHERE `c`.`ano_mes_parcela` = @p0 GROUP BY `c`.`ano_mes` ORDER BY `c`.`ano_mes`"
        ' The parameter is the year followed by the month, giving YYYYMM text.
        If classMySQL.Consultar(sql, rs, True, True, {Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)}) Then
            While Not rs.EOF
                Dim linha As DataRow = ds.DataTableResumoICMS.NewRow()
                ' Values are copied by matching column name. logoEmp is skipped because the query
                ' has no such field, and any other table column without a matching alias would
                ' make Fields raise.
                For Each coluna As DataColumn In ds.DataTableResumoICMS.Columns
                    If coluna.ColumnName <> "logoEmp" Then linha(coluna) = rs.Fields(coluna.ColumnName).Value
                Next
                ds.DataTableResumoICMS.Rows.Add(linha)
                rs.MoveNext()
            End While
            rs.Close()
        End If

        If ds.DataTableResumoICMS.Rows.Count = 0 Then
            MsgBox("Não existe informações para geração do relatório.", MsgBoxStyle.Critical, "Fiscal")
            Exit Sub
        End If

        Dim xRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' The report file is looked up in the rel folder beside the application.
        xRpt.Load(My.Application.Info.DirectoryPath & "\rel\RelResumoICMS.rpt")
        xRpt.SetDataSource(ds.DataTableResumoICMS)
        ' pData is shown as MM/YYYY.
        xRpt.SetParameterValue("pData", Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4))
        Dim frm As New Apoio.UI.frmRelatorio
        frm.cryRpt = xRpt
        frm.Show(Me)
    End Sub
End Class
