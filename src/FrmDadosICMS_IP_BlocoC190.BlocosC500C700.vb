' Fills the C590, C700 and C790 grids of this form for the month held in txtMesAno, reading MySQL
' through classMySQL.Consultar into ADODB recordsets. On load, carregarCompetencia writes the
' first open period from fechamento_competencia into txtMesAno. Each search method splits that
' text into a month and a year, so the text must be set before any search runs. Clicking the C500
' grid passes the selected row's type and note number to buscarC590, which builds one summary row.
' buscarC700 and buscarC790 copy every matching configuration row for the month, filtered to uf
' 'RJ'.
Imports ADODB
Imports Modulos

Partial Public Class FrmDadosICMS_IP_BlocoC190
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the classe row whose codigo equals codigoClasse and returns the first nine
    ''' characters of its conta_associado through the ByRef numeroConta, after passing that value
    ''' through DesFormatar. Only the first returned record is read.
    ''' </summary>
    Private Sub buscarContaContabil(ByVal codigoClasse As String, ByRef numeroConta As String)
        Dim rcsConta As New ADODB.Recordset

        ' Backslashes and single quotes in the code are doubled, so the value stays inside the
        ' quoted literal of the WHERE clause.
        Dim _select As String = "SELECT * FROM `" & classPrincipal.strBD_Faturamento & "`.`classe` WHERE `codigo` = '" & Replace(Replace(codigoClasse, "\", "\\"), "'", "''") & "'"

        classMySQL.Consultar(_select, rcsConta, True, True)

        ' numeroConta is reset before the lookup, so the caller gets an empty string when no row
        ' matches or conta_associado is NULL, never a value left over from an earlier call.
        numeroConta = ""

        If rcsConta.RecordCount > 0 Then
            If Not IsDBNull(rcsConta.Fields("conta_associado").Value) Then
                Dim strConta As String = DesFormatar(rcsConta.Fields("conta_associado").Value)
                ' Mid returns the whole string when it is shorter than nine characters.
                numeroConta = Mid(strConta, 1, 9)
            End If
        End If
        rcsConta.Close()
    End Sub

    ''' <summary>
    ''' Takes the type from column 0 and the note number from column 5 of the current C500 row, and
    ''' hands both to buscarC590. An empty grid shows a notice and stops without touching the C590
    ''' grid.
    ''' </summary>
    Private Sub dgvBlocoC500_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvBlocoC500.Click
        Dim id_tipo As Integer
        Dim numero_nota As Integer
        If dgvBlocoC500.Rows.Count > 0 Then
            id_tipo = dgvBlocoC500.Item(0, dgvBlocoC500.CurrentRow.Index).Value
            numero_nota = dgvBlocoC500.Item(5, dgvBlocoC500.CurrentRow.Index).Value
        Else
            MsgBox("Não existe itens para visualização !", vbInformation, "Atenção")
            Exit Sub
        End If
        buscarC590(id_tipo, numero_nota)
    End Sub
    ''' <summary>
    ''' Builds exactly one C590 row for a note in the current month. Type 1 reads the nf table of
    ''' strBD_Faturamento, restricted to uf 'RJ', and fixes CST to "090". Any other type reads
    ''' entrada_servicos of strBD_Almox and fixes CST to "040". In both branches, only CFOP and the
    ''' document total come from the database. The rate, the bases, the tax amounts and the
    ''' reduction are the literal "0", and the observation code is blank.
    ''' </summary>
    Friend Sub buscarC590(ByVal id_tipo As Integer, ByVal numero_nota As Integer)
        Dim _select As String
        Dim rcs As New ADODB.Recordset

        ' txtMesAno must hold a two-digit month followed by a four-digit year, as
        ' carregarCompetencia writes it. A one-digit month would shift both Mid slices.
        Dim ano_atual As String = Mid(txtMesAno.Text, 3, 4)
        Dim mes_atual As String = Mid(txtMesAno.Text, 1, 2)
        ' The year and month strings are converted implicitly to Integer. A non-numeric text or a
        ' month outside 1–12 throws here, before any query runs.
        Dim ultimo_dia_mes As Integer = System.DateTime.DaysInMonth(ano_atual, mes_atual)

        Dim data_inicio_lp As String = ano_atual & "-" & mes_atual & "-01"
        ' For month "02" in a leap year, DaysInMonth gives 29, so the range ends on day 29 of that
        ' month. BETWEEN then covers the whole month, inclusive at both ends.
        Dim data_final_lp As String = ano_atual & "-" & mes_atual & "-" & ultimo_dia_mes

        ' Each value starts as an empty string, so a note that matches no row still produces a
        ' grid row, built from these defaults.
        Dim v_CST_ICMS_C590 As String = String.Empty
        Dim v_CFOP_C590 As String = String.Empty
        Dim v_ALIQ_ICMS_C590 As String = String.Empty
        Dim v_VL_OPR_C590 As String = String.Empty
        Dim v_VL_BC_ICMS_C590 As String = String.Empty
        Dim v_VL_ICMS_C590 As String = String.Empty
        Dim v_VL_BC_ICMS_ST_C590 As String = String.Empty
        Dim v_VL_ICMS_ST_C590 As String = String.Empty
        Dim v_VL_RED_BC_C590 As String = String.Empty
        Dim v_COD_OBS_C590 As String = String.Empty

        If id_tipo = 1 Then ' ---------- Monta C590 de nota normal de entrada de mercadoria ----------
            _select = "SELECT `numnf` v_NUM_DOC_C500, `valortot` v_VL_DOC_C500, `cfop` v_CFOP FROM `" & classPrincipal.strBD_Faturamento & "`.`nf` "
            _select &= "WHERE `dataem` BETWEEN '" & data_inicio_lp & "' AND '" & data_final_lp & "' AND `numnf` = " & numero_nota & " AND `uf` = 'RJ' "
            ' Only the first record is read, even if several notes in the month share the number.
            If classMySQL.Consultar(_select, rcs, True, True) Then
                If rcs.RecordCount > 0 Then
                    v_CST_ICMS_C590 = "090"
                    v_CFOP_C590 = IIf(IsDBNull(rcs.Fields("v_CFOP").Value), "", rcs.Fields("v_CFOP").Value)
                    v_ALIQ_ICMS_C590 = "0"
                    v_VL_OPR_C590 = IIf(IsDBNull(rcs.Fields("v_VL_DOC_C500").Value), "", rcs.Fields("v_VL_DOC_C500").Value)

                    v_VL_BC_ICMS_C590 = "0"
                    v_VL_ICMS_C590 = "0"
                    v_VL_BC_ICMS_ST_C590 = "0"
                    v_VL_ICMS_ST_C590 = "0"
                    v_VL_RED_BC_C590 = "0"

                    v_COD_OBS_C590 = ""
                End If
            End If
            ' Close errors are swallowed, because ADO raises an error when closing a recordset
            ' that never opened, for example after a failed query.
            Try
                If Not rcs Is Nothing Then
                    rcs.Close()
                End If
            Catch ex As Exception
            End Try
        Else ' ----------------- Monta C590 de nota de entrada de serviço -------------------------------------------------
            ' The service branch selects more columns than it reads. Only v_CFOP and v_VL_DOC_C500
            ' feed the row below, the same as in the type-1 branch.
            _select = "SELECT `id`, `id_fornecedor` v_COD_PART_C500, `serie_nf` v_SER_C500, `numero_nf` v_NUM_DOC_C500, "
            _select &= "`data_lancamento` v_DT_DOC_C500, `valor_nf` v_VL_DOC_C500, `valor_icms_dif` v_VL_SERV_NT_C500, "
            _select &= "`base_icms` v_VL_BC_ICMS_C500, `valor_icms` v_VL_ICMS_C500, `valor_icms_substituicao` v_VL_ICMS_ST_C500, `cfop` v_CFOP  "
            _select &= "FROM `" & classPrincipal.strBD_Almox & "`.`entrada_servicos` "
            ' This branch has no uf filter, unlike the type-1 query.
            _select &= "WHERE `data_lancamento` BETWEEN '" & data_inicio_lp & "' AND '" & data_final_lp & "' AND `numero_nf` = " & numero_nota
            If classMySQL.Consultar(_select, rcs, True, True) Then
                If rcs.RecordCount > 0 Then
                    v_CST_ICMS_C590 = "040"
                    v_CFOP_C590 = IIf(IsDBNull(rcs.Fields("v_CFOP").Value), "", rcs.Fields("v_CFOP").Value)
                    v_ALIQ_ICMS_C590 = "0"
                    v_VL_OPR_C590 = IIf(IsDBNull(rcs.Fields("v_VL_DOC_C500").Value), "", rcs.Fields("v_VL_DOC_C500").Value)

                    v_VL_BC_ICMS_C590 = "0"
                    v_VL_ICMS_C590 = "0"
                    v_VL_BC_ICMS_ST_C590 = "0"
                    v_VL_ICMS_ST_C590 = "0"
                    v_VL_RED_BC_C590 = "0"

                    v_COD_OBS_C590 = ""
                End If
            End If
            Try
                If Not rcs Is Nothing Then
                    rcs.Close()
                End If
            Catch ex As Exception
            End Try
        End If

        ' The grid is cleared first, so it never shows more than the one row for the last clicked
        ' note.
        dgvBlocoC590.Rows.Clear()
        ' The argument order must follow the grid's column order. The operation value comes third
        ' and the rate fifth, which does not match the order of the variables above.
        dgvBlocoC590.Rows.Add(v_CST_ICMS_C590, v_CFOP_C590, Format(v_VL_OPR_C590, "Standard"), Format(v_VL_BC_ICMS_C590, "Standard"), Format(v_ALIQ_ICMS_C590, "Standard"), Format(v_VL_ICMS_C590, "Standard"), Format(v_VL_BC_ICMS_ST_C590, "Standard"), Format(v_VL_ICMS_ST_C590, "Standard"), Format(v_VL_RED_BC_C590, "Standard"), v_COD_OBS_C590)
        ' Columns 0 and 1, holding CST and CFOP, are centred, and the numeric columns 2–8 are
        ' right-aligned. Column 9, the observation code, keeps its default alignment.
        dgvBlocoC590.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvBlocoC590.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvBlocoC590.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoC590.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoC590.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoC590.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoC590.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoC590.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoC590.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoC590.SelectionMode = DataGridViewSelectionMode.FullRowSelect
    End Sub
    ''' <summary>
    ''' Copies every config_bloco_c700 row for the current year-month with uf 'RJ' into the C700
    ''' grid, turning NULL fields into empty strings.
    ''' </summary>
    Private Sub buscarC700()
        Dim _select As String
        Dim rcs As New ADODB.Recordset

        Dim ano_atual As String = Mid(txtMesAno.Text, 3, 4)
        Dim mes_atual As String = Mid(txtMesAno.Text, 1, 2)
        Dim ultimo_dia_mes As Integer = System.DateTime.DaysInMonth(ano_atual, mes_atual)

        Dim data_inicio_lp As String = ano_atual & "-" & mes_atual & "-01"
        Dim data_final_lp As String = ano_atual & "-" & mes_atual & "-" & ultimo_dia_mes

        ' The year is put first and the month second. The result is placed unquoted in the WHERE
        ' clause, so ano_mes is compared as a number.
        Dim ano_mes As String = ano_atual & mes_atual

        ' ----------- Busca dados à serem adicionados na tabela C700 -------------
        _select = "Select `ano_mes`, "
        ' COD_MOD is the literal '06' produced by the query itself, not a stored column.
        _select &= "'06' v_COD_MOD_C700, `serie` v_SER_C700, `n_ordem_inicial` v_NRO_ORD_INI_C700, `n_ordem_final` v_NRO_ORD_FIN_C700, "
        _select &= "`data_inicial` v_DT_DOC_INI_C700, `data_final` v_DT_DOC_FIN_C700, `chave` v_CHV_COD_DIG_C700, "
        _select &= "`nome_arquivo_mestre` v_NOM_MEST_C700 "
        ' No schema prefix is given, so the table is read from the connection's default database.
        _select &= "FROM `config_bloco_c700` "
        _select &= "WHERE `ano_mes` = " & ano_mes & " AND `uf` = 'RJ' ORDER BY `ano_mes` "
        If classMySQL.Consultar(_select, rcs, True, True) Then
            If rcs.RecordCount > 0 Then
                Dim v_COD_MOD_C700 As String
                Dim v_SER_C700 As String
                Dim v_NRO_ORD_INI_C700 As String
                Dim v_NRO_ORD_FIN_C700 As String
                Dim v_DT_DOC_INI_C700 As String
                Dim v_DT_DOC_FIN_C700 As String
                Dim v_NOM_MEST_C700 As String
                Dim v_CHV_COD_DIG_C700 As String

                ' The grid is cleared only when rows came back, so an empty result leaves whatever
                ' the grid already showed.
                dgvBlocoC700.Rows.Clear()
                Do While Not rcs.EOF
                    v_COD_MOD_C700 = IIf(IsDBNull(rcs.Fields("v_COD_MOD_C700").Value), "", rcs.Fields("v_COD_MOD_C700").Value)
                    v_SER_C700 = IIf(IsDBNull(rcs.Fields("v_SER_C700").Value), "", rcs.Fields("v_SER_C700").Value)
                    v_NRO_ORD_INI_C700 = IIf(IsDBNull(rcs.Fields("v_NRO_ORD_INI_C700").Value), "", rcs.Fields("v_NRO_ORD_INI_C700").Value)
                    v_NRO_ORD_FIN_C700 = IIf(IsDBNull(rcs.Fields("v_NRO_ORD_FIN_C700").Value), "", rcs.Fields("v_NRO_ORD_FIN_C700").Value)
                    v_DT_DOC_INI_C700 = IIf(IsDBNull(rcs.Fields("v_DT_DOC_INI_C700").Value), "", rcs.Fields("v_DT_DOC_INI_C700").Value)
                    v_DT_DOC_FIN_C700 = IIf(IsDBNull(rcs.Fields("v_DT_DOC_FIN_C700").Value), "", rcs.Fields("v_DT_DOC_FIN_C700").Value)
                    v_NOM_MEST_C700 = IIf(IsDBNull(rcs.Fields("v_NOM_MEST_C700").Value), "", rcs.Fields("v_NOM_MEST_C700").Value)
                    v_CHV_COD_DIG_C700 = IIf(IsDBNull(rcs.Fields("v_CHV_COD_DIG_C700").Value), "", rcs.Fields("v_CHV_COD_DIG_C700").Value)

                    ' ------------- Adiciona Bloco C700 ---------------
                    dgvBlocoC700.Rows.Add(v_COD_MOD_C700, v_SER_C700, v_NRO_ORD_INI_C700, v_NRO_ORD_FIN_C700, v_DT_DOC_INI_C700, v_DT_DOC_FIN_C700, v_NOM_MEST_C700, v_CHV_COD_DIG_C700)

                    rcs.MoveNext()
                Loop
            End If
        End If
        Try
            If Not rcs Is Nothing Then
                rcs.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies every config_bloco_c700_det row for the current year-month with uf 'RJ', ordered by
    ''' CFOP, into the C790 grid. CST is the literal '090' from the query.
    ''' </summary>
    Private Sub buscarC790()
        Dim _select As String
        Dim rcs As New ADODB.Recordset

        Dim ano_atual As String = Mid(txtMesAno.Text, 3, 4)
        Dim mes_atual As String = Mid(txtMesAno.Text, 1, 2)
        Dim ultimo_dia_mes As Integer = System.DateTime.DaysInMonth(ano_atual, mes_atual)

        Dim data_inicio_lp As String = ano_atual & "-" & mes_atual & "-01"
        Dim data_final_lp As String = ano_atual & "-" & mes_atual & "-" & ultimo_dia_mes

        Dim ano_mes As String = ano_atual & mes_atual

        ' ----------- Busca dados à serem adicionados na tabela C790 -------------
        _select = "SELECT `ano_mes`, "
        _select &= "'090' v_CST_ICMS_C790, `cfop` v_CFOP_C790, `aliquota_icms` v_ALIQ_ICMS_C790, `valor_operacao` v_VL_OPR_C790, "
        _select &= "`valor_base_icms` v_VL_BC_ICMS_C790, `valor_icms` v_VL_ICMS_C790, `valor_base_icms_st` v_VL_BC_ICMS_ST_C790, "
        _select &= "`valor_icms_st` v_VL_ICMS_ST_C790, `valor_reducao_st` v_VL_RED_BC_C790, `id_obervacao` v_COD_OBS_C790 "
        _select &= "FROM `config_bloco_c700_det` "
        _select &= "WHERE `ano_mes` = " & ano_mes & " AND `uf` = 'RJ' ORDER BY `cfop` "
        If classMySQL.Consultar(_select, rcs, True, True) Then
            If rcs.RecordCount > 0 Then
                Dim v_CST_ICMS_C790 As String
                Dim v_CFOP_C790 As String
                Dim v_ALIQ_ICMS_C790 As String
                Dim v_VL_OPR_C790 As String
                Dim v_VL_BC_ICMS_C790 As String
                Dim v_VL_ICMS_C790 As String
                Dim v_VL_BC_ICMS_ST_C790 As String
                Dim v_VL_ICMS_ST_C790 As String
                Dim v_VL_RED_BC_C790 As String
                Dim v_COD_OBS_C790 As String

                ' As in buscarC700, the old rows are cleared only when the query returns
                ' something.
                dgvBlocoC790.Rows.Clear()
                Do While Not rcs.EOF
                    v_CST_ICMS_C790 = IIf(IsDBNull(rcs.Fields("v_CST_ICMS_C790").Value), "", rcs.Fields("v_CST_ICMS_C790").Value)
                    v_CFOP_C790 = IIf(IsDBNull(rcs.Fields("v_CFOP_C790").Value), "", rcs.Fields("v_CFOP_C790").Value)
                    v_ALIQ_ICMS_C790 = IIf(IsDBNull(rcs.Fields("v_ALIQ_ICMS_C790").Value), "", rcs.Fields("v_ALIQ_ICMS_C790").Value)
                    ' Amount fields fall back to "0" rather than an empty string, so Format with
                    ' "Standard" always receives a number for a NULL amount. Text fields such as
                    ' CFOP and the observation code fall back to "".
                    v_VL_OPR_C790 = IIf(IsDBNull(rcs.Fields("v_VL_OPR_C790").Value), "0", rcs.Fields("v_VL_OPR_C790").Value)
                    v_VL_BC_ICMS_C790 = IIf(IsDBNull(rcs.Fields("v_VL_BC_ICMS_C790").Value), "0", rcs.Fields("v_VL_BC_ICMS_C790").Value)
                    v_VL_ICMS_C790 = IIf(IsDBNull(rcs.Fields("v_VL_ICMS_C790").Value), "0", rcs.Fields("v_VL_ICMS_C790").Value)
                    v_VL_BC_ICMS_ST_C790 = IIf(IsDBNull(rcs.Fields("v_VL_BC_ICMS_ST_C790").Value), "0", rcs.Fields("v_VL_BC_ICMS_ST_C790").Value)
                    v_VL_ICMS_ST_C790 = IIf(IsDBNull(rcs.Fields("v_VL_ICMS_ST_C790").Value), "0", rcs.Fields("v_VL_ICMS_ST_C790").Value)
                    v_VL_RED_BC_C790 = IIf(IsDBNull(rcs.Fields("v_VL_RED_BC_C790").Value), "0", rcs.Fields("v_VL_RED_BC_C790").Value)
                    v_COD_OBS_C790 = IIf(IsDBNull(rcs.Fields("v_COD_OBS_C790").Value), "", rcs.Fields("v_COD_OBS_C790").Value)

                    ' ---------------- Adiciona C790 no sistema da grid -----------------------
                    dgvBlocoC790.Rows.Add(v_CST_ICMS_C790, v_CFOP_C790, Format(v_VL_OPR_C790, "Standard"), Format(v_VL_BC_ICMS_C790, "Standard"), Format(v_ALIQ_ICMS_C790, "Standard"), Format(v_VL_ICMS_C790, "Standard"), Format(v_VL_BC_ICMS_ST_C790, "Standard"), Format(v_VL_ICMS_ST_C790, "Standard"), Format(v_VL_RED_BC_C790, "Standard"), v_COD_OBS_C790)

                    rcs.MoveNext()
                Loop
            End If
        End If
        Try
            If Not rcs Is Nothing Then
                rcs.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loading the competence here fills txtMesAno before any grid search can read it.
    ''' </summary>
    Private Sub FrmDadosICMS_IP_BlocoC190_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        carregarCompetencia()
    End Sub
    ''' <summary>
    ''' Reads the first fechamento_competencia row whose fechado is 0 or NULL and writes month
    ''' followed by year into txtMesAno. A failed query, an empty result or an EOF recordset each
    ''' shows the same error and leaves txtMesAno unchanged.
    ''' </summary>
    Private Sub carregarCompetencia()
        Dim rcs As New ADODB.Recordset
        Try
            Dim sql As String = String.Empty
            Dim _mes As String = String.Empty
            Dim _ano As String = String.Empty

            ' If several periods are open, only the first one returned by the database is used,
            ' since the query has no ORDER BY.
            sql = "Select * from fechamento_competencia where ifnull(fechado,0)=0 "
            If classMySQL.Consultar(sql, rcs, True, True) Then
                If rcs.RecordCount > 0 Then
                    If Not rcs.EOF Then
                        _mes = IIf(IsDBNull(rcs.Fields("mes").Value), "", rcs.Fields("mes").Value)
                        _ano = IIf(IsDBNull(rcs.Fields("ano").Value), "", rcs.Fields("ano").Value)
                        ' The month must be two characters for the later Mid(…, 1, 2) and Mid(…,
                        ' 3, 4) slices to find the month and year.
                        Me.txtMesAno.Text = _mes & _ano
                    Else
                        MsgBox("Erro na obtenção da competência, não é possível prosseguir.", vbExclamation, "ERRO")
                        Exit Sub
                    End If
                Else
                    MsgBox("Erro na obtenção da competência, não é possível prosseguir.", vbExclamation, "ERRO")
                    Exit Sub
                End If
            Else
                MsgBox("Erro na obtenção da competência, não é possível prosseguir.", vbExclamation, "ERRO")
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Finally also runs after each Exit Sub above. The state check avoids closing a
            ' recordset that never opened.
            If rcs.State = ADODB.ObjectStateEnum.adStateOpen Then rcs.Close()
        End Try
    End Sub

    Private Sub dgvBlocoC100_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBlocoC100.CellContentClick

    End Sub
End Class
