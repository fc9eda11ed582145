Imports Modulos

Public Class FrmCadastroTransportadora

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
        ' Carriers are not a table of their own. They are the rows of the fornecedor table in the
        ' strBD_Almox database that have fornecedor=1, so the search is limited to those.
        With New Apoio.UI.frmPesquisaSimples
            .p1FormOrigem = Me
            .p2MetodoOrigem = "Localizar"
            .p3Tabela = strBD_Almox & ".`fornecedor`"
            .p4CriterioOpcional = "fornecedor=1"
            .p5OrdemListagem = "`id`"
            .p6Colunas = p6Fornec
            .p7ColunasLista = p7Fornec
            .p8ColunasFiltro = p8Fornec
            .Show(Me)
        End With
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCodigo.Text.Length > 0 Then
                ' The text is converted to the Double parameter, and KeyPress keeps it to integer
                ' input.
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
    ''' The search form is given this method by its name as text. Carriers are the strBD_Almox fornecedor rows
    ''' with fornecedor=1, as FrmNota's carrier search reads them.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rst As New ADODB.Recordset

        classPrincipal.LimparForm(Me)

        ' Both the id and the flag must match, so an id that belongs to a supplier without the
        ' flag loads nothing and the form stays cleared.
        If classMySQL.Consultar("select * from " & strBD_Almox & ".`fornecedor` where `id`=@p0 and fornecedor=1", rst, True, True, {id}) Then
            With rst
                If .RecordCount > 0 Then
                    txtCodigo.Text = .Fields("id").Value
                    ' Storing the id in txtCodigoPrincipal switches Salvar to update and enables
                    ' Excluir.
                    txtCodigoPrincipal.Text = .Fields("id").Value
                    txtNome.Text = .Fields("nome").Value & ""
                    txtCNPJ.Text = .Fields("cnpj").Value & ""
                    txtInscricaoEstadual.Text = .Fields("inscricao_estadual").Value & ""
                    txtEndereco.Text = .Fields("endereco").Value & ""
                    txtMunicipio.Text = .Fields("municipio").Value & ""
                    txtUF.Text = .Fields("uf").Value & ""
                    txtTelefone.Text = .Fields("telefone").Value & ""
                End If
            End With
        End If
    End Sub

    Private Sub Salvar()
        Dim sql As String

        'validação
        If txtNome.Text.Length = 0 Then
            MsgBox("Nome obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' The shared SET list uses @p0 to @p6 the same way for both insert and update.
        sql = "nome=@p0, cnpj=@p1, inscricao_estadual=@p2, endereco=@p3, municipio=@p4, uf=@p5, telefone=@p6"

        ' txtCodigoPrincipal holds the id of the loaded record: filled = update, empty = insert.
        If txtCodigoPrincipal.Text.Length > 0 Then
            ' The update filters on the id alone, using @p7, which is the loaded id.
            sql = "update " & strBD_Almox & ".`fornecedor` set " & sql & " where id=@p7"
        Else
            ' New rows get fornecedor=1 so that Localizar, the search and Excluir can find them.
            ' The id is generated by the database.
            sql = "insert into " & strBD_Almox & ".`fornecedor` set fornecedor=1, " & sql
        End If

        ' The eighth value, txtCodigoPrincipal, is only read by the update's @p7.
        If classMySQL.Executar(sql, True, True, 0, {txtNome.Text, txtCNPJ.Text, txtInscricaoEstadual.Text, txtEndereco.Text,
                                                    txtMunicipio.Text, txtUF.Text, txtTelefone.Text, txtCodigoPrincipal.Text}) Then
            If txtCodigoPrincipal.Text.Length = 0 Then
                ' After an insert, MySQL's last_insert_id() gives the generated id, which is then
                ' shown in both code boxes.
                txtCodigoPrincipal.Text = classPrincipal.GetValorCampoTabela("last_insert_id()", "dual")
                txtCodigo.Text = txtCodigoPrincipal.Text
            End If

            MsgBox("Transportadora salva com sucesso.", vbInformation + vbOKOnly, "Salvo com sucesso")
        End If
    End Sub

    Private Sub Excluir()
        ' Deleting needs a loaded carrier, because the id comes from txtCodigoPrincipal.
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar uma transportadora antes de excluir.", vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir essa transportadora?", vbQuestion + vbYesNo, "Excluir transportadora") = vbNo Then
            Exit Sub
        End If

        ' The flag in the WHERE clause limits the delete to carrier rows with that id.
        classMySQL.Executar("delete from " & strBD_Almox & ".`fornecedor` where id=@p0 and fornecedor=1", True, True, 0, {txtCodigoPrincipal.Text})

        classPrincipal.LimparForm(Me)

        MsgBox("Transportadora excluída com sucesso.", vbInformation + vbOKOnly, "Confirmação")
    End Sub
End Class
