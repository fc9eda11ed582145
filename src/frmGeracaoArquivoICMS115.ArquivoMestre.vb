' Builds the master ("M") file of the ICMS 115 set for one state and one month. It first checks
' that the company CNPJ and rows in tabelaaux_icms115 exist, then derives the file name from
' state, CNPJ, period, file type and a sequence. It writes one fixed-width, hash-terminated line
' per grouped invoice row into file number 1, and passes each gap in the invoice numbering to
' incluirChumbadoArquivoM before the next real row. Once the file is closed and copied to the
' Backup folder, it logs the run, reads the period's first and last invoice numbers and inserts a
' totals row into config_bloco_c700. Every failure after the file is opened removes it through
' ExcluirArquivo, which closes file number 1 before deleting.
Imports System.IO
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Partial Public Class frmGeracaoArquivoICMS115
    Inherits System.Windows.Forms.Form

#Region "Funções/Sub-rotinas/Metodos/Etc..."

#Region "GerarICMS115 - Função"

    ''' <summary>
    ''' Returns True only after the totals row is stored. The early Exit Function paths return the
    ''' Boolean default False, and they run before the cursor changes or any file is opened.
    ''' </summary>
    Private Function GerarICMS115(ByVal vEstado As String) As Boolean
        Try
            'Declaração de variavel local
            Dim vSQL As String = String.Empty
            Dim vSQLTemp As String = String.Empty
            Dim vLinha As String = String.Empty
            Dim vRSTemp As New ADODB.Recordset
            Dim vRSTempEmpresa As New ADODB.Recordset
            Dim vRSTempD500 As New ADODB.Recordset
            Dim vUF As String = String.Empty
            Dim vCNPJ As String = String.Empty
            Dim vIE As String = String.Empty
            Dim vRazaoSocial As String = String.Empty
            Dim vMesAno As String = String.Empty
            Dim vMesArquivo As String = String.Empty
            Dim vAnoArquivo As String = String.Empty
            Dim vAnoArquivo2digito As String = String.Empty
            Dim vMesArquivoTotalizador As String = String.Empty
            Dim vVAnoMes As Integer = 0
            Dim vVerificaTipoArquivo As String = String.Empty
            Dim vContLinha As Long = 0
            Dim vContTotregarquivo As Long = 0
            Dim vVerificarNome As Long = 0
            Dim vContTotItem As Long = 0
            Dim i As Long
            'Variaveis que serão utilizadas para gravar no arquivo
            Dim vCodFornecedor As String = String.Empty
            Dim vDesFornecedor As String = String.Empty
            Dim vSerieNumero As String = String.Empty
            Dim vModelo As String = String.Empty
            Dim vNotaFiscal As String = String.Empty
            Dim vCodBarras As String = String.Empty
            Dim vDataEmissao As String = String.Empty
            Dim vCodCliente As String = String.Empty
            Dim vNome_Complemento_cliente As String = String.Empty
            Dim vTipoPessoa As String = String.Empty
            Dim vNomeCliente As String = String.Empty
            Dim vCodMunc As String = String.Empty
            Dim vIECliente As String = String.Empty
            Dim vCNPJCliente As String = String.Empty
            Dim vTipoFornec As String = String.Empty
            Dim vCupomFiscal As String = String.Empty
            Dim vDataEntSaida As String = String.Empty
            Dim vPragamento As String = String.Empty
            Dim vCodConta As String = String.Empty
            Dim vTipoDocFiscal As String = String.Empty
            Dim vNumDocFiscal As String = String.Empty
            Dim vSerieDocFiscal As String = String.Empty
            Dim vSubSerieDocFiscal As String = String.Empty
            Dim vNumItem As Double = 0
            Dim vCodItem As String = String.Empty
            Dim vQuantidade As Double = 0
            Dim vMedida As String = String.Empty
            Dim vValorItem As String = String.Empty
            Dim vDesconto As String = String.Empty
            Dim vDespAcess As String = String.Empty
            Dim vValBruto As String = String.Empty
            Dim vFrete As String = String.Empty
            Dim vBaseIcmsReducao As String = String.Empty
            Dim vReferenciaPerCalcICMS As String = String.Empty
            Dim vBaseST As String = String.Empty
            Dim vAliqICMS As String = String.Empty
            Dim vICMS As String = String.Empty
            Dim vAliqRed As String = String.Empty
            Dim vCOD_IMP_NO_RET As String = String.Empty
            Dim vValorReterIPI As String = String.Empty
            Dim vValTotProd As String = String.Empty
            Dim vClassFisc As String = String.Empty
            Dim vBaseIPI As String = String.Empty
            Dim vValIPI As String = String.Empty
            Dim vAliqIPI As String = String.Empty
            Dim vValorOBS As String = String.Empty
            Dim vCFOP As String = String.Empty
            Dim vCodNaturOper As String = String.Empty
            Dim vTransportador As String = String.Empty
            Dim vCodVendedor As String = String.Empty
            Dim vCFOP_NF2204 As String = String.Empty
            Dim vSitNF As String = String.Empty
            Dim vCondPG As String = String.Empty
            Dim vSomas_no_Saldo As String = String.Empty
            Dim vCid As String = String.Empty
            Dim vICMS_1255 As Double = 0
            Dim vCOD_MUNIC_ICMS As String = String.Empty
            Dim vCOD_NAT_OPER_ICMS As String = String.Empty
            Dim vISS As String = String.Empty
            Dim vBaseISS As String = String.Empty
            Dim vAliqISS As String = String.Empty
            Dim vSubst_Trib As String = String.Empty
            Dim vIE_Cap_Opostos As String = String.Empty
            Dim vRef_Pis_Cofins As String = String.Empty
            Dim vAliqPIS As String = String.Empty
            Dim vPIS_Val As String = String.Empty
            Dim vAliqCofins As String = String.Empty
            Dim vCofins_Val As String = String.Empty
            Dim vFrete_Entrada_2214 As String = String.Empty
            Dim vCod_Reg_Entr237 As String = String.Empty
            Dim vCod_Sigla As String = String.Empty
            Dim vFornec As String = String.Empty
            Dim vDES_NAT_OPERAC As String = String.Empty
            Dim vCODIGO_PF As String = String.Empty
            Dim vFrete_Total As String = String.Empty
            Dim vSEGURO_TOTAL As String = String.Empty
            Dim vOUTRAS_DESPESAS As String = String.Empty
            Dim vINF_ADC_NF As String = String.Empty
            Dim vRed_BC_ICMS2208 As String = String.Empty
            Dim vValIr As String = String.Empty
            Dim vFone2208 As String = String.Empty
            Dim vImposto_Reter As String = String.Empty
            Dim vCodDevolucao_PF As String = String.Empty
            Dim vCOD_PANALTA As String = String.Empty

            Dim vCMIS1115 As String = String.Empty
            Dim vTerminoFornec As String = String.Empty

            Dim vTipo As String = String.Empty
            Dim vSubclasseNumero As String = String.Empty
            Dim vSubclasse As String = String.Empty
            Dim vIE_CNPJ As String = String.Empty
            Dim vCMIS1000 As String = String.Empty
            Dim vCMIS1010 As String = String.Empty
            Dim vCMIS1020 As String = String.Empty
            Dim vTAB1030 As String = String.Empty
            Dim vTABI013 As String = String.Empty
            Dim vCNPJFornec As String = String.Empty
            Dim vIMP212 As String = String.Empty
            Dim vCOD_ANTECIP_TRIB As String = String.Empty
            Dim vIMPRIMIR_ICMS_OUTROS As String = String.Empty

            'Variáveis dos campos da tabela auxiliar de ICMS 115
            Dim vAUT_DIGITAL As String = String.Empty
            Dim vUFConsumidor As String = String.Empty
            Dim vCLASSE_CONSUMO As String = String.Empty
            Dim vFase As String = String.Empty
            Dim vGrupoTensao As String = String.Empty
            Dim vIdentConsumidor As String = String.Empty
            Dim vBaseICMS As String = String.Empty
            Dim vVALOR_ISENTO_NT As String = String.Empty
            Dim vVALOR_OUTRAS_NT As String = String.Empty
            Dim vSituacao As String = String.Empty
            Dim vANO_MES As String = String.Empty
            Dim vCOD_ANALITICO As String = String.Empty
            Dim vSUB_ITEM As String = String.Empty
            Dim vCOD_Nota_Fiscal_PF As String = String.Empty
            Dim vVCLI013 As String = String.Empty
            Dim vCONTROLE_VEICULO As String = String.Empty
            Dim vIpi As String = String.Empty
            Dim vChave As String = String.Empty
            Dim vchaveNF As String

            'Variáves do arquivo de exp_det_item.tmp do documento F
            Dim vMod2 As String = String.Empty
            Dim vSerie2 As String = String.Empty
            Dim vNotaFiscal2 As String = String.Empty
            Dim vDataEmissao2 As String = String.Empty
            Dim vDes2 As String = String.Empty
            Dim vModelo2 As String = String.Empty
            Dim iNotaFiscal As Long = 0
            Dim vNotaFiscal3 As String = String.Empty
            Dim vBaseISENTODocumentoF As String = String.Empty
            Dim vtabela100202 As String = String.Empty
            Dim vtotalValorCo As String = String.Empty
            Dim vCMIS1118 As String = String.Empty
            Dim vCMIS1120 As String = String.Empty
            Dim Coluna1115 As String = String.Empty
            Dim vPegarVALI44 As String = String.Empty
            Dim vMODELO44 As String = String.Empty

            'Variáveis que serão utilizadas para gravar os totalizadores
            Dim vOrdemInicial As Long = 0
            Dim vOrdemFinal As Long = 0
            Dim DataOrdemInicialMestre As String = String.Empty
            Dim DataOrdemFinalMestre As String = String.Empty
            Dim vTotalRegMestre As Long = 0
            Dim vTotalCancelMestre As Integer = 0
            Dim valorTotalMestre As Double = 0
            Dim vRSCancelado As String = String.Empty

            'Variável que igual a 1 o sistema identificou que existe uma tabela com informações no registro 1100
            Dim VExisteInfRegistros As Integer = 0

            Dim vDataIni As Date
            Dim vDataFIni As Date
            Dim vDataFim As Date
            Dim vNumDiasMes1 As String
            Dim vNumDiasMes2 As String
            Dim vNumDias As Integer
            Dim vDataMinimaAAA As String
            Dim vDataMaximaAAA As String
            Dim vAnoRegistroICMS115 As Integer

            '---------------------------------------------
            '|  Não existem mais arquivos RE2 e RE1      |
            '|  Data: 11/07/2017                         |
            DiretorioIcms115 = txtDiretorio.Text.Trim
            '---------------------------------------------

            vUF = vEstado.ToString.Trim

            ' The returned file type is used only as one segment of the file names built below.
            vVerificaTipoArquivo = VerificaTipoArquivo(1, vUF)

            'Carregar dados da empresa
            vCMIS1115 = GetValorCampoTabela("`cnpj`", "`empresa`", "", "", False, "")
            ' The company CNPJ is needed for both file names. When it is empty the run stops
            ' before any directory or file is touched.
            If vCMIS1115.Trim.Length = 0 Then
                MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                Exit Function
            End If

            'Carrega a tabela de registro de ICMS 115, para verificar se existe lançamento
            vSQL = "SELECT * FROM `tabelaaux_icms115` "
            ' This is a presence check only. The recordset is closed right after and reused for
            ' the grouped query, so an empty auxiliary table stops the run here.
            If Consultar(vSQL, vRSTemp, True, True) Then
                If vRSTemp.RecordCount > 0 Then
                Else
                    MsgBox("Informações da tabela de ICMS 115 não localizados, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                    Exit Function
                End If
            Else
                MsgBox("Informações da tabela de ICMS 115 não localizados, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                Exit Function
            End If

            Try
                If vRSTemp IsNot Nothing Then
                    vRSTemp.Close()
                End If
            Catch ex As Exception
            End Try

            ' VerificarNome is a form member, not a local. A numeric result is treated as the file
            ' sequence. Any other value is used as the finished file name, and later the matching
            ' config_bloco_c700 row is deleted before the new insert. vVerificarNome stays 0 in
            ' that case, and that 0 is what goes into numero_arquivo.
            VerificarNome = VerificarNomeArquivo(vEstado, "M")

            If IsNumeric(VerificarNome) Then
                vVerificarNome = VerificarNome
            End If

            'Para pegar ano e o mês para criação do documento ....
            vDataIni = ("01" & "/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4))
            ' txtMesAno holds month then year (MMYYYY), and the "01/MM/YYYY" text above is turned
            ' into a date by the current culture. Month is padded to two digits and year to four.
            ' vMesArquivoTotalizador is year followed by month (YYYYMM), which is the form used
            ' for anomes_fat and ano_mes below.
            vMesArquivo = Strings.Right("00" & Month(vDataIni), 2)
            vAnoArquivo = Strings.Right("0000" & Year(vDataIni), 4)
            vAnoArquivo2digito = Strings.Right(vAnoArquivo, 2)
            vMesArquivoTotalizador = vAnoArquivo & vMesArquivo

            ' The first day of the month is copied, and the last day is then built from
            ' GetUltimoDiaMes plus the same month and year.
            vDataFIni = vDataIni

            'Carrega o ultimo dia do mês
            vDataFim = GetUltimoDiaMes(vDataFIni.Month, vDataFIni.Year) & "/" & Format(vDataFIni, "MM/yyyy")

            'Carrega o mês, ano e o ultimo dia do mês
            vNumDiasMes1 = Format(vDataFIni, "yyyy")
            vNumDiasMes2 = Format(vDataFIni, "MM")
            vNumDias = DateTime.DaysInMonth(vNumDiasMes1, vNumDiasMes2)
            ' Both period bounds are turned into database date strings. They go into data_inicial
            ' and data_final and, through CDate, into the master key.
            vDataMinimaAAA = SetDateMySql(vDataFIni, False)
            vDataMaximaAAA = SetDateMySql(vDataFim, False)

            vAnoRegistroICMS115 = vAnoArquivo.ToString.PadLeft(2, "0")

            'Nome do arquivo em megas
            If IsNumeric(VerificarNome) Then
                ' Layout: state padded to 2, CNPJ zero-padded to 14, "06", "U" plus two spaces,
                ' two-digit year, two-digit month, file type, "M", a dot and the sequence
                ' zero-padded to 3. For example, sequence 7 gives a name ending in "M.007".
                NomeArquivo = vUF.PadLeft(2, "0")
                NomeArquivo += vCMIS1115.PadLeft(14, "0")
                NomeArquivo += "06"
                NomeArquivo += "U  "
                NomeArquivo += vAnoArquivo2digito.PadLeft(2, "0")
                NomeArquivo += vMesArquivo.PadLeft(2, "0")
                NomeArquivo += vVerificaTipoArquivo.ToString.Trim
                NomeArquivo += "M"
                NomeArquivo += "."
                NomeArquivo += VerificarNome.ToString.PadLeft(3, "0")
            Else
                NomeArquivo = VerificarNome
            End If

            'Criação do nome do arquivo de backup
            NomeArquivoBackup = vUF.PadLeft(2, "0")
            NomeArquivoBackup += vCMIS1115.PadLeft(14, "0")
            NomeArquivoBackup += "06"
            NomeArquivoBackup += "U  "
            NomeArquivoBackup += vAnoArquivo2digito.PadLeft(2, "0")
            NomeArquivoBackup += vMesArquivo.PadLeft(2, "0")
            NomeArquivoBackup += vVerificaTipoArquivo.ToString.Trim
            NomeArquivoBackup += "M"
            NomeArquivoBackup += VerificarNome.ToString.PadLeft(3, "0")
            NomeArquivoBackup += "."
            NomeArquivoBackup += "bak"

            'Verifica se o diretório que vai salvar o arquivo existe, senão existe cria
            If Not Directory.Exists(DiretorioIcms115 & "\") Then Directory.CreateDirectory(DiretorioIcms115 & "\")

            'Verifica se o diretório que vai salvar o arquivo existe, senão existe cria
            If Not Directory.Exists(DiretorioIcms115 & "\Backup") Then Directory.CreateDirectory(DiretorioIcms115 & "\Backup")

            ' Any earlier file and backup of the same names are removed, so the new output and the
            ' copy made after the loop start from nothing.
            If File.Exists(DiretorioIcms115 & "\" & NomeArquivo) Then
                File.Delete(DiretorioIcms115 & "\" & NomeArquivo)
            End If

            If File.Exists(DiretorioIcms115 & "\Backup\" & NomeArquivoBackup) Then
                File.Delete(DiretorioIcms115 & "\Backup\" & NomeArquivoBackup)
            End If

            'Muda o cursor
            Me.Cursor = Cursors.WaitCursor

            'Cria o arquivo
            Try
                ' File number 1 may still be open from an earlier run that stopped midway. Closing
                ' it first lets FileOpen reuse the number, and any error from the close is
                ' ignored.
                FileClose(1)
            Catch ex As Exception
            End Try

            'Cria o arquivo
            FileOpen(1, DiretorioIcms115 & "\" & NomeArquivo, OpenMode.Output)

            'Consulta para pegar os dados da tabela
            vSQL = "SELECT `cnpj`, `ie`, `razao_social`, `uf`, `classe_consumo`, `fase`, `grupo_tensao`, `ident_consumidor`, `data_emissao`, "
            ' Grouping by every descriptive column and summing the five amounts merges rows that
            ' differ only in amounts into one line. Rows that differ in any grouped column, such
            ' as referencia_item, remain separate lines with the same numero. Ordering by numero
            ' is what the gap filling in the loop relies on.
            vSQL &= "`modelo`, `serie`, `numero`, `aut_digital`, "
            vSQL &= "SUM(Ifnull(`valor_total`,0)) As valor_total, "
            vSQL &= "SUM(Ifnull(`bc_icms`,0)) As bc_icms, "
            vSQL &= "SUM(Ifnull(`icms_destacado`,0)) As icms_destacado, "
            vSQL &= "SUM(Ifnull(`oper_isentas`,0)) As oper_isentas, "
            vSQL &= "SUM(Ifnull(`outros_valores`,0)) As outros_valores, "
            vSQL &= "`situacao`, `ano_mes`, `referencia_item`, `terminal_tel`, `tipo_cnpj_cpf`, `sub_classe`, `cnpj_emitente`, `data_leitura_anterior`, "
            vSQL &= "`data_leitura_atual`, `informacao_adicional` "
            vSQL &= "FROM `tabelaaux_icms115` "
            vSQL &= "GROUP By `cnpj`, `ie`, `razao_social`, `uf`, `classe_consumo`, `fase`, `grupo_tensao`, `ident_consumidor`, `data_emissao`, "
            vSQL &= "`modelo`, `serie`, `numero`, `aut_digital`, `situacao`, `ano_mes`, `referencia_item`, `terminal_tel`, `tipo_cnpj_cpf`, "
            vSQL &= "`sub_classe`, `cnpj_emitente`, `data_leitura_anterior`, `data_leitura_atual`, `informacao_adicional` "
            vSQL &= "ORDER BY `numero` "

            If Consultar(vSQL, vRSTemp, True, True) Then

                ' The line count, the count of rows with a situation flag and the money total are
                ' reset together. All three feed the totals insert.
                If vRSTemp.RecordCount > 0 Then
                    Dim tt As Integer
                    vContLinha = 0
                    vContTotregarquivo = 0
                    valorTotalMestre = 0

                    While Not vRSTemp.EOF
                        If (vRSTemp("numero").Value = 996387) Then
                            tt = 1
                        End If


                        'Variável para contar a quantidade de linhas
                        vContLinha = vContLinha + 1

                        'Pego o código do fornecedor
                        vCodFornecedor = Trim(IIf(IsDBNull(vRSTemp("cnpj").Value), "", DesFormatar(vRSTemp("cnpj").Value)))

                        ' i holds the previous row's numero plus one, and is 0 before the first
                        ' row, so nothing is filled before it. If the previous numero was 100 and
                        ' this one is 104, the call runs for 101, 102 and 103. It receives the
                        ' previous row's emission and reading dates, because those variables are
                        ' only overwritten further down. A repeated numero leaves i equal to it,
                        ' so no call is made.
                        If i > 0 Then
                            While vRSTemp("numero").Value > i
                                incluirChumbadoArquivoM(i, vUF, vAnoArquivo2digito, vMesArquivo, vDataEmissao, vCodItem, vCOD_Nota_Fiscal_PF)
                                i = i + 1
                            End While
                        End If

                        '#1
                        'Pego a Inscrição Estadual do fornecedor
                        vIE = Trim(IIf(IsDBNull(vRSTemp("ie").Value), "ISENTO", DesFormatar(vRSTemp("ie").Value)))
                        ' A null IE already becomes ISENTO in the IIf; an IE that is blank after
                        ' formatting is mapped to the same value here.
                        If vIE = "" Then
                            vIE = "ISENTO"
                        End If
                        vAUT_DIGITAL = Trim(IIf(IsDBNull(vRSTemp("aut_digital").Value), "", vRSTemp("aut_digital").Value))

                        'Pego a Razão Sociald do fornecedor
                        vRazaoSocial = IIf(IsDBNull(vRSTemp("razao_social").Value), "", vRSTemp("razao_social").Value).ToString.Trim
                        '#2
                        vUFConsumidor = Trim(IIf(IsDBNull(vRSTemp("uf").Value), "", vRSTemp("uf").Value))
                        vCLASSE_CONSUMO = Trim(IIf(IsDBNull(vRSTemp("classe_consumo").Value), "", vRSTemp("classe_consumo").Value))
                        vFase = Trim(IIf(IsDBNull(vRSTemp("fase").Value), "", vRSTemp("fase").Value))
                        vGrupoTensao = Trim(IIf(IsDBNull(vRSTemp("grupo_tensao").Value), "", vRSTemp("grupo_tensao").Value))
                        'Pego o Identificador do Consumidor

                        vIdentConsumidor = Trim(IIf(IsDBNull(vRSTemp("ident_consumidor").Value), "", vRSTemp("ident_consumidor").Value))
                        '#3
                        vDataEmissao = Trim(IIf(IsDBNull(vRSTemp("data_emissao").Value), "", vRSTemp("data_emissao").Value))
                        '#4
                        vModelo = Trim(IIf(IsDBNull(vRSTemp("modelo").Value), "", vRSTemp("modelo").Value))
                        'Pego a Série do Item
                        vSerieDocFiscal = Trim(IIf(IsDBNull(vRSTemp("serie").Value), "", vRSTemp("serie").Value))
                        'Pego o Número do Item
                        vNumDocFiscal = Trim(IIf(IsDBNull(vRSTemp("numero").Value), "", vRSTemp("numero").Value))
                        'Pego o Valor Total do Item
                        '#9
                        vValorItem = Trim(IIf(IsDBNull(vRSTemp("valor_total").Value), "", vRSTemp("valor_total").Value)).Replace(",", "").Replace(".", "")
                        ' The amount text loses its separators, so a sum shown as 1234.56 becomes
                        ' "123456", i.e. cents in the line. Dividing by 100 gives 1234.56 back for
                        ' the master total. Val of an empty string adds 0.
                        valorTotalMestre += Val(vValorItem) / 100
                        ' The ICMS base, ICMS, exempt and other amounts are stripped of separators
                        ' in the same way, so each field is written as an unpunctuated digit
                        ' string.
                        vBaseICMS = Trim(IIf(IsDBNull(vRSTemp("bc_icms").Value), "", vRSTemp("bc_icms").Value)).Replace(",", "").Replace(".", "")
                        vICMS = Trim(IIf(IsDBNull(vRSTemp("icms_destacado").Value), "", vRSTemp("icms_destacado").Value)).Replace(",", "").Replace(".", "")
                        vVALOR_ISENTO_NT = Trim(IIf(IsDBNull(vRSTemp("oper_isentas").Value), "", vRSTemp("oper_isentas").Value)).Replace(",", "").Replace(".", "")
                        vVALOR_OUTRAS_NT = Trim(IIf(IsDBNull(vRSTemp("outros_valores").Value), "", vRSTemp("outros_valores").Value)).Replace(",", "").Replace(".", "")

                        vSituacao = Trim(IIf(IsDBNull(vRSTemp("situacao").Value), "", vRSTemp("situacao").Value))
                        vANO_MES = Trim(IIf(IsDBNull(vRSTemp("ano_mes").Value), "", vRSTemp("ano_mes").Value))

                        ' vNumItem is a Double, so a null reference becomes 0. Later it is written
                        ' through ToString, zero-padded to 9.
                        vNumItem = Trim(IIf(IsDBNull(vRSTemp("referencia_item").Value), "0", vRSTemp("referencia_item").Value))
                        vCOD_ANALITICO = Trim(IIf(IsDBNull(vRSTemp("terminal_tel").Value), "", vRSTemp("terminal_tel").Value))
                        vTipoPessoa = Trim(IIf(IsDBNull(vRSTemp("tipo_cnpj_cpf").Value), "", vRSTemp("tipo_cnpj_cpf").Value))
                        vSUB_ITEM = Trim(IIf(IsDBNull(vRSTemp("sub_classe").Value), "", vRSTemp("sub_classe").Value))
                        vCNPJFornec = Trim(IIf(IsDBNull(vRSTemp("cnpj_emitente").Value), "", vRSTemp("cnpj_emitente").Value))
                        ' The two reading-date columns are held in vCOD_Nota_Fiscal_PF and
                        ' vCodItem. These go into the line's two 8-character date fields and into
                        ' the gap-filling call of the next row.
                        vCOD_Nota_Fiscal_PF = Trim(IIf(IsDBNull(vRSTemp("data_leitura_anterior").Value), "", vRSTemp("data_leitura_anterior").Value))
                        vCodItem = Trim(IIf(IsDBNull(vRSTemp("data_leitura_atual").Value), "", vRSTemp("data_leitura_atual").Value))
                        vVCLI013 = Trim(IIf(IsDBNull(vRSTemp("informacao_adicional").Value), "", vRSTemp("informacao_adicional").Value))

                        'Criação da Chave
                        vchaveNF = ""
                        vCONTROLE_VEICULO = ""

                        ' The invoice key joins CNPJ (14), number (9), total (12), ICMS base (12),
                        ' ICMS (12), emission date (8) and issuer CNPJ (14): 81 characters before
                        ' hashing.
                        vchaveNF = vCodFornecedor.PadLeft(14, "0")
                        vchaveNF += vNumDocFiscal.PadLeft(9, "0")
                        vchaveNF += vValorItem.PadLeft(12, "0")
                        vchaveNF += vBaseICMS.PadLeft(12, "0")
                        vchaveNF += vICMS.PadLeft(12, "0")
                        vchaveNF += vDataEmissao.PadLeft(8, " ")
                        vchaveNF += vCNPJFornec.PadLeft(14, "0")

                        ' The hash text of the invoice key is padded on the right to 32 characters
                        ' and becomes the 32-character field after the invoice number in the line.
                        vCONTROLE_VEICULO += GeraHash(vchaveNF).ToString.Trim.PadRight(32, " ")

                        ' Each row whose situation is present and is anything other than "N" is
                        ' counted. That count is stored as total_registros_cancelados.
                        If vSituacao <> String.Empty Then
                            If vSituacao <> "N" Then
                                vContTotregarquivo = vContTotregarquivo + 1
                            End If
                        End If

                        ' Called with the invoice number and the item reference after both are
                        ' read and before either is written into the line.
                        buscarReferenciaItem(vNumDocFiscal, vNumItem)

                        vCod_Reg_Entr237 = String.Empty

                        ' PadLeft and PadRight only widen a value and never cut it, so the company
                        ' name and the class are cut to their widths first; a longer value shifts
                        ' every later field. With all widths respected, the body is 393 characters and
                        ' the line is 425 characters including the hash.
                        vCod_Reg_Entr237 += vCodFornecedor.PadLeft(14, "0")
                        vCod_Reg_Entr237 += vIE.PadRight(14, " ")
                        vCod_Reg_Entr237 += Strings.Left(vRazaoSocial, 35).PadRight(35, " ")
                        vCod_Reg_Entr237 += vUFConsumidor.PadLeft(2, " ")
                        vCod_Reg_Entr237 += Strings.Left(vCLASSE_CONSUMO, 1).PadLeft(1, "0")
                        vCod_Reg_Entr237 += vFase.PadLeft(1, "0")
                        vCod_Reg_Entr237 += vGrupoTensao.PadLeft(2, "0")
                        vCod_Reg_Entr237 += vIdentConsumidor.PadLeft(12, "0")
                        vCod_Reg_Entr237 += vDataEmissao.PadLeft(8, " ")
                        vCod_Reg_Entr237 += vModelo.PadLeft(2, "0")
                        vCod_Reg_Entr237 += vSerieDocFiscal.PadRight(3, " ")
                        vCod_Reg_Entr237 += vNumDocFiscal.PadLeft(9, "0")
                        vCod_Reg_Entr237 += vCONTROLE_VEICULO.PadLeft(32, " ")
                        vCod_Reg_Entr237 += vValorItem.PadLeft(12, "0")
                        vCod_Reg_Entr237 += vBaseICMS.PadLeft(12, "0")
                        vCod_Reg_Entr237 += vICMS.PadLeft(12, "0")
                        vCod_Reg_Entr237 += vVALOR_ISENTO_NT.PadLeft(12, "0")
                        vCod_Reg_Entr237 += vVALOR_OUTRAS_NT.PadLeft(12, "0")
                        vCod_Reg_Entr237 += vSituacao.PadLeft(1, " ")
                        vCod_Reg_Entr237 += vANO_MES.PadLeft(4, "0")
                        vCod_Reg_Entr237 += vNumItem.ToString.PadLeft(9, "0")
                        vCod_Reg_Entr237 += vCOD_ANALITICO.PadLeft(12, "0")
                        vCod_Reg_Entr237 += vTipoPessoa.PadLeft(1, "0")
                        vCod_Reg_Entr237 += "13".PadLeft(2, "0")
                        vCod_Reg_Entr237 += vSUB_ITEM.PadLeft(2, "0")
                        vCod_Reg_Entr237 += " ".PadLeft(12, " ")
                        vCod_Reg_Entr237 += vCNPJFornec.PadLeft(14, "0")
                        vCod_Reg_Entr237 += " ".PadLeft(20, " ")
                        vCod_Reg_Entr237 += "0".PadLeft(12, "0")
                        vCod_Reg_Entr237 += vCOD_Nota_Fiscal_PF.PadLeft(8, " ")
                        vCod_Reg_Entr237 += vCodItem.PadLeft(8, " ")
                        ' vIpi is never assigned in this function, so these three fields are
                        ' always 50 spaces, eight zeros and five spaces.
                        vCod_Reg_Entr237 += vIpi.PadLeft(50, " ")
                        vCod_Reg_Entr237 += vIpi.PadLeft(8, "0")
                        vCod_Reg_Entr237 += vVCLI013.PadRight(30, " ")
                        vCod_Reg_Entr237 += vIpi.PadLeft(5, " ")
                        ' The hash is taken over the 393-character body built so far and appended
                        ' as the final 32 characters.
                        vCod_Reg_Entr237 += GeraHash(vCod_Reg_Entr237).ToString.Trim.PadRight(32, " ")

                        ' PrintLine writes the line followed by a line break to the file opened as
                        ' number 1.
                        PrintLine(1, TAB(0), vCod_Reg_Entr237)

                        'Como foi encontrando informações dentro do arquivo macro o sistema atualizar o vExisteInfRegistros como 1
                        vExisteInfRegistros = 1
                        ' The next expected number for gap detection is this row's numero plus
                        ' one.
                        i = vRSTemp("numero").Value + 1
                        vContTotItem = vContTotItem + 1
                        vRSTemp.MoveNext()
                    End While

                    ' The file must be closed before FileCopy can read it. The backup is made only
                    ' when at least one row was written.
                    FileClose(1)

                    'Copiar o arquivo para a pasta backup
                    FileCopy(DiretorioIcms115 & "\" & NomeArquivo, DiretorioIcms115 & "\Backup\" & NomeArquivoBackup)

                Else
                    ' With no rows, file number 1 stays open and empty. The else branch further
                    ' down removes it through ExcluirArquivo, which closes that file number first.
                    vExisteInfRegistros = 0
                End If

            Else
                ' A failed query takes the same path as an empty result: the open empty file is
                ' deleted further down.
                vExisteInfRegistros = 0
            End If

            Try
                If vRSTemp IsNot Nothing Then
                    vRSTemp.Close()
                End If
            Catch ex As Exception
            End Try

            'Abaixo, verificamos se foi gravado algum lançamento nas tabelas Item de prestação se sim ele inclui as demais informaçôes.
            If vExisteInfRegistros = 1 Then

                'Inclusão do log
                Call InserirLog(Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4), GetValorComboBoxDDS(cmbResponsavel, 0), Now, txtDiretorio.Text.Trim, NomeArquivo)

                '=========================================================================================
                'Ordem inicial e final das notas fiscais do período
                '=========================================================================================

                vSQL = "Select MIN(`numnf`) ordem_inicial, MAX(`numnf`) ordem_final "
                ' The lowest and highest invoice numbers for the period and state come from the
                ' billing database's nf table. An aggregate with no matching rows returns nulls,
                ' which become 0 here. The ORDER BY has no effect on the single aggregate row.
                vSQL &= "FROM `" & strBD_Faturamento & "`.`nf` "
                vSQL &= "WHERE `anomes_fat` = '" & vMesArquivoTotalizador & "' AND `uf` =  '" & vUF & "' "
                vSQL &= "ORDER BY `numnf` ASC"

                If Consultar(vSQL, vRSTemp, True, True) Then
                    If vRSTemp.RecordCount > 0 Then
                        ' The "0" fallback string is converted on assignment to the Long
                        ' variables.
                        vOrdemInicial = IIf(IsDBNull(vRSTemp("ordem_inicial").Value), "0", vRSTemp("ordem_inicial").Value)
                        vOrdemFinal = IIf(IsDBNull(vRSTemp("ordem_final").Value), "0", vRSTemp("ordem_final").Value)

                        'Busco a data inicial e data final da ordem encontrada
                        Call buscarDatas(vOrdemInicial, vOrdemFinal, DataOrdemInicialMestre, DataOrdemFinalMestre)
                    End If
                End If
                '=========================================================================================
                '=========================================================================================

                'Montagem da chave do arquivo mestre
                vCod_Reg_Entr237 = String.Empty
                ' The master key joins period, series "U", the model description, the number
                ' range, both period bounds and the file name. The bounds go through
                ' CDate(...).ToString, so their text follows the current culture. The hash of this
                ' text is stored as chave.
                vCod_Reg_Entr237 += vMesArquivoTotalizador.ToString.Trim
                vCod_Reg_Entr237 += "U"
                vCod_Reg_Entr237 += "Nota Fiscal/Conta de Energia Elétrica, modelo 06"
                vCod_Reg_Entr237 += vOrdemInicial.ToString.Trim
                vCod_Reg_Entr237 += vOrdemFinal.ToString.Trim
                vCod_Reg_Entr237 += CDate(vDataMinimaAAA).ToString.Trim
                vCod_Reg_Entr237 += CDate(vDataMaximaAAA).ToString.Trim
                vCod_Reg_Entr237 += NomeArquivo
                vChave = GeraHash(vCod_Reg_Entr237).ToString.Trim

                ' A non-numeric name means an existing file is being regenerated. Its earlier
                ' totals row is deleted so the insert below does not leave two rows for the same
                ' file, state and period.
                If Not IsNumeric(VerificarNome) Then
                    vSQL = "DELETE FROM `config_bloco_c700` "
                    vSQL &= "WHERE nome_arquivo_mestre = '" & NomeArquivo & "' And uf = '" & vEstado & "' And ano_mes = '" & vMesArquivoTotalizador & "' "

                    ' If the delete fails, the master file is removed and the run reports failure
                    ' without inserting.
                    If Not Executar(vSQL, True, True) Then
                        MsgBox("Problemas ao salvar o log c700.", MsgBoxStyle.Exclamation, "Processo cancelado")
                        ExcluirArquivo(NomeArquivo)
                        Me.Cursor = Cursors.Default
                        Return False
                    End If
                End If

                'Banco - Gravação das informações do totalizador
                vSQL = "INSERT INTO `config_bloco_c700` ("
                ' total_registros receives vContLinha, which counts only the grouped rows actually
                ' written and not the numbers passed to the gap-filling call.
                vSQL &= "`ano_mes`, `serie`, `modelo`, `n_ordem_inicial`, `n_ordem_final`, "
                vSQL &= "`data_inicial`, `data_final`, `nome_arquivo_mestre`, `chave`, `num_nf_registro_inicial`, "
                vSQL &= "`num_nf_registro_final`, `data_registro_inicial`, `data_registro_final`, `total_registros`, `total_registros_cancelados`, "
                vSQL &= "`valorTotal`, `id_contador`, `tipo_arquivo`, `uf`, `numero_arquivo`, `arquivo_gerado`"
                vSQL &= ") VALUES ("
                vSQL &= "'" & vMesArquivoTotalizador & "','U', 'Nota Fiscal/Conta de Energia Elétrica, modelo 06', '" & vOrdemInicial & "','" & vOrdemFinal & "',"
                vSQL &= "'" & vDataMinimaAAA & "','" & vDataMaximaAAA & "','" & NomeArquivo & "', '" & vChave & "', '" & vOrdemInicial & "', "
                vSQL &= "'" & vOrdemFinal & "', '" & DataOrdemInicialMestre & "', '" & DataOrdemFinalMestre & "', " & vContLinha & ", " & vContTotregarquivo & ", "
                ' The Double total becomes text with the culture's decimal mark, and a comma is
                ' replaced by a dot for SQL. tipo_arquivo is the integer in the first three
                ' characters of the selected combo item. numero_arquivo is 0 when the name was not
                ' numeric. arquivo_gerado always starts as 0.
                vSQL &= Replace(valorTotalMestre, ",", ".") & ", " & GetValorComboBoxDDS(cmbResponsavel, 0) & ", " & CInt(Mid(cmbTipoArquivo.SelectedItem, 1, 3)) & ", '" & vUF & "', " & vVerificarNome & ", 0)"

                ' A failed insert removes the master file and returns False. The backup copy made
                ' earlier is not touched here.
                If Not Executar(vSQL, True, True) Then
                    MsgBox("Problemas ao salvar o log c700.", MsgBoxStyle.Exclamation, "Processo cancelado")
                    ExcluirArquivo(NomeArquivo)
                    Me.Cursor = Cursors.Default
                    Return False
                End If

                Me.Cursor = Cursors.Default
                ' The only path that returns True: the file is written, logged and its totals row
                ' stored.
                Return True

            Else
                ' Reached when no row was written, either because the grouped query failed or
                ' because it was empty. The empty file opened earlier is deleted.
                MsgBox("Informações do arquivo mestre não localizados, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                ExcluirArquivo(NomeArquivo)
                Me.Cursor = Cursors.Default
                Return False
            End If

        Catch ex As Exception
            ' Any exception, including one raised while file number 1 is open, ends with the
            ' master file removed, the cursor restored and False returned.
            ExcluirArquivo(NomeArquivo)
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

#End Region

#End Region
    ''' <summary>Deletes a file of DiretorioIcms115 when it exists; file number 1 is closed first.</summary>
    Public Sub ExcluirArquivo(ByVal nomeArquivo As String)
        ' Nothing happens when the file is absent, so this is also called on paths where the name
        ' may never have been created.
        If IO.File.Exists(DiretorioIcms115 & "\" & nomeArquivo) Then
            ' GerarICMS115 can leave file number 1 open, for example when the grouped query
            ' returns no rows. Closing it first releases the handle so the delete can proceed.
            FileClose(1)
            IO.File.Delete(DiretorioIcms115 & "\" & nomeArquivo)
        End If
    End Sub
End Class
