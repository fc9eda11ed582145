''' <summary>
''' Maintains the config_conta_poste table, which links a supplier from the fornecedor table to an
''' account from plano_contas, with at most one row per supplier as enforced by VerificarCodigo
''' before each insert. Two lookup buttons open a shared search form that is given this form and, as
''' a string, the name of a public method (localizarConta or localizarFornecedor) that fills the
''' text boxes from a chosen id. Saving validates the boxes, rejects a supplier that already has a
''' row, inserts, then reloads the grid and clears the boxes. Deleting reads the supplier id from
''' column 0 of the current grid row and removes that supplier's row.
''' </summary>
Public Class FrmConfiguracaoContaPoste
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btnPesqConta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesqConta.Click
        PesquisarConta()
    End Sub

    Private Sub PesquisarConta()
        Dim frmPP As New Apoio.UI.frmPesquisaSimples
        frmPP.p1FormOrigem = Me
        ' The callback is named by a string, so renaming localizarConta without changing this
        ' value leaves the two out of step.
        frmPP.p2MetodoOrigem = "localizarConta"
        frmPP.p3Tabela = Modulos.classPrincipal.strBD_PlanoContas & ".plano_contas"
        frmPP.p5OrdemListagem = "`id`"
        frmPP.p6Colunas = contaPesqP6
        frmPP.p7ColunasLista = contaPesqP7
        frmPP.p8ColunasFiltro = contaPesqP8

        frmPP.Show(Me)
    End Sub

    ''' <summary>
    ''' Receives a plano_contas id and fills the account boxes from it; that id is later inserted as
    ''' the `id` column of config_conta_poste.
    ''' </summary>
    Public Sub localizarConta(ByVal id As Integer)
        Dim strPesq As String
        Dim rsCta As New ADODB.Recordset

        strPesq = "select conta, descricao from " & Modulos.classPrincipal.strBD_PlanoContas & ".plano_contas where id = " & id

        ' Cleared before the query so that an id with no matching row leaves all three boxes
        ' empty, which VerificarCampos then rejects.
        txtIdConta.Text = ""
        txtConta.Text = ""
        txtDescricao.Text = ""

        If Modulos.classMySQL.Consultar(strPesq, rsCta, True, True) Then
            If rsCta.RecordCount > 0 Then
                txtIdConta.Text = id
                txtConta.Text = rsCta.Fields("conta").Value
                txtDescricao.Text = rsCta.Fields("descricao").Value
            End If
            rsCta.Close()
        End If

    End Sub

    Private Sub btSalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub
    ''' <summary>
    ''' The order matters: field validation first, then the duplicate-supplier check, and only then
    ''' the insert; any failure returns early with the boxes still filled.
    ''' </summary>
    Private Sub Salvar()
        Dim msm As String = ""
        If Not VerificarCampos(msm) Then
            MsgBox(msm, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        Dim strInsert As String

        msm = ""
        If VerificarCodigo(msm) Then

            strInsert = "INSERT INTO `config_conta_poste` SET "
            strInsert &= "`id`=" & txtIdConta.Text & ","
            strInsert &= "`id_fornecedor`=" & txtIdFornecedor.Text & ","
            strInsert &= "`nome_fornecedor`='" & Replace(txtFornecedor.Text.Trim, "'", "''") & "',"
            strInsert &= "`conta`='" & Replace(txtConta.Text.Trim, "'", "''") & "',"
            strInsert &= "`descricao`='" & Replace(txtDescricao.Text.Trim, "'", "''") & "'"

            ' On a failed insert the routine returns silently, so the grid is not reloaded and the
            ' entered values stay for another try.
            If Not Modulos.classMySQL.Executar(strInsert, True, True, 0) Then
                Exit Sub
            End If
            MsgBox("Conta configurada com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")
            carregarLista()
            limparCampos()
        Else

            MsgBox(msm, MsgBoxStyle.Exclamation, "Informação requerida")

        End If
    End Sub

    ''' <summary>
    ''' Builds one message of all problems found, one line each; the ElseIf pairs report a missing
    ''' account text only when its id is present, and likewise for the supplier name. With every box
    ''' empty, the result has three lines: code, description, code.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        VerificarCampos = True

        If txtIdConta.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = "O Campo código é obrigátorio" & vbNewLine
        ElseIf txtConta.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O Campo conta é obrigátorio" & vbNewLine
        End If

        If txtDescricao.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O Campo descrição é obrigátorio" & vbNewLine
        End If

        If txtIdFornecedor.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O Campo código é obrigátorio" & vbNewLine
        ElseIf txtFornecedor.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O Campo forncedor é obrigátorio" & vbNewLine
        End If
    End Function

    Private Sub FrmConfiguracaoContaPoste_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        carregarLista()

    End Sub

    Private Sub btnPesqFornecedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesqFornecedor.Click
        PesquisarFornecedor()
    End Sub

    Private Sub PesquisarFornecedor()
        Dim frmPP As New Apoio.UI.frmPesquisaSimples
        frmPP.p1FormOrigem = Me
        frmPP.p2MetodoOrigem = "localizarFornecedor"
        frmPP.p3Tabela = Modulos.classPrincipal.strBD_Almox & ".fornecedor"
        frmPP.p5OrdemListagem = "`id`"
        frmPP.p6Colunas = fornecedorPesqP6
        frmPP.p7ColunasLista = fornecedorPesqP7
        frmPP.p8ColunasFiltro = fornecedorPesqP8

        frmPP.Show(Me)
    End Sub

    ''' <summary>
    ''' Unlike localizarConta, the boxes are not cleared first, so an id with no match keeps the
    ''' previously shown supplier.
    ''' </summary>
    Public Sub localizarFornecedor(ByVal id As Integer)
        Dim strPesq As String
        Dim rstFornecedor As New ADODB.Recordset

        strPesq = "select * from " & Modulos.classPrincipal.strBD_Almox & ".fornecedor" & " where id = " & id
        If Modulos.classMySQL.Consultar(strPesq, rstFornecedor, True, True) Then
            If rstFornecedor.RecordCount > 0 Then
                txtIdFornecedor.Text = rstFornecedor.Fields("id").Value
                txtFornecedor.Text = rstFornecedor.Fields("nome").Value
            End If
            rstFornecedor.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns False with a message either when the lookup query fails or when a row for the
    ''' supplier already exists; True means the insert may proceed.
    ''' </summary>
    Private Function VerificarCodigo(ByRef mensagem As String) As Boolean
        VerificarCodigo = True

        Dim rsRegistro As New ADODB.Recordset
        Dim strPesq As String = "SELECT `id_fornecedor` FROM `config_conta_poste` WHERE `id_fornecedor` = " & txtIdFornecedor.Text
        If Not Modulos.classMySQL.Consultar(strPesq, rsRegistro, True, True) Then
            VerificarCodigo = False
            mensagem = "Não foi possível verificar a conta do fornecedor"
            Exit Function
        End If
        If rsRegistro.RecordCount > 0 Then
            VerificarCodigo = False
            mensagem = "Existe uma conta cadastrada para esse fornecedor"
        End If
        rsRegistro.Close()

    End Function

    Private Sub carregarLista()
        Dim frmP As New Apoio.UI.frmAguarde
        Dim rsLista As New ADODB.Recordset
        Dim strPesq As String

        ' The form is disabled and a wait dialog shown while the grid is rebuilt, and both are
        ' restored at the end whether or not the query succeeded.
        Enabled = False
        frmP.Show(Me)

        'limpar
        dgvBloco1.Rows.Clear()

        strPesq = "SELECT * FROM `config_conta_poste` ORDER BY `id_fornecedor`"
        If Modulos.classMySQL.Consultar(strPesq, rsLista, True, True) Then
            Do While Not rsLista.EOF
                ' Column order is supplier id, supplier name, account, account id; btExcluir
                ' relies on column 0 holding the supplier id.
                dgvBloco1.Rows.Add(rsLista.Fields("id_fornecedor").Value, rsLista.Fields("nome_fornecedor").Value, rsLista.Fields("conta").Value, rsLista.Fields("id").Value)
                rsLista.MoveNext()

            Loop
            dgvBloco1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            rsLista.Close()
        End If

        Enabled = True
        frmP.Close()
    End Sub

    Private Sub limparCampos()
        txtIdFornecedor.Text = ""
        txtFornecedor.Text = ""

        txtIdConta.Text = ""
        txtConta.Text = ""
        txtDescricao.Text = ""
    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        If dgvBloco1.Rows.Count > 0 Then
            ' Column 0 is the supplier id, and because saving allows one row per supplier, the
            ' delete below removes just that grid line's record.
            Dim codigoItem As Integer = dgvBloco1(0, dgvBloco1.CurrentRow.Index).Value

            If Not Modulos.classMySQL.Executar("delete from config_conta_poste where id_fornecedor=" & codigoItem, True, True, 0) Then
                Exit Sub
            End If

            MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
            carregarLista()
            limparCampos()

        Else
            MsgBox("Não existe itens para exclusão !", MsgBoxStyle.Information, "Atenção")
        End If
    End Sub

End Class
