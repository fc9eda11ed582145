' Builds a monthly PIS/COFINS contributions report for a month entered as MMYYYY. The Gerar button
' checks the field, and then a configuration flag chooses the cooperative path. That path fills
' four monthly summary tables in MySQL from invoices, financial data, purchases and retentions,
' then loads a Crystal Reports file whose subreports read those tables back. Each summary step
' deletes the month's rows before inserting, so generating the same month again replaces its data
' instead of doubling it. resumoSaidas must run before montarResumos, because the first debit row
' sums the per-CFOP table that resumoSaidas writes.
Partial Public Class FrmRelatorioContribuicoes

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        ' The result starts as valid, and mensagem is only written when a check fails, so on
        ' success the caller's initial value is left as it was.
        VerificarCampos = True

        If txtMesAno.Text = String.Empty Then
            VerificarCampos = False
            mensagem = "Mês/Ano competência é obrigatório, favor verificar." & vbNewLine
        Else
            ' The field is read as MMYYYY, so "032024" gives month "03", year "2024" and the test
            ' string "01/03/2024". A shorter entry yields short or empty pieces, and IsDate, which
            ' follows the current culture's date format, decides.
            Dim Ano As String = Mid(txtMesAno.Text, 3, 4)
            Dim Mes As String = Mid(txtMesAno.Text, 1, 2)
            Dim DataFinal As String = "01/" & Mes & "/" & Ano
            If Not IsDate(DataFinal) Then
                mensagem = "Mês/Ano competência está inválida, favor verificar." & vbNewLine
                VerificarCampos = False
            End If
        End If
    End Function

    Private Sub txtMesAno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMesAno.KeyDown
        ' Pressing Enter in the month field runs the same validation and generation as clicking
        ' Gerar.
        If e.KeyCode = Keys.Enter Then
            btGerar.PerformClick()
        End If
    End Sub

    Private Sub btGerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGerar.Click
        Dim msg As String = String.Empty
        ' Only the exact value "S" selects the cooperative report. Any other value, including the
        ' "" default, goes to imprimirContribuicoes.
        Dim Carioca As String = getConfig("empresa.fiscal.rio", "")

        If Not VerificarCampos(msg) Then
            MsgBox(msg, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If


        If Carioca = "S" Then
            imprimirContribuicoesCooperativa()
        Else
            imprimirContribuicoes()
        End If


    End Sub

    ''' <summary>The month's invoices (@p1 to @p2, by issue date, cancelled ones left out) with their PIS/COFINS base.</summary>
    Private Shared Function sqlSaidas() As String
        ' The @p1 and @p2 placeholders are positional, so a caller must put the start and end
        ' dates at indexes 1 and 2 of its parameter array. A zero base from BUSCAVALORITEM is what
        ' separates taxed invoices (resumoSaidas) from those kept by salvarIsentas.
        Return "SELECT `numnf`, `cfop`, `codclas`, `valortot`, `" & classPrincipal.strBD_Faturamento & "`.`BUSCAVALORITEM`(`itensserv`, '0302020033') `base` " &
               "FROM `" & classPrincipal.strBD_Faturamento & "`.`nf` WHERE `dataem` BETWEEN @p1 AND @p2 AND IFNULL(`flgst`, '') <> 'C'"
    End Function

    ''' <summary>Totals the month's taxed invoices per CFOP (total_contribuicoes_saida_cfop) and per class
    ''' (total_contribuicoes_saida_classe), with PIS and COFINS at the month's rates (in percent).</summary>
    Friend Shared Sub resumoSaidas(ByVal anoMes As String, ByVal dataInicial As String, ByVal dataFinal As String, ByVal aliquotaPis As Double, ByVal aliquotaCofins As Double)
        Dim valores As Object() = {anoMes, dataInicial, dataFinal, aliquotaPis, aliquotaCofins}
        ' Each entry is "table suffix:grouping column". The same delete and insert therefore run
        ' once for total_contribuicoes_saida_cfop grouped by cfop, and once for
        ' total_contribuicoes_saida_classe grouped by codclas.
        For Each agrupamento In {"cfop:cfop", "classe:codclas"}
            Dim campos = agrupamento.Split(":"c)
            classMySQL.Executar("DELETE FROM `total_contribuicoes_saida_" & campos(0) & "` WHERE `ano_mes` = @p0", True, True, 0, valores)
            ' Taxes are rounded per group: a CFOP with base 1000.00 at 1.65 gives ROUND(1000 *
            ' 1.65 / 100, 2) = 16.50, so the sum over groups can differ by cents from taxing the
            ' total. Base 0 is left out here and kept by salvarIsentas; a NULL base passes neither
            ' filter.
            classMySQL.Executar("INSERT INTO `total_contribuicoes_saida_" & campos(0) & "` (`ano_mes`, `" & campos(0) & "`, `base_pis_cofins`, `vlr_pis`, `vlr_cofins`) " &
                                "SELECT @p0, `" & campos(1) & "`, SUM(`base`), ROUND(SUM(`base`) * @p3 / 100, 2), ROUND(SUM(`base`) * @p4 / 100, 2) " &
                                "FROM (" & sqlSaidas() & ") `s` WHERE `base` <> 0 GROUP BY `" & campos(1) & "`", True, True, 0, valores)
        Next
    End Sub

    ''' <summary>Keeps the month's invoices with no PIS/COFINS base in resumo_sped_contribuicao_isentas.</summary>
    Friend Shared Sub salvarIsentas(ByVal anoMes As String, ByVal dataInicial As String, ByVal dataFinal As String)
        Dim valores As Object() = {anoMes, dataInicial, dataFinal}
        classMySQL.Executar("DELETE FROM `resumo_sped_contribuicao_isentas` WHERE `ano_mes` = @p0", True, True, 0, valores)
        classMySQL.Executar("INSERT INTO `resumo_sped_contribuicao_isentas` (`ano_mes`, `fatura`, `cfop`, `classe`, `valor`) " &
                            "SELECT @p0, `numnf`, `cfop`, `codclas`, `valortot` FROM (" & sqlSaidas() & ") `s` WHERE `base` = 0", True, True, 0, valores)
    End Sub

    ''' <summary>The month's debits, credits and retentions in resumo_sped_contribuicao, with the EFD code of each row
    ''' (codigo: the contribution code of M210 for a debit, the credit base nature of M105 for a credit): the taxed
    ''' invoices (resumoSaidas), the Bloco F100 revenues, the financial income at the differentiated rates and the
    ''' other financial data at the basic ones, the purchases, the fixed assets and the retentions.</summary>
    Friend Shared Sub montarResumos(ByVal anoMes As String, ByVal dataInicial As String, ByVal dataFinal As String, ByVal aliquotaPis As Double,
                                    ByVal aliquotaCofins As Double, ByVal aliquotaPisDif As Double, ByVal aliquotaCofinsDif As Double)
        ' Here @p1 to @p4 hold the rates, not dates, so the dates reach sqlBlocoF100 and
        ' sqlEntradas as arguments rather than as placeholders. The taxed exits are not
        ' recomputed; they come from total_contribuicoes_saida_cfop.
        Dim valores As Object() = {anoMes, aliquotaPis, aliquotaCofins, aliquotaPisDif, aliquotaCofinsDif}
        ' This is the shared tail for branches taxed at the basic rates. It sums an inner column
        ' named base, applies @p1 and @p2 to that sum, and opens the FROM subquery that each
        ' branch then completes.
        Dim calculo As String = "SUM(`base`), @p1, ROUND(SUM(`base`) * @p1 / 100, 2), @p2, ROUND(SUM(`base`) * @p2 / 100, 2) FROM ("
        ' An aggregate branch without GROUP BY returns one row even when nothing matches, and its
        ' HAVING drops that row when the sum is zero or NULL, so only nonzero lines are stored.
        ' The retention branch has no aggregate, so it inserts one row per retencao_pis_cofins
        ' row, with rates 0.
        Dim sql As String = "INSERT INTO `resumo_sped_contribuicao` (`ano_mes`, `tipo`, `codigo`, `descricao`, `base`, `aliquota_pis`, `valor_pis`, `aliquota_cofins`, `valor_cofins`) " &
            "SELECT @p0, 'DEBITO', '01', 'Receitas tributadas (saídas)', SUM(`base_pis_cofins`), @p1, SUM(`vlr_pis`), @p2, SUM(`vlr_cofins`) FROM `total_contribuicoes_saida_cfop` WHERE `ano_mes` = @p0 HAVING SUM(`base_pis_cofins`) <> 0 " &
            "UNION ALL SELECT @p0, 'DEBITO', '01', 'Receitas do Bloco F100', SUM(`vVL_BC_PIS_F100`), @p1, SUM(`vVL_PIS_F100`), @p2, SUM(`vVL_COFINS_F100`) FROM (" & FrmInformacaoBlocoF.sqlBlocoF100(dataInicial, dataFinal) & ") `f` HAVING SUM(`vVL_BC_PIS_F100`) <> 0 " &
            "UNION ALL SELECT @p0, 'DEBITO', '02', 'Receitas financeiras', SUM(`base`), @p3, ROUND(SUM(`base`) * @p3 / 100, 2), @p4, ROUND(SUM(`base`) * @p4 / 100, 2) FROM (SELECT `aplicacao_financeira` `base` FROM `dados_financeiro_bloco_m` WHERE `ano_mes` = @p0) `d` HAVING SUM(`base`) <> 0 " &
            "UNION ALL SELECT @p0, 'DEBITO', '01', 'Baixa renda e CDE', " & calculo & "SELECT `baixa_renda` + `cde` `base` FROM `dados_financeiro_bloco_m` WHERE `ano_mes` = @p0) `d` HAVING SUM(`base`) <> 0 " &
            "UNION ALL SELECT @p0, 'CREDITO', '02', 'Aquisições (entradas)', " & calculo & "SELECT `valor_base_pis_cofins` `base` FROM (" & sqlEntradas(dataInicial, dataFinal) & ") `c`) `e` HAVING SUM(`base`) <> 0 " &
            "UNION ALL SELECT @p0, 'CREDITO', '09', 'Imobilizado', " & calculo & "SELECT `valor_base` `base` FROM `config_m105` WHERE `ano_mes` = @p0 AND `nat_base_credito` = 9) `m` HAVING SUM(`base`) <> 0 " &
            "UNION ALL SELECT @p0, 'RETENCAO', '', 'Retenções na fonte', `base`, 0, `valor_pis`, 0, `valor_cofins` FROM `retencao_pis_cofins` WHERE `anomes` = @p0"
        classMySQL.Executar("DELETE FROM `resumo_sped_contribuicao` WHERE `ano_mes` = @p0", True, True, 0, valores)
        classMySQL.Executar(sql, True, True, 0, valores)
    End Sub

    ''' <summary>The cooperative's report (empresa.fiscal.rio = "S"): its exits per CFOP and class, the invoices with no
    ''' base and the month's summary, at the month's rates (aliquota_pis_cofins), which it needs.</summary>
    Private Sub imprimirContribuicoesCooperativa()
        Dim strAno As String = Mid(txtMesAno.Text, 3, 4)
        Dim strMes As String = Mid(txtMesAno.Text, 1, 2)
        Dim strAnoMes As String = strAno & strMes
        Dim strDataInicial As String = strAno & "-" & strMes & "-01"
        ' For "022024", strAnoMes is "202402" and the range is 2024-02-01 to 2024-02-29, because
        ' DaysInMonth accounts for leap years. These yyyy-MM-dd strings are what the BETWEEN on
        ' dataem receives.
        Dim strDataFinal As String = strAno & "-" & strMes & "-" & Date.DaysInMonth(CInt(strAno), CInt(strMes))
        Dim c As String = "\rel\RelSpeedContribuicaoCooperativa.rpt"
        Dim rs As New ADODB.Recordset

        ' All rates come from this row. With no row, the method stops before any summary table is
        ' changed.
        If Not classMySQL.Consultar("SELECT * FROM `aliquota_pis_cofins` WHERE `ano_mes` = @p0", rs, True, True, {strAnoMes}) OrElse rs.RecordCount = 0 Then
            MsgBox("Não existe informações referente as alíquotas de PIS e COFINS para essa competência.", vbCritical + vbOKOnly, "Fiscal.Net")
            Exit Sub
        End If
        ' This check also runs before the tables are rewritten, so a missing report file leaves
        ' the month's stored data untouched.
        If Not System.IO.File.Exists(My.Application.Info.DirectoryPath & c) Then
            MsgBox("Relatório não encontrado.", vbCritical + vbOKOnly, "Fiscal")
            Exit Sub
        End If
        ' Order matters: montarResumos reads total_contribuicoes_saida_cfop, which this call has
        ' just refilled for the month.
        resumoSaidas(strAnoMes, strDataInicial, strDataFinal, rs.Fields("aliquota_pis").Value, rs.Fields("aliquota_cofins").Value)
        salvarIsentas(strAnoMes, strDataInicial, strDataFinal)
        montarResumos(strAnoMes, strDataInicial, strDataFinal, rs.Fields("aliquota_pis").Value, rs.Fields("aliquota_cofins").Value,
                      rs.Fields("aliquota_pis_diferenciada").Value, rs.Fields("aliquota_cofins_diferenciada").Value)
        ' The rates have already been read, so the same recordset can be reused for each subreport
        ' query below.
        rs.Close()

        Dim rptFatura As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        rptFatura.Load(My.Application.Info.DirectoryPath & c)
        rptFatura.Subreports("relatorioCabecalhoPadrao.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio("Título", "Sub-Título", ""))
        ' Each entry is "subreport file|query", split on '|', and each query is filtered by @p0 =
        ' strAnoMes. The summary sorts tipo descending, so RETENCAO rows come before DEBITO rows,
        ' which come before CREDITO rows.
        For Each subrelatorio In {"RelSpeedContribuicaoSaida.rpt|SELECT `cfop`, SUM(`base_pis_cofins`) base_pis_cofins, SUM(`vlr_pis`) vlr_pis, SUM(`vlr_cofins`) vlr_cofins FROM `total_contribuicoes_saida_cfop` WHERE `ano_mes` = @p0 GROUP BY `cfop` ORDER BY `cfop`",
                                  "RelSpeedContribuicaoSaidaClasse.rpt|SELECT `classe`, SUM(`base_pis_cofins`) base_pis_cofins, SUM(`vlr_pis`) vlr_pis, SUM(`vlr_cofins`) vlr_cofins FROM `total_contribuicoes_saida_classe` WHERE `ano_mes` = @p0 GROUP BY `classe` ORDER BY `classe`",
                                  "RelSpeedContribuicaoIsentos.rpt|SELECT *, 'A' AS grupo FROM `resumo_sped_contribuicao_isentas` WHERE `ano_mes` = @p0 ORDER BY `fatura`",
                                  "RelSpeedResumo.rpt|SELECT * FROM `resumo_sped_contribuicao` WHERE `ano_mes` = @p0 ORDER BY `tipo` DESC"}
            Dim partes = subrelatorio.Split("|"c)
            If classMySQL.Consultar(partes(1), rs, True, True, {strAnoMes}) Then
                ' A subreport whose query returns no rows gets no data source set here. A failed
                ' query skips both the binding and the Close.
                If rs.RecordCount > 0 Then rptFatura.Subreports(partes(0)).SetDataSource(rs)
                rs.Close()
            End If
        Next
        ' pData shows the competence back as MM/YYYY.
        rptFatura.SetParameterValue("pData", strMes & "/" & strAno)

        Dim frm As New Apoio.UI.frmRelatorio
        frm.cryRpt = rptFatura
        ' Show(Me) opens the viewer without blocking, owned by this form.
        frm.Show(Me)
    End Sub

End Class
