Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO
Imports ADODB
Imports System.Math
Imports System.Drawing.Printing

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' vTipoDeEvento selects the TX2 block: 1 writes an INCLUIR block, 2 an ALTERAR block and 3 an
    ''' EXCLUIR block; any other value leaves the file empty. vIdGeracao is the entidade_ligada id
    ''' and vPkey the eventos_reinf pkey to link. The function returns True only after the commit
    ''' and a status of "1"; every failure path shows a message and returns False.
    ''' </summary>
    Public Function GerarR1050(vTipoDeEvento As Integer, vIdGeracao As String, Optional vPkey As String = "", Optional vRecibo As String = "") As Boolean
        Try
            ' The base name is "R1050_" followed by the year, two-digit month, two-digit day and
            ' two-digit hour, minute and second, so month 3 becomes "03" and 9:05:03 becomes
            ' "090503".
            NomeArquivo = "R1050_" & Today.Year.ToString() & Today.Month.ToString().PadLeft(2, "0"c) & Today.Day.ToString().PadLeft(2, "0"c)
            NomeArquivo = NomeArquivo & TimeOfDay.Hour.ToString().PadLeft(2, "0"c) & TimeOfDay.Minute.ToString().PadLeft(2, "0"c) & TimeOfDay.Second.ToString().PadLeft(2, "0"c)
            ' The return-file name is taken from the base name before ".TX2" is appended, so it
            ' ends in "_retorno.xml" and not ".TX2_retorno.xml".
            NomeArquivoRetorno = NomeArquivo & "_retorno.xml"
            NomeArquivo = NomeArquivo & ".TX2"
            Dim rst As Recordset = New Recordset
            Dim vTxt As String = String.Empty
            Dim var_status As String = String.Empty
            Dim var_descricao As String = String.Empty
            Dim var_retorno As String = String.Empty
            Dim var_recibo As String = String.Empty
            Dim var_id_lote As String = String.Empty
            Dim vIdEvento As String = String.Empty
            Dim vIdentificacaoArquivoGerado As String = String.Empty
            Dim vCaminhoXmlAssinado As String = String.Empty
            Dim vId_evento_reinf_registro As String = String.Empty
            Dim vIndicadorDeRetificacao As String = "1" 'Arquivo Original
            Dim vCNPJCompleto As String = String.Empty
            Dim vIdEntidadeLigada As String = String.Empty
            Dim vNaturezajuridica As String = String.Empty
            Dim vClassTributaria As String = String.Empty
            Dim vCNPJ As String = String.Empty
            Dim vCNPJFormatado As String = String.Empty
            Dim vDadosEmpresaID As String = String.Empty
            Dim vTipoDeEntidadeLigada As String = String.Empty
            Dim vCNPJEntidadeLigada As String = String.Empty
            Dim vDataFimValidade As String = String.Empty
            Dim vDataInicio As String = String.Empty
            Dim vDataAtual As DateTime

            'Conferindo Recibo
            If vTipoDeEvento = "2" Or vTipoDeEvento = "3" Then
                If vRecibo = String.Empty Then
                    MsgBox("Recibo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Return False
                End If
            End If
            Cursor = System.Windows.Forms.Cursors.WaitCursor

            'Dados da Empresa
            sql = "Select * From " & classPrincipal.mySqlDataBase & ".`Empresa`"
            ' Only the first Empresa row is read. If the query fails or returns no rows, every
            ' company variable stays empty, and the natureza jurídica check below is the first to
            ' stop the run.
            If classMySQL.Consultar(sql, rst, True, True) = True Then
                If rst.EOF = False Then
                    vNaturezajuridica = IIf(IsDBNull(rst.Fields("natureza_juridica").Value), "", rst.Fields("natureza_juridica").Value)
                    ' vCNPJ keeps only the first eight characters of the trimmed CNPJ. It is used
                    ' as nrInsc in the TX2 file and inside the event id.
                    vCNPJ = Mid(rst.Fields("cnpj").Value.ToString().Trim, 1, 8)
                    vCNPJCompleto = rst.Fields("cnpj").Value.ToString().Trim
                    vClassTributaria = IIf(IsDBNull(rst.Fields("class_tributaria").Value), "", rst.Fields("class_tributaria").Value)
                    vCNPJFormatado = rst.Fields("cnpj_formatado").Value.ToString().Trim
                    vDadosEmpresaID = rst.Fields("id").Value.ToString().Trim
                End If
            End If
            ' The same Recordset object is reused for every query in this method, so it is closed
            ' after each read before the next Consultar call.
            If rst IsNot Nothing Then rst.Close()
            If vNaturezajuridica = String.Empty Then
                MsgBox("Natureza jurídica não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = System.Windows.Forms.Cursors.Default
                Return False
            End If
            If vCNPJ = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = System.Windows.Forms.Cursors.Default
                Return False
            End If
            If vCNPJCompleto = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = System.Windows.Forms.Cursors.Default
                Return False
            End If

            'Dados Entidades Ligadas
            sql = "Select "
            sql += "id, "
            sql += "tipo As tpEntLig, "
            sql += "cnpj As cnpjLig, "
            sql += "inicio_validade As iniValid, "
            sql += "fim_validade As fimValid "
            sql += "From " & classPrincipal.mySqlDataBase & ".`entidade_ligada` "
            ' Backslashes are doubled and single quotes are doubled so the value stays inside the
            ' MySQL string literal. The same escaping is repeated for every quoted value in this
            ' method.
            sql += "Where id = '" & Replace(Replace(vIdGeracao, "\", "\\"), "'", "''") & "' "
            If classMySQL.Consultar(sql, rst, True, True) = True Then
                If rst.EOF = False Then
                    ' A null id falls back to "0", which is later stored as id_entidade_ligada.
                    vIdEntidadeLigada = IIf(IsDBNull(rst.Fields("id").Value) = True, "0", rst.Fields("id").Value)
                    vTipoDeEntidadeLigada = IIf(IsDBNull(rst.Fields("tpEntLig").Value) = True, "", rst.Fields("tpEntLig").Value)
                    vCNPJEntidadeLigada = IIf(IsDBNull(rst.Fields("cnpjLig").Value) = True, "", rst.Fields("cnpjLig").Value)
                    vDataInicio = IIf(IsDBNull(rst.Fields("iniValid").Value) = True, "", rst.Fields("iniValid").Value)
                    ' The end of validity may be empty here. Only the ALTERAR branch requires it,
                    ' while INCLUIR and EXCLUIR write an empty fimValid value.
                    vDataFimValidade = IIf(IsDBNull(rst.Fields("fimValid").Value) = True, "", rst.Fields("fimValid").Value)
                    If vTipoDeEntidadeLigada = String.Empty Then
                        MsgBox("Classificação da entidade ligada não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                    If vCNPJEntidadeLigada = String.Empty Then
                        MsgBox("CNPJ da entidade ligada não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                    If vDataInicio = String.Empty Then
                        MsgBox("Data de início de validade não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = System.Windows.Forms.Cursors.Default
                        Return False
                    End If
                Else
                    ' A missing row and a failed query give the same message, so the user cannot
                    ' tell them apart from the message alone.
                    MsgBox("Registro não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Cursor = System.Windows.Forms.Cursors.Default
                    Return False
                End If
            Else
                MsgBox("Registro não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = System.Windows.Forms.Cursors.Default
                Return False
            End If
            If rst IsNot Nothing Then rst.Close()

            'Obter ID do arquivo
            vIdArquivo = VerificarUltimoArquivoEnviado(1050)
            If vIdArquivo = 0 Then
                MsgBox("ID tabela Reinf não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = System.Windows.Forms.Cursors.Default
                Return False
            End If

            'Gerar ID do evento -----------------------------------------------------------------
            vIdEvento = "ID1"
            ' When the CNPJ root has exactly eight characters, it is padded with six zeros. The id
            ' is then "ID1" + 8 digits + "000000" + yyyyMMdd + HHmmss + "00000", which is 36
            ' characters in all.
            If Len(vCNPJ) = 8 Then
                zero = New String("0"c, 6)
                vIdEvento = vIdEvento & vCNPJ & zero
            Else
                vIdEvento = vIdEvento & vCNPJ
            End If
            ' The clock is read again here, separately from NomeArquivo, so the timestamps in the
            ' event id and the file name can differ if a second passes between the two reads.
            vIdEvento = vIdEvento & Today.Year.ToString() & Today.Month.ToString().PadLeft(2, "0"c) & Today.Day.ToString().PadLeft(2, "0"c)
            vIdEvento = vIdEvento & TimeOfDay.Hour.ToString().PadLeft(2, "0"c) & TimeOfDay.Minute.ToString().PadLeft(2, "0"c) & TimeOfDay.Second.ToString().PadLeft(2, "0"c)
            zero = New String("0"c, 5)
            vIdEvento = vIdEvento & zero
            'Fim gerar ID do evento ------------------------------------------------------------

            'preparar diretório
            vDataAtual = System.DateTime.Now
            If System.IO.Directory.Exists(Diretorio & "\R1050\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\") = False Then
                System.IO.Directory.CreateDirectory(Diretorio & "\R1050\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\")
            End If
            ' Any earlier file with the same second-resolution name is removed before it is
            ' rewritten.
            If File.Exists(Diretorio & "\R1050\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                File.Delete(Diretorio & "\R1050\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo)
            End If

            'Configurações do Reinf
            sql = "Select * From configuracoes_reinf "
            If classMySQL.Consultar(sql, rst, True, True) = True Then
                If rst.EOF = False Then
                    ' Only the first two characters of ambiente are kept. They are later converted
                    ' with CInt for tpAmb, so a value that does not start with digits throws and
                    ' ends in the outer Catch.
                    vAmbiente = Strings.Left(rst.Fields("ambiente").Value.ToString().Trim, 2)
                    ideEventoverProc = IIf(IsDBNull(rst.Fields("prefixo").Value) = True, "", rst.Fields("prefixo").Value)
                Else
                    MsgBox("Ambiente não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Cursor = System.Windows.Forms.Cursors.Default
                    Return False
                End If
            End If
            If rst IsNot Nothing Then rst.Close()

            ' A non-empty prefixo goes through CInt, so "007" is written as 7; a non-numeric
            ' prefixo throws into the outer Catch. An empty prefixo falls back to "1".
            If ideEventoverProc <> String.Empty Then
                ideEventoverProc = CInt(ideEventoverProc)
            Else
                ideEventoverProc = "1"
            End If
            'fechar o arquivo
            Try : FileClose(1) : Catch ex As Exception : End Try
            'monta arquivo
            FileOpen(1, Diretorio & "\R1050\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo, OpenMode.Output)
            ' Each block starts with a command line, continues with key=value lines and ends with
            ' SALVARR1050. The numeric suffix on each key differs between the three blocks, so
            ' keys cannot be copied from one block to another.
            If vTipoDeEvento = 1 Then ' INCLUIR
                'Linha 3
                vTxt = "INCLUIRR1050"
                PrintLine(1, TAB(0), vTxt)

                'Linha 4
                vTxt = "tpAmb_5=" & CInt(vAmbiente)
                ' CInt removes a leading zero, so an ambiente that starts with "02" is written as
                ' tpAmb_5=2.
                PrintLine(1, TAB(0), vTxt)

                'Linha 5
                vTxt = "procEmi_6=" & vIndicadorDeRetificacao
                ' procEmi is always "1", the value set in vIndicadorDeRetificacao above.
                PrintLine(1, TAB(0), vTxt)

                'Linha 6
                vTxt = "verProc_7=" & ideEventoverProc
                PrintLine(1, TAB(0), vTxt)

                'Linha 8
                vTxt = "tpInsc_9=" & ideEmpregadortpInsc
                PrintLine(1, TAB(0), vTxt)

                'Linha 9
                vTxt = "nrInsc_10=" & vCNPJ
                PrintLine(1, TAB(0), vTxt)

                'Linha 10
                vTxt = "tpEntLig_14=" & vTipoDeEntidadeLigada
                PrintLine(1, TAB(0), vTxt)

                'Linha 11
                vTxt = "cnpjLig_15=" & vCNPJEntidadeLigada
                PrintLine(1, TAB(0), vTxt)

                'Linha 12
                vTxt = "iniValid_16=" & Strings.Right(vDataInicio, 4) & "-" & Mid(vDataInicio, 4, 2)
                ' This expects day, month and year in the dd/MM/yyyy layout: the last four
                ' characters give the year and characters 4-5 give the month, so "dd/MM/yyyy"
                ' becomes "yyyy-MM".
                PrintLine(1, TAB(0), vTxt)

                'Linha 13
                If vDataFimValidade <> String.Empty Then
                    vTxt = "fimValid_17=" & Strings.Right(vDataFimValidade, 4) & "-" & Mid(vDataFimValidade, 4, 2)
                Else
                    vTxt = "fimValid_17="
                End If
                PrintLine(1, TAB(0), vTxt)

                'Linha 14
                vTxt = "SALVARR1050"
                PrintLine(1, TAB(0), vTxt)
            End If
            If vTipoDeEvento = 2 Then 'ALTERAR
                ' This check runs after FileOpen, so returning here leaves an empty TX2 file on
                ' disk and file number 1 open until the next close.
                If vDataFimValidade = String.Empty Then
                    MsgBox("Data fim de validade não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Cursor = System.Windows.Forms.Cursors.Default
                    Return False
                End If
                'Linha 3
                vTxt = "ALTERARR1050"
                PrintLine(1, TAB(0), vTxt)

                'Linha 4
                vTxt = "tpAmb_5=" & CInt(vAmbiente)
                PrintLine(1, TAB(0), vTxt)

                'Linha 5
                vTxt = "procEmi_6=" & vIndicadorDeRetificacao
                PrintLine(1, TAB(0), vTxt)

                'Linha 6
                vTxt = "verProc_7=" & ideEventoverProc
                PrintLine(1, TAB(0), vTxt)

                'Linha 8
                vTxt = "tpInsc_9=" & ideEmpregadortpInsc
                PrintLine(1, TAB(0), vTxt)

                'Linha 9
                vTxt = "nrInsc_10=" & vCNPJ
                PrintLine(1, TAB(0), vTxt)


                'Linha 16
                vTxt = "tpEntLig_20=" & vTipoDeEntidadeLigada
                PrintLine(1, TAB(0), vTxt)

                'Linha 17
                vTxt = "cnpjLig_21=" & vCNPJEntidadeLigada
                PrintLine(1, TAB(0), vTxt)

                'Linha 18
                vTxt = "iniValid_22=" & Strings.Right(vDataInicio, 4) & "-" & Mid(vDataInicio, 4, 2)
                PrintLine(1, TAB(0), vTxt)

                'Linha 19
                vTxt = "fimValid_23=" & Strings.Right(vDataFimValidade, 4) & "-" & Mid(vDataFimValidade, 4, 2)
                PrintLine(1, TAB(0), vTxt)

                'Linha 20
                vTxt = "SALVARR1050"
                PrintLine(1, TAB(0), vTxt)
            End If
            ' The EXCLUIR block has no tpEntLig line. It identifies the entity only by its CNPJ
            ' and validity period, using the _29 to _31 keys.
            If vTipoDeEvento = 3 Then ' EXCLUIR
                'Linha 3
                vTxt = "EXCLUIRR1050"
                PrintLine(1, TAB(0), vTxt)

                'Linha 4
                vTxt = "tpAmb_5=" & CInt(vAmbiente)
                PrintLine(1, TAB(0), vTxt)

                'Linha 5
                vTxt = "procEmi_6=" & vIndicadorDeRetificacao
                PrintLine(1, TAB(0), vTxt)

                'Linha 6
                vTxt = "verProc_7=" & ideEventoverProc
                PrintLine(1, TAB(0), vTxt)

                'Linha 8
                vTxt = "tpInsc_9=" & ideEmpregadortpInsc
                PrintLine(1, TAB(0), vTxt)

                'Linha 9
                vTxt = "nrInsc_10=" & vCNPJ
                PrintLine(1, TAB(0), vTxt)

                'Linha 10
                vTxt = "cnpjLig_29=" & vCNPJEntidadeLigada
                PrintLine(1, TAB(0), vTxt)

                'Linha 16
                vTxt = "iniValid_30=" & Strings.Right(vDataInicio, 4) & "-" & Mid(vDataInicio, 4, 2)
                PrintLine(1, TAB(0), vTxt)

                'Linha 17
                If vDataFimValidade <> String.Empty Then
                    vTxt = "fimValid_31=" & Strings.Right(vDataFimValidade, 4) & "-" & Mid(vDataFimValidade, 4, 2)
                Else
                    vTxt = "fimValid_31="
                End If
                PrintLine(1, TAB(0), vTxt)

                'Linha 20
                vTxt = "SALVARR1050"
                PrintLine(1, TAB(0), vTxt)
            End If
            'fechar o arquivo
            Try : FileClose(1) : Catch ex As Exception : End Try
            ' The component configuration is checked only after the TX2 file is written, so a
            ' failure here leaves the TX2 file in the Envio folder.
            If Not tecnospeed_configuracao_componente_reinf() Then
                MsgBox("Componente não está configurado corretamente. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = System.Windows.Forms.Cursors.Default
                Return False
            End If

            'fechar o arquivo
            Try : FileClose(1) : Catch ex As Exception : End Try
            'Gerar arquivo XML
            If Not tecnospeed_gerar_xml_por_tx2_reinf(Diretorio & "\R1050\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                MsgBox("Erro na conversão do arquivo TXT em XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = System.Windows.Forms.Cursors.Default
                Return False
            End If
            'fechar o arquivo
            Try : FileClose(1) : Catch ex As Exception : End Try
            'Assinar arquivo XML
            If Not tecnospeed_assinar_evento_reinf(Diretorio & "\R1050\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", ".XML")) Then
                MsgBox("Erro na assinatura do arquivo XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' These defaults are always overwritten by the Try below: the status becomes "201"
            ' after a response is parsed or "500" otherwise.
            var_status = "1"
            var_descricao = "ARQUIVO GERADO"
            Try
                var_retorno = tecnospeed_enviar_lote_eventos_reinf(Diretorio & "\R1050\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML"))
                ' A result of "500" means the service could not be reached. Any other result is
                ' split at its first "|": the text before it is the batch id and the text after it
                ' is the description. For example, "123|recebido" gives var_id_lote = "123" and
                ' var_descricao = "recebido".
                If var_retorno = "500" Then
                    MsgBox("Erro de comunicação ao web services. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    var_status = "500"
                    var_descricao = "Erro no serviço"
                    var_recibo = ""
                    var_id_lote = ""
                Else
                    var_status = "201"
                    var_descricao = Trim(Mid(var_retorno, InStr(var_retorno, "|") + 1, Len(var_retorno)))
                    var_recibo = ""
                    ' If the response has no "|", InStr returns 0 and Mid gets a length of -1 and
                    ' throws. The Catch below then records "500" in place of the partly parsed
                    ' values.
                    var_id_lote = Trim(Mid(var_retorno, 1, InStr(var_retorno, "|") - 1))
                End If
            Catch e As Exception
                ' Any exception from sending or parsing is recorded as a service error and does
                ' not abort the method, so the record is still saved below.
                var_status = "500"
                var_descricao = "Erro no serviço"
                var_recibo = ""
                var_id_lote = ""
            End Try


            'Se conseguir enviar será gerado um número do recibo que consultaremos agora
            If var_id_lote <> String.Empty Then
                var_retorno = tecnospeed_consultar_lote_eventos_reinf(var_id_lote, "1050", 0, False)
            End If

            'Obtendo a descrição do retorno do arquivo enviado ----------------------------------
            vCaminhoXmlAssinado = Diretorio & "\R1050\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML")
            Dim vErroLeitura As Integer = 0

            ' The event identification is read from the signed XML. When the first reader returns
            ' "ERRO", the Reinf-specific reader is tried on the same file, and only its "ERRO"
            ' stops the run, still before any database change.
            vIdentificacaoArquivoGerado = ObterIdentificacaoEvento(vCaminhoXmlAssinado)
            If vIdentificacaoArquivoGerado = "ERRO" Then
                vErroLeitura = 1
            End If
            If vErroLeitura = 1 Then
                vIdentificacaoArquivoGerado = ObterIdentificacaoEventoReinf(vCaminhoXmlAssinado)
                If vIdentificacaoArquivoGerado = "ERRO" Then
                    MsgBox("Erro na obtenção da identificação do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Cursor = System.Windows.Forms.Cursors.Default
                    Return False
                End If
            End If

            'Iniciar transação
            classMySQL.Executar("START TRANSACTION;", True, True, 0)

            'Cria Evento no Reinf
            sql = "Insert Into " & classPrincipal.mySqlDataBase & ".arquivo_reinf_r_1050 ("
            sql += "tipo_inscricao, "
            sql += "inscricao, "
            sql += "class_tributaria, "
            sql += "id_entidade_ligada, "
            sql += "usuario, "
            sql += "data_geracao, "
            sql += "codigo_geracao, "
            sql += "descricao_geracao, "
            sql += "diretorio_geracao, "
            sql += "nome_arquivo, "
            sql += "texto_xml, "
            sql += "id_lote, "
            sql += "identificacao_evento "
            sql += ") Values ( "
            sql += "'" & Replace(Replace(ideEmpregadortpInsc, "\", "\\"), "'", "''") & "', "
            ' The formatted CNPJ is preferred for inscricao. The 8-character root is used only
            ' when the formatted value is empty.
            If vCNPJFormatado <> String.Empty Then
                sql += "'" & Replace(Replace(vCNPJFormatado, "\", "\\"), "'", "''") & "', "
            Else
                sql += "'" & Replace(Replace(vCNPJ, "\", "\\"), "'", "''") & "', "
            End If
            sql += "'" & Replace(Replace(vClassTributaria, "\", "\\"), "'", "''") & "', "
            sql += "'" & Replace(Replace(vIdEntidadeLigada, "\", "\\"), "'", "''") & "', "
            sql += "'" & Replace(Replace(classPrincipal.usuario.login, "\", "\\"), "'", "''") & "', "
            ' The generation time is read again from the clock, so it can differ slightly from the
            ' folder date and the file name.
            sql += "'" & Format(System.DateTime.Now, "yyyy-MM-dd HH:mm:ss") & "', "
            sql += "'" & Replace(Replace(var_status, "\", "\\"), "'", "''") & "', "
            sql += "'" & Replace(Replace(var_descricao, "\", "\\"), "'", "''") & "', "
            sql += "'" & Replace(Replace(vCaminhoXmlAssinado, "\", "\\"), "'", "''") & "', "
            sql += "'" & Replace(Replace(Replace(NomeArquivo, ".TX2", "_as.XML"), "\", "\\"), "'", "''") & "', "
            ' texto_xml takes the form-level arquivo_xml_gerado as it stands after the conversion
            ' and signing calls.
            sql += "'" & Replace(Replace(arquivo_xml_gerado, "\", "\\"), "'", "''") & "', "
            sql += "'" & Replace(Replace(var_id_lote, "\", "\\"), "'", "''") & "', "
            sql += "'" & Replace(Replace(vIdentificacaoArquivoGerado, "\", "\\"), "'", "''") & "' "
            sql += ") "
            If classMySQL.Executar(sql, True, True, 0) = False Then
                'Cancela Transação
                MsgBox("Erro ao salvar registro na tabela do EFD-Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Cursor = System.Windows.Forms.Cursors.Default
                Return False
            End If

            'Obtem o ID do evento criado
            sql = "Select LAST_INSERT_ID() As id "
            If classMySQL.Consultar(sql, rst, True, True) = True Then
                If rst.EOF = False Then
                    ' A null id becomes 0, which the check below treats as a failure and rolls
                    ' back.
                    vId_evento_reinf_registro = IIf(IsDBNull(rst.Fields("id").Value) = True, 0, rst.Fields("id").Value)
                Else
                    MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Cursor = System.Windows.Forms.Cursors.Default
                    Return False
                End If
            End If
            If rst IsNot Nothing Then rst.Close()

            ' The new row is linked back to the source event by writing its id and the event code
            ' '1050' into the eventos_reinf row whose pkey is vPkey.
            If vId_evento_reinf_registro > 0 Then
                'Atualizando o evento gerado na tabela de origem (eventos_reinf)
                sql = "Update " & classPrincipal.mySqlDataBase & ".eventos_reinf "
                sql += "SET id_evento_reinf = '" & vId_evento_reinf_registro & "', evento_arquivo_reinf = '1050' "
                sql += "WHERE pkey = '" & Replace(Replace(vPkey, "\", "\\"), "'", "''") & "' "
                If classMySQL.Executar(sql, True, True, 0) = False Then
                    'Cancela Transação
                    MsgBox("Erro ao atualizar registro na tabela do Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Cursor = System.Windows.Forms.Cursors.Default
                    Return False
                End If
                'Comita o registro
                classMySQL.Executar("COMMIT;", True, True, 0)
                ' A batch that was not sent (500) keeps its code, so the check below fails and the
                ' event stays pending.
                If var_status <> "500" Then var_status = 1
            Else
                MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Cursor = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' A status of "500" reaches this message after the commit, so the record stays saved
            ' while the method still returns False.
            If var_status <> "1" Then
                MsgBox("Erro na geração do arquivo. " & NomeArquivo.Trim & ".", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = System.Windows.Forms.Cursors.Default
                Return False
            Else
                MsgBox("Arquivo " & NomeArquivo.Trim & " gerado com sucesso !", MsgBoxStyle.Information, "Fiscal.Net")
            End If

            Cursor = System.Windows.Forms.Cursors.Default

            'Atualizar o Grid
            vTipoEventoIdentificacao = VerTipoConsultaEventosIdentificacao()
            If vTipoEventoIdentificacao = 1 Then
                CarregarEventosIdentificacao("", txtMesAno.Text.Trim, vEventoIdentificacao)
            ElseIf vTipoEventoIdentificacao = 2 Then
                CarregarEventosIdentificacao("", "", vEventoIdentificacao)
            ElseIf vTipoEventoIdentificacao = 3 Then
                CarregarEventosIdentificacao("", txtMesAno.Text.Trim, "")
            Else
                CarregarEventosIdentificacao("", "", "")
            End If

            Return True

        Catch ex As Exception
            ' Any unexpected exception, such as a failed CInt conversion or a file error, issues
            ' ROLLBACK even if no transaction was started yet. It then shows the exception text
            ' and restores the cursor.
            classMySQL.Executar("ROLLBACK;", True, True, 0)
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Cursor = System.Windows.Forms.Cursors.Default
            Return False
        End Try
    End Function

End Class
