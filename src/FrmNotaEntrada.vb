' Edits an existing incoming invoice record and, when one is stored, its transport details. The
' constructor keeps the passed values in fields, and Load copies them into the controls, then
' fills the supplier name and the transport group from the database. The two search buttons open a
' lookup form that is handed this form and the name of a public lookup method on it. Saving asks
' for confirmation, checks whether a transport row exists, and validates the fields. It then
' updates `entrada`, and updates `entrada_det_transp` only when that row exists.
Imports Modulos
Public Class FrmNotaEntrada
    ''' <summary>
    ''' These fields hold the constructor's values only until Load copies them into the controls;
    ''' saving reads the controls, not these fields.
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
    ''' <summary>
    ''' Only the value 1 checks Chk_ciap in Load; 0 and any other value leave it unchecked.
    ''' </summary>
    Private iInt_ciap As Integer = 0


    ''' <summary>
    ''' With this constructor every field keeps its default, so Load shows id 0 and runs its lookups
    ''' with id 0.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Public Sub New(Optional ByVal id_nota_entrada As Integer = 0, Optional ByVal data_entrada As String = "", Optional ByVal data_nota As String = "", Optional ByVal numero_nota As String = "", Optional ByVal serie_nota As String = "", Optional ByVal valor_nota As String = "", Optional ByVal cfop_nota As String = "", Optional ByVal chave_nota As String = "", Optional ByVal id_fornecedor As String = "", Optional ByVal ciap As Integer = 0)

        ' This call is required by the designer.
        InitializeComponent()
        iInt_id_nota_entrada = id_nota_entrada
        iString_data_entrada = data_entrada
        iString_data_nota = data_nota
        iString_numero_nota = numero_nota
        iString_serie_nota = serie_nota
        iString_valor_nota = valor_nota
        iString_cfop_nota = cfop_nota
        iString_chave_nota = chave_nota
        ' id_fornecedor arrives as text and is converted to Integer on assignment; empty text keeps
        ' the id 0.
        If (id_fornecedor <> "") Then iInt_id_fornecedor = id_fornecedor
        iInt_ciap = ciap

    End Sub

    Private Sub btFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub FrmNotaEntrada_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        carregarModalidade()
        ' The Integer becomes text here, and this box is the WHERE key that both UPDATE statements
        ' in btSalvar_Click use.
        txtCodigoPrincipal.Text = iInt_id_nota_entrada
        ' CDate reads the text with the current culture's date rules; an empty entry date leaves
        ' the picker's own value.
        If iString_data_entrada <> "" Then txtDataEntrada.Value = CDate(iString_data_entrada)
        ' Like the entry date, an empty data_nota (the parameterless constructor) leaves the
        ' picker as it is.
        If iString_data_nota <> "" Then txtDataNota.Value = CDate(iString_data_nota)
        txtNumero.Text = iString_numero_nota
        txtSerie.Text = iString_serie_nota
        txtValor.Text = iString_valor_nota
        txtChave.Text = iString_chave_nota
        txtCFOP.Text = iString_cfop_nota
        ' If no supplier row matches the id, the supplier boxes keep whatever they held.
        localizarFornecedor(iInt_id_fornecedor)
        ' This enables or disables GroupBox4 depending on whether a transport row exists for this
        ' invoice.
        buscarNotaTransporte(iInt_id_nota_entrada)
        If iInt_ciap = 1 Then
            Chk_ciap.Checked = True
        Else
            Chk_ciap.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Método responsável por preencher os componentes com os valores do 
    ''' Fornecedor, após ele ser selecionado na pesquisa.
    ''' </summary>
    Public Sub localizarFornecedor(ByVal id As Integer)
        Dim ssql As String
        ' The id is an Integer, so only digits go into the query text; for example, id 15 gives
        ' `where id = 15`.
        ssql = "select * from " & classPrincipal.strBD_Almox & ".fornecedor where id = " & id & ""

        Dim rcdLocal As New ADODB.Recordset
        ' The recordset is closed only when Consultar returned True.
        If classMySQL.Consultar(ssql, rcdLocal, True, True) = True Then
            ' Only the first row is read; with zero rows the boxes are left unchanged.
            If rcdLocal.RecordCount > 0 Then
                txtIdFornecedor.Text = rcdLocal.Fields("id").Value
                txtFornecedor.Text = rcdLocal.Fields("nome").Value
            End If
            rcdLocal.Close()
        End If

    End Sub
    ''' <summary>
    ''' Metodo responsável por abrir o formulário de 
    ''' pesquisa de Fornecedor.
    ''' </summary>
    Private Sub PesquisarFornecedor()
        Dim frmLocal As New Apoio.UI.frmPesquisaSimples()
        frmLocal.p1FormOrigem = Me
        ' The method is named as plain text, so renaming localizarFornecedor is not caught by the
        ' compiler.
        frmLocal.p2MetodoOrigem = "localizarFornecedor"

        frmLocal.p3Tabela = classPrincipal.strBD_Almox & ".fornecedor"
        frmLocal.p5OrdemListagem = "`id`"
        ' The same three column settings are used by PesquisarTransporte, so both searches list
        ' the same columns.
        frmLocal.p6Colunas = fornecedorPesqP6
        frmLocal.p7ColunasLista = fornecedorPesqP7
        frmLocal.p8ColunasFiltro = fornecedorPesqP8

        ' Show(Me) opens the search as a non-modal window owned by this form, so this method
        ' returns at once.
        frmLocal.Show(Me)
    End Sub

    Private Sub btnPesqFornecedor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPesqFornecedor.Click
        PesquisarFornecedor()
    End Sub

    ''' <summary>
    ''' Reads the transport row for the invoice id and fills the transport boxes from its first row.
    ''' If the query itself fails, GroupBox4 keeps its current enabled state.
    ''' </summary>
    Public Sub buscarNotaTransporte(ByVal id As Integer)
        Dim ssql As String
        ssql = "select * from " & classPrincipal.strBD_Almox & ".entrada_det_transp where id_entrada = " & id & ""

        Dim rcdLocal As New ADODB.Recordset
        If classMySQL.Consultar(ssql, rcdLocal, True, True) = True Then
            If rcdLocal.RecordCount > 0 Then
                GroupBox4.Enabled = True
                ' The carrier's id and name are looked up in the supplier table through
                ' localizartransporte.
                localizartransporte(rcdLocal.Fields("id_transportador").Value)
                txtSerieTransporte.Text = rcdLocal.Fields("serie_transp").Value
                txtNumeroTransporte.Text = rcdLocal.Fields("nr_conhecimento").Value
                txtCFOPTransporte.Text = rcdLocal.Fields("cfop").Value
                cboModelo.Text = rcdLocal.Fields("modalidade").Value
                txtChavetransporte.Text = rcdLocal.Fields("chave_eletronica_transp").Value

            Else
                GroupBox4.Enabled = False
            End If
            rcdLocal.Close()
        End If
    End Sub
    Private Sub btnPesqtransporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPesqtransporte.Click
        PesquisarTransporte()
    End Sub
    ''' <summary>
    ''' Método responsável por abrir o formulário de 
    ''' pesquisa de Fornecedor.
    ''' </summary>
    Private Sub PesquisarTransporte()
        Dim frmLocal As New Apoio.UI.frmPesquisaSimples()
        frmLocal.p1FormOrigem = Me
        frmLocal.p2MetodoOrigem = "localizartransporte"

        ' The transport search lists the supplier table as well; only the method name it is given
        ' differs from PesquisarFornecedor.
        frmLocal.p3Tabela = classPrincipal.strBD_Almox & ".fornecedor"
        frmLocal.p5OrdemListagem = "`id`"
        frmLocal.p6Colunas = fornecedorPesqP6
        frmLocal.p7ColunasLista = fornecedorPesqP7
        frmLocal.p8ColunasFiltro = fornecedorPesqP8

        frmLocal.Show(Me)
    End Sub
    ''' <summary>
    ''' Same steps as localizarFornecedor, but it fills the transport carrier boxes.
    ''' </summary>
    Public Sub localizartransporte(ByVal id As Integer)
        Dim ssql As String
        ssql = "select * from " & classPrincipal.strBD_Almox & ".fornecedor where id = " & id & ""

        Dim rcdLocal As New ADODB.Recordset
        If classMySQL.Consultar(ssql, rcdLocal, True, True) = True Then
            If rcdLocal.RecordCount > 0 Then
                txtIdTransporte.Text = rcdLocal.Fields("id").Value
                txtTransporte.Text = rcdLocal.Fields("nome").Value
            End If
            rcdLocal.Close()
        End If

    End Sub
    Private Sub carregarModalidade()
        ' Clearing first keeps the two entries from being added twice if this runs again.
        cboModelo.Items.Clear()
        cboModelo.Items.Add("CIF")
        cboModelo.Items.Add("FOB")
    End Sub
    ''' <summary>
    ''' Starts as True, and each failed check sets False and adds one line to mensagem. Every check
    ''' runs, so the message lists all problems at once. The serie check assigns instead of
    ''' appending, so it drops any text mensagem already held.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String, ByVal retornoTransporte As Boolean) As Boolean
        VerificarCampos = True


        If Not txtSerie.Text.Length > 0 Then
            VerificarCampos = False
            mensagem = "O Campo serie é obrigátorio" & vbNewLine
        End If
        If Not txtNumero.Text.Length > 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O Campo numero é obrigátorio" & vbNewLine
        End If
        If Not txtCFOP.Text.Length > 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O Campo CFOP é obrigátorio" & vbNewLine
        End If

        If Not txtChave.Text.Length > 0 Then

            VerificarCampos = False
            mensagem = mensagem & "O Campo chave é obrigátorio" & vbNewLine

        Else

            ' The key must be exactly 44 characters; for example, 43 characters adds the length
            ' message, while an empty box adds only the required-field message.
            If (Len(txtChave.Text) <> 44) Then
                VerificarCampos = False
                mensagem = mensagem & "Quantidade de caracteres da chave está inválido !" & vbNewLine

            End If
        End If

        ' The transport fields are checked only when btSalvar_Click found a transport row.
        If retornoTransporte Then

            If Not txtSerieTransporte.Text.Length > 0 Then
                VerificarCampos = False
                mensagem = mensagem & "O Campo serie da nota de transporte é obrigátorio" & vbNewLine
            End If
            If Not txtNumeroTransporte.Text.Length > 0 Then
                VerificarCampos = False
                mensagem = mensagem & "O Campo numero da nota de transporte é obrigátorio" & vbNewLine
            End If
            If Not txtCFOPTransporte.Text.Length > 0 Then
                VerificarCampos = False
                mensagem = mensagem & "O Campo CFOP da nota de transporte é obrigátorio" & vbNewLine
            End If

            If Not txtChavetransporte.Text.Length > 0 Then

                VerificarCampos = False
                mensagem = mensagem & "O Campo chave da nota de transporte é obrigátorio" & vbNewLine

            Else

                If (Len(txtChavetransporte.Text) <> 44) Then
                    VerificarCampos = False
                    mensagem = mensagem & "Quantidade de caracteres da chave da nota de transporte está inválido !" & vbNewLine

                End If
            End If
            If Not cboModelo.Text.Length > 0 Then
                VerificarCampos = False
                mensagem = mensagem & "O Campo modalidade da nota de transporte é obrigátorio" & vbNewLine
            End If
        End If

    End Function
    ''' <summary>
    ''' Escapa um texto para uso entre aspas simples no SQL.
    ''' </summary>
    Private Function EscaparSql(ByVal valor As String) As String
        ' Backslashes are doubled and single quotes are doubled, so for example a'b\c becomes
        ' a''b\\c inside the quoted SQL literal.
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function
    Private Sub btSalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Dim ssql As String
        Dim smsg As String = ""
        Dim retornoTransporte As Boolean = False
        Dim resposta As Integer

        ' Answering No leaves without validating or writing anything.
        resposta = MsgBox("Deseja realmente alterar essas informações?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Fiscal - Notas de Entradas")
        If resposta = vbNo Then Exit Sub

        ' The box text is converted to Integer for the call. Existence is queried again at save
        ' time rather than read from GroupBox4's state.
        temNotaTransporte(txtCodigoPrincipal.Text, retornoTransporte)

        If Not VerificarCampos(smsg, retornoTransporte) Then
            MsgBox(smsg, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub

        End If


        ssql = "UPDATE `" & classPrincipal.strBD_Almox & "`.`entrada` SET "
        ' The date is formatted as yyyy-MM-dd from the picker; for example, 5 March 2024 becomes
        ' '2024-03-05'.
        ssql = ssql & "`data_nf`='" & Format(txtDataNota.Value, "yyyy-MM-dd") & "',"
        ssql = ssql & "`serie_nf`='" & EscaparSql(txtSerie.Text) & "',"
        ssql = ssql & "`numero_nf`='" & EscaparSql(txtNumero.Text) & "',"
        ' Val reads the leading number from the text, for example Val("5102") gives 5102, and the
        ' value is written unquoted.
        ssql = ssql & "`cfop`=" & Val(txtCFOP.Text) & ","
        If Chk_ciap.Checked = True Then
            ssql = ssql & "`ciap` = 1,"
        Else
            ssql = ssql & "`ciap` = 0,"
        End If
        ssql = ssql & "`chave_eletronica_nf`='" & EscaparSql(txtChave.Text) & "',"

        ' The id is written unquoted, so the box holds the numeric id that localizarFornecedor
        ' filled in, or is empty and writes NULL. The box is disabled and cannot be typed into.
        ssql = ssql & "`id_fornecedor`=" & IIf(txtIdFornecedor.Text.Length > 0, txtIdFornecedor.Text, "NULL") & ","
        ssql = ssql & "`nome_fornecedor`='" & EscaparSql(txtFornecedor.Text) & "'"

        ' Every row whose id equals the value in txtCodigoPrincipal is updated.
        ssql = ssql & " WHERE `id`=" & txtCodigoPrincipal.Text

        ' If this update fails, the transport update is skipped and no success message appears.
        If Not classMySQL.Executar(ssql, True, True, 0) Then
            MsgBox("Problema em salva as alterações.", MsgBoxStyle.Exclamation, "Fiscal")
            Exit Sub
        End If

        If retornoTransporte Then
            ' This updates every `entrada_det_transp` row linked to this invoice id, not just the
            ' first row that buscarNotaTransporte showed.
            ssql = "UPDATE `" & classPrincipal.strBD_Almox & "`.`entrada_det_transp` SET "
            ssql = ssql & "`modalidade`='" & EscaparSql(cboModelo.Text) & "',"

            ssql = ssql & "`serie_transp`='" & EscaparSql(txtSerieTransporte.Text) & "',"
            ssql = ssql & "`nr_conhecimento`='" & EscaparSql(txtNumeroTransporte.Text) & "',"
            ssql = ssql & "`cfop`=" & Val(txtCFOPTransporte.Text) & ","
            ssql = ssql & "`chave_eletronica_transp`='" & EscaparSql(txtChavetransporte.Text) & "',"
            ' The carrier id is written unquoted straight from txtIdTransporte, which
            ' localizartransporte filled.
            ssql = ssql & "`id_transportador`=" & txtIdTransporte.Text & ","
            ssql = ssql & "`nome`='" & EscaparSql(txtTransporte.Text) & "'"

            ssql = ssql & " WHERE `id_entrada`=" & txtCodigoPrincipal.Text

            If Not classMySQL.Executar(ssql, True, True, 0) Then
                MsgBox("Problema em salva as alterações transportes.", MsgBoxStyle.Exclamation, "Fiscal")
                Exit Sub
            End If
        End If

        ' Reached only when the invoice update succeeded and, if a transport row exists, the
        ' transport update succeeded too.
        MsgBox("Registro atualizado com sucesso.", MsgBoxStyle.Information, "Fiscal")

    End Sub

    Private Sub txtCFOP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCFOP.KeyPress
        ' Each keystroke in the CFOP box is passed with the box to classPrincipal.SomenteInteger,
        ' as is done for the other three numeric boxes.
        classPrincipal.SomenteInteger(e.KeyChar, txtCFOP, False)
    End Sub

    Private Sub txtChave_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChave.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtChave, False)
    End Sub
    ''' <summary>
    ''' Sets retornoTransporte to True only when the query succeeds and returns at least one row.
    ''' </summary>
    Public Sub temNotaTransporte(ByVal id As Integer, ByRef retornoTransporte As Boolean)

        Dim ssql As String
        ssql = "select * from " & classPrincipal.strBD_Almox & ".entrada_det_transp where id_entrada = " & id & ""

        Dim rcdLocal As New ADODB.Recordset
        ' Reset first, so a failed query reports that no transport row exists.
        retornoTransporte = False
        If classMySQL.Consultar(ssql, rcdLocal, True, True) = True Then
            If rcdLocal.RecordCount > 0 Then
                retornoTransporte = True
            End If
            rcdLocal.Close()
        End If

    End Sub

    Private Sub txtCFOPTransporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCFOPTransporte.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCFOPTransporte, False)
    End Sub

    Private Sub txtChavetransporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChavetransporte.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtChavetransporte, False)
    End Sub
End Class
