''' <summary>
''' Maintains the signatario rows, whose id is typed in by the user rather than generated. The
''' search form and the Enter key both lead to Localizar, which fills the fields and copies the id
''' into txtCodigoPrincipal. That box is the state Salvar and Excluir read: when filled, they update
''' or delete that id. When it is empty, Salvar inserts, but only after checking that the typed id
''' is not taken. LimparForm, run by btNovo and after a delete, empties it again and returns the
''' form to insert mode.
''' </summary>
Public Class FrmCadastroSignatario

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
            .p3Tabela = "signatario"
            .p5OrdemListagem = "`nome`"
            .p6Colunas = signatarioPesqP6
            .p7ColunasLista = signatarioPesqP7
            .p8ColunasFiltro = signatarioPesqP8
            .Show(Me)
        End With
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCodigo.Text.Length > 0 Then
                ' The text is converted to the Double parameter, and txtCodigo's KeyPress allows
                ' only integer input.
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
    ''' The search form is given this method by its name as text; it hands over the signatory's id.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rst As New ADODB.Recordset

        classPrincipal.LimparForm(Me)

        ' The id goes in as parameter @p0. When no row is found, the form stays as LimparForm left
        ' it.
        If classMySQL.Consultar("select * from signatario where id=@p0", rst, True, True, {id}) Then
            With rst
                If .RecordCount > 0 Then
                    txtCodigo.Text = .Fields("id").Value
                    ' Storing the id in txtCodigoPrincipal as well puts the form in edit mode for
                    ' Salvar and Excluir.
                    txtCodigoPrincipal.Text = .Fields("id").Value
                    txtNome.Text = .Fields("nome").Value & ""
                    txtCPF.Text = .Fields("cpf").Value & ""
                    txtCRC.Text = .Fields("crc").Value & ""
                    txtCodigoAssinante.Text = .Fields("cod_assinante").Value & ""
                    txtQualificacao.Text = .Fields("qualificacao").Value & ""
                End If
            End With
        End If
    End Sub

    Private Sub Salvar()
        Dim sql As String

        'validação
        If txtCodigo.Text.Length = 0 Then
            MsgBox("Código obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If txtNome.Text.Length = 0 Then
            MsgBox("Nome obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' txtCodigoPrincipal holds the id of the loaded record: filled = update, empty = insert.
        If txtCodigoPrincipal.Text.Length > 0 Then
            ' The update also sets id from txtCodigo, while the WHERE clause uses @p6, the loaded
            ' id. For example, loading 5, typing 7 and saving renumbers that row from 5 to 7.
            sql = "update signatario set id=@p0, nome=@p1, cpf=@p2, crc=@p3, cod_assinante=@p4, qualificacao=@p5 where id=@p6"
        Else
            ' Because the user supplies the id, the insert first counts the rows that already have
            ' it, using a criterion such as "id=7". CInt relies on txtCodigo holding only digits.
            If CInt(classPrincipal.GetValorCampoTabela("count(*)", "signatario", "id=" & CInt(txtCodigo.Text))) > 0 Then
                MsgBox("Signatário já existe na base de dados.", MsgBoxStyle.Critical, "Fiscal.Net")
                txtCodigo.Focus()
                Exit Sub
            End If
            ' The insert has no @p6, so the seventh value below is used only by the update.
            sql = "insert into signatario set id=@p0, nome=@p1, cpf=@p2, crc=@p3, cod_assinante=@p4, qualificacao=@p5"
        End If

        If classMySQL.Executar(sql, True, True, 0, {txtCodigo.Text, txtNome.Text, txtCPF.Text, txtCRC.Text, txtCodigoAssinante.Text, txtQualificacao.Text, txtCodigoPrincipal.Text}) Then
            ' From now on the typed code is the loaded id, so saving again updates that row.
            txtCodigoPrincipal.Text = txtCodigo.Text

            MsgBox("Signatário salvo com sucesso.", vbInformation + vbOKOnly, "Salvo com sucesso")
        End If
    End Sub

    Private Sub Excluir()
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar um signatário antes de excluir.", vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir esse signatário?", vbQuestion + vbYesNo, "Excluir signatário") = vbNo Then
            Exit Sub
        End If

        ' Deletes by the loaded id, not by whatever is currently typed in txtCodigo.
        classMySQL.Executar("delete from signatario where id=@p0", True, True, 0, {txtCodigoPrincipal.Text})

        classPrincipal.LimparForm(Me)

        MsgBox("Signatário excluído com sucesso.", vbInformation + vbOKOnly, "Confirmação")
    End Sub
End Class
