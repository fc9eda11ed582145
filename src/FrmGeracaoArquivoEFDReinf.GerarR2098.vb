' Builds, signs and submits a Reinf R-2098 event for one reporting period, then records the
' outcome in MySQL. GerarR2098 reads the company's CNPJ and legal nature, the last file id and the
' environment. It writes a TX2 key=value file in a dated folder, then passes it to component
' helpers that convert it to XML, sign it (the _as.XML file) and send it as a batch. The batch
' number, event identifier and signed XML are inserted into arquivo_reinf_r_2098 inside one
' transaction, and the new row id is then linked to the eventos_reinf row chosen by vPkey.
' Form-level state such as Diretorio, NomeArquivo, sql, vIdArquivo and vAmbiente is shared with
' the rest of this partial class.
Imports ADODB
Imports AutoUpdateBatch
Imports Modulos
Imports System.IO

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes a value fit inside a single-quoted MySQL literal. Backslashes are doubled first, so
    ''' the quotes doubled afterwards are not touched again. For example, O'Neil\A becomes
    ''' O''Neil\\A.
    ''' </summary>
    Private Function EscaparSql(valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' vPerApur is read as two month digits followed by four year digits, so 032024 becomes perApur
    ''' 2024-03. vPkey picks the eventos_reinf row to link. The function returns True only after the
    ''' commit with result code 1. Every failure path shows a message, restores the cursor and
    ''' returns False.
    ''' </summary>
    Public Function GerarR2098(vPerApur As String, _
                               Optional vTipoDeEvento As Integer = 1, _
                               Optional vRecibo As String = "", _
                               Optional vPkey As String = "") As Boolean
        Try

            ' The file stem is R2098_ followed by yyyyMMddHHmmss. At 5 Mar 2024 14:07:09 it is
            ' R2098_20240305140709, and both the .TX2 name and the _retorno.xml name derive from
            ' it.
            NomeArquivo = "R2098_" & Today.Year & Today.Month.ToString().PadLeft(2, "0") & Today.Day.ToString().PadLeft(2, "0")
            NomeArquivo = NomeArquivo & TimeOfDay.Hour.ToString().PadLeft(2, "0") & TimeOfDay.Minute.ToString().PadLeft(2, "0") & TimeOfDay.Second.ToString().PadLeft(2, "0")
            NomeArquivoRetorno = NomeArquivo & "_retorno.xml"
            NomeArquivo = NomeArquivo & ".TX2"

            Dim rst As New Recordset
            Dim vCodigoResultado As String = String.Empty
            Dim vDescricaoResultado As String = String.Empty
            Dim vId1 As String = String.Empty
            Dim arquivo_as_xml As String = String.Empty
            Dim vCodigoResultadoRetorno As String = String.Empty
            Dim vDescricaoResultadoRetorno As String = String.Empty
            Dim vRetornoEnvio As String = String.Empty
            Dim vCodigoEvento As String = String.Empty
            Dim vLinha As String = String.Empty
            Dim vNrLote As String = String.Empty
            Dim vErroLeitura As Integer
            Dim vId_Evento As Long = 0
            Dim vNatureza_juridica As String = String.Empty
            Dim vIdentificadorEvento As String = String.Empty
            Dim vCNPJ As String = String.Empty
            Dim vCNPJ_Formatado As String = String.Empty

            ' The result code stays "0" until signing succeeds. The final check against "1"
            ' decides between the success message and the error message.
            vCodigoResultado = "0"
            vDescricaoResultado = String.Empty

            Me.Cursor = Cursors.WaitCursor

            sql = "Select * From " & mySqlDataBase & ".`Empresa`"
            If classMySQL.Consultar(sql, rst, True, True) Then 'True = descarrega o DataSet
                If Not rst.EOF Then
                    vNatureza_juridica = IIf(IsDBNull(rst.Fields("natureza_juridica").Value),
                                                                  "",
                                                                  rst.Fields("natureza_juridica").Value)
                    If vNatureza_juridica <> String.Empty Then
                        ' The caller must set naturezasJuridicas beforehand. When naturezasJuridicas begins with the
                        ' company's legal nature code, only the 8-digit CNPJ root is reported;
                        ' otherwise the full CNPJ and its formatted form are used.
                        If InStr(naturezasJuridicas, vNatureza_juridica) = 1 Then
                            'Matriz
                            vCNPJ = Mid(rst.Fields("cnpj").Value.ToString.Trim, 1, 8)
                            ' For the head office, the formatted value is also the 8-character
                            ' root, so the insert later stores the root rather than a punctuated
                            ' CNPJ.
                            vCNPJ_Formatado = Mid(rst.Fields("cnpj").Value.ToString.Trim, 1, 8)
                        Else
                            'Filial
                            vCNPJ = rst.Fields("cnpj").Value.ToString.Trim
                            vCNPJ_Formatado = rst.Fields("cnpj_formatado").Value.ToString.Trim
                        End If
                    End If
                End If
            End If
            ' The same Recordset is reused by later queries, so it is closed after each one.
            If Not rst Is Nothing Then rst.Close()

            If vNatureza_juridica = String.Empty Then
                MsgBox("Natureza jurídica não localizada. Não é possível prosseguir.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' This can still be empty when the legal nature exists but the cnpj column is blank.
            If vCNPJ = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            'buscar o ultimo id da tabela do reinf para identificação do arquivo
            vIdArquivo = VerificarUltimoArquivoEnviado(2098)
            ' A zero result means no id was found. The id also names a folder level, so the run
            ' cannot continue without it.
            If vIdArquivo = 0 Then
                MsgBox("ID tabela eSocial não localizada. Não é possível prosseguir.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            '00000000000000
            vId1 = "ID1"
            ' The id is "ID1", then a 14-digit inscription (an 8-digit root padded with six
            ' zeros), then yyyyMMddHHmmss, then 00000. Root 12345678 at 2024-03-05 14:07:09 gives
            ' ID1123456780000002024030514070900000.
            If Len(vCNPJ) = 8 Then
                zero = New String("0", 6) 'Completar com 0 a esquerda
                vId1 = vId1 & vCNPJ & zero
            Else
                vId1 = vId1 & vCNPJ
            End If
            vId1 = vId1 & Today.Year & Today.Month.ToString().PadLeft(2, "0") & Today.Day.ToString().PadLeft(2, "0")
            vId1 = vId1 & TimeOfDay.Hour.ToString().PadLeft(2, "0") & TimeOfDay.Minute.ToString().PadLeft(2, "0") & TimeOfDay.Second.ToString().PadLeft(2, "0")
            zero = New String("0", 5) 'Completar com 0 a esquerda para consecutivo
            vId1 = vId1 & zero

            Dim vDataAtual As Date = Date.Now()
            ' vDataAtual is read once, so every path below uses the same ddMMyyyy folder even if
            ' the clock passes midnight during the run.
            If Not System.IO.Directory.Exists(Diretorio & "\R2098\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\") Then
                System.IO.Directory.CreateDirectory(Diretorio & "\R2098\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\")
            End If

            '-- se o arquivo existir, apaga para gerar novamente --'
            If IO.File.Exists(Diretorio & "\R2098\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) = True Then
                IO.File.Delete(Diretorio & "\R2098\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo)
            End If

            '-- verifica qual é o ambiente --'
            sql = "Select * From configuracoes_reinf "
            ' Only an empty configuration table stops the run here. The first two characters of
            ' ambiente are kept and later converted with CInt, so "02" is written as tpAmb_5=2.
            If classMySQL.Consultar(sql, rst, True, True) Then 'True = descarrega o DataSet
                If Not rst.EOF Then
                    vAmbiente = Strings.Left(rst.Fields("ambiente").Value.ToString.Trim, 2)
                    ideEventoverProc = IIf(IsDBNull(rst.Fields("prefixo").Value), "", rst.Fields("prefixo").Value)
                Else
                    MsgBox("Ambiente não localizado. Não é possível prosseguir.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If
            If Not rst Is Nothing Then rst.Close()
            If ideEventoverProc <> String.Empty Then
                ' A non-numeric prefixo makes CInt throw, which reaches the outer Catch. An empty
                ' prefixo defaults to version 1, and "03" is stored as "3".
                ideEventoverProc = CInt(ideEventoverProc)
            Else
                ideEventoverProc = "1"
            End If

            '-- abrir arquivo
            Try
                ' File number 1 may still be held by an earlier run, so it is released first and
                ' any error from closing is ignored.
                Call FileClose(1)
            Catch ex As Exception

            End Try
            FileOpen(1, Diretorio & "\R2098\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo, OpenMode.Output)

            ' The TX2 record opens with INCLUIRR2098 and ends with SALVARR2098. Each field in
            ' between is written as name_index=value on its own line. ideEmpregadortpInsc is form
            ' state that is not assigned in this method.
            vLinha = "INCLUIRR2098"
            PrintLine(1, TAB(0), vLinha)
            vLinha = "perApur_4=" & Strings.Right(vPerApur, 4) & "-" & Strings.Left(vPerApur, 2)
            PrintLine(1, TAB(0), vLinha)
            vLinha = "tpAmb_5=" & CInt(vAmbiente)
            PrintLine(1, TAB(0), vLinha)
            vLinha = "procEmi_6=" & "1"
            PrintLine(1, TAB(0), vLinha)
            vLinha = "verProc_7=" & CInt(ideEventoverProc)
            PrintLine(1, TAB(0), vLinha)
            vLinha = "tpInsc_9=" & CInt(ideEmpregadortpInsc)
            PrintLine(1, TAB(0), vLinha)
            vLinha = "nrInsc_10=" & vCNPJ
            PrintLine(1, TAB(0), vLinha)
            vLinha = "SALVARR2098"
            PrintLine(1, TAB(0), vLinha)

            '-- fecha arquivo
            Try
                Call FileClose(1)
            Catch ex As Exception

            End Try

            ' The component must be configured after the TX2 is closed and before conversion. A
            ' failure here leaves the TX2 on disk.
            If tecnospeed_configuracao_componente_reinf() = False Then
                MsgBox("Componente não está configurado corretamente. Não é possível prosseguir.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            Try
                Call FileClose(1)
            Catch ex As Exception

            End Try
            ' The next steps expect the converter to write a .XML file beside the TX2 and the
            ' signer to write _as.XML beside that. These are the paths the code passes to them.
            If tecnospeed_gerar_xml_por_tx2_reinf(Diretorio & "\R2098\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) = False Then
                MsgBox("Erro na conversão do arquivo TXT em XML. Não é possível prosseguir.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            Try
                Call FileClose(1)
            Catch ex As Exception

            End Try
            If tecnospeed_assinar_evento_reinf(Diretorio & "\R2098\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", ".XML")) = False Then
                MsgBox("Erro na assinatura do arquivo XML. Não é possível prosseguir.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            vCodigoResultado = "1"
            vDescricaoResultado = "ARQUIVO GERADO"

            'Enviar o XML para o Web Services
            vRetornoEnvio = tecnospeed_enviar_lote_eventos_reinf(Diretorio & "\R2098\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML"))
            ' "500" marks a communication failure, but the run still continues. The row is
            ' recorded with code 500, and the error message comes after the commit.
            If vRetornoEnvio = "500" Then
                MsgBox("Erro de comunicação ao web services. Não é possível prosseguir.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Fiscal.Net")
                vCodigoResultado = "500"
                vDescricaoResultado = "Erro no serviço"
                vCodigoEvento = ""
                vNrLote = ""
            Else
                vCodigoResultado = "201"
                ' Any other reply is split at its first "|": 12345|Lote recebido gives batch 12345
                ' and description "Lote recebido". A reply without "|" makes Mid receive length
                ' -1, which throws into the outer Catch.
                vDescricaoResultado = Trim(Mid(vRetornoEnvio, InStr(vRetornoEnvio, "|") + 1, Len(vRetornoEnvio)))
                vCodigoEvento = ""
                vNrLote = Trim(Mid(vRetornoEnvio, 1, InStr(vRetornoEnvio, "|") - 1))
            End If

            ' The batch query runs only when a batch number was parsed, so a 500 reply skips it.
            If vNrLote <> String.Empty Then
                'Consultar Evento
                vRetornoEnvio = tecnospeed_consultar_lote_eventos_reinf(vNrLote, "2098", 0, False)
            End If

            arquivo_as_xml = Diretorio & "\R2098\" & Format(vDataAtual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML")
            vErroLeitura = 0
            ' The signed file is read with two different readers, and "ERRO" is the failure
            ' sentinel. Only when both return it does the run stop.
            vIdentificadorEvento = ObterIdentificacaoEvento(arquivo_as_xml)
            If vIdentificadorEvento = "ERRO" Then
                vErroLeitura = 1
            End If
            If vErroLeitura = 1 Then
                vIdentificadorEvento = ObterIdentificacaoEventoReinf(arquivo_as_xml)
                If vIdentificadorEvento = "ERRO" Then
                    MsgBox("Erro na obtenção da identificação do evento. Não é possível prosseguir.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            '-- insere informações na tabela --'
            classMySQL.Executar("START TRANSACTION;", True, True, 0)
            ' The insert runs inside the transaction started just above. Each failure from here on
            ' issues ROLLBACK before returning.
            sql = "Insert Into " & mySqlDataBase & ".arquivo_reinf_r_2098 ("
            sql = sql & "tipo_inscricao, "
            sql = sql & "inscricao, "
            sql = sql & "periodo_apuracao, "
            sql = sql & "usuario, "
            sql = sql & "data_geracao, "
            sql = sql & "codigo_geracao, "
            sql = sql & "descricao_geracao, "
            sql = sql & "diretorio_geracao, "
            sql = sql & "nome_arquivo, "
            sql = sql & "texto_xml, "
            sql = sql & "id_lote, "
            sql = sql & "identificacao_evento "
            sql = sql & ") Values ( "
            sql = sql & "'" & EscaparSql(ideEmpregadortpInsc) & "', "
            ' The formatted CNPJ is preferred, with the raw one used only when the formatted value
            ' is empty.
            If vCNPJ_Formatado <> String.Empty Then
                sql = sql & "'" & EscaparSql(vCNPJ_Formatado) & "', "
            Else
                sql = sql & "'" & EscaparSql(vCNPJ) & "', "
            End If
            sql = sql & "'" & EscaparSql(vPerApur) & "', "
            sql = sql & "'" & EscaparSql(classPrincipal.usuario.login) & "', "
            ' A fresh Date.Now is taken here rather than vDataAtual, so data_geracao can differ
            ' from the folder date.
            sql = sql & "'" & Format(Date.Now(), "yyyy-MM-dd HH:mm:ss") & "', "
            sql = sql & "'" & EscaparSql(vCodigoResultado) & "', "
            sql = sql & "'" & EscaparSql(vDescricaoResultado) & "', "
            sql = sql & "'" & EscaparSql(arquivo_as_xml) & "', "
            sql = sql & "'" & EscaparSql(Replace(NomeArquivo, ".TX2", "_as.XML")) & "', "
            ' arquivo_xml_gerado is form-level state that is not assigned in this method.
            sql = sql & "'" & EscaparSql(arquivo_xml_gerado) & "', "
            sql = sql & "'" & EscaparSql(vNrLote) & "', "
            sql = sql & "'" & EscaparSql(vIdentificadorEvento) & "' "
            sql = sql & ") "
            If Not classMySQL.Executar(sql, True, True, 0) Then
                MsgBox("Erro ao salvar registro na tabela do EFD-Reinf.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' This runs inside the same transaction, right after the insert. The id it generated is
            ' taken as the row just written and is then linked to the eventos_reinf row by pkey.
            sql = "Select LAST_INSERT_ID() As id "
            If classMySQL.Consultar(sql, rst, True, True) Then 'True = descarrega o DataSet
                If Not rst.EOF Then
                    ' A null id becomes 0, which the check below treats as a failure and rolls
                    ' back.
                    vId_Evento = IIf(IsDBNull(rst.Fields("id").Value),
                                     0,
                                     rst.Fields("id").Value)
                Else
                    MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If
            If Not rst Is Nothing Then rst.Close()

            If vId_Evento > 0 Then
                'atualizar tabela de eventos do reinf
                sql = "Update " & mySqlDataBase & ".eventos_reinf "
                ' The eventos_reinf row is tagged with the new id and the event code 2098. If
                ' vPkey matches no row, nothing is updated and the commit still proceeds.
                sql = sql & "SET id_evento_reinf = '" & vId_Evento & "', evento_arquivo_reinf = '2098' "
                sql = sql & "WHERE pkey = '" & EscaparSql(vPkey) & "' "
                If Not classMySQL.Executar(sql, True, True, 0) Then
                    MsgBox("Erro ao atualizar registro na tabela do Reinf.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                ' The commit happens only after both the insert and the update succeed. A 201
                ' reply is normalised to "1" here, while "500" is kept.
                classMySQL.Executar("COMMIT;", True, True, 0)
                If vCodigoResultado <> "500" Then vCodigoResultado = 1
            Else
                MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' Reaching this check with "500" means the database row was already committed, yet the
            ' user sees a generation error and False is returned.
            If vCodigoResultado <> "1" Then
                MsgBox("Erro na geração do arquivo. " & NomeArquivo.Trim & ".", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            MsgBox("Arquivo " & NomeArquivo.Trim & " gerado com sucesso !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Fiscal.Net")
            Me.Cursor = Cursors.Default
            Return True

        Catch ex As Exception
            ' Any exception lands here, including those from CInt, Mid or file I/O. ROLLBACK is
            ' sent whether or not the transaction had begun.
            classMySQL.Executar("ROLLBACK;", True, True, 0)
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

    Public Function GerarR2030(vperApur As String, vCNPJ As String, _
                               Optional vTipoDeEvento As Integer = 1, _
                               Optional vRecibo As String = "") As Boolean


    End Function

    Public Function GerarR2040(vperApur As String, vCNPJ As String, _
                               Optional vTipoDeEvento As Integer = 1, _
                               Optional vRecibo As String = "") As Boolean


    End Function

    Public Function GerarR2050(vperApur As String, vCNPJ As String, _
                               Optional vTipoDeEvento As Integer = 1, _
                               Optional vRecibo As String = "") As Boolean


    End Function

    Public Function GerarR2055(vperApur As String, vCNPJ As String, _
                               Optional vTipoDeEvento As Integer = 1, _
                               Optional vRecibo As String = "") As Boolean


    End Function

End Class
