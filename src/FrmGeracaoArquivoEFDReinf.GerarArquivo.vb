' Generates and sends EFD-Reinf events of the type picked in lvEventos, using the eventos_reinf
' table as the queue between this form, the GerarR* builders and RetornoLoteAutomatico.
' GerarArquivo reads the period from txtMesAno and reduces the selection to a six-character event
' code. For that code it either walks every pending row of the period or, for closing and
' reopening events, first inserts a new PendenteEnvio row and then generates it. Each successful
' generation is followed, in that order, by an update that marks the row Enviado with a timestamp
' and a call to RetornoLoteAutomatico with the row's pkey and numeric code. The event list is then
' reloaded through CarregarEventosIdentificacao with the filter chosen by
' VerTipoConsultaEventosIdentificacao.
Imports ADODB
Imports Modulos

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the dispatch and the list reload finish, even if a generator returned
    ''' False and a loop stopped early. It returns False when the outer Catch runs or when an early
    ''' Exit Function leaves the default value, and in those exits the event list is not reloaded.
    ''' </summary>
    Public Function GerarArquivo(Optional vEnvio As Boolean = False) As Boolean
        Try
            Dim vSQLx As String = String.Empty
            ' rsA holds the event rows of each branch and rsB the MAX(id) lookups; both are reused
            ' across several queries, so each is closed after use before the next Consultar fills
            ' it again.
            Dim rsA As New Recordset
            Dim rsB As New Recordset
            Dim vEvento As String = String.Empty
            Dim vTipoArquivo As String = String.Empty
            Dim vPkey As String = String.Empty
            Dim vIdentificador As String = String.Empty
            Dim vInfo_Complementar As String = String.Empty
            Dim vIdEventoReinf As String = String.Empty
            Dim vIdx As Integer = 0
            Dim vIdEmpresa As Integer = 0
            ' Every row this method inserts starts with this status, while the batch queries
            ' exclude only rows marked Enviado, so PendenteEnvio rows and rows with a null or
            ' other status are all picked up.
            Dim vStatus As String = "PendenteEnvio"
            Dim vData_Envio As String = String.Empty
            Dim vMsg_Retorno_Envio As String = String.Empty
            Dim vStatus_Retorno_Envio As String = String.Empty
            Dim vOk As Boolean = False
            ' Builds the period number as year followed by month from a six-character month-year
            ' text, so "032024" gives "2024" & "03" = 202403. Text that yields no digits here,
            ' such as an empty box, throws on the Integer conversion and lands in the outer Catch.
            Dim vMesAnoReinf As Integer = Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)
            ' When several items are selected the last one wins. Only the first six characters of
            ' its first column are kept, so "R-1000 - ..." becomes "R-1000", and an empty first
            ' column leaves vEvento empty, which falls to the final Else below.
            For Each item As ListViewItem In lvEventos.SelectedItems
                vEvento = IIf(item.SubItems(0).Text = "", "", Strings.Left(item.SubItems(0).Text, 6))
            Next

            ' The highest empresa id becomes id_empresa on each row inserted below; on an empty
            ' table MAX yields null, the assignment throws and the inner Catch turns that into 0.
            sql = "SELECT MAX(IFNULL(`id`,0)) id FROM `empresa` "
            classMySQL.Consultar(sql, rsB, True, True)
            If rsB.RecordCount > 0 Then
                Try
                    vIdEmpresa = rsB.Fields("id").Value
                Catch ex As Exception
                    vIdEmpresa = 0
                End Try
            End If
            ' rsB is reopened by the MAX(id) queries in the R-2098, R-2099 and R-4099 branches, so
            ' it has to be closed here first.
            If Not rsB Is Nothing Then rsB.Close()

            If vEnvio Then
                vSQLx = "SELECT SUBSTRING(evento,1,6) As evento, pkey, info_complementar, identificador, data "
                vSQLx += "FROM eventos_reinf "
                ' In send mode the selected text is used as the row id, and the row is read only
                ' while its status is still PendenteEnvio. vEvento is then replaced by characters
                ' 1-6 of the stored evento.
                vSQLx += "WHERE id = " & vEvento & " "
                vSQLx += "AND Ifnull(status,'') = 'PendenteEnvio' "
                If classMySQL.Consultar(vSQLx, rsA, True, True) Then
                    If rsA.RecordCount > 0 Then
                        vEvento = IIf(IsDBNull(rsA.Fields("evento").Value), "", rsA.Fields("evento").Value)
                        vPkey = rsA.Fields("pkey").Value.ToString.Trim
                        vData_Envio = IIf(IsDBNull(rsA.Fields("info_complementar").Value), "", rsA.Fields("info_complementar").Value)
                        vIdentificador = IIf(IsDBNull(rsA.Fields("identificador").Value), "", rsA.Fields("identificador").Value)
                    End If
                End If
                If Not rsA Is Nothing Then rsA.Close()
                ' Without a pending row for that id, vPkey stays empty and the method returns
                ' False here with no message and no list reload; a row with a null evento also
                ' stops here.
                If vEvento = String.Empty Or vPkey = String.Empty Then Exit Function
            End If
            ' R-1000, R-1050, R-1070, R-2010, R-4010, R-4020, R-4040 and R-4080 process rows
            ' already queued. R-2098, R-2099 and R-4099 create their own row. The codes with empty
            ' branches go straight to the list reload with no message. vOk becomes True only when
            ' a batch branch finds nothing to generate.
            vOk = False
            If vEvento = "R-1000" Then
                ' Selects rows of this code that are not Enviado, have a non-empty pkey and whose
                ' data falls in the period, in ascending ID order. In send mode this query does
                ' not narrow to the row read above, so every pending R-1000 row of the period is
                ' processed.
                vSQLx = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                vSQLx += "FROM eventos_reinf "
                vSQLx += "WHERE SUBSTRING(evento,1,6) IN ('R-1000') "
                vSQLx += "AND Ifnull(status,'') <> 'Enviado' "
                vSQLx += "AND Ifnull(pkey,'') <> '' "
                ' The first seven characters of data with the dash removed give the year-month,
                ' e.g. "2024-03-15 10:00:00" becomes "202403", compared with the period number as
                ' text.
                vSQLx += "AND replace(substring(data,1,7),'-','')  = '" & vMesAnoReinf & "' "
                vSQLx += "ORDER BY SUBSTRING(evento,1,6), ID "
                classMySQL.Consultar(vSQLx, rsA, True, True)
                If rsA.RecordCount > 0 Then
                    While Not rsA.EOF
                        vTipoArquivo = rsA.Fields("tipoArquivo").Value.ToString.Trim
                        vPkey = rsA.Fields("pkey").Value.ToString.Trim
                        vIdentificador = rsA.Fields("identificador").Value.ToString.Trim
                        vInfo_Complementar = rsA.Fields("info_complementar").Value.ToString.Trim
                        ' On success the row is marked Enviado before RetornoLoteAutomatico runs,
                        ' so a later call will not select it again. On failure the loop stops and
                        ' the current and all later rows stay pending for the next run.
                        If GerarR1000(1, vPkey, "") Then
                            vSQLx = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPkey & "' "
                            classMySQL.Executar(vSQLx, True, True, 0)
                            Call RetornoLoteAutomatico(vPkey, "1000")
                        Else
                            Exit While
                        End If
                        rsA.MoveNext()
                    End While
                Else
                    ' vOk is set only when nothing matched, which triggers the "no records"
                    ' message near the end; a loop that stopped on a failure shows no message at
                    ' all.
                    vOk = True
                End If
                If Not rsA Is Nothing Then rsA.Close()

            ElseIf vEvento = "R-1050" Then
                vSQLx = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                vSQLx += "FROM eventos_reinf "
                vSQLx += "WHERE SUBSTRING(evento,1,6) IN ('R-1050') "
                vSQLx += "AND Ifnull(status,'') <> 'Enviado' "
                vSQLx += "AND Ifnull(pkey,'') <> '' "
                vSQLx += "AND replace(substring(data,1,7),'-','')  = '" & vMesAnoReinf & "' "
                vSQLx += "ORDER BY SUBSTRING(evento,1,6), ID "
                classMySQL.Consultar(vSQLx, rsA, True, True)
                If rsA.RecordCount > 0 Then
                    While Not rsA.EOF
                        vTipoArquivo = rsA.Fields("tipoArquivo").Value.ToString.Trim
                        vPkey = rsA.Fields("pkey").Value.ToString.Trim
                        vIdentificador = rsA.Fields("identificador").Value.ToString.Trim
                        vInfo_Complementar = rsA.Fields("info_complementar").Value.ToString.Trim
                        ' info_complementar is passed through as text ahead of the pkey, unlike
                        ' R-1000 which receives only the pkey.
                        If GerarR1050(1, vInfo_Complementar, vPkey, "") Then
                            vSQLx = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPkey & "' "
                            classMySQL.Executar(vSQLx, True, True, 0)
                            Call RetornoLoteAutomatico(vPkey, "1050")
                        Else
                            Exit While
                        End If
                        rsA.MoveNext()
                    End While
                Else
                    vOk = True
                End If
                If Not rsA Is Nothing Then rsA.Close()

            ElseIf vEvento = "R-1070" Then
                vSQLx = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                vSQLx += "FROM eventos_reinf "
                vSQLx += "WHERE SUBSTRING(evento,1,6) IN ('R-1070') "
                vSQLx += "AND Ifnull(status,'') <> 'Enviado' "
                vSQLx += "AND Ifnull(pkey,'') <> '' "
                vSQLx += "AND replace(substring(data,1,7),'-','')  = '" & vMesAnoReinf & "' "
                vSQLx += "ORDER BY SUBSTRING(evento,1,6), ID "
                classMySQL.Consultar(vSQLx, rsA, True, True)
                If rsA.RecordCount > 0 Then
                    While Not rsA.EOF
                        vTipoArquivo = rsA.Fields("tipoArquivo").Value.ToString.Trim
                        vPkey = rsA.Fields("pkey").Value.ToString.Trim
                        vIdentificador = rsA.Fields("identificador").Value.ToString.Trim
                        vInfo_Complementar = rsA.Fields("info_complementar").Value.ToString.Trim
                        ' info_complementar must hold an integer here. CInt throws on other text,
                        ' and the outer Catch then ends the whole method; rows already handled in
                        ' this loop stay marked Enviado.
                        If GerarR1070(CInt(vInfo_Complementar), 1, vPkey, "") Then
                            vSQLx = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPkey & "' "
                            classMySQL.Executar(vSQLx, True, True, 0)
                            Call RetornoLoteAutomatico(vPkey, "1070")
                        Else
                            Exit While
                        End If
                        rsA.MoveNext()
                    End While
                Else
                    vOk = True
                End If
                If Not rsA Is Nothing Then rsA.Close()

            ElseIf vEvento = "R-2010" Then
                If txtMesAno.Text = "" Then
                    MsgBox("Informe o período para geração.", MsgBoxStyle.Critical, "Folha.Net")
                    txtMesAno.Focus()
                    Exit Function
                End If
                vSQLx = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                vSQLx += "FROM eventos_reinf "
                vSQLx += "WHERE SUBSTRING(evento,1,6) IN ('R-2010') "
                vSQLx += "AND Ifnull(status,'') <> 'Enviado' "
                vSQLx += "AND Ifnull(pkey,'') <> '' "
                vSQLx += "AND replace(substring(data,1,7),'-','')  = '" & vMesAnoReinf & "' "
                vSQLx += "ORDER BY SUBSTRING(evento,1,6), ID "
                ' Unlike the other batch branches, this one tests only whether Consultar returned
                ' True: an empty month runs the loop zero times and shows no message, and vOk
                ' becomes True only when Consultar returns False.
                If classMySQL.Consultar(vSQLx, rsA, True, True) Then
                    While Not rsA.EOF
                        vPkey = rsA.Fields("pkey").Value.ToString.Trim
                        vIdentificador = rsA.Fields("identificador").Value.ToString.Trim
                        vInfo_Complementar = rsA.Fields("info_complementar").Value.ToString.Trim
                        ' identificador must be integer text for CInt, and info_complementar is
                        ' handed over as the last argument.
                        If GerarR2010(CInt(vIdentificador), 1, "", vPkey, vInfo_Complementar) Then
                            vSQLx = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPkey & "' "
                            classMySQL.Executar(vSQLx, True, True, 0)
                            Call RetornoLoteAutomatico(vPkey, "2010")
                        Else
                            Exit While
                        End If
                        rsA.MoveNext()
                    End While
                Else
                    vOk = True
                End If
                If Not rsA Is Nothing Then rsA.Close()

            ElseIf vEvento = "R-2020" Then
            ElseIf vEvento = "R-2030" Then
            ElseIf vEvento = "R-2040" Then
            ElseIf vEvento = "R-2050" Then
            ElseIf vEvento = "R-2055" Then
            ElseIf vEvento = "R-2060" Then
            ElseIf vEvento = "R-2098" Then
                If txtMesAno.Text = "" Then
                    MsgBox("Nenhum período informado! Não é possível prosseguir.", MsgBoxStyle.Critical, "Folha.Net")
                    Exit Function
                End If

                ' The new id is MAX(id) + 1 computed on the client, so with 57 as the highest id
                ' the new row gets 58. On an empty table the null MAX throws into the inner Catch
                ' and the row starts at id 1.
                sql = "SELECT MAX(IFNULL(`id`,0)) id FROM `eventos_reinf` "
                classMySQL.Consultar(sql, rsB, True, True)
                If rsB.RecordCount > 0 Then
                    Try
                        vIdx = rsB.Fields("id").Value
                    Catch ex As Exception
                        vIdx = 0
                    End Try
                End If
                If Not rsB Is Nothing Then rsB.Close()

                ' Errors inside this block are shown, and the list reload below still runs
                ' after a failed insert or generation.
                Try
                    ' vIdx is also written as the identificador text, so both columns hold the
                    ' same number. The GetGUID value becomes the pkey that the Enviado update and
                    ' RetornoLoteAutomatico use to find this row.
                    vIdx = vIdx + 1
                    vPkey = GetGUID()

                    sql = "INSERT INTO `eventos_reinf` ("
                    sql += "`id`, `evento`, `status`, `data`, `id_empresa`, `identificador`, `pkey`, `info_complementar`) VALUES ("
                    sql += vIdx & ", "
                    sql += "'R-2098 - Reabertura dos Eventos da série R-2000.', "
                    sql += "'" & vStatus & "', "
                    sql += "'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', "
                    sql += vIdEmpresa & ", "
                    sql += "'" & vIdx & "', "
                    sql += "'" & vPkey & "', "
                    ' The period text goes into info_complementar with backslashes and single
                    ' quotes doubled so it stays inside the MySQL string literal.
                    sql += "'" & txtMesAno.Text.Replace("\", "\\").Replace("'", "''") & "') "
                    classMySQL.Executar(sql, True, True, 0)
                    ' The row was inserted as PendenteEnvio before generation. If GerarR2098
                    ' returns False it keeps that status and nothing tells the user.
                    If GerarR2098(txtMesAno.Text, 1, "", vPkey) Then
                        vSQLx = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPkey & "' "
                        classMySQL.Executar(vSQLx, True, True, 0)
                        Call RetornoLoteAutomatico(vPkey, "2098")
                    End If
                Catch ex2 As Exception
                    MessageBox.Show(ex2.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            ElseIf vEvento = "R-2099" Then
                If txtMesAno.Text = "" Then
                    MsgBox("Nenhum período informado! Não é possível prosseguir.", MsgBoxStyle.Critical, "Folha.Net")
                    Exit Function
                End If

                ' Same id allocation as the R-2098 branch: MAX(id) + 1, or 1 when the lookup
                ' fails.
                sql = "SELECT MAX(IFNULL(`id`,0)) id FROM `eventos_reinf` "
                classMySQL.Consultar(sql, rsB, True, True)
                If rsB.RecordCount > 0 Then
                    Try
                        vIdx = rsB.Fields("id").Value
                    Catch ex As Exception
                        vIdx = 0
                    End Try
                End If
                If Not rsB Is Nothing Then rsB.Close()

                Try
                    vIdx = vIdx + 1
                    vPkey = GetGUID()

                    sql = "INSERT INTO `eventos_reinf` ("
                    sql += "`id`, `evento`, `status`, `data`, `id_empresa`, `identificador`, `pkey`, `info_complementar`) VALUES ("
                    sql += vIdx & ", "
                    sql += "'R-2099 - Fechamento dos Eventos Periódicos.', "
                    sql += "'" & vStatus & "', "
                    sql += "'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', "
                    sql += vIdEmpresa & ", "
                    sql += "'" & vIdx & "', "
                    sql += "'" & vPkey & "', "
                    sql += "'" & txtMesAno.Text.Replace("\", "\\").Replace("'", "''") & "') "
                    classMySQL.Executar(sql, True, True, 0)
                    ' GerarR2099 receives the period text and the new pkey; the row becomes
                    ' Enviado only when it returns True, otherwise it stays PendenteEnvio.
                    If GerarR2099(txtMesAno.Text, 1, "", vPkey, "") Then
                        vSQLx = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPkey & "' "
                        classMySQL.Executar(vSQLx, True, True, 0)
                        Call RetornoLoteAutomatico(vPkey, "2099")
                    End If
                Catch ex2 As Exception
                    MessageBox.Show(ex2.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            ElseIf vEvento = "R-3010" Then
            ElseIf vEvento = "R-4010" Then
                ' These R-4000 queries match the period against info_complementar as a number
                ' instead of against data. This one also requires id_evento_reinf to be null, so
                ' rows with any value there are left out.
                vSQLx = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar, id_evento_reinf "
                vSQLx += "FROM eventos_reinf "
                vSQLx += "WHERE SUBSTRING(evento,1,6) IN ('R-4010') "
                vSQLx += "AND Ifnull(status,'') <> 'Enviado' "
                vSQLx += "AND Ifnull(pkey,'') <> '' "
                vSQLx += "AND id_evento_reinf is null "
                vSQLx += "AND info_complementar = " & vMesAnoReinf & " ORDER BY SUBSTRING(evento,1,6), ID "
                classMySQL.Consultar(vSQLx, rsA, True, True)
                If rsA.RecordCount > 0 Then
                    While Not rsA.EOF
                        vTipoArquivo = rsA.Fields("tipoArquivo").Value.ToString.Trim
                        vPkey = rsA.Fields("pkey").Value.ToString.Trim
                        vIdentificador = rsA.Fields("identificador").Value.ToString.Trim
                        vInfo_Complementar = rsA.Fields("info_complementar").Value.ToString.Trim
                        vIdEventoReinf = rsA.Fields("id_evento_reinf").Value.ToString.Trim
                        ' Both comparisons convert the trimmed text to a number. A row whose
                        ' info_complementar is the period, e.g. "202403", takes the first call and
                        ' passes that text as the last argument. A zero info_complementar with a
                        ' nonzero identificador takes the second call with an empty last argument.
                        ' A row with zero in both is skipped without being marked.
                        If vInfo_Complementar <> 0 Then
                            If GerarR4010(CInt(vIdentificador), 1, "", vPkey, vInfo_Complementar) Then
                                vSQLx = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPkey & "' "
                                classMySQL.Executar(vSQLx, True, True, 0)
                                Call RetornoLoteAutomatico(vPkey, "4010")
                            Else
                                Exit While
                            End If
                        ElseIf vIdentificador <> 0 Then
                            If GerarR4010(CInt(vIdentificador), 1, "", vPkey, "") Then
                                vSQLx = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPkey & "' "
                                classMySQL.Executar(vSQLx, True, True, 0)
                                Call RetornoLoteAutomatico(vPkey, "4010")
                            Else
                                Exit While
                            End If
                        End If
                        rsA.MoveNext()
                    End While
                    ' This message appears only when the loop went through every row without
                    ' stopping at a failed generation.
                    If rsA.EOF Then MsgBox("Arquivos gerados!", MsgBoxStyle.Information, "Folha.Net")
                Else
                    vOk = True
                End If
                If Not rsA Is Nothing Then rsA.Close()

            ElseIf vEvento = "R-4020" Then
                vSQLx = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar, id_evento_reinf  "
                vSQLx += "FROM eventos_reinf "
                vSQLx += "WHERE SUBSTRING(evento,1,6) IN ('R-4020') "
                vSQLx += "AND Ifnull(status,'') <> 'Enviado' "
                vSQLx += "AND Ifnull(pkey,'') <> '' "
                vSQLx += "AND id_evento_reinf is null "
                vSQLx += "AND info_complementar = " & vMesAnoReinf & " ORDER BY SUBSTRING(evento,1,6), ID "
                classMySQL.Consultar(vSQLx, rsA, True, True)
                If rsA.RecordCount > 0 Then
                    While Not rsA.EOF
                        vTipoArquivo = rsA.Fields("tipoArquivo").Value.ToString.Trim
                        vPkey = rsA.Fields("pkey").Value.ToString.Trim
                        vIdentificador = rsA.Fields("identificador").Value.ToString.Trim
                        vInfo_Complementar = rsA.Fields("info_complementar").Value.ToString.Trim
                        vIdEventoReinf = rsA.Fields("id_evento_reinf").Value.ToString.Trim
                        ' Both arms call GerarR4020 with the same arguments, so the test only
                        ' decides whether a row with zero in both columns is skipped and left
                        ' pending.
                        If vInfo_Complementar <> 0 Then
                            If GerarR4020(CInt(vIdentificador), 1, "", vPkey) Then
                                vSQLx = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPkey & "' "
                                classMySQL.Executar(vSQLx, True, True, 0)
                                Call RetornoLoteAutomatico(vPkey, "4020")
                            Else
                                Exit While
                            End If
                        ElseIf vIdentificador <> 0 Then
                            If GerarR4020(CInt(vIdentificador), 1, "", vPkey) Then
                                vSQLx = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPkey & "' "
                                classMySQL.Executar(vSQLx, True, True, 0)
                                Call RetornoLoteAutomatico(vPkey, "4020")
                            Else
                                Exit While
                            End If
                        End If
                        rsA.MoveNext()
                    End While
                    If rsA.EOF Then MsgBox("Arquivos gerados!", MsgBoxStyle.Information, "Folha.Net")
                Else
                    vOk = True
                End If
                If Not rsA Is Nothing Then rsA.Close()

            ElseIf vEvento = "R-4040" Then
                vSQLx = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                vSQLx += "FROM eventos_reinf "
                vSQLx += "WHERE SUBSTRING(evento,1,6) IN ('R-4040') "
                vSQLx += "AND Ifnull(status,'') <> 'Enviado' "
                vSQLx += "AND Ifnull(pkey,'') <> '' "
                ' There is no id_evento_reinf filter here, unlike the R-4010 and R-4020 queries.
                vSQLx += "AND info_complementar = " & vMesAnoReinf & " ORDER BY SUBSTRING(evento,1,6), ID "
                classMySQL.Consultar(vSQLx, rsA, True, True)
                If rsA.RecordCount > 0 Then
                    While Not rsA.EOF
                        vTipoArquivo = rsA.Fields("tipoArquivo").Value.ToString.Trim
                        vPkey = rsA.Fields("pkey").Value.ToString.Trim
                        vIdentificador = rsA.Fields("identificador").Value.ToString.Trim
                        vInfo_Complementar = rsA.Fields("info_complementar").Value.ToString.Trim
                        ' The first argument is info_complementar as an integer, which the query
                        ' has already fixed to the period number, e.g. 202403.
                        If GerarR4040(CInt(vInfo_Complementar), 1, "", vPkey) Then
                            vSQLx = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPkey & "' "
                            classMySQL.Executar(vSQLx, True, True, 0)
                            Call RetornoLoteAutomatico(vPkey, "4040")
                        Else
                            Exit While
                        End If
                        rsA.MoveNext()
                    End While
                Else
                    vOk = True
                End If
                If Not rsA Is Nothing Then rsA.Close()

            ElseIf vEvento = "R-4080" Then
                vSQLx = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                vSQLx += "FROM eventos_reinf "
                vSQLx += "WHERE SUBSTRING(evento,1,6) IN ('R-4080') "
                vSQLx += "AND Ifnull(status,'') <> 'Enviado' "
                vSQLx += "AND Ifnull(pkey,'') <> '' "
                vSQLx += "AND info_complementar = " & vMesAnoReinf & " ORDER BY SUBSTRING(evento,1,6), ID "
                classMySQL.Consultar(vSQLx, rsA, True, True)
                If rsA.RecordCount > 0 Then
                    While Not rsA.EOF
                        vTipoArquivo = rsA.Fields("tipoArquivo").Value.ToString.Trim
                        vPkey = rsA.Fields("pkey").Value.ToString.Trim
                        vIdentificador = rsA.Fields("identificador").Value.ToString.Trim
                        vInfo_Complementar = rsA.Fields("info_complementar").Value.ToString.Trim
                        ' Here the first argument is identificador rather than the period, and
                        ' CInt throws on non-integer text.
                        If GerarR4080(CInt(vIdentificador), 1, "", vPkey) Then
                            vSQLx = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPkey & "' "
                            classMySQL.Executar(vSQLx, True, True, 0)
                            Call RetornoLoteAutomatico(vPkey, "4080")
                        Else
                            Exit While
                        End If
                        rsA.MoveNext()
                    End While
                Else
                    vOk = True
                End If
                If Not rsA Is Nothing Then rsA.Close()

            ElseIf vEvento = "R-4099" Then
                If txtMesAno.Text = "" Then
                    MsgBox("Nenhum período informado! Não é possível prosseguir.", MsgBoxStyle.Critical, "Folha.Net")
                    Exit Function
                End If
                ' Cancel or an empty answer returns False silently, and non-numeric text gets an
                ' error message. Any other number exits silently as well, including a numeric form
                ' such as "1.0", because the check compares strings exactly with "0" and "1".
                vTipoArquivo = InputBox("Informe o tipo de arquivo:" & vbCr & "'0' para Fechamento," & vbCr & "'1' para Reabertura.", "Tipo de arquivo", "", -1, -1)
                If vTipoArquivo = "" Then Exit Function
                If Not IsNumeric(vTipoArquivo) Then
                    MsgBox("Tipo de arquivo em formato incorreto. Não é possível prosseguir.", MsgBoxStyle.Critical, "Folha.Net")
                    Exit Function
                End If
                If vTipoArquivo <> "0" And vTipoArquivo <> "1" Then Exit Function
                sql = "SELECT MAX(IFNULL(`id`,0)) id FROM `eventos_reinf` "
                classMySQL.Consultar(sql, rsB, True, True)
                If rsB.RecordCount > 0 Then
                    Try
                        vIdx = rsB.Fields("id").Value
                    Catch ex As Exception
                        vIdx = 0
                    End Try
                End If
                If Not rsB Is Nothing Then rsB.Close()

                Try
                    vIdx = vIdx + 1
                    vPkey = GetGUID()

                    sql = "INSERT INTO `eventos_reinf` ("
                    sql += "`id`, `evento`, `status`, `data`, `id_empresa`, `identificador`, `pkey`, `info_complementar`) VALUES ("
                    sql += vIdx & ", "
                    sql += "'R-4099 - Fechamento/reabertura dos eventos da Série R-4000.', "
                    sql += "'" & vStatus & "', "
                    sql += "'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', "
                    sql += vIdEmpresa & ", "
                    sql += "'" & vIdx & "', "
                    sql += "'" & vPkey & "', "
                    ' The chosen type is stored in info_complementar unescaped, since only the
                    ' strings "0" and "1" can reach this point.
                    sql += "'" & vTipoArquivo & "') "
                    classMySQL.Executar(sql, True, True, 0)

                    If vTipoArquivo = "0" Then
                        ' The date is day 01 of the period, "032024" giving "01/03/2024", and
                        ' CDate parses it with the current culture, so the day-first reading
                        ' depends on that setting.
                        If GerarR4099(0, CDate("01/" & Strings.Left(txtMesAno.Text, 2) & "/" & Strings.Right(txtMesAno.Text, 4)), "", vPkey) Then
                            vSQLx = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPkey & "' "
                            classMySQL.Executar(vSQLx, True, True, 0)
                            Call RetornoLoteAutomatico(vPkey, "4099")
                        End If
                    ElseIf vTipoArquivo = "1" Then
                        If GerarR4099(1, CDate("01/" & Strings.Left(txtMesAno.Text, 2) & "/" & Strings.Right(txtMesAno.Text, 4)), "", vPkey) Then
                            vSQLx = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPkey & "' "
                            classMySQL.Executar(vSQLx, True, True, 0)
                            Call RetornoLoteAutomatico(vPkey, "4099")
                        End If
                    Else
                        Exit Function
                    End If
                Catch ex2 As Exception
                    MessageBox.Show(ex2.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            ElseIf vEvento = "R-9000" Then
            ElseIf vEvento = "R-9001" Then
            ElseIf vEvento = "R-9005" Then
            ElseIf vEvento = "R-9011" Then
            ElseIf vEvento = "R-9015" Then

            Else
                ' Reached when vEvento is empty, for example when nothing was selected, or holds
                ' any code not listed above.
                MsgBox("Nenhum evento selecionado para geração!", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
            End If

            ' vOk is only set by the batch branches when their query found no rows.
            If vOk Then
                MsgBox("Não existe registro para geração!", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
            End If
            ' The reload filter depends on the value returned: 1 passes the trimmed period and
            ' vEventoIdentificacao, 2 only vEventoIdentificacao, 3 only the period, and any other
            ' value neither.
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
            GerarArquivo = True
            txtMesAno.Focus()
        Catch ex As Exception
            ' Any exception not caught inside a branch ends here: the message is shown, False is
            ' returned and the list reload above is skipped. Rows already updated in the database
            ' keep their new status.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            GerarArquivo = False
        End Try
    End Function

End Class
