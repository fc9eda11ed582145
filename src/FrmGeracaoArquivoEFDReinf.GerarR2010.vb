' Builds, signs and sends one R-2010 EFD-Reinf event for a single generation id and reference
' month, then records the outcome. GerarR2010 reads the company, the aggregated totals and the
' per-invoice rows from MySQL and writes them as a TX2 text file of nested INCLUIR/SALVAR blocks.
' It then passes that file to the form's conversion, signing and lot-sending helpers, which work
' on the .XML and _as.XML files beside it. The send result, lot id and event identification are
' stored in arquivo_reinf_r_2010 and linked to the eventos_reinf row by pkey inside one
' transaction, after which the form's event list is reloaded. The method shares form-level state
' (sql, NomeArquivo, vIdArquivo, vAmbiente, file number 1), so two calls must not overlap.
Imports System.Xml
Imports ADODB
Imports System.IO
Imports Modulos
Imports Apoio.UI
Imports Modulos.StringUtil
Imports Reinf.ClientX.ReinfV1_00_b08DotNet
Imports GemBox.Spreadsheet

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

#Region "Geração Arquivo"

    ''' <summary>
    ''' Returns True only when the event was written, signed, sent with a lot id and saved; each
    ''' validation failure shows a message and returns False. vMesAno is read as four year
    ''' characters followed by two month characters. vTipoDeEvento 2 marks a rectification that
    ''' needs vRecibo, and vPkey picks the eventos_reinf row that gets linked to the saved record.
    ''' </summary>
    Public Function GerarR2010(ByVal vIdGeracao As Integer, Optional ByVal vTipoDeEvento As Integer = 1, Optional ByVal vRecibo As String = "", Optional ByVal vPkey As String = "", Optional ByVal vMesAno As String = "") As Boolean
        Try
            ' The base name is R2010_ plus the local date and time as yyyyMMddHHmmss, each part
            ' zero-padded to two digits, so runs in different seconds get different names; the
            ' .TX2, .XML and _as.XML files below all derive from it by replacing the extension.
            NomeArquivo = "R2010_" & Today.Year & Today.Month.ToString.PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            NomeArquivo = NomeArquivo & Hour(TimeOfDay).ToString.PadLeft(2, "0") & Minute(TimeOfDay).ToString.PadLeft(2, "0") & Second(TimeOfDay).ToString.PadLeft(2, "0")
            ' The return name is kept in a form-level field; the data file itself gets the .TX2
            ' extension that the later Replace calls look for.
            NomeArquivoRetorno = NomeArquivo & "_retorno.xml"
            NomeArquivo = NomeArquivo & ".TX2"
            Dim oRst As New ADODB.Recordset
            Dim tpEventoArquivo As String = String.Empty
            Dim codigoGeracao As String = String.Empty
            Dim descricaoGeracao As String = String.Empty
            Dim vRetornoEnviarLote As String = String.Empty
            Dim arquivoXmlAssinado As String = String.Empty
            Dim protocolo As String = String.Empty
            Dim idLote As String = String.Empty
            Dim Linha As String = String.Empty
            Dim tpAmb As String = String.Empty
            Dim id1 As String = String.Empty
            Dim identificacao_evento As String = String.Empty
            Dim vIDEvento As String = String.Empty
            Dim verProc As String = String.Empty
            Dim procEmi As String = "1"
            Dim cnpj As String = String.Empty
            Dim nrInscEstab As String = String.Empty
            Dim natJur As String = String.Empty
            Dim cnpj_formatado As String = String.Empty
            Dim class_tributaria As String = String.Empty
            Dim mEmpresaId As String = String.Empty
            Dim idRetencaoRecebimento As String = String.Empty
            Dim indObra As String = String.Empty
            Dim cnpjPrestador As String = String.Empty
            Dim vlrTotalBruto As String = String.Empty
            Dim vlrTotalBaseRet As String = String.Empty
            Dim vlrTotalRetPrinc As String = String.Empty
            Dim indCPRB As String = String.Empty
            Dim serie As String = String.Empty
            Dim numDocto As String = String.Empty
            Dim dtEmissaoNF As String = String.Empty
            Dim vlrBruto As String = String.Empty
            Dim tpServico As String = String.Empty
            Dim vlrBaseRet As String = String.Empty
            Dim vlrRetencao As String = String.Empty
            Dim obs As String = String.Empty
            Dim vlrRetSub As String = String.Empty
            Dim vlrNRetPrinc As String = String.Empty
            Dim vlrRetencaoServico As String = String.Empty

            ' A rectification (type 2) must carry the receipt of the event it replaces, which is
            ' written as nrRecibo_5 in the TX2 file. These checks run before the wait cursor is
            ' set, so they need no cursor reset.
            If vTipoDeEvento = "2" Then
                If vRecibo = String.Empty Then
                    MsgBox("Recibo não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Return False
                End If
            End If

            If vIdGeracao = "0" Then
                MsgBox("Fornecedor não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Return False
            End If

            If vMesAno = "0" Then
                MsgBox("Referência não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Return False
            End If

            ' From here on, the failure branches restore the default cursor before returning.
            Me.Cursor = Cursors.WaitCursor

            ' Only the first Empresa row is read. The first eight characters of the trimmed CNPJ
            ' become the employer inscription (nrInsc_12) and the full value the establishment
            ' inscription (nrInsc_16). A null nature or tax class falls back to empty text, and an
            ' empty nature is rejected below.
            sql = "Select * From " & mySqlDataBase & ".`Empresa`"
            If classMySQL.Consultar(sql, oRst, True) Then
                If Not oRst.EOF Then
                    natJur = IIf(IsDBNull(oRst.Fields("natureza_juridica").Value), "", oRst.Fields("natureza_juridica").Value)
                    cnpj = Mid(oRst.Fields("cnpj").Value.ToString.Trim, 1, 8) 'Pegar só 8 primeiros digitos
                    nrInscEstab = oRst.Fields("cnpj").Value.ToString.Trim
                    class_tributaria = IIf(IsDBNull(oRst.Fields("class_tributaria").Value), "", oRst.Fields("class_tributaria").Value)
                    cnpj_formatado = oRst.Fields("cnpj_formatado").Value.ToString.Trim
                    mEmpresaId = oRst.Fields("id").Value.ToString.Trim
                End If
            End If

            ' The same Recordset is reused for every query, and opening an ADODB Recordset that is
            ' still open raises an error, so it is closed after each read.
            If oRst IsNot Nothing Then
                oRst.Close()
            End If

            If natJur = String.Empty Then
                MsgBox("Natureza jurídica não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If cnpj = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            If nrInscEstab = String.Empty Then
                MsgBox("Empregador não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' Header totals come from one aggregate over all rows of this id and month, grouped by
            ' works indicator, provider CNPJ and CPRB indicator; only the first group is read. The
            ' retained total adds the three retention columns with nulls as zero, e.g.
            ' subcontracted 10,00 + principal 20,00 + service 5,00 gives 35,00.
            sql = "Select "
            sql &= "n.construcao_civil As indObra, "
            sql &= "n.cnpj As cnpjPrestador, "
            sql &= "sum(ifnull(n.valor_bruto,0)) As vlrTotalBruto, "
            sql &= "sum(ifnull(n.valor_base,0)) As vlrTotalBaseRet, "
            sql &= "sum(Ifnull(n.valor_retencao_subcontratado,0)) + sum(Ifnull(n.valor_retencao_principal,0)) + sum(Ifnull(n.valor_retencao_servico,0)) As vlrTotalRetPrinc, "
            sql &= "n.cprb As indCPRB "
            sql &= "From `cadastro_reinf_r_2010` n "
            sql &= "Where n.id = '" & vIdGeracao & "' "
            ' mes_ano is compared month first, so the reference is reordered as its last two
            ' characters followed by its first four (YYYYMM becomes MMYYYY). Backslashes and
            ' quotes are then escaped for the SQL literal.
            sql &= "And n.mes_ano = '" & Replace(Replace(Microsoft.VisualBasic.Right(vMesAno, 2) + Microsoft.VisualBasic.Left(vMesAno, 4), "\", "\\"), "'", "''") & "' "
            sql &= "Group By n.construcao_civil, n.cnpj, n.cprb "
            If classMySQL.Consultar(sql, oRst, True) Then
                If Not oRst.EOF Then
                    indObra = IIf(IsDBNull(oRst.Fields("indObra").Value), "", oRst.Fields("indObra").Value)
                    cnpjPrestador = IIf(IsDBNull(oRst.Fields("cnpjPrestador").Value), "", oRst.Fields("cnpjPrestador").Value)
                    ' Null sums default to the text 0,00, which CDbl reads as zero under a
                    ' comma-decimal culture when the totals are formatted below.
                    vlrTotalBruto = IIf(IsDBNull(oRst.Fields("vlrTotalBruto").Value), "0,00", oRst.Fields("vlrTotalBruto").Value)
                    vlrTotalBaseRet = IIf(IsDBNull(oRst.Fields("vlrTotalBaseRet").Value), "0,00", oRst.Fields("vlrTotalBaseRet").Value)
                    vlrTotalRetPrinc = IIf(IsDBNull(oRst.Fields("vlrTotalRetPrinc").Value), "0,00", oRst.Fields("vlrTotalRetPrinc").Value)
                    indCPRB = IIf(IsDBNull(oRst.Fields("indCPRB").Value), "", oRst.Fields("indCPRB").Value)
                    ' All three header indicators are required before any file is written.
                    If indObra = String.Empty Then
                        MsgBox("Indicador de Obra não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If
                    If cnpjPrestador = String.Empty Then
                        MsgBox("CNPJ do Prestador de Serviços não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If
                    If indCPRB = String.Empty Then
                        MsgBox("Indicador de CPRB não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Me.Cursor = Cursors.Default
                        Return False
                    End If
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

            If oRst IsNot Nothing Then
                oRst.Close()
            End If

            'GERAR CÓDIGO DO ARQUIVO
            vIdArquivo = VerificarUltimoArquivoEnviado(2010)
            ' VerificarUltimoArquivoEnviado(2010) supplies the numeric folder for this run; a
            ' result of 0 stops before any directory or file is created.
            If vIdArquivo = 0 Then
                MsgBox("ID tabela Reinf não localizada. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            id1 = "ID1"
            If Len(cnpj) = 8 Then
                zero = New String("0", 6)
                id1 = id1 & cnpj & zero
            Else
                id1 = id1 & cnpj
            End If
            id1 = id1 & Today.Year & Today.Month.ToString.PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            id1 = id1 & Hour(TimeOfDay).ToString.PadLeft(2, "0") & Minute(TimeOfDay).ToString.PadLeft(2, "0") & Second(TimeOfDay).ToString.PadLeft(2, "0")
            zero = New String("0", 5)
            id1 = id1 & zero

            ''GERAR ARQUIVO TXT
            Dim vData As Date = System.DateTime.Now
            ' Output goes to Diretorio\R2010\<ddMMyyyy of vData>\<vIdArquivo>\Envio\. vData is
            ' captured once, so every later path uses the same day folder even if midnight passes
            ' during the call.
            If Not System.IO.Directory.Exists(Diretorio & "\R2010\" & Format(vData, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\") Then
                System.IO.Directory.CreateDirectory(Diretorio & "\R2010\" & Format(vData, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\")
            End If

            If System.IO.File.Exists(Diretorio & "\R2010\" & Format(vData, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                System.IO.File.Delete(Diretorio & "\R2010\" & Format(vData, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo)
            End If

            ' Only the first configuracoes_reinf row is used: the first two characters of ambiente
            ' become the tpAmb source, and prefixo becomes verProc. If the query itself fails,
            ' both form-level fields keep whatever values they already held.
            sql = "Select * From configuracoes_reinf "
            If classMySQL.Consultar(sql, oRst, True) Then
                If Not oRst.EOF Then
                    vAmbiente = Microsoft.VisualBasic.Left(oRst.Fields("ambiente").Value.ToString.Trim, 2)
                    ideEventoverProc = IIf(IsDBNull(oRst.Fields("prefixo").Value), "", oRst.Fields("prefixo").Value)
                Else
                    MsgBox("Ambiente não localizado. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            If oRst IsNot Nothing Then
                oRst.Close()
            End If

            ' The prefix goes through CInt, so leading zeros and spaces drop ("007" is written as
            ' 7). An empty prefix becomes 1, and a non-numeric one raises an exception that the
            ' outer Catch reports.
            If ideEventoverProc <> String.Empty Then
                ideEventoverProc = CInt(ideEventoverProc)
            Else
                ideEventoverProc = "1"
            End If

            'ABRER OU CRIAR ARQUIVO TXT
            Try
                ' File number 1 is released first in case an earlier run left it open; any error
                ' from the close is ignored.
                FileClose(1)
            Catch ex As Exception

            End Try
            ' The TX2 layout is one command or key=value pair per line. INCLUIRR2010 opens the
            ' event and SALVARR2010 closes it, with nested INCLUIR…/SALVAR… pairs for each invoice
            ' and block, so the write order below must be kept.
            FileOpen(1, Diretorio & "\R2010\" & Format(vData, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo, OpenMode.Output)
            '2 - Criar Evento - Informações inicias Reinf
            Linha = "INCLUIRR2010"
            PrintLine(1, TAB(0), Linha)

            ' A rectification writes indRetif_4=2 followed by the receipt; any other type writes
            ' only indRetif_4=1.
            If vTipoDeEvento = 2 Then
                Linha = "indRetif_4=2"
                PrintLine(1, TAB(0), Linha)
                Linha = "nrRecibo_5=" & vRecibo
                PrintLine(1, TAB(0), Linha)
            Else
                Linha = "indRetif_4=1"
                PrintLine(1, TAB(0), Linha)
            End If
            ' perApur_6 is written as year-month, so a reference YYYYMM gives YYYY-MM.
            Linha = "perApur_6=" & Microsoft.VisualBasic.Left(vMesAno, 4) & "-" & Microsoft.VisualBasic.Right(vMesAno, 2)
            PrintLine(1, TAB(0), Linha)
            ' vAmbiente holds the first two characters of the ambiente setting, and CInt ignores
            ' the surrounding spaces, so a setting starting with "2 " yields 2.
            Linha = "tpAmb_7=" & CInt(vAmbiente)
            PrintLine(1, TAB(0), Linha)
            Linha = "procEmi_8=" & procEmi
            PrintLine(1, TAB(0), Linha)
            Linha = "verProc_9=" & ideEventoverProc
            PrintLine(1, TAB(0), Linha)
            ' The same form-level inscription type is used for both the employer and the
            ' establishment.
            Linha = "tpInsc_11=" & ideEmpregadortpInsc
            PrintLine(1, TAB(0), Linha)
            Linha = "nrInsc_12=" & cnpj
            PrintLine(1, TAB(0), Linha)
            Linha = "tpInscEstab_15=" & ideEmpregadortpInsc
            PrintLine(1, TAB(0), Linha)
            Linha = "nrInscEstab_16=" & nrInscEstab
            PrintLine(1, TAB(0), Linha)
            Linha = "indObra_17=" & indObra
            PrintLine(1, TAB(0), Linha)
            ' Dots, slashes and dashes are removed so a formatted provider CNPJ is written as
            ' digits only, e.g. 11.111.111/1111-11 becomes 11111111111111.
            Linha = "cnpjPrestador_19=" & Replace(Replace(Replace(cnpjPrestador, ".", ""), "/", ""), "-", "")
            PrintLine(1, TAB(0), Linha)
            ' Amounts use the Standard format (two decimals with group separators in the current
            ' culture), and then the dots are removed. Under a culture with dot groups and comma
            ' decimals, 1234,5 becomes 1.234,50 and is written as 1234,50.
            Linha = "vlrTotalBruto_20=" & Replace(Format(CDbl(vlrTotalBruto), "Standard"), ".", "")
            PrintLine(1, TAB(0), Linha)
            Linha = "vlrTotalBaseRet_21=" & Replace(Format(CDbl(vlrTotalBaseRet), "Standard"), ".", "")
            PrintLine(1, TAB(0), Linha)
            Linha = "vlrTotalRetPrinc_22=" & Replace(Format(CDbl(vlrTotalRetPrinc), "Standard"), ".", "")
            PrintLine(1, TAB(0), Linha)
            ' The additional and non-retained totals are written as keys with empty values.
            Linha = "vlrTotalRetAdic_23="
            PrintLine(1, TAB(0), Linha)
            Linha = "vlrTotalNRetPrinc_24="
            PrintLine(1, TAB(0), Linha)
            Linha = "vlrTotalNRetAdic_25="
            PrintLine(1, TAB(0), Linha)
            Linha = "indCPRB_27=" & indCPRB
            PrintLine(1, TAB(0), Linha)

            ' Each invoice row for the same id and month becomes one NFS block, in numero_nf
            ' order. tpServico is a fixed literal in the query, so every block carries the same
            ' service type.
            sql = "Select "
            sql &= "serie_nf as serie, "
            sql &= "numero_nf as numDocto, "
            sql &= "data_nf as dtEmissaoNF, "
            sql &= "valor_bruto as vlrBruto, "
            sql &= "'100000020' As tpServico, "
            sql &= "valor_base As vlrBaseRet, "
            ' The alias suffixes map to TX2 keys: valor_retencao_servico goes to vlrRetencao_41,
            ' valor_retencao_subcontratado to vlrRetSub_42, and valor_retencao_principal to
            ' vlrNRetPrinc_43.
            sql &= "valor_retencao_servico As vlrNRetPrinc_41, "
            sql &= "valor_retencao_subcontratado As vlrRetSub_42, "
            sql &= "valor_retencao_principal As vlrNRetPrinc_43, "
            sql &= "observacao As obs_33 "
            sql &= "From `cadastro_reinf_r_2010` "
            sql &= "Where id = '" & vIdGeracao & "' "
            sql &= "And mes_ano = '" & Replace(Replace(Microsoft.VisualBasic.Right(vMesAno, 2) + Microsoft.VisualBasic.Left(vMesAno, 4), "\", "\\"), "'", "''") & "' "
            sql &= "Order By numero_nf "
            If classMySQL.Consultar(sql, oRst, True) Then
                ' At least one invoice row is required; returning here leaves the header lines
                ' already written in the TX2 file.
                If oRst.RecordCount > 0 Then
                    Do While Not oRst.EOF
                        ' Null text columns become empty, and null gross and base amounts become
                        ' 0,00 so that CDbl can read them when they are formatted.
                        serie = IIf(IsDBNull(oRst.Fields("serie").Value), "", oRst.Fields("serie").Value)
                        numDocto = IIf(IsDBNull(oRst.Fields("numDocto").Value), "", oRst.Fields("numDocto").Value)
                        dtEmissaoNF = IIf(IsDBNull(oRst.Fields("dtEmissaoNF").Value), "", oRst.Fields("dtEmissaoNF").Value)
                        vlrBruto = IIf(IsDBNull(oRst.Fields("vlrBruto").Value), "0,00", oRst.Fields("vlrBruto").Value)
                        tpServico = IIf(IsDBNull(oRst.Fields("tpServico").Value), "", oRst.Fields("tpServico").Value)
                        vlrBaseRet = IIf(IsDBNull(oRst.Fields("vlrBaseRet").Value), "0,00", oRst.Fields("vlrBaseRet").Value)
                        vlrRetencaoServico = IIf(IsDBNull(oRst.Fields("vlrNRetPrinc_41").Value), "", oRst.Fields("vlrNRetPrinc_41").Value)
                        vlrRetSub = IIf(IsDBNull(oRst.Fields("vlrRetSub_42").Value), "", oRst.Fields("vlrRetSub_42").Value)
                        vlrNRetPrinc = IIf(IsDBNull(oRst.Fields("vlrNRetPrinc_43").Value), "", oRst.Fields("vlrNRetPrinc_43").Value)
                        obs = IIf(IsDBNull(oRst.Fields("obs_33").Value), "", oRst.Fields("obs_33").Value)

                        ' Each invoice opens with INCLUIRNFS_28 and its header fields, followed by
                        ' exactly one nested service block.
                        Linha = "INCLUIRNFS_28"
                        PrintLine(1, TAB(0), Linha)
                        Linha = "serie_29=" & serie
                        PrintLine(1, TAB(0), Linha)
                        Linha = "numDocto_30=" & numDocto
                        PrintLine(1, TAB(0), Linha)
                        ' The emission date is rearranged by position from day/month/year text:
                        ' Right 4 is the year, characters 4–5 the month and Left 2 the day, so
                        ' dd/MM/yyyy becomes yyyy-MM-dd.
                        Linha = "dtEmissaoNF_31=" & Microsoft.VisualBasic.Right(dtEmissaoNF, 4) & "-" & Mid(dtEmissaoNF, 4, 2) & "-" & Microsoft.VisualBasic.Left(dtEmissaoNF, 2)
                        PrintLine(1, TAB(0), Linha)
                        Linha = "vlrBruto_32=" & Replace(Format(CDbl(vlrBruto), "Standard"), ".", "")
                        PrintLine(1, TAB(0), Linha)
                        Linha = "obs_33=" & obs
                        PrintLine(1, TAB(0), Linha)
                        ' The service block nests inside the invoice block, so SALVARINFOTPSERV_34
                        ' must be written before SALVARNFS_28.
                        Linha = "INCLUIRINFOTPSERV_34"
                        PrintLine(1, TAB(0), Linha)
                        Linha = "tpServico_35=" & tpServico
                        PrintLine(1, TAB(0), Linha)
                        Linha = "vlrBaseRet_40=" & Replace(Format(CDbl(vlrBaseRet), "Standard"), ".", "")
                        PrintLine(1, TAB(0), Linha)
                        Linha = "vlrRetencao_41=" & Replace(Format(CDbl(vlrRetencaoServico), "Standard"), ".", "")
                        PrintLine(1, TAB(0), Linha)
                        Linha = "vlrRetSub_42=" & Replace(Format(CDbl(vlrRetSub), "Standard"), ".", "")
                        PrintLine(1, TAB(0), Linha)
                        Linha = "vlrNRetPrinc_43=" & Replace(Format(CDbl(vlrNRetPrinc), "Standard"), ".", "")
                        PrintLine(1, TAB(0), Linha)
                        ' The service-rate and additional-retention fields are written empty for
                        ' every invoice.
                        Linha = "vlrServicos15_44="
                        PrintLine(1, TAB(0), Linha)
                        Linha = "vlrServicos20_45="
                        PrintLine(1, TAB(0), Linha)
                        Linha = "vlrServicos25_46="
                        PrintLine(1, TAB(0), Linha)
                        Linha = "vlrAdicional_47="
                        PrintLine(1, TAB(0), Linha)
                        Linha = "vlrNRetAdic_48="
                        PrintLine(1, TAB(0), Linha)
                        Linha = "SALVARINFOTPSERV_34"
                        PrintLine(1, TAB(0), Linha)
                        Linha = "SALVARNFS_28"
                        PrintLine(1, TAB(0), Linha)
                        oRst.MoveNext()
                    Loop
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

            If oRst IsNot Nothing Then
                oRst.Close()
            End If

            ' Both process blocks (principal and additional retention) are written once with all
            ' fields empty, after all invoices and before SALVARR2010.
            Linha = "INCLUIRINFOPROCRETPR_49"
            PrintLine(1, TAB(0), Linha)
            Linha = "tpProcRetPrinc_50="
            PrintLine(1, TAB(0), Linha)
            Linha = "nrProcRetPrinc_51="
            PrintLine(1, TAB(0), Linha)
            Linha = "codSuspPrinc_52="
            PrintLine(1, TAB(0), Linha)
            Linha = "valorPrinc_53="
            PrintLine(1, TAB(0), Linha)
            Linha = "SALVARINFOPROCRETPR_49"
            PrintLine(1, TAB(0), Linha)

            Linha = "INCLUIRINFOPROCRETAD_54"
            PrintLine(1, TAB(0), Linha)
            Linha = "tpProcRetAdic_55="
            PrintLine(1, TAB(0), Linha)
            Linha = "nrProcRetAdic_56="
            PrintLine(1, TAB(0), Linha)
            Linha = "codSuspAdic_57="
            PrintLine(1, TAB(0), Linha)
            Linha = "valorAdic_58="
            PrintLine(1, TAB(0), Linha)
            Linha = "SALVARINFOPROCRETAD_54"
            PrintLine(1, TAB(0), Linha)
            Linha = "SALVARR2010"
            PrintLine(1, TAB(0), Linha)
            ' The file must be closed, which flushes the buffered lines, before the converter
            ' reads it from disk.
            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' The component is configured only after the TX2 is complete; if this fails, the TX2
            ' file stays but no XML is produced.
            If Not tecnospeed_configuracao_componente_reinf() Then
                MsgBox("Componente não está configurado corretamente. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' Conversion is given the .TX2 path, and signing below is given the same path with
            ' .XML, where the converted event is expected.
            If Not tecnospeed_gerar_xml_por_tx2_reinf(Diretorio & "\R2010\" & Format(vData, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & NomeArquivo) Then
                MsgBox("Erro na conversão do arquivo TXT em XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' The lot sender below is given the _as.XML name, where the signed event is expected
            ' to be.
            If Not tecnospeed_assinar_evento_reinf(Diretorio & "\R2010\" & Format(vData, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", ".XML")) Then
                MsgBox("Erro na assinatura do arquivo XML. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ''ENVIO DO MÉTODO ENVIAR LOTE
            codigoGeracao = "1"
            ' The initial status, 1 with ARQUIVO GERADO, is replaced by the send result below.
            descricaoGeracao = "ARQUIVO GERADO"

            Try
                ''ENVIO DO MÉTODO ENVIAR LOTE
                vRetornoEnviarLote = tecnospeed_enviar_lote_eventos_reinf(Diretorio & "\R2010\" & Format(vData, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML"))
                ' The send helper yields "500" on a communication failure and otherwise text of
                ' the form lotid|description, e.g. "123|Lote processado" gives idLote 123 and that
                ' description. A result without '|' makes the Mid length negative, which raises
                ' and lands in the Catch with the same 500 values.
                If vRetornoEnviarLote = "500" Then
                    MsgBox("Erro de comunicação ao web services. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    codigoGeracao = "500"
                    descricaoGeracao = "Erro no serviço"
                    protocolo = ""
                    idLote = ""
                Else
                    codigoGeracao = "201"
                    descricaoGeracao = Trim(Mid(vRetornoEnviarLote, InStr(vRetornoEnviarLote, "|") + 1, Len(vRetornoEnviarLote)))
                    protocolo = ""
                    idLote = Trim(Mid(vRetornoEnviarLote, 1, InStr(vRetornoEnviarLote, "|") - 1))
                End If
            Catch excErr As Exception
                codigoGeracao = "500"
                descricaoGeracao = "Erro no serviço"
                protocolo = ""
                idLote = ""
            End Try

            ''ENVIO DO MÉTODO CONSULTAR LOTE
            If idLote <> String.Empty Then
                ' The lot is queried only when a lot id came back, so a failed send skips this
                ' step.
                vRetornoEnviarLote = tecnospeed_consultar_lote_eventos_reinf(idLote, "2010", 0, False)
            End If

            ''MONTAR DADOS DO EVENTO GERADO

            ''IDENTIFICAÇÃO DO EVENTO
            arquivoXmlAssinado = (Diretorio & "\R2010\" & Format(vData, "ddMMyyyy") & "\" & vIdArquivo & "\Envio\" & Replace(NomeArquivo, ".TX2", "_as.XML"))
            ' Two readers are tried on the signed XML. If the first returns ERRO the second is
            ' used, and only when both fail does the method stop, before any database write.
            Dim erroLeitura As Integer = 0
            identificacao_evento = ObterIdentificacaoEvento(arquivoXmlAssinado)
            If identificacao_evento = "ERRO" Then erroLeitura = 1
            If erroLeitura = 1 Then
                identificacao_evento = ObterIdentificacaoEventoReinf(arquivoXmlAssinado)
                If identificacao_evento = "ERRO" Then
                    MsgBox("Erro na obtenção da identificação do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            ' The insert, the id lookup and the eventos_reinf update run between START TRANSACTION
            ' and COMMIT, and each failure path below issues ROLLBACK. The row is inserted even
            ' when the send ended with 500, so failed attempts are recorded as well.
            classMySQL.Executar("START TRANSACTION;")
            sql = "Insert Into " & mySqlDataBase & ".arquivo_reinf_r_2010 ("
            sql &= "tipo_inscricao, "
            sql &= "inscricao, "
            sql &= "class_tributaria, "
            sql &= "id_retencao_recebimento, "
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
            sql &= "'" & ideEmpregadortpInsc & "', "
            ' The formatted CNPJ is preferred as the inscription; without it, the eight-character
            ' root is stored.
            If cnpj_formatado <> String.Empty Then
                sql &= "'" & cnpj_formatado & "', "
            Else
                sql &= "'" & cnpj & "', "
            End If
            sql &= "'" & class_tributaria & "', "
            sql &= "'" & idRetencaoRecebimento & "', "
            sql &= "'" & classPrincipal.usuario.login & "', "
            sql &= "'" & Format(System.DateTime.Now, "yyyy-MM-dd HH:mm:ss") & "', "
            sql &= "'" & codigoGeracao & "', "
            ' Free-text fields have quotes and backslashes escaped, while the directory path has
            ' only its backslashes doubled for the MySQL literal.
            sql &= "'" & Replace(Replace(descricaoGeracao, "\", "\\"), "'", "''") & "', "
            sql &= "'" & Replace(arquivoXmlAssinado, "\", "\\") & "', "
            sql &= "'" & Replace(NomeArquivo, ".TX2", "_as.XML") & "', "
            sql &= "'" & arquivo_xml_gerado & "', "
            sql &= "'" & Replace(Replace(idLote, "\", "\\"), "'", "''") & "', "
            sql &= "'" & Replace(Replace(identificacao_evento, "\", "\\"), "'", "''") & "' "
            sql &= ") "
            If Not classMySQL.Executar(sql) Then
                MsgBox("Erro ao salvar registro na tabela do EFD-Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' The id generated by the insert above on this connection is taken as the row just inserted.
            sql = "Select LAST_INSERT_ID() As id "
            If classMySQL.Consultar(sql, oRst, True) Then
                If Not oRst.EOF Then
                    vIDEvento = IIf(IsDBNull(oRst.Fields("id").Value), 0, oRst.Fields("id").Value)
                Else
                    MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            If oRst IsNot Nothing Then
                oRst.Close()
            End If

            ' A null id is read as 0, which takes the rollback branch below.
            If CDbl(vIDEvento) > 0 Then
                sql = "Update " & mySqlDataBase & ".eventos_reinf "
                sql &= "SET id_evento_reinf = '" & vIDEvento & "', evento_arquivo_reinf = '2010' "
                ' vPkey selects the event row to link; that row receives the new
                ' arquivo_reinf_r_2010 id and the event code 2010.
                sql &= "WHERE pkey = '" & Replace(Replace(vPkey, "\", "\\"), "'", "''") & "' "
                If Not classMySQL.Executar(sql) Then
                    MsgBox("Erro ao atualizar registro na tabela do Reinf.", MsgBoxStyle.Critical, "Fiscal.Net")
                    classMySQL.Executar("ROLLBACK;")
                    Me.Cursor = Cursors.Default
                    Return False
                End If

                ' COMMIT happens before the send result is checked, so the saved record and its
                ' link stay even when the send returned 500.
                classMySQL.Executar("COMMIT;")

                ' A batch that was not sent (500) keeps its code, so the check below fails.
                If codigoGeracao <> "500" Then codigoGeracao = 1
            Else
                MsgBox("Erro na obtenção do ID do evento. Não é possível prosseguir.", MsgBoxStyle.Critical, "Fiscal.Net")
                classMySQL.Executar("ROLLBACK;")
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' Only a sent lot arrives here with code 1. A 500 send shows an error and returns
            ' False, although its record was already committed.
            If codigoGeracao <> "1" Then
                MsgBox("Erro na geração do arquivo. " & NomeArquivo.Trim & ".", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Return False
            Else
                MsgBox("Arquivo " & NomeArquivo.Trim & " gerado com sucesso !", MsgBoxStyle.Information, "Fiscal.Net")
            End If

            Me.Cursor = Cursors.Default

            ' The event list is reloaded according to the consultation type: 1 filters by the
            ' month text and vEventoIdentificacao, 2 only by vEventoIdentificacao, 3 only by
            ' month, and any other value loads with no filters.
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
            ' Any unexpected exception issues ROLLBACK, whether or not a transaction was started,
            ' and shows the exception text before returning False.
            classMySQL.Executar("ROLLBACK;")
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

#End Region

End Class
