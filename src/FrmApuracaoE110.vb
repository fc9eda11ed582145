' Lets the user list, inspect and edit rows of the apuracao_e110 table, either for one competence
' month or for all months. buscarApuracao fills dgvApuracao with one row per record, keeping the
' key ano_mes in column 0 and the amounts as formatted text. Double-clicking a row copies its
' sixteen cells into the detail boxes and unlocks gbDetalhe. btSalvar then runs salvar, which
' zero-fills blank boxes, converts each amount through valorSql and updates the row whose ano_mes
' matches txtCodigoPrincipal; the shared salvoOk flag tells btSalvar whether to clear the detail
' and reload. The radio buttons decide, through verificarCheck, whether txtMesAno holds an MMyyyy
' filter or is empty and disabled.
Imports System.Globalization
Imports Modulos.classMySQL
Imports Modulos.classPrincipal
Public Class FrmApuracaoE110

    ''' <summary>
    ''' Result of the last salvar call. salvar sets it False before any work, so a validation exit
    ''' or a failed Executar leaves it False and btSalvar stops before clearing and reloading.
    ''' </summary>
    Private salvoOk As Boolean

    ''' <summary>
    ''' Discards the detail edits without touching the database; the grid keeps the rows already
    ''' loaded.
    ''' </summary>
    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        Call limparDetalhe()
    End Sub

    Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click

        If (rbMesAno.Checked = True) Then
            ' An empty filter is refused here, before buscarApuracao would slice txtMesAno with
            ' Mid.
            If Not (txtMesAno.Text.Length > 0) Then
                MsgBox("A competência mês/ano é obrigatória.", MsgBoxStyle.Exclamation, "Processo cancelado")
                txtMesAno.Focus()
                Exit Sub
            Else
                ' txtMesAno is read as MMyyyy: characters 1-2 are the month and 3-6 the year. They
                ' are rearranged into a day-first "01/MM/yyyy" string so IsDate can check the
                ' competence as a date under the current culture before any query runs.
                Dim competencia As String = "01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)

                If Not IsDate(competencia) Then
                    MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
                    txtMesAno.Focus()
                    Exit Sub
                End If
            End If

            Call buscarApuracao("MES_ANO")

        Else
            Call buscarApuracao("TODOS")
        End If

    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        If (txtCodigoPrincipal.Text.Length > 0) Then
            ' salvar reports a failure by message, and the clear and reload below run only when it
            ' succeeded.
            Call salvar()
            If Not salvoOk Then Exit Sub
            Call limparDetalhe()
            ' Reloads with the filter the user last chose. A non-empty txtMesAno means month mode,
            ' because verificarCheck empties it whenever rbTodos is selected.
            If (txtMesAno.Text.Length > 0) Then
                Call buscarApuracao("MES_ANO")
            Else
                Call buscarApuracao("TODOS")
            End If
        Else
            MsgBox("Não existe informações para salvar.", MsgBoxStyle.Exclamation, "Fiscal.NET")
        End If
    End Sub

    Private Sub FrmApuracaoE110_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' verificarCheck must run first. In month mode it writes the current MMyyyy into
        ' txtMesAno, which buscarApuracao then reads to build its filter.
        Call verificarCheck()
        Call buscarApuracao("MES_ANO")
    End Sub

    ''' <summary>
    ''' txtCodigoPrincipal is cleared here too, so btSalvar's guard needs another row to be
    ''' opened.
    ''' </summary>
    Private Sub limparDetalhe()
        txtCodigoPrincipal.Text = ""
        txtMesAnoDetalhe.Text = ""
        txtTotalDebitos.Text = ""
        txtTotalAjCreditos.Text = ""
        txtSaldoCredorTransp.Text = ""
        txtAjCreditos.Text = ""
        txtEstornoDebitos.Text = ""
        txtTotalAjDebitos.Text = ""
        txtSaldoCredorAnt.Text = ""
        txtAjDebitos.Text = ""
        txtSaldoApurado.Text = ""
        txtICMSRecolher.Text = ""
        txtTotalCredito.Text = ""
        txtTotalreducoes.Text = ""
        txtEstornoCredito.Text = ""
        txtDebitoEsperado.Text = ""
        ' Editing stays locked until a grid row is double-clicked, which re-enables the group.
        gbDetalhe.Enabled = False
    End Sub

    Private Sub verificarCheck()

        If (rbTodos.Checked = True) Then
            txtMesAno.Enabled = False
            txtMesAno.Text = ""
        Else
            txtMesAno.Enabled = True
            ' Switching back to month mode replaces anything typed with the current month and year
            ' as MMyyyy, the layout that btImportar and buscarApuracao slice with Mid.
            txtMesAno.Text = Format(Date.Now, "MM") & Format(Date.Now, "yyyy")
        End If

    End Sub

    ''' <summary>
    ''' Reloads dgvApuracao from apuracao_e110, filtered to one ano_mes when tipo is "MES_ANO" and
    ''' otherwise unfiltered, then updates the record-count and debitos_esperado total labels. The
    ''' form is disabled and the wait window shown while it runs; both are restored at the end
    ''' whether or not the query succeeded. After a failed query the grid stays empty and both
    ''' totals show zero.
    ''' </summary>
    Private Sub buscarApuracao(ByVal tipo As String)

        Dim aguarde As New Apoio.UI.frmAguarde()
        Dim sql As String
        Dim rs As New ADODB.Recordset
        Dim totalRegistro As Integer = 0
        Dim totalEsperado As Double = 0
        Dim ano_mes As Integer

        If (tipo = "MES_ANO") Then
            ' Swapping the two slices of MMyyyy gives yyyyMM, which is converted implicitly to
            ' Integer to compare with the numeric ano_mes column. yyyyMM numbers sort in calendar
            ' order, which the order by clause below depends on.
            ano_mes = Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)
        End If

        Me.Enabled = False
        aguarde.Show(Me)

        ' Cleared before the query, so a failed query leaves no stale rows from the previous
        ' filter.
        dgvApuracao.Rows.Clear()

        sql = "SELECT * FROM apuracao_e110"

        If (tipo = "MES_ANO") Then
            sql = sql & " where ano_mes = " & ano_mes
        End If

        sql = sql & " order by ano_mes"

        If (Modulos.classMySQL.Consultar(sql, rs, True, True)) Then

            Do Until rs.EOF

                ' The cell order here is the contract dgvImpostos_DoubleClick reads back by index:
                ' 0 is the key ano_mes, 1 the display mes_ano, and 2 to 15 the amounts. Amounts
                ' are stored as "Standard" strings, with grouping and two decimals in the current
                ' culture, which is why salvar must parse them back through valorSql.
                Dim row1 As Object() = New Object() {rs.Fields("ano_mes").Value, _
                                                     rs.Fields("mes_ano").Value, _
                                                     Format(rs.Fields("debitos_esperado").Value, "Standard"), _
                                                     Format(rs.Fields("total_debitos").Value, "Standard"), _
                                                     Format(rs.Fields("total_aj_debitos").Value, "Standard"), _
                                                     Format(rs.Fields("total_credito").Value, "Standard"), _
                                                     Format(rs.Fields("total_aj_credito").Value, "Standard"), _
                                                     Format(rs.Fields("saldo_credor_ant").Value, "Standard"), _
                                                     Format(rs.Fields("total_reducoes").Value, "Standard"), _
                                                     Format(rs.Fields("saldo_credor_transp").Value, "Standard"), _
                                                     Format(rs.Fields("aj_debitos").Value, "Standard"), _
                                                     Format(rs.Fields("estorno_creditos").Value, "Standard"), _
                                                     Format(rs.Fields("aj_creditos").Value, "Standard"), _
                                                     Format(rs.Fields("estorno_debitos").Value, "Standard"), _
                                                     Format(rs.Fields("saldo_apurado").Value, "Standard"), _
                                                     Format(rs.Fields("icms_recolher").Value, "Standard")}

                dgvApuracao.Rows.Add(row1)

                totalRegistro = totalRegistro + 1
                ' Sums the raw field value rather than the formatted cell text, so the total is
                ' not built from the two-decimal display rounding.
                totalEsperado = totalEsperado + rs.Fields("debitos_esperado").Value

                rs.MoveNext()
            Loop

            ' Column 1 is centred and the amount columns 2 to 15 right-aligned; column 0 keeps its
            ' default. These settings run only when the query succeeds.
            dgvApuracao.Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvApuracao.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvApuracao.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvApuracao.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvApuracao.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvApuracao.Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvApuracao.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvApuracao.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvApuracao.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvApuracao.Columns.Item(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvApuracao.Columns.Item(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvApuracao.Columns.Item(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvApuracao.Columns.Item(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvApuracao.Columns.Item(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvApuracao.Columns.Item(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            dgvApuracao.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            rs.Close()
        End If

        ' The Integer count is converted implicitly to the label's text.
        lblTotal.Text = totalRegistro
        lblTotalEsp.Text = Format(totalEsperado, "Standard")
        Me.Enabled = True
        aguarde.Close()

    End Sub

    ''' <summary>
    ''' A switch fires CheckedChanged on both radio buttons, one unchecking and one checking, so
    ''' verificarCheck runs twice. It reads only rbTodos, so both calls end in the same state.
    ''' </summary>
    Private Sub rbMesAno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMesAno.CheckedChanged
        Call verificarCheck()
    End Sub

    Private Sub rbTodos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTodos.CheckedChanged
        Call verificarCheck()
    End Sub

    ''' <summary>
    ''' Copies the current row into the detail boxes using the cell indices set up in
    ''' buscarApuracao. txtCodigoPrincipal receives the ano_mes key that salvar later uses in its
    ''' where clause.
    ''' </summary>
    Private Sub dgvImpostos_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvApuracao.DoubleClick
        If dgvApuracao.Rows.Count > 0 Then
            txtCodigoPrincipal.Text = dgvApuracao.Item(0, dgvApuracao.CurrentRow.Index).Value
            txtMesAnoDetalhe.Text = dgvApuracao.Item(1, dgvApuracao.CurrentRow.Index).Value
            txtDebitoEsperado.Text = dgvApuracao.Item(2, dgvApuracao.CurrentRow.Index).Value
            txtTotalDebitos.Text = dgvApuracao.Item(3, dgvApuracao.CurrentRow.Index).Value
            txtTotalAjDebitos.Text = dgvApuracao.Item(4, dgvApuracao.CurrentRow.Index).Value
            txtTotalCredito.Text = dgvApuracao.Item(5, dgvApuracao.CurrentRow.Index).Value
            txtTotalAjCreditos.Text = dgvApuracao.Item(6, dgvApuracao.CurrentRow.Index).Value
            txtSaldoCredorAnt.Text = dgvApuracao.Item(7, dgvApuracao.CurrentRow.Index).Value
            txtTotalreducoes.Text = dgvApuracao.Item(8, dgvApuracao.CurrentRow.Index).Value
            txtSaldoCredorTransp.Text = dgvApuracao.Item(9, dgvApuracao.CurrentRow.Index).Value
            txtAjDebitos.Text = dgvApuracao.Item(10, dgvApuracao.CurrentRow.Index).Value
            txtEstornoCredito.Text = dgvApuracao.Item(11, dgvApuracao.CurrentRow.Index).Value
            txtAjCreditos.Text = dgvApuracao.Item(12, dgvApuracao.CurrentRow.Index).Value
            txtEstornoDebitos.Text = dgvApuracao.Item(13, dgvApuracao.CurrentRow.Index).Value
            txtSaldoApurado.Text = dgvApuracao.Item(14, dgvApuracao.CurrentRow.Index).Value
            txtICMSRecolher.Text = dgvApuracao.Item(15, dgvApuracao.CurrentRow.Index).Value
            gbDetalhe.Enabled = True

        Else
            MsgBox("Não existe itens para visualização !", MsgBoxStyle.Information, "Atenção")
        End If
    End Sub
    ''' <summary>
    ''' Each of the fourteen amount boxes passes its keystrokes to SomenteDouble with the same
    ''' arguments. txtMesAnoDetalhe and txtCodigoPrincipal have no such handler.
    ''' </summary>
    Private Sub txtTotalDebitos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalDebitos.KeyPress
        SomenteDouble(e.KeyChar, Me.txtTotalDebitos, False)
    End Sub

    Private Sub txtTotalAjCreditos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalAjCreditos.KeyPress
        SomenteDouble(e.KeyChar, Me.txtTotalAjCreditos, False)
    End Sub

    Private Sub txtSaldoCredorTransp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSaldoCredorTransp.KeyPress
        SomenteDouble(e.KeyChar, Me.txtSaldoCredorTransp, False)
    End Sub

    Private Sub txtAjCreditos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAjCreditos.KeyPress
        SomenteDouble(e.KeyChar, Me.txtAjCreditos, False)
    End Sub

    Private Sub txtEstornoDebitos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEstornoDebitos.KeyPress
        SomenteDouble(e.KeyChar, Me.txtEstornoDebitos, False)
    End Sub

    Private Sub txtTotalAjDebitos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalAjDebitos.KeyPress
        SomenteDouble(e.KeyChar, Me.txtTotalAjDebitos, False)
    End Sub
    Private Sub txtSaldoCredorAnt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSaldoCredorAnt.KeyPress
        SomenteDouble(e.KeyChar, Me.txtSaldoCredorAnt, False)
    End Sub

    Private Sub txtAjDebitos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAjDebitos.KeyPress
        SomenteDouble(e.KeyChar, Me.txtAjDebitos, False)
    End Sub

    Private Sub txtSaldoApurado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSaldoApurado.KeyPress
        SomenteDouble(e.KeyChar, Me.txtSaldoApurado, False)
    End Sub

    Private Sub txtICMSRecolher_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtICMSRecolher.KeyPress
        SomenteDouble(e.KeyChar, Me.txtICMSRecolher, False)
    End Sub

    Private Sub txtTotalCredito_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalCredito.KeyPress
        SomenteDouble(e.KeyChar, Me.txtTotalCredito, False)
    End Sub

    Private Sub txtTotalreducoes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalreducoes.KeyPress
        SomenteDouble(e.KeyChar, Me.txtTotalreducoes, False)
    End Sub

    Private Sub txtEstornoCredito_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEstornoCredito.KeyPress
        SomenteDouble(e.KeyChar, Me.txtEstornoCredito, False)
    End Sub

    Private Sub txtDebitoEsperado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDebitoEsperado.KeyPress
        SomenteDouble(e.KeyChar, Me.txtDebitoEsperado, False)
    End Sub


    ''' <summary>
    ''' Writes the fourteen detail amounts back to the apuracao_e110 row whose ano_mes equals
    ''' txtCodigoPrincipal. VerificarCampos first sets blank boxes to 0. Each value then passes
    ''' through valorSql, and all calls share one valido flag, so a single unparseable box cancels
    ''' the whole update before Executar is reached. Any failure shows the same message and leaves
    ''' salvoOk False.
    ''' </summary>
    Private Sub salvar()

        Dim sql As String
        Dim linhaAfetada As Integer
        Dim valido As Boolean = True

        ' Reset first so a True left from an earlier save cannot let btSalvar clear and reload
        ' after this call fails.
        salvoOk = False

        'Alterar Registro
        Call VerificarCampos()

        sql = "update apuracao_e110 set "
        sql = sql & "debitos_esperado=" & valorSql(txtDebitoEsperado.Text, valido) & ","
        sql = sql & "total_debitos=" & valorSql(txtTotalDebitos.Text, valido) & ","
        sql = sql & "total_aj_debitos=" & valorSql(txtTotalAjDebitos.Text, valido) & ","
        sql = sql & "total_credito=" & valorSql(txtTotalCredito.Text, valido) & ","
        sql = sql & "total_aj_credito=" & valorSql(txtTotalAjCreditos.Text, valido) & ","
        sql = sql & "saldo_credor_ant=" & valorSql(txtSaldoCredorAnt.Text, valido) & ","
        sql = sql & "total_reducoes=" & valorSql(txtTotalreducoes.Text, valido) & ","
        sql = sql & "saldo_credor_transp=" & valorSql(txtSaldoCredorTransp.Text, valido) & ","
        sql = sql & "aj_debitos=" & valorSql(txtAjDebitos.Text, valido) & ","
        sql = sql & "estorno_creditos=" & valorSql(txtEstornoCredito.Text, valido) & ","
        sql = sql & "aj_creditos=" & valorSql(txtAjCreditos.Text, valido) & ","
        sql = sql & "estorno_debitos=" & valorSql(txtEstornoDebitos.Text, valido) & ","
        sql = sql & "saldo_apurado=" & valorSql(txtSaldoApurado.Text, valido) & ","
        sql = sql & "icms_recolher=" & valorSql(txtICMSRecolher.Text, valido) & " "
        ' The key is the ano_mes value copied from grid column 0 on double-click, so only that one
        ' period's row is targeted.
        sql = sql & " where ano_mes = " & txtCodigoPrincipal.Text

        ' valorSql has already put "0" in place of each bad value, so the statement is complete,
        ' but it is never sent when any box failed.
        If Not valido Then
            MsgBox("Problemas ao atualizar a apuração E-110.", MsgBoxStyle.Exclamation, "Processo cancelado")
            Exit Sub
        End If

        salvoOk = Modulos.classMySQL.Executar(sql, True, True, linhaAfetada)

        If Not (salvoOk) Then
            MsgBox("Problemas ao atualizar a apuração E-110.", MsgBoxStyle.Exclamation, "Processo cancelado")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Turns a box's text, typed or as formatted by buscarApuracao, into a numeric SQL literal. It
    ''' parses with the current culture and NumberStyles.Number, which accepts group separators, a
    ''' sign and surrounding spaces. It writes with the invariant culture, so the decimal mark is
    ''' always a dot: under a comma-decimal culture "1.234,50" becomes "1234.5". On failure it
    ''' returns "0" and sets valido False, and it never sets it back to True, so a failure from any
    ''' earlier call persists.
    ''' </summary>
    Private Function valorSql(ByVal texto As String, ByRef valido As Boolean) As String
        Dim valor As Double
        If Double.TryParse(texto, NumberStyles.Number, CultureInfo.CurrentCulture, valor) Then
            Return valor.ToString(CultureInfo.InvariantCulture)
        End If
        valido = False
        Return "0"
    End Function

    ''' <summary>
    ''' Fills each empty amount box with "0", the Integer 0 converted to text, so valorSql parses it
    ''' instead of flagging it. A box holding only spaces has a length above zero, is left alone,
    ''' and still fails parsing.
    ''' </summary>
    Private Sub VerificarCampos()

        If Not (txtTotalDebitos.Text.Length > 0) Then
            txtTotalDebitos.Text = 0
        End If

        If Not (txtTotalAjDebitos.Text.Length > 0) Then
            txtTotalAjDebitos.Text = 0
        End If

        If Not (txtTotalCredito.Text.Length > 0) Then
            txtTotalCredito.Text = 0
        End If

        If Not (txtTotalAjCreditos.Text.Length > 0) Then
            txtTotalAjCreditos.Text = 0
        End If

        If Not (txtSaldoCredorAnt.Text.Length > 0) Then
            txtSaldoCredorAnt.Text = 0
        End If

        If Not (txtTotalreducoes.Text.Length > 0) Then
            txtTotalreducoes.Text = 0
        End If

        If Not (txtSaldoCredorTransp.Text.Length > 0) Then
            txtSaldoCredorTransp.Text = 0
        End If

        If Not (txtAjDebitos.Text.Length > 0) Then
            txtAjDebitos.Text = 0
        End If

        If Not (txtEstornoCredito.Text.Length > 0) Then
            txtEstornoCredito.Text = 0
        End If

        If Not (txtAjCreditos.Text.Length > 0) Then
            txtAjCreditos.Text = 0
        End If

        If Not (txtSaldoApurado.Text.Length > 0) Then
            txtSaldoApurado.Text = 0
        End If

        If Not (txtDebitoEsperado.Text.Length > 0) Then
            txtDebitoEsperado.Text = 0
        End If

        If Not (txtEstornoDebitos.Text.Length > 0) Then
            txtEstornoDebitos.Text = 0
        End If

        If Not (txtICMSRecolher.Text.Length > 0) Then
            txtICMSRecolher.Text = 0
        End If

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

End Class
