' Writes a fixed-width text file of recipient registration records for a chosen month, one line
' per invoice. GerarICMS115_DadosCadastrais checks the month and reads the company's state and
' CNPJ to build the file name. It then walks that month's invoices in the nf table, taking each
' one's address from uc_faturamento and its name, registration and phone from consum. Each line
' ends with an uppercase MD5 that GeraHash gets from a database query, and the values placed in
' SQL text pass through EscaparSql. If a lookup returns nothing, the file is closed and deleted
' rather than left partial.
Imports Apoio.UI
Imports GemBox.Spreadsheet
Imports ADODB
Imports System.Security.Cryptography
Imports Modulos.classMySQL
Imports Modulos.classPrincipal

Partial Public Class frmGeracaoArquivos
    Inherits System.Windows.Forms.Form

    Private Sub tstPrincipalForm_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tstPrincipalForm.ItemClicked

    End Sub
    ''' <summary>
    ''' Reads txtMesAnoICMS115 and the shared DiretorioIcms115, NomeArquivo, NomeArquivoBackup and
    ''' strBD_FatWin, writes through file number 1 and reports the outcome in a message box.
    ''' lngOperacao is the success flag: it is set to 1 after good steps and to 0 before each jump
    ''' to Erro, and only a 1 at the label keeps the file.
    ''' </summary>
    Private Sub GerarICMS115_DadosCadastrais()
        Try
            Me.Cursor = Cursors.Default

            Dim strLinha As String = String.Empty
            Dim strSql As String = String.Empty
            Dim strSql_Empresa As String = String.Empty

            Dim rst As New ADODB.Recordset
            Dim rstClientes As New ADODB.Recordset
            Dim rstClientesCadastro As New ADODB.Recordset

            Dim lngOperacao As Integer = 0
            Dim strHash As String = String.Empty

            Dim strMesAno As String = String.Empty
            Dim strMesRef As String = String.Empty
            Dim strMes As String = String.Empty
            Dim strAno As String = String.Empty
            Dim strUF As String = String.Empty
            Dim strCnpjEmpresa As String = String.Empty

            Dim lngCodEmpresa As Integer = 0
            Dim strCodigoLeitura As String = String.Empty

            Dim strCodUsuario As Long = 0
            Dim strCodUnidade As Long = 0
            Dim strZona As String = String.Empty
            Dim strLivro As String = String.Empty
            Dim strConta As String = String.Empty
            Dim strChaveUsuario As String = String.Empty
            Dim strGrupo As String = String.Empty

            Dim strUFUsuario As String = String.Empty
            Dim strCepUsuario As String = String.Empty
            Dim strLocalidadeUsuario As String = String.Empty
            Dim strBairroUsuario As String = String.Empty
            Dim strEnderecoUsuario As String = String.Empty
            Dim strNumeroUsuario As String = String.Empty
            Dim strQuadraUsuario As String = String.Empty
            Dim strLoteUsuario As String = String.Empty
            Dim strComplementoUsuario As String = String.Empty
            Dim strTelefoneUsuario As String = String.Empty
            Dim strNomeUsuario As String = String.Empty
            Dim strCnpjUsuario As String = String.Empty
            Dim strInscricaoUsuario As String = String.Empty
            Dim datDataEmissao As Date = Nothing
            Dim dblNumNF As Double = 0
            Dim dblCodigoIBGE As Double = 0

            Dim strMesAnoReferencia As String = String.Empty
            Dim strMesAnoReferenciaFormatado As String = String.Empty
            Dim strNomeArquivo As String = String.Empty
            Dim strNF As String = String.Empty
            Dim strSerieNF As String = String.Empty
            Dim strSiglaEstado As String = String.Empty
            Dim strNumeroMedidor As String = String.Empty
            strMesAnoReferenciaFormatado = Format(txtMesAnoICMS115.Text, "mm/yyyy")

            ' Consistindo
            If txtMesAnoICMS115.Text = String.Empty Then
                MsgBox("É necessário informar o período para geração.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Informação requerida")
                Exit Sub
            End If
            ' The period must be six characters, month then four-digit year, e.g. 032024; any
            ' other length, such as 03/2024 with its slash, is refused here.
            If Len(txtMesAnoICMS115.Text) <> 6 Then
                MsgBox("Competência em formato incorreto.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERRO")
                Exit Sub
            End If

            ' Pegar os dados da empresa para gerar o nome do arquivo 
            strSql_Empresa = "Select * From Empresa "
            ' Only the current (first) Empresa row is read; its state and CNPJ feed the file name.
            If Consultar(strSql_Empresa, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    If Not rst.EOF Then
                        If Not IsDBNull(rst.Fields("descricao_estado").Value) Then strSiglaEstado = DesFormatar(rst.Fields("descricao_estado").Value)
                        If Not IsDBNull(rst.Fields("cnpj").Value) Then strCnpjEmpresa = DesFormatar(rst.Fields("cnpj").Value)

                        ' Assigning the number 0 stores the string "0", which PadLeft later turns
                        ' into 14 zeros (or 2 for the state).
                        If strCnpjEmpresa = String.Empty Then strCnpjEmpresa = 0
                        If strSiglaEstado = String.Empty Then strSiglaEstado = 0
                    Else
                        MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERRO")
                        Exit Sub
                    End If
                Else
                    MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERRO")
                    Exit Sub
                End If
            Else
                MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERRO")
                Exit Sub
            End If
            ' Closes the company recordset so rst can be reused for the invoice query; a failure
            ' to close is ignored.
            Try
                If Not rst Is Nothing Then rst.Close()
            Catch ex As System.Exception

            End Try

            ' If DesFormatar leaves 032024 unchanged, strMes takes characters 1-2 (03) and strAno
            ' characters 5-6 (24), the two-digit year.
            strMesAnoReferencia = DesFormatar(txtMesAnoICMS115.Text)
            strMes = Mid(strMesAnoReferencia, 1, 2) ' mes
            strAno = Mid(strMesAnoReferencia, 5, 2) ' ano
            ' Reorders the entry into year-month for the nf filter, so 032024 becomes 202403, and
            ' the display form becomes 03/2024.
            strMesAnoReferencia = Mid(txtMesAnoICMS115.Text, 3, 4) & Mid(txtMesAnoICMS115.Text, 1, 2)
            strMesAnoReferenciaFormatado = Mid(txtMesAnoICMS115.Text, 1, 2) & "/" & Mid(txtMesAnoICMS115.Text, 3, 4)
            ' Definindo nome do arquivo
            NomeArquivo = CStr(strSiglaEstado).PadLeft(2, "0")
            NomeArquivo &= CStr(strCnpjEmpresa).PadLeft(14, "0")
            NomeArquivo &= "06"
            NomeArquivo &= "UNI"
            NomeArquivo &= CStr(strAno).PadLeft(2, "0")
            NomeArquivo &= CStr(strMes).PadLeft(2, "0")
            NomeArquivo &= "N01"
            NomeArquivo &= "D"
            NomeArquivo &= "."
            NomeArquivo &= "001"

            ' Same prefix, but 001 comes before the dot and the extension is .bak.
            NomeArquivoBackup = CStr(strSiglaEstado).PadLeft(2, "0")
            NomeArquivoBackup &= CStr(strCnpjEmpresa).PadLeft(14, "0")
            NomeArquivoBackup &= "06"
            NomeArquivoBackup &= "UNI"
            NomeArquivoBackup &= CStr(strAno).PadLeft(2, "0")
            NomeArquivoBackup &= CStr(strMes).PadLeft(2, "0")
            NomeArquivoBackup &= "N01"
            NomeArquivoBackup &= "D"
            NomeArquivoBackup &= "001"
            NomeArquivoBackup &= "."
            NomeArquivoBackup &= "bak"

            Me.Cursor = Cursors.WaitCursor ' para informar ao usuário que sistema está processando
            ' Output mode creates or truncates the file; every later PrintLine and FileClose uses
            ' file number 1, so they must stay in step with this number.
            FileOpen(1, DiretorioIcms115 & "\" & NomeArquivo, OpenMode.Output)

            ' -------------------------------------------------------------------------------------
            ' Procurando dados na NF exc_nf
            ' -------------------------------------------------------------------------------------
            strSql = "SELECT numnf, mesano, mesano_ref, grupo, zona, livro, conta, cons_id, unid_id, cpf_cnpj, dataem, numnf "
            strSql &= "From " & strBD_FatWin & ".nf "
            ' Filters on the YYYYMM value built above; rows come back in invoice-number order,
            ' which is the order the lines are written.
            strSql &= "Where nf.mesano_ref = '" & EscaparSql(strMesAnoReferencia) & "' "
            strSql &= "ORDER BY numnf ASC "
            If Consultar(strSql, rst, True, True) Then
                With rst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then

                            Do While Not .EOF

                                ' Pegar campos da tabela NF
                                strCodUsuario = IIf(IsDBNull(.Fields("cons_id").Value), 0, .Fields("cons_id").Value)
                                strCodUnidade = IIf(IsDBNull(.Fields("unid_id").Value), 0, .Fields("unid_id").Value)
                                ' Each key part is left-padded with zeros, then cut to its last
                                ' digits: zona 7 gives 007 and zona 1234 gives 234; livro keeps 2
                                ' digits and conta 6.
                                strZona = Microsoft.VisualBasic.Right("000" & Trim(IIf(IsDBNull(.Fields("zona").Value), "0", .Fields("zona").Value)), 3).ToString.PadLeft(3, "0")
                                strLivro = Microsoft.VisualBasic.Right("00" & Trim(IIf(IsDBNull(.Fields("livro").Value), "0", .Fields("livro").Value)), 2).ToString.PadLeft(2, "0")
                                strConta = Microsoft.VisualBasic.Right("000000" & Trim(IIf(IsDBNull(.Fields("conta").Value), "0", .Fields("conta").Value)), 6).ToString.PadLeft(6, "0")

                                ' Eleven characters, e.g. 007 + 03 + 000045 = 00703000045; the
                                ' record pads it to 12 as 000703000045.
                                strChaveUsuario = strZona & strLivro & strConta
                                strGrupo = Trim(IIf(IsDBNull(.Fields("grupo").Value), "B", .Fields("grupo").Value))
                                strCnpjUsuario = Trim(IIf(IsDBNull(.Fields("cpf_cnpj").Value), "", .Fields("cpf_cnpj").Value))

                                ' A missing emission date is written as 19000101.
                                datDataEmissao = CDate(IIf(IsDBNull(.Fields("dataem").Value), "1900-01-01", .Fields("dataem").Value))
                                dblNumNF = IIf(IsDBNull(.Fields("numnf").Value), 0, .Fields("numnf").Value)

                                ' --------------------------------------------------------------------------------
                                ' Pegando dados do uc_faturamento
                                ' --------------------------------------------------------------------------------
                                strSql = "SELECT zona, livro, conta, cons_id, unid_id, "
                                strSql &= "uf, cep, cidade, bairro, end, numero, complement, quadra, lote, ibge "
                                strSql &= "FROM " & strBD_FatWin & ".uc_faturamento "
                                ' Matches the address row on both the unit id and the
                                ' zona/livro/conta key; with no row, the jump to Erro discards the
                                ' whole file, not just this invoice.
                                strSql &= "WHERE unid_id = " & strCodUnidade & " "
                                strSql &= "AND zona = '" & EscaparSql(strZona) & "' "
                                strSql &= "AND livro = '" & EscaparSql(strLivro) & "' "
                                strSql &= "AND conta = '" & EscaparSql(strConta) & "' "
                                If Consultar(strSql, rstClientes, True, True) Then
                                    With rstClientes
                                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                            If .RecordCount > 0 Then

                                                ' Pegar campos da tabela cliente
                                                strUFUsuario = Trim(IIf(IsDBNull(.Fields("uf").Value), "", .Fields("uf").Value))
                                                ' Only dashes are removed, so 74000-000 becomes
                                                ' 74000000; a missing CEP becomes 0 and is padded to
                                                ' 00000000.
                                                strCepUsuario = Replace(Trim(IIf(IsDBNull(.Fields("cep").Value), "0", .Fields("cep").Value)), "-", "")
                                                strLocalidadeUsuario = Trim(IIf(IsDBNull(.Fields("cidade").Value), "", .Fields("cidade").Value))
                                                strBairroUsuario = Trim(IIf(IsDBNull(.Fields("bairro").Value), "", .Fields("bairro").Value))
                                                strEnderecoUsuario = Trim(IIf(IsDBNull(.Fields("end").Value), "", .Fields("end").Value))
                                                ' A missing number becomes 00000, while SN, S/N or
                                                ' blank become 00001.
                                                strNumeroUsuario = Trim(IIf(IsDBNull(.Fields("numero").Value), "00000", .Fields("numero").Value))
                                                If strNumeroUsuario = "SN" Or strNumeroUsuario = "S/N" Or strNumeroUsuario = "" Then
                                                    strNumeroUsuario = "00001"
                                                End If
                                                strQuadraUsuario = Trim(IIf(IsDBNull(.Fields("quadra").Value), "", .Fields("quadra").Value))
                                                strLoteUsuario = Trim(IIf(IsDBNull(.Fields("lote").Value), "", .Fields("lote").Value))
                                                strComplementoUsuario = Trim(IIf(IsDBNull(.Fields("complement").Value), "", .Fields("complement").Value))
                                                ' Adds block and lot to the complement, with the
                                                ' label only when text comes before them. CASA, 5
                                                ' and 12 give CASA - QD: 5 - LT: 12; an empty
                                                ' complement with 5 and 12 gives 5 - LT: 12.
                                                If Len(strQuadraUsuario) > 0 Then strComplementoUsuario = strComplementoUsuario & IIf(Len(strComplementoUsuario) > 0, " - QD: ", "") & strQuadraUsuario
                                                If Len(strLoteUsuario) > 0 Then strComplementoUsuario = strComplementoUsuario & IIf(Len(strComplementoUsuario) > 0, " - LT: ", "") & strLoteUsuario
                                                ' The IBGE code is held as a number, so a missing
                                                ' code (text 0000000) becomes 0 and the padding
                                                ' below writes it back as 0000000.
                                                dblCodigoIBGE = IIf(IsDBNull(.Fields("ibge").Value), "0000000", .Fields("ibge").Value).ToString.Trim
                                            Else
                                                lngOperacao = 0
                                                GoTo Erro
                                            End If
                                            .Close()
                                        Else
                                            lngOperacao = 0
                                            GoTo Erro
                                        End If
                                        ' Reached only when the address row was read; the other
                                        ' branches have already jumped to Erro.
                                        lngOperacao = 1
                                    End With
                                Else
                                    lngOperacao = 0
                                    GoTo Erro
                                End If
                                ' --------------------------------------------------------------------------------

                                ' --------------------------------------------------------------------------------
                                ' Pegando dados do Consum
                                ' --------------------------------------------------------------------------------
                                strSql = "SELECT consreg, nome, cgc, insc, telefone "
                                strSql &= "FROM " & strBD_FatWin & ".consum "
                                ' Finds the consumer by consreg equal to the invoice's cons_id; a
                                ' missing row aborts the run just as the address lookup does.
                                strSql &= "WHERE consreg = " & strCodUsuario
                                If Consultar(strSql, rstClientesCadastro, True, True) Then
                                    With rstClientesCadastro
                                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                            If .RecordCount > 0 Then

                                                ' Pegar campos da tabela cliente
                                                strInscricaoUsuario = Trim(IIf(IsDBNull(.Fields("insc").Value), "", .Fields("insc").Value))
                                                ' Strips dashes and spaces, so 62 3333-4444 becomes
                                                ' 6233334444, which is then padded to 12 digits.
                                                strTelefoneUsuario = Replace(Replace(Trim(IIf(IsDBNull(.Fields("telefone").Value), "0", .Fields("telefone").Value)), "-", ""), " ", "")
                                                strNomeUsuario = Trim(IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value))
                                            Else
                                                lngOperacao = 0
                                                GoTo Erro
                                            End If
                                            .Close()
                                        Else
                                            lngOperacao = 0
                                            GoTo Erro
                                        End If
                                        lngOperacao = 1

                                        ' The fields have fixed widths that add up to 255
                                        ' characters before the hash. PadLeft and PadRight only
                                        ' pad, so only the name is cut (to 35), and any other
                                        ' value longer than its width lengthens the line. Numeric
                                        ' fields are zero-filled on the left and text fields
                                        ' space-filled on the right.
                                        strLinha = strCnpjUsuario.ToString.Trim.PadLeft(14, "0")
                                        strLinha &= strInscricaoUsuario.ToString.Trim.PadLeft(14, "0")
                                        strLinha &= Strings.Left(strNomeUsuario.ToString.Trim, 35).PadRight(35, " ")
                                        strLinha &= strEnderecoUsuario.ToString.Trim.PadRight(45, " ")
                                        strLinha &= strNumeroUsuario.ToString.Trim.PadLeft(5, "0")
                                        strLinha &= strComplementoUsuario.ToString.Trim.PadRight(15, " ")
                                        strLinha &= strCepUsuario.ToString.Trim.PadLeft(8, "0")
                                        strLinha &= strBairroUsuario.ToString.Trim.PadRight(15, " ")
                                        strLinha &= strLocalidadeUsuario.ToString.Trim.PadRight(30, " ")
                                        strLinha &= strUFUsuario.ToString.Trim.PadRight(2, " ")
                                        strLinha &= strTelefoneUsuario.ToString.Trim.PadLeft(12, "0")
                                        strLinha &= strChaveUsuario.ToString.Trim.PadLeft(12, "0")
                                        ' Two blank fields, of 12 and 2 spaces, sit between the
                                        ' key and the emission date.
                                        strLinha &= "".ToString.Trim.PadRight(12, " ")
                                        strLinha &= "".ToString.Trim.PadRight(2, " ")
                                        strLinha &= Format(datDataEmissao, "yyyyMMdd").ToString.PadLeft(8, " ")
                                        strLinha &= "06"
                                        strLinha &= "UUU"
                                        ' CStr of the Double invoice number gives 123 for 123,
                                        ' which is padded to 000000123.
                                        strLinha &= CStr(dblNumNF).ToString.PadLeft(9, "0")
                                        strLinha &= CStr(dblCodigoIBGE).ToString.PadLeft(7, "0")
                                        strLinha &= "".ToString.Trim.PadRight(5, " ")
                                        ' The hash covers the 255 characters built so far, and an
                                        ' empty result from GeraHash becomes 32 spaces, so a line
                                        ' is 287 characters when every field fits its width.
                                        strLinha &= GeraHash(strLinha).ToString.Trim.PadRight(32, " ")
                                        ' PrintLine ends the record with a line break; TAB(0) adds
                                        ' no leading space here.
                                        PrintLine(1, TAB(0), strLinha)
                                    End With
                                Else
                                    lngOperacao = 0
                                    GoTo Erro
                                End If
                                ' --------------------------------------------------------------------------------

                                .MoveNext() ' de NF
                                lngOperacao = 1
                            Loop

                            .Close()
                        Else
                            ' A month with no invoices counts as a failure, and the file is
                            ' deleted.
                            lngOperacao = 0
                            GoTo Erro
                        End If
                    Else
                        lngOperacao = 0
                        GoTo Erro
                    End If
                End With
                lngOperacao = 1
            Else
                ' A failed invoice query leaves 0, so control falls through to Erro and the file
                ' is removed.
                lngOperacao = 0
            End If
' Each exit after the file is opened passes here. The file is closed first so it can be deleted,
' and each recordset close is wrapped because it may already be closed.
Erro:

            FileClose(1)
            Try
                If Not rst Is Nothing Then rst.Close()
            Catch ex As System.Exception

            End Try
            Try
                If Not rstClientes Is Nothing Then rstClientes.Close()
            Catch ex As System.Exception

            End Try
            Try
                If Not rstClientesCadastro Is Nothing Then rstClientesCadastro.Close()
            Catch ex As System.Exception

            End Try

            If lngOperacao = 1 Then
                MsgBox("Arquivo(s) gerado(s) no diretório 'C:\ICMS115'.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Ok")
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                ' Removes the empty or partial file by the same NomeArquivo that was opened.
                MsgBox("Informações do arquivo de dado(s) cadastrais do(s) destinatário(s) não localizado(s), não é possível prosseguir.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERRO")
                ExcluirArquivoICMS115(NomeArquivo)
                Me.Cursor = Cursors.Default
            End If

            '-------------------------------------------------------------------------------------

        Catch ex As System.Exception
            ' Any exception, including one raised by a lookup inside the loop, closes file 1 and
            ' deletes the output before the message is shown.
            FileClose(1)
            ExcluirArquivoICMS115(NomeArquivo)
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Has MySQL compute the MD5 of the text and returns it in uppercase. On query failure, no row,
    ''' NULL or an exception, it returns an empty string. With no As clause the result is an Object,
    ''' which the caller turns into text with ToString.
    ''' </summary>
    Private Function GeraHash(ByVal astrValor As String)
        Try
            Dim rst As New ADODB.Recordset
            Dim strSql As String = String.Empty

            ' The value goes inside double quotes in the SQL, which is why EscaparSql also escapes
            ' double quotes; CONVERT ... USING latin1 returns the digest as text.
            strSql = "SELECT CONVERT(MD5(""" & EscaparSql(astrValor) & """) USING latin1) as hash "
            If Consultar(strSql, rst, True, True) Then
                If rst.RecordCount > 0 Then

                    GeraHash = UCase(Trim(IIf(IsDBNull(rst.Fields("hash").Value), "", rst.Fields("hash").Value)))
                Else

                    GeraHash = String.Empty
                End If
            Else
                GeraHash = String.Empty
            End If

            If rst.State = ADODB.ObjectStateEnum.adStateOpen Then rst.Close()

        Catch ex As System.Exception
            GeraHash = String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Doubles backslashes first, so the backslashes added before quotes are not doubled again:
    ''' O'Neil becomes O\'Neil and a\b becomes a\\b, which matches MySQL's backslash escaping in
    ''' quoted literals.
    ''' </summary>
    Private Function EscaparSql(ByVal astrValor As String) As String
        Return Replace(Replace(Replace(astrValor, "\", "\\"), "'", "\'"), """", "\""")
    End Function
End Class
