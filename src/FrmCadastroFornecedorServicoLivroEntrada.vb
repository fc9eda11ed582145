' Keeps a list of supplier codes with descriptions in the tipo_fornecedor_livro_entrada table and
' shows it in a grid that is filled on load. A search form picks a supplier from the almox
' fornecedor table and calls back into this form by method name, which fills the code and name
' boxes. Saving checks that both boxes are filled, then rejects a code already in the list,
' inserts the row, reloads the grid and clears the boxes. Deleting removes the row selected in the
' grid and reloads the same way.
Imports ADODB
Imports Modulos

Public Class FrmCadastroFornecedorServicoLivroEntrada

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btnPesqFornecedor_Click(sender As System.Object, e As System.EventArgs) Handles btnPesqFornecedor.Click
        PesquisarFornecedor()
    End Sub

    Private Sub PesquisarFornecedor()
        Dim menu As New Apoio.UI.frmPesquisaSimples

        menu.p1FormOrigem = Me
        ' The search form calls back by this name on p1FormOrigem, so localizarFornecedor must
        ' stay Public and keep this exact name.
        menu.p2MetodoOrigem = "localizarFornecedor"
        menu.p3Tabela = classPrincipal.strBD_Almox & ".fornecedor"
        menu.p5OrdemListagem = "`id`"

        ' Definição da pesquisa
        menu.p6Colunas = fornecedorPesqP6
        menu.p7ColunasLista = fornecedorPesqP7
        menu.p8ColunasFiltro = fornecedorPesqP8

        menu.Show(Me)
    End Sub

    ''' <summary>
    ''' Copies id and nome from the matching supplier into the boxes; when no row matches, the boxes
    ''' keep whatever they held before.
    ''' </summary>
    Public Sub localizarFornecedor(ByVal id As Integer)
        ' Seleciona o Fornecedor
        Dim strSQL As String = "select * from " & classPrincipal.strBD_Almox & ".fornecedor where id = " & id
        Dim rsTemp As New ADODB.Recordset
        If classMySQL.Consultar(strSQL, rsTemp, True, True) = True Then
            If rsTemp.RecordCount > 0 Then
                txtIdFornecedor.Text = rsTemp.Fields("id").Value
                txtFornecedor.Text = rsTemp.Fields("nome").Value
            End If
            rsTemp.Close()
        End If

    End Sub

    Private Sub FrmCadastroFornecedorServicoLivroEntrada_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        carregarLista()
    End Sub

    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub Salvar()
        Dim mensagem As String

        ' Verifica os dados antes de salvar
        mensagem = ""
        ' The code lookup runs only after the boxes are non-empty, because an empty code would
        ' leave the lookup's WHERE clause with no value.
        If VerificarCampos(mensagem) = False Then
            MsgBox(mensagem, vbExclamation, "Informação requerida")
            Exit Sub
        Else
            mensagem = ""
            If VerificarCodigo(mensagem) = False Then
                MsgBox(mensagem, vbExclamation, "Informação requerida")
                Exit Sub
            Else


                ' Configura os dados para gravação na base de dados
                Dim sql As String = "INSERT INTO `tipo_fornecedor_livro_entrada` SET "

                ' The code goes into the SQL unquoted, so it has to be numeric text; in the
                ' description each single quote is doubled, so a name like O'Neil becomes the
                ' literal 'O''Neil'.
                sql &= "`id`=" & txtIdFornecedor.Text & ","
                sql &= "`descricao`='" & Replace(txtFornecedor.Text.Trim, "'", "''") & "' "

                ' Salva os dados
                Dim IDGerado As Integer
                ' When the insert fails, the method returns here and the boxes keep their values,
                ' so the user can try again.
                If classMySQL.Executar(sql, True, True, IDGerado) = False Then
                    Exit Sub
                End If

                ' Emite uma mensagem ao usuário informando o sucesso da transação
                MsgBox("Fornecedor configurado com sucesso.", vbInformation, "Sucesso ao salvar")

                ' Atualiza o formulário
                carregarLista()
                limparCampos()
            End If
        End If
    End Sub

    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        Dim valido As Boolean = True

        ' Only the first missing value is reported: an empty code skips the name check, so
        ' mensagem holds a single line.
        If txtIdFornecedor.Text.Length <= 0 Then
            valido = False
            mensagem = "O Campo código é obrigátorio" & vbNewLine
        Else
            If txtFornecedor.Text.Length <= 0 Then
                valido = False
                mensagem &= "O Campo forncedor é obrigátorio" & vbNewLine
            End If
        End If

        Return valido
    End Function

    Private Function VerificarCodigo(ByRef mensagem As String) As Boolean
        Dim valido As Boolean = True
        Dim rsCod As New Recordset
        Dim strSql As String

        strSql = "SELECT `id` FROM `tipo_fornecedor_livro_entrada` WHERE `id` = " & txtIdFornecedor.Text
        ' A failed query counts as invalid, so Salvar shows the message and does not attempt the
        ' insert.
        If classMySQL.Consultar(strSql, rsCod, True, True) = False Then
            mensagem = "Não foi possível verificar o código do fornecedor"
            Return False
        End If
        ' Any row that already has this id blocks the insert, which keeps codes unique within the
        ' list.
        If rsCod.RecordCount > 0 Then
            'Codigo existente
            valido = False
            mensagem = "Existe um fornecedor cadastrado com esse código"
        End If
        rsCod.Close()

        Return valido
    End Function

    Private Sub carregarLista()
        Dim f As New Apoio.UI.frmAguarde
        Dim strSql As String
        Dim rs As New Recordset
        ' The form stays disabled while the wait window is shown, and it is enabled again after
        ' the query whether or not the query succeeded.
        Me.Enabled = False
        f.Show(Me)

        ' The grid is cleared first, so reloading after a save or delete does not repeat rows.
        dgvBloco1.Rows.Clear()

        strSql = "SELECT * FROM `tipo_fornecedor_livro_entrada` ORDER BY `id`"
        If classMySQL.Consultar(strSql, rs, True, True) = True Then
            Do While rs.EOF = False
                ' Column 0 holds the id, which the delete handler reads back.
                dgvBloco1.Rows.Add(rs.Fields("id").Value, rs.Fields("descricao").Value)
                rs.MoveNext()
            Loop
            dgvBloco1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            rs.Close()
        End If
        Me.Enabled = True
        f.Close()

    End Sub

    Private Sub limparCampos()

        txtIdFornecedor.Text = ""
        txtFornecedor.Text = ""

    End Sub

    Private Sub btExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        If dgvBloco1.Rows.Count > 0 Then
            ' The value comes from the first column of the row that holds the current cell.
            Dim codigo As Integer = dgvBloco1.Item(0, dgvBloco1.CurrentRow.Index).Value

            Dim sql As String = "delete from tipo_fornecedor_livro_entrada where id=" & codigo
            ' Nothing is passed for the generated-id argument, since a delete produces no new id.
            If classMySQL.Executar(sql, True, True, Nothing) = False Then
                Exit Sub
            End If

            MsgBox("Registro excluído com sucesso.", vbInformation, "Confirmação")
            carregarLista()
            limparCampos()
        Else
            ' This message is shown when the grid has no rows to delete.
            MsgBox("Não existe itens para exclusão !", vbInformation + vbOKOnly, "Atenção")
        End If
    End Sub
End Class
