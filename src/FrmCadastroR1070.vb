Imports Modulos

''' <summary>
''' Register of the administrative and judicial processes (processos_adm_judiciais) that the R-1070 event
''' sends. Each combo's stored value is the code before its " - ". The validity dates are kept as dd/MM/yyyy
''' text, which GerarR1070 cuts by position. Saving leaves a pending R-1070 event whose info_complementar is
''' the process's id.
''' </summary>
Public Class FrmCadastroR1070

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
    ''' The search over processos_adm_judiciais is ordered by id and gets Localizar by name.
    ''' </summary>
    Private Sub PesquisaSimples()
        With New Apoio.UI.frmPesquisaSimples
            .p1FormOrigem = Me
            .p2MetodoOrigem = "Localizar"
            .p3Tabela = "processos_adm_judiciais"
            .p5OrdemListagem = "`id`"
            .p6Colunas = processoADMPesqP6
            .p7ColunasLista = processoADMPesqP7
            .p8ColunasFiltro = processoADMPesqP8
            .Show(Me)
        End With
    End Sub

    ''' <summary>
    ''' Fills the form from one process row after a reset. Each combo is matched by its stored code
    ''' plus " - " through FindString, which yields -1 (no selection) when nothing matches.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rst As New ADODB.Recordset
        classPrincipal.LimparForm(Me)
        If classMySQL.Consultar("SELECT * FROM `processos_adm_judiciais` WHERE `id`=@p0", rst, True, True, {id}) AndAlso rst.RecordCount > 0 Then
            With rst
                txtCodigo.Text = .Fields("id").Value
                txtCodigoPrincipal.Text = txtCodigo.Text
                cboTipoProcesso.SelectedIndex = cboTipoProcesso.FindString(.Fields("tipo_processo").Value & " - ")
                txtNumeroProcesso.Text = .Fields("numero_processo").Value & ""
                txtInicioValidade.Text = .Fields("inicio_validade").Value & ""
                txtFimValidade.Text = .Fields("fim_validade").Value & ""
                cboAutoria.SelectedIndex = cboAutoria.FindString(.Fields("ind_auditoria").Value & " - ")
                txtCodigoSuspensao.Text = .Fields("codigo_suspensao").Value & ""
                ' A null ind_suspensao or data_descisao is skipped, leaving that combo or date
                ' control as the reset left it.
                If Not IsDBNull(.Fields("ind_suspensao").Value) Then cboIndSuspensao.SelectedIndex = cboIndSuspensao.FindString(.Fields("ind_suspensao").Value & " - ")
                If Not IsDBNull(.Fields("data_descisao").Value) Then txtDataDecisao.Value = .Fields("data_descisao").Value
                ' The deposit flag is stored as 1 or 0. Appending "" turns DBNull into empty text,
                ' so a null shows as unchecked.
                chkDeposito.Checked = (.Fields("ind_deposito").Value & "" = "1")
                txtUfVara.Text = .Fields("uf_vara").Value & ""
                txtCodigoMunicipio.Text = .Fields("codigo_municipio").Value & ""
                txtIdVara.Text = .Fields("id_vara").Value & ""
            End With
        End If
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCodigo.Text.Length > 0 Then Localizar(txtCodigo.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisaSimples()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves the three numeric boxes and passes sender, so the filter applies to
    ''' whichever box raised the event.
    ''' </summary>
    Private Sub SomenteNumeros_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress, txtCodigoMunicipio.KeyPress, txtIdVara.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        ' All failures are gathered into one message. The end date, suspension code, decision date
        ' and deposit flag are not required.
        Dim mensagem As String = ""
        If cboTipoProcesso.SelectedIndex < 0 Then mensagem &= "Tipo de processo obrigatório." & vbCrLf
        If txtNumeroProcesso.Text.Trim.Length = 0 Then mensagem &= "Número do processo obrigatório." & vbCrLf
        If Not IsDate(txtInicioValidade.Text) Then mensagem &= "Início da validade obrigatório." & vbCrLf
        If txtFimValidade.MaskCompleted AndAlso Not IsDate(txtFimValidade.Text) Then mensagem &= "Fim da validade inválido." & vbCrLf
        If cboAutoria.SelectedIndex < 0 Then mensagem &= "Autoria obrigatória." & vbCrLf
        If cboIndSuspensao.SelectedIndex < 0 Then mensagem &= "Indicativo da suspensão obrigatório." & vbCrLf
        If txtUfVara.Text.Trim.Length = 0 Then mensagem &= "UF da vara obrigatória." & vbCrLf
        If txtCodigoMunicipio.Text.Trim.Length = 0 Then mensagem &= "Código do município obrigatório." & vbCrLf
        If txtIdVara.Text.Trim.Length = 0 Then mensagem &= "Identificação da vara obrigatória." & vbCrLf
        If mensagem.Length > 0 Then
            MsgBox(mensagem, MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' Index N feeds @pN. Combo codes are cut from the item text: one character for the process
        ' type and the authorship, two for the suspension indicator, so an item beginning "XY - "
        ' stores "XY". Value.Date drops the time of the decision date, the deposit becomes 1 or 0,
        ' and the UF is upper-cased. The last value is used only as the update's @p12.
        Dim valores As Object() = {Strings.Left(cboTipoProcesso.Text, 1), txtNumeroProcesso.Text.Trim, txtInicioValidade.Text,
                                   If(txtFimValidade.MaskCompleted, txtFimValidade.Text, Nothing), Strings.Left(cboAutoria.Text, 1),
                                   txtCodigoSuspensao.Text.Trim, Strings.Left(cboIndSuspensao.Text, 2), txtDataDecisao.Value.Date,
                                   If(chkDeposito.Checked, 1, 0), txtUfVara.Text.Trim.ToUpper, txtCodigoMunicipio.Text.Trim, txtIdVara.Text.Trim,
                                   txtCodigoPrincipal.Text}
        Dim sql As String = "`processos_adm_judiciais` SET `tipo_processo`=@p0, `numero_processo`=@p1, `inicio_validade`=@p2, `fim_validade`=@p3, " &
                            "`ind_auditoria`=@p4, `codigo_suspensao`=@p5, `ind_suspensao`=@p6, `data_descisao`=@p7, `ind_deposito`=@p8, " &
                            "`uf_vara`=@p9, `codigo_municipio`=@p10, `id_vara`=@p11"
        ' The same SET list serves both statements, and only the update adds the WHERE on id.
        sql = If(txtCodigoPrincipal.Text.Length > 0, "UPDATE " & sql & " WHERE `id`=@p12", "INSERT INTO " & sql)
        If classMySQL.Executar(sql, True, True, 0, valores) Then
            ' getLastInsertID supplies the new id after an insert. Both boxes then hold it, so
            ' repeated saves update the same process.
            If txtCodigoPrincipal.Text.Length = 0 Then txtCodigoPrincipal.Text = getLastInsertID("processos_adm_judiciais")
            txtCodigo.Text = txtCodigoPrincipal.Text
            ' The event is registered after an update as well as an insert, and it is described by
            ' the trimmed process number.
            RegistrarEventoReinf("R-1070 - Tabela de processos administrativos/judiciais. - " & txtNumeroProcesso.Text.Trim, txtCodigoPrincipal.Text, txtCodigoPrincipal.Text)
            MsgBox("Processo salvo com sucesso.", vbInformation + vbOKOnly, "Salvo com sucesso")
        End If
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar um processo antes de excluir.", vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If
        If MsgBox("Deseja realmente excluir esse processo?", vbQuestion + vbYesNo, "Excluir processo") = vbNo Then Exit Sub

        ' Deletion goes by id and, unlike saving, registers no Reinf event.
        classMySQL.Executar("DELETE FROM `processos_adm_judiciais` WHERE `id`=@p0", True, True, 0, {txtCodigoPrincipal.Text})
        classPrincipal.LimparForm(Me)
        MsgBox("Processo excluído com sucesso.", vbInformation + vbOKOnly, "Confirmação")
    End Sub
End Class
