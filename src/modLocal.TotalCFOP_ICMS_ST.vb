Imports StrConv = Microsoft.VisualBasic.Strings
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports System.Data.OleDb
Imports System.Runtime.InteropServices.Marshal

Partial Module modLocal

    ''' <summary>
    ''' Rebuilds the ICMS rows of resumo_cfop for one period. It empties the period, then makes one
    ''' pass per distinct uf/ibge pair found in nf. Each pass inserts per-CFOP sums from nf, then
    ''' adds the exempt amounts and then the deferred amounts into the matching row, inserting a row
    ''' where none exists. It returns False at the first failed insert or update. ano_mes goes into
    ''' some statements unquoted, so it must be digits only.
    ''' </summary>
    Public Function gerarTotalCFOP(ByVal ano_mes As String) As Boolean
        Dim sql As String
        Dim RsNFs As New Recordset
        Dim RsNFs2 As New Recordset
        Dim RsNFs3 As New Recordset

        ' The result of this delete is not checked. It removes every row of the period whatever
        ' its tipo, so gerarTotalICMS_ST must run after this function, or its ST rows are lost.
        sql = "DELETE FROM `resumo_cfop` WHERE `ano_mes` = " & ano_mes
        Executar(sql, True, True, 0)

        ' The locations are taken by anomes_fat, while the sums below filter on mesano_ref. An
        ' invoice counts toward a location's sums only when that location also has an invoice
        ' billed in the period.
        sql = "SELECT DISTINCT `nf`.`uf`, `nf`.`ibge` FROM `" & strBD_Faturamento & "`.`nf` `nf` "
        sql += "WHERE `nf`.`anomes_fat` = '" & ano_mes & "' AND `nf`.`ibge` IS NOT NULL AND `nf`.`ibge` <> ''"

        If (consultar(sql, RsNFs3, True, True)) Then

            If (RsNFs3.RecordCount > 0) Then

                While Not RsNFs3.EOF

                    ' Verifica Impostos somados no CFOP
                    sql = "Select `cfop`, " & vbCrLf
                    ' BUSCAVALORITEM is applied to ITENSSERV with an item code, and SUM adds its
                    ' results over the invoices of each CFOP group. base_icms and total_icms each
                    ' add the sums of two codes.
                    sql += " SUM(" & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020029')) 'valor_pis', " & vbCrLf
                    sql += " SUM(" & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020030')) 'valor_cofins', " & vbCrLf
                    sql += " SUM(" & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020033')) 'base_pis_cofins', " & vbCrLf
                    sql += " (SUM(" & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030001')) + "
                    sql += " SUM(" & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030003'))) 'base_icms', " & vbCrLf
                    sql += " (SUM(" & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030009')) + "
                    sql += " SUM(" & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030010'))) 'total_icms' " & vbCrLf
                    sql += "FROM `" & strBD_Faturamento & "`.`nf` " & vbCrLf
                    ' Only ibge is filtered, not uf, and grouping by cfop gives one row per CFOP
                    ' for this location.
                    sql += "WHERE `mesano_ref` = '" & ano_mes & "' AND `ibge` = '" & RsNFs3("ibge").Value & "'" & vbCrLf
                    sql += "GROUP BY `cfop`  ORDER BY `cfop` "

                    If consultar(sql, RsNFs, True, True) Then
                        While Not RsNFs.EOF

                            sql = "INSERT INTO `resumo_cfop` SET "
                            sql += "`ano_mes`=" & ano_mes & ", "
                            sql += "`cfop`='" & RsNFs("cfop").Value & "', "
                            ' valor_contabil starts equal to base_calculo. Only valor_contabil
                            ' grows later with the exempt and deferred amounts. Replace turns the
                            ' comma of a comma-decimal culture into the dot SQL needs, so a sum
                            ' shown as 1234,56 is written as 1234.56.
                            sql += "`valor_contabil`=" & Replace(RsNFs("base_icms").Value, ",", ".") & ", "
                            sql += "`base_calculo`=" & Replace(RsNFs("base_icms").Value, ",", ".") & ", "
                            sql += "`uf`='" & RsNFs3("uf").Value & "', "
                            sql += "`ibge`='" & RsNFs3("ibge").Value & "', "
                            sql += "`tipo`='ICMS', "
                            sql += "`base_pis_cofins`=" & Replace(RsNFs("base_pis_cofins").Value, ",", ".") & ", "
                            sql += "`valor_cofins`=" & Replace(RsNFs("valor_cofins").Value, ",", ".") & ", "
                            sql += "`valor_pis`=" & Replace(RsNFs("valor_pis").Value, ",", ".") & ", "
                            sql += "`imposto`=" & Replace(RsNFs("total_icms").Value, ",", ".") & " "
                            ' RsNFs2 is not open at this point, so only the two open recordsets
                            ' are closed before returning.
                            If Not Executar(sql, True, True, 0) Then
                                RsNFs.Close()
                                RsNFs3.Close()
                                Return False
                            End If

                            RsNFs.MoveNext()
                        End While
                        RsNFs.Close()
                    End If

                    ' Verifica isentas 
                    sql = "SELECT `cfop`, `uf`, `ibge`, " & vbCrLf
                    ' resumo_isentas must already hold rows for the period, because this function
                    ' only reads it.
                    sql += " SUM(IFNULL(`isentas`, 0)) valor_isentas FROM `resumo_isentas` " & vbCrLf
                    sql += "WHERE `ano_mes` = '" & ano_mes & "' AND `ibge` = '" & RsNFs3("ibge").Value & "'" & vbCrLf
                    sql += "GROUP BY `cfop`, `uf`, `ibge` ORDER BY `cfop` "

                    If consultar(sql, RsNFs, True, True) Then
                        While Not RsNFs.EOF

                            sql = "SELECT * FROM `resumo_cfop` " & vbCrLf
                            sql += "WHERE `cfop` = '" & RsNFs("cfop").Value & "' AND " & " `ano_mes` = '" & ano_mes & "' AND `ibge` = '" & RsNFs3("ibge").Value & "'" & vbCrLf
                            ' Looks for the row that the first step may have inserted for this
                            ' CFOP and location.
                            If consultar(sql, RsNFs2, True, True) Then

                                If RsNFs2.RecordCount > 0 Then

                                    sql = "UPDATE `resumo_cfop` SET " & vbCrLf
                                    ' Exempt amounts add onto the current valor_contabil, while
                                    ' isentas is overwritten, not summed. For example, 1000 + 250
                                    ' gives 1250. If several rows match, only the first row's
                                    ' value is read, but the update writes all of them.
                                    sql += "`valor_contabil`=" & Replace(CDbl(RsNFs2("valor_contabil").Value) + CDbl(RsNFs("valor_isentas").Value), ",", ".") & ", " & vbCrLf
                                    sql += "`isentas`=" & Replace(RsNFs("valor_isentas").Value, ",", ".") & " "
                                    sql += "WHERE `cfop` = '" & RsNFs("cfop").Value & "' AND " & " `ano_mes` = '" & ano_mes & "' AND `ibge` = '" & RsNFs3("ibge").Value & "' " & vbCrLf
                                Else


                                    ' No ICMS sums exist for this CFOP here, so the row holds only
                                    ' the exempt amount. base_calculo and imposto are left to the
                                    ' table defaults, and uf/ibge come from resumo_isentas.
                                    sql = "INSERT INTO `resumo_cfop` SET " & vbCrLf
                                    sql += "`ano_mes`=" & ano_mes & ", " & vbCrLf
                                    sql += "`cfop`='" & RsNFs("cfop").Value & "', " & vbCrLf
                                    sql += "`valor_contabil`=" & Replace(RsNFs("valor_isentas").Value, ",", ".") & ", " & vbCrLf
                                    sql += "`isentas`=" & Replace(RsNFs("valor_isentas").Value, ",", ".") & ", " & vbCrLf
                                    sql += "`uf`='" & RsNFs("uf").Value & "', " & vbCrLf
                                    sql += "`ibge`='" & RsNFs("ibge").Value & "', "
                                    sql += "`tipo`='ICMS' "

                                End If

                                ' All three recordsets are closed before returning False. Rows
                                ' written earlier in the run stay in the table.
                                If Not Executar(sql, True, True, 0) Then RsNFs2.Close() : RsNFs.Close() : RsNFs3.Close() : Return False
                                RsNFs2.Close()
                            End If

                            RsNFs.MoveNext()
                        End While
                        RsNFs.Close()
                    End If

                    ' Verifica Diferidos após as Isentas
                    sql = "SELECT `cfop`, `uf`, `ibge`, " & vbCrLf
                    ' This step runs after the exempt step, so the valor_contabil read below
                    ' already includes isentas. Deferred sums go to outras.
                    sql += " SUM(IFNULL(`diferido`, 0)) valor_diferido FROM `resumo_diferido` " & vbCrLf
                    sql += "WHERE `ano_mes` = '" & ano_mes & "' AND `ibge` = '" & RsNFs3("ibge").Value & "'" & vbCrLf
                    sql += "GROUP BY `cfop`, `uf` ORDER BY `cfop` "
                    If consultar(sql, RsNFs, True, True) Then
                        While Not RsNFs.EOF

                            sql = "SELECT * FROM `resumo_cfop` " & vbCrLf
                            sql += "WHERE `cfop` = '" & RsNFs("cfop").Value & "' AND " & " `ano_mes` = '" & ano_mes & "'  AND `ibge` = '" & RsNFs3("ibge").Value & "'" & vbCrLf
                            If consultar(sql, RsNFs2, True, True) Then

                                If RsNFs2.RecordCount > 0 Then
                                    sql = "UPDATE `resumo_cfop` SET " & vbCrLf
                                    ' Continuing the example, a row at 1250 with 100 deferred
                                    ' becomes 1350, and outras is set to 100.
                                    sql += "`valor_contabil`=" & Replace(CDbl(RsNFs2("valor_contabil").Value) + CDbl(RsNFs("valor_diferido").Value), ",", ".") & ", " & vbCrLf
                                    sql += "`outras`=" & Replace(RsNFs("valor_diferido").Value, ",", ".") & " "
                                    sql += "WHERE `cfop` = '" & RsNFs("cfop").Value & "' AND " & " `ano_mes` = '" & ano_mes & "' AND `ibge` = '" & RsNFs3("ibge").Value & "' " & vbCrLf
                                Else

                                    sql = "INSERT INTO `resumo_cfop` SET " & vbCrLf
                                    sql += "`ano_mes`=" & ano_mes & ", " & vbCrLf
                                    sql += "`cfop`='" & RsNFs("cfop").Value & "', " & vbCrLf
                                    sql += "`valor_contabil`=" & Replace(RsNFs("valor_diferido").Value, ",", ".") & ", " & vbCrLf
                                    sql += "`outras`=" & Replace(RsNFs("valor_diferido").Value, ",", ".") & ", " & vbCrLf
                                    sql += "`uf`='" & RsNFs("uf").Value & "', " & vbCrLf
                                    sql += "`ibge`='" & RsNFs("ibge").Value & "', "
                                    sql += "`tipo`='ICMS' "

                                End If

                                If Not Executar(sql, True, True, 0) Then RsNFs2.Close() : RsNFs.Close() : RsNFs3.Close() : Return False
                                RsNFs2.Close()
                            End If

                            RsNFs.MoveNext()
                        End While
                        RsNFs.Close()
                    End If

                    ' RsNFs3 stays open and positioned across all three steps of a location, which
                    ' is why it is only advanced here.
                    RsNFs3.MoveNext()
                End While
            End If
            ' RsNFs3 is closed only when its query succeeded. With no locations, the period is
            ' simply left empty.
            RsNFs3.Close()
        End If

        ' The function also returns True when any select fails, because a failed consultar only
        ' skips that step.
        Return True
    End Function
    ''' <summary>
    ''' Writes one resumo_icms_st row per invoice carrying ST amounts, then inserts the per
    ''' cfop/uf/ibge totals of that table into resumo_cfop with tipo 'ST'. ano_mes is read as
    ''' yyyymm.
    ''' </summary>
    Public Function gerarTotalICMS_ST(ByVal ano_mes As String) As Boolean
        Dim sql As String
        Dim RsNFs As New Recordset
        Dim Ano As String = Mid(ano_mes, 1, 4)
        Dim mes As String = Mid(ano_mes, 5, 2)
        ' For example, "202402" gives Ano 2024, mes 02 and 29 days, so the range runs from
        ' 2024-02-01 to 2024-02-29. CInt throws when ano_mes is not numeric.
        Dim contDiasMes As Integer = Date.DaysInMonth(CInt(Ano), CInt(mes))

        Dim DataInicial = Ano & "-" & mes & "-" & "01"
        Dim DataFim = Ano & "-" & mes & "-" & CStr(contDiasMes)

        sql = "Select `numnf`, `fase`, `grupo`, `cfop`, `codclas`, `uf`, `ibge`, " & vbCrLf
        sql += " (" & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0602010001') + "
        sql += " (" & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0604010001'))) 'base_icms_st', " & vbCrLf
        sql += " (" & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0602020001') + "
        sql += " (" & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0604020001'))) 'imposto_icms_st' " & vbCrLf
        sql += "FROM `" & strBD_Faturamento & "`.`nf` " & vbCrLf
        ' This takes invoices of the reference month, plus those flagged flgst 'C' whose datast
        ' falls in this month while mesano_ref names another. A datast of 2024-02-15 gives LEFT
        ' 2024-02 and then 202402.
        sql += "WHERE (mesano_ref = '" & ano_mes & "' OR (flgst = 'C' AND mesano_ref <> REPLACE(LEFT(datast, 7),'-','') AND datast BETWEEN '" & DataInicial & "' AND '" & DataFim & "')) " & vbCrLf
        ' An invoice qualifies only if its ST base sum or its ST tax sum is non-zero.
        sql += " AND ((" & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0602010001') + " & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0604010001')) <> 0 " & vbCrLf
        sql += " OR (" & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0602020001') + " & strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0604020001')) <>0) "

        ' The result is not checked. Clearing resumo_icms_st keeps the totals below from counting
        ' earlier runs, but resumo_cfop's ST rows are only cleared by gerarTotalCFOP.
        Executar("DELETE FROM `resumo_icms_st` WHERE `ano_mes` = " & ano_mes, True, True, 0)

        If consultar(sql, RsNFs, True, True) Then
            While Not RsNFs.EOF

                sql = "INSERT INTO `resumo_icms_st` SET "
                sql += "`ano_mes`=" & ano_mes & ", "
                sql += "`cfop`='" & RsNFs("cfop").Value & "', "
                sql += "`uf`='" & RsNFs("uf").Value & "', "
                sql += "`base_icms`=" & Replace(RsNFs("base_icms_st").Value, ",", ".") & ", "
                sql += "`imposto_icms_st`=" & Replace(RsNFs("imposto_icms_st").Value, ",", ".") & ", "
                ' num_nf is written unquoted, so numnf must be numeric.
                sql += "`num_nf`=" & RsNFs("numnf").Value & ", "
                sql += "`classe`='" & RsNFs("codclas").Value & "', "
                sql += "`grupo`='" & RsNFs("grupo").Value & "', "
                sql += "`ibge`='" & RsNFs("ibge").Value & "', "
                sql += "`fase`='" & RsNFs("fase").Value & "' "

                ' Rows already inserted stay when a later insert fails.
                If Not Executar(sql, True, True, 0) Then RsNFs.Close() : Return False
                RsNFs.MoveNext()
            End While
            RsNFs.Close()
        End If

        ' totalizar o resumo_cfop
        sql = "SELECT `cfop`, `uf`, `ibge`, " & vbCrLf
        ' Adds up only the period's rows, which after the delete above are the ones just inserted.
        sql += " SUM(IFNULL(`base_icms`, 0)) AS base_icms_st,  " & vbCrLf
        sql += " SUM(IFNULL(`imposto_icms_st`, 0)) AS imposto_icms_st  " & vbCrLf
        sql += " FROM `resumo_icms_st` " & vbCrLf
        sql += "WHERE `ano_mes` = '" & ano_mes & "' " & vbCrLf
        sql += "GROUP BY `cfop`, `uf`, `ibge` ORDER BY `cfop` "

        If consultar(sql, RsNFs, True, True) Then
            While Not RsNFs.EOF

                ' This always inserts, so an ICMS row and an ST row for the same CFOP and location
                ' coexist, told apart by tipo. valor_contabil is not set here.
                sql = "INSERT INTO `resumo_cfop` SET " & vbCrLf
                sql += "`ano_mes`=" & ano_mes & ", " & vbCrLf
                sql += "`cfop`='" & RsNFs("cfop").Value & "', " & vbCrLf
                sql += "`base_calculo`=" & Replace(RsNFs("base_icms_st").Value, ",", ".") & ", " & vbCrLf
                sql += "`imposto`=" & Replace(RsNFs("imposto_icms_st").Value, ",", ".") & ", " & vbCrLf
                sql += "`uf`='" & RsNFs("uf").Value & "', " & vbCrLf
                sql += "`ibge`='" & RsNFs("ibge").Value & "', " & vbCrLf
                sql += "`tipo`='ST' "

                If Not Executar(sql, True, True, 0) Then RsNFs.Close() : Return False
                RsNFs.MoveNext()
            End While
            RsNFs.Close()
        End If

        Return True
    End Function

End Module
