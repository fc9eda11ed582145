' Builds, signs and sends one EFD-Reinf R-4040 event for a single beneficiary payment record, then
' logs the outcome in the database. GerarR4040 first reads the company row, the payment row and
' the Reinf settings, and stops with a message at the first missing value. It then writes a TX2
' text file of INCLUIR/SALVAR blocks. That file is passed in order to the component helpers for
' XML conversion, signing, batch sending and batch lookup. The result goes into
' arquivo_reinf_r_4040 inside a transaction, the new row's id is linked to the eventos_reinf row
' keyed by vPkey, and the event list on the form is reloaded.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Xml
Imports System.Security
Imports ADODB
Imports Modulos
Imports Modulos.modRotinasTXT
Imports Modulos.classPrincipal
Imports GemBox.Spreadsheet

Imports ReinfClientX
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class FrmGeracaoArquivoEFDReinf

    ''' <summary>
    ''' Returns True only after the batch was accepted and both database writes were committed.
    ''' vIdGeracao is the id of the pagamento_beneficiario row. vTipoDeEvento 2 marks a
    ''' rectification that must carry vRecibo, and any other value writes an original event. vPkey
    ''' selects the eventos_reinf row that is updated at the end.
    ''' </summary>
    Public Function GerarR4040(vIdGeracao As Integer, Optional vTipoDeEvento As Integer = 1, Optional vRecibo As String = "", Optional vPkey As String = "") As Boolean
        ' Set right after START TRANSACTION and cleared after COMMIT, so the outer Catch rolls
        ' back only while a transaction is open.
        Dim vTransacaoAberta As Boolean = False
        'Função gera txt da escrituração contabil (reinf) 
        Try
            ' The name is "R4040_" followed by a zero-padded yyyyMMddHHmmss stamp. At 09:05:03 the
            ' time part is "090503", so two runs within the same second get the same name.
            NomeArquivo = "R4040_" & Today.Year & Today.Month.ToString.PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            NomeArquivo = NomeArquivo & TimeOfDay.Hour.ToString.PadLeft(2, "0") & TimeOfDay.Minute.ToString.PadLeft(2, "0") & TimeOfDay.Second.ToString.PadLeft(2, "0")

            NomeArquivoRetorno = NomeArquivo & "_retorno.xml"

            ' The converted and signed files reuse this base name, swapping ".TX2" for ".XML" and
            ' "_as.XML".
            NomeArquivo = NomeArquivo & ".TX2"

            Dim rst As New ADODB.Recordset
            Dim vTexto As String = String.Empty
            Dim vretorno_lote As String = String.Empty
            Dim identificadorevento As String = String.Empty
            Dim vUltId As String = String.Empty
            Dim id As String = String.Empty
            Dim cpfbenef As String = String.Empty
            Dim nome As String = String.Empty
            Dim natRend As String = String.Empty
            Dim dtFg As String = String.Empty
            Dim vlrliq As String = String.Empty
            Dim vlrbaseir As String = String.Empty
            Dim vlrir As String = String.Empty
            Dim dtescrcont As String = String.Empty
            Dim descr As String = String.Empty
            Dim tpprocass As String = String.Empty
            Dim nrprocass As String = String.Empty
            Dim codsusp As String = String.Empty
            Dim vlrbasesuspir As String = String.Empty
            Dim vlrnir As String = String.Empty
            Dim vlrdepir As String = String.Empty


            Dim ideEvtAdicperApur As String = String.Empty
            ' Written as procEmi_7. It is fixed at 1 and never read from data.
            Dim ideEvtAdicprocEmi As String = "1"
            Dim ideEmpregadorCpfCnpj As String = String.Empty
            Dim ideEmpregadorCpfCnpjFormat As String = String.Empty
            Dim natJur As String = String.Empty
            Dim ideEmpregadorCnpjFormat As String = String.Empty
            Dim classtrib As String = String.Empty
            Dim IdEmpresa As String = String.Empty


            ' A rectification cannot be built without the receipt of the event it replaces, so the
            ' check runs before any query.
            If vTipoDeEvento = "2" Then
                If vRecibo = String.Empty Then
                    MsgBox("Recibo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Return False
                End If
            End If

            ' Each early return below resets the cursor to Default before leaving.
            Cursor = Cursors.WaitCursor

            '---  VERIFICAR DADOS DO EMPREGADOR

            sql = "Select * From " & mySqlDataBase & ".`Empresa`"

            ' Only the first row of Empresa is read. If the query fails or the table is empty, the
            ' fields stay empty and the checks below stop the run.
            If classMySQL.Consultar(sql, rst, True, True) Then
                If Not rst.EOF Then
                    natJur = If(IsDBNull(rst.Fields("natureza_juridica").Value), "", rst.Fields("natureza_juridica").Value.ToString)
                    ' The first 8 characters of the trimmed CNPJ (the root) become nrInsc_10. The
                    ' full trimmed value is used as nrInscEstab_12.
                    ideEmpregadorCpfCnpj = Mid(rst.Fields("cnpj").Value.ToString.Trim, 1, 8)
                    ideEmpregadorCpfCnpjFormat = rst.Fields("cnpj").Value.ToString.Trim
                    ' An empty class_tributaria is allowed. It is only stored in the log row and
                    ' not validated.
                    classtrib = If(IsDBNull(rst.Fields("class_tributaria").Value), "", rst.Fields("class_tributaria").Value)
                    ' Preferred over the 8-character root when the log row is inserted.
                    ideEmpregadorCnpjFormat = rst.Fields("cnpj_formatado").Value.ToString.Trim
                    IdEmpresa = rst.Fields("id").Value.ToString.Trim
                End If
            End If
            ' The same Recordset object is reused for every query, so it is closed between them.
            If rst IsNot Nothing Then rst.Close()

            ' These three checks run in order, and only the first failing one is reported.
            If natJur = String.Empty Then
                MsgBox("Natureza jurídica não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            If ideEmpregadorCpfCnpj = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            If ideEmpregadorCpfCnpjFormat = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            '----  VERIFICAR DADOS DO PAGAMENTO AOS BENEFICIÁRIOS

            sql = "Select "

            sql &= "pb.id, "
            sql &= "pb.cpf_benef As cnpjBenef, "
            sql &= "pb.nome_benef As nmBenef, "
            sql &= "pb.natRend, "
            sql &= "pb.dtFG, "
            ' The same vlrRendBruto column feeds both vlrLiq and vlrBaseIR, and dtFG is also read
            ' again as dtEscrCont.
            sql &= "pb.vlrRendBruto as vlrLiq, "
            sql &= "pb.vlrRendBruto as vlrBaseIR, "
            sql &= "pb.vlrIR, "
            sql &= "pb.dtFG as dtEscrCont, "
            sql &= "pb.descr, "
            sql &= "pb.tpProcRet, "
            sql &= "pb.nrProcRet, "
            sql &= "pb.codSusp, "
            sql &= "pb.vlrBaseSuspIR, "
            sql &= "pb.vlrNIR, "
            sql &= "pb.vlrDepIR "

            sql &= "From " & mySqlDataBase & ".`pagamento_beneficiario` pb "
            ' Exactly one payment row is expected. Only the first row of the result is read.
            sql &= "Where pb.id = '" & vIdGeracao & "' "

            If classMySQL.Consultar(sql, rst, True, True) Then
                If Not rst.EOF Then
                    ' NULL numeric columns default to "0,00", with a comma as the decimal
                    ' separator, and a NULL description defaults to "NI". Because of these
                    ' defaults, the empty checks on those fields below trip only when the column
                    ' holds an empty string.
                    id = If(IsDBNull(rst.Fields("id").Value), "0", rst.Fields("id").Value)
                    cpfbenef = If(IsDBNull(rst.Fields("cnpjBenef").Value), "", rst.Fields("cnpjBenef").Value)
                    nome = If(IsDBNull(rst.Fields("nmBenef").Value), "", rst.Fields("nmBenef").Value)
                    natRend = If(IsDBNull(rst.Fields("natRend").Value), "", rst.Fields("natRend").Value)
                    dtFg = If(IsDBNull(rst.Fields("dtFG").Value), "", rst.Fields("dtFG").Value)
                    vlrliq = If(IsDBNull(rst.Fields("vlrLiq").Value), "0,00", rst.Fields("vlrLiq").Value)
                    vlrbaseir = If(IsDBNull(rst.Fields("vlrBaseIR").Value), "0,00", rst.Fields("vlrBaseIR").Value)
                    vlrir = If(IsDBNull(rst.Fields("vlrIR").Value), "0,00", rst.Fields("vlrIR").Value)
                    dtescrcont = If(IsDBNull(rst.Fields("dtEscrCont").Value), "", rst.Fields("dtEscrCont").Value)
                    descr = If(IsDBNull(rst.Fields("descr").Value), "NI", rst.Fields("descr").Value)
                    tpprocass = If(IsDBNull(rst.Fields("tpProcRet").Value), "", rst.Fields("tpProcRet").Value)
                    nrprocass = If(IsDBNull(rst.Fields("nrProcRet").Value), "", rst.Fields("nrProcRet").Value)
                    codsusp = If(IsDBNull(rst.Fields("codSusp").Value), "", rst.Fields("codSusp").Value)
                    vlrbasesuspir = If(IsDBNull(rst.Fields("vlrBaseSuspIR").Value), "0,00", rst.Fields("vlrBaseSuspIR").Value)
                    vlrnir = If(IsDBNull(rst.Fields("vlrNIR").Value), "0,00", rst.Fields("vlrNIR").Value)
                    vlrdepir = If(IsDBNull(rst.Fields("vlrDepIR").Value), "0,00", rst.Fields("vlrDepIR").Value)


                    ' The beneficiary fields are checked in this order, and the first empty one
                    ' ends the run.
                    If cpfbenef = String.Empty Then
                        MsgBox("CNPJ Do beneficiário não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = Cursors.Default
                        Return False
                    End If

                    If nome = String.Empty Then
                        MsgBox("Nome Do beneficiário não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = Cursors.Default
                        Return False
                    End If

                    If natRend = String.Empty Then
                        MsgBox("Código da natureza do rendimento não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = Cursors.Default
                        Return False
                    End If

                    If dtFg = String.Empty Then
                        MsgBox("Data Do fato gerador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = Cursors.Default
                        Return False
                    End If

                    ' The apuration period comes from the date of the taxable event, and is
                    ' formatted later as year-month.
                    ideEvtAdicperApur = dtFg

                    If vlrliq = String.Empty Then
                        MsgBox("Valor líquido não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = Cursors.Default
                        Return False
                    End If

                    If vlrbaseir = String.Empty Then
                        MsgBox("Valor da base de cálculo do imposto de renda não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = Cursors.Default
                        Return False
                    End If

                    If descr = String.Empty Then
                        MsgBox("Descrição do pagamento não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = Cursors.Default
                        Return False
                    End If

                    ' A process type without a process number is rejected. A number without a type
                    ' passes here, but the PROCRET values are then written empty further down.
                    If tpprocass <> String.Empty Then
                        If nrprocass = String.Empty Then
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
            ' Every branch that leaves the block above without a row has already returned, so the
            ' close is reached only after a successful read.
            If rst IsNot Nothing Then rst.Close()
            '-----

            '---- Verificar última consulta de tabelas Reinf
            vIdArquivo = VerificarUltimoArquivoEnviado(4040)
            ' This value also names a folder level in the output path, so zero stops the run
            ' before any file is created.
            If vIdArquivo = 0 Then
                MsgBox("ID tabela Reinf não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If
            '---

            'identificador evento
            identificadorevento = "ID1"

            ' For an 8-digit root, six zeros pad it to 14 characters, giving "ID1" + 14 + 14-digit
            ' timestamp + "00000" = 36 characters. A root of any other length is appended as is.
            If Len(ideEmpregadorCpfCnpj) = 8 Then
                zero = New String("0", 6)
                identificadorevento &= ideEmpregadorCpfCnpj & zero
            Else
                identificadorevento &= ideEmpregadorCpfCnpj
            End If

            identificadorevento &= Today.Year & Today.Month.ToString.PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            identificadorevento &= TimeOfDay.Hour.ToString.PadLeft(2, "0") & TimeOfDay.Minute.ToString.PadLeft(2, "0") & TimeOfDay.Second.ToString.PadLeft(2, "0")

            ' identificadorevento is built here but is not written to the TX2 file or the log row
            ' below.
            zero = New String("0", 5)
            identificadorevento &= zero
            '-----

            Dim data_atual As Date = Date.Now
            'verifica se existe o diretorio, se não existir o cria. 
            If Not Directory.Exists(Diretorio & "\R4040\" & Format(data_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\") Then
                Directory.CreateDirectory(Diretorio & "\R4040\" & Format(data_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\")
            End If

            'verifica se o arquivo existe, se existir apaga o mesmo. 
            If File.Exists(Diretorio & "\R4040\" & Format(data_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                ' A leftover file with the same second-stamped name is removed so the output
                ' starts empty.
                File.Delete(Diretorio & "\R4040\" & Format(data_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo)
            End If

            '---- Verificar Ambiente Reinf

            sql = "Select * From configuracoes_reinf "

            ' Only the first configuration row is used. A failed query falls through with
            ' vAmbiente and ideEventoverProc unchanged from earlier values.
            If classMySQL.Consultar(sql, rst, True, True) Then
                If Not rst.EOF Then
                    ' Only the first two characters of ambiente are kept, and they must be numeric
                    ' because CInt is applied when tpAmb_6 is written.
                    vAmbiente = Strings.Left(rst.Fields("ambiente").Value.ToString.Trim, 2)
                    ideEventoverProc = If(IsDBNull(rst.Fields("prefixo").Value), "", rst.Fields("prefixo").Value)
                Else
                    MsgBox("Ambiente não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Cursor = Cursors.Default
                    Return False
                End If
            End If
            If rst IsNot Nothing Then rst.Close()

            ' A numeric prefix is normalised through CInt, so "002" becomes "2", and an empty
            ' prefix defaults to "1". A non-numeric prefix throws and ends in the outer Catch.
            If ideEventoverProc <> String.Empty Then
                ideEventoverProc = CInt(ideEventoverProc)
            Else
                ideEventoverProc = "1"
            End If

            '----

            'Cria o arquivo e imprime seu cabeçalho
            Try
                ' File number 1 is closed in case an earlier run left it open. The error raised
                ' when it is not open is ignored.
                FileClose(1)
            Catch ex As Exception

            End Try

            ' Output mode truncates or creates the file. Every PrintLine below writes to handle 1
            ' as a complete line.
            FileOpen(1, Diretorio & "\R4040\" & Format(data_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo, OpenMode.Output)

            'Trata dados Cabeçalho
            Dim vlinha As String = "INCLUIRR4040"
            ' The TX2 layout opens a block with INCLUIR<name>, lists key_n=value lines, and closes
            ' it with SALVAR<name>. The blocks must close in reverse order of opening.
            PrintLine(1, TAB(0), vlinha)
            If vTipoDeEvento = 2 Then
                vlinha = "indRetif_3= 2"
                PrintLine(1, TAB(0), vlinha)
                vlinha = "nrRecibo_4=" & vRecibo
                PrintLine(1, TAB(0), vlinha)
            Else
                vlinha = "indRetif_3=1"
                PrintLine(1, TAB(0), vlinha)
            End If

            ' dtFg is read as dd/MM/yyyy by position: the last four characters give the year and
            ' characters 4–5 give the month, so the period becomes yyyy-MM.
            vlinha = "perApur_5=" & Strings.Right(ideEvtAdicperApur, 4) & "-" & Mid(ideEvtAdicperApur, 4, 2)
            PrintLine(1, TAB(0), vlinha)

            vlinha = "tpAmb_6=" & CInt(vAmbiente)
            PrintLine(1, TAB(0), vlinha)

            vlinha = "procEmi_7=" & ideEvtAdicprocEmi
            PrintLine(1, TAB(0), vlinha)

            vlinha = "verProc_8=" & ideEventoverProc
            PrintLine(1, TAB(0), vlinha)

            ' ideEmpregadortpInsc is not set in this method. It is read from the class as it
            ' stands and is also stored in the log row.
            vlinha = "tpInsc_9=" & ideEmpregadortpInsc
            PrintLine(1, TAB(0), vlinha)

            vlinha = "nrInsc_10=" & ideEmpregadorCpfCnpj
            PrintLine(1, TAB(0), vlinha)

            vlinha = "tpInscEstab_11=1"
            PrintLine(1, TAB(0), vlinha)

            vlinha = "nrInscEstab_12=" & ideEmpregadorCpfCnpjFormat
            PrintLine(1, TAB(0), vlinha)

            ' The tag is written with an empty value.
            vlinha = "ideEvtAdic_25="

            PrintLine(1, TAB(0), vlinha)

            'Trata dados detalhe
            vlinha = "INCLUIRIDENAT_100"
            PrintLine(1, TAB(0), vlinha)

            vlinha = "natRend_13=" & natRend
            PrintLine(1, TAB(0), vlinha)

            vlinha = "INCLUIRINFOPGTO_150"
            PrintLine(1, TAB(0), vlinha)

            ' The date is rearranged from dd/MM/yyyy to yyyy-MM-dd by position, with the day taken
            ' from the first two characters.
            vlinha = "dtFG_14=" & Strings.Right(dtFg, 4) & "-" & Mid(dtFg, 4, 2) & "-" & Strings.Left(dtFg, 2)
            PrintLine(1, TAB(0), vlinha)

            ' vlrLiq is filled only for natures 19001 and 19009. Every other nature writes the key
            ' with no value.
            If natRend = "19001" Or natRend = "19009" Then
                vlinha = "vlrLiq_15=" & vlrliq
            Else
                vlinha = "vlrLiq_15="
            End If
            PrintLine(1, TAB(0), vlinha)

            vlinha = "vlrBaseIR_16=" & vlrbaseir
            PrintLine(1, TAB(0), vlinha)

            vlinha = "vlrIR_17=" & vlrir
            PrintLine(1, TAB(0), vlinha)

            ' The bookkeeping date is written only for nature 12052, using the same rearrangement
            ' as dtFG.
            If natRend = "12052" Then
                vlinha = "dtEscrCont_26=" & Strings.Right(dtescrcont, 4) & "-" & Mid(dtescrcont, 4, 2) & "-" & Strings.Left(dtescrcont, 2)
            Else
                vlinha = "dtEscrCont_26="
            End If
            PrintLine(1, TAB(0), vlinha)

            vlinha = "descr_18=" & descr
            PrintLine(1, TAB(0), vlinha)

            vlinha = "INCLUIRPROCRET_200"
            PrintLine(1, TAB(0), vlinha)
            ' The process values are written only when type, number and suspension code are all
            ' present. Otherwise every PROCRET key is written empty, including the three amounts.
            If tpprocass <> "" And nrprocass <> "" And codsusp <> "" Then
                vlinha = "tpProcRet_19=" & tpprocass
                PrintLine(1, TAB(0), vlinha)

                vlinha = "nrProcRet_20=" & nrprocass
                PrintLine(1, TAB(0), vlinha)

                vlinha = "codSusp_21=" & codsusp
                PrintLine(1, TAB(0), vlinha)

                vlinha = "vlrBaseSuspIR_22=" & vlrbasesuspir
                PrintLine(1, TAB(0), vlinha)

                vlinha = "vlrNIR_23=" & vlrnir
                PrintLine(1, TAB(0), vlinha)

                vlinha = "vlrDepIR_24=" & vlrdepir
                PrintLine(1, TAB(0), vlinha)
            Else
                vlinha = "tpProcRet_19="
                PrintLine(1, TAB(0), vlinha)

                vlinha = "nrProcRet_20="
                PrintLine(1, TAB(0), vlinha)

                vlinha = "codSusp_21="
                PrintLine(1, TAB(0), vlinha)

                vlinha = "vlrBaseSuspIR_22="
                PrintLine(1, TAB(0), vlinha)

                vlinha = "vlrNIR_23="
                PrintLine(1, TAB(0), vlinha)

                vlinha = "vlrDepIR_24="
                PrintLine(1, TAB(0), vlinha)
            End If

            ' Closing PROCRET, then INFOPGTO, then IDENAT, then the event reverses the order they
            ' were opened.
            vlinha = "SALVARPROCRET_200"
            PrintLine(1, TAB(0), vlinha)

            vlinha = "SALVARINFOPGTO_150"
            PrintLine(1, TAB(0), vlinha)

            vlinha = "SALVARIDENAT_100"
            PrintLine(1, TAB(0), vlinha)

            'Salva o arquivo
            vlinha = "SALVARR4040"
            PrintLine(1, TAB(0), vlinha)

            Try
                ' The file is closed so its contents are on disk before the component reads it.
                FileClose(1)
            Catch ex As Exception

            End Try


            ' The component must be configured before conversion. If configuration fails, the TX2
            ' file stays in the folder but no XML is made.
            If Not tecnospeed_configuracao_componente_reinf() Then
                MsgBox("Componente não está configurado corretamente. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' On success the converter leaves a file with the same name and an ".XML" extension,
            ' which the next step signs.
            If Not tecnospeed_gerar_xml_por_tx2_reinf(Diretorio & "\R4040\" & Format(data_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                MsgBox("Erro na conversão do arquivo TXT em XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' Signing reads the ".XML" file. The batch send below uses the "_as.XML" name, which
            ' is the signed output.
            If Not tecnospeed_assinar_evento_reinf(Diretorio & "\R4040\" & Format(data_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", ".XML")) Then
                MsgBox("Erro na assinatura do arquivo XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If

            ' These defaults are replaced in every path of the Try below, so the log row always
            ' holds either a 201 or a 500 result.
            Dim vstatus As String = "1"
            Dim vdescricao As String = "ARQUIVO GERADO"
            Dim varquivoxmlreinf As String = ""
            Dim vlote As String = ""

            Try
                ' The helper returns "500" on a communication failure. Otherwise the reply is
                ' expected as "<batch>|<description>".
                vretorno_lote = tecnospeed_enviar_lote_eventos_reinf(Diretorio & "\R4040\" & Format(data_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML"))

                If vretorno_lote = "500" Then
                    MsgBox("Erro de comunicação ao web services. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    vstatus = "500"
                    vdescricao = "Erro no serviço"
                    varquivoxmlreinf = ""
                    vlote = ""

                Else
                    vstatus = "201"
                    ' The reply is split at the first "|". For "123|ACEITO", vdescricao becomes
                    ' "ACEITO" and vlote becomes "123". A reply with no "|" makes the length
                    ' passed to Mid negative, which throws and is handled as a 500.
                    vdescricao = Trim(Mid(vretorno_lote, InStr(vretorno_lote, "|") + 1, Len(vretorno_lote)))
                    varquivoxmlreinf = ""
                    vlote = Trim(Mid(vretorno_lote, 1, InStr(vretorno_lote, "|") - 1))

                End If
            Catch ex As Exception
                ' An exception while sending is stored as a 500 result, so the attempt is still
                ' logged rather than aborting the method.
                vstatus = "500"
                vdescricao = "Erro no serviço"
                varquivoxmlreinf = ""
                vlote = ""
            End Try


            ' The batch is looked up only when a batch number was parsed. The reply reassigns
            ' vretorno_lote.
            If vlote <> String.Empty Then
                vretorno_lote = tecnospeed_consultar_lote_eventos_reinf(vlote, "4040", 0, False)
            End If

            ' This path and the event id read from it are stored in the log row.
            Dim varquivoassinado As String = Diretorio & "\R4040\" & Format(data_atual, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML")
            Dim vchavexml As String = ""
            Dim verroleitura As Integer = 0
            Dim vtiporetornoevento As String = String.Empty

            ' The first reader returns "ERRO" when it cannot find the event id, and the
            ' Reinf-specific reader is tried next. Only a second failure stops the run.
            vchavexml = ObterIdentificacaoEvento(varquivoassinado)

            If vchavexml = "ERRO" Then
                verroleitura = 1
            End If

            If verroleitura = 1 Then
                vchavexml = ObterIdentificacaoEventoReinf(varquivoassinado)

                If vchavexml = "ERRO" Then
                    MsgBox("Erro na obtenção da identificação do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Cursor = Cursors.Default
                    Return False
                End If
            End If


            ' From here until COMMIT, the insert, the id lookup and the eventos_reinf update
            ' succeed or roll back together.
            classMySQL.Executar("START TRANSACTION;", True, True, 0)
            vTransacaoAberta = True
            sql = "Insert Into " & mySqlDataBase & ".arquivo_reinf_r_4040 ("
            sql &= "tipo_inscricao, "
            sql &= "inscricao, "
            sql &= "class_tributaria, "
            sql &= "id_pagamento_beneficiario, "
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

            ' Each string value is wrapped in single quotes. Backslashes are doubled and quotes
            ' are doubled so the text stays inside a MySQL string literal.
            sql &= "'" & ideEmpregadortpInsc & "', "

            ' The formatted CNPJ is stored when present, and the 8-character root otherwise.
            If ideEmpregadorCnpjFormat <> String.Empty Then
                sql &= "'" & Replace(Replace(ideEmpregadorCnpjFormat, "\", "\\"), "'", "''") & "', "
            Else
                sql &= "'" & Replace(Replace(ideEmpregadorCpfCnpj, "\", "\\"), "'", "''") & "', "
            End If

            sql &= "'" & Replace(Replace(classtrib, "\", "\\"), "'", "''") & "', "
            sql &= "'" & Replace(Replace(id, "\", "\\"), "'", "''") & "', "
            sql &= "'" & Replace(Replace(classPrincipal.usuario.login, "\", "\\"), "'", "''") & "', "
            ' The generation time is the clock at insert time, not the stamp used in the file
            ' name.
            sql &= "'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', "
            ' At this point vstatus is "201" for a sent batch or "500" for a failure, and a failed
            ' send is stored as well.
            sql &= "'" & vstatus & "', "
            sql &= "'" & Replace(Replace(vdescricao, "\", "\\"), "'", "''") & "', "
            sql &= "'" & Replace(Replace(varquivoassinado, "\", "\\"), "'", "''") & "', "
            sql &= "'" & Replace(Replace(Replace(NomeArquivo, ".TX2", "_as.XML"), "\", "\\"), "'", "''") & "', "
            ' arquivo_xml_gerado is not set in this method. It is stored as the class currently
            ' holds it.
            sql &= "'" & Replace(Replace(arquivo_xml_gerado, "\", "\\"), "'", "''") & "', "
            sql &= "'" & Replace(Replace(vlote, "\", "\\"), "'", "''") & "', "
            sql &= "'" & Replace(Replace(vchavexml, "\", "\\"), "'", "''") & "' "
            sql &= ") "

            ' A failed insert is rolled back here and the flag is left set. The method then
            ' returns directly, so the outer Catch does not run.
            If Not classMySQL.Executar(sql, True, True, 0) Then
                MsgBox("Erro ao salvar registro na tabela do EFD-Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Cursor = Cursors.Default
                Return False
            End If
            ' The id generated by the insert on this connection is taken as the row just
            ' inserted and linked to the event below.
            sql = "Select LAST_INSERT_ID() As id "
            If classMySQL.Consultar(sql, rst, True, True) Then
                If Not rst.EOF Then
                    ' A NULL id becomes 0 and fails the positive-id check below, which rolls back
                    ' the insert.
                    vUltId = If(IsDBNull(rst.Fields("id").Value), 0, rst.Fields("id").Value)
                Else
                    MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Cursor = Cursors.Default
                    Return False
                End If
            End If
            If rst IsNot Nothing Then rst.Close()

            ' The log row is linked to the event only when a positive id came back. Otherwise the
            ' insert is undone.
            If vUltId > 0 Then

                sql = "Update " & mySqlDataBase & ".eventos_reinf "
                ' The eventos_reinf row keyed by vPkey records the new log id and event type 4040.
                ' An empty or unknown key updates no rows and still reaches COMMIT.
                sql &= "SET id_evento_reinf = '" & vUltId & "', evento_arquivo_reinf = '4040' "
                sql &= "WHERE pkey = '" & Replace(Replace(vPkey, "\", "\\"), "'", "''") & "' "

                If Not classMySQL.Executar(sql, True, True, 0) Then
                    MsgBox("Erro ao atualizar registro na tabela do Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Cursor = Cursors.Default
                    Return False
                End If

                ' The log row and the link are committed together before the success check. A 500
                ' result therefore stays recorded even though the method returns False.
                classMySQL.Executar("COMMIT;", True, True, 0)
                vTransacaoAberta = False
                ' A batch that was not sent (500) keeps its code, so the check below fails.
                If vstatus <> "500" Then vstatus = 1
            Else
                MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Cursor = Cursors.Default
                Return False
            End If

            ' A commit with status 500 still ends here with an error message and False.
            If vstatus <> "1" Then
                MsgBox("Erro na geração do arquivo. " & NomeArquivo.Trim & ".", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            Else
                MsgBox("Arquivo " & NomeArquivo.Trim & " gerado com sucesso !", MsgBoxStyle.Information, "Fiscal.Net")
                Cursor = Cursors.Default
            End If

            ' The grid is reloaded with the filter chosen by VerTipoConsultaEventosIdentificacao,
            ' which is reached only after a successful send and commit.
            vTipoEventoIdentificacao = VerTipoConsultaEventosIdentificacao()
            If vTipoEventoIdentificacao = 1 Then  ' Mês ano e tipo de evento
                CarregarEventosIdentificacao("", txtMesAno.Text.Trim(), vEventoIdentificacao)
            ElseIf vTipoEventoIdentificacao = 2 Then  ' Todos do tipo
                CarregarEventosIdentificacao("", "", vEventoIdentificacao)
            ElseIf vTipoEventoIdentificacao = 3 Then  ' Todos do mês e ano
                CarregarEventosIdentificacao("", txtMesAno.Text.Trim(), "")
            Else
                CarregarEventosIdentificacao("", "", "")
            End If

            ' True is returned only after the file was generated, signed, sent and logged.
            Return True

        Catch ex As Exception
            ' Any unexpected error ends here. An open transaction is rolled back, but file
            ' number 1 is not closed in this branch.
            If vTransacaoAberta Then classMySQL.Executar("ROLLBACK;", True, True, 0)
            ' The exception message is shown as is, and False is returned after the cursor is
            ' reset.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Cursor = Cursors.Default
            Return False

        End Try

    End Function

End Class
