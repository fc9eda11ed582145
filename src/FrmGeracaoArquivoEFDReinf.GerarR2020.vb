' Builds one R-2020 event for EFD-Reinf, writes it as a key=value TX2 file and pushes it through
' the form's helpers in a fixed order: component configuration, TX2-to-XML conversion, signing,
' batch submission and batch query. Company data and Reinf settings come from MySQL through
' classMySQL and are checked before anything is written. Each helper is handed a path derived from
' the same timestamped stem, so the conversion and signing steps must leave their output beside
' the TX2 under the names used later. Form-level state is shared across calls: NomeArquivo,
' NomeArquivoRetorno, vIdArquivo, vAmbiente, ideEventoverProc, sql and file number 1.
Imports System.IO
Imports Modulos

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form


    ' ######################################################################################################
    ' R2020
    ' ######################################################################################################
    Public Function GerarR2020(ByVal vperApur As String, ByVal vCNPJ As String, Optional ByVal vTipoDeEvento As Integer = 1, Optional ByVal vRecibo As String = "") As Boolean


        Try

            ' The stem is the current date and time with zero-padded parts, so a run at 09:07:03
            ' on 5 March 2024 gives "R2020_20240305090703"; two runs within the same second
            ' produce the same name.
            NomeArquivo = "R2020_" & Date.Today.Year & Date.Today.Month.ToString.PadLeft(2, "0") & Date.Today.Day.ToString.PadLeft(2, "0")
            NomeArquivo = NomeArquivo & TimeOfDay.Hour.ToString.PadLeft(2, "0") & TimeOfDay.Minute.ToString.PadLeft(2, "0") & TimeOfDay.Second.ToString.PadLeft(2, "0")

            ' The return file name is taken from the stem before ".TX2" is added, giving
            ' "R2020_20240305090703_retorno.xml" for the example above.
            NomeArquivoRetorno = NomeArquivo & "_retorno.xml"

            NomeArquivo = NomeArquivo & ".TX2"


            Dim vRs As New ADODB.Recordset

            Dim sCodigoDeRetorno As String = ""
            Dim sDescricaoRetorno As String = ""
            Dim sRespostaDoEnvio As String = ""
            Dim idEvento As String = ""
            Dim sNR_LOTE As String = ""
            Dim sReg As String = ""
            Dim sId1 As String = ""
            Dim sidEvento As String = ""
            Dim sPerApuracao As String = ""
            Dim sTipoDeProcesso As String = "1"
            Dim sNRInscEmpregador As String = ""
            Dim sCNPJ_formatado As String = ""
            Dim sNatJ As String = ""
            Dim sTPInscEmpregador As String = ""
            Dim vClassTrib As String = ""
            Dim idEmpre As String = ""

            Dim vIdRegistro As Integer = 0
            Dim sTem_Tab As Boolean = False
            Dim sTpInsc As String = ""
            Dim sNrInsc As String = ""
            Dim sIndObra As String = ""
            Dim sVlrBruto As String = ""
            Dim sVlrBaseRet As String = ""
            Dim sVlrTotal As String = ""

            Dim sqlGeral As String

            ' The Integer parameter is compared with "2" through VB's implicit conversion; a
            ' rectification needs the receipt of the event it replaces. This check runs before the
            ' wait cursor is set, so no cursor reset is needed here.
            If vTipoDeEvento = "2" Then
                If vRecibo = String.Empty Then
                    MsgBox("Recibo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Return False
                End If
            End If

            Me.Cursor = Cursors.WaitCursor

            ' Only the first Empresa row is read. If the query fails or returns no rows, the
            ' locals stay empty and the checks below stop the run.
            sql = "Select * From " & classPrincipal.mySqlDataBase & ".`Empresa`"
            If classMySQL.Consultar(sql, vRs, True, True) Then
                If Not vRs.EOF Then
                    sNatJ = IIf(IsDBNull(vRs("natureza_juridica").Value), "", vRs("natureza_juridica").Value)
                    ' The first eight characters are the CNPJ root, so "12345678000190" gives
                    ' "12345678". The full trimmed value is kept separately for the establishment
                    ' field.
                    sNRInscEmpregador = Mid(vRs("cnpj").Value.ToString.Trim, 1, 8)
                    sCNPJ_formatado = vRs("cnpj").Value.ToString.Trim
                    vClassTrib = IIf(IsDBNull(vRs("class_tributaria").Value), "", vRs("class_tributaria").Value)
                    sTPInscEmpregador = vRs("cnpj_formatado").Value.ToString.Trim
                    idEmpre = vRs("id").Value.ToString.Trim
                End If
            End If
            ' The recordset is closed so the same object can be reused for the settings query.
            If vRs IsNot Nothing Then vRs.Close()

            ' --------------------------------------------------------------------------------------------------------------------------------------
            If sNatJ = String.Empty Then
                ' Every failed check from here on restores the default cursor before returning
                ' False, because the wait cursor is already set.
                MsgBox("Natureza jurídica não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' --------------------------------------------------------------------------------------------------------------------------------------
            If sNRInscEmpregador = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If
            ' --------------------------------------------------------------------------------------------------------------------------------------
            If sCNPJ_formatado = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' --------------------------------------------------------------------------------------------------------------------------------------
            vIdArquivo = VerificarUltimoArquivoEnviado("2020")
            ' A zero from VerificarUltimoArquivoEnviado aborts the run. Any other value becomes a
            ' subfolder, which keeps each file id's output apart.
            If vIdArquivo = 0 Then
                MsgBox("ID tabela Reinf não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' --------------------------------------------------------------------------------------------------------------------------------------
            sId1 = "ID1"
            If Len(sNRInscEmpregador) = 8 Then
                zero = New String("0"c, 6)
                sId1 = sId1 & sNRInscEmpregador & zero
            Else
                sId1 = sId1 & sNRInscEmpregador
            End If
            sId1 = sId1 & Date.Today.Year & Date.Today.Month.ToString.PadLeft(2, "0") & Date.Today.Day.ToString.PadLeft(2, "0")
            sId1 = sId1 & TimeOfDay.Hour.ToString.PadLeft(2, "0") & TimeOfDay.Minute.ToString.PadLeft(2, "0") & TimeOfDay.Second.ToString.PadLeft(2, "0")
            zero = New String("0"c, 5)
            sId1 = sId1 & zero

            ' The date is captured once, so every path built below points into the same ddMMyyyy
            ' folder even if the clock passes midnight during the run.
            Dim dataFolder As Date = Date.Now
            If Not Directory.Exists(Diretorio & "\R2020\" & Format(dataFolder, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\") Then Directory.CreateDirectory(Diretorio & "\R2020\" & Format(dataFolder, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\")
            ' A leftover file with the same name is removed, so the TX2 written below starts
            ' empty.
            If File.Exists(Diretorio & "\R2020\" & Format(dataFolder, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" + NomeArquivo) Then File.Delete(Diretorio & "\R2020\" & Format(dataFolder, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" + NomeArquivo)

            sql = "Select * From configuracoes_reinf "
            If classMySQL.Consultar(sql, vRs, True, True) Then
                If Not vRs.EOF Then
                    ' Only the first two characters of the ambiente setting are kept; they are
                    ' later passed through CInt for tpAmb_7, so a value such as "02" is written as
                    ' 2.
                    vAmbiente = Strings.Left(vRs("ambiente").Value.ToString.Trim, 2)
                    ideEventoverProc = IIf(IsDBNull(vRs("prefixo").Value), "", vRs("prefixo").Value)
                Else
                    MsgBox("Ambiente não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If
            If vRs IsNot Nothing Then vRs.Close()

            If ideEventoverProc <> String.Empty Then
                ' CInt normalises the prefix, so "007" becomes 7. A non-numeric prefix throws and
                ' ends in the outer Catch; an empty prefix falls back to "1".
                ideEventoverProc = CInt(ideEventoverProc)
            Else
                ideEventoverProc = "1"
            End If


            ' --------------------------------------------------------------------------------------------------------------------------------------
            Try
                ' File number 1 is closed in case an earlier run left it open; the error raised
                ' when it is not open is ignored.
                FileClose(1)
            Catch ex As Exception
            End Try
            sql = "Select "
            sql &= "id, "
            sql &= "'1' as tpInscTomador, "
            sql &= "nrInscTomador, "
            sql &= "indObra, "
            sql &= "vlrTotalBruto, "
            sql &= "vlrTotalBaseRet, "
            sql &= "vlrTotalRetPrinc, "

            sql &= "serie, "
            sql &= "numDocto, "
            sql &= "dtEmissaoNF, "
            sql &= "vlrBruto, "
            sql &= "obs, "
            sql &= "tpServico, "
            sql &= "vlrBaseRet, "
            sql &= "vlrRetencao "
            sql &= "From "


            If vRs.RecordCount > 0 Then
                If Not vRs.EOF Then

                    ' A null id becomes 0, which keeps the writing block below from running, and
                    ' null text columns become "" so the checks below reject them.
                    vIdRegistro = IIf(IsDBNull(vRs("id").Value), "0", vRs("id").Value)
                    sTpInsc = IIf(IsDBNull(vRs("tpInscTomador").Value), "", vRs("tpInscTomador").Value)
                    sNrInsc = IIf(IsDBNull(vRs("nrInscTomador").Value), "", vRs("nrInscTomador").Value)
                    sIndObra = IIf(IsDBNull(vRs("indObra").Value), "", vRs("indObra").Value)
                    sVlrBruto = IIf(IsDBNull(vRs("vlrTotalBruto").Value), "", vRs("vlrTotalBruto").Value)
                    sVlrBaseRet = IIf(IsDBNull(vRs("vlrTotalBaseRet").Value), "", vRs("vlrTotalBaseRet").Value)
                    sVlrTotal = IIf(IsDBNull(vRs("vlrTotalRetPrinc").Value), "", vRs("vlrTotalRetPrinc").Value)

                    ' The flag and a positive id together gate the writing block.
                    sTem_Tab = True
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
            If vRs IsNot Nothing Then vRs.Close()

            ' ===============================================================================================================================================================================
            If sTem_Tab And vIdRegistro > 0 Then

                ' --------------------------------------------------------------------------------------------------------------------------------------
                If sNrInsc = String.Empty Then
                    ' Each tomador value read above must be non-empty. Checking them one by one
                    ' gives a message that names the missing field.
                    MsgBox("Número de inscrição do tomador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                ' --------------------------------------------------------------------------------------------------------------------------------------
                If sIndObra = String.Empty Then
                    MsgBox("Indicativo de Prestação de Serviços não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                ' --------------------------------------------------------------------------------------------------------------------------------------
                If sVlrBruto = String.Empty Then
                    MsgBox("Valor total dos serviços não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                ' --------------------------------------------------------------------------------------------------------------------------------------
                If sVlrBaseRet = String.Empty Then
                    MsgBox("Base de cálculo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                ' --------------------------------------------------------------------------------------------------------------------------------------
                If sVlrTotal = String.Empty Then
                    MsgBox("Valor da retenção não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If

                ' The period is expected as dd/MM/yyyy; it is reformatted when written below.
                sPerApuracao = vperApur

                ' OpenMode.Output creates the file or truncates it. All later PrintLine calls
                ' write to this handle.
                FileOpen(1, Diretorio & "\R2020\" & Format(dataFolder, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" + NomeArquivo, OpenMode.Output)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "INCLUIRR2020"

                ' The header line comes first. Each following line is a "field_number=value" pair
                ' for the conversion helper; TAB(0) places every line at column one.
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                If vTipoDeEvento = 2 Then
                    ' Value 2 marks a rectification and must be followed by the receipt; any other
                    ' event type writes 1 and no receipt line.
                    sReg = "indRetif_4=2"
                    PrintLine(1, TAB(0), sReg)
                    sReg = "nrRecibo_5=" + vRecibo
                    PrintLine(1, TAB(0), sReg)
                Else
                    sReg = "indRetif_4=1"
                    PrintLine(1, TAB(0), sReg)
                End If

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "perApur_6=" & Strings.Right(sPerApuracao, 4) & "-" & Mid(sPerApuracao, 4, 2)
                ' Right(4) takes the year and Mid(4, 2) takes characters four and five, so
                ' "15/03/2024" is written as "perApur_6=2024-03".
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "tpAmb_7=" & CInt(vAmbiente)
                ' CInt turns the two-character setting into a number, dropping any leading zero.
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "procEmi_8=" & sTipoDeProcesso
                ' The emission process is always written as 1.
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "verProc_9=" & ideEventoverProc
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "tpInsc_11=" & ideEmpregadortpInsc
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "nrInsc_12=" & sNRInscEmpregador
                ' The employer number is the eight-digit CNPJ root, while nrInscEstab_16 below
                ' carries the full CNPJ.
                PrintLine(1, TAB(0), sReg)

                ' 1 - CNPJ; 3 - CNO
                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "tpInscEstab_15=" & "1"
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "nrInscEstab_16=" & sCNPJ_formatado
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "tpInscTomador_18=" & "1"
                ' The tomador type is written as the literal 1 (CNPJ), not from the column read
                ' above.
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "nrInscTomador_19=" & sNrInsc
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "indObra_20=" & sIndObra
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "vlrTotalBruto_21=" & sVlrBruto
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "vlrTotalBaseRet_22=" & sVlrBaseRet
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "vlrTotalRetPrinc_23=" & sVlrTotal
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "vlrTotalRetAdic_24="
                ' The additional and non-retained totals are written with empty values, so their
                ' keys are present in the file without data.
                PrintLine(1, TAB(0), sReg)

                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "vlrTotalNRetPrinc_25="
                PrintLine(1, TAB(0), sReg)


                ' --------------------------------------------------------------------------------------------------------------------------------------
                sReg = "vlrTotalNRetAdic_26="
                PrintLine(1, TAB(0), sReg)

            End If


            Try
                ' Closing the handle flushes the TX2 to disk before the conversion helper reads
                ' it.
                FileClose(1)
            Catch ex As Exception

            End Try

            ' The component is configured only after the TX2 exists; if configuration fails, the
            ' file stays on disk and the run stops.
            If Not tecnospeed_configuracao_componente_reinf() Then
                MsgBox("Componente não está configurado corretamente. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            Try
                ' These repeated closes ignore the error raised when file number 1 is already
                ' closed.
                FileClose(1)
            Catch ex As Exception

            End Try

            ' The conversion is given the TX2 path; the signing step below expects its result at
            ' the same path with ".XML".
            If Not tecnospeed_gerar_xml_por_tx2_reinf(Diretorio & "\R2020\" & Format(dataFolder, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" + NomeArquivo) Then
                MsgBox("Erro na conversão do arquivo TXT em XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If


            Try
                FileClose(1)
            Catch ex As Exception

            End Try


            ' Signing reads the .XML file; submission below reads "_as.XML", so the signed output
            ' must use that name.
            If Not tecnospeed_assinar_evento_reinf(Diretorio & "\R2020\" & Format(dataFolder, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" + Replace(NomeArquivo, ".TX2", ".XML")) Then
                MsgBox("Erro na assinatura do arquivo XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' These defaults are replaced by the submission outcome below.
            sCodigoDeRetorno = "1"
            sDescricaoRetorno = "ARQUIVO GERADO"

            Try
                sRespostaDoEnvio = tecnospeed_enviar_lote_eventos_reinf(Diretorio & "\R2020\" & Format(dataFolder, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" + Replace(NomeArquivo, ".TX2", "_as.XML"))

                ' A literal "500" from the submission helper means a communication failure: no lot
                ' number is kept and the method will return False.
                If sRespostaDoEnvio = "500" Then
                    MsgBox("Erro de comunicação ao web services. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    sCodigoDeRetorno = "500"
                    sDescricaoRetorno = "Erro no serviço"

                    idEvento = ""
                    sNR_LOTE = ""
                Else
                    sCodigoDeRetorno = "201"
                    ' A successful response has the form "lot|description". For "12345|Lote
                    ' recebido", the description is "Lote recebido" and the lot is "12345".
                    sDescricaoRetorno = Trim(Mid(sRespostaDoEnvio, InStr(sRespostaDoEnvio, "|") + 1, Len(sRespostaDoEnvio)))
                    idEvento = ""
                    ' If the response has no "|", InStr returns 0 and Mid receives a length of -1,
                    ' which throws; the Catch below then records the run as 500.
                    sNR_LOTE = Trim(Mid(sRespostaDoEnvio, 1, InStr(sRespostaDoEnvio, "|") - 1))
                End If

            Catch ex As Exception
                ' Any exception during submission is treated like a communication failure, so the
                ' batch query below is skipped.
                sCodigoDeRetorno = "500"
                sDescricaoRetorno = "Erro no serviço"
                idEvento = ""
                sNR_LOTE = ""
            End Try

            If sNR_LOTE <> String.Empty Then
                ' The batch is queried only when a lot number was parsed from the submission
                ' response.
                sRespostaDoEnvio = tecnospeed_consultar_lote_eventos_reinf(sNR_LOTE, "2020", 0, False)
            End If

            Dim erroLeitura As Integer = 0

            Dim sXML_ENVIO As String = Diretorio & "\R2020\" & Format(dataFolder, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" + Replace(NomeArquivo, ".TX2", "_as.XML")
            ' The event id is read from the signed XML. The "ERRO" sentinel triggers a second
            ' reader, and the run aborts only if both readers fail.
            sidEvento = ObterIdentificacaoEvento(sXML_ENVIO)
            If sidEvento = "ERRO" Then
                erroLeitura = 1
            End If
            If erroLeitura = 1 Then
                sidEvento = ObterIdentificacaoEventoReinf(sXML_ENVIO)
                If sidEvento = "ERRO" Then
                    ' This abort happens after the batch was already submitted, so a False return
                    ' here does not mean nothing was sent.
                    MsgBox("Erro na obtenção da identificação do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            sqlGeral = "START TRANSACTION;"


            Call classMySQL.Executar(sqlGeral, True, True, 0)

            ' Committed as the other generators commit, so the transaction does not stay open on the
            ' shared connection. A batch that was not sent (500) returns False and the event stays pending.
            Call classMySQL.Executar("COMMIT;", True, True, 0)
            Me.Cursor = Cursors.Default
            Return sCodigoDeRetorno <> "500"

        Catch ex As Exception
            ' Any unexpected exception, such as CInt failing on a non-numeric setting or a file
            ' access error, is shown to the user and the method returns False.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

End Class
