' Holds machine-wide state and helper routines for the accounting application. Admin and support
' passwords come from the current user's registry, and proxy settings are read from a per-system
' registry subkey built from nomeSistema. The routines run schema upgrades from a script file,
' load combo boxes, and check CNPJ check digits. They also escape and strip text, test a date
' against the open accounting month, rewrite a local config file, and rebuild a month of daily
' balances. Every database routine builds its SQL text and sends it through classMySQL.Consultar
' or classMySQL.Executar; none of them keeps state between calls.
Imports GemBox.Spreadsheet
Imports System.IO
Imports Modulos

Partial Module modLocal
    Public launchedByLauncher As Boolean = False

    ' As the proxy password, the admin and support passwords are settings of this machine, not written in the program.
    Public senha_admin As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\New Service System\Fiscal.NET", "SenhaAdmin", Nothing)
    Public senha_selteza As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\New Service System\Fiscal.NET", "SenhaSuporte", Nothing)

    ''' <summary>
    ''' Also forms part of the registry path read by the proxy getters, so changing it moves where
    ''' proxy settings are looked up.
    ''' </summary>
    Public nomeSistema As String = "Fiscal.NET"

#Region "Configurações do sistema empresarial"
    ''' <summary>
    ''' Shared company and open-period values; no routine in this module assigns them.
    ''' </summary>
    Public intIdEmpresa As Integer
    Public intAnoMesAberto As Integer
    Public DataInicialAberto, DataFinalAberto As Date
    Public blnPlanoUnico As Boolean
#End Region

#Region "Proxy"
    ''' <summary>
    ''' Retorna true se o proxy está habilitado
    ''' </summary>
    Public Function GetProxyStatus() As Boolean
        ' The default "0" is returned when the value is absent, and implicit conversion turns it
        ' into False.
        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\New Service System\" & nomeSistema & "\Proxy", "ProxyAtivo", "0")
    End Function

    ''' <summary>
    ''' Retorna o endereço do servidor de proxy
    ''' </summary>
    ''' <returns>string</returns>
    Public Function GetProxyHost() As String
        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\New Service System\" & nomeSistema & "\Proxy", "ProxyHostname", "")
    End Function

    ''' <summary>
    ''' Retorna a porta de acesso do proxy
    ''' </summary>
    ''' <returns>string</returns>
    Public Function GetProxyPort() As String
        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\New Service System\" & nomeSistema & "\Proxy", "ProxyPort", "")
    End Function

    ''' <summary>
    ''' Retorna o nome do usuário do servidor de proxy
    ''' </summary>
    ''' <returns>string</returns>
    Public Function GetProxyUser() As String
        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\New Service System\" & nomeSistema & "\Proxy", "ProxyUsername", "")
    End Function

    ''' <summary>
    ''' Retorna a senha de acesso ao servidor de proxy
    ''' </summary>
    ''' <returns>string</returns>
    Public Function GetProxyPass() As String
        ' The stored value is passed through classPrincipal.Crypt before being returned, so the
        ' registry holds that function's output rather than the plain text.
        Return classPrincipal.Crypt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\New Service System\" & nomeSistema & "\Proxy", "ProxyPassword", ""))
    End Function
#End Region

#Region "Métodos"

    Public MContTranfContas, MDataTranfContas As String
    Public MValorTranfContas As Decimal
    Public MComplementoTranfContas As String


    ''' <summary>
    ''' Runs the upgrade script in db_update.txt next to the executable. Only blocks numbered above
    ''' the stored version run, in file order. A wait form stays open for the duration, owned by the
    ''' caller's form or by frmPrincipal if showing it that way fails.
    ''' </summary>
    Public Sub atualizaBancoDeDados(ByVal pFormOwner As Form)
        Dim f As New Apoio.UI.frmAguarde
        Try
            f.Show(pFormOwner)
        Catch ex As Exception
            f.Show(frmPrincipal)
        End Try
        Dim arquivo_db_update As String = My.Application.Info.DirectoryPath & "\db_update.txt"
        Dim arquivo_db_update_read As Integer = FreeFile()
        Dim aRegistro As String
        Dim query As String = ""
        Dim comando_iniciar_execucao As Boolean = False
        Dim executou As Boolean
        'Verificando última versão
        Dim v2 As String = ModPrincipal.getConfig("sistema.versaoBancoDados", "")
        If v2 = "" Then
            v2 = "0"
            classPrincipal.SetConfig("sistema.versaoBancoDados", "String", "0", "Última atualização do banco de dados", "", 0, "", "")
        End If
        If Dir(arquivo_db_update) <> "" Then
            FileOpen(arquivo_db_update_read, arquivo_db_update, OpenMode.Input)
            Dim pos_novo_comando As Integer
            While Not EOF(arquivo_db_update_read)
                aRegistro = LineInput(arquivo_db_update_read)
                aRegistro = Trim(aRegistro)
                If Len(aRegistro) > 0 Then
                    'Executa linhas
                    If Left(aRegistro, 9) = "--- BEG #" Then
                        ' The block number sits in characters 11 to 14, so "--- BEG # 0042" yields
                        ' 42. Lines seen before any header leave this at 0 and are never run.
                        pos_novo_comando = CInt(Mid(aRegistro, 11, 4))
                    Else
                        ' Compares the number against the version text numerically, so a block
                        ' runs only if its number is greater than the last recorded one.
                        If pos_novo_comando > v2 Then
                            If Left(aRegistro, 7) = "--- END" Then
                                'atualiza versão
                                If Trim(query) <> "" Then
                                    executou = False
                                    Try
                                        ' The {contabil} placeholder is replaced by the configured
                                        ' accounting database name, so one script can target a
                                        ' schema whose name differs per installation.
                                        If query.Contains("{contabil}") Then query = Replace(query, "{contabil}", ModPrincipal.getConfig("integracao.bd.ContabSELTEZA", ""))
                                        executou = classMySQL.Executar(query, True, True, 0)
                                    Catch ex As Exception

                                    End Try
                                    ' Leaving the loop still reaches FileClose and f.Close below.
                                    If Not executou Then Exit While
                                End If
                                ' The stored version advances after an END only when every
                                ' statement of the block ran; on a failure processing stops, so
                                ' the block is attempted again on a later run.
                                v2 = pos_novo_comando
                                classPrincipal.SetConfig("sistema.versaoBancoDados", "String", v2, "", "", 0, "", "")
                                comando_iniciar_execucao = False
                                query = ""
                            ElseIf aRegistro = "/" And Trim(query) <> "" Then
                                executou = False
                                Try
                                    If query.Contains("{contabil}") Then query = Replace(query, "{contabil}", ModPrincipal.getConfig("integracao.bd.ContabSELTEZA", ""))
                                    executou = classMySQL.Executar(query, True, True, 0)
                                Catch ex As Exception

                                End Try
                                If Not executou Then Exit While
                                query = ""
                            Else
                                query &= aRegistro & vbLf & vbCr
                            End If
                        End If
                    End If
                End If
            End While
            ' Runs after the loop whether it ended at end of file or on a failed statement.
            FileClose(arquivo_db_update_read)
        End If
        f.Close()
    End Sub

    ''' <summary>
    ''' Fills the combo with the sectors of the integration database named in bd.integracao.almox.
    ''' When that setting is empty or the query returns nothing, the combo is left cleared with no
    ''' selection.
    ''' </summary>
    Public Sub CarregarSetor(ByRef cmb As ComboBox)
        Dim bd_integracao_almox As String = ModPrincipal.getConfig("bd.integracao.almox", "")
        cmb.Items.Clear()
        If bd_integracao_almox.Length > 0 Then
            'atualiza cbx de setores
            Dim sql As String = "select * from " & bd_integracao_almox & ".setor"
            Dim rst As New ADODB.Recordset

            If classMySQL.Consultar(sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    While Not rst.EOF
                        ' Ids are zero-padded to three digits, so id 7 with description "Compras"
                        ' becomes "007 - Compras".
                        cmb.Items.Add(Format(rst.Fields("id").Value, "000") & " - " & rst.Fields("descricao").Value)
                        rst.MoveNext()
                    End While
                    cmb.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the system id for a table prefix and reads only the first matching row. It returns
    ''' 0 both when no row matches and when the query fails, so callers cannot tell the two apart.
    ''' </summary>
    Public Function getIdSistema(ByVal pPrefixoTabelas As String) As Integer
        Dim sql As String = ""
        Dim rst As New ADODB.Recordset
        sql = "SELECT `id` "
        sql &= "FROM `selteza`.`sistemas` "
        sql &= "WHERE `prefixo_tabelas` = '" & EscaparSql(pPrefixoTabelas) & "' "

        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Return rst.Fields("id").Value
            Else
                Return 0
            End If
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Validates the two CNPJ check digits after removing dots, slashes and hyphens. Any other
    ''' character is kept and counts toward the required length of 14.
    ''' </summary>
    Public Function validaCnpj(ByVal cnpj As String) As Boolean
        Dim a, i, j, k, s As Integer
        Dim d1 As Long
        validaCnpj = False
        cnpj = Replace(Replace(Replace(cnpj, ".", ""), "/", ""), "-", "")
        If Len(cnpj) <> 14 Then Exit Function
        ' The first pass (i=5) weights the first 12 digits 5,4,3,2,9,8,7,6,5,4,3,2 and the second
        ' (i=6) weights the first 13 digits 6,5,4,3,2,9,8,7,6,5,4,3,2. The wrap from 2 back to 9
        ' is done by the IIf.
        For i = 5 To 6
            d1 = 0
            s = i
            For a = 1 To i + 7
                d1 = d1 + Val(Mid(cnpj, a, 1)) * s
                s = IIf(s > 2, s - 1, 9)
            Next a
            ' A remainder of 0 or 1 gives check digit 0; otherwise the digit is 11 minus the
            ' remainder, so a remainder of 4 gives 7.
            d1 = d1 Mod 11
            If i = 5 Then j = IIf(d1 > 1, 11 - d1, 0)
            If i = 6 Then k = IIf(d1 > 1, 11 - d1, 0)
        Next i
        ' Non-digit characters give 0 through Val, so they are weighted as zeros rather than
        ' rejected.
        If j = Val(Mid(cnpj, 13, 1)) And k = Val(Mid(cnpj, 14, 1)) Then validaCnpj = True
    End Function

    ''' <summary>
    ''' Returns True when a schema with this exact name exists on the server.
    ''' </summary>
    Private Function VerificaBancoDeDados(ByVal nome As String) As Boolean
        Dim sql_drop As String = "select * from information_schema.schemata where schema_name='" & EscaparSql(nome) & "'"
        Dim rst As New ADODB.Recordset
        VerificaBancoDeDados = False
        If classMySQL.Consultar(sql_drop, rst, True, True) Then
            If rst.RecordCount > 0 Then
                VerificaBancoDeDados = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a quoted MySQL literal:
    ''' O'Brien becomes O''Brien and a\b becomes a\\b.
    ''' </summary>
    Private Function EscaparSql(ByVal valor As Object) As String
        Dim texto As String = valor & ""
        Return Replace(Replace(texto, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Strips mask punctuation from a value, so "12.345.678/0001-90" becomes "12345678000190".
    ''' Spaces and letters are left in place.
    ''' </summary>
    Public Function DesFormatar(ByVal texto)
        texto = Replace(texto, "(", "")
        texto = Replace(texto, ")", "")
        texto = Replace(texto, ".", "")
        texto = Replace(texto, "-", "")
        texto = Replace(texto, "/", "")
        texto = Replace(texto, ":", "")
        texto = Replace(texto, ",", "")
        Return texto
    End Function

    ''' <summary>
    ''' Converts decimal hours to hours and minutes, truncating rather than rounding. For example,
    ''' 2.75 gives "02:45hs" and 1.999 gives 59.94 minutes, shown as 59.
    ''' </summary>
    Public Function formatHoras(ByVal pHoras As Double) As String
        Dim mHoras, mMinutos As Double
        mHoras = Math.Truncate(pHoras)
        mMinutos = pHoras - Math.Truncate(pHoras)
        mMinutos = Math.Truncate(60 * mMinutos)

        ' "###00" pads to at least two digits without capping, so 125.5 gives "125:30hs".
        Return Format(mHoras, "###00") & ":" & Format(mMinutos, "00") & "hs"

    End Function

    ''' <summary>
    ''' Returns True when the date falls in a month before the open accounting month. That month is
    ''' read from the configuracao table of the schema passed in.
    ''' </summary>
    Public Function OrdemBloqueada(ByVal pDataAcoc As Date, ByVal pBdVida As String) As Boolean
        Dim sql As String = ""
        Dim rst As New ADODB.Recordset
        Dim mes As Integer = 0
        Dim ano As Integer = 0
        sql = "SELECT "

        sql &= "  (SELECT `valor` FROM `" & pBdVida & "`.`configuracao` WHERE `parametro` = 'mes_contabil') AS `mes_contabil`, "
        sql &= "  (SELECT `valor` FROM `" & pBdVida & "`.`configuracao` WHERE `parametro` = 'ano_contabil') AS `ano_contabil` "

        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                mes = rst.Fields("mes_contabil").Value
                ano = rst.Fields("ano_contabil").Value
            End If
        End If

        ' Joining a four-digit year and a two-digit month makes a YYYYMM integer, so numeric order
        ' matches calendar order: month 12 of one year sorts below month 1 of the next. If the
        ' query fails or finds nothing, both parts stay 0, and no date is treated as blocked.
        Dim MesContabil As Integer = CInt(Format(ano, "0000") & Format(mes, "00"))
        Dim MesAcoc As Integer = CInt(Format(Year(pDataAcoc), "0000") & Format(Month(pDataAcoc), "00"))

        If MesAcoc < MesContabil Then Return True
        Return False
    End Function

    ''' <summary>
    ''' The parameter is placed into the SELECT as an expression, so it can be a column name or any
    ''' SQL expression over empresa. Only the first row is read.
    ''' </summary>
    Public Function BuscarDadosEmpresa(ByVal astrParametro As String) As String
        Dim lstrSQL As String = ""
        Dim lrstLeitura As New ADODB.Recordset
        Dim retorno As String

        lstrSQL = "SELECT " & Trim(astrParametro) & " AS valor FROM empresa "

        If classMySQL.Consultar(lstrSQL, lrstLeitura, True, True) Then
            With lrstLeitura
                If .RecordCount > 0 Then
                    ' A database null turns into an empty string through ToString, so null and
                    ' empty values both return "".
                    retorno = IIf(String.IsNullOrEmpty(.Fields("valor").Value.ToString), "", .Fields("valor").Value.ToString)
                Else
                    retorno = ""
                    MsgBox("Informação da empresa não encontrada. Isto poderá ocasionar problemas no sistema!", MsgBoxStyle.Exclamation, Modulos.classPrincipal.pstrSistema)
                End If
                ' The recordset is closed only on the path where the query succeeded.
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    .Close()
                End If
            End With
        Else
            retorno = ""
            MsgBox("Erro ao buscar parâmetro da empresa!", MsgBoxStyle.Exclamation, Modulos.classPrincipal.pstrSistema)
        End If
        Return retorno
    End Function

    ''' <summary>
    ''' Rewrites the file line by line, replacing the parameter text with the value in every line
    ''' that contains it. The matched text itself is swapped, not what follows it. If the file does
    ''' not exist, an empty file is created and nothing is added. Any error is reported in a message
    ''' box instead of being raised.
    ''' </summary>
    Public Sub GravarConfigArquivo(ByVal astrParametro As String, ByVal astrValor As String, ByVal astrNomeArquivo As String)
        Try
            Dim oLista As New ArrayList
            If File.Exists(astrNomeArquivo) = True Then
                Using objReader As New StreamReader(astrNomeArquivo)
                    oLista.AddRange(File.ReadAllLines(astrNomeArquivo.ToString))
                    objReader.Dispose()
                    objReader.Close()
                End Using
            End If

            Dim objWriter = New StreamWriter(astrNomeArquivo)
            For Each item As String In oLista.ToArray
                If InStr(item, astrParametro) > 0 Then
                    objWriter.WriteLine(Replace(item, astrParametro, astrValor))
                Else
                    objWriter.WriteLine(item)
                End If
            Next

            objWriter.Close()
        Catch ex As Exception
            MsgBox("Erro ao gravar arquivo " & astrNomeArquivo & " de configuração local", MsgBoxStyle.Critical, "Erro")
        End Try
    End Sub

    ''' <summary>
    ''' Copies conta_bp into plano_contas.grupo_bp of the configured accounting schema. Accounts are
    ''' matched on their first 13 characters, and only rows whose grupo_bp is null or empty are
    ''' filled, so existing values are kept. The result of the update is not checked.
    ''' </summary>
    Public Sub CompletaBanco()
        Dim bd_contabil = ModPrincipal.getConfig("integracao.bd.ContabSELTEZA", "")

        Dim sql As String = "UPDATE " & bd_contabil & ".plano_contas t1, ctb_plano_conta_bp t2"
        sql &= " SET t1.grupo_bp = t2.conta_bp"
        sql &= " WHERE Left(t1.conta, 13) = Left(t2.conta, 13)"
        sql &= " AND COALESCE(t1.grupo_bp, '') = ''"

        classMySQL.Executar(sql, True, True, 0)
    End Sub

    ''' <summary>
    ''' Pads an account with the tail of the configured mask: "A" selects the old mask, and any
    ''' other value selects the current one.
    ''' </summary>
    Public Function CompletaContaComZero(ByVal conta As String, ByVal modelo_plano As String) As String
        Dim ContaCompleta As String = ""
        Dim ContaModelo As String

        If modelo_plano = "A" Then
            ContaModelo = ModPrincipal.getConfig("conta.Mascara.Antigo", "")
        Else
            ContaModelo = ModPrincipal.getConfig("conta.Mascara", "")
        End If

        ContaCompleta = conta & Replace(Right(ContaModelo, Len(ContaModelo) - Len(conta)), ",", ".")

        Return ContaCompleta
    End Function

    ''' <summary>
    ''' Rebuilds the saldo_diario rows of one month inside a transaction. The month is given as a
    ''' YYYYMM number and is walked day by day, adding each account's journal debits and credits.
    ''' </summary>
    Public Function ProcessarSaldoDiario(ByVal ano_mes As Double, ByRef pgb As ToolStripProgressBar) As Boolean
        Dim output As Boolean = False
        Dim sql As String = ""
        Dim rst As New ADODB.Recordset
        Dim erro, x As Double

        erro = 0
        x = 0
        ' The month string is assembled as day/month/year, so it relies on CDate reading that
        ' order under the current culture. MDataFim is then the last day of the month.
        Dim MDataIni As Date = CDate("01/" & Mid(ano_mes, 5, 2) & "/" & Mid(ano_mes, 1, 4))
        Dim MDataFim As Date = MDataIni.AddMonths(1).AddDays(-1)

        'Inicia um processamento
        classMySQL.Executar("START TRANSACTION", True, True, 0)

        'LIMPAR AS INFORMAÇÕES DO SALDO DIÁRIO POR COMPETÊNCIA
        sql = "delete from saldo_diario where anomes=" & ano_mes
        If Not classMySQL.Executar(sql, True, True, 0) Then
            erro += 1
        End If

        'Para cada dia da competência
        While MDataIni <= MDataFim
            ' The BETWEEN bounds are the same date, so each pass covers one day. Grouping by
            ' account and side yields up to two rows per account: one debit total and one credit
            ' total.
            sql = "SELECT id_conta,conta_formatada,SUM(valor) AS valor,deb_cred, descricao_conta FROM diario_det, diario "
            sql &= "WHERE diario.data BETWEEN '" & Format(MDataIni, "yyyy-MM-dd") & "' AND '" & Format(MDataIni, "yyyy-MM-dd") & "' AND diario.id=diario_det.id_diario "
            sql &= " and id_conta>0 "
            sql &= "GROUP BY id_conta, deb_cred"
            If classMySQL.Consultar(sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    While Not rst.EOF
                        'Atualizar saldo_diario
                        sql = "update saldo_diario set "
                        sql &= IIf(rst.Fields("deb_cred").Value = "D", "debito=debito+", "credito=credito+") & classPrincipal.SetDoubleMySql(rst.Fields("valor").Value) & ","
                        ' MySQL applies single-table SET assignments left to right, so saldo_atual
                        ' is computed from the debit or credit just added.
                        sql &= "saldo_atual=(saldo_anterior+debito)-credito"
                        sql &= " where id_conta=" & rst.Fields("id_conta").Value & " and anomes=" & ano_mes & " and data='" & Format(MDataIni, "yyyy-MM-dd") & "'"
                        ' Because the month was deleted first, an account's first side of the day
                        ' finds no row, so x stays 0 and a new row is inserted. Its other side
                        ' then updates that row. An account with debits of 100 and credits of 30
                        ' on a day ends with saldo_atual 70.
                        If classMySQL.Executar(sql, True, True, x) Then
                            'Não achou qual dia para atualizar no saldo diário
                            'Criar registro no saldo diario
                            If x = 0 Then
                                sql = "insert into saldo_diario set "
                                sql &= "anomes=" & ano_mes & ","
                                sql &= "id_conta=" & rst.Fields("id_conta").Value & ","
                                sql &= "descricao_conta='" & EscaparSql(rst.Fields("descricao_conta").Value) & "',"
                                sql &= "conta_formatada='" & EscaparSql(rst.Fields("conta_formatada").Value) & "',"
                                ' New rows always start from a zero previous balance.
                                sql &= "saldo_anterior=0,"
                                If rst.Fields("deb_cred").Value = "D" Then
                                    sql &= "debito=" & classPrincipal.SetDoubleMySql(rst.Fields("valor").Value) & ","
                                    sql &= "credito=0,"
                                Else
                                    sql &= "debito=0,"
                                    sql &= "credito=" & classPrincipal.SetDoubleMySql(rst.Fields("valor").Value) & ","
                                End If
                                sql &= "saldo_atual=(saldo_anterior+debito)-credito,"
                                sql &= "data='" & Format(MDataIni, "yyyy-MM-dd") & "'"
                                classMySQL.Executar(sql, True, True, 0)
                            End If
                        End If
                        rst.MoveNext()
                    End While
                End If
                rst.Close()
            End If
            MDataIni = MDataIni.AddDays(1)
        End While

        ' Only the delete step adds to erro. Results of the per-day updates and
        ' inserts do not affect whether the work is committed or rolled back.
        If erro = 0 Then
            output = True
            classMySQL.Executar("COMMIT", True, True, 0)
        Else
            output = False
            classMySQL.Executar("ROLLBACK", True, True, 0)
        End If

        ' Runs after either the commit or the rollback, so the table is optimized whether or not
        ' the month was rebuilt.
        classMySQL.Executar("optimize table saldo_diario", True, True, 0)

        Return output
    End Function


#End Region

End Module
