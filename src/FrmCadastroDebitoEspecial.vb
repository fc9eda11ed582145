Imports Modulos

''' <summary>The ICMS special debits (debito_especial: id, codigo, descricao).</summary>
Public Class FrmCadastroDebitoEspecial

    Private Sub btFechar_Click(sender As Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(sender As System.Object, e As System.EventArgs) Handles btNovo.Click
        classPrincipal.LimparForm(Me)
    End Sub

    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        Call Salvar()
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As System.EventArgs) Handles btExcluir.Click
        Call Excluir()
    End Sub

    Private Sub btPesquisar_Click(sender As Object, e As System.EventArgs) Handles btPesquisar.Click
        Call PesquisaSimples()
    End Sub

    Private Sub Salvar()
        ' txtCodigo is the numeric record id typed by the user. txtCodigoDebito is the debit's own
        ' code and is stored as text.
        If txtCodigo.Text.Length = 0 Then
            MsgBox("ID obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If txtCodigoDebito.Text.Length = 0 Then
            MsgBox("Código obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If txtDescricao.Text.Length = 0 Then
            MsgBox("Descrição obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        Dim sql As String
        ' A loaded record updates only its code and description; the id is used solely in the
        ' WHERE clause.
        If txtCodigoPrincipal.Text.Length > 0 Then
            sql = "update debito_especial set codigo=@p1, descricao=@p2 where id=@p0"
        Else
            Dim rst As New ADODB.Recordset
            ' Insert goes ahead only if the id is unused. Val normalises the text, so "0012"
            ' becomes 12 and matches an existing id 12.
            If classMySQL.Consultar("select id from debito_especial where id=@p0", rst, True, True, {Val(txtCodigo.Text)}) AndAlso rst.RecordCount > 0 Then
                MsgBox("Débito especial já existe na base de dados.", MsgBoxStyle.Critical, "Fiscal.Net")
                txtCodigo.Focus()
                Exit Sub
            End If
            sql = "insert into debito_especial set id=@p0, codigo=@p1, descricao=@p2"
        End If

        ' One array in the order id, code, description fits @p0 to @p2 in both statements.
        If classMySQL.Executar(sql, True, True, 0, {Val(txtCodigo.Text), txtCodigoDebito.Text, txtDescricao.Text}) Then
            ' Marking the record as loaded makes the next save an update of this id.
            txtCodigoPrincipal.Text = txtCodigo.Text
            MsgBox("Débito especial salvo com sucesso.", vbInformation + vbOKOnly, "Salvo com sucesso")
        End If
    End Sub

    Private Sub Excluir()
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar um débito especial antes de excluir.", vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir esse débito especial?", vbQuestion + vbYesNo, "Excluir débito especial") = vbNo Then
            Exit Sub
        End If

        ' The delete uses the loaded id. Clearing the form afterwards returns it to insert mode.
        classMySQL.Executar("delete from debito_especial where id=@p0", True, True, 0, {Val(txtCodigoPrincipal.Text)})
        classPrincipal.LimparForm(Me)
        MsgBox("Débito especial excluído com sucesso.", vbInformation + vbOKOnly, "Confirmação")
    End Sub

    ''' <summary>The search dialog calls this method by its name.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rst As New ADODB.Recordset
        ' Clearing first means an id that is not found leaves a blank form, so a save then
        ' inserts.
        classPrincipal.LimparForm(Me)
        If classMySQL.Consultar("select * from debito_especial where id=@p0", rst, True, True, {id}) AndAlso rst.RecordCount > 0 Then
            txtCodigo.Text = rst.Fields("id").Value
            txtCodigoPrincipal.Text = txtCodigo.Text
            txtCodigoDebito.Text = rst.Fields("codigo").Value & ""
            txtDescricao.Text = rst.Fields("descricao").Value & ""
        End If
    End Sub

    Private Sub PesquisaSimples()
        With New Apoio.UI.frmPesquisaSimples
            .p1FormOrigem = Me
            .p2MetodoOrigem = "Localizar"
            .p3Tabela = "debito_especial"
            .p5OrdemListagem = "`id`"
            .p6Colunas = debEspecialPesqP6
            .p7ColunasLista = debEspecialPesqP7
            .p8ColunasFiltro = debEspecialPesqP8
            .Show(Me)
        End With
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' Enter with text loads that id, with the text converted implicitly to Double. F3 opens
        ' the search dialog.
        If e.KeyCode = Keys.Enter AndAlso txtCodigo.Text.Length > 0 Then
            Call Localizar(txtCodigo.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisaSimples()
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Call classPrincipal.SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub
End Class
