Imports Modulos

''' <summary>
''' Maintenance form for one row of the empresa table. A record is loaded by typed id or through the
''' search form, edited in text boxes, then saved or deleted, and txtCodigoPrincipal decides which
''' statement runs.
''' </summary>
Public Class FrmCadastroEmpresa

    Private Sub btFechar_Click(sender As Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(sender As System.Object, e As System.EventArgs) Handles btNovo.Click
        ' Starting a new record relies on the reset emptying txtCodigoPrincipal, because Salvar
        ' treats an empty one as an insert.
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
        ' Show(Me) opens the search modeless with this form as owner. The search is told the
        ' table, the `id` ordering and the three column sets, and it gets Localizar as a method
        ' name in text.
        With New Apoio.UI.frmPesquisaSimples
            .p1FormOrigem = Me
            .p2MetodoOrigem = "Localizar"
            .p3Tabela = "empresa"
            .p5OrdemListagem = "`id`"
            .p6Colunas = empresaPesqP6
            .p7ColunasLista = empresaPesqP7
            .p8ColunasFiltro = empresaPesqP8
            .Show(Me)
        End With
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' Enter loads the typed code and F3 opens the search, as the button does. The length test
        ' keeps an empty box away from the implicit text-to-Double conversion in the call.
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
    ''' The search form is given this method by its name as text.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rst As New ADODB.Recordset

        ' The reset runs before the query, so a code with no match leaves the form as the reset
        ' left it rather than showing the previous record.
        classPrincipal.LimparForm(Me)

        If classMySQL.Consultar("select * from empresa where `id`=@p0", rst, True, True, {id}) Then
            With rst
                ' Only the current row is read. With no rows, nothing is filled.
                If .RecordCount > 0 Then
                    txtCodigo.Text = .Fields("id").Value
                    ' txtCodigoPrincipal also gets the loaded id. From here on Salvar and Excluir
                    ' act on this row even if txtCodigo is retyped.
                    txtCodigoPrincipal.Text = .Fields("id").Value
                    ' Appending "" turns a DBNull column into an empty string, since VB's & treats
                    ' DBNull as empty. The id lines above skip this because the row was matched on
                    ' that key.
                    txtRazaoSocial.Text = .Fields("razao_social").Value & ""
                    txtSigla.Text = .Fields("sigla").Value & ""
                    txtIdEmpresa.Text = .Fields("id_empresa").Value & ""
                    txtCNPJ.Text = .Fields("cnpj").Value & ""
                    txtCNPJFormatado.Text = .Fields("cnpj_formatado").Value & ""
                    txtInscricaoEstadual.Text = .Fields("inscricao_estadual").Value & ""
                    ' Only the date needs formatting, and only when it is not null. A null leaves
                    ' the box as the reset left it.
                    If Not IsDBNull(.Fields("data_inscricao").Value) Then txtDataInscricao.Text = Format(.Fields("data_inscricao").Value, "dd/MM/yyyy")
                    txtLogradouro.Text = .Fields("descricao_logradouro").Value & ""
                    txtNumero.Text = .Fields("numero").Value & ""
                    txtBairro.Text = .Fields("descricao_bairro").Value & ""
                    txtCidade.Text = .Fields("descricao_cidade").Value & ""
                    txtEstado.Text = .Fields("descricao_estado").Value & ""
                    txtCEP.Text = .Fields("cep").Value & ""
                    txtCNAE.Text = .Fields("cnae").Value & ""
                    txtNaturezaJuridica.Text = .Fields("natureza_juridica").Value & ""
                    txtRamo.Text = .Fields("ramo").Value & ""
                    txtClassTributaria.Text = .Fields("class_tributaria").Value & ""
                    txtRegimeTributario.Text = .Fields("regime_tributario").Value & ""
                    txtNomeContato.Text = .Fields("nomepessoacontato").Value & ""
                    txtCPFContato.Text = .Fields("cpfpessoacontato").Value & ""
                    txtDDDContato.Text = .Fields("dddfonecontato").Value & ""
                    txtFoneContato.Text = .Fields("fonecontato").Value & ""
                End If
            End With
        End If
    End Sub

    Private Sub Salvar()
        Dim sql As String

        'validação
        If txtRazaoSocial.Text.Length = 0 Then
            MsgBox("Razão social obrigatória.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If txtCNPJ.Text.Length = 0 Then
            MsgBox("CNPJ obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' Both optional fields may be left empty. Only non-empty text is tested, which matches the
        ' Nothing substitution in valores below.
        If (txtIdEmpresa.Text.Length > 0 AndAlso Not IsNumeric(txtIdEmpresa.Text)) OrElse (txtDataInscricao.Text.Length > 0 AndAlso Not IsDate(txtDataInscricao.Text)) Then
            MsgBox("Código da empresa deve ser numérico e data de inscrição uma data válida.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' One SET list serves both statements, since MySQL accepts INSERT ... SET with the same
        ' assignment syntax as UPDATE. Each @pN matches index N of valores; for example, @p2
        ' (id_empresa) takes valores(2).
        sql = "razao_social=@p0, sigla=@p1, id_empresa=@p2, cnpj=@p3, cnpj_formatado=@p4, inscricao_estadual=@p5, data_inscricao=@p6, " &
              "descricao_logradouro=@p7, numero=@p8, descricao_bairro=@p9, descricao_cidade=@p10, descricao_estado=@p11, cep=@p12, " &
              "cnae=@p13, natureza_juridica=@p14, ramo=@p15, class_tributaria=@p16, regime_tributario=@p17, " &
              "nomepessoacontato=@p18, cpfpessoacontato=@p19, dddfonecontato=@p20, fonecontato=@p21"

        ' txtCodigoPrincipal holds the id of the loaded record: filled = update, empty = insert.
        If txtCodigoPrincipal.Text.Length > 0 Then
            sql = "update empresa set " & sql & " where id=@p22"
        Else
            sql = "insert into empresa set " & sql
        End If

        ' An empty id_empresa or data_inscricao is passed as Nothing instead of empty text. CDate
        ' reads the date under the same culture rules IsDate used above, so text that passed
        ' validation converts. The last value, txtCodigoPrincipal, fills @p22 in the update and is
        ' not referenced by the insert text.
        Dim valores() As Object = {txtRazaoSocial.Text, txtSigla.Text, If(txtIdEmpresa.Text = "", Nothing, txtIdEmpresa.Text),
            txtCNPJ.Text, txtCNPJFormatado.Text, txtInscricaoEstadual.Text, If(txtDataInscricao.Text = "", Nothing, CDate(txtDataInscricao.Text)),
            txtLogradouro.Text, txtNumero.Text, txtBairro.Text, txtCidade.Text, txtEstado.Text, txtCEP.Text,
            txtCNAE.Text, txtNaturezaJuridica.Text, txtRamo.Text, txtClassTributaria.Text, txtRegimeTributario.Text,
            txtNomeContato.Text, txtCPFContato.Text, txtDDDContato.Text, txtFoneContato.Text, txtCodigoPrincipal.Text}

        If classMySQL.Executar(sql, True, True, 0, valores) Then
            If txtCodigoPrincipal.Text.Length = 0 Then
                ' After an insert, the new key comes from LAST_INSERT_ID(), which is MySQL's last
                ' auto-increment value on the connection. Storing it in both boxes puts the form
                ' in update mode, so a second Salvar updates this row instead of inserting again.
                txtCodigoPrincipal.Text = classPrincipal.GetValorCampoTabela("last_insert_id()", "dual")
                txtCodigo.Text = txtCodigoPrincipal.Text
            End If

            MsgBox("Empresa salva com sucesso.", vbInformation + vbOKOnly, "Salvo com sucesso")
        End If
    End Sub

    Private Sub Excluir()
        ' Deletion needs a loaded or just-saved record. The key comes from txtCodigoPrincipal, not
        ' from the editable txtCodigo.
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar uma empresa antes de excluir.", vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir essa empresa?", vbQuestion + vbYesNo, "Excluir empresa") = vbNo Then
            Exit Sub
        End If

        classMySQL.Executar("delete from empresa where id=@p0", True, True, 0, {txtCodigoPrincipal.Text})

        classPrincipal.LimparForm(Me)

        MsgBox("Empresa excluída com sucesso.", vbInformation + vbOKOnly, "Confirmação")
    End Sub
End Class
