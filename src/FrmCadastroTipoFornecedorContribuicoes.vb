' Provides a form that links a supplier and a chart-of-accounts entry to one of two fixed supplier
' types, and stores each link as a row in tipo_fornecedor_contribuicoes. Load fills the type combo
' and the grid. The two search buttons open a shared search form that is given the name of a
' Public callback (localizarFornecedor or localizarConta), and that callback fills the text boxes.
' Salvar validates the fields and checks for a duplicate code before it inserts a row, then
' reloads the grid and clears the inputs. Excluir deletes the row whose id is in column 0 of the
' current grid row.
Imports ADODB
Imports Modulos

Public Class FrmCadastroTipoFornecedorContribuicoes

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btnPesqFornecedor_Click(sender As System.Object, e As System.EventArgs) Handles btnPesqFornecedor.Click
        PesquisarFornecedor()
    End Sub

    Private Sub PesquisarFornecedor()
        Dim frmPesquisaSimples As New Apoio.UI.frmPesquisaSimples

        frmPesquisaSimples.p1FormOrigem = Me
        ' The callback is handed over as a string, so it must match the name of the Public method
        ' localizarFornecedor exactly, including if that method is renamed.
        frmPesquisaSimples.p2MetodoOrigem = "localizarFornecedor"
        frmPesquisaSimples.p3Tabela = classPrincipal.strBD_Almox & ".fornecedor" ' Tabela principal da pesquisa
        frmPesquisaSimples.p5OrdemListagem = "`id`"
        frmPesquisaSimples.p6Colunas = modVariavelPesq.fornecedorPesqP6
        frmPesquisaSimples.p7ColunasLista = modVariavelPesq.fornecedorPesqP7
        frmPesquisaSimples.p8ColunasFiltro = modVariavelPesq.fornecedorPesqP8

        frmPesquisaSimples.Show(Me)

    End Sub

    ''' <summary>
    ''' Fills the supplier fields only when the id exists. If no row is found, the earlier values
    ''' stay, whereas localizarConta clears its fields first.
    ''' </summary>
    Public Sub localizarFornecedor(id As Integer)

        Dim SQL As String

        SQL = "select * from " & classPrincipal.strBD_Almox & ".fornecedor where id = " & id

        Dim rst As New ADODB.Recordset
        If classMySQL.Consultar(SQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtIdFornecedor.Text = rst.Fields("id").Value
                txtFornecedor.Text = rst.Fields("nome").Value
            End If
            rst.Close()
        End If

    End Sub


    Private Sub FrmCadastroTipoFornecedorContribuicoes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        carregarTipo()
        carregarLista()

    End Sub


    ''' <summary>
    ''' Each item has the form "NN - text". For example, Format(1, "00") gives "01 - Compra de
    ''' Energia". Salvar relies on this layout to split the item into a code and a description.
    ''' </summary>
    Private Sub carregarTipo()

        cboTipoFornecedor.Items.Clear()
        cboTipoFornecedor.Items.Add(Format(1, "00") & " - " & "Compra de Energia")
        cboTipoFornecedor.Items.Add(Format(2, "00") & " - " & "Fornecedor de Água")

    End Sub

    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    ''' <summary>
    ''' VerificarCampos must run before VerificarCodigo, because it ensures txtIdFornecedor is a
    ''' whole number before that text is joined into the duplicate-check SQL.
    ''' </summary>
    Private Sub Salvar()

        Dim msg As String = ""
        If Not VerificarCampos(msg) Then
            MsgBox(msg, vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If

        msg = ""
        If Not VerificarCodigo(msg) Then
            MsgBox(msg, vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If


        Dim SQL As String
        SQL = "INSERT INTO `tipo_fornecedor_contribuicoes` SET "
        SQL = SQL & "`id`=" & txtIdFornecedor.Text & ","
        SQL = SQL & "`descricao`='" & Replace(txtFornecedor.Text.Trim, "'", "''") & "',"
        ' Left(item, 2) takes the two-digit code, so "01 - Compra de Energia" stores
        ' tipo_fornecedor=01.
        SQL = SQL & "`tipo_fornecedor`=" & Microsoft.VisualBasic.Left(cboTipoFornecedor.SelectedItem, 2) & ","
        SQL = SQL & "`id_conta`=" & txtIdConta.Text & ","
        SQL = SQL & "`descricao_conta`='" & Replace(txtDescricao.Text.Trim, "'", "''") & "',"
        SQL = SQL & "`conta`='" & Replace(txtConta.Text.Trim, "'", "''") & "',"
        ' Mid(item, 6) skips the five characters "01 - ", so descricao_tipo receives "Compra de
        ' Energia".
        SQL = SQL & "`descricao_tipo`='" & Mid(cboTipoFornecedor.SelectedItem, 6) & "'"

        ' If the insert fails, the method stops before the grid is refreshed or the inputs are
        ' cleared, so the user's entries stay on screen.
        If Not classMySQL.Executar(SQL, True, True, 0) Then Exit Sub

        MsgBox("Fornecedor configurado com sucesso.", vbInformation, "Sucesso ao salvar")

        carregarLista()
        limparCampos()

    End Sub


    ''' <summary>
    ''' Gathers every failure into one message, each line ending in vbCrLf, so the user sees all
    ''' missing fields at once. The supplier name is checked only when the supplier code is present
    ''' and numeric. The account text is checked only when the account id is present and numeric.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        Dim result As Boolean = True

        Dim idNumerico As Integer
        If txtIdFornecedor.Text.Length <= 0 Then
            result = False
            mensagem = "O Campo código é obrigátorio" & vbCrLf
        ElseIf Not Integer.TryParse(txtIdFornecedor.Text, idNumerico) Then
            result = False
            mensagem = "O Campo código deve ser numérico" & vbCrLf
        Else
            If txtFornecedor.Text.Length <= 0 Then
                result = False
                mensagem = mensagem & "O Campo forncedor é obrigátorio" & vbCrLf
            End If
        End If

        ' Tests the combo's Text rather than SelectedItem.
        If cboTipoFornecedor.Text.Length <= 0 Then
            result = False
            mensagem = mensagem & "O Campo Tipo de fornecedor é obrigátorio" & vbCrLf
        End If

        If txtIdConta.Text.Length <= 0 Then
            result = False
            mensagem = mensagem & "O Campo código é obrigátorio" & vbCrLf
        ElseIf Not Integer.TryParse(txtIdConta.Text, idNumerico) Then
            result = False
            mensagem = mensagem & "O Campo código da conta deve ser numérico" & vbCrLf
        Else
            If txtConta.Text.Length <= 0 Then
                result = False
                mensagem = mensagem & "O Campo conta é obrigátorio" & vbCrLf
            End If
        End If

        If txtDescricao.Text.Length <= 0 Then
            result = False
            mensagem = mensagem & "O Campo descrição é obrigátorio" & vbCrLf
        End If

        Return result
    End Function

    ''' <summary>
    ''' Returns False both when the id is already stored and when the query itself fails, and each
    ''' case gets its own message. The supplier id doubles as the primary key of the link table, so
    ''' a supplier can be configured only once.
    ''' </summary>
    Private Function VerificarCodigo(ByRef mensagem As String) As Boolean
        Dim result As Boolean = True
        Dim SQL As String
        Dim Rst As New Recordset

        SQL = "SELECT `id` FROM `tipo_fornecedor_contribuicoes` WHERE `id` = " & txtIdFornecedor.Text
        If Not classMySQL.Consultar(SQL, Rst, True, True) Then
            mensagem = "Não foi possível verificar o código do fornecedor"
            Return False
        End If

        If Rst.RecordCount > 0 Then
            result = False
            mensagem = "Existe um fornecedor cadastrado com esse código"
        End If

        Rst.Close()

        Return result
    End Function

    ''' <summary>
    ''' Disables the form and shows a wait window while it rebuilds the grid from scratch. The form
    ''' is re-enabled even when the query fails, in which case the grid stays empty.
    ''' </summary>
    Private Sub carregarLista()

        Dim SQL As String
        Dim Rst As New Recordset

        Dim frmAguarde As New Apoio.UI.frmAguarde

        Me.Enabled = False
        frmAguarde.Show(Me)

        dgvBloco1.Rows.Clear()

        SQL = "SELECT * FROM `tipo_fornecedor_contribuicoes` ORDER BY `id`"

        If classMySQL.Consultar(SQL, Rst, True, True) Then

            While Not Rst.EOF

                ' The column order must match the grid's columns. Column 0 holds the id that
                ' btExcluir reads to build its delete.
                dgvBloco1.Rows.Add(Rst.Fields("id").Value, Rst.Fields("descricao").Value, Rst.Fields("descricao_tipo").Value, Rst.Fields("conta").Value, Rst.Fields("descricao_conta").Value, Rst.Fields("id_conta").Value)

                Rst.MoveNext()
            End While

            dgvBloco1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            Rst.Close()
        End If

        Me.Enabled = True
        frmAguarde.Close()

    End Sub

    ''' <summary>
    ''' carregarTipo is called again because it rebuilds the combo, which also clears the current
    ''' type selection.
    ''' </summary>
    Private Sub limparCampos()
        txtIdConta.Text = ""
        txtConta.Text = ""
        txtDescricao.Text = ""

        txtIdFornecedor.Text = ""
        txtFornecedor.Text = ""

        carregarTipo()
    End Sub

    Private Sub btExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click

        ' Deletes at once without asking for confirmation. The row is taken from the grid's
        ' current row, not from the text boxes.
        If dgvBloco1.Rows.Count > 0 Then
            Dim id As Integer

            id = dgvBloco1.Item(0, dgvBloco1.CurrentRow.Index).Value

            Dim SQL As String

            SQL = "delete from tipo_fornecedor_contribuicoes where id=" & id

            If Not classMySQL.Executar(SQL, True, True, 0) Then Exit Sub

            MsgBox("Registro excluído com sucesso.", vbInformation, "Confirmação")
            carregarLista()
            ' The grid is reloaded from the database after the delete, so its rows match the table
            ' again.
            limparCampos()

        Else

            MsgBox("Não existe itens para exclusão !", vbInformation, "Atenção")
            Exit Sub
        End If

    End Sub

    Private Sub btnPesqConta_Click(sender As System.Object, e As System.EventArgs) Handles btnPesqConta.Click
        PesquisarConta()
    End Sub

    Private Sub PesquisarConta()

        Dim frmPesquisaSimples As New Apoio.UI.frmPesquisaSimples

        frmPesquisaSimples.p1FormOrigem = Me
        frmPesquisaSimples.p2MetodoOrigem = "localizarConta"
        frmPesquisaSimples.p3Tabela = classPrincipal.strBD_PlanoContas & ".plano_contas" ' Tabela principal da pesquisa
        frmPesquisaSimples.p5OrdemListagem = "`id`"
        frmPesquisaSimples.p6Colunas = modVariavelPesq.contaPesqP6
        frmPesquisaSimples.p7ColunasLista = modVariavelPesq.contaPesqP7
        frmPesquisaSimples.p8ColunasFiltro = modVariavelPesq.contaPesqP8

        frmPesquisaSimples.Show(Me)

    End Sub

    ''' <summary>
    ''' Clears the three account fields before querying, so an id that is not found, or a failed
    ''' query, leaves them empty. The id shown comes from the parameter, not from the recordset.
    ''' </summary>
    Public Sub localizarConta(id As Integer)

        Dim SQL As String

        SQL = "select conta, descricao from " & classPrincipal.strBD_PlanoContas & ".plano_contas where id = " & id

        Dim rst As New ADODB.Recordset

        txtIdConta.Text = ""
        txtConta.Text = ""
        txtDescricao.Text = ""

        If classMySQL.Consultar(SQL, rst, True, True) Then

            If rst.RecordCount > 0 Then
                txtIdConta.Text = id
                txtConta.Text = rst.Fields("conta").Value
                txtDescricao.Text = rst.Fields("descricao").Value
            End If

            rst.Close()
        End If

    End Sub

End Class
