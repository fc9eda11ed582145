' Lists the fiscal notes of one MMYYYY period in a grid and shows column totals in labels beneath
' it. Pressing Enter in txtMesAno or clicking btImportar validates the text, then runs
' buscarNotas. buscarNotas builds one MySQL-style query against the schema named in
' classPrincipal.strBD_Faturamento and reads it through an ADODB Recordset. It adds one grid row
' per note and sums the numeric columns into the labels. btImprimir runs a lighter check and opens
' FrmConfigSaida with the raw month text. Nothing persists between searches: each one clears the
' grid and recomputes every total from the rows just read.
Imports Modulos, Modulos.classPrincipal
Imports System.Data.OleDb
Imports ADODB
Imports System.Windows.Forms
Imports Apoio.UI

''' <summary>
''' Holds no fields of its own; a search's results live only in dgvNotas and the total labels until
''' the next search replaces them.
''' </summary>
Public Class FrmRegistroSaida

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter in the month box goes through PerformClick, so it takes the same validation and search
    ''' path as the button.
    ''' </summary>
    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        If e.KeyCode = Keys.Enter Then
            btImportar.PerformClick()
        End If
    End Sub


    ''' <summary>
    ''' Validates in two stages before searching: empty text stops with an error box, then a date
    ''' built from the text must parse and the text must be exactly six characters.
    ''' </summary>
    Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click
        If txtMesAno.Text.Length <= 0 Then
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical, "Fiscal.Net")
            Return
        End If

        Dim strTextoData As String
        ' Example: '032024' becomes '01/03/2024'. IsDate parses this with the current culture's
        ' date rules.
        strTextoData = "01" & "/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)

        ' The length test matters because buscarNotas slices the text by fixed positions, and Mid
        ' on a shorter text returns fewer characters instead of failing.
        If IsDate(strTextoData) = False OrElse Len(txtMesAno.Text) <> 6 Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            txtMesAno.Focus()
            Return
        End If

        buscarNotas()
    End Sub

    ''' <summary>
    ''' Runs the whole search: derives period strings from txtMesAno, builds one query, and walks
    ''' the Recordset adding a grid row and running totals per record. It then writes the totals to
    ''' the labels. It expects txtMesAno to already hold a valid six-character MMYYYY value, which
    ''' btImportar_Click checks. Rows.Add passes 32 values by position, so their order must match
    ''' dgvNotas's column order, and a new or moved column needs the argument list changed at the
    ''' same position.
    ''' </summary>
    Private Sub buscarNotas()
        ' Wait window shown while the query runs and closed at the end of the method.
        Dim janela As New frmAguarde

        Dim strSQL As String
        ' Filled by classMySQL.Consultar and closed after the loop when the query succeeded.
        Dim rsCombo As New Recordset

        ' Pesquisando pelo ano/mês
        Dim strAnoMes As String
        ' Reorders MMYYYY into YYYYMM, the form the query compares against mesano_ref and
        ' anomes_fat; '032024' gives '202403'.
        strAnoMes = Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)
        ' Pegar último dia do mês
        Dim lngUltimoDia As Integer
        ' DaysInMonth accounts for leap years, so '022024' gives 29 and '022023' gives 28. This
        ' day closes the date range used for cancelled notes.
        lngUltimoDia = DateTime.DaysInMonth(CInt(Mid(strAnoMes, 1, 4)), CInt(Mid(strAnoMes, 5, 2)))
        ' Pegar mês/ano modificao st
        Dim strModificaoMin As String
        Dim strModificaoMax As String
        ' Gerando data minima
        strModificaoMin = Mid(strAnoMes, 1, 4) & "-" & Mid(strAnoMes, 5, 2) & "-01"
        ' With '202403' the range is '2024-03-01' to '2024-03-31'. The last day is always two
        ' digits (28 to 31), so the day part needs no padding.
        strModificaoMax = Mid(strAnoMes, 1, 4) & "-" & Mid(strAnoMes, 5, 2) & "-" & lngUltimoDia

        ' Variaveis para procedimento
        Dim lngIndice As Integer = 0
        ' One running total per summed query column. Each starts at zero, so a search with no rows
        ' shows zeros in every label.
        Dim dlBaseIcms As Double = 0
        Dim dlBaseIcms2 As Double = 0
        Dim nlValorIcms As Double = 0
        Dim nlValorICMS2 As Double = 0
        Dim dlBasePIS As Double = 0
        Dim dlVlrPIS As Double = 0
        Dim dlVlrCOFINS As Double = 0
        Dim dlBaseICMS_ST As Double = 0
        Dim dlValorICMS_ST As Double = 0
        Dim dlSomaDiferido As Double = 0
        Dim rlReceitaFinanceira As Double = 0
        Dim rlServicoTaxado As Double = 0
        Dim rlEUSD As Double = 0
        Dim rlEncargos As Double = 0
        Dim rlConvenio As Double = 0
        ' strSituacao2 holds the raw flgst code and strSituacao the text shown in the grid's last
        ' column.
        Dim strSituacao As String
        Dim strSituacao2 As String

        ' Variaveis para o Crystal
        Dim strCPFCNPJ As String
        ' Sum of valortot across all rows, shown in lblTotalFaturas.
        Dim dlValorFaturas As Double = 0

        'exibe aguarde.
        Me.Enabled = False
        ' Disabling the form first blocks clicks while the wait window is up; both steps are
        ' reversed after the totals are written.
        janela.Show(Me)

        'Alimentando grid
        dgvNotas.Rows.Clear()

        ' The outer SELECT reads the subquery row by row without grouping. It passes most columns
        ' through and derives diferido, receita_financeira, servicos_taxados and eusd, so the
        ' result has one row per matching note. Each piece ends with vbNewLine, which also keeps
        ' tokens from running together where pieces join.
        strSQL = "SELECT `numnf`, `valortot`, `cfop`, `fase`, `grupo`, `codclas`, `uf`, `zona`, `livro`, `conta`,`cpf_cnpj`,`flgst`," & vbNewLine
        strSQL &= "      `classe_faturada`, `aliq_icms_fx01`, " & vbNewLine
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/`base_icms_fx01`/*), 2), ',', '')*/ AS `base_icms_fx01`, " & vbNewLine
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/`vlr_icms_fx01`/*), 2), ',', '')*/  As `vlr_icms_fx01` , " & vbNewLine
        strSQL &= "      `aliq_icms_fx02`, " & vbNewLine
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/`base_icms_fx02`/*), 2), ',', '')*/ AS `base_icms_fx02`, " & vbNewLine
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/`vlr_icms_fx02`/*), 2), ',', '')*/ AS `vlr_icms_fx02`, " & vbNewLine

        strSQL &= "      `aliq_pis`, " & vbNewLine
        strSQL &= "      `aliq_cofins`, " & vbNewLine
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/`base_pis_cofins`/*), 2), ',', '')*/ AS `base_pis_cofins`, " & vbNewLine
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/`vlr_pis`/*), 2), ',', '')*/ AS `vlr_pis`, " & vbNewLine
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/`vlr_cofins`/*), 2), ',', '')*/ As `vlr_cofins`, " & vbNewLine
        strSQL &= "      `aliq_icms_sub`, " & vbNewLine
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/`base_icms_sub`/*), 2), ',', '')*/ AS `base_icms_sub`, " & vbNewLine
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/`vlr_icms_sub`/*), 2), ',', '')*/ AS `vlr_icms_sub`, " & vbNewLine
        ' diferido adds the band 1 and band 2 deferred amounts computed in the subquery.
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/`diferido_fx1` + `diferido_fx2`/*), 2), ',', '')*/ As `diferido`, " & vbNewLine
        ' receita_financeira is total_9080 less its listed parts, minus total_9070 less its listed
        ' parts, rounded to two places. Example: total_9080 100 with parts 30 and total_9070 50
        ' with parts 20 gives (100-30)-(50-20) = 40. The inner values are strings such as
        ' '1234.50', which MySQL converts to numbers for the arithmetic.
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/ROUND((`total_9080` - (`9080_01` + `9080_02` + `9080_03` + /*`9080_04` +*/ `9080_05` + `9080_06` + `9080_07`)) -  " & vbNewLine
        strSQL &= "               (`total_9070` - (`9070_01` + `9070_02` + `9070_03` + `9070_04` + `9070_05` + `9070_06` + `9070_07` + " & vbNewLine
        strSQL &= "                                `9070_08` + `9070_10` + `9070_11` + `9070_12` + `9070_13` + `9070_14` + " & vbNewLine
        strSQL &= "                                `9070_15` + `9070_16` + `9070_17` + `9070_18` + `9070_19` + `9070_20` + `9070_21` + " & vbNewLine
        strSQL &= "                                `9070_22` + `9070_23` + `9070_24` + `9070_25` + `9070_26` + `9070_27` )), 2) + 0/*), 2), ',', '')*/ AS `receita_financeira`, " & vbNewLine
        ' servicos_taxados is the 9040 plus 9050 totals, less the item that 9070_08 also reads
        ' (the same item code).
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/((`servicos_taxados_1` + `servicos_taxados_2`) - `servicos_taxados_3`)/*), 2), ',', '')*/ AS `servicos_taxados`, " & vbNewLine
        ' eusd subtracts from eusd_1 the two items also read as 9070_19 and 9070_22.
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/(`eusd_1` - `eusd_2` - `eusd_3`)/*), 2), ',', '')*/ As `eusd`, " & vbNewLine
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/`encargos`/*), 2), ',', '')*/ AS `encargos`, " & vbNewLine
        strSQL &= "      /*REPLACE(FORMAT(SUM(*/`convenio`/*), 2), ',', '')*/ As `convenio`" & vbNewLine
        strSQL &= "FROM( " & vbNewLine
        ' The inner SELECT reads the nf table and turns BUSCAVALORITEM lookups on ITENSSERV into
        ' named columns, one per item code.
        strSQL &= "SELECT `numnf`, `valortot`, `cfop`, `fase`, `grupo`, `codclas`, `uf`, `zona`, `livro`, `conta`,`cpf_cnpj`,`flgst`," & vbNewLine
        ' CASE stops at the first true branch, so the check on ta wins over every codclas range.
        ' MID(ta, 3, 2) takes characters 3 and 4, and LEFT(..., 1) keeps character 3.
        strSQL &= "    CASE " & vbNewLine
        strSQL &= "      WHEN LEFT(MID(`ta`, 3, 2), 1) = 'A' THEN " & vbNewLine
        strSQL &= vbTab & vbTab & "CASE " & vbNewLine
        ' A ta whose characters 3-4 are 'AS' or 'AX' gets '03', 'A3' gets '02', and any other
        ' value with 'A' in position 3 falls to '01'.
        strSQL &= vbTab & vbTab & "  WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('AS', 'AX') THEN '03 - Demanda Contratada (COOPER)' " & vbNewLine
        strSQL &= " " & vbTab & vbTab & "  WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('A3') THEN '02 - Demanda Contratada (69)' " & vbNewLine
        strSQL &= vbTab & vbTab & "  ELSE '01 - Demanda Contratada' " & vbNewLine
        strSQL &= vbTab & vbTab & "END " & vbNewLine
        ' Notes not caught by the ta test are classed by codclas range. BETWEEN includes both
        ' ends, so 3999 is '00' and 4000 enters the next branch.
        strSQL &= vbTab & "  WHEN `codclas` BETWEEN 0 AND 3999 THEN '00 - Industrial' " & vbNewLine
        strSQL &= vbTab & "  WHEN `codclas` BETWEEN 4000 AND 4999 THEN " & vbNewLine
        strSQL &= vbTab & vbTab & "CASE " & vbNewLine
        ' LEFT on the number compares its first two digits against 42 or 43. So 4250 gives the
        ' transport label, 4300-4399 the communication label, and 4000-4199 and 4400-4999 fall to
        ' '04'.
        strSQL &= vbTab & vbTab & "  WHEN LEFT(`codclas`, 2) = 42 THEN '06 - Serviço de Transporte' " & vbNewLine
        strSQL &= vbTab & vbTab & "  WHEN LEFT(`codclas`, 2) = 43 THEN '05 - Serviço de Comunicação' " & vbNewLine
        strSQL &= vbTab & vbTab & "  ELSE '04 - Comercial' " & vbNewLine
        strSQL &= vbTab & vbTab & "END " & vbNewLine
        strSQL &= "            WHEN `codclas` BETWEEN 6400 AND 6499 THEN '07 - Iluminação Pública' " & vbNewLine
        ' The 7100-7999 span is split over two branches that give the same label.
        strSQL &= "            WHEN `codclas` BETWEEN 7100 AND 7199 OR `codclas` BETWEEN 7300 AND 7999 THEN '08 - Serviço Público' " & vbNewLine
        strSQL &= "            WHEN `codclas` BETWEEN 7200 AND 7299 THEN '08 - Serviço Público' " & vbNewLine
        strSQL &= "            WHEN `codclas` BETWEEN 8000 AND 8999 THEN '09 - Consumo Próprio' " & vbNewLine
        ' Residential codes match exactly. Values covered by no branch, such as 6000-6099,
        ' 7000-7099 or 9102, end at '16'.
        strSQL &= "            WHEN `codclas` = 9101 THEN '10 - Residencial Normal' " & vbNewLine
        strSQL &= "            WHEN `codclas` = 9104 THEN '11 - Residencial Baixa Renda (246)' " & vbNewLine
        strSQL &= "            WHEN `codclas` = 9105 THEN '11 - Residencial Baixa Renda (485)' " & vbNewLine
        strSQL &= "            WHEN `codclas` = 9106 THEN '11 - Residencial Baixa Renda (694)' " & vbNewLine
        strSQL &= "            WHEN `codclas` BETWEEN 5000 AND 5999 THEN '12 - Rural' " & vbNewLine
        strSQL &= "            WHEN `codclas` BETWEEN 6100 AND 6199 THEN '13 - Poder Público Municipal' " & vbNewLine
        strSQL &= "            WHEN `codclas` BETWEEN 6200 AND 6299 THEN '14 - Poder Público Estadual' " & vbNewLine
        strSQL &= "            WHEN `codclas` BETWEEN 6300 AND 6399 THEN '15 - Poder Público Federal' " & vbNewLine
        strSQL &= "            ELSE '16 - Indefinido' " & vbNewLine
        strSQL &= vbTab & vbTab & "END AS `classe_faturada`, " & vbNewLine
        ' MySQL FORMAT(x, 2) rounds to two places and adds comma thousands separators, and REPLACE
        ' strips the commas. So 1234.5 becomes '1,234.50' and then '1234.50', a dot-decimal string
        ' that the later parsing in the loop relies on.
        strSQL &= "        REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030002'),2),',','') AS 'aliq_icms_fx01', " & vbNewLine
        ' Amounts tied to the reference month are read only when mesano_ref equals the period and
        ' are 0 otherwise. A note pulled in only by anomes_fat or by the cancellation rule shows
        ' zero in these columns.
        strSQL &= vbTab & vbTab & "IF(`mesano_ref` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030001'), 2), ',', ''), 0) AS `base_icms_fx01`, " & vbNewLine
        ' The + between the two formatted strings makes MySQL convert them to numbers, so
        ' vlr_icms_fx01 comes back numeric rather than as a formatted string.
        strSQL &= vbTab & vbTab & "IF(`mesano_ref` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030009'), 2), ',', '') + REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302062009'), 2), ',', ''), 0) AS `vlr_icms_fx01`, " & vbNewLine
        strSQL &= vbTab & vbTab & "REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030013'),2),',','') AS `aliq_icms_fx02`," & vbNewLine
        ' base_icms_fx02 is filled only when the items read for aliq_icms_fx02 and the first part
        ' of vlr_icms_fx02 are both nonzero. When both are zero the same base item goes to
        ' diferido_fx2 instead, so it never lands in both columns.
        strSQL &= vbTab & vbTab & "IF(`mesano_ref` =  " & strAnoMes & " AND " & Modulos.classPrincipal.strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030013') <> 0 AND " & Modulos.classPrincipal.strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030010') <> 0, REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030003'), 2), ',', ''), 0) AS `base_icms_fx02`," & vbNewLine
        strSQL &= vbTab & vbTab & "IF(`mesano_ref` =  " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030010'), 2), ',', '') + REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302063001'), 2), ',', ''), 0) AS `vlr_icms_fx02`," & vbNewLine
        ' When character 3 of ta is 'A', the PIS and COFINS rates come from different item codes
        ' than for other notes.
        strSQL &= vbTab & vbTab & "REPLACE(FORMAT(IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', " & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '40PIS00001'), " & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302990303')), 2), ',','') AS `aliq_pis`, " & vbNewLine
        strSQL &= vbTab & vbTab & "REPLACE(FORMAT(IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', " & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '40COF00001'), " & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302990304')), 2), ',','') AS `aliq_cofins`," & vbNewLine
        strSQL &= vbTab & vbTab & "IF(`mesano_ref` = " & strAnoMes & ", IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020033'), 2), ',',''), REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020033'), 2), ',', '')), 0) AS `base_pis_cofins`," & vbNewLine
        ' For those same notes vlr_pis adds a second item to the main one, while other notes read
        ' only the main item; vlr_cofins follows the same pattern.
        strSQL &= vbTab & vbTab & "IF(`mesano_ref` = " & strAnoMes & ", IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020029'), 2), ',', '') + REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302062029'), 2), ',', ''), REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020029'), 2), ',', '')), 0) AS `vlr_pis`," & vbNewLine
        strSQL &= vbTab & vbTab & "IF(`mesano_ref` = " & strAnoMes & ", IF(LEFT(MID(`ta`, 3, 2), 1) = 'A', REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020030'), 2), ',', '') + REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302062030'), 2), ',', ''), REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020030'), 2), ',', '')), 0) AS `vlr_cofins`," & vbNewLine
        strSQL &= "            REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0601020001'), 2), ',', '') AS `aliq_icms_sub`," & vbNewLine
        ' Substitution base and value each sum two items when mesano_ref matches the period.
        strSQL &= "            IF(`mesano_ref` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0602010001'), 2), ',', '') + REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0604010001'), 2), ',', ''), 0) AS `base_icms_sub`," & vbNewLine
        strSQL &= "            IF(`mesano_ref` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0602020001'), 2), ',', '') + REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0604020001'), 2), ',', ''), 0) AS `vlr_icms_sub`," & vbNewLine
        ' diferido_fx1 takes item 0302020034 only when the items read for aliq_icms_fx01 and the
        ' first part of vlr_icms_fx01 are both zero and that item is nonzero; otherwise it is 0.
        strSQL &= "            IF(`mesano_ref` = " & strAnoMes & ", IF(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030002') = 0 AND " & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030009') = 0 AND " & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020034') <> 0, REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020034'), 2), ',', ''), 0), 0) AS 'diferido_fx1'," & vbNewLine
        strSQL &= "            IF(`mesano_ref` = " & strAnoMes & ", IF(" & Modulos.classPrincipal.strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030013') = 0 AND " & Modulos.classPrincipal.strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030010') = 0 AND " & Modulos.classPrincipal.strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030003') <> 0, REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`buscavaloritem`(`itensserv`, '0302030003'), 2), ',', ''), 0), 0) AS 'diferido_fx2'," & vbNewLine
        ' From here on, columns are gated by anomes_fat instead of mesano_ref and read 0.00 when
        ' it differs from the period. Each total is followed by the parts the outer query
        ' subtracts from it.
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,       '9080'), 2), ',', ''), 0.00) AS `total_9080`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000098'), 2), ',', ''), 0.00) AS `9080_01`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000092'), 2), ',', ''), 0.00) AS `9080_02`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000204'), 2), ',', ''), 0.00) AS `9080_03`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000207'), 2), ',', ''), 0.00) AS `9080_05`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000208'), 2), ',', ''), 0.00) AS `9080_06`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000210'), 2), ',', ''), 0.00) AS `9080_07`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,       '9070'), 2), ',', ''), 0.00) AS `total_9070`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000001'), 2), ',', ''), 0.00) AS `9070_01`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000004'), 2), ',', ''), 0.00) AS `9070_02`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000008'), 2), ',', ''), 0.00) AS `9070_03`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000009'), 2), ',', ''), 0.00) AS `9070_04`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,  '907000003'), 2), ',', ''), 0.00) AS `9070_05`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000040'), 2), ',', ''), 0.00) AS `9070_06`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000041'), 2), ',', ''), 0.00) AS `9070_07`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000051'), 2), ',', ''), 0.00) AS `9070_08`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000061'), 2), ',', ''), 0.00) AS `9070_09`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000062'), 2), ',', ''), 0.00) AS `9070_10`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000066'), 2), ',', ''), 0.00) AS `9070_11`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000067'), 2), ',', ''), 0.00) AS `9070_12`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000076'), 2), ',', ''), 0.00) AS `9070_13`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000078'), 2), ',', ''), 0.00) AS `9070_14`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000079'), 2), ',', ''), 0.00) AS `9070_15`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000081'), 2), ',', ''), 0.00) AS `9070_16`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000082'), 2), ',', ''), 0.00) AS `9070_17`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000084'), 2), ',', ''), 0.00) AS `9070_18`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000087'), 2), ',', ''), 0.00) AS `9070_19`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000088'), 2), ',', ''), 0.00) AS `9070_20`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000090'), 2), ',', ''), 0.00) AS `9070_21`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000091'), 2), ',', ''), 0.00) AS `9070_22`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000092'), 2), ',', ''), 0.00) AS `9070_23`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000096'), 2), ',', ''), 0.00) AS `9070_24`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000097'), 2), ',', ''), 0.00) AS `9070_25`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000099'), 2), ',', ''), 0.00) AS `9070_26`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000100'), 2), ',', ''), 0.00) AS `9070_27`, " & vbNewLine
        ' servicos_taxados_3 reads the same item as 9070_08.
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,       '9040'), 2), ',', ''), 0.00) AS `servicos_taxados_1`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`,       '9050'), 2), ',', ''), 0.00) AS `servicos_taxados_2`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000051'), 2), ',', ''), 0.00) AS `servicos_taxados_3`, " & vbNewLine
        ' eusd_2 and eusd_3 repeat the items read as 9070_19 and 9070_22.
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302020032'), 2), ',', ''), 0.00) AS `eusd_1`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000087'), 2), ',', ''), 0.00) AS `eusd_2`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9070000091'), 2), ',', ''), 0.00) AS `eusd_3`, " & vbNewLine
        ' encargos and convenio read the same items as 9080_01 and 9080_06, so the grid shows
        ' these parts on their own.
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000098'), 2), ',', ''), 0.00) AS `encargos`, " & vbNewLine
        strSQL &= "        IF(`anomes_fat` = " & strAnoMes & ", REPLACE(FORMAT(" & Modulos.classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '9080000208'), 2), ',', ''), 0.00) AS `convenio` " & vbNewLine
        ' strBD_Faturamento supplies the schema that qualifies both the nf table and every
        ' BUSCAVALORITEM call.
        strSQL &= "FROM " & Modulos.classPrincipal.strBD_Faturamento & ".`nf` " & vbNewLine
        ' A note qualifies when anomes_fat or mesano_ref equals the period. A note with flgst 'C'
        ' also qualifies when its datast lies in the month and its anomes_fat differs from
        ' datast's year-month. REPLACE(LEFT(datast, 7), '-', '') turns '2024-03-15' into '202403'
        ' for that comparison.
        strSQL &= "WHERE ((`anomes_fat` = " & strAnoMes & " OR `mesano_ref` = " & strAnoMes & ") OR (`nf`.`flgst` = 'C' AND `nf`.`anomes_fat` <> REPLACE(LEFT(`nf`.`datast`, 7),'-','') AND `nf`.`datast` BETWEEN '" & strModificaoMin & "' AND '" & strModificaoMax & "'))) AS `subquery` " & vbNewLine
        ' When Consultar returns False, the Recordset is never read and the totals below stay at
        ' zero.
        If Modulos.classMySQL.Consultar(strSQL, rsCombo, True, True) = True Then
            ' RecordCount > 0 skips the loop for an empty result, leaving the cleared grid empty.
            If rsCombo.RecordCount > 0 Then
                ' Each pass formats one record, adds its grid row and adds its values to the
                ' running totals.
                While rsCombo.EOF = False
                    ' CPF/CNPJ
                    strCPFCNPJ = ""
                    ' A length of 11 gets the CPF mask, e.g. 12345678901 becomes 123.456.789-01;
                    ' any other nonempty length gets the CNPJ mask.
                    If Len(rsCombo.Fields("cpf_cnpj").Value) > 0 Then
                        If Len(rsCombo.Fields("cpf_cnpj").Value) = 11 Then
                            strCPFCNPJ = Mid(rsCombo.Fields("cpf_cnpj").Value, 1, 3) & "." & Mid(rsCombo.Fields("cpf_cnpj").Value, 4, 3) & "." & Mid(rsCombo.Fields("cpf_cnpj").Value, 7, 3) & "-" & Mid(rsCombo.Fields("cpf_cnpj").Value, 10, 2)
                        Else
                            ' Example: 12345678000190 becomes 12.345.678/0001-90. Mid past the end
                            ' of a shorter value returns empty strings, so missing digits just
                            ' leave empty pieces.
                            strCPFCNPJ = Mid(rsCombo.Fields("cpf_cnpj").Value, 1, 2) & "." & Mid(rsCombo.Fields("cpf_cnpj").Value, 3, 3) & "." & Mid(rsCombo.Fields("cpf_cnpj").Value, 6, 3) & "/" & Mid(rsCombo.Fields("cpf_cnpj").Value, 9, 4) & "-" & Mid(rsCombo.Fields("cpf_cnpj").Value, 13, 2)
                        End If
                    End If
                    ' STATUS
                    strSituacao2 = IIf(IsDBNull(rsCombo.Fields("flgst").Value), "", rsCombo.Fields("flgst").Value)

                    ' Known flgst codes map to words. A null or empty code shows as PENDENTE, and
                    ' any other code is shown unchanged.
                    If strSituacao2 = "P" Then
                        strSituacao = "PAGO"
                    ElseIf strSituacao2 = "C" Then
                        strSituacao = "CANCELADO"
                    ElseIf strSituacao2 = "R" Then
                        strSituacao = "RESERVA"
                    ElseIf strSituacao2 = "J" Then
                        strSituacao = "JUDICE"
                    ElseIf strSituacao2 = "" Then
                        strSituacao = "PENDENTE"
                    Else
                        strSituacao = strSituacao2
                    End If

                    'Adiciona as linhas
                    dgvNotas.Rows.Add(rsCombo.Fields("numnf").Value,
                                      rsCombo.Fields("cfop").Value,
                                      rsCombo.Fields("fase").Value,
                                      rsCombo.Fields("grupo").Value,
                                      rsCombo.Fields("uf").Value,
                                      rsCombo.Fields("zona").Value,
                                      rsCombo.Fields("livro").Value,
                                      rsCombo.Fields("conta").Value,
                                      strCPFCNPJ,
                                      rsCombo.Fields("classe_faturada").Value,
                                      Format(rsCombo.Fields("valortot").Value, "Standard"),
                                      rsCombo.Fields("aliq_icms_fx01").Value,
                                      Format(Replace(rsCombo.Fields("base_icms_fx01").Value, ".", ","), "Standard"),
                                      Format(rsCombo.Fields("vlr_icms_fx01").Value, "Standard"),
                                      rsCombo.Fields("aliq_icms_fx02").Value,
                                      Format(Replace(rsCombo.Fields("base_icms_fx02").Value, ".", ","), "Standard"),
                                      Format(rsCombo.Fields("vlr_icms_fx02").Value, "Standard"),
                                      rsCombo.Fields("aliq_pis").Value,
                                      rsCombo.Fields("aliq_cofins").Value,
                                      Format(Replace(rsCombo.Fields("base_pis_cofins").Value, ".", ","), "Standard"),
                                      Format(Replace(rsCombo.Fields("vlr_pis").Value, ".", ","), "Standard"),
                                      Format(Replace(rsCombo.Fields("vlr_cofins").Value, ".", ","), "Standard"),
                                      rsCombo.Fields("aliq_icms_sub").Value,
                                      Format(rsCombo.Fields("base_icms_sub").Value, "Standard"),
                                      Format(rsCombo.Fields("vlr_icms_sub").Value, "Standard"),
                                      Format(rsCombo.Fields("diferido").Value, "Standard"),
                                      Format(rsCombo.Fields("receita_financeira").Value, "Standard"),
                                      Format(rsCombo.Fields("servicos_taxados").Value, "Standard"),
                                      Format(rsCombo.Fields("eusd").Value, "Standard"),
                                      Format(Replace(rsCombo.Fields("encargos").Value, ".", ","), "Standard"),
                                      Format(Replace(rsCombo.Fields("convenio").Value, ".", ","), "Standard"),
                                      strSituacao)

                    ' Contabilizando para o Crystal
                    lngIndice = lngIndice + 1

                    ' Acumular valor das faturas
                    dlValorFaturas = dlValorFaturas + Replace(rsCombo.Fields("valortot").Value, ".", ",")

                    ' Acumular Base ICMS para o Crystal
                    dlBaseIcms = dlBaseIcms + Replace(rsCombo.Fields("base_icms_fx01").Value, ".", ",")
                    ' Each accumulation turns the query's dot-decimal string into comma-decimal
                    ' text before the implicit conversion to Double, so '1234.50' becomes
                    ' '1234,50'. That conversion reads the comma as the decimal separator only
                    ' under a culture that uses it.
                    dlBaseIcms2 = dlBaseIcms2 + Replace(rsCombo.Fields("base_icms_fx02").Value, ".", ",")
                    nlValorIcms = nlValorIcms + Replace(rsCombo.Fields("vlr_icms_fx01").Value, ".", ",")
                    nlValorICMS2 = nlValorICMS2 + Replace(rsCombo.Fields("vlr_icms_fx02").Value, ".", ",")

                    ' Acumular Base PIS para o Crystal
                    dlBasePIS = dlBasePIS + Replace(rsCombo.Fields("base_pis_cofins").Value, ".", ",")
                    ' PIS and COFINS values add up separately, while their shared base has one
                    ' total.
                    dlVlrPIS = dlVlrPIS + Replace(rsCombo.Fields("vlr_pis").Value, ".", ",")
                    dlVlrCOFINS = dlVlrCOFINS + Replace(rsCombo.Fields("vlr_cofins").Value, ".", ",")

                    ' Acumular Base ICMS_ST para o Crystal
                    dlBaseICMS_ST = dlBaseICMS_ST + Replace(rsCombo.Fields("base_icms_sub").Value, ".", ",")
                    ' The substitution base and value each keep their own total, shown in two
                    ' labels.
                    dlValorICMS_ST = dlValorICMS_ST + Replace(rsCombo.Fields("vlr_icms_sub").Value, ".", ",")

                    ' Acumular total diferido
                    dlSomaDiferido = dlSomaDiferido + Replace(rsCombo.Fields("diferido").Value, ".", ",")

                    ' Acumular  receita financeira
                    rlReceitaFinanceira = rlReceitaFinanceira + Replace(rsCombo.Fields("receita_financeira").Value, ".", ",")
                    ' Acumular  Serviço tarifado
                    rlServicoTaxado = rlServicoTaxado + Replace(rsCombo.Fields("servicos_taxados").Value, ".", ",")
                    ' Acumular  EUSD
                    rlEUSD = rlEUSD + Replace(rsCombo.Fields("eusd").Value, ".", ",")
                    ' Acumular  Encargos
                    rlEncargos = rlEncargos + Replace(rsCombo.Fields("encargos").Value, ".", ",")
                    ' Acumular  Convenios
                    rlConvenio = rlConvenio + Replace(rsCombo.Fields("convenio").Value, ".", ",")

                    ' MoveNext must stay last in the loop body, or EOF never becomes True and the
                    ' loop never ends.
                    rsCombo.MoveNext()
                End While
            End If

            ' The Recordset is closed only on the success path, after all rows are read.
            rsCombo.Close()
        End If

        ' Lançando totais
        lblTotal.Text = lngIndice
        ' Band 1 and band 2 are shown combined in a single ICMS base label and a single ICMS value
        ' label.
        lblBaseICMS.Text = Format(dlBaseIcms + dlBaseIcms2, "Standard")
        lblTotalICMS.Text = Format(nlValorIcms + nlValorICMS2, "Standard")
        ' lblICMS_ST shows the substitution base and lblValorICMS_ST its value.
        lblICMS_ST.Text = Format(dlBaseICMS_ST, "Standard")
        lblValorICMS_ST.Text = Format(dlValorICMS_ST, "Standard")
        lblBasePIS_COFINS.Text = Format(dlBasePIS, "Standard")
        lblValorPIS.Text = Format(dlVlrPIS, "Standard")
        lblValorCOFINS.Text = Format(dlVlrCOFINS, "Standard")
        lblReceitaFinanceira.Text = Format(rlReceitaFinanceira, "Standard")
        lblServicoTaxado.Text = Format(rlServicoTaxado, "Standard")
        lblEusd.Text = Format(rlEUSD, "Standard")
        lblEncargos.Text = Format(rlEncargos, "Standard")
        lblConvenio.Text = Format(rlConvenio, "Standard")
        ' lblDiferenca shows the summed diferido column.
        lblDiferenca.Text = Format(dlSomaDiferido, "Standard")
        lblTotalFaturas.Text = Format(dlValorFaturas, "Standard")

        'some com o aguarde.
        Me.Enabled = True
        ' Undoes the disabling and wait window set up before the query.
        janela.Close()
    End Sub


    ''' <summary>
    ''' Opens FrmConfigSaida as a modal dialog with the raw MMYYYY text. It runs no search and reads
    ''' nothing from the grid.
    ''' </summary>
    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click

        If txtMesAno.Text.Length <= 0 Then
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical, "Fiscal.Net")
            Return
        End If

        Dim strTextoData As String
        strTextoData = "01" & "/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)

        ' Only the parsed date is checked here; the six-character length test of btImportar_Click
        ' is not applied before the text is passed on.
        If IsDate(strTextoData) = False Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            txtMesAno.Focus()
            Return
        End If

        ' Exibindo
        Dim frm As New FrmConfigSaida(txtMesAno.Text)
        ' ShowDialog blocks this handler until FrmConfigSaida closes.
        frm.ShowDialog()

    End Sub
End Class
