Imports Modulos

''' <summary>
''' Maintenance form for material items stored in another database. The database name held in
''' strBD_Almox prefixes every table reference here.
''' </summary>
Public Class FrmCadastroMaterial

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
            ' The search gets the database-qualified table name, so it reads the same table as the
            ' statements below. Its column sets are the produto ones.
            .p3Tabela = strBD_Almox & ".`material`"
            .p5OrdemListagem = "`id`"
            .p6Colunas = produtoPesqP6
            .p7ColunasLista = produtoPesqP7
            .p8ColunasFiltro = produtoPesqP8
            .Show(Me)
        End With
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' Enter loads the typed id, and the empty check avoids converting blank text to Double. F3
        ' opens the search.
        If e.KeyCode = Keys.Enter Then
            If txtCodigo.Text.Length > 0 Then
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
    ''' The search form is given this method by its name as text. The items live in the strBD_Almox database,
    ''' where FrmNota's item search reads them.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rst As New ADODB.Recordset

        classPrincipal.LimparForm(Me)

        ' The database name is concatenated into the SQL text and only the id is a parameter, so
        ' strBD_Almox must hold a usable schema name.
        If classMySQL.Consultar("select * from " & strBD_Almox & ".`material` where `id`=@p0", rst, True, True, {id}) Then
            With rst
                If .RecordCount > 0 Then
                    ' Here the code box and the hidden key both hold id, unlike estado, where they
                    ' differ.
                    txtCodigo.Text = .Fields("id").Value
                    txtCodigoPrincipal.Text = .Fields("id").Value
                    txtDescricao.Text = .Fields("descricao").Value & ""
                    txtUnidade.Text = .Fields("unidade").Value & ""
                End If
            End With
        End If
    End Sub

    Private Sub Salvar()
        Dim sql As String

        'validação
        If txtDescricao.Text.Length = 0 Then
            MsgBox("Descrição obrigatória.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' txtCodigoPrincipal holds the id of the loaded record: filled = update, empty = insert.
        If txtCodigoPrincipal.Text.Length > 0 Then
            sql = "update " & strBD_Almox & ".`material` set descricao=@p0, unidade=@p1 where id=@p2"
        Else
            sql = "insert into " & strBD_Almox & ".`material` set descricao=@p0, unidade=@p1"
        End If

        ' @p0 and @p1 take the description and the unit. The third value is consumed only by the
        ' update's @p2.
        If classMySQL.Executar(sql, True, True, 0, {txtDescricao.Text, txtUnidade.Text, txtCodigoPrincipal.Text}) Then
            If txtCodigoPrincipal.Text.Length = 0 Then
                ' LAST_INSERT_ID() is read right after the insert and reports the newest
                ' auto-increment value on the connection, whichever database holds the table.
                ' Copying it to both boxes makes later saves update this item.
                txtCodigoPrincipal.Text = classPrincipal.GetValorCampoTabela("last_insert_id()", "dual")
                txtCodigo.Text = txtCodigoPrincipal.Text
            End If

            MsgBox("Item salvo com sucesso.", vbInformation + vbOKOnly, "Salvo com sucesso")
        End If
    End Sub

    Private Sub Excluir()
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar um item antes de excluir.", vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir esse item?", vbQuestion + vbYesNo, "Excluir item") = vbNo Then
            Exit Sub
        End If

        ' The delete targets the same qualified table, using the id held in txtCodigoPrincipal.
        classMySQL.Executar("delete from " & strBD_Almox & ".`material` where id=@p0", True, True, 0, {txtCodigoPrincipal.Text})

        classPrincipal.LimparForm(Me)

        MsgBox("Item excluído com sucesso.", vbInformation + vbOKOnly, "Confirmação")
    End Sub
End Class
