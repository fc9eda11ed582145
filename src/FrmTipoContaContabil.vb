' Maintains a table of account types, each copying an id, code and description from the chart of
' accounts held in another database. On load the form creates the tipo_conta table if it is
' absent, then fills the grid. The user picks an account through the search form, which receives
' this form and the name localizarConta; that method then fills the three text boxes from
' plano_contas. Saving validates the fields, rejects an id already present, inserts the row, then
' reloads the grid and clears the fields; deleting removes the selected row's id and refreshes the
' same way.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Apoio.UI
Imports ADODB
Public Class FrmTipoContaContabil
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btnPesqConta_Click(sender As System.Object, e As System.EventArgs) Handles btnPesqConta.Click
        PesquisarConta()
    End Sub

    Private Sub PesquisarConta()
        ' Pesquisar Contas Contábeis 
        Dim frmP As New frmPesquisaSimples
        frmP.p1FormOrigem = Me
        frmP.p2MetodoOrigem = "localizarConta"
        ' Qualified with the database name in strBD_PlanoContas, unlike the tipo_conta queries,
        ' which run unqualified against the current database.
        frmP.p3Tabela = strBD_PlanoContas & ".plano_contas"
        frmP.p5OrdemListagem = "`id`"
        ' variávels de campos do banco
        frmP.p6Colunas = contaPesqP6
        frmP.p7ColunasLista = contaPesqP7
        frmP.p8ColunasFiltro = contaPesqP8
        frmP.Show(Me)
    End Sub


    ''' <summary>
    ''' Public, with the name given to the search form in p2MetodoOrigem. The fields are cleared
    ''' first, so an id with no matching row leaves all three empty instead of keeping values from
    ''' an earlier pick.
    ''' </summary>
    Public Sub localizarConta(ByVal id As Integer)
        Dim varSQL As String = "select conta, descricao from " & strBD_PlanoContas & ".plano_contas where id = " & id
        Dim rsConta As New Recordset
        txtIdConta.Text = ""
        txtConta.Text = ""
        txtDescricao.Text = ""
        If Consultar(varSQL, rsConta, True, True) Then
            If rsConta.RecordCount > 0 Then
                txtIdConta.Text = id
                txtConta.Text = CStr(rsConta.Fields("conta").Value)
                txtDescricao.Text = CStr(rsConta.Fields("descricao").Value)
            End If
            rsConta.Close()
        End If
    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        If dgvBloco1.Rows.Count > 0 Then
            ' Column 0 holds the id, because carregarLista adds id, conta and descricao in that
            ' order.
            Dim id As Integer = dgvBloco1.Item(0, dgvBloco1.CurrentRow.Index).Value
            If Executar("delete from tipo_conta where id=" & id, True, True, 0) Then
                MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
            End If
            ' The grid is reloaded and the fields cleared whether or not the delete succeeded.
            carregarLista()
            limparCampos()
        Else
            MsgBox("Não existe itens para exclusão !", MsgBoxStyle.Information, "Atenção")
        End If
    End Sub

    Private Sub limparCampos()
        txtIdConta.Text = ""
        txtConta.Text = ""
        txtDescricao.Text = ""
    End Sub

    Private Sub carregarLista()
        Dim aguarde As New frmAguarde
        Dim varSQL As String
        Dim rsLista As New Recordset
        ' The form stays disabled while the wait window shows and is enabled again at the end; the
        ' rows are cleared before filling so that a reload does not duplicate them.
        Me.Enabled = False
        aguarde.Show(Me)

        dgvBloco1.Rows.Clear()

        varSQL = "SELECT * FROM `tipo_conta` ORDER BY `id`"

        If Consultar(varSQL, rsLista, True, True) Then
            Do While Not rsLista.EOF
                dgvBloco1.Rows.Add(rsLista.Fields("id").Value, _
                    rsLista.Fields("conta").Value, _
                    rsLista.Fields("descricao").Value)
                rsLista.MoveNext()
            Loop
            ' Full-row selection is set only when the query succeeds.
            dgvBloco1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            rsLista.Close()
        End If

        Me.Enabled = True
        aguarde.Close()
    End Sub

    Private Sub criarTabelaTipoConta()
        Dim varSQL As String = "CREATE TABLE `tipo_conta` ( " & vbNewLine
        varSQL &= "`id` bigint(20) NOT NULL, " & vbNewLine
        varSQL &= "`conta` varchar(25) NULL DEFAULT NULL, " & vbNewLine
        varSQL &= "`descricao` varchar(255) NULL DEFAULT NULL, " & vbNewLine
        ' The id has no auto-increment, so the code typed into txtIdConta becomes the primary key.
        varSQL &= "PRIMARY KEY (`id`))" & vbNewLine

        Executar(varSQL, True, True, 0)
    End Sub


    Private Sub FrmTipoContaContabil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This check must come before carregarLista, whose SELECT reads tipo_conta.
        If Not VerificaSeExisteTabela("tipo_conta", "") Then
            criarTabelaTipoConta()
        End If
        carregarLista()
    End Sub

    '--------------
    ' FUNÇÃO SALVAR
    '--------------
    Private Sub Salvar()
        Dim msgAviso As String = ""
        If Not VerificarCampos(msgAviso) Then
            MsgBox(msgAviso, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        msgAviso = ""
        ' VerificarCampos has already ensured txtIdConta is not empty, so VerificarCodigo's query
        ' has an id to compare.
        If Not VerificarCodigo(msgAviso) Then
            MsgBox(msgAviso, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        Dim varSQL As String = "INSERT INTO `tipo_conta` SET "
        ' The id is written unquoted, as typed. In conta and descricao, each backslash and each
        ' single quote is doubled, so the text stays inside its quoted MySQL string.
        varSQL &= "`id`=" & txtIdConta.Text & ","
        varSQL &= "`conta`='" & Replace(Replace(txtConta.Text.Trim, "\", "\\"), "'", "''") & "',"
        varSQL &= "`descricao`='" & Replace(Replace(txtDescricao.Text.Trim, "\", "\\"), "'", "''") & "'"

        If Executar(varSQL, True, True, 0) Then
            MsgBox("Conta configurada com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")
            carregarLista()
            limparCampos()
        End If
    End Sub
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        VerificarCampos = True
        ' Because of the ElseIf, an empty id hides the conta message. For example, with all three
        ' fields empty, the message has two lines: the código line and the descrição line.
        If txtIdConta.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = "O Campo código é obrigátorio" & vbNewLine
        ElseIf txtConta.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem &= "O Campo conta é obrigátorio" & vbNewLine
        End If
        If txtDescricao.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem &= "O Campo descrição é obrigátorio" & vbNewLine
        End If
    End Function
    Private Function VerificarCodigo(ByRef mensagem As String) As Boolean
        ' Returns True when the query itself fails, so only a row that is actually found blocks
        ' the save.
        VerificarCodigo = True
        Dim rsCod As New Recordset
        Dim varSQL As String = "SELECT `id` FROM `tipo_conta` WHERE `id` = " & txtIdConta.Text
        If Consultar(varSQL, rsCod, True, True) Then
            If rsCod.RecordCount > 0 Then
                VerificarCodigo = False
                mensagem = "Existe uma conta cadastrada com esse código"
            End If
            rsCod.Close()
        End If
    End Function

    '----------------------------------------------------------
    ' EVENTO PARA EXECUTAR A FUNÇÃO SALVAR
    '----------------------------------------------------------
    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

End Class
