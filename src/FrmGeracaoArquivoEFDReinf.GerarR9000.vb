' Builds, signs, sends and records an R9000 event. GerarR9000 reads the company row and the Reinf
' configuration, then writes a key=value TX2 text file. Component routines turn that file into
' XML, sign it as an _as.XML file and send it as a lot. The outcome is stored in
' arquivo_reinf_r_9000 and linked to the eventos_reinf row named by vPkey, both in one
' transaction. Every file lives in one folder built from Me.Diretorio, the generation date and the
' file id, and later steps find earlier output by changing the suffix of the base name set at the
' start.
Imports System.Data.OleDb
Imports ADODB
Imports System.IO
Imports System.Xml
Imports System.Runtime.InteropServices
Imports Modulos
Imports Modulos.classPrincipal
Imports Modulos.classFuncoes
Imports Modulos.classMySQL
Imports Microsoft.Win32
Imports System.Xml.Serialization

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after the rows are committed and the send step gave a lot reply; each
    ''' failure shows a message box, restores the default cursor and returns False. The incoming
    ''' vIdArquivo is overwritten by VerificarUltimoArquivoEnviado, so the caller's value is never
    ''' read.
    ''' </summary>
    Public Function GerarR9000(vTipoDeEvento As String, vRecibo As String, vPerApur As String, vIdArquivo As String, Optional ByVal vPkey As String = "") As Boolean
        Dim rst As Recordset
        Dim vId As String
        Dim codigoGeracao As String
        Dim descricaoRetorno As String
        Dim respostaEnvio As String
        Dim arquivoGerado As String
        Dim arquivoXml As String
        Dim vidLote As String
        Dim registro As String
        Dim codigoRetorno As String
        Dim id As String
        Dim identificacaoEvento As String
        Dim idGerado As String
        Dim sera_ativado As String
        Dim procEmi As String
        Dim cnpjEstab As String
        Dim nrInscricao As String
        Dim vNatureza_juridica As String
        Dim cnpj_cpf_formatado As String
        Dim vClass_tributaria As String
        Dim idEmpresa As String
        Try
            ' Date and time parts are zero-padded into R9000_ followed by yyyyMMddHHmmss; the same
            ' base later gets .TX2, _retorno.xml, .XML and _as.XML. Today and TimeOfDay are read
            ' separately.
            Me.NomeArquivo = "R9000_" & Today.Year & Today.Month.ToString().PadLeft(2, "0") & Today.Day.ToString().PadLeft(2, "0")
            Me.NomeArquivo = Me.NomeArquivo & TimeOfDay.Hour.ToString().PadLeft(2, "0") & TimeOfDay.Minute.ToString().PadLeft(2, "0") & TimeOfDay.Second.ToString().PadLeft(2, "0")
            Me.NomeArquivoRetorno = Me.NomeArquivo & "_retorno.xml"
            Me.NomeArquivo = Me.NomeArquivo & ".TX2"

            rst = New Recordset
            vId = String.Empty
            codigoGeracao = String.Empty
            descricaoRetorno = String.Empty
            respostaEnvio = String.Empty
            arquivoGerado = String.Empty
            arquivoXml = String.Empty
            vidLote = String.Empty
            registro = String.Empty
            codigoRetorno = String.Empty
            id = String.Empty
            identificacaoEvento = String.Empty
            idGerado = String.Empty
            sera_ativado = String.Empty
            procEmi = "1"
            cnpjEstab = String.Empty
            nrInscricao = String.Empty
            vNatureza_juridica = String.Empty
            cnpj_cpf_formatado = String.Empty
            vClass_tributaria = String.Empty
            idEmpresa = String.Empty

            ' Only type "2" demands a receipt; any other type goes on, and vRecibo, even if empty,
            ' is written to nrRecEvt_12.
            If vTipoDeEvento = "2" Then
                'Precisa checar se já existe um recibo
                If vRecibo = String.Empty Then
                    MsgBox("Recibo não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    Return False
                End If
            End If

            Me.Cursor = Cursors.WaitCursor

            ' Only the first Empresa row is read. If the query returns nothing, these variables
            ' stay empty and the checks below stop the method. cnpjEstab keeps only the first 8
            ' characters of the trimmed cnpj, so a 14-digit value becomes its 8-digit root, while
            ' nrInscricao keeps the full value.
            sql = "Select * From " & mySqlDataBase & ".`Empresa`"
            If classMySQL.Consultar(sql, rst, True, True) Then
                If Not rst.EOF Then
                    vNatureza_juridica = IIf(IsDBNull(rst.Fields("natureza_juridica").Value), "", rst.Fields("natureza_juridica").Value)
                    cnpjEstab = Mid(rst.Fields("cnpj").Value.ToString().Trim(), 1, 8)

                    nrInscricao = rst.Fields("cnpj").Value.ToString().Trim()

                    vClass_tributaria = IIf(IsDBNull(rst.Fields("class_tributaria").Value), "", rst.Fields("class_tributaria").Value)
                    cnpj_cpf_formatado = rst.Fields("cnpj_formatado").Value.ToString().Trim()
                    idEmpresa = rst.Fields("id").Value.ToString().Trim()
                End If
            End If
            If rst IsNot Nothing Then
                rst.Close()
            End If

            ' Each required company value is checked in turn, and the first one missing ends the
            ' method before any file or row is created.
            If vNatureza_juridica = String.Empty Then
                MsgBox("Natureza jurídica não localizada. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If cnpjEstab = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If nrInscricao = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            'VERIFICAR SE JÁ FOI ENVIADO UM ARQUIVO PARA ESTE LOTE DE TABELA
            vIdArquivo = VerificarUltimoArquivoEnviado(4080)
            ' A result of 0 from VerificarUltimoArquivoEnviado means no file id exists for this
            ' lot, and the folder path below cannot be built.
            If vIdArquivo = 0 Then
                MsgBox("ID tabela Reinf não localizada. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            'GERAR Ideevento AQUI
            'ID1 + CNPJ da empresa + (Data e hora do sistema) + (Sequencial de 5 posições completado com zeros à esquerda) 
            id = "ID1"
            ' An 8-character root is padded with six zeros to 14 digits. For root 12345678 the id
            ' is ID1 + 12345678000000 + yyyyMMddHHmmss + 00000, 36 characters in all.
            If Len(cnpjEstab) = 8 Then
                zero = New String("0", 6)
                id = id & cnpjEstab & zero
            Else
                id = id & cnpjEstab
            End If
            id = id & Today.Year & Today.Month.ToString().PadLeft(2, "0") & Today.Day.ToString().PadLeft(2, "0")
            id = id & TimeOfDay.Hour.ToString().PadLeft(2, "0") & TimeOfDay.Minute.ToString().PadLeft(2, "0") & TimeOfDay.Second.ToString().PadLeft(2, "0")
            zero = New String("0", 5)
            id = id & zero

            Dim data_geracao As Date
            data_geracao = Date.Now
            ' data_geracao is captured once so that every later path uses the same ddMMyyyy
            ' folder, even if the clock passes midnight during the run. The layout is
            ' Diretorio\R9000\ddMMyyyy\vIdArquivo\Envio\.
            If Not Directory.Exists(Me.Diretorio & "\R9000\" & Format(data_geracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\") Then
                System.IO.Directory.CreateDirectory(Me.Diretorio & "\R9000\" & Format(data_geracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\")
            End If
            ' Removes any earlier file with the same timestamped name before it is opened for
            ' output.
            If File.Exists(Me.Diretorio & "\R9000\" & Format(data_geracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                File.Delete(Me.Diretorio & "\R9000\" & Format(data_geracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo)
            End If

            'VERIFICAR O AMBIENTE DO ARQUIVO
            sql = "Select * From configuracoes_reinf "
            If classMySQL.Consultar(sql, rst, True, True) Then
                If Not rst.EOF Then
                    ' Only the first two characters of ambiente are kept, and they must be numeric
                    ' because tpAmb_4 runs them through CInt. An empty prefixo becomes "1" below,
                    ' while a non-numeric one makes CInt throw into the outer Catch.
                    vAmbiente = Strings.Left(rst.Fields("ambiente").Value.ToString().Trim(), 2)
                    ideEventoverProc = IIf(IsDBNull(rst.Fields("prefixo").Value), "", rst.Fields("prefixo").Value)
                Else
                    MsgBox("Ambiente não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If
            If rst IsNot Nothing Then
                rst.Close()
            End If

            If ideEventoverProc <> String.Empty Then
                ideEventoverProc = CInt(ideEventoverProc)
            Else
                ideEventoverProc = "1"
            End If

            'GERAR ARQUIVO TXT 

            'FINALIZAR ARQUIVOS ABERTOS
            Try
                ' File number 1 is closed in a swallowed Try so that FileOpen can reuse it; the
                ' error raised when nothing is open is ignored.
                FileClose(1)
            Catch ex As Exception

            End Try

            ' Output mode creates or truncates the file, and each PrintLine writes one line.
            FileOpen(1, Me.Diretorio & "\R9000\" & Format(data_geracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo, OpenMode.Output)

            ' The TX2 is a block opened by INCLUIRR9000 and closed by SALVARR9000, with one
            ' key_n=value line per field between them.
            registro = "INCLUIRR9000"
            PrintLine(1, TAB(0), registro)

            registro = "tpAmb_4=" & CInt(vAmbiente)
            PrintLine(1, TAB(0), registro)

            registro = "procEmi_5=" & procEmi
            PrintLine(1, TAB(0), registro)

            registro = "verProc_6=" & ideEventoverProc
            PrintLine(1, TAB(0), registro)

            ' ideEmpregadortpInsc is a form field that this method does not set. nrInsc_9 gets the
            ' 8-character root, not the full cnpj.
            registro = "tpInsc_8=" & ideEmpregadortpInsc
            PrintLine(1, TAB(0), registro)

            registro = "nrInsc_9=" & cnpjEstab
            PrintLine(1, TAB(0), registro)

            registro = "tpEvento_11=" & vTipoDeEvento
            PrintLine(1, TAB(0), registro)

            registro = "nrRecEvt_12=" & vRecibo
            PrintLine(1, TAB(0), registro)

            ' vPerApur is taken as yyyyMM, and the first four and next two characters are joined
            ' with a dash to give yyyy-MM.
            registro = "perApur_13=" & Strings.Left(vPerApur, 4) & "-" & Mid(vPerApur, 5, 2)
            PrintLine(1, TAB(0), registro)

            registro = "SALVARR9000"
            PrintLine(1, TAB(0), registro)

            'FINALIZAR ARQUIVOS ABERTOS
            Try
                ' Closing here flushes the text, so the converter reads the complete file.
                FileClose(1)
            Catch ex As Exception

            End Try

            ' The component must be configured before converting, signing or sending. A False
            ' result stops the method before any database work.
            If tecnospeed_configuracao_componente_reinf() = False Then
                MsgBox("Componente não está configurado corretamente. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            'FINALIZAR ARQUIVOS ABERTOS
            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' The converter reads the TX2, and the signing step that follows expects its XML at
            ' the same path with .XML in place of .TX2.
            If tecnospeed_gerar_xml_por_tx2_reinf(Me.Diretorio & "\R9000\" & Format(data_geracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) = False Then
                MsgBox("Erro na conversão do arquivo TXT em XML. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            'FINALIZAR ARQUIVOS ABERTOS
            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' Signing reads the .XML file, and the send and the stored record both use the _as.XML
            ' name, which is the signed output.
            If tecnospeed_assinar_evento_reinf(Me.Diretorio & "\R9000\" & Format(data_geracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", ".XML")) = False Then
                MsgBox("Erro na assinatura do arquivo XML. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' codigoGeracao moves from "1" to "500" on a failed send or to "201" on a reply, and
            ' it is set back to 1 after the commit only when it is not "500".
            codigoGeracao = "1"
            descricaoRetorno = "ARQUIVO GERADO"
            Try
                respostaEnvio = tecnospeed_enviar_lote_eventos_reinf(Me.Diretorio & "\R9000\" & Format(data_geracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML"))
                ' A literal "500" reply means the service failed. Any other reply is split at the
                ' first "|": "L1|Recebido" gives lot id "L1" and description "Recebido". With no
                ' "|", InStr returns 0, Mid gets length -1 and throws, and the Catch records it as
                ' a 500.
                If respostaEnvio = "500" Then
                    MsgBox("Erro de comunicação ao web services. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    codigoGeracao = "500"
                    descricaoRetorno = "Erro no serviço"
                    arquivoXml = ""
                    vidLote = ""
                Else
                    codigoGeracao = "201"
                    descricaoRetorno = Trim(Mid(respostaEnvio, InStr(respostaEnvio, "|") + 1, Len(respostaEnvio)))
                    arquivoXml = ""
                    vidLote = Trim(Mid(respostaEnvio, 1, InStr(respostaEnvio, "|") - 1))
                End If
            Catch ex As Exception
                codigoGeracao = "500"
                descricaoRetorno = "Erro no serviço"
                arquivoXml = ""
                vidLote = ""
            End Try

            ' The lot is queried only when the send returned a lot id.
            If vidLote <> String.Empty Then
                respostaEnvio = tecnospeed_consultar_lote_eventos_reinf(vidLote, "4080", 0, False)
            End If

            ' Path of the signed file. It is stored as diretorio_geracao and read to extract the
            ' event identification.
            arquivoGerado = Me.Diretorio & "\R9000\" & Format(data_geracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML")

            Dim erroLeitura As Integer
            erroLeitura = 0

            ' Two readers are tried in order, and each signals failure with the text "ERRO". The
            ' method stops only when both fail.
            identificacaoEvento = ObterIdentificacaoEvento(arquivoGerado)
            If identificacaoEvento = "ERRO" Then
                erroLeitura = 1
            End If

            If erroLeitura = 1 Then
                identificacaoEvento = ObterIdentificacaoEventoReinf(arquivoGerado)
                If identificacaoEvento = "ERRO" Then
                    MsgBox("Erro na obtenção da identificação do evento. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            'Executar o insert
            sql = "START TRANSACTION;"
            ' The insert and the eventos_reinf update form one transaction, and every failure from
            ' here on issues ROLLBACK.
            classMySQL.Executar(sql, True, True, 0)

            ' Each text value is passed through EscaparTextoSql before being placed between single
            ' quotes. inscricao prefers the formatted cnpj and falls back to the 8-character root.
            ' texto_xml comes from the form field arquivo_xml_gerado.
            sql = "Insert Into " & mySqlDataBase & ".arquivo_reinf_r_9000 ("
            sql += "tipo_inscricao, "
            sql += "inscricao, "
            sql += "class_tributaria, "
            sql += "id_arquivo, "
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
            sql += "'" & EscaparTextoSql(ideEmpregadortpInsc) & "', " 'tipo_inscricao
            If cnpj_cpf_formatado <> String.Empty Then
                sql += "'" & EscaparTextoSql(cnpj_cpf_formatado) & "', " 'inscricao
            Else
                sql += "'" & EscaparTextoSql(cnpjEstab) & "', " 'inscricao
            End If
            sql += "'" & EscaparTextoSql(vClass_tributaria) & "', " 'class_tributaria
            sql += "'" & EscaparTextoSql(vIdArquivo) & "', " 'id_arquivo
            sql += "'" & EscaparTextoSql(classPrincipal.usuario.login) & "', " 'usuario
            ' The data_geracao column gets the time of the insert, not the data_geracao variable
            ' used for the folder, so the two can differ.
            sql += "'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', " 'data_geracao
            sql += "'" & EscaparTextoSql(codigoGeracao) & "', " 'codigo_geracao
            sql += "'" & EscaparTextoSql(descricaoRetorno) & "', " 'descricao_geracao
            sql += "'" & EscaparTextoSql(arquivoGerado) & "', " 'diretorio_geracao
            sql += "'" & EscaparTextoSql(Replace(NomeArquivo, ".TX2", "_as.XML")) & "', " 'nome_arquivo
            sql += "'" & EscaparTextoSql(Me.arquivo_xml_gerado) & "', " 'texto_xml
            sql += "'" & EscaparTextoSql(vidLote) & "', " 'id_lote
            sql += "'" & EscaparTextoSql(identificacaoEvento) & "' " 'identificacao_evento
            sql += ") "

            If Not classMySQL.Executar(sql, True, True, 0) Then
                MsgBox("Erro ao salvar registro na tabela do EFD-Reinf.", vbCritical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' IIf turns a missing id into 0, which the check below treats as a failure.
            sql = "Select LAST_INSERT_ID() As id "
            ' In MySQL, LAST_INSERT_ID is kept per connection, so it must run right after the
            ' insert on the same connection to return this row's id.
            If classMySQL.Consultar(sql, rst, True, True) Then
                If Not rst.EOF Then
                    'Verificar se o mesmo é maior que zero
                    idGerado = IIf(IsDBNull(rst.Fields("id").Value), 0, rst.Fields("id").Value)
                Else
                    MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If
            If rst IsNot Nothing Then
                rst.Close()
            End If

            ' Only a positive id links the eventos_reinf row. When vPkey keeps its empty default,
            ' the WHERE looks for an empty pkey.
            If Val(idGerado) > 0 Then
                sql = "Update " & mySqlDataBase & ".eventos_reinf "
                sql += "SET id_evento_reinf = '" & EscaparTextoSql(idGerado) & "', evento_arquivo_reinf = '9000' "
                sql += "WHERE pkey = '" & EscaparTextoSql(vPkey) & "' "
                If Not classMySQL.Executar(sql, True, True, 0) Then
                    MsgBox("Erro ao atualizar registro na tabela do Reinf.", vbCritical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                Else
                    ' The commit happens before the send result is checked, so a failed send still
                    ' leaves a stored row with code 500, and the method then returns False.
                    classMySQL.Executar("COMMIT;", True, True, 0)
                    If codigoGeracao <> "500" Then codigoGeracao = 1
                End If
            Else
                MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Me.Cursor = Cursors.Default
                Return False
            End If

            If codigoGeracao <> "1" Then
                MsgBox("Erro na geração do arquivo. " & Me.NomeArquivo.Trim & ".", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            MsgBox("Arquivo " & Me.NomeArquivo.Trim & " gerado com sucesso !", vbInformation, "Fiscal.Net")
            Me.Cursor = Cursors.Default
            ' Refreshes the event list. Value 1 passes txtMesAno and vEventoIdentificacao, 2
            ' passes only vEventoIdentificacao, 3 passes only txtMesAno, and any other value
            ' passes neither.
            vTipoEventoIdentificacao = VerTipoConsultaEventosIdentificacao()
            If vTipoEventoIdentificacao = 1 Then
                Call CarregarEventosIdentificacao("", txtMesAno.Text.Trim(), vEventoIdentificacao)
            ElseIf vTipoEventoIdentificacao = 2 Then
                Call CarregarEventosIdentificacao("", "", vEventoIdentificacao)
            ElseIf vTipoEventoIdentificacao = 3 Then
                Call CarregarEventosIdentificacao("", txtMesAno.Text.Trim(), "")
            Else
                Call CarregarEventosIdentificacao("", "", "")
            End If
            Return True

        Catch ex As Exception
            ' ROLLBACK is issued for any exception, including those raised before START
            ' TRANSACTION ran.
            classMySQL.Executar("ROLLBACK;", True, True, 0)
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Nothing becomes an empty string. Backslashes are doubled because MySQL treats them as
    ''' escapes by default, and single quotes are doubled so the value stays inside its quotes:
    ''' a'b\c becomes a''b\\c.
    ''' </summary>
    Private Function EscaparTextoSql(ByVal valor As String) As String
        If valor Is Nothing Then
            Return ""
        End If
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' With an empty Try body the Catch is never reached, and the function ends without a Return,
    ''' so it yields the Boolean default False.
    ''' </summary>
    Public Function GerarR9001(Optional vTipoDeEvento As Integer = 1, Optional ByVal vRecibo As String = "") As Boolean
        Try
            'DESABILITADO
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same as GerarR9001: nothing runs, and the call yields False.
    ''' </summary>
    Public Function GerarR9005(Optional vTipoDeEvento As Integer = 1, Optional ByVal vRecibo As String = "") As Boolean
        Try
            'DESABILITADO
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

End Class
