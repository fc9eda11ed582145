Imports Modulos

''' <summary>
''' Maintenance form for bsmunicipio. Its key is the IBGE code typed by the user rather than a
''' generated id.
''' </summary>
Public Class FrmCadastroMunicipio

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
            .p3Tabela = "bsmunicipio"
            ' Search results list municipalities by name.
            .p5OrdemListagem = "`nome`"
            .p6Colunas = municipioPesqP6
            .p7ColunasLista = municipioPesqP7
            .p8ColunasFiltro = municipioPesqP8
            .Show(Me)
        End With
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter looks up by codIBGE after checking the box is not empty, which keeps blank
            ' text away from the Double conversion. F3 opens the search.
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
    ''' The search form is given this method by its name as text; it hands over codIBGE, the key of bsmunicipio.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rst As New ADODB.Recordset

        classPrincipal.LimparForm(Me)

        If classMySQL.Consultar("select * from bsmunicipio where codIBGE=@p0", rst, True, True, {id}) Then
            With rst
                If .RecordCount > 0 Then
                    ' Both boxes get codIBGE. txtCodigo can be edited, while txtCodigoPrincipal
                    ' keeps the code the row was loaded with.
                    txtCodigo.Text = .Fields("codIBGE").Value
                    txtCodigoPrincipal.Text = .Fields("codIBGE").Value
                    txtNome.Text = .Fields("nome").Value & ""
                    txtCodigoSefaz.Text = .Fields("codigo_sefaz").Value & ""
                End If
            End With
        End If
    End Sub

    Private Sub Salvar()
        Dim sql As String

        'validação
        If txtCodigo.Text.Length = 0 Then
            MsgBox("Código IBGE obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If txtNome.Text.Length = 0 Then
            MsgBox("Nome obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' txtCodigoPrincipal holds the code of the loaded record: filled = update, empty = insert.
        If txtCodigoPrincipal.Text.Length > 0 Then
            ' The SET uses the typed code (@p0) and WHERE uses the loaded one (@p3), so editing
            ' the code box renames the existing row. For example, loaded 100 and typed 101 updates
            ' that row to 101.
            sql = "update bsmunicipio set codIBGE=@p0, nome=@p1, codigo_sefaz=@p2 where codIBGE=@p3"
        Else
            ' Only a new municipality is checked for an existing codIBGE. CInt makes the spliced
            ' filter numeric; for example, "100" gives codIBGE=100. A match stops the save and
            ' focuses the code box.
            If CInt(classPrincipal.GetValorCampoTabela("count(*)", "bsmunicipio", "codIBGE=" & CInt(txtCodigo.Text))) > 0 Then
                MsgBox("Município já existe na base de dados.", MsgBoxStyle.Critical, "Fiscal.Net")
                txtCodigo.Focus()
                Exit Sub
            End If
            sql = "insert into bsmunicipio set codIBGE=@p0, nome=@p1, codigo_sefaz=@p2"
        End If

        ' The values map to @p0..@p3, and the last one is read only by the update.
        If classMySQL.Executar(sql, True, True, 0, {txtCodigo.Text, txtNome.Text, txtCodigoSefaz.Text, txtCodigoPrincipal.Text}) Then
            ' There is no generated key here, so the code just saved becomes the reference key.
            ' The next update then targets the row under its current code, including after a
            ' rename.
            txtCodigoPrincipal.Text = txtCodigo.Text

            MsgBox("Município salvo com sucesso.", vbInformation + vbOKOnly, "Salvo com sucesso")
        End If
    End Sub

    Private Sub Excluir()
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar um município antes de excluir.", vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir esse município?", vbQuestion + vbYesNo, "Excluir município") = vbNo Then
            Exit Sub
        End If

        ' The delete uses the loaded code, not whatever is currently typed in txtCodigo.
        classMySQL.Executar("delete from bsmunicipio where codIBGE=@p0", True, True, 0, {txtCodigoPrincipal.Text})

        classPrincipal.LimparForm(Me)

        MsgBox("Município excluído com sucesso.", vbInformation + vbOKOnly, "Confirmação")
    End Sub
End Class
