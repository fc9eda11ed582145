' Builds, for one state and the month typed in txtMesAno, a fixed-width text file of invoice
' items, and also fills the analytic table tabelaaux_icms115 and summary rows in
' config_bloco_c700_det. GerarICMS115_Item reads the month's invoices for that state from the
' billing database in ascending invoice-number order. For each invoice it reads the items from
' consumomes and works out each item's ICMS base and value from amounts packed in the invoice's
' itensserv text. It prints one line per item, ending in an upper-case MD5 of that line, and fills
' numbering gaps through incluirChumbadoArquivoI before the next invoice. The backup copy, the log
' and the per-CFOP rows are written only when the invoice loop reached its end without a failed
' insert.
Imports System.IO
Imports System.Math
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Partial Public Class frmGeracaoArquivoICMS115
    Inherits Form

#Region "Rotinas"
    ''' <summary>
    ''' Returns True once the file, its backup, the log and the per-CFOP rows are written. It
    ''' returns False when company data is missing, no invoices are found, an insert fails or any
    ''' exception occurs. In the later failure paths the output file is removed through
    ''' ExcluirArquivo. The earliest exit, on a missing CNPJ, happens before any table or file is
    ''' touched.
    ''' </summary>
    Public Function GerarICMS115_Item(ByVal vEstado As String) As Boolean

        ' Any exception below reaches the outer Catch, which deletes the output file by
        ' NomeArquivo and shows the message. Exit Function there leaves the Boolean result at its
        ' default, False.
        Try
#Region "Declarações item"
            ' Kept at function level, so when incluirChumbadoArquivoI is called for a numbering
            ' gap it receives the issue date of the previous invoice, not of the one about to be
            ' read.
            Dim DataEmissao As Date

            Dim conteudoArquivoString As String = String.Empty
            Dim sSql As String = String.Empty
            Dim mesano As String = String.Empty

            Dim objArquivo As Recordset = New Recordset
            Dim objItens As Recordset = New Recordset
            Dim rsTemp As Recordset = New Recordset
            Dim ConteudoArquivo As String = String.Empty
            ' Counts invoices whose analytic row was inserted successfully.
            Dim iItem As Long = 0
            Dim sMod As String = String.Empty
            Dim EstadoFixo As String = String.Empty
            Dim CNPJ As String = String.Empty
            Dim sEstado As String = String.Empty

            Dim sArquivo As String
            Dim sAno As String
            Dim sMes As String
            Dim sAnoFinal As String

            ' Works as the run's success flag. It is 1 when every invoice was processed, and 0
            ' after a failed query, an empty result or a failed insert. It decides whether the
            ' file is closed and backed up, and whether the log and C700 rows are written.
            Dim nItensAguas As Integer = 0
            Dim Razao_Social As String = String.Empty
            Dim resnomeClie As String = String.Empty
            Dim resEnd As String = String.Empty
            Dim vUndConsId As String = String.Empty
            Dim vTamanho As String = String.Empty
            Dim vSubClasseConsumo As String = String.Empty
            Dim vClasseConsumo As String = String.Empty
            Dim vVerificaLinha As String = String.Empty
            ' Holds the sequence number from VerificarNomeArquivo when that result is numeric,
            ' otherwise 0. It is stored in numero_arquivo of each C700 row.
            Dim NumeroArquivo As Long = 0
            Dim vConsId As Long = 0
            Dim vUnidId As Long = 0
            Dim vEndereco As String = String.Empty
            Dim vGrupoPrincipal As String = String.Empty
            Dim vNumNF As Double = 0
            Dim vMesAno As String = String.Empty
            Dim vVLTOTAL As Double = 0
            Dim vFlgComplemento As String = String.Empty
            Dim DataServico As Date
            Dim vAliquotaICMS As Double = 0
            Dim JUROSMES As Double = 0
            Dim vVLICMSTot As Double = 0
            Dim vVLcontas As Double = 0
            Dim vVLcontaDescont As Double = 0
            Dim vVLNaoIncidenteTot As Double = 0
            Dim vVLnaoIncidente As Double = 0
            Dim vSaldoDesconto As Double = 0
            Dim vJUROS115 As Double = 0
            Dim vVLCOMPNS As Double = 0
            Dim vJurosMultaReducao As Double = 0
            ' Function-level, so the value set while walking an invoice's items (see the demand
            ' split near the end of the item loop) is still present when the next invoice chooses
            ' vTotaldeducoes. It starts at 0, so the first invoice uses slot 1.
            Dim VLSITAT As Double = 0
            Dim VLCCLIEN As Double = 0
            Dim vVLBaseTotalSub As Double = 0
            Dim vVLTotalSubs As Double = 0
            Dim vVLPISCOFINS As Double = 0
            Dim PisCofim As Integer = 0
            Dim Diversos As Integer = 0
            Dim NotaComDemanda As Integer = 0
            Dim vAPAGAR As Double = 0
            Dim vENCLIMP As Double = 0
            Dim vAJUSTEDEP As Double = 0
            Dim vJUROSMULT As Double = 0
            Dim vValRetido As Double = 0
            Dim vOutrosValores As Double = 0
            Dim vVLTOTALSOMCRED As Double = 0
            Dim vVLICMSDed As Double = 0
            Dim ICMSsegRegra As Boolean = False
            Dim vVLICMSAlt As Double = 0
            Dim vVLDeducao As Double = 0
            Dim vVLRETPISCONFINS As Double = 0
            Dim vValDedIcms As Double = 0
            Dim vCodVariavel As String = String.Empty
            Dim vFlgConv115 As String = String.Empty
            Dim vServicoPrestado As String = String.Empty
            Dim vGeraArq As String = String.Empty
            Dim vQuantVariavel As Long = 0
            Dim vCodVariavelPrincipal As String = String.Empty
            Dim vCodVariavelDesc As String = String.Empty
            Dim Segmento As Integer = 0
            Dim vCodVariavel115 As String = String.Empty
            Dim vCodGrupoPrincipal As String = String.Empty
            Dim vQuantConsumo As String = String.Empty
            Dim vDataLeit As Date
            Dim vDataLeitAnter As Date
            ' Five slots, indices 0 to 4, filled from TarifaProporcional only for group B
            ' invoices. Other invoices keep whatever the last group B invoice left here.
            Dim vSomaTotaldeducoes As Double() = New Double(4) {}
            Dim vTotaldeducoes As Double
            Dim Verificar As String = String.Empty
            Dim vQuantCalcul As String = String.Empty
            Dim vValorItem As String = String.Empty
            Dim vQuantidade As Double
            Dim vBCICMS As Double = 0
            Dim vrICMS As Double = 0
            Dim vNaoIncidente As Double = 0
            Dim vICMS_CONTADOR As Double = 0
            Dim vDesconto As String
            Dim vValorDesconto As Double
#End Region 'Declarações item

#Region "Verifica código de segmento"
            ' The output folder comes from the text box, trimmed, and is kept in a member outside
            ' this method. Every path below, including the backup folder, is built from it.
            DiretorioIcms115 = txtDiretorio.Text.Trim

            EstadoFixo = vEstado.ToString.Trim
            ' The value returned for the state is appended to both file names just before the "I".
            sMod = VerificaTipoArquivo(2, EstadoFixo)
            ' The company CNPJ forms part of both file names and fills the emitter column of each
            ' analytic row. When it is empty the run stops here, before any delete, file or query.
            CNPJ = GetValorCampoTabela("`cnpj`", "`empresa`", "", "", False, "")
            If CNPJ.Trim.Length = 0 Then
                MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "ERRO")
                Exit Function
            End If

#End Region '

#Region "Verifica se os nomes dos arquivos serão sequenciais"
            ' A numeric result is treated as a sequence number and the name is built from parts
            ' below. Any other result is used as the complete file name.
            VerificarNome = VerificarNomeArquivo(vEstado, "I")
            If IsNumeric(VerificarNome) Then
                NumeroArquivo = VerificarNome
            End If

#End Region 'Verifica se os nomes dos arquivos serão sequenciais

#Region "Ajusta mês ano"

            ' txtMesAno is expected as six digits, month then four-digit year. The string handed
            ' to CDate is day/month/year, so parsing relies on the current culture reading that
            ' order.
            Dim dMesAno As Date = CDate("01" & "/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4))
            ' Month and year are rebuilt from the parsed date with zero padding. This gives
            ' two-digit sMes, four-digit sAnoFinal and two-digit sAno. sArquivo is year followed
            ' by month, the key matched against anomes_fat and ano_mes throughout.
            sMes = Microsoft.VisualBasic.Right("00" & Month(dMesAno), 2)
            sAnoFinal = Microsoft.VisualBasic.Right("0000" & Year(dMesAno), 4)

            sAno = Microsoft.VisualBasic.Right(sAnoFinal, 2)
            sArquivo = sAnoFinal & sMes

            ' vMesAno is month/year text. It is compared with the formatted service date for the
            ' complement flag and reversed into year-month for the line and analytic row.
            vMesAno = Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)
#End Region 'Ajusta mês ano

#Region "Delete analítico e sintético"

            ' Clears earlier rows for this year-month and state from aux_convenio_itens_115 before
            ' the items are processed again.
            Dim sSQLADel As String = "DELETE FROM `aux_convenio_itens_115` WHERE `ano_mes`=" & sArquivo & " AND `uf` = '" & vEstado & "'"
            Executar(sSQLADel, True, True, 0)

            'Excluir todos os dados das informações agrupadas quanto à UF e classe de consumo
            Dim sSQLSDel As String = "DELETE FROM `tabelaaux_icms115`"
            ' The whole table is emptied regardless of state or month, so after the run it holds
            ' only this run's invoices.
            Executar(sSQLSDel, True, True, 0)

#End Region 'Delete analítico e sintético

#Region "Ano e mês anterior"

            ' dataI is the first day of the chosen month and dataF its last, one month later minus
            ' one day.
            Dim dataI, dataF As Date
            dataI = dMesAno
            dataF = dataI.AddMonths(1).AddDays(-1)
            Dim mes, ano As String
            Dim mesanoa As String

            Dim mesantes, anoantes, ultimodiames As String
            Dim mesdepois, anodepois, ultimodiames1 As String
            Dim ultimodiames2 As Integer = 0

            ano = Mid(Format(dataI, "dd/MM/yyyy"), 7, 4)
            mes = Mid(Format(dataI, "dd/MM/yyyy"), 4, 2)


            ' DaysInMonth receives the year and month text, converted implicitly. ultimodiames and
            ' ultimodiames1 become the first and last day of the month as year-month-day text.
            ultimodiames2 = Date.DaysInMonth(ano, mes)
            ultimodiames = CStr(ano & "-" & mes & "-" & "01")
            ultimodiames1 = ano & "-" & mes & "-" & ultimodiames2

            ' Counts item lines printed so far. It is passed to Salvar_item_aux and to
            ' incluirChumbadoArquivoI.
            Dim cont115 As Integer = 0

            ' Next invoice number expected in sequence. It stays 0 until the first invoice is
            ' saved, then becomes that invoice's numnf plus one.
            Dim cont2 As Long = 0
#End Region 'Ano e mês anterior

            ' sNome is reset to "0" for each invoice and accumulates the item values as text. The
            ' total feeds valor_total and outros_valores of the analytic row.
            Dim sNome As String
            Dim lCont As Long = 0
            Dim lCont1 As Long
#Region "Declarações item"

            ' Numeric sequence: state padded to 2, CNPJ padded to 14, "06", "U  ", two-digit year,
            ' month, the type code, "I", a dot and the sequence padded to 3. A sequence of 1
            ' therefore ends the name with "I.001".
            If IsNumeric(VerificarNome) Then
                NomeArquivo = EstadoFixo.PadLeft(2, "0")
                NomeArquivo += CNPJ.PadLeft(14, "0")
                NomeArquivo += "06"
                NomeArquivo += "U  "
                NomeArquivo += sAno.PadLeft(2, "0")
                NomeArquivo += sMes.PadLeft(2, "0")
                NomeArquivo += sMod.ToString.Trim
                NomeArquivo += "I"
                NomeArquivo += "."
                NomeArquivo += VerificarNome.ToString.PadLeft(3, "0")

            Else

                NomeArquivo = VerificarNome

            End If

            ' The backup name uses the same parts but places the padded sequence before the dot
            ' and adds "bak". With sequence 1 the name ends in "I001.bak" instead of "I.001". It
            ' is built this way even when VerificarNome is not numeric.
            NomeArquivoBackup = EstadoFixo.PadLeft(2, "0")
            NomeArquivoBackup += CNPJ.PadLeft(14, "0")
            NomeArquivoBackup += "06"
            NomeArquivoBackup += "U  "
            NomeArquivoBackup += sAno.PadLeft(2, "0")
            NomeArquivoBackup += sMes.PadLeft(2, "0")
            NomeArquivoBackup += sMod.ToString.Trim
            NomeArquivoBackup += "I"
            NomeArquivoBackup += VerificarNome.ToString.PadLeft(3, "0")
            NomeArquivoBackup += "."
            NomeArquivoBackup += "bak"

            ' Creates the output folder and its Backup subfolder when missing, so FileOpen and
            ' FileCopy below have a destination.
            If Directory.Exists(DiretorioIcms115 & "\") = False Then
                Directory.CreateDirectory(DiretorioIcms115 & "\")
            End If

            If Directory.Exists(DiretorioIcms115 & "\Backup") = False Then
                Directory.CreateDirectory(DiretorioIcms115 & "\Backup")
            End If

#End Region 'Declarações item

            ' Any earlier file or backup with the same names is deleted, so the run never appends
            ' to old output.
            If IO.File.Exists(DiretorioIcms115 & "\" & NomeArquivo) Then
                IO.File.Delete(DiretorioIcms115 & "\" & NomeArquivo)
            End If

            If IO.File.Exists(DiretorioIcms115 & "\Backup\" & NomeArquivoBackup) Then
                IO.File.Delete(DiretorioIcms115 & "\Backup\" & NomeArquivoBackup)
            End If

            'gerando aquivo txt
            Me.Cursor = Cursors.WaitCursor

            ' File number 1 may still be open from an earlier run that ended early. Closing it
            ' first lets FileOpen reuse the number, and any error from closing is ignored.
            Try
                FileClose(1)
            Catch ex As Exception

            End Try

            ' Output mode creates or truncates the file. Every PrintLine in this method writes to
            ' file number 1.
            FileOpen(1, DiretorioIcms115 & "\" & NomeArquivo, OpenMode.Output)

#Region "Declarações item"


            ' One row per invoice of the month and state. Ordering by numnf lets the gap fill
            ' below assume ascending numbers. The name comes from consum when the invoice's
            ' consumer differs from the unit's, otherwise from uc_faturamento. The LEFT JOINs keep
            ' invoices without a match, which leaves insc or nome null.
            sSql = "SELECT DISTINCT "
            sSql &= "`nf`.`zona`, `nf`.`livro`, `nf`.`conta`, `nf`.`unid_id`,`nf`.`cons_id`, `nf`.`grupo`, `nf`.`numnf`, `nf`.`mesano`, "
            sSql &= "`nf`.`mesano_ref`, `nf`.`itensserv`, `nf`.`valortot`, `nf`.`valorliq`, `nf`.`codclas`, `nf`.`fase`, `nf`.`ta`, "
            sSql &= "`nf`.`tensao`, `nf`.`flgst`, `nf`.`datast`, `nf`.`dataem`, `nf`.`codhash`, `nf`.`cpf_cnpj`, `nf`.`cfop`, "
            sSql &= "`nf`.`dataleit`, `nf`.`dataleitant`, `nf`.`uf`, `uc`.`insc`, IF(`nf`.`cons_id`<> `uc`.`cons_id`, `c`.`nome`,`uc`.`nome`) `nome`, "
            sSql &= "`nf`.`flgmedfat`, `nf`.`codhash`, `nf`.`unid_id`, `nf`.`cancelada_numnf` "
            sSql &= "FROM `" & strBD_Faturamento & "`.`nf` `nf` "
            sSql &= "Left Join `" & strBD_Faturamento & "`.`uc_faturamento` `uc` ON(nf.zona = `uc`.zona And nf.livro = `uc`.livro And nf.conta = `uc`.conta) "
            sSql &= "Left Join `" & strBD_Faturamento & "`.`consum` `c` ON(`c`.`consreg` = `nf`.`cons_id`) "
            sSql &= "WHERE `nf`.`anomes_fat` = '" & sArquivo & "' AND `nf`.`uf` =  '" & EstadoFixo & "' "

            sSql &= "ORDER BY `nf`.`numnf` ASC"
#End Region 'Declarações item

            ' Three nested checks apply: the query ran, the recordset is open and it has rows.
            ' Failing any of them sets nItensAguas to 0, which leads to the "not found" message
            ' and removal of the file.
            If Consultar(sSql, objArquivo, True, True) Then


                If objArquivo.State = ADODB.ObjectStateEnum.adStateOpen Then
                    If objArquivo.RecordCount > 0 Then

                        While objArquivo.EOF = False

                            ' Before each invoice after the first, every number from cont2 up to
                            ' just below the current numnf gets a placeholder. For example,
                            ' invoice 100 saved leaves cont2 at 101; if the next invoice is 104,
                            ' placeholders are written for 101, 102 and 103.
                            If cont2 > 0 Then
                                'verifica arquivo pular nota
                                Do Until objArquivo.Fields("numnf").Value <= cont2

                                    incluirChumbadoArquivoI(cont2, EstadoFixo, DataEmissao, vMesAno, cont115, sArquivo)

                                    cont2 = cont2 + 1

                                Loop
                            End If

                            ' These per-invoice totals are set from itensserv below and then
                            ' reduced item by item as the lines are written.
                            vVLICMSTot = 0
                            vVLcontas = 0
                            vVLcontaDescont = 0

                            ' Razao_Social holds the registration number from insc, passed through
                            ' DesFormatar, or "ISENTO" when it is null or blank. It fills the ie
                            ' column.
                            Razao_Social = Trim(If(IsDBNull(objArquivo.Fields("insc").Value), "ISENTO", DesFormatar(objArquivo.Fields("insc").Value)))
                            If Razao_Social = "" Then
                                Razao_Social = "ISENTO"
                            End If

                            resnomeClie = Trim(IIf(IsDBNull(objArquivo.Fields("nome").Value), "", objArquivo.Fields("nome").Value))

                            ' zona, livro and conta are zero-padded and cut from the right to 3, 2
                            ' and 6 characters. Zona 7, livro 3 and conta 1234 give "00703001234",
                            ' which the analytic row pads to "000703001234".
                            Dim resZona As String = Microsoft.VisualBasic.Right("000" & Trim(IIf(IsDBNull(objArquivo.Fields("zona").Value), "0", objArquivo.Fields("zona").Value)), 3)
                            Dim resLivro As String = Microsoft.VisualBasic.Right("00" & Trim(IIf(IsDBNull(objArquivo.Fields("livro").Value), "0", objArquivo.Fields("livro").Value)), 2)
                            Dim resConta As String = Microsoft.VisualBasic.Right("000000" & Trim(IIf(IsDBNull(objArquivo.Fields("conta").Value), "0", objArquivo.Fields("conta").Value)), 6)
                            Dim resChava As String = resZona + resLivro + resConta

                            ' The invoice's codhash goes into aut_digital, trimmed or left-padded
                            ' to 32 characters.
                            resEnd = IIf(IsDBNull(objArquivo.Fields("codhash").Value), "", objArquivo.Fields("codhash").Value)

                            vUndConsId = IIf(IsDBNull(objArquivo.Fields("unid_id").Value), 0, objArquivo.Fields("unid_id").Value)

                            ' vEndereco holds the customer's cpf_cnpj and starts every line,
                            ' zero-padded to 14. vTamanho records its kind for tipo_cnpj_cpf: 1
                            ' for exactly 14 characters, 2 for any other non-empty length, 3 when
                            ' empty.
                            vEndereco = IIf(IsDBNull(objArquivo.Fields("cpf_cnpj").Value), "", objArquivo.Fields("cpf_cnpj").Value).ToString.Trim
                            If vEndereco <> "" Then
                                vTamanho = Len(vEndereco)
                                If vTamanho = 14 Then
                                    vTamanho = 1
                                Else
                                    vTamanho = 2
                                End If
                            Else
                                vTamanho = 3
                            End If
                            vConsId = IIf(IsDBNull(objArquivo.Fields("cons_id").Value), 0, objArquivo.Fields("cons_id").Value)
                            vUnidId = IIf(IsDBNull(objArquivo.Fields("unid_id").Value), 0, objArquivo.Fields("unid_id").Value)

                            Dim vUcCodigo As String = IIf(IsDBNull(objArquivo.Fields("zona").Value), "0", objArquivo.Fields("zona").Value).ToString.Trim.PadRight(3, "0")
                            Dim vClasseEssa As String = IIf(IsDBNull(objArquivo.Fields("livro").Value), "0", objArquivo.Fields("livro").Value).ToString.Trim.PadRight(2, "0")
                            Dim vCodCentraluCons As String = ""

                            ' codclas is padded on the right to 4 characters, so "91" becomes
                            ' "9100", and defaults to "0000". Its first digit selects several
                            ' rules below.
                            Dim vCodClassConsu As String = IIf(IsDBNull(objArquivo.Fields("codclas").Value), "0000", objArquivo.Fields("codclas").Value).ToString.Trim.PadRight(4, "0")
                            buscarClasse_SubClasse(vCodClassConsu, vClasseConsumo, vSubClasseConsumo)

                            ' The first digit of the class picks the demand limit: PisCofim for 9,
                            ' Diversos for 5, otherwise 0. A limit of 0 makes the demand split
                            ' below take the whole base.
                            NotaComDemanda = IIf(LeftA(vCodClassConsu, 1) = 9, PisCofim, IIf(LeftA(vCodClassConsu, 1) = 5, Diversos, 0))

                            ' Only classes 9104, 9105 and 9106 use the second rule. It replaces
                            ' item values and uses a different ICMS base further down.
                            ICMSsegRegra = vCodClassConsu = "9104" Or vCodClassConsu = "9105" Or vCodClassConsu = "9106"
                            Dim vItenServico As String = IIf(IsDBNull(objArquivo.Fields("itensserv").Value), "", objArquivo.Fields("itensserv").Value).ToString.Trim

                            ' Takes characters 3 and 4 of ta; when null the default "01B100"
                            ' yields "B1". The tariff group defaults to "B".
                            Dim vTarifaApl As String = Mid((IIf(IsDBNull(objArquivo.Fields("ta").Value), "01B100", objArquivo.Fields("ta").Value)), 3, 2)
                            Dim vGruTF As String = IIf(IsDBNull(objArquivo.Fields("grupo").Value), "B", objArquivo.Fields("grupo").Value).ToString.Trim

                            ' Defaults when null: "M" for phase, which becomes "1" in the line,
                            ' and "380" for tension. These feed the phase digit and the class code
                            ' from PegaCodGrupoTensao.
                            Dim vFaseConsumo As String = IIf(IsDBNull(objArquivo.Fields("fase").Value), "M", objArquivo.Fields("fase").Value).ToString.Trim
                            Dim vGrupoTensao As String = IIf(IsDBNull(objArquivo.Fields("tensao").Value), "380", objArquivo.Fields("tensao").Value).ToString.Trim


                            ' CFOP and the class code written on each line are both derived from
                            ' the tariff code and consumer class, the latter also using tension.
                            Dim CFOP As String = PegaCFOP(vTarifaApl, vCodClassConsu)

                            Dim ClassConsu115 As String = PegaCodGrupoTensao(vTarifaApl, vCodClassConsu, vGrupoTensao)

                            vVLTOTAL = IIf(IsDBNull(objArquivo.Fields("valortot").Value), 0, objArquivo.Fields("valortot").Value)
                            vNumNF = IIf(IsDBNull(objArquivo.Fields("numnf").Value), 0, objArquivo.Fields("numnf").Value)


                            vFlgComplemento = IIf(IsDBNull(objArquivo.Fields("flgst").Value), "", objArquivo.Fields("flgst").Value).ToString.Trim

                            ' Null dates fall back to a fixed placeholder, so the Format and Mid
                            ' calls below always get a value.
                            vDataLeit = IIf(IsDBNull(objArquivo.Fields("dataleit").Value), "1900-01-01", objArquivo.Fields("dataleit").Value)
                            vDataLeitAnter = IIf(IsDBNull(objArquivo.Fields("dataleitant").Value), "1900-01-01", objArquivo.Fields("dataleitant").Value)
                            DataEmissao = IIf(IsDBNull(objArquivo.Fields("dataem").Value), "1900-01-01", objArquivo.Fields("dataem").Value)
                            DataServico = IIf(IsDBNull(objArquivo.Fields("datast").Value), "1900-01-01", objArquivo.Fields("datast").Value)

                            Dim siglaEstad As String = Trim(IIf(IsDBNull(objArquivo.Fields("uf").Value), "", objArquivo.Fields("uf").Value))

                            ' "S" only when flgst is "C" and the service date falls in the run's
                            ' month. A "C" invoice serviced in another month gets "N", as does
                            ' every other flag.
                            If vFlgComplemento = "C" And Format(DataServico, "MM/yyyy") = vMesAno Then
                                vFlgComplemento = "S"
                            Else
                                vFlgComplemento = "N"
                            End If

                            ' vVerificaLinha is built only when flgmedfat is "S", otherwise it is
                            ' blank. Mid is applied to the Date's string form, so the characters
                            ' taken from vDataLeitAnter depend on the current culture's date
                            ' format. The value is cut to 30 characters in the analytic row.
                            Dim vFlgMEdFat As String = IIf(IsDBNull(objArquivo.Fields("flgmedfat").Value), 0, objArquivo.Fields("flgmedfat").Value)

                            Dim vNumDocFiscalCanc As String

                            If Not IsDBNull(objArquivo.Fields("cancelada_numnf").Value) Then
                                vNumDocFiscalCanc = DesFormatar(objArquivo.Fields("cancelada_numnf").Value)
                            Else
                                vNumDocFiscalCanc = ""
                            End If

                            Dim vDataDocFiscal As String = Mid(vDataLeitAnter, 9, 2) & Mid(vDataLeitAnter, 4, 2)

                            If vFlgMEdFat = "S" Then
                                sEstado = siglaEstad
                                vVerificaLinha = vDataDocFiscal & "_" & "06".PadLeft(2, "0") & "_" & sEstado.PadRight(3, " ") & "_" & vNumDocFiscalCanc.PadLeft(9, "0") & "_" & vDataLeitAnter
                            Else
                                vVerificaLinha = ""
                            End If

                            ' Each amount is looked up in the invoice's itensserv text by item
                            ' code. vVLICMSTot and vVLNaoIncidenteTot are pairwise sums that later
                            ' lines reduce item by item.
                            vVLBaseTotalSub = BuscaValorItem(vItenServico, "030201009")   'Valor Recup. devido a fator de Potencia
                            vVLTotalSubs = BuscaValorItem(vItenServico, "030202009")   'Valor ICMS Consumo Cliente
                            vVLPISCOFINS = BuscaValorItem(vItenServico, "0302020032")   'Valor ICMS Demanda Cliente


                            vVLcontas = BuscaValorItem(vItenServico, "0302030001")   'Valor Energia ativa
                            vVLcontaDescont = BuscaValorItem(vItenServico, "0302030003")   'Valor descontos

                            vVLICMSTot = vVLcontas + vVLcontaDescont

                            vVLnaoIncidente = BuscaValorItem(vItenServico, "0302030009")   'Valor de Iluminação pública
                            vSaldoDesconto = BuscaValorItem(vItenServico, "0302030010")   'Valor Saldos de outros descontos

                            vVLNaoIncidenteTot = vVLnaoIncidente + vSaldoDesconto

                            vJUROS115 = BuscaValorItem(vItenServico, "0302020033")   'Total devido a juros sobre o principal

                            vVLICMSAlt = BuscaValorItem(vItenServico, "0302020029")   'Valor ICMS Demanda
                            vVLDeducao = BuscaValorItem(vItenServico, "0302020030")   'Valor Deduções Consumo

                            vAliquotaICMS = BuscaValorItem(vItenServico, "0302030002")    '0302030002 	<<Faturado - Energia>>
                            JUROSMES = BuscaValorItem(vItenServico, "0302030013")    '0302030013 	<<Juros mensal sobre o principal>>

                            vVLCOMPNS = BuscaValorItem(vItenServico, "0302990303")  '0302990303 	<<Compensação Recup. devido a fator de Potencia>>
                            vJurosMultaReducao = BuscaValorItem(vItenServico, "0302990304")  '0302990304 	<<Juros,Multa e Redução - PIS.>>

                            ' Group B invoices get tariff values over the reading period, each
                            ' divided by 1000. For shorter group codes five variants, suffixed 1
                            ' to 5, are looked up. Otherwise one value fills slots 0 and 1 and the
                            ' other slots are zeroed.
                            If vGruTF = "B" Then
                                vGrupoPrincipal = BuscaGrupoTar(vCodClassConsu)
                                Dim vLenGrupo As Integer
                                vLenGrupo = Len(vGrupoPrincipal)
                                If vLenGrupo.ToString.Trim < 10 Then
                                    vSomaTotaldeducoes(0) = TarifaProporcional(vDataLeitAnter, vDataLeit, vGrupoPrincipal & "1", 3, "", 0) / 1000
                                    vSomaTotaldeducoes(1) = TarifaProporcional(vDataLeitAnter, vDataLeit, vGrupoPrincipal & "2", 3, "", 0) / 1000
                                    vSomaTotaldeducoes(2) = TarifaProporcional(vDataLeitAnter, vDataLeit, vGrupoPrincipal & "3", 3, "", 0) / 1000
                                    vSomaTotaldeducoes(3) = TarifaProporcional(vDataLeitAnter, vDataLeit, vGrupoPrincipal & "4", 3, "", 0) / 1000
                                    vSomaTotaldeducoes(4) = TarifaProporcional(vDataLeitAnter, vDataLeit, vGrupoPrincipal & "5", 3, "", 0) / 1000
                                Else
                                    vSomaTotaldeducoes(0) = TarifaProporcional(vDataLeitAnter, vDataLeit, vGrupoPrincipal, 3, "", 0) / 1000
                                    vSomaTotaldeducoes(1) = vSomaTotaldeducoes(0)
                                    vSomaTotaldeducoes(2) = 0
                                    vSomaTotaldeducoes(3) = 0
                                    vSomaTotaldeducoes(4) = 0
                                End If
                            End If

                            ' Slot 0 is chosen when a demand portion was recorded by earlier
                            ' items, otherwise slot 1. The chosen value is printed on every line
                            ' of this invoice.
                            If VLSITAT > 0 Then
                                vTotaldeducoes = vSomaTotaldeducoes(0)
                            Else
                                vTotaldeducoes = vSomaTotaldeducoes(1)
                            End If

                            ' Period adjustment is made positive and then subtracted from the sum
                            ' of the other amounts. Third-party 10, charges 5, interest 2,
                            ' retained 0, other 0 and adjustment -3 give 10 + 5 + 2 − 3 = 14.
                            ' Items then subtract their deductions from this total.
                            vAPAGAR = BuscaValorItem(vItenServico, "903000") 'Arrecadação de terceiros
                            vENCLIMP = BuscaValorItem(vItenServico, "904000") + BuscaValorItem(vItenServico, "905000")   'VALOR de Encargos 
                            vAJUSTEDEP = BuscaValorItem(vItenServico, "907000")   'Ajuste de Período
                            If vAJUSTEDEP < 0 Then vAJUSTEDEP = vAJUSTEDEP * -1
                            vJUROSMULT = BuscaValorItem(vItenServico, "908000")   'VALOR Juros e multa por pagamento em atraso
                            vValRetido = BuscaValorItem(vItenServico, "0301000003")   'Valor Retido Serviços de Terceiros ICMS
                            vOutrosValores = BuscaValorItem(vItenServico, "0302990041")   'Valor total de créditos e outros

                            vVLTOTALSOMCRED = vAPAGAR + vENCLIMP + vJUROSMULT + vValRetido + vOutrosValores - vAJUSTEDEP


                            'Somar itens que não cruzam com GP

                            vQuantVariavel = 0
                            ' Items are matched by invoice number, written unquoted. rsTemp is
                            ' reused for every invoice and closed after each one.
                            sSql = "SELECT * FROM `consumomes` WHERE `num_nf` = " & vNumNF

                            sNome = 0

                            If Consultar(sSql, rsTemp, True, True) Then

                                If rsTemp.State = ADODB.ObjectStateEnum.adStateOpen Then
                                    If rsTemp.RecordCount > 0 Then
                                        While rsTemp.EOF = False
                                            ' Numbers the items of the invoice from 1. The number
                                            ' is written as three digits, so the seventh item
                                            ' shows "007".
                                            vQuantVariavel = vQuantVariavel + 1
                                            ' Each item starts from the invoice's rate, so an item
                                            ' below that zeroes it does so for its own line only.
                                            vAliquotaICMS = BuscaValorItem(vItenServico, "0302030002")
                                            vCodVariavel = rsTemp.Fields("num").Value
                                            vCodVariavel115 = vCodVariavel

                                            vServicoPrestado = rsTemp.Fields("descricao_consumo").Value

                                            ' PegaFlgConv115Codigo receives vCodVariavelPrincipal
                                            ' before the branch below sets it for this item, so it
                                            ' sees the previous item's principal code. Its result
                                            ' decides whether the demand split at the end runs.
                                            vGeraArq = PegaFlgConv115Codigo(vCodVariavel, vCodVariavelPrincipal)
                                            vQuantConsumo = String.Empty

                                            ' Consumption items (description "VALOR CONSUMO" and a
                                            ' 030202 code prefix) get 0601 in kWh. Demand
                                            ' descriptions with the same prefix get 0602 in kW.
                                            ' Codes starting 9040 get 0603, and everything else
                                            ' gets 0699 with no unit.
                                            If vServicoPrestado = "VALOR CONSUMO" And LeftA(vCodVariavel, 6) = "030202" Then
                                                vCodVariavelPrincipal = "0601"
                                                vQuantConsumo = "KWH"
                                            ElseIf LeftA(vServicoPrestado, 7) = "DEMANDA" And LeftA(vCodVariavel, 6) = "030202" Then
                                                vCodVariavelPrincipal = "0602"
                                                vQuantConsumo = "KW"
                                            ElseIf LeftA(vCodVariavel, 4) = "9040" Then
                                                vCodVariavelPrincipal = "0603"
                                            Else
                                                vCodVariavelPrincipal = "0699"
                                            End If

                                            If vCodVariavel = "0502020001" Then
                                                If (vVLBaseTotalSub > 150 And LeftA(vCodClassConsu, 1) = "9") Or (vVLBaseTotalSub > 500 And LeftA(vCodClassConsu, 1) = "5") Then
                                                    If LeftA(vCodClassConsu, 1) = "5" Then
                                                        vQuantCalcul = 500
                                                    ElseIf LeftA(vCodClassConsu, 1) = "9" Then
                                                        vQuantCalcul = 150
                                                    End If
                                                Else
                                                    vQuantCalcul = vVLBaseTotalSub
                                                End If

                                                If vVLTotalSubs = 0 Or CLng(vQuantCalcul) = 0 Or vVLBaseTotalSub = 0 Then
                                                    vValorItem = 0
                                                Else
                                                    vValorItem = Arredondar(vVLTotalSubs * (CLng(vQuantCalcul) / vVLBaseTotalSub), 2)
                                                End If

                                            ElseIf vCodVariavel = "0502020002" Then
                                                If (vVLBaseTotalSub > 150 And LeftA(vCodClassConsu, 1) = "9") Or (vVLBaseTotalSub > 500 And LeftA(vCodClassConsu, 1) = "5") Then
                                                    If LeftA(vCodClassConsu, 1) = "5" Then
                                                        vQuantCalcul = vVLBaseTotalSub - 500
                                                    Else
                                                        vQuantCalcul = vVLBaseTotalSub - 150
                                                    End If
                                                    vValorItem = Arredondar(vVLTotalSubs * (CDbl(vQuantCalcul) / vVLBaseTotalSub), 2)
                                                End If

                                            End If


                                            ' Quantity is the item's amount in itensserv, raised
                                            ' to at least 1, so both 0 and 0.4 become 1. The same
                                            ' number fills both quantity fields of the line.
                                            vQuantCalcul = BuscaValorItem(vItenServico, vCodVariavel)
                                            If vQuantCalcul < 1 Then vQuantCalcul = 1

                                            vQuantidade = vQuantCalcul
                                            vValorItem = BuscaValorItem(vItenServico, vCodVariavel)
                                            ' Codes whose first nine characters are 030202005 and
                                            ' whose last digit is below 4 have their value
                                            ' negated, so 12.5 is written as -12.5.
                                            If LeftA(vCodVariavel, 9) = "030202005" And Microsoft.VisualBasic.Right(vCodVariavel, 1) < 4 Then
                                                If vValorItem = String.Empty Then vValorItem = 0
                                                vValorItem = vValorItem * -1
                                            End If


                                            'ICMS sobre segunda regra
                                            If ICMSsegRegra Then
                                                ' Under the second rule every item's value becomes
                                                ' the amount of code 030202009, or of 030202008 when
                                                ' the first is 0.
                                                vVLRETPISCONFINS = BuscaValorItem(vItenServico, "030202009")
                                                If vVLRETPISCONFINS = 0 Then
                                                    vVLRETPISCONFINS = BuscaValorItem(vItenServico, "030202008")
                                                End If
                                                vValorItem = vVLRETPISCONFINS
                                            End If
                                            If vValorItem = String.Empty Then vValorItem = "0"
                                            lCont = lCont + 1

                                            'Inserir o ICMS no arquivo
                                            If vAliquotaICMS > 0 Then
                                                ' ICMS is base times rate percent. For the ICMS item
                                                ' with a remaining total of 1000 and deductions of
                                                ' 100, 50 and 30, the base is 820 and at rate 18 the
                                                ' value is 147.60. A rate of zero or less zeroes
                                                ' base, value and rate.
                                                If ICMSsegRegra Then
                                                    ' The item described as ICMS takes the base left by the invoice's
                                                    ' totals; the others take their own value.
                                                    If vServicoPrestado = "ICMS" Then
                                                        vBCICMS = vVLICMSTot - (vVLICMSAlt + vVLDeducao + vVLRETPISCONFINS)
                                                        vrICMS = Arredondar(vBCICMS * (vAliquotaICMS / 100), 2)
                                                    Else
                                                        vBCICMS = vValorItem
                                                        vrICMS = Arredondar(vValorItem * (vAliquotaICMS / 100), 2)
                                                    End If
                                                Else
                                                    vBCICMS = vValorItem - vICMS_CONTADOR
                                                    vrICMS = Arredondar(vBCICMS * (vAliquotaICMS / 100), 2)
                                                End If
                                            Else
                                                vrICMS = 0
                                                vBCICMS = 0
                                                vAliquotaICMS = 0
                                            End If

                                            ' Items with codes starting 90, and codes 0302990041
                                            ' and 0301000003, carry no ICMS. Their value is
                                            ' recorded as a deduction, negated for the 9070
                                            ' prefix, so a 9070 item of 3 both prints and deducts
                                            ' -3.
                                            If LeftA(vCodVariavel115, 2) = "90" Or vCodVariavel115 = "0302990041" Or vCodVariavel115 = "0301000003" Then
                                                vBCICMS = 0
                                                vrICMS = 0
                                                vNaoIncidente = 0
                                                If LeftA(vCodVariavel115, 4) = "9070" Then
                                                    vVLICMSDed = vValorItem * -1
                                                    vValorItem = vVLICMSDed
                                                Else
                                                    vVLICMSDed = vValorItem
                                                End If
                                                vAliquotaICMS = 0

                                            End If

                                            ' These two codes override the base with the invoice's
                                            ' remaining ICMS total and the ICMS field with the
                                            ' remaining non-incident total, so the line carries
                                            ' what earlier items left.
                                            If vCodVariavel = "0302030009" Or vCodVariavel = "0302030010" Then
                                                vBCICMS = vVLICMSTot
                                                vrICMS = vVLNaoIncidenteTot
                                            End If

                                            ' The credits item takes the whole invoice total as
                                            ' its value and the credit sum, already reduced by
                                            ' earlier items, as its deduction.
                                            If vCodVariavel = "0302990041" Then
                                                vValorItem = Arredondar(vVLTOTAL, 2)
                                                vVLICMSDed = Arredondar(vVLTOTALSOMCRED, 2)
                                            End If

                                            vDesconto = 0

                                            ' With vValorDesconto at 0, the printed value and
                                            ' discount come from consumomes.valor and replace the
                                            ' value used for ICMS above. A negative amount is
                                            ' padded to 10 and 11 before the "-" is added, so both
                                            ' signs end with widths 11 and 12.
                                            If vValorDesconto = 0 Then
                                                If rsTemp.Fields("valor").Value < 0 Then
                                                    vValorItem = DesFormatar(Format(CDec(rsTemp.Fields("valor").Value), "#,##0.00")).ToString.PadLeft(10, "0")
                                                    vDesconto = DesFormatar(Format(CDec(rsTemp.Fields("valor").Value), "#,##0.00")).ToString.PadLeft(11, "0")
                                                    vValorItem = "-" & vValorItem
                                                    vDesconto = "-" & vDesconto
                                                Else
                                                    vValorItem = DesFormatar(Format(CDec(rsTemp.Fields("valor").Value), "#,##0.00")).ToString.PadLeft(11, "0")
                                                    vDesconto = DesFormatar(Format(CDec(rsTemp.Fields("valor").Value), "#,##0.00")).ToString.PadLeft(12, "0")
                                                End If
                                            End If

                                            ' Each item's deduction, base, ICMS and value are
                                            ' taken off the invoice totals. The value text is
                                            ' converted back to a number for the subtraction.
                                            vVLTOTALSOMCRED = vVLTOTALSOMCRED - vVLICMSDed
                                            vJUROS115 = Arredondar(vJUROS115 - vNaoIncidente, 2)
                                            vVLTOTAL = Arredondar(vVLTOTAL - (vValorItem - vICMS_CONTADOR), 2)
                                            vVLICMSTot = vVLICMSTot - vBCICMS
                                            vVLNaoIncidenteTot = vVLNaoIncidenteTot - vrICMS

                                            'completar espaço em branco com 0 a esquerda
                                            conteudoArquivoString = ""
                                            ' Field order of the line: document 14, state 2, class
                                            ' 1, phase 1, class code 2, issue date 8, "06", "U  ",
                                            ' invoice 9, CFOP 4, item number 3, code 10,
                                            ' description 40, principal code 4 and unit 6. PadLeft
                                            ' and PadRight never truncate, so a longer value
                                            ' widens the line and shifts every later field.
                                            conteudoArquivoString = conteudoArquivoString & vEndereco.ToString.PadLeft(14, "0")
                                            conteudoArquivoString = conteudoArquivoString & siglaEstad.ToString.PadLeft(2, " ")
                                            conteudoArquivoString = conteudoArquivoString & PegaCodClasse(vCodClassConsu).ToString.PadLeft(1, " ")
                                            ' M maps to 1, B to 2 and anything else to 3. The
                                            ' PadLeft applies only to the inner IIf, and each
                                            ' result is already a single character.
                                            conteudoArquivoString = conteudoArquivoString & IIf(vFaseConsumo = "M", "1", IIf(vFaseConsumo = "B", "2", "3").ToString.PadLeft(1, " "))
                                            conteudoArquivoString = conteudoArquivoString & ClassConsu115.ToString.PadLeft(2, "0")
                                            conteudoArquivoString = conteudoArquivoString & Format(DataEmissao, "yyyyMMdd").ToString.PadLeft(8, " ")

                                            conteudoArquivoString = conteudoArquivoString & "06" 'sModelo
                                            conteudoArquivoString = conteudoArquivoString & "U  " 'sserial
                                            conteudoArquivoString = conteudoArquivoString & CStr(vNumNF).ToString.PadLeft(9, "0") 'snotaFiscal

                                            conteudoArquivoString = conteudoArquivoString & CFOP.ToString.PadLeft(4, " ")
                                            conteudoArquivoString = conteudoArquivoString & CStr(vQuantVariavel).ToString.PadLeft(3, "0")
                                            conteudoArquivoString = conteudoArquivoString & vCodVariavel.ToString.PadRight(10, " ")
                                            conteudoArquivoString = conteudoArquivoString & vServicoPrestado.ToString.PadRight(40, " ")
                                            conteudoArquivoString = conteudoArquivoString & vCodVariavelPrincipal.ToString.PadLeft(4, " ")
                                            conteudoArquivoString = conteudoArquivoString & vQuantConsumo.ToString.PadRight(6, " ")
                                            ' Quantities are formatted with three decimals before
                                            ' DesFormatar and are then zero-padded to 12.
                                            conteudoArquivoString = conteudoArquivoString & DesFormatar(Format(CDec(vQuantCalcul), "#,##0.000")).ToString.PadLeft(12, "0")
                                            conteudoArquivoString = conteudoArquivoString & DesFormatar(Format(CDec(vQuantidade), "#,##0.000")).ToString.PadLeft(12, "0")

                                            conteudoArquivoString = conteudoArquivoString & vValorItem
                                            ' The sign is taken off before formatting and put back
                                            ' in front. PreparaCampo gets width 10 for negatives
                                            ' and 11 otherwise so the "-" fits, and the final
                                            ' PadLeft keeps at least 11 characters. The base, ICMS
                                            ' and non-incident fields repeat this pattern.
                                            conteudoArquivoString = conteudoArquivoString & (IIf(vICMS_CONTADOR < 0, "-", "") & PreparaCampo(Replace(Format(vICMS_CONTADOR * IIf(vICMS_CONTADOR < 0, -1, 1), "#,##0.00"), ".", ""), 0, IIf(vICMS_CONTADOR < 0, 10, 11), "0")).ToString.Trim.PadLeft(11, "0")

                                            conteudoArquivoString = conteudoArquivoString & "0".ToString.PadLeft(11, "0")
                                            conteudoArquivoString = conteudoArquivoString & (IIf(vBCICMS < 0, "-", "") & PreparaCampo(Replace(Format(vBCICMS * IIf(vBCICMS < 0, -1, 1), "#,##0.00"), ".", ""), 0, IIf(vBCICMS < 0, 10, 11), "0")).ToString.Trim.PadLeft(11, "0")
                                            conteudoArquivoString = conteudoArquivoString & (IIf(vrICMS < 0, "-", "") & PreparaCampo(Replace(Format(vrICMS * IIf(vrICMS < 0, -1, 1), "#,##0.00"), ".", ""), 0, IIf(vrICMS < 0, 10, 11), "0")).ToString.Trim.PadLeft(11, "0")
                                            conteudoArquivoString = conteudoArquivoString & (IIf(vNaoIncidente < 0, "-", "") & PreparaCampo(Replace(Format(vNaoIncidente * IIf(vNaoIncidente < 0, -1, 1), "#,##0.00"), ".", ""), 0, IIf(vNaoIncidente < 0, 10, 11), "0")).ToString.Trim.PadLeft(11, "0")

                                            conteudoArquivoString = conteudoArquivoString & vValorItem
                                            ' The rate is formatted with two decimals and its dots
                                            ' are removed, width 4. Where "." is the decimal
                                            ' separator, a rate of 18 becomes "1800".
                                            conteudoArquivoString = conteudoArquivoString & PreparaCampo(Replace(Format(vAliquotaICMS, "#,##0.00"), ".", ""), 0, 4, "0").ToString.Trim.PadLeft(4, "0")
                                            conteudoArquivoString = conteudoArquivoString & vFlgComplemento.ToString.PadLeft(1, " ")
                                            ' Last two characters of vMesAno followed by its first
                                            ' two give the two-digit year, then the month.
                                            conteudoArquivoString = conteudoArquivoString & (Microsoft.VisualBasic.Right(vMesAno, 2) & LeftA(vMesAno, 2)).ToString.PadLeft(4, " ")
                                            conteudoArquivoString = conteudoArquivoString & vCodCentraluCons.ToString.PadRight(15, " ")
                                            conteudoArquivoString = conteudoArquivoString & vDesconto

                                            ' The selected tariff value is written with six
                                            ' decimals and the two 0302990 amounts with four, each
                                            ' zero-padded to its width.
                                            conteudoArquivoString = conteudoArquivoString & DesFormatar(Format(CDec(vTotaldeducoes), "#,##0.000000")).ToString.PadLeft(11, "0")
                                            conteudoArquivoString = conteudoArquivoString & DesFormatar(Format(CDec(vVLCOMPNS), "#,##0.0000")).ToString.PadLeft(6, "0")
                                            conteudoArquivoString = conteudoArquivoString & DesFormatar(Format(CDec(vVLICMSAlt), "#,##0.00")).ToString.PadLeft(11, "0")
                                            conteudoArquivoString = conteudoArquivoString & DesFormatar(Format(CDec(vJurosMultaReducao), "#,##0.0000")).ToString.PadLeft(6, "0")
                                            conteudoArquivoString = conteudoArquivoString & DesFormatar(Format(CDec(vVLDeducao), "#,##0.00")).ToString.PadLeft(11, "0")

                                            ' Fixed filler follows: one space, "00" and five
                                            ' spaces, after which the line is hashed.
                                            conteudoArquivoString = conteudoArquivoString & " "
                                            conteudoArquivoString = conteudoArquivoString & "00"
                                            conteudoArquivoString = conteudoArquivoString & "     "
                                            ' Each line's GeraHash, taken before the MD5 suffix is
                                            ' appended, is concatenated here. The whole text is
                                            ' hashed once more for the chave column of the C700
                                            ' rows.
                                            ConteudoArquivo &= GeraHash(conteudoArquivoString).ToString.Trim.PadRight(32, " ")

                                            ' Decimal.Add converts both texts, so sNome ends as
                                            ' the invoice's item values summed.
                                            sNome = Decimal.Add(vValorItem, sNome)

                                            ' MySQL computes the MD5 of the line. Backslashes and
                                            ' single quotes are doubled so the SQL literal
                                            ' reproduces the exact characters written to the file.
                                            sSql = "SELECT CONVERT(md5('" & Replace(Replace(conteudoArquivoString, "\", "\\"), "'", "''") & "') USING latin1) hash;"

                                            If Consultar(sSql, objItens, True, True) Then
                                                With objItens


                                                    If .State = ADODB.ObjectStateEnum.adStateOpen Then

                                                        If .RecordCount > 0 Then
                                                            Verificar = IIf(IsDBNull(.Fields("hash").Value), "", .Fields("hash").Value)
                                                        Else
                                                            Verificar = ""
                                                        End If
                                                        .Close()

                                                    End If
                                                End With


                                                ' The upper-cased hash is appended as 32 characters.
                                                ' An item line is printed only when this hash query
                                                ' ran, while the totals above were already reduced.
                                                conteudoArquivoString &= PreparaCampoGrafica(Verificar, 1, 32, " ").ToUpper
                                                PrintLine(1, TAB(0), conteudoArquivoString)

                                                ' Incremented after printing, so Salvar_item_aux
                                                ' receives the 1-based position of the line just
                                                ' written.
                                                cont115 = cont115 + 1

                                                Salvar_item_aux(sArquivo, vEndereco, vNumNF, vCodVariavel, vQuantVariavel, cont115, EstadoFixo)
                                                nItensAguas = 1

                                            End If 'Consultar(sSql, objItens)


                                            'logica para gerar tabela auxiliar para o sintético
                                            If vGeraArq = "S" Then
                                                If vGruTF = "B" Then
                                                    If LeftA(vCodVariavel, 9) = "030202009" Then
                                                        If NotaComDemanda > 0 Then
                                                            If vVLBaseTotalSub > NotaComDemanda Then
                                                                VLSITAT = NotaComDemanda
                                                                VLCCLIEN = vVLBaseTotalSub - NotaComDemanda
                                                            Else
                                                                VLSITAT = vVLBaseTotalSub
                                                                VLCCLIEN = 0
                                                            End If
                                                        Else
                                                            VLSITAT = vVLBaseTotalSub
                                                            VLCCLIEN = 0
                                                        End If
                                                    End If
                                                End If
                                            End If ' Pega todos os grupos de tarifas

                                            rsTemp.MoveNext()

                                        End While
                                    End If
                                End If
                            End If

                            ' rsTemp is closed after each invoice so the next invoice's query can
                            ' reopen it. A failure to close, for example when nothing was opened,
                            ' is ignored.
                            Try
                                If (Not rsTemp Is Nothing) Then
                                    rsTemp.Close()
                                End If
                            Catch ex As Exception

                            End Try


#Region "analítico"
                            ' One analytic row is written per invoice. The base, ICMS,
                            ' non-incident value and code columns come from the last item
                            ' processed, and the total columns come from the item sum.
                            sSql = "Insert INTO tabelaaux_icms115 ("
                            sSql &= "cnpj, ie, razao_social, uf, classe_consumo, fase, grupo_tensao, ident_consumidor, data_emissao, modelo, serie, numero, aut_digital, valor_total, "
                            sSql &= "bc_icms, icms_destacado, oper_isentas, outros_valores, situacao, ano_mes, referencia_item, terminal_tel, tipo_cnpj_cpf, sub_classe, cnpj_emitente, "
                            sSql &= "data_leitura_anterior, data_leitura_atual, informacao_adicional) Values ("
                            'cnpj
                            sSql &= "'" & Microsoft.VisualBasic.Left(vEndereco, 14).ToString.PadLeft(14, "0") & "', "
                            sSql &= "'" & Microsoft.VisualBasic.Left(Razao_Social, 14).ToString.PadLeft(14) & "', "
                            ' The customer name is cut to 35 characters and padded on the left.
                            ' Backslashes and quotes are doubled so the name stays inside its SQL
                            ' literal.
                            sSql &= "'" & Replace(Replace(Microsoft.VisualBasic.Left(resnomeClie, 35).ToString.PadLeft(35), "\", "\\"), "'", "''") & "', "
                            sSql &= "'" & Microsoft.VisualBasic.Left(siglaEstad, 2).ToString.PadLeft(2) & "', "
                            sSql &= "'" & Microsoft.VisualBasic.Left(PegaCodClasse(vCodClassConsu), 1).ToString.PadLeft(1) & "', "
                            sSql &= "'" & IIf(vFaseConsumo = "M", "1", IIf(vFaseConsumo = "B", "2", "3").ToString.PadLeft(1)) & "', "
                            sSql &= "'" & Microsoft.VisualBasic.Left(ClassConsu115, 2).ToString.PadLeft(2, "0") & "', "
                            sSql &= "'" & Microsoft.VisualBasic.Left(resChava, 12).PadLeft(12, "0") & "', "
                            sSql &= "'" & Format(DataEmissao, "yyyyMMdd").ToString.PadLeft(8) & "', "
                            sSql &= "'" & "06" & "', "
                            sSql &= "'" & "U  " & "', "
                            sSql &= "'" & Microsoft.VisualBasic.Left(vNumNF, 9).ToString.PadLeft(9, "0") & "', "
                            sSql &= "'" & Microsoft.VisualBasic.Left(resEnd, 32).PadLeft(32) & "', "
                            ' Grouping dots are removed first and then the decimal comma becomes a
                            ' dot. With "." grouping and "," decimals, 1234.56 goes from
                            ' "1.234,56" to "1234.56".
                            sSql &= "'" & Replace(Replace(Format(CDec(IIf(sNome = "", "0", sNome)), "#,##0.00"), ".", ""), ",", ".") & "', "
                            ' Unlike the file line, a non-negative amount gets a leading "0" where
                            ' a negative gets "-".
                            sSql &= "'" & Replace(Replace(IIf(vBCICMS < 0, "-", "0") & PreparaCampo(Replace(Format(vBCICMS * IIf(vBCICMS < 0, -1, 1), "#,##0.00"), ".", ""), 0, IIf(vBCICMS < 0, 10, 11), "0"), ".", ""), ",", ".") & "', "
                            sSql &= "'" & Replace(Replace(IIf(vrICMS < 0, "-", "0") & PreparaCampo(Replace(Format(vrICMS * IIf(vrICMS < 0, -1, 1), "#,##0.00"), ".", ""), 0, IIf(vrICMS < 0, 10, 11), "0"), ".", ""), ",", ".") & "', "
                            sSql &= "'" & Replace(Replace(IIf(vNaoIncidente < 0, "-", "0") & PreparaCampo(Replace(Format(vNaoIncidente * IIf(vNaoIncidente < 0, -1, 1), "#,##0.00"), ".", ""), 0, IIf(vNaoIncidente < 0, 10, 11), "0"), ".", ""), ",", ".") & "', "
                            sSql &= "'" & Replace(Replace(Format(CDec(IIf(sNome = "", "0", sNome)), "#,##0.00"), ".", ""), ",", ".") & "', "
                            sSql &= "'" & Microsoft.VisualBasic.Left(vFlgComplemento, 1).ToString.PadLeft(1) & "', "
                            sSql &= "'" & (Microsoft.VisualBasic.Right(vMesAno, 2) & LeftA(vMesAno, 2)).ToString.PadLeft(4) & "', "
                            sSql &= "'" & Microsoft.VisualBasic.Left(vCodVariavel, 9).ToString.PadRight(9, " ") & "', "
                            ' unid_id, padded to 12, fills terminal_tel.
                            sSql &= "'" & Microsoft.VisualBasic.Left(vUndConsId, 12).PadLeft(12, "0") & "', "
                            sSql &= "'" & Microsoft.VisualBasic.Left(vTamanho, 1).PadLeft(1, "0") & "', "
                            sSql &= "'" & Microsoft.VisualBasic.Left(vSubClasseConsumo, 2).PadLeft(2, "0") & "', "
                            sSql &= "'" & Microsoft.VisualBasic.Left(CNPJ, 14).ToString.PadLeft(14, "0") & "', "
                            sSql &= "'" & Format(vDataLeitAnter, "yyyyMMdd").ToString.PadLeft(8) & "', "
                            sSql &= "'" & Format(vDataLeit, "yyyyMMdd").ToString.PadLeft(8) & "', "
                            sSql &= "'" & Microsoft.VisualBasic.Left(vVerificaLinha, 30).PadRight(30) & "') "
#End Region 'analítico

                            ' A failed insert stops the invoice loop with nItensAguas at 0, so no
                            ' backup is made and the file is deleted. On success cont2 becomes
                            ' this numnf plus one, the start of the next gap check.
                            If Executar(sSql, True, True, 0) = False Then
                                nItensAguas = 0
                                Exit While
                            Else
                                cont2 = objArquivo.Fields("numnf").Value + 1
                                iItem = iItem + 1
                            End If

                            objArquivo.MoveNext()

                        End While

                        ' Reaching EOF means every invoice was written, which enables the close,
                        ' backup, log and C700 steps.
                        If objArquivo.EOF Then
                            nItensAguas = 1
                        End If
                    Else
                        nItensAguas = 0
                    End If
                Else
                    nItensAguas = 0
                End If
            Else
                nItensAguas = 0
            End If

            If nItensAguas = 1 Then
                ' The file is closed before copying so the backup gets every printed line.
                FileClose(1)

                FileCopy(DiretorioIcms115 & "\" & NomeArquivo, DiretorioIcms115 & "\Backup\" & NomeArquivoBackup)
            End If

            ' All three recordsets are closed in separate Try blocks, so a failure on one still
            ' lets the others close.
            Try
                If (Not objArquivo Is Nothing) Then
                    objArquivo.Close()
                End If
            Catch ex As Exception

            End Try

            Try
                If (Not objItens Is Nothing) Then
                    objItens.Close()
                End If
            Catch ex As Exception

            End Try

            Try
                If (Not rsTemp Is Nothing) Then
                    rsTemp.Close()
                End If
            Catch ex As Exception

            End Try

            If nItensAguas = 1 Then

                Dim sMesAno As String = Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)
                ' The log gets the month as month/year text, the person selected in
                ' cmbResponsavel, the current time, the folder and the file name.
                InserirLog(sMesAno, GetValorComboBoxDDS(cmbResponsavel, 0), Now, txtDiretorio.Text.Trim, NomeArquivo)

                ' For non-numeric names, earlier C700 rows with the same file name, state and
                ' month are removed before the new ones are inserted. A failure here removes the
                ' file and returns False.
                If IsNumeric(VerificarNome) = False Then

                    'Verifica os arquivos gerados e grava o log.
                    sSql = "DELETE FROM `config_bloco_c700_det` "
                    sSql &= "WHERE nome_arquivo_item = '" & NomeArquivo & "' And uf = '" & vEstado & "' And ano_mes = '" & sArquivo & "' "
                    If Executar(sSql, True, True, 0) = False Then
                        MsgBox("Problemas ao salvar o log c700.", MsgBoxStyle.Exclamation, "Processo cancelado")
                        ExcluirArquivo(NomeArquivo)
                        Me.Cursor = Cursors.Default
                        Return False
                    End If
                End If

                ' Reuses objArquivo to total valortot per CFOP for the same month and state,
                ' treating null as 0.
                sSql = "SELECT `cfop`, "
                sSql &= "SUM(IFNULL(`valortot`,0)) valor_operacao "
                sSql &= "FROM `" & strBD_Faturamento & "`.`nf` "
                sSql &= "WHERE `anomes_fat` = '" & sArquivo & "' AND `uf` = '" & EstadoFixo & "' "
                sSql &= "GROUP BY `cfop`"
                If Consultar(sSql, objArquivo, True, True) Then
                    If objArquivo.RecordCount > 0 Then

                        ' Computed once, so every CFOP row of this file carries the same chave.
                        Dim conteudoHash As String = GeraHash(ConteudoArquivo).ToString.Trim.PadRight(32, " ")
                        While objArquivo.EOF = False


                            ' Each row has situation 90 with a fixed label and arquivo_gerado 0.
                            ' valor_operacao goes through CDbl and any decimal comma is turned
                            ' into a dot for SQL. A failed insert removes the file and returns
                            ' False, leaving earlier rows in place.
                            sSql = "INSERT INTO `config_bloco_c700_det` ("
                            sSql &= "`ano_mes`, "
                            sSql &= "`cfop`, "
                            sSql &= "`id_situacao_icms`, "
                            sSql &= "`situacao_icms`, "
                            sSql &= "`valor_operacao`, "
                            sSql &= "`nome_arquivo_item`, "
                            sSql &= "`chave`, "
                            sSql &= "`numero_arquivo`, "
                            sSql &= "`uf`, "
                            sSql &= "`arquivo_gerado`"
                            sSql &= ") Values ("
                            'ANO_MES
                            sSql &= "'" & sArquivo & "', "
                            'CFOP
                            sSql &= "" & DesFormatar(objArquivo.Fields("cfop").Value) & ", "

                            'id_situacao_icms
                            sSql &= "90, "
                            'situacao_icms
                            sSql &= "'Nacional - Outras', "
                            'valor_operacao
                            sSql &= "" & Replace(CDbl(objArquivo.Fields("valor_operacao").Value), ",", ".") & ", "
                            'NOME_ARQUIVO_ITEM
                            sSql &= "'" & NomeArquivo & "', "
                            'CHAVE
                            sSql &= "'" & conteudoHash & "', "
                            'NUMERO_ARQUIVO
                            sSql &= "" & NumeroArquivo & ", "

                            'UF
                            sSql &= "'" & EstadoFixo & "', "
                            'arquivo_gerado
                            sSql &= "0)"
                            If Executar(sSql, True, True, 0) = False Then
                                MsgBox("Problemas ao salvar o log c700_detalhes.", MsgBoxStyle.Exclamation, "Processo cancelado")
                                ExcluirArquivo(NomeArquivo)
                                Me.Cursor = Cursors.Default
                                Return False
                            End If

                            objArquivo.MoveNext()

                        End While

                    End If
                End If

                ' Success path: cursor restored and True returned.
                Me.Cursor = Cursors.Default
                Return True

            Else
                ' Reached when nItensAguas is 0, after no invoices, a failed query or a failed
                ' analytic insert. The partial file is deleted.
                MsgBox("Informações do(s) item(s) de documento fiscal não localizado(s), não é possível prosseguir.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "ERRO")
                ExcluirArquivo(NomeArquivo)
                Me.Cursor = Cursors.Default
                Return False
            End If

        Catch ex As Exception
            ' The file is removed by the name built so far, the wait cursor is cleared and the
            ' exception text is shown.
            ExcluirArquivo(NomeArquivo)
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End Try

    End Function
#End Region 'Rotinas

End Class 'frmGeracaoArquivoICMS115
