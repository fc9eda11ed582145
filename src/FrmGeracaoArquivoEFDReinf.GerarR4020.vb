' Builds one EFD-Reinf R-4020 event for a single row of pagamento_beneficiario_juridico and writes
' it as a TX2 file of key=value lines. It then hands that file to the component helper functions,
' which convert it, sign it and send it, and records the outcome. GerarR4020 first reads the
' company, the payment row and the Reinf settings, and stops with a message and False when a
' required value is missing. It writes either an inclusion (vTipoDeEvento 1) or an alteration (2,
' which needs a receipt number) into a dated folder. Each later step works on the file the
' previous one produced: .TX2, then .XML, then _as.XML. The result is inserted into
' arquivo_reinf_r_4020 and linked to eventos_reinf by vPkey inside one transaction, and the form's
' event list is then reloaded; form members such as NomeArquivo, sql, vAmbiente and
' ideEventoverProc are overwritten on each call.
Imports ADODB
Imports System.IO
Imports Modulos

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after the database record is committed and the send did not end with code
    ''' 500. vIdGeracao selects the payment row, vRecibo is used only by the alteration branch, and
    ''' vPkey selects the eventos_reinf row to link. Any vTipoDeEvento other than 1 or 2 still opens
    ''' the output file, but neither branch writes event lines into it.
    ''' </summary>
    Public Function GerarR4020(vIdGeracao As Integer, Optional vTipoDeEvento As Integer = 1, Optional vRecibo As String = "", Optional vPkey As String = "") As Boolean
        Try
            ' The stem is "R4020_" followed by the current date and time to the second, in the
            ' pattern yyyyMMddHHmmss; PadLeft turns month 7 into "07". Two calls within the same
            ' second therefore produce the same name.
            NomeArquivo = "R4020_" & Today.Year & Today.Month.ToString.PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            NomeArquivo = NomeArquivo & TimeOfDay.Hour.ToString.PadLeft(2, "0") & TimeOfDay.Minute.ToString.PadLeft(2, "0") & TimeOfDay.Second.ToString.PadLeft(2, "0")
            ' The return file name shares the same timestamped stem, so the send file and its
            ' return file can be matched.
            NomeArquivoRetorno = NomeArquivo & "_retorno.xml"
            ' Later steps build the XML and signed-file names by replacing the text ".TX2", so
            ' this extension must keep exactly this spelling and case.
            NomeArquivo = NomeArquivo & ".TX2"
            ' One Recordset is reused for every query in this method, and it is closed after each
            ' query before the next one fills it.
            Dim objTemp As New Recordset
            Dim vNomeArquivoTXT As String = String.Empty
            Dim vVlrStatus As String = String.Empty
            Dim vVlrDescricao As String = String.Empty
            Dim vVlrRetorno As String = String.Empty
            Dim vCaminhoXmlAssinado As String = String.Empty
            Dim vVlrIdentificacaoEvento As String = String.Empty
            Dim vVlrIdLote As String = String.Empty
            Dim vConteudo As String = String.Empty
            Dim vTextoXml As String = String.Empty
            Dim vId1 As String = String.Empty
            Dim vIdentificacaoEvento As String = String.Empty
            Dim vVlrIdEventoReinf As String = String.Empty
            Dim vPerApur As String = String.Empty
            Dim vProcEmi As String = "1"
            Dim vNrInsc As String = String.Empty
            Dim vNrInscEstab As String = String.Empty
            Dim vnatJur As String = String.Empty
            Dim vSigla As String = String.Empty
            Dim vClassTrib As String = String.Empty
            Dim vNomeEmpresa As String = String.Empty
            Dim vIdeEventoTotCont As String = String.Empty
            Dim vCnpjBenef As String = String.Empty
            Dim vNome As String = String.Empty
            Dim vNatRend As String = String.Empty
            Dim vObserv As String = String.Empty
            Dim vDtFG As String = String.Empty
            Dim vVlrBruto As String = String.Empty
            Dim vVlrBaseIR As String = String.Empty
            Dim vVlrIR As String = String.Empty
            Dim vDtEscrCont As String = String.Empty
            Dim vTpProcRet As String = String.Empty
            Dim vNrProcRet As String = String.Empty
            Dim vNrProc As String = String.Empty
            Dim vOrigRec As String = String.Empty
            Dim vVlrDespCustas As String = String.Empty
            Dim vVlrDespAdvogados As String = String.Empty
            Dim vIdeAdvtpInsc As String = String.Empty
            Dim vIdeAdvnrInsc As String = String.Empty
            Dim vIndNIFBenef As String = String.Empty
            Dim vnifBenef As String = String.Empty
            Dim vRelFontPg As String = String.Empty
            Dim vFrmTribut As String = String.Empty
            ' Set while indJud_24 is written. Later it decides whether the judicial detail keys
            ' carry values or are written empty.
            Dim vIndJud As Boolean = False
            Dim vVlrBaseAgreg As String = String.Empty
            Dim vVlrAgreg As String = String.Empty
            Dim vVlrBaseCSLL As String = String.Empty
            Dim vVlrCSLL As String = String.Empty
            Dim vVlrBaseCofins As String = String.Empty
            Dim vVlrCofins As String = String.Empty
            Dim vVlrBasePP As String = String.Empty
            Dim vVlrPP As String = String.Empty
            Dim vAnoReinf As String
            Dim vMesReinf As String
            Dim vDiasMesReinf As Integer
            Dim vDataInicio As String
            Dim vDataFim As String

            ' txtMesAno is read as MMyyyy: characters 1-2 are the month and 3-6 are the year.
            ' DaysInMonth converts both strings to integers, so month "02" of a leap year gives 29
            ' and vDataFim ends in "-29". Non-numeric text throws and reaches the outer handler.
            vAnoReinf = Mid(txtMesAno.Text, 3, 4)
            vMesReinf = Mid(txtMesAno.Text, 1, 2)
            vDiasMesReinf = System.DateTime.DaysInMonth(vAnoReinf, vMesReinf)
            vDataInicio = vAnoReinf & "-" & vMesReinf & "-01"
            vDataFim = vAnoReinf & "-" & vMesReinf & "-" & vDiasMesReinf

            ' The Integer parameter is compared with "2" after conversion. An alteration without a
            ' receipt number stops here, before the cursor is changed.
            If vTipoDeEvento = "2" Then
                If vRecibo = String.Empty Then
                    MsgBox("Recibo não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    Return False
                End If
            End If

            ' Every failure exit after this point resets the cursor before returning False.
            Me.Cursor = Cursors.WaitCursor

            ' Only the first row of the company table is read.
            sql = "Select * From " & mySqlDataBase & ".`Empresa`"
            If classMySQL.Consultar(sql, objTemp, True, True) Then
                If Not objTemp.EOF Then
                    ' A null column becomes an empty string, and the check below then stops the
                    ' method.
                    vnatJur = IIf(IsDBNull(objTemp.Fields("natureza_juridica").Value), "", objTemp.Fields("natureza_juridica").Value)
                    ' The first 8 characters of the trimmed CNPJ give the root used as nrInsc, and
                    ' the whole trimmed value is the establishment number. A null CNPJ turns into
                    ' an empty string through ToString, which the checks below reject.
                    vNrInsc = Mid(objTemp.Fields("cnpj").Value.ToString.Trim, 1, 8)
                    vNrInscEstab = objTemp.Fields("cnpj").Value.ToString.Trim
                    vClassTrib = IIf(IsDBNull(objTemp.Fields("class_tributaria").Value) = True, "", objTemp.Fields("class_tributaria").Value)
                    ' The formatted CNPJ is kept so the insert can prefer it over the root for the
                    ' inscricao column.
                    vSigla = objTemp.Fields("cnpj_formatado").Value.ToString.Trim
                    vNomeEmpresa = objTemp.Fields("id").Value.ToString.Trim
                End If
            End If

            ' The recordset is closed here so the next Consultar can reuse it.
            If objTemp IsNot Nothing Then objTemp.Close()

            ' All three company values are required. Each check restores the default cursor before
            ' returning False.
            If vnatJur = String.Empty Then
                MsgBox("Natureza jurídica não localizada. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If vNrInsc = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If vNrInscEstab = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' The query reads every field the event can carry, from the single payment row chosen
            ' by vIdGeracao.
            sql = "Select "
            sql = sql & "pb.id, "
            sql = sql & "pb.cnpjBenef, "
            sql = sql & "pb.nmBenef, "
            sql = sql & "pb.natRend, "
            sql = sql & "pb.observ, "
            sql = sql & "pb.dtFG, "
            sql = sql & "pb.vlrBruto, "
            sql = sql & "pb.vlrBase, "
            sql = sql & "pb.vlrImposto, "
            sql = sql & "pb.dtEscrCont, "
            sql = sql & "pb.tpProcRet, "
            sql = sql & "pb.nrProcRet, "
            sql = sql & "pb.nrProc, "
            sql = sql & "pb.indOrigRec, "
            sql = sql & "pb.vlrDespCustas, "
            sql = sql & "pb.vlrDespAdvogados, "
            sql = sql & "pb.tpInscAdv, "
            sql = sql & "pb.nrInscAdv, "
            sql = sql & "pb.indNIF, "
            sql = sql & "pb.nifBenef , "
            sql = sql & "pb.relFontPg , "
            sql = sql & "pb.frmTribut, "
            sql = sql & "pb.vlrBaseAgregada, "
            sql = sql & "pb.vlrImpostoAgregada, "
            sql = sql & "pb.vlrBaseCSLL, "
            sql = sql & "pb.vlrImpostoCSLL, "
            sql = sql & "pb.vlrBaseCofins, "
            sql = sql & "pb.vlrImpostoCofins, "
            sql = sql & "pb.vlrBasePis, "
            sql = sql & "pb.vlrImpostoPis "
            sql = sql & "From " & mySqlDataBase & ".`pagamento_beneficiario_juridico` pb "
            ' The numeric id is written as a quoted literal into the WHERE clause.
            sql = sql & "Where pb.id = '" & vIdGeracao & "' "
            If classMySQL.Consultar(sql, objTemp, True, True) Then
                If Not objTemp.EOF Then
                    ' The row id is kept as text and later stored in
                    ' id_pagamento_beneficiario_juridico.
                    vIdeEventoTotCont = IIf(IsDBNull(objTemp.Fields("id").Value) = True, "0", objTemp.Fields("id").Value)
                    vCnpjBenef = IIf(IsDBNull(objTemp.Fields("cnpjBenef").Value) = True, "", objTemp.Fields("cnpjBenef").Value)
                    vNome = IIf(IsDBNull(objTemp.Fields("nmBenef").Value) = True, "", objTemp.Fields("nmBenef").Value)
                    vNatRend = IIf(IsDBNull(objTemp.Fields("natRend").Value) = True, "", objTemp.Fields("natRend").Value)
                    vObserv = IIf(IsDBNull(objTemp.Fields("observ").Value) = True, "", objTemp.Fields("observ").Value)
                    vDtFG = IIf(IsDBNull(objTemp.Fields("dtFG").Value) = True, "", objTemp.Fields("dtFG").Value)
                    ' Each amount defaults to "0,00" when empty, is formatted with two decimals in
                    ' the current culture, and has its "." characters removed. Under a culture
                    ' that uses "." for thousands and "," for decimals, 1234.5 gives "1.234,50"
                    ' and then "1234,50".
                    vVlrBruto = CDbl(IIf(Convert.ToString(objTemp.Fields("vlrBruto").Value) = "", "0,00", objTemp.Fields("vlrBruto").Value)).ToString("N2").Replace(".", "")
                    vVlrBaseIR = CDbl(IIf(Convert.ToString(objTemp.Fields("vlrBase").Value) = "", "0,00", objTemp.Fields("vlrBase").Value)).ToString("N2").Replace(".", "")
                    vVlrIR = CDbl(IIf(Convert.ToString(objTemp.Fields("vlrImposto").Value) = "", "0,00", objTemp.Fields("vlrImposto").Value)).ToString("N2").Replace(".", "")
                    vDtEscrCont = IIf(IsDBNull(objTemp.Fields("dtEscrCont").Value) = True, "", objTemp.Fields("dtEscrCont").Value)
                    vTpProcRet = IIf(IsDBNull(objTemp.Fields("tpProcRet").Value) = True, "", objTemp.Fields("tpProcRet").Value)
                    vNrProcRet = IIf(IsDBNull(objTemp.Fields("nrProcRet").Value) = True, "", objTemp.Fields("nrProcRet").Value)
                    vNrProc = IIf(IsDBNull(objTemp.Fields("nrProc").Value) = True, "", objTemp.Fields("nrProc").Value)
                    vOrigRec = IIf(IsDBNull(objTemp.Fields("indOrigRec").Value) = True, "", objTemp.Fields("indOrigRec").Value)
                    vVlrDespCustas = CDbl(IIf(Convert.ToString(objTemp.Fields("vlrDespCustas").Value) = "", "0,00", objTemp.Fields("vlrDespCustas").Value)).ToString("N2").Replace(".", "")
                    vVlrDespAdvogados = CDbl(IIf(Convert.ToString(objTemp.Fields("vlrDespAdvogados").Value) = "", "0,00", objTemp.Fields("vlrDespAdvogados").Value)).ToString("N2").Replace(".", "")
                    vIdeAdvtpInsc = IIf(IsDBNull(objTemp.Fields("tpInscAdv").Value) = True, "", objTemp.Fields("tpInscAdv").Value)
                    vIdeAdvnrInsc = IIf(IsDBNull(objTemp.Fields("nrInscAdv").Value) = True, "", objTemp.Fields("nrInscAdv").Value)
                    vIndNIFBenef = IIf(IsDBNull(objTemp.Fields("indNIF").Value) = True, "", objTemp.Fields("indNIF").Value)
                    vnifBenef = IIf(IsDBNull(objTemp.Fields("nifBenef").Value) = True, "", objTemp.Fields("nifBenef").Value)
                    vRelFontPg = IIf(IsDBNull(objTemp.Fields("relFontPg").Value) = True, "", objTemp.Fields("relFontPg").Value)
                    vFrmTribut = IIf(IsDBNull(objTemp.Fields("frmTribut").Value) = True, "", objTemp.Fields("frmTribut").Value)
                    vVlrBaseAgreg = CDbl(IIf(Convert.ToString(objTemp.Fields("vlrBaseAgregada").Value) = "", "0,00", objTemp.Fields("vlrBaseAgregada").Value)).ToString("N2").Replace(".", "")
                    vVlrAgreg = CDbl(IIf(Convert.ToString(objTemp.Fields("vlrImpostoAgregada").Value) = "", "0,00", objTemp.Fields("vlrImpostoAgregada").Value)).ToString("N2").Replace(".", "")
                    vVlrBaseCSLL = CDbl(IIf(Convert.ToString(objTemp.Fields("vlrBaseCSLL").Value) = "", "0,00", objTemp.Fields("vlrBaseCSLL").Value)).ToString("N2").Replace(".", "")
                    vVlrCSLL = CDbl(IIf(Convert.ToString(objTemp.Fields("vlrImpostoCSLL").Value) = "", "0,00", objTemp.Fields("vlrImpostoCSLL").Value)).ToString("N2").Replace(".", "")
                    vVlrBaseCofins = CDbl(IIf(Convert.ToString(objTemp.Fields("vlrBaseCofins").Value) = "", "0,00", objTemp.Fields("vlrBaseCofins").Value)).ToString("N2").Replace(".", "")
                    vVlrCofins = CDbl(IIf(Convert.ToString(objTemp.Fields("vlrImpostoCofins").Value) = "", "0,00", objTemp.Fields("vlrImpostoCofins").Value)).ToString("N2").Replace(".", "")
                    vVlrBasePP = CDbl(IIf(Convert.ToString(objTemp.Fields("vlrBasePis").Value) = "", "0,00", objTemp.Fields("vlrBasePis").Value)).ToString("N2").Replace(".", "")
                    vVlrPP = CDbl(IIf(Convert.ToString(objTemp.Fields("vlrImpostoPis").Value) = "", "0,00", objTemp.Fields("vlrImpostoPis").Value)).ToString("N2").Replace(".", "")

                    ' A beneficiary CNPJ and a name are both required, even though the name is not
                    ' written to the file when a CNPJ exists.
                    If vCnpjBenef = String.Empty Then
                        MsgBox("CNPJ Do beneficiário não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    If vNome = String.Empty Then
                        MsgBox("Nome Do beneficiário não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    ' When a nature-of-income code is present, a triggering date and a gross
                    ' amount must also be present.
                    If vNatRend <> String.Empty Then
                        If vDtFG = String.Empty Then
                            MsgBox("Data Do fato gerador não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                            Me.Cursor = Cursors.Default
                            Return False
                        End If
                        If vVlrBruto = String.Empty Then
                            MsgBox("Valor Do rendimento bruto não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                            Me.Cursor = Cursors.Default
                            Return False
                        End If
                    End If

                    ' A triggering date is required in every case, because the apuração period is
                    ' taken from it.
                    If vDtFG = String.Empty Then
                        MsgBox("Data Do fato gerador não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    ' The full date text is kept here. Only its month and year are written later.
                    vPerApur = vDtFG

                Else
                    ' A missing row stops the method with this message.
                    MsgBox("Registro não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            Else
                ' A failed query stops the method with the same message as a missing row.
                MsgBox("Registro não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If objTemp IsNot Nothing Then objTemp.Close()

            ' VerificarUltimoArquivoEnviado(4020) gives the number that names this run's folder. A
            ' result of 0 stops the method.
            vIdArquivo = VerificarUltimoArquivoEnviado(4020)
            If vIdArquivo = 0 Then
                MsgBox("ID tabela Reinf não localizada. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Return False
            End If

            ' The identifier is "ID1", then the 8-character root padded with six zeros, then the
            ' yyyyMMddHHmmss timestamp, then five zeros. With an 8-character root this gives 3 +
            ' 14 + 14 + 5 = 36 characters.
            vId1 = "ID1"
            If Len(vNrInsc) = 8 Then
                zero = New String("0", 6)
                vId1 = vId1 & vNrInsc & zero
            Else
                vId1 = vId1 & vNrInsc
            End If
            vId1 = vId1 & Today.Year & Today.Month.ToString.PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            vId1 = vId1 & TimeOfDay.Hour.ToString.PadLeft(2, "0") & TimeOfDay.Minute.ToString.PadLeft(2, "0") & TimeOfDay.Second.ToString.PadLeft(2, "0")
            zero = New String("0", 5)
            vId1 = vId1 & zero

            ' The time is captured once, so every path built below uses the same ddMMyyyy folder
            ' even if midnight passes during the run.
            Dim vDataGeracao As Date = Date.Now
            ' Files go under Diretorio\R4020\ddMMyyyy\<vIdArquivo>\Envio\. The folder is created
            ' when it is missing.
            If Not Directory.Exists(Diretorio & "\R4020\" & Format(vDataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\") Then
                Directory.CreateDirectory(Diretorio & "\R4020\" & Format(vDataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\")
            End If
            ' A file with the same timestamped name is removed before writing.
            If File.Exists(Diretorio & "\R4020\" & Format(vDataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                File.Delete(Diretorio & "\R4020\" & Format(vDataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo)
            End If

            ' Only the first settings row is read. Its ambiente column is cut to two characters,
            ' which are later converted with CInt.
            sql = "Select * From configuracoes_reinf "
            ' If this query itself fails, no message is shown, and vAmbiente and ideEventoverProc
            ' keep whatever values they held before.
            If classMySQL.Consultar(sql, objTemp, True, True) Then
                If Not objTemp.EOF Then
                    vAmbiente = Microsoft.VisualBasic.Left(objTemp.Fields("ambiente").Value.ToString.Trim, 2)
                    ideEventoverProc = IIf(IsDBNull(objTemp.Fields("prefixo").Value) = True, "", objTemp.Fields("prefixo").Value)
                Else
                    MsgBox("Ambiente não localizado. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            If objTemp IsNot Nothing Then objTemp.Close()

            ' A non-empty prefix is converted to an integer, so "007" becomes 7. An empty prefix
            ' becomes "1". Non-numeric text throws and reaches the outer handler.
            If ideEventoverProc <> String.Empty Then
                ideEventoverProc = CInt(ideEventoverProc)
            Else
                ideEventoverProc = "1"
            End If

            ' File number 1 is released in case an earlier run left it open. Any error from
            ' closing is ignored.
            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' Output mode creates the file, or empties an existing one, on file number 1. Every
            ' PrintLine below writes to that number.
            FileOpen(1, Diretorio & "\R4020\" & Format(vDataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo, OpenMode.Output)

            ' Inclusion: the event opens with INCLUIRR4020, and nested INCLUIR…_n / SALVAR…_n
            ' markers open and close blocks. Blocks close in the reverse order they opened (250
            ' inside 150 inside 100, then 200 inside 150).
            If vTipoDeEvento = 1 Then
                ' INCLUIR

                'CABEÇALHO
                vConteudo = "INCLUIRR4020"
                ' TAB(0) starts each line at column 0. Each line is either a marker or a
                ' key_number=value pair read by the TX2 conversion.
                PrintLine(1, TAB(0), vConteudo)

                ' Inclusion uses indRetif 1 and writes no receipt line.
                vConteudo = "indRetif_3=1"
                PrintLine(1, TAB(0), vConteudo)

                ' With vPerApur read as dd/MM/yyyy, the last four characters give the year and
                ' characters 4-5 give the month, producing "yyyy-MM".
                vConteudo = "perApur_5=" & Microsoft.VisualBasic.Right(vPerApur, 4) & "-" & Mid(vPerApur, 4, 2)
                PrintLine(1, TAB(0), vConteudo)

                ' CInt accepts the two stored characters when they form a number, such as two
                ' digits or a digit followed by a space, so tpAmb is written without padding.
                vConteudo = "tpAmb_6=" & CInt(vAmbiente)
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "procEmi_7=" & vProcEmi
                PrintLine(1, TAB(0), vConteudo)

                ' verProc carries the integer prefix from the settings, or "1" when the prefix is
                ' empty.
                vConteudo = "verProc_8=" & ideEventoverProc
                PrintLine(1, TAB(0), vConteudo)

                'NÚMERO DE INSCRIÇÃO DO CONTRIBUINTE (EMPRESA)
                vConteudo = "tpInsc_9=" & ideEmpregadortpInsc
                ' ideEmpregadortpInsc is a form member set outside this method. The same value
                ' goes into the tipo_inscricao column later.
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "nrInsc_10=" & vNrInsc
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "natJur_11=" & vnatJur
                PrintLine(1, TAB(0), vConteudo)

                ' The establishment type is fixed at 1, paired with the full company CNPJ as its
                ' number.
                vConteudo = "tpInscEstab_12=1"
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "nrInscEstab_13=" & vNrInscEstab
                PrintLine(1, TAB(0), vConteudo)

                'INFORMAÇÕES
                vConteudo = "cnpjBenef_14=" & vCnpjBenef
                ' The beneficiary CNPJ is always non-empty here, because an empty one stopped the
                ' method earlier.
                PrintLine(1, TAB(0), vConteudo)

                ' The name is written only when there is no CNPJ. Since the CNPJ was required
                ' above, this branch writes an empty nmBenef_15.
                If vCnpjBenef <> "" Then
                    vConteudo = "nmBenef_15="
                Else
                    vConteudo = "nmBenef_15=" & vNome
                End If
                PrintLine(1, TAB(0), vConteudo)

                ' Fields with no source are still written as empty keys, so the file lists every
                ' key in the same order for each event.
                vConteudo = "isenImun_16="
                PrintLine(1, TAB(0), vConteudo)

                'INFORMAÇÕES COMPLEMENTARES
                vConteudo = "ideEvtAdic_71="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "INCLUIRIDEPGTO_100"
                ' Opens the payment block. SALVARIDEPGTO_100 closes it after all nested blocks.
                PrintLine(1, TAB(0), vConteudo)


                vConteudo = "natRend_17=" & vNatRend
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "observ_18=" & vObserv
                PrintLine(1, TAB(0), vConteudo)


                vConteudo = "INCLUIRINFOPGTO_150"
                ' Opens the payment-detail block inside the 100 block. It is closed by
                ' SALVARINFOPGTO_150.
                PrintLine(1, TAB(0), vConteudo)

                ' Reorders a dd/MM/yyyy date into yyyy-MM-dd, using the last four characters, then
                ' characters 4-5, then the first two.
                vConteudo = "dtFG_19=" & Microsoft.VisualBasic.Right(vDtFG, 4) & "-" & Mid(vDtFG, 4, 2) & "-" & Microsoft.VisualBasic.Left(vDtFG, 2)
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBruto_20=" & vVlrBruto
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "indFciScp_21="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "nrInscFciScp_22="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "percSCP_23="
                PrintLine(1, TAB(0), vConteudo)

                ' indJud is "S" only for nature codes 11001, 11002 or 11003 when tpProcRet is "2".
                ' Every other combination writes "N".
                If vNatRend = "11001" Or vNatRend = "11002" Or vNatRend = "11003" Then
                    If vTpProcRet = "2" Then
                        vConteudo = "indJud_24=S"
                        vIndJud = True
                    Else
                        vConteudo = "indJud_24=N"
                        vIndJud = False
                    End If
                Else
                    vConteudo = "indJud_24=N"
                    vIndJud = False
                End If

                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "paisResidExt_25="
                PrintLine(1, TAB(0), vConteudo)

                ' The bookkeeping date is filled only for nature code 12052, with the same
                ' reordering as dtFG. An empty stored date then yields "dtEscrCont_72=--".
                If vNatRend = "12052" Then
                    vConteudo = "dtEscrCont_72=" & Microsoft.VisualBasic.Right(vDtEscrCont, 4) & "-" & Mid(vDtEscrCont, 4, 2) & "-" & Microsoft.VisualBasic.Left(vDtEscrCont, 2)
                Else
                    vConteudo = "dtEscrCont_72="
                End If
                PrintLine(1, TAB(0), vConteudo)

                ' observ_73 is printed only inside the IR block below, so it appears only when the
                ' IR base is positive.
                vConteudo = "observ_73="

                ' The formatted text is converted to a number for the comparison. "0,00" compares
                ' as 0 under a comma-decimal culture, so nothing is written for a zero base.
                If vVlrBaseIR > 0 Then
                    PrintLine(1, TAB(0), vConteudo)
                    vConteudo = "vlrBaseIR_26=" & vVlrBaseIR
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrIR_27=" & vVlrIR
                    PrintLine(1, TAB(0), vConteudo)
                End If

                ' Each tax pair (agregada, CSLL, Cofins, PIS) is written only when its base is
                ' positive. The tax amount is then written even if it is zero.
                If vVlrBaseAgreg > 0 Then
                    vConteudo = "vlrBaseAgreg_28=" & vVlrBaseAgreg
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrAgreg_29=" & vVlrAgreg
                    PrintLine(1, TAB(0), vConteudo)
                End If

                If vVlrBaseCSLL > 0 Then
                    vConteudo = "vlrBaseCSLL_30=" & vVlrBaseCSLL
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrCSLL_31=" & vVlrCSLL
                    PrintLine(1, TAB(0), vConteudo)
                End If

                If vVlrBaseCofins > 0 Then
                    vConteudo = "vlrBaseCofins_32=" & vVlrBaseCofins
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrCofins_33=" & vVlrCofins
                    PrintLine(1, TAB(0), vConteudo)
                End If

                If vVlrBasePP > 0 Then
                    vConteudo = "vlrBasePP_34=" & vVlrBasePP
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrPP_35=" & vVlrPP
                    PrintLine(1, TAB(0), vConteudo)
                End If

                'DETALHAMENTO DA PRESTAÇÃO JUDICIAL
                If vIndJud = True Then
                    ' Judicial detail is filled only when indJud was "S". vlrAdv_59 repeats the
                    ' lawyer expense amount already sent in vlrDespAdvogados_56.
                    vConteudo = "nrProc_51=" & vNrProc
                    PrintLine(1, TAB(0), vConteudo)

                    ' Nature code 11002 writes origin 2. The other judicial codes write origin 1.
                    If vNatRend = "11002" Then
                        vConteudo = "indOrigRec_52=2"
                    Else
                        vConteudo = "indOrigRec_52=1"
                    End If
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "cnpjOrigRecurso_53="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "desc_54="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrDespCustas_55=" & vVlrDespCustas
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrDespAdvogados_56=" & vVlrDespAdvogados
                    PrintLine(1, TAB(0), vConteudo)

                    ' The lawyer block is written in both branches. In the non-judicial branch all
                    ' of its keys are empty.
                    vConteudo = "INCLUIRIDEADV_250"
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "tpInscAdv_57=" & vIdeAdvtpInsc
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "nrInscAdv_58=" & vIdeAdvnrInsc
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrAdv_59=" & vVlrDespAdvogados
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "SALVARIDEADV_250"
                    PrintLine(1, TAB(0), vConteudo)
                Else
                    'DETALHAMENTO DA PRESTAÇÃO JUDICIAL
                    vConteudo = "nrProc_51="
                    ' Non-judicial payments still list every judicial key, with empty values.
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "indOrigRec_52="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "cnpjOrigRecurso_53="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "desc_54="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrDespCustas_55="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrDespAdvogados_56="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "INCLUIRIDEADV_250"
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "tpInscAdv_57="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "nrInscAdv_58="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrAdv_59="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "SALVARIDEADV_250"
                    PrintLine(1, TAB(0), vConteudo)
                End If

                ' The foreign-payment keys are filled only when all four stored values are
                ' non-empty. If any one is missing, all four are written empty.
                If vIndNIFBenef <> "" And vnifBenef <> "" And vRelFontPg <> "" And vFrmTribut <> "" Then
                    'PAGAMENTOS/CRÉDITOS AO EXTERIOR
                    vConteudo = "indNIF_60=" & vIndNIFBenef
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "nifBenef_61=" & vnifBenef
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "relFontPg_62=" & vRelFontPg
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "frmTribut_63=" & vFrmTribut
                    PrintLine(1, TAB(0), vConteudo)
                Else
                    'PAGAMENTOS/CRÉDITOS AO EXTERIOR
                    vConteudo = "indNIF_60="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "nifBenef_61="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "relFontPg_62="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "frmTribut_63="
                    PrintLine(1, TAB(0), vConteudo)
                End If

                ' The foreign address keys are always written empty.
                vConteudo = "dscLograd_64="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "nrLograd_65="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "complem_66="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "bairro_67="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "cidade_68="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "estado_69="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "codPostal_70="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "telef_71="
                PrintLine(1, TAB(0), vConteudo)

                'EXCLUSÕES E SUSPENSÕES/COMPENSAÇÕES DO IR/CSLL/CPSS/PIS/COFINS
                vConteudo = "INCLUIRINFOPROCRET_200"
                ' The retention-process block is written for every inclusion, whether or not a
                ' process exists.
                PrintLine(1, TAB(0), vConteudo)

                ' tpProcRet is written only when a process number exists. The same tpProcRet value
                ' "2" also decided indJud above.
                If vNrProcRet <> "" Then
                    vConteudo = "tpProcRet_36=" & vTpProcRet
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "nrProcRet_37=" & vNrProcRet
                    PrintLine(1, TAB(0), vConteudo)
                Else
                    vConteudo = "tpProcRet_36="
                    PrintLine(1, TAB(0), vConteudo)
                    vConteudo = "nrProcRet_37="
                    PrintLine(1, TAB(0), vConteudo)
                End If

                ' The suspension and deposit amounts have no source here, so all of them are
                ' written empty.
                vConteudo = "codSusp_38="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBaseSuspIR_39="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrNIR_40="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrDepIR_41="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBaseSuspCSLL_42="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrNCSLL_43="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrDepCSLL_44="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBaseSuspCofins_45="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrNCofins_46="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrDepCofins_47="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBaseSuspPP_48="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrNPP_49="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrDepPP_50="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "SALVARINFOPROCRET_200"
                PrintLine(1, TAB(0), vConteudo)

                ' Closes the 150 and 100 blocks and then the event, mirroring the opening order in
                ' reverse.
                vConteudo = "SALVARINFOPGTO_150"
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "SALVARIDEPGTO_100"
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "SALVARR4020"
                PrintLine(1, TAB(0), vConteudo)
                '---------------------------------------------------------------------------()------------------------------------------
            ElseIf vTipoDeEvento = 2 Then
                'ALTERAR

                'CABEÇALHO
                vConteudo = "ALTERARR4020"
                ' Alteration: the event opens with ALTERARR4020, with indRetif 2 and the receipt
                ' number that was required at the start.
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "indRetif_3=2"
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "nrRecibo_4=" & vRecibo
                PrintLine(1, TAB(0), vConteudo)

                ' The period, environment, version and company keys match the inclusion branch.
                vConteudo = "perApur_5=" & Microsoft.VisualBasic.Right(vPerApur, 4) & "-" & Mid(vPerApur, 4, 2)
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "tpAmb_6=" & CInt(vAmbiente)
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "procEmi_7=" & vProcEmi
                PrintLine(1, TAB(0), vConteudo)


                vConteudo = "verProc_8=" & ideEventoverProc
                PrintLine(1, TAB(0), vConteudo)

                'NÚMERO DE INSCRIÇÃO DO CONTRIBUINTE (EMPRESA)
                vConteudo = "tpInsc_9=" & ideEmpregadortpInsc
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "nrInsc_10=" & vNrInsc
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "natJur_11=" & vnatJur
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "tpInscEstab_12=1"
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "nrInscEstab_13=" & vNrInscEstab
                PrintLine(1, TAB(0), vConteudo)

                'INFORMAÇÕES

                vConteudo = "cnpjBenef_14=" & vCnpjBenef
                PrintLine(1, TAB(0), vConteudo)

                ' As in the inclusion branch, the name is blank whenever a CNPJ exists.
                If vCnpjBenef <> "" Then
                    vConteudo = "nmBenef_15="
                Else
                    vConteudo = "nmBenef_15=" & vNome
                End If
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "isenImun_16="
                PrintLine(1, TAB(0), vConteudo)

                'INFORMAÇÕES COMPLEMENTARES
                vConteudo = "ideEvtAdic_71="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "INCLUIRIDEPGTO_100"
                PrintLine(1, TAB(0), vConteudo)


                vConteudo = "natRend_17=" & vNatRend
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "observ_18=" & vObserv
                PrintLine(1, TAB(0), vConteudo)


                vConteudo = "INCLUIRINFOPGTO_150"
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "dtFG_19=" & Microsoft.VisualBasic.Right(vDtFG, 4) & "-" & Mid(vDtFG, 4, 2) & "-" & Microsoft.VisualBasic.Left(vDtFG, 2)
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBruto_20=" & vVlrBruto
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "indFciScp_21="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "nrInscFciScp_22="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "percSCP_23="
                PrintLine(1, TAB(0), vConteudo)

                ' Unlike inclusion, codes outside 11001-11003 write an empty indJud rather than
                ' "N".
                If vNatRend = "11001" Or vNatRend = "11002" Or vNatRend = "11003" Then
                    If vTpProcRet = "2" Then
                        vConteudo = "indJud_24=S"
                        vIndJud = True
                    Else
                        vConteudo = "indJud_24=N"
                        vIndJud = False
                    End If
                Else
                    vConteudo = "indJud_24="
                    vIndJud = False
                End If
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "paisResidExt_25="
                PrintLine(1, TAB(0), vConteudo)

                If vNatRend = "12052" Then
                    vConteudo = "dtEscrCont_72=" & Microsoft.VisualBasic.Right(vDtEscrCont, 4) & "-" & Mid(vDtEscrCont, 4, 2) & "-" & Microsoft.VisualBasic.Left(vDtEscrCont, 2)
                Else
                    vConteudo = "dtEscrCont_72="
                End If
                PrintLine(1, TAB(0), vConteudo)

                ' In an alteration, observ_73 and every amount key from IR through PIS are written
                ' empty, whatever the stored amounts are.
                vConteudo = "observ_73="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBaseIR_26="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrIR_27="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBaseAgreg_28="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrAgreg_29="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBaseCSLL_30="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrCSLL_31="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBaseCofins_32="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrCofins_33="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBasePP_34="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrPP_35="
                PrintLine(1, TAB(0), vConteudo)

                ' The judicial detail follows the same rules as in the inclusion branch.
                If vIndJud = True Then
                    vConteudo = "nrProc_51=" & vNrProc
                    PrintLine(1, TAB(0), vConteudo)

                    If vNatRend = "11002" Then
                        vConteudo = "indOrigRec_52=2"
                    Else
                        vConteudo = "indOrigRec_52=1"
                    End If
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "cnpjOrigRecurso_53="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "desc_54="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrDespCustas_55=" & vVlrDespCustas
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrDespAdvogados_56=" & vVlrDespAdvogados
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "INCLUIRIDEADV_250"
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "tpInscAdv_57=" & vIdeAdvtpInsc
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "nrInscAdv_58=" & vIdeAdvnrInsc
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrAdv_59=" & vVlrDespAdvogados
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "SALVARIDEADV_250"
                    PrintLine(1, TAB(0), vConteudo)

                Else

                    'DETALHAMENTO DA PRESTAÇÃO JUDICIAL
                    vConteudo = "nrProc_51="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "indOrigRec_52="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "cnpjOrigRecurso_53="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "desc_54="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrDespCustas_55="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrDespAdvogados_56="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "INCLUIRIDEADV_250"
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "tpInscAdv_57="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "nrInscAdv_58="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "vlrAdv_59="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "SALVARIDEADV_250"
                    PrintLine(1, TAB(0), vConteudo)

                End If

                ' The foreign-payment rule is the same as for inclusion: all four values or none.
                If vIndNIFBenef <> "" And vnifBenef <> "" And vRelFontPg <> "" And vFrmTribut <> "" Then

                    'PAGAMENTOS/CRÉDITOS AO EXTERIOR
                    vConteudo = "indNIF_60=" & vIndNIFBenef
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "nifBenef_61=" & vnifBenef
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "relFontPg_62=" & vRelFontPg
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "frmTribut_63=" & vFrmTribut
                    PrintLine(1, TAB(0), vConteudo)

                Else

                    'PAGAMENTOS/CRÉDITOS AO EXTERIOR
                    vConteudo = "indNIF_60="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "nifBenef_61="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "relFontPg_62="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "frmTribut_63="
                    PrintLine(1, TAB(0), vConteudo)

                End If

                vConteudo = "dscLograd_64="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "nrLograd_65="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "complem_66="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "bairro_67="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "cidade_68="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "estado_69="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "codPostal_70="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "telef_71="
                PrintLine(1, TAB(0), vConteudo)

                'EXCLUSÕES E SUSPENSÕES/COMPENSAÇÕES DO IR/CSLL/CPSS/PIS/COFINS
                vConteudo = "INCLUIRINFOPROCRET_200"
                PrintLine(1, TAB(0), vConteudo)

                ' The retention process keys follow the inclusion rule, and the block is always
                ' present.
                If vNrProcRet <> "" Then
                    vConteudo = "tpProcRet_36=" & vTpProcRet
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "nrProcRet_37=" & vNrProcRet
                    PrintLine(1, TAB(0), vConteudo)
                Else
                    vConteudo = "tpProcRet_36="
                    PrintLine(1, TAB(0), vConteudo)

                    vConteudo = "nrProcRet_37="
                    PrintLine(1, TAB(0), vConteudo)
                End If

                vConteudo = "codSusp_38="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBaseSuspIR_39="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrNIR_40="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrDepIR_41="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBaseSuspCSLL_42="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrNCSLL_43="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrDepCSLL_44="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBaseSuspCofins_45="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrNCofins_46="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrDepCofins_47="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrBaseSuspPP_48="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrNPP_49="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "vlrDepPP_50="
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "SALVARINFOPROCRET_200"
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "SALVARINFOPGTO_150"
                PrintLine(1, TAB(0), vConteudo)

                vConteudo = "SALVARIDEPGTO_100"
                PrintLine(1, TAB(0), vConteudo)

                ' Closes the alteration event after the nested blocks are closed in reverse order.
                vConteudo = "SALVARR4020"
                PrintLine(1, TAB(0), vConteudo)

            End If


            Try
                ' Closing file number 1 flushes the TX2 to disk before the converter reads it.
                FileClose(1)
            Catch ex As Exception
            End Try

            ' The component's configuration must succeed before any conversion. Otherwise the
            ' method stops with the TX2 left on disk.
            If tecnospeed_configuracao_componente_reinf() = False Then
                MsgBox("Componente não está configurado corretamente. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' Converts the TX2 at its full path. The signing step below expects the result under
            ' the same name with .XML.
            If tecnospeed_gerar_xml_por_tx2_reinf(Diretorio & "\R4020\" & Format(vDataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) = False Then
                MsgBox("Erro na conversão Do arquivo TXT em XML. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' Signs the .XML file. The send step uses the signed copy, whose name ends in _as.XML.
            If tecnospeed_assinar_evento_reinf(Diretorio & "\R4020\" & Format(vDataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", ".XML")) = False Then
                MsgBox("Erro na assinatura Do arquivo XML. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' Status "1" and "ARQUIVO GERADO" are the starting values, replaced below by the
            ' outcome of the send.
            vVlrStatus = "1"
            vVlrDescricao = "ARQUIVO GERADO"

            Try
                ' The send returns either "500" or text of the form "<lot id>|<description>".
                vVlrRetorno = tecnospeed_enviar_lote_eventos_reinf(Diretorio & "\R4020\" & Format(vDataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML"))
                ' A "500" result shows a message but does not stop the method, so the attempt is
                ' still recorded with code 500 and no lot id.
                If vVlrRetorno = "500" Then
                    MsgBox("Erro de comunicação ao web services. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    vVlrStatus = "500"
                    vVlrDescricao = "Erro no serviço"
                    vVlrIdentificacaoEvento = ""
                    vVlrIdLote = ""
                Else
                    ' The text is split at the first "|": for "12345|Recebido" the lot id is
                    ' "12345" and the description is "Recebido". With no "|", the Mid length
                    ' becomes -1 and throws, which the catch below records as 500.
                    vVlrStatus = "201"
                    vVlrDescricao = Trim(Mid(vVlrRetorno, InStr(vVlrRetorno, "|") + 1, Len(vVlrRetorno)))
                    vVlrIdentificacaoEvento = ""
                    vVlrIdLote = Trim(Mid(vVlrRetorno, 1, InStr(vVlrRetorno, "|") - 1))
                End If
            Catch ex As Exception
                ' Any exception while sending or parsing is recorded in the same way as a "500"
                ' result.
                vVlrStatus = "500"
                vVlrDescricao = "Erro no serviço"
                vVlrIdentificacaoEvento = ""
                vVlrIdLote = ""
            End Try

            ' The lot is queried only when a lot id was parsed from the send result.
            If vVlrIdLote <> String.Empty Then
                vVlrRetorno = tecnospeed_consultar_lote_eventos_reinf(vVlrIdLote, "4020", 0, False)
            End If

            ' The signed file's path is stored with the record and is used to read the event
            ' identification.
            vCaminhoXmlAssinado = Diretorio & "\R4020\" & Format(vDataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML")

            Dim vErroLeitura As Integer = 0

            ' Both readers return "ERRO" on failure. The second one is tried only when the first
            ' fails, and failing both stops the method before any database write.
            vIdentificacaoEvento = ObterIdentificacaoEvento(vCaminhoXmlAssinado)
            If vIdentificacaoEvento = "ERRO" Then
                vErroLeitura = 1
            End If

            If vErroLeitura = 1 Then
                vIdentificacaoEvento = ObterIdentificacaoEventoReinf(vCaminhoXmlAssinado)
                If vIdentificacaoEvento = "ERRO" Then
                    MsgBox("Erro na obtenção da identificação Do evento. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            ' The insert, the id lookup and the eventos_reinf update share one transaction. Each
            ' failure path after this sends ROLLBACK.
            classMySQL.Executar("START TRANSACTION;", True, True, 0)

            sql = "Insert Into " & mySqlDataBase & ".arquivo_reinf_r_4020 ("
            sql = sql & "tipo_inscricao, "
            sql = sql & "inscricao, "
            sql = sql & "class_tributaria, "
            sql = sql & "id_pagamento_beneficiario_juridico, "
            sql = sql & "usuario, "
            sql = sql & "data_geracao, "
            sql = sql & "codigo_geracao, "
            sql = sql & "descricao_geracao, "
            sql = sql & "diretorio_geracao, "
            sql = sql & "nome_arquivo, "
            sql = sql & "texto_xml, "
            sql = sql & "id_lote, "
            sql = sql & "identificacao_evento, "
            sql = sql & "nome "
            sql = sql & ") Values ( "
            ' Each text value has backslashes doubled and then single quotes doubled before being
            ' quoted for MySQL, so a\b becomes a\\b and O'Neil becomes O''Neil.
            sql = sql & "'" & Replace(Replace(ideEmpregadortpInsc, "\", "\\"), "'", "''") & "', "

            ' The inscricao column takes the formatted CNPJ when there is one, and the 8-character
            ' root otherwise.
            If vSigla <> String.Empty Then
                sql = sql & "'" & Replace(Replace(vSigla, "\", "\\"), "'", "''") & "', "
            Else
                sql = sql & "'" & Replace(Replace(vNrInsc, "\", "\\"), "'", "''") & "', "
            End If

            sql = sql & "'" & Replace(Replace(vClassTrib, "\", "\\"), "'", "''") & "', "
            sql = sql & "'" & Replace(Replace(vIdeEventoTotCont, "\", "\\"), "'", "''") & "', "
            sql = sql & "'" & Replace(Replace(classPrincipal.usuario.login, "\", "\\"), "'", "''") & "', "
            ' The generation time is the local clock at insert time, not vDataGeracao.
            sql = sql & "'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', "
            sql = sql & "'" & vVlrStatus & "', "
            sql = sql & "'" & Replace(Replace(vVlrDescricao, "\", "\\"), "'", "''") & "', "
            ' For the path, only backslashes are doubled; quotes are not doubled.
            sql = sql & "'" & Replace(vCaminhoXmlAssinado, "\", "\\") & "', "
            sql = sql & "'" & Replace(Replace(Replace(NomeArquivo, ".TX2", "_as.XML"), "\", "\\"), "'", "''") & "', "
            ' arquivo_xml_gerado is a form member holding XML text set outside this method. It is
            ' stored as it stands at this moment.
            sql = sql & "'" & Replace(Replace(arquivo_xml_gerado, "\", "\\"), "'", "''") & "', "
            sql = sql & "'" & Replace(Replace(vVlrIdLote, "\", "\\"), "'", "''") & "', "
            sql = sql & "'" & Replace(Replace(vIdentificacaoEvento, "\", "\\"), "'", "''") & "', "
            sql = sql & "'" & Replace(Replace(vNome, "\", "\\"), "'", "''") & "' "
            sql = sql & ") "
            ' A failed insert rolls back the open transaction and stops the method.
            If classMySQL.Executar(sql, True, True, 0) = False Then
                MsgBox("Erro ao salvar registro na tabela do EFD-Reinf.", vbCritical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Me.Cursor = Cursors.Default
                Return False
            End If


            ' The row just inserted is taken to be the one whose id the insert generated.
            sql = "Select LAST_INSERT_ID() As id "
            ' If this query itself fails, vVlrIdEventoReinf stays empty. Converting that empty
            ' text for the comparison below throws, so the outer handler rolls back.
            If classMySQL.Consultar(sql, objTemp, True, True) Then
                If Not objTemp.EOF Then
                    ' A null id yields 0, which the check below treats as a failure.
                    vVlrIdEventoReinf = IIf(IsDBNull(objTemp.Fields("id").Value) = True, 0, objTemp.Fields("id").Value)
                Else
                    MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            ' The recordset is closed before the update, which runs through Executar.
            If objTemp IsNot Nothing Then objTemp.Close()

            ' The new arquivo_reinf_r_4020 id and the event code 4020 are written into the
            ' eventos_reinf row whose pkey equals vPkey. The commit happens only after that update
            ' succeeds.
            If vVlrIdEventoReinf > 0 Then
                sql = "Update " & mySqlDataBase & ".eventos_reinf "
                sql = sql & "SET id_evento_reinf = '" & vVlrIdEventoReinf & "', evento_arquivo_reinf = '4020' "
                sql = sql & "WHERE pkey = '" & Replace(Replace(vPkey, "\", "\\"), "'", "''") & "' "
                If classMySQL.Executar(sql, True, True, 0) = False Then
                    MsgBox("Erro ao atualizar registro na tabela do Reinf.", vbCritical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                ' After this commit, the record stays saved even when the method returns False
                ' below.
                classMySQL.Executar("COMMIT;", True, True, 0)
                ' A batch that was not sent (500) keeps its code, so the check below fails.
                If vVlrStatus <> "500" Then vVlrStatus = 1
            Else
                MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", vbCritical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' A send that ended with code 500 returns False here, although its record was already
            ' committed.
            If vVlrStatus <> "1" Then
                Me.Cursor = Cursors.Default
                Return False
            End If

            Me.Cursor = Cursors.Default

            ' The reload filter depends on the consultation type: 1 passes the month/year text and
            ' vEventoIdentificacao, 2 passes only vEventoIdentificacao, 3 passes only the
            ' month/year text, and any other value passes none of them.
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
            ' ROLLBACK is sent whether or not a transaction was started. File number 1 may remain
            ' open after an exception here, and the FileClose(1) at the start of the next run
            ' releases it.
            classMySQL.Executar("ROLLBACK;", True, True, 0)
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function
End Class
