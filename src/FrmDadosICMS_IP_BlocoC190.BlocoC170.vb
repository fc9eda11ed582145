' Loads the item rows of one purchase entry into the dgvBlocoC170 grid and wires that load to
' clicks on the dgvBlocoC100 grid. buscarC170 builds a MySQL query limited to the month typed in
' txtMesAno and to a single entry id. It reads each row null-safely into strings and adds them to
' the grid with numeric formatting. The click handler takes the id and total from the selected
' C100 row, refills C170 first, then calls buscarC190_C195 and buscarC197 with the same id.
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Partial Public Class FrmDadosICMS_IP_BlocoC190
    Inherits System.Windows.Forms.Form

    Friend Sub buscarC170(id_nota As Integer)
        Dim rst As Recordset = New Recordset
        Dim strsql As String
        ' When this setting is "S", the query puts constants in place of the stored ICMS fields.
        ' Any other value, including the "" default, keeps the values from the detail table.
        Dim nfsDevolucao As String = ModPrincipal.getConfig("empresa.fiscal.rio", "")

        ' txtMesAno is read as MMYYYY: characters 1–2 are the month and 3–6 the year. Text in
        ' another layout makes DaysInMonth below throw, because the strings are converted to
        ' integers implicitly.
        Dim StrAno As String = Mid(txtMesAno.Text, 3, 4)
        Dim StrMes As String = Mid(txtMesAno.Text, 1, 2)
        Dim IntDiasMes As Integer = Date.DaysInMonth(StrAno, StrMes)
        Dim DtIni As String = StrAno & "-" & StrMes & "-01"
        ' DaysInMonth is always at least 28, so the day part always has two digits and needs no
        ' padding, unlike the month taken from the text box.
        Dim DtFim As String = StrAno & "-" & StrMes & "-" & IntDiasMes

        strsql = "Select `e`.`id`, `ed`.`id_material` v_COD_ITEM_C170, `ed`.`descricao` v_DESCR_COMPL_C170, "
        strsql += "`ed`.`quantidade` v_QTD_C170, `ed`.`valor_unitario` v_VALOR_UNITARIO_C170, `ed`.`unidade` v_UNID_C170, "
        strsql += "`ed`.`valor_total` v_VL_ITEM_C170, `ed`.`desconto_item` v_VL_DESC_C170, "
        ' v_VL_ICMS is selected here, but the loop reads only v_VL_ICMS_C170, which the branch
        ' below supplies.
        strsql += "`e`.`cfop` v_CFOP_C170, '' v_COD_NAT_C170, `ed`.`valor_total_semimposto` v_VL_BC_ICMS_C170, `ed`.`icms` v_VL_ICMS, "
        ' Both branches produce the same three aliases in a different order. The loop reads fields
        ' by name, so the order has no effect.
        If nfsDevolucao = "S" Then
            strsql += "'090' v_CST_ICMS_C170, '0' v_ALIQ_ICMS_C170, '0' v_VL_ICMS_C170, "
        Else
            strsql += "`ed`.`icms` v_VL_ICMS_C170, `ed`.`aliquota_icms` v_ALIQ_ICMS_C170, `ed`.`cst_icms` v_CST_ICMS_C170, "
        End If
        ' These constant ST, IPI, PIS and COFINS columns keep the record layout complete. Only
        ' some of them are read back into the grid.
        strsql += "'0' v_VL_BC_ICMS_ST_C170, '0' v_ALIQ_ST_C170, '0' v_VL_ICMS_ST_C170, "
        strsql += "''  v_CST_IPI_C170, '' v_COD_ENQ_C170, `ed`.`ipi_base_calc_icms` v_VL_BC_IPI_C170, '0' v_ALIQ_IPI_C170, "
        strsql += "`ed`.`ipi` v_VL_IPI_C170, '70' v_CST_PIS_C170, '0' v_VL_BC_PIS_C170, '0' v_ALIQ_PIS_C170, "
        strsql += "'0' v_QUANT_BC_PIS_C170, '0' v_ALIQ_PIS2_C170, '0' v_VL_PIS_C170, '70' v_CST_COFINS_C170, "
        strsql += "'0' As v_VL_BC_COFINS_C170, '0' v_ALIQ_COFINS_C170, '0' v_QUANT_BC_COFINS_C170, '0' v_ALIQ_COFINS2_C170, "
        strsql += "'0' As v_VL_COFINS_C170, `e`.`conta_deb` v_COD_CTA_C170, '0' v_VL_ABAT_NT_C170 "

        ' strBD_Almox supplies the schema name, so entrada and entrada_det can live in a database
        ' other than the connection default.
        strsql += "FROM (`" & strBD_Almox & "`.`entrada` `e` "
        strsql += "INNER JOIN `" & strBD_Almox & "`.`entrada_det` `ed` ON ((`e`.`id` = `ed`.`id_entrada`))) "

        ' BETWEEN includes both ends, so an entry dated on the last day of the month is still
        ' selected. An entry outside the typed month returns no rows, even with a matching id.
        strsql += "WHERE `e`.`data_entrada` BETWEEN '" & DtIni & "' AND '" & DtFim & "' "
        ' Rows are kept only for natureza 'Compras' and for CFOPs outside the four listed. The id
        ' is an Integer, so the concatenation inserts digits only.
        strsql += "AND `e`.`cfop` NOT IN (1251,1253,1353,2353) AND `e`.`id` = " & id_nota & " AND `e`.`natureza` = 'Compras' "
        strsql += "ORDER BY `e`.`id`, `ed`.`id_material` "

        Dim cod_item, descr_compl, qtd, unid, vl_bc_icms, vl_desc, cst_icms, cfop, cod_nat,
            vl_bc_icms_c170, aliq_icms_c170, vl_bc_icms_st_c170, aliq_st_c170, vl_icms_st_c170, cst_ipi_c170, cod_enq_c170,
            vl_bc_ipi_c170, aliq_ipi_c170, vl_ipi_c170, vl_icms, cod_cta As String

        ' The grid is cleared before querying, so it stays empty when Consultar returns False or
        ' finds no rows.
        dgvBlocoC170.Rows.Clear()
        If Consultar(strsql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF

                    ' Nulls become "" for code and text fields and "0" for amounts, so Format
                    ' below receives a numeric string for every amount.
                    cod_item = IIf(IsDBNull(rst.Fields("v_COD_ITEM_C170").Value), "", rst.Fields("v_COD_ITEM_C170").Value)
                    descr_compl = IIf(IsDBNull(rst.Fields("v_DESCR_COMPL_C170").Value), "", rst.Fields("v_DESCR_COMPL_C170").Value)
                    qtd = IIf(IsDBNull(rst.Fields("v_QTD_C170").Value), "0", rst.Fields("v_QTD_C170").Value)
                    unid = IIf(IsDBNull(rst.Fields("v_UNID_C170").Value), "", rst.Fields("v_UNID_C170").Value)
                    vl_icms = IIf(IsDBNull(rst.Fields("v_VL_ICMS_C170").Value), "0", rst.Fields("v_VL_ICMS_C170").Value)
                    vl_bc_icms = IIf(IsDBNull(rst.Fields("v_VL_BC_ICMS_C170").Value), "0", rst.Fields("v_VL_BC_ICMS_C170").Value)
                    vl_desc = IIf(IsDBNull(rst.Fields("v_VL_DESC_C170").Value), "0", rst.Fields("v_VL_DESC_C170").Value)
                    cst_icms = IIf(IsDBNull(rst.Fields("v_CST_ICMS_C170").Value), "", rst.Fields("v_CST_ICMS_C170").Value)
                    cfop = IIf(IsDBNull(rst.Fields("v_CFOP_C170").Value), "", rst.Fields("v_CFOP_C170").Value)
                    cod_nat = IIf(IsDBNull(rst.Fields("v_COD_NAT_C170").Value), "", rst.Fields("v_COD_NAT_C170").Value)
                    ' This reads the same field as vl_bc_icms, so grid columns 4 and 9 always show
                    ' the same base.
                    vl_bc_icms_c170 = IIf(IsDBNull(rst.Fields("v_VL_BC_ICMS_C170").Value), "0", rst.Fields("v_VL_BC_ICMS_C170").Value)
                    aliq_icms_c170 = IIf(IsDBNull(rst.Fields("v_ALIQ_ICMS_C170").Value), "", rst.Fields("v_ALIQ_ICMS_C170").Value)
                    vl_bc_icms_st_c170 = IIf(IsDBNull(rst.Fields("v_VL_BC_ICMS_ST_C170").Value), "0", rst.Fields("v_VL_BC_ICMS_ST_C170").Value)
                    aliq_st_c170 = IIf(IsDBNull(rst.Fields("v_ALIQ_ST_C170").Value), "", rst.Fields("v_ALIQ_ST_C170").Value)
                    vl_icms_st_c170 = IIf(IsDBNull(rst.Fields("v_VL_ICMS_ST_C170").Value), "0", rst.Fields("v_VL_ICMS_ST_C170").Value)
                    cst_ipi_c170 = IIf(IsDBNull(rst.Fields("v_CST_IPI_C170").Value), "", rst.Fields("v_CST_IPI_C170").Value)
                    cod_enq_c170 = IIf(IsDBNull(rst.Fields("v_COD_ENQ_C170").Value), "", rst.Fields("v_COD_ENQ_C170").Value)
                    vl_bc_ipi_c170 = IIf(IsDBNull(rst.Fields("v_VL_BC_IPI_C170").Value), "0", rst.Fields("v_VL_BC_IPI_C170").Value)
                    aliq_ipi_c170 = IIf(IsDBNull(rst.Fields("v_ALIQ_IPI_C170").Value), "", rst.Fields("v_ALIQ_IPI_C170").Value)
                    vl_ipi_c170 = IIf(IsDBNull(rst.Fields("v_VL_IPI_C170").Value), "0", rst.Fields("v_VL_IPI_C170").Value)
                    cod_cta = IIf(IsDBNull(rst.Fields("v_COD_CTA_C170").Value), "", rst.Fields("v_COD_CTA_C170").Value)

                    ' The argument order fixes the column indexes used by the alignment code
                    ' below. "Standard" shows two decimals with group separators in the current
                    ' culture.
                    dgvBlocoC170.Rows.Add(cod_item, descr_compl, qtd, unid, Format(vl_bc_icms, "Standard"), Format(vl_desc, "Standard"), cst_icms, cfop, cod_nat, Format(vl_bc_icms_c170, "Standard"), Format(aliq_icms_c170, "Standard"), Format(vl_icms, "Standard"), Format(vl_bc_icms_st_c170, "Standard"), Format(aliq_st_c170, "Standard"), Format(vl_icms_st_c170, "Standard"), cst_ipi_c170, cod_enq_c170, Format(vl_bc_ipi_c170, "Standard"), Format(aliq_ipi_c170, "Standard"), Format(vl_ipi_c170, "Standard"), cod_cta)

                    rst.MoveNext()
                Loop

                ' Indexes follow the Rows.Add order. Codes are centred and amounts right-aligned,
                ' while columns 1, 8, 15, 16 and 20 keep the default.
                Me.dgvBlocoC170.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.dgvBlocoC170.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.dgvBlocoC170.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.dgvBlocoC170.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.dgvBlocoC170.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.dgvBlocoC170.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.dgvBlocoC170.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.dgvBlocoC170.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.dgvBlocoC170.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.dgvBlocoC170.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.dgvBlocoC170.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.dgvBlocoC170.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.dgvBlocoC170.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.dgvBlocoC170.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.dgvBlocoC170.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.dgvBlocoC170.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.dgvBlocoC170.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End If
        End If
        ' Closing a recordset that was never opened raises an ADO error, which the empty Catch
        ' absorbs.
        Try
            If rst IsNot Nothing Then rst.Close()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub dgvBlocoC100_Click(sender As Object, e As EventArgs) Handles dgvBlocoC100.Click
        Dim id_nota As Integer
        Dim total As Double
        ' An empty C100 grid shows the message and stops before any C170, C190 or C197 loading.
        If dgvBlocoC100.Rows.Count > 0 Then
            ' Column 0 holds the entry id and column 10 the note total; both are converted
            ' implicitly from the cell values.
            id_nota = dgvBlocoC100.Item(0, dgvBlocoC100.CurrentRow.Index).Value
            total = dgvBlocoC100.Item(10, dgvBlocoC100.CurrentRow.Index).Value
        Else
            MsgBox("Não existe itens para visualização !", MsgBoxStyle.Information, "Atenção")
            Exit Sub
        End If
        ' The C170 grid is loaded first. The same variable isdevolucao, starting at False, is then
        ' passed to both later calls.
        buscarC170(id_nota)
        Dim isdevolucao As Boolean
        buscarC190_C195(id_nota, total, isdevolucao)
        buscarC197(id_nota, isdevolucao)
    End Sub
End Class
