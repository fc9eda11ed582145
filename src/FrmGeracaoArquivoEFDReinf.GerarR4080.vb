' Builds, signs and sends one EFD-Reinf R4080 event for a single retencao_recebimento row, then
' records the outcome in MySQL and reloads the form's grid. GerarR4080 reads the company from
' Empresa and the payment from retencao_recebimento, checks the required fields, and writes a TX2
' file of key_n=value lines between INCLUIR/SALVAR markers under
' Diretorio\R4080\ddMMyyyy\vIdArquivo\Envio. The tecnospeed_* helpers then run in a fixed order:
' configure, convert the TX2, sign the .XML and send the signed _as.XML, whose reply yields the
' lot id. Inside one transaction it inserts an arquivo_reinf_r_4080 row and points the
' eventos_reinf row matching vPkey at it. It depends on form-level state such as Diretorio,
' NomeArquivo, vIdArquivo, sql and ideEmpregadortpInsc, and it writes the TX2 through file number
' 1.
Imports ADODB
Imports System.IO
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos.classFuncoes
Imports Modulos.classTSReinf

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' GerarR4080 sets this to True before the TX2 is written and never reads it itself.
    ''' </summary>
    Private _blnHabilitaSelecao As Boolean
    ''' <summary>
    ''' GerarR4080 sets these to 4080 and 1; neither is read inside the method.
    ''' </summary>
    Private vTipoRegistro, vTipoRegistroSeq As Integer

#Region "REINF - EVENTOS PERIODICOS"

    ''' <summary>
    ''' Returns True only when the send did not end in status 500 and both database writes were
    ''' committed; every failure shows a message box and returns False. vTipoDeEvento 2 means a
    ''' retification that needs vRecibo, and any other value writes an original event. IdGeracao
    ''' selects the retencao_recebimento row, and vPkey selects the eventos_reinf row linked to the
    ''' new file record.
    ''' </summary>
    Public Function GerarR4080(IdGeracao As Integer, Optional vTipoDeEvento As Integer = 1, Optional vRecibo As String = "", Optional vPkey As String = "") As Boolean
        Try

            ' The stem is R4080_ followed by the four-digit year, then the two-digit month, day,
            ' hour, minute and second, so a run at 09:05:07 ends in 090507. Two runs in the same
            ' second get the same name.
            NomeArquivo = "R4080_" & Today.Year & Today.Month.ToString.PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            NomeArquivo = NomeArquivo & TimeOfDay.Hour.ToString.PadLeft(2, "0") & TimeOfDay.Minute.ToString.PadLeft(2, "0") & TimeOfDay.Second.ToString.PadLeft(2, "0")
            ' The return file shares the timestamped stem, so the .TX2, .XML, _as.XML and
            ' _retorno.xml files of one run can be matched by name.
            NomeArquivoRetorno = NomeArquivo & "_retorno.xml"

            NomeArquivo = NomeArquivo & ".TX2"

            'HABILITAR A INCLUSAO DE REGISTRO DA TABELA
            _blnHabilitaSelecao = True
            'TP DE REGISTRO
            vTipoRegistro = 4080
            vTipoRegistroSeq = 1

            Dim vRs As New ADODB.Recordset()
            Dim vConteudo As String = String.Empty

            Dim vCnpjContr As String = String.Empty
            Dim vDadosContrNomeRazao As String = String.Empty
            Dim vEvenPerApur As String = String.Empty
            Dim vEvenIndGuia As String = String.Empty
            Dim vIdeEmpregadoindRetif As String = String.Empty
            Dim vPerApur As String = String.Empty
            Dim vProcEmi As String = "1"
            Dim vIdeEventoverProc As String = String.Empty
            Dim vIdeEmpregadortpInsc As String = String.Empty
            Dim vIdeEmpregadonrInsc As String = String.Empty
            Dim vNatJurid As String = String.Empty
            Dim vCNPJEmpregador As String = String.Empty
            Dim vCNPJEstabelecimento As String = String.Empty
            Dim vTipoInscricao As String = String.Empty
            Dim vCodIdentificacao As String = String.Empty
            Dim vClassTributaria As String = String.Empty
            Dim vCodNaturezaJuridica As String = String.Empty
            Dim vNumeroInscricao As String = String.Empty
            Dim vInscricao As String = String.Empty
            Dim vCNPJFonte As String = String.Empty
            Dim vCNPJEstab As String = String.Empty
            Dim vIDEestab As String = String.Empty
            Dim vNatRend As String = String.Empty
            Dim vObserv As String = String.Empty
            Dim vDtFG As String = String.Empty
            Dim vVlrBruto As String = String.Empty
            Dim vVlrBaseIR As String = String.Empty
            Dim vVlrIR As String = String.Empty
            Dim vObserv2 As String = String.Empty
            Dim vTpProcRet As String = String.Empty
            Dim vNrProcRet As String = String.Empty
            Dim vCodSusp As String = String.Empty
            Dim vVlrBaseSuspIR As String = String.Empty
            Dim vVlrNIR As String = String.Empty
            Dim vVlrDepIR As String = String.Empty
            Dim vIdRetencaoRecebimento As String = String.Empty
            Dim vCodTipoPagamento As String = String.Empty
            Dim vId1 As String = String.Empty
            Dim ProtocoloEnvio As String = String.Empty
            Dim vIdLote As String = String.Empty
            Dim vIdEventoReinf As String = String.Empty

            ' vTipoDeEvento is an Integer, so "2" is converted for the comparison. A retification
            ' needs the receipt of the event it replaces. This check runs before the wait cursor
            ' is set, so it needs no cursor reset.
            If vTipoDeEvento = "2" Then
                If vRecibo = String.Empty Then
                    MsgBox("Recibo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Return False
                End If
            End If

            ' From here on, each early return sets the cursor back to Default, and so does the
            ' outer Catch.
            Cursor = Cursors.WaitCursor

            'dados do contribuinte
            sql = "Select * From " & classPrincipal.mySqlDataBase & ".`Empresa`"

            ' Only the first Empresa row is read. If the query fails or returns no row, every
            ' value stays empty and the natureza jurídica check below stops the run.
            If classMySQL.Consultar(sql, vRs, True, True) = True Then
                If Not vRs.EOF = True Then
                    vCodNaturezaJuridica = IIf(IsDBNull(vRs.Fields("natureza_juridica").Value), "", vRs.Fields("natureza_juridica").Value)
                    ' vNumeroInscricao keeps only the first eight characters of the trimmed CNPJ,
                    ' and vInscricao keeps the whole value. For a stored "12345678000199" they are
                    ' "12345678" and "12345678000199".
                    vNumeroInscricao = Mid(vRs.Fields("cnpj").Value.ToString.Trim, 1, 8)
                    vInscricao = vRs.Fields("cnpj").Value.ToString.Trim
                    vClassTributaria = IIf(IsDBNull(vRs("class_tributaria").Value), "", vRs("class_tributaria").Value)
                    ' cnpj_formatado is the preferred value for the inscricao column of the
                    ' arquivo_reinf_r_4080 insert.
                    vCNPJEmpregador = vRs.Fields("cnpj_formatado").Value.ToString.Trim
                    vIDEestab = vRs.Fields("id").Value.ToString.Trim
                End If
            End If

            If Not vRs Is Nothing Then
                If vRs.State = 1 Then
                    vRs.Close()
                End If
            End If

            If vCodNaturezaJuridica = String.Empty Then
                MsgBox("Natureza jurídica não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            If vNumeroInscricao = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            If vInscricao = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            'dados do evento
            sql = "Select "
            sql = sql & "id, "
            sql = sql & "cnpjFont, "
            sql = sql & "natRend, "
            ' observId is a constant empty column, so vObserv, and with it the observ_15 line, is
            ' always empty.
            sql = sql & "'' As observId, "
            sql = sql & "dtFG, "
            sql = sql & "vlrBruto, "
            sql = sql & "vlrBaseIR, "
            sql = sql & "vlrIR, "
            sql = sql & "observ, "
            sql = sql & "tpProcRet, "
            sql = sql & "nrProcRet, "
            sql = sql & "codSusp, "
            sql = sql & "vlrBaseSuspIR, "
            sql = sql & "vlrNIR, "
            sql = sql & "vlrDepIR "
            sql = sql & "From " & classPrincipal.mySqlDataBase & ".`retencao_recebimento` "
            ' The id is matched as a quoted literal, and only the first row returned is used.
            sql = sql & "Where id ='" & IdGeracao & "' "

            If classMySQL.Consultar(sql, vRs, True, True) = True Then
                If Not vRs.EOF = True Then
                    ' Null text columns become "" and null amounts become "0", so a missing amount
                    ' is sent as 0 and does not stop the run. The vlrBruto and vlrBaseIR checks
                    ' below fire only when the stored value converts to an empty string.
                    vIdRetencaoRecebimento = IIf(IsDBNull(vRs.Fields("id").Value), "0", vRs.Fields("id").Value)
                    vCNPJFonte = IIf(IsDBNull(vRs.Fields("cnpjFont").Value), "", vRs.Fields("cnpjFont").Value)
                    vNatRend = IIf(IsDBNull(vRs.Fields("natRend").Value), "", vRs.Fields("natRend").Value)
                    vObserv = IIf(IsDBNull(vRs.Fields("observId").Value), "", vRs.Fields("observId").Value)
                    vDtFG = IIf(IsDBNull(vRs.Fields("dtFG").Value), "", vRs.Fields("dtFG").Value)
                    vVlrBruto = IIf(IsDBNull(vRs.Fields("vlrBruto").Value), "0", vRs.Fields("vlrBruto").Value)
                    vVlrBaseIR = IIf(IsDBNull(vRs.Fields("vlrBaseIR").Value), "0", vRs.Fields("vlrBaseIR").Value)
                    vVlrIR = IIf(IsDBNull(vRs.Fields("vlrIR").Value), "0", vRs.Fields("vlrIR").Value)
                    vObserv2 = IIf(IsDBNull(vRs.Fields("observ").Value), "", vRs.Fields("observ").Value)
                    vTpProcRet = IIf(IsDBNull(vRs.Fields("tpProcRet").Value), "", vRs.Fields("tpProcRet").Value)
                    vNrProcRet = IIf(IsDBNull(vRs.Fields("nrProcRet").Value), "", vRs.Fields("nrProcRet").Value)
                    vCodSusp = IIf(IsDBNull(vRs.Fields("codSusp").Value), "", vRs.Fields("codSusp").Value)
                    vVlrBaseSuspIR = IIf(IsDBNull(vRs.Fields("vlrBaseSuspIR").Value), "0", vRs.Fields("vlrBaseSuspIR").Value)
                    vVlrNIR = IIf(IsDBNull(vRs.Fields("vlrNIR").Value), "0", vRs.Fields("vlrNIR").Value)
                    vVlrDepIR = IIf(IsDBNull(vRs.Fields("vlrDepIR").Value), "0", vRs.Fields("vlrDepIR").Value)

                    If vCNPJFonte = String.Empty Then
                        MsgBox("CNPJ da fonte pagadora do rendimento não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = Cursors.Default
                        Return False
                    End If

                    If vNatRend = String.Empty Then
                        MsgBox("Código da natureza do rendimento não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = Cursors.Default
                        Return False
                    End If

                    ' dtFG also supplies the period: it is copied to vPerApur and later sliced as
                    ' dd/MM/yyyy text.
                    If vDtFG = String.Empty Then
                        MsgBox("Data do recebimento não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = Cursors.Default
                        Return False
                    Else
                        vPerApur = vDtFG
                    End If

                    If vVlrBruto = String.Empty Then
                        MsgBox("Valor bruto não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = Cursors.Default
                        Return False
                    End If

                    If vVlrBaseIR = String.Empty Then
                        MsgBox("Valor da base do IR não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = Cursors.Default
                        Return False
                    End If

                    ' A process number is required only when a process type is present. With no
                    ' type, both fields are written empty.
                    If Not vTpProcRet = String.Empty Then
                        If vNrProcRet = String.Empty Then
                            MsgBox("Número do processo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                            Cursor = Cursors.Default
                            Return False
                        End If
                    End If

                Else
                    MsgBox("Registro não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Cursor = Cursors.Default
                    Return False
                End If
            Else
                MsgBox("Registro não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            ' The one recordset is reused for every query, so it is closed after each read; State
            ' 1 is ADO's adStateOpen.
            If Not vRs Is Nothing Then
                If vRs.State = 1 Then
                    vRs.Close()
                End If
            End If

            'RECUPERAR ID DO ARQUIVO EFD-Reinf
            vIdArquivo = VerificarUltimoArquivoEnviado(4080)

            ' VerificarUltimoArquivoEnviado(4080) supplies the numeric folder level. A result of 0
            ' stops the run before any file is written.
            If vIdArquivo = 0 Then
                MsgBox("ID tabela Reinf não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            'MONTAR ID TAG GERAL
            vId1 = "ID1"
            'CNPJ/CPF DO TRANSMISSOR 1:14
            If Len(vNumeroInscricao) = 8 Then
                zero = New String("0", 6)
                vId1 = vId1 & vNumeroInscricao & zero
            Else
                vId1 = vId1 & vNumeroInscricao
            End If
            'DATA 15:8
            vId1 = vId1 & Today.Year & Today.Month.ToString.PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            'HORA 23:6
            vId1 = vId1 & TimeOfDay.Hour.ToString.PadLeft(2, "0") & TimeOfDay.Minute.ToString.PadLeft(2, "0") & TimeOfDay.Second.ToString.PadLeft(2, "0")
            'SEQUENCIAL 29:5
            zero = New String("0", 5)
            vId1 = vId1 & zero

            'VERIFICAR SE O DIRETORIO EXISTE
            Dim data_hora_atual As DateTime = DateTime.Now
            ' CreateDirectory builds every missing level of the path. All paths below use the
            ' single data_hora_atual value, so they name the same dated folder throughout the run.
            If Not Directory.Exists(Diretorio & "\R4080\" & Format(data_hora_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\") Then
                Directory.CreateDirectory(Diretorio & "\R4080\" & Format(data_hora_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\")
            End If

            'se o arquivo existir apaga um arquivo
            If File.Exists(Diretorio & "\R4080\" & Format(data_hora_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                ' A file with the same name can only come from an earlier run in the same second
                ' with the same vIdArquivo, and that file is removed before the new TX2 is
                ' written.
                File.Delete(Diretorio & "\R4080\" & Format(data_hora_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo)
            End If

            'avisos para justificar
            vConteudo = ""

            'recuperar tipo de ambiente
            sql = "Select * From configuracoes_reinf "

            ' Only the first configuracoes_reinf row is read. vAmbiente keeps the first two
            ' characters of the trimmed ambiente text, which must begin with its numeric code: "2
            ' - ..." gives "2 ", and CInt later turns that into 2.
            If classMySQL.Consultar(sql, vRs, True, True) = True Then
                If Not vRs.EOF = True Then
                    vAmbiente = Strings.Left(vRs("ambiente").Value.ToString.Trim, 2)
                    ideEventoverProc = IIf(IsDBNull(vRs("prefixo").Value), "", vRs("prefixo").Value)
                Else
                    MsgBox("Ambiente não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Cursor = Cursors.Default
                    Return False
                End If
            End If

            If Not vRs Is Nothing Then
                If vRs.State = 1 Then
                    vRs.Close()
                End If
            End If

            ' prefixo goes through CInt and back to a string, so "03" becomes "3". A non-numeric
            ' prefix throws and ends in the outer Catch, and an empty one becomes "1".
            If ideEventoverProc <> String.Empty Then
                ideEventoverProc = CInt(ideEventoverProc)
            Else
                ideEventoverProc = "1"
            End If

            ' File number 1 may still be open from an earlier run that failed mid-write. Closing
            ' it lets FileOpen reuse the number, and the error from closing an unopened file is
            ' ignored.
            Try
                FileClose(1)
            Catch ex As Exception
            End Try

            ' Output mode creates or truncates the TX2, and each PrintLine below writes one line.
            FileOpen(1, Diretorio & "\R4080\" & Format(data_hora_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo, OpenMode.Output)

            'inicializar
            vConteudo = "INCLUIRR4080"
            ' INCLUIRR4080 opens the event and SALVARR4080 closes it. Every line in between is a
            ' key_n=value pair or a marker for a nested group.
            PrintLine(1, TAB(0), vConteudo)

            ' vTipoDeEvento 2 writes indRetif 2 plus the receipt being corrected. Any other value
            ' writes indRetif 1 with no receipt line.
            If vTipoDeEvento = 2 Then
                'indRetif_3
                vConteudo = "indRetif_3=2"
                PrintLine(1, TAB(0), vConteudo)
                'nrRecibo_4
                vConteudo = "nrRecibo_4=" & vRecibo
                PrintLine(1, TAB(0), vConteudo)
            Else
                'indRetif_3
                vConteudo = "indRetif_3=1"
                PrintLine(1, TAB(0), vConteudo)
            End If

            'perApur_5
            vConteudo = "perApur_5=" & Strings.Right(vPerApur, 4) & "-" & Mid(vPerApur, 4, 2)
            ' The last four characters of dtFG give the year and characters 4-5 give the month, so
            ' "dd/MM/yyyy" becomes "yyyy-MM".
            PrintLine(1, TAB(0), vConteudo)
            'tpAmb_6
            vConteudo = "tpAmb_6=" & CInt(vAmbiente)
            ' CInt ignores the trailing space left by the two-character slice of ambiente.
            PrintLine(1, TAB(0), vConteudo)
            'procEmi_7
            vConteudo = "procEmi_7=" & vProcEmi
            PrintLine(1, TAB(0), vConteudo)
            'verProc_8
            vConteudo = "verProc_8=" & ideEventoverProc
            PrintLine(1, TAB(0), vConteudo)

            ''EVENTO DE IDENTIFICACAO
            'tpInsc_9
            vConteudo = "tpInsc_9=" & ideEmpregadortpInsc
            ' tpInsc comes from ideEmpregadortpInsc, which this method never assigns, so it must
            ' already hold the inscription type when GerarR4080 runs. The same value goes into
            ' tipo_inscricao below.
            PrintLine(1, TAB(0), vConteudo)
            'nrInsc_10
            vConteudo = "nrInsc_10=" & vNumeroInscricao
            PrintLine(1, TAB(0), vConteudo)


            'estabelecimento
            'tpInscEstab_11
            vConteudo = "tpInscEstab_11=1"
            ' The establishment is always written with inscription type 1 and the full CNPJ, while
            ' nrInsc_10 carries only the eight-character root.
            PrintLine(1, TAB(0), vConteudo)
            'nrInscEstab_12
            vConteudo = "nrInscEstab_12=" & vInscricao
            PrintLine(1, TAB(0), vConteudo)


            'cnpjFont_13
            vConteudo = "cnpjFont_13=" & vCNPJFonte
            PrintLine(1, TAB(0), vConteudo)

            ' IDEREND_26 nests inside the event, INFOREC_27 inside IDEREND_26, and INFOPROCRET_28
            ' inside INFOREC_27. The SALVAR lines below close them innermost first.
            vConteudo = "INCLUIRIDEREND_26"
            PrintLine(1, TAB(0), vConteudo)

            'natRend_14
            vConteudo = "natRend_14=" & vNatRend
            PrintLine(1, TAB(0), vConteudo)

            'observ_15
            vConteudo = "observ_15=" & vObserv
            PrintLine(1, TAB(0), vConteudo)


            vConteudo = "INCLUIRINFOREC_27"
            PrintLine(1, TAB(0), vConteudo)
            'dtFG_16
            vConteudo = "dtFG_16=" & Strings.Right(vDtFG, 4) & "-" & Mid(vDtFG, 4, 2) & "-" & Strings.Left(vDtFG, 2)
            ' dtFG is rearranged from dd/MM/yyyy to yyyy-MM-dd using the same character positions
            ' as perApur.
            PrintLine(1, TAB(0), vConteudo)
            'vlrBruto_17
            vConteudo = "vlrBruto_17=" & vVlrBruto
            ' Amounts are written as the string conversion of the database value, with no rounding
            ' or formatting applied here.
            PrintLine(1, TAB(0), vConteudo)
            'vlrBaseIR_18
            vConteudo = "vlrBaseIR_18=" & vVlrBaseIR
            PrintLine(1, TAB(0), vConteudo)
            'vlrIR_19
            vConteudo = "vlrIR_19=" & vVlrIR
            PrintLine(1, TAB(0), vConteudo)
            'observ_26
            vConteudo = "observ_26=" & vObserv2
            PrintLine(1, TAB(0), vConteudo)

            ' The process group is written even when tpProcRet is empty. In that case each of its
            ' fields is empty or holds the "0" default.
            vConteudo = "INCLUIRINFOPROCRET_28"
            PrintLine(1, TAB(0), vConteudo)
            'tpProcRet_20
            vConteudo = "tpProcRet_20=" & vTpProcRet
            PrintLine(1, TAB(0), vConteudo)
            'nrProcRet_21
            vConteudo = "nrProcRet_21=" & vNrProcRet
            PrintLine(1, TAB(0), vConteudo)
            'codSusp_22
            vConteudo = "codSusp_22=" & vCodSusp
            PrintLine(1, TAB(0), vConteudo)
            'vlrBaseSuspIR_23
            vConteudo = "vlrBaseSuspIR_23=" & vVlrBaseSuspIR
            PrintLine(1, TAB(0), vConteudo)
            'vlrNIR_24
            vConteudo = "vlrNIR_24=" & vVlrNIR
            PrintLine(1, TAB(0), vConteudo)
            'vlrDepIR_25
            vConteudo = "vlrDepIR_25=" & vVlrDepIR
            PrintLine(1, TAB(0), vConteudo)

            vConteudo = "SALVARINFOPROCRET_28"
            PrintLine(1, TAB(0), vConteudo)
            vConteudo = "SALVARINFOREC_27"
            PrintLine(1, TAB(0), vConteudo)
            vConteudo = "SALVARIDEREND_26"
            PrintLine(1, TAB(0), vConteudo)

            'salvar
            vConteudo = "SALVARR4080"
            PrintLine(1, TAB(0), vConteudo)


            ' Closing file number 1 flushes the TX2, so the component reads the complete file.
            Try
                FileClose(1)
            Catch ex As Exception
            End Try

            'CONFIGURAR COMPONENTE
            If tecnospeed_configuracao_componente_reinf() = False Then
                ' If configuration fails, the run stops with only the TX2 on disk.
                MsgBox("Componente não está configurado corretamente. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If




            ' File number 1 is already closed at this point. The call only guards against a handle
            ' left open, and its error is ignored.
            Try
                FileClose(1)
            Catch ex As Exception
            End Try

            'CHAMAR AS FUNCOES DO COMPONENTE DA TECNOSPEED
            'ABRIR ARQUIVO
            If tecnospeed_gerar_xml_por_tx2_reinf(Diretorio & "\R4080\" & Format(data_hora_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) = False Then
                MsgBox("Erro na conversão do arquivo TXT em XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            Try
                FileClose(1)
            Catch ex As Exception
            End Try
            ' Conversion was given the .TX2 path. Signing uses the same path with .TX2 replaced by
            ' .XML, and sending uses _as.XML, so each step expects the previous one to have left
            ' its file under that name in the Envio folder.
            If tecnospeed_assinar_evento_reinf(Diretorio & "\R4080\" & Format(data_hora_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", ".XML")) = False Then
                MsgBox("Erro na assinatura do arquivo XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If


            'ENVIAR ARQUIVO AO RECEITA FEDERAL
            Dim vRetornoEnvio As String
            ' vStatusGeracao starts at "1", but the block below always replaces it with "201" or
            ' "500" before it is stored as codigo_geracao.
            Dim vStatusGeracao As String = "1"
            Dim vMsgGeracao As String = "ARQUIVO GERADO"

            Try

                vRetornoEnvio = tecnospeed_enviar_lote_eventos_reinf(Diretorio & "\R4080\" & Format(data_hora_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML"))

                ' "500" marks a communication failure. Any other reply is read as a lot id and a
                ' message split at the first "|".
                If vRetornoEnvio = "500" Then

                    MsgBox("Erro de comunicação ao web services. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    vStatusGeracao = "500"
                    vMsgGeracao = "Erro no serviço"
                    ProtocoloEnvio = ""
                    vIdLote = ""
                Else
                    'SUCESSO
                    vStatusGeracao = "201"
                    ' For the reply "abc|Lote recebido", vMsgGeracao becomes "Lote recebido" and
                    ' vIdLote becomes "abc".
                    vMsgGeracao = Trim(Mid(vRetornoEnvio, InStr(vRetornoEnvio, "|") + 1, Len(vRetornoEnvio)))
                    ProtocoloEnvio = ""
                    ' When the reply has no "|", InStr returns 0 and the length given to Mid is
                    ' -1. Mid then throws, and the Catch below records status 500.
                    vIdLote = Trim(Mid(vRetornoEnvio, 1, InStr(vRetornoEnvio, "|") - 1))
                End If

            Catch ex As Exception
                ' Any exception while sending or parsing is recorded like a communication error,
                ' with no lot id, and the run goes on to store a row.
                vStatusGeracao = "500"
                vMsgGeracao = "Erro no serviço"
                ProtocoloEnvio = ""
                vIdLote = ""
            End Try

            'SE O RECIBO NÃO ESTIVER VAZIO, ENTAO FAZEMOS A CONSULTA PARA AVISARMOS AO USUARIO SE ESTA TUDO OK
            If vIdLote <> String.Empty Then
                ' The lot is queried only when sending returned a lot id.
                vRetornoEnvio = tecnospeed_consultar_lote_eventos_reinf(vIdLote, "4080", 0, False)
            End If

            Dim vArquivoAssinado As String = Diretorio & "\R4080\" & Format(data_hora_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML")
            Dim vAchouErro As Integer = 0
            Dim vIdentificacaoEvento As String

            ' The identification is read with ObterIdentificacaoEvento first, then with
            ' ObterIdentificacaoEventoReinf if the first returns "ERRO". The run stops only when
            ' both fail, and it stops before anything is written to the database.
            vIdentificacaoEvento = ObterIdentificacaoEvento(vArquivoAssinado)

            If vIdentificacaoEvento = "ERRO" Then
                vAchouErro = 1
            End If

            If vAchouErro = 1 Then
                vIdentificacaoEvento = ObterIdentificacaoEventoReinf(vArquivoAssinado)
                If vIdentificacaoEvento = "ERRO" Then
                    MsgBox("Erro na obtenção da identificação do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Cursor = Cursors.Default
                    Return False
                End If
            End If

            ' The insert and the eventos_reinf update share one transaction. Each failure from
            ' here on sends ROLLBACK before returning, and COMMIT is sent only after both writes
            ' succeed.
            classMySQL.Executar("START TRANSACTION;", True, True, 0)

            'Inserir na tabela da efd-reinf
            sql = "Insert Into " & classPrincipal.mySqlDataBase & ".arquivo_reinf_r_4080 ("
            sql = sql & "tipo_inscricao, "
            sql = sql & "inscricao, "
            sql = sql & "class_tributaria, "
            sql = sql & "id_retencao_recebimento, "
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
            ' Each text value has its backslashes doubled before its single quotes are doubled, so
            ' MySQL reads it literally inside the quotes. Without that, a value ending in a
            ' backslash would escape its closing quote.
            sql = sql & "'" & Replace(Replace(ideEmpregadortpInsc, "\", "\\"), "'", "''") & "', "
            ' inscricao uses the formatted CNPJ and falls back to the eight-character root.
            If vCNPJEmpregador <> String.Empty Then
                sql = sql & "'" & Replace(Replace(vCNPJEmpregador, "\", "\\"), "'", "''") & "', "
            Else
                sql = sql & "'" & Replace(Replace(vNumeroInscricao, "\", "\\"), "'", "''") & "', "
            End If
            sql = sql & "'" & Replace(Replace(vClassTributaria, "\", "\\"), "'", "''") & "', "
            sql = sql & "'" & Replace(Replace(vIdRetencaoRecebimento, "\", "\\"), "'", "''") & "', "
            sql = sql & "'" & Replace(Replace(classPrincipal.usuario.login, "\", "\\"), "'", "''") & "', "
            ' data_geracao comes from the clock at insert time rather than from data_hora_atual,
            ' so it can differ slightly from the folder date and file name.
            sql = sql & "'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', "
            ' The row stores "201" or "500". The later change of vStatusGeracao to 1 affects only
            ' the local variable, not this row.
            sql = sql & "'" & vStatusGeracao & "', "
            sql = sql & "'" & Replace(Replace(vMsgGeracao, "\", "\\"), "'", "''") & "', "
            ' diretorio_geracao receives the full path of the signed _as.XML, and nome_arquivo
            ' receives only its file name.
            sql = sql & "'" & Replace(Replace(vArquivoAssinado, "\", "\\"), "'", "''") & "', "
            sql = sql & "'" & Replace(Replace(Replace(NomeArquivo, ".TX2", "_as.XML"), "\", "\\"), "'", "''") & "', "
            sql = sql & "'" & arquivo_xml_gerado & "', "
            sql = sql & "'" & Replace(Replace(vIdLote, "\", "\\"), "'", "''") & "', "
            sql = sql & "'" & Replace(Replace(vIdentificacaoEvento, "\", "\\"), "'", "''") & "' "
            sql = sql & ") "

            If classMySQL.Executar(sql, True, True, 0) = False Then
                MsgBox("Erro ao salvar registro na tabela do EFD-Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Cursor = Cursors.Default
                Return False
            End If

            'aqui vamos recuperar o id da tabela pelo XML gerado
            sql = "Select LAST_INSERT_ID() As id "

            ' The id generated by the insert above on this connection is taken as the row just
            ' inserted.
            If classMySQL.Consultar(sql, vRs, True, True) = True Then
                If Not vRs.EOF = True Then
                    vIdEventoReinf = IIf(IsDBNull(vRs.Fields("id").Value), 0, vRs.Fields("id").Value)
                Else
                    MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Cursor = Cursors.Default
                    Return False
                End If
            End If

            If Not vRs Is Nothing Then
                If vRs.State = 1 Then
                    vRs.Close()
                End If
            End If

            ' vIdEventoReinf holds the id as text, or 0 when LAST_INSERT_ID was null. A zero id
            ' takes the Else branch and rolls back the insert.
            If vIdEventoReinf > 0 Then
                sql = "Update " & classPrincipal.mySqlDataBase & ".eventos_reinf "
                ' The eventos_reinf row whose pkey equals vPkey is linked to the new
                ' arquivo_reinf_r_4080 id and tagged 4080.
                sql = sql & "SET id_evento_reinf = '" & vIdEventoReinf & "', evento_arquivo_reinf = '4080' "
                sql = sql & "WHERE pkey = '" & Replace(Replace(vPkey, "\", "\\"), "'", "''") & "' "

                If classMySQL.Executar(sql, True, True, 0) = False Then
                    MsgBox("Erro ao atualizar registro na tabela do Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Cursor = Cursors.Default
                    Return False
                Else
                    classMySQL.Executar("COMMIT;", True, True, 0)
                    ' A batch that was not sent (500) keeps its code, so the check below fails and
                    ' the event stays pending.
                    If vStatusGeracao <> "500" Then vStatusGeracao = 1
                End If
            Else
                MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Cursor = Cursors.Default
                Return False
            End If

            ' Reaching this point with anything other than "1" means the send returned 500. The
            ' row is already committed, but the user gets an error and the method returns False.
            If vStatusGeracao <> "1" Then
                MsgBox("Erro na geração do arquivo. " & NomeArquivo.Trim & ".", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            MsgBox("Arquivo " & NomeArquivo.Trim & " gerado com sucesso !", MsgBoxStyle.Information, "Fiscal.Net")

            Cursor = Cursors.Default

            'RECARREGAR GRID
            vTipoEventoIdentificacao = VerTipoConsultaEventosIdentificacao()

            ' The grid reload depends on VerTipoConsultaEventosIdentificacao. A result of 1 passes
            ' both the txtMesAno text and vEventoIdentificacao, 2 passes only
            ' vEventoIdentificacao, 3 passes only the month text, and any other value passes
            ' neither.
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
            ' ROLLBACK is sent for any exception. In MySQL, ROLLBACK has no effect when no
            ' transaction is open, for example before START TRANSACTION or after COMMIT.
            classMySQL.Executar("ROLLBACK;", True, True, 0)
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Cursor = Cursors.Default
            Return False
        End Try

    End Function

#End Region

End Class
