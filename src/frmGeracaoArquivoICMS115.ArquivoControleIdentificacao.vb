' Builds one fixed-width control and identification record for a state's monthly file set, writes
' it as a single line to a text file under the directory typed on the form, copies it to a Backup
' subfolder, and then records it in the database. The steps run in this order: build the file
' names, prepare the folders, and open file number 1. Then come three queries: the company,
' accountant and master configuration; a pass over the month's invoices that adds up item amounts;
' and the item and cadastral configuration rows. Last come the fixed header, the hash fields, the
' write, the log and the control row. Form-level state shared with the rest of the class includes
' NomeArquivo, NomeArquivoBackup, NomeArquivoZip, VerificarNome and DiretorioIcms115.
' EscaparTextoSql escapes the text values that are spliced into the SQL strings.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Imports System.IO
Imports ADODB
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmGeracaoArquivoICMS115
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only after the file is written, the backup is copied and the control row is
    ''' inserted. Every early exit and the outer Catch leave the result False, because the function
    ''' variable is never set to True before that point. vEstado is the state code; it is trimmed
    ''' into vUF and used in the file name, in the invoice filters and in the control row.
    ''' </summary>
    Public Function GerarICMS115_Controle_Identificacao(vEstado As String) As Boolean

        ' Any exception not handled inside reaches the outer Catch, which deletes the output file
        ' named by NomeArquivo and shows the exception message.
        Try

            ' vDados collects the whole output line field by field. Each field is truncated and
            ' padded to a fixed width, so field order and widths define the record layout.
            Dim vDados As String = String.Empty
            Dim sSQL As String = String.Empty

            ' rst is reused for the master, item and cadastral queries, and it is closed between
            ' them; rstControle holds the per-invoice query.
            Dim rst As New Recordset
            Dim rstControle As New Recordset

            ' Acts as the success flag checked after the rstFechar label: 1 only when the record
            ' was written and copied, 0 when the invoice query failed or returned nothing.
            Dim vContador As Integer = 0

            Dim vUF As String = String.Empty
            Dim vAnoMes As String = String.Empty

            Dim vMes As String = String.Empty
            Dim vAno As String = String.Empty
            Dim vAnoReduzido As String = String.Empty
            Dim vTipoArquivo As String = String.Empty

            Dim vCnpj_ArquivoMestre As String = String.Empty

            ' Stays empty, so padding it produces runs of zeros or spaces for the reserved fields
            ' near the end of the record.
            Dim vCampoVazio As String = String.Empty
            ' Receives the hash of the finished record. That hash is hashed again before it is
            ' stored as the control row's chave.
            Dim vHashArquivo As String = String.Empty

            Dim vCnpj_ControleIdentificacaoPredio As String = String.Empty
            Dim vIE_ControleIdentificacaoPredio As String = String.Empty
            Dim vRazaoSocial_ControleIdentificacaoPredio As String = String.Empty
            Dim vEndereco_ControleIdentificacaoPredio As String = String.Empty
            Dim vCEP_ControleIdentificacaoPredio As String = String.Empty
            Dim vBairro_ControleIdentificacaoPredio As String = String.Empty
            Dim vMunicipioUF_ControleIdentificacaoPredio As String = String.Empty
            Dim vCodigoMunicIBGE_ControleIdentificacaoPredio As String = String.Empty
            Dim vResponsavel_ControleIdentificacaoPredio As String = String.Empty
            Dim vCargo_ControleIdentificacaoPredio As String = String.Empty
            Dim vTelefone_ControleIdentificacaoPredio As String = String.Empty
            Dim vEmail_ControleIdentificacaoPredio As String = String.Empty
            Dim vQuantidadeRegistros_ControleIdentificacaoPredio As String = String.Empty
            Dim vQuantidadeNotasFiscaisCanceladas_ControleIdentificacaoPredio As String = String.Empty
            Dim vDataEmissaoPrimeiroDocumentoFiscal_ControleIdentificacaoPredio As String = String.Empty
            Dim vDataEmissaoUltimoDocumentoFiscal_ControleIdentificacaoPredio As String = String.Empty
            Dim vNumeroPrimeiroDocumentoFiscal_ControleIdentificacaoPredio As String = String.Empty
            Dim vNumeroUltimoDocumentoFiscal_ControleIdentificacaoPredio As String = String.Empty
            Dim vValorTotal_ControleIdentificacaoPredio As String = String.Empty
            Dim vNome_ControleIdentificacaoPredio As String = String.Empty
            Dim vStatusRetificacao_ControleIdentificacaoPredio As String = String.Empty
            Dim vCodigoAutenticacaoDigital_ControleIdentificacaoPredio As String = String.Empty

            Dim vQuantidadeRegistros_ControleIdentificacaoVolumeTotalMasLivre As String = String.Empty
            Dim vQuantidadeItensCancelados_ControleIdentificacaoVolumeTotalMasLivre As String = String.Empty
            Dim vNome_ControleIdentificacaoVolumeTotalMasLivre As String = String.Empty
            Dim vStatusRetificacao_ControleIdentificacaoVolumeTotalMasLivre As String = String.Empty
            Dim vCodigoAutenticacaoDigital_ControleIdentificacaoVolumeTotalMasLivre As String = String.Empty


            Dim vQuantidadeRegistros_ControleIdentificacaoDadosCadastrais As String = String.Empty
            Dim vNome_ControleIdentificacaoDadosCadastrais As String = String.Empty
            Dim vStatusRetificacao_ControleIdentificacaoDadosCadastrais As String = String.Empty
            Dim vCodigoAutenticacaoDigital_ControleIdentificacaoDadosCadastrais As String = String.Empty

            ' These two are Long, so each invoice's item values are rounded to whole numbers when
            ' they are stored here. They are overwritten on each invoice, not added up.
            Dim vQtdRegistrosA_VolumeTotalgeralLivre As Long = 0
            Dim vQtdRegistrosB_VolumeTotalgeralLivre As Long = 0

            ' The per-invoice amount chosen by the A/B/TA rule inside the loop. Its running total
            ' across invoices is kept in the variable declared next.
            Dim vSERVTOTNF_QuantidadeRegistrosVolumeTotalLivre As Decimal = 0
            Dim vQuantidadeRegistros_QuantidadeRegistrosVolumeTotalLivre As Decimal = 0
            Dim vTA_VolumeTotalgeralLivre As String = String.Empty
            Dim vValorContabil_VolumeTotalgeralLivre As Decimal = 0

            Dim vOutros_SubValorOperacao As String = String.Empty

            ' Running totals kept as text. The += inside the loop adds numerically, because one
            ' operand is Decimal, and stores the sum back as a string, which CDbl reads again when
            ' the record is built.
            Dim vVolumeNomaterial As String = String.Empty

            Dim vVolumeNomaterial136 As String = String.Empty

            Dim vValidar As String = String.Empty

            Dim vQuantidade_NotasFiscaisArquivo As String = String.Empty

            ' Accumulated across all invoices. vOUTROS3 is the one written to the record; see the
            ' loop for how each invoice adds to it.
            Dim vOUTROS1 As Decimal = 0
            Dim vOUTROS2 As Decimal = 0
            Dim vOUTROS3 As Decimal = 0

            Dim vOutrosPorconta As Decimal = 0

            ' DiretorioIcms115 is form-level state and is rebuilt from the text box on every call.
            ' All file paths below are formed by appending a backslash and a name to it.
            DiretorioIcms115 = txtDiretorio.Text.Trim

            '---------------------------------------------------------------------------------------------

            vUF = vEstado.ToString.Trim
            ' VerificaTipoArquivo's result is trimmed and placed in the file names and in the
            ' hashed validation string.
            vTipoArquivo = VerificaTipoArquivo(4, vUF)

            '---------------------------------------------------------------------------------------------

            vCnpj_ArquivoMestre = GetValorCampoTabela("`cnpj`", "`empresa`", "", "", False, "")

            ' Without a company CNPJ no file name can be built. The function shows a message and
            ' returns False before any file or folder is touched.
            If vCnpj_ArquivoMestre.Trim.Length = 0 Then

                MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")

            Else

                ' VerificarNome is form-level. If it is numeric, it is the sequence number used to
                ' build a new file name. Otherwise it is taken as the complete file name.
                VerificarNome = VerificarNomeArquivo(vEstado, "C")
                Dim vNumeroArquivoGeradoBridevia As Long = 0
                ' The numeric sequence is stored in the control row and in contador_arquivos. When
                ' VerificarNome is not numeric, the stored number stays 0.
                If IsNumeric(VerificarNome) Then

                    vNumeroArquivoGeradoBridevia = CLng(VerificarNome)

                End If

                '---------------------------------------------------------------------------------------------

                Dim vDataMesAno As Date = CDate("01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4))

                ' With txtMesAno "032024" the date is 1 March 2024, which gives vMes "03", vAno
                ' "2024", vAnoReduzido "24" and vAnoMes "202403". This parse relies on the
                ' day/month order of the current culture when CDate reads "01/03/2024".
                vMes = Microsoft.VisualBasic.Right("00" & Month(vDataMesAno), 2)
                vAno = Microsoft.VisualBasic.Right("0000" & Year(vDataMesAno), 4)
                vAnoReduzido = Microsoft.VisualBasic.Right(vAno, 2)
                ' vAnoMes in yyyymm form is the month key compared against ano_mes and mesano_ref
                ' in every query and in the control row.
                vAnoMes = vAno & vMes

                '---------------------------------------------------------------------------------------------

                If IsNumeric(VerificarNome) Then

                    ' The name joins these parts: the state padded to 2, the CNPJ padded to 14,
                    ' "06", "U" followed by two spaces, yy, mm, the file type text, "C", ".", and
                    ' the sequence padded to 3. For sequence 7 in March 2024 the name ends with
                    ' "2403", the type text, then "C.007".
                    NomeArquivo = vUF.PadLeft(2, "0"c)
                    NomeArquivo &= vCnpj_ArquivoMestre.PadLeft(14, "0"c)
                    NomeArquivo &= "06"
                    NomeArquivo &= "U  "
                    NomeArquivo &= vAnoReduzido.PadLeft(2, "0"c)
                    NomeArquivo &= vMes.PadLeft(2, "0"c)
                    NomeArquivo &= vTipoArquivo.ToString.Trim
                    NomeArquivo &= "C"
                    NomeArquivo &= "."
                    NomeArquivo &= VerificarNome.ToString.PadLeft(3, "0"c)

                Else

                    ' A non-numeric VerificarNome is used unchanged as the output name, for
                    ' example when an existing file is generated again under its earlier name.
                    NomeArquivo = VerificarNome

                End If

                ' The backup name has the same leading parts, but the 3-digit sequence comes
                ' before the dot and the extension is "bak". It is built from VerificarNome even
                ' when that is a full name and not a number.
                NomeArquivoBackup = vUF.PadLeft(2, "0"c)
                NomeArquivoBackup &= vCnpj_ArquivoMestre.PadLeft(14, "0"c)
                NomeArquivoBackup &= "06"
                NomeArquivoBackup &= "U  "
                NomeArquivoBackup &= vAnoReduzido.PadLeft(2, "0"c)
                NomeArquivoBackup &= vMes.PadLeft(2, "0"c)
                NomeArquivoBackup &= vTipoArquivo.ToString.Trim
                NomeArquivoBackup &= "C"
                NomeArquivoBackup &= VerificarNome.ToString.PadLeft(3, "0"c)
                NomeArquivoBackup &= "."
                NomeArquivoBackup &= "bak"

                ' The ZIP name is derived from the backup name and becomes the 60-character
                ' file-name field that also goes into the hashed validation string.
                NomeArquivoZip = Replace(NomeArquivoBackup.ToString.Trim, ".bak", ".ZIP")

                ' CreateDirectory also creates any missing parent folders, so a new path typed in
                ' the text box works on first use.
                If Not Directory.Exists(DiretorioIcms115 & "\") Then

                    Directory.CreateDirectory(DiretorioIcms115 & "\")

                End If

                If Not Directory.Exists(DiretorioIcms115 & "\Backup") Then

                    Directory.CreateDirectory(DiretorioIcms115 & "\Backup")

                End If

                ' Any earlier output or backup with the same name is removed, so the run always
                ' starts from a fresh file.
                If File.Exists(DiretorioIcms115 & "\" & NomeArquivo) Then

                    File.Delete(DiretorioIcms115 & "\" & NomeArquivo)

                End If

                If File.Exists(DiretorioIcms115 & "\Backup\" & NomeArquivoBackup) Then

                    File.Delete(DiretorioIcms115 & "\Backup\" & NomeArquivoBackup)

                End If

                '---------------------------------------------------------------------------------------------

                Me.Cursor = Cursors.WaitCursor

                ' File number 1 may still be open from an earlier failed run. Closing it first
                ' lets FileOpen reuse the number; the error raised when it is not open is ignored.
                Try

                    FileClose(1)

                Catch ex As Exception

                End Try


                ' OpenMode.Output creates or truncates the file. Every exit path below that does
                ' not reach PrintLine deletes the file again through ExcluirArquivo.
                FileOpen(1, DiretorioIcms115 & "\" & NomeArquivo, OpenMode.Output)


                ' Assigning 0 to this String variable stores "0", so the += additions in the loop
                ' start from a numeric zero.
                vOutros_SubValorOperacao = 0

                '---------------------------------------------------------------------------------------------
                'Dados especificos do arquivo mestre                -  Nivel 1
                '---------------------------------------------------------------------------------------------

                sSQL = "SELECT DISTINCT "
                ' Each company column is a scalar subquery on empresa, so the same company values
                ' appear on every joined row.
                sSQL &= "(SELECT `cnpj_formatado` FROM `empresa`) vCNPJ_ArquivoMestre, "
                sSQL &= "(SELECT `inscricao_estadual` FROM `empresa`) vIE_ArquivoMestre, "
                sSQL &= "(SELECT `razao_social` FROM `empresa`) vRazaoSocial_ArquivoMestre, "
                sSQL &= "(SELECT  CONCAT(`descricao_logradouro`, ', ', `numero`) FROM `empresa`) vEndereco_ArquivoMestre, "
                sSQL &= "(SELECT `cep` FROM `empresa`) vCEP_ArquivoMestre, "
                sSQL &= "(SELECT `descricao_bairro` FROM `empresa`) vBairro_ArquivoMestre, "
                sSQL &= "(SELECT `descricao_cidade` FROM `empresa`) vMunicipio_ArquivoMestre, "
                sSQL &= "(SELECT `descricao_Estado` FROM `empresa`) vUF_ArquivoMestre, "
                ' The responsible person, phone and e-mail come from the accountant linked through
                ' id_contador. An accountant with several phone rows yields several result rows,
                ' and only the first one returned is read below.
                sSQL &= "`c`.`nome` vResponsavel_ArquivoMestre, "
                sSQL &= "'Contador' vCargo_ArquivoMestre, "
                sSQL &= "`t`.`telefone` vTelefone_ArquivoMestre, "
                sSQL &= "`c`.`email` vEmail_ArquivoMestre, "
                sSQL &= "`r`.`total_registros` vQuantidadeRegistros_ArquivoMestre, "
                sSQL &= "`r`.`total_registros_cancelados` vQuantidadeNotasFiscaisCanceladas_ArquivoMestre, "
                sSQL &= "`r`.`data_registro_inicial` vDataEmissaoPrimeiroDocumentoFiscal_ArquivoMestre, "
                sSQL &= "`r`.`data_registro_final` vDataEmissaoUltimoDocumentoFiscal_ArquivoMestre, "
                sSQL &= "`r`.`num_nf_registro_inicial` vNumeroPrimeiroDocumentoFiscal_ArquivoMestre, "
                sSQL &= "`r`.`num_nf_registro_final` vNumeroUltimoDocumentoFiscal_ArquivoMestre, "
                ' The total value is the sum of valortot over the month's invoices whose consumer
                ' is in this state. When no invoice matches, the sum is NULL and is later turned
                ' into "0".
                sSQL &= "(SELECT SUM(IFNULL(`valortot`,0)) FROM (`nf` INNER JOIN `consum` `c` ON ((`nf`.`cons_id` = `c`.`consreg`))) WHERE `nf`.`mesano_ref` = '" & vAnoMes & "' AND `c`.`uf` = '" & EscaparTextoSql(vUF) & "') vValorTotal_ArquivoMestre, "
                sSQL &= "'0' vBCICMS_ArquivoMestre, "
                sSQL &= "'0' vICMS_ArquivoMestre, "
                sSQL &= "'0' vOperacoesIsentas_ArquivoMestre, "
                sSQL &= "'0' vOutrosValores_ArquivoMestre, "
                sSQL &= "`r`.`nome_arquivo_mestre` vNome_ArquivoMestre, "
                ' tipo_arquivo 1 becomes 'N'; any other value, including NULL, becomes 'S'.
                sSQL &= "CASE WHEN `r`.`tipo_arquivo` = 1 THEN 'N' ELSE 'S' END vStatusRetificacao_ArquivoMestre, "
                sSQL &= "`r`.`chave` vCodigoAutenticacaoDigital_ArquivoMestre "
                sSQL &= "FROM ((`config_bloco_c700` `r` "
                sSQL &= "INNER JOIN `contador` `c` ON ((`r`.`id_contador` = `c`.`id`))) "
                sSQL &= "INNER JOIN `contador_telefone` `t` ON ((`t`.`id_contador` = `c`.`id`))) "
                ' Only configuration rows for this month that have not yet been marked as
                ' generated are picked up. After success they are flagged by chave, so a second
                ' run finds nothing unless the flag is reset.
                sSQL &= "WHERE `r`.`ano_mes` = '" & vAnoMes & "' AND `r`.`arquivo_gerado` = 0 "

                ' The nested checks cover three failures: Consultar reporting false, an empty
                ' result, and EOF set despite a count. Each closes file 1, deletes the partial
                ' file, restores the cursor and returns False.
                If Consultar(sSQL, rst, True, True) Then
                    If rst.RecordCount > 0 Then


                        If rst.EOF = False Then

                            ' Each column maps to a local variable; a DBNull becomes an empty
                            ' string, except the total value, which defaults to "0" because CDbl
                            ' converts it later.
                            vCnpj_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vCNPJ_ArquivoMestre").Value), "", rst.Fields("vCNPJ_ArquivoMestre").Value)
                            vIE_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vIE_ArquivoMestre").Value), "", rst.Fields("vIE_ArquivoMestre").Value)
                            vRazaoSocial_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vRazaoSocial_ArquivoMestre").Value), "", rst.Fields("vRazaoSocial_ArquivoMestre").Value)
                            vEndereco_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vEndereco_ArquivoMestre").Value), "", rst.Fields("vEndereco_ArquivoMestre").Value)
                            ' A raw CEP such as "01234567" becomes "01234-567", which fills the
                            ' 9-character CEP field exactly.
                            vCEP_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vCEP_ArquivoMestre").Value), "", Microsoft.VisualBasic.Left(rst.Fields("vCEP_ArquivoMestre").Value, 5) & "-" & Mid(rst.Fields("vCEP_ArquivoMestre").Value, 6, 3))
                            vBairro_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vBairro_ArquivoMestre").Value), "", rst.Fields("vBairro_ArquivoMestre").Value)
                            vMunicipioUF_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vMunicipio_ArquivoMestre").Value), "", rst.Fields("vMunicipio_ArquivoMestre").Value)
                            ' This takes the company's state description and not an IBGE code. It
                            ' is later truncated to its first 2 characters.
                            vCodigoMunicIBGE_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vUF_ArquivoMestre").Value), "", rst.Fields("vUF_ArquivoMestre").Value)
                            vResponsavel_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vResponsavel_ArquivoMestre").Value), "", rst.Fields("vResponsavel_ArquivoMestre").Value)
                            vCargo_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vCargo_ArquivoMestre").Value), "", rst.Fields("vCargo_ArquivoMestre").Value)
                            ' A phone such as "1133334444" becomes "11-33334444": the first two
                            ' digits, a dash, then up to nine more characters, cut to 12 when
                            ' written.
                            vTelefone_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vTelefone_ArquivoMestre").Value), "", Microsoft.VisualBasic.Left(rst.Fields("vTelefone_ArquivoMestre").Value, 2) & "-" & Mid(rst.Fields("vTelefone_ArquivoMestre").Value, 3, 9))
                            vEmail_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vEmail_ArquivoMestre").Value), "", rst.Fields("vEmail_ArquivoMestre").Value)
                            vQuantidadeRegistros_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vQuantidadeRegistros_ArquivoMestre").Value), "", rst.Fields("vQuantidadeRegistros_ArquivoMestre").Value)
                            vQuantidadeNotasFiscaisCanceladas_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vQuantidadeNotasFiscaisCanceladas_ArquivoMestre").Value), "", rst.Fields("vQuantidadeNotasFiscaisCanceladas_ArquivoMestre").Value)
                            vDataEmissaoPrimeiroDocumentoFiscal_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vDataEmissaoPrimeiroDocumentoFiscal_ArquivoMestre").Value), "", rst.Fields("vDataEmissaoPrimeiroDocumentoFiscal_ArquivoMestre").Value)
                            vDataEmissaoUltimoDocumentoFiscal_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vDataEmissaoUltimoDocumentoFiscal_ArquivoMestre").Value), "", rst.Fields("vDataEmissaoUltimoDocumentoFiscal_ArquivoMestre").Value)
                            vNumeroPrimeiroDocumentoFiscal_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vNumeroPrimeiroDocumentoFiscal_ArquivoMestre").Value), "", rst.Fields("vNumeroPrimeiroDocumentoFiscal_ArquivoMestre").Value)
                            vNumeroUltimoDocumentoFiscal_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vNumeroUltimoDocumentoFiscal_ArquivoMestre").Value), "", rst.Fields("vNumeroUltimoDocumentoFiscal_ArquivoMestre").Value)
                            vValorTotal_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vValorTotal_ArquivoMestre").Value), "0", rst.Fields("vValorTotal_ArquivoMestre").Value)
                            vNome_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vNome_ArquivoMestre").Value), "", rst.Fields("vNome_ArquivoMestre").Value)
                            vStatusRetificacao_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vStatusRetificacao_ArquivoMestre").Value), "", rst.Fields("vStatusRetificacao_ArquivoMestre").Value)
                            vCodigoAutenticacaoDigital_ControleIdentificacaoPredio = IIf(IsDBNull(rst.Fields("vCodigoAutenticacaoDigital_ArquivoMestre").Value), "", rst.Fields("vCodigoAutenticacaoDigital_ArquivoMestre").Value)

                            '---------------------------------------------------------------------------------------------
                            'Dados especificos do arquivo item                  -  Nivel 2
                            '---------------------------------------------------------------------------------------------

                            sSQL = "SELECT `nf`.`numnf`, `nf`.`itensserv`, '0' voutrosvalores_arquivomestre, "
                            sSQL &= "`nf`.`ta` vta_arquivomestre, `nf`.`valortot` vvalorcontabil_arquivomestre "
                            sSQL &= "FROM `" & strBD_Faturamento & "`.`nf` `nf` "
                            sSQL &= "Left Join `" & strBD_Faturamento & "`.`uc_faturamento` `uc` ON(nf.zona = `uc`.zona And nf.livro = `uc`.livro And nf.conta = `uc`.conta) "
                            sSQL &= "WHERE `nf`.`mesano_ref` = '" & vAnoMes & "' "
                            sSQL &= "and uc.uf =  '" & EscaparTextoSql(vUF) & "' "
                            sSQL &= "ORDER BY `nf`.`numnf` ASC"

                            If Consultar(sSQL, rstControle, True, True) Then
                                If rstControle.RecordCount > 0 Then

                                    '---------------------------------------------------------------------------------------------
                                    'From para processamento dos dados
                                    '---------------------------------------------------------------------------------------------

                                    vVolumeNomaterial = 0
                                    vVolumeNomaterial136 = 0

                                    While rstControle.EOF = False

                                        ' The "0302030001" and "0302030009" item values from each
                                        ' invoice's itensserv data are added up as two separate
                                        ' running totals.
                                        vVolumeNomaterial += CDec(BuscaValorItem(rstControle.Fields("itensserv").Value, "0302030001"))

                                        vVolumeNomaterial136 += CDec(BuscaValorItem(rstControle.Fields("itensserv").Value, "0302030009"))

                                        ' The "0302030002" and "0302020034" values are taken per
                                        ' invoice only, to choose that invoice's amount in the
                                        ' rule further below.
                                        vQtdRegistrosA_VolumeTotalgeralLivre = CDec(BuscaValorItem(rstControle.Fields("itensserv").Value, "0302030002"))
                                        vQtdRegistrosB_VolumeTotalgeralLivre = CDec(BuscaValorItem(rstControle.Fields("itensserv").Value, "0302020034"))

                                        ' Takes characters 3 and 4 of the trimmed TA code. A NULL
                                        ' TA falls back to "01B100", which yields "B1". The first
                                        ' of the two characters is tested for "A" below.
                                        vTA_VolumeTotalgeralLivre = Mid(Trim(IIf(IsDBNull(rstControle.Fields("vTA_ArquivoMestre").Value), "01B100", rstControle.Fields("vTA_ArquivoMestre").Value)), 3, 2)


                                        ' The invoice's valortot; a NULL counts as 0.
                                        vValorContabil_VolumeTotalgeralLivre = IIf(IsDBNull(rstControle.Fields("vValorContabil_ArquivoMestre").Value), 0, rstControle.Fields("vValorContabil_ArquivoMestre").Value)

                                        ' The "9070" amount is also added up separately in
                                        ' vOUTROS1, and the "0302030020" amount in vOUTROS2.
                                        Dim vOutros1Nota As Decimal = CDec(BuscaValorItem(rstControle.Fields("itensserv").Value, "9070"))
                                        ' The invoice's "9070" amount is kept non-negative before
                                        ' it is subtracted from vOUTROS3.
                                        If vOutros1Nota < 0 Then vOutros1Nota = vOutros1Nota * -1
                                        vOUTROS1 += vOutros1Nota
                                        Dim vOutros2Nota As Decimal = CDec(BuscaValorItem(rstControle.Fields("itensserv").Value, "0302030020"))
                                        vOUTROS2 += vOutros2Nota
                                        ' Saving vOUTROS3 before this invoice's additions lets the
                                        ' rule below use only this invoice's share, as the
                                        ' difference between the new and saved values.
                                        Dim vOUTROS3Anterior As Decimal = vOUTROS3

                                        ' The invoice's share of vOUTROS3 is the sum of its
                                        ' "9030", "9040", "9080", "9050", "0301000003" and
                                        ' "0302990041" items, minus the non-negative "9070"
                                        ' amount, plus the "0302030020" amount. For example 5 + 0
                                        ' + 0 + 0 + 0 + 0 − 3 + 2 gives 4. An invoice with NULL
                                        ' itensserv adds nothing.
                                        If Not IsDBNull(rstControle.Fields("itensserv").Value) Then
                                            vOUTROS3 += BuscaValorItem(rstControle.Fields("itensserv").Value, "9030")
                                            vOUTROS3 += BuscaValorItem(rstControle.Fields("itensserv").Value, "9040")
                                            vOUTROS3 += BuscaValorItem(rstControle.Fields("itensserv").Value, "9080")
                                            vOUTROS3 += BuscaValorItem(rstControle.Fields("itensserv").Value, "9050")
                                            vOUTROS3 += BuscaValorItem(rstControle.Fields("itensserv").Value, "0301000003")
                                            vOUTROS3 += BuscaValorItem(rstControle.Fields("itensserv").Value, "0302990041")

                                            vOUTROS3 = vOUTROS3 - vOutros1Nota

                                            vOUTROS3 = vOUTROS3 + vOutros2Nota
                                        End If

                                        ' Adds the listed "9070…", "9080000092" and "0302020001"
                                        ' item values into the sub-value total, which is written
                                        ' only in the second block of the record.
                                        If Not IsDBNull(rstControle.Fields("itensserv").Value) Then
                                            vOutros_SubValorOperacao += BuscaValorItem(rstControle.Fields("itensserv").Value, "9070000087")
                                            vOutros_SubValorOperacao += BuscaValorItem(rstControle.Fields("itensserv").Value, "9070000001")
                                            vOutros_SubValorOperacao += BuscaValorItem(rstControle.Fields("itensserv").Value, "9070000002")
                                            vOutros_SubValorOperacao += BuscaValorItem(rstControle.Fields("itensserv").Value, "9070000003")
                                            vOutros_SubValorOperacao += BuscaValorItem(rstControle.Fields("itensserv").Value, "9070000090")
                                            vOutros_SubValorOperacao += BuscaValorItem(rstControle.Fields("itensserv").Value, "9070000091")
                                            vOutros_SubValorOperacao += BuscaValorItem(rstControle.Fields("itensserv").Value, "9070000092")
                                            vOutros_SubValorOperacao += BuscaValorItem(rstControle.Fields("itensserv").Value, "9080000092")
                                            vOutros_SubValorOperacao += BuscaValorItem(rstControle.Fields("itensserv").Value, "9070000094")
                                            vOutros_SubValorOperacao += BuscaValorItem(rstControle.Fields("itensserv").Value, "9070000095")
                                            vOutros_SubValorOperacao += BuscaValorItem(rstControle.Fields("itensserv").Value, "0302020001")
                                        End If



                                        ' The "0302020032" amount is added both to its own total
                                        ' and to every invoice's contribution to the volume total
                                        ' below, whichever branch of the rule is taken.
                                        Dim vOutrosPorcontaNota As Decimal = CDec(BuscaValorItem(rstControle.Fields("itensserv").Value, "0302020032"))
                                        vOutrosPorconta += vOutrosPorcontaNota

                                        ' Per invoice: when the "0302030002" item is zero, the
                                        ' "0302020034" item is used. If that is also zero and TA
                                        ' starts with "A", valortot minus the invoice's own share
                                        ' of vOUTROS3 is used. A
                                        ' non-zero "0302030002" item sets the value to 0.
                                        If vQtdRegistrosA_VolumeTotalgeralLivre = 0 Then
                                            vSERVTOTNF_QuantidadeRegistrosVolumeTotalLivre = vQtdRegistrosB_VolumeTotalgeralLivre

                                            If vSERVTOTNF_QuantidadeRegistrosVolumeTotalLivre = 0 Then
                                                If Microsoft.VisualBasic.Left(vTA_VolumeTotalgeralLivre, 1) = "A" Then
                                                    ' Example: valortot 100 and a vOUTROS3 share of 4
                                                    ' give 96 for this invoice, but only when both item
                                                    ' values are 0 and TA's third character is "A".
                                                    vSERVTOTNF_QuantidadeRegistrosVolumeTotalLivre = vValorContabil_VolumeTotalgeralLivre - (vOUTROS3 - vOUTROS3Anterior)
                                                End If
                                            End If

                                        Else
                                            vSERVTOTNF_QuantidadeRegistrosVolumeTotalLivre = 0
                                        End If

                                        ' Each invoice adds its chosen amount plus its
                                        ' "0302020032" amount. For example 96 + 1.5 adds 97.5 to
                                        ' the total written as the fourth value field.
                                        vQuantidadeRegistros_QuantidadeRegistrosVolumeTotalLivre += vSERVTOTNF_QuantidadeRegistrosVolumeTotalLivre + vOutrosPorcontaNota

                                        ' Moving to the next row is the only thing that ends the
                                        ' loop. The loop relies on EOF becoming true after the
                                        ' last invoice.
                                        rstControle.MoveNext()

                                    End While

                                Else

                                    ' Having no invoices for the state and month ends the run: the
                                    ' jump reaches the label with the flag at 0, which shows the
                                    ' "not found" message, deletes the file and returns False.
                                    vContador = 0

                                    GoTo rstFechar

                                End If

                            Else

                                vContador = 0

                                GoTo rstFechar

                            End If

                            ' rstControle is no longer needed after the loop. Errors while closing
                            ' are ignored so they cannot abort a run that has already gathered its
                            ' totals.
                            Try

                                If Not rstControle Is Nothing Then
                                    rstControle.Close()
                                End If

                            Catch ex As Exception

                            End Try

                        Else

                            FileClose(1)
                            ExcluirArquivo(NomeArquivo)
                            Me.Cursor = Cursors.Default
                            GerarICMS115_Controle_Identificacao = False

                            Exit Function

                        End If

                    Else

                        FileClose(1)
                        ExcluirArquivo(NomeArquivo)
                        Me.Cursor = Cursors.Default
                        GerarICMS115_Controle_Identificacao = False

                        Exit Function

                    End If

                Else

                    FileClose(1)
                    ExcluirArquivo(NomeArquivo)
                    Me.Cursor = Cursors.Default
                    GerarICMS115_Controle_Identificacao = False

                    Exit Function

                End If

                ' rst must be closed before Consultar reuses it for the next query; a failure to
                ' close is ignored.
                Try

                    If Not rst Is Nothing Then
                        rst.Close()
                    End If

                Catch ex As Exception

                End Try

                ' From here the record is built only from fixed-width fields. Text fields are
                ' trimmed, cut to their width and padded with spaces on the right. Number fields
                ' go through DesFormatar and are padded with zeros on the left. Changing any width
                ' shifts every later field.
                vDados = String.Empty

                vDados &= Microsoft.VisualBasic.Left(vCnpj_ControleIdentificacaoPredio.ToString.Trim, 18).PadRight(18, " ")
                vDados &= Microsoft.VisualBasic.Left(vIE_ControleIdentificacaoPredio.ToString.Trim, 15).PadRight(15, " ")
                vDados &= Microsoft.VisualBasic.Left(vRazaoSocial_ControleIdentificacaoPredio.ToString.Trim, 50).PadRight(50, " ")
                vDados &= Microsoft.VisualBasic.Left(vEndereco_ControleIdentificacaoPredio.ToString.Trim, 50).PadRight(50, " ")
                vDados &= Microsoft.VisualBasic.Left(vCEP_ControleIdentificacaoPredio.ToString.Trim, 9).PadRight(9, " ")
                vDados &= Microsoft.VisualBasic.Left(vBairro_ControleIdentificacaoPredio.ToString.Trim, 30).PadRight(30, " ")
                vDados &= Microsoft.VisualBasic.Left(vMunicipioUF_ControleIdentificacaoPredio.ToString.Trim, 30).PadRight(30, " ")
                vDados &= Microsoft.VisualBasic.Left(vCodigoMunicIBGE_ControleIdentificacaoPredio.ToString.Trim, 2).PadRight(2, " ")
                vDados &= Microsoft.VisualBasic.Left(vResponsavel_ControleIdentificacaoPredio.ToString.Trim, 30).PadRight(30, " ")
                vDados &= Microsoft.VisualBasic.Left(vCargo_ControleIdentificacaoPredio.ToString.Trim, 20).PadRight(20, " ")
                vDados &= Microsoft.VisualBasic.Left(vTelefone_ControleIdentificacaoPredio.ToString.Trim, 12).PadRight(12, " ")
                vDados &= Microsoft.VisualBasic.Left(vEmail_ControleIdentificacaoPredio.ToString.Trim, 40).PadRight(40, " ")
                ' Counts, dates and document numbers are cut to 7, 8 or 9 characters before
                ' DesFormatar and are zero-padded afterwards.
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(vQuantidadeRegistros_ControleIdentificacaoPredio.ToString.Trim, 7)).ToString.PadLeft(7, "0"c)
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(vQuantidadeNotasFiscaisCanceladas_ControleIdentificacaoPredio.ToString.Trim, 7)).ToString.PadLeft(7, "0"c)
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(vDataEmissaoPrimeiroDocumentoFiscal_ControleIdentificacaoPredio.ToString.Trim, 8)).ToString.PadLeft(8, "0"c)
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(vDataEmissaoUltimoDocumentoFiscal_ControleIdentificacaoPredio.ToString.Trim, 8)).ToString.PadLeft(8, "0"c)
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(vNumeroPrimeiroDocumentoFiscal_ControleIdentificacaoPredio.ToString.Trim, 9)).ToString.PadLeft(9, "0"c)
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(vNumeroUltimoDocumentoFiscal_ControleIdentificacaoPredio.ToString.Trim, 9)).ToString.PadLeft(9, "0"c)
                ' Amounts are formatted with two decimals and then lose every "." character. Under
                ' a culture that uses "." for thousands and "," for decimals, 1234.5 becomes
                ' "1.234,50" and then "1234,50". The text is cut to 14 characters, passed to
                ' DesFormatar, and zero-padded to 14. The output therefore depends on the
                ' machine's number culture.
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(Replace(Format((CDbl(vValorTotal_ControleIdentificacaoPredio)), "#,##0.00"), ".", ""), 14)).ToString.PadLeft(14, "0"c)
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(Replace(Format((CDbl(vVolumeNomaterial)), "#,##0.00"), ".", ""), 14)).ToString.PadLeft(14, "0"c)
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(Replace(Format((CDbl(vVolumeNomaterial136)), "#,##0.00"), ".", ""), 14)).ToString.PadLeft(14, "0"c)
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(Replace(Format((CDbl(vQuantidadeRegistros_QuantidadeRegistrosVolumeTotalLivre)), "#,##0.00"), ".", ""), 14)).ToString.PadLeft(14, "0"c)
                ' Five amounts close the first block: the month total, the two item totals, the
                ' volume total from the A/B/TA rule, and vOUTROS3.
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(Replace(Format((CDbl(vOUTROS3)), "#,##0.00"), ".", ""), 14)).ToString.PadLeft(14, "0"c)
                vDados &= Microsoft.VisualBasic.Left(vNome_ControleIdentificacaoPredio.ToString.Trim, 40).PadRight(40, " ")
                vDados &= Microsoft.VisualBasic.Left(vStatusRetificacao_ControleIdentificacaoPredio.ToString.Trim, 1).PadRight(1, " ")
                vDados &= Microsoft.VisualBasic.Left(vCodigoAutenticacaoDigital_ControleIdentificacaoPredio.ToString.Trim, 32).PadRight(32, " ")

                '--------------------------------------------------------------------------------------------------------------------
                '--------------------------------------------------------------------------------------------------------------------
                '--------------------------------------------------------------------------------------------------------------------

                '---------------------------------------------------------------------------------------------
                'Dados especificos do arquivo Volume Total, sem Faturamento         -  Nivel 2 136
                '---------------------------------------------------------------------------------------------

                sSQL = "SELECT DISTINCT "
                ' Counts the month's invoices for the state, using nf.uf here and not the
                ' consumer's state used in the first query. The second subquery counts those whose
                ' motivocanc is non-empty as cancelled.
                sSQL &= "(SELECT COUNT(1) FROM (`" & strBD_Faturamento & "`.`nf` INNER JOIN `" & strBD_Faturamento & "`.`consum` `c` ON ((`nf`.`cons_id` = `c`.`consreg`))) WHERE `nf`.`mesano_ref` = '" & vAnoMes & "' AND `nf`.`uf` = '" & EscaparTextoSql(vUF) & "') vQuantidadeRegistros_ArquivoItem, "
                sSQL &= "(SELECT COUNT(1) FROM (`" & strBD_Faturamento & "`.`nf` INNER JOIN `" & strBD_Faturamento & "`.`consum` `c` ON ((`nf`.`cons_id` = `c`.`consreg`))) WHERE `nf`.`mesano_ref` = '" & vAnoMes & "' AND `nf`.`uf` = '" & EscaparTextoSql(vUF) & "' AND IFNULL(`nf`.`motivocanc`,'') <> '' ) vQuantidadeItensCancelados_ArquivoItem, "
                sSQL &= "`nome_arquivo_item` vNome_ArquivoItem, "
                sSQL &= "CASE WHEN `tipo_arquivo` = 1 THEN 'N' ELSE 'S' END vStatusRetificacao_ArquivoItem, "
                sSQL &= "`chave` vCodigoAutenticacaoDigital_ArquivoItem "
                sSQL &= "FROM `config_bloco_c700_det` "
                ' Reads the item-file configuration row for the month that has not been generated
                ' yet. Its name, status and chave fill the second block of the record.
                sSQL &= "WHERE `ano_mes` = '" & vAnoMes & "' And `arquivo_gerado` = 0 "

                If Consultar(sSQL, rst, True, True) Then
                    If rst.RecordCount > 0 Then


                        ' As with the master query, failure, no rows or EOF all close the file,
                        ' delete it and return False.
                        If rst.EOF = False Then


                            vQuantidadeRegistros_ControleIdentificacaoVolumeTotalMasLivre = IIf(IsDBNull(rst.Fields("vQuantidadeRegistros_ArquivoItem").Value), "", rst.Fields("vQuantidadeRegistros_ArquivoItem").Value)
                            vQuantidadeItensCancelados_ControleIdentificacaoVolumeTotalMasLivre = IIf(IsDBNull(rst.Fields("vQuantidadeItensCancelados_ArquivoItem").Value), "", rst.Fields("vQuantidadeItensCancelados_ArquivoItem").Value)
                            vNome_ControleIdentificacaoVolumeTotalMasLivre = IIf(IsDBNull(rst.Fields("vNome_ArquivoItem").Value), "", rst.Fields("vNome_ArquivoItem").Value)
                            vStatusRetificacao_ControleIdentificacaoVolumeTotalMasLivre = IIf(IsDBNull(rst.Fields("vStatusRetificacao_ArquivoItem").Value), "", rst.Fields("vStatusRetificacao_ArquivoItem").Value)
                            vCodigoAutenticacaoDigital_ControleIdentificacaoVolumeTotalMasLivre = IIf(IsDBNull(rst.Fields("vCodigoAutenticacaoDigital_ArquivoItem").Value), "", rst.Fields("vCodigoAutenticacaoDigital_ArquivoItem").Value)
                            ' Stored as "0", so the note-count amount field in the second block is
                            ' always written as zeros.
                            vQuantidade_NotasFiscaisArquivo = 0

                        Else

                            FileClose(1)
                            ExcluirArquivo(NomeArquivo)
                            Me.Cursor = Cursors.Default
                            GerarICMS115_Controle_Identificacao = False

                            Exit Function

                        End If

                    Else

                        FileClose(1)
                        ExcluirArquivo(NomeArquivo)
                        Me.Cursor = Cursors.Default
                        GerarICMS115_Controle_Identificacao = False

                        Exit Function

                    End If

                Else

                    FileClose(1)
                    ExcluirArquivo(NomeArquivo)
                    Me.Cursor = Cursors.Default
                    GerarICMS115_Controle_Identificacao = False

                    Exit Function

                End If

                Try

                    If Not rst Is Nothing Then
                        rst.Close()
                    End If

                Catch ex As Exception

                End Try

                ' In these two lines the padding is applied to the text passed into DesFormatar,
                ' not to its result, so the final width depends on what DesFormatar returns.
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(vQuantidadeRegistros_ControleIdentificacaoVolumeTotalMasLivre.ToString.Trim, 9).ToString.PadLeft(9, "0"c))
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(vQuantidadeItensCancelados_ControleIdentificacaoVolumeTotalMasLivre.ToString.Trim, 7).ToString.PadLeft(7, "0"c))
                ' The dates and document numbers from the master query appear again in the second
                ' block with the same widths as in the first.
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(vDataEmissaoPrimeiroDocumentoFiscal_ControleIdentificacaoPredio.ToString.Trim, 8)).ToString.PadLeft(8, "0"c)
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(vDataEmissaoUltimoDocumentoFiscal_ControleIdentificacaoPredio.ToString.Trim, 8)).ToString.PadLeft(8, "0"c)
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(vNumeroPrimeiroDocumentoFiscal_ControleIdentificacaoPredio.ToString.Trim, 9)).ToString.PadLeft(9, "0"c)
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(vNumeroUltimoDocumentoFiscal_ControleIdentificacaoPredio.ToString.Trim, 9)).ToString.PadLeft(9, "0"c)

                ' The second block's amounts use 15 characters instead of 14. They include
                ' vOutros_SubValorOperacao, which does not appear in the first block.
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(Replace(Format((CDbl(vValorTotal_ControleIdentificacaoPredio)), "#,##0.00"), ".", ""), 15).ToString.PadLeft(15, "0"c))
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(Replace(Format((CDbl(vOutros_SubValorOperacao)), "#,##0.00"), ".", ""), 15).ToString.PadLeft(15, "0"c))
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(Replace(Format((CDbl(vQuantidade_NotasFiscaisArquivo)), "#,##0.00"), ".", ""), 15).ToString.PadLeft(15, "0"c))

                vDados &= DesFormatar(Microsoft.VisualBasic.Left(Replace(Format((CDbl(vVolumeNomaterial)), "#,##0.00"), ".", ""), 15).ToString.PadLeft(15, "0"c))
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(Replace(Format((CDbl(vVolumeNomaterial136)), "#,##0.00"), ".", ""), 15).ToString.PadLeft(15, "0"c))
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(Replace(Format((CDbl(vQuantidadeRegistros_QuantidadeRegistrosVolumeTotalLivre)), "#,##0.00"), ".", ""), 15).ToString.PadLeft(15, "0"c))
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(Replace(Format((CDbl(vOUTROS3)), "#,##0.00"), ".", ""), 15).ToString.PadLeft(15, "0"c))

                vDados &= Microsoft.VisualBasic.Left(vNome_ControleIdentificacaoVolumeTotalMasLivre.ToString.Trim, 40).PadRight(40, " ")
                vDados &= Microsoft.VisualBasic.Left(vStatusRetificacao_ControleIdentificacaoVolumeTotalMasLivre.ToString.Trim, 1).PadRight(1, " ")
                vDados &= Microsoft.VisualBasic.Left(vCodigoAutenticacaoDigital_ControleIdentificacaoVolumeTotalMasLivre.ToString.Trim, 32).PadRight(32, " ")

                '--------------------------------------------------------------------------------------------------------------------
                '--------------------------------------------------------------------------------------------------------------------
                '--------------------------------------------------------------------------------------------------------------------

                '---------------------------------------------------------------------------------------------
                'Dados especificos do arquivo Dados Cadastrais         -  Nivel 2 900
                '---------------------------------------------------------------------------------------------

                sSQL = "SELECT DISTINCT "
                ' This block does not abort on failure. If the cadastral query fails or finds
                ' nothing, its fields stay empty, and the record is still written with a
                ' zero-filled count and blank name, status and chave.
                sSQL &= "(SELECT COUNT(1) FROM (`" & strBD_Faturamento & "`.`nf` `nf` INNER JOIN `consum` `c` ON ((`nf`.`cons_id` = `c`.`consreg`))) WHERE `nf`.`mesano_ref` = '" & vAnoMes & "' AND `nf`.`uf` = '" & EscaparTextoSql(vUF) & "') vQuantidadeRegistros_ArquivoDadosCadastrais, "
                sSQL &= "`nome_arquivo_dados_cadastrais` vNome_ArquivoDadosCadastrais, "
                sSQL &= "CASE WHEN `tipo_arquivo` = 1 THEN 'N' ELSE 'S' END vStatusRetificacao_ArquivoDadosCadastrais, "
                sSQL &= "`chave` vCodigoAutenticacaoDigital_ArquivoDadosCadastrais "
                sSQL &= "FROM `config_bloco_c700_dados_cadastrais` "
                ' Like the other configuration queries, it filters by month and the not-generated
                ' flag but not by state.
                sSQL &= "WHERE `ano_mes` = '" & vAnoMes & "' "
                sSQL &= "AND `arquivo_gerado` = 0 "

                If Consultar(sSQL, rst, True, True) Then
                    If rst.RecordCount > 0 Then


                        If rst.EOF = False Then


                            vQuantidadeRegistros_ControleIdentificacaoDadosCadastrais = IIf(IsDBNull(rst.Fields("vQuantidadeRegistros_ArquivoDadosCadastrais").Value), "", rst.Fields("vQuantidadeRegistros_ArquivoDadosCadastrais").Value)
                            vNome_ControleIdentificacaoDadosCadastrais = IIf(IsDBNull(rst.Fields("vNome_ArquivoDadosCadastrais").Value), "", rst.Fields("vNome_ArquivoDadosCadastrais").Value)
                            vStatusRetificacao_ControleIdentificacaoDadosCadastrais = IIf(IsDBNull(rst.Fields("vStatusRetificacao_ArquivoDadosCadastrais").Value), "", rst.Fields("vStatusRetificacao_ArquivoDadosCadastrais").Value)
                            vCodigoAutenticacaoDigital_ControleIdentificacaoDadosCadastrais = IIf(IsDBNull(rst.Fields("vCodigoAutenticacaoDigital_ArquivoDadosCadastrais").Value), "", rst.Fields("vCodigoAutenticacaoDigital_ArquivoDadosCadastrais").Value)

                        End If

                    End If

                End If

                Try

                    If Not rst Is Nothing Then
                        rst.Close()
                    End If

                Catch ex As Exception

                End Try

                ' The cadastral count is cut to 7 characters before padding, so larger counts lose
                ' their trailing digits.
                vDados &= DesFormatar(Microsoft.VisualBasic.Left(vQuantidadeRegistros_ControleIdentificacaoDadosCadastrais.ToString.Trim, 7).ToString.PadLeft(7, "0"c))
                vDados &= Microsoft.VisualBasic.Left(vNome_ControleIdentificacaoDadosCadastrais.ToString.Trim, 40).PadRight(40, " ")
                vDados &= Microsoft.VisualBasic.Left(vStatusRetificacao_ControleIdentificacaoDadosCadastrais.ToString.Trim, 1).PadRight(1, " ")
                vDados &= Microsoft.VisualBasic.Left(vCodigoAutenticacaoDigital_ControleIdentificacaoDadosCadastrais.ToString.Trim, 32).PadRight(32, " ")

                vValidar = String.Empty

                '---------------------------------------------------------------------------
                Dim vCodigoArquivo As String = "300"
                Dim vNumeroControle As String = "A47BD3"
                Dim vNumeroSequencia As String = "000000001"
                Dim vAnoMesElaboracao As String = Mid(vAnoMes, 3, 2) & Mid(vAnoMes, 5, 2)
                Dim vVersaoLeiaute As String = "06"
                Dim vTipoAto As String = "U"
                ' The act number is VerificarNome padded to 3, the same value used at the end of
                ' the file name.
                Dim vNumeroAto As String = VerificarNome.ToString.PadLeft(3, "0"c)
                Dim vTipoArquivo115 As String = vTipoArquivo.ToString.Trim
                Dim vNomeArquivo115 As String = NomeArquivoZip.ToString.Trim

                ' The concatenated header fields are hashed with GeraHash, and the first 32
                ' characters of that hash close the record. Any change to these values or their
                ' order changes the hash field.
                vValidar = vCodigoArquivo & vNumeroControle & vNumeroSequencia & vAnoMesElaboracao & vVersaoLeiaute & vTipoAto &
                           vNumeroAto & vTipoArquivo115 & vNomeArquivo115

                Dim vHash As String = GeraHash(vValidar).ToString.Trim
                '---------------------------------------------------------------------------

                vDados &= Microsoft.VisualBasic.Left(vCodigoArquivo, 3).PadRight(3, " ")
                vDados &= Microsoft.VisualBasic.Left(vNumeroControle, 6).PadRight(6, " ")
                vDados &= Microsoft.VisualBasic.Left(vNumeroSequencia, 9).ToString.PadLeft(9, "0"c)
                vDados &= Microsoft.VisualBasic.Left(vAnoMesElaboracao, 4).PadRight(4, " ")
                vDados &= Microsoft.VisualBasic.Left(vVersaoLeiaute, 2).PadRight(2, " ")
                ' "U" is padded to 3 characters as "U" followed by two spaces, matching the fixed
                ' part of the file name.
                vDados &= Microsoft.VisualBasic.Left(vTipoAto, 3).PadRight(3, " ")
                vDados &= Microsoft.VisualBasic.Left(vNumeroAto, 3).PadRight(3, " ")
                vDados &= Microsoft.VisualBasic.Left(vTipoArquivo115, 3).PadRight(3, " ")
                vDados &= Microsoft.VisualBasic.Left(vNomeArquivo115, 60).PadRight(60, " ")

                ' Four groups of one 9-digit and five 14-digit zero fields, followed by blank 32-
                ' and 64-character fields, fill the reserved part of the layout before the hash.
                vDados &= vCampoVazio.ToString.PadLeft(9, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)

                vDados &= vCampoVazio.ToString.PadLeft(9, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)

                vDados &= vCampoVazio.ToString.PadLeft(9, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)

                vDados &= vCampoVazio.ToString.PadLeft(9, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)
                vDados &= vCampoVazio.ToString.PadLeft(14, "0"c)

                vDados &= vCampoVazio.ToString.PadLeft(32, " "c)
                vDados &= vCampoVazio.ToString.PadLeft(64, " "c)
                vDados &= Microsoft.VisualBasic.Left(vHash, 32).PadRight(32, " ")

                '---------------------------------------------------------------------------------------------------------------
                '---------------------------------------------------------------------------------------------------------------
                '---------------------------------------------------------------------------------------------------------------

                vHashArquivo &= GeraHash(vDados).ToString.Trim.PadRight(32, " ")

                ' The record is written as a single line; PrintLine adds the line terminator.
                ' TAB(0) adds no leading spaces here.
                PrintLine(1, TAB(0), vDados)

                FileClose(1)

                ' The flag is set only after the file is closed, and the copy below runs only on
                ' this path.
                vContador = 1

                ' The backup copy is made after FileClose, so it contains the complete line.
                FileCopy(DiretorioIcms115 & "\" & NomeArquivo, DiretorioIcms115 & "\Backup\" & NomeArquivoBackup)

' Both the normal path and the no-invoice jumps arrive here. The flag decides between recording
' the file and reporting failure.
rstFechar:

                If vContador = 1 Then

                    ' The log receives the month as "MM/yyyy", the responsible person from the
                    ' combo, the current time, the directory and the generated file name.
                    InserirLog((Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)), GetValorComboBoxDDS(cmbResponsavel, 0), Now, txtDiretorio.Text.Trim, NomeArquivo)

                    ' When an existing file name is reused, any earlier control row with that
                    ' name, state and month is deleted first, so the insert below does not
                    ' duplicate it. If the delete fails, the file is removed and False is
                    ' returned.
                    If Not IsNumeric(VerificarNome) Then

                        sSQL = "DELETE FROM `config_bloco_c700_controle_identificacao` "
                        sSQL &= "WHERE nome_arquivo_controle_identificacao = '" & EscaparTextoSql(NomeArquivo) & "' And uf = '" & EscaparTextoSql(vEstado) & "' And ano_mes = '" & vAnoMes & "' "

                        If Not Executar(sSQL, True, True, 0) Then

                            MsgBox("Problemas ao salvar o log c700.", MsgBoxStyle.Exclamation, "Processo cancelado")

                            ExcluirArquivo(NomeArquivo)

                            Me.Cursor = Cursors.Default
                            GerarICMS115_Controle_Identificacao = False

                            Exit Function

                        End If

                    End If

                    ' The stored chave is the hash of the padded record hash, itself padded to 32
                    ' characters.
                    Dim vHashArquivo115 As String = GeraHash(vHashArquivo).ToString.Trim
                    vHashArquivo115 = vHashArquivo115.PadRight(32, " ")

                    '---------------------------------------------------------------------------------------------

                    sSQL = "INSERT INTO `config_bloco_c700_controle_identificacao` ("
                    sSQL &= "`ano_mes`, "
                    sSQL &= "`nome_arquivo_controle_identificacao`, "
                    sSQL &= "`chave`, "
                    sSQL &= "`tipo_arquivo`, "
                    sSQL &= "`numero_arquivo`,"
                    sSQL &= "`uf`,"
                    sSQL &= "`arquivo_gerado`"
                    sSQL &= ") VALUES ("
                    sSQL &= "'" & vAnoMes & "',"
                    sSQL &= "'" & EscaparTextoSql(NomeArquivo) & "', "
                    sSQL &= "'" & vHashArquivo115 & "', "
                    ' The first three characters of the selected file-type item must be numeric:
                    ' text starting with "001" gives 1. Anything else makes CInt throw, which the
                    ' outer Catch turns into a deleted file and an error message.
                    sSQL &= CInt(Mid(cmbTipoArquivo.SelectedItem, 1, 3)) & ", "
                    sSQL &= vNumeroArquivoGeradoBridevia & ", "
                    sSQL &= "'" & EscaparTextoSql(vUF) & "', "
                    ' arquivo_gerado is inserted as 1. A failed insert deletes the output file and
                    ' returns False, although the backup copy and the log entry already exist.
                    sSQL &= "1)"

                    If Not Executar(sSQL, True, True, 0) Then

                        MsgBox("Problemas ao salvar o log c700.", MsgBoxStyle.Exclamation, "Processo cancelado")

                        ExcluirArquivo(NomeArquivo)

                        Me.Cursor = Cursors.Default
                        GerarICMS115_Controle_Identificacao = False

                        Exit Function

                    End If

                    '---------------------------------------------------------------------------------------------

                    Try

                        ' The three configuration rows are flagged by their chave, so the next run
                        ' for this month skips them. Results are not checked, and any exception in
                        ' this block is swallowed, so the function still reports success.
                        sSQL = "UPDATE `config_bloco_c700` SET `arquivo_gerado` = 1 WHERE `chave` = '" & EscaparTextoSql(vCodigoAutenticacaoDigital_ControleIdentificacaoPredio) & "' "
                        Executar(sSQL, True, True, 0)

                        sSQL = "UPDATE `config_bloco_c700_det` SET `arquivo_gerado` = 1 WHERE `chave` = '" & EscaparTextoSql(vCodigoAutenticacaoDigital_ControleIdentificacaoVolumeTotalMasLivre) & "' "
                        Executar(sSQL, True, True, 0)

                        sSQL = "UPDATE `config_bloco_c700_dados_cadastrais` SET `arquivo_gerado` = 1 WHERE `chave` = '" & EscaparTextoSql(vCodigoAutenticacaoDigital_ControleIdentificacaoDadosCadastrais) & "' "
                        Executar(sSQL, True, True, 0)

                        ' The file number 0 is inserted when VerificarNome was not numeric. A
                        ' value outside Integer range makes CInt throw, which the empty Catch
                        ' absorbs.
                        sSQL = "INSERT INTO `contador_arquivos` (numero) VALUES (" & CInt(vNumeroArquivoGeradoBridevia) & ") "
                        Executar(sSQL, True, True, 0)

                    Catch ex As Exception

                    End Try

                    '---------------------------------------------------------------------------------------------

                    Me.Cursor = Cursors.Default
                    ' This is the only place that sets the result to True. It is reached after the
                    ' control row insert succeeded.
                    GerarICMS115_Controle_Identificacao = True

                    Exit Function

                Else

                    ' Reached through rstFechar when the invoice query failed or returned no rows.
                    MsgBox("Informações do arquivo de controle de identificação não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")

                    ExcluirArquivo(NomeArquivo)

                    Me.Cursor = Cursors.Default
                    GerarICMS115_Controle_Identificacao = False

                    Exit Function

                End If

            End If

        Catch ex As Exception

            ' Exceptions from anywhere in the body land here; the result stays False. The output
            ' file is deleted, but file 1 is not closed here.
            ExcluirArquivo(NomeArquivo)

            Me.Cursor = Cursors.Default
            Windows.Forms.MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Function

    ''' <summary>
    ''' Prepares text to sit inside single-quoted SQL literals. Backslashes are doubled first and
    ''' single quotes second, so "O'Brien\x" becomes "O''Brien\\x". Nothing is returned unchanged.
    ''' </summary>
    Private Shared Function EscaparTextoSql(ByVal vTexto As String) As String

        If vTexto Is Nothing Then Return vTexto

        Return vTexto.Replace("\", "\\").Replace("'", "''")

    End Function

End Class
