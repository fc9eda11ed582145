' Builds, sends and records an EFD-Reinf R-4010 event, which reports payments to an individual
' beneficiary, for one pagamento_beneficiario row. GerarR4010 reads the company, the payment and
' its dependents from MySQL and checks the required fields. It then writes a TX2 text file made of
' INCLUIR/SALVAR groups holding key=value lines, and passes that file to component helpers that
' convert it to XML, sign it and send it in a batch. The send reply gives a batch id, and the
' event identification is read back from the signed file. A transaction then stores a generation
' record in arquivo_reinf_r_4010 and links its new id to the eventos_reinf row named by vPkey,
' after which the form's event list is reloaded. TextoSql prepares text for those SQL statements,
' and the method shares form state such as Diretorio, NomeArquivo, vIdArquivo, vAmbiente and file
' number 1 with the rest of the class.
Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after the event file has been generated, converted, signed and sent, the
    ''' database records are saved, and the list is reloaded; failure paths return False. vIdGeracao
    ''' selects the pagamento_beneficiario row. vTipoDeEvento 2 marks a rectification that needs
    ''' vRecibo. vPkey picks the eventos_reinf row to link. vInfComplementar supplies the period as
    ''' yyyyMM when txtMesAno is empty.
    ''' </summary>
    Public Function GerarR4010(vIdGeracao As Integer, Optional vTipoDeEvento As Integer = 1, Optional vRecibo As String = "", Optional vPkey As String = "", Optional vInfComplementar As String = "") As Boolean
        Try
            ' The base name is R4010_ followed by a 14-digit yyyyMMddHHmmss stamp. Each part is
            ' left-padded, so a time of 9:05:07 adds 090507, which keeps the names a fixed length.
            Me.NomeArquivo = "R4010_" & Today.Year & Today.Month.ToString().PadLeft(2, "0"c) & Today.Day.ToString().PadLeft(2, "0"c)
            Me.NomeArquivo = Me.NomeArquivo & TimeOfDay.Hour.ToString().PadLeft(2, "0"c) & TimeOfDay.Minute.ToString().PadLeft(2, "0"c) & TimeOfDay.Second.ToString().PadLeft(2, "0"c)
            ' The return-file name is taken before the extension is added, so it reads
            ' R4010_<stamp>_retorno.xml and does not carry .TX2.
            Me.NomeArquivoRetorno = Me.NomeArquivo & "_retorno.xml"

            ' Later steps derive the converted and signed file names from this one by replacing
            ' .TX2 with .XML and with _as.XML, so the extension must stay exactly .TX2.
            Me.NomeArquivo = Me.NomeArquivo & ".TX2"

            Dim RsTemp As New ADODB.Recordset
            Dim statusRetorno As String = String.Empty
            Dim codigoGeracao As String = String.Empty
            Dim descricaoGeracao As String = String.Empty
            Dim retornoEnvio As String = String.Empty
            Dim diretorioGeracao As String = String.Empty
            Dim reciboEvento As String = String.Empty
            Dim idLote As String = String.Empty
            Dim Registro As String = String.Empty
            Dim mensagemRetorno As String = String.Empty
            Dim idEvento As String = String.Empty
            Dim identificacaoEvento As String = String.Empty
            Dim idEventoReinf As String = String.Empty
            Dim perApur As String = String.Empty
            ' procEmi is written to the TX2 file with this fixed value of 1.
            Dim ideEvento_procemi As String = "1"

            '==INFO EMPREGADOR
            Dim ideEmpregadornrinsc As String = String.Empty
            Dim ideEmpregadornrinscEstab As String = String.Empty
            Dim infoFG_natjur As String = String.Empty
            Dim cnpjFormatado As String = String.Empty
            Dim ideEmpregadorclass As String = String.Empty
            Dim idEmpresa As String = String.Empty

            '==INFO BENEFICIARIO
            Dim infoPagtoBenef_id As String = String.Empty
            Dim infoPagtoBenef_cpfBenef As String = String.Empty
            Dim infoPagtoBenef_nmBenef As String = String.Empty

            ' These are parallel arrays with one slot per dependent row; the same index refers to
            ' the same dependent in every array.
            Dim cpfDep() As String
            Dim relDep() As String
            Dim descrDep() As String
            Dim deducaoSuspensa() As String
            Dim planoSaudeColetivo() As String
            Dim vlrDep() As String
            Dim vlrDeducaoSuspensa() As String
            Dim vlrPlanoSaudeColetivo() As String

            ' cont first counts dependent rows while they load. It is later reused as the last
            ' index of cpfDep in the output loops.
            Dim cont As Integer = 0
            Dim indice As Integer = 0

            Dim natRend As String = String.Empty
            Dim observ As String = String.Empty
            Dim dtFG As String = String.Empty
            Dim compFP As String = String.Empty
            Dim indDecTerc As String = String.Empty
            Dim vlrRendBruto As String = String.Empty
            Dim vlrRendTributavel As String = String.Empty
            Dim vlrRetidoFonte As String = String.Empty
            Dim dtEscrCont As String = String.Empty
            Dim indTpDeducao As String = String.Empty
            Dim vlrDeducao As String = String.Empty
            Dim infoEntid As String = String.Empty
            Dim tpIsencao As String = String.Empty
            Dim vlrIsento As String = String.Empty
            Dim descRendimento As String = String.Empty
            Dim dtLaudo As String = String.Empty
            Dim tpProcRet As String = String.Empty
            Dim nrProcRet As String = String.Empty
            Dim indTpDeducaoSusp As String = String.Empty
            Dim tpProcRRA As String = String.Empty
            Dim indOrigRec As String = String.Empty
            Dim qtdMesesRRA As String = String.Empty
            Dim vlrDespCustas As String = String.Empty
            Dim vlrDespAdvogados As String = String.Empty
            Dim tpInscAdv As String = String.Empty
            Dim nrInscAdv As String = String.Empty
            Dim nrProc As String = String.Empty
            Dim indOrigRecProcJud As String = String.Empty
            Dim vlrDespCustasProcJud As String = String.Empty
            Dim vlrDespAdvogadosProcJud As String = String.Empty
            Dim indNIF As String = String.Empty
            Dim frmTribut As String = String.Empty
            Dim nrInscSaude As String = String.Empty
            Dim vlrSaude As String = String.Empty
            Dim tpInscReemb As String = String.Empty
            Dim nrInscReemb As String = String.Empty
            Dim regANS As String = String.Empty
            Dim tpInscReembDep As String = String.Empty
            Dim nrInscReembDep As String = String.Empty
            Dim vlrDedSusp As String = String.Empty

            Dim anoReferencia As String = ""
            Dim mesReferencia As String = ""
            Dim ultimoDiaMes As Integer = 0
            Dim dataInicialIdePeriodo As String = ""
            Dim dataFinalIdePeriodo As String = ""
            Dim dataGeracao As DateTime
            Dim tentativa As Integer

            ' txtMesAno is read as MMyyyy: characters 1-2 are the month and 3-6 the year.
            ' DaysInMonth converts these strings to numbers, so February of a leap year gives 29
            ' and the range ends on day 29. Non-numeric text throws an error, which the outer
            ' Catch handles.
            If Me.txtMesAno.Text.Length > 0 Then
                anoReferencia = Mid(Me.txtMesAno.Text, 3, 4)
                mesReferencia = Mid(Me.txtMesAno.Text, 1, 2)
                ultimoDiaMes = DateTime.DaysInMonth(anoReferencia, mesReferencia)

                dataInicialIdePeriodo = anoReferencia & "-" & mesReferencia & "-01"
                dataFinalIdePeriodo = anoReferencia & "-" & mesReferencia & "-" & ultimoDiaMes
            Else
                ' Without a screen period, vInfComplementar is read in the opposite order, as
                ' yyyyMM: the year comes from characters 1-4 and the month from 5-6.
                If vInfComplementar.Length > 0 Then
                    anoReferencia = Mid(vInfComplementar, 1, 4)
                    mesReferencia = Mid(vInfComplementar, 5, 2)
                    ultimoDiaMes = DateTime.DaysInMonth(anoReferencia, mesReferencia)

                    dataInicialIdePeriodo = anoReferencia & "-" & mesReferencia & "-01"
                    dataFinalIdePeriodo = anoReferencia & "-" & mesReferencia & "-" & ultimoDiaMes
                Else
                    ' Only an original event (type 1) needs a period here. A rectification with no
                    ' period continues with empty period strings.
                    If vTipoDeEvento = 1 Then
                        MsgBox("Período não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Return False
                    End If
                End If
            End If

            ' The integer parameter is compared with the string "2" through implicit conversion.
            ' This branch runs for rectifications, which cannot be built without the receipt
            ' number of the event being corrected.
            If vTipoDeEvento = "2" Then
                If vRecibo = String.Empty Then
                    MsgBox("Recibo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Return False
                End If
            End If

            Me.Cursor = Cursors.WaitCursor

            '=========================================================================================
            'INICIO - EVENTO R-4010 PAGAMENTOS A BENEFICIÁRIOS - PESSOA FÍSICA
            '=========================================================================================
            sql = "Select * From " & Modulos.classPrincipal.mySqlDataBase & ".`Empresa`"
            ' Only the first Empresa row is read. The CNPJ supplies both the 8-character root used
            ' as nrInsc and the full number used for the establishment. If no row comes back,
            ' these stay empty and the checks below stop the run.
            If Modulos.classMySQL.Consultar(sql, RsTemp, True, True) Then
                If Not RsTemp.EOF Then
                    infoFG_natjur = IIf(IsDBNull(RsTemp.Fields("natureza_juridica").Value), "", RsTemp.Fields("natureza_juridica").Value)
                    ideEmpregadornrinsc = Mid(RsTemp.Fields("cnpj").Value.ToString().Trim(), 1, 8)
                    ideEmpregadornrinscEstab = RsTemp.Fields("cnpj").Value.ToString().Trim()
                    ideEmpregadorclass = IIf(IsDBNull(RsTemp.Fields("class_tributaria").Value), "", RsTemp.Fields("class_tributaria").Value)
                    cnpjFormatado = RsTemp.Fields("cnpj_formatado").Value.ToString().Trim()
                    idEmpresa = RsTemp.Fields("id").Value.ToString().Trim()
                End If
            End If
            ' The recordset is closed after each query so the same RsTemp object can be reused by
            ' the next Consultar call.
            If RsTemp IsNot Nothing Then RsTemp.Close()

            If infoFG_natjur = String.Empty Then
                MsgBox("Natureza jurídica não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If ideEmpregadornrinsc = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If ideEmpregadornrinscEstab = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            sql = "Select "
            sql &= "pb.id, "
            sql &= "pb.cpf_benef, "
            sql &= "pb.nome_benef, "
            sql &= "pb.natRend, "
            sql &= "pb.observ, "
            sql &= "pb.dtFG, "
            sql &= "pb.compFP, "
            sql &= "pb.indDecTerc, "
            sql &= "pb.vlrRendBruto, "
            sql &= "pb.vlrRendTributavel, "
            sql &= "pb.vlrRetidoFonte, "
            sql &= "pb.dtEscrCont, "
            sql &= "pb.indTpDeducao, "
            sql &= "pb.vlrDeducao, "
            sql &= "pb.infoEntid, "
            sql &= "pb.tpIsencao, "
            sql &= "pb.vlrIsento, "
            sql &= "pb.descRendimento, "
            sql &= "pb.dtLaudo, "
            sql &= "pb.tpProcRet, "
            sql &= "pb.nrProcRet, "
            sql &= "pb.indTpDeducaoSusp, "
            sql &= "pb.tpProcRRA, "
            sql &= "pb.indOrigRec, "
            sql &= "pb.qtdMesesRRA, "
            sql &= "pb.vlrDespCustas, "
            sql &= "pb.vlrDespAdvogados, "
            sql &= "pb.tpInscAdv, "
            sql &= "pb.nrInscAdv, "
            sql &= "pb.nrProc, "
            sql &= "pb.indOrigRecProcJud, "
            sql &= "pb.vlrDespCustasProcJud, "
            sql &= "pb.vlrDespAdvogadosProcJud, "
            sql &= "pb.indNIF, "
            sql &= "pb.frmTribut, "
            sql &= "pb.nrInscSaude, "
            sql &= "pb.vlrSaude, "
            sql &= "pb.nr_registro_ons, "
            sql &= "pb.tpInscReemb, "
            sql &= "pb.nrInscReemb, "
            sql &= "pb.tpInscReembDep, "
            sql &= "pb.nrInscReembDep "
            sql &= "From " & Modulos.classPrincipal.mySqlDataBase & ".`pagamento_beneficiario` pb "
            ' The single payment row to report is selected by vIdGeracao. If no row comes back, or
            ' the query fails, the method stops with a message.
            sql &= "Where pb.id = '" & vIdGeracao & "' "
            If Modulos.classMySQL.Consultar(sql, RsTemp, True, True) Then
                If Not RsTemp.EOF Then
                    ' NULL columns are mapped to defaults. The id and the gross, taxable,
                    ' withheld, deduction and exempt amounts become "0", infoEntid becomes "N",
                    ' tpProcRet and nrProcRet become "1", and most other text becomes empty.
                    ' Because of this, the empty-value checks below on defaulted columns only
                    ' catch values stored as an empty string rather than NULL.
                    infoPagtoBenef_id = IIf(IsDBNull(RsTemp.Fields("id").Value), "0", RsTemp.Fields("id").Value)
                    infoPagtoBenef_cpfBenef = IIf(IsDBNull(RsTemp.Fields("cpf_benef").Value), "", RsTemp.Fields("cpf_benef").Value)
                    infoPagtoBenef_nmBenef = IIf(IsDBNull(RsTemp.Fields("nome_benef").Value), "", RsTemp.Fields("nome_benef").Value)
                    natRend = IIf(IsDBNull(RsTemp.Fields("natRend").Value), "", RsTemp.Fields("natRend").Value)
                    observ = IIf(IsDBNull(RsTemp.Fields("observ").Value), "", RsTemp.Fields("observ").Value)
                    dtFG = IIf(IsDBNull(RsTemp.Fields("dtFG").Value), "", RsTemp.Fields("dtFG").Value)
                    compFP = IIf(IsDBNull(RsTemp.Fields("compFP").Value), "", RsTemp.Fields("compFP").Value)
                    indDecTerc = IIf(IsDBNull(RsTemp.Fields("indDecTerc").Value), "", RsTemp.Fields("indDecTerc").Value)
                    vlrRendBruto = IIf(IsDBNull(RsTemp.Fields("vlrRendBruto").Value), "0", RsTemp.Fields("vlrRendBruto").Value)
                    vlrRendTributavel = IIf(IsDBNull(RsTemp.Fields("vlrRendTributavel").Value), "0", RsTemp.Fields("vlrRendTributavel").Value)
                    vlrRetidoFonte = IIf(IsDBNull(RsTemp.Fields("vlrRetidoFonte").Value), "0", RsTemp.Fields("vlrRetidoFonte").Value)
                    dtEscrCont = IIf(IsDBNull(RsTemp.Fields("dtEscrCont").Value), "", RsTemp.Fields("dtEscrCont").Value)
                    indTpDeducao = IIf(IsDBNull(RsTemp.Fields("indTpDeducao").Value), "", RsTemp.Fields("indTpDeducao").Value)
                    vlrDeducao = IIf(IsDBNull(RsTemp.Fields("vlrDeducao").Value), "0", RsTemp.Fields("vlrDeducao").Value)
                    infoEntid = IIf(IsDBNull(RsTemp.Fields("infoEntid").Value), "N", RsTemp.Fields("infoEntid").Value)
                    tpIsencao = IIf(IsDBNull(RsTemp.Fields("tpIsencao").Value), "", RsTemp.Fields("tpIsencao").Value)
                    vlrIsento = IIf(IsDBNull(RsTemp.Fields("vlrIsento").Value), "0", RsTemp.Fields("vlrIsento").Value)
                    descRendimento = IIf(IsDBNull(RsTemp.Fields("descRendimento").Value), "", RsTemp.Fields("descRendimento").Value)
                    dtLaudo = IIf(IsDBNull(RsTemp.Fields("dtLaudo").Value), "", RsTemp.Fields("dtLaudo").Value)
                    tpProcRet = IIf(IsDBNull(RsTemp.Fields("tpProcRet").Value), "1", RsTemp.Fields("tpProcRet").Value)
                    nrProcRet = IIf(IsDBNull(RsTemp.Fields("nrProcRet").Value), "1", RsTemp.Fields("nrProcRet").Value)
                    indTpDeducaoSusp = IIf(IsDBNull(RsTemp.Fields("indTpDeducaoSusp").Value), "", RsTemp.Fields("indTpDeducaoSusp").Value)
                    tpProcRRA = IIf(IsDBNull(RsTemp.Fields("tpProcRRA").Value), "", RsTemp.Fields("tpProcRRA").Value)
                    indOrigRec = IIf(IsDBNull(RsTemp.Fields("indOrigRec").Value), "", RsTemp.Fields("indOrigRec").Value)
                    qtdMesesRRA = IIf(IsDBNull(RsTemp.Fields("qtdMesesRRA").Value), "", RsTemp.Fields("qtdMesesRRA").Value)
                    vlrDespCustas = IIf(IsDBNull(RsTemp.Fields("vlrDespCustas").Value), "", RsTemp.Fields("vlrDespCustas").Value)
                    vlrDespAdvogados = IIf(IsDBNull(RsTemp.Fields("vlrDespAdvogados").Value), "", RsTemp.Fields("vlrDespAdvogados").Value)
                    tpInscAdv = IIf(IsDBNull(RsTemp.Fields("tpInscAdv").Value), "", RsTemp.Fields("tpInscAdv").Value)
                    nrInscAdv = IIf(IsDBNull(RsTemp.Fields("nrInscAdv").Value), "", RsTemp.Fields("nrInscAdv").Value)
                    nrProc = IIf(IsDBNull(RsTemp.Fields("nrProc").Value), "", RsTemp.Fields("nrProc").Value)
                    indOrigRecProcJud = IIf(IsDBNull(RsTemp.Fields("indOrigRecProcJud").Value), "", RsTemp.Fields("indOrigRecProcJud").Value)
                    vlrDespCustasProcJud = IIf(IsDBNull(RsTemp.Fields("vlrDespCustasProcJud").Value), "", RsTemp.Fields("vlrDespCustasProcJud").Value)
                    vlrDespAdvogadosProcJud = IIf(IsDBNull(RsTemp.Fields("vlrDespAdvogadosProcJud").Value), "", RsTemp.Fields("vlrDespAdvogadosProcJud").Value)
                    indNIF = IIf(IsDBNull(RsTemp.Fields("indNIF").Value), "", RsTemp.Fields("indNIF").Value)
                    frmTribut = IIf(IsDBNull(RsTemp.Fields("frmTribut").Value), "", RsTemp.Fields("frmTribut").Value)
                    nrInscSaude = IIf(IsDBNull(RsTemp.Fields("nrInscSaude").Value), "", RsTemp.Fields("nrInscSaude").Value)
                    nrInscReemb = IIf(IsDBNull(RsTemp.Fields("nrInscReemb").Value), "", RsTemp.Fields("nrInscReemb").Value)
                    vlrSaude = IIf(IsDBNull(RsTemp.Fields("vlrSaude").Value), "", RsTemp.Fields("vlrSaude").Value)
                    tpInscReemb = IIf(IsDBNull(RsTemp.Fields("tpInscReemb").Value), "", RsTemp.Fields("tpInscReemb").Value)
                    regANS = IIf(IsDBNull(RsTemp.Fields("nr_registro_ons").Value), "", RsTemp.Fields("nr_registro_ons").Value)
                    tpInscReembDep = IIf(IsDBNull(RsTemp.Fields("tpInscReembDep").Value), "", RsTemp.Fields("tpInscReembDep").Value)
                    nrInscReembDep = IIf(IsDBNull(RsTemp.Fields("nrInscReembDep").Value), "", RsTemp.Fields("nrInscReembDep").Value)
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
            If RsTemp IsNot Nothing Then RsTemp.Close()

            ' CPF and name default to empty on NULL, so a missing value in the database stops the
            ' run here.
            If infoPagtoBenef_cpfBenef = String.Empty Then
                MsgBox("CPF Do beneficiário não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If infoPagtoBenef_nmBenef = String.Empty Then
                MsgBox("Nome Do beneficiário não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' These fields are required only when a nature of income is given, because only then
            ' is the payment group written to the file.
            If natRend <> String.Empty Then
                If dtFG = String.Empty Then
                    MsgBox("Data Do fato gerador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If

                If vlrRendBruto = String.Empty Then
                    MsgBox("Valor Do rendimento bruto não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If

                If indTpDeducao = String.Empty Then
                    MsgBox("Tipo de dedução não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If

                If vlrDeducao = String.Empty Then
                    MsgBox("Valor da dedução Do rendimento tributável não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If

                If infoEntid = String.Empty Then
                    MsgBox("Informações da entidade de previdência complementar não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            ' dtFG is required even without a nature of income, because the reporting period is
            ' taken from it.
            If dtFG = String.Empty Then
                MsgBox("Data Do fato gerador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' perApur keeps the full fact date; the output later cuts it down to year and month.
            perApur = dtFG

            If tpProcRet = "" Then
                MsgBox("Tipo de processo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If tpProcRet = "" Then
                MsgBox("Tipo de processo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' nrProcRet defaults to "1" when NULL, so this check stops only on a stored empty
            ' string.
            If nrProcRet = "" Then
                MsgBox("Numero de processo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' cpfDep and vlrPlanoSaudeColetivo start with one Nothing element so the output loops
            ' always have an array to walk. With no dependents, that element compares equal to an
            ' empty string and nothing is written for it.
            cont = 0
            ReDim vlrPlanoSaudeColetivo(0)
            ReDim cpfDep(0)

            sql = "Select "
            sql &= "cpf_dep, "
            sql &= "rel_dep, "
            sql &= "descr_dep, "
            sql &= "deducao_suspensa, "
            sql &= "plano_saude_coletivo, "
            sql &= "vlr_dep, "
            sql &= "vlr_deducao_suspensa, "
            sql &= "vlr_plano_saude_coletivo "
            sql &= "From " & Modulos.classPrincipal.mySqlDataBase & ".`pagamento_beneficiario_dependente` "
            ' Dependents are fetched by the id read back from the payment row, not directly by
            ' vIdGeracao.
            sql &= "Where id_pagamento_beneficiario = '" & infoPagtoBenef_id & "' "
            If Modulos.classMySQL.Consultar(sql, RsTemp, True, True) Then
                If RsTemp.RecordCount > 0 Then
                    While Not RsTemp.EOF
                        ' The first row resets each array to one slot, and each later row grows
                        ' them by one with ReDim Preserve. Three dependent rows therefore leave
                        ' arrays of length 3, with indices 0 to 2.
                        If cont = 0 Then
                            ReDim cpfDep(0)
                            ReDim relDep(0)
                            ReDim descrDep(0)
                            ReDim deducaoSuspensa(0)
                            ReDim planoSaudeColetivo(0)
                            ReDim vlrDep(0)
                            ReDim vlrDeducaoSuspensa(0)
                            ReDim vlrPlanoSaudeColetivo(0)
                        Else
                            ReDim Preserve cpfDep(cont)
                            ReDim Preserve relDep(cont)
                            ReDim Preserve descrDep(cont)
                            ReDim Preserve deducaoSuspensa(cont)
                            ReDim Preserve planoSaudeColetivo(cont)
                            ReDim Preserve vlrDep(cont)
                            ReDim Preserve vlrDeducaoSuspensa(cont)
                            ReDim Preserve vlrPlanoSaudeColetivo(cont)
                        End If

                        cpfDep(cont) = IIf(IsDBNull(RsTemp.Fields("cpf_dep").Value), "", RsTemp.Fields("cpf_dep").Value)
                        relDep(cont) = IIf(IsDBNull(RsTemp.Fields("rel_dep").Value), "", RsTemp.Fields("rel_dep").Value)
                        descrDep(cont) = IIf(IsDBNull(RsTemp.Fields("descr_dep").Value), "", RsTemp.Fields("descr_dep").Value)
                        deducaoSuspensa(cont) = IIf(IsDBNull(RsTemp.Fields("deducao_suspensa").Value), "", RsTemp.Fields("deducao_suspensa").Value)
                        planoSaudeColetivo(cont) = IIf(IsDBNull(RsTemp.Fields("plano_saude_coletivo").Value), "", RsTemp.Fields("plano_saude_coletivo").Value)
                        ' Only vlrDep defaults to "0" on NULL. The suspended-deduction and
                        ' health-plan amounts default to empty strings.
                        vlrDep(cont) = IIf(IsDBNull(RsTemp.Fields("vlr_dep").Value), "0", RsTemp.Fields("vlr_dep").Value)
                        vlrDeducaoSuspensa(cont) = IIf(IsDBNull(RsTemp.Fields("vlr_deducao_suspensa").Value), "", RsTemp.Fields("vlr_deducao_suspensa").Value)
                        vlrPlanoSaudeColetivo(cont) = IIf(IsDBNull(RsTemp.Fields("vlr_plano_saude_coletivo").Value), "", RsTemp.Fields("vlr_plano_saude_coletivo").Value)

                        ' Dependents are checked only when they have a CPF. Relation 99 requires a
                        ' description; any other relation has its description cleared, so an empty
                        ' descrDep line is written for it.
                        If cpfDep(cont) <> String.Empty Then
                            If relDep(cont) = String.Empty Then
                                MsgBox("Relação de dependência não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                                Me.Cursor = Cursors.Default
                                Return False
                            End If

                            If relDep(cont) = "99" Then
                                If descrDep(cont) = "" Then
                                    MsgBox("Descrição de dependência não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                                    Me.Cursor = Cursors.Default
                                    Return False
                                End If
                            Else
                                descrDep(cont) = ""
                            End If
                        End If

                        cont = cont + 1
                        RsTemp.MoveNext()
                    End While
                End If
            End If
            If RsTemp IsNot Nothing Then RsTemp.Close()

            ' vIdArquivo becomes a folder name in the output path, so a zero result stops the run
            ' before any file is created.
            vIdArquivo = VerificarUltimoArquivoEnviado(4010)
            If vIdArquivo = 0 Then
                MsgBox("ID tabela Reinf não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Return False
            End If

            ' The id is built from ID1, then the 8-character CNPJ root padded with six zeros to 14
            ' characters, then a yyyyMMddHHmmss stamp, then five zeros. That gives 3 + 14 + 14 + 5
            ' = 36 characters. A root of any other length is appended without padding.
            idEvento = "ID1"
            If Len(ideEmpregadornrinsc) = 8 Then
                zero = New String("0"c, 6)
                idEvento = idEvento & ideEmpregadornrinsc & zero
            Else
                idEvento &= ideEmpregadornrinsc
            End If
            idEvento = idEvento & Today.Year & Today.Month.ToString().PadLeft(2, "0"c) & Today.Day.ToString().PadLeft(2, "0"c)
            idEvento = idEvento & TimeOfDay.Hour.ToString().PadLeft(2, "0"c) & TimeOfDay.Minute.ToString().PadLeft(2, "0"c) & TimeOfDay.Second.ToString().PadLeft(2, "0"c)
            zero = New String("0"c, 5)
            idEvento &= zero

            ' The time is captured once so every rebuild of the output path below uses the same
            ' ddMMyyyy folder, even if the clock passes midnight during the run.
            dataGeracao = DateTime.Now

            ' Output goes to Diretorio\R4010\ddMMyyyy\vIdArquivo\Envio\. The folder is created
            ' when missing, and any earlier file with the same name is removed first.
            If Not System.IO.Directory.Exists(Diretorio & "\R4010\" & Format(dataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\") Then System.IO.Directory.CreateDirectory(Diretorio & "\R4010\" & Format(dataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\")
            If System.IO.File.Exists(Diretorio & "\R4010\" & Format(dataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then System.IO.File.Delete(Diretorio & "\R4010\" & Format(dataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo)

            sql = "Select * From configuracoes_reinf "
            If Modulos.classMySQL.Consultar(sql, RsTemp, True, True) Then
                ' Only the first configuracoes_reinf row is used. An empty table stops the run
                ' here.
                If Not RsTemp.EOF Then
                    ' Only the first two characters of ambiente are kept; they are turned into a
                    ' number when tpAmb is written.
                    vAmbiente = Strings.Left(RsTemp.Fields("ambiente").Value.ToString().Trim(), 2)
                    ideEventoverProc = IIf(IsDBNull(RsTemp.Fields("prefixo").Value), "", RsTemp.Fields("prefixo").Value)
                Else
                    MsgBox("Ambiente não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If
            If RsTemp IsNot Nothing Then RsTemp.Close()

            ' A stored prefix is normalized through CInt, so 007 becomes 7; with no prefix the
            ' version is 1. A non-numeric prefix raises an error, which the outer Catch handles.
            If ideEventoverProc <> String.Empty Then
                ideEventoverProc = CStr(CInt(ideEventoverProc))
            Else
                ideEventoverProc = "1"
            End If

            Try
                ' File number 1 may still be open from an earlier run that failed midway. Closing
                ' it first lets FileOpen reuse the number, and errors from closing a file that is
                ' not open are ignored.
                FileClose(1)
            Catch exArquivo As Exception
            End Try

            ' Each PrintLine(1, TAB(0), ...) below writes one line, starting at the first column,
            ' to this TX2 file.
            FileOpen(1, Diretorio & "\R4010\" & Format(dataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo, OpenMode.Output)

            ' The TX2 layout opens a group with an INCLUIR line, lists key_N=value lines, and ends
            ' the group with a matching SALVAR line. Nested groups must close in the reverse of
            ' the order they were opened.
            Registro = "INCLUIRR4010"
            PrintLine(1, TAB(0), Registro)

            ' Rectifications carry indRetif 2 plus the original receipt. Any other type is written
            ' as an original, with indRetif 1.
            If vTipoDeEvento = 2 Then
                Registro = "indRetif_5=2"
                PrintLine(1, TAB(0), Registro)
                Registro = "nrRecibo_6=" & vRecibo
                PrintLine(1, TAB(0), Registro)
            Else
                Registro = "indRetif_5=1"
                PrintLine(1, TAB(0), Registro)
            End If

            ' perApur is read as dd/MM/yyyy text. The last four characters give the year and
            ' characters 4-5 give the month, producing yyyy-MM.
            Registro = "perApur_7=" & Strings.Right(perApur, 4) & "-" & Mid(perApur, 4, 2)
            PrintLine(1, TAB(0), Registro)
            ' CInt drops leading zeros, so a stored environment starting with 02 is written as 2.
            Registro = "tpAmb_8=" & CInt(vAmbiente)
            PrintLine(1, TAB(0), Registro)
            Registro = "procEmi_9=" & ideEvento_procemi
            PrintLine(1, TAB(0), Registro)
            Registro = "verProc_10=" & ideEventoverProc
            PrintLine(1, TAB(0), Registro)
            ' ideEmpregadortpInsc is a class-level value that this method does not assign.
            Registro = "tpInsc_12=" & ideEmpregadortpInsc
            PrintLine(1, TAB(0), Registro)
            Registro = "nrInsc_13=" & ideEmpregadornrinsc
            PrintLine(1, TAB(0), Registro)
            Registro = "natJur_15="
            PrintLine(1, TAB(0), Registro)
            Registro = "tpInscEstab_17=1"
            PrintLine(1, TAB(0), Registro)
            Registro = "nrInscEstab_18=" & ideEmpregadornrinscEstab
            PrintLine(1, TAB(0), Registro)
            Registro = "cpfBenef_20="
            Registro = "cpfBenef_20=" & infoPagtoBenef_cpfBenef
            PrintLine(1, TAB(0), Registro)
            Registro = "nmBenef_21="
            PrintLine(1, TAB(0), Registro)
            ' The first eight characters of the trimmed CPF are left-padded with zeros to eight,
            ' so a five-digit value 12345 becomes 00012345.
            Registro = "ideEvtAdic_127=" & Strings.Left(infoPagtoBenef_cpfBenef.ToString().Trim(), 8).PadLeft(8, "0"c)
            PrintLine(1, TAB(0), Registro)

            ' cont now holds the last index of cpfDep, not a count. Three dependents give 2, and
            ' no dependents give 0 because of the single Nothing slot.
            cont = cpfDep.Count() - 1
            For indice = 0 To cont
                If cpfDep(indice) <> String.Empty Then
                    ' The group is opened only at index 0 and closed only at the last index, so
                    ' the pair balances when both the first and the last dependent have a CPF.
                    If indice = 0 Then
                        Registro = "INCLUIRIDEDEP_22"
                        PrintLine(1, TAB(0), Registro)
                    End If
                    Registro = "cpfDep_23=" & cpfDep(indice)
                    PrintLine(1, TAB(0), Registro)
                    ' CInt turns a relation code such as 01 into 1.
                    Registro = "relDep_24=" & CInt(relDep(indice))
                    PrintLine(1, TAB(0), Registro)
                    Registro = "descrDep_25=" & descrDep(indice)
                    PrintLine(1, TAB(0), Registro)
                    If indice = cont Then
                        Registro = "SALVARIDEDEP_22"
                        PrintLine(1, TAB(0), Registro)
                    End If
                End If
            Next

            ' The payment group is written only when a nature of income is given. The INCLUIR
            ' lines written here are closed near the end, after the deduction, exemption and
            ' process groups nested inside them.
            If natRend <> String.Empty Then
                Registro = "INCLUIRIDEPGTO_26"
                PrintLine(1, TAB(0), Registro)
                Registro = "natRend_27=" & natRend
                PrintLine(1, TAB(0), Registro)
                Registro = "observ_28=" & observ
                PrintLine(1, TAB(0), Registro)

                Registro = "INCLUIRINFOPGTO_29"
                PrintLine(1, TAB(0), Registro)
                ' dtFG is rearranged from dd/MM/yyyy into yyyy-MM-dd by taking the last four
                ' characters, then characters 4-5, then the first two.
                Registro = "dtFG_30=" & Strings.Right(dtFG, 4) & "-" & Mid(dtFG, 4, 2) & "-" & Strings.Left(dtFG, 2)
                PrintLine(1, TAB(0), Registro)
                Registro = "compFP_31=" & compFP
                PrintLine(1, TAB(0), Registro)
                Registro = "indDecTerc_32=" & indDecTerc
                PrintLine(1, TAB(0), Registro)
                ' Format with Standard adds group separators and two decimals in the current
                ' culture, and removing the dots then strips the grouping. Under a culture with
                ' dot grouping and comma decimals, 1234.5 becomes 1.234,50 and then 1234,50.
                Registro = "vlrRendBruto_33=" & Replace(Format(CDbl(vlrRendBruto), "Standard"), ".", "")
                PrintLine(1, TAB(0), Registro)
                Registro = "vlrRendTrib_34=" & Replace(Format(CDbl(vlrRendTributavel), "Standard"), ".", "")
                PrintLine(1, TAB(0), Registro)
                Registro = "vlrIR_35=" & Replace(Format(CDbl(vlrRetidoFonte), "Standard"), ".", "")
                PrintLine(1, TAB(0), Registro)
                Registro = "indRRA_36="
                PrintLine(1, TAB(0), Registro)
                Registro = "indFciScp_37="
                PrintLine(1, TAB(0), Registro)
                Registro = "nrInscFciScp_38="
                PrintLine(1, TAB(0), Registro)
                Registro = "percSCP_39="
                PrintLine(1, TAB(0), Registro)
                Registro = "indJud_40="
                PrintLine(1, TAB(0), Registro)
                Registro = "paisResidExt_41="
                PrintLine(1, TAB(0), Registro)
                ' Only nature of income 12052 carries the accounting entry date, converted the
                ' same way as dtFG; other natures leave it blank.
                If natRend = "12052" Then
                    Registro = "dtEscrCont_128=" & Strings.Right(dtEscrCont, 4) & "-" & Mid(dtEscrCont, 4, 2) & "-" & Strings.Left(dtEscrCont, 2)
                Else
                    Registro = "dtEscrCont_128="
                End If
                PrintLine(1, TAB(0), Registro)
                Registro = "observ_129="
                PrintLine(1, TAB(0), Registro)

                Registro = "INCLUIRDETDED_42"
                PrintLine(1, TAB(0), Registro)
                ' For nature 12016 the deduction group is written with every field blank instead
                ' of the stored deduction values.
                If natRend = "12016" Then
                    Registro = "indTpDeducao_43="
                    PrintLine(1, TAB(0), Registro)
                    Registro = "vlrDeducao_44="
                    PrintLine(1, TAB(0), Registro)
                    Registro = "infoEntid_45="
                    PrintLine(1, TAB(0), Registro)
                    Registro = "nrInscPrevComp_46="
                    PrintLine(1, TAB(0), Registro)
                    Registro = "vlrPatrocFunp_47="
                    PrintLine(1, TAB(0), Registro)
                Else
                    Registro = "indTpDeducao_43=" & indTpDeducao
                    PrintLine(1, TAB(0), Registro)
                    Registro = "vlrDeducao_44=" & Replace(Format(CDbl(vlrDeducao), "Standard"), ".", "")
                    PrintLine(1, TAB(0), Registro)
                    ' infoEntid is written only for deduction types 2, 3 and 4.
                    If indTpDeducao = "2" Or indTpDeducao = "3" Or indTpDeducao = "4" Then
                        Registro = "infoEntid_45=" & infoEntid
                        PrintLine(1, TAB(0), Registro)
                    End If
                    Registro = "nrInscPrevComp_46="
                    PrintLine(1, TAB(0), Registro)
                    Registro = "vlrPatrocFunp_47="
                    PrintLine(1, TAB(0), Registro)

                    ' Deduction types 5 and 7 list each dependent's deduction amount inside the
                    ' deduction group, reusing cont as the last index.
                    If indTpDeducao = "5" Or indTpDeducao = "7" Then
                        For indice = 0 To cont
                            If cpfDep(indice) <> String.Empty Then
                                If indice = 0 Then
                                    Registro = "INCLUIRBENEFPEN_48"
                                    PrintLine(1, TAB(0), Registro)
                                End If
                                Registro = "cpfDep_49=" & cpfDep(indice)
                                PrintLine(1, TAB(0), Registro)
                                Registro = "vlrDepen_50=" & Replace(Format(CDbl(vlrDep(indice)), "Standard"), ".", "")
                                PrintLine(1, TAB(0), Registro)
                                If indice = cont Then
                                    Registro = "SALVARBENEFPEN_48"
                                    PrintLine(1, TAB(0), Registro)
                                End If
                            End If
                        Next
                    End If
                End If
            End If

            ' This closes the deduction group opened for any nature of income, whichever branch
            ' wrote its contents.
            If natRend <> String.Empty Then
                Registro = "SALVARDETDED_42"
                PrintLine(1, TAB(0), Registro)
            End If

            ' The exempt-income group is written blank for nature 12016. For other natures it
            ' appears only when an exemption type is stored.
            If natRend = "12016" Then
                Registro = "INCLUIRRENDISENTO_51"
                PrintLine(1, TAB(0), Registro)
                Registro = "tpIsencao_52="
                PrintLine(1, TAB(0), Registro)
                Registro = "vlrIsento_53="
                PrintLine(1, TAB(0), Registro)
                Registro = "dtLaudo_55="
                PrintLine(1, TAB(0), Registro)
                Registro = "SALVARRENDISENTO_51"
                PrintLine(1, TAB(0), Registro)
            Else
                If tpIsencao <> String.Empty Then
                    Registro = "INCLUIRRENDISENTO_51"
                    PrintLine(1, TAB(0), Registro)
                    Registro = "tpIsencao_52=" & tpIsencao
                    PrintLine(1, TAB(0), Registro)
                    Registro = "vlrIsento_53=" & Replace(Format(CDbl(vlrIsento), "Standard"), ".", "")
                    PrintLine(1, TAB(0), Registro)
                    ' Exemption type 99 needs a description, so SEM_DESCRICAO is written when none
                    ' is stored.
                    If tpIsencao = "99" Then
                        If descRendimento = "" Then
                            Registro = "descRendimento_54=SEM_DESCRICAO"
                        Else
                            Registro = "descRendimento_54=" & descRendimento
                        End If
                        PrintLine(1, TAB(0), Registro)
                    End If
                    Registro = "dtLaudo_55=" & dtLaudo
                    PrintLine(1, TAB(0), Registro)
                    Registro = "SALVARRENDISENTO_51"
                    PrintLine(1, TAB(0), Registro)
                End If
            End If

            ' For nature 12016 the process group opens with blank fields. Otherwise it opens when
            ' tpProcRet is non-empty, which the earlier check guarantees, so the group opens in
            ' both branches.
            If natRend = "12016" Then
                Registro = "INCLUIRINFOPROCRET_56"
                PrintLine(1, TAB(0), Registro)
                Registro = "tpProcRet_57="
                PrintLine(1, TAB(0), Registro)
                Registro = "nrProcRet_58="
                PrintLine(1, TAB(0), Registro)
                Registro = "codSusp_59="
                PrintLine(1, TAB(0), Registro)
                Registro = "vlrNRetido_60="
                PrintLine(1, TAB(0), Registro)
                Registro = "vlrDepJud_61="
                PrintLine(1, TAB(0), Registro)
                Registro = "vlrCmpAnoCal_62="
                PrintLine(1, TAB(0), Registro)
                Registro = "vlrCmpAnoAnt_63="
                PrintLine(1, TAB(0), Registro)
                Registro = "vlrRendSusp_64="
                PrintLine(1, TAB(0), Registro)
            Else
                If tpProcRet <> String.Empty Then
                    Registro = "INCLUIRINFOPROCRET_56"
                    PrintLine(1, TAB(0), Registro)
                    Registro = "tpProcRet_57=" & tpProcRet
                    PrintLine(1, TAB(0), Registro)
                    Registro = "nrProcRet_58=" & nrProcRet
                    PrintLine(1, TAB(0), Registro)
                    Registro = "codSusp_59="
                    PrintLine(1, TAB(0), Registro)
                    Registro = "vlrNRetido_60="
                    PrintLine(1, TAB(0), Registro)
                    Registro = "vlrDepJud_61="
                    PrintLine(1, TAB(0), Registro)
                    Registro = "vlrCmpAnoCal_62="
                    PrintLine(1, TAB(0), Registro)
                    Registro = "vlrCmpAnoAnt_63="
                    PrintLine(1, TAB(0), Registro)
                    Registro = "vlrRendSusp_64="
                    PrintLine(1, TAB(0), Registro)
                End If
            End If

            ' The suspended-deduction group and the dependent list after it are written inside the
            ' process group, which is still open.
            If indTpDeducaoSusp <> String.Empty Then
                Registro = "INCLUIRDEDSUSP_65"
                PrintLine(1, TAB(0), Registro)
                Registro = "indTpDeducao_66=" & indTpDeducaoSusp
                PrintLine(1, TAB(0), Registro)
                Registro = "vlrDedSusp_67=" & Replace(Format(CDbl(vlrDedSusp), "Standard"), ".", "")
                PrintLine(1, TAB(0), Registro)
            End If

            ' Deduction types 5 and 7 list each dependent's suspended amount. When a suspended
            ' deduction type is set, this list sits inside that group, which closes right after.
            If indTpDeducao = "5" Or indTpDeducao = "7" Then
                For indice = 0 To cont
                    If cpfDep(indice) <> String.Empty Then
                        If indice = 0 Then
                            Registro = "INCLUIRBENEFPEN_68"
                            PrintLine(1, TAB(0), Registro)
                        End If
                        Registro = "cpfDep_69=" & cpfDep(indice)
                        PrintLine(1, TAB(0), Registro)
                        Registro = "vlrDepenSusp_70=" & Replace(Format(CDbl(vlrDeducaoSuspensa(indice)), "Standard"), ".", "")
                        PrintLine(1, TAB(0), Registro)
                        If indice = cont Then
                            Registro = "SALVARBENEFPEN_68"
                            PrintLine(1, TAB(0), Registro)
                        End If
                    End If
                Next
            End If

            If indTpDeducaoSusp <> String.Empty Then
                Registro = "SALVARDEDSUSP_65"
                PrintLine(1, TAB(0), Registro)
            End If

            ' tpProcRet was rejected earlier when empty, so this closing line is written whenever
            ' the process group was opened above.
            If tpProcRet <> String.Empty Then
                Registro = "SALVARINFOPROCRET_56"
                PrintLine(1, TAB(0), Registro)
            End If

            ' The payment-info group closes before the payment-identification group, the reverse
            ' of their opening order.
            If natRend <> String.Empty Then
                Registro = "SALVARINFOPGTO_29"
                PrintLine(1, TAB(0), Registro)
                Registro = "SALVARIDEPGTO_26"
                PrintLine(1, TAB(0), Registro)
            End If

            ' The health-plan operator group stays open until after the reimbursement and
            ' dependent-plan groups below, which are nested inside it.
            If nrInscSaude <> String.Empty Then
                Registro = "INCLUIRIDEOPSAUDE_110"
                PrintLine(1, TAB(0), Registro)
                Registro = "nrInsc_111=" & nrInscSaude
                PrintLine(1, TAB(0), Registro)
                Registro = "regANS_112=" & regANS
                PrintLine(1, TAB(0), Registro)
                Registro = "vlrSaude_113=" & Replace(Format(CDbl(vlrSaude), "Standard"), ".", "")
                PrintLine(1, TAB(0), Registro)
            End If

            ' The reimbursement group is written only when a reimbursement inscription is stored;
            ' its amounts are left blank.
            If nrInscReemb <> String.Empty Then
                Registro = "INCLUIRINFOREEMB_114"
                PrintLine(1, TAB(0), Registro)
                Registro = "tpInsc_115=" & tpInscReemb
                PrintLine(1, TAB(0), Registro)
                Registro = "nrInsc_116=" & nrInscReemb
                PrintLine(1, TAB(0), Registro)
                Registro = "vlrReemb_117="
                PrintLine(1, TAB(0), Registro)
                Registro = "vlrReembAnt_118="
                PrintLine(1, TAB(0), Registro)
                Registro = "SALVARINFOREEMB_114"
                PrintLine(1, TAB(0), Registro)
            End If

            If indTpDeducao = "5" Or indTpDeducao = "7" Then
                For indice = 0 To cont
                    ' The gate looks at the first dependent's plan amount. With no dependents that
                    ' element is Nothing, so the loop writes nothing.
                    If vlrPlanoSaudeColetivo(0) <> "0" And Not IsNothing(vlrPlanoSaudeColetivo(0)) Then
                        If indice = 0 Then
                            Registro = "INCLUIRINFODEPENDPL_119"
                            PrintLine(1, TAB(0), Registro)
                        End If
                        Registro = "cpfDep_120=" & cpfDep(indice)
                        PrintLine(1, TAB(0), Registro)
                        Registro = "vlrSaude_121=" & Replace(Format(CDbl(vlrPlanoSaudeColetivo(indice)), "Standard"), ".", "")
                        PrintLine(1, TAB(0), Registro)
                        If indice = cont Then
                            Registro = "SALVARINFODEPENDPL_119"
                            PrintLine(1, TAB(0), Registro)
                        End If
                    End If
                Next
            End If

            ' Dependent reimbursements follow the same rule as the group above, keyed on the
            ' dependent inscription.
            If nrInscReembDep <> String.Empty Then
                Registro = "INCLUIRINFOREEMBDEP_122"
                PrintLine(1, TAB(0), Registro)
                Registro = "tpInsc_123=" & tpInscReembDep
                PrintLine(1, TAB(0), Registro)
                Registro = "nrInsc_124=" & nrInscReembDep
                PrintLine(1, TAB(0), Registro)
                Registro = "vlrReemb_125="
                PrintLine(1, TAB(0), Registro)
                Registro = "vlrReembAnt_126="
                PrintLine(1, TAB(0), Registro)
                Registro = "SALVARINFOREEMBDEP_122"
                PrintLine(1, TAB(0), Registro)
            End If

            ' Closes the health-plan operator group only when it was opened above.
            If nrInscSaude <> String.Empty Then
                Registro = "SALVARIDEOPSAUDE_110"
                PrintLine(1, TAB(0), Registro)
            End If

            Registro = "SALVARR4010"
            PrintLine(1, TAB(0), Registro)

            ' The file must be closed before the component helpers read it for conversion.
            Try
                FileClose(1)
            Catch exArquivo As Exception
            End Try

            ' The component is configured after the TX2 file is complete and before it is
            ' converted. If this fails, the run stops and the file stays in the Envio folder.
            If Not tecnospeed_configuracao_componente_reinf() Then
                MsgBox("Componente não está configurado corretamente. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            Try
                FileClose(1)
            Catch exArquivo As Exception
            End Try

            ' Conversion reads the TX2 file and is followed by signing the .XML file in the same
            ' folder. The send step then uses the _as.XML name.
            If Not tecnospeed_gerar_xml_por_tx2_reinf(Diretorio & "\R4010\" & Format(dataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                MsgBox("Erro na conversão do arquivo TXT em XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            Try
                FileClose(1)
            Catch exArquivo As Exception
            End Try

            If Not tecnospeed_assinar_evento_reinf(Diretorio & "\R4010\" & Format(dataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", ".XML")) Then
                MsgBox("Erro na assinatura do arquivo XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' Code 1 marks a generated file. It changes to 201 after a send and is set back to 1
            ' once the database work commits.
            codigoGeracao = "1"
            descricaoGeracao = "ARQUIVO GERADO"

            Try
                ' The send helper returns 500 on a communication failure; otherwise it returns
                ' text in the form batch-id|description.
                retornoEnvio = tecnospeed_enviar_lote_eventos_reinf(Diretorio & "\R4010\" & Format(dataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML"))
                If retornoEnvio = "500" Then
                    MsgBox("Erro de comunicação ao web services. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    codigoGeracao = "500"
                    descricaoGeracao = "Erro no serviço"
                    reciboEvento = ""
                    idLote = ""
                    Return False
                End If

                codigoGeracao = "201"
                ' The reply is split at the first pipe, so ABC|received gives idLote ABC and the
                ' description received. A reply without a pipe makes the length -1, which Mid
                ' rejects, and the Catch below then treats it as a service error.
                descricaoGeracao = Trim(Mid(retornoEnvio, InStr(retornoEnvio, "|") + 1, Len(retornoEnvio)))
                reciboEvento = ""
                idLote = Trim(Mid(retornoEnvio, 1, InStr(retornoEnvio, "|") - 1))
            Catch exEnvio As Exception
                codigoGeracao = "500"
                descricaoGeracao = "Erro no serviço"
                reciboEvento = ""
                idLote = ""
                Return False
            End Try

            ' When there is a batch id, the status of batch event 4010 is queried once, and its
            ' reply replaces retornoEnvio.
            If idLote <> String.Empty Then retornoEnvio = tecnospeed_consultar_lote_eventos_reinf(idLote, "4010", 0, False)

            diretorioGeracao = Diretorio & "\R4010\" & Format(dataGeracao, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML")

            tentativa = 0
            ' The event identification is read from the signed file. When the first reader returns
            ' ERRO, a second reader is tried, and only a second ERRO stops the run.
            identificacaoEvento = ObterIdentificacaoEvento(diretorioGeracao)
            If identificacaoEvento = "ERRO" Then tentativa = 1

            If tentativa = 1 Then
                identificacaoEvento = ObterIdentificacaoEventoReinf(diretorioGeracao)
                If identificacaoEvento = "ERRO" Then
                    MsgBox("Erro na obtenção da identificação do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            ' The insert, the LAST_INSERT_ID read and the eventos_reinf update run in one
            ' transaction. Each failure below sends ROLLBACK, and COMMIT follows only a successful
            ' update.
            Modulos.classMySQL.Executar("START TRANSACTION;", True, True, 0)

            sql = "Insert Into " & Modulos.classPrincipal.mySqlDataBase & ".arquivo_reinf_r_4010 ("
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
            sql &= "identificacao_evento, "
            sql &= "nome "
            sql &= ") Values ( "
            sql &= "'" & ideEmpregadortpInsc & "', "
            ' The stored inscription uses the formatted CNPJ when there is one and falls back to
            ' the 8-character root.
            If cnpjFormatado <> String.Empty Then
                sql &= "'" & cnpjFormatado & "', "
            Else
                sql &= "'" & ideEmpregadornrinsc & "', "
            End If
            sql &= "'" & ideEmpregadorclass & "', "
            sql &= "'" & infoPagtoBenef_id & "', "
            sql &= "'" & Modulos.classPrincipal.usuario.login & "', "
            ' The generation timestamp is formatted as yyyy-MM-dd HH:mm:ss to fit a MySQL datetime
            ' literal.
            sql &= "'" & Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss") & "', "
            sql &= "'" & codigoGeracao & "', "
            ' Free text goes through TextoSql so quotes and backslashes do not end the literal
            ' early.
            sql &= "'" & TextoSql(descricaoGeracao) & "', "
            sql &= "'" & TextoSql(diretorioGeracao) & "', "
            sql &= "'" & TextoSql(Replace(NomeArquivo, ".TX2", "_as.XML")) & "', "
            ' texto_xml stores the class-level arquivo_xml_gerado as it stands at this point.
            sql &= "'" & TextoSql(arquivo_xml_gerado) & "', "
            sql &= "'" & TextoSql(idLote) & "', "
            sql &= "'" & TextoSql(identificacaoEvento) & "', "
            sql &= "'" & TextoSql(infoPagtoBenef_nmBenef) & "' "
            sql &= ") "
            If Not Modulos.classMySQL.Executar(sql, True, True, 0) Then
                MsgBox("Erro ao salvar registro na tabela do EFD-Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                Modulos.classMySQL.Executar("ROLLBACK;", True, True, 0)
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' LAST_INSERT_ID returns the id generated on the current connection, so it must run on
            ' the same connection as the insert above.
            sql = "Select LAST_INSERT_ID() As id "
            If Modulos.classMySQL.Consultar(sql, RsTemp, True, True) Then
                If Not RsTemp.EOF Then
                    idEventoReinf = IIf(IsDBNull(RsTemp.Fields("id").Value), 0, RsTemp.Fields("id").Value)
                Else
                    MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Modulos.classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If
            If RsTemp IsNot Nothing Then RsTemp.Close()

            ' A NULL id maps to 0 and falls to the rollback branch. If the id query itself failed,
            ' idEventoReinf stays empty and CDbl raises an error, which the outer Catch handles.
            If CDbl(idEventoReinf) > 0 Then
                sql = "Update " & Modulos.classPrincipal.mySqlDataBase & ".eventos_reinf "
                sql &= "SET id_evento_reinf = '" & idEventoReinf & "', evento_arquivo_reinf = '4010' "
                ' The new arquivo_reinf_r_4010 id is attached to the eventos_reinf row identified
                ' by vPkey, together with the event code 4010.
                sql &= "WHERE pkey = '" & TextoSql(vPkey) & "' "
                If Not Modulos.classMySQL.Executar(sql, True, True, 0) Then
                    MsgBox("Erro ao atualizar registro na tabela do Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Modulos.classMySQL.Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                End If

                Modulos.classMySQL.Executar("COMMIT;", True, True, 0)
                ' Any code other than 500 becomes 1 here, so the 201 set after sending passes the
                ' check below.
                If codigoGeracao <> "500" Then codigoGeracao = 1
            Else
                MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Modulos.classMySQL.Executar("ROLLBACK;", True, True, 0)
                Me.Cursor = Cursors.Default
                Return False
            End If

            If codigoGeracao <> "1" Then
                Me.Cursor = Cursors.Default
                Return False
            End If

            Me.Cursor = Cursors.Default

            ' The list reload uses the filters chosen by VerTipoConsultaEventosIdentificacao. Type
            ' 1 passes the period and vEventoIdentificacao, 2 passes only vEventoIdentificacao, 3
            ' passes only the period, and any other value passes neither.
            vTipoEventoIdentificacao = VerTipoConsultaEventosIdentificacao()
            If vTipoEventoIdentificacao = 1 Then
                CarregarEventosIdentificacao("", txtMesAno.Text.Trim(), vEventoIdentificacao)
            ElseIf vTipoEventoIdentificacao = 2 Then
                CarregarEventosIdentificacao("", "", vEventoIdentificacao)
            ElseIf vTipoEventoIdentificacao = 3 Then
                CarregarEventosIdentificacao("", txtMesAno.Text.Trim(), "")
            Else
                CarregarEventosIdentificacao("", "", "")
            End If

            Return True

        Catch ex As Exception
            ' Errors from anywhere in the method end up here, including failed conversions in
            ' DaysInMonth, CInt or CDbl. A ROLLBACK is sent in case a transaction is open, and the
            ' error message is shown.
            Modulos.classMySQL.Executar("ROLLBACK;", True, True, 0)
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Nothing becomes an empty string. Backslashes and single quotes are each doubled so the value
    ''' can sit inside a single-quoted MySQL literal: it's becomes it''s, and C:\x becomes C:\\x.
    ''' </summary>
    Private Shared Function TextoSql(valor As String) As String
        If valor Is Nothing Then Return String.Empty
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
