Imports Modulos

Public Class FrmCadastroContador

    Private Sub btFechar_Click(sender As Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(sender As System.Object, e As System.EventArgs) Handles btNovo.Click
        classPrincipal.LimparForm(Me)
        ' The phone list is cleared explicitly as well, so no numbers from the previous contador
        ' carry into a new one.
        lstTelefones.Items.Clear()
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
            .p3Tabela = "contador"
            .p5OrdemListagem = "`id`"
            .p6Colunas = contadorPesqP6
            .p7ColunasLista = contadorPesqP7
            .p8ColunasFiltro = contadorPesqP8
            .Show(Me)
        End With
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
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

    Private Sub btAdicionarTelefone_Click(sender As Object, e As System.EventArgs) Handles btAdicionarTelefone.Click
        ' An empty phone box adds nothing. The same number can be added more than once.
        If txtTelefone.Text.Length > 0 Then
            lstTelefones.Items.Add(txtTelefone.Text)
            txtTelefone.Text = ""
        End If
    End Sub

    Private Sub btRemoverTelefone_Click(sender As Object, e As System.EventArgs) Handles btRemoverTelefone.Click
        ' With nothing selected, SelectedIndex is -1 and nothing is removed.
        If lstTelefones.SelectedIndex >= 0 Then
            lstTelefones.Items.RemoveAt(lstTelefones.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' The search form is given this method by its name as text. The phones come from contador_telefone.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rst As New ADODB.Recordset

        classPrincipal.LimparForm(Me)
        ' The phone list is emptied before loading, so a contador that is not found shows no
        ' phones.
        lstTelefones.Items.Clear()

        If classMySQL.Consultar("select * from contador where `id`=@p0", rst, True, True, {id}) Then
            With rst
                If .RecordCount > 0 Then
                    txtCodigo.Text = .Fields("id").Value
                    txtCodigoPrincipal.Text = .Fields("id").Value
                    txtNome.Text = .Fields("nome").Value & ""
                    txtCPF.Text = .Fields("cpf").Value & ""
                    txtRG.Text = .Fields("rg").Value & ""
                    txtCRC.Text = .Fields("consreg").Value & ""
                    txtUF.Text = .Fields("uf").Value & ""
                    txtEmail.Text = .Fields("email").Value & ""
                End If
            End With
        End If

        ' Phones are read only when the first query found the contador, which is detected by
        ' txtCodigoPrincipal having been filled. The same recordset object is reused for the phone
        ' query.
        If txtCodigoPrincipal.Text.Length > 0 AndAlso classMySQL.Consultar("select telefone from contador_telefone where id_contador=@p0", rst, True, True, {id}) Then
            While Not rst.EOF
                ' Appending "" turns a null phone into an empty string.
                lstTelefones.Items.Add(rst.Fields("telefone").Value & "")
                rst.MoveNext()
            End While
        End If
    End Sub

    Private Sub Salvar()
        Dim sql As String

        'validação
        If txtNome.Text.Length = 0 Then
            MsgBox("Nome obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' CRC is optional, but when given it must be numeric. For example, "12345" passes and
        ' "SP-1" is rejected.
        If txtCRC.Text.Length > 0 AndAlso Not IsNumeric(txtCRC.Text) Then
            MsgBox("CRC deve ser numérico.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' A shared column list is used for both statements; only the update appends the id as @p6.
        sql = "nome=@p0, cpf=@p1, rg=@p2, consreg=@p3, uf=@p4, email=@p5"

        ' txtCodigoPrincipal holds the id of the loaded record: filled = update, empty = insert.
        If txtCodigoPrincipal.Text.Length > 0 Then
            sql = "update contador set " & sql & " where id=@p6"
        Else
            sql = "insert into contador set " & sql
        End If

        ' An empty CRC is sent as Nothing instead of an empty string. The same seven-value array
        ' serves both statements, and the insert never refers to @p6.
        If classMySQL.Executar(sql, True, True, 0, {txtNome.Text, txtCPF.Text, txtRG.Text, If(txtCRC.Text = "", Nothing, txtCRC.Text),
                                                    txtUF.Text, txtEmail.Text, txtCodigoPrincipal.Text}) Then
            If txtCodigoPrincipal.Text.Length = 0 Then
                ' After an insert the new generated id is read with MySQL's last_insert_id() and
                ' shown in both code boxes. The phones below then attach to that id, and the next
                ' save becomes an update.
                txtCodigoPrincipal.Text = classPrincipal.GetValorCampoTabela("last_insert_id()", "dual")
                txtCodigo.Text = txtCodigoPrincipal.Text
            End If

            'os telefones são regravados
            classMySQL.Executar("delete from contador_telefone where id_contador=@p0", True, True, 0, {txtCodigoPrincipal.Text})
            ' Each list entry becomes one row, in list order. An empty list leaves the contador
            ' with no phones.
            For Each telefone As String In lstTelefones.Items
                classMySQL.Executar("insert into contador_telefone set id_contador=@p0, telefone=@p1", True, True, 0, {txtCodigoPrincipal.Text, telefone})
            Next

            MsgBox("Contador salvo com sucesso.", vbInformation + vbOKOnly, "Salvo com sucesso")
        End If
    End Sub

    Private Sub Excluir()
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar um contador antes de excluir.", vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir esse contador?", vbQuestion + vbYesNo, "Excluir contador") = vbNo Then
            Exit Sub
        End If

        ' Phones are deleted before the contador row, so no contador_telefone rows remain for the
        ' removed id.
        classMySQL.Executar("delete from contador_telefone where id_contador=@p0", True, True, 0, {txtCodigoPrincipal.Text})
        classMySQL.Executar("delete from contador where id=@p0", True, True, 0, {txtCodigoPrincipal.Text})

        classPrincipal.LimparForm(Me)
        ' The phone list is cleared explicitly alongside the form, leaving nothing from the
        ' deleted contador.
        lstTelefones.Items.Clear()

        MsgBox("Contador excluído com sucesso.", vbInformation + vbOKOnly, "Confirmação")
    End Sub
End Class
