' A form that keeps the `config_m105` rows whose `nat_base_credito` is 9. It lists them in a grid,
' inserts one row per competence (month/year), and deletes the row selected in the grid. The form
' load and every successful save or delete call carregarLista to rebuild the grid from the
' database, and the save and delete paths then call limparCampos. Salvar runs VerificarCampos,
' parses the value, turns the MMYYYY input into a YYYYMM integer, and lets VerificarCodigo reject
' a duplicate competence before it inserts. The account fields are filled when the search form
' calls back into localizarConta with the chosen id.
Imports Apoio.UI
Imports Modulos
Imports ADODB
Imports System.Globalization

Public Class FrmCadastroImobilizado
    Private Sub btFechar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub FrmCadastroImobilizado_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Call carregarLista()
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Call Salvar()
    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        If dgvBloco1.Rows.Count > 0 Then
            ' Column 2 holds the raw YYYYMM `ano_mes`, not the MM/YYYY shown in column 0, so it
            ' can go straight into the WHERE clause.
            Dim mesAno As String = dgvBloco1.Item(2, dgvBloco1.CurrentRow.Index).Value
            Dim strSQL As String = "DELETE FROM `config_m105` WHERE `ano_mes`=" & mesAno & " AND `nat_base_credito` = 9"
            If classMySQL.Executar(strSQL, True, True, 0) Then
                MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
                Call carregarLista()
                Call limparCampos()
            End If
        Else
            MsgBox("Não existe itens para exclusão !", MsgBoxStyle.Information, "Atenção")
        End If
    End Sub

    Private Sub limparCampos()
        txtMesAno.Text = ""
        txtValor.Text = ""
        txtIdConta.Text = ""
        txtConta.Text = ""
        txtDescricao.Text = ""
    End Sub

    Private Sub carregarLista()
        Dim oFrmAguarde As New frmAguarde
        Dim strSQL As String
        Dim objRS As New Recordset
        ' The form stays disabled while the wait form is shown, and it is re-enabled below whether
        ' or not the query succeeds.
        Me.Enabled = False
        oFrmAguarde.Show(Me)

        ' The grid is cleared first so that reloading after a save or delete does not append
        ' duplicate rows.
        dgvBloco1.Rows.Clear()

        strSQL = "SELECT * FROM `config_m105` WHERE `nat_base_credito` = 9 ORDER BY `ano_mes`"
        If classMySQL.Consultar(strSQL, objRS, True, True) Then
            Do While Not objRS.EOF
                ' `ano_mes` is stored as YYYYMM, so 202403 is shown as "03/2024": characters 5–6,
                ' a slash, then characters 1–4.
                Dim anoMes As String = Mid(objRS.Fields("ano_mes").Value, 5, 2) & "/" & _
                Mid(objRS.Fields("ano_mes").Value, 1, 4)
                ' The column order matters: display date, formatted value, raw `ano_mes`, account,
                ' description, account id. btExcluir reads column index 2.
                dgvBloco1.Rows.Add(anoMes, _
                                   Format(objRS.Fields("valor_base").Value, "Standard"), _
                                   objRS.Fields("ano_mes").Value, _
                                   objRS.Fields("conta").Value, _
                                   objRS.Fields("descricao_conta").Value, _
                                   objRS.Fields("id_conta").Value _
                                   )
                objRS.MoveNext()
            Loop
            dgvBloco1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            objRS.Close()
        End If
        Me.Enabled = True
        oFrmAguarde.Close()
    End Sub

    Private Sub txtValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtValor, False)
    End Sub

    Private Sub Salvar()
        Dim strMensagem As String
        Dim strSQL As String
        Dim mesano As Integer
        Dim valorBase As Decimal

        strMensagem = ""
        If Not VerificarCampos(strMensagem) Then
            MsgBox(strMensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        ' A comma is replaced by a dot and the text is parsed with the invariant culture, so
        ' "1500,50" becomes 1500.50.
        If Not Decimal.TryParse(Replace(txtValor.Text.Trim, ",", "."), NumberStyles.Float, CultureInfo.InvariantCulture, valorBase) Then
            MsgBox("O Campo valor é inválido.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        ' The competence is typed as MMYYYY. For "032024", "2024" & "03" gives "202403", which is
        ' converted to the Integer 202403.
        mesano = Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)

        strMensagem = ""
        If Not VerificarCodigo(strMensagem) Then
            MsgBox(strMensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        Else

            strSQL = "INSERT INTO `config_m105` SET "
            strSQL &= "`ano_mes`=" & mesano & ","
            ' The invariant culture keeps a dot as the decimal separator in the SQL text whatever
            ' the machine's locale.
            strSQL &= "`valor_base`=" & valorBase.ToString(CultureInfo.InvariantCulture) & ","
            strSQL &= "`conta`='" & Replace(txtConta.Text.Trim, "'", "''") & "',"
            ' An empty account id is stored as NULL; otherwise the box text is written as it
            ' stands.
            strSQL &= "`id_conta`=" & If(txtIdConta.Text.Trim = "", "NULL", txtIdConta.Text) & ","
            strSQL &= "`descricao_conta`='" & Replace(txtDescricao.Text.Trim, "'", "''") & "',"
            strSQL &= "`nat_base_credito`=9"

            If classMySQL.Executar(strSQL, True, True, 0) Then
                MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")
                Call carregarLista()
                Call limparCampos()
            End If
        End If
    End Sub

    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        VerificarCampos = True
        ' The competence must be at least six characters long and numeric. Its month part is not
        ' range-checked here.
        If txtMesAno.Text.Length < 6 OrElse Not IsNumeric(txtMesAno.Text) Then
            VerificarCampos = False
            ' Later checks append their messages to this one, so all problems are reported in one
            ' box.
            mensagem = "O Campo competência é obrigátorio." & vbCrLf
        End If
        If txtValor.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O Campo valor é obrigátorio." & vbCrLf
        ElseIf txtValor.Text = 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O Campo valor não pode ser 0,00 (zero)." & vbCrLf
        End If
    End Function

    Private Function VerificarCodigo(ByRef mensagem As String) As Boolean
        VerificarCodigo = True
        Dim rst As New Recordset

        Dim periodo As Integer
        Dim strSQL As String

        ' This builds the same YYYYMM integer as Salvar, so the lookup matches the key about to be
        ' inserted.
        periodo = Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)

        strSQL = "SELECT `ano_mes` FROM `config_m105` WHERE `ano_mes` = " & periodo & " AND `nat_base_credito` = 9"
        classMySQL.Consultar(strSQL, rst, True, True)
        ' Any existing row for this competence with `nat_base_credito` 9 blocks the insert.
        If rst.RecordCount > 0 Then
            VerificarCodigo = False
            mensagem = "Existe um registro cadastrado com essa competência."
        End If
        rst.Close()
    End Function

    Private Sub btnPesqConta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPesqConta.Click
        PesquisarConta()
    End Sub

    Private Sub PesquisarConta()
        Dim oFrmPesquisaSimples As New frmPesquisaSimples
        oFrmPesquisaSimples.p1FormOrigem = Me
        ' The search form receives this form and the name of the method to call with the selected
        ' id.
        oFrmPesquisaSimples.p2MetodoOrigem = "localizarConta"
        oFrmPesquisaSimples.p3Tabela = classPrincipal.strBD_PlanoContas & ".plano_contas"
        oFrmPesquisaSimples.p5OrdemListagem = "`id`"
        oFrmPesquisaSimples.p6Colunas = contaPesqP6
        oFrmPesquisaSimples.p7ColunasLista = contaPesqP7
        oFrmPesquisaSimples.p8ColunasFiltro = contaPesqP8
        oFrmPesquisaSimples.Show(Me)
    End Sub

    ''' <summary>
    ''' The search form calls this with the chosen id. The fields are cleared first, so an id with
    ''' no match leaves all three empty.
    ''' </summary>
    Public Sub localizarConta(ByVal id As Integer)
        Dim strConta As String = "select conta, descricao from " & classPrincipal.strBD_PlanoContas & ".plano_contas where id = " & id
        Dim rstConta As New ADODB.Recordset

        txtIdConta.Text = ""
        txtConta.Text = ""
        txtDescricao.Text = ""

        If classMySQL.Consultar(strConta, rstConta, True, True) Then
            If rstConta.RecordCount > 0 Then
                txtIdConta.Text = id
                txtConta.Text = CStr(rstConta.Fields("conta").Value)
                txtDescricao.Text = CStr(rstConta.Fields("descricao").Value)
            End If
            rstConta.Close()
        End If
    End Sub


End Class
