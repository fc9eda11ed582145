Imports Modulos

''' <summary>
''' Register of the payments to companies (pagamento_beneficiario_juridico) that the R-4020 event sends,
''' the twin of FrmCadastroR4010 for a CNPJ. ano_mes is kept as YYYYMM; saving leaves a pending R-4020
''' event whose identificador is the payment's id and info_complementar its YYYYMM, as GerarR4020 is called.
''' </summary>
Public Class FrmCadastroR4020

    ''' <summary>
    ''' Each value box's name, minus its three-character prefix and lowercased, is the column it
    ''' maps to in Localizar and btSalvar. For example, txtVlrImpostoCSLL maps to vlrimpostocsll, so
    ''' renaming a box also renames its column. The array order also fixes the parameter numbers
    ''' those boxes get when saving.
    ''' </summary>
    Private ReadOnly camposValores As TextBox()

    Public Sub New()
        InitializeComponent()
        ' Built after InitializeComponent, because the text boxes do not exist before it runs.
        camposValores = {txtVlrBruto, txtVlrBase, txtVlrImposto, txtVlrBaseAgregada, txtVlrImpostoAgregada, txtVlrBaseCSLL,
                         txtVlrImpostoCSLL, txtVlrBaseCofins, txtVlrImpostoCofins, txtVlrBasePis, txtVlrImpostoPis,
                         txtVlrDespCustas, txtVlrDespAdvogados}
        For Each campo In camposValores
            ' One lambda serves every value box, and the sender is passed on as the box whose key
            ' is checked.
            AddHandler campo.KeyPress, Sub(sender, e) classPrincipal.SomenteDouble(e.KeyChar, sender, False)
        Next
    End Sub

    Private Sub FrmCadastroR4020_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        classPrincipal.CarregaTabelaComboBox(cboFormaTributacao, "`forma_tributacao`", "`id`", "`descricao`", "", "`id`", "ASC", Nothing, True)
        ' Every value box starts at "0,00" rather than blank.
        iniciarCamposValores()
    End Sub

    Private Sub iniciarCamposValores()
        For Each campo In camposValores
            campo.Text = "0,00"
        Next
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        ' LimparForm empties the value boxes, so iniciarCamposValores must follow it to put the
        ' zeros back.
        classPrincipal.LimparForm(Me)
        iniciarCamposValores()
    End Sub

    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        PesquisaSimples()
    End Sub

    Private Sub PesquisaSimples()
        With New Apoio.UI.frmPesquisaSimples
            .p1FormOrigem = Me
            ' The callback is named by text, so renaming Localizar would also need this string
            ' changed.
            .p2MetodoOrigem = "Localizar"
            .p3Tabela = "pagamento_beneficiario_juridico"
            .p5OrdemListagem = "`id`,`nmbenef`"
            .p6Colunas = benefJuridicaPesqP6
            .p7ColunasLista = benefJuridicaPesqP7
            .p8ColunasFiltro = benefJuridicaPesqP8
            .Show(Me)
        End With
    End Sub

    ''' <summary>
    ''' Loads one payment by id, after clearing the form and resetting the value boxes to zero. If
    ''' the query fails or finds no row, the form is left in that cleared state.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rs As New ADODB.Recordset
        classPrincipal.LimparForm(Me)
        iniciarCamposValores()
        If Not (classMySQL.Consultar("SELECT * FROM `pagamento_beneficiario_juridico` WHERE `id`=@p0", rs, True, True, {id}) AndAlso rs.RecordCount > 0) Then Exit Sub

        txtCodigo.Text = rs.Fields("id").Value
        ' A filled txtCodigoPrincipal puts the form in edit mode, so btSalvar updates this id
        ' instead of inserting.
        txtCodigoPrincipal.Text = txtCodigo.Text
        ' ano_mes is YYYYMM and is shown as MM/YYYY, so 202403 becomes 03/2024. Appending "" turns
        ' a NULL into an empty string before Mid runs.
        txtMesAno.Text = Mid(rs.Fields("ano_mes").Value & "", 5, 2) & "/" & Mid(rs.Fields("ano_mes").Value & "", 1, 4)
        txtCnpj.Text = rs.Fields("cnpjbenef").Value & ""
        txtNome.Text = rs.Fields("nmbenef").Value & ""
        txtNatRend.Text = rs.Fields("natrend").Value & ""
        If Not IsDBNull(rs.Fields("dtfg").Value) Then txtDataFG.Value = rs.Fields("dtfg").Value
        If Not IsDBNull(rs.Fields("dtescrcont").Value) Then txtDataEscrCont.Text = Format(rs.Fields("dtescrcont").Value, "dd/MM/yyyy")
        txtObserv.Text = rs.Fields("observ").Value & ""
        For Each campo In camposValores
            ' The column is found from the box name, as in camposValores. A NULL value leaves the
            ' box at "0,00".
            Dim valor = rs.Fields(campo.Name.Substring(3).ToLower).Value
            If Not IsDBNull(valor) Then campo.Text = Format(valor, "Standard")
        Next
        ' Combo items start with "code - ", so FindString looks for that prefix. When nothing
        ' matches it returns -1, which leaves nothing selected.
        cboTipoProcessoRet.SelectedIndex = cboTipoProcessoRet.FindString(rs.Fields("tpprocret").Value & " - ")
        txtNrProcRet.Text = rs.Fields("nrprocret").Value & ""
        txtNrProc.Text = rs.Fields("nrproc").Value & ""
        cboOrigemRecurso.SelectedIndex = cboOrigemRecurso.FindString(rs.Fields("indorigrec").Value & " - ")
        cboTipoAdv.SelectedIndex = cboTipoAdv.FindString(rs.Fields("tpinscadv").Value & " - ")
        txtNrInscAdv.Text = rs.Fields("nrinscadv").Value & ""
        cboNif.SelectedIndex = cboNif.FindString(rs.Fields("indnif").Value & " - ")
        txtNifBenef.Text = rs.Fields("nifbenef").Value & ""
        txtRelFontPg.Text = rs.Fields("relfontpg").Value & ""
        If Not IsDBNull(rs.Fields("frmtribut").Value) Then cboFormaTributacao.SelectedIndex = classPrincipal.GetSelectedIndexComboBoxDDS(cboFormaTributacao, rs.Fields("frmtribut").Value)
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCodigo.Text.Length > 0 Then Localizar(txtCodigo.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisaSimples()
        End If
    End Sub

    ''' <summary>
    ''' One handler limits all four code and number boxes to integer input.
    ''' </summary>
    Private Sub txtSomenteNumeros_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress, txtCnpj.KeyPress, txtNatRend.KeyPress, txtRelFontPg.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    ''' <summary>
    ''' Collects every problem found, one line each, into mensagem. It returns True only when
    ''' nothing was added.
    ''' </summary>
    Private Function VerificarCamposSalvar(ByRef mensagem As String) As Boolean
        If Not txtMesAno.MaskCompleted Then mensagem &= "O campo mês/ano é obrigatório." & vbCrLf
        If txtCnpj.Text.Trim.Length = 0 Then
            mensagem &= "O campo CNPJ é obrigatório." & vbCrLf
        ElseIf Not validaCnpj(txtCnpj.Text.Trim) Then
            mensagem &= "Número CNPJ inválido!" & vbCrLf
        End If
        If txtNome.Text.Trim.Length = 0 Then mensagem &= "O campo nome é obrigatório." & vbCrLf
        If txtNatRend.Text.Trim.Length = 0 Then mensagem &= "O campo natureza de rendimento é obrigatório." & vbCrLf
        ' Valor reads empty or non-numeric text as 0, so a blank gross value is rejected too.
        If Valor(txtVlrBruto) = 0 Then mensagem &= "O campo valor bruto não pode ser 0,00." & vbCrLf
        ' The bookkeeping date is optional and is only checked once its mask is fully typed.
        If txtDataEscrCont.MaskCompleted AndAlso Not IsDate(txtDataEscrCont.Text) Then mensagem &= "Data da escrituração inválida." & vbCrLf
        Return mensagem.Length = 0
    End Function

    Private Shared Function Valor(ByVal campo As TextBox) As Decimal
        ' Non-numeric text becomes 0D, so the save never fails on conversion. CDec follows the
        ' current culture's number format.
        Return If(IsNumeric(campo.Text), CDec(campo.Text), 0D)
    End Function

    Private Shared Function Codigo(ByVal combo As ComboBox) As Object
        ' Returns only the first character of the combo text, so "2 - ..." gives "2". This assumes
        ' every code is a single digit. With no selection it returns Nothing.
        Return If(combo.SelectedIndex < 0, Nothing, Strings.Left(combo.Text, 1))
    End Function

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Dim mensagem As String = ""
        If Not VerificarCamposSalvar(mensagem) Then
            MsgBox(mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' A result of 2 means the month is closed, and the user is told so. A result of 3 stops
        ' without a message, and any other value lets the save continue.
        Select Case VerificarFechCompetencia(txtMesAno.Text)
            Case 2
                MsgBox("Fechamento da competência já concluída, não é possível prosseguir!", vbExclamation, "Fiscal.Net")
                Exit Sub
            Case 3
                Exit Sub
        End Select

        ' Turns the MM/YYYY mask into YYYYMM, so "03/2024" becomes "2024" & "03", which is
        ' "202403".
        Dim anoMes As String = Strings.Right(txtMesAno.Text, 4) & Strings.Left(txtMesAno.Text, 2)
        ' These 17 values are @p0 to @p16, in the same order as the columns in sql below.
        Dim valores As New List(Of Object) From {
            anoMes, txtCnpj.Text.Trim, txtNome.Text.Trim, txtNatRend.Text.Trim, txtDataFG.Value.Date,
            If(txtDataEscrCont.MaskCompleted, CDate(txtDataEscrCont.Text), Nothing), txtObserv.Text.Trim,
            Codigo(cboTipoProcessoRet), txtNrProcRet.Text.Trim, txtNrProc.Text.Trim, Codigo(cboOrigemRecurso), Codigo(cboTipoAdv),
            txtNrInscAdv.Text.Trim, Codigo(cboNif), txtNifBenef.Text.Trim, txtRelFontPg.Text.Trim,
            If(cboFormaTributacao.SelectedIndex < 0, Nothing, classPrincipal.GetValorComboBoxDDS(cboFormaTributacao))}
        ' MySQL's "SET" form lets this one column list serve both INSERT and UPDATE.
        Dim sql As String = "`pagamento_beneficiario_juridico` SET `ano_mes`=@p0, `cnpjbenef`=@p1, `nmbenef`=@p2, `natrend`=@p3, " &
                            "`dtfg`=@p4, `dtescrcont`=@p5, `observ`=@p6, `tpprocret`=@p7, `nrprocret`=@p8, `nrproc`=@p9, " &
                            "`indorigrec`=@p10, `tpinscadv`=@p11, `nrinscadv`=@p12, `indnif`=@p13, `nifbenef`=@p14, `relfontpg`=@p15, `frmtribut`=@p16"
        For Each campo In camposValores
            ' valores already holds 17 items, so txtVlrBruto gets @p17 and the last value box gets
            ' @p29.
            sql &= ", `" & campo.Name.Substring(3).ToLower & "`=@p" & valores.Count
            valores.Add(Valor(campo))
        Next
        If txtCodigoPrincipal.Text.Length > 0 Then
            ' The id is the last parameter, @p30, appended only for the update.
            sql = "UPDATE " & sql & " WHERE `id`=@p" & valores.Count
            valores.Add(txtCodigoPrincipal.Text)
        Else
            sql = "INSERT INTO " & sql
        End If

        If classMySQL.Executar(sql, True, True, 0, valores.ToArray) Then
            ' The new id is only read after an insert. On update, txtCodigoPrincipal already holds
            ' it.
            If txtCodigoPrincipal.Text.Length = 0 Then txtCodigoPrincipal.Text = getLastInsertID("pagamento_beneficiario_juridico")
            txtCodigo.Text = txtCodigoPrincipal.Text
            ' Runs after both insert and update, once the id is known.
            RegistrarEventoReinf("R-4020 - Pagamentos/créditos a beneficiário pessoa jurídica. - " & txtNome.Text.Trim.ToUpper, txtCodigoPrincipal.Text, anoMes)
            MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")
        End If
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar um registro antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' Deleting is blocked for a closed month in the same way as saving.
        Select Case VerificarFechCompetencia(txtMesAno.Text)
            Case 2
                MsgBox("Fechamento da competência já concluída, não é possível prosseguir!", vbExclamation, "Fiscal.Net")
                Exit Sub
            Case 3
                Exit Sub
        End Select
        If MsgBox("Deseja realmente excluir esse registro?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Excluir registro") = MsgBoxResult.No Then Exit Sub

        classMySQL.Executar("DELETE FROM `pagamento_beneficiario_juridico` WHERE `id`=@p0", True, True, 0, {txtCodigoPrincipal.Text})
        classPrincipal.LimparForm(Me)
        iniciarCamposValores()
        MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
    End Sub
End Class
