Imports Modulos

''' <summary>
''' Register of the linked entities (entidade_ligada) that the R-1050 event sends. The validity dates are
''' kept as dd/MM/yyyy text, which GerarR1050 cuts by position. Saving leaves a pending R-1050 event whose
''' info_complementar is the entity's id.
''' </summary>
Public Class FrmCadastroR1050

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        classPrincipal.LimparForm(Me)
    End Sub

    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        PesquisaSimples()
    End Sub

    ''' <summary>
    ''' The search over entidade_ligada is ordered by id and gets Localizar by name, like the other
    ''' register forms.
    ''' </summary>
    Private Sub PesquisaSimples()
        With New Apoio.UI.frmPesquisaSimples
            .p1FormOrigem = Me
            .p2MetodoOrigem = "Localizar"
            .p3Tabela = "entidade_ligada"
            .p5OrdemListagem = "`id`"
            .p6Colunas = entidadeLigPesqP6
            .p7ColunasLista = entidadeLigPesqP7
            .p8ColunasFiltro = entidadeLigPesqP8
            .Show(Me)
        End With
    End Sub

    ''' <summary>
    ''' Loads one entity by id after a reset. With a failed query or no row, the form stays as
    ''' reset.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rst As New ADODB.Recordset
        classPrincipal.LimparForm(Me)
        If classMySQL.Consultar("SELECT * FROM `entidade_ligada` WHERE `id`=@p0", rst, True, True, {id}) AndAlso rst.RecordCount > 0 Then
            txtCodigo.Text = rst.Fields("id").Value
            txtCodigoPrincipal.Text = txtCodigo.Text
            ' The combo items start with the stored code followed by " - ", and FindString returns
            ' the first item beginning with that prefix; for example, tipo 1 selects the item
            ' starting "1 - ". With no match it returns -1, which leaves no selection, and Salvar
            ' rejects that.
            cboTipo.SelectedIndex = cboTipo.FindString(rst.Fields("tipo").Value & " - ")
            txtCnpj.Text = rst.Fields("cnpj").Value & ""
            ' The validity dates go into the masked boxes as stored text, with no date formatting
            ' applied.
            txtInicioValidade.Text = rst.Fields("inicio_validade").Value & ""
            txtFimValidade.Text = rst.Fields("fim_validade").Value & ""
        End If
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCodigo.Text.Length > 0 Then Localizar(txtCodigo.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisaSimples()
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    Private Sub txtCnpj_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCnpj.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCnpj, False)
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Dim mensagem As String = ""
        ' Every failing check appends its own line, so one message box lists all the problems at
        ' once.
        If cboTipo.SelectedIndex < 0 Then mensagem &= "Tipo obrigatório." & vbCrLf
        If txtCnpj.Text.Trim.Length = 0 Then mensagem &= "CNPJ obrigatório." & vbCrLf
        If Not IsDate(txtInicioValidade.Text) Then mensagem &= "Início da validade obrigatório." & vbCrLf
        ' The end date is optional. An incomplete mask counts as no end date and is not validated;
        ' only a fully typed mask must be a real date.
        If txtFimValidade.MaskCompleted AndAlso Not IsDate(txtFimValidade.Text) Then mensagem &= "Fim da validade inválido." & vbCrLf
        If mensagem.Length > 0 Then
            MsgBox(mensagem, MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' An incomplete end mask is sent as Nothing rather than as partial text.
        Dim fim As Object = If(txtFimValidade.MaskCompleted, txtFimValidade.Text, Nothing)
        Dim sql As String = "`entidade_ligada` SET `tipo`=@p0, `cnpj`=@p1, `inicio_validade`=@p2, `fim_validade`=@p3"
        ' The same SET list serves both statements. @p4, the last value, appears only in the
        ' update.
        sql = If(txtCodigoPrincipal.Text.Length > 0, "UPDATE " & sql & " WHERE `id`=@p4", "INSERT INTO " & sql)
        ' Left(..., 1) stores the first character of the chosen item, which is its code. The CNPJ
        ' is trimmed, and the start date is passed as the masked text itself.
        If classMySQL.Executar(sql, True, True, 0, {Strings.Left(cboTipo.Text, 1), txtCnpj.Text.Trim, txtInicioValidade.Text, fim, txtCodigoPrincipal.Text}) Then
            ' getLastInsertID supplies the new id for this table. Both boxes then hold it, so
            ' later saves update this row.
            If txtCodigoPrincipal.Text.Length = 0 Then txtCodigoPrincipal.Text = getLastInsertID("entidade_ligada")
            txtCodigo.Text = txtCodigoPrincipal.Text
            ' An event is recorded after every successful save, insert or update, and its
            ' description is built from the trimmed CNPJ.
            RegistrarEventoReinf("R-1050 - Tabela de entidades ligadas. - " & txtCnpj.Text.Trim, txtCodigoPrincipal.Text, txtCodigoPrincipal.Text)
            MsgBox("Entidade ligada salva com sucesso.", vbInformation + vbOKOnly, "Salvo com sucesso")
        End If
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar uma entidade ligada antes de excluir.", vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If
        If MsgBox("Deseja realmente excluir essa entidade ligada?", vbQuestion + vbYesNo, "Excluir entidade ligada") = vbNo Then Exit Sub

        classMySQL.Executar("DELETE FROM `entidade_ligada` WHERE `id`=@p0", True, True, 0, {txtCodigoPrincipal.Text})
        classPrincipal.LimparForm(Me)
        MsgBox("Entidade ligada excluída com sucesso.", vbInformation + vbOKOnly, "Confirmação")
    End Sub
End Class
