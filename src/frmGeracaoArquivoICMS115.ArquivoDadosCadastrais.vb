Imports ADODB
Imports System.IO
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Partial Public Class frmGeracaoArquivoICMS115
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the registration (cadastral) file for one state and the month in txtMesAno, one
    ''' fixed-width record per invoice. It returns True only after the file is written, backed up
    ''' and logged and its row is inserted in config_bloco_c700_dados_cadastrais. The early exit for
    ''' a missing CNPJ and the exception path both return the default False.
    ''' </summary>
    Public Function GerarICMS115_DadosCadastrais(ByVal vEstado As String) As Boolean
        Dim Num_Pos As Long
        Try
            Dim DadosReg As String = String.Empty
            Dim strSqlReg0000 As String = String.Empty
            Dim rsReg0000 As Recordset = New Recordset
            Dim Consulta As Integer = 0
            Dim MesAno As String = String.Empty
            Dim Mes As String = String.Empty
            Dim Ano As String = String.Empty
            Dim Dia As String = String.Empty
            Dim Txt_Chave As String = String.Empty
            Dim UF As String = String.Empty
            Dim cnpj As String = String.Empty
            Dim CodigoEstado As String = String.Empty
            Dim mesAnoSelecionado As String = String.Empty
            Dim NumeroConsumidor As Long = 0
            Dim NumeroUnidade As Long = 0
            Dim ClienteCod As String = String.Empty
            Dim ClienteCod_1 As String = String.Empty
            Dim ClienteCod_2 As String = String.Empty
            Dim ClienteCodigo As String = String.Empty
            Dim TipoUtilizacao As String = String.Empty
            Dim CodigoCPF_CNPJ As String = String.Empty
            Dim Inscricao As String = String.Empty
            Dim TelefoneMenor As String = String.Empty
            Dim TelefoneCliente As String = String.Empty
            Dim Cliente As String = String.Empty
            Dim CodigoEstadoFatura As String = String.Empty
            Dim CepImovel As String = String.Empty
            Dim NomeCidade As String = String.Empty
            Dim NomeBairro As String = String.Empty
            Dim EnderecoCliente As String = String.Empty
            Dim NumeroImovel As String = String.Empty
            Dim ComplementoLote As String = String.Empty
            Dim NumeroQuadra As String = String.Empty
            Dim NumeroLote As String = String.Empty
            Dim DataGeracao As String = String.Empty
            Dim NumeroNotaFiscal As Double = 0
            Dim CodMuni As Double = 0
            Dim Tam_Bairro As String
            Dim NumeroArquivo As Long = 0
            ' The default area code from configuration fills phone numbers that are missing or too
            ' short, further down.
            Dim Padrao_DDD = getConfig("dd.padrao", "")
            Dim ChaveArquivo As String
            mesAnoSelecionado = Format(txtMesAno.Text, "mm/yyyy")
            DiretorioIcms115 = txtDiretorio.Text.Trim
            UF = vEstado.ToString.Trim
            CodigoEstado = VerificaTipoArquivo(3, UF)
            cnpj = GetValorCampoTabela("`cnpj`", "`empresa`")
            ' Without the company CNPJ the file name cannot be built. The function stops before
            ' any directory, file or table is touched.
            If cnpj.Trim.Length = 0 Then
                MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                Exit Function
            End If

            ' A numeric result is a sequence number used in the file name. Anything else is taken
            ' as the whole file name below.
            VerificarNome = VerificarNomeArquivo(vEstado, "D")
            If IsNumeric(VerificarNome) Then
                NumeroArquivo = VerificarNome
            End If

            ' txtMesAno is read as MMYYYY: characters 1-2 are the month and 3-6 the year. CDate
            ' parses the "01/MM/YYYY" text with the current culture, so day-first order is
            ' assumed.
            Dim d = CDate("01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4))
            Mes = Strings.Right("00" & Month(d), 2)
            Ano = Strings.Right("0000" & Year(d), 4)
            ' Dia takes the last two digits of the year, not a day. It fills the YY slot of the
            ' file name.
            Dia = Strings.Right(Ano, 2)
            ' MesAno is "yyyyMM", matching nf.anomes_fat and the ano_mes column.
            MesAno = Ano & Mes

            mesAnoSelecionado = Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)

            Dim dataInicial = d
            Dim _14dias = dataInicial.AddMonths(1).AddDays(-1)
            Dim ano__ = Mid(Format(dataInicial, "dd/MM/yyyy"), 7, 4)
            Dim mes__ = Mid(Format(dataInicial, "dd/MM/yyyy"), 4, 2)
            Dim diasNoMes__ = Date.DaysInMonth(ano__, mes__)
            Dim ultimoDiaMesOrigem As String = ano__ & "-" & mes__ & "-01"
            Dim ultimoDiaMesDestino As String = ano__ & "-" & mes__ & "-" & diasNoMes__

            ' Sequential name layout: state 2, CNPJ 14, model "06", series "U" plus two spaces,
            ' YY, MM, CodigoEstado, "D", a dot and the sequence in three digits. Sequence 7, for
            ' example, ends in "D.007".
            If IsNumeric(VerificarNome) Then
                NomeArquivo = UF.PadLeft(2, "0")
                NomeArquivo &= cnpj.PadLeft(14, "0")
                NomeArquivo &= "06"
                NomeArquivo &= "U  "
                NomeArquivo &= Dia.PadLeft(2, "0")
                NomeArquivo &= Mes.PadLeft(2, "0")
                NomeArquivo &= CodigoEstado.ToString.Trim
                NomeArquivo &= "D"
                NomeArquivo &= "."
                NomeArquivo &= VerificarNome.ToString.PadLeft(3, "0")
            Else
                NomeArquivo = VerificarNome
            End If
            ' The backup name puts the VerificarNome value before the dot and ends in ".bak", for
            ' example "D007.bak".
            NomeArquivoBackup = UF.PadLeft(2, "0")
            NomeArquivoBackup &= cnpj.PadLeft(14, "0")
            NomeArquivoBackup &= "06"
            NomeArquivoBackup &= "U  "
            NomeArquivoBackup &= Dia.PadLeft(2, "0")
            NomeArquivoBackup &= Mes.PadLeft(2, "0")
            NomeArquivoBackup &= CodigoEstado.ToString.Trim
            NomeArquivoBackup &= "D"
            NomeArquivoBackup &= VerificarNome.ToString.PadLeft(3, "0")
            NomeArquivoBackup &= "."
            NomeArquivoBackup &= "bak"
            If Not Directory.Exists(DiretorioIcms115 & "\") Then
                Directory.CreateDirectory(DiretorioIcms115 & "\")
            End If
            If Not Directory.Exists(DiretorioIcms115 & "\Backup") Then
                Directory.CreateDirectory(DiretorioIcms115 & "\Backup")
            End If
            ' Files from an earlier run with the same names are removed, so the output and backup
            ' hold only this run.
            If File.Exists(DiretorioIcms115 & "\" & NomeArquivo) Then
                File.Delete(DiretorioIcms115 & "\" & NomeArquivo)
            End If
            If File.Exists(DiretorioIcms115 & "\Backup\" & NomeArquivoBackup) Then
                File.Delete(DiretorioIcms115 & "\Backup\" & NomeArquivoBackup)
            End If
            Me.Cursor = Cursors.WaitCursor
            Try
                ' File number 1 may still be open from a run that ended early. Closing it first
                ' lets FileOpen reuse the number, and the error raised when nothing is open is
                ' ignored.
                FileClose(1)
            Catch ex As Exception
            End Try
            FileOpen(1, DiretorioIcms115 & "\" & NomeArquivo, OpenMode.Output)

            ' Left joins keep invoices with no matching unit or consumer. Their columns come back
            ' null and fall to the defaults below. The name comes from consum when the invoice's
            ' consumer differs from the unit's own consumer, otherwise from the unit.
            strSqlReg0000 = "SELECT `nf`.`numnf`, `nf`.`mesano`, `nf`.`mesano_ref`, `nf`.`grupo`, `nf`.`zona`, `nf`.`livro`, "
            strSqlReg0000 &= "`nf`.`conta`, `nf`.`cons_id`, `nf`.`unid_id`, `nf`.`cpf_cnpj`, `nf`.`dataem`, `uc`.`lote`, `nf`.`ibge`, "
            strSqlReg0000 &= "IF(`nf`.`cons_id`<> `uc`.`cons_id`, `c`.`nome`,`uc`.`nome`) `nome`, `uc`.`fone`, `c`.`telefone`, `uc`.`cep`, `nf`.`uf`, `uc`.`cidade`, "
            strSqlReg0000 &= "`uc`.`bairro`, `uc`.`end`, `uc`.`numero`, `uc`.`complement`, `uc`.`quadra`, `uc`.`insc` "
            strSqlReg0000 &= "FROM `" & strBD_Faturamento & "`.`nf` `nf` "
            strSqlReg0000 &= "Left Join `" & strBD_Faturamento & "`.`uc_faturamento` `uc` ON(nf.zona = `uc`.zona And nf.livro = `uc`.livro And nf.conta = `uc`.conta) "
            strSqlReg0000 &= "Left Join `" & strBD_Faturamento & "`.`consum` `c` ON(`c`.`consreg` = `nf`.`cons_id`) "
            ' The ascending numnf order is required by the gap filling at the top of the loop.
            strSqlReg0000 &= "WHERE `nf`.`anomes_fat` = '" & MesAno & "' AND `nf`.`uf` =  '" & UF & "' ORDER BY `nf`.`numnf` ASC"

            If Consultar(strSqlReg0000, rsReg0000) Then
                If rsReg0000.State = ObjectStateEnum.adStateOpen Then
                    While Not rsReg0000.EOF
                        ' Num_Pos is the invoice number expected next and stays 0 before the first
                        ' row, so no gap filling happens there. After invoice 100, with the
                        ' current one 104, incluirChumbadoArquivoD is called for 101, 102 and 103.
                        ' DataGeracao still holds the previous invoice's date at this point.
                        If Num_Pos > 0 Then
                            While rsReg0000.Fields("numnf").Value > Num_Pos
                                incluirChumbadoArquivoD(Num_Pos, UF, DataGeracao)
                                Num_Pos += 1
                            End While
                        End If
                        TelefoneCliente = IIf(IsDBNull(rsReg0000.Fields("fone").Value) = True, "", rsReg0000.Fields("fone").Value)
                        TelefoneMenor = IIf(IsDBNull(rsReg0000.Fields("telefone").Value) = True, "", rsReg0000.Fields("telefone").Value)
                        ' The unit's phone wins. Without it the consumer's phone is discarded and
                        ' "0" is used, and the zero-stripping below then turns "0" into the
                        ' default area code.
                        If TelefoneCliente <> "" Then
                            TelefoneMenor = TelefoneCliente
                        Else : TelefoneMenor = "0"
                        End If
                        EnderecoCliente = Trim(IIf(IsDBNull(rsReg0000.Fields("end").Value) = True, "", rsReg0000.Fields("end").Value))
                        NumeroConsumidor = IIf(IsDBNull(rsReg0000.Fields("cons_id").Value) = True, 0, rsReg0000.Fields("cons_id").Value)
                        NumeroUnidade = IIf(IsDBNull(rsReg0000.Fields("unid_id").Value) = True, 0, rsReg0000.Fields("unid_id").Value)
                        ClienteCod_1 = Strings.Right("000" & Trim(IIf(IsDBNull(rsReg0000.Fields("zona").Value) = True, "0", rsReg0000.Fields("zona").Value)), 3).ToString.PadLeft(3, "0")
                        ClienteCod_2 = Strings.Right("00" & Trim(IIf(IsDBNull(rsReg0000.Fields("livro").Value) = True, "0", rsReg0000.Fields("livro").Value)), 2).ToString.PadLeft(2, "0")
                        ClienteCodigo = Strings.Right("000000" & Trim(IIf(IsDBNull(rsReg0000.Fields("conta").Value) = True, "0", rsReg0000.Fields("conta").Value)), 6).ToString.PadLeft(6, "0")
                        ClienteCod = ClienteCod_1 & ClienteCod_2 & ClienteCodigo
                        TipoUtilizacao = Trim(IIf(IsDBNull(rsReg0000.Fields("grupo").Value) = True, "B", rsReg0000.Fields("grupo").Value))
                        CodigoCPF_CNPJ = Trim(IIf(IsDBNull(rsReg0000.Fields("cpf_cnpj").Value) = True, "", rsReg0000.Fields("cpf_cnpj").Value))
                        ' DataGeracao is a String, so the date is turned into text in the current
                        ' culture. The Mid calls assume dd/MM/yyyy text and reorder it to
                        ' yyyyMMdd. A null date becomes the 1900-01-01 default.
                        DataGeracao = CDate(IIf(IsDBNull(rsReg0000.Fields("dataem").Value) = True, "1900-01-01", rsReg0000.Fields("dataem").Value))
                        DataGeracao = Mid(DataGeracao, 7, 4) & Mid(DataGeracao, 4, 2) & Mid(DataGeracao, 1, 2)
                        NumeroNotaFiscal = IIf(IsDBNull(rsReg0000.Fields("numnf").Value) = True, 0, rsReg0000.Fields("numnf").Value)
                        CodigoEstadoFatura = Trim(IIf(IsDBNull(rsReg0000.Fields("uf").Value) = True, "", rsReg0000.Fields("uf").Value))
                        ' Dashes are removed so the CEP fits the 8-digit field. A null CEP becomes
                        ' "0" and is zero-padded later.
                        CepImovel = Replace(Trim(IIf(IsDBNull(rsReg0000.Fields("cep").Value) = True, "0", rsReg0000.Fields("cep").Value)), "-", "")
                        NomeCidade = Trim(If(IsDBNull(rsReg0000.Fields("cidade").Value) = True, "", StrConv(rsReg0000.Fields("cidade").Value, vbProperCase)))
                        NomeBairro = Trim(IIf(IsDBNull(rsReg0000.Fields("bairro").Value) = True, "", rsReg0000.Fields("bairro").Value))
                        Tam_Bairro = Len(NomeBairro)
                        ' Substring is needed because the PadRight calls below never cut. A longer
                        ' neighbourhood would shift every later field.
                        If Tam_Bairro > 15 Then
                            NomeBairro = NomeBairro.Substring(0, 15)
                        End If
                        ' Double quotes are removed from the address before its length is checked.
                        EnderecoCliente = EnderecoCliente.Replace(Chr(34), "")
                        Tam_Bairro = Len(EnderecoCliente)
                        ' An address over 45 characters is cut. One under 4 characters gets "RES"
                        ' appended, so "AV" becomes "AVRES".
                        If Tam_Bairro > 45 Then
                            EnderecoCliente = EnderecoCliente.Substring(0, 45)
                        ElseIf Tam_Bairro < 4 Then
                            EnderecoCliente &= "RES"
                        End If
                        NumeroImovel = Trim(IIf(IsDBNull(rsReg0000.Fields("numero").Value) = True, "00000", rsReg0000.Fields("numero").Value))
                        ' "SN", "S/N" and empty become "00001". A null number becomes "00000" and
                        ' passes through unchanged.
                        If NumeroImovel = "SN" Or NumeroImovel = "S/N" Or NumeroImovel = "" Then
                            NumeroImovel = "00001"
                        End If

                        Tam_Bairro = Len(NumeroImovel)
                        If Tam_Bairro > 5 Then
                            NumeroImovel = NumeroImovel.Substring(0, 5)
                        End If
                        NumeroQuadra = Trim(IIf(IsDBNull(rsReg0000.Fields("quadra").Value) = True, "", rsReg0000.Fields("quadra").Value))
                        NumeroLote = Trim(IIf(IsDBNull(rsReg0000.Fields("lote").Value) = True, "", rsReg0000.Fields("lote").Value))
                        ComplementoLote = Trim(IIf(IsDBNull(rsReg0000.Fields("complement").Value) = True, "", rsReg0000.Fields("complement").Value))
                        ' Labels are added only when something precedes them. With complement
                        ' "CASA", quadra "3" and lote "5" the text is "CASA - QD: 3 - LT: 5", and
                        ' the 15-character cut leaves "CASA - QD: 3 - ". With an empty complement
                        ' the quadra is added without its label.
                        If Len(NumeroQuadra) > 0 Then : ComplementoLote = ComplementoLote & IIf(Len(ComplementoLote) > 0, " - QD: ", "") & NumeroQuadra : End If
                        If Len(NumeroLote) > 0 Then : ComplementoLote = ComplementoLote & IIf(Len(ComplementoLote) > 0, " - LT: ", "") & NumeroLote : End If
                        Tam_Bairro = Len(ComplementoLote)
                        If Tam_Bairro > 15 Then
                            ComplementoLote = ComplementoLote.Substring(0, 15)
                        End If
                        CodMuni = IIf(IsDBNull(rsReg0000.Fields("ibge").Value) = True, "0000000", rsReg0000.Fields("ibge").Value).ToString.Trim
                        ' Both a null and an empty registration become "ISENTO".
                        Inscricao = Trim(IIf(IsDBNull(rsReg0000.Fields("insc").Value) = True, "ISENTO", rsReg0000.Fields("insc").Value))
                        If Inscricao = "" Then
                            Inscricao = "ISENTO"
                        End If
                        ' Dashes and spaces are removed first. An empty result gets the default
                        ' area code twice, padded with zeros to 10.
                        TelefoneMenor = TelefoneMenor.Replace("-", "").Replace(" ", "")
                        If TelefoneMenor = "" Then
                            TelefoneMenor = Padrao_DDD & Padrao_DDD
                            TelefoneMenor = TelefoneMenor.ToString.Trim.PadRight(10, "0")
                        Else
                            ' Leading zeros are stripped before the area code is prepended. A
                            ' number under 10 digits gets the area code in front and zeros on the
                            ' right up to 10, but PadRight never cuts. With a two-digit area code,
                            ' a 9-digit number gives 11 characters. A number of 10 or more digits
                            ' gets the area code and is then cut to 10.
                            TelefoneMenor = TelefoneMenor.TrimStart("0")
                            If TelefoneMenor = "" Then
                                TelefoneMenor = Padrao_DDD & Padrao_DDD
                                TelefoneMenor = TelefoneMenor.ToString.Trim.PadRight(10, "0")
                            Else
                                Tam_Bairro = Len(TelefoneMenor)
                                If Tam_Bairro < 10 Then
                                    TelefoneMenor = Padrao_DDD & TelefoneMenor
                                    TelefoneMenor = TelefoneMenor.ToString.Trim.PadRight(10, "0")
                                Else
                                    TelefoneMenor = Padrao_DDD & TelefoneMenor
                                    TelefoneMenor = TelefoneMenor.Substring(0, 10)
                                End If
                            End If
                        End If

                        Cliente = Trim(IIf(IsDBNull(rsReg0000.Fields("nome").Value) = True, "", rsReg0000.Fields("nome").Value))
                        Tam_Bairro = Len(Cliente)

                        If Tam_Bairro > 35 Then
                            Cliente = Cliente.Substring(0, 35)
                        End If

                        DadosReg = String.Empty
                        ' Record layout: CPF/CNPJ 14, registration 14, name 35, address 45, number
                        ' 5, complement 15, CEP 8, neighbourhood 15, city 30, UF 2, phone 12,
                        ' client key 12, unit 12, 2 blanks, date 8, model 2, series 3, invoice
                        ' number 9, municipality code 7 and 5 blanks. The 32-character hash
                        ' follows. Padding never cuts, so only the fields cut above are sure to
                        ' keep their width.
                        DadosReg = CodigoCPF_CNPJ.ToString.Trim.PadLeft(14, "0")
                        DadosReg &= DesFormatar(Strings.Left(Inscricao.ToString.Trim, 14)).ToString.PadRight(14, " ")
                        DadosReg &= Cliente.ToString.Trim.PadRight(35, " ")
                        DadosReg &= EnderecoCliente.ToString.Trim.PadRight(45, " ")
                        DadosReg &= NumeroImovel.ToString.Trim.PadLeft(5, "0")
                        DadosReg &= ComplementoLote.ToString.Trim.PadRight(15, " ")
                        DadosReg &= CepImovel.ToString.Trim.PadLeft(8, "0")
                        DadosReg &= NomeBairro.ToString.Trim.PadRight(15, " ")
                        DadosReg &= NomeCidade.ToString.Trim.PadRight(30, " ")
                        DadosReg &= CodigoEstadoFatura.ToString.Trim.PadRight(2, " ")
                        DadosReg &= TelefoneMenor.ToString.Trim.PadRight(12, " ")
                        ' The key is zona, livro and conta padded to 3, 2 and 6 digits. Zona 7,
                        ' livro 3 and conta 1234, for example, give "00703001234", which is then
                        ' padded to 12.
                        DadosReg &= ClienteCod.ToString.Trim.PadLeft(12, "0")
                        DadosReg &= NumeroUnidade.ToString.Trim.PadLeft(12, "0")
                        DadosReg &= "".ToString.Trim.PadRight(2, " ")
                        DadosReg &= DataGeracao.ToString.PadLeft(8, " ")
                        DadosReg &= "06"
                        DadosReg &= "U  "
                        DadosReg &= CStr(NumeroNotaFiscal).ToString.PadLeft(9, "0")
                        DadosReg &= CStr(CodMuni).ToString.PadLeft(7, "0")
                        DadosReg &= "".ToString.Trim.PadRight(5, " ")
                        ' The line's own hash is computed over the record before it is appended.
                        DadosReg &= GeraHash(DadosReg).ToString.Trim.PadRight(32, " ")
                        ' This second hash covers the record with its appended hash. These hashes
                        ' are concatenated in write order and hashed again for the file key.
                        Txt_Chave &= GeraHash(DadosReg).ToString.Trim.PadRight(32, " ")
                        PrintLine(1, TAB(0), DadosReg)
                        ' The next expected invoice number is set only after the record is
                        ' written.
                        Num_Pos = rsReg0000.Fields("numnf").Value + 1
                        rsReg0000.MoveNext()
                    End While
                End If
                ' An open but empty result still counts as success, and the file then has no
                ' records.
                Consulta = 1
            Else : Consulta = 0 : GoTo Final
            End If
            ' Closing first flushes the output, so the backup copy holds the complete file.
            FileClose(1)
            FileCopy(DiretorioIcms115 & "\" & NomeArquivo, DiretorioIcms115 & "\Backup\" & NomeArquivoBackup)
Final:
            Try
                If rsReg0000 IsNot Nothing Then : rsReg0000.Close() : End If
            Catch ex As Exception
            End Try

            ' Only a successful query reaches the log and key rows. Otherwise the generated file
            ' is deleted.
            If Consulta = 1 Then
                Dim competencia As String = Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)
                InserirLog(competencia, GetValorComboBoxDDS(cmbResponsavel), Now, txtDiretorio.Text.Trim, NomeArquivo)
                ' For a fixed file name, rows with the same name, state and month are removed
                ' first, so a rerun replaces them. Sequential names keep their earlier rows.
                If Not IsNumeric(VerificarNome) Then
                    strSqlReg0000 = "DELETE FROM `config_bloco_c700_dados_cadastrais` "
                    strSqlReg0000 &= "WHERE nome_arquivo_dados_cadastrais = '" & NomeArquivo & "' And uf = '" & vEstado & "' And ano_mes = '" & MesAno & "' "
                    If Not Executar(strSqlReg0000) Then
                        MsgBox("Problemas ao salvar o log c700.", MsgBoxStyle.Exclamation, "Processo cancelado")
                        ExcluirArquivo(NomeArquivo)
                        Me.Cursor = Cursors.Default
                        Return False
                    End If
                End If
                ' The file key is the hash of all the concatenated line hashes. Changing the order
                ' or content of any line changes it.
                ChaveArquivo = GeraHash(Txt_Chave).ToString.Trim.PadRight(32, " ")
                strSqlReg0000 = "INSERT INTO config_bloco_c700_dados_cadastrais ("
                strSqlReg0000 &= "`ano_mes`, "
                strSqlReg0000 &= "`nome_arquivo_dados_cadastrais`, "
                strSqlReg0000 &= "`chave`, "
                strSqlReg0000 &= "`tipo_arquivo`, "
                strSqlReg0000 &= "`numero_arquivo`,"
                strSqlReg0000 &= "`uf`,"
                strSqlReg0000 &= "`arquivo_gerado`"
                strSqlReg0000 &= ") VALUES ("
                strSqlReg0000 &= MesAno & ","
                strSqlReg0000 &= "'" & NomeArquivo & "', "
                strSqlReg0000 &= "'" & ChaveArquivo & "', "
                ' tipo_arquivo comes from the first three characters of the selected item in
                ' cmbTipoArquivo, read as an integer.
                strSqlReg0000 &= CInt(Mid(cmbTipoArquivo.SelectedItem, 1, 3)) & ", "
                ' For a fixed name, the number after the last dot is used: "X.012" gives 12.
                ' Non-numeric text after the dot gives 0 through Val.
                strSqlReg0000 &= If(IsNumeric(VerificarNome), VerificarNome, CStr(Val(Mid(NomeArquivo, InStrRev(NomeArquivo, ".") + 1)))) & ", "
                strSqlReg0000 &= "'" & UF & "', "
                strSqlReg0000 &= "0)"

                ' If this insert fails, the file is deleted, but the log entry written above
                ' stays.
                If Not Executar(strSqlReg0000) Then
                    MsgBox("Problemas ao salvar o log c700.", MsgBoxStyle.Exclamation, "Processo cancelado")
                    ExcluirArquivo(NomeArquivo)
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                Me.Cursor = Cursors.Default
                Return True
            Else
                MsgBox("Informações do arquivo de dado(s) cadastrais do(s) destinatário(s) não localizado(s), não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                ExcluirArquivo(NomeArquivo)
                Me.Cursor = Cursors.Default
                Return False
            End If
        Catch ex As Exception
            ExcluirArquivo(NomeArquivo)
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
End Class
