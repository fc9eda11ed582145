' Maintains the `tipo_cliente` table: it lists its rows in a grid, inserts new ones and deletes
' the selected one. Loading the form fills the grid through carregarLista. Saving checks that both
' fields are filled, then that the code is numeric and not already used, before inserting. The
' search button opens a lookup form that is told to return through localizarCliente, which fills
' the two text boxes from the `consum` table. After each successful insert or delete, the grid is
' reloaded and the fields are cleared.
Imports System.Data.OleDb
Imports ADODB
Imports Modulos
Public Class FrmCadastroTipoCliente

    Private Sub btFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub FrmCadastroTipoCliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        carregarLista()
    End Sub
    Private Sub carregarLista()

        Dim frmAguarde As New Apoio.UI.frmAguarde
        Dim strSQL As String
        Dim rs As New Recordset

        ' The form is disabled while the wait window shows, and it is enabled again at the end
        ' whether or not the query succeeded.
        Me.Enabled = False
        frmAguarde.Show(Me)
        dgvBloco1.Rows.Clear()

        strSQL = "SELECT * FROM `tipo_cliente` ORDER BY `id`"
        If classMySQL.Consultar(strSQL, rs, True, True) Then
            Do While Not rs.EOF
                ' Columns are filled by position, so column 0 holds the id that btExcluir_Click
                ' reads back.
                dgvBloco1.Rows.Add(rs.Fields("id").Value, rs.Fields("descricao").Value)
                rs.MoveNext()
            Loop

            dgvBloco1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            rs.Close()
        End If

        Me.Enabled = True
        frmAguarde.Close()
    End Sub
    Private Sub limparCampos()
        txtIdCliente.Text = ""
        txtCliente.Text = ""
    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        If dgvBloco1.Rows.Count > 0 Then
            Dim iId As Integer
            Dim strDelete As String
            ' The id comes from the first cell of the current row, not from the text boxes.
            iId = dgvBloco1.Rows(dgvBloco1.CurrentRow.Index).Cells(0).Value
            strDelete = "delete from tipo_cliente where id=" & iId
            ' When Executar returns False, the method exits and the grid and fields stay
            ' unchanged.
            If Not classMySQL.Executar(strDelete, True, True, 0) Then Exit Sub
            MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
            carregarLista()
            limparCampos()
        Else
            MsgBox("Não existe itens para exclusão !", MsgBoxStyle.Information, "Atenção")
            Exit Sub
        End If
    End Sub
    Private Sub Salvar()
        Dim strMSMCliente As String = ""
        ' The checks run in order and the first failure stops the save.
        If Not VerificarCampos(strMSMCliente) Then
            MsgBox(strMSMCliente, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        Dim strMSMCodigo As String = ""
        If Not VerificarCodigo(strMSMCodigo) Then
            MsgBox(strMSMCodigo, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        Dim sSQL As String = "INSERT INTO `tipo_cliente` SET "
        ' The id goes in unquoted because VerificarCodigo has already confirmed it parses as an
        ' Integer. In the description, single quotes are doubled, so O'Brien becomes O''Brien.
        sSQL &= "`id`=" & txtIdCliente.Text & ","
        sSQL &= "`descricao`=" & "'" & Replace(txtCliente.Text.Trim, "'", "''") & "'"
        If Not classMySQL.Executar(sSQL, True, True, 0) Then Exit Sub
        MsgBox("Cliente configurado com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")
        carregarLista()
        limparCampos()

    End Sub
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        Dim resultado As Boolean = True

        ' Because of ElseIf, only one message is produced. If both fields are empty, only the code
        ' message is shown.
        If txtIdCliente.Text.Length <= 0 Then
            resultado = False
            mensagem = "O Campo código é obrigátorio" & vbCrLf
        ElseIf txtCliente.Text.Length <= 0 Then
            resultado = False
            mensagem = mensagem & "O Campo forncedor é obrigátorio" & vbCrLf
        End If

        VerificarCampos = resultado

    End Function
    Private Function VerificarCodigo(ByRef mensagem As String) As Boolean
        Dim result As Boolean = True
        Dim tTabela As New Recordset
        Dim strSql As String
        Dim iCodigo As Integer
        If Not Integer.TryParse(txtIdCliente.Text, iCodigo) Then
            mensagem = "O Campo código deve ser numérico"
            Return False
        End If
        ' The query uses the parsed value rather than the raw text, so " 7" is queried as 7.
        strSql = "SELECT `id` FROM `tipo_cliente` WHERE `id` = " & iCodigo

        ' The result of Consultar is ignored, and RecordCount is read either way.
        classMySQL.Consultar(strSql, tTabela, True, True)

        ' Any matching row means the id is already taken. The recordset is closed only when no
        ' match is found.
        If tTabela.RecordCount > 0 Then
            result = False
            mensagem = "Existe um cliente cadastrado com esse código"
        Else
            tTabela.Close()
        End If

        Return result

    End Function
    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub btnPesqCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesqCliente.Click
        PesquisarCliente()
    End Sub

    Private Sub PesquisarCliente()
        Dim tFormulario As New Apoio.UI.frmPesquisaSimples
        tFormulario.p1FormOrigem = Me
        ' The lookup form is given this method's name as a string, so it must match
        ' localizarCliente.
        tFormulario.p2MetodoOrigem = "localizarCliente"
        tFormulario.p3Tabela = classPrincipal.strBD_Faturamento + ".consum"
        tFormulario.p5OrdemListagem = "`consreg`"
        tFormulario.p6Colunas = modVariavelPesq.clientePesqP6
        tFormulario.p7ColunasLista = modVariavelPesq.clientePesqP7
        tFormulario.p8ColunasFiltro = modVariavelPesq.clientePesqP8
        tFormulario.Show(Me)

    End Sub

    'RETORNO DA PESQUISA
    Public Sub localizarCliente(ByVal id As Integer)
        ' The consreg of the chosen client becomes the code in txtIdCliente, so it is what Salvar
        ' inserts as the id.
        Dim strSQL As String = ("select consreg, nome from " & classPrincipal.strBD_Faturamento & ".consum where consreg = " & id)
        Dim tCliente As New Recordset

        If classMySQL.Consultar(strSQL, tCliente, True, True) Then
            ' If no row matches, both text boxes keep their previous values.
            If tCliente.RecordCount > 0 Then
                txtIdCliente.Text = tCliente.Fields("consreg").Value
                txtCliente.Text = tCliente.Fields("nome").Value
            End If
            tCliente.Close()
        End If
    End Sub

End Class
