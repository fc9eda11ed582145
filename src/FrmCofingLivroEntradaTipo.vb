Imports ADODB
Imports Modulos

''' <summary>
''' The note types (id_tipo_nota of the service entry notes) that the entry book takes, kept in
''' tipo_nota_livro_entrada. Works as FrmCadastroFornecedorServicoLivroEntrada does for suppliers.
''' </summary>
Public Class FrmCofingLivroEntradaTipo

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub FrmCofingLivroEntradaTipo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        carregarLista()
    End Sub

    Private Sub txtId_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtId.KeyPress
        ' Every key press in the code box goes through classPrincipal.SomenteInteger together with
        ' the box itself, because the id is stored as the key of tipo_nota_livro_entrada.
        Call classPrincipal.SomenteInteger(e.KeyChar, txtId, False)
    End Sub

    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        Dim mensagem As String = ""
        Dim rsCod As New Recordset

        ' The checks run in order and stop at the first failure, so only one message shows. The
        ' description is trimmed before the test but the code is not. The duplicate lookup runs
        ' only when both fields are filled.
        If txtId.Text.Length <= 0 Then
            mensagem = "O Campo código é obrigátorio" & vbNewLine
        ElseIf txtDescricao.Text.Trim.Length <= 0 Then
            mensagem = "O Campo descrição é obrigátorio" & vbNewLine
        ElseIf classMySQL.Consultar("SELECT `id` FROM `tipo_nota_livro_entrada` WHERE `id` = @p0", rsCod, True, True, {txtId.Text}) AndAlso rsCod.RecordCount > 0 Then
            mensagem = "Existe um tipo de nota cadastrado com esse código"
        End If
        If mensagem <> "" Then
            MsgBox(mensagem, vbExclamation, "Informação requerida")
            Exit Sub
        End If

        ' On a failed insert the boxes keep their text so the user can try again, and the list is
        ' not reloaded.
        If classMySQL.Executar("INSERT INTO `tipo_nota_livro_entrada` SET `id` = @p0, `descricao` = @p1", True, True, 0, {txtId.Text, txtDescricao.Text.Trim}) = False Then
            Exit Sub
        End If

        MsgBox("Tipo de nota configurado com sucesso.", vbInformation, "Sucesso ao salvar")
        ' The list is reloaded before the boxes are cleared, so the new type shows at once, in id
        ' order.
        carregarLista()
        txtId.Text = ""
        txtDescricao.Text = ""
    End Sub

    Private Sub carregarLista()
        Dim rs As New Recordset

        ' The grid is emptied first, so a reload replaces its rows instead of adding to them. A
        ' failed query leaves it empty.
        dgvBloco1.Rows.Clear()
        If classMySQL.Consultar("SELECT `id`, `descricao` FROM `tipo_nota_livro_entrada` ORDER BY `id`", rs, True, True) = True Then
            Do While rs.EOF = False
                dgvBloco1.Rows.Add(rs.Fields("id").Value, rs.Fields("descricao").Value)
                rs.MoveNext()
            Loop
            dgvBloco1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            rs.Close()
        End If
    End Sub

    Private Sub btExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        If dgvBloco1.Rows.Count > 0 Then
            ' Column 0 holds the id, because carregarLista adds id and then description. The row
            ' removed is the one under the grid's current row.
            classMySQL.Executar("DELETE FROM `tipo_nota_livro_entrada` WHERE `id` = @p0", True, True, 0, {dgvBloco1.Item(0, dgvBloco1.CurrentRow.Index).Value})

            MsgBox("Registro excluído com sucesso.", vbInformation, "Confirmação")
            carregarLista()
        Else
            MsgBox("Não existe itens para exclusão !", vbInformation + vbOKOnly, "Atenção")
        End If
    End Sub
End Class
