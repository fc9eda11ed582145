Partial Public Class FrmConfigucaoECF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads register 0010 back into the combos. salvarRegistro0010 saves each code as the first
    ''' character of the chosen item, so a stored 3 has to find the item that begins with "3 - ".
    ''' The recordset is closed only when Consultar succeeded.
    ''' </summary>
    Private Sub carregarRegistro0010()
        Dim rsRegistro0010 As New ADODB.Recordset
        If classMySQL.Consultar("select * from `ecf_registro0010`", rsRegistro0010, True, True) Then
            With rsRegistro0010
                ' Like the other registers: only the first row counts, and an empty table leaves
                ' the lists as they are. Each stored code is found by the prefix carregarCombos gives it.
                If .RecordCount > 0 Then
                    ' Only 'S' shows as "Sim" and any other non-null value shows as "Não".
                    ' salvarRegistro0010 writes 'S' for "Sim" and 'N' for any other non-blank
                    ' text, so the pair round-trips. A null leaves the combo as it was.
                    If Not IsDBNull(!refis.Value) Then cmbOptanteRefis.Text = IIf(!refis.Value = "S", "Sim", "Não")
                    If Not IsDBNull(!paes.Value) Then cboOptantePaes.Text = IIf(!paes.Value = "S", "Sim", "Não")
                    If Not IsDBNull(!ritt.Value) Then cboOptanteRtt.Text = IIf(!ritt.Value = "S", "Sim", "Não")
                    ' The separator keeps one code from matching a longer one. Code 1 searches for
                    ' "1 - ", which finds an item "1 - ..." but not "10 - ...".
                    SelecionarCodigo(cboTributacaoLucro, !tributacao_lucro.Value, " - ")
                    ' With an empty separator the stored value alone is the prefix. It selects the
                    ' first item whose text starts with it, compared without regard to case, as
                    ' FindString does.
                    SelecionarCodigo(cboPeridoApuracao, !apuracao_csll.Value, "")
                    SelecionarCodigo(cboQualificacaoPJ, !qualificacao_pj.Value, " - ")
                    SelecionarCodigo(cboTribucao1, !tributacao_1.Value, " - ")
                    SelecionarCodigo(cboTribucao2, !tributacao_2.Value, " - ")
                    SelecionarCodigo(cboTribucao3, !tributacao_3.Value, " - ")
                    SelecionarCodigo(cboTribucao4, !tributacao_4.Value, " - ")
                    SelecionarCodigo(cboJaneiro, !janeiro.Value, " - ")
                    SelecionarCodigo(cboFevereiro, !fevereiro.Value, " - ")
                    SelecionarCodigo(cboMarco, !marco.Value, " - ")
                    SelecionarCodigo(cboAbril, !abril.Value, " - ")
                    SelecionarCodigo(cboMaio, !maio.Value, " - ")
                    SelecionarCodigo(cboJunho, !junho.Value, " - ")
                    SelecionarCodigo(cboJulho, !julho.Value, " - ")
                    SelecionarCodigo(cboAgosto, !agosto.Value, " - ")
                    SelecionarCodigo(cboSetembro, !setembro.Value, " - ")
                    SelecionarCodigo(cboOutubro, !outubro.Value, " - ")
                    SelecionarCodigo(cboNovembro, !novembro.Value, " - ")
                    SelecionarCodigo(cboDezembro, !dezembro.Value, " - ")
                End If

                .Close()
            End With
        End If
    End Sub

    ''' <summary>
    ''' A null code changes nothing. A code with no matching item makes FindString return -1, and
    ''' setting SelectedIndex to -1 clears the current selection.
    ''' </summary>
    Private Sub SelecionarCodigo(ByVal lista As ComboBox, ByVal codigo As Object, ByVal separador As String)
        If Not IsDBNull(codigo) Then lista.SelectedIndex = lista.FindString(codigo.ToString & separador)
    End Sub

    ''' <summary>
    ''' Saves registers 0000, 0010, 0020, 0021, 0030 and 0930 in that order. It then either commits
    ''' and calls carregarInformacoes, or rolls back and leaves the user's input on screen.
    ''' </summary>
    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Dim salvo As Boolean = False

        ' The registers are saved as one: a failure in any of them undoes the others.
        classMySQL.Executar("START TRANSACTION;", True, True, 0)
        ' salvo is passed ByRef, and each routine overwrites it with the result of its own
        ' statement. After the first failure every later call is skipped and the False reaches the
        ' check below.
        Call salvarRegistro0000(salvo)
        If salvo Then Call salvarRegistro0010(salvo)
        If salvo Then Call salvarRegistro0020(salvo)
        If salvo Then Call salvarRegistro0021(salvo)
        If salvo Then Call salvarRegistro0030(salvo)
        If salvo Then Call salvarRegistro0930(salvo)

        ' Exiting before the reload keeps what the user typed on the form, so the save can be
        ' tried again.
        If Not salvo Then
            classMySQL.Executar("ROLLBACK;", True, True, 0)
            MsgBox("Não foi possível salvar o registro.", vbExclamation + vbOKOnly, "Erro ao salvar")
            Exit Sub
        End If

        classMySQL.Executar("COMMIT;", True, True, 0)
        MsgBox("Registro salvo com sucesso.", vbInformation + vbOKOnly, "Salvo com sucesso")
        Call carregarInformacoes()
    End Sub

    ''' <summary>
    ''' Opens the shared search form without blocking, owned by this form, and returns at once. The
    ''' chosen row comes back later through the Public method named in metodo, so that string has to
    ''' match a method name exactly.
    ''' </summary>
    Private Sub Pesquisar(ByVal metodo As String, ByVal tabela As String, ByVal ordem As String, ByVal colunas(,) As String, ByVal lista() As String, ByVal filtro() As String)
        With New Apoio.UI.frmPesquisaSimples
            .p1FormOrigem = Me
            .p2MetodoOrigem = metodo
            .p3Tabela = tabela
            .p5OrdemListagem = ordem
            .p6Colunas = colunas
            .p7ColunasLista = lista
            .p8ColunasFiltro = filtro
            .Show(Me)
        End With
    End Sub

    ''' <summary>
    ''' Search callbacks: the search form calls these by name with the key of the chosen row.
    ''' </summary>
    Public Sub LocalizarCnae(ByVal id As Double)
        Dim rst As New ADODB.Recordset
        ' The table's id goes into txtCodigoCnae, which salvarRegistro0030 saves unquoted as
        ' cnae_fiscal. The codigo column goes only into txtIdCnae for display. & "" turns a null
        ' column into an empty string. With no matching row the boxes keep their old values.
        If classMySQL.Consultar("select * from cnae where id=@p0", rst, True, True, {id}) AndAlso rst.RecordCount > 0 Then
            txtCodigoCnae.Text = rst.Fields("id").Value
            txtIdCnae.Text = rst.Fields("codigo").Value & ""
            txtCnae.Text = rst.Fields("descricao").Value & ""
        End If
    End Sub

    Public Sub LocalizarNaturezaJuridica(ByVal id As Double)
        Dim rst As New ADODB.Recordset
        If classMySQL.Consultar("select * from natureza_juridica where id=@p0", rst, True, True, {id}) AndAlso rst.RecordCount > 0 Then
            ' Same split as for CNAE: the id goes to txtCodigoNaturezaJuridica, which is saved as
            ' natureza_juridia.
            txtCodigoNaturezaJuridica.Text = rst.Fields("id").Value
            txtIdNaturezaJuridica.Text = rst.Fields("codigo").Value & ""
            txtNaturezaJuridica.Text = rst.Fields("descricao").Value & ""
        End If
    End Sub

    ''' <summary>
    ''' The state is the one whose IBGE code begins the city's code.
    ''' </summary>
    Public Sub LocalizarIBGE(ByVal id As Double)
        Dim rst As New ADODB.Recordset
        ' The state is joined on the city code divided by 100000 and rounded down: 1234567 gives
        ' 12.34567, floor 12. The left join keeps the city when no state matches, leaving sigla
        ' and descricao null, which & "" shows as empty.
        Dim sql As String = "select m.codIBGE, m.nome, e.sigla, e.descricao from bsmunicipio m " &
            "left join estado e on e.codigo_estado = floor(m.codIBGE / 100000) where m.codIBGE=@p0"
        If classMySQL.Consultar(sql, rst, True, True, {id}) AndAlso rst.RecordCount > 0 Then
            txtIbge.Text = rst.Fields("codIBGE").Value
            txtMunicipio.Text = rst.Fields("nome").Value & ""
            ' txtSigla is what salvarRegistro0030 saves as estado, so the state follows the chosen
            ' city.
            txtSigla.Text = rst.Fields("sigla").Value & ""
            txtEstado.Text = rst.Fields("descricao").Value & ""
        End If
    End Sub

    Public Sub LocalizarSignatario(ByVal id As Double)
        Dim rst As New ADODB.Recordset
        If classMySQL.Consultar("select * from signatario where id=@p0", rst, True, True, {id}) AndAlso rst.RecordCount > 0 Then
            txtIdSignatario.Text = rst.Fields("id").Value
            txtSignatario.Text = rst.Fields("nome").Value & ""
            txtCPF.Text = rst.Fields("cpf").Value & ""
            txtCRC.Text = rst.Fields("crc").Value & ""
            txtCodigo.Text = rst.Fields("cod_assinante").Value & ""
            txtQualificacao.Text = rst.Fields("qualificacao").Value & ""
        End If
    End Sub

    Private Sub btnPesqCnae_Click(sender As Object, e As EventArgs) Handles btnPesqCnae.Click
        Pesquisar("LocalizarCnae", "cnae", "`codigo`", cnaePesqP6, cnaePesqP7, cnaePesqP8)
    End Sub

    Private Sub btPesNaturezaJuridica_Click(sender As Object, e As EventArgs) Handles btPesNaturezaJuridica.Click
        Pesquisar("LocalizarNaturezaJuridica", "natureza_juridica", "`codigo`", naturezaJuridicaPesqP6, naturezaJuridicaPesqP7, naturezaJuridicaPesqP8)
    End Sub

    Private Sub btPesqIbge_Click(sender As Object, e As EventArgs) Handles btPesqIbge.Click
        ' LocalizarIBGE matches the key it receives against codIBGE, not an id column.
        Pesquisar("LocalizarIBGE", "bsmunicipio", "`nome`", municipioPesqP6, municipioPesqP7, municipioPesqP8)
    End Sub

    Private Sub btPesqSignatario_Click(sender As Object, e As EventArgs) Handles btPesqSignatario.Click
        Pesquisar("LocalizarSignatario", "signatario", "`nome`", signatarioPesqP6, signatarioPesqP7, signatarioPesqP8)
    End Sub

    Private Sub btnLimparCnae_Click(sender As Object, e As EventArgs) Handles btnLimparCnae.Click
        ' An empty txtCodigoCnae makes salvarRegistro0030 write cnae_fiscal as NULL on the next
        ' save. Clearing the IBGE boxes does the same for ibge and estado.
        txtCodigoCnae.Clear() : txtIdCnae.Clear() : txtCnae.Clear()
    End Sub

    Private Sub btLimparNaturezaJuridica_Click(sender As Object, e As EventArgs) Handles btLimparNaturezaJuridica.Click
        txtCodigoNaturezaJuridica.Clear() : txtIdNaturezaJuridica.Clear() : txtNaturezaJuridica.Clear()
    End Sub

    Private Sub btLimpaIbge_Click(sender As Object, e As EventArgs) Handles btLimpaIbge.Click
        txtIbge.Clear() : txtMunicipio.Clear() : txtSigla.Clear() : txtEstado.Clear()
    End Sub

    Private Sub btLimparSignatario_Click(sender As Object, e As EventArgs) Handles btLimparSignatario.Click
        txtIdSignatario.Clear() : txtSignatario.Clear() : txtCPF.Clear() : txtCRC.Clear() : txtCodigo.Clear() : txtQualificacao.Clear()
    End Sub

    Private Sub btAdd_Click(sender As Object, e As EventArgs) Handles btAdd.Click
        ' A signatory can only be added after a search has filled txtIdSignatario. Adding the same
        ' signatory again adds a second row.
        If txtIdSignatario.Text.Length = 0 Then
            MsgBox("É necessário informar um signatário.", vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If

        ' In the grid's column order: code, name, CPF, signer code, qualification, CRC.
        dgvSignatario.Rows.Add(New Object() {txtIdSignatario.Text, txtSignatario.Text, txtCPF.Text, txtCodigo.Text, txtQualificacao.Text, txtCRC.Text})
        btLimparSignatario.PerformClick()
    End Sub

    Private Sub btDel_Click(sender As Object, e As EventArgs) Handles btDel.Click
        ' Removing a row changes only the grid. salvarRegistro0930 rewrites the table from the
        ' grid's rows when the form is saved.
        If dgvSignatario.CurrentRow IsNot Nothing Then dgvSignatario.Rows.Remove(dgvSignatario.CurrentRow)
    End Sub

End Class
