' Builds an ICMS 115 item file for the period typed in txtMesAnoICMS115 as MMYYYY. It reads the
' company's state and CNPJ to name the file, then processes each invoice of the reference month in
' the nf table and looks up the consumer's state in uc_faturamento. For each code listed in
' conv115 and codigos, it writes one fixed-width record per value of that code found in the
' invoice's item string. Invoice totals taken from that string are reduced as records are written,
' so later records receive what earlier ones left. Each record ends with an MD5 computed by the
' MySQL server. On success the file is copied to a Backup folder; a failed lookup or an exception
' deletes it.
Imports fiscal.Rotinas
Imports Modulos

Imports System.IO

Imports GemBox.Spreadsheet


Partial Public Class frmGeracaoArquivos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All work goes through form controls, file number 1 and classMySQL. intMSGEnviada decides at
    ''' the end whether the file is kept (1) or deleted (0), and every jump to FIM sets it to 0
    ''' first.
    ''' </summary>
    Private Sub GerarICMS115_Item()
        ' rst holds the company row first, and is closed and reused for the invoice list.
        Dim rst As New ADODB.Recordset

        ' rstHash receives the single-row MD5 result for each written record.
        Dim rstHash As New ADODB.Recordset

        ' rstAUX is reopened twice per invoice: first for the consumer state lookup, then for the
        ' list of item codes.
        Dim rstAUX As New ADODB.Recordset

        Try
            Dim linha As String = String.Empty
            Dim script As String = String.Empty
            Dim documento As String = String.Empty

            Dim strEmpresaEstado As String = String.Empty

            Dim strEmpresaCNPJ As String = String.Empty

            Dim strEmpresaEndereco As String = String.Empty

            Dim strMesAnoRef As String
            Dim strMes As String
            Dim strANO As String

            ' Set to 1 after each successful step and to 0 before every jump to FIM; its last
            ' value chooses between the success message and deleting the file.
            Dim intMSGEnviada As Integer = 0

            Dim lngUnidade As Long = 0
            Dim lngConsumidor As Long = 0

            Dim strZona As String = String.Empty
            Dim strLivro As String = String.Empty
            Dim strConta As String = String.Empty
            Dim strCPF_CNPJ As String = String.Empty
            Dim strCodigoEstado As String = String.Empty
            Dim strTA As String = String.Empty
            Dim strGrupo As String = String.Empty
            Dim strGrpTensao As String = String.Empty
            Dim strGrupoTarifa As String = String.Empty
            Dim strFase As String = String.Empty
            Dim strTensao As String = String.Empty
            Dim strCodClassif As String = String.Empty
            Dim strCFOP As String = String.Empty
            Dim strItensNF As String = String.Empty

            Dim dblNumNF As Double = 0
            Dim strMesAnoNota As String = String.Empty
            Dim dblValorTOT As Double = 0
            Dim strFlgST As String = String.Empty

            Dim datDataEmissaoNF As Date
            Dim datDataEmissao As Date

            Dim dblAliquotaICMS As Double = 0
            Dim dblAliquotaICMSNF As Double = 0
            Dim dblSubSocDadas01 As Double = 0
            Dim dblBaseICMS As Double = 0
            Dim dblBaseICMS01 As Double = 0
            Dim dblBaseICMS03 As Double = 0
            Dim dblICMSTotal As Double = 0
            Dim dblICMSVLR09 As Double = 0
            Dim dblICMSVLR10 As Double = 0
            Dim dblJurosAcessoriasMultas As Double = 0
            Dim dblPISTarifa As Double = 0
            Dim dblCOFINSTarifa As Double = 0
            Dim dblQtdeFaixa As Double = 0
            Dim dblQtdeExcedente As Double = 0
            Dim dblQtdeConsumo As Double = 0
            Dim dblValorConsumo As Double = 0
            Dim dblICMSSN As Double = 0

            Dim intFaixa9 As Integer = 0
            Dim intFaixa5 As Integer = 0
            Dim intLimiteFaixa As Integer = 0

            Dim dblFaixa9QTDE As Double = 0
            Dim dblFaixa1QTDE As Double = 0
            Dim dblFaixaQTDE As Double = 0
            Dim dblDesconto As Double = 0
            Dim dblMulta As Double = 0
            Dim dblJuros As Double = 0
            Dim dblTotalNFs As Double = 0
            Dim dblJurosItem As Double = 0

            Dim blnDocumentoComplementar As Boolean = False

            Dim dblPISVLR As Double = 0
            Dim dblCOFINSVLR As Double = 0
            Dim dblValorAUX As Double = 0
            Dim dblBaseOutros As Double = 0

            Dim strItens As String = String.Empty
            Dim strItemValor As String = String.Empty
            Dim strItemDescricao As String = String.Empty
            Dim strFlgConv115 As String = String.Empty

            Dim lngSequencial As Long = 0

            Dim strCodSubItem As String = String.Empty
            Dim strCodItem As String = String.Empty

            Dim lngQtdeRegistros As Long = 0

            ' Holds every value buscaValoresItem finds for one code in the item string; each entry
            ' can produce one record.
            Dim qtdeFaixas() As String

            Dim intIndiceFaixa As Integer = 0
            Dim intFaixas As Integer

            Dim strCodigoReceituario As String = String.Empty
            Dim strCodigosReceita As String = String.Empty
            Dim strDescricaoItem As String = String.Empty
            Dim strUnidadeMedidaItem As String = String.Empty

            Dim datDataLeituraFIN As Date
            Dim datDataLeituraANT As Date
            ' Band tariffs, each divided by 1000 when filled; entry 0 or entry 1 becomes
            ' dblTarifaERMedia, which is written on every record of the invoice.
            Dim dblTarifaER(4) As Double
            Dim dblTarifaERMedia As Double

            ' strValor and strQtdeCalc are strings, but they take part in arithmetic and
            ' comparisons through Visual Basic's implicit conversion, so they must hold numeric
            ' text whenever they are used that way.
            Dim strHash As String = String.Empty
            Dim strQtdeCalc As String = String.Empty
            Dim strValor As String = String.Empty

            Dim cdouQuantidade As Double

            Dim dblBaseICMSEntrada As Double = 0
            Dim dblICMSVLR As Double = 0
            Dim dblBaseDeCalculoFimp As Double = 0
            ' Reset to 0 for each value, subtracted from amounts and written in the second money
            ' field of the record.
            Dim vlrOutros As Double = 0

            ' Verifica se foi informado o período
            If txtMesAnoICMS115.Text = String.Empty Then
                MsgBox("É necessário informar o período para geração.", MsgBoxStyle.Exclamation, "Informação requerida")
                Exit Sub
            Else
                ' Only emptiness and a length of six are checked; the Mid calls below expect month
                ' in characters 1-2 and year in 3-6, as in 032024.
                If Len(txtMesAnoICMS115.Text) <> 6 Then
                    MsgBox("Competência em formato incorreto.", MsgBoxStyle.Exclamation, "ERRO")
                    Exit Sub
                End If
            End If

            ' Only the current row of Empresa is read; its state and CNPJ become the first sixteen
            ' characters of both file names.
            script = "Select * From Empresa "
            If classMySQL.Consultar(script, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    If Not rst.EOF Then

                        If Not IsDBNull(rst.Fields("descricao_estado").Value) Then strEmpresaEstado = DesFormatar(rst.Fields("descricao_estado").Value)
                        If Not IsDBNull(rst.Fields("cnpj").Value) Then strEmpresaCNPJ = DesFormatar(rst.Fields("cnpj").Value)

                        ' Informações obrigatórias
                        If strEmpresaCNPJ = String.Empty Then strEmpresaCNPJ = 0
                        ' Together with the CNPJ line above, a missing value becomes "0", so the
                        ' name can still be built; a blank CNPJ pads to fourteen zeros.
                        If strEmpresaEstado = String.Empty Then strEmpresaEstado = 0

                    Else
                        MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                        Exit Sub
                    End If
                Else
                    MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                    Exit Sub
                End If
            Else
                MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                Exit Sub
            End If
            Try
                ' Closed so that rst can be reopened for the invoice query.
                If Not rst Is Nothing Then rst.Close()
            Catch ex As Exception
            End Try


            ' Processar os documentos a serem recolhidos na rotina
            strMesAnoRef = DesFormatar(txtMesAnoICMS115.Text)
            ' For an unformatted period such as 032024, the month is characters 1-2 (03) and the
            ' year is characters 5-6 (24), which is the two-digit year used in the file names.
            strMes = Mid(strMesAnoRef, 1, 2)
            strANO = Mid(strMesAnoRef, 5, 2)


            ' From 032024 this gives 202403, the yyyyMM text matched against nf.mesano_ref. It
            ' also gives 03/2024, which is compared with datast and becomes the period field of
            ' each record.
            strMesAnoRef = Mid(txtMesAnoICMS115.Text, 3, 4) & Mid(txtMesAnoICMS115.Text, 1, 2)
            strMesAnoNota = Mid(txtMesAnoICMS115.Text, 1, 2) & "/" & Mid(txtMesAnoICMS115.Text, 3, 4)


            ' Informações obrigatórias
            NomeArquivo = strEmpresaEstado.PadLeft(2, "0")
            ' NomeArquivo is a form member and is passed to ExcluirArquivoICMS115 on failure. It
            ' is built from fixed-width parts: state (2), CNPJ (14), 06UNI, year, month, N01I,
            ' then .001; period 032024 gives the middle part 06UNI2403N01I.
            NomeArquivo &= strEmpresaCNPJ.PadLeft(14, "0")

            NomeArquivo &= "06"
            NomeArquivo &= "UNI"
            NomeArquivo &= strANO.PadLeft(2, "0") ' Ano
            NomeArquivo &= strMes.PadLeft(2, "0") ' Mês
            NomeArquivo &= "N01" ' Número sequencial do arquivo
            NomeArquivo &= "I" ' I (obrigatório para a entrada e saída de energia elétrica)
            NomeArquivo &= "."
            NomeArquivo &= "001"

            ' The backup name repeats the same parts but puts 001 before the dot and ends in .bak,
            ' giving ...N01I001.bak.
            NomeArquivoBackup = strEmpresaEstado.PadLeft(2, "0")
            NomeArquivoBackup &= strEmpresaCNPJ.PadLeft(14, "0")
            NomeArquivoBackup &= "06"
            NomeArquivoBackup &= "UNI"
            NomeArquivoBackup &= strANO.PadLeft(2, "0") ' Ano
            NomeArquivoBackup &= strMes.PadLeft(2, "0") ' Mês
            NomeArquivoBackup &= "N01" ' Número sequencial do arquivo
            NomeArquivoBackup &= "I" ' I (obrigatório para a entrada e saída de energia elétrica)
            NomeArquivoBackup &= "001"
            NomeArquivoBackup &= "."
            NomeArquivoBackup &= "bak"

            ' Verifica se o arquivo já existe, exclui ele inicialmente
            If Not Directory.Exists(DiretorioIcms115 & "\") Then Directory.CreateDirectory(DiretorioIcms115 & "\")
            ' Missing folders are created, and an existing output or backup with the same name is
            ' deleted, so a rerun for a period replaces the earlier files.
            If Not Directory.Exists(DiretorioIcms115 & "\Backup") Then Directory.CreateDirectory(DiretorioIcms115 & "\Backup")
            If File.Exists(DiretorioIcms115 & "\" & NomeArquivo) Then File.Delete(DiretorioIcms115 & "\" & NomeArquivo)

            If File.Exists(DiretorioIcms115 & "\Backup\" & NomeArquivoBackup) Then File.Delete(DiretorioIcms115 & "\Backup\" & NomeArquivoBackup)

            ' The default cursor is restored after FIM and in the Catch block, so every path that
            ' opens the file resets it.
            Cursor = Cursors.WaitCursor

            ' File number 1 is the channel used by PrintLine and by every FileClose below; Output
            ' mode starts the file empty.
            FileOpen(1, DiretorioIcms115 & "\" & NomeArquivo, OpenMode.Output)

            ' Popula os documentos a serem processados na rotina
            script = "SELECT DISTINCT "
            ' DISTINCT collapses invoice rows that repeat in every selected column, so an exact
            ' duplicate yields one set of records.
            script += "zona, livro, conta, unid_id, cons_id, grupo, numnf, mesano, mesano_ref, "
            script += "itensserv, valortot, valorliq, codclas, fase, ta, tensao, flgst, datast, "
            script += "dataem, codhash, cpf_cnpj, cfop, dataleit, dataleitant "
            script = script & "From " & classPrincipal.strBD_FatWin & ".nf "
            ' Backslashes and single quotes are doubled so the value stays inside the SQL string
            ' literal; the same escaping is applied to zona, livro, conta and the hashed line.
            script = script & "Where nf.mesano_ref = '" & strMesAnoRef.Replace("\", "\\").Replace("'", "''") & "' "

            If classMySQL.Consultar(script, rst, True, True) Then

                With rst
                    ' If the query did not open or returned no rows, control jumps to FIM with 0
                    ' and the empty file is deleted.
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then

                            ' Each pass reads one invoice, derives its totals from the item
                            ' string, looks up the consumer state, and then writes records for
                            ' each code that has values.
                            Do While Not .EOF

                                ' Only these are reset per invoice. Values set further down,
                                ' such as dblQtdeExcedente and dblValorAUX, carry over from the
                                ' previous invoice until reassigned.
                                lngSequencial = 0
                                dblQtdeFaixa = 0
                                dblBaseICMS = 0
                                dblBaseICMS01 = 0
                                dblBaseICMS03 = 0

                                ' CPF / CNPJ
                                strCPF_CNPJ = IIf(IsDBNull(rst.Fields("cpf_cnpj").Value), "", rst.Fields("cpf_cnpj").Value).ToString.Trim

                                ' Unidade
                                lngUnidade = IIf(IsDBNull(rst.Fields("cons_id").Value), 0, rst.Fields("cons_id").Value)

                                ' Consumidor
                                lngConsumidor = IIf(IsDBNull(rst.Fields("unid_id").Value), 0, rst.Fields("unid_id").Value)

                                ' Zona
                                strZona = IIf(IsDBNull(rst.Fields("zona").Value), "0", rst.Fields("zona").Value).ToString.Trim.PadRight(3, "0")

                                ' Livro
                                strLivro = IIf(IsDBNull(rst.Fields("livro").Value), "0", rst.Fields("livro").Value).ToString.Trim.PadRight(2, "0")

                                ' Conta
                                strConta = IIf(IsDBNull(rst.Fields("conta").Value), "0", rst.Fields("conta").Value).ToString.Trim.PadRight(6, "0")

                                'Codigo classif
                                strCodClassif = IIf(IsDBNull(rst.Fields("codclas").Value), "0000", rst.Fields("codclas").Value).ToString.Trim.PadRight(4, "0")
                                ' The limit is intFaixa9 for classes starting with 9, intFaixa5
                                ' for classes starting with 5, and otherwise 0. It caps the band
                                ' quantity in the item loop. Class codes are right-padded with
                                ' zeros, so a null codclas becomes 0000.
                                intLimiteFaixa = IIf(LeftA(strCodClassif, 1) = 9, intFaixa9, IIf(LeftA(strCodClassif, 1) = 5, intFaixa5, 0))
                                ' Classes 9104, 9105 and 9106 count as complementary documents.
                                ' This limits the code list to bxrenda 'S', loads dblValorAUX, and
                                ' changes how the ICMS base of the ICMS record is computed.
                                blnDocumentoComplementar = strCodClassif = "9104" Or strCodClassif = "9105" Or strCodClassif = "9106"

                                ' Itens da Nota
                                strItensNF = IIf(IsDBNull(rst.Fields("itensserv").Value), "", rst.Fields("itensserv").Value).ToString.Trim

                                ' TA
                                strTA = Mid(IIf(IsDBNull(rst.Fields("ta").Value), "01B100", rst.Fields("ta").Value), 3, 2)

                                ' Grupo
                                strGrupo = IIf(IsDBNull(rst.Fields("grupo").Value), "B", rst.Fields("grupo").Value).ToString.Trim

                                ' Fase
                                strFase = IIf(IsDBNull(rst.Fields("fase").Value), "M", rst.Fields("fase").Value).ToString.Trim

                                ' Tensão
                                strTensao = IIf(IsDBNull(rst.Fields("tensao").Value), "380", rst.Fields("tensao").Value).ToString.Trim

                                ' strTA is characters 3-4 of the ta field, so the default 01B100
                                ' gives B1. Together with the class code, and the tension for the
                                ' group code, it selects the CFOP and tension group written on
                                ' every record.
                                strCFOP = PegaCFOP(strTA, strCodClassif)
                                strGrpTensao = PegaCodGrupoTensao(strTA, strCodClassif, strTensao)


                                ' Valor Total
                                dblValorTOT = IIf(IsDBNull(rst.Fields("valortot").Value), 0, rst.Fields("valortot").Value)

                                ' Número da NF
                                dblNumNF = IIf(IsDBNull(rst.Fields("numnf").Value), 0, rst.Fields("numnf").Value)

                                ' Status ST
                                strFlgST = IIf(IsDBNull(rst.Fields("flgst").Value), "", rst.Fields("flgst").Value).ToString.Trim

                                ' Null dates fall back to 1900-01-01. dataleit and dataleitant
                                ' bound the tariff proration, dataem is written as the emission
                                ' date, and datast decides the ST flag below.
                                datDataLeituraFIN = IIf(IsDBNull(rst.Fields("dataleit").Value), "1900-01-01", rst.Fields("dataleit").Value)
                                datDataLeituraANT = IIf(IsDBNull(rst.Fields("dataleitant").Value), "1900-01-01", rst.Fields("dataleitant").Value)
                                datDataEmissaoNF = IIf(IsDBNull(rst.Fields("dataem").Value), "1900-01-01", rst.Fields("dataem").Value) ' Data da Emissão da Nota
                                datDataEmissao = IIf(IsDBNull(rst.Fields("datast").Value), "1900-01-01", rst.Fields("datast").Value)

                                ' Definir o campo Indicador de Documento Complementar de Energia Elétrica
                                If strFlgST = "C" And Format(datDataEmissao, "MM/yyyy") = strMesAnoNota Then
                                    ' flgst C becomes S only when datast falls in the reference
                                    ' month, for example 03/2024 against period 032024. Every
                                    ' other value, including an empty one, becomes N.
                                    strFlgST = "S"
                                Else
                                    strFlgST = "N"
                                End If

                                ' Consumo
                                dblQtdeConsumo = BuscaValorItem(strItensNF, "030201009")
                                ' Invoice-level amounts are read from the item string by code. The
                                ' consumption quantity and the value 030202009 drive the band
                                ' split and the 0502020001/0502020002 proration.
                                dblValorConsumo = BuscaValorItem(strItensNF, "030202009")
                                dblICMSSN = BuscaValorItem(strItensNF, "0302020032")

                                ' Base do ICMS
                                dblBaseICMS01 = BuscaValorItem(strItensNF, "0302030001")
                                dblBaseICMS03 = BuscaValorItem(strItensNF, "0302030003")
                                ' The base is items 01 plus 03. It is reduced by each written
                                ' record, and what remains goes to the ICMS value records.
                                dblBaseICMS = dblBaseICMS01 + dblBaseICMS03

                                ' Valor do ICMS
                                dblICMSVLR09 = BuscaValorItem(strItensNF, "0302030009")
                                dblICMSVLR10 = BuscaValorItem(strItensNF, "0302030010")
                                ' Same pattern for the ICMS amount: items 09 plus 10, reduced per
                                ' record, with the remainder given to the ICMS value records.
                                dblICMSTotal = dblICMSVLR09 + dblICMSVLR10

                                ' Reduced by each record's non-ICMS base further down.
                                dblJurosAcessoriasMultas = BuscaValorItem(strItensNF, "0302020033")

                                ' PIS / COFINS
                                dblPISVLR = BuscaValorItem(strItensNF, "0302020029")
                                dblCOFINSVLR = BuscaValorItem(strItensNF, "0302020030")

                                ' Alíquota do ICMS
                                dblAliquotaICMS = BuscaValorItem(strItensNF, "0302030002")
                                ' The invoice rate is kept here because dblAliquotaICMS is zeroed
                                ' for some records and is restored from this copy before each
                                ' value.
                                dblAliquotaICMSNF = dblAliquotaICMS

                                ' PIS and COFINS rates and amounts are per invoice and are
                                ' repeated unchanged on each of its records.
                                dblSubSocDadas01 = BuscaValorItem(strItensNF, "0302030013")
                                dblPISTarifa = BuscaValorItem(strItensNF, "0302990303")
                                dblCOFINSTarifa = BuscaValorItem(strItensNF, "0302990304")

                                ' Tariffs are refreshed only for group B invoices. For other
                                ' groups, dblTarifaER keeps the values of the last group B invoice
                                ' processed, or zeros before any.
                                If strGrupo = "B" Then
                                    strGrupoTarifa = BuscaGrupoTar(strCodClassif)
                                    intFaixas = Len(strGrupoTarifa)
                                    ' When the group tariff code is shorter than ten characters,
                                    ' five band tariffs are fetched by appending 1 to 5. Otherwise
                                    ' one tariff fills bands 0 and 1, and bands 2-4 are set to
                                    ' zero.
                                    If intFaixas.ToString.Trim < 10 Then
                                        dblTarifaER(0) = TarifaProporcional(datDataLeituraANT, datDataLeituraFIN, strGrupoTarifa & "1", 3, "", 0) / 1000
                                        dblTarifaER(1) = TarifaProporcional(datDataLeituraANT, datDataLeituraFIN, strGrupoTarifa & "2", 3, "", 0) / 1000
                                        dblTarifaER(2) = TarifaProporcional(datDataLeituraANT, datDataLeituraFIN, strGrupoTarifa & "3", 3, "", 0) / 1000
                                        dblTarifaER(3) = TarifaProporcional(datDataLeituraANT, datDataLeituraFIN, strGrupoTarifa & "4", 3, "", 0) / 1000
                                        dblTarifaER(4) = TarifaProporcional(datDataLeituraANT, datDataLeituraFIN, strGrupoTarifa & "5", 3, "", 0) / 1000
                                    Else
                                        dblTarifaER(0) = TarifaProporcional(datDataLeituraANT, datDataLeituraFIN, strGrupoTarifa, 3, "", 0) / 1000
                                        dblTarifaER(1) = dblTarifaER(0)
                                        dblTarifaER(2) = 0
                                        dblTarifaER(3) = 0
                                        dblTarifaER(4) = 0
                                    End If
                                End If

                                dblFaixa9QTDE = BuscaValorItem(strItensNF, "903000")
                                dblFaixa1QTDE = BuscaValorItem(strItensNF, "904000") + BuscaValorItem(strItensNF, "905000")
                                dblFaixaQTDE = BuscaValorItem(strItensNF, "907000")

                                ' The sign of 907000 is dropped so that it is always subtracted:
                                ' -3 and 3 both take 3 off the total below.
                                If dblFaixaQTDE < 0 Then dblFaixaQTDE = dblFaixaQTDE * -1

                                dblDesconto = BuscaValorItem(strItensNF, "908000")
                                dblMulta = BuscaValorItem(strItensNF, "0301000003")
                                dblJuros = BuscaValorItem(strItensNF, "0302990041")

                                ' Sum of bands 903000, 904000 and 905000, discount 908000, multa
                                ' and juros, minus 907000. For example, 80 + 20 - 5 + 2 + 1 - 3 =
                                ' 95. The juros record later takes what remains of this total.
                                dblTotalNFs = dblFaixa9QTDE + dblFaixa1QTDE + dblDesconto + dblMulta + dblJuros - dblFaixaQTDE


                                ' Consulta o estado do cliente
                                script = "SELECT zona, livro, conta, cons_id, unid_id, uf "
                                ' zona, livro and conta were right-padded with zeros (zona 7
                                ' becomes 700, livro 3 becomes 30) and are matched in that padded
                                ' form, together with the unid_id held in lngConsumidor.
                                script = script & "FROM " & classPrincipal.strBD_FatWin & ".uc_faturamento "
                                script = script & "WHERE unid_id = " & lngConsumidor & " "
                                script = script & "AND zona = '" & strZona.Replace("\", "\\").Replace("'", "''") & "' "
                                script = script & "AND livro = '" & strLivro.Replace("\", "\\").Replace("'", "''") & "' "
                                script = script & "AND conta = '" & strConta.Replace("\", "\\").Replace("'", "''") & "' "


                                ' A failed query or a missing consumer row stops the whole run
                                ' with 0 and deletes the file, not only this invoice.
                                If classMySQL.Consultar(script, rstAUX, True, True) Then

                                    With rstAUX
                                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                            If .RecordCount > 0 Then
                                                strCodigoEstado = Trim(IIf(IsDBNull(.Fields("uf").Value), "", .Fields("uf").Value))
                                            Else
                                                intMSGEnviada = 0
                                                GoTo FIM
                                            End If
                                            .Close()
                                        Else
                                            intMSGEnviada = 0
                                            GoTo FIM
                                        End If
                                    End With

                                    ' Reached only after the consumer's state was read.
                                    intMSGEnviada = 1

                                Else
                                    intMSGEnviada = 0
                                    GoTo FIM
                                End If

                                ' The bound is the character length of the item string, and the
                                ' index is passed to BuscaItemNf. After the loop, strItens and
                                ' strItemDescricao hold what the last call left.
                                For intItemNF As Integer = 1 To Len(Trim(strItensNF))

                                    ' Pega um item da NF
                                    BuscaItemNf(intItemNF, strItensNF, strItens, strItemValor, strItemDescricao)
                                    ' Only items whose flag is S take part in the band split.
                                    ' strCodSubItem is passed here as well and is overwritten for
                                    ' each record further down.
                                    strFlgConv115 = PegaFlgConv115Codigo(strItens, strCodSubItem)

                                    If strFlgConv115 = "S" Then

                                        If strGrupo = "B" Then

                                            ' For group B, the consumption value item splits
                                            ' dblQtdeConsumo into a band part and an excess part.
                                            ' With limit 150 and consumption 200, the band is 150
                                            ' and the excess 50. With a limit of 0, all
                                            ' consumption counts as band.
                                            If LeftA(strItens, 9) = "030202009" Then

                                                If intLimiteFaixa > 0 Then
                                                    If dblQtdeConsumo > intLimiteFaixa Then
                                                        dblQtdeFaixa = intLimiteFaixa
                                                        dblQtdeExcedente = dblQtdeConsumo - intLimiteFaixa
                                                    Else
                                                        dblQtdeFaixa = dblQtdeConsumo
                                                        dblQtdeExcedente = 0
                                                    End If
                                                Else
                                                    dblQtdeFaixa = dblQtdeConsumo
                                                    dblQtdeExcedente = 0
                                                End If

                                            End If

                                        End If

                                    End If
                                Next

                                ' dblQtdeFaixa starts at 0 for each invoice and is assigned in the
                                ' item loop above; while it stays 0, band 1's tariff is used.
                                If dblQtdeFaixa > 0 Then dblTarifaERMedia = dblTarifaER(0) Else dblTarifaERMedia = dblTarifaER(1)


                                ' The invoice starts with value 0; complementary documents replace
                                ' it with their consumption value.
                                strValor = 0

                                ' For complementary documents, dblValorAUX is the value 030202009,
                                ' or 030202008 when that is zero. It is subtracted later from the
                                ' base of the ICMS record.
                                If blnDocumentoComplementar Then
                                    dblValorAUX = BuscaValorItem(strItensNF, "030202009")
                                    If dblValorAUX = 0 Then dblValorAUX = BuscaValorItem(strItensNF, "030202008")
                                    strValor = dblValorAUX
                                End If

                                ' The code list is every conv115 row (only bxrenda 'S' rows for
                                ' complementary documents) plus codigos entries starting with 9,
                                ' except 9041 and 9090. The codigos entries have no quantity code.
                                ' UNION drops duplicate rows, and the list is queried again for
                                ' each invoice.
                                script = "SELECT codigovlr, codigoqtde, descri, bxrenda "
                                script = script & "FROM " & classPrincipal.strBD_FatWin & ".conv115 "

                                If blnDocumentoComplementar Then
                                    script += "WHERE bxrenda = 'S' "
                                End If

                                script += "UNION "
                                script += "SELECT num AS codigovlr, '' AS codigoqtde, descri AS descri, 'S' AS bxrenda "
                                script = script & "FROM " & classPrincipal.strBD_FatWin & ".codigos "
                                script += "WHERE LEFT(num, 1) = 9 And LEFT(num, 4) Not IN('9041', '9090') "


                                ' rstAUX was closed after the state lookup and is reopened here
                                ' for the code list.
                                If classMySQL.Consultar(script, rstAUX, True, True) Then
                                    With rstAUX
                                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                            If .RecordCount > 0 Then
                                                While Not .EOF

                                                    ' codigovlr is the item whose values are written.
                                                    ' codigoqtde, when present, names the item that
                                                    ' supplies the record's quantity.
                                                    strCodigoReceituario = IIf(IsDBNull(.Fields("codigovlr").Value), "", .Fields("codigovlr").Value)
                                                    strCodigosReceita = IIf(IsDBNull(.Fields("codigoqtde").Value), "", .Fields("codigoqtde").Value)
                                                    strDescricaoItem = IIf(IsDBNull(.Fields("descri").Value), "", .Fields("descri").Value)

                                                    ' An empty value code anywhere in the list stops the
                                                    ' whole run with 0.
                                                    If strCodigoReceituario <> String.Empty Then ' Se o código existir
                                                        ' A code that appears several times in the item
                                                        ' string returns several values, and each one can
                                                        ' write its own record.
                                                        qtdeFaixas = buscaValoresItem(strItensNF, strCodigoReceituario)

                                                        intFaixas = UBound(qtdeFaixas, 1)

                                                        For intIndiceFaixa = 0 To intFaixas
                                                            ' Per-value resets: quantity 0, the invoice rate and
                                                            ' no other amount, so changes made for one record do
                                                            ' not reach the next.
                                                            dblJuros = 0
                                                            strQtdeCalc = "0"
                                                            dblAliquotaICMS = dblAliquotaICMSNF
                                                            vlrOutros = 0
                                                            strValor = qtdeFaixas(intIndiceFaixa)

                                                            ' Values of 030202005x codes whose last digit is
                                                            ' below 4 are written negated: 12.50 becomes -12.5,
                                                            ' and an empty value becomes 0 first.
                                                            If LeftA(strCodigoReceituario, 9) = "030202005" And Strings.Right(strCodigoReceituario, 1) < 4 Then
                                                                If strValor = String.Empty Then strValor = 0
                                                                strValor = strValor * -1
                                                            End If

                                                            ' For 0502020001, the quantity is capped at 150 for
                                                            ' classes starting with 9 and 500 for classes
                                                            ' starting with 5. And binds tighter than Or, so
                                                            ' each limit applies only to its own class. Example:
                                                            ' consumption 200, class 9xxx, value 100.00 gives
                                                            ' quantity 150 and value 100 × 150 / 200 = 75.00.
                                                            If strCodigoReceituario = "0502020001" Then
                                                                If dblQtdeConsumo > 150 And LeftA(strCodClassif, 1) = "9" Or dblQtdeConsumo > 500 And LeftA(strCodClassif, 1) = "5" Then
                                                                    If LeftA(strCodClassif, 1) = "5" Then
                                                                        strQtdeCalc = 500
                                                                    ElseIf LeftA(strCodClassif, 1) = "9" Then
                                                                        strQtdeCalc = 150
                                                                    End If
                                                                Else
                                                                    strQtdeCalc = dblQtdeConsumo
                                                                End If

                                                                ' A zero consumption, quantity or value gives 0,
                                                                ' which also avoids dividing by zero.
                                                                If dblValorConsumo = 0 Or CLng(strQtdeCalc) = 0 Or dblQtdeConsumo = 0 Then
                                                                    strValor = 0
                                                                Else
                                                                    strValor = Arredondar(dblValorConsumo * (CLng(strQtdeCalc) / dblQtdeConsumo), 2)
                                                                End If

                                                            ElseIf strCodigoReceituario = "0502020002" Then
                                                                ' 0502020002 takes the part above the limit. With
                                                                ' the same 200 and 100.00, it gets quantity 50 and
                                                                ' value 25.00. Below the limit, strQtdeCalc stays 0
                                                                ' and strValor keeps the value that was found.
                                                                If dblQtdeConsumo > 150 And LeftA(strCodClassif, 1) = "9" Or dblQtdeConsumo > 500 And LeftA(strCodClassif, 1) = "5" Then
                                                                    If LeftA(strCodClassif, 1) = "5" Then
                                                                        strQtdeCalc = dblQtdeConsumo - 500
                                                                    Else
                                                                        strQtdeCalc = dblQtdeConsumo - 150
                                                                    End If
                                                                    strValor = Arredondar(dblValorConsumo * (strQtdeCalc / dblQtdeConsumo), 2)
                                                                End If

                                                            End If

                                                            ' Without a codigoqtde, strQtdeCalc keeps what the
                                                            ' steps above set for this value, or 0.
                                                            If Len(Trim(strCodigosReceita)) > 0 Then strQtdeCalc = BuscaValorItem(strItensNF, strCodigosReceita)
                                                            ' Values below 1, such as 0 or 0.5, become 1, so the
                                                            ' calculated quantity field is never below 1.
                                                            If strQtdeCalc < 1 Then strQtdeCalc = 1
                                                            cdouQuantidade = strQtdeCalc

                                                            ' For tension group 05, or when dblICMSSN is
                                                            ' positive, the 0502020001 code is blanked. The code
                                                            ' field becomes ten spaces and the zero-value
                                                            ' exception below no longer applies. Later values of
                                                            ' the same code also skip the proration, because the
                                                            ' code stays blank until the next row.
                                                            If strCodigoReceituario = "0502020001" And (strGrpTensao = "05" Or dblICMSSN > 0) Then strCodigoReceituario = String.Empty

                                                            If strValor = String.Empty Then strValor = "0"

                                                            ' Lines are written only for non-zero values, with
                                                            ' 0502020001 as the one exception. A zero value for
                                                            ' any other code writes no line.
                                                            If Not strValor = 0 Or strCodigoReceituario = "0502020001" Then

                                                                ' lngQtdeRegistros counts records over the whole
                                                                ' file. lngSequencial restarts at each invoice and
                                                                ' fills the three-digit sequence field, so records
                                                                ' run 001, 002 and so on within an invoice.
                                                                lngQtdeRegistros = lngQtdeRegistros + 1
                                                                lngSequencial = lngSequencial + 1

                                                                ' With a positive rate, the base is the record
                                                                ' value, except for the ICMS record of a
                                                                ' complementary document. That record's base is the
                                                                ' invoice base less PIS, COFINS and dblValorAUX.
                                                                ' Example: 1000 - (10 + 40 + 50) = 900, and at 18
                                                                ' this gives 162.00.
                                                                If dblAliquotaICMS > 0 Then
                                                                    If blnDocumentoComplementar Then
                                                                        If strDescricaoItem = "ICMS" Then
                                                                            dblBaseICMSEntrada = dblBaseICMS - (dblPISVLR + dblCOFINSVLR + dblValorAUX)
                                                                            dblICMSVLR = Arredondar(dblBaseICMSEntrada * (dblAliquotaICMS / 100), 2)
                                                                        Else
                                                                            dblBaseICMSEntrada = strValor
                                                                            dblICMSVLR = Arredondar(strValor * (dblAliquotaICMS / 100), 2)
                                                                        End If
                                                                    Else
                                                                        dblBaseICMSEntrada = strValor - vlrOutros
                                                                        dblICMSVLR = Arredondar(dblBaseICMSEntrada * (dblAliquotaICMS / 100), 2)
                                                                    End If
                                                                Else
                                                                    dblICMSVLR = 0
                                                                    dblBaseICMSEntrada = 0
                                                                    ' The invoice rate is restored for each value, so
                                                                    ' zeroing it here, or in the juros branch below,
                                                                    ' affects only this line.
                                                                    dblAliquotaICMS = 0
                                                                End If

                                                                ' The non-ICMS base gets the value only when the
                                                                ' rate is zero and the code is not a 90 band, juros
                                                                ' or multa code.
                                                                dblJurosItem = 0
                                                                dblBaseDeCalculoFimp = 0
                                                                If dblAliquotaICMS = 0 And LeftA(strCodigoReceituario, 2) <> "90" And strCodigoReceituario <> "0302990041" And strCodigoReceituario <> "0301000003" Then
                                                                    dblBaseDeCalculoFimp = strValor
                                                                Else
                                                                    dblBaseDeCalculoFimp = 0
                                                                End If

                                                                ' Band 90 codes, juros and multa carry their value
                                                                ' in the juros field with no ICMS. 9070 codes are
                                                                ' negated in both the value and the juros field, so
                                                                ' 5.00 becomes -5.00.
                                                                If LeftA(strCodigoReceituario, 2) = "90" Or strCodigoReceituario = "0302990041" Or strCodigoReceituario = "0301000003" Then
                                                                    dblBaseICMSEntrada = 0
                                                                    dblICMSVLR = 0
                                                                    dblBaseDeCalculoFimp = 0
                                                                    If LeftA(strCodigoReceituario, 4) = "9070" Then
                                                                        dblJurosItem = strValor * (-1)
                                                                        strValor = dblJurosItem
                                                                    Else
                                                                        dblJurosItem = strValor
                                                                    End If
                                                                    dblAliquotaICMS = 0
                                                                End If


                                                                strUnidadeMedidaItem = String.Empty

                                                                ' CONSUMO with 030202 or 050202 gives 0601 in KWH.
                                                                ' DEMANDA with 030202 gives 0602 in KW. 9040 codes
                                                                ' give 0603 with no unit, and everything else gives
                                                                ' 0699.
                                                                If LeftA(strDescricaoItem, 7) = "CONSUMO" And (LeftA(strCodigoReceituario, 6) = "030202" Or LeftA(strCodigoReceituario, 6) = "050202") Then
                                                                    strCodSubItem = "0601"
                                                                    strUnidadeMedidaItem = "KWH"
                                                                ElseIf LeftA(strDescricaoItem, 7) = "DEMANDA" And LeftA(strCodigoReceituario, 6) = "030202" Then
                                                                    strCodSubItem = "0602"
                                                                    strUnidadeMedidaItem = "KW"
                                                                ElseIf LeftA(strCodigoReceituario, 4) = "9040" Then
                                                                    strCodSubItem = "0603"
                                                                Else
                                                                    strCodSubItem = "0699"
                                                                End If

                                                                ' The ICMS value items take whatever base and ICMS
                                                                ' remain after the invoice's earlier records. The
                                                                ' subtractions below then lower those balances by
                                                                ' what this record took.
                                                                If strCodigoReceituario = "0302030009" Or strCodigoReceituario = "0302030010" Then
                                                                    dblBaseICMSEntrada = dblBaseICMS
                                                                    dblICMSVLR = dblICMSTotal
                                                                End If

                                                                ' The juros record carries the remaining invoice
                                                                ' total as its value and the remaining dblTotalNFs
                                                                ' as its juros amount, both rounded to two places.
                                                                If strCodigoReceituario = "0302990041" Then
                                                                    strValor = Arredondar(dblValorTOT, 2)
                                                                    dblJurosItem = Arredondar(dblTotalNFs, 2)
                                                                End If

                                                                ' Running balances: each record takes its share from
                                                                ' the invoice totals, so the order of the code list
                                                                ' decides what the ICMS value and juros records
                                                                ' receive.
                                                                dblTotalNFs = dblTotalNFs - dblJurosItem
                                                                dblJurosAcessoriasMultas = Arredondar(dblJurosAcessoriasMultas - dblBaseDeCalculoFimp, 2)
                                                                dblValorTOT = Arredondar(dblValorTOT - (strValor - vlrOutros), 2)
                                                                dblBaseICMS = dblBaseICMS - dblBaseICMSEntrada
                                                                dblICMSTotal = dblICMSTotal - dblICMSVLR

                                                                ' Fixed-width record whose field order and widths
                                                                ' define the file layout; changing one width shifts
                                                                ' every field after it, including the part covered
                                                                ' by the hash.
                                                                linha = String.Empty
                                                                linha = linha & strCPF_CNPJ.ToString.PadLeft(14, "0")
                                                                linha = linha & strCodigoEstado.ToString.PadLeft(2, " ")
                                                                linha = linha & PegaCodClasse(strCodClassif).ToString.PadLeft(1, " ")
                                                                ' Phase M gives 1, B gives 2, and anything else
                                                                ' gives 3.
                                                                linha += IIf(strFase = "M", "1", IIf(strFase = "B", "2", "3").ToString.PadLeft(1, " "))
                                                                linha = linha & strGrpTensao.ToString.PadLeft(5, " ")
                                                                linha += Format(datDataEmissaoNF, "yyyyMMdd").ToString.PadLeft(8, " ")  ' Data de emissão
                                                                linha += "06" ' Fixo, inserido fora da rotina
                                                                linha += "UUU" ' FIXO UUU

                                                                ' Invoice number, left-padded with zeros to nine
                                                                ' characters.
                                                                linha = linha & CStr(dblNumNF).ToString.PadLeft(9, "0")

                                                                linha += strCFOP.ToString.PadLeft(4, " ")
                                                                linha = linha & CStr(lngSequencial).ToString.PadLeft(3, "0") ' Número sequencial
                                                                linha += strCodigoReceituario.ToString.PadLeft(10, " ") ' Código do item de documento
                                                                linha += strDescricaoItem.ToString.PadLeft(40, " ") ' Descrição do item de documento
                                                                linha = linha & strCodSubItem.ToString.PadLeft(4, " ") ' Código do sub item
                                                                linha += strUnidadeMedidaItem.ToString.PadLeft(6, " ") ' Unidade de medida do sub item
                                                                ' Quantities use three decimals, pass through
                                                                ' DesFormatar, and are left-padded with zeros to
                                                                ' eleven characters.
                                                                linha += DesFormatar(Format(CDec(strQtdeCalc), "#,##0.000")).ToString.PadLeft(11, "0") ' Quantidade do item
                                                                linha += DesFormatar(Format(CDec(cdouQuantidade), "#,##0.000")).ToString.PadLeft(11, "0") ' Quantidade Calculada
                                                                ' Money fields: the magnitude is formatted with two
                                                                ' decimals and dots removed, then sized by
                                                                ' PreparaCampo to 10 characters when negative and 11
                                                                ' otherwise. This leaves room for the leading minus,
                                                                ' and the result is padded to at least 11.
                                                                linha += (IIf(strValor < 0, "-", "") & PreparaCampo(Replace(Format(strValor * IIf(strValor < 0, -1, 1), "#,##0.00"), ".", ""), 0, IIf(strValor < 0, 10, 11), "0")).ToString.Trim.PadLeft(11, "0") 'valor total
                                                                linha += (IIf(vlrOutros < 0, "-", "") & PreparaCampo(Replace(Format(vlrOutros * IIf(vlrOutros < 0, -1, 1), "#,##0.00"), ".", ""), 0, IIf(vlrOutros < 0, 10, 11), "0")).ToString.Trim.PadLeft(11, "0")
                                                                linha += "0".ToString.PadLeft(11, "0")
                                                                linha += (IIf(dblBaseICMSEntrada < 0, "-", "") & PreparaCampo(Replace(Format(dblBaseICMSEntrada * IIf(dblBaseICMSEntrada < 0, -1, 1), "#,##0.00"), ".", ""), 0, IIf(dblBaseICMSEntrada < 0, 10, 11), "0")).ToString.Trim.PadLeft(11, "0") 'base de cálculo do ICMS
                                                                linha += (IIf(dblICMSVLR < 0, "-", "") & PreparaCampo(Replace(Format(dblICMSVLR * IIf(dblICMSVLR < 0, -1, 1), "#,##0.00"), ".", ""), 0, IIf(dblICMSVLR < 0, 10, 11), "0")).ToString.Trim.PadLeft(11, "0") 'valor do ICMS
                                                                linha += (IIf(dblBaseDeCalculoFimp < 0, "-", "") & PreparaCampo(Replace(Format(dblBaseDeCalculoFimp * IIf(dblBaseDeCalculoFimp < 0, -1, 1), "#,##0.00"), ".", ""), 0, IIf(dblBaseDeCalculoFimp < 0, 10, 11), "0")).ToString.Trim.PadLeft(11, "0")
                                                                linha += (IIf(dblJurosItem < 0, "-", "") & PreparaCampo(Replace(Format(dblJurosItem * IIf(dblJurosItem < 0, -1, 1), "#,##0.00"), ".", ""), 0, IIf(dblJurosItem < 0, 10, 11), "0")).ToString.Trim.PadLeft(11, "0") 'juros, multas e acessórias
                                                                ' Rate in four characters, without the dot of its
                                                                ' two-decimal form.
                                                                linha = linha & PreparaCampo(Replace(Format(dblAliquotaICMS, "#,##0.00"), ".", ""), 0, 4, "0").ToString.Trim.PadLeft(4, "0")
                                                                linha += strFlgST.ToString.PadLeft(1, " ")
                                                                ' Period as yyMM: 03/2024 gives 2403.
                                                                linha += (Strings.Right(strMesAnoNota, 2) & LeftA(strMesAnoNota, 2)).ToString.PadLeft(4, " ")
                                                                ' Conta is left-aligned in fifteen characters; its
                                                                ' earlier zero padding is kept and spaces follow.
                                                                linha += strConta.ToString.PadRight(15, " ")
                                                                linha += DesFormatar(Format(CDec(strValor), "#,##0.000")).ToString.PadLeft(12, "0")
                                                                linha += DesFormatar(Format(CDec(dblTarifaERMedia), "#,##0.000000")).ToString.PadLeft(11, "0")
                                                                linha += DesFormatar(Format(CDec(dblPISTarifa), "#,##0.0000")).ToString.PadLeft(6, "0")
                                                                linha += DesFormatar(Format(CDec(dblPISVLR), "#,##0.00")).ToString.PadLeft(11, "0")
                                                                linha += DesFormatar(Format(CDec(dblCOFINSTarifa), "#,##0.0000")).ToString.PadLeft(6, "0")
                                                                linha += DesFormatar(Format(CDec(dblCOFINSVLR), "#,##0.00")).ToString.PadLeft(11, "0")
                                                                linha += "N" ' documento complementar
                                                                linha += "00" ' FIXO 00
                                                                linha += "     "


                                                                ' Pegar a Hash do documento
                                                                script = "SELECT CONVERT(md5('" & linha.Replace("\", "\\").Replace("'", "''") & "') USING latin1) hash;"

                                                                ' A failed hash query stops the whole run with 0 and
                                                                ' deletes the file.
                                                                If classMySQL.Consultar(script, rstHash, True, True) Then
                                                                    With rstHash
                                                                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                                                            If .RecordCount > 0 Then
                                                                                strHash = IIf(IsDBNull(.Fields("hash").Value), "", .Fields("hash").Value)
                                                                            Else
                                                                                strHash = ""
                                                                            End If
                                                                            .Close()
                                                                        End If
                                                                    End With

                                                                    ' The hash goes last, and then the line is written
                                                                    ' to file number 1.
                                                                    linha += PreparaCampoGrafica(strHash, 1, 32, " ")

                                                                    ' GRAVAÇÃO DOS DADOS NO ARQUIVO
                                                                    PrintLine(1, TAB(0), linha)

                                                                    intMSGEnviada = 1

                                                                Else
                                                                    intMSGEnviada = 0
                                                                    GoTo FIM
                                                                End If
                                                            End If
                                                        Next
                                                    Else
                                                        intMSGEnviada = 0
                                                        GoTo FIM
                                                    End If

                                                    ' Next code in the list; the same list is applied to
                                                    ' the current invoice's item string.
                                                    .MoveNext()
                                                    intMSGEnviada = 1
                                                End While

                                            Else
                                                intMSGEnviada = 0
                                                GoTo FIM
                                            End If

                                            .Close()
                                        Else
                                            intMSGEnviada = 0
                                            GoTo FIM
                                        End If
                                        intMSGEnviada = 1
                                    End With
                                Else
                                    intMSGEnviada = 0
                                    GoTo FIM
                                End If


                                ' Next invoice; the values listed in the existing comment above
                                ' carry over into it.
                                .MoveNext()
                                intMSGEnviada = 1
                            Loop

                        Else
                            ' No invoices for the period: the jump to FIM deletes the empty file
                            ' and shows the error.
                            intMSGEnviada = 0
                            GoTo FIM
                        End If
                    Else
                        intMSGEnviada = 0
                        GoTo FIM
                    End If
                End With
                intMSGEnviada = 1
            Else
                intMSGEnviada = 0
                GoTo FIM
            End If

            ' Only a complete run reaches this point. The file is closed and copied to Backup
            ' under the .bak name, and every jump to FIM skips the copy.
            FileClose(1)
            FileCopy(DiretorioIcms115 & "\" & NomeArquivo, DiretorioIcms115 & "\Backup\" & NomeArquivoBackup)

FIM:

            ' Shared exit path: file number 1 and the three recordsets are closed, each in its own
            ' Try, so one that is already closed does not stop the others.
            Try
                FileClose(1)
            Catch ex As Exception
            End Try

            Try
                If Not rst Is Nothing Then rst.Close()
            Catch ex As Exception
            End Try

            Try
                If Not rstHash Is Nothing Then rstHash.Close()
            Catch ex As Exception
            End Try

            Try
                If Not rstAUX Is Nothing Then rstAUX.Close()
            Catch ex As Exception
            End Try

            Cursor = Cursors.Default

            ' A value of 1 keeps the file; a value of 0 shows the error and deletes the file
            ' through ExcluirArquivoICMS115.
            If intMSGEnviada = 1 Then
                MsgBox("Arquivo(s) gerado(s) no diretório 'C:\ICMS115'.", MsgBoxStyle.Information, "Ok")
                Cursor = Cursors.Default
            Else
                MsgBox("Informações do(s) item(s) de documento fiscal não localizado(s), não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                ExcluirArquivoICMS115(NomeArquivo)
                Cursor = Cursors.Default
            End If

        Catch ex As Exception
            ' On any exception, the file is closed and deleted, any recordset still open is
            ' closed, and the exception text is shown.
            Try
                FileClose(1)
            Catch exArquivo As Exception
            End Try
            If rst.State = ADODB.ObjectStateEnum.adStateOpen Then rst.Close()
            If rstHash.State = ADODB.ObjectStateEnum.adStateOpen Then rstHash.Close()
            If rstAUX.State = ADODB.ObjectStateEnum.adStateOpen Then rstAUX.Close()
            ExcluirArquivoICMS115(NomeArquivo)
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
