Imports ADODB
Imports Modulos
Imports CrystalDecisions.CrystalReports.Engine

Public Class FrmRelatorioDime

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The demonstrative of the month's DIME: the entries by CFOP from the notes the file reads
    ''' (purchases, services, transport; tipo 1), the exits by CFOP from resumo_cfop (tipo 2, and
    ''' again in DataTableDemostrativoDime_Pag1 for the exits page).
    ''' </summary>
    Private Sub btImprimir_Click(sender As Object, e As EventArgs) Handles btImprimir.Click
        ' Only the length is checked, so any text of six or more characters passes. The month is
        ' then the first two characters and the year the last four, which gives the same result
        ' for "MMYYYY" and "MM/YYYY".
        If txtMesAno.Text.Length < 6 Then
            MsgBox("Mês/Ano é obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            txtMesAno.Focus()
            Exit Sub
        End If
        Dim mes As String = Microsoft.VisualBasic.Left(txtMesAno.Text, 2)
        Dim ano As String = Microsoft.VisualBasic.Right(txtMesAno.Text, 4)
        Dim ds As New dsFiscal
        Dim rs As New Recordset
        ' These start empty so the report still prints if the company row or the period's regime
        ' row is missing.
        Dim razao As String = "", cnpj As String = "", qtdeTrab As String = ""

        ' Only the first company row is read. The same recordset is reused by every query below.
        If classMySQL.Consultar("SELECT `razao_social`, `cnpj` FROM `empresa` LIMIT 1", rs, True, True) AndAlso Not rs.EOF Then
            razao = rs.Fields("razao_social").Value.ToString()
            cnpj = rs.Fields("cnpj").Value.ToString()
        End If
        ' The period key is the integer YYYYMM, built by joining the year and month text and then
        ' converting it. A text that is not numeric makes CInt raise here.
        If classMySQL.Consultar("SELECT `quantidade_funcionario` FROM `regime_especial_dime` WHERE `ano_mes` = @p0", rs, True, True, {CInt(ano & mes)}) AndAlso Not rs.EOF Then
            qtdeTrab = rs.Fields("quantidade_funcionario").Value.ToString()
        End If

        ' The book value of an entry is isentas plus outras, not a stored total. The correlated
        ' subquery takes one description per CFOP and yields NULL when the CFOP has none.
        Dim sql As String = "SELECT x.cfop, (SELECT `descricao` FROM `cfop` c WHERE c.cfop = x.cfop LIMIT 1) descricao, SUM(isentas) + SUM(outras) contabil, " & vbNewLine
        sql &= "SUM(isentas) isentas, SUM(outras) outras, SUM(difal) difal FROM ( " & vbNewLine
        sql &= "SELECT ed.cfop, IFNULL(ed.valor_isentas,0) isentas, IFNULL(ed.valor_outras,0) outras, IFNULL(ed.valordifal,0) difal " & vbNewLine
        sql &= "FROM " & classPrincipal.strBD_Almox & ".entrada e INNER JOIN " & classPrincipal.strBD_Almox & ".entrada_det ed ON (ed.id_entrada = e.id) " & vbNewLine
        ' A note with flag_cancelar_nf = 1 is dated by data_drm and any other note by
        ' data_entrada. The first seven characters are compared with the "YYYY-MM" parameter, and
        ' the nature must be COMPRAS in any letter case.
        sql &= "WHERE IF(e.flag_cancelar_nf = 1, SUBSTRING(e.data_drm,1,7), SUBSTRING(e.data_entrada,1,7)) = @p0 AND ed.cfop > 0 AND UPPER(e.natureza) = 'COMPRAS' " & vbNewLine
        ' The service and transport branches add no difal. UNION ALL keeps repeated rows, so each
        ' one counts in the sums.
        sql &= "UNION ALL SELECT e.cfop, IFNULL(e.valor_isentas,0), IFNULL(e.valor_outras,0), 0 FROM " & classPrincipal.strBD_Almox & ".entrada_servicos e " & vbNewLine
        ' The inner join drops any service entry whose supplier row is absent. The transport
        ' branch does the same with the carrier.
        sql &= "INNER JOIN " & classPrincipal.strBD_Almox & ".fornecedor f ON (e.id_fornecedor = f.id) WHERE SUBSTRING(e.data_lancamento,1,7) = @p0 AND e.cfop > 0 " & vbNewLine
        sql &= "UNION ALL SELECT et.cfop, IFNULL(et.valor_isentas,0), IFNULL(et.valor_outras,0), 0 FROM " & classPrincipal.strBD_Almox & ".entrada_det_transp et " & vbNewLine
        sql &= "INNER JOIN " & classPrincipal.strBD_Almox & ".entrada e ON (e.id = et.id_entrada) INNER JOIN " & classPrincipal.strBD_Almox & ".fornecedor f ON (f.id = et.id_transportador) " & vbNewLine
        sql &= "WHERE SUBSTRING(e.data_entrada,1,7) = @p0 AND et.cfop > 0) x GROUP BY x.cfop ORDER BY x.cfop"
        ' These dates are matched against "YYYY-MM" text, unlike the integer YYYYMM used for the
        ' other two tables.
        If classMySQL.Consultar(sql, rs, True, True, {ano & "-" & mes}) Then
            Do Until rs.EOF
                ' Type-1 rows fill only the entry columns and leave the exit columns at zero. The
                ' arguments are positional, so they must follow the dataset's column order.
                ds.DataTableDemostrativoDime.AddDataTableDemostrativoDimeRow(Nothing, razao, cnpj, txtMesAno.Text, qtdeTrab, Natureza(rs),
                    CDbl(rs.Fields("contabil").Value), 0, 0, CDbl(rs.Fields("isentas").Value), CDbl(rs.Fields("outras").Value), 0, 0,
                    CDbl(rs.Fields("difal").Value), 0, 0, 0, 0, 0, 0, 0, 0, "", classPrincipal.usuario.login, 1)
                rs.MoveNext()
            Loop
        End If

        ' Each aggregate is split by tipo into own-ICMS and ST amounts.
        sql = "SELECT r.cfop, (SELECT `descricao` FROM `cfop` c WHERE c.cfop = r.cfop LIMIT 1) descricao, " & vbNewLine
        sql &= "SUM(IF(tipo = 'ICMS', IFNULL(valor_contabil,0), 0)) contabil, SUM(IF(tipo = 'ICMS', IFNULL(base_calculo,0), 0)) base, " & vbNewLine
        sql &= "SUM(IF(tipo = 'ICMS', IFNULL(imposto,0), 0)) imposto, SUM(IF(tipo = 'ICMS', IFNULL(isentas,0), 0)) isentas, " & vbNewLine
        sql &= "SUM(IF(tipo = 'ICMS', IFNULL(outras,0), 0)) outras, SUM(IF(tipo = 'ST', IFNULL(base_calculo,0), 0)) base_st, " & vbNewLine
        sql &= "SUM(IF(tipo = 'ST', IFNULL(imposto,0), 0)) imposto_st FROM `resumo_cfop` r WHERE `ano_mes` = @p0 " & vbNewLine
        ' SUM(tipo = 'ICMS') counts the ICMS rows, because each true comparison adds 1. A CFOP
        ' that has only ST rows is therefore left out.
        sql &= "GROUP BY r.cfop HAVING SUM(tipo = 'ICMS') > 0 ORDER BY r.cfop"
        If classMySQL.Consultar(sql, rs, True, True, {CInt(ano & mes)}) Then
            Do Until rs.EOF
                ' v holds contabil, base, imposto, isentas, outras, base_st and imposto_st at
                ' indexes 0 to 6.
                Dim v = {CDbl(rs.Fields("contabil").Value), CDbl(rs.Fields("base").Value), CDbl(rs.Fields("imposto").Value), CDbl(rs.Fields("isentas").Value),
                         CDbl(rs.Fields("outras").Value), CDbl(rs.Fields("base_st").Value), CDbl(rs.Fields("imposto_st").Value)}
                ds.DataTableDemostrativoDime.AddDataTableDemostrativoDimeRow(Nothing, razao, cnpj, txtMesAno.Text, qtdeTrab, "",
                    0, 0, 0, 0, 0, 0, 0, 0, v(0), v(1), v(2), v(3), v(4), v(5), v(6), 0, Natureza(rs), classPrincipal.usuario.login, 2)
                ' The exits page takes its columns in a different order: outras (v(4)) comes
                ' before the ST values, and isentas (v(3)) is last.
                ds.DataTableDemostrativoDime_Pag1.Rows.Add(Natureza(rs), v(0), v(1), v(2), v(4), v(5), v(6), 0, v(3))
                rs.MoveNext()
            Loop
        End If
        ' The recordset is closed once, after all three queries have shared it.
        rs.Close()

        ' Only the main table is checked. Every exits-page row is added together with a type-2
        ' row, so an empty main table also means an empty page.
        If ds.DataTableDemostrativoDime.Rows.Count = 0 Then
            MsgBox("Não existe informações para geração do relatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        Dim rpt As New ReportDocument
        rpt.Load(Application.StartupPath & "\rel\RelDemonstrativoDime.rpt")
        rpt.SetDataSource(ds.DataTableDemostrativoDime)
        ' The subreport name must match the one embedded in the .rpt file.
        rpt.Subreports("RelDemonstrativoDime_Pag1.rpt").SetDataSource(ds.DataTableDemostrativoDime_Pag1)
        rpt.SetParameterValue("pData", mes & "/" & ano)
        Dim frm As New Apoio.UI.frmRelatorio
        frm.cryRpt = rpt
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Returns "cfop - descricao". A NULL description turns into empty text through ToString,
    ''' leaving the label ending in " - ".
    ''' </summary>
    Private Function Natureza(ByVal rs As Recordset) As String
        Return rs.Fields("cfop").Value.ToString() & " - " & rs.Fields("descricao").Value.ToString()
    End Function

End Class
