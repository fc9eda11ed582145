' Builds, sends and records an R-2060 event for the period typed in txtMesAno. Company data and
' the CPRB values are read from MySQL and written as a key=value TX2 file in a dated folder. The
' component routines then configure themselves, convert that file to XML, sign it, send it and
' query the batch by protocol. Finally one transaction stores the generated file in
' arquivo_reinf_r_2060 and its event in eventos_reinf, and the form's event list is reloaded. The
' function relies on form-level state such as sql, NomeArquivo, vIdArquivo, vAmbiente,
' ideEventoverProc, file number 1 and Cursor.
Imports Modulos

Partial Public Class FrmGeracaoArquivoEFDReinf
    ''' <summary>
    ''' vTipoDeEvento 2 writes a rectification carrying vRecibo, and any other value writes an
    ''' original event. Returns True only after both inserts commit and codigoGeracao ends as "1".
    ''' </summary>
    Function GerarR2060(Optional vTipoDeEvento As Integer = 1, Optional vRecibo As String = "") As Boolean
        Try
            ' The stem is "R2060_" followed by the year, then month, day, hour, minute and second,
            ' each padded to two digits, so month 3 becomes "03" and the stem always has 14 digits
            ' after the prefix.
            NomeArquivo = "R2060_" & Today.Year & Today.Month.ToString.PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            NomeArquivo = NomeArquivo & TimeOfDay.Hour.ToString.PadLeft(2, "0") & TimeOfDay.Minute.ToString.PadLeft(2, "0") & TimeOfDay.Second.ToString.PadLeft(2, "0")
            ' The return name takes the stem before ".TX2" is appended, so it reads
            ' "..._retorno.xml" and not "....TX2_retorno.xml".
            NomeArquivoRetorno = NomeArquivo & "_retorno.xml"
            NomeArquivo = NomeArquivo & ".TX2"

            Dim mRegistro2060 As New ADODB.Recordset

            Dim vEvento As String = ""
            Dim codigoGeracao As String = ""
            Dim descricaoGeracao As String = ""
            Dim retornoEnvio As String = ""
            Dim arquivo As String = ""
            Dim Identificacao As String = ""
            Dim protocolo As String = ""
            Dim s As String = ""
            Dim log As String = ""
            Dim vId1 As String = ""
            Dim vidEvento As String = ""
            Dim id As String = ""
            ' The period of the screen (MMyyyy) as 01/MM/yyyy, the form perApur_6 is cut from.
            Dim vPerApuracao As String = "01/" & Strings.Left(txtMesAno.Text, 2) & "/" & Strings.Right(txtMesAno.Text, 4)
            Dim vTipoEventoEmissaoString As String = "1"
            Dim vCnpjEmpregador As String = ""
            Dim vNumeroInscricaoEstabelecimento As String = ""
            Dim vnatureza_juridica As String = ""
            Dim vCnpjFormatado As String = ""
            Dim vClassificacaoTributaria As String = ""
            Dim vId_Empresa As String = ""
            Dim vid As String = ""
            Dim vvlrRecBrutaTotal As String = ""
            Dim vvlrCPApurTotal As String = ""
            Dim vvlrCPRBSuspTotal As String = ""
            Dim vcodAtivEcon As String = ""
            Dim vvlrRecBrutaAtiv As String = ""
            Dim vvlrExcRecBruta As String = ""
            Dim vvlrAdicRecBruta As String = ""
            Dim vvlrBcCPRB As String = ""

            ' A rectification must cite the receipt of the event it replaces. This check runs
            ' before the cursor changes, so it needs no cursor reset.
            If vTipoDeEvento = "2" Then
                If vRecibo = String.Empty Then
                    MsgBox("Recibo não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    Return False
                End If
            End If

            ' Every later early return sets Cursor back to Default. Any new exit path has to do
            ' the same.
            Cursor = Cursors.WaitCursor

            ' Only the first row of Empresa is read.
            sql = "Select * From " & classPrincipal.mySqlDataBase & ".`Empresa`"
            If classMySQL.Consultar(sql, mRegistro2060) Then
                If mRegistro2060.EOF = False Then
                    vnatureza_juridica = IIf(IsDBNull(mRegistro2060.Fields("natureza_juridica").Value), "", mRegistro2060.Fields("natureza_juridica").Value)
                    ' The first eight characters of the trimmed CNPJ act as the employer number
                    ' for nrInsc_12 and the event ID. The whole trimmed value becomes the
                    ' establishment number.
                    vCnpjEmpregador = Mid(mRegistro2060.Fields("cnpj").Value.ToString.Trim, 1, 8)
                    vNumeroInscricaoEstabelecimento = mRegistro2060.Fields("cnpj").Value.ToString.Trim
                    vClassificacaoTributaria = IIf(IsDBNull(mRegistro2060.Fields("class_tributaria").Value), "", mRegistro2060.Fields("class_tributaria").Value)
                    vCnpjFormatado = mRegistro2060.Fields("cnpj_formatado").Value.ToString.Trim
                    vId_Empresa = mRegistro2060.Fields("id").Value.ToString.Trim
                End If
            End If
            ' The same recordset is reused for every query below, so it is closed after each one.
            If mRegistro2060 IsNot Nothing Then
                mRegistro2060.Close()
            End If

            ' Each required company value aborts with its own message when empty. This also covers
            ' an Empresa table with no rows.
            If vnatureza_juridica = String.Empty Then
                MsgBox("Natureza jurídica não localizada. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            If vCnpjEmpregador = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            If vNumeroInscricaoEstabelecimento = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            sql = "Select "
            sql += "id, "
            sql += "vlrRecBrutaTotal, "
            sql += "vlrCPApurTotal, "
            sql += "vlrCPRBSuspTotal, "
            sql += "codAtivEcon, "
            sql += "vlrRecBrutaAtiv, "
            sql += "vlrExcRecBruta, "
            sql += "vlrAdicRecBruta, "
            sql += "vlrBcCPRB, "
            sql += "From "
            sql += "Where "

            ' Only the first row is used. Null amounts fall back to "0" and a null codAtivEcon
            ' falls back to "", so the TX2 always receives a value for each amount field.
            If classMySQL.Consultar(sql, mRegistro2060) Then
                If mRegistro2060.EOF = False Then
                    vid = IIf(IsDBNull(mRegistro2060.Fields("id").Value), "0", mRegistro2060.Fields("id").Value)
                    vvlrRecBrutaTotal = IIf(IsDBNull(mRegistro2060.Fields("vlrRecBrutaTotal").Value), "0", mRegistro2060.Fields("vlrRecBrutaTotal").Value)
                    vvlrCPApurTotal = IIf(IsDBNull(mRegistro2060.Fields("vlrCPApurTotal").Value), "0", mRegistro2060.Fields("vlrCPApurTotal").Value)
                    vvlrCPRBSuspTotal = IIf(IsDBNull(mRegistro2060.Fields("vlrCPRBSuspTotal").Value), "0", mRegistro2060.Fields("vlrCPRBSuspTotal").Value)
                    vcodAtivEcon = IIf(IsDBNull(mRegistro2060.Fields("codAtivEcon").Value), "", mRegistro2060.Fields("codAtivEcon").Value)
                    vvlrRecBrutaAtiv = IIf(IsDBNull(mRegistro2060.Fields("vlrRecBrutaAtiv").Value), "0", mRegistro2060.Fields("vlrRecBrutaAtiv").Value)
                    vvlrExcRecBruta = IIf(IsDBNull(mRegistro2060.Fields("vlrExcRecBruta").Value), "0", mRegistro2060.Fields("vlrExcRecBruta").Value)
                    vvlrAdicRecBruta = IIf(IsDBNull(mRegistro2060.Fields("vlrAdicRecBruta").Value), "0", mRegistro2060.Fields("vlrAdicRecBruta").Value)
                    vvlrBcCPRB = IIf(IsDBNull(mRegistro2060.Fields("vlrBcCPRB").Value), "0", mRegistro2060.Fields("vlrBcCPRB").Value)

                Else
                    MsgBox("Registro não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    Cursor = Cursors.Default
                    Return False
                End If

            Else
                MsgBox("Registro não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If
            If mRegistro2060 IsNot Nothing Then
                mRegistro2060.Close()
            End If

            ' A result of 0 aborts. Otherwise the value becomes a folder level under the day
            ' folder, separating files of the same day.
            vIdArquivo = VerificarUltimoArquivoEnviado(2060)
            If vIdArquivo = 0 Then
                MsgBox("ID tabela Reinf não localizada. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            ' The ID is "ID1", then a 14-character number, then the timestamp, then "00000". An
            ' 8-digit root such as "12345678" is padded with six zeros to "12345678000000". A root
            ' of any other length is used as it is.
            vId1 = "ID1"
            If Len(vCnpjEmpregador) = 8 Then
                zero = New String("0", 6)
                vId1 = vId1 & vCnpjEmpregador & zero
            Else
                vId1 = vId1 & vCnpjEmpregador
            End If
            vId1 = vId1 & Today.Year & Today.Month.ToString.PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            vId1 = vId1 & TimeOfDay.Hour.ToString.PadLeft(2, "0") & TimeOfDay.Minute.ToString.PadLeft(2, "0") & TimeOfDay.Second.ToString.PadLeft(2, "0")
            zero = New String("0", 5)
            vId1 = vId1 & zero

            ' The time is taken once, so every path below uses the same ddMMyyyy folder even if
            ' the run crosses midnight.
            Dim vDataAtual As Date = DateTime.Now
            ' The folder is Diretorio\R2060\ddMMyyyy\vIdArquivo\Envio\. CreateDirectory also
            ' builds any missing parent folders.
            If Not System.IO.Directory.Exists(Diretorio & "\R2060\" & Format((vDataAtual), "ddMMyyyy") & "\" & vIdArquivo & "\Envio\") Then
                System.IO.Directory.CreateDirectory(Diretorio & "\R2060\" & Format((vDataAtual), "ddMMyyyy") & "\" & vIdArquivo & "\Envio\")
            End If
            ' A file with this name exists only if one was generated in the same second. It is
            ' removed so the new TX2 starts empty.
            If System.IO.File.Exists(Diretorio & "\R2060\" & Format((vDataAtual), "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                System.IO.File.Delete(Diretorio & "\R2060\" & Format((vDataAtual), "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo)
            End If

            ' The first row supplies the environment and the version prefix. If the query itself
            ' fails, no message appears and both form-level values keep what they held before.
            sql = "Select * From configuracoes_reinf "
            If classMySQL.Consultar(sql, mRegistro2060) Then
                If mRegistro2060.EOF = False Then
                    vAmbiente = Strings.Left(mRegistro2060.Fields("ambiente").Value.ToString.Trim, 2)
                    ideEventoverProc = IIf(IsDBNull(mRegistro2060.Fields("prefixo").Value), "", mRegistro2060.Fields("prefixo").Value)

                Else
                    MsgBox("Ambiente não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    Cursor = Cursors.Default
                    Return False
                End If
            End If
            If mRegistro2060 IsNot Nothing Then
                mRegistro2060.Close()
            End If

            ' CInt normalizes the prefix, so "01" is written as "1". An empty prefix defaults to
            ' "1", and a non-numeric one throws into the outer Catch.
            If Not ideEventoverProc = String.Empty Then
                ideEventoverProc = CStr(CInt(ideEventoverProc))
            Else

                ideEventoverProc = "1"
            End If

            ' File number 1 is shared at form level and may still be open from an earlier run.
            ' Closing it first avoids a "file already open" error, and any error from the close is
            ' ignored.
            Try
                FileClose(1)
            Catch ex As Exception
            End Try

            ' OpenMode.Output creates the file or truncates it.
            FileOpen(1, Diretorio & "\R2060\" & Format((vDataAtual), "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo, OpenMode.Output)

            ' The TX2 is nested blocks, each opened by an INCLUIR line and closed by the matching
            ' SALVAR line. INCLUIRR2060 wraps the header fields and INCLUIRTIPOCOD_23, which in
            ' turn wraps the ajuste and infoProc blocks. The SALVAR lines must stay in reverse
            ' order of their INCLUIR lines.
            s = "INCLUIRR2060"
            PrintLine(1, TAB(0), s)

            ' indRetif_4=2 must be followed by nrRecibo_5 with the receipt checked at the top.
            If vTipoDeEvento = 2 Then
                s = "indRetif_4=2"
                PrintLine(1, TAB(0), s)
                s = "nrRecibo_5=" & vRecibo
                PrintLine(1, TAB(0), s)
            Else
                s = "indRetif_4=1"
                PrintLine(1, TAB(0), s)
            End If


            ' The period is cut from "01/MM/yyyy": the last four characters give the year and
            ' characters 4–5 the month, giving "yyyy-MM".
            s = "perApur_6=" & Strings.Right(vPerApuracao, 4) & "-" & Mid(vPerApuracao, 4, 2)
            PrintLine(1, TAB(0), s)
            ' CInt turns the two leading characters of the environment into a number, so "02" is
            ' written as "2". A non-numeric pair throws and reaches the outer Catch.
            s = "tpAmb_7=" & CInt(vAmbiente)
            PrintLine(1, TAB(0), s)
            s = "procEmi_8=" & vTipoEventoEmissaoString
            PrintLine(1, TAB(0), s)
            s = "verProc_9=" & ideEventoverProc
            PrintLine(1, TAB(0), s)
            ' ideEmpregadortpInsc is a form-level value that this function does not set.
            s = "tpInsc_11=" & ideEmpregadortpInsc
            PrintLine(1, TAB(0), s)
            s = "nrInsc_12=" & vCnpjEmpregador
            PrintLine(1, TAB(0), s)
            ' The establishment type is fixed at 1, paired with the full CNPJ read from Empresa.
            s = "tpInscEstab_15=1"
            PrintLine(1, TAB(0), s)
            s = "nrInscEstab_16=" & vNumeroInscricaoEstabelecimento
            PrintLine(1, TAB(0), s)
            s = "vlrRecBrutaTotal_17=" & vvlrRecBrutaTotal
            PrintLine(1, TAB(0), s)
            s = "vlrCPApurTotal_18=" & vvlrCPApurTotal
            PrintLine(1, TAB(0), s)
            s = "vlrCPRBSuspTotal_42=" & vvlrCPRBSuspTotal
            PrintLine(1, TAB(0), s)

            s = "INCLUIRTIPOCOD_23"
            PrintLine(1, TAB(0), s)
            s = "codAtivEcon_24=" & vcodAtivEcon
            PrintLine(1, TAB(0), s)
            s = "vlrRecBrutaAtiv_25=" & vvlrRecBrutaAtiv
            PrintLine(1, TAB(0), s)
            s = "vlrExcRecBruta_26=" & vvlrExcRecBruta
            PrintLine(1, TAB(0), s)
            s = "vlrAdicRecBruta_27=" & vvlrAdicRecBruta
            PrintLine(1, TAB(0), s)
            s = "vlrBcCPRB_28=" & vvlrBcCPRB
            PrintLine(1, TAB(0), s)
            ' vlrCPRBapur_29 and the fields of the ajuste and infoProc blocks are always written
            ' with empty values.
            s = "vlrCPRBapur_29="
            PrintLine(1, TAB(0), s)

            s = "INCLUIRTIPOAJUSTE_36"
            PrintLine(1, TAB(0), s)
            s = "tpAjuste_37="
            PrintLine(1, TAB(0), s)
            s = "codAjuste_38="
            PrintLine(1, TAB(0), s)
            s = "vlrAjuste_39="
            PrintLine(1, TAB(0), s)
            s = "descAjuste_40="
            PrintLine(1, TAB(0), s)
            s = "dtAjuste_41="
            PrintLine(1, TAB(0), s)
            s = "SALVARTIPOAJUSTE_36"
            PrintLine(1, TAB(0), s)

            s = "INCLUIRINFOPROC_43"
            PrintLine(1, TAB(0), s)
            s = "vlrCPRBSusp_19="
            PrintLine(1, TAB(0), s)
            s = "tpProc_20="
            PrintLine(1, TAB(0), s)
            s = "nrProc_21="
            PrintLine(1, TAB(0), s)
            s = "codSusp_22="
            PrintLine(1, TAB(0), s)
            s = "SALVARINFOPROC_43"
            PrintLine(1, TAB(0), s)

            s = "SALVARTIPOCOD_23"
            PrintLine(1, TAB(0), s)

            s = "SALVARR2060"
            PrintLine(1, TAB(0), s)

            ' The TX2 must be closed and flushed before the conversion step reads it.
            Try
                FileClose(1)
            Catch ex As Exception

            End Try


            ' The component is configured before any conversion, signing or sending. Failure
            ' aborts before anything is recorded.
            If Not tecnospeed_configuracao_componente_reinf() Then
                MsgBox("Componente não está configurado corretamente. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If
            Try
                FileClose(1)
            Catch ex As Exception

            End Try
            ' Conversion reads the TX2. Signing reads the same name with ".XML" in place of
            ' ".TX2".
            If Not tecnospeed_gerar_xml_por_tx2_reinf(Diretorio & "\R2060\" & Format((vDataAtual), "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                MsgBox("Erro na conversão do arquivo TXT em XML. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If
            Try
                FileClose(1)
            Catch ex As Exception

            End Try
            If Not tecnospeed_assinar_evento_reinf(Diretorio & "\R2060\" & Format((vDataAtual), "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", ".XML")) Then
                MsgBox("Erro na assinatura do arquivo XML. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If


            codigoGeracao = "1"
            descricaoGeracao = "ARQUIVO GERADO"
            Try
                ' The file sent is the name with "_as.XML". A reply of "500" marks a communication
                ' error. Any other reply is split at the first "|", so "P1|Recebido" gives
                ' protocol "P1" and description "Recebido". A reply without "|" makes Mid get a
                ' negative length and throw, and the Catch below then records it as "500".
                retornoEnvio = tecnospeed_enviar_lote_eventos_reinf(Diretorio & "\R2060\" & Format((vDataAtual), "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML"))
                If retornoEnvio = "500" Then
                    MsgBox("Erro de comunicação ao web services. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    codigoGeracao = "500"
                    descricaoGeracao = "Erro no serviço"
                    Identificacao = ""
                    protocolo = ""
                Else
                    ' "201" marks a completed send. It is turned into "1" after the commit, and
                    ' only "1" counts as success at the end.
                    codigoGeracao = "201"
                    descricaoGeracao = Trim(Mid(retornoEnvio, InStr(retornoEnvio, "|") + 1, Len(retornoEnvio)))
                    Identificacao = ""
                    protocolo = Trim(Mid(retornoEnvio, 1, InStr(retornoEnvio, "|") - 1))
                End If

            Catch ex As Exception

                codigoGeracao = "500"
                descricaoGeracao = "Erro no serviço"
                Identificacao = ""
                protocolo = ""
            End Try

            ' The batch is queried only when a protocol was parsed from the reply.
            If Not protocolo = String.Empty Then
                retornoEnvio = tecnospeed_consultar_lote_eventos_reinf(protocolo, "2060", 0, False)
            End If

            ' This full path of the signed file is what gets stored as diretorio_geracao.
            arquivo = Diretorio & "\R2060\" & Format((vDataAtual), "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML")
            Dim vErroLeitura As Integer = 0
            ' Two readers are tried in turn. The second runs only when the first returns "ERRO",
            ' and the run aborts only if both fail.
            vidEvento = ObterIdentificacaoEvento(arquivo)
            If vidEvento = "ERRO" Then
                vErroLeitura = 1
            End If
            If vErroLeitura = 1 Then
                vidEvento = ObterIdentificacaoEventoReinf(arquivo)
                If vidEvento = "ERRO" Then
                    MsgBox("Erro na obtenção da identificação do evento. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    Cursor = Cursors.Default
                    Return False
                End If
            End If

            ' Both inserts share this transaction. Every failure path from here rolls back, so
            ' either both rows exist or neither does.
            classMySQL.Executar("START TRANSACTION;")

            sql = "Insert Into " & classPrincipal.mySqlDataBase & ".arquivo_reinf_r_2060 ("
            sql += "tipo_inscricao, "
            sql += "inscricao, "
            sql += "class_tributaria, "
            sql += "id_CPRB, "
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
            ' Each text value has backslashes doubled, then single quotes doubled, so "O'X"
            ' becomes "O''X" and stays inside its MySQL quotes.
            sql += "'" & Replace(Replace(ideEmpregadortpInsc, "\", "\\"), "'", "''") & "', "
            ' The formatted CNPJ is preferred. When it is empty, the 8-digit root is stored
            ' instead.
            If vCnpjFormatado <> String.Empty Then
                sql += "'" & Replace(Replace(vCnpjFormatado, "\", "\\"), "'", "''") & "', "
            Else
                sql += "'" & Replace(Replace(vCnpjEmpregador, "\", "\\"), "'", "''") & "', "
            End If
            sql += "'" & Replace(Replace(vClassificacaoTributaria, "\", "\\"), "'", "''") & "', "
            sql += "'" & Replace(Replace(vid, "\", "\\"), "'", "''") & "', "
            sql += "'" & Replace(Replace(classPrincipal.usuario.login, "\", "\\"), "'", "''") & "', "
            sql += "'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', "
            sql += "'" & codigoGeracao & "', "
            sql += "'" & Replace(Replace(descricaoGeracao, "\", "\\"), "'", "''") & "', "
            sql += "'" & Replace(Replace(arquivo, "\", "\\"), "'", "''") & "', "
            sql += "'" & Replace(Replace(Replace(NomeArquivo, ".TX2", "_as.XML"), "\", "\\"), "'", "''") & "', "
            ' arquivo_xml_gerado is form-level and is not set in this function.
            sql += "'" & Replace(Replace(arquivo_xml_gerado, "\", "\\"), "'", "''") & "', "
            ' id_lote is left NULL at generation.
            sql += "NULL, "
            sql += "'" & Replace(Replace(vidEvento, "\", "\\"), "'", "''") & "' "
            sql += ") "

            If Not classMySQL.Executar(sql) Then
                MsgBox("Erro ao salvar registro na tabela do EFD-Reinf.", vbCritical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;")
                Cursor = Cursors.Default

                Return False
            End If

            ' The id generated by the insert above on this connection is taken as the row just
            ' inserted.
            sql = "Select LAST_INSERT_ID() As id "
            If classMySQL.Consultar(sql, mRegistro2060) Then
                If mRegistro2060.EOF = False Then
                    ' A null id becomes 0, which the check below treats as a failure.
                    id = IIf(IsDBNull(mRegistro2060.Fields("id").Value), 0, mRegistro2060.Fields("id").Value)

                Else
                    MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;")
                    Cursor = Cursors.Default

                    Return False
                End If
            End If
            If mRegistro2060 IsNot Nothing Then
                mRegistro2060.Close()
            End If

            ' The event row points back to the new file row through id_evento_reinf. The send and
            ' return fields start NULL, and status receives the description from the send step.
            If id > 0 Then
                sql = "Insert Into " & classPrincipal.mySqlDataBase & ".eventos_reinf ("
                sql += "id_evento_reinf, "
                sql += "evento, "
                sql += "data_envio, "
                sql += "descricao_envio, "
                sql += "protocolo_envio, "
                sql += "data_retorno, "
                sql += "descricao_retorno, "
                sql += "protocolo_retorno, "
                sql += "status, "
                sql += "id_empresa "
                sql += ") Values ( "
                sql += "'" & id & "', "
                sql += "'R-2060 - Contribuição Previdenciária sobre a Receita Bruta - CPRB', "
                sql += "NULL, "
                sql += "NULL, "
                sql += "NULL, "
                sql += "NULL, "
                sql += "NULL, "
                sql += "NULL, "
                sql += "'" & Replace(Replace(descricaoGeracao, "\", "\\"), "'", "''") & "', "
                sql += "'" & Replace(Replace(vId_Empresa, "\", "\\"), "'", "''") & "' "
                sql += ") "

                If Not classMySQL.Executar(sql) Then
                    MsgBox("Erro ao salvar registro na tabela do EFD-Reinf.", vbCritical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;")
                    Cursor = Cursors.Default

                    Return False
                End If
                ' The commit happens only after both inserts succeed, so a failed send ("500") is
                ' still recorded before the error message below.
                classMySQL.Executar("COMMIT;")

                ' Any result other than "500", here "201", becomes 1 and so passes the success
                ' check.
                If codigoGeracao <> "500" Then codigoGeracao = 1

            Else
                MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;")
                Cursor = Cursors.Default

                Return False
            End If
            ' Reaching this point with "500" means the rows were saved but the send failed, so the
            ' function returns False after the commit.
            If codigoGeracao <> "1" Then
                MsgBox("Erro na geração do arquivo. " & NomeArquivo.Trim & ".", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            MsgBox("Arquivo " & NomeArquivo.Trim & " gerado com sucesso !", MsgBoxStyle.Information, "Fiscal.Net")
            Cursor = Cursors.Default

            ' The list reload uses the filter kind chosen on screen. Kind 1 filters by period and
            ' identification, kind 2 by identification, kind 3 by period, and any other value
            ' shows everything.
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
            ' ROLLBACK is issued even if no transaction was started yet. The cursor is restored
            ' before the error text is shown.
            classMySQL.Executar("ROLLBACK;")
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
End Class
