' Rebuilds one billing month of the resumo_isentas and resumo_isentas_detalhe tables from the nf
' table in the database named by classPrincipal.strBD_Faturamento. importarIsentas first clears
' the month in resumo_isentas, then runs three SELECTs in turn and turns each result row into an
' INSERT sent through classMySQL. It then clears and refills the detail table with a fourth
' SELECT. All four SELECTs share one ADODB Recordset, which is closed after each loop before the
' next query reuses it. A failed insert closes the Recordset and returns False, and rows written
' before it stay in place.
Imports ADODB
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports GemBox.Spreadsheet
Imports Modulos
Imports Modulos.modPrincipal
Imports Apoio.UI.Desktop
Imports Microsoft.Win32

Partial Module modLocal

#Region "Importar"
    ''' <summary>
    ''' Takes the month as a "yyyymm" string and returns True once every step has run. It returns
    ''' False for a malformed month or when an INSERT fails. A SELECT whose Consultar returns False
    ''' only skips its loop, so the function can still return True with that part of the month left
    ''' empty.
    ''' </summary>
    Public Function importarIsentas(ano_mes As String) As Boolean
        Dim sSQL As String
        ' One Recordset serves all four queries. Each loop closes it before the same object is
        ' handed to the next Consultar call.
        Dim rst As New Recordset
        ' Holds the two rounded totals of the current grouped row added together. Both the summary
        ' loop and the detail loop reuse it.
        Dim valor_isento As Double
        ' In the second loop this holds eusd minus item01 and item02. That difference is the value
        ' written to isentas there.
        Dim devolucao_servicos_taxados As Double

        ' The month must be exactly six digits, year first, then month. A month part outside 01
        ' to 12, such as "202413", returns False.
        If Not (ano_mes Like "######") Then Return False

        Dim anoFat, mesFat As String
        ' Mid is 1-based, so "202402" gives anoFat "2024" and mesFat "02". The leading zero is
        ' kept for the date strings built below.
        anoFat = Mid(ano_mes, 1, 4)
        mesFat = Mid(ano_mes, 5, 2)
        ' CInt cannot meet a non-digit here because the Like test has already limited the string
        ' to digits.
        If CInt(mesFat) < 1 OrElse CInt(mesFat) > 12 Then Return False
        ' The two strings are converted implicitly to Integer. "202402" gives 29 and "202302"
        ' gives 28, and this last day bounds the date range used in the WHERE clauses.
        Dim diasDoMesRef As Integer = Date.DaysInMonth(anoFat, mesFat)

        ' For "202402" this is "2024-02-01".
        Dim inicio_mes As String = anoFat & "-" & mesFat & "-" & "01"
        ' For "202402" this is "2024-02-29". The day is never a single digit because every month
        ' has at least 28 days, so the string always has the yyyy-mm-dd shape.
        Dim fim_mes As String = anoFat & "-" & mesFat & "-" & diasDoMesRef

        ' Clearing the month first makes a rerun replace that month's rows instead of adding
        ' duplicates. ano_mes goes in unquoted as a number, which the six-digit check allows.
        sSQL = "DELETE FROM `resumo_isentas` WHERE `ano_mes`=" & ano_mes
        ' The Boolean from Executar is not checked, so the import goes on whatever the delete
        ' reports.
        classMySQL.Executar(sSQL)

        ' The outer query adds up the per-note values from the inner query into one row per billed
        ' class and fase. The inner query is the nf_isentas subquery.
        sSQL = "SELECT `numnf`, `fase`, `grupo`, `cfop`, `codclas`, `uf`, `ibge`, `valor_pis`, `valor_cofins`, `base_pis_cofins`, " & vbNewLine
        ' Keeps the label from its fifth character on, dropping the number and dash. "04 -
        ' Comercial" becomes " Comercial", leading space included, and that is what is stored as
        ' classe_faturada.
        sSQL &= " SUBSTRING(`classe_faturada`, 5) As `classe`, " & vbNewLine
        sSQL &= " SUM(If(`receita_financeira9080` > 0, 1, 0)) As `qtd_receita_financeira`, " & vbNewLine
        ' Nets each note's two financial amounts and rounds the group total to cents. Notes of 80
        ' and 30, and of 50 and 0, give 100.
        sSQL &= " ROUND(SUM(`receita_financeira9080` - `receita_financeira9070`), 2) As `valor_isento_receita_financeita`, " & vbNewLine
        sSQL &= " SUM(If(`servicos_taxados` > 0, 1, 0)) As `qtd_servicos_taxados`, " & vbNewLine
        ' Each note's taxed services minus its return item, added up and rounded. A note with 60
        ' and 5 gives 55.
        sSQL &= " ROUND(SUM(`servicos_taxados` - `devolucao_servicos_taxados`), 2) As `valor_isento_servicos_taxados` " & vbNewLine
        sSQL &= "FROM( " & vbNewLine
        ' The inner query yields one row per note, with the item values looked up from ITENSSERV
        ' and a class label.
        sSQL &= "  SELECT `numnf`, `fase`, `grupo`, `cfop`, `codclas`, `uf`, ibge, " & vbNewLine
        ' These three per-note values are not aggregated by the outer query. Each summary row
        ' therefore carries the values of a single note from its group.
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020029') AS 'valor_pis', " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020030') AS 'valor_cofins', " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020033') AS 'base_pis_cofins', " & vbNewLine
        ' The first WHEN that matches wins. The ta test comes before every codclas range, so a
        ' note whose ta has 'A' as its third character is labelled Demanda Contratada whatever its
        ' codclas.
        sSQL &= "  CASE " & vbNewLine
        ' MID takes characters three and four of ta, and LEFT(...,1) keeps the third. For a ta of
        ' "XXAS" the nested CASE gives "03", for "XXA3" it gives "02", and for any other "XXA?" it
        ' gives "01".
        sSQL &= "    WHEN LEFT(MID(`ta`, 3, 2), 1) = 'A' THEN  " & vbNewLine
        sSQL &= "      CASE " & vbNewLine
        sSQL &= "        WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('AS', 'AX') THEN '03 - Demanda Contratada (COOPER)' " & vbNewLine
        sSQL &= "        WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('A3') THEN '02 - Demanda Contratada (69)' " & vbNewLine
        sSQL &= "        Else '01 - Demanda Contratada' END " & vbNewLine
        ' The codclas ranges do not overlap one another, so their order only matters against the
        ' ta test above. A codclas of 1500 becomes "00 - Industrial".
        sSQL &= "    WHEN `codclas` BETWEEN 0 And 3999 THEN '00 - Industrial' " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 4000 And 4999 THEN  " & vbNewLine
        sSQL &= "      CASE " & vbNewLine
        ' LEFT on the number compares its first two digits. 4210 becomes "06", 4310 becomes "05",
        ' and 4100 falls to "04 - Comercial".
        sSQL &= "        WHEN LEFT(`codclas`, 2) = 42 THEN '06 - Serviço de Transporte' " & vbNewLine
        sSQL &= "        WHEN LEFT(`codclas`, 2) = 43 THEN '05 - Serviço de Comunicação' " & vbNewLine
        sSQL &= "        Else '04 - Comercial' END " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6400 And 6499 THEN '07 - Iluminação Pública'  " & vbNewLine
        ' Both this WHEN and the next give "08". Together they cover all of 7100 to 7999.
        sSQL &= "    WHEN `codclas` BETWEEN 7100 And 7199 Or `codclas` BETWEEN 7300 And 7999 THEN '08 - Serviço Público'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 7200 And 7299 THEN '08 - Serviço Público'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 8000 And 8999 THEN '09 - Consumo Próprio'  " & vbNewLine
        ' Only 9101, 9104, 9105 and 9106 are residential. 9102 or 9103 match nothing and end in
        ' "16 - Indefinido".
        sSQL &= "    WHEN `codclas` = 9101 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9104 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9105 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9106 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 5000 And 5999 THEN '12 - Rural'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6100 And 6199 THEN '13 - Poder Público Municipal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6200 And 6299 THEN '14 - Poder Público Estadual'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6300 And 6399 THEN '15 - Poder Público Federal'  " & vbNewLine
        ' Catches every code no branch matched, such as 9000, and also a NULL codclas, since every
        ' comparison with NULL fails.
        sSQL &= "    Else '16 - Indefinido' End As `classe_faturada`, " & vbNewLine
        ' The value of item "9080" minus six of its sub-items. With 100 for "9080" and sub-items
        ' of 10, 5 and 5, the result is 80.
        sSQL &= " (" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080') - " & vbNewLine
        sSQL &= " (" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000098') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000092') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000204') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000207') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000208') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000210'))) AS `receita_financeira9080`, " & vbNewLine
        ' The value of item "9070" minus the 27 item codes listed up to the closing parentheses.
        ' The outer query subtracts this net amount from receita_financeira9080.
        sSQL &= " (" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070') - " & vbNewLine
        sSQL &= " (" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000001') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000004') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000008') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000009') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '907000003') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000040') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000041') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000051') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000061') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000062') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000066') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000067') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000076') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000078') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000079') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000081') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000082') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000084') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000087') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000088') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000090') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000091') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000092') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000096') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000097') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000099') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000100'))) AS `receita_financeira9070`, " & vbNewLine
        ' Adds the values of items "9040" and "9050" for the note.
        sSQL &= " (" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9040') + " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9050')) AS `servicos_taxados`, " & vbNewLine
        ' Item "9070000051" is also one of the codes subtracted inside receita_financeira9070
        ' above.
        sSQL &= " (" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000051')) AS `devolucao_servicos_taxados`  " & vbNewLine
        sSQL &= "FROM `" & classPrincipal.strBD_Faturamento & "`.`nf` " & vbNewLine
        ' Takes the notes billed in the month, plus notes with flgst 'C' whose datast lies in the
        ' month while their mesano_ref differs from datast's yyyymm. A datast of "2024-02-15"
        ' yields "202402", so such a note with mesano_ref "202401" is included for month "202402".
        sSQL &= "WHERE (`anomes_fat` =  " & ano_mes & " OR " & vbNewLine
        sSQL &= " (`nf`.`flgst` = 'C' AND `nf`.`mesano_ref` <> REPLACE(LEFT(`nf`.`datast`, 7),'-','') AND `nf`.`datast` BETWEEN '" & inicio_mes & "' AND '" & fim_mes & "')) " & vbNewLine
        sSQL &= ") AS `nf_isentas`" & vbNewLine
        ' Grouping is by class label and fase only. numnf, cfop, grupo, codclas, uf and ibge are
        ' not grouped, so each of them shows one note's value for the whole group.
        sSQL &= "GROUP BY  `classe_faturada`, `fase`" & vbNewLine
        ' The number prefix of each label orders the classes "00" to "16". Within a class, fase
        ' runs M, B, T, and any other fase gets NULL from the CASE, which MySQL sorts first in
        ' ascending order.
        sSQL &= "ORDER BY  `classe_faturada`,  CASE `fase` WHEN 'M' THEN 1 WHEN 'B' THEN 2 WHEN 'T' THEN 3 END" & vbNewLine


        ' When the query fails, this block is skipped and the function goes on to the next query.
        If classMySQL.Consultar(sSQL, rst) Then

            Do While rst.EOF = False
                ' Worked through: 100 from financial income and 55 from taxed services give 155.
                valor_isento = rst.Fields("valor_isento_receita_financeita").Value + rst.Fields("valor_isento_servicos_taxados").Value
                ' Groups whose combined value is zero or negative are left out of the summary.
                If valor_isento > 0 Then
                    sSQL = "INSERT INTO `resumo_isentas` SET "
                    sSQL &= "`ano_mes`=" & ano_mes & ", "
                    ' Text columns are wrapped in single quotes. Numeric columns such as ano_mes
                    ' and num_nf are written bare.
                    sSQL &= "`cfop`='" & rst.Fields("cfop").Value & "', "
                    sSQL &= "`grupo`='" & rst.Fields("grupo").Value & "', "
                    sSQL &= "`fase`='" & rst.Fields("fase").Value & "', "
                    ' The numeric codclas goes into the classe column, while the trimmed label
                    ' read as "classe" goes into classe_faturada.
                    sSQL &= "`classe`='" & rst.Fields("codclas").Value & "', "
                    sSQL &= "`classe_faturada`='" & rst.Fields("classe").Value & "', "
                    sSQL &= "`ibge`='" & rst.Fields("ibge").Value & "', "
                    sSQL &= "`uf`='" & rst.Fields("uf").Value & "', "
                    sSQL &= "`num_nf`=" & rst.Fields("numnf").Value & ", "
                    ' Converting the Double to text follows the current culture. Replacing a comma
                    ' with a point turns "155,5" into "155.5" for MySQL.
                    sSQL &= "`isentas`=" & Replace(valor_isento, ",", ".") & ", "
                    sSQL &= "`isentas_financeiro`=" & Replace(rst.Fields("valor_isento_receita_financeita").Value, ",", ".") & ", "
                    sSQL &= "`base_pis_cofins`=" & Replace(rst.Fields("base_pis_cofins").Value, ",", ".") & ", "
                    sSQL &= "`valor_cofins`=" & Replace(rst.Fields("valor_cofins").Value, ",", ".") & ", "
                    sSQL &= "`valor_pis`=" & Replace(rst.Fields("valor_pis").Value, ",", ".") & ", "
                    sSQL &= "`isentas_servico_taxado`=" & Replace(rst.Fields("valor_isento_servicos_taxados").Value, ",", ".") & " "
                    ' Jumps to erro with the Recordset still open. Rows already inserted for this
                    ' month are not removed.
                    If Not classMySQL.Executar(sSQL) Then GoTo erro
                End If
                rst.MoveNext()
            Loop
            ' Closing here frees the Recordset for the next Consultar call.
            rst.Close()

        End If

        ' The second query lists, per note, the values needed to compute eusd minus item01 and
        ' item02. It has no grouping, so each note gives its own row.
        sSQL = "SELECT `numnf`, `uf`, `codclas`, `fase`, `grupo`, `cfop`, `ibge`, `eusd`, `item01`, `item02`, `valor_pis`, `valor_cofins`, `base_pis_cofins`, " & vbNewLine
        sSQL &= " SUBSTRING(`classe_faturada`, 5) As `classe` " & vbNewLine
        sSQL &= " FROM( " & vbNewLine
        sSQL &= "  SELECT `numnf`, `uf`, `codclas`, `fase`, `grupo`, `cfop`, ibge," & vbNewLine
        ' "eusd" is both read here and tested in the WHERE clause below, so only notes where it is
        ' non-zero reach the loop.
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020032') AS 'eusd', " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000087') AS 'item01', " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000091') AS 'item02', " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020029') AS 'valor_pis', " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020030') AS 'valor_cofins', " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020033') AS 'base_pis_cofins', " & vbNewLine
        sSQL &= "  CASE " & vbNewLine
        sSQL &= "    WHEN LEFT(MID(`ta`, 3, 2), 1) = 'A' THEN  " & vbNewLine
        sSQL &= "      CASE " & vbNewLine
        sSQL &= "        WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('AS', 'AX') THEN '03 - Demanda Contratada (COOPER)' " & vbNewLine
        sSQL &= "        WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('A3') THEN '02 - Demanda Contratada (69)' " & vbNewLine
        sSQL &= "        Else '01 - Demanda Contratada' END " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 0 And 3999 THEN '00 - Industrial' " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 4000 And 4999 THEN  " & vbNewLine
        sSQL &= "      CASE " & vbNewLine
        sSQL &= "        WHEN LEFT(`codclas`, 2) = 42 THEN '06 - Serviço de Transporte' " & vbNewLine
        sSQL &= "        WHEN LEFT(`codclas`, 2) = 43 THEN '05 - Serviço de Comunicação' " & vbNewLine
        sSQL &= "        Else '04 - Comercial' END " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6400 And 6499 THEN '07 - Iluminação Pública'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 7100 And 7199 Or `codclas` BETWEEN 7300 And 7999 THEN '08 - Serviço Público'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 7200 And 7299 THEN '08 - Serviço Público'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 8000 And 8999 THEN '09 - Consumo Próprio'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9101 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9104 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9105 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9106 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 5000 And 5999 THEN '12 - Rural'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6100 And 6199 THEN '13 - Poder Público Municipal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6200 And 6299 THEN '14 - Poder Público Estadual'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6300 And 6399 THEN '15 - Poder Público Federal'  " & vbNewLine
        sSQL &= "    Else '16 - Indefinido' End As `classe_faturada` " & vbNewLine
        sSQL &= "FROM `" & classPrincipal.strBD_Faturamento & "`.`nf` " & vbNewLine
        ' Only notes billed in the month are used here. Unlike the first query, flgst and datast
        ' are not considered.
        sSQL &= "WHERE `anomes_fat` =  " & ano_mes & " " & vbNewLine
        sSQL &= " AND " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020032') <> 0 ) AS `nf_isentas`" & vbNewLine
        sSQL &= "ORDER BY  `numnf` " & vbNewLine

        If classMySQL.Consultar(sSQL, rst) Then

            Do While rst.EOF = False
                ' With eusd 200, item01 20 and item02 5, this gives 175.
                devolucao_servicos_taxados = rst.Fields("eusd").Value - (rst.Fields("item01").Value + rst.Fields("item02").Value)
                ' There is no positive-value test here. Every note returned gets a row, even when
                ' the difference is zero or negative.
                sSQL = "INSERT INTO `resumo_isentas` SET "
                sSQL &= "`ano_mes`=" & ano_mes & ", "
                sSQL &= "`cfop`='" & rst.Fields("cfop").Value & "', "
                sSQL &= "`grupo`='" & rst.Fields("grupo").Value & "', "
                sSQL &= "`fase`='" & rst.Fields("fase").Value & "', "
                sSQL &= "`classe`='" & rst.Fields("codclas").Value & "', "
                sSQL &= "`classe_faturada`='" & rst.Fields("classe").Value & "', "
                sSQL &= "`base_pis_cofins`=" & Replace(rst.Fields("base_pis_cofins").Value, ",", ".") & ", "
                sSQL &= "`valor_cofins`=" & Replace(rst.Fields("valor_cofins").Value, ",", ".") & ", "
                sSQL &= "`valor_pis`=" & Replace(rst.Fields("valor_pis").Value, ",", ".") & ", "
                sSQL &= "`ibge`='" & rst.Fields("ibge").Value & "', "
                sSQL &= "`uf`='" & rst.Fields("uf").Value & "', "
                sSQL &= "`num_nf`=" & rst.Fields("numnf").Value & ", "
                ' Only isentas is filled with the computed value. isentas_financeiro and
                ' isentas_servico_taxado are not set by this insert.
                sSQL &= "`isentas`=" & Replace(devolucao_servicos_taxados, ",", ".") & " "


                ' A failed insert stops the whole import, with the summary rows from the first
                ' query already in place.
                If Not classMySQL.Executar(sSQL) Then GoTo erro
                rst.MoveNext()
            Loop

            rst.Close()

        End If

        ' The third query lists notes of the month with item "9080000098" or "9080000208"
        ' non-zero. Their values come back as encargos and conv, one row per note.
        sSQL = "SELECT `numnf`, `uf`, `codclas`, `fase`, `grupo`, `cfop`, `ibge`, `encargos`, `conv`, `valor_pis`, `valor_cofins`, `base_pis_cofins`, " & vbNewLine
        sSQL &= " SUBSTRING(`classe_faturada`, 5) As `classe` " & vbNewLine
        sSQL &= " FROM( " & vbNewLine
        sSQL &= "  SELECT `numnf`, `uf`, `codclas`, `fase`, `grupo`, `cfop`, ibge," & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000098') AS 'encargos', " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000208') AS 'conv', " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020029') AS 'valor_pis', " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020030') AS 'valor_cofins', " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020033') AS 'base_pis_cofins', " & vbNewLine
        sSQL &= "  CASE " & vbNewLine
        sSQL &= "    WHEN LEFT(MID(`ta`, 3, 2), 1) = 'A' THEN  " & vbNewLine
        sSQL &= "      CASE " & vbNewLine
        sSQL &= "        WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('AS', 'AX') THEN '03 - Demanda Contratada (COOPER)' " & vbNewLine
        sSQL &= "        WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('A3') THEN '02 - Demanda Contratada (69)' " & vbNewLine
        sSQL &= "        Else '01 - Demanda Contratada' END " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 0 And 3999 THEN '00 - Industrial' " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 4000 And 4999 THEN  " & vbNewLine
        sSQL &= "      CASE " & vbNewLine
        sSQL &= "        WHEN LEFT(`codclas`, 2) = 42 THEN '06 - Serviço de Transporte' " & vbNewLine
        sSQL &= "        WHEN LEFT(`codclas`, 2) = 43 THEN '05 - Serviço de Comunicação' " & vbNewLine
        sSQL &= "        Else '04 - Comercial' END " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6400 And 6499 THEN '07 - Iluminação Pública'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 7100 And 7199 Or `codclas` BETWEEN 7300 And 7999 THEN '08 - Serviço Público'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 7200 And 7299 THEN '08 - Serviço Público'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 8000 And 8999 THEN '09 - Consumo Próprio'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9101 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9104 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9105 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9106 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 5000 And 5999 THEN '12 - Rural'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6100 And 6199 THEN '13 - Poder Público Municipal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6200 And 6299 THEN '14 - Poder Público Estadual'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6300 And 6399 THEN '15 - Poder Público Federal'  " & vbNewLine
        sSQL &= "    Else '16 - Indefinido' End As `classe_faturada` " & vbNewLine
        sSQL &= "FROM `" & classPrincipal.strBD_Faturamento & "`.`nf` " & vbNewLine
        sSQL &= "WHERE `anomes_fat` =  " & ano_mes & " AND " & vbNewLine
        ' A note passes if either item is non-zero. The loop then decides separately which of the
        ' two gets a row.
        sSQL &= " (" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000098') <> 0 " & vbNewLine
        sSQL &= " OR " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000208') <> 0) " & vbNewLine
        sSQL &= "  ) AS `nf_isentas`" & vbNewLine
        sSQL &= "ORDER BY  `numnf` " & vbNewLine

        If classMySQL.Consultar(sSQL, rst) Then

            Do While rst.EOF = False
                ' Each non-zero item becomes its own summary row. A note with both encargos and
                ' conv therefore yields two rows with the same num_nf.
                If rst.Fields("encargos").Value <> 0 Then
                    sSQL = "INSERT INTO `resumo_isentas` SET "
                    sSQL &= "`ano_mes`=" & ano_mes & ", "
                    sSQL &= "`cfop`='" & rst.Fields("cfop").Value & "', "
                    sSQL &= "`grupo`='" & rst.Fields("grupo").Value & "', "
                    sSQL &= "`fase`='" & rst.Fields("fase").Value & "', "
                    sSQL &= "`ibge`='" & rst.Fields("ibge").Value & "', "
                    sSQL &= "`classe`='" & rst.Fields("codclas").Value & "', "
                    sSQL &= "`classe_faturada`='" & rst.Fields("classe").Value & "', "
                    sSQL &= "`uf`='" & rst.Fields("uf").Value & "', "
                    sSQL &= "`base_pis_cofins`=" & Replace(rst.Fields("base_pis_cofins").Value, ",", ".") & ", "
                    sSQL &= "`valor_cofins`=" & Replace(rst.Fields("valor_cofins").Value, ",", ".") & ", "
                    sSQL &= "`valor_pis`=" & Replace(rst.Fields("valor_pis").Value, ",", ".") & ", "
                    sSQL &= "`num_nf`=" & rst.Fields("numnf").Value & ", "
                    ' The raw item value is stored as isentas, whatever its sign.
                    sSQL &= "`isentas`=" & Replace(rst.Fields("encargos").Value, ",", ".") & " "
                    If Not classMySQL.Executar(sSQL) Then GoTo erro
                End If

                ' Same shape as the encargos insert, but isentas takes the conv value.
                If rst.Fields("conv").Value <> 0 Then
                    sSQL = "INSERT INTO `resumo_isentas` SET "
                    sSQL &= "`ano_mes`=" & ano_mes & ", "
                    sSQL &= "`cfop`='" & rst.Fields("cfop").Value & "', "
                    sSQL &= "`grupo`='" & rst.Fields("grupo").Value & "', "
                    sSQL &= "`fase`='" & rst.Fields("fase").Value & "', "
                    sSQL &= "`ibge`='" & rst.Fields("ibge").Value & "', "
                    sSQL &= "`classe`='" & rst.Fields("codclas").Value & "', "
                    sSQL &= "`classe_faturada`='" & rst.Fields("classe").Value & "', "
                    sSQL &= "`base_pis_cofins`=" & Replace(rst.Fields("base_pis_cofins").Value, ",", ".") & ", "
                    sSQL &= "`valor_cofins`=" & Replace(rst.Fields("valor_cofins").Value, ",", ".") & ", "
                    sSQL &= "`valor_pis`=" & Replace(rst.Fields("valor_pis").Value, ",", ".") & ", "
                    sSQL &= "`uf`='" & rst.Fields("uf").Value & "', "
                    sSQL &= "`num_nf`=" & rst.Fields("numnf").Value & ", "
                    sSQL &= "`isentas`=" & Replace(rst.Fields("conv").Value, ",", ".") & " "
                    If Not classMySQL.Executar(sSQL) Then GoTo erro
                End If
                rst.MoveNext()
            Loop
            rst.Close()

        End If

#Region "Detalhamento"

        ' The detail table is cleared only after all three summary steps got through without a
        ' failed insert. If one fails, this month's old detail rows stay as they were.
        sSQL = "DELETE FROM `resumo_isentas_detalhe` WHERE `ano_mes`=" & ano_mes
        classMySQL.Executar(sSQL)

        ' The same computation as the first query, grouped per note as well. It gives the
        ' note-by-note breakdown of the first group totals, without the PIS and COFINS columns.
        sSQL = "SELECT `numnf`, `fase`, `grupo`, `cfop`, `codclas`, `uf`, ibge, " & vbNewLine
        sSQL &= " SUBSTRING(`classe_faturada`, 5) As `classe`, " & vbNewLine
        sSQL &= " SUM(If(`receita_financeira9080` > 0, 1, 0)) As `qtd_receita_financeira`, " & vbNewLine
        sSQL &= " ROUND(SUM(`receita_financeira9080` - `receita_financeira9070`), 2) As `valor_isento_receita_financeita`, " & vbNewLine
        sSQL &= " SUM(If(`servicos_taxados` > 0, 1, 0)) As `qtd_servicos_taxados`, " & vbNewLine
        sSQL &= " ROUND(SUM(`servicos_taxados` - `devolucao_servicos_taxados`), 2) As `valor_isento_servicos_taxados` " & vbNewLine
        sSQL &= "FROM( " & vbNewLine
        sSQL &= "  SELECT `numnf`, `fase`, `grupo`, `cfop`, `codclas`, `uf`, ibge, " & vbNewLine
        sSQL &= "  CASE " & vbNewLine
        sSQL &= "    WHEN LEFT(MID(`ta`, 3, 2), 1) = 'A' THEN  " & vbNewLine
        sSQL &= "      CASE " & vbNewLine
        sSQL &= "        WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('AS', 'AX') THEN '03 - Demanda Contratada (COOPER)' " & vbNewLine
        sSQL &= "        WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('A3') THEN '02 - Demanda Contratada (69)' " & vbNewLine
        sSQL &= "        Else '01 - Demanda Contratada' END " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 0 And 3999 THEN '00 - Industrial' " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 4000 And 4999 THEN  " & vbNewLine
        sSQL &= "      CASE " & vbNewLine
        sSQL &= "        WHEN LEFT(`codclas`, 2) = 42 THEN '06 - Serviço de Transporte' " & vbNewLine
        sSQL &= "        WHEN LEFT(`codclas`, 2) = 43 THEN '05 - Serviço de Comunicação' " & vbNewLine
        sSQL &= "        Else '04 - Comercial' END " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6400 And 6499 THEN '07 - Iluminação Pública'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 7100 And 7199 Or `codclas` BETWEEN 7300 And 7999 THEN '08 - Serviço Público'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 7200 And 7299 THEN '08 - Serviço Público'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 8000 And 8999 THEN '09 - Consumo Próprio'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9101 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9104 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9105 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` = 9106 THEN '10 - Residencial Normal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 5000 And 5999 THEN '12 - Rural'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6100 And 6199 THEN '13 - Poder Público Municipal'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6200 And 6299 THEN '14 - Poder Público Estadual'  " & vbNewLine
        sSQL &= "    WHEN `codclas` BETWEEN 6300 And 6399 THEN '15 - Poder Público Federal'  " & vbNewLine
        sSQL &= "    Else '16 - Indefinido' End As `classe_faturada`, " & vbNewLine
        sSQL &= " (" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080') - " & vbNewLine
        sSQL &= " (" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000098') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000092') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000204') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000207') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000208') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9080000210'))) AS `receita_financeira9080`, " & vbNewLine
        sSQL &= " (" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070') - " & vbNewLine
        sSQL &= " (" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000001') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000004') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000008') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000009') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '907000003') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000040') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000041') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000051') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000061') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000062') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000066') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000067') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000076') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000078') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000079') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000081') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000082') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000084') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000087') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000088') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000090') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000091') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000092') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000096') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000097') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000099') + " & vbNewLine
        sSQL &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000100'))) AS `receita_financeira9070`, " & vbNewLine
        sSQL &= " (" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9040') + " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9050')) AS `servicos_taxados`, " & vbNewLine
        sSQL &= " (" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9070000051')) AS `devolucao_servicos_taxados`  " & vbNewLine
        sSQL &= "FROM `" & classPrincipal.strBD_Faturamento & "`.`nf` " & vbNewLine
        sSQL &= "WHERE (`anomes_fat` =  " & ano_mes & " OR " & vbNewLine
        sSQL &= " (`nf`.`flgst` = 'C' AND `nf`.`mesano_ref` <> REPLACE(LEFT(`nf`.`datast`, 7),'-','') AND `nf`.`datast` BETWEEN '" & inicio_mes & "' AND '" & fim_mes & "')) " & vbNewLine
        sSQL &= ") AS `nf_isentas`" & vbNewLine
        ' numnf comes first in the grouping, so each row covers one note within one class and
        ' fase. The note's cfop and other columns are then its own values.
        sSQL &= "GROUP BY  `numnf`, `classe_faturada`, `fase`" & vbNewLine
        sSQL &= "ORDER BY  `numnf`, `classe_faturada`,  CASE `fase` WHEN 'M' THEN 1 WHEN 'B' THEN 2 WHEN 'T' THEN 3 END" & vbNewLine


        If classMySQL.Consultar(sSQL, rst) Then

            Do While rst.EOF = False
                valor_isento = rst.Fields("valor_isento_receita_financeita").Value + rst.Fields("valor_isento_servicos_taxados").Value
                ' The same positive-only rule as the summary, so the detail rows add up to the
                ' matching summary totals.
                If valor_isento > 0 Then
                    ' The detail table gets no base_pis_cofins, valor_pis or valor_cofins values.
                    sSQL = "INSERT INTO `resumo_isentas_detalhe` SET "
                    sSQL &= "`ano_mes`=" & ano_mes & ", "
                    sSQL &= "`cfop`='" & rst.Fields("cfop").Value & "', "
                    sSQL &= "`grupo`='" & rst.Fields("grupo").Value & "', "
                    sSQL &= "`fase`='" & rst.Fields("fase").Value & "', "
                    sSQL &= "`classe`='" & rst.Fields("codclas").Value & "', "
                    sSQL &= "`classe_faturada`='" & rst.Fields("classe").Value & "', "
                    sSQL &= "`ibge`='" & rst.Fields("ibge").Value & "', "
                    sSQL &= "`uf`='" & rst.Fields("uf").Value & "', "
                    sSQL &= "`num_nf`=" & rst.Fields("numnf").Value & ", "
                    sSQL &= "`isentas`=" & Replace(valor_isento, ",", ".") & ", "
                    sSQL &= "`isentas_financeiro`=" & Replace(rst.Fields("valor_isento_receita_financeita").Value, ",", ".") & ", "
                    sSQL &= "`isentas_servico_taxado`=" & Replace(rst.Fields("valor_isento_servicos_taxados").Value, ",", ".") & " "
                    If Not classMySQL.Executar(sSQL) Then GoTo erro
                End If
                rst.MoveNext()
            Loop
            rst.Close()

        End If

#End Region

        ' Reached after all four steps, including any whose query returned nothing or failed.
        Return True
' Only reached from a failed insert inside one of the loops, where the Recordset is open. That
' makes the Close call here valid.
erro:
        rst.Close()
        Return False
    End Function

#End Region

End Module
