' Generates one R-2099 event for a period and records the result. It reads the company, the
' responsible accountant and the environment settings from MySQL, then writes a TX2 file of
' key=value lines into a dated folder. Helper calls then convert that file to XML, sign it, send
' it as a batch and query the batch. The helper calls run in a fixed order because each works on
' the file the previous one produced, named from NomeArquivo as .TX2, then .XML, then _as.XML.
' Finally a transaction inserts a row in arquivo_reinf_r_2099 and links the eventos_reinf row
' chosen by vPkey to it. The function returns True only after that commit and a send that did not
' answer "500"; every other path shows a message, resets the cursor and returns False.
Imports System.Runtime.InteropServices
Imports System.IO
Imports Modulos

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' vPerApur is read as MMyyyy: "032024" is split into year "2024" and month "03". vPkey selects
    ''' the eventos_reinf row that is updated at the end.
    ''' </summary>
    Public Function GerarR2099(ByVal vPerApur As String, Optional ByVal vTipoDeEvento As Integer = 1, Optional ByVal vRecibo As String = "", _
                               Optional ByVal vPkey As String = "", Optional ByVal vInfoComplementar As String = "") As Boolean

        ' Any exception below lands in the outer Catch, which issues ROLLBACK and returns False.
        ' The ROLLBACK is sent even when no transaction has been started yet.
        Try
            ' The base name comes from the clock. At 14:07:09 on 5 March 2024 it is
            ' "R2099_20240305140709", which gets ".TX2" appended. Two runs in the same second
            ' produce the same name.
            NomeArquivo = "R2099_" + Today.Year.ToString + Today.Month.ToString.PadLeft(2, "0") + Today.Day.ToString.PadLeft(2, "0")
            NomeArquivo += Now.Hour.ToString.PadLeft(2, "0") + Now.Minute.ToString.PadLeft(2, "0") + Now.Second.ToString.PadLeft(2, "0")
            ' The return name is derived before the extension is added, giving
            ' "R2099_20240305140709_retorno.xml".
            NomeArquivoRetorno = NomeArquivo + "_retorno.xml"
            NomeArquivo += ".TX2"

            ' The same recordset is reused for every query below and is closed after each one, so
            ' it can be passed to Consultar again.
            Dim rst As New ADODB.Recordset
            Dim mDataLimite As String = String.Empty
            Dim mNomeMensagem As String = String.Empty
            Dim mVersao As String = String.Empty
            Dim mMsg As String = String.Empty
            Dim resposta As String = String.Empty
            Dim linha As String = String.Empty
            Dim vIdEventoReinf As Long = 0
            Dim mCodigoRetorno As String = String.Empty
            Dim mDescricaoRetorno As String = String.Empty
            Dim mCaminhoXmlAssinado As String = String.Empty
            Dim mTipoInscricao As String = String.Empty
            Dim mCnpjParaSalvar As String = String.Empty
            Dim mCnpjFormatado As String = String.Empty
            Dim mNaturezaJuridica As String = String.Empty
            Dim mNomeResponsavel As String = String.Empty
            Dim mCpfResponsavel As String = String.Empty
            Dim mTelefoneResponsavel As String = String.Empty
            Dim mEmailResponsavel As String = String.Empty
            Dim mTipoLogradouro As String = String.Empty
            Dim mDscLogradouro As String = String.Empty
            Dim mNumLogradouro As String = String.Empty
            Dim mComplLogradouro As String = String.Empty
            Dim mBairroLogradouro As String = String.Empty
            Dim mCidadeLogradouro As String = String.Empty
            Dim mCepLogradouro As String = String.Empty
            Dim mCodigoCidadeMun As String = String.Empty
            Dim mIdLote As String = String.Empty
            Dim mIdentificacaoEvento As String = String.Empty
            Dim mIdComplementar As String = String.Empty
            Dim mCodigoFilial As String = "0"
            Dim mStatusGeracao As String = String.Empty
            Dim vDataAtual As DateTime
            Dim mEventoExistente As Integer = 0

            Dim mMsgBody As String = String.Empty
            Dim mId1 As String = String.Empty

            ' Every exit path from here on, including the Catch, sets the cursor back to Default
            ' before returning.
            Me.Cursor = Cursors.WaitCursor

            ' Only the first Empresa row is read.
            sql = "Select * From " & mySqlDataBase & ".`Empresa`"
            If classMySQL.Consultar(sql, rst, True, True) Then
                If Not rst.EOF Then
                    mNaturezaJuridica = IIf(IsDBNull(rst.Fields("natureza_juridica").Value), "", rst.Fields("natureza_juridica").Value)

                    If mNaturezaJuridica <> String.Empty Then
                        ' InStr = 1 means naturezasJuridicas starts with the natureza jurídica code. In that
                        ' case only the first 8 characters of the CNPJ are kept, for both saving
                        ' and display.
                        If InStr(naturezasJuridicas, mNaturezaJuridica) = 1 Then
                            mCnpjParaSalvar = Mid(rst.Fields("cnpj").Value.ToString.Trim, 1, 8)
                            mCnpjFormatado = Mid(rst.Fields("cnpj").Value.ToString.Trim, 1, 8)
                        Else
                            mCnpjParaSalvar = rst.Fields("cnpj").Value.ToString.Trim
                            mCnpjFormatado = rst.Fields("cnpj_formatado").Value.ToString.Trim
                        End If
                        ' mCnpjParaSalvar ends as the 8-character root in both branches, so only
                        ' mCnpjFormatado differs between them: the formatted full CNPJ in the Else
                        ' branch, 8 characters otherwise.
                        mCnpjParaSalvar = Mid(rst.Fields("cnpj").Value.ToString.Trim, 1, 8)
                    End If

                End If
            End If
            If Not rst Is Nothing Then
                rst.Close()
            End If

            If mNaturezaJuridica = String.Empty Then
                MsgBox("Natureza jurídica não localizada. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If mCnpjParaSalvar = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            '-- informações do responsável pela declaração
            sql = "Select Distinct c.nome as nmResp_12, cpf as cpfResp_13, ct.telefone as telefone_14, c.email as email_15 "
            sql += "From " & mySqlDataBase & ".`contador` c "
            sql += "Left Join " & mySqlDataBase & ".`contador_telefone` ct on c.id = ct.id_contador "
            If classMySQL.Consultar(sql, rst, True, True) Then
                If Not rst.EOF Then
                    mNomeResponsavel = IIf(IsDBNull(rst.Fields("nmResp_12").Value), "", rst.Fields("nmResp_12").Value)
                    mCpfResponsavel = IIf(IsDBNull(rst.Fields("cpfResp_13").Value), "", rst.Fields("cpfResp_13").Value)
                    mTelefoneResponsavel = IIf(IsDBNull(rst.Fields("telefone_14").Value), "", rst.Fields("telefone_14").Value)
                    mEmailResponsavel = IIf(IsDBNull(rst.Fields("email_15").Value), "", rst.Fields("email_15").Value)
                End If
            End If
            If Not rst Is Nothing Then
                rst.Close()
            End If

            ' Only name and CPF are required. Telephone and email may stay empty and are then
            ' written as empty values in the TX2.
            If mNomeResponsavel = String.Empty Then
                MsgBox("Nome do responsável pelas informações não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If mCpfResponsavel = String.Empty Then
                MsgBox("Cpf do responsável pelas informações não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' vIdArquivo becomes one level of the output folder path. A result of 0 stops the run
            ' before any file is written.
            vIdArquivo = VerificarUltimoArquivoEnviado(2099)

            If vIdArquivo = 0 Then
                MsgBox("ID tabela eSocial não localizada. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            mId1 = "ID1"

            If Len(mCnpjParaSalvar) = 8 Then
                zero = New String("0"c, 6)
                mId1 = mId1 & mCnpjParaSalvar & zero
            Else
                mId1 = mId1 & mCnpjParaSalvar
            End If

            mId1 = mId1 & Today.Year.ToString & Today.Month.ToString.PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            mId1 = mId1 & Now.Hour.ToString.PadLeft(2, "0") & Now.Minute.ToString.PadLeft(2, "0") & Now.Second.ToString.PadLeft(2, "0")


            zero = New String("0"c, 5)
            mId1 = mId1 & zero

            vDataAtual = Date.Now

            ' vDataAtual is read once, so every later path uses the same ddMMyyyy folder even if
            ' the run crosses midnight.
            If Not Directory.Exists(Diretorio & "\R2099\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\") Then
                Directory.CreateDirectory(Diretorio & "\R2099\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\")
            End If

            ' A leftover file with the same timestamp name is removed before FileOpen writes the
            ' new one.
            If File.Exists(Diretorio & "\R2099\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                File.Delete(Diretorio & "\R2099\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo)
            End If

            ' Only the first configuracoes_reinf row is read. The first two characters of ambiente
            ' later go through CInt, so they must be numeric.
            sql = "Select * From configuracoes_reinf "
            If classMySQL.Consultar(sql, rst, True, True) Then
                If Not rst.EOF Then
                    vAmbiente = Strings.Left(rst.Fields("ambiente").Value.ToString.Trim, 2)
                    ideEventoverProc = IIf(IsDBNull(rst.Fields("prefixo").Value), "", rst.Fields("prefixo").Value)
                Else
                    MsgBox("Ambiente não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If
            If Not rst Is Nothing Then
                rst.Close()
            End If

            ' The prefix is normalized through CInt, so "03" becomes "3". A non-numeric prefix
            ' raises an exception that the outer Catch handles. An empty or NULL prefix defaults
            ' to "1".
            If ideEventoverProc <> String.Empty Then
                ideEventoverProc = CInt(ideEventoverProc)
            Else
                ideEventoverProc = "1"
            End If

            ' File number 1 is released in case it is still open. Any error from closing a file
            ' that is not open is ignored.
            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' Counts authorized R-2010 events for the same period. vInfoComplementar in MMyyyy is
            ' reordered to yyyyMM, e.g. "032024" becomes "202403". Backslashes and quotes are
            ' doubled for the MySQL literal. A caller that passes no vInfoComplementar closes the
            ' period of vPerApur, which is in the same MMyyyy form.
            If vInfoComplementar = String.Empty Then vInfoComplementar = vPerApur
            sql = "Select Count(Ifnull(er.info_complementar,0)) As arquivo_existe "
            sql += "From eventos_reinf er "
            sql += "Where er.evento_arquivo_reinf = '2010' "
            sql += "And er.status = 'AUTORIZADO' "
            sql += "And info_complementar = '" & Replace(Replace(Strings.Right(vInfoComplementar, 4) & Strings.Left(vInfoComplementar, 2), "\", "\\"), "'", "''") & "' "
            ' A NULL count or a failed query both leave mEventoExistente at 0, which makes
            ' evtServTm_17 "N".
            If classMySQL.Consultar(sql, rst, True, True) Then
                If Not rst.EOF Then
                    mEventoExistente = IIf(IsDBNull(rst.Fields("arquivo_existe").Value), "0", rst.Fields("arquivo_existe").Value)
                Else
                    mEventoExistente = 0
                End If
            Else
                mEventoExistente = 0
            End If
            If Not rst Is Nothing Then
                rst.Close()
            End If

            ' File number 1 receives one line per PrintLine call. INCLUIRR2099 and SALVARR2099
            ' frame the single event in the file.
            FileOpen(1, Diretorio & "\R2099\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo, OpenMode.Output)

            'início do evento
            linha = "INCLUIRR2099"
            PrintLine(1, TAB(0), linha)
            ' "032024" is written as "perApur_4= 2024-03", with a space kept after the equals
            ' sign.
            linha = "perApur_4= " & Strings.Right(vPerApur, 4) & "-" & Strings.Left(vPerApur, 2)
            PrintLine(1, TAB(0), linha)
            ' CInt drops leading zeros, so an ambiente starting with "02" is written as tpAmb_5=2.
            linha = "tpAmb_5=" & CInt(vAmbiente)
            PrintLine(1, TAB(0), linha) '02 - TipoAMBiente
            linha = "procEmi_6=1"
            PrintLine(1, TAB(0), linha)
            linha = "verProc_7=" & CInt(ideEventoverProc)
            PrintLine(1, TAB(0), linha)
            'tipo inscrição

            linha = "tpInsc_9=" & CInt(ideEmpregadortpInsc)
            PrintLine(1, TAB(0), linha)
            linha = "nrInsc_10=" & mCnpjParaSalvar
            PrintLine(1, TAB(0), linha)
            linha = "nmResp_12=" & mNomeResponsavel
            PrintLine(1, TAB(0), linha)
            linha = "cpfResp_13=" & mCpfResponsavel
            PrintLine(1, TAB(0), linha)
            linha = "telefone_14=" & mTelefoneResponsavel
            PrintLine(1, TAB(0), linha)
            linha = "email_15=" & mEmailResponsavel
            PrintLine(1, TAB(0), linha)

            ' evtServTm_17 is S only when authorized R-2010 events exist for the period. All other
            ' event indicators are declared as N.
            linha = "evtServTm_17=" & IIf(mEventoExistente > 0, "S", "N")
            PrintLine(1, TAB(0), linha)
            linha = "evtServPr_18=N"
            PrintLine(1, TAB(0), linha)
            linha = "evtAssDespRec_19=N"
            PrintLine(1, TAB(0), linha)
            linha = "evtAssDespRep_20=N"
            PrintLine(1, TAB(0), linha)
            linha = "evtComProd_21=N"
            PrintLine(1, TAB(0), linha)
            linha = "evtCPRB_22=N"
            PrintLine(1, TAB(0), linha)
            linha = "evtAquis_25=N"
            PrintLine(1, TAB(0), linha)

            linha = "SALVARR2099"
            PrintLine(1, TAB(0), linha)

            ' Closing the file flushes it, so the conversion step reads the complete TX2.
            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' The component configuration is checked before any conversion, signing or sending is
            ' attempted.
            If Not tecnospeed_configuracao_componente_reinf() Then
                MsgBox("Componente não está configurado corretamente. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            Try
                FileClose(1)
            Catch ex As Exception

            End Try


            ' The next step expects the conversion to leave a .XML file with the same base name in
            ' the Envio folder.
            If Not tecnospeed_gerar_xml_por_tx2_reinf(Diretorio & "\R2099\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                MsgBox("Erro na conversão do arquivo TXT em XML. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' Signing reads the .XML file. The send and the stored path both use the "_as.XML"
            ' name, so signing is expected to write that file.
            If Not tecnospeed_assinar_evento_reinf(Diretorio & "\R2099\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", ".XML")) Then
                MsgBox("Erro na assinatura do arquivo XML. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If


            ' These defaults are replaced by either branch of the send result below.
            mCodigoRetorno = "1"
            mDescricaoRetorno = "ARQUIVO GERADO"

            ' A response of "500" means a communication failure. Any other response is split at
            ' the first "|": "ABC123|Lote recebido" gives batch id "ABC123" and description "Lote
            ' recebido". A response without "|" makes the Mid length -1, which raises an exception
            ' handled by the outer Catch.
            resposta = tecnospeed_enviar_lote_eventos_reinf(Diretorio & "\R2099\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML"))

            ' On "500" the run still continues and saves a row with code 500, but mStatusGeracao
            ' stays empty, so the function returns False after the commit.
            If resposta = "500" Then
                MsgBox("Erro de comunicação ao web services. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                mCodigoRetorno = "500"
                mDescricaoRetorno = "Erro no serviço"
                mMsgBody = ""
                mIdLote = ""
            Else
                mCodigoRetorno = "201"
                mDescricaoRetorno = Trim(Mid(resposta, InStr(resposta, "|") + 1, Len(resposta)))
                mMsgBody = ""
                mIdLote = Trim(Mid(resposta, 1, InStr(resposta, "|") - 1))

            End If

            ' The batch is queried only when the send returned a batch id.
            If mIdLote <> String.Empty Then
                resposta = tecnospeed_consultar_lote_eventos_reinf(mIdLote, "2099", 0, False)
            End If

            mCaminhoXmlAssinado = Diretorio & "\R2099\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML")

            Dim mErroLeitura As Integer = 0

            ' Two readers are tried in order on the signed XML. "ERRO" is the failure marker from
            ' both, and the run stops only if the second also returns it.
            mIdentificacaoEvento = ObterIdentificacaoEvento(mCaminhoXmlAssinado)

            If mIdentificacaoEvento = "ERRO" Then
                mErroLeitura = 1
            End If

            If mErroLeitura = 1 Then
                mIdentificacaoEvento = ObterIdentificacaoEventoReinf(mCaminhoXmlAssinado)

                If mIdentificacaoEvento = "ERRO" Then
                    MsgBox("Erro na obtenção da identificação do evento. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If

            End If

            ' The transaction groups the insert and the eventos_reinf update, so a failure in
            ' either one rolls back both.
            classMySQL.Executar("START TRANSACTION;", True, True, 0)

            sql = "Insert Into " & mySqlDataBase & ".arquivo_reinf_r_2099 ("
            sql += "tipo_inscricao, "
            sql += "inscricao, "
            sql += "periodo_apuracao, "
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
            ' Values are concatenated into the SQL. Free-text fields double backslashes and
            ' quotes, while the path only doubles backslashes.
            sql += "'" & ideEmpregadortpInsc & "', "
            ' The formatted CNPJ is stored when available; otherwise the 8-character root is
            ' stored.
            If mCnpjFormatado <> String.Empty Then
                sql += "'" & mCnpjFormatado & "', "
            Else
                sql += "'" & mCnpjParaSalvar & "', "
            End If
            sql += "'" & Replace(Replace(vPerApur, "\", "\\"), "'", "''") & "', "
            sql += "'" & classPrincipal.usuario.login & "', "
            ' data_geracao is the time of the insert, not the timestamp in the file name.
            sql += "'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', "
            sql += "'" & mCodigoRetorno & "', "
            sql += "'" & Replace(Replace(mDescricaoRetorno, "\", "\\"), "'", "''") & "', "
            sql += "'" & Replace(mCaminhoXmlAssinado, "\", "\\") & "', "
            sql += "'" & Replace(NomeArquivo, ".TX2", "_as.XML") & "', "
            ' arquivo_xml_gerado is form-level state that is not set in this method and is stored
            ' as the XML text.
            sql += "'" & Replace(Replace(arquivo_xml_gerado, "\", "\\"), "'", "''") & "', "
            sql += "'" & Replace(Replace(mIdLote, "\", "\\"), "'", "''") & "', "
            sql += "'" & Replace(Replace(mIdentificacaoEvento, "\", "\\"), "'", "''") & "' "
            sql += ") "


            If Not classMySQL.Executar(sql, True, True, 0) Then
                MsgBox("Erro ao salvar registro na tabela do EFD-Reinf.", vbCritical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Me.Cursor = Cursors.Default
                Return False
            Else

                ' LAST_INSERT_ID(), read inside the open transaction on the same connection, is
                ' taken as the id of the row just inserted.
                sql = "Select LAST_INSERT_ID() As id "
                If classMySQL.Consultar(sql, rst, True, True) Then
                    If Not rst.EOF Then
                        vIdEventoReinf = IIf(IsDBNull(rst.Fields("id").Value), 0, rst.Fields("id").Value)
                    Else
                        MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                        classMySQL.Executar("ROLLBACK;", True, True, 0)
                        Me.Cursor = Cursors.Default
                        Return False
                    End If
                End If
                If Not rst Is Nothing Then
                    rst.Close()
                End If

                If vIdEventoReinf > 0 Then

                    ' This update links the eventos_reinf row chosen by vPkey to the new
                    ' arquivo_reinf_r_2099 id and marks it as event 2099.
                    sql = "Update " & mySqlDataBase & ".eventos_reinf "
                    sql += "SET id_evento_reinf = '" & vIdEventoReinf & "', "
                    sql += "evento_arquivo_reinf = '2099' "
                    sql += "WHERE pkey = '" & Replace(Replace(vPkey, "\", "\\"), "'", "''") & "' "

                    If Not classMySQL.Executar(sql, True, True, 0) Then
                        MsgBox("Erro ao atualizar registro na tabela do Reinf.", vbCritical, "Fiscal.Net")
                        classMySQL.Executar("ROLLBACK;", True, True, 0)
                        Me.Cursor = Cursors.Default
                        Return False
                    Else
                        classMySQL.Executar("COMMIT;", True, True, 0)
                        If mCodigoRetorno <> "500" Then mStatusGeracao = 1
                    End If
                Else
                    MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                End If

            End If

            ' A run whose send answered "500" reaches this point with its row committed and still
            ' returns False.
            If mStatusGeracao <> "1" Then
                MsgBox("Erro na geração do arquivo. " & NomeArquivo.Trim & ".", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ''-- Fim gravação do texto do XML na tabela

            MsgBox("Arquivo " & NomeArquivo.Trim & " gerado com sucesso !", vbInformation, "Fiscal.Net")

            Me.Cursor = Cursors.Default

            Return True

        Catch ex As Exception
            ' A ROLLBACK is sent here as well. It discards the insert and update only if the
            ' exception happened before the COMMIT.
            classMySQL.Executar("ROLLBACK;", True, True, 0)
            MessageBox.Show(ex.Message(), "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Return False
        End Try

    End Function


End Class
