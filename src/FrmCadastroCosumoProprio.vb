' Windows form that keeps the empresa_consumo_proprio table, listing its rows in a grid and adding
' or removing them. A supplier is chosen through frmPesquisaSimples, which is handed this form and
' the name of localizarFornecedor. That method fills the four text boxes, and those boxes are the
' only state Salvar reads when it validates and inserts a row. The grid is reloaded on load and
' after every successful save or delete, and the text boxes are then cleared.
Imports Apoio
Imports Apoio.UI
Imports Modulos
Public Class FrmCadastroCosumoProprio

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btnPesqFornecedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesqFornecedor.Click
        PesquisarFornecedor()
    End Sub
    Private Sub PesquisarFornecedor()
        Dim frmPesquisaSimples As New frmPesquisaSimples

        frmPesquisaSimples.p1FormOrigem = Me
        ' The callback is given as text, so it must keep matching the name of the Public method
        ' localizarFornecedor below.
        frmPesquisaSimples.p2MetodoOrigem = "localizarFornecedor"
        frmPesquisaSimples.p3Tabela = classPrincipal.strBD_Almox & ".fornecedor"
        frmPesquisaSimples.p5OrdemListagem = "`id`"
        frmPesquisaSimples.p6Colunas = modVariavelPesq.fornecedorPesqP6
        frmPesquisaSimples.p7ColunasLista = modVariavelPesq.fornecedorPesqP7
        frmPesquisaSimples.p8ColunasFiltro = modVariavelPesq.fornecedorPesqP8
        frmPesquisaSimples.Show(Me)
    End Sub
    Public Sub localizarFornecedor(ByVal id As Integer)
        Dim strSQL As String
        strSQL = "select * from " & classPrincipal.strBD_Almox & ".fornecedor where id = " & id
        Dim consulta As New ADODB.Recordset
        Dim cpf_str As String
        Dim cpf_formatado As String

        If classMySQL.Consultar(strSQL, consulta, True, True) Then

            If consulta.RecordCount > 0 Then

                ' Strips dots, slashes and hyphens so that txtCPF holds digits only, whatever mask
                ' the supplier's cnpj was stored with.
                cpf_str = Replace(Replace(Replace(consulta.Fields("cnpj").Value, ".", ""), "/", ""), "-", "")
                ' Rebuilds the mask by position: "12345678000190" becomes "12.345.678/0001-90". An
                ' 11-digit value such as "12345678901" comes out as "12.345.678/901-", because Mid
                ' returns an empty string past the end.
                cpf_formatado = Mid(cpf_str, 1, 2) & "." & Mid(cpf_str, 3, 3) & "." & Mid(cpf_str, 6, 3) & "/" & Mid(cpf_str, 9, 4) & "-" & Mid(cpf_str, 13, 2)
                txtIdFornecedor.Text = consulta.Fields("id").Value
                txtFornecedor.Text = consulta.Fields("nome").Value
                txtCPF_Formatado.Text = cpf_formatado
                txtCPF.Text = cpf_str
            End If
            consulta.Close()
        End If

    End Sub

    Private Sub FrmCadastroCosumoProprio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        carregarLista()
    End Sub
    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub
    Private Sub Salvar()
        Dim msg, strSQL As String
        ' Field checks run first, so the database is queried only when the id and name are filled.
        If Not VerificarCampos(msg) Then
            MsgBox(msg, vbExclamation + vbOKOnly, "Informação requerida")

            Exit Sub
        End If

        ' Clears any text left by VerificarCampos before the duplicate check writes its own
        ' message.
        msg = ""
        If Not VerificarCodigo(msg) Then
            MsgBox(msg, vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If

        ' The stored id is the supplier's id, so VerificarCodigo stops the same supplier from
        ' being added twice.
        strSQL = "INSERT INTO `empresa_consumo_proprio` SET "

        ' Single quotes are doubled so that a quote typed into a field does not end the SQL string
        ' literal.
        strSQL = strSQL & "`id`='" & Replace(txtIdFornecedor.Text, "'", "''") & "',"
        strSQL = strSQL & "`nome`='" & Replace(txtFornecedor.Text.Trim, "'", "''") & "',"
        strSQL = strSQL & "`cnpj`='" & Replace(txtCPF.Text, "'", "''") & "',"
        strSQL = strSQL & "`cnpj_formatado`='" & Replace(txtCPF_Formatado.Text, "'", "''") & "'"



        If Not classMySQL.Executar(strSQL, True, True, 0) Then Exit Sub

        MsgBox("Empresa do consumo proprio configurado com sucesso.", vbInformation + vbOKOnly, "Sucesso ao salvar")
        carregarLista()
        limparCampos()
    End Sub
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        Dim controle As Boolean = True

        ' Returns at once when the id is empty, so only that message is shown. Otherwise a missing
        ' name is appended to the message.
        If txtIdFornecedor.Text.Length = 0 Then
            controle = False
            mensagem = "O Campo código é obrigátorio" & vbNewLine
            Return controle
        End If

        If txtFornecedor.Text.Length = 0 Then
            controle = False
            mensagem = mensagem & "O Campo nome da empresa é obrigátorio" & vbNewLine
        End If

        Return controle
    End Function
    Private Function VerificarCodigo(ByRef mensagem As String) As Boolean
        Dim controle As Boolean = True

        Dim consulta As New ADODB.Recordset
        Dim strSQL As String

        strSQL = "SELECT `id` FROM `empresa_consumo_proprio` WHERE `id` = '" & Replace(txtIdFornecedor.Text, "'", "''") & "'"
        ' A failed query counts as a failed check, so nothing is inserted when the duplicate test
        ' cannot run.
        If Not classMySQL.Consultar(strSQL, consulta, True, True) Then
            mensagem = "Não foi possível verificar o código da empresa"
            Return False
        End If

        ' Any row with this id blocks the save.
        If consulta.RecordCount > 0 Then
            controle = False
            mensagem = "Existe uma empresa cadastrada com esse código"
        End If
        consulta.Close()

        Return controle

    End Function
    Private Sub carregarLista()
        Dim frmAguarde As New frmAguarde
        Dim strSQL As String
        Dim consulta As New ADODB.Recordset

        ' The form stays disabled behind the wait form while rows load. It is re-enabled whether
        ' or not the query succeeds.
        Me.Enabled = False

        frmAguarde.Show(Me)
        ' Clearing first keeps repeated reloads from duplicating rows.
        dgvBloco1.Rows.Clear()

        strSQL = "SELECT * FROM `empresa_consumo_proprio` ORDER BY `id`"

        If classMySQL.Consultar(strSQL, consulta, True, True) Then

            Do While Not consulta.EOF

                ' Column 0 must stay the id, because btExcluir reads the key to delete from that
                ' column.
                dgvBloco1.Rows.Add(consulta.Fields("id").Value, consulta.Fields("nome").Value, consulta.Fields("cnpj_formatado").Value)

                consulta.MoveNext()
            Loop

            dgvBloco1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            consulta.Close()
        End If

        Me.Enabled = True

        frmAguarde.Close()
    End Sub
    Private Sub limparCampos()
        txtIdFornecedor.Text = ""
        txtFornecedor.Text = ""
        txtCPF_Formatado.Text = ""
        txtCPF.Text = ""
    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        If dgvBloco1.Rows.Count > 0 Then
            Dim id As Integer
            ' Deletes the row under the grid's current row, with no confirmation prompt.
            id = dgvBloco1.Item(0, dgvBloco1.CurrentRow.Index).Value
            If Not classMySQL.Executar("DELETE FROM `empresa_consumo_proprio` WHERE `id`=" & id, True, True, 0) Then Exit Sub

            MsgBox("Registro excluído com sucesso.", vbInformation + vbOKOnly, "Confirmação")
            carregarLista()
            limparCampos()
        Else
            MsgBox("Não existe itens para exclusão !", vbInformation + vbOKOnly, "Atenção")
        End If

    End Sub
End Class
