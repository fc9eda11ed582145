Imports Modulos

''' <summary>
''' Maintenance form for the estado table. The code typed in txtCodigo is codigo_estado, while the
''' generated key id is tracked separately in txtCodigoPrincipal.
''' </summary>
Public Class FrmCadastroEstado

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
            .p3Tabela = "estado"
            ' Search results are ordered by sigla rather than by the key.
            .p5OrdemListagem = "`sigla`"
            .p6Colunas = estadoPesqP6
            .p7ColunasLista = estadoPesqP7
            .p8ColunasFiltro = estadoPesqP8
            .Show(Me)
        End With
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' Enter looks up by codigo_estado, not by id. The empty check keeps blank text away from
        ' the implicit Double conversion.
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
    ''' The search form is given this method by its name as text; it hands over codigo_estado.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rst As New ADODB.Recordset

        classPrincipal.LimparForm(Me)

        If classMySQL.Consultar("select * from estado where codigo_estado=@p0", rst, True, True, {id}) Then
            With rst
                If .RecordCount > 0 Then
                    ' Two different columns fill the two code boxes: txtCodigo shows
                    ' codigo_estado, and txtCodigoPrincipal keeps id, which Salvar and Excluir use
                    ' as the key.
                    txtCodigo.Text = .Fields("codigo_estado").Value
                    txtCodigoPrincipal.Text = .Fields("id").Value
                    txtSigla.Text = .Fields("sigla").Value & ""
                    txtDescricao.Text = .Fields("descricao").Value & ""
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

        If txtSigla.Text.Length = 0 Then
            MsgBox("Sigla obrigatória.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' txtCodigoPrincipal holds the id of the loaded record: filled = update, empty = insert.
        If txtCodigoPrincipal.Text.Length > 0 Then
            ' An update may change codigo_estado itself. The duplicate check below runs only on
            ' the insert path.
            sql = "update estado set codigo_estado=@p0, sigla=@p1, descricao=@p2 where id=@p3"
        Else
            ' Before inserting, rows with the same codigo_estado are counted. CInt turns the text
            ' into a number before it is spliced into the filter; for example, "35" gives
            ' codigo_estado=35. A count above zero stops the save and returns focus to the code
            ' box.
            If CInt(classPrincipal.GetValorCampoTabela("count(*)", "estado", "codigo_estado=" & CInt(txtCodigo.Text))) > 0 Then
                MsgBox("Estado já existe na base de dados.", MsgBoxStyle.Critical, "Fiscal.Net")
                txtCodigo.Focus()
                Exit Sub
            End If
            sql = "insert into estado set codigo_estado=@p0, sigla=@p1, descricao=@p2"
        End If

        ' The values map by position to @p0..@p3. The fourth, txtCodigoPrincipal, is referenced
        ' only by the update.
        If classMySQL.Executar(sql, True, True, 0, {txtCodigo.Text, txtSigla.Text, txtDescricao.Text, txtCodigoPrincipal.Text}) Then
            If txtCodigoPrincipal.Text.Length = 0 Then
                ' Only the hidden id is filled after an insert. txtCodigo keeps the user's
                ' codigo_estado because it is not the generated key.
                txtCodigoPrincipal.Text = classPrincipal.GetValorCampoTabela("last_insert_id()", "dual")
            End If

            MsgBox("Estado salvo com sucesso.", vbInformation + vbOKOnly, "Salvo com sucesso")
        End If
    End Sub

    Private Sub Excluir()
        ' Deletion goes by id, not by codigo_estado, so a record must have been loaded or just
        ' saved.
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar um estado antes de excluir.", vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir esse estado?", vbQuestion + vbYesNo, "Excluir estado") = vbNo Then
            Exit Sub
        End If

        classMySQL.Executar("delete from estado where id=@p0", True, True, 0, {txtCodigoPrincipal.Text})

        classPrincipal.LimparForm(Me)

        MsgBox("Estado excluído com sucesso.", vbInformation + vbOKOnly, "Confirmação")
    End Sub
End Class
