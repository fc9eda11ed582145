''' <summary>
''' Keeps the ecf_bloco_c register (id and description) through the shared search dialog and the
''' new, save and delete buttons. Localizar loads a record by id, either from the dialog or from
''' Enter in the code box, and copies that id into txtCodigoPrincipal. That copied id decides
''' whether Salvar updates or inserts, and whether Excluir may run. An update can change the id
''' itself: the previously loaded id selects the row and the typed id replaces it. Clearing the
''' form, by Novo or after a delete, returns it to insert mode.
''' </summary>
Public Class FrmCadastroBlocoC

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

    Private Sub PesquisaSimples()
        With New Apoio.UI.frmPesquisaSimples
            .p1FormOrigem = Me
            .p2MetodoOrigem = "Localizar"
            .p3Tabela = "ecf_bloco_c"
            .p5OrdemListagem = "`id`"
            .p6Colunas = blocoCPesqP6
            .p7ColunasLista = blocoCPesqP7
            .p8ColunasFiltro = blocoCPesqP8
            .Show(Me)
        End With
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCodigo.Text.Length > 0 Then
                ' Enter with an empty box does nothing; otherwise the text is converted implicitly
                ' to the Double parameter.
                Call Localizar(txtCodigo.Text)
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisaSimples()
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Call classPrincipal.SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    ''' <summary>
    ''' The search form is given this method by its name as text; it hands over the record's id.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rst As New ADODB.Recordset

        ' Clearing first means an id that is not found leaves a blank form in insert mode.
        classPrincipal.LimparForm(Me)

        If classMySQL.Consultar("select * from ecf_bloco_c where id=@p0", rst, True, True, {id}) Then
            With rst
                If .RecordCount > 0 Then
                    txtCodigo.Text = .Fields("id").Value
                    txtCodigoPrincipal.Text = .Fields("id").Value
                    txtDescricao.Text = .Fields("descricao").Value & ""
                End If
            End With
        End If
    End Sub

    Private Sub Salvar()
        Dim sql As String
        Dim rst As New ADODB.Recordset

        'validação
        If txtCodigo.Text.Length = 0 Then
            MsgBox("Código obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If txtDescricao.Text.Length = 0 Then
            MsgBox("Descrição obrigatória.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' txtCodigoPrincipal holds the id of the loaded record: filled = update, empty = insert.
        If txtCodigoPrincipal.Text.Length > 0 Then
            ' @p2 is the previously loaded id, so editing the code and saving renumbers the
            ' existing row.
            sql = "update ecf_bloco_c set id=@p0, descricao=@p1 where id=@p2"
        Else
            ' The duplicate check applies only to inserts and uses the typed id.
            If classMySQL.Consultar("select id from ecf_bloco_c where id=@p0", rst, True, True, {txtCodigo.Text}) AndAlso rst.RecordCount > 0 Then
                MsgBox("Registro do Bloco C já existe na base de dados.", MsgBoxStyle.Critical, "Fiscal.Net")
                txtCodigo.Focus()
                Exit Sub
            End If
            sql = "insert into ecf_bloco_c set id=@p0, descricao=@p1"
        End If

        ' One three-value array serves both statements. The insert refers only to @p0 and @p1.
        If classMySQL.Executar(sql, True, True, 0, {txtCodigo.Text, txtDescricao.Text, txtCodigoPrincipal.Text}) Then
            ' Keeping txtCodigoPrincipal in step with the possibly changed id makes a second save
            ' update the same row.
            txtCodigoPrincipal.Text = txtCodigo.Text

            MsgBox("Registro do Bloco C salvo com sucesso.", vbInformation + vbOKOnly, "Salvo com sucesso")
        End If
    End Sub

    Private Sub Excluir()
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar um registro do Bloco C antes de excluir.", vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir esse registro do Bloco C?", vbQuestion + vbYesNo, "Excluir registro do Bloco C") = vbNo Then
            Exit Sub
        End If

        ' The delete uses the loaded id, not the id box, whose text may have been edited since
        ' loading.
        classMySQL.Executar("delete from ecf_bloco_c where id=@p0", True, True, 0, {txtCodigoPrincipal.Text})

        classPrincipal.LimparForm(Me)

        MsgBox("Registro do Bloco C excluído com sucesso.", vbInformation + vbOKOnly, "Confirmação")
    End Sub
End Class
