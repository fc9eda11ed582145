Imports Modulos

Partial Public Class FrmGeracaoArquivoDime
    Inherits Form

#Region "Gerar Arquivo"

    Private Function GerarArquivo(ByVal vPerApur As String) As Boolean
        Try

            ' The wait cursor stays until the method ends. Every Return path in this method,
            ' including the catch, puts it back to Cursors.Default first, so any new early exit
            ' must do the same.
            Cursor = Cursors.WaitCursor
            ' The path comes from txtArquivo, which btnDiretorio_Click fills from the save dialog.
            ' It is read here but first used at FileOpen, so an empty or invalid path only fails
            ' there; the catch then shows the error.
            NomeArquivo = txtArquivo.Text

            ' **************************************** DECLARAÇÃO DE VARIAVEIS *********************************************
            Dim vPerApur2 As String = Microsoft.VisualBasic.Right(vPerApur.ToString, 4) & Microsoft.VisualBasic.Left(vPerApur.ToString, 2)
            ' vPerApur is the MMYYYY text of txtMesAno. For "032024", mes is "03" and ano is
            ' "2024", and vPerApur2 on the line above is "202403", the numeric ano_mes form used
            ' by the resumo_cfop, regime_especial_dime, ciap and livro_inventario_dime lookups.
            Dim mes = Microsoft.VisualBasic.Left(vPerApur.ToString, 2)
            Dim ano = Microsoft.VisualBasic.Right(vPerApur.ToString, 4)
            ' The string arguments are converted to Integer implicitly. For 03/2024 this gives 31
            ' and for 02/2024 it gives 29. A non-numeric or out-of-range month throws here, before
            ' any file is opened.
            Dim qtdDias = DateTime.DaysInMonth(ano, mes)
            ' These are "2024-03-01" and "2024-03-31" in the example above. They bound the BETWEEN
            ' filters on e.data_entrada and nf.datast in the out-of-state query. The day is padded
            ' only for the first day, which already has two digits, and the last day has two
            ' digits in every month.
            Dim datInicio As String = ano & "-" & mes & "-01"
            Dim datFim As String = ano & "-" & mes & "-" & qtdDias

            ' The text is turned into a Date by the current culture, so it is read as the 20th
            ' (and the 16th on the next line) of mes only under a day-first culture such as
            ' dd/MM/yyyy. These two dates become parcela02 and parcela01 in the out-of-state
            ' query.
            Dim dataApur As Date = "20/" & mes & "/" & ano
            Dim dataApur15 As Date = "16/" & mes & "/" & ano

            ' avança 1 meses
            dataApur15 = dataApur15.AddMonths(1)
            ' Both dates move to the following month. 16/03/2024 becomes 16/04/2024 and 20/03/2024
            ' becomes 20/04/2024, and December rolls into January of the next year. They are sent
            ' into the SQL as text and come back in record 33 with their punctuation stripped.
            dataApur = dataApur.AddMonths(1)

            ' rst is reused by every top-level query in turn and is closed before the next
            ' Consultar. rst2 and rst5 serve the lookups nested inside a loop over rst or rst4, so
            ' the outer cursor is not disturbed while its rows are walked.
            Dim rst As New ADODB.Recordset
            Dim rst2 As New ADODB.Recordset
            Dim rst3 As New ADODB.Recordset
            Dim rst4 As New ADODB.Recordset
            Dim rst5 As New ADODB.Recordset
            Dim rst6 As New ADODB.Recordset

            Dim sql As String = String.Empty
            Dim linha As String = String.Empty
            Dim dataDeGeracao As Date = Date.Now
            Dim anoMesApur As String = String.Empty
            Dim mesApuracao As String = String.Empty
            Dim anoApuracao As String = String.Empty
            Dim cpf As String = String.Empty
            Dim nome As String = String.Empty
            Dim cpfCont As String = String.Empty
            Dim nomeCont As String = String.Empty
            Dim totRegistros As String = String.Empty
            Dim cfop2 As String = String.Empty
            Dim cfop1 As String = String.Empty
            Dim totalContabil As String = String.Empty
            Dim totalBaseCalculo As String = String.Empty
            Dim totalImpostoCreditado As String = String.Empty
            Dim totalImposto As String = String.Empty
            Dim totalIsentas As String = String.Empty
            Dim totalOutras As String = String.Empty
            Dim totalCalculoSubs As String = String.Empty
            Dim totalImpostoRetido As String = String.Empty
            Dim totalDifal As String = String.Empty
            Dim totalIcmsSubsTributaria As String = String.Empty

            ' This is written as the last field of each record 23 line, padded to seventeen zeros.
            Dim indSituacaoEspecial As String = "0"

            ' The sums ending in 1 collect the record 22 lines, which come from the per-user
            ' temporary table. The sums ending in 2 collect the record 23 lines, which come from
            ' resumo_cfop. Both feed the record 24 totals, and somaImposto2 with somaDifal drives
            ' records 25 and 30.
            Dim somaContabil1 As Double = 0
            Dim somaDifal As Double = 0
            Dim impostoRecolher As Double = 0
            Dim impostoDeduzir As Double = 0
            Dim somaIsentas1 As Double = 0
            Dim somaOutras1 As Double = 0
            Dim saldoDevedor As Double = 0
            Dim saldoCredor As Double = 0
            Dim impostoCreditado As Double = 0
            Dim somaContabil2 As Double = 0
            Dim somaBase2 As Double = 0
            Dim somaImposto2 As Double = 0
            Dim somaIsentas2 As Double = 0
            Dim somaOutras2 As Double = 0
            Dim somaBaseSubs2 As Double = 0
            Dim somaImpostoRetido2 As Double = 0
            Dim valor1 As Double = 0
            Dim valor2 As Double = 0
            Dim TotalIcmsST As Double = 0
            Dim valor3 As Double = 0
            Dim codigo As String = String.Empty
            Dim impInfPropria As Double = 0
            Dim impInfOutrasUF As Double = 0
            Dim estado As String = String.Empty
            Dim situacao As String = String.Empty
            Dim uf As String = String.Empty
            Dim Cinco0 As String = ""
            Dim Cinco1 As String = ""
            Dim Cinco2 As String = ""
            Dim Cinco3 As String = ""
            Dim Cinco4 As String = ""
            Dim ufCfop As String = String.Empty
            Dim outContabilNT As Double = 0
            Dim outImpostoNT As Double = 0
            Dim outContabilAJ As Double = 0
            Dim outImpostoAJ As Double = 0
            Dim outvalorOutras As Double = 0
            ' Seis1 to Seis6 total the six amount columns of the record 50 lines per UF and are
            ' written on its TT line.
            Dim Seis1 As Double = 0
            Dim Seis2 As Double = 0
            Dim Seis3 As Double = 0
            Dim Seis4 As Double = 0
            Dim Seis5 As Double = 0
            Dim Seis6 As Double = 0
            Dim EstoqueInicial As Double = 0
            Dim EstoqueFinal As Double = 0
            Dim ReceitaBruta As Double = 0
            Dim Disponibilidades As Double = 0
            Dim ContasReceberCurto As Double = 0
            Dim Estoque As Double = 0
            Dim OutrosEstoques As Double = 0
            Dim OutrasContasCurto As Double = 0
            Dim TotalAtivoCirculante As Double = 0
            Dim ContasReceberLongo As Double = 0
            Dim OutrasContasLongo As Double = 0
            Dim TotalRealizavel As Double = 0
            Dim Investimentos As Double = 0
            Dim Imobilizado As Double = 0
            Dim Diferido As Double = 0
            Dim Intangivel As Double = 0
            Dim TotalPermanente As Double = 0
            Dim TotalAtivo As Double = 0
            Dim Fornecedores As Double = 0
            Dim Emprestimos As Double = 0
            Dim OutrasContas As Double = 0
            Dim TotalPassivoCirculante As Double = 0
            Dim CapitalSocial As Double = 0
            Dim OutrasContasPatrimonio As Double = 0
            Dim PrejuizosAcumulados As Double = 0
            Dim TotalPatrimonio As Double = 0
            Dim TotalPassivo As Double = 0
            Dim DeducoesReceita As Double = 0
            Dim ReceitaLiquidaVendas As Double = 0
            Dim CustoProdutosVendidos As Double = 0
            Dim Industria As Double = 0
            Dim Comercializacao As Double = 0
            Dim Servicos As Double = 0
            Dim CustoTotal As Double = 0
            Dim LucroBruto As Double = 0
            Dim DespesasOperacionais As Double = 0
            Dim LucroOperacional As Double = 0
            Dim ReceitasNaoOperacionais As Double = 0
            Dim DespesasNaoOperacionais As Double = 0
            Dim ResultadoAntesIR As Double = 0
            Dim ProLabore As Double = 0
            Dim Salarios As Double = 0
            Dim EncargosSociais As Double = 0
            Dim Taxas As Double = 0
            Dim Combustiveis As Double = 0
            Dim Outros As Double = 0
            Dim Outros2 As Double = 0
            Dim DespesasCustos As Double = 0
            Dim Despesas2 As Double = 0
            Dim Despesas3 As Double = 0
            Dim Despesas4 As Double = 0
            Dim Despesas5 As Double = 0
            Dim Despesas6 As Double = 0
            Dim Despesas7 As Double = 0
            Dim Despesas8 As Double = 0
            Dim TotalMateria As Double = 0

            Dim linhaValida As Boolean = False
            ' Each PrintLine in this method is followed by an increment, so the counter is the
            ' number of lines written so far. Record 98 prints it as it stands and record 99
            ' prints it after counting both trailer lines.
            Dim contBloco71 As Long = 0
            ' This goes from 0 to 1 just before record 99 and is written there as "00001".
            Dim contBloco As Integer = 0
            Dim vlr4 As Double = 0.0
            '******************************************************************************************************************

            anoMesApur = Microsoft.VisualBasic.Right(vPerApur.ToString, 4) & "-" & Microsoft.VisualBasic.Left(vPerApur.ToString, 2)

            ' ROTINA DE LEITURA DO ARQUIVO CONTADOR *****************************************************************************
            sql = "Select * From " & classPrincipal.mySqlDataBase & ".`contador` Limit 1"
            ' Only the first contador row is read. A failed query or an empty table both stop
            ' generation with the same message. Because the output file is opened only after these
            ' checks, nothing has been written to disk yet.
            If classMySQL.Consultar(sql, rst, True, True) Then
                If Not rst.EOF Then
                    ' Null columns become empty strings. The trimmed values are then tested just
                    ' below, so a row holding only spaces is rejected as well.
                    cpfCont = IIf(IsDBNull(rst.Fields("cpf").Value), "", rst.Fields("cpf").Value).ToString().Trim()
                    nomeCont = IIf(IsDBNull(rst.Fields("nome").Value), "", rst.Fields("nome").Value).ToString().Trim()
                Else
                    MsgBox("Contador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Cursor = Cursors.Default
                    Return False
                End If
            Else
                MsgBox("Contador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If
            ' This line is reached only when the row was found, since both other branches
            ' returned, so rst is open here.
            If rst IsNot Nothing Then rst.Close()

            ' Both checks come before FileOpen. A blank CPF or name therefore leaves any existing
            ' file at the chosen path untouched.
            If cpfCont = String.Empty Then
                MsgBox("Número do CPF do contador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            If nomeCont = String.Empty Then
                MsgBox("Nome do contador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            ' OpenMode.Output creates the file or truncates an existing one. File number 1 is
            ' fixed: every PrintLine below writes to it, and it is closed after record 99 or in
            ' the catch.
            FileOpen(1, NomeArquivo, OpenMode.Output)

            contBloco71 = 0

            ' BLOCO 20: Registro do contabilista
            linha = String.Empty
            ' Record 20 is "20", two spaces, the CPF left-padded with zeros to 11 digits, the name
            ' right-padded to 50, and the generation timestamp as 14 digits. PadLeft and PadRight
            ' never shorten, so a longer CPF or name pushes every later field to the right.
            linha += "20"
            linha += Space(2)
            ' A 10-digit CPF such as "1234567890" becomes "01234567890".
            linha += cpfCont.PadLeft(11, "0")
            linha += nomeCont.PadRight(50, " ")
            linha += Format(dataDeGeracao, "yyyyMMddhhmmss")
            ' TAB(0) puts the text at the first column, and PrintLine ends the line with a line
            ' break, so each record is one text line.
            PrintLine(1, TAB(0), linha)
            contBloco71 += 1

            ' BLOCO 21
            linha = String.Empty
            ' Record 21 is "21", "00", the inscription digits padded to 9, the taxpayer name
            ' padded to 50, the MMYYYY text exactly as typed, eleven one-character flags and the
            ' employee count in 5 digits.
            linha += "21"
            linha += "00"
            ' DesFormatar removes mask punctuation, so a masked inscription such as "123.456.789"
            ' is reduced to its nine digits before padding.
            linha += DesFormatar(txtNumeroInscricao.Text.Trim()).PadLeft(9, "0")
            linha += (txtNomeContribuinte.Text.Trim()).PadRight(50, " ")
            linha += txtMesAno.Text & ""
            ' From each combo box only the second character of the trimmed item text is written,
            ' so the item text must carry its code at that position. A combo with no selection has
            ' a Nothing SelectedItem, which throws into the catch after the file has been opened.
            linha += Mid(cmbTipoDeclaracao.SelectedItem.ToString.Trim, 2, 1)
            linha += Mid(cmbRegimeApuracao.SelectedItem.ToString.Trim, 2, 1)
            linha += Mid(cmbPorteEmpresa.SelectedItem.ToString.Trim, 2, 1)
            linha += Mid(cmbApuracaoConsolidada.SelectedItem.ToString.Trim, 2, 1)
            linha += Mid(cmbApuracaoCentralizada.SelectedItem.ToString.Trim, 2, 1)
            linha += Mid(cmbTransferenciaCreditoPeriodo.SelectedItem.ToString.Trim, 2, 1)
            linha += Mid(cmbCreditosPresumidos.SelectedItem.ToString.Trim, 2, 1)
            linha += Mid(cmbCreditosIncentivosFiscais.SelectedItem.ToString.Trim, 2, 1)
            linha += Mid(cmbMovimento.SelectedItem.ToString.Trim, 2, 1)
            linha += Mid(cmbSubstitutoTributario.SelectedItem.ToString.Trim, 2, 1)
            linha += Mid(cmbTemEscritaContabil.SelectedItem.ToString.Trim, 2, 1)
            ' CLng converts the count by the current culture. "7" becomes "00007". Empty or
            ' non-numeric text throws, and AtualizarIdentificacaoRegimeEspecial catching the same
            ' bad value earlier does not stop btGerar_Click from reaching here.
            totRegistros = CLng(txtQuantidadeTrab.Text.Trim()) & ""
            linha += totRegistros.ToString.PadLeft(5, "0")
            PrintLine(1, TAB(0), linha)
            contBloco71 += 1

            '********************************** Limpar tabela temporária
            If ExisteTabela("tabDimeEntradaTemp_" & classPrincipal.usuario.login, "") = True Then
                ' The table name is suffixed with the user's login, so each user has a separate
                ' scratch table. An existing one is dropped and recreated, so every run starts
                ' empty, and a failed drop or create stops generation.
                If ExcluirTabela("tabDimeEntradaTemp_" & classPrincipal.usuario.login) = True Then
                    If CriarTabelaEntrada("tabDimeEntradaTemp_" & classPrincipal.usuario.login) = False Then
                        MsgBox("Erro na criação da tabela temporária. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = Cursors.Default
                        Return False
                    End If
                Else
                    MsgBox("Erro na exclusão da tabela temporária. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Cursor = Cursors.Default
                    Return False
                End If
            Else
                If CriarTabelaEntrada("tabDimeEntradaTemp_" & classPrincipal.usuario.login) = False Then
                    MsgBox("Erro na criação da tabela temporária. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Cursor = Cursors.Default
                    Return False
                End If
            End If

            ' Notas fiscais de Mercadorias E.Contabil
            sql = "INSERT INTO " & classPrincipal.strBancoDados & ".tabDimeEntradaTemp_" & classPrincipal.usuario.login & " "
            ' The SELECT list must match CriarTabelaEntrada's column order, because the INSERT
            ' names no columns: CFOP, ValorContabil, BaseCalculo, ImpostoCreditado,
            ' IsentasNaoTributadas, Outras, BaseCalculoImpostoRetido, ImpostoRetido,
            ' DiferencaAliquota, BaseCalculoICMS_ST, DataNF, UF, EnergiaEletrica, OutrosProdutos.
            sql += "SELECT "
            sql += "ed.cfop, "
            ' ValorContabil is exempt plus other values, rounded to cents. For example, 100.004
            ' exempt plus 50.00 other gives 150.00. The base, credited tax, retained and ST
            ' columns are filled with '0' in all three inserts.
            sql += "ROUND(SUM(IFNULL(ed.valor_isentas,0)) + SUM(IFNULL(ed.valor_outras,0)),2), "
            sql += "'0', "
            sql += "'0', "
            sql += "ROUND(SUM(IFNULL(ed.valor_isentas,0)),2), "
            sql += "ROUND(SUM(IFNULL(ed.valor_outras,0)),2), "
            sql += "'0', "
            sql += "'0', "
            sql += "'0', "
            sql += "'0', "
            sql += "e.data_nf, "
            sql += "f.uf, "
            sql += "'0', "
            sql += "'0' "
            sql += "FROM " & classPrincipal.strBD_Almox & ".entrada e "
            sql += "INNER JOIN " & classPrincipal.strBD_Almox & ".entrada_det ed ON (ed.id_entrada = e.id) "
            sql += "LEFT JOIN " & classPrincipal.strBD_Almox & ".fornecedor f ON (e.id_fornecedor = f.id) "
            ' A cancelled purchase (flag_cancelar_nf = 1) is matched on the month of data_drm and
            ' any other on the month of data_entrada. The comparison is on the first seven
            ' characters, such as '2024-03', which must equal anoMesApur.
            sql += "WHERE IF(`e`.`flag_cancelar_nf` = 1, SUBSTRING(e.data_drm,1,7) = '" & anoMesApur & "', SUBSTRING(e.data_entrada,1,7) = '" & anoMesApur & "') "
            sql += " AND ed.cfop > 0 "
            sql += " AND UPPER(e.natureza) = 'COMPRAS' "
            sql += " GROUP BY ed.cfop, e.data_nf, f.uf "
            sql += " ORDER BY ed.cfop "
            ' The Boolean result is not checked. If this insert fails, the file is still produced
            ' from whatever rows the other two inserts added.
            classMySQL.Executar(sql, True, True, 0)

            ' Notas Fiscais de serviços
            sql = "INSERT INTO " & classPrincipal.strBancoDados & ".tabDimeEntradaTemp_" & classPrincipal.usuario.login & " "
            ' Service invoices take CFOP and values from the header row itself and are matched by
            ' the month of data_lancamento. The INNER JOIN drops any invoice without a matching
            ' supplier.
            sql += "SELECT "
            sql += "e.cfop, "
            sql += "ROUND(SUM(IFNULL(e.valor_isentas,0)) + SUM(IFNULL(e.valor_outras,0)),2), "
            sql += "'0', "
            sql += "'0', "
            sql += "ROUND(SUM(IFNULL(e.valor_isentas,0)),2), "
            sql += "ROUND(SUM(IFNULL(e.valor_outras,0)),2), "
            sql += "'0', "
            sql += "'0', "
            sql += "'0', "
            sql += "'0', "
            sql += "e.data_nf, "
            sql += "f.uf, "
            sql += "'0', "
            sql += "'0' "
            sql += "FROM " & classPrincipal.strBD_Almox & ".entrada_servicos e "
            ' Here the purchase insert above uses a LEFT JOIN, so its rows can carry a NULL UF,
            ' while the service and transport rows always have one.
            sql += "INNER JOIN " & classPrincipal.strBD_Almox & ".fornecedor f ON (e.id_fornecedor = f.id) "
            sql += "WHERE SUBSTRING(e.data_lancamento,1,7) = '" & anoMesApur & "' AND e.cfop > 0 "
            sql += "GROUP BY e.cfop, e.data_nf, f.uf "
            sql += "ORDER BY e.cfop "
            classMySQL.Executar(sql, True, True, 0)

            ' Notas Fiscais de transportes
            sql = "INSERT INTO " & classPrincipal.strBancoDados & ".tabDimeEntradaTemp_" & classPrincipal.usuario.login & " "
            ' Freight rows come from entrada_det_transp. Their month is taken from the parent
            ' entrada's data_entrada, and their UF from the carrier through id_transportador.
            sql += "SELECT "
            sql += "et.cfop, "
            sql += "ROUND(SUM(IFNULL(et.valor_isentas,0)) + SUM(IFNULL(et.valor_outras,0)),2), "
            sql += "'0', "
            sql += "'0', "
            sql += "ROUND(SUM(IFNULL(et.valor_isentas,0)),2), "
            sql += "ROUND(SUM(IFNULL(et.valor_outras,0)),2), "
            sql += "'0', "
            sql += "'0', "
            sql += "'0', "
            sql += "'0', "
            sql += "et.data_nf, "
            sql += "f.uf, "
            sql += "'0', "
            sql += "'0' "
            sql += "FROM " & classPrincipal.strBD_Almox & ".entrada_det_transp et "
            sql += "INNER JOIN " & classPrincipal.strBD_Almox & ".entrada e ON (e.id = et.id_entrada) "
            ' The carrier is looked up in the same supplier table, by id_transportador instead of
            ' id_fornecedor.
            sql += "INNER JOIN " & classPrincipal.strBD_Almox & ".fornecedor f ON (f.id = et.id_transportador) "
            sql += "WHERE SUBSTRING(e.data_entrada,1,7) = '" & anoMesApur & "' AND et.cfop > 0 "
            sql += "GROUP BY et.cfop, et.data_nf, f.uf "
            sql += "ORDER BY et.cfop "
            classMySQL.Executar(sql, True, True, 0)

            ' CFOP´s
            sql = "Select CFOP, " & vbNewLine
            ' The three sources are summed per CFOP. Each total is returned as text with a decimal
            ' comma, such as 1234.50 becoming "1234,50", so the CType and CDbl conversions below
            ' expect a culture whose decimal separator is the comma.
            sql += "REPLACE(ROUND(SUM(IFNULL(ValorContabil,0)),2),'.',',') as ValorContabil, " & vbNewLine
            sql += "REPLACE(ROUND(SUM(IFNULL(BaseCalculo,0)),2),'.',',') as BaseCalculo, " & vbNewLine
            sql += "REPLACE(ROUND(SUM(IFNULL(ImpostoCreditado,0)),2),'.',',') as ImpostoCreditado, " & vbNewLine
            sql += "REPLACE(ROUND(SUM(IFNULL(IsentasNaoTributadas,0)),2),'.',',') as IsentasNaoTributadas, " & vbNewLine
            sql += "REPLACE(ROUND(SUM(IFNULL(Outras,0)),2),'.',',') as Outras, " & vbNewLine
            sql += "REPLACE(ROUND(SUM(IFNULL(BaseCalculoImpostoRetido,0)),2),'.',',') as BaseCalculoImpostoRetido, " & vbNewLine
            sql += "REPLACE(ROUND(SUM(IFNULL(ImpostoRetido,0)),2),'.',',') as ImpostoRetido, " & vbNewLine
            sql += "REPLACE(ROUND(SUM(IFNULL(DiferencaAliquota,0)),2),'.',',') as DiferencaAliquota, " & vbNewLine
            sql += "REPLACE(ROUND(SUM(IFNULL(BaseCalculoICMS_ST,0)),2),'.',',') as BaseCalculoICMS_ST " & vbNewLine
            sql += "FROM " & classPrincipal.strBancoDados & ".tabDimeEntradaTemp_" & classPrincipal.usuario.login & " " & vbNewLine
            sql += "GROUP BY CFOP " & vbNewLine
            sql += "ORDER BY CFOP "
            ' RecordCount is tested before the loop. An empty temporary table writes no record 22
            ' lines and leaves the somaX1 totals at zero.
            If classMySQL.Consultar(sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    Do Until rst.EOF
                        totalContabil = CType(IIf(IsDBNull(rst.Fields("ValorContabil").Value), "0", rst.Fields("ValorContabil").Value), String)

                        ' Only CFOPs with a positive accounting total produce a line and reach the
                        ' sums. Zero totals are skipped entirely.
                        If CType(totalContabil, Decimal) > 0 Then
                            cfop1 = CType(IIf(IsDBNull(rst.Fields("CFOP").Value), "", rst.Fields("CFOP").Value), String)
                            totalContabil = CType(IIf(IsDBNull(rst.Fields("ValorContabil").Value), "0", rst.Fields("ValorContabil").Value), String)
                            totalBaseCalculo = CType(IIf(IsDBNull(rst.Fields("BaseCalculo").Value), "0", rst.Fields("BaseCalculo").Value), String)
                            totalImpostoCreditado = CType(IIf(IsDBNull(rst.Fields("ImpostoCreditado").Value), "0", rst.Fields("ImpostoCreditado").Value), String)
                            totalIsentas = CType(IIf(IsDBNull(rst.Fields("IsentasNaoTributadas").Value), "0", rst.Fields("IsentasNaoTributadas").Value), String)
                            totalOutras = CType(IIf(IsDBNull(rst.Fields("Outras").Value), "0", rst.Fields("Outras").Value), String)
                            totalCalculoSubs = CType(IIf(IsDBNull(rst.Fields("BaseCalculoImpostoRetido").Value), "0", rst.Fields("BaseCalculoImpostoRetido").Value), String)
                            totalImpostoRetido = CType(IIf(IsDBNull(rst.Fields("ImpostoRetido").Value), "0", rst.Fields("ImpostoRetido").Value), String)
                            totalDifal = CType(IIf(IsDBNull(rst.Fields("DiferencaAliquota").Value), "0", rst.Fields("DiferencaAliquota").Value), String)
                            TotalIcmsST = CType(IIf(IsDBNull(rst.Fields("BaseCalculoICMS_ST").Value), "0", rst.Fields("BaseCalculoICMS_ST").Value), Double)

                            ' DIFAL
                            Dim vlDifAliq As Double = 0
                            ' DIFAL is looked up per CFOP in the purchase details, by the month of
                            ' data_entrada, counting only positive valordifal. The result replaces
                            ' the temporary table's DiferencaAliquota in the eighth amount field.
                            sql = "Select sum(ee.valordifal) valordifal, ee.cfop "
                            sql += "From " & classPrincipal.strBD_Almox & ".entrada_det ee "
                            sql += "inner Join " & classPrincipal.strBD_Almox & ".entrada e On e.id = ee.id_entrada "
                            sql += "WHERE SUBSTRING(e.data_entrada,1,7) = '" & anoMesApur & "' "
                            sql += "and valordifal > 0 "
                            sql += "and ee.cfop = '" & cfop1 & "' "
                            sql += "GROUP BY ee.cfop "
                            If classMySQL.Consultar(sql, rst2, True, True) Then
                                If rst2.RecordCount > 0 Then
                                    ' Rows arrive in ascending CFOP order, so cfop2 ends as the
                                    ' highest CFOP that had any DIFAL. Record 25 uses it to choose
                                    ' between item 020 and item 030.
                                    cfop2 = cfop1
                                    vlDifAliq = CType(IIf(IsDBNull(rst2.Fields("valordifal").Value), "0", rst2.Fields("valordifal").Value), Double)
                                End If
                            End If
                            If rst2 IsNot Nothing Then rst2.Close()

                            linha = String.Empty
                            linha += "22"
                            linha += "01"
                            ' The CFOP is stripped of punctuation and padded to 5 digits, so
                            ' "1102" becomes "01102".
                            linha += DesFormatar(cfop1.ToString.Trim).PadLeft(5, "0")
                            ' Amounts are written as whole cents. Formatting with two decimals and
                            ' then removing both "." and "," works whatever separators the culture
                            ' uses: 1234.5 becomes "1.234,50" or "1,234.50", then "123450", padded
                            ' to seventeen characters.
                            linha += Replace(Replace(Format(CDbl(totalContabil), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                            linha += Replace(Replace(Format(CDbl(totalBaseCalculo), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                            linha += Replace(Replace(Format(CDbl(totalImpostoCreditado), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                            linha += Replace(Replace(Format(CDbl(totalIsentas), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                            linha += Replace(Replace(Format(CDbl(totalOutras), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                            linha += Replace(Replace(Format(CDbl(totalCalculoSubs), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                            linha += Replace(Replace(Format(CDbl(totalImpostoRetido), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                            ' The amount order is accounting, base, credited tax, exempt, other,
                            ' ST base, retained tax and DIFAL. The second, third, sixth and
                            ' seventh come only from the '0' columns of the temporary table.
                            linha += Replace(Replace(Format(vlDifAliq, "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                            PrintLine(1, TAB(0), linha)
                            contBloco71 += 1

                            '*******************************************
                            somaContabil1 = somaContabil1 + CDbl(totalContabil)
                            somaIsentas1 = somaIsentas1 + CDbl(totalIsentas)
                            somaOutras1 = somaOutras1 + CDbl(totalOutras)
                            somaDifal = somaDifal + vlDifAliq

                        End If

                        rst.MoveNext()
                    Loop
                End If
            End If
            If rst IsNot Nothing Then rst.Close()

            ' Incluir CFOP´s das apurações
            sql = "SELECT `cfop`, SUM(IFNULL(`valor_contabil`,0)) valor_contabil, SUM(IFNULL(`base_calculo`,0)) base_calculo, SUM(IFNULL(`imposto`,0)) imposto, " & vbNewLine
            ' ICMS rows of resumo_cfop are summed per CFOP for the month. ano_mes is compared
            ' unquoted with the numeric form, such as 202403.
            sql += "SUM(IFNULL(`isentas`,0)) isentas, SUM(IFNULL(`outras`,0)) outras " & vbNewLine
            sql += " FROM " & classPrincipal.strBancoDados & ".resumo_cfop " & vbNewLine
            sql += "WHERE ano_mes = " & vPerApur2 & " And tipo = 'ICMS' GROUP BY `cfop` ORDER BY `cfop` "
            If classMySQL.Consultar(sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    Do Until rst.EOF
                        cfop1 = CType(IIf(IsDBNull(rst.Fields("cfop").Value), "", rst.Fields("cfop").Value), String)
                        totalContabil = CType(IIf(IsDBNull(rst.Fields("valor_contabil").Value), "0", rst.Fields("valor_contabil").Value), String)
                        totalBaseCalculo = CType(IIf(IsDBNull(rst.Fields("base_calculo").Value), "0", rst.Fields("base_calculo").Value), String)
                        totalImposto = CType(IIf(IsDBNull(rst.Fields("imposto").Value), "0", rst.Fields("imposto").Value), String)
                        totalIsentas = CType(IIf(IsDBNull(rst.Fields("isentas").Value), "0", rst.Fields("isentas").Value), String)
                        totalOutras = CType(IIf(IsDBNull(rst.Fields("outras").Value), "0", rst.Fields("outras").Value), String)
                        totalCalculoSubs = CType(0, String)
                        totalImpostoRetido = CType(0, String)

                        ' The ST row for the same CFOP and month supplies the ST base and retained
                        ' tax. Only the first returned row is read, and with no ST row both stay
                        ' at "0".
                        sql = "SELECT * FROM " & classPrincipal.strBancoDados & ".resumo_cfop " & vbNewLine
                        sql += "WHERE ano_mes = " & vPerApur2 & " AND tipo = 'ST' AND cfop = '" & cfop1 & "'"
                        If classMySQL.Consultar(sql, rst2, True, True) Then
                            If rst2.RecordCount > 0 Then
                                totalCalculoSubs = CType(IIf(IsDBNull(rst2.Fields("base_calculo").Value), "0", rst2.Fields("base_calculo").Value), String)
                                ' These become the sixth and seventh amounts of the record 23 line
                                ' and are added to somaBaseSubs2 and somaImpostoRetido2.
                                totalImpostoRetido = CType(IIf(IsDBNull(rst2.Fields("imposto").Value), "0", rst2.Fields("imposto").Value), String)
                            End If
                        End If
                        If rst2 IsNot Nothing Then rst2.Close()

                        linha = String.Empty
                        linha += "23"
                        linha += "02"
                        linha += DesFormatar(cfop1.ToString.Trim).PadLeft(5, "0")
                        linha += Replace(Replace(Format(CDbl(totalContabil), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                        linha += Replace(Replace(Format(CDbl(totalBaseCalculo), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                        linha += Replace(Replace(Format(CDbl(totalImposto), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                        linha += Replace(Replace(Format(CDbl(totalIsentas), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                        linha += Replace(Replace(Format(CDbl(totalOutras), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                        linha += Replace(Replace(Format(CDbl(totalCalculoSubs), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                        linha += Replace(Replace(Format(CDbl(totalImpostoRetido), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                        ' Record 23 has the same layout as record 22, with "23" and "02" in front.
                        ' Its last field is indSituacaoEspecial, written as seventeen zeros
                        ' instead of a DIFAL amount.
                        linha += indSituacaoEspecial.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        '*******************************************
                        somaContabil2 = somaContabil2 + CDbl(totalContabil)
                        somaBase2 = somaBase2 + CDbl(totalBaseCalculo)
                        somaImposto2 = somaImposto2 + CDbl(totalImposto)
                        somaIsentas2 = somaIsentas2 + CDbl(totalIsentas)
                        somaOutras2 = somaOutras2 + CDbl(totalOutras)
                        somaBaseSubs2 = somaBaseSubs2 + CDbl(totalCalculoSubs)
                        somaImpostoRetido2 = somaImpostoRetido2 + CDbl(totalImpostoRetido)

                        rst.MoveNext()
                    Loop
                End If
            End If
            If rst IsNot Nothing Then rst.Close()

            ' Record 24 is "24", "03", a three-digit item and a 17-digit cents amount. Each item
            ' is written only when its sum is above zero, in the fixed item order 010, 040, 050,
            ' 057, 060, 070, 080, 090, 100, 103, 104.
            If somaContabil1 > 0 Then
                linha = String.Empty
                linha += "24"
                linha += "03"
                linha += "010"
                linha += Replace(Replace(Format(CDbl(somaContabil1), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
            End If
            If somaIsentas1 > 0 Then
                linha = String.Empty
                linha += "24"
                linha += "03"
                linha += "040"
                linha += Replace(Replace(Format(CDbl(somaIsentas1), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
            End If
            If somaOutras1 > 0 Then
                linha = String.Empty
                linha += "24"
                linha += "03"
                linha += "050"
                linha += Replace(Replace(Format(CDbl(somaOutras1), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
            End If

            ' Item 057 carries the DIFAL gathered per CFOP in the record 22 loop.
            If somaDifal > 0 Then
                linha = String.Empty
                linha += "24"
                linha += "03"
                linha += "057"
                linha += Replace(Replace(Format(CDbl(somaDifal), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
            End If
            If somaContabil2 > 0 Then
                linha = String.Empty
                linha += "24"
                linha += "03"
                linha += "060"
                linha += Replace(Replace(Format(CDbl(somaContabil2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
            End If
            If somaBase2 > 0 Then
                linha = String.Empty
                linha += "24"
                linha += "03"
                linha += "070"
                linha += Replace(Replace(Format(CDbl(somaBase2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
            End If
            If somaImposto2 > 0 Then
                linha = String.Empty
                linha += "24"
                linha += "03"
                linha += "080"
                linha += Replace(Replace(Format(CDbl(somaImposto2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
            End If
            If somaIsentas2 > 0 Then
                linha = String.Empty
                linha += "24"
                linha += "03"
                linha += "090"
                linha += Replace(Replace(Format(CDbl(somaIsentas2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
            End If

            If somaOutras2 > 0 Then
                linha = String.Empty
                linha += "24"
                linha += "03"
                linha += "100"
                linha += Replace(Replace(Format(CDbl(somaOutras2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
            End If
            If somaBaseSubs2 > 0 Then
                linha = String.Empty
                linha += "24"
                linha += "03"
                linha += "103"
                linha += Replace(Replace(Format(CDbl(somaBaseSubs2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
            End If
            If somaImpostoRetido2 > 0 Then
                linha = String.Empty
                linha += "24"
                linha += "03"
                linha += "104"
                linha += Replace(Replace(Format(CDbl(somaImpostoRetido2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
            End If

            ' valor1 is the tax from resumo_cfop, and valor2 adds the DIFAL to it. For example, a
            ' tax of 1000.00 and a DIFAL of 50.00 give valor2 = 1050.00.
            valor1 = somaImposto2
            valor2 = somaImposto2 + somaDifal
            linhaValida = False
            If valor2 > 0 Then

                linha = String.Empty
                linha += "25"
                linha += "04"
                linha += "010"
                linha += Replace(Replace(Format(CDbl(somaImposto2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1

                ' With the figures above, record 25 has item 010 with 1000.00, then item 020 or
                ' 030 with 50.00, then item 990 with 1050.00. Item 010 is written even when the
                ' tax is zero but the DIFAL is not.
                If somaDifal > 0 Then
                    linha = String.Empty
                    linha += "25"
                    linha += "04"
                    ' cfop2 is the CFOP text read from the temporary table, so the match is on the
                    ' plain digits "2556" or "2557".
                    If cfop2 = "2556" Or cfop2 = "2557" Then
                        linha += "030"
                    Else
                        linha += "020"
                    End If
                    linha += Replace(Replace(Format(CDbl(somaDifal), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                    PrintLine(1, TAB(0), linha)
                    contBloco71 += 1
                End If

                linha = String.Empty
                linha += "25"
                linha += "04"
                linha += "990"
                linha += Replace(Replace(Format(CDbl(valor2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
            End If
            ' Items 010 and 040 both carry valor2, DIFAL included, but appear only when the
            ' resumo_cfop tax itself is positive. A month with only DIFAL skips them and still
            ' gets items 075 to 999 below.
            If valor1 > 0 Then

                linha = String.Empty
                linha += "30"
                linha += "09"
                linha += "010"
                linha += Replace(Replace(Format(CDbl(valor2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                linhaValida = True
                contBloco71 += 1

                linha = String.Empty
                linha += "30"
                linha += "09"
                linha += "040"
                linha += Replace(Replace(Format(CDbl(valor2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                linhaValida = True
                contBloco71 += 1
            End If

            If valor2 > 0 Then
                Dim valor2_1 As Double = 0.0
                Dim valor2_2 As Double = 0.0

                ' Obter o valor Informado da Redução
                sql = "SELECT valor, valor2 from regime_especial_dime WHERE ano_mes = '" & vPerApur2 & "' "

                ' valor and valor2 of regime_especial_dime are the amounts
                ' AtualizarIdentificacaoRegimeEspecial stores from txtValor and txtValor2. With no
                ' row for the month, both stay at 0.
                If classMySQL.Consultar(sql, rst, True, True) Then
                    If Not rst.EOF Then
                        valor2_1 = CType(IIf(IsDBNull(rst.Fields("valor").Value), "0", rst.Fields("valor").Value), Double)
                        valor2_2 = CType(IIf(IsDBNull(rst.Fields("valor2").Value), "0", rst.Fields("valor2").Value), Double)
                    End If
                End If
                If rst IsNot Nothing Then rst.Close()
                ' With valor 200.00 and valor2 100.00, Deducoes1 is 300.00. Items 075 and 080 both
                ' carry it.
                Dim Deducoes1 As Double = valor2_1 + valor2_2

                linha = String.Empty
                linha += "30"
                linha += "09"
                linha += "075"
                linha += Replace(Replace(Format(CDbl(Deducoes1), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1

                linha = String.Empty
                linha += "30"
                linha += "09"
                linha += "080"
                linha += Replace(Replace(Format(CDbl(Deducoes1), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
                linhaValida = True

                ' Items 120 and 999 carry the debit less the deductions. In the running example
                ' this is 1050.00 - 300.00 = 750.00, written as "00000000000075000".
                linha = String.Empty
                linha += "30"
                linha += "09"
                linha += "120"
                linha += Replace(Replace(Format(CDbl(valor2 - Deducoes1), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1

                linha = String.Empty
                linha += "30"
                linha += "09"
                linha += "999"
                linha += Replace(Replace(Format(CDbl(valor2 - Deducoes1), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
                linhaValida = True
            End If

            TotalIcmsST = somaBaseSubs2
            valor3 = somaImpostoRetido2
            linhaValida = False
            ' Record 32 is written only when ST tax was retained. Items 070, 080, 170 and 999 all
            ' carry the same somaImpostoRetido2 value.
            If valor3 > 0 Then
                linha = String.Empty
                linha += "32"
                linha += "11"
                linha += "070"
                linha += Replace(Replace(Format(CDbl(somaImpostoRetido2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1

                linha = String.Empty
                linha += "32"
                linha += "11"
                linha += "080"
                linha += Replace(Replace(Format(CDbl(somaImpostoRetido2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1

                linha = String.Empty
                linha += "32"
                linha += "11"
                linha += "170"
                linha += Replace(Replace(Format(CDbl(somaImpostoRetido2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1

                linha = String.Empty
                linha += "32"
                linha += "11"
                linha += "999"
                linha += Replace(Replace(Format(CDbl(somaImpostoRetido2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
            End If

            ' FORA DE ESTADO
            sql = "SELECT `parcela01`, `parcela02`, SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) `imposto`, `difal`, `ciap`, `icms_st`,  IFNULL(`cultura`,0) `cultura`, " & vbNewLine
            ' The ST total is split in two. Parcel 2 is the half truncated to cents, and parcel 1
            ' takes the rest, so 100.01 gives 50.00 and 50.01 and the odd cent goes to parcel 1.
            sql += "TRUNCATE(`icms_st`/ 2, 2) AS `icms_st_parcela02`, " & vbNewLine
            sql += "`icms_st` - TRUNCATE(`icms_st`/ 2, 2) As `icms_st_parcela01`, " & vbNewLine
            ' saldo is the ICMS from the invoice items plus the month's DIFAL, less CIAP and
            ' cultura, rounded to cents. It is split the same way, so 1000.05 gives parcel 2 =
            ' 500.02 and parcel 1 = 500.03.
            sql += "ROUND((SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal`) - (`ciap`+ IFNULL(`cultura`,0)),2)  As `saldo`, " & vbNewLine
            sql += "TRUNCATE(( ROUND( (SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal`) - (`ciap` + IFNULL(`cultura`,0)),2))   /2, 2) AS `imposto_parcela02`,  " & vbNewLine
            sql += "((SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal`) - (`ciap` + IFNULL(`cultura`,0))) - TRUNCATE(( ROUND( (SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal`) - (`ciap` + IFNULL(`cultura`,0)),2))   /2, 2) As `imposto_parcela01`, " & vbNewLine
            sql += "SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal` As `total_debito` " & vbNewLine
            sql += " FROM( " & vbNewLine
            ' The two dates are inserted as literal text for every row and come back unchanged as
            ' parcela01 and parcela02. Only the due dates, not the amounts, depend on them.
            sql += "        SELECT '" & dataApur15 & "' parcela01, '" & dataApur & "' parcela02, "
            ' For each invoice of the reference month, two item values are added from ITENSSERV
            ' through BUSCAVALORITEM. Invoices matched only by the second WHERE condition add 0.
            ' FORMAT(...,2) inserts thousands commas, and REPLACE removes them so that MySQL can
            ' add the texts as numbers.
            sql += vbTab & vbTab & "IF(`mesano_ref` = " & vPerApur2 & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030009'), 2), ',', '') + REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302062009'), 2), ',', ''), 0) AS `vlr_icms_fx01`, " & vbNewLine
            sql += vbTab & vbTab & "IF(`mesano_ref` = " & vPerApur2 & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030010'), 2), ',', '') + REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302063001'), 2), ',', ''), 0) AS `vlr_icms_fx02`," & vbNewLine
            ' The DIFAL here covers every entry whose data_entrada falls between the first and
            ' last day of the month. These scalar subqueries give the same value on every invoice
            ' row, so the outer query can use them beside the SUM.
            sql += "        IFNULL((SELECT SUM(`ee`.`valordifal`) AS 'difal' " & vbNewLine
            sql += "            FROM `" & classPrincipal.strBD_Almox & "`.`entrada` `e` " & vbNewLine
            sql += "            INNER JOIN `" & classPrincipal.strBD_Almox & "`.`entrada_det` `ee` ON (`ee`.`id_entrada` = `e`.`id`) " & vbNewLine
            sql += "            WHERE `e`.`data_entrada` BETWEEN '" & datInicio & "' AND '" & datFim & "'), 0) AS difal," & vbNewLine
            ' CIAP is the sum of parcels paid with ano_mes_parcela equal to the period. IFNULL
            ' makes a month without parcels count as 0 in saldo.
            sql += "        IFNULL((SELECT SUM(`valor_parcela_paga`) AS 'ciap' FROM `ciap` WHERE `ano_mes_parcela` = '" & vPerApur2 & "'), 0) AS ciap, " & vbNewLine
            sql += "        (SELECT SUM(`imposto`) AS 'icms_st' FROM `resumo_cfop` WHERE `ano_mes` = '" & vPerApur2 & "' AND `tipo` = 'ST') AS icms_st, " & vbNewLine
            ' cultura is the valor2 saved in regime_especial_dime for the month. Without a row the
            ' subquery is NULL, and the outer IFNULL(cultura,0) treats it as 0.
            sql += "        (SELECT IFNULL(`valor2`,0) AS 'cultura' FROM `regime_especial_dime` WHERE `ano_mes` =  '" & vPerApur2 & "') AS cultura " & vbNewLine
            sql += "FROM " & classPrincipal.strBD_Faturamento & ".`nf` " & vbNewLine
            ' Invoices are included when their reference month is the period, or when they are
            ' flagged 'C' and their datast falls in this month but differs from the YYYYMM of
            ' anomes_fat.
            sql += "WHERE ((`mesano_ref` = " & vPerApur2 & ") OR (`nf`.`flgst` = 'C' AND `nf`.`anomes_fat` <> REPLACE(LEFT(`nf`.`datast`, 7),'-','') AND `nf`.`datast` BETWEEN '" & datInicio & "' AND '" & datFim & "'))) AS `subquery` " & vbNewLine
            ' An aggregate without GROUP BY returns one row even when no invoice matches. The sums
            ' are then NULL, so the four parcel amounts read below fall back to 0.
            If classMySQL.Consultar(sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    Dim parcela1 As String = CType(IIf(IsDBNull(rst.Fields("parcela01").Value), "", rst.Fields("parcela01").Value), String)
                    Dim parcela2 As String = CType(IIf(IsDBNull(rst.Fields("parcela02").Value), "", rst.Fields("parcela02").Value), String)
                    ' Math.Round receives the field value late-bound. A NULL column is replaced by
                    ' 0 before it is rounded.
                    Dim parc1 As Double = CType(If(IsDBNull(rst.Fields("icms_st_parcela01").Value), 0, Math.Round(rst.Fields("icms_st_parcela01").Value, 2)), Double)
                    Dim parc2 As Double = CType(If(IsDBNull(rst.Fields("icms_st_parcela02").Value), 0, Math.Round(rst.Fields("icms_st_parcela02").Value, 2)), Double)
                    Dim parc3 As Double = CType(If(IsDBNull(rst.Fields("imposto_parcela01").Value), 0, Math.Round(rst.Fields("imposto_parcela01").Value, 2)), Double)
                    Dim parc4 As Double = CType(If(IsDBNull(rst.Fields("imposto_parcela02").Value), 0, Math.Round(rst.Fields("imposto_parcela02").Value, 2)), Double)
                    '*********************************************************
                    linha = String.Empty
                    ' Record 33 is "33", "12", a one-character type, a four-character code, the
                    ' due date digits, a 17-digit cents amount, a five-character code and fifteen
                    ' zeros. Type 1 lines carry the ICMS parcels and type 2 lines the ST parcels.
                    linha += "33"
                    linha += "12"
                    linha += "1"
                    linha += "1449"
                    ' DesFormatar removes the slashes, so "16/04/2024" is written as "16042024".
                    ' The date's length and order therefore follow the culture that produced the
                    ' text.
                    linha += DesFormatar(parcela1.ToString.Trim)
                    linha += Replace(Replace(Format(CDbl(parc3), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                    linha += "10510"
                    ' This field is fifteen zeros.
                    linha += "0".ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(15, "0")

                    PrintLine(1, TAB(0), linha)
                    contBloco71 += 1

                    ' This second type 1 line pairs parcela2, the 20th of the next month, with
                    ' imposto_parcela02 and the second code.
                    linha = String.Empty
                    linha += "33"
                    linha += "12"
                    linha += "1"
                    linha += "1449"
                    linha += DesFormatar(parcela2.ToString.Trim)
                    linha += Replace(Replace(Format(CDbl(parc4), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                    linha += "10529"
                    linha += "0".ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(15, "0")

                    PrintLine(1, TAB(0), linha)
                    contBloco71 += 1

                    ' The type 2 lines repeat the same pair of dates and codes for the ST split,
                    ' parc1 going with parcela1 and parc2 with parcela2.
                    linha = String.Empty
                    linha += "33"
                    linha += "12"
                    linha += "2"
                    linha += "1473"
                    linha += DesFormatar(parcela1.ToString.Trim)
                    linha += Replace(Replace(Format(CDbl(parc1), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                    linha += "10510"
                    linha += "0".ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(15, "0")

                    PrintLine(1, TAB(0), linha)
                    contBloco71 += 1

                    linha = String.Empty
                    linha += "33"
                    linha += "12"
                    linha += "2"
                    linha += "1473"
                    linha += DesFormatar(parcela2.ToString.Trim)
                    linha += Replace(Replace(Format(CDbl(parc2), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                    linha += "10529"
                    linha += "0".ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(15, "0")

                    PrintLine(1, TAB(0), linha)
                    contBloco71 += 1
                End If
            End If
            If rst IsNot Nothing Then rst.Close()

            ' txtValor is parsed by the current culture. Empty text throws into the catch, and a
            ' value of zero or less leaves record 46 out entirely, including its 990 total.
            If CType(txtValor.Text, Double) > 0 Then
                linha = String.Empty
                linha += "46"
                linha += "46"
                linha += "1".ToString.Trim.PadLeft(3, "0")
                ' Record 46 is "46", "46", a three-digit sequence, the identification padded to 15
                ' characters, the amount in cents padded to 17 characters and the trailing "14".
                linha += txtIdentificacaoRegime.Text.ToString.Trim.PadLeft(15, "0")
                linha += Replace(Replace(Format(CType(txtValor.Text, Double), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                linha += "14"

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1

                Dim Valor14a As Double = CDbl(txtValor.Text)
                Dim Valor14b As Double = 0

                ' The second line, sequence "002", is written only when txtValor2 is above zero.
                ' txtValor2 must still hold a number, or the conversion throws.
                If CType(txtValor2.Text, Double) > 0 Then
                    linha = String.Empty
                    linha += "46"
                    linha += "46"
                    linha += "2".ToString.Trim.PadLeft(3, "0")
                    linha += txtIdentificacaoRegime2.Text.ToString.Trim.PadLeft(15, "0")
                    linha += Replace(Replace(Format(CType(txtValor2.Text, Double), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                    linha += "14"

                    PrintLine(1, TAB(0), linha)
                    contBloco71 += 1

                    Valor14b = CDbl(txtValor2.Text)
                Else
                    Valor14b = 0
                End If

                ' The sum passes through a String and back to Double by the current culture. With
                ' 200.00 and 100.00 the 990 line carries 300.00, written as "00000000000030000".
                Dim total_14 As String = Valor14a + Valor14b

                linha = String.Empty
                linha += "46"
                linha += "46"
                linha += "990"
                linha += "0".ToString.Trim.PadLeft(15, "0")
                ' The 990 total line has fifteen zeros in place of an identification and ends with
                ' "00" instead of "14".
                linha += Replace(Replace(Format(CType(total_14, Double), "#,##0.00"), ".", ""), ",", "").ToString.Trim.PadLeft(17, "0")
                linha += "00"

                PrintLine(1, TAB(0), linha)
                contBloco71 += 1
            End If

            ' Record 48 takes base plus other values of the month's ICMS rows in resumo_cfop. An
            ' aggregate without GROUP BY returns a row even for an empty month, so both lines are
            ' written with 0 when there is no data.
            sql = "SELECT SUM(IFNULL(`outras`, 0)) outras, SUM(IFNULL(`base_calculo`, 0)) base_calculo " & vbNewLine
            sql += " FROM `resumo_cfop` WHERE `ano_mes` = " & vPerApur2 & " AND tipo = 'ICMS' "
            If classMySQL.Consultar(sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    Dim val1 As Double = CDbl(IIf(IsDBNull(rst.Fields("base_calculo").Value), 0, rst.Fields("base_calculo").Value))
                    Dim val2 As Double = CDbl(IIf(IsDBNull(rst.Fields("outras").Value), 0, rst.Fields("outras").Value))
                    Dim val3 As Double = val1 + val2
                    ' Cx is assigned from text and converted implicitly to Integer. The first line
                    ' uses code 83739 with "012", and the second line repeats the same value under
                    ' 99999 with "999".
                    Dim Cx As Integer = "83739"
                    linha = String.Empty
                    linha += "48"
                    linha += "48"
                    linha += Cx.ToString.Trim.PadLeft(5, "0")
                    linha += val3.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                    linha += "12".ToString.Trim.PadLeft(3, "0")
                    PrintLine(1, TAB(0), linha)
                    contBloco71 += 1

                    Cx = "99999"
                    linha = String.Empty
                    linha += "48"
                    linha += "48"
                    linha += Cx.ToString.Trim.PadLeft(5, "0")
                    linha += val3.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                    linha += "999".ToString.Trim.PadLeft(3, "0")
                    PrintLine(1, TAB(0), linha)
                    contBloco71 += 1
                End If
            End If
            If rst IsNot Nothing Then rst.Close()

            ' CFOP´S
            sql = "Select "
            ' Record 49 groups the temporary table by UF. An empty UF is reported as 'XX', and
            ' rows are ordered by UF.
            sql += "case when UF='' then 'XX' else UF end as UF, "
            sql += "replace(round(sum(ifnull(ValorContabil,0)),2),'.',',') as ValorContabil, "
            sql += "replace(round(sum(ifnull(BaseCalculo,0)),2),'.',',') as BaseCalculo, "
            sql += "replace(round(sum(ifnull(Outras,0)),2),'.',',') as Outras, "
            sql += "replace(round(sum(ifnull(EnergiaEletrica,0)),2),'.',',') as EnergiaEletrica, "
            sql += "replace(round(sum(ifnull(OutrosProdutos,0)),2),'.',',') as OutrosProdutos "
            sql += "From " & classPrincipal.strBancoDados & ".tabDimeEntradaTemp_" & classPrincipal.usuario.login & " "
            sql += "Group by UF "
            sql += "Order by UF "
            ' When the temporary table holds no rows, neither the UF lines nor the TT total are
            ' written.
            If classMySQL.Consultar(sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    Dim inContabilNT As Double = 0.0
                    Dim inContabilIM As Double = 0.0
                    Dim inOutras As Double = 0.0
                    Dim inEnergia As Double = 0.0
                    Dim inOutrosProdutos As Double = 0.0

                    Do Until rst.EOF

                        ' A NULL UF becomes an empty string here. The CASE above maps only '' to
                        ' 'XX', and NULL does not compare equal to ''.
                        uf = CType(IIf(IsDBNull(rst.Fields("UF").Value), "", rst.Fields("UF").Value), String)

                        Dim uf1 As String = CType(IIf(IsDBNull(rst.Fields("ValorContabil").Value), "0", rst.Fields("ValorContabil").Value), String)
                        Dim uf2 As String = CType(IIf(IsDBNull(rst.Fields("BaseCalculo").Value), "0", rst.Fields("BaseCalculo").Value), String)

                        Dim uf3 As String = CType(IIf(IsDBNull(rst.Fields("Outras").Value), "0", rst.Fields("Outras").Value), String)
                        Dim uf4 As String = CType(IIf(IsDBNull(rst.Fields("EnergiaEletrica").Value), "0", rst.Fields("EnergiaEletrica").Value), String)
                        Dim uf5 As String = CType(IIf(IsDBNull(rst.Fields("OutrosProdutos").Value), "0", rst.Fields("OutrosProdutos").Value), String)

                        'SUB-TOTAL UF

                        inContabilNT = inContabilNT + uf1
                        ' Adding a String to a Double converts it by the current culture, so
                        ' "150,00" adds 150 under a comma-decimal culture. Each running total is
                        ' rounded to cents after every step.
                        inContabilNT = Math.Round(inContabilNT, 2)

                        inContabilIM = inContabilIM + uf2
                        inContabilIM = Math.Round(inContabilIM, 2)

                        inOutras = inOutras + uf3
                        inOutras = Math.Round(inOutras, 2)

                        inEnergia = inEnergia + uf4
                        inEnergia = Math.Round(inEnergia, 2)

                        inOutrosProdutos = inOutrosProdutos + uf5
                        inOutrosProdutos = Math.Round(inOutrosProdutos, 2)

                        ' Record 49 is "49", "49", the UF and five 17-character amounts. Each
                        ' amount is the SQL text with its separators removed, so "150,00" becomes
                        ' "15000".
                        linha = String.Empty
                        linha += "49"
                        linha += "49"
                        linha += uf
                        ' ROUND(...,2) on the DECIMAL(15,2) sums keeps two decimals, so removing
                        ' the comma yields cents.
                        linha += uf1.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                        linha += uf2.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                        linha += uf3.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                        linha += uf4.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                        linha += uf5.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        rst.MoveNext()
                    Loop
                    'TOTAL
                    Cinco0 = inContabilNT.ToString("F2")
                    ' F2 always gives two decimals, so removing the separator gives cents here as
                    ' well: 150.5 becomes "150,50" and then "15050".
                    Cinco1 = inContabilIM.ToString("F2")
                    Cinco2 = inOutras.ToString("F2")
                    Cinco3 = inEnergia.ToString("F2")
                    Cinco4 = inOutrosProdutos.ToString("F2")

                    ' The TT line closes record 49 with the totals of the UF lines above, written
                    ' in the same column order.
                    linha = String.Empty
                    linha += "49"
                    linha += "49"
                    linha += "TT"
                    linha += Cinco0.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                    linha += Cinco1.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                    linha += Cinco2.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                    linha += Cinco3.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                    linha += Cinco4.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                    PrintLine(1, TAB(0), linha)
                    contBloco71 += 1

                End If
            End If
            If rst IsNot Nothing Then rst.Close()

            '--------------------------------------Registro 0050 - UF ----------------------------------------------------------------

            sql = "SELECT `uf`, replace(round(sum(ifnull(valor_contabil,0)),2),'.',',') valor_contabil, replace(round(sum(ifnull(base_calculo,0)),2),'.',',')  base_calculo " & vbNewLine
            ' Record 50 is built per UF from the month's ICMS rows in resumo_cfop. Accounting and
            ' base are returned as comma-decimal text, in the same way as in record 49.
            sql += "FROM `resumo_cfop` WHERE `ano_mes` = '" & vPerApur2 & "' AND `tipo` = 'ICMS' GROUP BY `uf` ORDER BY `uf` " & vbNewLine
            ' rst4 drives this loop so that rst5 can be reused for the two lookups made for each
            ' UF.
            If classMySQL.Consultar(sql, rst4, True, True) Then
                If rst4.RecordCount > 0 Then
                    Do Until rst4.EOF

                        ufCfop = CType(IIf(IsDBNull(rst4.Fields("uf").Value), "", rst4.Fields("uf").Value), String)
                        outContabilNT = 0
                        ' The text has its separators removed before conversion, so "1234,50"
                        ' becomes 123450. Seis2 therefore sums cents, matching the digits written
                        ' for the same column.
                        outImpostoNT = CType(IIf(IsDBNull(rst4.Fields("valor_contabil").Value), "0", (rst4.Fields("valor_contabil").Value.ToString.Trim.Replace(".", "").Replace(",", ""))), Double)
                        outContabilAJ = 0
                        ' base_calculo is converted as comma-decimal text by the current culture,
                        ' without removing the separator.
                        outImpostoAJ = CType(IIf(IsDBNull(rst4.Fields("base_calculo").Value), "0", rst4.Fields("base_calculo").Value), Double)
                        outvalorOutras = 0
                        Dim outValorIsentas As Double = 0.0

                        ' The ST tax for the same UF and month goes into the sixth amount. The
                        ' aggregate returns one row, so a UF without ST rows reads NULL, which
                        ' becomes 0.
                        sql = "SELECT replace(round(sum(ifnull(imposto,0)),2),'.',',')  imposto_st FROM `resumo_cfop` WHERE `ano_mes` = '" & vPerApur2 & "' AND `tipo` = 'ST'  AND `uf` = '" & rst4.Fields("uf").Value & "'" & vbNewLine
                        If classMySQL.Consultar(sql, rst5, True, True) Then
                            If rst5.RecordCount > 0 Then
                                outvalorOutras = CType(IIf(IsDBNull(rst5.Fields("imposto_st").Value), "0", rst5.Fields("imposto_st").Value), Double)
                            End If
                            rst5.Close()
                        End If

                        ' The fifth amount is the accounting value of the month's resumo_aliquota
                        ' rows with aliquota = 0 for the same UF.
                        sql = "SELECT replace(round(sum(ifnull(valor_contabil,0)),2),'.',',') VL_SERV_NT FROM resumo_aliquota WHERE `ano_mes` = '" & vPerApur2 & "' AND `aliquota` = 0 AND `uf` = '" & rst4.Fields("uf").Value & "' " & vbNewLine
                        If classMySQL.Consultar(sql, rst5, True, True) Then
                            If rst5.RecordCount > 0 Then
                                outValorIsentas = CType(IIf(IsDBNull(rst5.Fields("VL_SERV_NT").Value), "0", rst5.Fields("VL_SERV_NT").Value), Double)
                            End If
                            rst5.Close()
                        End If

                        ' Record 50 is "50", "50", the UF and six 17-character amounts. The first
                        ' and third amounts are 0, written as seventeen zeros. The second and
                        ' fourth are the SQL texts with separators removed.
                        linha = String.Empty
                        linha += "50"
                        linha += "50"
                        linha += ufCfop
                        linha += outContabilNT.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                        linha += rst4.Fields("valor_contabil").Value.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                        linha += outContabilAJ.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                        linha += rst4.Fields("base_calculo").Value.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                        linha += outValorIsentas.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
                        linha += outvalorOutras.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        ' Seis1 and Seis3 only ever add zeros, so the TT line shows zeros in those
                        ' columns.
                        Seis1 += outContabilNT
                        Seis2 += outImpostoNT
                        Seis3 += outContabilAJ
                        Seis4 += outImpostoAJ
                        Seis5 += outValorIsentas
                        Seis6 += outvalorOutras

                        rst4.MoveNext()

                    Loop
                End If
                ' rst4 is closed only when its query succeeded. A failed query leaves the per-UF
                ' lines out but still writes the TT line below.
                rst4.Close()
            End If
            'TOTAL
            linha = String.Empty
            ' The TT line for record 50 is written unconditionally, so a month without ICMS rows
            ' still gets one line of zeros.
            linha += "50"
            linha += "50"
            linha += "TT"
            linha += Seis1.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
            linha += Seis2.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
            linha += Seis3.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
            linha += Seis4.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
            linha += Seis5.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")
            linha += Seis6.ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

            PrintLine(1, TAB(0), linha)
            contBloco71 += 1

            'Registros 0080 a 0084 - Inventário, Balanço Patrimonial e Demonstração de Resultado
            sql = ""
            ' One row of livro_inventario_dime for the month feeds records 80 to 84. Each column
            ' is aliased with a leading v, and the field reads below use those aliases.
            sql += "SELECT " & vbNewLine
            sql += "`grupo80_estoque_inicial` AS vGrupo80_estoque_inicial, " & vbNewLine
            sql += "`grupo80_estoque_final` AS vGrupo80_estoque_final, " & vbNewLine
            sql += "`grupo80_receita_bruta` AS vGrupo80_receita_bruta, " & vbNewLine

            sql += "`grupo81_disponibilidades` AS vGrupo81_disponibilidades, " & vbNewLine
            sql += "`grupo81_contas_receber_circulante` AS vGrupo81_contas_receber_circulante, " & vbNewLine
            sql += "`grupo81_estoque` AS vGrupo81_estoque, " & vbNewLine
            sql += "`grupo81_outros_estoques` AS vGrupo81_outros_estoques, " & vbNewLine
            sql += "`grupo81_outras_contas_circulante` AS vGrupo81_outras_contas_circulante, " & vbNewLine
            sql += "`grupo81_contas_receber_realizavel` AS vGrupo81_contas_receber_realizavel, " & vbNewLine
            sql += "`grupo81_outras_contas_realizavel` AS vGrupo81_outras_contas_realizavel, " & vbNewLine
            sql += "`grupo81_investimentos` AS vGrupo81_investimentos, " & vbNewLine
            sql += "`grupo81_imobilizado` AS vGrupo81_imobilizado, " & vbNewLine
            sql += "`grupo81_diferido` AS vGrupo81_diferido, " & vbNewLine
            sql += "`grupo81_intangivel` AS vGrupo81_intangivel, " & vbNewLine

            'PASSIVO
            sql += "`grupo82_fornecedores` AS vGrupo82_fornecedores, " & vbNewLine
            sql += "`grupo82_emprestimos` AS vGrupo82_emprestimos, " & vbNewLine
            sql += "`grupo82_outras_contas_circulante` AS vGrupo82_outras_contas_circulante, " & vbNewLine
            sql += "`grupo82_capital_social` AS vGrupo82_capital_social, " & vbNewLine
            sql += "`grupo82_outras_contas_patrimonio` AS vGrupo82_outras_contas_patrimonio, " & vbNewLine
            sql += "`grupo82_outras_contas_patromonio_neg` AS vGrupo82_outras_contas_patromonio_neg, " & vbNewLine

            sql += "`grupo83_receita_bruta` AS vGrupo83_receita_bruta, " & vbNewLine
            sql += "`grupo83_deducoes` AS vGrupo83_deducoes, " & vbNewLine
            sql += "`grupo83_receita_liquida` AS vGrupo83_receita_liquida, " & vbNewLine
            sql += "`grupo83_custo_servicos` AS vGrupo83_custo_servicos, " & vbNewLine
            sql += "`grupo83_lucro_bruto` AS vGrupo83_lucro_bruto, " & vbNewLine
            sql += "`grupo83_despesas_operacionais` AS vGrupo83_despesas_operacionais, " & vbNewLine
            sql += "`grupo83_lucro_operacional` AS vGrupo83_lucro_operacional, " & vbNewLine
            sql += "`grupo83_receitas_nao_operacionais` AS vGrupo83_receitas_nao_operacionais, " & vbNewLine
            sql += "`grupo83_despesas_nao_operacionais` AS vGrupo83_despesas_nao_operacionais, " & vbNewLine
            sql += "`grupo83_result_antes_ir` AS vGrupo83_result_antes_ir, " & vbNewLine
            sql += "`grupo83_provisao_para_ir` AS vGrupo83_provisao_para_ir, " & vbNewLine
            sql += "`grupo83_result_apos_ir` AS vGrupo83_result_apos_ir, " & vbNewLine
            sql += "`grupo83_lucro_exercicio` AS vGrupo83_lucro_exercicio, " & vbNewLine

            sql += "`grupo84_pro_labore` AS vGrupo84_pro_labore, " & vbNewLine
            sql += "`grupo84_comissoes_salarios` AS vGrupo84_comissoes_salarios, " & vbNewLine
            sql += "`grupo84_encargos_sociais` AS vGrupo84_encargos_sociais, " & vbNewLine
            sql += "`grupo84_tributos_federais` AS vGrupo84_tributos_federais, " & vbNewLine
            sql += "`grupo84_tributos_estaduais` AS vGrupo84_tributos_estaduais, " & vbNewLine
            sql += "`grupo84_tributos_municipais` AS vGrupo84_tributos_municipais, " & vbNewLine
            sql += "`grupo84_combustiveis` AS vGrupo84_combustiveis, " & vbNewLine
            sql += "`grupo84_agua_telefone` AS vGrupo84_agua_telefone, " & vbNewLine
            sql += "`grupo84_energia_eletrica` AS vGrupo84_energia_eletrica, " & vbNewLine
            sql += "`grupo84_alugueis` AS vGrupo84_alugueis, " & vbNewLine
            sql += "`grupo84_seguros` AS vGrupo84_seguros, " & vbNewLine
            sql += "`grupo84_fretes_carretos` AS vGrupo84_fretes_carretos, " & vbNewLine
            sql += "`grupo84_servicos_profissionais` AS vGrupo84_servicos_profissionais, " & vbNewLine
            sql += "`grupo84_despesas_financeiras` AS vGrupo84_despesas_financeiras, " & vbNewLine
            sql += "`grupo84_outras_despesas` AS vGrupo84_outras_despesas " & vbNewLine

            sql += "FROM `livro_inventario_dime` " & vbNewLine
            ' mesano_ref is compared as quoted text in the YYYYMM form, such as '202403'.
            sql += "WHERE `mesano_ref` = '" & vPerApur2 & "' "
            ' Without a row for the month, none of records 80 to 84 is written, and the file goes
            ' straight to its trailers.
            If classMySQL.Consultar(sql, rst6, True, True) Then
                If rst6.RecordCount > 0 Then
                    EstoqueInicial = CType(IIf(IsDBNull(rst6.Fields("vGrupo80_estoque_inicial").Value), 0, rst6.Fields("vGrupo80_estoque_inicial").Value), Double)
                    EstoqueFinal = CType(IIf(IsDBNull(rst6.Fields("vGrupo80_estoque_final").Value), 0, rst6.Fields("vGrupo80_estoque_final").Value), Double)
                    ReceitaBruta = CType(IIf(IsDBNull(rst6.Fields("vGrupo80_receita_bruta").Value), 0, rst6.Fields("vGrupo80_receita_bruta").Value), Double)

                    ' The three record 80 lines, items 010, 020 and 030, are written even when
                    ' their values are zero. Records 81 to 84 write a line only when its value is
                    ' above zero.
                    linha = String.Empty
                    linha += "80"
                    linha += "80"
                    linha += "010"
                    ' N2 gives two decimals with culture separators, and removing "." and ","
                    ' leaves cents. 1234.5 becomes "1.234,50", then "123450".
                    linha += Format(EstoqueInicial, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                    PrintLine(1, TAB(0), linha)
                    contBloco71 += 1

                    linha = String.Empty
                    linha += "80"
                    linha += "80"
                    linha += "020"
                    linha += Format(EstoqueFinal, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                    PrintLine(1, TAB(0), linha)
                    contBloco71 += 1

                    linha = String.Empty
                    linha += "80"
                    linha += "80"
                    linha += "030"
                    linha += Format(ReceitaBruta, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                    PrintLine(1, TAB(0), linha)
                    contBloco71 += 1

                    Disponibilidades = CType(IIf(IsDBNull(rst6.Fields("vGrupo81_disponibilidades").Value), 0, rst6.Fields("vGrupo81_disponibilidades").Value), Double)
                    ContasReceberCurto = CType(IIf(IsDBNull(rst6.Fields("vGrupo81_contas_receber_circulante").Value), 0, rst6.Fields("vGrupo81_contas_receber_circulante").Value), Double)
                    Estoque = CType(IIf(IsDBNull(rst6.Fields("vGrupo81_estoque").Value), 0, rst6.Fields("vGrupo81_estoque").Value), Double)
                    OutrosEstoques = CType(IIf(IsDBNull(rst6.Fields("vGrupo81_outros_estoques").Value), 0, rst6.Fields("vGrupo81_outros_estoques").Value), Double)
                    OutrasContasCurto = CType(IIf(IsDBNull(rst6.Fields("vGrupo81_outras_contas_circulante").Value), 0, rst6.Fields("vGrupo81_outras_contas_circulante").Value), Double)
                    ' The circulating total is the sum of the five values read just above. With
                    ' 100, 200, 300, 0 and 50 it is 650, and that total is written as item 110,
                    ' ahead of its parts.
                    TotalAtivoCirculante = Disponibilidades + ContasReceberCurto + Estoque + OutrosEstoques + OutrasContasCurto
                    ContasReceberLongo = CType(IIf(IsDBNull(rst6.Fields("vGrupo81_contas_receber_realizavel").Value), 0, rst6.Fields("vGrupo81_contas_receber_realizavel").Value), Double)
                    OutrasContasLongo = CType(IIf(IsDBNull(rst6.Fields("vGrupo81_outras_contas_realizavel").Value), 0, rst6.Fields("vGrupo81_outras_contas_realizavel").Value), Double)
                    TotalRealizavel = ContasReceberLongo + OutrasContasLongo
                    Investimentos = CType(IIf(IsDBNull(rst6.Fields("vGrupo81_investimentos").Value), 0, rst6.Fields("vGrupo81_investimentos").Value), Double)
                    Imobilizado = CType(IIf(IsDBNull(rst6.Fields("vGrupo81_imobilizado").Value), 0, rst6.Fields("vGrupo81_imobilizado").Value), Double)
                    Diferido = CType(IIf(IsDBNull(rst6.Fields("vGrupo81_diferido").Value), 0, rst6.Fields("vGrupo81_diferido").Value), Double)
                    Intangivel = CType(IIf(IsDBNull(rst6.Fields("vGrupo81_intangivel").Value), 0, rst6.Fields("vGrupo81_intangivel").Value), Double)
                    TotalPermanente = Investimentos + Imobilizado + Diferido + Intangivel
                    TotalAtivo = TotalAtivoCirculante + TotalRealizavel + TotalPermanente


                    '-- registro 0081 só é gerado para valores maiores que zero

                    If TotalAtivoCirculante > 0 Then
                        ' Each record 81 line is "81", "81", a three-digit item and a 17-character
                        ' cents amount.
                        linha = String.Empty
                        linha += "81"
                        linha += "81"
                        linha += "110"
                        linha += Format(TotalAtivoCirculante, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If Disponibilidades > 0 Then
                        linha = String.Empty
                        linha += "81"
                        linha += "81"
                        linha += "111"
                        linha += Format(Disponibilidades, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If ContasReceberCurto > 0 Then
                        linha = String.Empty
                        linha += "81"
                        linha += "81"
                        linha += "113"
                        linha += Format(ContasReceberCurto, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If Estoque > 0 Then
                        linha = String.Empty
                        linha += "81"
                        linha += "81"
                        linha += "121"
                        linha += Format(Estoque, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If OutrosEstoques > 0 Then
                        linha = String.Empty
                        linha += "81"
                        linha += "81"
                        linha += "123"
                        linha += Format(OutrosEstoques, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If OutrasContasCurto > 0 Then
                        linha = String.Empty
                        linha += "81"
                        linha += "81"
                        linha += "128"
                        linha += Format(OutrasContasCurto, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    Fornecedores = CType(IIf(IsDBNull(rst6.Fields("vGrupo82_fornecedores").Value), 0, rst6.Fields("vGrupo82_fornecedores").Value), Double)
                    Emprestimos = CType(IIf(IsDBNull(rst6.Fields("vGrupo82_emprestimos").Value), 0, rst6.Fields("vGrupo82_emprestimos").Value), Double)
                    OutrasContas = CType(IIf(IsDBNull(rst6.Fields("vGrupo82_outras_contas_circulante").Value), 0, rst6.Fields("vGrupo82_outras_contas_circulante").Value), Double)
                    TotalPassivoCirculante = Fornecedores + Emprestimos + OutrasContas
                    CapitalSocial = CType(IIf(IsDBNull(rst6.Fields("vGrupo82_capital_social").Value), 0, rst6.Fields("vGrupo82_capital_social").Value), Double)
                    OutrasContasPatrimonio = CType(IIf(IsDBNull(rst6.Fields("vGrupo82_outras_contas_patrimonio").Value), 0, rst6.Fields("vGrupo82_outras_contas_patrimonio").Value), Double)
                    PrejuizosAcumulados = CType(IIf(IsDBNull(rst6.Fields("vGrupo82_outras_contas_patromonio_neg").Value), 0, rst6.Fields("vGrupo82_outras_contas_patromonio_neg").Value), Double)
                    ' Accumulated losses are subtracted from equity. Capital of 10000 plus other
                    ' equity of 2000 less losses of 3000 gives 9000 for item 270. A zero or
                    ' negative result leaves item 270 out.
                    TotalPatrimonio = CapitalSocial + OutrasContasPatrimonio - PrejuizosAcumulados
                    ' Item 299 is the circulating liabilities plus the equity total. It is written
                    ' only when that sum is above zero.
                    TotalPassivo = TotalPassivoCirculante + TotalPatrimonio

                    '-- registro 0082 só é gerado para valores maiores que zero

                    If TotalPassivoCirculante > 0 Then
                        ' Record 82 lines follow the same layout as record 81: the circulating
                        ' total 210, then its parts 211, 213 and 215, then equity 270 with 271,
                        ' 278 and 279, and the grand total 299.
                        linha = String.Empty
                        linha += "82"
                        linha += "82"
                        linha += "210"
                        linha += Format(TotalPassivoCirculante, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If Fornecedores > 0 Then
                        linha = String.Empty
                        linha += "82"
                        linha += "82"
                        linha += "211"
                        linha += Format(Fornecedores, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If Emprestimos > 0 Then
                        linha = String.Empty
                        linha += "82"
                        linha += "82"
                        linha += "213"
                        linha += Format(Emprestimos, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If OutrasContas > 0 Then
                        linha = String.Empty
                        linha += "82"
                        linha += "82"
                        linha += "215"
                        linha += Format(OutrasContas, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If TotalPatrimonio > 0 Then
                        linha = String.Empty
                        linha += "82"
                        linha += "82"
                        linha += "270"
                        linha += Format(TotalPatrimonio, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If CapitalSocial > 0 Then
                        linha = String.Empty
                        linha += "82"
                        linha += "82"
                        linha += "271"
                        linha += Format(CapitalSocial, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If OutrasContasPatrimonio > 0 Then
                        linha = String.Empty
                        linha += "82"
                        linha += "82"
                        linha += "278"
                        linha += Format(OutrasContasPatrimonio, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If PrejuizosAcumulados > 0 Then
                        linha = String.Empty
                        linha += "82"
                        linha += "82"
                        linha += "279"
                        linha += Format(PrejuizosAcumulados, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If TotalPassivo > 0 Then
                        linha = String.Empty
                        linha += "82"
                        linha += "82"
                        linha += "299"
                        linha += Format(TotalPassivo, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    ' Each value read here is written below under its own record 83 item, again
                    ' only when it is above zero.
                    DeducoesReceita = CType(IIf(IsDBNull(rst6.Fields("vGrupo83_receita_bruta").Value), 0, rst6.Fields("vGrupo83_receita_bruta").Value), Double)
                    ReceitaLiquidaVendas = CType(IIf(IsDBNull(rst6.Fields("vGrupo83_deducoes").Value), 0, rst6.Fields("vGrupo83_deducoes").Value), Double)
                    CustoProdutosVendidos = CType(IIf(IsDBNull(rst6.Fields("vGrupo83_receita_liquida").Value), 0, rst6.Fields("vGrupo83_receita_liquida").Value), Double)
                    Industria = CType(IIf(IsDBNull(rst6.Fields("vGrupo83_custo_servicos").Value), 0, rst6.Fields("vGrupo83_custo_servicos").Value), Double)
                    Comercializacao = CType(IIf(IsDBNull(rst6.Fields("vGrupo83_lucro_bruto").Value), 0, rst6.Fields("vGrupo83_lucro_bruto").Value), Double)
                    Servicos = CType(IIf(IsDBNull(rst6.Fields("vGrupo83_despesas_operacionais").Value), 0, rst6.Fields("vGrupo83_despesas_operacionais").Value), Double)
                    CustoTotal = CType(IIf(IsDBNull(rst6.Fields("vGrupo83_lucro_operacional").Value), 0, rst6.Fields("vGrupo83_lucro_operacional").Value), Double)
                    LucroBruto = CType(IIf(IsDBNull(rst6.Fields("vGrupo83_receitas_nao_operacionais").Value), 0, rst6.Fields("vGrupo83_receitas_nao_operacionais").Value), Double)
                    DespesasOperacionais = CType(IIf(IsDBNull(rst6.Fields("vGrupo83_despesas_nao_operacionais").Value), 0, rst6.Fields("vGrupo83_despesas_nao_operacionais").Value), Double)
                    LucroOperacional = CType(IIf(IsDBNull(rst6.Fields("vGrupo83_result_antes_ir").Value), 0, rst6.Fields("vGrupo83_result_antes_ir").Value), Double)
                    ReceitasNaoOperacionais = CType(IIf(IsDBNull(rst6.Fields("vGrupo83_provisao_para_ir").Value), 0, rst6.Fields("vGrupo83_provisao_para_ir").Value), Double)
                    DespesasNaoOperacionais = CType(IIf(IsDBNull(rst6.Fields("vGrupo83_result_apos_ir").Value), 0, rst6.Fields("vGrupo83_result_apos_ir").Value), Double)
                    ResultadoAntesIR = CType(IIf(IsDBNull(rst6.Fields("vGrupo83_lucro_exercicio").Value), 0, rst6.Fields("vGrupo83_lucro_exercicio").Value), Double)

                    ' Record 83 items are written in ascending code order, from 310 to 399.
                    If DeducoesReceita > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "310"
                        linha += Format(DeducoesReceita, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If ReceitaLiquidaVendas > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "311"
                        linha += Format(ReceitaLiquidaVendas, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If CustoProdutosVendidos > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "320"
                        linha += Format(CustoProdutosVendidos, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If Industria > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "323"
                        linha += Format(Industria, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If Comercializacao > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "330"
                        linha += Format(Comercializacao, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If Servicos > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "335"
                        linha += Format(Servicos, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If Servicos > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "335"
                        linha += Format(Servicos, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If


                    If CustoTotal > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "340"
                        linha += Format(CustoTotal, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If CustoTotal > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "340"
                        linha += Format(CustoTotal, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If LucroBruto > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "343"
                        linha += Format(LucroBruto, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If DespesasOperacionais > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "345"
                        linha += Format(DespesasOperacionais, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If LucroOperacional > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "350"
                        linha += Format(LucroOperacional, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If ReceitasNaoOperacionais > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "353"
                        linha += Format(ReceitasNaoOperacionais, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If DespesasNaoOperacionais > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "360"
                        linha += Format(DespesasNaoOperacionais, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    If ResultadoAntesIR > 0 Then
                        linha = String.Empty
                        linha += "83"
                        linha += "83"
                        linha += "399"
                        linha += Format(ResultadoAntesIR, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1
                    End If

                    ' The record 84 values are read in the same way. Any NULL column becomes 0 and
                    ' so produces no line.
                    ProLabore = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_pro_labore").Value), 0, rst6.Fields("vGrupo84_pro_labore").Value), Double)
                    Salarios = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_comissoes_salarios").Value), 0, rst6.Fields("vGrupo84_comissoes_salarios").Value), Double)
                    EncargosSociais = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_encargos_sociais").Value), 0, rst6.Fields("vGrupo84_encargos_sociais").Value), Double)
                    Taxas = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_tributos_federais").Value), 0, rst6.Fields("vGrupo84_tributos_federais").Value), Double)
                    Combustiveis = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_tributos_estaduais").Value), 0, rst6.Fields("vGrupo84_tributos_estaduais").Value), Double)
                    Outros = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_tributos_municipais").Value), 0, rst6.Fields("vGrupo84_tributos_municipais").Value), Double)
                    Outros2 = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_combustiveis").Value), 0, rst6.Fields("vGrupo84_combustiveis").Value), Double)
                    DespesasCustos = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_agua_telefone").Value), 0, rst6.Fields("vGrupo84_agua_telefone").Value), Double)
                    Despesas2 = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_energia_eletrica").Value), 0, rst6.Fields("vGrupo84_energia_eletrica").Value), Double)
                    Despesas3 = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_alugueis").Value), 0, rst6.Fields("vGrupo84_alugueis").Value), Double)
                    Despesas4 = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_seguros").Value), 0, rst6.Fields("vGrupo84_seguros").Value), Double)
                    Despesas5 = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_fretes_carretos").Value), 0, rst6.Fields("vGrupo84_fretes_carretos").Value), Double)
                    Despesas6 = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_servicos_profissionais").Value), 0, rst6.Fields("vGrupo84_servicos_profissionais").Value), Double)
                    Despesas7 = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_despesas_financeiras").Value), 0, rst6.Fields("vGrupo84_despesas_financeiras").Value), Double)
                    Despesas8 = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_outras_despesas").Value), 0, rst6.Fields("vGrupo84_outras_despesas").Value), Double)
                    Despesas8 = CType(IIf(IsDBNull(rst6.Fields("vGrupo84_outras_despesas").Value), 0, rst6.Fields("vGrupo84_outras_despesas").Value), Double)
                    TotalMateria = 0

                    ' TotalMateria collects only the values that were written. Item 499 therefore
                    ' always equals the sum of the record 84 lines above it.
                    If ProLabore > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "411"
                        linha += Format(ProLabore, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += ProLabore

                    End If

                    If Salarios > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "412"
                        linha += Format(Salarios, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += Salarios
                    End If

                    If EncargosSociais > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "421"
                        linha += Format(EncargosSociais, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += EncargosSociais
                    End If

                    If Taxas > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "422"
                        linha += Format(Taxas, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += Taxas
                    End If


                    If Combustiveis > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "423"
                        linha += Format(Combustiveis, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += Combustiveis
                    End If

                    If Outros > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "424"
                        linha += Format(Outros, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += Outros
                    End If


                    If Outros2 > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "431"
                        linha += Format(Outros2, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += Outros2
                    End If


                    If DespesasCustos > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "432"
                        linha += Format(DespesasCustos, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += DespesasCustos
                    End If

                    If Despesas2 > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "433"
                        linha += Format(Despesas2, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += Despesas2
                    End If


                    If Despesas3 > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "441"
                        linha += Format(Despesas3, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += Despesas3
                    End If

                    If Despesas4 > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "442"
                        linha += Format(Despesas4, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += Despesas4
                    End If

                    If Despesas5 > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "443"
                        linha += Format(Despesas5, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += Despesas5
                    End If

                    If Despesas6 > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "451"
                        linha += Format(Despesas6, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += Despesas6
                    End If


                    If Despesas7 > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "461"
                        linha += Format(Despesas7, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += Despesas7
                    End If


                    If Despesas8 > 0 Then
                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "498"
                        linha += Format(Despesas8, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                        TotalMateria += Despesas8

                    End If

                    ' With a pro-labore of 1000.00 and salaries of 500.00 and nothing else, item
                    ' 499 carries 1500.00. If no item was written, item 499 is left out as well.
                    If TotalMateria > 0 Then

                        linha = String.Empty
                        linha += "84"
                        linha += "84"
                        linha += "499"
                        linha += Format(TotalMateria, "N2").ToString.Trim.Replace(".", "").Replace(",", "").ToString.Trim.PadLeft(17, "0")

                        PrintLine(1, TAB(0), linha)
                        contBloco71 += 1

                    End If

                End If

            End If

            If rst6 IsNot Nothing Then rst6.Close()

            ' Registros 98 e 99
            linha = String.Empty
            ' Record 98 carries the number of lines written before it. For example, 40 earlier
            ' lines give "98" plus two spaces plus "00040".
            linha += "98"
            linha += "  "
            linha += contBloco71.ToString.Trim.PadLeft(5, "0")

            PrintLine(1, TAB(0), linha)
            contBloco71 += 1

            ' The two increments count the 98 line and the 99 line. With 40 earlier lines, record
            ' 99 carries "00042", then contBloco as "00001".
            contBloco71 += 1
            contBloco += 1
            linha = String.Empty
            linha += "99"
            linha += "  "
            linha += contBloco71.ToString.Trim.PadLeft(5, "0")
            linha += contBloco.ToString.Trim.PadLeft(5, "0")

            PrintLine(1, TAB(0), linha)
            ' Closing has its own Try so that a failure at close still lets the temporary table be
            ' dropped and the success message be shown.
            Try
                FileClose(1)
            Catch ex As Exception
            End Try
            ' The scratch table is dropped only on success. After an exception it stays until the
            ' next run drops and recreates it.
            If ExisteTabela("tabDimeEntradaTemp_" & classPrincipal.usuario.login, "") = True Then
                ExcluirTabela("tabDimeEntradaTemp_" & classPrincipal.usuario.login)
            End If

            MsgBox("Arquivo " & NomeArquivo.Trim & " gerado com sucesso !", MsgBoxStyle.Information, "Fiscal.Net")
            Cursor = Cursors.Default
            Return True
        Catch ex As Exception
            ' Any database, conversion or file error ends generation here. The lines already
            ' written remain in the file, which is closed, and the method returns False.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            FileClose(1)
            Cursor = Cursors.Default
            Return False
        End Try
    End Function

#End Region

End Class
