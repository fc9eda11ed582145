' Drives the identification-events tab of the EFD-Reinf form. It deletes selected events through
' GerarR9000, filters and reloads the event list, and queries the return of a submitted batch
' through tecnospeed_consultar_lote_eventos_reinf. That query's reply is written back to
' eventos_reinf as a status, a receipt and a processing timestamp. Selecting a row lists the
' batch's inconsistencies in lvEventosLote. Pesquisa and RetornoLote reload the list the same way,
' using the form-level vTipoEventoIdentificacao and vEventoIdentificacao. The context menu hands
' off to GerarArquivo and ReenviarLote.
Imports Microsoft.VisualBasic.FileIO

Imports Apoio
Imports Apoio.MsgBox
Imports Modulos

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

#Region "Eventos de Identificação"
#Region "Exclusão"

#Region "R-9000"

    Private Sub btExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        Excluir_Evento()
    End Sub

    ''' <summary>
    ''' Handles every selected row separately: the first six characters of column 1 are the event
    ''' code and column 7 is the internal id, both passed to GerarR9000 with the month/year text, 1
    ''' and an empty string.
    ''' </summary>
    Private Sub Excluir_Evento()

        Dim vEvento As String

        Dim vIdEventoInterno As String
        Dim vStatus As String

        Try

            vEvento = ""

            vIdEventoInterno = ""
            vStatus = ""

            For Each item As ListViewItem In lvEventosIdentificacao.SelectedItems

                vEvento = ""
                vIdEventoInterno = ""

                ' Left returns at most six characters, so a cell reading "R-2010 Serviços" yields
                ' "R-2010", and a shorter text is returned whole.
                vEvento = Microsoft.VisualBasic.Left(item.SubItems(1).Text, 6)
                vIdEventoInterno = item.SubItems(7).Text

                ' This inner Try reports a failing row in a message box and lets the loop go on to
                ' the remaining selected rows.
                Try
                    ' A row whose column 1 text is empty is skipped without calling GerarR9000.
                    If vEvento <> "" And vStatus <> "4" Then
                        GerarR9000(vEvento, vIdEventoInterno, txtMesAno.Text, 1, "")
                    End If
                Catch exItem As Exception
                    MsgBox(exItem.Message, vbCritical + vbOKOnly, "Fiscal.Net")
                End Try

            Next


        Catch ex As Exception

        End Try

    End Sub

#End Region

#End Region
#End Region

    Private Sub btPesquisa_Click(sender As System.Object, e As System.EventArgs) Handles btPesquisa.Click
        Try

            Pesquisa()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns False when both filters are empty or when an exception occurs. Otherwise it falls
    ''' off the end, and the untyped Function returns Nothing.
    ''' </summary>
    Public Function Pesquisa()
        Try

            Dim vCodEvento As String

            vCodEvento = ""

            ' Either a month/year or a batch number is enough to continue; only both empty stops
            ' the search.
            If txtMesAno.Text = "" And txtLote.Text = "" Then

                MsgBox("Selecione Período ou Lote para pesquisa!", vbCritical + vbOKOnly, "Fiscal.Net")
                Cursor = Cursors.Default
                Return False
            End If


            For Each item As ListViewItem In lvEventos.SelectedItems

                vCodEvento = ""

                vCodEvento = item.SubItems(0).Text

            Next

            ' The returned type picks the arguments: 1 passes the trimmed month/year and
            ' vEventoIdentificacao, 2 passes only vEventoIdentificacao, 3 passes only the
            ' month/year, and any other value loads with no filters.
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

        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub btLimpar_Click(sender As System.Object, e As System.EventArgs) Handles btLimpar.Click
        LimparTela()
    End Sub

    ''' <summary>
    ''' Empties both filter boxes and the identification list, then puts focus on the month/year
    ''' box. lvEventosLote keeps its rows.
    ''' </summary>
    Public Function LimparTela()
        Try

            txtMesAno.Text = ""
            txtLote.Text = ""
            lvEventosIdentificacao.Items.Clear()

            txtMesAno.Focus()

        Catch ex As Exception

        End Try
    End Function

    Private Sub btConsultarEventos_Click(sender As System.Object, e As System.EventArgs) Handles btConsultarEventos.Click
        ' Passes three empty arguments, ignoring the filter type that Pesquisa would compute.
        CarregarEventosIdentificacao("", "", "")
    End Sub

    Private Sub btRetificar_Click(sender As System.Object, e As System.EventArgs) Handles btRetificar.Click
        RetificarEvento()
    End Sub

    Private Sub RetificarEvento()

        Try

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' The loop only detects whether any row is selected; with none selected it warns and never
    ''' calls RetornoLote.
    ''' </summary>
    Private Sub btRetornoLote_Click(sender As System.Object, e As System.EventArgs)

        Dim vOk As Boolean

        Try

            vOk = False
            For Each item As ListViewItem In lvEventosIdentificacao.SelectedItems

                vOk = True

            Next

            If vOk = False Then

                MsgBox("Nenhum registro selecionado!", vbCritical + vbOKOnly, "Fiscal.Net")
                Exit Sub

            End If

            RetornoLote()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Queries the batch of the selected identification row and maps the reply onto one UPDATE of
    ''' eventos_reinf for that row's id. It then reloads the list so the new status shows.
    ''' </summary>
    Private Sub RetornoLote()

        Dim vSql As String

        Dim Rst As ADODB.Recordset

        Dim vNumero_Recibo As String
        Dim vProcessamento As String
        Dim vData_Apuracao_Mensal As String
        Dim vId As String
        Dim vStatus As String

        Dim vxRetorno As Object

        Dim vStatusLote As String
        Dim vRetorno As String
        Dim vRetornoConsulta As String

        Try

            vSql = ""
            Rst = New ADODB.Recordset
            vNumero_Recibo = ""
            vProcessamento = ""
            vData_Apuracao_Mensal = ""
            vId = ""
            vStatus = ""

            vStatusLote = ""
            vRetorno = ""
            vRetornoConsulta = ""


            ' Each pass overwrites the variables, so with several rows selected only the last one
            ' is queried. Column 11 holds the processing text, 12 the receipt, 0 the id and 3 the
            ' status.
            For Each item As ListViewItem In lvEventosIdentificacao.SelectedItems

                vProcessamento = item.SubItems(11).Text
                vNumero_Recibo = item.SubItems(12).Text
                vId = item.SubItems(0).Text
                vStatus = item.SubItems(3).Text

            Next

            ' A missing processing text or receipt ends the method silently: nothing is queried
            ' and the list is not reloaded.
            If vProcessamento = "" Then
                Exit Sub
            End If

            If vNumero_Recibo = "" Then
                Exit Sub
            End If

            ' ToUpper makes the comparison case-insensitive, so a row showing "Autorizado" is
            ' reported as already processed and not queried again.
            If vStatus.ToUpper <> "AUTORIZADO" Then
                vRetornoConsulta = tecnospeed_consultar_lote_eventos_reinf(vNumero_Recibo, vProcessamento, 1, False)
            Else
                MsgBox("Registro já processado.", vbInformation + vbOKOnly, "Folha.Net")
                Exit Sub
            End If

            ' PROCESSADO and EMPROCESSAMENTO must match the whole reply, while AUTORIZADO and
            ' REJEITADO only need to match its first 10 and 9 characters. Any other reply updates
            ' nothing, but the list is still reloaded.
            If vRetornoConsulta = "PROCESSADO" Then

                vSql = "Update eventos_reinf SET "

                vSql = vSql + "status = '" + "Processado" + "', "
                vSql = vSql + "data_processamento = '" + Format(Date.Now, "yyyy-MM-dd HH:mm:ss") + "' "
                ' CLng turns the id text into a number, so "00012" is written as 12. Non-numeric
                ' text throws and lands in the final Catch, which skips the reload.
                vSql = vSql + "Where id = '" & CLng(vId) & "' "

                ' A failed update only shows a message and resets the cursor; execution continues
                ' to the reload below.
                If Not (Executar(vSql, True, True, 0)) Then

                    MsgBox("Erro na atualização da tabela eventos_reinf.", vbCritical + vbOKOnly, "Folha.Net")
                    Me.Cursor = Cursors.Default

                End If

            ElseIf vRetornoConsulta = "EMPROCESSAMENTO" Then

                vSql = "Update eventos_reinf SET "
                vSql = vSql + "status = '" + "EmProcessamento" + "', "
                vSql = vSql + "data_processamento = '" + Format(Date.Now, "yyyy-MM-dd HH:mm:ss") + "' "
                vSql = vSql + "Where id = '" & CLng(vId) & "' "

                If Not (Executar(vSql, True, True, 0)) Then

                    MsgBox("Erro na atualização da tabela eventos_reinf.", vbCritical + vbOKOnly, "Folha.Net")
                    Me.Cursor = Cursors.Default

                End If

            ElseIf Microsoft.VisualBasic.Left(vRetornoConsulta, 10) = "AUTORIZADO" Then

                ' The reply is split on "#": "AUTORIZADO#12345" gives status "AUTORIZADO" and
                ' receipt "12345". A reply with no "#" throws on index 1 and goes to the final
                ' Catch.
                vxRetorno = Split(vRetornoConsulta, "#")

                vStatusLote = vxRetorno(0)
                vRetorno = vxRetorno(1)

                vSql = "Update eventos_reinf SET "

                ' Backslashes and single quotes are doubled so the receipt and status text stay
                ' inside their quoted SQL literals.
                vSql = vSql + "recibo = '" + Replace(Replace(vRetorno, "\", "\\"), "'", "''") + "', "
                vSql = vSql + "status = '" + Replace(Replace(vStatusLote, "\", "\\"), "'", "''") + "', "
                vSql = vSql + "data_processamento = '" + Format(Date.Now, "yyyy-MM-dd HH:mm:ss") + "' "
                vSql = vSql + "Where id = '" & CLng(vId) & "' "

                If Not (Executar(vSql, True, True, 0)) Then

                    MsgBox("Erro na atualização da tabela eventos_reinf.", vbCritical + vbOKOnly, "Folha.Net")
                    Me.Cursor = Cursors.Default

                End If

            ElseIf Microsoft.VisualBasic.Left(vRetornoConsulta, 9) = "REJEITADO" Then

                vSql = "Update eventos_reinf SET "
                vSql = vSql + "status = '" + "Rejeitado no processamento" + "', "
                vSql = vSql + "data_processamento = '" + Format(Date.Now, "yyyy-MM-dd HH:mm:ss") + "' "
                vSql = vSql + "Where id = '" & CLng(vId) & "' "

                If Not (Executar(vSql, True, True, 0)) Then

                    MsgBox("Erro na atualização da tabela eventosEsocial.", vbCritical + vbOKOnly, "Folha.Net")
                    Me.Cursor = Cursors.Default

                End If

            End If

            ' This is the same filter-type reload as Pesquisa, so the list shows the status just
            ' written.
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

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub lvEventosIdentificacao_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvEventosIdentificacao.SelectedIndexChanged
        RetornoConsulta()
    End Sub

    ''' <summary>
    ''' Fills lvEventosLote with the inconsistency rows recorded for the selected row's batch.
    ''' </summary>
    Private Sub RetornoConsulta()

        Dim vSql As String

        Dim Retorno_Rst As ADODB.Recordset

        Dim vProcessamento As String
        Dim vRecibo As String
        Dim vID As String

        Try

            vSql = ""
            Retorno_Rst = New ADODB.Recordset

            vProcessamento = ""
            vRecibo = ""
            vID = ""

            ' Clearing first means a deselection, which also raises SelectedIndexChanged, leaves
            ' the panel empty. With no row selected the loop sets nothing and the method exits.
            lvEventosLote.Items.Clear()

            For Each item As ListViewItem In lvEventosIdentificacao.SelectedItems

                vProcessamento = item.SubItems(11).Text
                vRecibo = item.SubItems(10).Text
                ' Here column 12 is used as the batch id, and column 10 is read into vRecibo.
                vID = item.SubItems(12).Text

            Next

            If vProcessamento = "" Then
                Exit Sub
            End If

            If vID = "" Then
                Exit Sub
            End If

            ' The table name ends with the last four characters of the processing text: "R-2010"
            ' selects arquivo_reinf_r_2010_inconsistencias. The batch id is escaped before it is
            ' quoted.
            vSql = "Select * From arquivo_reinf_r_" & Microsoft.VisualBasic.Right(vProcessamento, 4) & "_inconsistencias " &
                   "Where id_lote = '" & Replace(Replace(vID, "\", "\\"), "'", "''") & "' "

            If (Consultar(vSql, Retorno_Rst, True, True)) Then

                lvEventosLote.Items.Clear()

                While Not (Retorno_Rst.EOF)
                    ' Each row adds its id padded to five digits (7 becomes "00007") and the
                    ' processing text. It then adds the date, the occurrence code and the
                    ' description, with DBNull values shown as empty text.
                    lvEventosLote.Items.Add(Format(Retorno_Rst.Fields("id").Value, "00000"))
                    lvEventosLote.Items(lvEventosLote.Items.Count - 1).SubItems.Add(vProcessamento.ToString.Trim)


                    lvEventosLote.Items(lvEventosLote.Items.Count - 1).SubItems.Add(IIf(IsDBNull(Retorno_Rst.Fields("data_evento").Value), "", Retorno_Rst.Fields("data_evento").Value)).ToString.Trim

                    lvEventosLote.Items(lvEventosLote.Items.Count - 1).SubItems.Add(IIf(IsDBNull(Retorno_Rst.Fields("ocorrencia_codigo").Value), "", Retorno_Rst.Fields("ocorrencia_codigo").Value)).ToString.Trim
                    lvEventosLote.Items(lvEventosLote.Items.Count - 1).SubItems.Add(IIf(IsDBNull(Retorno_Rst.Fields("ocorrencia_descricao").Value), "", Retorno_Rst.Fields("ocorrencia_descricao").Value)).ToString.Trim

                    Retorno_Rst.MoveNext()

                End While

            End If

            ' The recordset is closed after the read; an exception above skips this line and is
            ' swallowed by the empty Catch.
            If Not (Retorno_Rst Is Nothing) Then Retorno_Rst.Close()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub lvEventosIdentificacao_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lvEventosIdentificacao.MouseDown

        ' Attaching the menu on every mouse down makes a right-click on the list offer the send
        ' and resend items.
        lvEventosIdentificacao.ContextMenu = Me.ContextMenu1

    End Sub

    Private Sub mnEnviar_Click(sender As System.Object, e As System.EventArgs) Handles mnEnviar.Click
        Try

            ' Passes True to GerarArquivo; any exception is shown in an error message box.
            GerarArquivo(True)

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub mnReenviar_Click(sender As System.Object, e As System.EventArgs) Handles mnReenviar.Click
        Try

            ' Any exception from ReenviarLote is shown in an error message box instead of escaping
            ' the menu handler.
            ReenviarLote()

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

End Class
