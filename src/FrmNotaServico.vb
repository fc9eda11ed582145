Imports ADODB
Imports Modulos

Public Class FrmNotaServico

    ''' <summary>
    ''' These fields hold the constructor arguments until Load copies them into the controls; the
    ''' empty-string defaults let Load tell an absent value from a given one.
    ''' </summary>
    Private iInt_id_nota_entrada As Integer = 0
    Private iString_data_entrada As String = ""
    Private iString_data_nota As String = ""
    Private iString_numero_nota As String = ""
    Private iString_valor_nota As String = ""
    Private iString_cfop_nota As String = ""
    Private iString_chave_nota As String = ""
    Private iString_serie_nota As String = ""
    Private iInt_id_fornecedor As Integer = 0

    Sub New()

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Every parameter is optional, so callers pass whatever they know of the note. The supplier id
    ''' arrives as text and is converted only when non-empty, so "17" becomes 17 and "" leaves it at
    ''' 0.
    ''' </summary>
    Sub New(Optional id_nota_entrada As Integer = 0, _
       Optional data_entrada As String = "", _
       Optional data_nota As String = "", _
       Optional numero_nota As String = "", _
       Optional serie_nota As String = "", _
       Optional valor_nota As String = "", _
       Optional cfop_nota As String = "", _
       Optional chave_nota As String = "", _
       Optional id_fornecedor As String = "")

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione os códigos de inicialização após InitializeComponent().
        iInt_id_nota_entrada = id_nota_entrada
        iString_data_entrada = data_entrada
        iString_data_nota = data_nota
        iString_numero_nota = numero_nota
        iString_serie_nota = serie_nota
        iString_valor_nota = valor_nota
        iString_cfop_nota = cfop_nota
        iString_chave_nota = chave_nota
        If (id_fornecedor <> "") Then iInt_id_fornecedor = id_fornecedor
    End Sub

    ''' <summary>
    ''' An empty stored date skips the assignment, so the date picker keeps its designer value
    ''' instead of receiving "". The id is always written, so txtCodigoPrincipal shows at least "0".
    ''' </summary>
    Private Sub FrmNotaServico_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtCodigoPrincipal.Text = iInt_id_nota_entrada
        If (iString_data_entrada <> "") Then
            txtDataEntrada.Value = iString_data_entrada
        End If
        If (iString_data_nota <> "") Then txtDataNota.Value = iString_data_nota
        txtNumero.Text = iString_numero_nota
        txtSerie.Text = iString_serie_nota
        txtValor.Text = iString_valor_nota
        txtChave.Text = iString_chave_nota
        txtCFOP.Text = iString_cfop_nota
        ' The supplier name shown comes from the fornecedor table via this lookup, not from the
        ' caller.
        localizarFornecedor(iInt_id_fornecedor)
    End Sub

    ''' <summary>
    ''' The search form calls this method by the name given in p2MetodoOrigem, so it must stay
    ''' Public and keep its name. When no row matches, such as id 0, both supplier boxes keep their
    ''' previous text.
    ''' </summary>
    Public Sub localizarFornecedor(ByVal id As Integer)
        Dim strQuery As String = "select * from " & classPrincipal.strBD_Almox & ".fornecedor where id = " & id.ToString
        Dim objPedidos As New ADODB.Recordset
        If classMySQL.Consultar(strQuery, objPedidos, True, True) = True Then
            If objPedidos.RecordCount > 0 Then
                txtIdFornecedor.Text = objPedidos.Fields("id").Value
                txtFornecedor.Text = objPedidos.Fields("nome").Value
            End If
            ' The recordset is closed whenever Consultar returned True, even with zero rows.
            objPedidos.Close()
        End If
    End Sub

    Private Sub btnPesqFornecedor_Click(sender As Object, e As EventArgs) Handles btnPesqFornecedor.Click
        PesquisarFornecedor()
    End Sub
    ''' <summary>
    ''' The search form is shown non-modally with this form as owner, so this method returns before
    ''' any supplier is chosen, and the choice arrives later through localizarFornecedor.
    ''' </summary>
    Private Sub PesquisarFornecedor()
        Dim objFrm As New Apoio.UI.frmPesquisaSimples
        objFrm.p1FormOrigem = Me
        objFrm.p2MetodoOrigem = "localizarFornecedor"
        objFrm.p3Tabela = classPrincipal.strBD_Almox & ".fornecedor"
        objFrm.p5OrdemListagem = "`id`"
        objFrm.p6Colunas = modVariavelPesq.fornecedorPesqP6
        objFrm.p7ColunasLista = modVariavelPesq.fornecedorPesqP7
        objFrm.p8ColunasFiltro = modVariavelPesq.fornecedorPesqP8
        objFrm.Show(Me)
    End Sub

    ''' <summary>
    ''' Every failing rule appends one line ending in vbCrLf to mensagem, and the result is False if
    ''' any rule failed. For example, an empty series plus a 43-character key yields two lines and
    ''' False.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        Dim bln = True
        If (txtSerie.Text.Length <= 0) Then
            bln = False
            mensagem = "O Campo serie é obrigátorio" & vbCrLf
        End If
        If (txtNumero.Text.Length <= 0) Then
            bln = False
            mensagem = mensagem & "O Campo numero é obrigátorio" & vbCrLf
        End If
        If (txtChave.Text.Length > 0 AndAlso Len(txtChave.Text) <> 44) Then
            bln = False
            mensagem = mensagem & "Quantidade de caracteres da chave está inválido !" & vbCrLf
        End If
        ' Like with "*[!0-9]*" matches when any character is not a digit, so "5933" passes and
        ' "59a3" fails.
        If (txtCFOP.Text.Length > 0 AndAlso txtCFOP.Text Like "*[!0-9]*") Then
            bln = False
            mensagem = mensagem & "O Campo CFOP deve conter apenas números" & vbCrLf
        End If
        Return bln
    End Function

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Dim mensagem As String = ""
        ' The confirmation comes first, so answering No returns before validation runs.
        If MsgBox("Deseja realmente alterar essas informações?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Fiscal - Notas de Entradas") = MsgBoxResult.No Then
            Exit Sub
        End If
        If VerificarCampos(mensagem) = False Then
            MsgBox(mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        Dim sql As String
        sql = "UPDATE " & "`" & classPrincipal.strBD_Almox & "`.`entrada_servicos` SET "
        sql = sql & "`data_nf`='" & Format(txtDataNota.Value, "yyyy-MM-dd") & "',"
        ' Backslashes and single quotes are doubled so the typed text stays inside the MySQL
        ' string literal.
        sql = sql & "`serie_nf`='" & Replace(Replace(txtSerie.Text, "\", "\\"), "'", "''") & "',"
        sql = sql & "`numero_nf`='" & Replace(Replace(txtNumero.Text, "\", "\\"), "'", "''") & "',"
        ' An empty CFOP is written as NULL. Otherwise the value goes in unquoted, relying on the
        ' digits-only rule in VerificarCampos.
        sql = sql & "`cfop`=" & IIf(txtCFOP.Text.Length > 0, txtCFOP.Text, "NULL") & ","
        sql = sql & "`chave_eletronica_nf`='" & Replace(Replace(txtChave.Text, "\", "\\"), "'", "''") & "',"
        ' An empty supplier id is written as NULL. Otherwise the id that localizarFornecedor
        ' placed in the box is used.
        sql = sql & "`id_fornecedor`=" & IIf(txtIdFornecedor.Text.Length > 0, txtIdFornecedor.Text, "NULL") & ","
        sql = sql & "`nome_fornecedor`='" & Replace(Replace(txtFornecedor.Text, "\", "\\"), "'", "''") & "'"
        ' The row to update is chosen by the id that Load copied into txtCodigoPrincipal.
        sql = sql & " WHERE `id`=" & txtCodigoPrincipal.Text
        ' The form stays open after both failure and success.
        If classMySQL.Executar(sql, True, True, 0) = False Then
            MsgBox("Problema em salva as alterações.", MsgBoxStyle.Exclamation, "Fiscal")
            Exit Sub
        Else
            MsgBox("Registro atualizado com sucesso.", MsgBoxStyle.Information, "Fiscal")
        End If
    End Sub

    ''' <summary>
    ''' The CFOP and key boxes share the same keystroke handling from classPrincipal.SomenteInteger,
    ''' each passing its own box.
    ''' </summary>
    Private Sub txtCFOP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCFOP.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCFOP, False)
    End Sub

    Private Sub txtChave_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtChave.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtChave, False)
    End Sub

    ''' <summary>
    ''' Load always fills this box, so the message below appears only if the box has been emptied.
    ''' Otherwise the materials form opens modally with the on-screen id, number, series and value.
    ''' </summary>
    Private Sub btMateriais_Click(sender As Object, e As EventArgs) Handles btMateriais.Click
        If (txtCodigoPrincipal.Text.Length > 0) Then
            Dim frm As New FrmAtualizacaoMaterialServico(txtCodigoPrincipal.Text, txtNumero.Text, txtSerie.Text, txtValor.Text)
            frm.ShowDialog()
            Exit Sub
        End If
        MsgBox("Não existe nota de serviço para atualização dos materiais !", MsgBoxStyle.Information, "Atenção")
    End Sub
End Class
