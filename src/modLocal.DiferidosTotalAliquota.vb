' Builds two monthly summary tables from the invoice table of the billing database, keyed by a
' six-character year-month such as yyyymm. importarDiferidos copies qualifying invoices into
' resumo_diferido. gerarTotalAliquota then totals each municipality's bases and taxes into
' resumo_aliquota and folds in the resumo_diferido and resumo_isentas sums, so it needs
' importarDiferidos to have run for the same month first. Each routine deletes that month's rows
' before inserting, so re-running a month replaces its data instead of duplicating it. SQL is
' built as text: strings go through TextoSQL, and numbers have their decimal comma turned into a
' dot.
Imports Modulos

Partial Module modLocal

    ''' <summary>
    ''' Makes a quoted SQL string literal: backslashes are doubled and single quotes doubled, so a'b
    ''' becomes 'a''b' and a\b becomes 'a\\b'. Every string value in this module goes through it.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As Object) As String
        Return "'" & Convert.ToString(valor).Replace("\", "\\").Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Returns False only when an insert fails. A failed delete or a failed select still returns
    ''' True, and a select with no rows leaves the month empty.
    ''' </summary>
    Public Function importarDiferidos(ByVal ano_mes As String) As Boolean
        Dim strSQL As String
        Dim rst As New ADODB.Recordset

        ' Expects ano_mes as year then two-digit month. A non-numeric part makes CInt throw, and a
        ' month outside 1 to 12 makes DaysInMonth throw.
        Dim sAno As String = Mid(ano_mes, 1, 4)
        Dim sMes As String = Mid(ano_mes, 5, 2)
        ' iDia is 28 to 31, so the end date always gets two digits without padding, and the pair
        ' spans the whole month for the BETWEEN filter below.
        Dim iDia As Integer = Date.DaysInMonth(CInt(sAno), CInt(sMes))
        Dim sData_Ini As String = sAno & "-" & sMes & "-" & "01"
        Dim sData_Fin As String = sAno & "-" & sMes & "-" & iDia

        ' Clearing the month first makes the import repeatable. The result of the delete is not
        ' checked.
        strSQL = "DELETE FROM `resumo_diferido` WHERE `ano_mes`=" & TextoSQL(ano_mes)
        classMySQL.Executar(strSQL, True, True, 0)

        ' The inner query labels each invoice with a class text. The outer query only strips that
        ' label's numeric prefix and keeps the inner ordering by numnf.
        strSQL = "SELECT `numnf`, `cfop`, `uf`, `codclas`, `grupo`, `fase`, `zona`, `livro`, `conta`, `ibge`, `diferido`,`valor_pis`, `valor_cofins`, `base_pis_cofins`, " & vbCrLf
        ' Drops the first five characters of the label. '03 - Demanda Contratada (COOPER)' becomes
        ' 'Demanda Contratada (COOPER)'.
        strSQL = strSQL & " SUBSTRING(`classe_faturada`, 6) As `classe` " & vbCrLf
        strSQL = strSQL & " FROM( " & vbCrLf
        strSQL = strSQL & "  SELECT `numnf`, `cfop`, `uf`, `codclas`, `grupo`, `fase`, `zona`, `livro`, `conta`, `ibge`," & vbCrLf
        ' Each BUSCAVALORITEM call pulls one coded item value out of ITENSSERV under the alias
        ' shown. The aliases are what the insert loop reads.
        strSQL = strSQL & " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020034') AS 'diferido', " & vbCrLf
        strSQL = strSQL & " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020029') AS 'valor_pis', " & vbCrLf
        strSQL = strSQL & " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020030') AS 'valor_cofins', " & vbCrLf
        strSQL = strSQL & " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020033') AS 'base_pis_cofins', " & vbCrLf
        strSQL = strSQL & "  CASE " & vbCrLf
        ' CASE takes the first branch that matches. Any invoice whose ta has 'A' at position 3 is
        ' a Demanda Contratada class, whatever its codclas.
        strSQL = strSQL & "    WHEN LEFT(MID(`ta`, 3, 2), 1) = 'A' THEN  " & vbCrLf
        strSQL = strSQL & "      CASE " & vbCrLf
        strSQL = strSQL & "        WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('AS', 'AX') THEN '03 - Demanda Contratada (COOPER)' " & vbCrLf
        strSQL = strSQL & "        WHEN LEFT(MID(`ta`, 3, 2), 2) IN ('A3') THEN '02 - Demanda Contratada (69)' " & vbCrLf
        strSQL = strSQL & "        Else '01 - Demanda Contratada' END " & vbCrLf
        ' These codclas tests are reached only when the ta test failed. Ranges are inclusive, and
        ' inside 4000 to 4999 the first two digits 42 or 43 choose a sub-class.
        strSQL = strSQL & "    WHEN `codclas` BETWEEN 0 And 3999 THEN '00 - Industrial' " & vbCrLf
        strSQL = strSQL & "    WHEN `codclas` BETWEEN 4000 And 4999 THEN  " & vbCrLf
        strSQL = strSQL & "      CASE " & vbCrLf
        strSQL = strSQL & "        WHEN LEFT(`codclas`, 2) = 42 THEN '06 - Serviço de Transporte' " & vbCrLf
        strSQL = strSQL & "        WHEN LEFT(`codclas`, 2) = 43 THEN '05 - Serviço de Comunicação' " & vbCrLf
        strSQL = strSQL & "        Else '04 - Comercial' END " & vbCrLf
        strSQL = strSQL & "    WHEN `codclas` BETWEEN 6400 And 6499 THEN '07 - Iluminação Pública'  " & vbCrLf
        ' The 7200 to 7299 range, tested on the next line, gets the same label, so all of 7100 to
        ' 7999 maps to 08.
        strSQL = strSQL & "    WHEN `codclas` BETWEEN 7100 And 7199 Or `codclas` BETWEEN 7300 And 7999 THEN '08 - Serviço Público'  " & vbCrLf
        strSQL = strSQL & "    WHEN `codclas` BETWEEN 7200 And 7299 THEN '08 - Serviço Público'  " & vbCrLf
        strSQL = strSQL & "    WHEN `codclas` BETWEEN 8000 And 8999 THEN '09 - Consumo Próprio'  " & vbCrLf
        strSQL = strSQL & "    WHEN `codclas` = 9101 THEN '10 - Residencial Normal'  " & vbCrLf
        strSQL = strSQL & "    WHEN `codclas` = 9104 THEN '10 - Residencial Normal'  " & vbCrLf
        strSQL = strSQL & "    WHEN `codclas` = 9105 THEN '10 - Residencial Normal'  " & vbCrLf
        strSQL = strSQL & "    WHEN `codclas` = 9106 THEN '10 - Residencial Normal'  " & vbCrLf
        strSQL = strSQL & "    WHEN `codclas` BETWEEN 5000 And 5999 THEN '12 - Rural'  " & vbCrLf
        strSQL = strSQL & "    WHEN `codclas` BETWEEN 6100 And 6199 THEN '13 - Poder Público Municipal'  " & vbCrLf
        strSQL = strSQL & "    WHEN `codclas` BETWEEN 6200 And 6299 THEN '14 - Poder Público Estadual'  " & vbCrLf
        strSQL = strSQL & "    WHEN `codclas` BETWEEN 6300 And 6399 THEN '15 - Poder Público Federal'  " & vbCrLf
        ' Any codclas not listed, for example 9000 or 9102, falls here.
        strSQL = strSQL & "    Else '16 - Indefinido' End As `classe_faturada` " & vbCrLf
        strSQL = strSQL & "FROM `" & classPrincipal.strBD_Faturamento & "`.`nf` " & vbCrLf
        ' Takes the month's own invoices, plus invoices with flgst 'C' whose datast falls inside
        ' this month while their reference month differs from datast's year-month.
        strSQL = strSQL & " WHERE (mesano_ref = " & TextoSQL(ano_mes) & " or (flgst = 'C' AND mesano_ref <> REPLACE(LEFT(datast, 7),'-','') AND datast BETWEEN " & TextoSQL(sData_Ini) & " AND " & TextoSQL(sData_Fin) & ")) " & vbCrLf
        ' Keeps only invoices whose values under the codes read as aliquota1 and imposto1 in
        ' gerarTotalAliquota are zero and whose diferido value is non-zero.
        strSQL = strSQL & " AND " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030002') = 0 " & vbCrLf
        strSQL = strSQL & " AND " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030009') = 0 " & vbCrLf
        strSQL = strSQL & " AND " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020034') <> 0 " & vbCrLf
        strSQL = strSQL & "  ) AS `nf_isentas`" & vbCrLf
        strSQL = strSQL & "ORDER BY  `numnf` " & vbCrLf

        ' The loop runs over the rows in numnf order, and each row becomes one INSERT.
        If classMySQL.Consultar(strSQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF
                    strSQL = "INSERT INTO `resumo_diferido` SET "
                    strSQL = strSQL & "`ano_mes`=" & TextoSQL(ano_mes) & ", "
                    strSQL = strSQL & "`cfop`=" & TextoSQL(rst.Fields("cfop").Value) & ", "
                    strSQL = strSQL & "`zona`=" & TextoSQL(rst.Fields("zona").Value) & ", "
                    strSQL = strSQL & "`livro`=" & TextoSQL(rst.Fields("livro").Value) & ", "
                    strSQL = strSQL & "`conta`=" & TextoSQL(rst.Fields("conta").Value) & ", "
                    strSQL = strSQL & "`grupo`=" & TextoSQL(rst.Fields("grupo").Value) & ", "
                    strSQL = strSQL & "`fase`=" & TextoSQL(rst.Fields("fase").Value) & ", "
                    strSQL = strSQL & "`ibge`=" & TextoSQL(rst.Fields("ibge").Value) & ", "
                    ' Column names cross over here: resumo_diferido.classe gets the raw codclas,
                    ' and classe_faturada gets the stripped label that the query returned as
                    ' classe.
                    strSQL = strSQL & "`classe`=" & TextoSQL(rst.Fields("codclas").Value) & ", "
                    strSQL = strSQL & "`classe_faturada`=" & TextoSQL(rst.Fields("classe").Value) & ", "
                    strSQL = strSQL & "`uf`=" & TextoSQL(rst.Fields("uf").Value) & ", "
                    strSQL = strSQL & "`num_nf`=" & TextoSQL(rst.Fields("numnf").Value) & ", "
                    ' Numbers are placed unquoted. Replacing the comma turns a culture-formatted
                    ' 1234,56 into 1234.56 so MySQL reads it as a decimal.
                    strSQL = strSQL & "`base_pis_cofins`=" & Replace(rst.Fields("base_pis_cofins").Value, ",", ".") & ", "
                    strSQL = strSQL & "`valor_cofins`=" & Replace(rst.Fields("valor_cofins").Value, ",", ".") & ", "
                    strSQL = strSQL & "`valor_pis`=" & Replace(rst.Fields("valor_pis").Value, ",", ".") & ", "
                    strSQL = strSQL & "`diferido`=" & Replace(rst.Fields("diferido").Value, ",", ".") & " "

                    ' Stops at the first failed insert. Rows already inserted for the month stay
                    ' in the table.
                    If Not classMySQL.Executar(strSQL, True, True, 0) Then rst.Close() : Return False

                    rst.MoveNext()
                Loop
            End If
            rst.Close()
        End If

        Return True
    End Function

    ''' <summary>
    ''' For each uf and ibge pair billed in the month, writes up to three resumo_aliquota rows. One
    ''' row totals notes whose aliquota1 is exactly 12, one totals every other positive rate, and
    ''' one with aliquota 0 carries the isentas and diferido sums.
    ''' </summary>
    Public Function gerarTotalAliquota(ByVal ano_mes As String) As Boolean
        Dim strSQL As String
        Dim rst As New ADODB.Recordset
        Dim rstUF As New ADODB.Recordset
        Dim dblBase_Calc1 As Double = 0
        Dim dblBase_Calc2 As Double = 0
        Dim dblTotalBase1 As Double = 0
        Dim dblTotalBase2 As Double = 0
        Dim dblTotalImposto1 As Double = 0
        Dim dblTotalImposto2 As Double = 0
        Dim intAliquota1 As Integer
        Dim intAliquota2 As Integer

        ' Deleting first lets the month be regenerated, and it also keeps only one aliquota 0 row
        ' per ibge for the UPDATE further down.
        strSQL = "DELETE FROM `resumo_aliquota` WHERE `ano_mes` = " & TextoSQL(ano_mes)
        classMySQL.Executar(strSQL, True, True, 0)

        ' The municipality list is chosen by anomes_fat, while the per-municipality query below
        ' filters by mesano_ref. Blank or null ibge values are skipped.
        strSQL = "SELECT DISTINCT `nf`.`uf`, `nf`.`ibge` FROM `" & classPrincipal.strBD_Faturamento & "`.`nf` `nf` "
        strSQL = strSQL & "WHERE `nf`.`anomes_fat` = " & TextoSQL(ano_mes) & " AND `nf`.`ibge` IS NOT NULL AND `nf`.`ibge` <> ''"

        If classMySQL.Consultar(strSQL, rstUF, True, True) Then
            If rstUF.RecordCount > 0 Then
                Do While Not rstUF.EOF
                    ' Totals restart for each municipality, so each one's rows hold only its own
                    ' notes.
                    dblBase_Calc1 = 0
                    dblBase_Calc2 = 0
                    dblTotalBase1 = 0
                    dblTotalBase2 = 0
                    dblTotalImposto1 = 0
                    dblTotalImposto2 = 0

                    ' An empty result just skips the loop through EOF. Totals of zero then mean
                    ' neither rate row is inserted.
                    strSQL = "SELECT " & vbCrLf
                    strSQL = strSQL & " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030001') AS 'base_calculo1', " & vbCrLf
                    strSQL = strSQL & " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030002') AS 'aliquota1', " & vbCrLf
                    strSQL = strSQL & " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030009') AS 'imposto1', " & vbCrLf
                    strSQL = strSQL & " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030003') AS 'base_calculo2', " & vbCrLf
                    strSQL = strSQL & " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030013') AS 'aliquota2', " & vbCrLf
                    strSQL = strSQL & " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030010') AS 'imposto2'  " & vbCrLf
                    strSQL = strSQL & "FROM `" & classPrincipal.strBD_Faturamento & "`.`nf` " & vbCrLf
                    strSQL = strSQL & "WHERE `mesano_ref` = " & TextoSQL(ano_mes) & " AND `ibge` = " & TextoSQL(rstUF.Fields("ibge").Value) & vbCrLf
                    strSQL = strSQL & "ORDER BY `numnf` "

                    If classMySQL.Consultar(strSQL, rst, True, True) Then
                        Do While Not rst.EOF
                            ' Notes with aliquota1 of exactly 12 go to bucket 1 and any other
                            ' positive rate goes to bucket 2. intAliquota2 keeps the last rate
                            ' seen, so a bucket that mixes rates records only one of them.
                            If rst.Fields("aliquota1").Value > 0 Then
                                If rst.Fields("aliquota1").Value = 12 Then
                                    intAliquota1 = rst.Fields("aliquota1").Value
                                    dblBase_Calc1 += rst.Fields("base_calculo1").Value
                                    dblTotalBase1 += rst.Fields("base_calculo1").Value
                                    dblTotalImposto1 += rst.Fields("imposto1").Value
                                Else
                                    intAliquota2 = rst.Fields("aliquota1").Value
                                    dblBase_Calc2 += rst.Fields("base_calculo1").Value
                                    dblTotalBase2 += rst.Fields("base_calculo1").Value
                                    dblTotalImposto2 += rst.Fields("imposto1").Value
                                End If
                            End If

                            ' The second rate pair always goes to bucket 2. One note with
                            ' aliquota1 12 on base 100 and aliquota2 on base 200 adds 100 to
                            ' bucket 1 and 200 to bucket 2.
                            If rst.Fields("aliquota2").Value > 0 Then
                                intAliquota2 = rst.Fields("aliquota2").Value
                                dblBase_Calc2 += rst.Fields("base_calculo2").Value
                                dblTotalBase2 += rst.Fields("base_calculo2").Value
                                dblTotalImposto2 += rst.Fields("imposto2").Value
                            End If
                            rst.MoveNext()
                        Loop
                        ' valor_contabil and base_calculo both take the same bucket-1 sum, because
                        ' dblBase_Calc1 and dblTotalBase1 always grow together.
                        If dblTotalBase1 > 0 Then
                            strSQL = "INSERT INTO `resumo_aliquota` SET "
                            strSQL = strSQL & "`ano_mes`=" & TextoSQL(ano_mes) & ", "
                            strSQL = strSQL & "`ibge`=" & TextoSQL(rstUF.Fields("ibge").Value) & ", "
                            strSQL = strSQL & "`uf`=" & TextoSQL(rstUF.Fields("uf").Value) & ", "
                            strSQL = strSQL & "`aliquota`=" & Replace(intAliquota1, ",", ".") & ", "
                            strSQL = strSQL & "`valor_contabil`=" & Replace(dblBase_Calc1, ",", ".") & ", "
                            strSQL = strSQL & "`base_calculo`=" & Replace(dblBase_Calc1, ",", ".") & ", "
                            strSQL = strSQL & "`imposto`=" & Replace(dblTotalImposto1, ",", ".") & " "

                            If Not classMySQL.Executar(strSQL, True, True, 0) Then rst.Close() : rstUF.Close() : Return False
                        End If

                        If dblTotalBase2 > 0 Then
                            strSQL = "INSERT INTO `resumo_aliquota` SET "
                            strSQL = strSQL & "`ano_mes`=" & TextoSQL(ano_mes) & ", "
                            strSQL = strSQL & "`ibge`=" & TextoSQL(rstUF.Fields("ibge").Value) & ", "
                            strSQL = strSQL & "`uf`=" & TextoSQL(rstUF.Fields("uf").Value) & ", "
                            strSQL = strSQL & "`valor_contabil`=" & Replace(dblTotalBase2, ",", ".") & ", "
                            strSQL = strSQL & "`aliquota`=" & Replace(intAliquota2, ",", ".") & ", "
                            strSQL = strSQL & "`base_calculo`=" & Replace(dblTotalBase2, ",", ".") & ", "
                            strSQL = strSQL & "`imposto`=" & Replace(dblTotalImposto2, ",", ".") & " "

                            If Not classMySQL.Executar(strSQL, True, True, 0) Then rst.Close() : rstUF.Close() : Return False
                        End If

                        ' The same Recordset object is reopened by the next Consultar, and ADO
                        ' cannot open a recordset that is already open, so it is closed here.
                        rst.Close()
                    End If

                    Dim dblValor_Isentas As Double
                    Dim dblValor_Outras As Double
                    Dim dblIsentas As Double = 0

                    ' SUM over no matching rows returns NULL, which is why the IsDBNull test below
                    ' is needed.
                    strSQL = "Select SUM(IFNULL(`isentas`,0)) valor_isentas FROM `resumo_isentas` WHERE `ano_mes` =" & TextoSQL(ano_mes) & " AND `ibge` = " & TextoSQL(rstUF.Fields("ibge").Value)
                    If classMySQL.Consultar(strSQL, rst, True, True) Then
                        If IsDBNull(rst.Fields("valor_isentas").Value) Then
                            dblIsentas = 0
                        Else
                            dblIsentas = rst.Fields("valor_isentas").Value
                        End If

                        ' This aliquota 0 row is inserted whenever the query succeeds, even when
                        ' the sum is 0. The UPDATE below depends on this row existing.
                        strSQL = "INSERT INTO `resumo_aliquota` SET "
                        strSQL = strSQL & "`ano_mes`=" & TextoSQL(ano_mes) & ", "
                        strSQL = strSQL & "`ibge`=" & TextoSQL(rstUF.Fields("ibge").Value) & ", "
                        strSQL = strSQL & "`uf`=" & TextoSQL(rstUF.Fields("uf").Value) & ", "
                        strSQL = strSQL & "`aliquota`=0, "
                        strSQL = strSQL & "`valor_contabil`=" & Replace(dblIsentas, ",", ".") & ", "
                        strSQL = strSQL & "`isentas`=" & Replace(dblIsentas, ",", ".") & " "

                        If Not classMySQL.Executar(strSQL, True, True, 0) Then rst.Close() : rstUF.Close() : Return False
                        rst.Close()
                    End If

                    ' The sum comes from resumo_diferido, so it reflects the last
                    ' importarDiferidos run for this month.
                    strSQL = "Select SUM(IFNULL(`diferido`,0)) valor_diferido FROM `resumo_diferido` WHERE `ano_mes` =" & TextoSQL(ano_mes) & " AND `ibge` = " & TextoSQL(rstUF.Fields("ibge").Value)
                    If classMySQL.Consultar(strSQL, rst, True, True) Then
                        If IsDBNull(rst.Fields("valor_diferido").Value) Then
                            dblValor_Outras = 0
                        Else
                            dblValor_Outras = rst.Fields("valor_diferido").Value
                        End If

                        ' With isentas 300 and diferido 50, the aliquota 0 row ends with
                        ' valor_contabil 350, isentas 300 and outras 50.
                        dblValor_Isentas = dblValor_Outras + dblIsentas
                        strSQL = "UPDATE `resumo_aliquota` SET "
                        strSQL = strSQL & "`valor_contabil`=" & Replace(dblValor_Isentas, ",", ".") & ", "
                        strSQL = strSQL & "`outras`=" & Replace(dblValor_Outras, ",", ".") & " "
                        ' The aliquota = 0 condition targets only the row inserted above and
                        ' leaves the rate rows alone. If that insert was skipped, this updates
                        ' nothing.
                        strSQL = strSQL & " WHERE `ano_mes`=" & TextoSQL(ano_mes) & " AND `aliquota`= 0 AND `ibge` = " & TextoSQL(rstUF.Fields("ibge").Value)

                        If Not classMySQL.Executar(strSQL, True, True, 0) Then rst.Close() : rstUF.Close() : Return False
                        rst.Close()
                    End If

                    rstUF.MoveNext()
                Loop
            End If
            rstUF.Close()
        End If

        ' As in importarDiferidos, a failed municipality list query still returns True, with the
        ' month's rows already deleted.
        Return True
    End Function

End Module
