' Builds, signs, sends and records one R4099 event for the company in the database. GerarR4099
' first reads company, contact and configuration rows and stops with a message at the first
' missing value. It then writes a key=value TX2 file under a dated folder. Helper calls turn that
' file into XML, sign it and send it. The outcome is stored in one transaction: an insert into
' arquivo_reinf_r_4099 and an update of the matching eventos_reinf row. EscaparTextoSql doubles
' backslashes and quotes for values placed inside single-quoted SQL literals.
Imports System.IO
Imports System.Xml
Imports ADODB
Imports Modulos

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits Form

    ''' <summary>
    ''' Returns True only when the event is sent, recorded and committed with status 201. On every
    ''' False path a message box has been shown and the cursor has been reset.
    ''' </summary>
    Public Function GerarR4099(vTipoDeEvento As Integer, vPeriodoApuracao As Date, Optional vRecibo As String = "", Optional vPkey As String = "") As Boolean

        Try

            ' The base name is R4099_ followed by the current yyyyMMddHHmmss. The TX2 name, the
            ' derived .XML and _as.XML names, and the return-file name all come from this one
            ' value.
            NomeArquivo = "R4099_" & Today.Year & Today.Month.ToString().PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            NomeArquivo = NomeArquivo & Microsoft.VisualBasic.TimeOfDay.Hour.ToString().PadLeft(2, "0") & Microsoft.VisualBasic.TimeOfDay.Minute.ToString().PadLeft(2, "0") & Microsoft.VisualBasic.TimeOfDay.Second.ToString().PadLeft(2, "0")
            NomeArquivoRetorno = NomeArquivo & "_retorno.xml"
            NomeArquivo = NomeArquivo & ".TX2"

            Dim lRs As New ADODB.Recordset

            Dim vProcStatus As String = String.Empty
            Dim vProcStatusDescr As String = String.Empty
            Dim vRetornoEnvio As String = String.Empty
            Dim vCaminhoXmlAssinado As String = String.Empty
            Dim vRetXML As String = String.Empty
            Dim vProtocolo As String = String.Empty
            Dim vLinha As String = String.Empty
            Dim vId1 As String = String.Empty
            Dim vIdentificacaoEvento As String = String.Empty
            Dim vIdEvento As String = String.Empty
            Dim vPeriodo As String = String.Empty
            Dim vProcEmi As String = "1"
            Dim vEmpregadornrInsc As String = String.Empty
            Dim vCnpj As String = String.Empty
            Dim vNaturezaJuridica As String = String.Empty
            Dim vCnpjFormatado As String = String.Empty
            Dim vClassTributaria As String = String.Empty
            Dim vIdEmpresa As String = String.Empty
            Dim vIdEmpresaTelefone As String = String.Empty
            Dim vNmResp As String = String.Empty
            Dim vCpfResp As String = String.Empty
            Dim vTelefone As String = String.Empty
            Dim vEmail As String = String.Empty
            Dim vFechRet As String = String.Empty


            ' For event type 2 a receipt is required before any database work starts. Other types
            ' skip this check.
            If vTipoDeEvento = "2" Then
                If vRecibo = String.Empty Then
                    MsgBox("Recibo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Return False
                End If
            End If

            ' From here on, every early return restores the default cursor itself, because no
            ' Finally block does it.
            Me.Cursor = Cursors.WaitCursor

            sql = "Select * From " & Modulos.classPrincipal.mySqlDataBase & ".`Empresa`"
            ' If the query fails or returns no row, the variables stay empty. The checks below
            ' then stop the run with a message.
            If classMySQL.Consultar(sql, lRs, True, True) Then
                If Not (lRs.EOF) Then

                    vNaturezaJuridica = IIf(IsDBNull(lRs.Fields("natureza_juridica").Value), "", lRs.Fields("natureza_juridica").Value)
                    ' The inscription number is the first 8 characters of the trimmed CNPJ. The
                    ' full CNPJ is kept separately in vCnpj.
                    vEmpregadornrInsc = Mid(lRs.Fields("cnpj").Value.ToString().Trim, 1, 8)
                    vCnpj = lRs.Fields("cnpj").Value.ToString().Trim
                    vClassTributaria = IIf(IsDBNull(lRs.Fields("class_tributaria").Value), "", lRs.Fields("class_tributaria").Value)
                    vCnpjFormatado = lRs.Fields("cnpj_formatado").Value.ToString().Trim
                    vIdEmpresa = lRs.Fields("id").Value.ToString().Trim

                End If
            End If
            If Not lRs Is Nothing Then lRs.Close()

            ' These checks run in order, so only the first missing value is reported. The
            ' inscription number is empty exactly when the CNPJ is empty.
            If vNaturezaJuridica = String.Empty Then
                MsgBox("Natureza jurídica não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If vEmpregadornrInsc = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If vCnpj = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If


            sql = "Select "
            sql &= "e.id, "
            sql &= "e.nomePessoaContato As nmResp, "
            sql &= "e.cpfPessoaContato As cpfResp, "
            sql &= "et.telefone As telefone, "
            sql &= "et.email, "
            ' fechRet is selected as a constant empty literal, so vFechRet is always empty here.
            sql &= "'' As fechRet "
            sql &= "From " & Modulos.classPrincipal.mySqlDataBase & ".`empresa` e "
            ' A LEFT JOIN still returns the company when it has no telephone row; phone and email
            ' then become empty. When there are several telephone rows, only the first row
            ' returned is read.
            sql &= "left Join " & Modulos.classPrincipal.mySqlDataBase & ".`empresa_telefone` et ON e.id = et.id_empresa "

            If classMySQL.Consultar(sql, lRs, True, True) Then
                If Not (lRs.EOF) Then

                    ' This holds e.id, the company row id, or "0" when it is NULL. It is later
                    ' stored as id_empresa_telefone.
                    vIdEmpresaTelefone = IIf(IsDBNull(lRs.Fields("id").Value), "0", lRs.Fields("id").Value)
                    vNmResp = IIf(IsDBNull(lRs.Fields("nmResp").Value), "", lRs.Fields("nmResp").Value)
                    vCpfResp = IIf(IsDBNull(lRs.Fields("cpfResp").Value), "", lRs.Fields("cpfResp").Value)
                    vTelefone = IIf(IsDBNull(lRs.Fields("telefone").Value), "", lRs.Fields("telefone").Value)
                    vEmail = IIf(IsDBNull(lRs.Fields("email").Value), "", lRs.Fields("email").Value)
                    vFechRet = IIf(IsDBNull(lRs.Fields("fechRet").Value), "", lRs.Fields("fechRet").Value)

                    If vNmResp = String.Empty Then
                        MsgBox("Nome do responsável pelas informações não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    If vCpfResp = String.Empty Then
                        MsgBox("CPF do responsável pelas informações não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    vPeriodo = vPeriodoApuracao

                Else
                    MsgBox("Registro não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False

                End If

            Else
                MsgBox("Registro não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False

            End If

            If Not lRs Is Nothing Then lRs.Close()

            ' A zero id stops the run. Any other id becomes a folder level in the output path used
            ' below.
            vIdArquivo = VerificarUltimoArquivoEnviado(4099)
            If vIdArquivo = 0 Then
                MsgBox("ID tabela Reinf não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            vId1 = "ID1"

            ' An 8-character root is padded with six zeros to 14 characters; a root of any other
            ' length is appended unchanged. The 14-digit timestamp and five more zeros follow.
            ' With an 8-character root the result is "ID1" plus 33 digits.
            If Len(vEmpregadornrInsc) = 8 Then
                zero = New String("0", 6)
                vId1 = vId1 & vEmpregadornrInsc & zero
            Else
                vId1 = vId1 & vEmpregadornrInsc
            End If

            vId1 = vId1 & Today.Year & Today.Month.ToString().PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            vId1 = vId1 & Microsoft.VisualBasic.TimeOfDay.Hour.ToString().PadLeft(2, "0") & Microsoft.VisualBasic.TimeOfDay.Minute.ToString().PadLeft(2, "0") & Microsoft.VisualBasic.TimeOfDay.Second.ToString().PadLeft(2, "0")
            zero = New String("0", 5)
            vId1 = vId1 & zero

            Dim vDataAtual As DateTime = DateTime.Now

            ' CreateDirectory also creates any missing parent levels of
            ' Diretorio\R4099\ddMMyyyy\<id>\Envio.
            If Not Directory.Exists(Diretorio & "\" & "R4099" & "\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\") Then
                Directory.CreateDirectory(Diretorio & "\" & "R4099" & "\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\")
            End If

            ' An older file with the same timestamped name is deleted first, so the TX2 holds only
            ' this run's lines.
            If File.Exists(Diretorio & "\" & "R4099" & "\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                File.Delete(Diretorio & "\" & "R4099" & "\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo)
            End If

            sql = "Select * From configuracoes_reinf "
            If classMySQL.Consultar(sql, lRs, True, True) Then
                If Not (lRs.EOF) Then

                    vAmbiente = Strings.Left(lRs.Fields("ambiente").Value.ToString().Trim, 2)
                    ideEventoverProc = IIf(IsDBNull(lRs.Fields("prefixo").Value), "", lRs.Fields("prefixo").Value)

                Else
                    MsgBox("Ambiente não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            Else
                MsgBox("Ambiente não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            If Not lRs Is Nothing Then lRs.Close()

            ' A non-empty prefix goes through CInt, which drops leading zeros and throws on
            ' non-numeric text. An empty or NULL prefix becomes "1".
            If ideEventoverProc <> String.Empty Then
                ideEventoverProc = CInt(ideEventoverProc)
            Else
                ideEventoverProc = "1"
            End If

            ' File number 1 is closed first in case an earlier run left it open; otherwise
            ' FileOpen on the same number would fail. Errors from closing a file that is not open
            ' are ignored.
            Try
                FileClose(1)
            Catch ex As Exception
            End Try
            ' Output mode creates the file or truncates it.
            FileOpen(1, Diretorio & "\" & "R4099" & "\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo, OpenMode.Output)

            ' The TX2 layout is a command line, then one name_N=value line per field, then a
            ' SALVARR4099 line that ends the record.
            vLinha = "INCLUIRR4099"
            PrintLine(1, TAB(0), vLinha)
            ' When the date text has the form dd/MM/yyyy, Right takes the four year digits and
            ' Mid(…,4,2) takes the month, giving yyyy-MM.
            vLinha = "perApur_3=" & Strings.Right(vPeriodo, 4) & "-" & Mid(vPeriodo, 4, 2)
            PrintLine(1, TAB(0), vLinha)
            vLinha = "tpAmb_4=" & CInt(vAmbiente)
            PrintLine(1, TAB(0), vLinha)
            vLinha = "procEmi_5=" & vProcEmi
            PrintLine(1, TAB(0), vLinha)
            vLinha = "verProc_6=" & ideEventoverProc
            PrintLine(1, TAB(0), vLinha)
            vLinha = "tpInsc_7=" & ideEmpregadortpInsc
            PrintLine(1, TAB(0), vLinha)
            vLinha = "nrInsc_8=" & vEmpregadornrInsc
            PrintLine(1, TAB(0), vLinha)
            vLinha = "nmResp_9=" & vNmResp
            PrintLine(1, TAB(0), vLinha)
            vLinha = "cpfResp_10=" & vCpfResp
            PrintLine(1, TAB(0), vLinha)
            vLinha = "telefone_11=" & vTelefone
            PrintLine(1, TAB(0), vLinha)
            vLinha = "email_12=" & vEmail
            PrintLine(1, TAB(0), vLinha)
            ' This field is written from the vTipoDeEvento argument, so the caller's value decides
            ' it.
            vLinha = "fechRet_13=" & vTipoDeEvento
            PrintLine(1, TAB(0), vLinha)

            vLinha = "SALVARR4099"
            PrintLine(1, TAB(0), vLinha)

            ' The file must be closed so its buffered lines are flushed before the converter reads
            ' it.
            Try
                FileClose(1)
            Catch ex As Exception
            End Try

            'GERAR ARQUIVO
            If Not tecnospeed_configuracao_componente_reinf() Then

                MsgBox("Componente não está configurado corretamente. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False

            End If

            Try
                FileClose(1)
            Catch ex As Exception
            End Try

            ' The conversion is given the .TX2 path. The next step expects the XML at the same
            ' path with the extension changed to .XML.
            If Not tecnospeed_gerar_xml_por_tx2_reinf(Diretorio & "\" & "R4099" & "\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then

                MsgBox("Erro na conversão do arquivo TXT em XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False

            End If


            Try
                FileClose(1)
            Catch ex As Exception
            End Try

            ' Signing reads the .XML file. The send below reads the signed file named with the
            ' _as.XML suffix.
            If Not tecnospeed_assinar_evento_reinf(Diretorio & "\" & "R4099" & "\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", ".XML")) Then

                MsgBox("Erro na assinatura do arquivo XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False

            End If

            ' These defaults are always overwritten by the send block below, on both success and
            ' exception.
            vProcStatus = "1"
            vProcStatusDescr = "ARQUIVO GERADO"

            Try

                vRetornoEnvio = tecnospeed_enviar_lote_eventos_reinf(Diretorio & "\" & "R4099" & "\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML"))

                If vRetornoEnvio = "500" Then

                    MsgBox("Erro de comunicação ao web services. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    vProcStatus = "500"
                    vProcStatusDescr = "Erro no serviço"
                    vRetXML = ""
                    vProtocolo = ""
                Else

                    ' Any other reply is read as "protocol|description". For "P|D", the protocol
                    ' is "P" and the description is "D". If there is no "|", InStr gives 0 and Mid
                    ' gets a length of -1. Mid then throws, and the Catch below records status
                    ' 500.
                    vProcStatus = "201"
                    vProcStatusDescr = Trim(Mid(vRetornoEnvio, InStr(vRetornoEnvio, "|", CompareMethod.Binary) + 1, Len(vRetornoEnvio)))
                    vRetXML = ""
                    vProtocolo = Trim(Mid(vRetornoEnvio, 1, InStr(vRetornoEnvio, "|", CompareMethod.Binary) - 1))

                End If

            Catch ex As Exception

                vProcStatus = "500"
                vProcStatusDescr = "Erro no serviço"
                vRetXML = ""
                vProtocolo = ""
            End Try


            ' The lot is queried only when a protocol was parsed. Its reply overwrites
            ' vRetornoEnvio, which is not read again here.
            If vProtocolo <> String.Empty Then
                vRetornoEnvio = tecnospeed_consultar_lote_eventos_reinf(vProtocolo, "4099", 0, False)
            End If

            vCaminhoXmlAssinado = Diretorio & "\" & "R4099" & "\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML")
            Dim vErroLeitura As Integer = 0
            ' The signed XML is parsed first with the general reader. If that returns "ERRO", the
            ' Reinf-specific reader is tried. A second "ERRO" stops the run before the transaction
            ' starts.
            vIdentificacaoEvento = ObterIdentificacaoEvento(vCaminhoXmlAssinado)
            If vIdentificacaoEvento = "ERRO" Then
                vErroLeitura = 1
            End If

            If vErroLeitura = 1 Then
                vIdentificacaoEvento = ObterIdentificacaoEventoReinf(vCaminhoXmlAssinado)
                If vIdentificacaoEvento = "ERRO" Then
                    MsgBox("Erro na obtenção da identificação do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            ' The insert, the id lookup and the eventos_reinf update are committed together. Each
            ' failure path below issues ROLLBACK, so either both rows change or neither does.
            classMySQL.Executar("START TRANSACTION;", True, True, 0)

            sql = "Insert Into " & Modulos.classPrincipal.mySqlDataBase & ".arquivo_reinf_r_4099 ("
            sql &= "tipo_inscricao, "
            sql &= "inscricao, "
            sql &= "class_tributaria, "
            sql &= "id_empresa_telefone, "
            sql &= "usuario, "
            sql &= "data_geracao, "
            sql &= "codigo_geracao, "
            sql &= "descricao_geracao, "
            sql &= "diretorio_geracao, "
            sql &= "nome_arquivo, "
            sql &= "texto_xml, "
            sql &= "id_lote, "
            sql &= "identificacao_evento "
            sql &= ") Values ( "
            sql &= "'" & EscaparTextoSql(ideEmpregadortpInsc) & "', "
            ' The formatted CNPJ is stored when present; otherwise the 8-character root is stored.
            If vCnpjFormatado <> String.Empty Then
                sql &= "'" & EscaparTextoSql(vCnpjFormatado) & "', "
            Else
                sql &= "'" & EscaparTextoSql(vEmpregadornrInsc) & "', "
            End If
            sql &= "'" & EscaparTextoSql(vClassTributaria) & "', "
            sql &= "'" & EscaparTextoSql(vIdEmpresaTelefone) & "', "
            sql &= "'" & EscaparTextoSql(classPrincipal.usuario.login) & "', "
            ' The timestamp is formatted as yyyy-MM-dd HH:mm:ss, which MySQL accepts as a DATETIME
            ' literal.
            sql &= "'" & Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss") & "', "
            sql &= "'" & EscaparTextoSql(vProcStatus) & "', "
            ' This inline escaping matches EscaparTextoSql: backslashes are doubled, then quotes.
            sql &= "'" & Replace(Replace(vProcStatusDescr, "\", "\\"), "'", "''") & "', "
            sql &= "'" & EscaparTextoSql(vCaminhoXmlAssinado) & "', "
            sql &= "'" & EscaparTextoSql(Replace(NomeArquivo, ".TX2", "_as.XML")) & "', "
            ' arquivo_xml_gerado is form-level state and is not assigned in this method.
            sql &= "'" & EscaparTextoSql(arquivo_xml_gerado) & "', "
            sql &= "'" & Replace(Replace(vProtocolo, "\", "\\"), "'", "''") & "', "
            sql &= "'" & EscaparTextoSql(vIdentificacaoEvento) & "' "
            sql &= ") "

            ' A failed insert rolls back right away, before LAST_INSERT_ID is read.
            If Not classMySQL.Executar(sql, True, True, 0) Then
                MsgBox("Erro ao salvar registro na tabela do EFD-Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' This takes the id generated by the insert above on this connection as the id of the
            ' row just inserted.
            sql = "Select LAST_INSERT_ID() As id "
            If classMySQL.Consultar(sql, lRs, True, True) Then
                If Not lRs.EOF Then
                    vIdEvento = IIf(IsDBNull(lRs.Fields("id").Value), 0, lRs.Fields("id").Value)
                Else
                    MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If
            If Not lRs Is Nothing Then lRs.Close()

            If vIdEvento > 0 Then

                ' The eventos_reinf row chosen by vPkey is linked to the new arquivo_reinf_r_4099
                ' id. The link stores the event code 4099 and the event type in info_complementar.
                sql = "Update " & Modulos.classPrincipal.mySqlDataBase & ".eventos_reinf "
                sql &= "SET id_evento_reinf = '" & vIdEvento & "', evento_arquivo_reinf = '4099', "
                sql &= "info_complementar = '" & vTipoDeEvento & "' "
                sql &= "WHERE pkey = '" & Replace(Replace(vPkey, "\", "\\"), "'", "''") & "' "

                If Not classMySQL.Executar(sql, True, True, 0) Then
                    MsgBox("Erro ao atualizar registro na tabela do Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                classMySQL.Executar("COMMIT;", True, True, 0)
                ' Status 201 becomes "1", so the check below passes. Status "500" is left
                ' unchanged, so a failed send is committed and then reported as an error.
                If vProcStatus <> "500" Then vProcStatus = 1

            Else

                MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Me.Cursor = Cursors.Default
                Return False

            End If

            ' Only a run whose send was parsed without error reaches the success message.
            If vProcStatus <> "1" Then
                MsgBox("Erro na geração do arquivo. " & NomeArquivo.Trim & ".", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            MsgBox("Arquivo " & NomeArquivo.Trim & " gerado com sucesso !", MsgBoxStyle.Information, "Fiscal.Net")

            Me.Cursor = Cursors.Default

            ' After a success, the event grid is reloaded. The mode decides whether it is filtered
            ' by the month text box, by the chosen event, by both, or by neither.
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
            ' This ROLLBACK is also issued when no transaction was started. That covers an
            ' exception thrown after START TRANSACTION, for example during the LAST_INSERT_ID
            ' lookup.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            classMySQL.Executar("ROLLBACK;", True, True, 0)
            Me.Cursor = Cursors.Default
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Nothing and DBNull both become an empty string. Backslashes are doubled before quotes, so
    ''' the backslash-escaping never touches the added quote characters. For example, a'b\c becomes
    ''' a''b\\c. Output is meant to sit between single quotes in the SQL text.
    ''' </summary>
    Private Shared Function EscaparTextoSql(valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return String.Empty
        Return Replace(Replace(CStr(valor), "\", "\\"), "'", "''")
    End Function


End Class
