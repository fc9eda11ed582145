' Rebuilds the monthly fiscal summary tables for one year-month from the invoice table `nf` in the
' billing schema. The method first deletes that month's rows from six summary tables. It then runs
' one large query that splits each invoice into ICMS bands, PIS/COFINS, substitution (ST),
' deferred and exempt amounts, and walks the result row by row, writing detail rows and keeping
' running per-CFOP totals. After the loop it aggregates those detail tables into rate-level rows
' in `resumo_aliquota` and ST rows in `resumo_cfop`, so the second phase depends on the first. A
' configuration flag chooses between the full query and a reduced one.
Imports Modulos

Partial Module modLocal


    ''' <summary>
    ''' Takes the month as a six-digit string of year then month, for example "202402", and returns
    ''' True only when every write after validation succeeded. Each failed write leaves through Exit
    ''' Function. Because the function name is never assigned, that exit returns the default False,
    ''' and rows already written by earlier statements stay in the tables.
    ''' </summary>
    Public Function importarFaturamento(ano_mes As String) As Boolean
        Dim blnRetorno As Boolean
        Dim SQL As String
        ' rst holds the main invoice result and is later reused for the aggregate queries. rst2
        ' serves the lookups inside the loop, so the invoice cursor in rst is not disturbed while
        ' each row is processed.
        Dim rst As New ADODB.Recordset, rst2 As New ADODB.Recordset
        ' Like "######" accepts exactly six digits, so null, shorter, longer or non-numeric input
        ' returns False before anything is deleted. A month part outside 01–12 still passes this
        ' test and fails in DaysInMonth on the next line.
        If ano_mes Is Nothing OrElse Not ano_mes Like "######" Then
            Return False
        End If
        ' The year and month substrings are converted implicitly to integers. For "202402" this
        ' gives 29, so the month runs from "2024-02-01" to "2024-02-29". These bounds are used
        ' only by the cancelled-invoice filter in the full query.
        Dim numDias As Integer = Date.DaysInMonth(Mid(ano_mes, 1, 4), Mid(ano_mes, 5, 2))
        Dim di_data As String = Mid(ano_mes, 1, 4) & "-" & Mid(ano_mes, 5, 2) & "-01"
        Dim df_data As String = Mid(ano_mes, 1, 4) & "-" & Mid(ano_mes, 5, 2) & "-" & numDias
        ' Per-row amounts for the exempt categories, deferred value and ICMS figures. Each is
        ' recomputed for every invoice row, and dblIsentas and dblDiferido are reused after the
        ' loop for month totals.
        Dim dblIsentas As Double
        Dim dblIsentasEusd As Double
        Dim dblEncargos As Double
        Dim dblConvenio As Double
        Dim dblDiferido As Double
        Dim dblTotal As Double
        ' Fixed UF written into every `resumo_aliquota` row. strIBGE starts at this default and is
        ' overwritten by each invoice row, so the default survives only when the main query
        ' returns no rows.
        Dim StrUF As String = "SC"
        Dim strIBGE As String = "4219002"
        Dim dblBaseICMS As Double
        Dim dblValorContabil As Double
        Dim dblTotalIsentas As Double
        Dim dblOutrasICMS As Double
        Dim dblICMS As Double
        ' Month accumulators for the 12 and 17 rate buckets, filled from `aux_resumo_aliquota`
        ' only after the loop has finished.
        Dim dblBaseICMS_01 As Double
        Dim dblBaseICMS_02 As Double
        Dim dblICMS_01 As Double
        Dim dblICMS_02 As Double
        ' The lookup returns "" when the key is absent. Only the exact value "N" selects the full
        ' tax query. Any other value, including the empty default, selects the reduced query.
        Dim logico As String = ModPrincipal.getConfig("empresa.fiscal.rio", "")

        ' Starts as True. Every path that would set it to False also exits immediately, so the
        ' final Return only ever sees True.
        blnRetorno = True

        ' Clears the month from every table this routine writes, so a rerun for the same month
        ' starts empty and does not double the values. ano_mes is inserted unquoted and compares
        ' as a number. The results of these deletes are not checked.
        SQL = "DELETE FROM `resumo_isentas` WHERE `ano_mes`=" & ano_mes
        classMySQL.Executar(SQL, True, True, 0)
        SQL = "DELETE FROM `resumo_diferido` WHERE `ano_mes`=" & ano_mes
        classMySQL.Executar(SQL, True, True, 0)
        SQL = "DELETE FROM `resumo_aliquota` WHERE `ano_mes` = " & ano_mes
        classMySQL.Executar(SQL, True, True, 0)
        SQL = "DELETE FROM `resumo_cfop` WHERE `ano_mes` = " & ano_mes
        classMySQL.Executar(SQL, True, True, 0)
        SQL = "DELETE FROM `resumo_icms_st` WHERE `ano_mes` = " & ano_mes
        classMySQL.Executar(SQL, True, True, 0)
        SQL = "DELETE FROM `aux_resumo_aliquota` WHERE `ano_mes` = " & ano_mes
        classMySQL.Executar(SQL, True, True, 0)
        If logico = "N" Then
            SQL = "SELECT `numnf`, `valortot`, `cfop`, `fase`, `grupo`, `codclas`, `uf`, `ibge`, `zona`, `livro`, `conta`," & vbNewLine
            SQL += "      `classe_faturada`, `aliq_icms_fx01`, " & vbNewLine
            SQL += "      /*REPLACE(FORMAT(SUM(*/`base_icms_fx01`/*), 2), ',', '')*/ AS `base_icms_fx01`, " & vbNewLine
            SQL += "      /*REPLACE(FORMAT(SUM(*/`vlr_icms_fx01`/*), 2), ',', '')*/  As `vlr_icms_fx01` , " & vbNewLine
            SQL += "      `aliq_icms_fx02`, " & vbNewLine
            SQL += "      /*REPLACE(FORMAT(SUM(*/`base_icms_fx02`/*), 2), ',', '')*/ AS `base_icms_fx02`, " & vbNewLine
            SQL += "      /*REPLACE(FORMAT(SUM(*/`vlr_icms_fx02`/*), 2), ',', '')*/ AS `vlr_icms_fx02`, " & vbNewLine
            SQL += "      `aliq_pis`, " & vbNewLine
            SQL += "      `aliq_cofins`, " & vbNewLine
            SQL += "      /*REPLACE(FORMAT(SUM(*/`base_pis_cofins`/*), 2), ',', '')*/ AS `base_pis_cofins`, " & vbNewLine
            SQL += "      /*REPLACE(FORMAT(SUM(*/`vlr_pis`/*), 2), ',', '')*/ AS `vlr_pis`, " & vbNewLine
            SQL += "      /*REPLACE(FORMAT(SUM(*/`vlr_cofins`/*), 2), ',', '')*/ As `vlr_cofins`, " & vbNewLine
            SQL += "      `aliq_icms_sub`, " & vbNewLine
            SQL += "      /*REPLACE(FORMAT(SUM(*/`base_icms_sub`/*), 2), ',', '')*/ AS `base_icms_sub`, " & vbNewLine
            SQL += "      /*REPLACE(FORMAT(SUM(*/`vlr_icms_sub`/*), 2), ',', '')*/ AS `vlr_icms_sub`, " & vbNewLine
            ' The deferred amount is the sum of the two per-band deferred columns computed in the
            ' subquery. At most one of them is nonzero in the common case, because each is gated
            ' on its own band having no rate and no tax value.
            SQL += "      /*REPLACE(FORMAT(SUM(*/`diferido_fx1` + `diferido_fx2`/*), 2), ',', '')*/ As `diferido`, " & vbNewLine
            ' receita_financeira is the part of total_9080 not covered by the listed 9080
            ' sub-items, minus the part of total_9070 not covered by its listed sub-items. For
            ' example, a total_9080 of 100 with sub-items summing to 30 gives 70; a total_9070 of
            ' 50 with sub-items summing to 20 gives 30; the result is 40. The trailing + 0 keeps
            ' the value numeric.
            SQL += "      /*REPLACE(FORMAT(SUM(*/ROUND((`total_9080` - (`9080_01` + `9080_02` + `9080_03` + /*`9080_04` +*/ `9080_05` + `9080_06` + `9080_07`)) -  " & vbNewLine
            SQL += "               (`total_9070` - (`9070_01` + `9070_02` + `9070_03` + `9070_04` + `9070_05` + `9070_06` + `9070_07` + " & vbNewLine
            ' 9070_09 is selected by the subquery but left out of this sum, because the minus sign
            ' sits inside a SQL comment. The 9080_04 term is likewise inside a comment and has no
            ' matching subquery column.
            SQL += "                                `9070_08` /*- `9070_09`*/ + `9070_10` + `9070_11` + `9070_12` + `9070_13` + `9070_14` + " & vbNewLine
            SQL += "                                `9070_15` + `9070_16` + `9070_17` + `9070_18` + `9070_19` + `9070_20` + `9070_21` + " & vbNewLine
            SQL += "                                `9070_22` + `9070_23` + `9070_24` + `9070_25` + `9070_26` + `9070_27` )), 2) + 0/*), 2), ',', '')*/ AS `receita_financeira`, " & vbNewLine
            ' servicos_taxados is (servicos_taxados_1 + servicos_taxados_2) − servicos_taxados_3,
            ' and eusd is eusd_1 − eusd_2 − eusd_3. Either result can be negative, which matters
            ' to the > 0 and <> 0 tests in the loop.
            SQL += "      /*REPLACE(FORMAT(SUM(*/((`servicos_taxados_1` + `servicos_taxados_2`) - `servicos_taxados_3`)/*), 2), ',', '')*/ AS `servicos_taxados`, " & vbNewLine
            SQL += "      /*REPLACE(FORMAT(SUM(*/(`eusd_1` - `eusd_2` - `eusd_3`)/*), 2), ',', '')*/ As `eusd`, " & vbNewLine
            SQL += "      /*REPLACE(FORMAT(SUM(*/`encargos`/*), 2), ',', '')*/ AS `encargos`, " & vbNewLine
            SQL += "      /*REPLACE(FORMAT(SUM(*/`convenio`/*), 2), ',', '')*/ As `convenio`" & vbNewLine
            SQL += "FROM( " & vbNewLine
            ' The subquery reads `nf` and computes each column once per invoice, so the outer
            ' SELECT can combine them by alias.
            SQL += "SELECT `numnf`, `valortot`, `cfop`, `fase`, `grupo`, `codclas`, `uf`, `ibge`, `zona`, `livro`, `conta`," & vbNewLine
            ' The CASE branches are tested in order, and the third character of `ta` wins over
            ' codclas. ta "XXAS…" gives '03', "XXA3…" gives '02', any other "XXA…" gives '01'.
            ' Otherwise codclas decides. For example, 4210 has the leading digits 42 and gives
            ' '06'; 9104 gives '11'; 6050 matches no range and gives '16 - Indefinido'.
            SQL += "    CASE " & vbNewLine
            SQL += "      WHEN LEFT(MID(`ta`, 3, 2), 1) = 'A' THEN " & vbNewLine
            SQL += "		CASE " & vbNewLine
            SQL += "		  WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('AS', 'AX') THEN '03 - Demanda Contratada (COOPER)' " & vbNewLine
            SQL += " 		  WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('A3') THEN '02 - Demanda Contratada (69)' " & vbNewLine
            SQL += "		  ELSE '01 - Demanda Contratada' " & vbNewLine
            SQL += "		END " & vbNewLine
            SQL += "	  WHEN `codclas` BETWEEN 0 AND 3999 THEN '00 - Industrial' " & vbNewLine
            SQL += "	  WHEN `codclas` BETWEEN 4000 AND 4999 THEN " & vbNewLine
            SQL += "		CASE " & vbNewLine
            ' LEFT on the numeric codclas uses its text form, so 4300–4399 compare as 43. The
            ' 4000–4999 range is checked here before the later ranges.
            SQL += "		  WHEN LEFT(`codclas`, 2) = 42 THEN '06 - Serviço de Transporte' " & vbNewLine
            SQL += "		  WHEN LEFT(`codclas`, 2) = 43 THEN '05 - Serviço de Comunicação' " & vbNewLine
            SQL += "		  ELSE '04 - Comercial' " & vbNewLine
            SQL += "		END " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 6400 AND 6499 THEN '07 - Iluminação Pública' " & vbNewLine
            ' Both 7100–7999 arms give the same '08' label, so any codclas from 7100 to 7999 ends
            ' up in that class.
            SQL += "            WHEN `codclas` BETWEEN 7100 AND 7199 OR `codclas` BETWEEN 7300 AND 7999 THEN '08 - Serviço Público' " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 7200 AND 7299 THEN '08 - Serviço Público' " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 8000 AND 8999 THEN '09 - Consumo Próprio' " & vbNewLine
            SQL += "            WHEN `codclas` = 9101 THEN '10 - Residencial Normal' " & vbNewLine
            SQL += "            WHEN `codclas` = 9104 THEN '11 - Residencial Baixa Renda (246)' " & vbNewLine
            SQL += "            WHEN `codclas` = 9105 THEN '11 - Residencial Baixa Renda (485)' " & vbNewLine
            SQL += "            WHEN `codclas` = 9106 THEN '11 - Residencial Baixa Renda (694)' " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 5000 AND 5999 THEN '12 - Rural' " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 6100 AND 6199 THEN '13 - Poder Público Municipal' " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 6200 AND 6299 THEN '14 - Poder Público Estadual' " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 6300 AND 6399 THEN '15 - Poder Público Federal' " & vbNewLine
            SQL += "            ELSE '16 - Indefinido' " & vbNewLine
            SQL += "		END AS `classe_faturada`, " & vbNewLine
            ' BUSCAVALORITEM reads one item code out of ITENSSERV. FORMAT(x, 2) gives a
            ' two-decimal string with comma thousands separators, and REPLACE removes the commas:
            ' 1234.5 becomes '1,234.50' and then '1234.50'. Rates are returned whatever the
            ' reference month is.
            SQL += "        REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030002'),2),',','') AS 'aliq_icms_fx01', " & vbNewLine
            ' Base and tax amounts count only when mesano_ref equals the requested month;
            ' otherwise they are 0. An invoice selected because it was billed in this month but
            ' references another month therefore brings in only the anomes_fat-gated columns.
            SQL += "		IF(`mesano_ref` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030001'), 2), ',', ''), 0) AS `base_icms_fx01`, " & vbNewLine
            ' Adding two formatted strings makes MySQL convert both to numbers, so this column
            ' comes back as a plain number rather than a formatted string.
            SQL += "		IF(`mesano_ref` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030009'), 2), ',', '') + REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302062009'), 2), ',', ''), 0) AS `vlr_icms_fx01`, " & vbNewLine
            SQL += "		REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030013'),2),',','') AS `aliq_icms_fx02`," & vbNewLine
            ' The band-2 base counts only when both the band-2 rate item and the band-2 tax item
            ' are nonzero. Otherwise it is 0, and the same base can appear as diferido_fx2
            ' instead.
            SQL += "		IF(`mesano_ref` =  " & ano_mes & " AND " & classPrincipal.strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030013') <> 0 AND " & classPrincipal.strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030010') <> 0, REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030003'), 2), ',', ''), 0) AS `base_icms_fx02`," & vbNewLine
            SQL += "		IF(`mesano_ref` =  " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030010'), 2), ',', '') + REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302063001'), 2), ',', ''), 0) AS `vlr_icms_fx02`," & vbNewLine
            ' The PIS and COFINS rates read different item codes depending on whether the third
            ' character of `ta` is 'A', the same test used for the demand classes.
            SQL += "		REPLACE(FORMAT(IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '40PIS00001'), " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302990303')), 2), ',','') AS `aliq_pis`, " & vbNewLine
            SQL += "		REPLACE(FORMAT(IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '40COF00001'), " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302990304')), 2), ',','') AS `aliq_cofins`," & vbNewLine
            SQL += "		IF(`mesano_ref` = " & ano_mes & ", IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020033'), 2), ',',''), REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020033'), 2), ',', '')), 0) AS `base_pis_cofins`," & vbNewLine
            ' For 'A' invoices the PIS value adds a second item to the base item; other invoices
            ' use the base item alone. COFINS on the next line follows the same pattern.
            SQL += "		IF(`mesano_ref` = " & ano_mes & ", IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020029'), 2), ',', '') + REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302062029'), 2), ',', ''), REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020029'), 2), ',', '')), 0) AS `vlr_pis`," & vbNewLine
            SQL += "		IF(`mesano_ref` = " & ano_mes & ", IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020030'), 2), ',', '') + REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302062030'), 2), ',', ''), REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020030'), 2), ',', '')), 0) AS `vlr_cofins`," & vbNewLine
            ' ST amounts: the rate is always read, while the base and tax each add two items and
            ' count only for the reference month.
            SQL += "            REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0601020001'), 2), ',', '') AS `aliq_icms_sub`," & vbNewLine
            SQL += "            IF(`mesano_ref` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0602010001'), 2), ',', '') + REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0604010001'), 2), ',', ''), 0) AS `base_icms_sub`," & vbNewLine
            SQL += "            IF(`mesano_ref` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0602020001'), 2), ',', '') + REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0604020001'), 2), ',', ''), 0) AS `vlr_icms_sub`," & vbNewLine
            ' diferido_fx1 carries the item's value only when band 1 has a zero rate and zero tax
            ' but that item is nonzero; diferido_fx2 applies the same rule to band 2 with its base
            ' item. Both are 0 outside the reference month.
            SQL += "            IF(`mesano_ref` = " & ano_mes & ", IF(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030002') = 0 AND " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030009') = 0 AND " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020034') <> 0, REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020034'), 2), ',', ''), 0), 0) AS 'diferido_fx1'," & vbNewLine
            SQL += "            IF(`mesano_ref` = " & ano_mes & ", IF(" & classPrincipal.strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030013') = 0 AND " & classPrincipal.strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030010') = 0 AND " & classPrincipal.strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030003') <> 0, REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030003'), 2), ',', ''), 0), 0) AS 'diferido_fx2'," & vbNewLine
            ' From here on the columns are gated on anomes_fat, the billing month, not on
            ' mesano_ref. The four-character codes 9080, 9070, 9040 and 9050 are passed to
            ' BUSCAVALORITEM as they stand.
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,       '9080'), 2), ',', ''), 0.00) AS `total_9080`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000098'), 2), ',', ''), 0.00) AS `9080_01`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000092'), 2), ',', ''), 0.00) AS `9080_02`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000204'), 2), ',', ''), 0.00) AS `9080_03`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000207'), 2), ',', ''), 0.00) AS `9080_05`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000208'), 2), ',', ''), 0.00) AS `9080_06`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000210'), 2), ',', ''), 0.00) AS `9080_07`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,       '9070'), 2), ',', ''), 0.00) AS `total_9070`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000001'), 2), ',', ''), 0.00) AS `9070_01`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000004'), 2), ',', ''), 0.00) AS `9070_02`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000008'), 2), ',', ''), 0.00) AS `9070_03`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000009'), 2), ',', ''), 0.00) AS `9070_04`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,  '907000003'), 2), ',', ''), 0.00) AS `9070_05`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000040'), 2), ',', ''), 0.00) AS `9070_06`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000041'), 2), ',', ''), 0.00) AS `9070_07`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000051'), 2), ',', ''), 0.00) AS `9070_08`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000061'), 2), ',', ''), 0.00) AS `9070_09`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000062'), 2), ',', ''), 0.00) AS `9070_10`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000066'), 2), ',', ''), 0.00) AS `9070_11`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000067'), 2), ',', ''), 0.00) AS `9070_12`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000076'), 2), ',', ''), 0.00) AS `9070_13`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000078'), 2), ',', ''), 0.00) AS `9070_14`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000079'), 2), ',', ''), 0.00) AS `9070_15`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000081'), 2), ',', ''), 0.00) AS `9070_16`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000082'), 2), ',', ''), 0.00) AS `9070_17`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000084'), 2), ',', ''), 0.00) AS `9070_18`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000087'), 2), ',', ''), 0.00) AS `9070_19`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000088'), 2), ',', ''), 0.00) AS `9070_20`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000090'), 2), ',', ''), 0.00) AS `9070_21`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000091'), 2), ',', ''), 0.00) AS `9070_22`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000092'), 2), ',', ''), 0.00) AS `9070_23`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000096'), 2), ',', ''), 0.00) AS `9070_24`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000097'), 2), ',', ''), 0.00) AS `9070_25`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000099'), 2), ',', ''), 0.00) AS `9070_26`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000100'), 2), ',', ''), 0.00) AS `9070_27`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,       '9040'), 2), ',', ''), 0.00) AS `servicos_taxados_1`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,       '9050'), 2), ',', ''), 0.00) AS `servicos_taxados_2`, " & vbNewLine
            ' servicos_taxados_3 reads the same item as 9070_08. Likewise eusd_2, eusd_3, encargos
            ' and convenio read the same items as 9070_19, 9070_22, 9080_01 and 9080_06.
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000051'), 2), ',', ''), 0.00) AS `servicos_taxados_3`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020032'), 2), ',', ''), 0.00) AS `eusd_1`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000087'), 2), ',', ''), 0.00) AS `eusd_2`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000091'), 2), ',', ''), 0.00) AS `eusd_3`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000098'), 2), ',', ''), 0.00) AS `encargos`, " & vbNewLine
            SQL += "        IF(`anomes_fat` = " & ano_mes & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000208'), 2), ',', ''), 0.00) AS `convenio` " & vbNewLine
            SQL += "FROM " & classPrincipal.strBD_Faturamento & ".`nf` " & vbNewLine
            ' Picks invoices billed in or referencing the month, plus status-'C' invoices whose
            ' datast lies within the month but in a different billing month. For example, datast
            ' '2024-03-15…' becomes '2024-03' and then '202403' for that comparison.
            SQL += "WHERE ((`anomes_fat` = " & ano_mes & " OR `mesano_ref` = " & ano_mes & ") OR (`nf`.`flgst` = 'C' AND `nf`.`anomes_fat` <> REPLACE(LEFT(`nf`.`datast`, 7),'-','') AND `nf`.`datast` BETWEEN '" & di_data & "' AND '" & df_data & "'))) AS `subquery` " & vbNewLine
        Else
            ' Reduced query: ICMS, ST and all the exempt-derived columns are fixed at '0', and the
            ' whole invoice total `valortot` becomes the deferred amount. The loop therefore
            ' writes only deferred and CFOP rows with a nonzero valor_contabil, plus zero-valued
            ' aliquota detail rows.
            SQL = "SELECT `numnf`, `valortot`, `cfop`, `fase`, `grupo`, `codclas`, `uf`, `ibge`, `zona`, `livro`, `conta`," & vbNewLine
            SQL += "      `classe_faturada`, `aliq_icms_fx01`, `base_icms_fx01`, `vlr_icms_fx01`, `aliq_icms_fx02`, `base_icms_fx02`, `vlr_icms_fx02`, " & vbNewLine
            SQL += "      `aliq_pis`, `aliq_cofins`, `base_pis_cofins`, `vlr_pis`, `vlr_cofins`, " & vbNewLine
            SQL += "      `aliq_icms_sub`, `base_icms_sub`, `vlr_icms_sub`, `diferido`, `receita_financeira`, `servicos_taxados`, " & vbNewLine
            SQL += "      `eusd`, `encargos`, `convenio` " & vbNewLine
            SQL += "FROM( " & vbNewLine
            SQL += "SELECT `numnf`, `valortot`, `cfop`, `fase`, `grupo`, `codclas`, `uf`, `ibge`, `zona`, `livro`, `conta`," & vbNewLine
            SQL += "    CASE " & vbNewLine
            SQL += "      WHEN LEFT(MID(`ta`, 3, 2), 1) = 'A' THEN " & vbNewLine
            SQL += "		CASE " & vbNewLine
            SQL += "		  WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('AS', 'AX') THEN '03 - Demanda Contratada (COOPER)' " & vbNewLine
            SQL += " 		  WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('A3') THEN '02 - Demanda Contratada (69)' " & vbNewLine
            SQL += "		  ELSE '01 - Demanda Contratada' " & vbNewLine
            SQL += "		END " & vbNewLine
            SQL += "	  WHEN `codclas` BETWEEN 0 AND 3999 THEN '00 - Industrial' " & vbNewLine
            SQL += "	  WHEN `codclas` BETWEEN 4000 AND 4999 THEN " & vbNewLine
            SQL += "		CASE " & vbNewLine
            SQL += "		  WHEN LEFT(`codclas`, 2) = 42 THEN '06 - Serviço de Transporte' " & vbNewLine
            SQL += "		  WHEN LEFT(`codclas`, 2) = 43 THEN '05 - Serviço de Comunicação' " & vbNewLine
            SQL += "		  ELSE '04 - Comercial' " & vbNewLine
            SQL += "		END " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 6400 AND 6499 THEN '07 - Iluminação Pública' " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 7100 AND 7199 OR `codclas` BETWEEN 7300 AND 7999 THEN '08 - Serviço Público' " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 7200 AND 7299 THEN '08 - Serviço Público' " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 8000 AND 8999 THEN '09 - Consumo Próprio' " & vbNewLine
            SQL += "            WHEN `codclas` = 9101 THEN '10 - Residencial Normal' " & vbNewLine
            SQL += "            WHEN `codclas` = 9104 THEN '11 - Residencial Baixa Renda (246)' " & vbNewLine
            SQL += "            WHEN `codclas` = 9105 THEN '11 - Residencial Baixa Renda (485)' " & vbNewLine
            SQL += "            WHEN `codclas` = 9106 THEN '11 - Residencial Baixa Renda (694)' " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 5000 AND 5999 THEN '12 - Rural' " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 6100 AND 6199 THEN '13 - Poder Público Municipal' " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 6200 AND 6299 THEN '14 - Poder Público Estadual' " & vbNewLine
            SQL += "            WHEN `codclas` BETWEEN 6300 AND 6399 THEN '15 - Poder Público Federal' " & vbNewLine
            SQL += "            ELSE '16 - Indefinido' " & vbNewLine
            SQL += "		END AS `classe_faturada`, " & vbNewLine
            SQL += "        '0' AS `aliq_icms_fx01`, '0' AS `base_icms_fx01`, '0' AS `vlr_icms_fx01`, '0' AS `aliq_icms_fx02`, '0' AS `base_icms_fx02`, '0' AS `vlr_icms_fx02`, " & vbNewLine
            SQL += "		REPLACE(FORMAT(IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '40PIS00001'), " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302990303')), 2), ',','') AS `aliq_pis`, " & vbNewLine
            SQL += "		REPLACE(FORMAT(IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '40COF00001'), " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302990304')), 2), ',','') AS `aliq_cofins`," & vbNewLine
            SQL += "		IF(`mesano_ref` = " & ano_mes & ", IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020033'), 2), ',',''), REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020033'), 2), ',', '')), 0) AS `base_pis_cofins`," & vbNewLine
            SQL += "		IF(`mesano_ref` = " & ano_mes & ", IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020029'), 2), ',', '') + REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302062029'), 2), ',', ''), REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020029'), 2), ',', '')), 0) AS `vlr_pis`," & vbNewLine
            SQL += "		IF(`mesano_ref` = " & ano_mes & ", IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020030'), 2), ',', '') + REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302062030'), 2), ',', ''), REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020030'), 2), ',', '')), 0) AS `vlr_cofins`," & vbNewLine
            SQL += "		'0' AS `aliq_icms_sub`, '0' AS `base_icms_sub`, '0' AS `vlr_icms_sub`, `valortot` AS diferido, '0' AS `receita_financeira`, '0'  AS `servicos_taxados`, " & vbNewLine
            SQL += "		'0' AS `eusd`, '0' AS `encargos`, '0' AS `convenio` " & vbNewLine
            SQL += "FROM " & classPrincipal.strBD_Faturamento & ".`nf` " & vbNewLine
            ' Unlike the full query, this one excludes every status-'C' invoice and applies no
            ' date-range test.
            SQL += "WHERE ((`anomes_fat` = " & ano_mes & " OR `mesano_ref` = " & ano_mes & ") AND (`nf`.`flgst` <> 'C' ))) AS `subquery` " & vbNewLine
        End If

        ' If the query fails or returns no rows, the loop is skipped and the routine still writes
        ' the month-level rows from the empty detail tables.
        If classMySQL.Consultar(SQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                While Not rst.EOF
                    ' Each row overwrites strIBGE. After the loop it holds the last row's ibge,
                    ' and that value is what the later `resumo_aliquota` rows use.
                    strIBGE = rst.Fields("ibge").Value
                    ' Numbers come back as text with a '.' decimal. They are switched to ','
                    ' before CDbl and switched back with Replace when written. For example,
                    ' "12.50" becomes "12,50", then 12.5, then "12,5", then "12.5". The round trip
                    ' relies on a culture whose decimal separator is a comma.
                    dblIsentas = CDbl(Replace(rst.Fields("receita_financeira").Value, ".", ",")) + CDbl(Replace(rst.Fields("servicos_taxados").Value, ".", ","))
                    ' For an invoice whose numnf equals 60905, isentas is set to zero. It then
                    ' gets no isentas row from this block and adds nothing through dblIsentas to
                    ' the 5.949 total.
                    If CDbl(rst.Fields("numnf").Value) = 60905 Then
                        dblIsentas = 0
                    End If
                    ' The test is for any nonzero value, so a negative financial-plus-service
                    ' amount is still recorded. The other exempt kinds below require a positive
                    ' value.
                    If dblIsentas <> 0 Then
                        ' One `resumo_isentas` row per invoice for the financial and taxed-service
                        ' share, with the two parts kept in separate columns next to their
                        ' combined total.
                        SQL = "INSERT INTO `resumo_isentas` SET " & vbNewLine
                        SQL += "`ano_mes`=" & ano_mes & ", " & vbNewLine
                        SQL += "`cfop`='" & rst.Fields("cfop").Value & "', " & vbNewLine
                        SQL += "`grupo`='" & rst.Fields("grupo").Value & "', " & vbNewLine
                        SQL += "`fase`='" & rst.Fields("fase").Value & "', " & vbNewLine
                        SQL += "`classe`='" & rst.Fields("codclas").Value & "', " & vbNewLine
                        SQL += "`classe_faturada`='" & rst.Fields("classe_faturada").Value & "', " & vbNewLine
                        SQL += "`ibge`='" & strIBGE & "', " & vbNewLine
                        SQL += "`uf`='" & rst.Fields("uf").Value & "', " & vbNewLine
                        SQL += "`num_nf`=" & rst.Fields("numnf").Value & ", " & vbNewLine
                        SQL += "`isentas`=" & Replace(dblIsentas, ",", ".") & ", " & vbNewLine
                        SQL += "`isentas_financeiro`=" & Replace(rst.Fields("receita_financeira").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`base_pis_cofins`=" & Replace(rst.Fields("base_pis_cofins").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`valor_cofins`=" & Replace(rst.Fields("vlr_cofins").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`valor_pis`=" & Replace(rst.Fields("vlr_pis").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`isentas_servico_taxado`=" & Replace(rst.Fields("servicos_taxados").Value, ",", ".") & " "
                        If Not classMySQL.Executar(SQL, True, True, 0) Then
                            blnRetorno = False
                            Exit Function
                        End If
                    End If
                    ' These amounts are reset for each row so that a skipped or null value never
                    ' carries over from the previous invoice. The string is converted implicitly
                    ' on assignment.
                    dblIsentasEusd = 0
                    If Not IsDBNull(rst.Fields("encargos").Value) Then
                        dblIsentasEusd = Replace(rst.Fields("eusd").Value, ".", ",")
                    End If
                    If dblIsentasEusd > 0 Then
                        ' A separate `resumo_isentas` row holds the eusd amount as isentas,
                        ' without the financial or service breakdown columns.
                        SQL = "INSERT INTO `resumo_isentas` SET " & vbNewLine
                        SQL += "`ano_mes`=" & ano_mes & ", " & vbNewLine
                        SQL += "`cfop`='" & rst.Fields("cfop").Value & "', " & vbNewLine
                        SQL += "`grupo`='" & rst.Fields("grupo").Value & "', " & vbNewLine
                        SQL += "`fase`='" & rst.Fields("fase").Value & "', " & vbNewLine
                        SQL += "`classe`='" & rst.Fields("codclas").Value & "', " & vbNewLine
                        SQL += "`classe_faturada`='" & rst.Fields("classe_faturada").Value & "', " & vbNewLine
                        SQL += "`base_pis_cofins`=" & Replace(rst.Fields("base_pis_cofins").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`valor_cofins`=" & Replace(rst.Fields("vlr_cofins").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`valor_pis`=" & Replace(rst.Fields("vlr_pis").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`ibge`='" & strIBGE & "', " & vbNewLine
                        SQL += "`uf`='" & rst.Fields("uf").Value & "', " & vbNewLine
                        SQL += "`num_nf`=" & rst.Fields("numnf").Value & ", " & vbNewLine
                        SQL += "`isentas`=" & Replace(rst.Fields("eusd").Value, ",", ".") & " "
                        If Not classMySQL.Executar(SQL, True, True, 0) Then
                            blnRetorno = False
                            Exit Function
                        End If
                    End If
                    ' The encargos amount follows the same rule: read when not null, and written
                    ' as its own isentas row only when positive.
                    dblEncargos = 0
                    If Not IsDBNull(rst.Fields("encargos").Value) Then
                        dblEncargos = Replace(rst.Fields("encargos").Value, ".", ",")
                    End If
                    If dblEncargos > 0 Then
                        SQL = "INSERT INTO `resumo_isentas` SET " & vbNewLine
                        SQL += "`ano_mes`=" & ano_mes & ", " & vbNewLine
                        SQL += "`cfop`='" & rst.Fields("cfop").Value & "', " & vbNewLine
                        SQL += "`grupo`='" & rst.Fields("grupo").Value & "', " & vbNewLine
                        SQL += "`fase`='" & rst.Fields("fase").Value & "', " & vbNewLine
                        SQL += "`ibge`='" & strIBGE & "', " & vbNewLine
                        SQL += "`classe`='" & rst.Fields("codclas").Value & "', " & vbNewLine
                        SQL += "`classe_faturada`='" & rst.Fields("classe_faturada").Value & "', " & vbNewLine
                        SQL += "`uf`='" & rst.Fields("uf").Value & "', " & vbNewLine
                        SQL += "`base_pis_cofins`=" & Replace(rst.Fields("base_pis_cofins").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`valor_cofins`=" & Replace(rst.Fields("vlr_cofins").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`valor_pis`=" & Replace(rst.Fields("vlr_pis").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`num_nf`=" & rst.Fields("numnf").Value & ", " & vbNewLine
                        SQL += "`isentas`=" & Replace(rst.Fields("encargos").Value, ",", ".") & " "
                        If Not classMySQL.Executar(SQL, True, True, 0) Then
                            blnRetorno = False
                            Exit Function
                        End If
                    End If
                    ' The convenio amount gets its own isentas row when positive. All four exempt
                    ' kinds share the table and are summed together after the loop.
                    dblConvenio = 0
                    If Not IsDBNull(rst.Fields("convenio").Value) Then
                        dblConvenio = Replace(rst.Fields("convenio").Value, ".", ",")
                    End If
                    If dblConvenio > 0 Then
                        SQL = "INSERT INTO `resumo_isentas` SET " & vbNewLine
                        SQL += "`ano_mes`=" & ano_mes & ", " & vbNewLine
                        SQL += "`cfop`='" & rst.Fields("cfop").Value & "', " & vbNewLine
                        SQL += "`grupo`='" & rst.Fields("grupo").Value & "', " & vbNewLine
                        SQL += "`fase`='" & rst.Fields("fase").Value & "', " & vbNewLine
                        SQL += "`ibge`='" & strIBGE & "', " & vbNewLine
                        SQL += "`classe`='" & rst.Fields("codclas").Value & "', " & vbNewLine
                        SQL += "`classe_faturada`='" & rst.Fields("classe_faturada").Value & "', " & vbNewLine
                        SQL += "`base_pis_cofins`=" & Replace(rst.Fields("base_pis_cofins").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`valor_cofins`=" & Replace(rst.Fields("vlr_cofins").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`valor_pis`=" & Replace(rst.Fields("vlr_pis").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`uf`='" & rst.Fields("uf").Value & "', " & vbNewLine
                        SQL += "`num_nf`=" & rst.Fields("numnf").Value & ", " & vbNewLine
                        SQL += "`isentas`=" & Replace(rst.Fields("convenio").Value, ",", ".") & " "
                        If Not classMySQL.Executar(SQL, True, True, 0) Then
                            blnRetorno = False
                            Exit Function
                        End If
                    End If
                    ' dblDiferido stays set after this block and feeds dblOutrasICMS below, even
                    ' when it is zero or negative and no deferred row was written.
                    dblDiferido = 0

                    If Not IsDBNull(rst.Fields("diferido").Value) Then
                        dblDiferido = Replace(rst.Fields("diferido").Value, ".", ",")
                    End If
                    If dblDiferido > 0 Then
                        ' Deferred rows also carry zona, livro and conta, which the exempt rows do
                        ' not.
                        SQL = "INSERT INTO `resumo_diferido` SET " & vbNewLine
                        SQL += "`ano_mes`=" & ano_mes & ", " & vbNewLine
                        SQL += "`cfop`='" & rst.Fields("cfop").Value & "', " & vbNewLine
                        SQL += "`zona`='" & rst.Fields("zona").Value & "', " & vbNewLine
                        SQL += "`livro`='" & rst.Fields("livro").Value & "', " & vbNewLine
                        SQL += "`conta`='" & rst.Fields("conta").Value & "', " & vbNewLine
                        SQL += "`grupo`='" & rst.Fields("grupo").Value & "', " & vbNewLine
                        SQL += "`fase`='" & rst.Fields("fase").Value & "', " & vbNewLine
                        SQL += "`ibge`='" & strIBGE & "', " & vbNewLine
                        SQL += "`classe`='" & rst.Fields("codclas").Value & "', " & vbNewLine
                        SQL += "`classe_faturada`='" & rst.Fields("classe_faturada").Value & "', " & vbNewLine
                        SQL += "`uf`='" & rst.Fields("uf").Value & "', " & vbNewLine
                        SQL += "`num_nf`=" & rst.Fields("numnf").Value & ", " & vbNewLine
                        SQL += "`base_pis_cofins`=" & Replace(rst.Fields("base_pis_cofins").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`valor_cofins`=" & Replace(rst.Fields("vlr_cofins").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`valor_pis`=" & Replace(rst.Fields("vlr_pis").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`diferido`=" & Replace(rst.Fields("diferido").Value, ",", ".") & " "
                        If Not classMySQL.Executar(SQL, True, True, 0) Then
                            blnRetorno = False
                            Exit Function
                        End If
                    End If
                    ' Per-invoice ICMS figures: the base is band 1 plus band 2, the tax is the two
                    ' band taxes, and the accounting value is the base plus the deferred amount.
                    ' For example, bases of 100 and 50 with a deferred 20 give base 150, outras 20
                    ' and valor_contabil 170.
                    dblBaseICMS = CDbl(Replace(rst.Fields("base_icms_fx01").Value, ".", ",")) + CDbl(Replace(rst.Fields("base_icms_fx02").Value, ".", ","))
                    dblICMS = CDbl(Replace(rst.Fields("vlr_icms_fx01").Value, ".", ",")) + CDbl(Replace(rst.Fields("vlr_icms_fx02").Value, ".", ","))
                    dblOutrasICMS = dblDiferido
                    dblValorContabil = dblBaseICMS + dblOutrasICMS
                    ' Read-modify-write on one ICMS row per cfop and ibge for the month. The first
                    ' invoice inserts the row; later invoices add their base, tax, outras and
                    ' accounting value to it.
                    SQL = "SELECT * FROM `resumo_cfop` " & vbNewLine
                    SQL += "WHERE `tipo`='ICMS' and `cfop` = '" & rst.Fields("cfop").Value & "' AND  `ano_mes` = '" & ano_mes & "' AND `ibge` = '" & strIBGE & "'"
                    If classMySQL.Consultar(SQL, rst2, True, True) Then
                        If rst2.RecordCount > 0 Then
                            ' The update adds only the four ICMS totals. The PIS/COFINS columns
                            ' keep the values from the invoice that first created the row.
                            SQL = "UPDATE `resumo_cfop` SET " & vbNewLine
                            SQL += "`base_calculo`=" & Replace(CDbl(rst2.Fields("base_calculo").Value) + dblBaseICMS, ",", ".") & ", " & vbNewLine
                            SQL += "`imposto`=" & Replace(CDbl(rst2.Fields("imposto").Value) + dblICMS, ",", ".") & ", " & vbNewLine
                            SQL += "`outras`=" & Replace(CDbl(rst2.Fields("outras").Value) + dblOutrasICMS, ",", ".") & ", " & vbNewLine
                            SQL += "`valor_contabil`=" & Replace(CDbl(rst2.Fields("valor_contabil").Value) + dblValorContabil, ",", ".") & " " & vbNewLine
                            SQL += "WHERE `tipo`='ICMS' and `cfop` = '" & rst.Fields("cfop").Value & "' AND  `ano_mes` = '" & ano_mes & "' AND `ibge` = '" & strIBGE & "'"
                        Else
                            SQL = "INSERT INTO `resumo_cfop` SET " & vbNewLine
                            SQL += "`ano_mes`=" & ano_mes & ", " & vbNewLine
                            SQL += "`cfop`='" & rst.Fields("cfop").Value & "', " & vbNewLine
                            SQL += "`uf`='" & rst.Fields("uf").Value & "', " & vbNewLine
                            SQL += "`base_calculo`=" & Replace(dblBaseICMS, ",", ".") & ", " & vbNewLine
                            SQL += "`imposto`=" & Replace(dblICMS, ",", ".") & ", " & vbNewLine
                            SQL += "`outras`=" & Replace(dblOutrasICMS, ",", ".") & ", " & vbNewLine
                            SQL += "`valor_contabil`=" & Replace(dblValorContabil, ",", ".") & ", " & vbNewLine
                            SQL += "`tipo`='ICMS', " & vbNewLine
                            SQL += "`ibge`='" & strIBGE & "', " & vbNewLine
                            SQL += "`base_pis_cofins`=" & Replace(rst.Fields("base_pis_cofins").Value, ",", ".") & ", " & vbNewLine
                            SQL += "`valor_cofins`=" & Replace(rst.Fields("vlr_cofins").Value, ",", ".") & ", " & vbNewLine
                            SQL += "`valor_pis`=" & Replace(rst.Fields("vlr_pis").Value, ",", ".") & "  "
                        End If
                        If Not classMySQL.Executar(SQL, True, True, 0) Then
                            blnRetorno = False
                            Exit Function
                        End If
                        ' rst2 is closed only on this success path, before it is reused for the
                        ' 5.949 lookup.
                        rst2.Close()
                    End If
                    ' The sum uses the raw per-row values, including negative eusd, encargos or
                    ' convenio amounts that got no isentas row. For example, 10 + 5 + 2 + 0 adds
                    ' 17 to both isentas and valor_contabil.
                    dblTotalIsentas = dblIsentas + dblIsentasEusd + dblEncargos + dblConvenio
                    SQL = "SELECT * FROM `resumo_cfop` " & vbNewLine
                    ' Every invoice's exempt total goes into a single CFOP '5.949' ICMS row per
                    ' ibge, whatever the invoice's own cfop is.
                    SQL += "WHERE `tipo`='ICMS' and `cfop` = '5.949' AND  `ano_mes` = '" & ano_mes & "' AND `ibge` = '" & strIBGE & "'"
                    If classMySQL.Consultar(SQL, rst2, True, True) Then
                        If rst2.RecordCount > 0 Then
                            SQL = "UPDATE `resumo_cfop` SET " & vbNewLine
                            SQL += "`isentas`=" & Replace(CDbl(rst2.Fields("isentas").Value) + dblTotalIsentas, ",", ".") & ", " & vbNewLine
                            SQL += "`valor_contabil`=" & Replace(CDbl(rst2.Fields("valor_contabil").Value) + dblTotalIsentas, ",", ".") & " " & vbNewLine
                            SQL += "WHERE `tipo`='ICMS' and `cfop` = '5.949' AND  `ano_mes` = '" & ano_mes & "' AND `ibge` = '" & strIBGE & "'"
                        Else
                            ' When the 5.949 row is first created, base, tax and outras are set to
                            ' 0, so later updates only need to add isentas and the accounting
                            ' value.
                            SQL = "INSERT INTO `resumo_cfop` SET " & vbNewLine
                            SQL += "`ano_mes`=" & ano_mes & ", " & vbNewLine
                            SQL += "`cfop`='5.949', " & vbNewLine
                            SQL += "`uf`='" & rst.Fields("uf").Value & "', " & vbNewLine
                            SQL += "`isentas`=" & Replace(dblTotalIsentas, ",", ".") & ", " & vbNewLine
                            SQL += "`valor_contabil`=" & Replace(dblTotalIsentas, ",", ".") & ", " & vbNewLine
                            SQL += "`base_calculo`=0, " & vbNewLine
                            SQL += "`imposto`=0, " & vbNewLine
                            SQL += "`outras`=0, " & vbNewLine
                            SQL += "`tipo`='ICMS', " & vbNewLine
                            SQL += "`ibge`='" & strIBGE & "', " & vbNewLine
                            SQL += "`base_pis_cofins`=" & Replace(rst.Fields("base_pis_cofins").Value, ",", ".") & ", " & vbNewLine
                            SQL += "`valor_cofins`=" & Replace(rst.Fields("vlr_cofins").Value, ",", ".") & ", " & vbNewLine
                            SQL += "`valor_pis`=" & Replace(rst.Fields("vlr_pis").Value, ",", ".") & "  "
                        End If
                        If Not classMySQL.Executar(SQL, True, True, 0) Then
                            blnRetorno = False
                            Exit Function
                        End If
                        rst2.Close()
                    End If
                    ' An ST detail row is written only for a positive ST tax. These rows are
                    ' grouped into `resumo_cfop` after the loop.
                    If CDbl(rst.Fields("vlr_icms_sub").Value) > 0 Then
                        SQL = "INSERT INTO `resumo_icms_st` SET " & vbNewLine
                        SQL += "`ano_mes`=" & ano_mes & ", " & vbNewLine
                        SQL += "`cfop`='" & rst.Fields("cfop").Value & "', " & vbNewLine
                        SQL += "`uf`='" & rst.Fields("uf").Value & "', " & vbNewLine
                        SQL += "`base_icms`=" & Replace(rst.Fields("base_icms_sub").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`imposto_icms_st`=" & Replace(rst.Fields("vlr_icms_sub").Value, ",", ".") & ", " & vbNewLine
                        SQL += "`num_nf`=" & rst.Fields("numnf").Value & ", " & vbNewLine
                        SQL += "`classe`='" & rst.Fields("codclas").Value & "', " & vbNewLine
                        SQL += "`grupo`='" & rst.Fields("grupo").Value & "', " & vbNewLine
                        SQL += "`ibge`='" & strIBGE & "', " & vbNewLine
                        SQL += "`fase`='" & rst.Fields("fase").Value & "' "
                        If Not classMySQL.Executar(SQL, True, True, 0) Then
                            blnRetorno = False
                            Exit Function
                        End If
                    End If
                    ' Every invoice writes an aliquota detail row, even with all-zero values. The
                    ' rates are inserted as returned, without the decimal switch used for the
                    ' amounts.
                    SQL = "INSERT INTO `aux_resumo_aliquota` SET " & vbNewLine
                    SQL += "`ano_mes`=" & ano_mes & ", " & vbNewLine
                    SQL += "`aliquota_fx1`=" & rst.Fields("aliq_icms_fx01").Value & ", " & vbNewLine
                    SQL += "`aliquota_fx2`=" & rst.Fields("aliq_icms_fx02").Value & ", " & vbNewLine
                    SQL += "`base_fx1`=" & Replace(rst.Fields("base_icms_fx01").Value, ",", ".") & ", " & vbNewLine
                    SQL += "`base_fx2`=" & Replace(rst.Fields("base_icms_fx02").Value, ",", ".") & ", " & vbNewLine
                    SQL += "`imposto_fx1`=" & Replace(rst.Fields("vlr_icms_fx01").Value, ",", ".") & ", " & vbNewLine
                    SQL += "`imposto_fx2`=" & Replace(rst.Fields("vlr_icms_fx02").Value, ",", ".") & " " & vbNewLine
                    If Not classMySQL.Executar(SQL, True, True, 0) Then
                        blnRetorno = False
                        Exit Function
                    End If
                    rst.MoveNext()
                End While
            End If
            rst.Close()
        End If

        ' From here on dblIsentas holds the month total read from `resumo_isentas`, no longer the
        ' per-row value.
        dblIsentas = 0

        ' The sum covers all four exempt kinds written in the loop. SUM over no rows gives NULL,
        ' which is treated as 0, so a zero-rate row is inserted even for an empty month.
        SQL = "Select SUM(IFNULL(`isentas`,0)) valor_isentas FROM `resumo_isentas` WHERE `ano_mes` =" & ano_mes
        If classMySQL.Consultar(SQL, rst, True, True) Then
            If IsDBNull(rst.Fields("valor_isentas").Value) Then
                dblIsentas = 0
            Else
                dblIsentas = rst.Fields("valor_isentas").Value
            End If
            ' The rate-0 row starts with valor_contabil equal to isentas. The deferred step below
            ' overwrites valor_contabil and fills outras.
            SQL = "INSERT INTO `resumo_aliquota` SET " & vbNewLine
            SQL += "`ano_mes`=" & ano_mes & ", " & vbNewLine
            SQL += "`ibge`='" & strIBGE & "', " & vbNewLine
            SQL += "`uf`='" & StrUF & "', " & vbNewLine
            SQL += "`aliquota`=0, " & vbNewLine
            SQL += "`valor_contabil`=" & Replace(dblIsentas, ",", ".") & ", " & vbNewLine
            SQL += "`isentas`=" & Replace(dblIsentas, ",", ".") & " "
            If Not classMySQL.Executar(SQL, True, True, 0) Then
                blnRetorno = False
                Exit Function
            End If
            rst.Close()
        End If

        ' The deferred total updates the rate-0 row inserted just above, so the update finds no
        ' row if that insert step was skipped. For example, isentas 300 and deferred 200 give
        ' valor_contabil 500 and outras 200.
        SQL = "Select SUM(IFNULL(`diferido`,0)) valor_diferido FROM `resumo_diferido` WHERE `ano_mes` =" & ano_mes
        If classMySQL.Consultar(SQL, rst, True, True) Then
            If IsDBNull(rst.Fields("valor_diferido").Value) Then
                dblDiferido = 0
            Else
                dblDiferido = rst.Fields("valor_diferido").Value
            End If
            dblTotal = dblDiferido + dblIsentas
            SQL = "UPDATE `resumo_aliquota` SET " & vbNewLine
            SQL += "`valor_contabil`=" & Replace(dblTotal, ",", ".") & ", " & vbNewLine
            SQL += "`outras`=" & Replace(dblDiferido, ",", ".") & " " & vbNewLine
            SQL += " WHERE `ano_mes`=" & ano_mes & " AND `aliquota`= 0 AND `ibge` = '" & strIBGE & "'"
            If Not classMySQL.Executar(SQL, True, True, 0) Then
                blnRetorno = False
                Exit Function
            End If
            rst.Close()
        End If
        ' ST detail is grouped by cfop, uf and ibge and inserted as tipo 'ST' rows. It does not
        ' clash with the ICMS rows because `tipo` differs and the table was cleared for the month
        ' at the start.
        SQL = "SELECT `cfop`, `uf`, `ibge`, " & vbNewLine
        SQL += " SUM(IFNULL(`base_icms`, 0)) AS base_icms_st,  " & vbNewLine
        SQL += " SUM(IFNULL(`imposto_icms_st`, 0)) AS imposto_icms_st  " & vbNewLine
        SQL += " FROM `resumo_icms_st` " & vbNewLine
        SQL += "WHERE `ano_mes` = '" & ano_mes & "' " & vbNewLine
        SQL += "GROUP BY `cfop`, `uf`, `ibge` ORDER BY `cfop` "
        If classMySQL.Consultar(SQL, rst, True, True) Then
            While Not rst.EOF
                SQL = "INSERT INTO `resumo_cfop` SET " & vbNewLine
                SQL += "`ano_mes`=" & ano_mes & ", " & vbNewLine
                SQL += "`cfop`='" & rst.Fields("cfop").Value & "', " & vbNewLine
                SQL += "`base_calculo`=" & Replace(rst.Fields("base_icms_st").Value, ",", ".") & ", " & vbNewLine
                SQL += "`imposto`=" & Replace(rst.Fields("imposto_icms_st").Value, ",", ".") & ", " & vbNewLine
                SQL += "`uf`='" & rst.Fields("uf").Value & "', " & vbNewLine
                SQL += "`ibge`='" & rst.Fields("ibge").Value & "', " & vbNewLine
                SQL += "`tipo`='ST' "
                If Not classMySQL.Executar(SQL, True, True, 0) Then
                    blnRetorno = False
                    Exit Function
                End If
                rst.MoveNext()
            End While
            rst.Close()
        End If

        ' Band-1 totals are taken per rate. Only the groups at exactly 12 and 17 are kept, each by
        ' assignment; any other band-1 rate is left out of the rate rows.
        SQL = "SELECT `aliquota_fx1`, SUM(`base_fx1`) base1, SUM(`imposto_fx1`) imposto1 FROM `aux_resumo_aliquota` WHERE `ano_mes` =" & ano_mes & " GROUP BY `aliquota_fx1` "
        If classMySQL.Consultar(SQL, rst, True, True) Then
            While Not rst.EOF
                If rst.Fields("aliquota_fx1").Value = 12 Then
                    dblBaseICMS_01 = rst.Fields("base1").Value
                    dblICMS_01 = rst.Fields("imposto1").Value
                ElseIf rst.Fields("aliquota_fx1").Value = 17 Then
                    dblBaseICMS_02 = rst.Fields("base1").Value
                    dblICMS_02 = rst.Fields("imposto1").Value
                End If
                rst.MoveNext()
            End While
            rst.Close()
        End If
        ' All band-2 base and tax, whatever the band-2 rate, is added to the 17 bucket. For
        ' example, a band-1 base of 1000 at 17 plus a band-2 base of 400 gives 1400. IFNULL keeps
        ' an empty month at 0.
        SQL = "SELECT IFNULL(SUM(`base_fx2`), 0) base2, IFNULL(SUM(`imposto_fx2`), 0) imposto2 FROM `aux_resumo_aliquota` WHERE `ano_mes` =" & ano_mes
        If classMySQL.Consultar(SQL, rst, True, True) Then
            dblBaseICMS_02 += IIf(IsDBNull(rst.Fields("base2").Value), 0, rst.Fields("base2").Value)
            dblICMS_02 += IIf(IsDBNull(rst.Fields("imposto2").Value), 0, rst.Fields("imposto2").Value)
            rst.Close()
        End If
        ' The 12% row uses the base as valor_contabil and is inserted even when both values are
        ' zero.
        SQL = "INSERT INTO `resumo_aliquota` SET " & vbNewLine
        SQL += "`ano_mes`=" & ano_mes & ", " & vbNewLine
        SQL += "`ibge`='" & strIBGE & "', " & vbNewLine
        SQL += "`uf`='" & StrUF & "', " & vbNewLine
        SQL += "`aliquota`=12, " & vbNewLine
        SQL += "`valor_contabil`=" & Replace(dblBaseICMS_01, ",", ".") & ", " & vbNewLine
        SQL += "`imposto`=" & Replace(dblICMS_01, ",", ".") & ", " & vbNewLine
        SQL += "`base_calculo`=" & Replace(dblBaseICMS_01, ",", ".") & " "
        If Not classMySQL.Executar(SQL, True, True, 0) Then
            blnRetorno = False
            Exit Function
        End If

        ' The 17% row combines the band-1 17% totals with all band-2 totals gathered above.
        SQL = "INSERT INTO `resumo_aliquota` SET " & vbNewLine
        SQL += "`ano_mes`=" & ano_mes & ", " & vbNewLine
        SQL += "`ibge`='" & strIBGE & "', " & vbNewLine
        SQL += "`uf`='" & StrUF & "', " & vbNewLine
        SQL += "`aliquota`=17, " & vbNewLine
        SQL += "`valor_contabil`=" & Replace(dblBaseICMS_02, ",", ".") & ", " & vbNewLine
        SQL += "`imposto`=" & Replace(dblICMS_02, ",", ".") & ", " & vbNewLine
        SQL += "`base_calculo`=" & Replace(dblBaseICMS_02, ",", ".") & " "
        If Not classMySQL.Executar(SQL, True, True, 0) Then
            blnRetorno = False
            Exit Function
        End If

        ' Reached only when no write failed, so this returns True.
        Return blnRetorno
    End Function


End Module
