' Builds the company's R1000 EFD-Reinf event, signs it, sends it, and records the outcome in
' MySQL. GerarR1000 reads the first Empresa row and the configuracoes_reinf row, and checks each
' required field in turn; the first gap shows a message box and returns False. It then writes a
' key=value TX2 file whose block depends on vTipoDeEvento. The file goes through the component
' helpers in order: configuration, TX2-to-XML conversion, signing and batch sending. Each step
' relies on the file name the previous one produced. Inside one transaction, the send result,
' signed file path and event identification are inserted into arquivo_reinf_r_1000 and linked to
' the eventos_reinf row keyed by vPkey.
Imports System.IO
Imports ADODB
Imports Modulos
Imports Modulos.classPrincipal

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the event was generated, sent without a 500 result, and recorded.
    ''' vTipoDeEvento selects the block: 1 writes INCLUIR, 2 ALTERAR, 3 EXCLUIR. vPkey picks the
    ''' eventos_reinf row to link, and vRecibo must be non-empty for types 2 and 3.
    ''' </summary>
    Public Function GerarR1000(vTipoDeEvento As Integer, Optional vPkey As String = "", Optional vRecibo As String = "") As Boolean
        ' Set right after START TRANSACTION and cleared after COMMIT, so the outer Catch rolls
        ' back only a transaction that is still open.
        Dim transacaoIniciada As Boolean = False
        Try
            ' The base name is "R1000_" plus the current date and time as yyyyMMddHHmmss, each
            ' part zero-padded; a time of 9:05:07 contributes "090507".
            NomeArquivo = "R1000_" & Date.Today.Year & Date.Today.Month.ToString.PadLeft(2, "0") & Date.Today.Day.ToString.PadLeft(2, "0")
            NomeArquivo = NomeArquivo & TimeOfDay.Hour.ToString.PadLeft(2, "0") & TimeOfDay.Minute.ToString.PadLeft(2, "0") & TimeOfDay.Second.ToString.PadLeft(2, "0")
            ' Both names share the timestamp base. The TX2 name is later turned into ".XML" and
            ' "_as.XML" by Replace, so the ".TX2" suffix must stay exactly as written.
            NomeArquivoRetorno = NomeArquivo & "_retorno.xml"
            NomeArquivo = NomeArquivo & ".TX2"
            '
            Dim rsEmitente As New ADODB.Recordset
            '
            Dim cStatus As String = String.Empty
            Dim cMotivo As String = String.Empty
            Dim strRetorno As String = String.Empty
            Dim caminho_xml_assinado As String = String.Empty
            Dim nRec As String = String.Empty
            Dim ultimo_recibo As String = String.Empty
            Dim identificacao_evento As String = String.Empty
            Dim id_evento_reinf As Long = 0
            '
            Dim id1 As String = String.Empty
            Dim cnpjEMPREGADOR As String = String.Empty
            Dim natureza_juridica As String = String.Empty
            Dim inscricaoEMPREGADOR As String = String.Empty
            Dim classificacao_tributaria As String = String.Empty
            Dim CLASSTRIB As String = String.Empty
            ' These three indicators are fixed digits and are written unescaped into both the TX2
            ' file and the insert.
            Dim INDESCRITURACAO As String = "0"
            Dim INDACORDOISENMULTA As String = "0"
            Dim INDSITPJ As String = "0"
            Dim NMCTT As String = String.Empty
            Dim CPFCTT As String = String.Empty
            Dim foneFIXO_24 As String = String.Empty
            Dim registro As String = String.Empty
            '
            cStatus = "0"
            cMotivo = String.Empty
            '
            If (vTipoDeEvento = "2" Or vTipoDeEvento = "3") Then
                If vRecibo = String.Empty Then
                    MsgBox("Recibo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Return False
                End If
            End If
            '
            Me.Cursor = Cursors.WaitCursor
            '
            sql = "Select * From " & mySqlDataBase & ".`Empresa`"
            If classMySQL.Consultar(sql, rsEmitente, True, True) = True Then
                If rsEmitente.EOF = False Then
                    ' DBNull values become empty strings, which the later checks treat as missing.
                    natureza_juridica = IIf(IsDBNull(rsEmitente.Fields("natureza_juridica").Value), "", rsEmitente.Fields("natureza_juridica").Value).ToString
                    If natureza_juridica <> String.Empty Then
                        ' When naturezasJuridicas starts with the legal-nature code, only the first 8
                        ' characters of the CNPJ (the root) are used, both for the event and for
                        ' the stored inscricao. Otherwise the full CNPJ goes into the event and
                        ' the formatted CNPJ is stored.
                        If InStr(naturezasJuridicas, natureza_juridica) = 1 Then
                            cnpjEMPREGADOR = Mid(rsEmitente.Fields("cnpj").Value.ToString.Trim, 1, 8)
                            inscricaoEMPREGADOR = Mid(rsEmitente.Fields("cnpj").Value.ToString.Trim, 1, 8)
                        Else
                            cnpjEMPREGADOR = rsEmitente.Fields("cnpj").Value.ToString.Trim
                            inscricaoEMPREGADOR = rsEmitente.Fields("cnpj_formatado").Value.ToString.Trim
                        End If
                    End If
                    '
                    data_inclusao = IIf(IsDBNull(rsEmitente.Fields("data_inscricao").Value), "", rsEmitente.Fields("data_inscricao").Value).ToString.Trim
                    classificacao_tributaria = IIf(IsDBNull(rsEmitente.Fields("class_tributaria").Value), "", rsEmitente.Fields("class_tributaria").Value)
                    ' Codes "02", "03" and "99" set the indicator to "1" and any other code to
                    ' "0". The indicator feeds both indDesoneracao_18 and the desoneracao column.
                    If classificacao_tributaria = "02" Or classificacao_tributaria = "03" Or classificacao_tributaria = "99" Then
                        CLASSTRIB = "1"
                    Else
                        CLASSTRIB = "0"
                    End If
                    NMCTT = IIf(IsDBNull(rsEmitente.Fields("nomePessoaContato").Value), "", rsEmitente.Fields("nomePessoaContato").Value).ToString.Trim
                    CPFCTT = IIf(IsDBNull(rsEmitente.Fields("cpfPessoaContato").Value), "", rsEmitente.Fields("cpfPessoaContato").Value).ToString.Trim
                    ' Area code and number are joined with no separator, so the length check below
                    ' accepts only 10 characters in total. A 2-digit area code plus an 8-digit
                    ' number passes; an 11-character result is rejected.
                    foneFIXO_24 = IIf(IsDBNull(rsEmitente.Fields("dddFoneContato").Value), "", rsEmitente.Fields("dddFoneContato").Value).ToString.Trim & IIf(IsDBNull(rsEmitente.Fields("FoneContato").Value), "", rsEmitente.Fields("FoneContato").Value).ToString.Trim
                End If
            End If
            ' The same Recordset object is reused for every later query, so it is closed after
            ' each one.
            If rsEmitente IsNot Nothing Then rsEmitente.Close()
            '
            If natureza_juridica = String.Empty Then
                MsgBox("Natureza jurídica não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            If cnpjEMPREGADOR = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            If inscricaoEMPREGADOR = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            If data_inclusao = String.Empty Then
                MsgBox("Data de inclusão não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            If classificacao_tributaria = String.Empty Then
                MsgBox("Classificação tributária não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            If NMCTT = String.Empty Then
                MsgBox("Nome do contato não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            If CPFCTT = String.Empty Then
                MsgBox("Cpf do contato não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            If Len(CPFCTT) <> 11 Then
                MsgBox("Cpf do contato em formato incorreto. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            If foneFIXO_24 = String.Empty Then
                MsgBox("Telefone do contato não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            If Len(foneFIXO_24) <> 10 Then
                MsgBox("Telefone do contato em formato incorreto. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            vIdArquivo = VerificarUltimoArquivoEnviado(1000)
            '
            If vIdArquivo = 0 Then
                MsgBox("ID tabela eSocial não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            id1 = "ID1"
            If Len(cnpjEMPREGADOR) = 8 Then
                zero = New String("0", 6)
                id1 = id1 & cnpjEMPREGADOR & zero
            Else
                id1 = id1 & cnpjEMPREGADOR
            End If
            id1 = id1 & Date.Today.Year & Date.Today.Month.ToString.PadLeft(2, "0") & Date.Today.Day.ToString.PadLeft(2, "0")
            id1 = id1 & TimeOfDay.Hour.ToString.PadLeft(2, "0") & TimeOfDay.Minute.ToString.PadLeft(2, "0") & TimeOfDay.Second.ToString.PadLeft(2, "0")
            zero = New String("0", 5)
            id1 = id1 & zero
            '
            Dim currentTime As DateTime = DateTime.Now
            '
            If Not Directory.Exists(Diretorio & "\R1000\" & Format(currentTime, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\") Then
                Directory.CreateDirectory(Diretorio & "\R1000\" & Format(currentTime, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\")
            End If
            '
            If File.Exists(Diretorio & "\R1000\" & Format(currentTime, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                File.Delete(Diretorio & "\R1000\" & Format(currentTime, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo)
            End If
            '
            sql = "Select * From configuracoes_reinf "
            If classMySQL.Consultar(sql, rsEmitente, True, True) = True Then
                If rsEmitente.EOF = False Then
                    ' Only the first two characters of ambiente are kept, and they are converted
                    ' with CInt for tpAmb_4, so the column must start with the numeric code.
                    vAmbiente = Strings.Left(rsEmitente.Fields("ambiente").Value.ToString.Trim, 2)
                    Dim prefixo As String = IIf(IsDBNull(rsEmitente.Fields("prefixo").Value), "", rsEmitente.Fields("prefixo").Value).ToString
                    ' A non-empty prefix becomes "<prefix>.0", which CInt below turns back into a
                    ' whole number stored as text, e.g. "3" becomes "3.0" and then "3". An empty
                    ' prefix falls back to "1".
                    ideEventoverProc = IIf(prefixo = String.Empty, "", prefixo & ".0")
                Else
                    MsgBox("Ambiente não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    rsEmitente.Close()
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If
            If rsEmitente IsNot Nothing Then rsEmitente.Close()
            If ideEventoverProc <> String.Empty Then
                ideEventoverProc = CInt(ideEventoverProc)
            Else
                ideEventoverProc = "1"
            End If
            '
            Try
                ' File number 1 is fixed. Closing it first releases a handle left open by an
                ' earlier failure, and any error from closing is ignored.
                FileClose(1)
            Catch ex As Exception
            End Try
            '
            FileOpen(1, Diretorio & "\R1000\" & Format(currentTime, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo, OpenMode.Output)
            If vTipoDeEvento = 1 Then
                registro = "INCLUIRR1000"
                PrintLine(1, TAB(0), registro)
                ' vAmbiente, ideEventoverProc and ideEmpregadortpInsc go through CInt. A
                ' non-numeric value throws into the outer Catch after the file has been opened.
                registro = "tpAmb_4=" & CInt(vAmbiente)
                PrintLine(1, TAB(0), registro)
                registro = "procEmi_5=" & "1"
                PrintLine(1, TAB(0), registro)
                registro = "verProc_6=" & CInt(ideEventoverProc)
                PrintLine(1, TAB(0), registro)
                registro = "tpInsc_8=" & CInt(ideEmpregadortpInsc)
                PrintLine(1, TAB(0), registro)
                registro = "nrInsc_9=" & cnpjEMPREGADOR
                PrintLine(1, TAB(0), registro)
                ' For a data_inclusao shaped dd/MM/yyyy this writes "yyyy-MM"; a value in any
                ' other layout yields a wrong period.
                registro = "iniValid_13=" & Mid(data_inclusao, 7, 4) & "-" & Mid(data_inclusao, 4, 2)
                PrintLine(1, TAB(0), registro)
                registro = "fimValid_14="
                PrintLine(1, TAB(0), registro)
                registro = "classTrib_16=" & classificacao_tributaria
                PrintLine(1, TAB(0), registro)
                registro = "indEscrituracao_17=" & INDESCRITURACAO
                PrintLine(1, TAB(0), registro)
                registro = "indDesoneracao_18=" & CLASSTRIB
                PrintLine(1, TAB(0), registro)
                registro = "indAcordoIsenMulta_19=" & INDACORDOISENMULTA
                PrintLine(1, TAB(0), registro)
                registro = "indSitPJ_20=" & INDSITPJ
                PrintLine(1, TAB(0), registro)
                registro = "nmCtt_22=" & NMCTT
                PrintLine(1, TAB(0), registro)
                registro = "cpfCtt_23=" & CPFCTT
                PrintLine(1, TAB(0), registro)
                registro = "foneFixo_24=" & foneFIXO_24
                PrintLine(1, TAB(0), registro)
                registro = "foneCel_25="
                PrintLine(1, TAB(0), registro)
                registro = "email_26="
                PrintLine(1, TAB(0), registro)
                registro = "ideEFR_34="
                PrintLine(1, TAB(0), registro)
                registro = "cnpjEFR_35="
                PrintLine(1, TAB(0), registro)
                ' The three extra empty fields are written only when versao_manual is exactly
                ' "2.1.01"; in the inclusion block they are numbered 36 to 38.
                If versao_manual = "2.1.01" Then
                    registro = "indUniao_36="
                    PrintLine(1, TAB(0), registro)
                    registro = "dtTransfFinsLucr_37="
                    PrintLine(1, TAB(0), registro)
                    registro = "dtObito_38="
                    PrintLine(1, TAB(0), registro)
                End If
                registro = "INCLUIRSOFTHOUSE_27"
                PrintLine(1, TAB(0), registro)
                ' The soft-house values are form-level fields that are not set in this method.
                registro = "cnpjSoftHouse_28=" & cnpj_sw_house
                PrintLine(1, TAB(0), registro)
                registro = "nmRazao_29=" & nome_sw_house
                PrintLine(1, TAB(0), registro)
                registro = "nmCont_30=" & contato_sw_house
                PrintLine(1, TAB(0), registro)
                registro = "telefone_31=" & fone_sw_house
                PrintLine(1, TAB(0), registro)
                registro = "email_32="
                PrintLine(1, TAB(0), registro)
                registro = "SALVARSOFTHOUSE_27"
                PrintLine(1, TAB(0), registro)
                registro = "SALVARR1000"
                PrintLine(1, TAB(0), registro)
            ElseIf vTipoDeEvento = 2 Then
                ' The alteration block repeats the inclusion fields but numbers the three extra
                ' fields 38 to 40. It also adds iniValid_36 and fimValid_37 after the soft-house
                ' group.
                registro = "ALTERARR1000"
                PrintLine(1, TAB(0), registro)
                registro = "tpAmb_4=" & CInt(vAmbiente)
                PrintLine(1, TAB(0), registro)
                registro = "procEmi_5=" & "1"
                PrintLine(1, TAB(0), registro)
                registro = "verProc_6=" & CInt(ideEventoverProc)
                PrintLine(1, TAB(0), registro)
                registro = "tpInsc_8=" & CInt(ideEmpregadortpInsc)
                PrintLine(1, TAB(0), registro)
                registro = "nrInsc_9=" & cnpjEMPREGADOR
                PrintLine(1, TAB(0), registro)
                registro = "iniValid_13=" & Mid(data_inclusao, 7, 4) & "-" & Mid(data_inclusao, 4, 2)
                PrintLine(1, TAB(0), registro)
                registro = "fimValid_14="
                PrintLine(1, TAB(0), registro)
                registro = "classTrib_16=" & classificacao_tributaria
                PrintLine(1, TAB(0), registro)
                registro = "indEscrituracao_17=" & INDESCRITURACAO
                PrintLine(1, TAB(0), registro)
                registro = "indDesoneracao_18=" & CLASSTRIB
                PrintLine(1, TAB(0), registro)
                registro = "indAcordoIsenMulta_19=" & INDACORDOISENMULTA
                PrintLine(1, TAB(0), registro)
                registro = "indSitPJ_20=" & INDSITPJ
                PrintLine(1, TAB(0), registro)
                registro = "nmCtt_22=" & NMCTT
                PrintLine(1, TAB(0), registro)
                registro = "cpfCtt_23=" & CPFCTT
                PrintLine(1, TAB(0), registro)
                registro = "foneFixo_24=" & foneFIXO_24
                PrintLine(1, TAB(0), registro)
                registro = "foneCel_25="
                PrintLine(1, TAB(0), registro)
                registro = "email_26="
                PrintLine(1, TAB(0), registro)
                registro = "ideEFR_34="
                PrintLine(1, TAB(0), registro)
                registro = "cnpjEFR_35="
                PrintLine(1, TAB(0), registro)
                If versao_manual = "2.1.01" Then
                    registro = "indUniao_38="
                    PrintLine(1, TAB(0), registro)
                    registro = "dtTransfFinsLucr_39="
                    PrintLine(1, TAB(0), registro)
                    registro = "dtObito_40="
                    PrintLine(1, TAB(0), registro)
                End If
                registro = "INCLUIRSOFTHOUSE_27"
                PrintLine(1, TAB(0), registro)
                registro = "cnpjSoftHouse_28=" & cnpj_sw_house
                PrintLine(1, TAB(0), registro)
                registro = "nmRazao_29=" & nome_sw_house
                PrintLine(1, TAB(0), registro)
                registro = "nmCont_30=" & contato_sw_house
                PrintLine(1, TAB(0), registro)
                registro = "telefone_31=" & fone_sw_house
                PrintLine(1, TAB(0), registro)
                registro = "email_32="
                PrintLine(1, TAB(0), registro)
                registro = "SALVARSOFTHOUSE_27"
                PrintLine(1, TAB(0), registro)
                '
                registro = "iniValid_36=" & Mid(data_inclusao, 7, 4) & "-" & Mid(data_inclusao, 4, 2)
                PrintLine(1, TAB(0), registro)
                registro = "fimValid_37="
                PrintLine(1, TAB(0), registro)
                registro = "SALVARR1000"
                PrintLine(1, TAB(0), registro)
            ElseIf vTipoDeEvento = 3 Then
                ' Exclusion writes only the identification and the validity period. For any
                ' vTipoDeEvento other than 1, 2 or 3, the file is created with no lines.
                registro = "EXCLUIRR1000"
                PrintLine(1, TAB(0), registro)
                registro = "tpAmb_4=" & CInt(vAmbiente)
                PrintLine(1, TAB(0), registro)
                registro = "procEmi_5=" & "1"
                PrintLine(1, TAB(0), registro)
                registro = "verProc_6=" & CInt(ideEventoverProc)
                PrintLine(1, TAB(0), registro)
                registro = "tpInsc_8=" & CInt(ideEmpregadortpInsc)
                PrintLine(1, TAB(0), registro)
                registro = "nrInsc_9=" & cnpjEMPREGADOR
                PrintLine(1, TAB(0), registro)
                registro = "iniValid_13=" & Mid(data_inclusao, 7, 4) & "-" & Mid(data_inclusao, 4, 2)
                PrintLine(1, TAB(0), registro)
                registro = "fimValid_14="
                PrintLine(1, TAB(0), registro)
                registro = "SALVARR1000"
                PrintLine(1, TAB(0), registro)
            End If
            Try
                ' Closing here flushes the TX2 file to disk before the component reads it.
                FileClose(1)
            Catch ex As Exception
            End Try
            '
            If tecnospeed_configuracao_componente_reinf() = False Then
                MsgBox("Componente não está configurado corretamente. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            Try
                FileClose(1)
            Catch ex As Exception
            End Try
            If tecnospeed_gerar_xml_por_tx2_reinf(Diretorio & "\R1000\" & Format(currentTime, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) = False Then
                MsgBox("Erro na conversão do arquivo TXT em XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            Try
                FileClose(1)
            Catch ex As Exception
            End Try
            ' For example, "R1000_<timestamp>.TX2" becomes "R1000_<timestamp>.XML" for signing and
            ' "R1000_<timestamp>_as.XML" for sending and storing.
            If tecnospeed_assinar_evento_reinf(Diretorio & "\R1000\" & Format(currentTime, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", ".XML")) = False Then
                MsgBox("Erro na assinatura do arquivo XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            cStatus = "1"
            cMotivo = "ARQUIVO GERADO"
            '
            Try
                ' A reply of "500" means a communication failure; any other reply is read as
                ' "receipt|message".
                strRetorno = tecnospeed_enviar_lote_eventos_reinf(Diretorio & "\R1000\" & Format(currentTime, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML"))
                ' ERRO
                If strRetorno = "500" Then
                    MsgBox("Erro de comunicação ao web services. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    cStatus = "500"
                    cMotivo = "Erro no serviço"
                    nRec = ""
                    ultimo_recibo = ""
                Else
                    cStatus = "201"
                    ' A reply "ABC|Lote recebido" gives cMotivo "Lote recebido" and ultimo_recibo
                    ' "ABC". A reply without "|" makes Mid get a length of -1, which throws and
                    ' lands in the Catch below as status 500.
                    cMotivo = Trim(Mid(strRetorno, InStr(strRetorno, "|") + 1, Len(strRetorno)))
                    nRec = ""
                    ultimo_recibo = Trim(Mid(strRetorno, 1, InStr(strRetorno, "|") - 1))
                End If
            Catch
                ' Any exception while sending is recorded as status 500 with an empty receipt, and
                ' the method carries on to store the row.
                cStatus = "500"
                cMotivo = "Erro no serviço"
                nRec = ""
                ultimo_recibo = ""
            End Try
            '
            If ultimo_recibo <> String.Empty Then
                ' The batch is queried only when a receipt came back from the send.
                strRetorno = tecnospeed_consultar_lote_eventos_reinf(ultimo_recibo, "1000", 0, False)
            End If
            '
            caminho_xml_assinado = Diretorio & "\R1000\" & Format(currentTime, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML")
            ' Both identification readers take the signed file. The second is tried only when the
            ' first returns the "ERRO" marker, and a second "ERRO" stops before anything is saved.
            Dim erroLeitura As Integer = 0
            identificacao_evento = ObterIdentificacaoEvento(caminho_xml_assinado)
            If identificacao_evento = "ERRO" Then
                erroLeitura = 1
            End If
            '
            If erroLeitura = 1 Then
                identificacao_evento = ObterIdentificacaoEventoReinf(caminho_xml_assinado)
                If identificacao_evento = "ERRO" Then
                    MsgBox("Erro na obtenção da identificação do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If
            '
            Call classMySQL.Executar("START TRANSACTION;", True, True, 0)
            transacaoIniciada = True
            '
            sql = "Insert Into " & mySqlDataBase & ".arquivo_reinf_r_1000 ("
            sql = sql & "tipo_inscricao, "
            sql = sql & "inscricao, "
            sql = sql & "class_tributaria, "
            sql = sql & "escrituracao, "
            sql = sql & "desoneracao, "
            sql = sql & "acordo_isencao_multa, "
            sql = sql & "situacao_pj, "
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
            sql = sql & "'" & Replace(Replace(ideEmpregadortpInsc, "\", "\\"), "'", "''") & "', "
            ' The empty-value check above already returns, so this column always receives
            ' inscricaoEMPREGADOR.
            If inscricaoEMPREGADOR <> String.Empty Then
                sql = sql & "'" & Replace(Replace(inscricaoEMPREGADOR, "\", "\\"), "'", "''") & "', "
            Else
                sql = sql & "'" & Replace(Replace(cnpjEMPREGADOR, "\", "\\"), "'", "''") & "', "
            End If
            sql = sql & "'" & Replace(Replace(classificacao_tributaria, "\", "\\"), "'", "''") & "', "
            sql = sql & "'" & INDESCRITURACAO & "', "
            sql = sql & "'" & CLASSTRIB & "', "
            sql = sql & "'" & INDACORDOISENMULTA & "', "
            sql = sql & "'" & INDSITPJ & "', "
            sql = sql & "'" & Replace(Replace(classPrincipal.usuario.login, "\", "\\"), "'", "''") & "', "
            ' data_geracao uses the time of insertion, not currentTime, so it can differ from the
            ' folder date and the file timestamp.
            sql = sql & "'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', "
            ' Stores "201" after a parsed reply or "500" after a failed send; a 500 row is still
            ' committed.
            sql = sql & "'" & cStatus & "', "
            sql = sql & "'" & Replace(Replace(cMotivo, "\", "\\"), "'", "''") & "', "
            sql = sql & "'" & Replace(Replace(caminho_xml_assinado, "\", "\\"), "'", "''") & "', "
            sql = sql & "'" & Replace(Replace(Replace(NomeArquivo, ".TX2", "_as.XML"), "\", "\\"), "'", "''") & "', "
            ' arquivo_xml_gerado is a form-level value that is not set in this method.
            sql = sql & "'" & Replace(Replace(arquivo_xml_gerado, "\", "\\"), "'", "''") & "', "
            ' id_lote receives the receipt from the send reply, or an empty string after a 500.
            sql = sql & "'" & Replace(Replace(ultimo_recibo, "\", "\\"), "'", "''") & "', "
            sql = sql & "'" & Replace(Replace(identificacao_evento, "\", "\\"), "'", "''") & "' "
            sql = sql & ") "
            '
            If classMySQL.Executar(sql, True, True, 0) = False Then
                MsgBox("Erro ao salvar registro na tabela do EFD-Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                Call classMySQL.Executar("ROLLBACK;", True, True, 0)
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            sql = "Select LAST_INSERT_ID() As id "
            If classMySQL.Consultar(sql, rsEmitente, True, True) = True Then
                If rsEmitente.EOF = False Then
                    ' A null id becomes 0, which the check below treats as failure and rolls back.
                    id_evento_reinf = IIf(IsDBNull(rsEmitente.Fields("id").Value), 0, rsEmitente.Fields("id").Value)
                Else
                    MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Call classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If
            If rsEmitente IsNot Nothing Then rsEmitente.Close()
            '
            If id_evento_reinf > 0 Then
                ' Links the eventos_reinf row whose pkey equals vPkey to the new
                ' arquivo_reinf_r_1000 id, under event code 1000.
                sql = "Update " & mySqlDataBase & ".eventos_reinf "
                sql = sql & "SET id_evento_reinf = '" & id_evento_reinf & "', "
                sql = sql & "evento_arquivo_reinf = '1000' "
                sql = sql & "WHERE pkey = '" & Replace(Replace(vPkey, "\", "\\"), "'", "''") & "' "
                '
                If classMySQL.Executar(sql, True, True, 0) = False Then
                    MsgBox("Erro ao atualizar registro na tabela do Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Call classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                '
                Call classMySQL.Executar("COMMIT;", True, True, 0)
                transacaoIniciada = False
                ' A batch that was not sent (500) keeps its code, so the check below fails and the
                ' event stays pending.
                If cStatus <> "500" Then cStatus = 1
            Else
                MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Call classMySQL.Executar("ROLLBACK;", True, True, 0)
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            If cStatus <> "1" Then
                MsgBox("Erro na geração do arquivo. " & NomeArquivo.Trim & ".", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            '
            MsgBox("Arquivo " & NomeArquivo.Trim & " gerado com sucesso !", MsgBoxStyle.Information, "Fiscal.Net")
            '
            Me.Cursor = Cursors.Default
            ' Focus returns to txtMesAno only on success.
            txtMesAno.Focus()
            Return True
            '
        Catch ex As Exception
            ' Rolls back only if a transaction is still open. Files already written under the
            ' Envio folder stay on disk either way.
            If transacaoIniciada Then Call classMySQL.Executar("ROLLBACK;", True, True, 0)
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

End Class
