' Lists the invoices of a chosen month in a grid, with tax bases, rates and amounts for each
' invoice and the invoice's NF3e access key; the company is the one in the empresa table. The
' search button, or Enter in the month field, calls buscar, which disables the form behind a
' waiting window and runs buscarC500. buscarC500 reads the company's state and builds one large
' MySQL query over the faturamento database's nf table. It then walks the result row by row and
' looks up each row's access key through buscarChaveEletronicaA or buscarChaveEletronica, chosen
' by the row's group. Only rows that end up with a key are added to dgvBlocoC500, and their count
' goes to lblTotal. Every step reads the month from txtMesAno as MMYYYY.
Imports Apoio.UI
Imports Modulos.classPrincipal
Imports ADODB
Imports Modulos

Public Class FrmConsultaIPIFaturas

    ''' <summary>
    ''' Runs the whole search; Enter in txtMesAno reaches this same handler through PerformClick.
    ''' </summary>
    Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click
        buscar()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps the user from starting a second search while one runs: the form is disabled behind the
    ''' frmAguarde window. The Finally block re-enables the form and closes that window even when
    ''' buscarC500 throws, and the exception still travels up to the click handler.
    ''' </summary>
    Private Sub buscar()
        Dim wait As New frmAguarde
        wait.Show(Me)
        Me.Enabled = False

        Try
            buscarC500()
        Finally
            Me.Enabled = True
            wait.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds and runs the month query, then fills dgvBlocoC500 and lblTotal. dgvBlocoC500 is
    ''' cleared only just before the second query, so an early exit when no company row is found
    ''' leaves the previous result on screen.
    ''' </summary>
    Private Sub buscarC500()
        Dim sSQL As String
        Dim Rst As New Recordset
        ' Both settings are compared only against "N". Any other value, including the "" default
        ' when the key is absent, takes the other branch: no state filter for impMG, and the
        ' stricter WHERE that drops flgst 'C' rows for empresaFiscalRio.
        Dim impMG As String = ModPrincipal.getConfig("imprimir.mg", "")
        Dim empresaFiscalRio As String = ModPrincipal.getConfig("empresa.fiscal.rio", "")

        Dim txtN As String = ""

        Dim ctContador As Integer = 0
        Dim chaveEletronica As String = ""

        ' txtMesAno is read as MMYYYY. For "032024", txtAno is "2024" and txtMes is "03". mesano
        ' becomes the integer 202403, year first, matching anomes_fat and mesano_ref, and diasMes
        ' is 31. Text not in that form makes DaysInMonth or the Integer conversion throw, and
        ' buscar lets that exception through after restoring the form.
        Dim txtAno As String = Mid(txtMesAno.Text, 3, 4)
        Dim txtMes As String = Mid(txtMesAno.Text, 1, 2)
        Dim mesano As Integer = txtAno & txtMes
        Dim diasMes As Integer = DateTime.DaysInMonth(txtAno, txtMes)

        ' ISO strings for the month's first and last day, e.g. "2024-03-01" and "2024-03-31". They
        ' bound the datast filter and the upper end of the emission-date check.
        Dim dataInicio As String = txtAno & "-" & txtMes & "-" & "01"
        Dim dataFim As String = txtAno & "-" & txtMes & "-" & diasMes
        Dim dataLimite As String

        ' Finds the last day of the previous month. For dataRef 2024-03-01, AddMonths(-1) gives
        ' 2024-02-01, whose Day is 1 and whose month has 29 days, so AddDays(-1 + 29) lands on
        ' 2024-02-29 and dataLimite becomes "2024-02-29".
        Dim dataRef As Date = CDate(dataInicio)
        Dim ultimoDiaMesAnt As DateTime = dataRef.AddMonths(-1).AddDays(-dataRef.AddMonths(-1).Day + DateTime.DaysInMonth(dataRef.AddMonths(-1).Year, dataRef.AddMonths(-1).Month))
        dataLimite = Format(ultimoDiaMesAnt, "yyyy-MM-dd")

        Dim dgv_legenda As String
        Dim dgv_nota As String
        Dim dgv_valor_nota As String
        Dim dgv_uf As String
        Dim dgv_ibge As String
        Dim dgv_zona As String
        Dim dgv_livro As String
        Dim dgv_conta As String
        Dim dgv_data_emissao As String
        Dim dgv_st As String
        Dim dgv_classe_faturada As String
        Dim dgv_aliq_icms_fx01 As String
        Dim dgv_base_icms_fx01 As String
        Dim dgv_vlr_icms_fx01 As String
        Dim dgv_aliq_icms_fx02 As String
        Dim dgv_base_icms_fx02 As String
        Dim dgv_vlr_icms_fx02 As String
        Dim dgv_aliq_pis As String
        Dim dgv_aliq_cofins As String
        Dim dgv_base_pis_cofins As String
        Dim dgv_vlr_pis As String
        Dim dgv_vlr_cofins As String
        Dim dgv_aliq_icms_sub As String
        Dim dgv_base_icms_sub As String
        Dim dgv_vlr_icms_sub As String
        Dim dgv_receita_financeira As String
        Dim dgv_servico_taxado As String
        Dim dgv_eusd As String
        Dim dgv_encargos As String
        Dim dgv_convenio As String
        Dim dgv_diferido As String
        Dim dgv_chave As String


        ' The company's state, upper-cased, becomes txtN and is used for the uf filter when impMG
        ' is "N". If this query fails, txtN stays "" and the search continues. If it succeeds with
        ' no rows, the user is told and nothing else runs.
        sSQL = "Select `descricao_Estado` FROM `empresa` " & vbCrLf

        If classMySQL.Consultar(sSQL, Rst, True, True) Then

            If Rst.RecordCount > 0 Then
                txtN = IIf(IsDBNull(Rst.Fields("descricao_Estado").Value), "", Rst.Fields("descricao_Estado").Value.ToString.ToUpper)
            Else
                MsgBox("Informações da empresa não localizadas.", MsgBoxStyle.Critical, "Fiscal.Net")
                Rst.Close()
                Exit Sub
            End If

            Rst.Close()
        End If

        sSQL = "SELECT `numnf`, `valortot`, `grupo`, `uf`, `ibge`, `zona`, `livro`, `conta`, `dataem`, `ta`, `anomes_fat`, `mesano_ref`, `flgst`, " & vbCrLf
        sSQL &= "      `classe_faturada`, `aliq_icms_fx01`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/`base_icms_fx01`/*), 2), ',', '')*/ AS `base_icms_fx01`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/`vlr_icms_fx01`/*), 2), ',', '')*/  As `vlr_icms_fx01` , " & vbCrLf
        sSQL &= "      `aliq_icms_fx02`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/`base_icms_fx02`/*), 2), ',', '')*/ AS `base_icms_fx02`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/`vlr_icms_fx02`/*), 2), ',', '')*/ AS `vlr_icms_fx02`, " & vbCrLf
        sSQL &= "      `aliq_pis`, " & vbCrLf
        sSQL &= "      `aliq_cofins`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/`base_pis_cofins`/*), 2), ',', '')*/ AS `base_pis_cofins`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/`vlr_pis`/*), 2), ',', '')*/ AS `vlr_pis`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/`vlr_cofins`/*), 2), ',', '')*/ As `vlr_cofins`, " & vbCrLf
        sSQL &= "      `aliq_icms_sub`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/`base_icms_sub`/*), 2), ',', '')*/ AS `base_icms_sub`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/`vlr_icms_sub`/*), 2), ',', '')*/ AS `vlr_icms_sub`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/`diferido_fx1` + `diferido_fx2`/*), 2), ',', '')*/ As `diferido`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/ROUND((`total_9080` - (`9080_01` + `9080_02` + `9080_03` + /*`9080_04` +*/ `9080_05` + `9080_06` + `9080_07`)) -  " & vbCrLf
        sSQL &= "               (`total_9070` - (`9070_01` + `9070_02` + `9070_03` + `9070_04` + `9070_05` + `9070_06` + `9070_07` + " & vbCrLf
        sSQL &= "                                `9070_08` /*- `9070_09`*/ + `9070_10` + `9070_11` + `9070_12` + `9070_13` + `9070_14` + " & vbCrLf
        sSQL &= "                                `9070_15` + `9070_16` + `9070_17` + `9070_18` + `9070_19` + `9070_20` + `9070_21` + " & vbCrLf
        sSQL &= "                                `9070_22` + `9070_23` + `9070_24` + `9070_25` + `9070_26` + `9070_27` )), 2) + 0/*), 2), ',', '')*/ AS `receita_financeira`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/((`servicos_taxados_1` + `servicos_taxados_2`) - `servicos_taxados_3`)/*), 2), ',', '')*/ AS `servicos_taxados`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/(`eusd_1` - `eusd_2` - `eusd_3`)/*), 2), ',', '')*/ As `eusd`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/`encargos`/*), 2), ',', '')*/ AS `encargos`, " & vbCrLf
        sSQL &= "      /*REPLACE(FORMAT(SUM(*/`convenio`/*), 2), ',', '')*/ As `convenio`" & vbCrLf
        sSQL &= "FROM( " & vbCrLf
        ' Emission date as shown in the grid. A dataem on or before the previous month's last day,
        ' or after the selected month's last day, is replaced by the text of dataRef, the selected
        ' month's first day; any other date is formatted dd/mm/yyyy. With March 2024 selected, a
        ' 2024-02-20 invoice shows the first of March and a 2024-03-15 invoice shows 15/03/2024.
        sSQL &= "SELECT `numnf`, `valortot`, `grupo`, `uf`, `ibge`, `zona`, `livro`, `conta`, CASE WHEN `dataem` <= '" & dataLimite & "' THEN '" & dataRef & "' WHEN `dataem` > '" & dataFim & "' THEN '" & dataRef & "' ELSE DATE_FORMAT(`dataem`, '%d/%m/%Y') END AS dataem, `ta`, `anomes_fat`, `mesano_ref`, `flgst`, " & vbCrLf
        ' Class label for each row. MySQL takes the first matching WHEN, so the test on the third
        ' character of ta comes first, and any tariff with 'A' there is labelled as contracted
        ' demand whatever its codclas. Positions 3-4 of ta pick the subtype: 'AS' or 'AX' gives
        ' 03, 'A3' gives 02, and anything else gives 01.
        sSQL &= "    CASE " & vbCrLf
        sSQL &= "      WHEN LEFT(MID(`ta`, 3, 2), 1) = 'A' THEN " & vbCrLf
        sSQL &= "		CASE " & vbCrLf
        sSQL &= "		  WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('AS', 'AX') THEN '03 - Demanda Contratada (COOPER)' " & vbCrLf
        sSQL &= " 		  WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('A3') THEN '02 - Demanda Contratada (69)' " & vbCrLf
        sSQL &= "		  ELSE '01 - Demanda Contratada' " & vbCrLf
        sSQL &= "		END " & vbCrLf
        ' Other tariffs are decided by codclas ranges. Within 4000–4999, codes starting with 42 or
        ' 43 are told apart from the rest by their first two digits, so codclas 4215 gives '06 -
        ' Serviço de Transporte'. All of 7100–7999 maps to '08'. A code in no listed range or
        ' value, such as 6050 or 9102, falls to '16 - Indefinido'.
        sSQL &= "	  WHEN `codclas` BETWEEN 0 AND 3999 THEN '00 - Industrial' " & vbCrLf
        sSQL &= "	  WHEN `codclas` BETWEEN 4000 AND 4999 THEN " & vbCrLf
        sSQL &= "		CASE " & vbCrLf
        sSQL &= "		  WHEN LEFT(`codclas`, 2) = 42 THEN '06 - Serviço de Transporte' " & vbCrLf
        sSQL &= "		  WHEN LEFT(`codclas`, 2) = 43 THEN '05 - Serviço de Comunicação' " & vbCrLf
        sSQL &= "		  ELSE '04 - Comercial' " & vbCrLf
        sSQL &= "		END " & vbCrLf
        sSQL &= "            WHEN `codclas` BETWEEN 6400 AND 6499 THEN '07 - Iluminação Pública' " & vbCrLf
        sSQL &= "            WHEN `codclas` BETWEEN 7100 AND 7199 OR `codclas` BETWEEN 7300 AND 7999 THEN '08 - Serviço Público' " & vbCrLf
        sSQL &= "            WHEN `codclas` BETWEEN 7200 AND 7299 THEN '08 - Serviço Público' " & vbCrLf
        sSQL &= "            WHEN `codclas` BETWEEN 8000 AND 8999 THEN '09 - Consumo Próprio' " & vbCrLf
        sSQL &= "            WHEN `codclas` = 9101 THEN '10 - Residencial Normal' " & vbCrLf
        sSQL &= "            WHEN `codclas` = 9104 THEN '11 - Residencial Baixa Renda (246)' " & vbCrLf
        sSQL &= "            WHEN `codclas` = 9105 THEN '11 - Residencial Baixa Renda (485)' " & vbCrLf
        sSQL &= "            WHEN `codclas` = 9106 THEN '11 - Residencial Baixa Renda (694)' " & vbCrLf
        sSQL &= "            WHEN `codclas` BETWEEN 5000 AND 5999 THEN '12 - Rural' " & vbCrLf
        sSQL &= "            WHEN `codclas` BETWEEN 6100 AND 6199 THEN '13 - Poder Público Municipal' " & vbCrLf
        sSQL &= "            WHEN `codclas` BETWEEN 6200 AND 6299 THEN '14 - Poder Público Estadual' " & vbCrLf
        sSQL &= "            WHEN `codclas` BETWEEN 6300 AND 6399 THEN '15 - Poder Público Federal' " & vbCrLf
        sSQL &= "            ELSE '16 - Indefinido' " & vbCrLf
        sSQL &= "		END AS `classe_faturada`, " & vbCrLf
        ' Every value below comes from the row's ITENSSERV through the faturamento database's
        ' BUSCAVALORITEM function, keyed by an item code. FORMAT(x, 2) rounds to two decimals and
        ' adds thousands commas, and REPLACE strips those commas, so 1234.5 arrives as the text
        ' "1234.50". Where two such texts are joined with +, MySQL converts them to numbers and
        ' adds them.
        sSQL &= "        REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030002'),2),',','') AS 'aliq_icms_fx01', " & vbCrLf
        ' Rates are returned whatever the month, but bases and amounts only when mesano_ref equals
        ' the selected month. A row included only through anomes_fat or the flgst 'C' rule gets 0
        ' in those columns.
        sSQL &= "		IF(`mesano_ref` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030001'), 2), ',', ''), 0) AS `base_icms_fx01`, " & vbCrLf
        sSQL &= "		IF(`mesano_ref` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030009'), 2), ',', '') + REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302062009'), 2), ',', ''), 0) AS `vlr_icms_fx01`, " & vbCrLf
        sSQL &= "		REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030013'),2),',','') AS `aliq_icms_fx02`," & vbCrLf
        ' The second-range base is kept only when both the second-range rate (0302030013) and its
        ' amount (0302030010) are nonzero; otherwise it is 0 here.
        sSQL &= "		IF(`mesano_ref` =  " & mesano & " AND " & strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030013') <> 0 AND " & strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030010') <> 0, REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030003'), 2), ',', ''), 0) AS `base_icms_fx02`," & vbCrLf
        sSQL &= "		IF(`mesano_ref` =  " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030010'), 2), ',', '') + REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302063001'), 2), ',', ''), 0) AS `vlr_icms_fx02`," & vbCrLf
        ' For tariffs with 'A' as the third character of ta, the PIS and COFINS rates use
        ' different item codes, and vlr_pis and vlr_cofins add a second amount code;
        ' base_pis_cofins reads 0302020033 in both branches.
        sSQL &= "		REPLACE(FORMAT(IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', " & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '40PIS00001'), " & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302990303')), 2), ',','') AS `aliq_pis`, " & vbCrLf
        sSQL &= "		REPLACE(FORMAT(IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', " & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '40COF00001'), " & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302990304')), 2), ',','') AS `aliq_cofins`," & vbCrLf
        sSQL &= "		IF(`mesano_ref` = " & mesano & ", IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020033'), 2), ',',''), REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020033'), 2), ',', '')), 0) AS `base_pis_cofins`," & vbCrLf
        sSQL &= "		IF(`mesano_ref` = " & mesano & ", IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020029'), 2), ',', '') + REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302062029'), 2), ',', ''), REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020029'), 2), ',', '')), 0) AS `vlr_pis`," & vbCrLf
        sSQL &= "		IF(`mesano_ref` = " & mesano & ", IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020030'), 2), ',', '') + REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302062030'), 2), ',', ''), REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020030'), 2), ',', '')), 0) AS `vlr_cofins`," & vbCrLf
        sSQL &= "            REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0601020001'), 2), ',', '') AS `aliq_icms_sub`," & vbCrLf
        sSQL &= "            IF(`mesano_ref` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0602010001'), 2), ',', '') + REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0604010001'), 2), ',', ''), 0) AS `base_icms_sub`," & vbCrLf
        sSQL &= "            IF(`mesano_ref` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0602020001'), 2), ',', '') + REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0604020001'), 2), ',', ''), 0) AS `vlr_icms_sub`," & vbCrLf
        ' Deferred amounts. diferido_fx1 takes item 0302020034 only when items 0302030002 and
        ' 0302030009 are both zero. diferido_fx2 takes the second-range base 0302030003 only when
        ' its rate and amount items are both zero, and in that case base_icms_fx02 is 0, so one
        ' base never lands in both columns.
        sSQL &= "            IF(`mesano_ref` = " & mesano & ", IF(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030002') = 0 AND " & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030009') = 0 AND " & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020034') <> 0, REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020034'), 2), ',', ''), 0), 0) AS 'diferido_fx1'," & vbCrLf
        sSQL &= "            IF(`mesano_ref` = " & mesano & ", IF(" & strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030013') = 0 AND " & strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030010') = 0 AND " & strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030003') <> 0, REPLACE(FORMAT(" & strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030003'), 2), ',', ''), 0), 0) AS 'diferido_fx2'," & vbCrLf
        ' The parts of receita_financeira, servicos_taxados, eusd, encargos and convenio are gated
        ' on anomes_fat rather than mesano_ref. They count only for invoices billed in the
        ' selected month and are 0.00 otherwise.
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,       '9080'), 2), ',', ''), 0.00) AS `total_9080`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000098'), 2), ',', ''), 0.00) AS `9080_01`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000092'), 2), ',', ''), 0.00) AS `9080_02`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000204'), 2), ',', ''), 0.00) AS `9080_03`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000207'), 2), ',', ''), 0.00) AS `9080_05`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000208'), 2), ',', ''), 0.00) AS `9080_06`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000210'), 2), ',', ''), 0.00) AS `9080_07`, " & vbCrLf

        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,       '9070'), 2), ',', ''), 0.00) AS `total_9070`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000001'), 2), ',', ''), 0.00) AS `9070_01`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000004'), 2), ',', ''), 0.00) AS `9070_02`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000008'), 2), ',', ''), 0.00) AS `9070_03`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000009'), 2), ',', ''), 0.00) AS `9070_04`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,  '907000003'), 2), ',', ''), 0.00) AS `9070_05`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000040'), 2), ',', ''), 0.00) AS `9070_06`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000041'), 2), ',', ''), 0.00) AS `9070_07`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000051'), 2), ',', ''), 0.00) AS `9070_08`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000061'), 2), ',', ''), 0.00) AS `9070_09`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000062'), 2), ',', ''), 0.00) AS `9070_10`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000066'), 2), ',', ''), 0.00) AS `9070_11`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000067'), 2), ',', ''), 0.00) AS `9070_12`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000076'), 2), ',', ''), 0.00) AS `9070_13`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000078'), 2), ',', ''), 0.00) AS `9070_14`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000079'), 2), ',', ''), 0.00) AS `9070_15`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000081'), 2), ',', ''), 0.00) AS `9070_16`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000082'), 2), ',', ''), 0.00) AS `9070_17`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000084'), 2), ',', ''), 0.00) AS `9070_18`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000087'), 2), ',', ''), 0.00) AS `9070_19`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000088'), 2), ',', ''), 0.00) AS `9070_20`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000090'), 2), ',', ''), 0.00) AS `9070_21`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000091'), 2), ',', ''), 0.00) AS `9070_22`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000092'), 2), ',', ''), 0.00) AS `9070_23`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000096'), 2), ',', ''), 0.00) AS `9070_24`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000097'), 2), ',', ''), 0.00) AS `9070_25`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000099'), 2), ',', ''), 0.00) AS `9070_26`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000100'), 2), ',', ''), 0.00) AS `9070_27`, " & vbCrLf

        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,       '9040'), 2), ',', ''), 0.00) AS `servicos_taxados_1`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,       '9050'), 2), ',', ''), 0.00) AS `servicos_taxados_2`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000051'), 2), ',', ''), 0.00) AS `servicos_taxados_3`, " & vbCrLf

        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020032'), 2), ',', ''), 0.00) AS `eusd_1`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000087'), 2), ',', ''), 0.00) AS `eusd_2`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000091'), 2), ',', ''), 0.00) AS `eusd_3`, " & vbCrLf

        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000098'), 2), ',', ''), 0.00) AS `encargos`, " & vbCrLf
        sSQL &= "        IF(`anomes_fat` = " & mesano & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000208'), 2), ',', ''), 0.00) AS `convenio` " & vbCrLf
        sSQL &= "FROM " & strBD_Faturamento & ".`nf` " & vbCrLf
        ' Row selection. With empresaFiscalRio "N", the query takes invoices billed or referenced
        ' in the month. It also takes flgst 'C' invoices whose datast falls inside the month and
        ' whose billing month differs from datast's year-month, where LEFT(datast, 7) without the
        ' dash turns "2024-03-…" into "202403". Any other setting takes invoices billed or
        ' referenced in the month and drops every flgst 'C' row.
        If empresaFiscalRio = "N" Then
            sSQL &= "WHERE ((`anomes_fat` = " & mesano & " OR `mesano_ref` = " & mesano & ") OR (`nf`.`flgst` = 'C' AND `nf`.`anomes_fat` <> REPLACE(LEFT(`nf`.`datast`, 7),'-','') AND `nf`.`datast` BETWEEN '" & dataInicio & "' AND '" & dataFim & "')) " & vbCrLf
        Else
            sSQL &= "WHERE ((`anomes_fat` = " & mesano & " OR `mesano_ref` = " & mesano & ") AND (`nf`.`flgst` <> 'C' )) " & vbCrLf
        End If

        ' The uf filter is appended inside the subquery, after its WHERE, so it applies to both
        ' branches above. The closing ") AS subquery" must come after it.
        If impMG = "N" Then
            sSQL &= " AND `uf` = '" & txtN & "' "
        End If
        sSQL &= ") AS `subquery` " & vbCrLf

        dgvBlocoC500.Rows.Clear()

        ' If this query fails or returns no rows, the grid stays empty and lblTotal shows 0.
        If classMySQL.Consultar(sSQL, Rst, True, True) Then
            If Rst.RecordCount > 0 Then

                While Not Rst.EOF

                    ' grupo decides which key table is searched, and numnf is what the key lookup
                    ' matches against.
                    dgv_legenda = IIf(IsDBNull(Rst.Fields("grupo").Value), "", Rst.Fields("grupo").Value)
                    dgv_nota = IIf(IsDBNull(Rst.Fields("numnf").Value), "", Rst.Fields("numnf").Value)

                    ' Only the last nine characters of a longer invoice number are kept, both for
                    ' the grid and for the key lookup. For example, "0001234567890" (13
                    ' characters) becomes "234567890".
                    If dgv_nota <> "" Then
                        Dim tamanho = Len(dgv_nota)
                        If tamanho > 9 Then
                            dgv_nota = dgv_nota.Substring((dgv_nota.Length - 9), 9)
                        End If
                    End If


                    ' zona, livro and conta go to the lookup as raw field values and are bound as
                    ' parameters there. The trimmed number is passed to num_nf, an Integer
                    ' parameter, so it is converted on the way in. Every path of both lookups
                    ' assigns chaveEletronica, so a key from the previous row never carries over.
                    If dgv_legenda = "A" Then
                        buscarChaveEletronicaA(dgv_nota, Rst.Fields("zona").Value, Rst.Fields("livro").Value, Rst.Fields("conta").Value, chaveEletronica)
                    Else
                        buscarChaveEletronica(dgv_nota, Rst.Fields("zona").Value, Rst.Fields("livro").Value, Rst.Fields("conta").Value, chaveEletronica)
                    End If

                    dgv_chave = chaveEletronica
                    ' A row without an NF3e key is skipped entirely: it is neither shown nor
                    ' counted in ctContador.
                    If dgv_chave <> "" Then
                        ' Numeric texts have their decimal point swapped for a comma, and
                        ' Format(..., "Standard") later renders them as numbers with two decimals.
                        ' For example, "1234.50" becomes "1234,50", which under a comma-decimal
                        ' culture displays as "1.234,50". Nulls become "0" for amounts and "" for
                        ' identifiers.
                        If Not IsDBNull(Rst.Fields("valortot").Value) Then
                            dgv_valor_nota = Replace(Rst.Fields("valortot").Value, ".", ",")
                        Else
                            dgv_valor_nota = "0"
                        End If
                        dgv_uf = IIf(IsDBNull(Rst.Fields("uf").Value), "", Replace(Rst.Fields("uf").Value, ".", ","))
                        dgv_ibge = IIf(IsDBNull(Rst.Fields("ibge").Value), "", Replace(Rst.Fields("ibge").Value, ".", ","))
                        dgv_zona = IIf(IsDBNull(Rst.Fields("zona").Value), "", Replace(Rst.Fields("zona").Value, ".", ","))
                        dgv_livro = IIf(IsDBNull(Rst.Fields("livro").Value), "", Replace(Rst.Fields("livro").Value, ".", ","))
                        dgv_conta = IIf(IsDBNull(Rst.Fields("conta").Value), "", Replace(Rst.Fields("conta").Value, ".", ","))
                        dgv_data_emissao = IIf(IsDBNull(Rst.Fields("dataem").Value), "", Rst.Fields("dataem").Value)
                        dgv_st = IIf(IsDBNull(Rst.Fields("flgst").Value), "", Rst.Fields("flgst").Value)
                        dgv_classe_faturada = IIf(IsDBNull(Rst.Fields("classe_faturada").Value), "", Rst.Fields("classe_faturada").Value)
                        dgv_aliq_icms_fx01 = IIf(IsDBNull(Rst.Fields("aliq_icms_fx01").Value), "0", Replace(Rst.Fields("aliq_icms_fx01").Value, ".", ","))
                        dgv_base_icms_fx01 = IIf(IsDBNull(Rst.Fields("base_icms_fx01").Value), "0", Replace(Rst.Fields("base_icms_fx01").Value, ".", ","))
                        dgv_vlr_icms_fx01 = IIf(IsDBNull(Rst.Fields("vlr_icms_fx01").Value), "0", Replace(Rst.Fields("vlr_icms_fx01").Value, ".", ","))
                        dgv_aliq_icms_fx02 = IIf(IsDBNull(Rst.Fields("aliq_icms_fx02").Value), "0", Replace(Rst.Fields("aliq_icms_fx02").Value, ".", ","))
                        dgv_base_icms_fx02 = IIf(IsDBNull(Rst.Fields("base_icms_fx02").Value), "0", Replace(Rst.Fields("base_icms_fx02").Value, ".", ","))
                        dgv_vlr_icms_fx02 = IIf(IsDBNull(Rst.Fields("vlr_icms_fx02").Value), "0", Replace(Rst.Fields("vlr_icms_fx02").Value, ".", ","))
                        dgv_vlr_pis = IIf(IsDBNull(Rst.Fields("vlr_pis").Value), "0", Replace(Rst.Fields("vlr_pis").Value, ".", ","))
                        dgv_vlr_cofins = IIf(IsDBNull(Rst.Fields("vlr_cofins").Value), "0", Replace(Rst.Fields("vlr_cofins").Value, ".", ","))
                        dgv_base_pis_cofins = IIf(IsDBNull(Rst.Fields("base_pis_cofins").Value), "0", Replace(Rst.Fields("base_pis_cofins").Value, ".", ","))
                        dgv_aliq_pis = IIf(IsDBNull(Rst.Fields("aliq_pis").Value), "0", Replace(Rst.Fields("aliq_pis").Value, ".", ","))
                        dgv_aliq_cofins = IIf(IsDBNull(Rst.Fields("aliq_cofins").Value), "0", Replace(Rst.Fields("aliq_cofins").Value, ".", ","))
                        dgv_aliq_icms_sub = IIf(IsDBNull(Rst.Fields("aliq_icms_sub").Value), "0", Replace(Rst.Fields("aliq_icms_sub").Value, ".", ","))
                        dgv_base_icms_sub = IIf(IsDBNull(Rst.Fields("base_icms_sub").Value), "0", Replace(Rst.Fields("base_icms_sub").Value, ".", ","))
                        dgv_vlr_icms_sub = IIf(IsDBNull(Rst.Fields("vlr_icms_sub").Value), "0", Replace(Rst.Fields("vlr_icms_sub").Value, ".", ","))
                        dgv_receita_financeira = IIf(IsDBNull(Rst.Fields("receita_financeira").Value), "0", Replace(Rst.Fields("receita_financeira").Value, ".", ","))
                        dgv_servico_taxado = IIf(IsDBNull(Rst.Fields("servicos_taxados").Value), "0", Replace(Rst.Fields("servicos_taxados").Value, ".", ","))
                        dgv_eusd = IIf(IsDBNull(Rst.Fields("eusd").Value), "0", Replace(Rst.Fields("eusd").Value, ".", ","))
                        dgv_encargos = IIf(IsDBNull(Rst.Fields("encargos").Value), "0", Replace(Rst.Fields("encargos").Value, ".", ","))
                        dgv_convenio = IIf(IsDBNull(Rst.Fields("convenio").Value), "0", Replace(Rst.Fields("convenio").Value, ".", ","))
                        dgv_diferido = IIf(IsDBNull(Rst.Fields("diferido").Value), "0", Replace(Rst.Fields("diferido").Value, ".", ","))


                        ' Rows.Add fills cells by position, so this argument order must match the
                        ' grid's column order. diferido sits between vlr_icms_sub and
                        ' receita_financeira, and the key is the last cell.
                        dgvBlocoC500.Rows.Add(dgv_nota, Format(dgv_valor_nota, "Standard"), dgv_legenda, dgv_uf, dgv_ibge, dgv_zona, dgv_livro, dgv_conta, dgv_data_emissao, dgv_st, dgv_classe_faturada, _
                                                  Format(dgv_aliq_icms_fx01, "Standard"), Format(dgv_base_icms_fx01, "Standard"), Format(dgv_vlr_icms_fx01, "Standard"), _
                                                  Format(dgv_aliq_icms_fx02, "Standard"), Format(dgv_base_icms_fx02, "Standard"), Format(dgv_vlr_icms_fx02, "Standard"), _
                                                  Format(dgv_aliq_pis, "Standard"), Format(dgv_aliq_cofins, "Standard"), Format(dgv_base_pis_cofins, "Standard"), _
                                                  Format(dgv_vlr_pis, "Standard"), Format(dgv_vlr_cofins, "Standard"), _
                                                  Format(dgv_aliq_icms_sub, "Standard"), Format(dgv_base_icms_sub, "Standard"), Format(dgv_vlr_icms_sub, "Standard"), Format(dgv_diferido, "Standard"), _
                                                  Format(dgv_receita_financeira, "Standard"), Format(dgv_servico_taxado, "Standard"), Format(dgv_eusd, "Standard"), Format(dgv_encargos, "Standard"), _
                                                  Format(dgv_convenio, "Standard"), dgv_chave)

                        ctContador += 1
                    End If

                    Rst.MoveNext()
                End While

            End If
        End If

        ' Any error from Close is swallowed so that the selection mode and the total below are
        ' still set.
        Try
            If Rst IsNot Nothing Then
                Rst.Close()
            End If
        Catch ex As Exception

        End Try

        dgvBlocoC500.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        ' Shows how many rows were added, meaning invoices that had a key, not how many records
        ' the query returned.
        lblTotal.Text = ctContador

    End Sub

    ''' <summary>
    ''' Fetches the stored response JSON for a group A invoice sent as NF3e (enviadonf3e = 1) in the
    ''' selected month, of the given account (zona, livro, conta). It extracts chNF3e, or returns ""
    ''' when nothing is found.
    ''' </summary>
    Private Sub buscarChaveEletronicaA(num_nf As Integer, zona As Object, livro As Object, conta As Object, ByRef chaveEletronica As String)
        Dim rst As New Recordset
        Dim sql As String
        Dim json As String = ""

        Dim txtAno As String = Mid(txtMesAno.Text, 3, 4)
        Dim txtMes As String = Mid(txtMesAno.Text, 1, 2)
        Dim diasMes As Integer = DateTime.DaysInMonth(txtAno, txtMes)

        Dim dataInicio As String = txtAno & "-" & txtMes & "-" & "01"
        Dim dataFim As String = txtAno & "-" & txtMes & "-" & diasMes

        ' The LEFT JOIN behaves like an inner join here, because the WHERE tests b's numnf and
        ' enviadonf3e; nf rows with no sent record in temp_fatura_nf3e_a yield nothing. The month
        ' and number are concatenated into the text, while zona, livro and conta are bound to @p0,
        ' @p1 and @p2 in the order of the array.
        sql = "SELECT `b`.`jsondadossefaz` " & vbCrLf
        sql &= "FROM `" & strBD_Faturamento & "`.`nf` `a` " & vbCrLf
        sql &= "LEFT JOIN `" & strBD_Faturamento & "`.`temp_fatura_nf3e_a` `b` ON (`a`.`numnf` = `b`.`numnf` AND `a`.`livro` = `b`.`livro` AND `a`.`zona` = `b`.`zona` AND `a`.`conta` = `b`.`conta`) " & vbCrLf
        sql &= "WHERE (`a`.`anomes_fat` = " & txtAno & txtMes & " Or `a`.`mesano_ref` = " & txtAno & txtMes & ")  AND `b`.`numnf` = " & num_nf & " AND `b`.`enviadonf3e` = 1 AND `a`.`zona` = @p0 AND `a`.`livro` = @p1 AND `a`.`conta` = @p2 "

        Call classMySQL.Consultar(sql, rst, True, True, {zona, livro, conta})

        ' Only the first record's JSON is used when several match; a null column leaves json
        ' empty.
        If rst.RecordCount > 0 Then
            If Not IsDBNull(rst.Fields("jsondadossefaz").Value) Then
                json = rst.Fields("jsondadossefaz").Value
            End If
        End If
        rst.Close()

        ' Extracts the value that follows "chNF3e": with no spaces between. That marker is 9
        ' characters, so +10 also skips the opening quote of the value, and the next quote ends
        ' it. For {"chNF3e":"123"}, IndexOf gives 1, inicio is 11, fim is 14, and the key is
        ' "123". A missing marker makes IndexOf return -1, so inicio is 9 and the key is "".
        If json.Length > 0 Then
            Dim inicio As Integer = json.IndexOf("""chNF3e"":") + 10
            If inicio > 9 Then
                Dim fim As Integer = json.IndexOf("""", inicio)
                chaveEletronica = json.Substring(inicio, fim - inicio)
            Else
                chaveEletronica = ""
            End If
        Else
            chaveEletronica = ""
        End If

    End Sub

    ''' <summary>
    ''' Same lookup as buscarChaveEletronicaA but against temp_fatura_nf3e_b, used for rows whose
    ''' grupo is not "A". The join, the parameter order, the first-record rule and the chNF3e
    ''' extraction are identical, including the +10 offset and the -1 check through inicio &gt; 9.
    ''' </summary>
    Private Sub buscarChaveEletronica(num_nf As Integer, zona As Object, livro As Object, conta As Object, ByRef chaveEletronica As String)
        Dim rst As New Recordset
        Dim sql As String
        Dim json As String = ""

        Dim txtAno As String = Mid(txtMesAno.Text, 3, 4)
        Dim txtMes As String = Mid(txtMesAno.Text, 1, 2)
        Dim diasMes As Integer = DateTime.DaysInMonth(txtAno, txtMes)

        Dim dataInicio As String = txtAno & "-" & txtMes & "-" & "01"
        Dim dataFim As String = txtAno & "-" & txtMes & "-" & diasMes

        sql = "SELECT `b`.`jsondadossefaz` " & vbCrLf
        sql &= "FROM `" & strBD_Faturamento & "`.`nf` `a` " & vbCrLf
        sql &= "LEFT JOIN `" & strBD_Faturamento & "`.`temp_fatura_nf3e_b` `b` ON (`a`.`numnf` = `b`.`numnf` AND `a`.`livro` = `b`.`livro` AND `a`.`zona` = `b`.`zona` AND `a`.`conta` = `b`.`conta`) " & vbCrLf
        sql &= "WHERE (`a`.`anomes_fat` = " & txtAno & txtMes & " Or `a`.`mesano_ref` = " & txtAno & txtMes & ")  AND `b`.`numnf` = " & num_nf & " AND `b`.`enviadonf3e` = 1 AND `a`.`zona` = @p0 AND `a`.`livro` = @p1 AND `a`.`conta` = @p2 "

        Call classMySQL.Consultar(sql, rst, True, True, {zona, livro, conta})

        If rst.RecordCount > 0 Then
            If Not IsDBNull(rst.Fields("jsondadossefaz").Value) Then
                json = rst.Fields("jsondadossefaz").Value
            End If
        End If
        rst.Close()

        If json.Length > 0 Then
            Dim inicio As Integer = json.IndexOf("""chNF3e"":") + 10
            If inicio > 9 Then
                Dim fim As Integer = json.IndexOf("""", inicio)
                chaveEletronica = json.Substring(inicio, fim - inicio)
            Else
                chaveEletronica = ""
            End If
        Else
            chaveEletronica = ""
        End If

    End Sub

    ''' <summary>
    ''' Enter starts the search only when the month field has text. PerformClick routes through
    ''' btImportar_Click, so the waiting window and the disabled form apply here too.
    ''' </summary>
    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        If txtMesAno.Text <> String.Empty Then
            If e.KeyCode = Keys.Enter Then
                btImportar.PerformClick()
            End If
        End If
    End Sub


End Class
