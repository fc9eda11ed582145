Partial Public Class FrmDadosICMS_IP_BlocoC190
    Inherits System.Windows.Forms.Form

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click
        buscar()
    End Sub

    Private Sub buscar()
        ' The wait form is shown with this form as its owner. This form is then disabled so the
        ' user cannot start a second search while the grids are being refilled.
        Dim f As New Apoio.UI.frmAguarde
        f.Show(Me)
        Me.Enabled = False
        ' The Finally block re-enables the form and closes the wait form even if one of the
        ' searches throws, so the screen is never left locked.
        Try

        ' The blocks are filled one after another in this order, and each search clears its own
        ' grid first.
        buscarC100()
        buscarC500()
        buscarC700()
        buscarC790()
        Finally

        Me.Enabled = True
        f.Close()
        End Try
    End Sub

    ''' <summary>The month of txtMesAno (MMYYYY) as its first and last day, yyyy-MM-dd.</summary>
    Private Function Periodo() As Object()
        ' Mid reads the text as MMYYYY, so "032024" gives month 3 of 2024, and the result is
        ' "2024-03-01" and "2024-03-31". Text that is not numeric makes CInt throw, and a month
        ' outside 1 to 12 makes the Date constructor throw.
        Dim inicio As New Date(CInt(Mid(txtMesAno.Text, 3, 4)), CInt(Mid(txtMesAno.Text, 1, 2)), 1)
        ' Going one month forward and one day back finds the last day, so it handles 28, 29, 30
        ' and 31 day months.
        Return {Format(inicio, "yyyy-MM-dd"), Format(inicio.AddMonths(1).AddDays(-1), "yyyy-MM-dd")}
    End Function

    ''' <summary>
    ''' C100: the purchase invoices entered in the month, the ones buscarC170 details (natureza 'Compras', the same
    ''' CFOPs left out). Column 0 is the entry id and column 10 the invoice total, as dgvBlocoC100_Click reads them.
    ''' </summary>
    Private Sub buscarC100()
        Dim rs As New ADODB.Recordset
        dgvBlocoC100.Rows.Clear()
        ' The two dates from Periodo fill @p0 and @p1, so only entries dated within the month are
        ' read.
        If Modulos.classMySQL.Consultar("SELECT * FROM `" & Modulos.classPrincipal.strBD_Almox & "`.`entrada` WHERE `data_entrada` BETWEEN @p0 AND @p1 " &
                                        "AND `cfop` NOT IN (1251,1253,1353,2353) AND `natureza` = 'Compras' ORDER BY `data_entrada`, `id`", rs, True, True, Periodo()) Then
            Do While Not rs.EOF
                ' Appending an empty string turns a null key into "", so an entry without an
                ' electronic key still compares cleanly.
                Dim chave As String = rs("chave_eletronica_nf").Value & ""
                ' The document model is "55" when the entry carries an electronic key and "01"
                ' when it does not. The key itself also goes into the last column.
                dgvBlocoC100.Rows.Add(rs("id").Value, "0", "1", rs("id_fornecedor").Value, rs("nome_fornecedor").Value, If(chave = "", "01", "55"),
                                      rs("numero_nf").Value, rs("serie_nf").Value, rs("data_nf").Value, rs("data_entrada").Value,
                                      Format(rs("valor_nf").Value, "Standard"), "2", "9", Format(0, "Standard"), chave)
                rs.MoveNext()
            Loop
            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' C190: the items of one invoice summed by CST, CFOP and rate. When the "empresa.fiscal.rio" setting is "S"
    ''' (what buscarC170 calls nfsDevolucao) the ICMS is not credited: CST 090, no rate or tax, and C195 tells why.
    ''' </summary>
    Friend Sub buscarC190_C195(ByVal id_nota As Integer, ByVal total As Double, ByRef isdevolucao As Boolean)
        Dim rs As New ADODB.Recordset
        ' The flag comes from a configuration setting rather than from the invoice, so it has the
        ' same value for every invoice. It is passed back ByRef so the caller can hand it to
        ' buscarC197.
        isdevolucao = (ModPrincipal.getConfig("empresa.fiscal.rio", "") = "S")
        dgvBlocoC190.Rows.Clear()
        dgvBlocoC195.Rows.Clear()
        ' Grouping gives one C190 row per CST, CFOP and rate. For example, three items at 18% and
        ' one at 12% under the same CST and CFOP produce two rows. IFNULL turns an invoice with no
        ' IPI into zero.
        If Modulos.classMySQL.Consultar("SELECT `ed`.`cst_icms`, `e`.`cfop`, `ed`.`aliquota_icms`, SUM(`ed`.`valor_total`) `valor`, SUM(`ed`.`valor_total_semimposto`) `base`, " &
                                        "SUM(`ed`.`icms`) `icms`, IFNULL(SUM(`ed`.`ipi`), 0) `ipi` FROM `" & Modulos.classPrincipal.strBD_Almox & "`.`entrada` `e` " &
                                        "INNER JOIN `" & Modulos.classPrincipal.strBD_Almox & "`.`entrada_det` `ed` ON `e`.`id` = `ed`.`id_entrada` WHERE `e`.`id` = @p0 " &
                                        "GROUP BY `ed`.`cst_icms`, `e`.`cfop`, `ed`.`aliquota_icms`", rs, True, True, {id_nota}) Then
            Do While Not rs.EOF
                ' When the ICMS is not credited, the last column holds "000001", which points to
                ' the C195 row added below.
                dgvBlocoC190.Rows.Add(If(isdevolucao, "090", rs("cst_icms").Value), rs("cfop").Value, Format(rs("valor").Value, "Standard"),
                                      Format(If(isdevolucao, 0, rs("base").Value), "Standard"), Format(If(isdevolucao, 0, rs("aliquota_icms").Value), "Standard"),
                                      Format(If(isdevolucao, 0, rs("icms").Value), "Standard"), Format(0, "Standard"), Format(0, "Standard"), Format(0, "Standard"),
                                      Format(rs("ipi").Value, "Standard"), If(isdevolucao, "000001", ""))
                rs.MoveNext()
            Loop
            rs.Close()
        End If
        ' The C195 note is added only when at least one C190 row exists, so an invoice with no
        ' items gets no explanation line.
        If isdevolucao AndAlso dgvBlocoC190.Rows.Count > 0 Then
            dgvBlocoC195.Rows.Add("000001", "ICMS destacado não creditado - nota de " & Format(total, "Standard"))
        End If
    End Sub

    ''' <summary>C197: when the ICMS is not credited, each item's ICMS as it stands on the invoice.</summary>
    Friend Sub buscarC197(ByVal id_nota As Integer, ByVal isdevolucao As Boolean)
        Dim rs As New ADODB.Recordset
        dgvBlocoC197.Rows.Clear()
        ' AndAlso skips the query entirely when the ICMS is credited, so the C197 grid stays
        ' empty. Items with zero ICMS are left out.
        If isdevolucao AndAlso Modulos.classMySQL.Consultar("SELECT * FROM `" & Modulos.classPrincipal.strBD_Almox & "`.`entrada_det` WHERE `id_entrada` = @p0 AND `icms` > 0", rs, True, True, {id_nota}) Then
            Do While Not rs.EOF
                dgvBlocoC197.Rows.Add("", "ICMS não creditado", rs("id_material").Value, Format(rs("valor_total_semimposto").Value, "Standard"),
                                      Format(rs("aliquota_icms").Value, "Standard"), Format(rs("icms").Value, "Standard"), Format(0, "Standard"))
                rs.MoveNext()
            Loop
            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' C500: the month's documents that buscarC590 details by type and number: type 1 the billing invoices of RJ
    ''' (Fat.nf, account from its class), any other type the service entries (Almox.entrada_servicos).
    ''' </summary>
    Private Sub buscarC500()
        Dim rs As New ADODB.Recordset
        ' conta is declared once and reused for the account column of every billing row.
        Dim conta As String = ""
        dgvBlocoC500.Rows.Clear()
        If Modulos.classMySQL.Consultar("SELECT * FROM `" & Modulos.classPrincipal.strBD_Faturamento & "`.`nf` WHERE `dataem` BETWEEN @p0 AND @p1 AND `uf` = 'RJ' ORDER BY `numnf`", rs, True, True, Periodo()) Then
            Do While Not rs.EOF
                buscarContaContabil(rs("codclas").Value & "", conta)
                ' The leading 1 is the type that buscarC590 reads. Both date columns take the
                ' issue date.
                dgvBlocoC500.Rows.Add(1, "1", "0", "06", "00", rs("numnf").Value, "", rs("dataem").Value, rs("dataem").Value, Format(rs("valortot").Value, "Standard"),
                                      Format(0, "Standard"), Format(0, "Standard"), Format(0, "Standard"), "", rs("cons_id").Value, rs("ibge").Value, conta, "", "",
                                      Format(0, "Standard"), Format(0, "Standard"), Format(0, "Standard"))
                rs.MoveNext()
            Loop
            rs.Close()
        End If
        ' The same recordset is reused for the second query after being closed in the first one,
        ' and the same month bounds apply.
        If Modulos.classMySQL.Consultar("SELECT * FROM `" & Modulos.classPrincipal.strBD_Almox & "`.`entrada_servicos` WHERE `data_lancamento` BETWEEN @p0 AND @p1 ORDER BY `numero_nf`", rs, True, True, Periodo()) Then
            Do While Not rs.EOF
                ' The leading 2 marks these as service entries. The model is "66" when the entry
                ' has an electronic key and "06" otherwise. The last three columns carry the
                ' entry's own ICMS base, ICMS and substitution values.
                dgvBlocoC500.Rows.Add(2, "0", "1", If(rs("chave_eletronica_nf").Value & "" = "", "06", "66"), "00", rs("numero_nf").Value, rs("serie_nf").Value, rs("data_nf").Value,
                                      rs("data_lancamento").Value, Format(rs("valor_nf").Value, "Standard"), Format(0, "Standard"), Format(0, "Standard"),
                                      Format(rs("valor_icms_dif").Value, "Standard"), "", "", "", "", rs("chave_eletronica_nf").Value & "", rs("id_fornecedor").Value,
                                      Format(rs("base_icms").Value, "Standard"), Format(rs("valor_icms").Value, "Standard"), Format(rs("valor_icms_substituicao").Value, "Standard"))
                rs.MoveNext()
            Loop
            rs.Close()
        End If
    End Sub
End Class
