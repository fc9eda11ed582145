' Builds file-name parts and hash values for the generated files, with every lookup going through
' classMySQL.Consultar and an ADODB recordset that is closed when done. GeraHash has the MySQL
' server compute an MD5 of a string. VerificaTipoArquivo derives a code such as "N01" or "S03"
' from the type chosen in cmbTipoArquivo and from how many configuration rows already mention a
' UF. VerificarNomeArquivo returns a stored file name for a UF and period, or the next number from
' contador_arquivos. The three lookup functions return an empty string instead of throwing when a
' query or conversion fails.
Imports Modulos

Partial Public Class frmGeracaoArquivoICMS115
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the uppercase, trimmed hex MD5 of astrValor as computed by the server, converted to
    ''' the latin1 character set. It returns an empty string when the query fails, returns no row,
    ''' yields NULL, or raises an exception.
    ''' </summary>
    Private Function GeraHash(ByVal astrValor As String) As String
        Try
            Dim SCT_hash As String = ""
            Dim SCR_hash As New ADODB.Recordset
            Dim STR_sql As String = String.Empty

            ' Escapes backslashes and doubles double quotes so the value can sit inside the
            ' double-quoted SQL literal below, e.g. a\b"c becomes a\\b""c.
            astrValor = Replace(Replace(astrValor, "\", "\\"), """", """""")
            STR_sql = "SELECT CONVERT(MD5(""" & astrValor & """) USING latin1) hash "

            If classMySQL.Consultar(STR_sql, SCR_hash, True, True) Then
                If SCR_hash.RecordCount > 0 Then
                    ' IIf evaluates both branches, so the field is read either way, and a NULL
                    ' hash becomes an empty string before trimming and uppercasing.
                    SCT_hash = UCase(Trim(IIf(IsDBNull(SCR_hash.Fields("hash").Value), "", SCR_hash.Fields("hash").Value)))
                Else
                    SCT_hash = String.Empty
                End If
            Else
                SCT_hash = String.Empty
            End If
            ' The recordset is closed only if Consultar actually opened it, since a failed query
            ' may leave it closed.
            If SCR_hash.State = ADODB.ObjectStateEnum.adStateOpen Then SCR_hash.Close()

            GeraHash = SCT_hash
        Catch ex As Exception
            GeraHash = String.Empty
        End Try
    End Function

    ''' <summary>
    ''' When the first three characters of the selected cmbTipoArquivo item parse to 1, returns
    ''' "N01" without touching the database. Otherwise vTipoArquivo (1 to 4) picks the configuration
    ''' table, and the code counts the rows whose file-name column contains vUF.
    ''' </summary>
    Private Function VerificaTipoArquivo(ByVal vTipoArquivo As Integer, ByVal vUF As String) As String
        Try
            Dim SCT_Arquivo As String = ""
            Dim SCR_temp As New ADODB.Recordset
            Dim STR_sql As String = String.Empty
            Dim vValor As String = String.Empty

            ' Escapes backslashes and single quotes so vUF can be embedded in the single-quoted
            ' LIKE pattern.
            vUF = Replace(Replace(vUF, "\", "\\"), "'", "''")

            ' The combo item must start with a number such as "001"; a non-numeric prefix or no
            ' selection makes CInt throw, and the Catch returns an empty string.
            If CInt(Mid(CStr(cmbTipoArquivo.SelectedItem), 1, 3)) = 1 Then
                SCT_Arquivo = "N01"
            Else

                STR_sql = "SELECT COUNT(1) valor "
                If vTipoArquivo = 1 Then
                    STR_sql &= "FROM `config_bloco_c700` "
                    STR_sql &= "WHERE `nome_arquivo_mestre` LIKE '%" & vUF & "%' "
                ElseIf vTipoArquivo = 2 Then
                    STR_sql &= "FROM `config_bloco_c700_det` "
                    STR_sql &= "WHERE `nome_arquivo_item` LIKE '%" & vUF & "%' "
                ElseIf vTipoArquivo = 3 Then
                    STR_sql &= "FROM `config_bloco_c700_dados_cadastrais` "
                    STR_sql &= "WHERE `nome_arquivo_dados_cadastrais` LIKE '%" & vUF & "%' "
                ElseIf vTipoArquivo = 4 Then
                    STR_sql &= "FROM `config_bloco_c700_controle_identificacao` "
                    STR_sql &= "WHERE `nome_arquivo_controle_identificacao` LIKE '%" & vUF & "%' "
                End If


                ' COUNT always yields one row when the query runs, so the "S01" fallbacks cover
                ' only a failed query or an empty recordset.
                If classMySQL.Consultar(STR_sql, SCR_temp, True, True) Then
                    If SCR_temp.RecordCount > 0 Then
                        vValor = IIf(IsDBNull(SCR_temp.Fields("valor").Value), "", SCR_temp.Fields("valor").Value)
                        ' The count plus one is padded to at least two digits: 0 gives "S01", 4
                        ' gives "S05", 99 gives "S100" because PadLeft never truncates.
                        SCT_Arquivo = "S" & (CDbl(vValor) + 1).ToString().PadLeft(2, "0"c)
                    Else
                        SCT_Arquivo = "S01"
                    End If
                Else
                    SCT_Arquivo = "S01"
                End If
                If SCR_temp.State = ADODB.ObjectStateEnum.adStateOpen Then SCR_temp.Close()
            End If

            VerificaTipoArquivo = SCT_Arquivo
        Catch ex As Exception
            VerificaTipoArquivo = ""
        End Try
    End Function

    ''' <summary>
    ''' Clears txtDiretorio first, so cancelling the dialog leaves the output folder empty rather
    ''' than keeping the old one.
    ''' </summary>
    Private Sub btnDiretorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiretorio.Click
        Dim objDir As New FolderBrowserDialog
        txtDiretorio.Text = String.Empty
        objDir.Description = "Selecione uma pasta para gravação dos arquivos"
        objDir.RootFolder = Environment.SpecialFolder.MyComputer
        objDir.ShowNewFolderButton = True
        If objDir.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtDiretorio.Text = objDir.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' vTipoArquivo "M", "I", "D" or "C" selects the configuration table and its file-name column.
    ''' The function returns that column from the first row with the same uf and an ano_mes at or
    ''' after the period in txtMesAno. Failing that, it returns MAX(numero) + 1 from
    ''' contador_arquivos, then "1", and any other type gives an empty string.
    ''' </summary>
    Public Function VerificarNomeArquivo(ByVal vUF As String, ByVal vTipoArquivo As String) As String
        Try
            Dim STR_sql As String = String.Empty
            Dim SCR_rst As New ADODB.Recordset

            ' txtMesAno is expected as MMYYYY, e.g. "032024" becomes "01/03/2024". CDate parses
            ' this with the current culture's date order, and invalid text throws into the Catch.
            Dim vDataTemp As Date = CDate("01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4))

            ' Month and year are padded to fixed widths so STR_mesano, e.g. "202403", compares
            ' correctly as a string against ano_mes.
            Dim STR_mes As String = Strings.Right("00" & CStr(Month(vDataTemp)), 2)
            Dim STR_ano As String = Strings.Right("0000" & CStr(Year(vDataTemp)), 4)
            Dim STR_mesano As String = STR_ano & STR_mes

            vUF = Replace(Replace(vUF, "\", "\\"), "'", "''")

            If vTipoArquivo = "M" Then

                STR_sql = "SELECT `nome_arquivo_mestre` FROM `config_bloco_c700` "
                STR_sql &= "WHERE `uf` = '" & vUF & "' "
                ' There is no ORDER BY, so when several rows match, the name returned is whichever
                ' row the server sends first.
                STR_sql &= "And `ano_mes` >= '" & STR_mesano & "' "
                If classMySQL.Consultar(STR_sql, SCR_rst, True, True) Then
                    If SCR_rst.RecordCount > 0 Then
                        If Not SCR_rst.EOF Then
                            If Not IsDBNull(SCR_rst.Fields("nome_arquivo_mestre").Value) Then
                                VerificarNomeArquivo = SCR_rst.Fields("nome_arquivo_mestre").Value
                                SCR_rst.Close()
                                ' Returning here skips the counter lookup, so an existing
                                ' configured name always wins over a new number.
                                Exit Function
                            End If
                        End If
                    End If
                End If

                ' The recordset is reused for the next query, so it is closed first; the error
                ' from closing an unopened recordset is deliberately swallowed.
                Try
                    If Not SCR_rst Is Nothing Then SCR_rst.Close()
                Catch ex As Exception
                End Try

                ' All four file types share this counter, and the method only reads it. Repeated
                ' calls therefore return the same number until something else inserts into
                ' contador_arquivos.
                STR_sql = "SELECT MAX(`numero`) valor FROM `contador_arquivos` "
                If classMySQL.Consultar(STR_sql, SCR_rst, True, True) Then
                    If SCR_rst.RecordCount > 0 Then
                        If Not SCR_rst.EOF Then
                            If Not IsDBNull(SCR_rst.Fields("valor").Value) Then
                                ' The numeric maximum plus one is converted implicitly to the
                                ' String result, e.g. 41 gives "42". An empty table gives NULL and
                                ' falls through to "1".
                                VerificarNomeArquivo = SCR_rst.Fields("valor").Value + 1
                                SCR_rst.Close()

                                Exit Function
                            End If
                        End If
                    End If
                End If

                Try
                    If Not SCR_rst Is Nothing Then SCR_rst.Close()
                Catch ex As Exception
                End Try

                ' Reached when neither a configured name nor a counter value exists.
                VerificarNomeArquivo = 1

            ElseIf vTipoArquivo = "I" Then

                ' Same two-step lookup as the "M" branch, using the item configuration table;
                ' DISTINCT collapses repeated names across detail rows.
                STR_sql = "SELECT DISTINCT `nome_arquivo_item` FROM `config_bloco_c700_det` "
                STR_sql &= "WHERE `uf` = '" & vUF & "' "
                STR_sql &= "And `ano_mes` >= '" & STR_mesano & "' "
                If classMySQL.Consultar(STR_sql, SCR_rst, True, True) Then
                    If SCR_rst.RecordCount > 0 Then
                        If Not SCR_rst.EOF Then
                            If Not IsDBNull(SCR_rst.Fields("nome_arquivo_item").Value) Then
                                VerificarNomeArquivo = SCR_rst.Fields("nome_arquivo_item").Value
                                SCR_rst.Close()
                                Exit Function
                            End If
                        End If
                    End If
                End If

                Try
                    If Not SCR_rst Is Nothing Then SCR_rst.Close()
                Catch ex As Exception
                End Try

                ' Same shared counter as the other branches.
                STR_sql = "SELECT MAX(`numero`) valor FROM `contador_arquivos` "
                If classMySQL.Consultar(STR_sql, SCR_rst, True, True) Then
                    If SCR_rst.RecordCount > 0 Then
                        If Not SCR_rst.EOF Then
                            If Not IsDBNull(SCR_rst.Fields("valor").Value) Then
                                VerificarNomeArquivo = SCR_rst.Fields("valor").Value + 1
                                SCR_rst.Close()
                                Exit Function
                            End If
                        End If
                    End If
                End If

                Try
                    If Not SCR_rst Is Nothing Then SCR_rst.Close()
                Catch ex As Exception
                End Try

                VerificarNomeArquivo = 1

            ElseIf vTipoArquivo = "D" Then

                ' Same pattern for the dados_cadastrais configuration table.
                STR_sql = "SELECT DISTINCT `nome_arquivo_dados_cadastrais` FROM `config_bloco_c700_dados_cadastrais` "
                STR_sql &= "WHERE `uf` = '" & vUF & "' "
                STR_sql &= "And `ano_mes` >= '" & STR_mesano & "' "
                If classMySQL.Consultar(STR_sql, SCR_rst, True, True) Then
                    If SCR_rst.RecordCount > 0 Then
                        If Not SCR_rst.EOF Then
                            If Not IsDBNull(SCR_rst.Fields("nome_arquivo_dados_cadastrais").Value) Then
                                VerificarNomeArquivo = SCR_rst.Fields("nome_arquivo_dados_cadastrais").Value
                                SCR_rst.Close()
                                Exit Function
                            End If
                        End If
                    End If
                End If

                Try
                    If Not SCR_rst Is Nothing Then SCR_rst.Close()
                Catch ex As Exception
                End Try

                ' Same shared counter lookup.
                STR_sql = "SELECT MAX(`numero`) valor FROM `contador_arquivos` "
                If classMySQL.Consultar(STR_sql, SCR_rst, True, True) Then
                    If SCR_rst.RecordCount > 0 Then
                        If Not SCR_rst.EOF Then
                            If Not IsDBNull(SCR_rst.Fields("valor").Value) Then
                                VerificarNomeArquivo = SCR_rst.Fields("valor").Value + 1
                                SCR_rst.Close()
                                Exit Function
                            End If
                        End If
                    End If
                End If

                Try
                    If Not SCR_rst Is Nothing Then SCR_rst.Close()
                Catch ex As Exception
                End Try

                VerificarNomeArquivo = 1


            ElseIf vTipoArquivo = "C" Then

                ' Same pattern for the controle_identificacao configuration table.
                STR_sql = "SELECT DISTINCT `nome_arquivo_controle_identificacao` FROM `config_bloco_c700_controle_identificacao` "
                STR_sql &= "WHERE `uf` = '" & vUF & "' "
                STR_sql &= "And `ano_mes` >= '" & STR_mesano & "' "
                If classMySQL.Consultar(STR_sql, SCR_rst, True, True) Then
                    If SCR_rst.RecordCount > 0 Then
                        If Not SCR_rst.EOF Then
                            If Not IsDBNull(SCR_rst.Fields("nome_arquivo_controle_identificacao").Value) Then
                                VerificarNomeArquivo = SCR_rst.Fields("nome_arquivo_controle_identificacao").Value
                                SCR_rst.Close()
                                Exit Function
                            End If
                        End If
                    End If
                End If

                Try
                    If Not SCR_rst Is Nothing Then SCR_rst.Close()
                Catch ex As Exception
                End Try

                ' Same shared counter lookup.
                STR_sql = "SELECT MAX(`numero`) valor FROM `contador_arquivos` "
                If classMySQL.Consultar(STR_sql, SCR_rst, True, True) Then
                    If SCR_rst.RecordCount > 0 Then
                        If Not SCR_rst.EOF Then
                            If Not IsDBNull(SCR_rst.Fields("valor").Value) Then
                                VerificarNomeArquivo = SCR_rst.Fields("valor").Value + 1
                                SCR_rst.Close()
                                Exit Function
                            End If
                        End If
                    End If
                End If

                Try
                    If Not SCR_rst Is Nothing Then SCR_rst.Close()
                Catch ex As Exception
                End Try

                VerificarNomeArquivo = 1

            Else
                ' An unrecognised type code produces an empty name rather than a number.
                VerificarNomeArquivo = String.Empty
            End If

        Catch ex As Exception
            ' Any exception, including an unparseable txtMesAno or a failed field read, yields an
            ' empty string to the caller.
            VerificarNomeArquivo = String.Empty
        End Try
    End Function

End Class
