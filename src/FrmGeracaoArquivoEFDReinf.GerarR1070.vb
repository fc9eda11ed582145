' Builds one R-1070 event for the Reinf service from a stored process record, submits it, and
' records the outcome. It reads the company row and the process row, and checks that each required
' value is present. It then writes a TX2 file of key=value lines for an inclusion, change or
' exclusion under a dated folder. The file goes through configure, convert to XML, sign, send
' batch and query batch, in that order. The result is saved in arquivo_reinf_r_1070 and linked to
' eventos_reinf inside one transaction, and the events list is reloaded. Form-level state such as
' sql, Diretorio, NomeArquivo, vIdArquivo, vAmbiente, ideEventoverProc and zero is shared with the
' rest of the form.
Imports System.IO
Imports Modulos
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' vIdGeracao is the id of the processos_adm_judiciais row to send. vTipoDeEvento picks the TX2
    ''' block: 1 inclusion, 2 change, 3 exclusion. vPkey selects the eventos_reinf row that gets
    ''' linked to the new log row. vRecibo must be filled for types 2 and 3. Returns True only when
    ''' the log row and link are committed with success code 1 and the list is reloaded. Every other
    ''' path shows a message and returns False.
    ''' </summary>
    Public Function GerarR1070(ByVal vIdGeracao As Integer, Optional vTipoDeEvento As Integer = 1, Optional vPkey As String = "", Optional vRecibo As String = "") As Boolean
        Try
            ' The file stem is "R1070" plus yyyyMMdd plus HHmmss, with each part padded to two
            ' digits; for example 9:05:07 adds "090507". The .TX2, .XML and _as.XML files all
            ' share this stem, and the later steps find each file by swapping the suffix.
            NomeArquivo = "R1070" & Today.Year & Today.Month.ToString().PadLeft(2, "0") & Today.Day.ToString().PadLeft(2, "0")
            NomeArquivo = _
                NomeArquivo & TimeOfDay.Hour.ToString().PadLeft(2, "0") & TimeOfDay.Minute.ToString().PadLeft(2, "0") &
                TimeOfDay.Second.ToString().PadLeft(2, "0")

            NomeArquivoRetorno = NomeArquivo & "_retorno.xml"

            NomeArquivo = NomeArquivo & ".TX2"

            ' One recordset is reused for every query in this method, so it is closed after each
            ' read before the next Consultar fills it again.
            Dim vRst As New ADODB.Recordset
            Dim Linha As String = String.Empty
            Dim codigoGeracao As String = String.Empty
            Dim descricaoGeracao As String = String.Empty
            Dim vResposta As String = String.Empty
            Dim caminhoXmlAssinado As String = String.Empty
            Dim idLote As String = String.Empty
            Dim registro As String = String.Empty
            Dim msgInformacao As String = String.Empty
            Dim id1 As String = String.Empty
            Dim identificacaoEvento As String = String.Empty
            Dim idReinf As String = String.Empty
            Dim idEvento As String = String.Empty
            Dim ideEventoprocEmi As String = "1"
            Dim idEmpregadornrInsc As String = String.Empty
            Dim idEmpregadorCnpj As String = String.Empty
            Dim idEmpregadorcodLocalidade As String = String.Empty
            Dim idEmpregadornrInscFormatado As String = String.Empty
            Dim ideClasstrib As String = String.Empty
            Dim idEmpresa As String = String.Empty
            Dim proc_id As String = String.Empty
            Dim proc_tpProc As String = String.Empty
            Dim proc_nrProc As String = String.Empty
            Dim proc_iniValid As String = String.Empty
            Dim proc_fimValid As String = String.Empty
            Dim proc_indAutoria As String = String.Empty
            Dim proc_codSusp As String = String.Empty
            Dim proc_indSusp As String = String.Empty
            Dim proc_dtDecisao As String = String.Empty
            Dim proc_indDeposito As String = String.Empty
            Dim proc_ufVara As String = String.Empty
            Dim proc_codMunic As String = String.Empty
            Dim proc_idVara As String = String.Empty

            ' Only a change or an exclusion needs a receipt, and this check runs before any query
            ' or file work. An inclusion goes ahead without one.
            If vTipoDeEvento = "2" Or vTipoDeEvento = "3" Then
                If vRecibo = String.Empty Then
                    MsgBox("Recibo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Return False
                End If
            End If


            ' Every early return below sets the cursor back to Default before leaving.
            Me.Cursor = Cursors.WaitCursor

            ' Only the first Empresa row is read. If the query fails or returns no rows, all the
            ' values stay empty and the checks after the close stop the method.
            sql = "Select * From " & mySqlDataBase & ".`Empresa`"

            If classMySQL.Consultar(sql, vRst, True, True) = True Then
                If Not vRst.EOF Then
                    idEmpregadorcodLocalidade = IIf(IsDBNull(vRst.Fields("natureza_juridica").Value), "", vRst.Fields("natureza_juridica").Value)
                    ' The inscription is the first 8 characters of the trimmed CNPJ, so a 14-digit
                    ' CNPJ gives its 8-digit root. The full value is kept separately for the empty
                    ' check below.
                    idEmpregadornrInsc = Mid(vRst.Fields("cnpj").Value.ToString.Trim, 1, 8)
                    idEmpregadorCnpj = vRst.Fields("cnpj").Value.ToString.Trim
                    ideClasstrib = IIf(IsDBNull(vRst.Fields("class_tributaria").Value), "", vRst.Fields("class_tributaria").Value)
                    idEmpregadornrInscFormatado = vRst.Fields("cnpj_formatado").Value.ToString.Trim
                    idEmpresa = vRst.Fields("id").Value.ToString.Trim
                End If
            End If

            ' The recordset is closed here so the process query below can reuse it.
            If vRst IsNot Nothing Then vRst.Close()

            ' The natureza_juridica value is stored in idEmpregadorcodLocalidade, and an empty
            ' value stops generation before the process is read.
            If idEmpregadorcodLocalidade = String.Empty Then
                MsgBox("Natureza jurídica não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If idEmpregadornrInsc = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If idEmpregadorCnpj = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' Each column is aliased to the key used in the TX2 file, so the recordset fields
            ' below are read by those names. The trailing numbers only count the select items.
            sql = "Select " ' 1
            sql = sql & "id, " ' 2
            sql = sql & "tipo_processo as tpProc, " ' 3
            sql = sql & "numero_processo as nrProc, " ' 4
            sql = sql & "inicio_validade as iniValid, " ' 5
            sql = sql & "fim_validade as fimValid, " ' 6
            sql = sql & "ind_auditoria as indAutoria, " ' 7
            sql = sql & "codigo_suspensao as codSusp, " ' 8
            sql = sql & "ind_suspensao as indSusp, " ' 9
            sql = sql & "data_descisao as dtDecisao, " ' 10
            sql = sql & "ind_deposito as indDeposito, " ' 11
            sql = sql & "uf_vara as ufVara, " ' 12
            sql = sql & "codigo_municipio as codMunic, " ' 13
            sql = sql & "id_vara as idVara " ' 14
            sql = sql & "From " & mySqlDataBase & ".`processos_adm_judiciais` "
            sql = sql & "Where id = '" & vIdGeracao & "' "

            If classMySQL.Consultar(sql, vRst, True, True) = True Then
                If Not vRst.EOF Then
                    proc_id = IIf(IsDBNull(vRst.Fields("id").Value), "0", vRst.Fields("id").Value)
                    proc_tpProc = IIf(IsDBNull(vRst.Fields("tpProc").Value), "", vRst.Fields("tpProc").Value)
                    ' The process number is trimmed and left-padded with zeros to 21 characters;
                    ' for example "12345" becomes 16 zeros followed by 12345. A longer value is
                    ' left as it is.
                    proc_nrProc = IIf(IsDBNull(vRst.Fields("nrProc").Value), "", vRst.Fields("nrProc").Value.ToString.Trim.PadLeft(21, "0"))
                    proc_iniValid = IIf(IsDBNull(vRst.Fields("iniValid").Value), "", vRst.Fields("iniValid").Value)
                    proc_fimValid = IIf(IsDBNull(vRst.Fields("fimValid").Value), "", vRst.Fields("fimValid").Value)
                    proc_indAutoria = IIf(IsDBNull(vRst.Fields("indAutoria").Value), "", vRst.Fields("indAutoria").Value)
                    proc_codSusp = IIf(IsDBNull(vRst.Fields("codSusp").Value), "", vRst.Fields("codSusp").Value)
                    proc_indSusp = IIf(IsDBNull(vRst.Fields("indSusp").Value), "", vRst.Fields("indSusp").Value)
                    proc_dtDecisao = IIf(IsDBNull(vRst.Fields("dtDecisao").Value), "", vRst.Fields("dtDecisao").Value)
                    proc_indDeposito = IIf(IsDBNull(vRst.Fields("indDeposito").Value), "", vRst.Fields("indDeposito").Value)
                    proc_ufVara = IIf(IsDBNull(vRst.Fields("ufVara").Value), "", vRst.Fields("ufVara").Value)
                    proc_codMunic = IIf(IsDBNull(vRst.Fields("codMunic").Value), "", vRst.Fields("codMunic").Value)
                    proc_idVara = IIf(IsDBNull(vRst.Fields("idVara").Value), "", vRst.Fields("idVara").Value)

                    ' Every process value is required except fimValid and codSusp. Those two may
                    ' be empty, and they are then written as keys with no value.
                    If proc_tpProc = String.Empty Then
                        MsgBox("Tipo de processo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    If proc_nrProc = String.Empty Then
                        MsgBox("Número de processo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    If proc_iniValid = String.Empty Then
                        MsgBox("Início da validade não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    If proc_indAutoria = String.Empty Then
                        MsgBox("Indicativo da autoria da ação judicial não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    If proc_indSusp = String.Empty Then
                        MsgBox("Indicativo de suspensão não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    If proc_dtDecisao = String.Empty Then
                        MsgBox("Data da decisão não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    If proc_indDeposito = String.Empty Then
                        MsgBox("Indicativo de Depósito do Montante Integral não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    If proc_ufVara = String.Empty Then
                        MsgBox("Identificação da Unidade da Federação não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    If proc_codMunic = String.Empty Then
                        MsgBox("Código do município não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    If proc_idVara = String.Empty Then
                        MsgBox("Código de Identificação da Vara não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                Else
                    ' A missing row and a failed query both end with the same message and return
                    ' False before any file is written.
                    MsgBox("Registro não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            Else
                MsgBox("Registro não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If vRst IsNot Nothing Then vRst.Close()

            ' The number returned here becomes a folder level in every path below. A result of 0
            ' stops generation.
            vIdArquivo = VerificarUltimoArquivoEnviado(1070)

            If vIdArquivo = 0 Then
                MsgBox("ID tabela Reinf não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If


            id1 = "ID1"
            If Len(idEmpregadornrInsc) = 8 Then
                zero = New String("0", 6)
                id1 = id1 & idEmpregadornrInsc & zero
            Else
                id1 = id1 & idEmpregadornrInsc
            End If
            id1 = id1 & Today.Year & Today.Month.ToString().PadLeft(2, "0") & Today.Day.ToString().PadLeft(2, "0")

            id1 = id1 & TimeOfDay.Hour.ToString().PadLeft(2, "0") & TimeOfDay.Minute.ToString().PadLeft(2, "0") &
                TimeOfDay.Second.ToString().PadLeft(2, "0")

            zero = New String("0", 5)
            id1 = id1 & zero

            ' The date is captured once, so every path built below points to the same ddMMyyyy
            ' folder even if the clock passes midnight during the run.
            Dim dataReinf As DateTime = DateTime.Now

            ' Directory.CreateDirectory also creates any missing parent levels, such as R1070 and
            ' the date folder.
            If Not Directory.Exists(Diretorio & "\R1070\" & Format(dataReinf, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\") Then
                Directory.CreateDirectory(Diretorio & "\R1070\" & Format(dataReinf, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\")
            End If

            ' A leftover file with the same name is removed before the new TX2 is written.
            If File.Exists(Diretorio & "\R1070\" & Format(dataReinf, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                File.Delete(Diretorio & "\R1070\" & Format(dataReinf, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo)
            End If

            sql = "Select * From configuracoes_reinf "

            If classMySQL.Consultar(sql, vRst, True, True) = True Then
                If Not vRst.EOF Then
                    ' Only the first two characters of the trimmed ambiente value are kept. They
                    ' are converted to an integer when tpAmb_4 is written.
                    vAmbiente = Microsoft.VisualBasic.Left(vRst.Fields("ambiente").Value.ToString.Trim, 2)
                    ideEventoverProc = IIf(IsDBNull(vRst.Fields("prefixo").Value), "", vRst.Fields("prefixo").Value)
                Else
                    MsgBox("Ambiente não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            If vRst IsNot Nothing Then vRst.Close()

            ' A non-empty prefix is converted to an integer, so "007" becomes 7. A prefix that is
            ' not numeric makes CInt throw, which ends in the outer handler. An empty prefix
            ' defaults to "1".
            If ideEventoverProc <> String.Empty Then
                ideEventoverProc = CInt(ideEventoverProc)
            Else
                ideEventoverProc = "1"
            End If


            ' 1 - inclusão
            ' 2 - alteração
            ' 3 - exclusão

            '1 e 2 - ARQUIVO
            '3 -CNPJ

            Try
                ' File number 1 is shared with the rest of the form, so any handle left open on it
                ' is released first. The error raised when nothing is open is ignored.
                FileClose(1)
            Catch ex As Exception

            End Try

            ' OpenMode.Output creates the file, and each PrintLine below writes one line to it,
            ' starting at the first column.
            FileOpen(1, Diretorio & "\R1070\" & Format(dataReinf, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo, OpenMode.Output)

            ' An inclusion writes a command line and the identification and process keys, then the
            ' suspension group bracketed by INCLUIRINFOSUSP_18 and SALVARINFOSUSP_18, then the
            ' court keys, and finally SALVARR1070.
            If vTipoDeEvento = 1 Then

                registro = "INCLUIRR1070"
                PrintLine(1, TAB(0), registro)

                registro = "tpAmb_4=" & CInt(vAmbiente) ' 1 = Produção / 2 = Homologação
                PrintLine(1, TAB(0), registro)

                registro = "procEmi_5=" & ideEventoprocEmi
                PrintLine(1, TAB(0), registro)

                registro = "verProc_6=" & ideEventoverProc 'Fiscal.Net + versão do Fiscal.Net (Controle interno)
                PrintLine(1, TAB(0), registro)

                registro = "tpInsc_8=" & ideEmpregadortpInsc ' 1 = CNPJ
                PrintLine(1, TAB(0), registro)

                registro = "nrInsc_9=" & idEmpregadornrInsc ' CNPJ 8 Dígitos
                PrintLine(1, TAB(0), registro)

                ' The stored date is read as dd/MM/yyyy: the last four characters give the year
                ' and characters 4-5 give the month. So a dd/MM/yyyy value becomes yyyy-MM.
                registro = "iniValid_13=" & Microsoft.VisualBasic.Right(proc_iniValid, 4) & "-" & Mid(proc_iniValid, 4, 2)
                PrintLine(1, TAB(0), registro)

                ' A process with no end of validity gets the key with no value.
                registro = "fimValid_14=" & If(proc_fimValid = String.Empty, "", Microsoft.VisualBasic.Right(proc_fimValid, 4) & "-" & Mid(proc_fimValid, 4, 2))
                PrintLine(1, TAB(0), registro)

                registro = "tpProc_16=" & proc_tpProc
                PrintLine(1, TAB(0), registro)

                registro = "nrProc_17=" & proc_nrProc
                PrintLine(1, TAB(0), registro)

                registro = "indAutoria_27=" & proc_indAutoria
                PrintLine(1, TAB(0), registro)

                ' The suspension keys must sit between this line and SALVARINFOSUSP_18 so they are
                ' grouped under one suspension entry.
                registro = "INCLUIRINFOSUSP_18"
                PrintLine(1, TAB(0), registro)

                registro = "codSusp_19=" & proc_codSusp
                PrintLine(1, TAB(0), registro)

                registro = "indSusp_20=" & proc_indSusp
                PrintLine(1, TAB(0), registro)

                ' The dd/MM/yyyy decision date is reordered into yyyy-MM-dd from its last four
                ' characters, characters 4-5 and its first two characters.
                registro = "dtDecisao_21=" & Microsoft.VisualBasic.Right(proc_dtDecisao, 4) & "-" & Mid(proc_dtDecisao, 4, 2) & "-" & Microsoft.VisualBasic.Left(proc_dtDecisao, 2) ' Somente a data, sem tempo!
                PrintLine(1, TAB(0), registro)

                registro = "indDeposito_22=" & proc_indDeposito
                PrintLine(1, TAB(0), registro)

                registro = "SALVARINFOSUSP_18" ' --> O componente faz a verificação do limite 
                PrintLine(1, TAB(0), registro) ' de informações suspensivas do evento e salva 
                ' as informações.

                registro = "ufVara_24=" & proc_ufVara
                PrintLine(1, TAB(0), registro)

                registro = "codMunic_25=" & proc_codMunic
                PrintLine(1, TAB(0), registro)

                registro = "idVara_26=" & proc_idVara
                PrintLine(1, TAB(0), registro)

                registro = "SALVARR1070" ' --> este passo não é necessário, caso o evento R1070 
                PrintLine(1, TAB(0), registro) ' já esteja completo.

            End If

            ' A change repeats the inclusion block and adds iniValid_28 and fimValid_29, which
            ' carry the same validity period a second time.
            If vTipoDeEvento = 2 Then

                registro = "ALTERARR1070"
                PrintLine(1, TAB(0), registro)

                registro = "tpAmb_4=" & CInt(vAmbiente) ' 1 = Produção / 2 = Homologação
                PrintLine(1, TAB(0), registro)

                registro = "procEmi_5=" & ideEventoprocEmi
                PrintLine(1, TAB(0), registro)

                registro = "verProc_6=" & ideEventoverProc 'Fiscal.Net + versão do Fiscal.Net (Controle interno)
                PrintLine(1, TAB(0), registro)

                registro = "tpInsc_8=" & ideEmpregadortpInsc ' 1 = CNPJ
                PrintLine(1, TAB(0), registro)

                registro = "nrInsc_9=" & idEmpregadornrInsc ' CNPJ 8 Dígitos
                PrintLine(1, TAB(0), registro)

                registro = "iniValid_13=" & Microsoft.VisualBasic.Right(proc_iniValid, 4) & "-" & Mid(proc_iniValid, 4, 2)
                PrintLine(1, TAB(0), registro)

                registro = "fimValid_14=" & If(proc_fimValid = String.Empty, "", Microsoft.VisualBasic.Right(proc_fimValid, 4) & "-" & Mid(proc_fimValid, 4, 2))
                PrintLine(1, TAB(0), registro)

                registro = "tpProc_16=" & proc_tpProc
                PrintLine(1, TAB(0), registro)

                registro = "nrProc_17=" & proc_nrProc
                PrintLine(1, TAB(0), registro)

                registro = "indAutoria_27=" & proc_indAutoria
                PrintLine(1, TAB(0), registro)

                registro = "INCLUIRINFOSUSP_18"
                PrintLine(1, TAB(0), registro)

                registro = "codSusp_19=" & proc_codSusp
                PrintLine(1, TAB(0), registro)

                registro = "indSusp_20=" & proc_indSusp
                PrintLine(1, TAB(0), registro)

                registro = "dtDecisao_21=" & Microsoft.VisualBasic.Right(proc_dtDecisao, 4) & "-" & Mid(proc_dtDecisao, 4, 2) & "-" & Microsoft.VisualBasic.Left(proc_dtDecisao, 2) ' Somente a data, sem tempo!
                PrintLine(1, TAB(0), registro)

                registro = "indDeposito_22=" & proc_indDeposito
                PrintLine(1, TAB(0), registro)

                registro = "SALVARINFOSUSP_18" ' --> O componente faz a verificação do limite 
                PrintLine(1, TAB(0), registro) ' de informações suspensivas do evento e salva 
                ' as informações.

                registro = "ufVara_24=" & proc_ufVara
                PrintLine(1, TAB(0), registro)

                registro = "codMunic_25=" & proc_codMunic
                PrintLine(1, TAB(0), registro)

                registro = "idVara_26=" & proc_idVara
                PrintLine(1, TAB(0), registro)

                registro = "iniValid_28=" & Microsoft.VisualBasic.Right(proc_iniValid, 4) & "-" & Mid(proc_iniValid, 4, 2)
                PrintLine(1, TAB(0), registro)

                registro = "fimValid_29=" & If(proc_fimValid = String.Empty, "", Microsoft.VisualBasic.Right(proc_fimValid, 4) & "-" & Mid(proc_fimValid, 4, 2))
                PrintLine(1, TAB(0), registro)

                registro = "SALVARR1070" ' --> este passo não é necessário, caso o evento R1070 
                PrintLine(1, TAB(0), registro) ' já esteja completo.
            End If

            ' An exclusion writes only the command line, the identification keys, the validity
            ' period and the process keys. It leaves out the suspension group and the court keys.
            If vTipoDeEvento = 3 Then

                registro = "EXCLUIRR1070"
                PrintLine(1, TAB(0), registro)

                registro = "tpAmb_4=" & CInt(vAmbiente) ' 1 = Produção / 2 = Homologação
                PrintLine(1, TAB(0), registro)

                registro = "procEmi_5=" & ideEventoprocEmi
                PrintLine(1, TAB(0), registro)

                registro = "verProc_6=" & ideEventoverProc 'Fiscal.Net + versão do Fiscal.Net (Controle interno)
                PrintLine(1, TAB(0), registro)

                registro = "tpInsc_8=" & ideEmpregadortpInsc ' 1 = CNPJ
                PrintLine(1, TAB(0), registro)

                registro = "nrInsc_9=" & idEmpregadornrInsc ' CNPJ 8 Dígitos
                PrintLine(1, TAB(0), registro)

                registro = "iniValid_13=" & Microsoft.VisualBasic.Right(proc_iniValid, 4) & "-" & Mid(proc_iniValid, 4, 2)
                PrintLine(1, TAB(0), registro)

                registro = "fimValid_14=" & If(proc_fimValid = String.Empty, "", Microsoft.VisualBasic.Right(proc_fimValid, 4) & "-" & Mid(proc_fimValid, 4, 2))
                PrintLine(1, TAB(0), registro)

                registro = "tpProc_16=" & proc_tpProc
                PrintLine(1, TAB(0), registro)

                registro = "nrProc_17=" & proc_nrProc
                PrintLine(1, TAB(0), registro)

                registro = "SALVARR1070" ' --> este passo não é necessário, caso o evento R1070 
                PrintLine(1, TAB(0), registro) ' já esteja completo.
            End If


            Try
                ' The TX2 must be closed and flushed before the conversion step reads it.
                FileClose(1)
            Catch ex As Exception

            End Try

            ' The four routine calls that follow run in a fixed order: configure, convert, sign,
            ' send. Each one works on the output of the one before it, and any failure stops the
            ' run before anything is saved.
            If Not tecnospeed_configuracao_componente_reinf() Then
                MsgBox("Componente não está configurado corretamente. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If ' 2- CHAMADA DO MÉTODO DE CONFIGURAÇÃO DO COMPONENTE

            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' The signing call below looks for the converted file at this path with .TX2 replaced
            ' by .XML.
            If Not tecnospeed_gerar_xml_por_tx2_reinf(Diretorio & "\R1070\" & Format(dataReinf, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then ' arq_tx2 - TX2 a ser convertido
                MsgBox("Erro na conversão do arquivo TXT em XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If ' 3-  CHAMADA DO MÉTODO DE CONVERSÃO DO TX2 PARA XML

            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' Signing takes the .XML produced by the conversion. The send step below reads the
            ' stem plus "_as.XML".
            If Not tecnospeed_assinar_evento_reinf(Diretorio & "\R1070\" & Format(dataReinf, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", ".XML")) Then
                MsgBox("Erro na assinatura do arquivo XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If ' 4 - CHAMADA DO MÉTODO DE ASSINATURA

            '5.1. LOTE vResposta É UMA STRING: “NUMERO_PROTOCOLO_RECEPCAO | DATA_PROTOCOLO_RECEPCAO” -> RETORNO DE SUCESSO
            '5.2. LOTE É UMA STRING COM ERRO: “C|CÓDIGO|MENSAGEM” -> RETORNO DE ERRO DE SCHEMA
            '5.3. LOTE É UMA STRING COM ERRO: “xxx|C|CÓDIGO|MENSAGEM” – RETORNO DE ERRO DE VALIDAÇÃO

            codigoGeracao = "1"
            ' These defaults stay in place if the send call throws before a reply is parsed.
            descricaoGeracao = "ARQUIVO GERADO"
            Try
                ' The signer writes its output as the stem plus "_as.XML", and that signed file is
                ' what goes to the service. A reply other than "500" is split at the first "|":
                ' the text before it becomes the lot id and the rest becomes the description. For
                ' example, "P|D" gives idLote "P" and descricaoGeracao "D".
                vResposta = tecnospeed_enviar_lote_eventos_reinf(Diretorio & "\R1070\" & Format(dataReinf, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML"))

                ' The reply "500" marks a send that did not reach the service. No lot id is kept,
                ' so the batch query below is skipped.
                If vResposta = "500" Then
                    MsgBox("Erro de comunicação ao web services. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    codigoGeracao = "500"
                    descricaoGeracao = "Erro no serviço"
                    idLote = ""
                Else
                    codigoGeracao = "201"
                    ' A reply without "|" makes InStr return 0, so the length passed to Mid for
                    ' idLote becomes -1. Mid rejects that with an exception, which sends control
                    ' to the inner handler.
                    descricaoGeracao = Trim(Mid(vResposta, InStr(vResposta, "|") + 1, Len(vResposta)))
                    idLote = Trim(Mid(vResposta, 1, InStr(vResposta, "|") - 1))
                End If

                ' The batch is queried only when a lot id was parsed from the reply.
                If idLote <> String.Empty Then
                    vResposta = tecnospeed_consultar_lote_eventos_reinf(idLote, "1070", 0, False)
                End If

                caminhoXmlAssinado = Diretorio & "\R1070\" & Format(dataReinf, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML")
                Dim erroLeitura As Integer = 0

                ' A second reader is tried only when the first returns "ERRO". If both return
                ' "ERRO", the method stops before anything is written to the database.
                identificacaoEvento = ObterIdentificacaoEvento(caminhoXmlAssinado)

                If identificacaoEvento = "ERRO" Then erroLeitura = 1

                If erroLeitura = 1 Then

                    identificacaoEvento = ObterIdentificacaoEventoReinf(caminhoXmlAssinado)

                    If identificacaoEvento = "ERRO" Then
                        MsgBox("Erro na obtenção da identificação do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If
                End If

                ' The insert, the id lookup and the update below belong to one transaction. Each
                ' failure rolls it back so no log row is left without its link.
                Executar("START TRANSACTION;", True, True, 0)

                sql = "Insert Into " & mySqlDataBase & ".arquivo_reinf_r_1070 ("
                sql = sql & "tipo_inscricao, "
                sql = sql & "inscricao, "
                sql = sql & "class_tributaria, "
                sql = sql & "id_processos_adm_judiciais, "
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
                ' Text values are put inside quoted literals with backslashes doubled and single
                ' quotes doubled, so "a'b" is stored as "a''b" in the statement text.
                sql = sql & "'" & ideEmpregadortpInsc & "', "
                ' The formatted CNPJ is stored when present; otherwise the 8-digit root is stored.
                If idEmpregadornrInscFormatado <> String.Empty Then
                    sql = sql & "'" & Replace(Replace(idEmpregadornrInscFormatado, "\", "\\"), "'", "''") & "', "
                Else
                    sql = sql & "'" & Replace(Replace(idEmpregadornrInsc, "\", "\\"), "'", "''") & "', "
                End If
                sql = sql & "'" & Replace(Replace(ideClasstrib, "\", "\\"), "'", "''") & "', "
                sql = sql & "'" & Replace(Replace(proc_id, "\", "\\"), "'", "''") & "', "
                sql = sql & "'" & Replace(Replace(classPrincipal.usuario.login, "\", "\\"), "'", "''") & "', "
                ' The generation time is written in MySQL's yyyy-MM-dd HH:mm:ss form.
                sql = sql & "'" & Format(System.DateTime.Now, "yyyy-MM-dd HH:mm:ss") & "', "
                sql = sql & "'" & codigoGeracao & "', "
                sql = sql & "'" & Replace(Replace(descricaoGeracao, "\", "\\"), "'", "''") & "', "
                sql = sql & "'" & Replace(Replace(caminhoXmlAssinado, "\", "\\"), "'", "''") & "', "
                sql = sql & "'" & Replace(NomeArquivo, ".TX2", "_as.XML") & "', "
                sql = sql & "'" & arquivo_xml_gerado & "', "
                sql = sql & "'" & Replace(Replace(idLote, "\", "\\"), "'", "''") & "', "
                sql = sql & "'" & Replace(Replace(identificacaoEvento, "\", "\\"), "'", "''") & "' "
                sql = sql & ") "

                If Executar(sql, True, True, 0) = False Then
                    MsgBox("Erro ao salvar registro na tabela do EFD-Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                End If

                ' The id generated by the insert above on this connection is taken as the id of the
                ' row just inserted.
                sql = "Select LAST_INSERT_ID() As id "

                ' If this lookup query fails, idReinf stays empty, and CDbl below then throws into
                ' the inner handler.
                If classMySQL.Consultar(sql, vRst, True, True) = True Then
                    If Not vRst.EOF Then
                        ' A null id becomes 0, which the check below rejects with a rollback.
                        idReinf = IIf(IsDBNull(vRst.Fields("id").Value), 0, vRst.Fields("id").Value)
                    Else
                        MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Executar("ROLLBACK;", True, True, 0)
                        Me.Cursor = Cursors.Default
                        Return False
                    End If
                End If

                If vRst IsNot Nothing Then vRst.Close()

                ' A lookup that returned 0 or a null id takes the Else branch and rolls back.
                If CDbl(idReinf) > 0 Then

                    ' The new log row's id and the event code 1070 are written to the
                    ' eventos_reinf row whose pkey matches vPkey.
                    sql = "Update " & mySqlDataBase & ".eventos_reinf "
                    sql = sql & "SET id_evento_reinf = '" & idReinf & "', evento_arquivo_reinf = '1070' "
                    sql = sql & "WHERE pkey = '" & Replace(Replace(vPkey, "\", "\\"), "'", "''") & "' "

                    If Executar(sql, True, True, 0) = False Then
                        MsgBox("Erro ao atualizar registro na tabela do Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Executar("ROLLBACK;", True, True, 0)
                        Me.Cursor = Cursors.Default
                        Return False
                    End If

                    Executar("COMMIT;", True, True, 0)
                    ' A batch that was not sent (500) keeps its code, so the error branch below runs
                    ' and the event stays pending.
                    If codigoGeracao <> "500" Then codigoGeracao = 1

                Else
                    MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Executar("ROLLBACK;", True, True, 0)
                    Me.Cursor = Cursors.Default
                    Return False
                End If


                ' Only code 1 counts as success. Both "500" and a failed commit path end here or
                ' earlier with False.
                If codigoGeracao <> "1" Then
                    MsgBox("Erro na geração do arquivo. " & NomeArquivo.Trim & ".", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                Else
                    MsgBox("Arquivo " & NomeArquivo.Trim & " gerado com sucesso !", MsgBoxStyle.Information, "Fiscal.Net")
                    Me.Cursor = Cursors.Default

                    ' The returned mode selects the filters for reloading the list: 1 uses the
                    ' month text and the event, 2 the event only, 3 the month text only, and any
                    ' other value reloads with no filter.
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
                End If


            Catch ex As Exception
                ' This handler rolls back, shows the error and resets locals. The function then ends
                ' with the default Boolean, False.
                Executar("ROLLBACK;", True, True, 0)
                MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                codigoGeracao = "500"
                descricaoGeracao = "Erro no serviço"
                idLote = ""
            End Try

        Catch ex As Exception
            ' Errors raised before the inner Try, such as in the queries, the file writing,
            ' conversion or signing, end here and return False with no rollback.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

End Class
