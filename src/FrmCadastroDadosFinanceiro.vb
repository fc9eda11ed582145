' Maintains the monthly financial records in `dados_financeiro_bloco_m`, one row per competence
' key `ano_mes` stored as yyyyMM. On load, carregarLista fills the grid with every row. Salvar
' checks the form with VerificarCampos, rejects a competence that already exists through
' VerificarCodigo, then inserts a row. excluir deletes the row of the selected grid line by its
' raw key. After each successful write the grid is reloaded and the fields are cleared. The
' supplier and the three account fields are filled through frmPesquisaSimples, which is handed
' this form and the name of one of the public localizar methods below.
Imports Modulos

Public Class FrmCadastroDadosFinanceiro

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub FrmCadastroDadosFinanceiro_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        carregarLista()
    End Sub

    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub btExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        excluir()
    End Sub

    ''' <summary>
    ''' Deletes by the raw yyyyMM key held in grid column 4. Column 0 shows the formatted "MM/yyyy"
    ''' text, which would not match `ano_mes`. The Rows.Count guard shows a notice instead of
    ''' reading a current row of an empty grid.
    ''' </summary>
    Private Sub excluir()
        If dgvBloco1.Rows.Count > 0 Then
            Dim mesAno As String = dgvBloco1.Item(4, dgvBloco1.CurrentRow.Index).Value
            Dim sql As String = "DELETE FROM `dados_financeiro_bloco_m` " & _
                             "WHERE `ano_mes`=" & mesAno

            ' When Executar reports failure the method leaves with no message of its own, and the
            ' grid and fields stay as they were.
            If classMySQL.Executar(sql, True, True, 0) = False Then
                Exit Sub
            End If
            MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
            Call carregarLista()
            Call limparCampos()
        Else
            MsgBox("Não existe itens para exclusão !", MsgBoxStyle.Information, "Atenção")
        End If
    End Sub
    ''' <summary>
    ''' Amount boxes are reset to "0,00" rather than emptied, so they still pass the non-empty
    ''' checks in VerificarCampos. The three txtDescricao boxes and txtData are not touched here.
    ''' </summary>
    Private Sub limparCampos()
        txtMesAno.Text = ""
        txtAplicacaoFinanceira.Text = "0,00"
        txtBaixaRenda.Text = "0,00"
        txtCDE.Text = "0,00"
        txtIdFornecedor.Text = ""
        txtFornecedor.Text = ""
        txtContaAplicacao.Text = ""
        txtIdContaAplicacao.Text = ""
        txtContaBaixaRenda.Text = ""
        txtIdContaBaixaRenda.Text = ""
        txtContaCDE.Text = ""
        txtIdContaCDE.Text = ""
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch on every call. The form is disabled and a wait window is
    ''' shown during the query. Both are restored after the loop, whether or not the query
    ''' succeeded.
    ''' </summary>
    Private Sub carregarLista()
        Dim f As New Apoio.UI.frmAguarde
        Dim sql As String
        Dim Rst As New ADODB.Recordset
        Dim data As String

        Me.Enabled = False
        f.Show(Me)

        'Limpar dgv
        dgvBloco1.Rows.Clear()

        ' Because the key is yyyyMM, ordering by `ano_mes` lists the competences chronologically.
        sql = "SELECT * FROM `dados_financeiro_bloco_m` " & _
                "ORDER BY `ano_mes`"

        If classMySQL.Consultar(sql, Rst, True, True) Then
            Do Until Rst.EOF
                ' Turns the stored key into display text, e.g. 202403 gives Mid(...,5,2)="03" and
                ' Mid(...,1,4)="2024", so the result is "03/2024".
                data = Mid(Rst.Fields("ano_mes").Value, 5, 2) _
                     & "/" & Mid(Rst.Fields("ano_mes").Value, 1, 4)

                ' The value order must match the grid's column order. Columns 1-3 are the amounts
                ' formatted with "Standard" (thousands separators and two decimals in the current
                ' culture). Column 4 is the raw key used by excluir, and the supplier and account
                ' data follow.
                dgvBloco1.Rows.Add(data, Format(Rst.Fields("aplicacao_financeira").Value, "Standard"), _
                                   Format(Rst.Fields("baixa_renda").Value, "Standard"), _
                                   Format(Rst.Fields("cde").Value, "Standard"), _
                                   Rst.Fields("ano_mes").Value, _
                                   Rst.Fields("id_fornecedor").Value, _
                                   Rst.Fields("fornecedor").Value, _
                                   Rst.Fields("conta_aplicacao_finaceira").Value, _
                                   Rst.Fields("conta_baixa_renda").Value, _
                                   Rst.Fields("conta_cde").Value)

                Rst.MoveNext()
            Loop
            dgvBloco1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Rst.Close()
        End If

        Me.Enabled = True
        f.Close()
    End Sub
    ''' <summary>
    ''' Each of the three amount boxes passes its keystrokes to the same
    ''' classPrincipal.SomenteDouble helper, with its own box and False.
    ''' </summary>
    Private Sub txtAplicacaoFinanceira_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAplicacaoFinanceira.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtAplicacaoFinanceira, False)
    End Sub
    Private Sub txtBaixaRenda_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtBaixaRenda.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtBaixaRenda, False)
    End Sub
    Private Sub txtCDE_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCDE.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtCDE, False)
    End Sub

    ''' <summary>
    ''' The order matters. VerificarCampos runs first, so txtMesAno already holds six digits before
    ''' the key is sliced below. VerificarCodigo runs next, so a duplicate competence is refused
    ''' before anything is written.
    ''' </summary>
    Private Sub Salvar()
        Dim strMensagem As String = ""
        If VerificarCampos(strMensagem) = False Then
            MsgBox(strMensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        ' txtMesAno holds MMyyyy digits, e.g. "032024". Mid(3,4)="2024" and Mid(1,2)="03" join to
        ' "202403", which converts to 202403.
        Dim ano_mes As Integer = Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)

        If VerificarCodigo(strMensagem) = False Then
            MsgBox(strMensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        Dim sql As String
        ' Uses MySQL's INSERT ... SET form, with one `column=value` pair per line below.
        sql = "INSERT INTO `dados_financeiro_bloco_m` SET "

        sql = sql & "`ano_mes`=" & ano_mes & ","
        ' Val reads only a dot as the decimal separator, so the comma is swapped first. "1234,56"
        ' becomes "1234.56", which gives 1234.56 and is written back with InvariantCulture as
        ' "1234.56".
        sql = sql & "`aplicacao_financeira`=" & Val(Replace(txtAplicacaoFinanceira.Text.Trim, ",", ".")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
        sql = sql & "`baixa_renda`=" & Val(Replace(txtBaixaRenda.Text.Trim, ",", ".")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","

        ' Ids go in unquoted as whole numbers. CLng(Val(...)) turns non-numeric text into 0.
        sql = sql & "`id_fornecedor`=" & CLng(Val(txtIdFornecedor.Text.Trim)) & ","
        ' Doubling each single quote keeps the name inside its quoted SQL literal.
        sql = sql & "`fornecedor`='" & Replace(txtFornecedor.Text.Trim, "'", "''") & "',"

        sql = sql & "`conta_aplicacao_finaceira`='" & Replace(txtContaAplicacao.Text.Trim, "'", "''") & "',"

        sql = sql & "`id_conta_aplicacao_financeira`=" & CLng(Val(txtIdContaAplicacao.Text.Trim)) & ","

        sql = sql & "`conta_baixa_renda`='" & Replace(txtContaBaixaRenda.Text.Trim, "'", "''") & "',"
        sql = sql & "`id_conta_baixa_renda`=" & CLng(Val(txtIdContaBaixaRenda.Text.Trim)) & ","
        sql = sql & "`conta_cde`='" & Replace(txtContaCDE.Text.Trim, "'", "''") & "',"
        sql = sql & "`id_conta_cde`=" & CLng(Val(txtIdContaCDE.Text.Trim)) & ","

        ' The date control's value is written in the yyyy-MM-dd form that MySQL accepts for dates.
        sql = sql & "`data_cadastro`='" & Format(txtData.Value, "yyyy-MM-dd") & "',"

        ' This is the last assignment, so it ends with a space instead of a comma.
        sql = sql & "`cde`=" & Val(Replace(txtCDE.Text.Trim, ",", ".")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "

        If classMySQL.Executar(sql, True, True, 0) = False Then
            Exit Sub
        Else
            MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")
            carregarLista()
            Call limparCampos()
        End If
    End Sub
    ''' <summary>
    ''' Every check runs, and each failure overwrites mensagem instead of appending to it. Only the
    ''' last failing field's message reaches the user, e.g. an empty competence and an empty CDE
    ''' account report just the CDE account. Amount boxes are only tested for non-empty text.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        Dim StrRetorno As Boolean = True

        ' With ExcludePromptAndLiterals, Text holds only the typed digits, so all six (month and
        ' year) must be typed for Salvar to build a valid ano_mes key.
        If txtMesAno.Text.Length < 6 OrElse Not IsNumeric(txtMesAno.Text) Then
            StrRetorno = False
            mensagem = "O Campo competência é obrigátorio." & vbCrLf
        End If

        If txtAplicacaoFinanceira.Text.Length <= 0 Then
            StrRetorno = False
            mensagem = "O Campo valor da aplicação financeira é obrigátorio." & vbCrLf
        End If

        If txtBaixaRenda.Text.Length <= 0 Then
            StrRetorno = False
            mensagem = "O Campo valor do consumidor baixa renda é obrigátorio." & vbCrLf
        End If

        If txtCDE.Text.Length <= 0 Then
            StrRetorno = False
            mensagem = "O Campo valor CDE é obrigátorio." & vbCrLf
        End If

        ' The hidden id boxes are checked rather than the name boxes, so these fields count as
        ' filled only after a search has set an id.
        If txtIdFornecedor.Text.Length <= 0 Then
            StrRetorno = False
            mensagem = "O Campo fornecedor é obrigátorio." & vbCrLf
        End If

        If txtIdContaAplicacao.Text.Length <= 0 Then
            StrRetorno = False
            mensagem = "O Campo conta da aplicação é obrigátorio." & vbCrLf
        End If

        If txtIdContaBaixaRenda.Text.Length <= 0 Then
            StrRetorno = False
            mensagem = "O Campo conta do baixa renda é obrigátorio." & vbCrLf
        End If

        If txtIdContaCDE.Text.Length <= 0 Then
            StrRetorno = False
            mensagem = "O Campo conta do CDE é obrigátorio." & vbCrLf
        End If

        Return StrRetorno
    End Function
    ''' <summary>
    ''' Rebuilds the key the same way as Salvar and looks for an existing row with it. A failed
    ''' query and an existing row both return False, each with its own message, so Salvar stops in
    ''' either case.
    ''' </summary>
    Private Function VerificarCodigo(ByRef mensagem As String) As Boolean
        Dim strRetorno As Boolean = True
        Dim Rst As New ADODB.Recordset
        Dim strSQL As String
        Dim ano_mes As Integer = Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)

        strSQL = "SELECT `ano_mes` FROM `dados_financeiro_bloco_m` " & _
                 "WHERE `ano_mes` = " & ano_mes

        If classMySQL.Consultar(strSQL, Rst, True, True) = False Then
            mensagem = "Não foi possível verificar a competência."
            Return False
        End If
        If Rst.RecordCount > 0 Then
            strRetorno = False
            mensagem = "Existe um registro cadastrado com essa competência."

        End If
        Rst.Close()

        Return strRetorno
    End Function

    Private Sub btnPesqFornecedor_Click(sender As System.Object, e As System.EventArgs) Handles btnPesqFornecedor.Click
        Call PesquisarFornecedor()
    End Sub
    ''' <summary>
    ''' Configures the shared search window for the supplier table in the database named by
    ''' classPrincipal.strBD_Almox, listed by `id`, with the column sets from modVariavelPesq.
    ''' p2MetodoOrigem names the public method localizarFornecedor below. Show(Me) is not modal, so
    ''' this method returns at once.
    ''' </summary>
    Private Sub PesquisarFornecedor()
        Dim f As New Apoio.UI.frmPesquisaSimples
        'Busca
        f.p1FormOrigem = Me
        f.p2MetodoOrigem = "localizarFornecedor"
        f.p3Tabela = classPrincipal.strBD_Almox & ".fornecedor"
        f.p5OrdemListagem = "`id`"
        f.p6Colunas = modVariavelPesq.fornecedorPesqP6
        f.p7ColunasLista = modVariavelPesq.fornecedorPesqP7
        f.p8ColunasFiltro = modVariavelPesq.fornecedorPesqP8
        f.Show(Me)
    End Sub
    ''' <summary>
    ''' Looks up the supplier by id and copies its id and nome into the form. Unlike the account
    ''' lookups, it does not clear the boxes first. A missing id therefore leaves any previously
    ''' chosen supplier in place.
    ''' </summary>
    Public Sub localizarFornecedor(ByVal id As Integer)
        Dim strSql As String
        Dim Rst As New ADODB.Recordset

        'Delimitar e direcionar a consulta.
        strSql = "select * from " & classPrincipal.strBD_Almox & ".fornecedor where id = " & id

        'Efetua consulta
        If classMySQL.Consultar(strSql, Rst, True, True) Then
            If Rst.RecordCount > 0 Then
                'Coloca os dados dos campos trabalhados nos seus respectivos campos.
                txtIdFornecedor.Text = Rst.Fields("id").Value
                txtFornecedor.Text = Rst.Fields("nome").Value
            End If
            Rst.Close()
        End If
    End Sub

    Private Sub btnPesqContaAplicacao_Click(sender As System.Object, e As System.EventArgs) Handles btnPesqContaAplicacao.Click
        Call PesquisarContaAplicacao()
    End Sub
    ''' <summary>
    ''' Same search setup as the supplier search, but against the chart-of-accounts table in
    ''' classPrincipal.strBD_PlanoContas with the contaPesq column sets. Only the method name
    ''' differs between the three account searches.
    ''' </summary>
    Private Sub PesquisarContaAplicacao()
        Dim f As New Apoio.UI.frmPesquisaSimples
        'Busca
        f.p1FormOrigem = Me
        f.p2MetodoOrigem = "localizarContaAplicacao"
        f.p3Tabela = classPrincipal.strBD_PlanoContas & ".plano_contas"
        f.p5OrdemListagem = "`id`"
        f.p6Colunas = modVariavelPesq.contaPesqP6
        f.p7ColunasLista = modVariavelPesq.contaPesqP7
        f.p8ColunasFiltro = modVariavelPesq.contaPesqP8
        f.Show(Me)
    End Sub
    ''' <summary>
    ''' Clears the id, account and description boxes before querying. If the query fails or the id
    ''' is not found, the id stays empty and VerificarCampos reports the missing account.
    ''' </summary>
    Public Sub localizarContaAplicacao(ByVal id As Integer)
        Dim strSql As String
        Dim Rst As New ADODB.Recordset

        'Delimitar e direcionar a consulta.
        strSql = "select conta, descricao from " & classPrincipal.strBD_PlanoContas & ".plano_contas where id = " & id

        txtIdContaAplicacao.Text = ""
        txtContaAplicacao.Text = ""
        txtDescricaoAplicacao.Text = ""

        'Efetua consulta
        If classMySQL.Consultar(strSql, Rst, True, True) Then
            If Rst.RecordCount > 0 Then
                'Coloca os dados dos campos trabalhados nos seus respectivos campos.
                txtIdContaAplicacao.Text = id
                ' Shown as stored; Salvar doubles the quotes when it puts this text into a quoted
                ' SQL literal.
                txtContaAplicacao.Text = Rst.Fields("conta").Value
                txtDescricaoAplicacao.Text = Rst.Fields("descricao").Value
            End If
            Rst.Close()
        End If
    End Sub

    Private Sub btnPesqContaBaixaRenda_Click(sender As System.Object, e As System.EventArgs) Handles btnPesqContaBaixaRenda.Click
        Call PesquisarContaBaixaRenda()
    End Sub
    Private Sub PesquisarContaBaixaRenda()
        Dim f As New Apoio.UI.frmPesquisaSimples
        'Busca
        f.p1FormOrigem = Me
        f.p2MetodoOrigem = "localizarContaBaixaRenda"
        f.p3Tabela = classPrincipal.strBD_PlanoContas & ".plano_contas"
        f.p5OrdemListagem = "`id`"
        f.p6Colunas = modVariavelPesq.contaPesqP6
        f.p7ColunasLista = modVariavelPesq.contaPesqP7
        f.p8ColunasFiltro = modVariavelPesq.contaPesqP8
        f.Show(Me)
    End Sub
    ''' <summary>
    ''' Same clear-then-fill pattern as localizarContaAplicacao, applied to the baixa renda account
    ''' boxes.
    ''' </summary>
    Public Sub localizarContaBaixaRenda(ByVal id As Integer)
        Dim strSql As String
        Dim Rst As New ADODB.Recordset

        'Delimitar e direcionar a consulta.
        strSql = "select conta, descricao from " & classPrincipal.strBD_PlanoContas & ".plano_contas where id = " & id

        txtIdContaBaixaRenda.Text = ""
        txtContaBaixaRenda.Text = ""
        txtDescricaoBaixaRenda.Text = ""

        'Efetua consulta
        If classMySQL.Consultar(strSql, Rst, True, True) Then
            If Rst.RecordCount > 0 Then
                'Coloca os dados dos campos trabalhados nos seus respectivos campos.
                txtIdContaBaixaRenda.Text = id
                txtContaBaixaRenda.Text = Rst.Fields("conta").Value
                txtDescricaoBaixaRenda.Text = Rst.Fields("descricao").Value
            End If
            Rst.Close()
        End If
    End Sub

    Private Sub btnPesqContaCDE_Click(sender As System.Object, e As System.EventArgs) Handles btnPesqContaCDE.Click
        Call PesquisarContaCDE()
    End Sub
    Private Sub PesquisarContaCDE()
        Dim f As New Apoio.UI.frmPesquisaSimples
        'Busca
        f.p1FormOrigem = Me
        f.p2MetodoOrigem = "localizarContaCDE"
        f.p3Tabela = classPrincipal.strBD_PlanoContas & ".plano_contas"
        f.p5OrdemListagem = "`id`"
        f.p6Colunas = modVariavelPesq.contaPesqP6
        f.p7ColunasLista = modVariavelPesq.contaPesqP7
        f.p8ColunasFiltro = modVariavelPesq.contaPesqP8
        f.Show(Me)
    End Sub
    ''' <summary>
    ''' Same clear-then-fill pattern as localizarContaAplicacao, applied to the CDE account boxes.
    ''' </summary>
    Public Sub localizarContaCDE(ByVal id As Integer)
        Dim strSql As String
        Dim Rst As New ADODB.Recordset

        'Delimitar e direcionar a consulta.
        strSql = "select conta, descricao from " & classPrincipal.strBD_PlanoContas & ".plano_contas where id = " & id

        txtIdContaCDE.Text = ""
        txtContaCDE.Text = ""
        txtDescricaoCDE.Text = ""

        'Efetua consulta
        If classMySQL.Consultar(strSql, Rst, True, True) Then
            If Rst.RecordCount > 0 Then
                'Coloca os dados dos campos trabalhados nos seus respectivos campos.
                txtIdContaCDE.Text = id
                txtContaCDE.Text = Rst.Fields("conta").Value
                txtDescricaoCDE.Text = Rst.Fields("descricao").Value
            End If
            Rst.Close()
        End If
    End Sub
End Class
