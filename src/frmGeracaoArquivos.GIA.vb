Imports ADODB
Imports Modulos

Partial Public Class frmGeracaoArquivos
    Inherits System.Windows.Forms.Form

#Region "GIA"

    ''' <summary>
    ''' Writes the GIA file for the month in txtMesAno. The order is the header, then record 05 with
    ''' section counts, then records 07, 10, 14, 18, 20, 25 to 28, 30 and 31. Each section is
    ''' written only when its count or flag is above zero. A backup copy is made only after the
    ''' whole file is written.
    ''' </summary>
    Private Sub GerarArquivoGIA()
        ' Every step from the validations to the final message runs under this one handler, so an
        ' exception in any record section stops all later sections. Records already printed stay
        ' only until the handler deletes the output file.
        Try

            ' Sql is rebuilt from scratch for each section. Each section assigns it with "=" first
            ' and then appends with "&=", so text from an earlier query never carries over.
            Dim Sql As String = String.Empty
            ' This Recordset is created once and passed to every Consultar call. Each section
            ' closes it before the next query reuses it, and each close ignores its own error.
            Dim rst As New Recordset

            ' Each record is built up in tipoLinha by joining fixed-width fields in layout order
            ' and then written with PrintLine. It is set back to empty before every record, so
            ' fields from the previous line never leak into the next.
            Dim tipoLinha As String = String.Empty

            'Variáveis Notas Fiscais
            Dim entidade As Object
            ' dtEntrada holds the last day of the reference month. Every entrada query uses it as
            ' the upper bound of its Between, while the rpa queries use the DARE due date instead.
            Dim dtEntrada As Object

            ' IE, cnpj, cnae and regimeTributario are read from the Empresa row and passed through
            ' DesFormatar before being padded into record 05. A NULL column leaves the value empty
            ' until the "0" fallback further down.
            Dim IE As String = String.Empty
            Dim cnpj As String = String.Empty
            Dim cnae As String = String.Empty
            Dim regimeTributario As String = String.Empty
            Dim versao As String = String.Empty
            ' This holds the generation time as HHmmss. It is written into the header record right
            ' after the generation date.
            Dim msgDocumento As String = String.Empty
            ' The generation date as yyyyMMdd, taken from Today. It is the first variable field of
            ' the header record.
            Dim dataInicioDocumento As String = String.Empty
            ' cpr picks the DARE due date offset. It also accepts the "0" fallback, which leads to
            ' an empty due date and stops the run.
            Dim cpr As String = String.Empty
            ' This is declared as Object because it holds a Date for known CPR codes and an empty
            ' string otherwise. The interval check later tests its text form.
            Dim dataVencimentoDARE As Object
            ' A fixed 14-character value copied into record 05 as is. No padding is applied, so
            ' the layout relies on it keeping exactly 14 characters.
            Dim cnpjSoftware As String = "11111111000111"
            ' imunidade fills the six characters after the period in record 05. It holds either
            ' the yyyyMM period or six zeros, depending on the regime.
            Dim imunidade As String = String.Empty
            ' ramo is read from Empresa and later chooses which of the three record 30 branches
            ' runs, if any.
            Dim ramo As String = String.Empty

            'Variáveis Sessão 2
            Dim q07 As String = String.Empty
            ' q07, q10, q20, q30 and q31 hold counts as text. Every failed, empty or NULL count
            ' query sets them to "0", so the later CDbl gates never receive an empty string.
            Dim q10 As String = String.Empty
            Dim q20 As String = String.Empty
            Dim q30 As String = String.Empty
            Dim q31 As String = String.Empty
            Dim q05 As String = String.Empty
            ' q06 holds the ST flag of the current record 07 row. It is written without padding
            ' right after the record type.
            Dim q06 As String = String.Empty
            Dim q07Valor As String = String.Empty
            Dim q07Data As String = String.Empty
            Dim q07DataFim As String = String.Empty
            Dim q07DataVenc As String = String.Empty
            ' cfop10 holds the CFOP of the current record 10 row. Its first digit chooses how
            ' contábil and base are built and which final four-character field is written.
            Dim cfop10 As String = String.Empty
            Dim q10Contabil As String = String.Empty
            Dim q10BaseCalculo As String = String.Empty
            Dim q10Imposto As String = String.Empty
            Dim q10IsentasNT As String = String.Empty
            Dim q10OutrasDed As String = String.Empty
            Dim q10ImpRetST As String = String.Empty
            Dim q10ImpRetSubstitutoST As String = String.Empty
            Dim q10ImpRetSubstituido As String = String.Empty
            Dim q10Outros_impostos As String = String.Empty
            ' contarQtdeAba15 is reset to 0 before the record 10 loop and rewritten on every row.
            ' Its value after the loop is what decides whether the record 14 section runs.
            Dim contarQtdeAba15 As Integer = 0
            ' These are Objects because they first hold numeric sums and are then replaced by the
            ' formatted digit text written to record 10.
            Dim valorContabil10 As Object
            Dim baseCalculo10 As Object
            Dim q14CFOP As String = String.Empty
            Dim q14UF As String = String.Empty
            Dim q14IDUF As String = String.Empty
            Dim q14ValorContabil As String = String.Empty
            Dim q14BaseCalculo As String = String.Empty
            Dim q14ValorContabilNC As String = String.Empty
            Dim q14BaseCalculoNC As String = String.Empty
            Dim q14Imposto As String = String.Empty
            Dim q14OutrasDed As String = String.Empty
            Dim q14ImpCobradoST As String = String.Empty
            Dim q14Petroleo As String = String.Empty
            Dim q14Outros As String = String.Empty
            Dim q14Beneficio As String = String.Empty
            Dim q14NCM As String = String.Empty
            Dim q14ZonaFranca As String = String.Empty
            ' This counter is kept as text and increased through CDbl. It starts at "0" so the
            ' record 18 gate can convert it even when record 14 writes nothing.
            Dim q14QtdZonaFranca As String = "0"
            Dim q18Nota As String = String.Empty
            Dim q18Data As String = String.Empty
            Dim q18Valor As String = String.Empty
            Dim q18CNPJ As String = String.Empty
            Dim q18IdUF As String = String.Empty
            Dim q20Codigo As String = String.Empty
            Dim q20Valor As String = String.Empty
            Dim q20Operacao As String = String.Empty
            Dim q20TipoOperacao As String = String.Empty
            ' LinhaFL and LinhaOc hold the legal basis and occurrence texts of the current record
            ' 20 row, cut to their field widths before padding.
            Dim LinhaFL As String = String.Empty
            Dim LinhaOc As String = String.Empty
            ' This holds the authorization code of the current record 20 row. The query turns a
            ' missing code into 0 before it arrives here.
            Dim codigo_autorizacao20 As String = String.Empty
            Dim q25IE As String = String.Empty
            Dim q25Valor As String = String.Empty
            Dim q26IE As String = String.Empty
            Dim q26Nota As String = String.Empty
            Dim q26Data As String = String.Empty
            Dim q27Data_fim As String = String.Empty
            Dim q26Valor As String = String.Empty
            Dim q27IE As String = String.Empty
            Dim q27Nota As String = String.Empty
            Dim q27Valor As String = String.Empty
            Dim q28CodAut As String = String.Empty
            Dim q28Valor As String = String.Empty

            ' These four hold per-row flags written into record 20, each as "0" or "1" padded to
            ' four characters.
            Dim codSetorServ_quebra As String = String.Empty
            Dim reducao_quebra As String = String.Empty
            Dim valor_quebra_A As String = String.Empty
            Dim qtd_quebra_B As String = String.Empty
            ' These four are running counters kept as text. Each one gates one of records 25, 26,
            ' 27 and 28 and is increased through CDbl addition.
            Dim cociente_quebra As String = String.Empty
            Dim qtd_quebra_A As String = String.Empty
            Dim valor_quebra_B As String = String.Empty
            Dim qtd_quebra_C As String = String.Empty

            ' These hold the DIPAM code and the municipality code written into each record 30
            ' line.
            Dim codigo_dipam30 As String = String.Empty
            Dim cod_municipio30 As String = String.Empty

            ' Assigning DesFormatar's text to this Long converts it implicitly, so the CFOP range
            ' tests below compare numbers. A CFOP text that is not numeric throws into the outer
            ' handler.
            Dim cfop30 As Long = 0
            ' These count the record 30 rows whose CFOP fell in each of the three ranges. They
            ' start at 0 once per run and grow over the rows of the branch, which is why the
            ' record 30 averages are running averages.
            Dim qtdFaturado As Long = 0
            Dim qtdCociente As Long = 0
            Dim qtdProporcao As Long = 0

            ' These hold the contributor and non-contributor sums of contábil and base for the
            ' current record 10 row. They come from the numeric columns, not the text ones.
            Dim valor_base1 As Object
            Dim valor_base2 As Object
            Dim valor_base3 As Object
            Dim valor_base4 As Object

            ' These are Objects so that late-bound "+" and "/" work on whatever numeric type the
            ' driver returns for the record 30 columns.
            Dim base30 As Object
            Dim isentas30 As Object
            Dim outrasDed30 As Object
            Dim Imp_Faturado As Object
            Dim ValorCociente As Object
            Dim ValorProporcao As Object
            Dim vlQ26Valor As Object
            Dim valorTotal30 As Object
            Dim valor30 As Object

            Dim q31Codigo As String = String.Empty

            'Validações
            If txtMesAno.Text = String.Empty Then
                ' All three validations run before any folder or file is touched, so an early exit
                ' here leaves nothing on disk.
                MsgBox("É necessário informar o período para geração.", MsgBoxStyle.Exclamation, "Informação requerida")
                Exit Sub

            ElseIf Len(txtMesAno.Text) <> 6 Then
                ' Only the length is checked at this point. Wrong month or year digits surface
                ' later, when CDate builds the first day of the month.
                MsgBox("Competência em formato incorreto.", MsgBoxStyle.Exclamation, "ERRO")
                Exit Sub

            ElseIf cmbCPR.Text = String.Empty Then
                ' The CPR combo must have text. Its selected item supplies the four-character CPR
                ' code once the company row has been read.
                MsgBox("CPR é obrigatório para geração.", MsgBoxStyle.Exclamation, "Informação requerida")
                Exit Sub
            End If

            ' The stem is GIA_yyyyMMddHHmmss and is shared by the .prf file and its .bak copy. A
            ' second run in the same second reuses the name, which is why any existing file is
            ' deleted first.
            NomeArquivo = "GIA_" & Today.Year & Today.Month.ToString.PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            ' Hour, minute and second are each padded to two digits, so the name stem is always 18
            ' characters. Example: 2024-03-05 09:07:02 gives GIA_20240305090702.
            NomeArquivo += TimeOfDay.Hour.ToString.PadLeft(2, "0") & TimeOfDay.Minute.ToString.PadLeft(2, "0") & TimeOfDay.Second.ToString.PadLeft(2, "0")
            ' The stem is copied before any extension is added, so the .prf file and the .bak copy
            ' differ only in their extension.
            NomeArquivoBackup = NomeArquivo

            NomeArquivo += ".prf"
            NomeArquivoBackup += ".bak"

            ' CreateDirectory also builds any missing parent folders, so a deep Diretorio path
            ' needs no separate setup.
            If Not System.IO.Directory.Exists(Diretorio & "\") Then
                System.IO.Directory.CreateDirectory(Diretorio & "\")
            End If
            ' The Backup folder must exist before the FileCopy at the end. It is created here so
            ' that the copy never fails for a missing folder.
            If Not System.IO.Directory.Exists(Diretorio & "\Backup") Then
                System.IO.Directory.CreateDirectory(Diretorio & "\Backup")
            End If

            If System.IO.File.Exists(Diretorio & "\" & NomeArquivo) Then
                System.IO.File.Delete(Diretorio & "\" & NomeArquivo)
            End If
            If System.IO.File.Exists(Diretorio & "\Backup\" & NomeArquivoBackup) Then
                System.IO.File.Delete(Diretorio & "\Backup\" & NomeArquivoBackup)
            End If

            ' The header record carries the generation date as yyyyMMdd and the time as HHmmss.
            dataInicioDocumento = Today.Year & Today.Month.ToString.PadLeft(2, "0") & Today.Day.ToString.PadLeft(2, "0")
            ' Today and TimeOfDay are read again here rather than reused from the file name. If
            ' the clock moves on between the two reads, the header time can differ from the name.
            msgDocumento = TimeOfDay.Hour.ToString.PadLeft(2, "0") & TimeOfDay.Minute.ToString.PadLeft(2, "0") & TimeOfDay.Second.ToString.PadLeft(2, "0")

            ' versao fills the last four characters of the header record.
            versao = "0001"

            ' DesFormatar's result is expected to be six characters as MMyyyy. The Mid calls below
            ' take the month from positions 1 and 2 and the year from positions 3 to 6.
            q05 = DesFormatar(txtMesAno.Text)
            ' txtMesAno is read as MMyyyy. CDate builds the first day of that month in day-first
            ' form. An impossible month or year makes CDate throw, which ends in the outer
            ' handler.
            entidade = CDate("01/" & Mid(q05, 1, 2) & "/" & Mid(q05, 3, 4))

            ' From here on, q05 holds yyyyMM.
            q05 = Mid(q05, 3, 4) & Mid(q05, 1, 2)

            ' The last day of the month is the first of the next month minus one day, so month
            ' lengths and leap years come from the calendar.
            dtEntrada = entidade.AddMonths(1).AddDays(-1)
            ' This holds the reference period as yyyyMM for record 05. Example: txtMesAno "032024"
            ' gives "202403".
            q07DataFim = q05

            '*************************************************************************************
            '---- Arquivo Sessão 1
            '*************************************************************************************

            FileOpen(1, Diretorio & "\" & NomeArquivo, OpenMode.Output)

            ' The header record is always written first, before the company row is read. Every
            ' later failure therefore has to delete an already opened file.
            tipoLinha = String.Empty

            tipoLinha += "01" ' TIPO REGISTRO
            tipoLinha += "01" 'TIPO INFORMAÇÃO
            tipoLinha += dataInicioDocumento
            tipoLinha += msgDocumento
            ' After the date and time come three fixed four-character codes. With versao "0001"
            ' the header is 2+2+8+6+4+4+4 = 30 characters.
            tipoLinha += "0000"
            tipoLinha += "0210"
            tipoLinha += versao

            ' PrintLine ends each record with a line break, and TAB(0) starts it at the first
            ' column.
            PrintLine(1, TAB(0), tipoLinha)

            '**********************************************************************************************************

            Sql = "Select * From Empresa "

            ' Only the first Empresa row is used. The query must succeed, return rows and not be
            ' at EOF, or the run stops and the output file is deleted.
            If classMySQL.Consultar(Sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    If Not rst.EOF Then
                        ' Each company column is optional. A NULL value leaves the field empty,
                        ' and the empty value is replaced by "0" before record 05 is built.
                        If Not IsDBNull(rst.Fields("inscricao_estadual").Value) Then
                            IE = DesFormatar(rst.Fields("inscricao_estadual").Value)
                        End If

                        If Not IsDBNull(rst.Fields("cnpj").Value) Then
                            cnpj = DesFormatar(rst.Fields("cnpj").Value)
                        End If

                        If Not IsDBNull(rst.Fields("cnae").Value) Then
                            cnae = DesFormatar(rst.Fields("cnae").Value)
                        End If

                        If Not IsDBNull(rst.Fields("regime_tributario").Value) Then
                            regimeTributario = DesFormatar(rst.Fields("regime_tributario").Value)
                        End If

                        ' The padded and unpadded forms of the regime are both accepted. Regime 2
                        ' writes the reference period as yyyyMM, and any other regime writes six
                        ' zeros.
                        If regimeTributario = "02" Or regimeTributario = "2" Then
                            ' Regime 2 repeats the yyyyMM period in the field after the period
                            ' itself. Example: March 2024 gives "202403202403" in those twelve
                            ' characters.
                            imunidade = q05
                        Else 'quando for escrituração contábil não preencher o Q06
                            imunidade = "000000"
                        End If

                        ' The CPR is the first four characters of the selected item, so each item
                        ' text must start with the code.
                        cpr = Strings.Left(cmbCPR.SelectedItem, 4)
                        ' ramo is stripped by DesFormatar here. The record 30 section later
                        ' compares it after Trim and ToUpper.
                        If Not IsDBNull(rst.Fields("ramo").Value) Then
                            ramo = DesFormatar(rst.Fields("ramo").Value)
                        End If

                        ' An empty value becomes "0" through implicit conversion, and PadLeft then
                        ' fills its whole field with zeros in record 05.
                        If IE = String.Empty Then IE = 0
                        If cnpj = String.Empty Then cnpj = 0
                        If cnae = String.Empty Then cnae = 0
                        If regimeTributario = String.Empty Then regimeTributario = 0
                        If cpr = String.Empty Then cpr = 0

                    Else
                        ' The three failure paths show the same message, delete the output file
                        ' and leave the routine, so a run with no company data writes nothing.
                        MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                        ExcluirArquivo(NomeArquivo)
                        Exit Sub
                    End If
                Else
                    MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                    ExcluirArquivo(NomeArquivo)
                    Exit Sub
                End If
            Else
                MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                ExcluirArquivo(NomeArquivo)
                Exit Sub
            End If

            'Finaliza o RecordSet
            Try
                ' The same Recordset is reused by every query below, so it is closed after each
                ' one. A failure to close is ignored.
                If rst IsNot Nothing Then rst.Close()
            Catch ex As Exception
            End Try

            If cpr = String.Empty Then
                MsgBox("Informação de CPR não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                ExcluirArquivo(NomeArquivo)
                Exit Sub
            ElseIf cpr = "1031" Then
                ' Offsets count from the first day of the reference month. CPR 1031 gives day 5 of
                ' the next month, 1250 gives day 25, and 2100 or 2102 give day 10 of the month
                ' after next.
                dataVencimentoDARE = entidade.AddMonths(1).AddDays(4)
            ElseIf cpr = "1090" Then
                ' Example for March 2024: entidade is 2024-03-01, so CPR 1090 gives 2024-04-09 and
                ' CPR 1100 gives 2024-04-10.
                dataVencimentoDARE = entidade.AddMonths(1).AddDays(8)
            ElseIf cpr = "1100" Then
                dataVencimentoDARE = entidade.AddMonths(1).AddDays(9)
            ElseIf cpr = "1150" Then
                ' CPR 1150 gives day 15 and CPR 1160 gives day 16 of the month after the reference
                ' month.
                dataVencimentoDARE = entidade.AddMonths(1).AddDays(14)
            ElseIf cpr = "1160" Then
                dataVencimentoDARE = entidade.AddMonths(1).AddDays(15)
            ElseIf cpr = "1200" Then
                ' CPR 1200 gives day 20 and CPR 1210 gives day 21 of the next month.
                dataVencimentoDARE = entidade.AddMonths(1).AddDays(19)
            ElseIf cpr = "1210" Then
                dataVencimentoDARE = entidade.AddMonths(1).AddDays(20)
            ElseIf cpr = "1250" Then
                dataVencimentoDARE = entidade.AddMonths(1).AddDays(24)
            ElseIf cpr = "2100" Then
                ' AddMonths(2) runs before AddDays, so the year rolls over correctly. Example:
                ' November 2024 gives 2025-01-10 for both 2100 and 2102.
                dataVencimentoDARE = entidade.AddMonths(2).AddDays(9)
            ElseIf cpr = "2102" Then
                dataVencimentoDARE = entidade.AddMonths(2).AddDays(9)
            ElseIf cpr = "1220" Then
                ' CPR 1220 gives day 22 of the next month. It is listed after the others, but its
                ' position in the chain does not change the result.
                dataVencimentoDARE = entidade.AddMonths(1).AddDays(21)
            Else
                ' Any CPR not listed here leaves the due date empty, including the "0" fallback
                ' set above. An empty due date stops generation at the next check.
                dataVencimentoDARE = String.Empty
            End If


            'Intervalo para Não Gerar
            If entidade.ToString = String.Empty Or dataVencimentoDARE.ToString = String.Empty Then
                ' entidade is always a Date at this point, so its text is never empty. In practice
                ' only an empty due date from an unknown CPR reaches this message.
                MsgBox("Intervalo de datas incorreto, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                ExcluirArquivo(NomeArquivo)
                Exit Sub
            End If

            '*************************************************************************************
            '---- Arquivo Sessão 2 - Informações de Apuração
            '*************************************************************************************
            '---- Aba dados
            Sql = "Select Count(data_vencimento) As Q07 "
            ' Record 07 counts rpa rows whose due date lies from the first day of the reference
            ' month up to the DARE due date. This range can reach into the next months, unlike the
            ' entrada queries.
            Sql &= "From rpa "
            Sql &= "Where data_vencimento Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dataVencimentoDARE, "yyyy-MM-dd") & "' "

            ' Each failure or empty result in this chain sets the count to "0". That keeps record
            ' 05 well formed and later skips the record 07 section.
            If classMySQL.Consultar(Sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    If Not rst.EOF Then
                        If Not IsDBNull(rst.Fields("Q07").Value) Then
                            ' The count is passed through DesFormatar and kept as text. It is
                            ' padded to four digits in record 05 and converted with CDbl for the
                            ' gate.
                            q07 = DesFormatar(rst.Fields("Q07").Value)
                        Else
                            q07 = "0"
                        End If
                    Else
                        q07 = "0"
                    End If
                Else
                    q07 = "0"
                End If
            Else
                q07 = "0"
            End If

            'Finaliza o RecordSet
            Try
                If rst IsNot Nothing Then rst.Close()
            Catch ex As Exception
            End Try

            '---- Aba 10
            Sql = "Select Count(Distinct(n.cfop)) As Q10 "
            ' The inner join with entrada_det means entries without detail rows add no CFOP to
            ' this count.
            Sql &= "From entrada n "
            Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
            ' Between includes both ends, so entries are taken from the first to the last day of
            ' the month.
            Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "

            If classMySQL.Consultar(Sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    If Not rst.EOF Then
                        If Not IsDBNull(rst.Fields("Q10").Value) Then
                            q10 = DesFormatar(rst.Fields("Q10").Value)
                        Else
                            q10 = "0"
                        End If
                    Else
                        q10 = "0"
                    End If
                Else
                    q10 = "0"
                End If
            Else
                q10 = "0"
            End If

            'Finaliza o RecordSet
            Try
                If rst IsNot Nothing Then rst.Close()
            Catch ex As Exception
            End Try

            '---- Aba 20
            Sql = "Select Count(Distinct(ost.codigo_sub_item)) As Q20 "
            ' This counts distinct ST sub-item codes among the month's details linked to an
            ' occurrence. It gates record 20 and matches that query's filter.
            Sql &= "From entrada n "
            Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
            Sql &= "Inner Join ocorrencias_st ost ON ost.id = np.id_ocorrencias_st "
            Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
            Sql &= "And Ifnull(np.id_ocorrencias_st,0) <> 0 "

            If classMySQL.Consultar(Sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    If Not rst.EOF Then
                        If Not IsDBNull(rst.Fields("Q20").Value) Then
                            q20 = DesFormatar(rst.Fields("Q20").Value)
                        Else
                            q20 = "0"
                        End If
                    Else
                        q20 = "0"
                    End If
                Else
                    q20 = "0"
                End If
            Else
                q20 = "0"
            End If

            'Finaliza o RecordSet
            Try
                If rst IsNot Nothing Then rst.Close()
            Catch ex As Exception
            End Try

            '---- Aba 30
            Sql = "Select Count(Distinct(n.codigo_dipam)) As Q30 "
            ' This count also joins ocorrencias_st, just as the record 30 queries do. Only entries
            ' with an ST-linked detail and a DIPAM code are counted.
            Sql &= "From entrada n "
            Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
            Sql &= "Inner Join ocorrencias_st ost ON ost.id = np.id_ocorrencias_st "
            Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
            Sql &= "And Ifnull(n.codigo_dipam,0) <> 0 "

            If classMySQL.Consultar(Sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    If Not rst.EOF Then
                        If Not IsDBNull(rst.Fields("Q30").Value) Then
                            q30 = DesFormatar(rst.Fields("Q30").Value)
                        Else
                            q30 = "0"
                        End If
                    Else
                        q30 = "0"
                    End If
                Else
                    q30 = "0"
                End If
            Else
                q30 = "0"
            End If

            'Finaliza o RecordSet
            Try
                If rst IsNot Nothing Then rst.Close()
            Catch ex As Exception
            End Try

            '---- Aba 31
            Sql = "Select Count(Distinct(n.codigo_re)) As Q31 "
            ' Unlike records 20 and 30, this count needs no ST occurrence. Any entry in the month
            ' with a detail row and a nonzero codigo_re counts.
            Sql &= "From entrada n "
            Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
            Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
            Sql &= "And Ifnull(n.codigo_re,0) <> 0 "

            If classMySQL.Consultar(Sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    If Not rst.EOF Then
                        If Not IsDBNull(rst.Fields("Q31").Value) Then
                            q31 = DesFormatar(rst.Fields("Q31").Value)
                        Else
                            q31 = "0"
                        End If
                    Else
                        q31 = "0"
                    End If
                Else
                    q31 = "0"
                End If
            Else
                q31 = "0"
            End If

            'Finaliza o RecordSet
            Try
                If rst IsNot Nothing Then rst.Close()
            Catch ex As Exception
            End Try

            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '---- Aba 05
            tipoLinha = String.Empty

            ' PadLeft and PadRight only pad. A value longer than its width is written whole and
            ' shifts every later field, so the fixed layout holds only while each value fits.
            tipoLinha += "05" ' TIPO REGISTRO
            ' Each identity field has a fixed width: IE 12, CNPJ 14, CNAE 7 and regime 2. When
            ' every value fits, record 05 is 165 characters long.
            tipoLinha += IE.PadLeft(12, "0")
            tipoLinha += cnpj.PadLeft(14, "0")
            tipoLinha += cnae.PadLeft(7, "0")
            tipoLinha += regimeTributario.PadLeft(2, "0")
            ' q07DataFim is the yyyyMM period and imunidade follows it. For regime 2 the two
            ' fields carry the same six digits.
            tipoLinha += q07DataFim
            tipoLinha += imunidade
            tipoLinha += "01" 'Versão do layout: 01
            tipoLinha += "1" 'Indicador de arquivo substitutivo: 1
            tipoLinha += "0" 'Retificação ou substituição do arquivo original: 0 
            tipoLinha += "0".PadLeft(15, "0") 'Número do declaração 0
            tipoLinha += "0".PadLeft(15, "0") 'Número de referência do arquivo original 0
            tipoLinha += cnpjSoftware
            tipoLinha += "0" 'Indicador de pagamento parcelado
            tipoLinha += "0".PadLeft(15, "0") 'Valor de pagamento parcelado 0 
            tipoLinha += "0".PadLeft(32, "0") 'Número de controle 0
            ' Each count takes four digits. The same counts decide whether records 07, 10, 20, 30
            ' and 31 are written below.
            tipoLinha += q07.PadLeft(4, "0")
            tipoLinha += q10.PadLeft(4, "0")
            tipoLinha += q20.PadLeft(4, "0")
            tipoLinha += q30.PadLeft(4, "0")
            tipoLinha += q31.PadLeft(4, "0")

            PrintLine(1, TAB(0), tipoLinha)
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '---- Aba 06
            If CDbl(q07) > 0 Then
                ' Ifnull makes a missing ST flag group as 0, so it is written as "0" rather than
                ' dropped.
                Sql = "Select Ifnull(substituicao_tributaria,0) As ST, "
                ' The sum is cast to text with "." as the decimal point, so it reaches the client
                ' as text rather than as a culture-formatted number.
                Sql &= "Replace(Cast(Sum(Ifnull(icms_apurado, 0)) As Char(13)),',','.') As Valor, "
                Sql &= "data_vencimento "
                Sql &= "From rpa "
                Sql &= "Where data_vencimento Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dataVencimentoDARE, "yyyy-MM-dd") & "' "
                ' This writes one record 07 line per ST flag and due date pair.
                Sql &= "Group By substituicao_tributaria, data_vencimento "

                If classMySQL.Consultar(Sql, rst, True, True) Then
                    While Not rst.EOF
                        ' The flag is appended without padding, so the record 07 layout assumes a
                        ' single character. With one character the record is 2+1+15+8 = 26 long.
                        q06 = rst.Fields("ST").Value

                        ' The sum arrives as text with "." as decimal point. Any comma left after
                        ' DesFormatar is removed before the value is left-padded to fifteen
                        ' characters.
                        q07Valor = Replace(DesFormatar(rst.Fields("valor").Value.ToString), ",", "")

                        ' The date text is read as dd/MM/yyyy and rearranged below into yyyyMMdd.
                        q07Data = CDate(rst.Fields("data_vencimento").Value.ToString)
                        ' Example: a due date shown as "05/04/2024" gives "20240405".
                        q07DataVenc = Mid(q07Data, 7, 4) & Mid(q07Data, 4, 2) & Mid(q07Data, 1, 2)

                        tipoLinha = String.Empty

                        tipoLinha += "07" ' TIPO REGISTRO
                        tipoLinha += q06
                        tipoLinha += q07Valor.PadLeft(15, "0")
                        tipoLinha += q07DataVenc

                        PrintLine(1, TAB(0), tipoLinha)
                        ' Each pass writes one line and then advances. The loop ends at EOF and
                        ' does not depend on the earlier count.
                        rst.MoveNext()
                    End While
                End If

                'Finaliza o RecordSet
                Try
                    If rst IsNot Nothing Then rst.Close()
                Catch ex As Exception
                End Try
            End If
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '
            '---- Aba 10
            If CDbl(q10) > 0 Then

                ' The inner join with the cfop table drops entries whose CFOP is not in that
                ' table, so the number of lines written can be smaller than the count in record
                ' 05.
                Sql = "Select p.cfop, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.valor_contabil, 0)) As Char(13)),',','.') As valor_contabil, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.base_calculo, 0)) As Char(13)),',','.') As base_calculo, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.totalTributos, 0)) As Char(13)),',','.') As imposto, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.isentas_nao_trib, 0)) As Char(13)),',','.') As isentas_nao_trib, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.outras_ded, 0)) As Char(13)),',','.') As outras_ded, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.vICMSSTRet, 0)) As Char(13)),',','.') As imposto_retido_st, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.imp_ret_substituto_st, 0)) As Char(13)),',','.') As imp_ret_substituto_st, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.imp_ret_substituido, 0)) As Char(13)),',','.') As imp_ret_substituido, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.outros_impostos, 0)) As Char(13)),',','.') As outros_impostos, "
                ' The contributor and non-contributor sums are fetched again as plain numbers, so
                ' that the CFOP-6 branch can add them before formatting.
                Sql &= "Sum(Ifnull(np.valor_contabil, 0)) As valor_contabil10, "
                Sql &= "Sum(Ifnull(np.base_calculo, 0)) As base_calculo10, "
                Sql &= "Sum(Ifnull(np.valor_contabil_nao_contribuinte, 0)) As valor_contabil_nao_contr10, "
                Sql &= "Sum(Ifnull(np.base_calculo_nao_contribuinte, 0)) As base_calculo_nao_contr10 "
                Sql &= "From entrada n "
                Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
                Sql &= "Inner Join cfop p ON n.cfop = p.cfop "
                Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
                Sql &= "Group By p.cfop "

                If classMySQL.Consultar(Sql, rst, True, True) Then
                    ' The flag is cleared once before the loop and then rewritten on every row.
                    ' The record 14 gate sees the value left by the last row.
                    contarQtdeAba15 = 0

                    While Not rst.EOF
                        ' cfop10 is used as text. Its first character chooses both the contábil
                        ' and base source and the final four-character field.
                        cfop10 = rst.Fields("cfop").Value

                        q10Contabil = Replace(DesFormatar(rst.Fields("valor_contabil").Value.ToString), ",", "")
                        q10BaseCalculo = Replace(DesFormatar(rst.Fields("base_calculo").Value.ToString), ",", "")
                        q10Imposto = Replace(DesFormatar(rst.Fields("imposto").Value.ToString), ",", "")
                        q10IsentasNT = Replace(DesFormatar(rst.Fields("isentas_nao_trib").Value.ToString), ",", "")
                        q10OutrasDed = Replace(DesFormatar(rst.Fields("outras_ded").Value.ToString), ",", "")
                        q10ImpRetST = Replace(DesFormatar(rst.Fields("imposto_retido_st").Value.ToString), ",", "")
                        q10ImpRetSubstitutoST = Replace(DesFormatar(rst.Fields("imp_ret_substituto_st").Value.ToString), ",", "")
                        q10ImpRetSubstituido = Replace(DesFormatar(rst.Fields("imp_ret_substituido").Value.ToString), ",", "")
                        q10Outros_impostos = Replace(DesFormatar(rst.Fields("outros_impostos").Value.ToString), ",", "")

                        valor_base1 = rst.Fields("valor_contabil10").Value
                        valor_base2 = rst.Fields("base_calculo10").Value

                        valor_base3 = rst.Fields("valor_contabil_nao_contr10").Value
                        valor_base4 = rst.Fields("base_calculo_nao_contr10").Value

                        ' Rows starting with 2 or 6 set the flag to 1 here, and the later
                        ' increment raises it to 2. Every other row sets it to 0.
                        If Mid(cfop10, 1, 1) = "2" Or Mid(cfop10, 1, 1) = "6" Then
                            contarQtdeAba15 = 1
                        Else
                            contarQtdeAba15 = 0
                        End If

                        ' For CFOPs starting with 6, contábil and base add the non-contributor
                        ' sums to the contributor sums. All CFOPs take the numeric columns, which
                        ' then go through FormatNumber.
                        If Mid(cfop10, 1, 1) = "2" Then
                            valorContabil10 = valor_base1
                            baseCalculo10 = valor_base2
                        ElseIf Mid(cfop10, 1, 1) = "6" Then
                            ' The "+" works on the numeric column values. Example: contributor
                            ' 1000.00 and non-contributor 250.00 give 1250.00, written as
                            ' "000000000125000".
                            valorContabil10 = valor_base1 + valor_base3
                            baseCalculo10 = valor_base2 + valor_base4
                        Else
                            valorContabil10 = valor_base1
                            baseCalculo10 = valor_base2
                        End If

                        ' FormatNumber fixes two decimals, and both separators are then stripped,
                        ' so the value becomes whole cents whatever the culture. Example: 1234.5
                        ' gives "1.234,50" or "1,234.50", and both end as "123450".
                        valorContabil10 = FormatNumber(valorContabil10, 2)
                        valorContabil10 = Replace(valorContabil10, ".", "")
                        valorContabil10 = Replace(valorContabil10, ",", "")

                        baseCalculo10 = FormatNumber(baseCalculo10, 2)
                        baseCalculo10 = Replace(baseCalculo10, ".", "")
                        baseCalculo10 = Replace(baseCalculo10, ",", "")

                        tipoLinha = String.Empty

                        ' With every value fitting, record 10 is 2+6+9*15+4 = 147 characters long.
                        tipoLinha += "10" ' TIPO REGISTRO
                        ' The CFOP is padded on the right with zeros. Example: "5102" becomes
                        ' "510200".
                        tipoLinha += cfop10.PadRight(6, "0")
                        tipoLinha += valorContabil10.PadLeft(15, "0")
                        tipoLinha += baseCalculo10.PadLeft(15, "0")
                        tipoLinha += q10Imposto.PadLeft(15, "0")
                        tipoLinha += q10IsentasNT.PadLeft(15, "0")
                        tipoLinha += q10OutrasDed.PadLeft(15, "0")
                        tipoLinha += q10ImpRetST.PadLeft(15, "0")
                        tipoLinha += q10ImpRetSubstitutoST.PadLeft(15, "0")
                        tipoLinha += q10ImpRetSubstituido.PadLeft(15, "0")
                        tipoLinha += q10Outros_impostos.PadLeft(15, "0")

                        ' The last four characters mark interstate CFOPs. Rows starting with 2 or
                        ' 6 get "0001" unless the regime is 4, and every other row gets "0000".
                        If Mid(cfop10, 1, 1) = "2" Or Mid(cfop10, 1, 1) = "6" Then
                            contarQtdeAba15 += 1
                            ' The regime is checked in both the padded and unpadded form.
                            If regimeTributario = "04" Or regimeTributario = "4" Then
                                ' Regime 4 writes "0000" even for CFOPs starting with 2 or 6. It
                                ' also skips the record 14 section below.
                                tipoLinha += "0000"
                            Else
                                tipoLinha += "0001"
                            End If
                        Else
                            tipoLinha += "0000"
                        End If

                        PrintLine(1, TAB(0), tipoLinha)
                        ' Each grouped CFOP row writes exactly one record 10 line before
                        ' advancing.
                        rst.MoveNext()
                    End While
                End If

                'Finaliza o RecordSet
                Try
                    If rst IsNot Nothing Then rst.Close()
                Catch ex As Exception
                End Try
            End If

            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '
            '---- Aba 14

            If contarQtdeAba15 > 0 Then
                ' "04" is folded into "4" so the next test needs one comparison. Record 05 has
                ' already been written, so this change does not reach the file.
                If regimeTributario = "04" Or regimeTributario = "4" Then
                    regimeTributario = "4"
                End If

                ' Regime 4 writes no record 14 lines at all. Any other regime, including the "0"
                ' fallback, runs the query below.
                If regimeTributario <> "4" Then
                    ' Unlike record 10, this query does not join the cfop table, and it splits the
                    ' sums further by NCM and by the entry's state text.
                    Sql = "Select n.cfop As cfop, "
                    Sql &= "Replace(Cast(Sum(Ifnull(np.valor_contabil, 0)) As Char(13)),',','.') As valor_contabil, "
                    Sql &= "Replace(Cast(Sum(Ifnull(np.base_calculo, 0)) As Char(13)),',','.') As base_calculo, "
                    Sql &= "Replace(Cast(Sum(Ifnull(np.valor_contabil_nao_contribuinte, 0)) As Char(13)),',','.') As valor_contabil_nao_contribuinte, "
                    Sql &= "Replace(Cast(Sum(Ifnull(np.base_calculo_nao_contribuinte, 0)) As Char(13)),',','.') As base_calculo_nao_contribuinte, "
                    Sql &= "Replace(Cast(Sum(Ifnull(np.totalTributos, 0)) As Char(13)),',','.') As imposto, "
                    Sql &= "Replace(Cast(Sum(Ifnull(np.outras_ded, 0)) As Char(13)),',','.') As outras_ded, "
                    Sql &= "Replace(Cast(Sum(Ifnull(np.vICMSSTRet, 0)) As Char(13)),',','.') As imposto_cobrado_st, "
                    Sql &= "np.id_ncm As ncm, "
                    Sql &= "n.descricao_estado As UF "
                    Sql &= "From entrada n "
                    Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
                    Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
                    ' This writes one record 14 line per combination of CFOP, NCM and state.
                    Sql &= "Group By n.cfop, np.id_ncm, n.descricao_estado "

                    If classMySQL.Consultar(Sql, rst, True, True) Then
                        While Not rst.EOF
                            ' All amounts here are kept as the text sums from the query, with "."
                            ' as decimal point. They are shaped only when the line is assembled.
                            q14CFOP = rst.Fields("cfop").Value

                            q14ValorContabil = rst.Fields("valor_contabil").Value
                            q14BaseCalculo = rst.Fields("base_calculo").Value

                            q14ValorContabilNC = rst.Fields("valor_contabil_nao_contribuinte").Value
                            q14BaseCalculoNC = rst.Fields("base_calculo_nao_contribuinte").Value

                            q14Imposto = rst.Fields("imposto").Value
                            q14OutrasDed = rst.Fields("outras_ded").Value

                            q14ImpCobradoST = rst.Fields("imposto_cobrado_st").Value

                            q14NCM = rst.Fields("ncm").Value

                            q14UF = rst.Fields("uf").Value 'Estado

                            ' Both columns start from the ST amount here, before the zeroing step
                            ' below clears q14ImpCobradoST for CFOPs not starting with 6. This
                            ' lets a CFOP starting with 2 still carry the ST amount in the
                            ' petroleum or other column. Moving these two assignments below that
                            ' zeroing changes the output.
                            q14Petroleo = q14ImpCobradoST
                            q14Outros = q14ImpCobradoST

                            ' The codes are not in alphabetical order of the abbreviations (GO is
                            ' 10, RJ is 22, MS is 28), so each pair must be kept exactly as
                            ' listed.
                            If q14UF = "AC" Then
                                ' q14IDUF is not cleared between rows. A state text outside this
                                ' list keeps the previous row's code, or stays empty on the first
                                ' row, which shortens the line.
                                q14IDUF = "01"
                            ElseIf q14UF = "AL" Then
                                q14IDUF = "02"
                            ElseIf q14UF = "AP" Then
                                q14IDUF = "03"
                            ElseIf q14UF = "AM" Then
                                q14IDUF = "04"
                            ElseIf q14UF = "BA" Then
                                q14IDUF = "05"
                            ElseIf q14UF = "CE" Then
                                q14IDUF = "06"
                            ElseIf q14UF = "DF" Then
                                q14IDUF = "07"
                            ElseIf q14UF = "ES" Then
                                q14IDUF = "08"
                            ElseIf q14UF = "GO" Then
                                q14IDUF = "10"
                            ElseIf q14UF = "MA" Then
                                q14IDUF = "12"
                            ElseIf q14UF = "MT" Then
                                q14IDUF = "13"
                            ElseIf q14UF = "MS" Then
                                q14IDUF = "28"
                            ElseIf q14UF = "MG" Then
                                q14IDUF = "14"
                            ElseIf q14UF = "PA" Then
                                q14IDUF = "15"
                            ElseIf q14UF = "PB" Then
                                q14IDUF = "16"
                            ElseIf q14UF = "PR" Then
                                q14IDUF = "17"
                            ElseIf q14UF = "PE" Then
                                q14IDUF = "18"
                            ElseIf q14UF = "PI" Then
                                q14IDUF = "19"
                            ElseIf q14UF = "RJ" Then
                                q14IDUF = "22"
                            ElseIf q14UF = "RN" Then
                                q14IDUF = "20"
                            ElseIf q14UF = "RS" Then
                                q14IDUF = "21"
                            ElseIf q14UF = "RO" Then
                                q14IDUF = "23"
                            ElseIf q14UF = "RR" Then
                                q14IDUF = "24"
                            ElseIf q14UF = "SC" Then
                                q14IDUF = "25"
                            ElseIf q14UF = "SP" Then
                                q14IDUF = "26"
                            ElseIf q14UF = "SE" Then
                                q14IDUF = "27"
                            ElseIf q14UF = "TO" Then
                                q14IDUF = "29"
                            End If

                            'Zerar registros vindos de outras cfop
                            If Mid(q14CFOP, 1, 1) <> "2" And Mid(q14CFOP, 1, 1) <> "6" Then
                                ' CFOPs starting with 2 or 6 keep contábil, tax and other
                                ' deductions. Every other CFOP writes zeros in those three fields.
                                q14ValorContabil = "0"
                                q14Imposto = "0"
                                q14OutrasDed = "0"
                            End If

                            ' Base, the two non-contributor sums and the ST-charged amount are
                            ' kept only for CFOPs starting with 6.
                            If Mid(q14CFOP, 1, 1) <> "6" Then
                                q14BaseCalculo = "0"
                                q14ValorContabilNC = "0"
                                q14BaseCalculoNC = "0"
                                q14ImpCobradoST = "0"
                            End If

                            ' For these two NCMs, the ST amount goes to the petroleum column, and
                            ' only for CFOPs starting with 2. The other column is zeroed. For
                            ' every other NCM it is the reverse: the amount goes to the other
                            ' column, again only for CFOPs starting with 2.
                            If q14NCM = "27090010" Or q14NCM = "27160000" Then
                                ' For these two NCMs the petroleum column keeps the ST amount only
                                ' for CFOPs starting with 2.
                                If Mid(q14CFOP, 1, 1) <> "2" Then
                                    q14Petroleo = "0"
                                End If

                                q14Outros = "0"
                            Else
                                If Mid(q14CFOP, 1, 1) <> "2" Then
                                    q14Outros = "0"
                                End If

                                q14Petroleo = "0"
                            End If

                            ' 6107 and 6108 never get the benefit flag. Any other CFOP starting
                            ' with 6 gets "1", and CFOPs starting with anything else get "0".
                            ' The zona franca flag is per line too: "0" unless set below.
                            q14ZonaFranca = "0"
                            ' Example: CFOP 6102 from AM gives benefit "1" and zona franca "1".
                            ' CFOP 6107 gives "0" for both, and CFOP 5102 also gives "0" for both.
                            If q14CFOP = "6107" Or q14CFOP = "6108" Then
                                q14Beneficio = "0"
                            Else
                                If Mid(q14CFOP, 1, 1) = "6" Then
                                    q14Beneficio = "1"

                                    ' In the table above, state IDs 01, 03, 04, 23 and 24 are AC,
                                    ' AP, AM, RO and RR. These are the same five states the record
                                    ' 18 query filters on.
                                    If q14IDUF = "01" Or q14IDUF = "03" Or q14IDUF = "04" Or q14IDUF = "23" Or q14IDUF = "24" Then
                                        q14ZonaFranca = "1"
                                        ' The counter is kept as text. CDbl plus 1 is converted
                                        ' back implicitly, so three flagged lines leave "3".
                                        q14QtdZonaFranca = CDbl(q14QtdZonaFranca) + CDbl(1)
                                    Else
                                        q14ZonaFranca = "0"
                                    End If
                                Else
                                    q14Beneficio = "0"
                                End If
                            End If

                            tipoLinha = String.Empty

                            ' With every value fitting, record 14 is 2+2+9*15+1+1 = 141 characters
                            ' long.
                            tipoLinha += "14" ' TIPO REGISTRO
                            tipoLinha += q14IDUF
                            ' Only the decimal point is removed, leaving the digits. Example:
                            ' "1234.56" becomes "123456" and then "000000000123456".
                            tipoLinha += Replace(q14ValorContabil, ".", "").PadLeft(15, "0")
                            tipoLinha += Replace(q14BaseCalculo, ".", "").PadLeft(15, "0")
                            tipoLinha += Replace(q14ValorContabilNC, ".", "").PadLeft(15, "0")
                            tipoLinha += Replace(q14BaseCalculoNC, ".", "").PadLeft(15, "0")
                            tipoLinha += Replace(q14Imposto, ".", "").PadLeft(15, "0")
                            tipoLinha += Replace(q14OutrasDed, ".", "").PadLeft(15, "0")
                            tipoLinha += Replace(q14ImpCobradoST, ".", "").PadLeft(15, "0")
                            tipoLinha += Replace(q14Petroleo, ".", "").PadLeft(15, "0")
                            tipoLinha += Replace(q14Outros, ".", "").PadLeft(15, "0")
                            ' The two flags come last as single characters, "0" or "1".
                            tipoLinha += q14Beneficio
                            tipoLinha += q14ZonaFranca

                            PrintLine(1, TAB(0), tipoLinha)
                            ' Each grouped CFOP, NCM and state row writes one line before
                            ' advancing.
                            rst.MoveNext()
                        End While
                    End If

                    'Finaliza o RecordSet
                    Try
                        If rst IsNot Nothing Then rst.Close()
                    Catch ex As Exception
                    End Try
                End If
            End If
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '
            '---- Aba 18
            If q14ZonaFranca = String.Empty Then q14ZonaFranca = 0
            ' Record 18 is written only when some record 14 line was flagged zona franca.
            If CDbl(q14QtdZonaFranca) > 0 Then
                ' This query reads invoice headers only and has no join with entrada_det. It lists
                ' every entry of the month from suppliers in those states, not just lines flagged
                ' in record 14.
                Sql = "Select n.numero_nf, "
                Sql &= "n.data_entrada, "
                ' The value is the invoice's total base, cast to text with "." as decimal point,
                ' not a sum over items.
                Sql &= "Replace(Cast(Ifnull(n.total_BaseCalculo, 0) As Char(13)),',','.') As valor_nf, "
                Sql &= "f.cnpj As destCnpj, "
                Sql &= "f.descricao_estado As destDescEstado, "
                Sql &= "f.id_estado as destIdMunicipio "
                Sql &= "From entrada n "
                Sql &= "inner Join " & baseAlmox & ".fornecedor f On n.id_fornecedor = f.id "
                Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
                ' The state filter matches the five states flagged as zona franca in record 14.
                Sql &= "And f.descricao_estado IN ('AC','AP','AM','RO','RR') "
                ' The id_estado filter must also hold. The same id_estado column is what is
                ' written as the five-digit field of each line.
                Sql &= "And f.id_estado IN ('00001','00105','00107','00255','00307','00605','00615','09841','09843','09847','99998','00301','99999') "
                Sql &= "Order By n.numero_nf "

                If classMySQL.Consultar(Sql, rst, True, True) Then
                    While Not rst.EOF

                        q18Nota = DesFormatar(rst.Fields("numero_nf").Value)
                        ' The entry date is written as DesFormatar returns it, with no padding.
                        ' Its width therefore fixes where the later fields start.
                        q18Data = DesFormatar(rst.Fields("data_entrada").Value)
                        q18Valor = Replace(DesFormatar(rst.Fields("valor_nf").Value.ToString), ",", "")
                        q18CNPJ = DesFormatar(rst.Fields("destCnpj").Value)
                        q18IdUF = DesFormatar(rst.Fields("destIdMunicipio").Value)

                        tipoLinha = String.Empty

                        tipoLinha += "18" ' TIPO REGISTRO
                        ' With an eight-character date, record 18 is 2+9+8+15+14+5 = 53 characters
                        ' long.
                        tipoLinha += q18Nota.PadLeft(9, "0")
                        tipoLinha += q18Data
                        tipoLinha += q18Valor.PadLeft(15, "0")
                        tipoLinha += q18CNPJ.PadLeft(14, "0")
                        tipoLinha += q18IdUF.PadLeft(5, "0")

                        PrintLine(1, TAB(0), tipoLinha)
                        ' Lines come out in invoice number order, one per entry that passes both
                        ' filters.
                        rst.MoveNext()
                    End While

                End If

                'Finaliza o RecordSet
                Try
                    If rst IsNot Nothing Then rst.Close()
                Catch ex As Exception
                End Try

            End If
            '
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '
            '---- Aba 20
            cociente_quebra = "0"
            ' The four gate counters start at "0" before record 20 is read. When record 20 is
            ' skipped or fails, all of records 25 to 28 are skipped too.
            qtd_quebra_A = "0"
            valor_quebra_B = "0"
            qtd_quebra_C = "0"

            If CDbl(q20) > 0 Then
                ' Grouping also uses the operation, the legal basis, the occurrence text and the
                ' authorization, so one sub-item code can produce several record 20 lines.
                Sql = "Select ost.codigo_sub_item, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.valor_ocorrencias_st, 0)) As Char(13)),',','.') As valor, "
                Sql &= "ost.operacao, "
                Sql &= "ost.f_legal, "
                Sql &= "ost.ocorrencia, "
                ' Ifnull turns a missing authorization into 0. It therefore reaches the code below
                ' as 0 rather than as an empty value.
                Sql &= "Ifnull(np.codigo_autorizacao,0) As codigo_autorizacao "
                Sql &= "From entrada n "
                Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
                Sql &= "Inner Join ocorrencias_st ost ON ost.id = np.id_ocorrencias_st "
                Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
                Sql &= "And Ifnull(np.id_ocorrencias_st,0) <> 0 "
                Sql &= "Group By ost.codigo_sub_item, ost.operacao, ost.f_legal, ost.ocorrencia, np.codigo_autorizacao "
                Sql &= "Order By ost.codigo_sub_item "

                If classMySQL.Consultar(Sql, rst, True, True) Then
                    While Not rst.EOF

                        ' The code is compared against five-character strings with leading zeros.
                        ' DesFormatar's output has to keep those zeros for any flag to match.
                        q20Codigo = DesFormatar(rst.Fields("codigo_sub_item").Value)
                        q20Valor = Replace(DesFormatar(rst.Fields("valor").Value.ToString), ",", "")
                        q20Operacao = DesFormatar(rst.Fields("operacao").Value)
                        ' Mid caps the text at 100 and 300 characters before PadRight, because
                        ' PadRight never shortens. Together they keep these fields at exactly 100
                        ' and 300 characters.
                        LinhaFL = Mid(DesFormatar(rst.Fields("f_legal").Value).ToString.Trim, 1, 100)
                        LinhaOc = Mid(DesFormatar(rst.Fields("ocorrencia").Value).ToString.Trim, 1, 300)
                        ' The authorization value is kept as its text form. Only its emptiness is
                        ' tested below.
                        codigo_autorizacao20 = rst.Fields("codigo_autorizacao").Value

                        ' Case and surrounding spaces are ignored here. Any other text, including
                        ' an empty value, gives type "1".
                        If q20Operacao.ToString.Trim.ToUpper = "PROPRIA" Or q20Operacao.ToString.Trim.ToUpper = "PRÓPRIA" Then
                            q20TipoOperacao = "0"
                        Else
                            q20TipoOperacao = "1"
                        End If

                        ' This code list must match the IN list of the record 25 query.
                        ' cociente_quebra only switches record 25 on; the lines themselves come
                        ' from that query.
                        If q20Codigo = "00218" Or q20Codigo = "00219" Or q20Codigo = "00704" Or q20Codigo = "00705" Or q20Codigo = "00706" Or q20Codigo = "00707" Or q20Codigo = "00729" Or q20Codigo = "00730" Then
                            ' Example: two rows with code 00704 raise cociente_quebra to "2".
                            ' Record 25 then runs once and writes its own grouped lines.
                            codSetorServ_quebra = "1"
                            cociente_quebra = CDbl(cociente_quebra) + CDbl(1)
                        Else
                            codSetorServ_quebra = "0"
                        End If

                        ' This counts only operation "0" on the raw column value. That matches the
                        ' record 26 query, which filters the same two codes and operacao = 0.
                        If q20Codigo = "00210" Or q20Codigo = "00211" Then

                            If q20Operacao = "0" Then
                                reducao_quebra = "1"
                                ' This counter gates record 26. Its matching query repeats the
                                ' same two codes and operation 0.
                                qtd_quebra_A = CDbl(qtd_quebra_A) + CDbl(1)

                            Else
                                reducao_quebra = "0"
                            End If
                        Else
                            reducao_quebra = "0"
                        End If
                        ' This counts only operation "1" for these two codes. That matches the
                        ' record 27 query filter.
                        If q20Codigo = "00701" Or q20Codigo = "00702" Then

                            If q20Operacao = "1" Then
                                valor_quebra_A = "1"
                                ' This counter gates record 27. Its matching query repeats the
                                ' same two codes and operation 1.
                                valor_quebra_B = CDbl(valor_quebra_B) + CDbl(1)

                            Else
                                valor_quebra_A = "0"
                            End If
                        Else
                            valor_quebra_A = "0"
                        End If
                        ' This code list must match the IN list of the record 28 query, because
                        ' qtd_quebra_C only switches record 28 on.
                        If q20Codigo = "00220" Or q20Codigo = "00221" Or q20Codigo = "00740" Or q20Codigo = "00741" Or q20Codigo = "00223" _
                            Or q20Codigo = "00744" Or q20Codigo = "00745" Or q20Codigo = "00749" Then
                            ' Since the query turns a missing authorization into 0, this test
                            ' passes for every row of these codes. Zero codes are dropped later by
                            ' the record 28 query and by its CDbl check.
                            If codigo_autorizacao20 <> String.Empty Then
                                qtd_quebra_B = "1"
                                qtd_quebra_C = CDbl(qtd_quebra_C) + CDbl(1)
                            End If
                        Else
                            ' qtd_quebra_B is set to "1" inside the matched branch and cleared
                            ' only for other codes. A matched row therefore always writes "0001"
                            ' in the last field.
                            qtd_quebra_B = "0"
                        End If

                        tipoLinha = String.Empty

                        tipoLinha += "20" ' TIPO REGISTRO
                        ' With every value fitting, record 20 is 2+5+15+1+100+300+4*4 = 439
                        ' characters long.
                        tipoLinha += q20Codigo.PadLeft(5, "0")
                        tipoLinha += q20Valor.PadLeft(15, "0")
                        tipoLinha += q20TipoOperacao
                        tipoLinha += LinhaFL.PadRight(100, " ")
                        tipoLinha += LinhaOc.PadRight(300, " ")
                        ' Each flag is padded to four characters, so "1" is written as "0001" and
                        ' "0" as "0000".
                        tipoLinha += codSetorServ_quebra.PadLeft(4, "0")
                        tipoLinha += reducao_quebra.PadLeft(4, "0")
                        tipoLinha += valor_quebra_A.PadLeft(4, "0")
                        tipoLinha += qtd_quebra_B.PadLeft(4, "0")

                        PrintLine(1, TAB(0), tipoLinha)
                        ' One line is written per grouped row. The flags set on this row are used
                        ' only in its own line.
                        rst.MoveNext()
                    End While
                Else
                    ' If the query fails, all flags and gates are zeroed, so records 25 to 28 are
                    ' skipped.
                    codSetorServ_quebra = "0"
                    reducao_quebra = "0"
                    valor_quebra_A = "0"
                    qtd_quebra_B = "0"
                    cociente_quebra = "0"
                    qtd_quebra_A = "0"
                    valor_quebra_B = "0"
                    qtd_quebra_C = "0"
                End If

                'Finaliza o RecordSet
                Try
                    If rst IsNot Nothing Then rst.Close()
                Catch ex As Exception
                End Try
            Else
                ' With no record 20 count, all flags and gates are set to "0". This keeps records
                ' 25 to 28 off.
                codSetorServ_quebra = "0"
                reducao_quebra = "0"
                valor_quebra_A = "0"
                qtd_quebra_B = "0"
                cociente_quebra = "0"
                qtd_quebra_A = "0"
                valor_quebra_B = "0"
                qtd_quebra_C = "0"
            End If
            '
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '---- Aba 25
            If CDbl(cociente_quebra) > 0 Then
                ' Grouping by the supplier's IE gives one record 25 line per IE with the summed
                ' occurrence value.
                Sql = "Select f.inscricao_estadual As destIE, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.valor_ocorrencias_st, 0)) As Char(13)),',','.') As valor "
                Sql &= "From entrada n "
                Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
                Sql &= "Inner Join ocorrencias_st ost ON ost.id = np.id_ocorrencias_st "
                Sql &= "inner Join " & baseAlmox & ".fornecedor f on n.id_fornecedor = f.id "
                Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
                Sql &= "And Ifnull(np.id_ocorrencias_st,0) <> 0 "
                Sql &= "And ost.codigo_sub_item IN ('00218', '00219', '00704', '00705', '00706', '00707', '00729', '00730') "
                ' IEs starting with "8" are left out here and in the record 27 query.
                Sql &= "And Substring(f.inscricao_estadual,1,1) <> '8' "
                Sql &= "Group By f.inscricao_estadual  "

                If classMySQL.Consultar(Sql, rst, True, True) Then
                    While Not rst.EOF
                        ' The IE is stripped by DesFormatar and left-padded to twelve characters.
                        q25IE = DesFormatar(rst.Fields("destIE").Value)
                        q25Valor = Replace(DesFormatar(rst.Fields("valor").Value.ToString), ",", "")

                        tipoLinha = String.Empty

                        tipoLinha += "25" ' TIPO REGISTRO
                        ' Record 25 is 2+12+15 = 29 characters long when both values fit.
                        tipoLinha += q25IE.PadLeft(12, "0")
                        tipoLinha += q25Valor.PadLeft(15, "0")

                        PrintLine(1, TAB(0), tipoLinha)
                        rst.MoveNext()
                    End While
                End If

                'Finaliza o RecordSet
                Try
                    If rst IsNot Nothing Then rst.Close()
                Catch ex As Exception
                End Try
            End If

            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '
            '---- Aba 26
            If CDbl(qtd_quebra_A) > 0 Then

                ' Both the occurrence sum and the ressarcimento sum are fetched. The sub-item code
                ' then decides which of the two is written.
                Sql = "Select f.inscricao_estadual As destIE, "
                Sql &= "n.numero_nf AS nf, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.valor_ocorrencias_st, 0)) As Char(13)),',','.') As valor, "
                Sql &= "ost.codigo_sub_item, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.valor_ressarcimento_st, 0)) As Char(13)),',','.') As valor_ressarcimento_st "
                Sql &= "From entrada n "
                Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
                Sql &= "Inner Join ocorrencias_st ost ON ost.id = np.id_ocorrencias_st "
                Sql &= "inner Join " & baseAlmox & ".fornecedor f on n.id_fornecedor = f.id "
                Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
                Sql &= "And Ifnull(np.id_ocorrencias_st,0) <> 0 "
                Sql &= "And ost.codigo_sub_item IN ('00210','00211') "
                ' The operation is compared numerically here, which matches the "0" text test used
                ' to set the gate.
                Sql &= "And ost.operacao = 0 "
                ' This gives one line per IE, invoice and code.
                Sql &= "Group By f.inscricao_estadual, n.numero_nf, ost.codigo_sub_item "
                Sql &= "Order By f.inscricao_estadual "

                If classMySQL.Consultar(Sql, rst, True, True) Then
                    While Not rst.EOF
                        ' The IE is written left-padded to twelve characters, as in records 25 and
                        ' 27.
                        q26IE = DesFormatar(rst.Fields("destIE").Value)
                        ' Code 00211 writes note "0" with the ressarcimento sum. Code 00210 writes
                        ' the note number with the occurrence sum.
                        If DesFormatar(rst.Fields("codigo_sub_item").Value) = "00211" Then
                            q26Nota = "0"
                            q26Valor = Replace(DesFormatar(rst.Fields("valor_ressarcimento_st").Value.ToString), ",", "")
                        Else
                            q26Nota = DesFormatar(rst.Fields("nf").Value)
                            q26Valor = Replace(DesFormatar(rst.Fields("valor").Value.ToString), ",", "")
                        End If

                        ' Mid works on the text form of the Date and takes it as dd/MM/yyyy,
                        ' giving yyyyMM. Both the start and the end field hold the reference
                        ' month.
                        q26Data = Mid(entidade, 7, 4) & Mid(entidade, 4, 2)

                        q27Data_fim = Mid(entidade, 7, 4) & Mid(entidade, 4, 2)

                        tipoLinha = String.Empty

                        ' Record 26 is 2+12+9+6+6+15 = 50 characters long when every value fits.
                        tipoLinha += "26" ' TIPO REGISTRO
                        tipoLinha += q26IE.PadLeft(12, "0")
                        ' The note number is padded on the right with zeros. Example: "123"
                        ' becomes "123000000", and "0" becomes nine zeros.
                        tipoLinha += q26Nota.PadRight(9, "0")
                        tipoLinha += q26Data
                        tipoLinha += q27Data_fim
                        tipoLinha += q26Valor.PadLeft(15, "0")

                        PrintLine(1, TAB(0), tipoLinha)
                        rst.MoveNext()
                    End While
                End If

                'Finaliza o RecordSet
                Try
                    If rst IsNot Nothing Then rst.Close()
                Catch ex As Exception
                End Try
            End If
            ''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            ''
            ''---- Aba 27
            If CDbl(valor_quebra_B) > 0 Then

                ' Both the occurrence sum and the deposit sum are fetched. The sub-item code then
                ' decides which one is written.
                Sql = "Select f.inscricao_estadual As destIE, "
                Sql &= "n.numero_nf AS nf, "
                Sql &= "ost.codigo_sub_item, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.valor_ocorrencias_st, 0)) As Char(13)),',','.') As valor, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.valor_deposito_bancario, 0)) As Char(13)),',','.') As valor_deposito_bancario "
                Sql &= "From entrada n "
                Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
                Sql &= "Inner Join ocorrencias_st ost ON ost.id = np.id_ocorrencias_st "
                Sql &= "inner Join " & baseAlmox & ".fornecedor f on n.id_fornecedor = f.id "
                Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
                Sql &= "And Ifnull(np.id_ocorrencias_st,0) <> 0 "
                Sql &= "And ost.codigo_sub_item IN ('00701','00702') "
                Sql &= "And ost.operacao = 1 "
                Sql &= "And Substring(f.inscricao_estadual,1,1) <> '8' "
                ' The deposit value is part of the grouping, so the same invoice with different
                ' deposit values gives separate lines.
                Sql &= "Group By f.inscricao_estadual, n.numero_nf, np.valor_deposito_bancario, ost.codigo_sub_item "
                Sql &= "Order By f.inscricao_estadual "

                If classMySQL.Consultar(Sql, rst, True, True) Then
                    While Not rst.EOF
                        ' IEs starting with "8" never reach this point, because the query excludes
                        ' them.
                        q27IE = DesFormatar(rst.Fields("destIE").Value)
                        ' Code 00702 writes note "0" with the deposit sum. Code 00701 writes the
                        ' note number with the occurrence sum.
                        If DesFormatar(rst.Fields("codigo_sub_item").Value) = "00702" Then
                            q27Nota = "0"
                            q27Valor = Replace(DesFormatar(rst.Fields("valor_deposito_bancario").Value.ToString), ",", "")
                        Else
                            q27Nota = DesFormatar(rst.Fields("nf").Value)
                            q27Valor = Replace(DesFormatar(rst.Fields("valor").Value.ToString), ",", "")
                        End If

                        tipoLinha = String.Empty

                        ' Record 27 is 2+12+9+15 = 38 characters long when every value fits.
                        tipoLinha += "27" ' TIPO REGISTRO
                        tipoLinha += q27IE.PadLeft(12, "0")
                        ' The note number is padded on the right with zeros. Example: "123"
                        ' becomes "123000000".
                        tipoLinha += q27Nota.PadRight(9, "0")
                        tipoLinha += q27Valor.PadLeft(15, "0")

                        PrintLine(1, TAB(0), tipoLinha)
                        rst.MoveNext()
                    End While
                End If

                'Finaliza o RecordSet
                Try
                    If rst IsNot Nothing Then rst.Close()
                Catch ex As Exception
                End Try
            End If
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '
            '---- Aba 28
            If CDbl(qtd_quebra_C) > 0 Then

                ' Lines are grouped by authorization code only, so amounts from different
                ' suppliers and invoices with the same code are summed together.
                Sql = "Select Ifnull(np.codigo_autorizacao,0) As codigo_autorizacao, "
                Sql &= "Replace(Cast(Sum(Ifnull(np.valor_ocorrencias_st, 0)) As Char(13)),',','.') As valor "
                Sql &= "From entrada n "
                Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
                Sql &= "Inner Join ocorrencias_st ost ON ost.id = np.id_ocorrencias_st "
                Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
                ' Both NULL and zero authorizations are excluded, which matches the zero check
                ' before writing.
                Sql &= "And Ifnull(np.codigo_autorizacao,0) <> 0 "
                Sql &= "And ost.codigo_sub_item IN ('00220','00221','00740','00741','00223','00744','00745','00749') "
                Sql &= "Group By np.codigo_autorizacao "

                If classMySQL.Consultar(Sql, rst, True, True) Then
                    While Not rst.EOF
                        ' The code text is stripped by DesFormatar before the numeric check and
                        ' before padding.
                        q28CodAut = DesFormatar(rst.Fields("codigo_autorizacao").Value)
                        q28Valor = Replace(DesFormatar(rst.Fields("valor").Value.ToString), ",", "")

                        ' Zero codes are not written. A code that is not numeric makes CDbl throw,
                        ' which aborts generation through the outer handler.
                        If CDbl(q28CodAut) > 0 Then
                            tipoLinha = String.Empty

                            tipoLinha += "28" ' TIPO REGISTRO
                            ' The authorization code is left-aligned and padded with spaces,
                            ' unlike the numeric fields.
                            tipoLinha += q28CodAut.PadRight(12, " ")
                            ' Record 28 is 2+12+15 = 29 characters long when both values fit.
                            tipoLinha += q28Valor.PadLeft(15, "0")

                            PrintLine(1, TAB(0), tipoLinha)
                        End If
                        rst.MoveNext()
                    End While
                End If

                'Finaliza o RecordSet
                Try
                    If rst IsNot Nothing Then rst.Close()
                Catch ex As Exception
                End Try
            End If
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '
            '---- Aba 30
            If CDbl(q30) > 0 Then

                ' Ramo is matched trimmed and upper-cased, with or without accents. Any other ramo
                ' writes no record 30 lines.
                If ramo.ToString.Trim.ToUpper = "TRANSPORTES" Then

                    ' The three sums are reset when a branch starts. The qtd counters are not
                    ' reset here, but only one branch runs per call.
                    Imp_Faturado = 0
                    ValorCociente = 0
                    ValorProporcao = 0

                    ' This query is not grouped. Each detail row writes one record 30 line, and
                    ' rows come in DIPAM code order.
                    Sql = "Select Ifnull(n.cfop,0) As id_cfop, Ifnull(np.base_calculo,0) As base_calculo, "
                    Sql &= "Ifnull(np.isentas_nao_trib,0) As isentas_nao_trib, Ifnull(np.outras_ded,0) As outras_ded, "
                    Sql &= "Ifnull(np.codigo_dipam,0) As codigo_dipam, Ifnull(m.codigo_sefaz,0) As id_municipio "
                    Sql &= "From entrada n "
                    Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
                    Sql &= "Inner Join ocorrencias_st ost ON ost.id = np.id_ocorrencias_st "
                    Sql &= "inner Join " & baseAlmox & ".fornecedor f on n.id_fornecedor = f.id "
                    ' The inner join with bsmunicipio drops suppliers whose municipality code has
                    ' no match, so they add nothing to the sums.
                    Sql &= "Inner Join bsmunicipio m ON f.id_municipio = m.codIBGE "
                    Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
                    Sql &= "And Ifnull(n.codigo_dipam,0) <> 0 "
                    Sql &= "Order By n.codigo_dipam "

                    If classMySQL.Consultar(Sql, rst, True, True) Then

                        While Not rst.EOF

                            ' The CFOP text becomes a Long, so the ranges below are numeric tests.
                            cfop30 = DesFormatar(rst.Fields("id_cfop").Value)

                            base30 = rst.Fields("base_calculo").Value
                            isentas30 = rst.Fields("isentas_nao_trib").Value
                            outrasDed30 = rst.Fields("outras_ded").Value

                            codigo_dipam30 = DesFormatar(rst.Fields("codigo_dipam").Value)
                            cod_municipio30 = DesFormatar(rst.Fields("id_municipio").Value)

                            If cfop30 >= 5301 And cfop30 <= 5349 Then
                                ' Each matching row adds base, exempt and other deductions.
                                ' Example: 100 + 20 + 5 adds 125 to the billed sum.
                                Imp_Faturado += base30 + isentas30 + outrasDed30
                                qtdFaturado += 1
                            End If
                            If cfop30 >= 6301 And cfop30 <= 6349 Then
                                ValorCociente += base30 + isentas30 + outrasDed30
                                qtdCociente += 1
                            End If
                            If cfop30 >= 7301 And cfop30 <= 7349 Then
                                ValorProporcao += base30 + isentas30 + outrasDed30
                                qtdProporcao += 1
                            End If

                            vlQ26Valor = 0
                            valorTotal30 = 0
                            valor30 = 0

                            ' This branch averages the billed and quotient rows together and then
                            ' adds the proportion mean on its own. Example: a 5301 row of 100 and
                            ' a 7301 row of 50 give 150 here, while the communications formula
                            ' would give 75.
                            If qtdFaturado > 0 Or qtdCociente > 0 Or qtdProporcao > 0 Then
                                ' An empty group adds nothing: its 0 / 0 would be NaN and zero every line.
                                vlQ26Valor = If(qtdFaturado + qtdCociente > 0, (Imp_Faturado + ValorCociente) / (qtdFaturado + qtdCociente), 0) + If(qtdProporcao > 0, ValorProporcao / qtdProporcao, 0)

                                ' A mean of zero or less leaves valor30 at 0, so the line is
                                ' written with fifteen zeros.
                                If vlQ26Valor > 0 Then
                                    ' DIPAM code "23" writes the running total of the three sums
                                    ' instead of the mean.
                                    If codigo_dipam30 = "23" Then
                                        ' The total keeps growing from row to row, so each "23"
                                        ' row writes the sum of everything matched so far.
                                        valorTotal30 = Imp_Faturado + ValorCociente + ValorProporcao
                                        valor30 = valorTotal30
                                    Else
                                        valor30 = vlQ26Valor
                                    End If
                                End If
                            Else
                                ' No row has matched any range yet, so the line carries zero.
                                vlQ26Valor = 0
                                valor30 = vlQ26Valor
                            End If

                            ' Only the transport branch does this. Codes starting with 3 are
                            ' written as "0", and this happens after the value for the row has
                            ' been chosen.
                            If Mid(codigo_dipam30, 1, 1) = "3" Then
                                codigo_dipam30 = "0"
                            End If

                            ' The value is written as whole cents with both separators removed.
                            ' Example: 87.3 gives "8730", padded to 15 digits.
                            valor30 = Replace(Replace(FormatNumber(valor30, 2), ".", ""), ",", "")

                            tipoLinha = String.Empty

                            tipoLinha += "30" ' TIPO REGISTRO
                            ' With a two-digit DIPAM code, record 30 is 2+2+5+15 = 24 characters
                            ' long.
                            tipoLinha += codigo_dipam30.PadLeft(2, "0")
                            tipoLinha += cod_municipio30.PadLeft(5, "0")
                            tipoLinha += valor30.ToString.PadLeft(15, "0")

                            PrintLine(1, TAB(0), tipoLinha)
                            ' The cursor advances after every row, matched or not, so every detail
                            ' row produces a line.
                            rst.MoveNext()

                        End While

                        'Finaliza o RecordSet
                        Try
                            If rst IsNot Nothing Then rst.Close()
                        Catch ex As Exception
                        End Try
                    End If

                ElseIf ramo.ToString.Trim.ToUpper = "COMUNICACOES" Or
                                        ramo.ToString.Trim.ToUpper = "COMUNICAÇÕES" Then
                    ' Communications uses the x351 to x399 ranges and divides all three sums by
                    ' the total count together.
                    Imp_Faturado = 0
                    ValorCociente = 0
                    ValorProporcao = 0

                    Sql = "Select Ifnull(n.cfop,0) As id_cfop, Ifnull(np.base_calculo,0) As base_calculo, "
                    Sql &= "Ifnull(np.isentas_nao_trib,0) As isentas_nao_trib, Ifnull(np.outras_ded,0) As outras_ded, "
                    Sql &= "Ifnull(np.codigo_dipam,0) As codigo_dipam, Ifnull(m.codigo_sefaz,0) As id_municipio "
                    Sql &= "From entrada n "
                    Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
                    Sql &= "Inner Join ocorrencias_st ost ON ost.id = np.id_ocorrencias_st "
                    Sql &= "inner Join " & baseAlmox & ".fornecedor f on n.id_fornecedor = f.id "
                    Sql &= "Inner Join bsmunicipio m ON f.id_municipio = m.codIBGE "
                    Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
                    Sql &= "And Ifnull(n.codigo_dipam,0) <> 0 "
                    Sql &= "Order By n.codigo_dipam "

                    If classMySQL.Consultar(Sql, rst, True, True) Then
                        While Not rst.EOF

                            cfop30 = DesFormatar(rst.Fields("id_cfop").Value)

                            base30 = rst.Fields("base_calculo").Value
                            isentas30 = rst.Fields("isentas_nao_trib").Value
                            outrasDed30 = rst.Fields("outras_ded").Value

                            codigo_dipam30 = DesFormatar(rst.Fields("codigo_dipam").Value)
                            cod_municipio30 = DesFormatar(rst.Fields("id_municipio").Value)

                            ' The three ranges are 5351-5399, 6351-6399 and 7351-7399. A CFOP
                            ' outside them adds nothing but still writes a line.
                            If cfop30 >= 5351 And cfop30 <= 5399 Then
                                Imp_Faturado += base30 + isentas30 + outrasDed30
                                qtdFaturado += 1
                            End If
                            If cfop30 >= 6351 And cfop30 <= 6399 Then
                                ValorCociente += base30 + isentas30 + outrasDed30
                                qtdCociente += 1
                            End If
                            If cfop30 >= 7351 And cfop30 <= 7399 Then
                                ValorProporcao += base30 + isentas30 + outrasDed30
                                qtdProporcao += 1
                            End If

                            ' Only the per-row results are reset here. Imp_Faturado,
                            ' ValorCociente, ValorProporcao and the three qtd counters keep
                            ' accumulating across rows. A row whose CFOP falls in no range still
                            ' writes a line with the current mean, or zero if nothing has matched
                            ' yet.
                            vlQ26Valor = 0
                            valorTotal30 = 0
                            valor30 = 0

                            If qtdFaturado > 0 Or qtdCociente > 0 Or qtdProporcao > 0 Then
                                ' The averages here are running averages. Each row writes the mean
                                ' of all rows matched so far, not the mean for the whole month.
                                ' Example: a 5351 row summing 100.00 writes 100.00. A 6351 row
                                ' summing 300.00 that follows it writes 200.00 (400.00 / 2).
                                vlQ26Valor = (Imp_Faturado + ValorCociente + ValorProporcao) / (qtdFaturado + qtdCociente + qtdProporcao)

                                If vlQ26Valor > 0 Then
                                    ' DIPAM code "24" writes the running total of the three sums
                                    ' instead of the mean.
                                    If codigo_dipam30 = "24" Then
                                        valorTotal30 = Imp_Faturado + ValorCociente + ValorProporcao
                                        valor30 = valorTotal30
                                    Else
                                        valor30 = vlQ26Valor
                                    End If
                                End If
                            Else
                                vlQ26Valor = 0
                                valor30 = vlQ26Valor
                            End If

                            ' The running mean can have more than two decimals. FormatNumber
                            ' rounds it to two before the separators are stripped. Example: 100 /
                            ' 3 gives "33.33" and then "3333".
                            valor30 = Replace(Replace(FormatNumber(valor30, 2), ".", ""), ",", "")

                            tipoLinha = String.Empty

                            tipoLinha += "30" ' TIPO REGISTRO
                            tipoLinha += codigo_dipam30.PadLeft(2, "0")
                            tipoLinha += cod_municipio30.PadLeft(5, "0")
                            tipoLinha += valor30.ToString.PadLeft(15, "0")

                            PrintLine(1, TAB(0), tipoLinha)
                            rst.MoveNext()

                        End While

                        'Finaliza o RecordSet
                        Try
                            If rst IsNot Nothing Then rst.Close()
                        Catch ex As Exception
                        End Try
                    End If

                ElseIf ramo.ToString.Trim.ToUpper = "ENERGIA ELETRICA" Or
                                                   ramo.ToString.Trim.ToUpper = "ENERGIA ELÉTRICA" Then
                    ' Electric energy uses its own CFOP sets: two exact billed codes, a 5251-5299
                    ' quotient range and a 7251-7299 proportion range.
                    Imp_Faturado = 0
                    ValorCociente = 0
                    ValorProporcao = 0

                    Sql = "Select Ifnull(n.cfop,0) As id_cfop, Ifnull(np.base_calculo,0) As base_calculo, "
                    Sql &= "Ifnull(np.isentas_nao_trib,0) As isentas_nao_trib, Ifnull(np.outras_ded,0) As outras_ded, "
                    Sql &= "Ifnull(np.codigo_dipam,0) As codigo_dipam, Ifnull(m.codigo_sefaz,0) As id_municipio "
                    Sql &= "From entrada n "
                    Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
                    Sql &= "Inner Join ocorrencias_st ost ON ost.id = np.id_ocorrencias_st "
                    Sql &= "inner Join " & baseAlmox & ".fornecedor f on n.id_fornecedor = f.id "
                    Sql &= "Inner Join bsmunicipio m ON f.id_municipio = m.codIBGE "
                    Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
                    Sql &= "And Ifnull(n.codigo_dipam,0) <> 0 "
                    Sql &= "Order By n.codigo_dipam "

                    If classMySQL.Consultar(Sql, rst, True, True) Then

                        While Not rst.EOF

                            cfop30 = DesFormatar(rst.Fields("id_cfop").Value)

                            base30 = rst.Fields("base_calculo").Value
                            isentas30 = rst.Fields("isentas_nao_trib").Value
                            outrasDed30 = rst.Fields("outras_ded").Value

                            codigo_dipam30 = DesFormatar(rst.Fields("codigo_dipam").Value)
                            cod_municipio30 = DesFormatar(rst.Fields("id_municipio").Value)

                            ' Only 5153 and 6153 count as billed. No other CFOP in those thousands
                            ' is added to this sum.
                            If cfop30 = 5153 Or cfop30 = 6153 Then
                                Imp_Faturado += base30 + isentas30 + outrasDed30
                                qtdFaturado += 1
                            End If
                            ' The quotient range here has only a 5xxx form, unlike the 6xxx ranges
                            ' used by the other two branches.
                            If cfop30 >= 5251 And cfop30 <= 5299 Then
                                ValorCociente += base30 + isentas30 + outrasDed30
                                qtdCociente += 1
                            End If
                            If cfop30 >= 7251 And cfop30 <= 7299 Then
                                ValorProporcao += base30 + isentas30 + outrasDed30
                                qtdProporcao += 1
                            End If

                            vlQ26Valor = 0
                            valorTotal30 = 0
                            valor30 = 0

                            If qtdFaturado > 0 Or qtdCociente > 0 Or qtdProporcao > 0 Then
                                ' The same running mean as the communications branch, over all
                                ' three sums and counts.
                                vlQ26Valor = ((Imp_Faturado + ValorCociente + ValorProporcao) / (qtdFaturado + qtdCociente + qtdProporcao))

                                If vlQ26Valor > 0 Then
                                    ' DIPAM code "25" writes the running total of the three sums
                                    ' instead of the mean.
                                    If codigo_dipam30 = "25" Then
                                        valorTotal30 = Imp_Faturado + ValorCociente + ValorProporcao
                                        valor30 = valorTotal30
                                    Else
                                        valor30 = vlQ26Valor
                                    End If
                                End If
                            Else
                                vlQ26Valor = 0
                                valor30 = vlQ26Valor
                            End If

                            ' As in the other branches, the value becomes whole cents padded to
                            ' fifteen digits.
                            valor30 = Replace(Replace(FormatNumber(valor30, 2), ".", ""), ",", "")

                            tipoLinha = String.Empty

                            tipoLinha += "30" ' TIPO REGISTRO
                            tipoLinha += codigo_dipam30.PadLeft(2, "0")
                            tipoLinha += cod_municipio30.PadLeft(5, "0")
                            tipoLinha += valor30.ToString.PadLeft(15, "0")

                            PrintLine(1, TAB(0), tipoLinha)
                            rst.MoveNext()

                        End While

                        'Finaliza o RecordSet
                        Try
                            If rst IsNot Nothing Then rst.Close()
                        Catch ex As Exception
                        End Try
                    End If

                End If
            End If
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '
            '---- Aba 31
            If CDbl(q31) > 0 Then

                ' Each distinct code appears once, in ascending order, giving one record 31 line
                ' per code.
                Sql = "Select Distinct(n.codigo_re) As codigo_re "
                Sql &= "From entrada n "
                Sql &= "Inner Join entrada_det np ON n.id = np.id_entrada "
                Sql &= "Where n.data_entrada Between '" & Format(entidade, "yyyy-MM-dd") & "' And '" & Format(dtEntrada, "yyyy-MM-dd") & "' "
                Sql &= "And Ifnull(n.codigo_re,0) <> 0 "
                Sql &= "Order By n.codigo_re "

                If classMySQL.Consultar(Sql, rst, True, True) Then
                    While Not rst.EOF
                        ' The code is stripped by DesFormatar before padding.
                        q31Codigo = DesFormatar(rst.Fields("codigo_re").Value)

                        tipoLinha = String.Empty

                        tipoLinha += "31" ' TIPO REGISTRO
                        ' Record 31 is 2+15 = 17 characters long when the code fits.
                        tipoLinha += q31Codigo.PadLeft(15, "0")

                        PrintLine(1, TAB(0), tipoLinha)
                        rst.MoveNext()
                    End While
                End If

            End If

            'Finaliza o RecordSet
            Try
                ' This close sits outside the record 31 gate, so it runs whether or not that query
                ' was opened.
                If rst IsNot Nothing Then rst.Close()
            Catch ex As Exception
            End Try
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            FileClose(1) 'Fecha o arquivo para liberação e uso de outros processamentos sobre o mesmo

            ' The copy is taken after the file is closed, so it holds the finished content. A
            ' failure here still goes to the handler, which deletes the main file.
            FileCopy(Diretorio & "\" & NomeArquivo, Diretorio & "\Backup\" & NomeArquivoBackup)

            ' The message reports only the main file name. The .bak copy in the Backup folder
            ' shares the same stem.
            MsgBox("O arquivo GIA, com o nome " & NomeArquivo & " foi salvo com sucesso.", MsgBoxStyle.Information, "Ok")


        Catch ex As Exception
            ' Any failure deletes the output file. The backup is made only at the very end, so a
            ' failed run leaves no copy.
            ExcluirArquivo(NomeArquivo)
            ' The exception text is shown as is. No record count or section name is reported, and
            ' generation is not retried.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region
End Class
