' Builds and shows the monthly PIS/COFINS contributions report in Crystal Reports for the month
' typed in txtMesAno. imprimirContribuicoes first checks that the month has rows in
' aliquota_pis_cofins, dados_financeiro_bloco_m and config_m105. When one is missing it offers a
' modal registration form, and it aborts if the row is still missing afterwards. It then loads the
' .rpt file and calls salvarIsentas, resumoSaidas and montarResumos with the period and rates,
' each before querying the table it precedes. Each non-empty result is bound to its sub-report.
' sqlEntradas returns the purchases query as text and reads no form state.
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Modulos

Partial Public Class FrmRelatorioContribuicoes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole print flow on the UI thread: validation queries, optional registration
    ''' dialogs, sub-report binding and the viewer. Every early exit closes the wait form. The rates
    ''' read here are the ones passed to resumoSaidas and montarResumos.
    ''' </summary>
    Private Sub imprimirContribuicoes()

        ' Main report. It is loaded only if the .rpt file exists, and then it is handed to the
        ' viewer form.
        Dim rptFatura As New ReportDocument
        Dim c As String

        Dim strSQL As String = ""
        Dim strSQLSaida As String = ""
        Dim strSQLSaidaClasse As String = ""
        Dim strSQLResumo As String = ""
        Dim strSQLPoste As String = ""
        Dim strSQLIsentos As String = ""

        ' rsRel is opened by several queries in a row, and each block closes it before the next
        ' query opens it again. rsRelEntrada holds the re-check made after a registration dialog,
        ' while rsRel is still open.
        Dim rsRel As New Recordset
        Dim rsRelEntrada As New Recordset
        Dim rsRelSaida As New Recordset
        Dim rsRelSaidaClasse As New Recordset
        Dim rsRelResumo As New Recordset
        Dim rsRelPoste As New Recordset
        Dim rsRelIsentos As New Recordset

        ' Definindo a data de pesquisa para todas as SQLs
        Dim strAno As String = Mid(txtMesAno.Text, 3, 4)
        ' txtMesAno is read as MMYYYY: characters 1-2 are the month and 3-6 the year. strAnoMes
        ' becomes YYYYMM, so month 02 ends in ...02. It is concatenated unquoted into every
        ' ano_mes filter below.
        Dim strMes As String = Mid(txtMesAno.Text, 1, 2)
        Dim strAnoMes As String = strAno & strMes

        ' Display form MM/YYYY, sent to the report's pData parameter at the end.
        Dim strMesAno As String = Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)
        ' Definindo os filtros para montar as condições para as consultas SQL
        '   colocando as datas para pesquisa
        '   obtendo a data inicial e final
        Dim strMesAnt As String = CStr(CInt(strAno) - 1)
        ' The month length comes from the calendar, so the range ends on day 28 to 31. For
        ' example, month 02 of a leap year gives 29 and a strDataFinal ending in -02-29. CInt
        ' throws if the text is not numeric.
        Dim intLastDayMonth As Integer = Date.DaysInMonth(CInt(strAno), CInt(strMes))
        ' These yyyy-mm-dd strings bound the inclusive BETWEEN filters of the entry, service and
        ' receivable queries.
        Dim strDataInicial As String = strAno & "-" & strMes & "-01"
        Dim strDataFinal As String = strAno & "-" & strMes & "-" & intLastDayMonth

        'Zerando os valores dos campos
        Dim vlr_aliquota_pis As Double = 0
        ' Rates stay 0 unless a row for the month is found. The values finally passed on come from
        ' step 2.
        Dim vlr_aliquota_pis_dif As Double = 0
        Dim vlr_aliquota_cofins As Double = 0
        Dim vlr_aliquota_cofins_dif As Double = 0

        ' Wait window owned by this form. It is closed on every return path below.
        Dim frmAguarde As New Apoio.UI.frmAguarde("Aguarde a impressão")
        frmAguarde.Show(Me)
        '
        ' 1 - Verifica se existe cadastramento para consultar as alíquotas de Pis e Cofins 
        '
        strSQL = "Select * FROM `aliquota_pis_cofins` WHERE `ano_mes` = " & strAnoMes
        ' Consultar's Boolean result gates each block, and fields are read from the first row
        ' only. Step 2 queries the same table and overwrites these values.
        If classMySQL.Consultar(strSQL, rsRel, True, True) Then
            If rsRel.RecordCount > 0 Then
                vlr_aliquota_pis_dif = rsRel.Fields("aliquota_pis_diferenciada").Value
                vlr_aliquota_cofins_dif = rsRel.Fields("aliquota_cofins_diferenciada").Value
                vlr_aliquota_pis = rsRel.Fields("aliquota_pis").Value
                vlr_aliquota_cofins = rsRel.Fields("aliquota_cofins").Value
            End If
            rsRel.Close()
        End If

        '
        ' 1 -Verifica se existe cadastramento de débito ou descontos dos dados financeiro
        '
        Dim strMsgCancel As String = "Impressão do relatório cancelada pelo usuário " & vbCrLf
        strMsgCancel &= "Não houve cadastramento das informações " & vbCrLf
        strMsgCancel &= "referente aos dados financeiros. " & vbCrLf

        ' Only the existence of a row is checked here; no field of dados_financeiro_bloco_m is
        ' read.
        strSQL = "Select * FROM `dados_financeiro_bloco_m` WHERE `ano_mes` = " & strAnoMes
        If classMySQL.Consultar(strSQL, rsRel, True, True) Then
            If rsRel.RecordCount <= 0 Then
                ' Answering No aborts the print. Yes opens the modal registration form, and the
                ' month is queried again.
                If MsgBox("Não existe informações dos dados financeiro para essa competência. Deseja cadastrar?", vbQuestion + vbYesNo, "Dados Financeiro") = vbNo Then
                    MsgBox(strMsgCancel, vbCritical + vbOKOnly, "Fiscal.Net")
                    rsRel.Close()
                    Cursor = Cursors.Default
                    frmAguarde.Close()
                    frmAguarde = Nothing
                    Exit Sub
                End If

                ' ShowDialog blocks, so the re-query runs only after the registration form closes.
                Dim frmDadosFinanceiro As New FrmCadastroDadosFinanceiro()

                ' Efetuar cadastro de Dados Financeiro
                frmDadosFinanceiro.ShowDialog()
                frmDadosFinanceiro.Dispose()
                strSQL = "Select * FROM `dados_financeiro_bloco_m` WHERE `ano_mes` = " & strAnoMes
                ' If the re-query still finds no row, the print is cancelled and both recordsets
                ' are closed.
                If classMySQL.Consultar(strSQL, rsRelEntrada, True, True) Then
                    If rsRelEntrada.RecordCount <= 0 Then
                        MsgBox(strMsgCancel, vbCritical + vbOKOnly, "Fiscal.Net")
                        rsRelEntrada.Close()
                        rsRel.Close()
                        frmAguarde.Close()
                        frmAguarde = Nothing
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                    rsRelEntrada.Close()
                End If
            End If
            rsRel.Close()
        End If

        '
        ' 2 - Verifica se existe cadastramento para consultar as alíquotas de Pis e Cofins diferenciadas
        '
        strMsgCancel = "Impressão do relatório cancelada pelo usuário " & vbCrLf
        strMsgCancel &= "Não houve cadastramento das informações " & vbCrLf
        strMsgCancel &= "referente as Alíquotas diferenciadas do PIS e COFINS. " & vbCrLf

        strSQL = "select * from `aliquota_pis_cofins` WHERE `ano_mes` = " & strAnoMes
        If classMySQL.Consultar(strSQL, rsRel, True, True) Then
            ' Same pattern as the financial-data check, but a found row also supplies the rates.
            If rsRel.RecordCount <= 0 Then
                If MsgBox("Não existe informações referente as alíquotas de PIS e COFINS diferenciado para essa competência. Deseja cadastrar?", vbQuestion + vbYesNo, "Dados Financeiro") = vbNo Then
                    MsgBox(strMsgCancel, vbCritical + vbOKOnly, "Fiscal.Net")
                    rsRel.Close()
                    Cursor = Cursors.Default
                    frmAguarde.Close()
                    frmAguarde = Nothing
                    Exit Sub
                End If

                Dim frmCadastroAliquota As New FrmCadastroAliquota()

                ' Telas para cadastramento
                frmCadastroAliquota.ShowDialog()
                frmCadastroAliquota.Dispose()
                strSQL = "Select * FROM `aliquota_pis_cofins` WHERE `ano_mes` = " & strAnoMes
                If classMySQL.Consultar(strSQL, rsRelEntrada, True, True) Then
                    If rsRelEntrada.RecordCount <= 0 Then
                        MsgBox(strMsgCancel, vbCritical + vbOKOnly, "Fiscal.Net")
                        rsRelEntrada.Close()
                        rsRel.Close()
                        Cursor = Cursors.Default
                        frmAguarde.Close()
                        frmAguarde = Nothing
                        Exit Sub
                    End If
                    ' After registration, the newly read rates replace the values from the first
                    ' query.
                    With rsRelEntrada
                        vlr_aliquota_pis_dif = .Fields("aliquota_pis_diferenciada").Value
                        vlr_aliquota_cofins_dif = .Fields("aliquota_cofins_diferenciada").Value
                        vlr_aliquota_pis = .Fields("aliquota_pis").Value
                        vlr_aliquota_cofins = .Fields("aliquota_cofins").Value
                    End With
                    rsRelEntrada.Close()
                End If
            Else
                ' Row already present: the rates come from its first row.
                vlr_aliquota_pis_dif = rsRel.Fields("aliquota_pis_diferenciada").Value
                vlr_aliquota_cofins_dif = rsRel.Fields("aliquota_cofins_diferenciada").Value
                vlr_aliquota_pis = rsRel.Fields("aliquota_pis").Value
                vlr_aliquota_cofins = rsRel.Fields("aliquota_cofins").Value
            End If
            rsRel.Close()
        End If

        '
        ' 3 - Verifica se existe cadastramento para consultar o valor do imobilizado
        '
        strMsgCancel = "Impressão do relatório cancelada pelo usuário " & vbCrLf
        strMsgCancel &= "Não houve cadastramento das informações " & vbCrLf
        strMsgCancel &= "referente ao valor do imobilizado. " & vbCrLf

        ' Only a month row with nat_base_credito = 9 is looked for; none of its fields are read.
        strSQL = "select * from `config_m105` WHERE `ano_mes` = " & strAnoMes & " AND `nat_base_credito` = 9"
        If classMySQL.Consultar(strSQL, rsRel, True, True) Then
            If rsRel.RecordCount <= 0 Then
                If MsgBox("Não existe informações referente ao valor do imobilizado. Deseja cadastrar?", vbQuestion + vbYesNo, "Imobilizado") = vbNo Then
                    MsgBox(strMsgCancel, vbCritical + vbOKOnly, "Fiscal.Net")
                    rsRel.Close()
                    Cursor = Cursors.Default
                    frmAguarde.Close()
                    frmAguarde = Nothing
                    Exit Sub
                End If

                Dim frmCadastroImobilizado As New FrmCadastroImobilizado()

                ' Telas para cadastramento
                frmCadastroImobilizado.ShowDialog()
                frmCadastroImobilizado.Dispose()
                strSQL = "select * from `config_m105` WHERE `ano_mes` = " & strAnoMes & " AND `nat_base_credito` = 9"
                If classMySQL.Consultar(strSQL, rsRelEntrada, True, True) Then
                    If rsRelEntrada.RecordCount <= 0 Then
                        MsgBox(strMsgCancel, vbCritical + vbOKOnly, "Fiscal.Net")
                        rsRelEntrada.Close()
                        rsRel.Close()
                        frmAguarde.Close()
                        frmAguarde = Nothing
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                    rsRelEntrada.Close()
                End If

            End If
            rsRel.Close()
        End If

        ' The report path is relative to the executable's folder. If the file is missing, only an
        ' error message is shown and no sub-report query runs.
        c = "\rel\RelSpeedContribuicao.rpt"
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & c) Then

            ' Called with the period before the report is loaded. The isentos sub-report below
            ' reads resumo_sped_contribuicao_isentas for the same ano_mes.
            salvarIsentas(strAnoMes, strDataInicial, strDataFinal)
            rptFatura.Load(My.Application.Info.DirectoryPath & c)

            With rptFatura
                ' Seta o Cabeçalho Padrão nos relatórios
                .Subreports("relatorioCabecalhoPadrao.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio("Título", "Sub-Título", ""))

                ' ************************************************************** 
                ' Busca o corpo das entradas
                ' **************************************************************

                strSQL = sqlEntradas(strDataInicial, strDataFinal)

                ' A sub-report gets a data source only when its query returns rows. An empty
                ' result leaves that sub-report without one from this method.
                If classMySQL.Consultar(strSQL, rsRel, True, True) Then
                    If rsRel.RecordCount > 0 Then
                        .Subreports("RelSpeedContribuicaoEntrada.rpt").SetDataSource(rsRel)
                    End If
                    rsRel.Close()
                End If

                ' Receives the month, dates and standard rates. It runs before the queries of
                ' total_contribuicoes_saida_cfop and total_contribuicoes_saida_classe that follow.
                resumoSaidas(strAnoMes, strDataInicial, strDataFinal, vlr_aliquota_pis, vlr_aliquota_cofins)

                ' Totals per CFOP over all rows of the month, ordered by CFOP.
                strSQLSaida = "SELECT `cfop`, sum(`base_pis_cofins`) base_pis_cofins, sum(`vlr_pis`) vlr_pis, sum(`vlr_cofins`) vlr_cofins "
                strSQLSaida &= " FROM `total_contribuicoes_saida_cfop` WHERE ano_mes = " & strAnoMes & " GROUP BY `cfop` ORDER BY `cfop` " & vbCrLf

                If classMySQL.Consultar(strSQLSaida, rsRelSaida, True, True) Then
                    If rsRelSaida.RecordCount > 0 Then
                        .Subreports("RelSpeedContribuicaoSaida.rpt").SetDataSource(rsRelSaida)
                    End If
                    rsRelSaida.Close()
                End If

                ' ************************************************************** 
                ' Saída Depois coloca o total POR CLASSE 
                ' **************************************************************
                strSQLSaidaClasse = "SELECT `classe`, sum(`base_pis_cofins`) base_pis_cofins, sum(`vlr_pis`) vlr_pis, sum(`vlr_cofins`) vlr_cofins "
                ' Same totals grouped by classe instead of CFOP.
                strSQLSaidaClasse &= " FROM `total_contribuicoes_saida_classe` WHERE ano_mes = " & strAnoMes & "  GROUP BY `classe` ORDER BY `classe` " & vbCrLf
                If classMySQL.Consultar(strSQLSaidaClasse, rsRelSaidaClasse, True, True) Then
                    If rsRelSaidaClasse.RecordCount > 0 Then
                        .Subreports("RelSpeedContribuicaoSaidaClasse.rpt").SetDataSource(rsRelSaidaClasse)
                    End If
                    rsRelSaidaClasse.Close()
                End If

                ' ************************************************************** 
                ' Criado novo relatorio para exibir somente os valores que sao DISCRIMINADO PELO FORNECEDOR NO CAMPO 
                ' CONTRIBUICAO SOCIAL DA NOTA, ATRAVES DA QUERY ABAIXO, COM ERA FEITO ANTIGAMENTE 
                ' **************************************************************
                strSQLPoste = "SELECT `r`.`numerodocumento` numNota, `r`.`dataEmissao` data, `r`.`valorDocumento` valor, `r`.`basecalcpis` base, `r`.`aliqpis` aliquota_pis, " & vbCrLf
                ' Receivables from the financial database are joined to their document type, their
                ' value rows and the supplier in the warehouse database. Only suppliers with
                ' associado = 'N', emission dates inside the month and value rows with idChave 17
                ' are kept, and document number 866 is excluded.
                strSQLPoste &= " `r`.`aliqcof` aliquota_cofins, `r`.`valorpis` valor_pis, `r`.`valorcof` valor_cofins, `td`.`descricao` tipo " & vbCrLf
                ' Database names come from classPrincipal, so the query spans two schemas on the
                ' same connection.
                strSQLPoste &= "FROM `" & classPrincipal.strBD_Financeiro & "`.`receber` `r` " & vbCrLf
                strSQLPoste &= "INNER JOIN `" & classPrincipal.strBD_Financeiro & "`.`tipo_documento` `td` ON (`td`.`id` = `r`.`tipoDocumento`) " & vbCrLf
                strSQLPoste &= "INNER JOIN `" & classPrincipal.strBD_Financeiro & "`.`recebervalor` `c` ON (`r`.`idLancamento` = `c`.`idLancamento`) " & vbCrLf
                strSQLPoste &= "INNER JOIN `" & classPrincipal.strBD_Almox & "`.`fornecedor` `f` ON (`r`.`fornecedor` = `f`.`id`) " & vbCrLf
                strSQLPoste &= "WHERE `r`.`dataemissao` BETWEEN '" & strDataInicial & "' AND '" & strDataFinal & "' AND `f`.`associado` = 'N' " & vbCrLf
                strSQLPoste &= "AND `r`.`numerodocumento` <> 866 " & vbCrLf
                strSQLPoste &= "AND `c`.`idChave` = 17 ORDER BY `r`.`idLancamento` "

                If classMySQL.Consultar(strSQLPoste, rsRelPoste, True, True) Then
                    If rsRelPoste.RecordCount > 0 Then
                        .Subreports("RelSpeedContribuicaoPoste.rpt").SetDataSource(rsRelPoste)
                    End If
                    rsRelPoste.Close()
                End If

                ' ************************************************************** 
                ' Criando o relatório de itens isentos devido a tabela que as notas e valores entraram
                ' **************************************************************
                strSQLIsentos = "SELECT *, 'A' as grupo FROM `resumo_sped_contribuicao_isentas` WHERE ano_mes = " & strAnoMes & " ORDER BY `fatura` " & vbCrLf

                '   Verificando se o relatório foi alimentado com dados e então enviando para o CrysReport
                If classMySQL.Consultar(strSQLIsentos, rsRelIsentos, True, True) Then
                    ' The constant 'A' fills a grupo column on every row, and rows are ordered by
                    ' fatura.
                    If rsRelIsentos.RecordCount > 0 Then
                        .Subreports("RelSpeedContribuicaoIsentos.rpt").SetDataSource(rsRelIsentos)
                    End If
                    rsRelIsentos.Close()
                End If


                ' ************************************************************** 
                ' Criando o sub-relatório com os créditos
                ' **************************************************************
                montarResumos(strAnoMes, strDataInicial, strDataFinal, vlr_aliquota_pis, vlr_aliquota_cofins, vlr_aliquota_pis_dif, vlr_aliquota_cofins_dif)
                ' montarResumos runs just before, with the month, dates and both rate pairs. This
                ' query then reads resumo_sped_contribuicao for the month, sorted by tipo
                ' descending.
                strSQLResumo = "SELECT * FROM `resumo_sped_contribuicao` WHERE ano_mes = " & strAnoMes & " ORDER BY `tipo` DESC " & vbCrLf

                '   Verificando se o relatório foi alimentado com dados e então enviando para o CrysReport
                If classMySQL.Consultar(strSQLResumo, rsRelResumo, True, True) Then
                    If rsRelResumo.RecordCount > 0 Then
                        .Subreports("RelSpeedResumo.rpt").SetDataSource(rsRelResumo)
                    End If
                    rsRelResumo.Close()
                End If

                ' Seta o Título do Relatório
                .SetParameterValue("pData", strMesAno)

            End With

            ' The viewer is shown modelessly with this form as owner. The method therefore goes on
            ' to close the wait window while the report stays open.
            Dim frm As New Apoio.UI.frmRelatorio

            ' Visualizando o Relatório
            frm.cryRpt = rptFatura
            frm.Show(Me)

        Else
            MsgBox("Relatório não encontrado.", vbCritical + vbOKOnly, "Fiscal")
        End If

        rsRel = Nothing
        ' Reached both after the viewer is shown and after the missing-file message.
        frmAguarde.Close()
        frmAguarde = Nothing


    End Sub

    ''' <summary>The month's purchases with a PIS/COFINS base (dataInicial to dataFinal, yyyy-mm-dd), per entry and CFOP.</summary>
    Friend Shared Function sqlEntradas(ByVal dataInicial As String, ByVal dataFinal As String) As String
        Dim strSQL As String
        ' First branch: goods entries with natureza 'Compras'. Item base, PIS and COFINS are
        ' summed per entry and CFOP, so one invoice with items under two CFOPs gives two rows.
        strSQL = "SELECT 'entrada' grupo, `a`.`id`, `a`.`data_entrada`, `a`.`numero_nf`, `a`.`serie_nf`, `a`.`data_nf`, `a`.`valor_nf`, " & vbCrLf
        strSQL &= "SUM(`b`.`valor_base_pis_cofins`) valor_base_pis_cofins, SUM(`b`.`valor_pis`) valor_pis, SUM(`b`.`valor_cofins`) valor_cofins, " & vbCrLf
        ' sistema is 'DRML' when the entry has no cost centre, otherwise 'DRM'.
        strSQL &= "`b`.`cfop`, IF(`a`.`id_centrocusto` IS NULL, 'DRML', 'DRM') sistema, `a`.`id_fornecedor` " & vbCrLf
        strSQL &= "FROM `" & classPrincipal.strBD_Almox & "`.`entrada` `a` " & vbCrLf
        strSQL &= "INNER JOIN `" & classPrincipal.strBD_Almox & "`.`entrada_det` `b` ON (`b`.`id_entrada` = `a`.`id`)" & vbCrLf
        strSQL &= "WHERE `a`.`data_entrada`  BETWEEN '" & dataInicial & "' AND '" & dataFinal & "' " & vbCrLf
        ' Items whose base is zero or negative are dropped before grouping, so an entry with no
        ' such item yields no row.
        strSQL &= "AND `a`.`natureza` = 'Compras' AND `b`.`valor_base_pis_cofins` > 0 " & vbCrLf
        strSQL &= "GROUP BY `a`.`id`, `a`.`data_entrada`, `a`.`numero_nf`, `a`.`serie_nf`, `a`.`data_nf`, `a`.`valor_nf`, `b`.`cfop` " & vbCrLf
        ' UNION ALL keeps duplicate rows. Both branches list 13 columns in the same order, and the
        ' column names come from the first branch.
        strSQL &= "UNION ALL " & vbCrLf
        ' Second branch: service entries, one row each, tagged 'DRS'. data_lancamento is aliased
        ' to data_entrada so the final sort treats both kinds alike.
        strSQL &= "SELECT 'entrada' grupo, `s`.`id`, `s`.`data_lancamento` data_entrada, `s`.`numero_nf`, `s`.`serie_nf`, `s`.`data_nf`, " & vbCrLf
        strSQL &= "`s`.`valor_nf`, `s`.`base_pis_cofins` valor_base_pis_cofins, `s`.`valor_pis`, `s`.`valor_cofins`, `s`.`cfop`, 'DRS' sistema, `s`.`id_fornecedor` " & vbCrLf
        strSQL &= "FROM `" & classPrincipal.strBD_Almox & "`.`entrada_servicos` `s` " & vbCrLf
        strSQL &= "WHERE `s`.`data_lancamento`  BETWEEN '" & dataInicial & "' AND '" & dataFinal & "' " & vbCrLf
        strSQL &= "AND `s`.`base_pis_cofins` > 0 " & vbCrLf
        ' This ORDER BY applies to the whole union, by date and then invoice number.
        strSQL &= "ORDER BY data_entrada, numero_nf "
        Return strSQL
    End Function

End Class
