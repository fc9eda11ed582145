' Links a supplier to one of two supplier types and stores the link in the tipo_fornecedor table.
' On load, the type combo and the grid are filled from that table. The search button opens a
' shared search screen, which calls localizarFornecedor back by name with the chosen id to fill
' the id and name boxes. Saving validates the fields, refuses an id already present in
' tipo_fornecedor, inserts the row, then reloads the grid and clears the inputs. Deleting removes
' the grid's current row and reloads the same way.
Imports System.Windows.Forms
Imports ADODB
Imports Modulos

Public Class FrmCadastroTipoFornecedor

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btnPesqFornecedor_Click(sender As System.Object, e As System.EventArgs) Handles btnPesqFornecedor.Click

        PesquisarFornecedor()

    End Sub

    Private Sub PesquisarFornecedor()
        Dim telaPesquisa As New Apoio.UI.frmPesquisaSimples

        telaPesquisa.p1FormOrigem = Me
        ' The search screen receives this form and a method name as text, so this string must
        ' match the public localizarFornecedor below.
        telaPesquisa.p2MetodoOrigem = "localizarFornecedor"

        ' The supplier table is qualified with the almox database name, while the tipo_fornecedor
        ' queries have no prefix and run against the connection's default database.
        telaPesquisa.p3Tabela = classPrincipal.strBD_Almox + ".fornecedor"
        telaPesquisa.p5OrdemListagem = "`id`"

        telaPesquisa.p6Colunas = modVariavelPesq.fornecedorPesqP6
        telaPesquisa.p7ColunasLista = modVariavelPesq.fornecedorPesqP7
        telaPesquisa.p8ColunasFiltro = modVariavelPesq.fornecedorPesqP8

        telaPesquisa.Show(Me)
    End Sub

    ''' <summary>
    ''' Public so the search screen can call it. If the query fails or finds no row, both text boxes
    ''' keep their previous contents.
    ''' </summary>
    Public Sub localizarFornecedor(ByVal id As Integer)

        Dim Consulta As String
        Dim itens As New ADODB.Recordset
        Consulta = "select * from " + classPrincipal.strBD_Almox + ".fornecedor where id = " & id

        If classMySQL.Consultar(Consulta, itens, True, True) Then
            If itens.RecordCount > 0 Then
                Me.txtIdFornecedor.Text = itens.Fields("id").Value
                Me.txtFornecedor.Text = itens.Fields("nome").Value
            End If
            itens.Close()

        End If

    End Sub

    Private Sub FrmCadastroTipoFornecedor_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        carregarTipo()
        carregarLista()
    End Sub
    Private Sub carregarTipo()
        cboTipoFornecedor.Items.Clear()
        ' Items follow the layout "NN - text", for example "01 - Compra de Energia". Salvar
        ' depends on this: the first two characters are the type code and the text from position 6
        ' is the description.
        cboTipoFornecedor.Items.Add(Format(1, "00") & " - Compra de Energia")
        cboTipoFornecedor.Items.Add(Format(2, "00") & " - Fornecedor de Água")

    End Sub


    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub
    Private Sub Salvar()
        Dim mensagem As String = ""
        ' Validation runs first, so the CLng calls in VerificarCodigo and below only ever receive
        ' text that Long.TryParse accepted.
        If Not VerificarCampos(mensagem) Then
            MsgBox(mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
        Else
            mensagem = ""
            If Not VerificarCodigo(mensagem) Then
                MsgBox(mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Else


                Dim Consulta As String
                Consulta = "INSERT INTO `tipo_fornecedor` SET "
                Consulta = Consulta & "`id`=" & CLng(txtIdFornecedor.Text) & ","
                Consulta = Consulta & "`descricao`='" & Replace(txtFornecedor.Text.Trim, "'", "''") & "',"
                ' For "02 - Fornecedor de Água", Left gives "02", which is inserted unquoted and
                ' stored as the number 2.
                Consulta = Consulta & "`tipo_fornecedor`=" & Strings.Left(cboTipoFornecedor.SelectedItem, 2) & ","
                ' Mid from position 6 gives "Fornecedor de Água". This value is not passed through
                ' Replace, so it relies on the fixed item texts containing no quotes.
                Consulta = Consulta & "`descricao_tipo`='" & Mid(cboTipoFornecedor.SelectedItem, 6) & "'"

                ' On failure the method returns with no message of its own and no reload.
                If Not classMySQL.Executar(Consulta, True, True, 0) Then
                    Exit Sub
                Else
                    MsgBox("Fornecedor configurado com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")
                    carregarLista()
                    limparCampos()
                End If


            End If
        End If
    End Sub
    ''' <summary>
    ''' Collects every failing field into one message. The name is checked only when the code is
    ''' valid, but the type is always checked.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        Dim retorno As Boolean = True
        Dim codigo As Long

        'código
        If txtIdFornecedor.Text.Length <= 0 OrElse Not Long.TryParse(txtIdFornecedor.Text, codigo) Then
            retorno = False
            mensagem = "O Campo código é obrigátorio" & vbNewLine
        Else
            'Fornecedor
            If txtFornecedor.Text.Length <= 0 Then
                retorno = False
                mensagem = mensagem & "O Campo forncedor é obrigátorio" & vbNewLine
            End If
        End If

        'tipo
        If cboTipoFornecedor.Text.Length <= 0 Then
            retorno = False
            mensagem = mensagem & "O Campo Tipo de fornecedor é obrigátorio" & vbNewLine
        End If

        Return retorno
    End Function

    ''' <summary>
    ''' Returns False both when the query fails and when the id already exists, each with its own
    ''' message.
    ''' </summary>
    Private Function VerificarCodigo(ByRef mensagem As String) As Boolean
        Dim retorno As Boolean = True

        'código
        Dim txtSQL As String
        Dim rst As New ADODB.Recordset

        txtSQL = "SELECT `id` FROM `tipo_fornecedor` WHERE `id` = " & CLng(txtIdFornecedor.Text)
        If Not classMySQL.Consultar(txtSQL, rst, True, True) Then
            mensagem = "Não foi possível verificar o código informado"
            Return False
        End If
        If rst.RecordCount > 0 Then
            retorno = False
            mensagem = "Existe um fornecedor cadastrado com esse código"
        End If
        rst.Close()

        Return retorno
    End Function


    ''' <summary>
    ''' The form stays disabled behind a wait window during loading. It is re-enabled even if the
    ''' query fails, because those steps sit outside the If.
    ''' </summary>
    Private Sub carregarLista()
        Dim frmA As New Apoio.UI.frmAguarde
        Dim itens As New ADODB.Recordset

        Me.Enabled = False
        frmA.Show(Me)

        dgvBloco1.Rows.Clear()

        Dim Consulta As String = "SELECT * FROM `tipo_fornecedor` ORDER BY `id`"
        If classMySQL.Consultar(Consulta, itens, True, True) Then

            While Not itens.EOF

                ' The column order (id, descricao, descricao_tipo) matters, because btExcluir
                ' reads the id from column 0.
                dgvBloco1.Rows.Add(itens.Fields("id").Value, itens.Fields("descricao").Value, itens.Fields("descricao_tipo").Value)


                itens.MoveNext()
            End While


            dgvBloco1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            itens.Close()

        End If
        Me.Enabled = True
        frmA.Close()

    End Sub

    Private Sub limparCampos()
        txtIdFornecedor.Text = ""
        txtFornecedor.Text = ""
        ' Rebuilding the combo items also drops the current type selection.
        carregarTipo()
    End Sub

    Private Sub btExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        If dgvBloco1.Rows.Count > 0 Then
            ' Uses the highlighted row, not any checked or multi-selected rows.
            Dim id As Integer = dgvBloco1.Item(0, dgvBloco1.CurrentRow.Index).Value

            If Not classMySQL.Executar("delete from tipo_fornecedor where id=" & id, True, True, 0) Then
                Exit Sub
            End If
            MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")

            carregarLista()
            limparCampos()
        Else
            MsgBox("Não existe itens para exclusão !", MsgBoxStyle.Information, "Atenção")
        End If

    End Sub
End Class
