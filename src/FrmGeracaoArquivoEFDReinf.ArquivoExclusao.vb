' Sends REINF exclusion events for the rows selected in the lvEventosIdentificacao grid, and
' passes two context-menu clicks on to their worker routines. ArquivoExclusao handles R-2010 and
' R-40xx rows through an R-9000 event. ArquivoExclusaoEvento handles R-1000, R-1050 and R-1070
' rows through each event's own generator, and stops on the other known types. Both take the same
' path for each row: read the type and fields from fixed grid columns, check the status and ask
' for confirmation, insert a pending eventos_reinf row with the next id and a new GUID pkey, call
' the generator, and set that row to 'Enviado' only when the generator returns True. After the
' loop, the grid is reloaded with the filter chosen by VerTipoConsultaEventosIdentificacao.
Imports ADODB
Imports Modulos
Imports Modulos.classPrincipal

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and sends an R-9000 exclusion for each selected R-2010, R-4010, R-4020, R-4040 or
    ''' R-4080 row. Each row gets its own eventos_reinf record, and any stop inside the loop ends
    ''' the whole run.
    ''' </summary>
    Private Sub ArquivoExclusao()
        Try
            Dim vSQL As String = String.Empty
            Dim vRst As New Recordset
            Dim vTipoArquivoReinf As Integer = 0
            Dim vPKEY As String = String.Empty
            Dim vIdentificador As String = String.Empty
            Dim vCompetencia As String = String.Empty
            Dim VStatus As String = String.Empty
            Dim vEventoPrincipal As String = String.Empty

            Dim vID As String = String.Empty
            Dim vID_EMPRESA As Integer

            Dim vRstAux As New Recordset
            Dim vID_EVENTOS As Integer = 0
            Dim vNumeroRetificacao As Integer = 0

            Dim vInfoComplementar As String = String.Empty
            Dim vid_EventoDeclaracao As String = String.Empty
            Dim vEventoTabela As String = String.Empty

            ' The company id written into every inserted row is the highest id in the empresa
            ' table, read once per run. If the table is empty, MAX returns NULL, the assignment
            ' throws, and the Catch sets the id to 0.
            vSQL = "SELECT MAX(IFNULL(`id`,0)) id FROM `empresa` "
            classMySQL.Consultar(vSQL, vRstAux, True, True)
            If vRstAux.RecordCount > 0 Then
                Try
                    vID_EMPRESA = vRstAux.Fields("id").Value
                Catch ex As Exception
                    vID_EMPRESA = 0
                End Try
            End If
            ' vRstAux is reused by every later query in this method, so it is closed after each
            ' read.
            If Not vRstAux Is Nothing Then vRstAux.Close()

            For Each item As ListViewItem In lvEventosIdentificacao.SelectedItems
                ' Rows with an empty column 7 are skipped without a message.
                If item.SubItems(7).Text <> "" Then


                    ''eventos de saida
                    If Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "2010" Then 'R2010
                        ' The type comes from the last four characters of column 11 after
                        ' trimming, so "R-4010" gives 4010. A row whose value matches no branch
                        ' is skipped.
                        vTipoArquivoReinf = "2010"

                    ElseIf Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "4010" Then 'R-4010-Beneficiario PF
                        ' vEventoTabela names the table used in the competence lookup below.
                        ' R-2010 leaves it unset because its lookup uses entrada_servicos instead.
                        vTipoArquivoReinf = "4010"
                        vEventoTabela = "pagamento_beneficiario"

                    ElseIf Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "4020" Then 'R-4020-Beneficiario PJ
                        vTipoArquivoReinf = "4020"
                        vEventoTabela = "pagamento_beneficiario_juridico"

                    ElseIf Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "4040" Then 'R-4040 (4040-Beneficiário não identificado)
                        vTipoArquivoReinf = "4040"
                        vEventoTabela = "pagamento_beneficiario"

                    ElseIf Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "4080" Then 'R-4080-Retenção
                        vTipoArquivoReinf = "4080"
                        vEventoTabela = "retencao_recebimento"

                    Else
                        Continue For

                    End If

                    ' In this method column 16 is the identificador. It goes into the evento text
                    ' of the inserted row and into the GerarR9000 call.
                    vIdentificador = item.SubItems(16).Text.ToString.Trim

                    VStatus = item.SubItems(3).Text.ToString.Trim
                    vID = item.SubItems(8).Text.ToString.Trim 'id da nota a ser gerado rF
                    ' Column 13 feeds both vid_EventoDeclaracao and vCompetencia. For R-2010 the
                    ' same value is used as the entrada_servicos id in the lookup, is written as
                    ' info_complementar, and is passed to GerarR9000.
                    vid_EventoDeclaracao = item.SubItems(13).Text.ToString.Trim 'id do evento principal a ser considerado
                    ' Assigning this text to an Integer raises a conversion error for non-numeric
                    ' text, and the Catch at the end of the method ends the whole run with an
                    ' error message.
                    vNumeroRetificacao = item.SubItems(10).Text.ToString.Trim 'recupera o numero para retificação
                    vCompetencia = item.SubItems(13).Text.ToString.Trim 'recupera a competência

                    ' Exit Sub ends the run for all remaining selected rows, not just this one.
                    ' Rows handled earlier keep their inserted and updated records, and the grid
                    ' reload at the end is skipped.
                    If VStatus.ToUpper <> "AUTORIZADO" Then
                        MsgBox("Evento não está autorizado.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Exit Sub
                    End If

                    ' ##########################################################################################################
                    ' Recupera ID do REINF para inclusão de um novo registro
                    ' ##########################################################################################################
                    vSQL = "SELECT Max(Ifnull(id,0)) As Id FROM eventos_reinf "
                    ' The highest id is read again for each row, after the previous row's insert.
                    ' Consecutive rows therefore get consecutive ids: if the maximum is 57, the
                    ' first row gets 58 and the next row reads 58 and gets 59.
                    classMySQL.Consultar(vSQL, vRstAux, True, True)
                    If vRstAux.RecordCount > 0 Then
                        Try
                            vID_EVENTOS = vRstAux.Fields("id").Value
                        Catch ex As Exception
                            vID_EVENTOS = 0
                        End Try
                    End If
                    If Not vRstAux Is Nothing Then vRstAux.Close()

                    '' Recupera a competência
                    If vTipoArquivoReinf = "2010" Then
                        ' For R-2010, the competence is the data_lancamento of the
                        ' entrada_servicos row in the strBD_Almox database, found by the column 13
                        ' value.
                        vSQL = "SELECT data_lancamento As Competencia FROM " & strBD_Almox & ".`entrada_servicos` Where id = '" & TextoSQL(vid_EventoDeclaracao) & "' "

                    ElseIf vTipoArquivoReinf = "4010" Then
                        ' R-4010, R-4020, R-4040 and R-4080 look up by the column 8 id (the
                        ' record's identificador). R-4040 shares pagamento_beneficiario with R-4010.
                        vSQL = "SELECT ano_mes As Competencia FROM " & vEventoTabela & " Where id = '" & TextoSQL(vID) & "' "

                    Else
                        ' This branch is reached for R-4020, R-4040 and R-4080, using the table
                        ' chosen when the type was read.
                        vSQL = "SELECT ano_mes As Competencia FROM " & vEventoTabela & " Where id = '" & TextoSQL(vID) & "' "

                    End If
                    classMySQL.Consultar(vSQL, vRstAux, True, True)
                    If vRstAux.RecordCount > 0 Then
                        Try
                            ' A row that is found overwrites the competence taken from column 13
                            ' (info_complementar, yyyyMM). When no row is found, that value stays.
                            vCompetencia = vRstAux.Fields("Competencia").Value
                        Catch ex As Exception
                            vCompetencia = "0"
                        End Try
                    End If
                    ' Closing here leaves vRstAux ready for the next row's id query.
                    If Not vRstAux Is Nothing Then vRstAux.Close()
                    ' Only the "0" set by the Catch above stops the run here. An empty competence
                    ' from column 13 passes this check.
                    If vCompetencia = "0" Then
                        MsgBox("Competência não localizada. Não é possível prosseguir!", MsgBoxStyle.Critical, "Fiscal.Net")
                        Exit Sub
                    End If

                    ' The question is asked once for each row. Answering No stops this row and
                    ' every selected row after it, with no grid reload.
                    If MsgBox("Deseja realmente enviar o evento de exclusão, para este registro?", MsgBoxStyle.Question + vbYesNo, "Exclusão") = vbNo Then
                        Exit Sub
                    End If

                    ' Worked example: a stored maximum of 57 gives a new id of 58. If
                    ' eventos_reinf is empty, the Catch above sets the maximum to 0, so the new
                    ' row gets id 1.
                    vID_EVENTOS = vID_EVENTOS + 1
                    ' The GUID pkey is the only key the status update after sending uses to find
                    ' this row again.
                    vPKEY = GetGUID()
                    'Insert na tabela de status de eventos
                    vSQL = "insert into eventos_reinf ("
                    ' The columns are filled as follows. evento holds a readable label with the
                    ' excluded type and the identificador. status starts as reinfPendenteEnvio.
                    ' identificador holds the new row's own id as text. evento_arquivo_reinf is
                    ' '9000'. info_complementar holds the column 13 value. evento_exclusao holds
                    ' the excluded event's type.
                    vSQL = vSQL & "id, evento, status, data, id_empresa, pkey, identificador, evento_arquivo_reinf, info_complementar, evento_exclusao) Values ("
                    vSQL = vSQL & vID_EVENTOS & ", "
                    vSQL = vSQL & "'R-9000 - Exclusão de Eventos - " & vTipoArquivoReinf & " - " & TextoSQL(vIdentificador) & ".', "
                    vSQL = vSQL & "'" & (reinfPendenteEnvio & "', ")
                    vSQL = vSQL & "'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', "
                    vSQL = vSQL & vID_EMPRESA & ", "
                    vSQL = vSQL & "'" & vPKEY & "', "
                    ' The identificador column gets the new row's id, so with id 58 it stores
                    ' '58'.
                    vSQL = vSQL & "'" & vID_EVENTOS & "', "
                    vSQL = vSQL & "'9000', " 'Evento de exclusão de eventos
                    vSQL = vSQL & "'" & TextoSQL(vid_EventoDeclaracao) & "', "
                    vSQL = vSQL & "'" & vTipoArquivoReinf & "') "

                    ' The pending row is written before the event is generated. If generation
                    ' fails or returns False, the row stays with the reinfPendenteEnvio status.
                    classMySQL.Executar(vSQL, True, True)

                    ''Evento R-2010 Documento - Nota de Entrada de Imposto Retido)
                    If vTipoArquivoReinf = "2010" Then
                        ' Only R-2010 passes the column 13 declaration id as the third argument.
                        ' The R-40xx branches pass the competence found by the lookup.
                        If GerarR9000("R-" & vTipoArquivoReinf, vIdentificador, vid_EventoDeclaracao, vID_EVENTOS, vPKEY) = True Then


                            ' The status becomes 'Enviado' and data_envio is stamped only when
                            ' GerarR9000 returns True.
                            vSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPKEY & "' "

                            classMySQL.Executar(vSQL, True, True)
                            ' Processing continues with the next selected row, and the grid is
                            ' reloaded at the end of the method.
                            Continue For

                        End If
                        ''#Evento R-4010 Pagamento a Beneficiário Pessoa Física
                    ElseIf vTipoArquivoReinf = "4010" Then

                        ' R-4010 passes the competence found in pagamento_beneficiario. If no row
                        ' was found, this is the column 13 value.
                        If GerarR9000("R-" & vTipoArquivoReinf, vIdentificador, vCompetencia, vID_EVENTOS, vPKEY) = True Then

                            vSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPKEY & "' "

                            classMySQL.Executar(vSQL, True, True)
                            Continue For

                        End If
                        ''#Evento R-4020 Pagamento a Beneficiário Pessoa Jurídica
                    ElseIf vTipoArquivoReinf = "4020" Then

                        ' The competence comes from pagamento_beneficiario_juridico, looked up by
                        ' the column 8 id.
                        If GerarR9000("R-" & vTipoArquivoReinf, vIdentificador, vCompetencia, vID_EVENTOS, vPKEY) = True Then
                            vSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPKEY & "' "

                            classMySQL.Executar(vSQL, True, True)
                            Continue For

                        End If
                    ElseIf vTipoArquivoReinf = "4040" Then

                        ' The competence comes from pagamento_beneficiario, the same table R-4010
                        ' uses.
                        If GerarR9000("R-" & vTipoArquivoReinf, vIdentificador, vCompetencia, vID_EVENTOS, vPKEY) = True Then
                            vSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPKEY & "' "

                            classMySQL.Executar(vSQL, True, True)
                            Continue For

                        End If
                    ElseIf vTipoArquivoReinf = "4080" Then

                        ' The competence comes from retencao_recebimento, looked up by the column
                        ' 8 id.
                        If GerarR9000("R-" & vTipoArquivoReinf, vIdentificador, vCompetencia, vID_EVENTOS, vPKEY) = True Then
                            vSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPKEY & "' "

                            classMySQL.Executar(vSQL, True, True)
                            Continue For

                        End If

                    End If

                End If
            Next

            ''##########################################################################################################
            ''Atualiza os dados do grid
            ''##########################################################################################################
            vTipoEventoIdentificacao = VerTipoConsultaEventosIdentificacao()
            ' The reload filter is chosen as follows. Case 1 filters by the txtMesAno month and
            ' the selected event. Case 2 filters by event only. Case 3 filters by month only. Any
            ' other value loads without filters.
            If vTipoEventoIdentificacao = 1 Then
                CarregarEventosIdentificacao("", txtMesAno.Text.Trim, vEventoIdentificacao)

            ElseIf vTipoEventoIdentificacao = 2 Then
                CarregarEventosIdentificacao("", "", vEventoIdentificacao)

            ElseIf vTipoEventoIdentificacao = 3 Then
                CarregarEventosIdentificacao("", txtMesAno.Text.Trim, "")

            Else
                CarregarEventosIdentificacao("", "", "")

            End If

        Catch ex As Exception
            ' Any exception, including a failed number conversion or SQL error, ends the loop
            ' here. Rows already handled keep their changes, and the grid is not reloaded.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    ''' <summary>
    ''' Errors rethrown by ArquivoExclusaoEvento are shown here, because that method does not show
    ''' them itself.
    ''' </summary>
    Private Sub mnEnviarExclusaoEvento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnEnviarExclusaoEvento.Click
        Try
            ArquivoExclusaoEvento()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Sends exclusion events for the selected R-1000, R-1050 and R-1070 rows through their own
    ''' generators. It stops with a message on R-2010 or R-40xx rows, which go through
    ''' ArquivoExclusao instead, and on opening or closing events. Exceptions are rethrown to the
    ''' caller.
    ''' </summary>
    Private Sub ArquivoExclusaoEvento()
        Try
            Dim vSQL As String = String.Empty
            Dim vRst As New Recordset
            Dim vTipoArquivoReinf As Integer = 0
            Dim vPKEY As String = String.Empty
            Dim vIdentificador As String = String.Empty
            Dim vCompetencia As String = String.Empty
            Dim VStatus As String = String.Empty
            Dim vEventoPrincipal As String = String.Empty

            Dim vID As String = String.Empty
            Dim vID_EMPRESA As Integer

            Dim vRstAux As New Recordset
            Dim vID_EVENTOS As Integer = 0
            Dim vData_geracao As String = String.Empty

            Dim vRecibo As String = String.Empty

            '' ##########################################################################################################
            '' Recupera dados da Empresa
            '' ##########################################################################################################

            vSQL = "SELECT MAX(IFNULL(`id`,0)) id FROM `empresa` "
            ' The company id comes from the highest empresa id, and falls back to 0 when the value
            ' cannot be read.
            classMySQL.Consultar(vSQL, vRstAux, True, True)
            If vRstAux.RecordCount > 0 Then
                Try
                    vID_EMPRESA = vRstAux.Fields("id").Value
                Catch ex As Exception
                    vID_EMPRESA = 0
                End Try
            End If
            If Not vRstAux Is Nothing Then vRstAux.Close()


            ''##########################################################################################################

            vData_geracao = Format(Date.Now, "yyyy-MM-dd HH:mm:ss")

            ' vData_geracao was taken once before this loop, so every row inserted in one run gets
            ' the same data value. The data_envio set after sending is stamped separately for each
            ' row.
            For Each item As ListViewItem In lvEventosIdentificacao.SelectedItems
                ' Rows with an empty column 7 are skipped. Rows whose column 11 ends in none of
                ' the listed codes are skipped by the Else below.
                If item.SubItems(7).Text <> "" Then


                    ''eventos de identificação

                    If Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "1000" Then 'R1000
                        vTipoArquivoReinf = "1000"

                    ElseIf Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "1050" Then 'R1050
                        vTipoArquivoReinf = "1050"

                    ElseIf Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "1070" Then 'R1070
                        vTipoArquivoReinf = "1070"

                    ElseIf Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "2010" Then 'R2010
                        vTipoArquivoReinf = "2010"

                    ElseIf Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "2098" Then 'R2098
                        vTipoArquivoReinf = "2098"

                    ElseIf Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "2099" Then 'R2099
                        vTipoArquivoReinf = "2099"

                    ElseIf Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "4010" Then 'R-4010-Beneficiario PF
                        vTipoArquivoReinf = "4010"

                    ElseIf Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "4020" Then 'R-4020-Beneficiario PJ
                        vTipoArquivoReinf = "4020"

                    ElseIf Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "4040" Then 'R-4040 (4040-Beneficiário não identificado)
                        vTipoArquivoReinf = "4040"

                    ElseIf Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "4080" Then 'R-4080-Retenção
                        vTipoArquivoReinf = "4080"

                    ElseIf Microsoft.VisualBasic.Right(item.SubItems(11).Text.ToString.Trim, 4) = "4099" Then 'R-4099
                        vTipoArquivoReinf = "4099"

                    Else
                        Continue For

                    End If

                    ' Here column 16 is read as the receipt of the event being excluded. It must
                    ' be non-empty, and it is passed to each generator.
                    vRecibo = item.SubItems(16).Text.ToString.Trim

                    VStatus = item.SubItems(3).Text.ToString.Trim
                    ' Column 8 is the record's identificador (the R-1050/R-1070 record id), as in
                    ' ArquivoExclusao.
                    vID = item.SubItems(8).Text.ToString.Trim 'id da nota a ser gerado r

                    '' bloqueia o envio do evento de exclusão para eventos do tipo 2010,4010,4020,4040,4080,2098,2099 e 4099
                    If vTipoArquivoReinf = "2010" Or vTipoArquivoReinf = "4010" Or vTipoArquivoReinf = "4020" Or vTipoArquivoReinf = "4040" Or vTipoArquivoReinf = "4080" Then

                        ' Exit Sub stops the whole selection on the first such row, so later rows
                        ' are not processed and the grid is not reloaded.
                        MsgBox("Evento não está autorizado a utilizar este layout, utilize o evento R-9000", MsgBoxStyle.Critical, "Fiscal.Net")
                        Exit Sub

                    End If

                    If vTipoArquivoReinf = "2098" Or vTipoArquivoReinf = "2099" Or vTipoArquivoReinf = "4099" Then

                        MsgBox("Evento não está autorizado a utilizar este layout." & vbNewLine & "Arquivo de Abertura/Encerramento não está autorizado a enviar arquivo de exclusão!", MsgBoxStyle.Critical, "Fiscal.Net")
                        Exit Sub

                    End If

                    ' The confirmation comes before the status and receipt checks. A user can
                    ' answer Yes and then still be stopped by the next two checks.
                    If MsgBox("Deseja realmente enviar o evento de exclusão, para este registro?", MsgBoxStyle.Question + vbYesNo, "Exclusão") = vbNo Then
                        Exit Sub
                    End If

                    If VStatus.ToUpper <> "AUTORIZADO" Then
                        MsgBox("Evento não está autorizado.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Exit Sub
                    End If

                    ' An empty receipt stops the run before any eventos_reinf row is written for
                    ' this row.
                    If vRecibo = String.Empty Then
                        MsgBox("Recibo não localizado.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Exit Sub
                    End If


                    '' ##########################################################################################################
                    '' Recupera ID do REINF para inclusão de um novo registro
                    '' ##########################################################################################################
                    vSQL = "SELECT Max(Ifnull(id,0)) As Id FROM eventos_reinf "
                    ' The highest id is read again for each row, after the previous row's insert,
                    ' so rows in one run get consecutive ids.
                    classMySQL.Consultar(vSQL, vRstAux, True, True)
                    If vRstAux.RecordCount > 0 Then
                        Try
                            vID_EVENTOS = vRstAux.Fields("id").Value

                        Catch ex As Exception
                            vID_EVENTOS = 0
                        End Try
                    End If
                    If Not vRstAux Is Nothing Then vRstAux.Close()

                    vID_EVENTOS = vID_EVENTOS + 1
                    vPKEY = GetGUID()

                    '##########################################################################################################
                    '#Insert na tabela de status de eventos
                    '##########################################################################################################
                    vSQL = "insert into eventos_reinf ("
                    ' Unlike ArquivoExclusao, identificador holds the column 8 id,
                    ' evento_arquivo_reinf holds the excluded type, info_complementar holds the
                    ' receipt, and evento_exclusao holds 'S'.
                    vSQL = vSQL & "id, evento, status, data, id_empresa, pkey, identificador, evento_arquivo_reinf, info_complementar, evento_exclusao) Values ("
                    vSQL = vSQL & vID_EVENTOS & ", "
                    ' A row whose type matches none of the branches above was skipped, so no
                    ' "R-0 - ..." row is inserted here.
                    vSQL = vSQL & "'R-" & vTipoArquivoReinf & " - Exclusão de Eventos - " & TextoSQL(vRecibo) & ".', "
                    vSQL = vSQL & "'" & (reinfPendenteEnvio & "', ")
                    vSQL = vSQL & "'" & vData_geracao & "', "
                    vSQL = vSQL & vID_EMPRESA & ", "
                    vSQL = vSQL & "'" & vPKEY & "', "
                    vSQL = vSQL & "'" & TextoSQL(vID) & "', "
                    vSQL = vSQL & "'" & vTipoArquivoReinf & "', "
                    vSQL = vSQL & "'" & TextoSQL(vRecibo) & "', "
                    ' The literal 'S' is written to evento_exclusao for every row inserted by this
                    ' method.
                    vSQL = vSQL & "'S') "

                    ' The row is stored as pending before generation. If the generator returns
                    ' False, the row keeps the reinfPendenteEnvio status.
                    classMySQL.Executar(vSQL, True, True)


                    ''Tabela 01.01.01 - Lista de Eventos
                    ''1000: Informações do Contribuinte Obrigado (a 1ª carga obrigatória)
                    If vTipoArquivoReinf = "1000" Then
                        ' R-1000 passes no record id, only the exclusion type constant, the pkey
                        ' and the receipt. The status changes to 'Enviado' only when the call
                        ' returns True.
                        If GerarR1000(TIPOEVENTOEXCLUSAO, vPKEY, vRecibo) = True Then

                            vSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPKEY & "' "

                            classMySQL.Executar(vSQL, True, True)
                        End If
                    End If

                    ''1050 Tabela de Processos administrativos
                    If vTipoArquivoReinf = "1050" Then

                        ' GerarR1050 takes the exclusion type first and the column 8 id second.
                        If GerarR1050(TIPOEVENTOEXCLUSAO, vID, vPKEY, vRecibo) = True Then

                            vSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPKEY & "' "

                            classMySQL.Executar(vSQL, True, True)

                        End If

                    End If


                    ''Tabela 01.01.02 - Lista de Eventos
                    ''1070 Processos Administrativos
                    If vTipoArquivoReinf = "1070" Then

                        ' GerarR1070 takes its arguments in a different order from GerarR1050: the
                        ' column 8 id comes first, then the exclusion type.
                        If GerarR1070(vID, TIPOEVENTOEXCLUSAO, vPKEY, vRecibo) = True Then

                            vSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vPKEY & "' "

                            classMySQL.Executar(vSQL, True, True)
                        End If
                    End If

                End If
            Next


            ''##########################################################################################################
            ''Atualiza os dados do grid
            ''##########################################################################################################
            vTipoEventoIdentificacao = VerTipoConsultaEventosIdentificacao()
            ' The grid is reloaded with the same four filter cases as in ArquivoExclusao.
            If vTipoEventoIdentificacao = 1 Then
                CarregarEventosIdentificacao("", txtMesAno.Text.Trim, vEventoIdentificacao)

            ElseIf vTipoEventoIdentificacao = 2 Then
                CarregarEventosIdentificacao("", "", vEventoIdentificacao)

            ElseIf vTipoEventoIdentificacao = 3 Then
                CarregarEventosIdentificacao("", txtMesAno.Text.Trim, "")

            Else
                CarregarEventosIdentificacao("", "", "")

            End If

        Catch ex As Exception
            ' The exception is rethrown so the click handler shows the message. The grid reload
            ' above is skipped.
            Throw

        End Try

    End Sub
    ''' <summary>
    ''' Any exception that reaches this handler from ArquivoRetificacao is shown in an error box.
    ''' </summary>
    Private Sub mnRetificacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnRetificacao.Click
        Try
            ArquivoRetificacao()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
