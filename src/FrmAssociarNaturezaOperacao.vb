Imports Modulos

''' <summary>
''' Gives each CFOP the natureza de operação (FrmNaturezaOperacao's register) that block 0400 lists for the
''' documents of that CFOP: table natureza_operacao_cfop, one row per CFOP number.
''' </summary>
Public Class FrmAssociarNaturezaOperacao

    ''' <summary>
    ''' Loading the grid on open shows the existing associations before the user searches for
    ''' anything.
    ''' </summary>
    Private Sub FrmAssociarNaturezaOperacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarLista()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        ' Only the fields inside GroupBox1 are cleared, so the association grid keeps its rows.
        classPrincipal.LimparForm(GroupBox1)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the database. The inner join on cfop lists only CFOPs that have an
    ''' association row. The left join on naturezaOperacao still lists an association whose natureza
    ''' id matches no row, with empty natureza columns. The grid columns are: cfop id, CFOP number,
    ''' CFOP description, natureza id and natureza description.
    ''' </summary>
    Private Sub carregarLista()
        Dim rs As New ADODB.Recordset
        ' Clearing first keeps repeated calls after a save or delete from adding the same rows
        ' twice.
        dgvAssociacao.Rows.Clear()
        If classMySQL.Consultar("SELECT `c`.`id`, `c`.`cfop`, `c`.`descricao`, `n`.`id` AS `id_natureza`, `n`.`descricao` AS `natureza` " &
                                "FROM `natureza_operacao_cfop` `a` INNER JOIN `cfop` `c` ON `c`.`cfop` = `a`.`cfop` " &
                                "LEFT JOIN `naturezaOperacao` `n` ON `n`.`id` = `a`.`id_natureza_operacao` ORDER BY `c`.`cfop`", rs, True, True) Then
            Do While Not rs.EOF
                dgvAssociacao.Rows.Add(rs("id").Value, rs("cfop").Value, rs("descricao").Value, rs("id_natureza").Value, rs("natureza").Value)
                rs.MoveNext()
            Loop
            rs.Close()
        End If
    End Sub

    Private Sub dgvAssociacao_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAssociacao.CellDoubleClick
        ' Column 0 holds the cfop table's id, not the CFOP number, and that id is what Localizar
        ' looks up. The header row has index -1 and is ignored.
        If e.RowIndex >= 0 Then Localizar(CDbl(dgvAssociacao(0, e.RowIndex).Value))
    End Sub

    ''' <summary>Search callback (by name, from frmPesquisaSimples): shows the CFOP of that id and its natureza.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rs As New ADODB.Recordset
        ' Clearing the group first means a CFOP without an association shows empty natureza fields
        ' rather than those of the previously shown CFOP.
        classPrincipal.LimparForm(GroupBox1)
        ' With the left join, a CFOP that has no association still returns its row, with
        ' id_natureza_operacao null.
        If classMySQL.Consultar("SELECT `c`.*, `a`.`id_natureza_operacao` FROM `cfop` `c` LEFT JOIN `natureza_operacao_cfop` `a` ON `a`.`cfop` = `c`.`cfop` WHERE `c`.`id`=@p0", rs, True, True, {id}) Then
            If rs.RecordCount > 0 Then
                txtCodigo.Text = rs("id").Value
                txtCFOP.Text = rs("cfop").Value
                ' Appending "" turns a null description into an empty string before it reaches the
                ' text box.
                txtDescricaoCFOP.Text = rs("descricao").Value & ""
                ' The natureza lookup runs only for a non-null id. That lookup is what fills
                ' txtIdNatureza and txtNatureza.
                If Not IsDBNull(rs("id_natureza_operacao").Value) Then LocalizarNaturezaOperacao(rs("id_natureza_operacao").Value)
            End If
            rs.Close()
        End If
    End Sub

    ''' <summary>Search callback for the natureza de operação.</summary>
    Public Sub LocalizarNaturezaOperacao(ByVal id As Double)
        Dim rs As New ADODB.Recordset
        ' Both natureza boxes are emptied first, so an id that finds nothing leaves them blank.
        ' btSalvar then refuses to save because txtNatureza is empty.
        txtIdNatureza.Text = ""
        txtNatureza.Text = ""
        If classMySQL.Consultar("SELECT * FROM `naturezaOperacao` WHERE `id`=@p0", rs, True, True, {id}) Then
            If rs.RecordCount > 0 Then
                txtIdNatureza.Text = rs("id").Value
                txtNatureza.Text = rs("descricao").Value & ""
            End If
            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog without blocking this form. metodo is the name of the public
    ''' method here that the dialog calls with the chosen id, so it must match Localizar or
    ''' LocalizarNaturezaOperacao exactly.
    ''' </summary>
    Private Sub Pesquisar(ByVal metodo As String, ByVal tabela As String, ByVal p6(,) As String, ByVal p7() As String, ByVal p8() As String)
        With New Apoio.UI.frmPesquisaSimples
            .p1FormOrigem = Me
            .p2MetodoOrigem = metodo
            .p3Tabela = tabela
            .p5OrdemListagem = "`id`"
            .p6Colunas = p6
            .p7ColunasLista = p7
            .p8ColunasFiltro = p8
            .Show(Me)
        End With
    End Sub

    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        Pesquisar("Localizar", "cfop", cfopPesqP6, cfopPesqP7, cfopPesqP8)
    End Sub

    Private Sub btPesqNatureza_Click(sender As Object, e As EventArgs) Handles btPesqNatureza.Click
        Pesquisar("LocalizarNaturezaOperacao", "naturezaOperacao", naturezaOperacaoPesqP6, naturezaOperacaoPesqP7, naturezaOperacaoPesqP8)
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        ' Enter with an empty box does nothing, and Enter with text loads that cfop id. F3 opens
        ' the same search as the button.
        If e.KeyCode = Keys.Enter AndAlso txtCodigo.Text.Length > 0 Then
            Localizar(CDbl(txtCodigo.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            btPesquisar.PerformClick()
        End If
    End Sub

    Private Sub txtIdNatureza_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIdNatureza.KeyDown
        ' Enter loads the typed natureza id into the natureza fields, and F3 opens the natureza
        ' search.
        If e.KeyCode = Keys.Enter AndAlso txtIdNatureza.Text.Length > 0 Then
            LocalizarNaturezaOperacao(CDbl(txtIdNatureza.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            btPesqNatureza.PerformClick()
        End If
    End Sub

    Private Sub Codigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress, txtIdNatureza.KeyPress
        ' One handler serves both id boxes; sender identifies whichever box received the key.
        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        ' txtCFOP is filled only when Localizar finds a CFOP, so this check requires a CFOP to
        ' have been located first.
        If txtCFOP.Text.Length = 0 Then
            MsgBox("CFOP obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If
        If txtNatureza.Text.Length = 0 Then
            MsgBox("Natureza de operação obrigatória.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' Deleting any row for this CFOP number before inserting makes a save both create and
        ' replace an association. AndAlso runs the insert only when the delete succeeded. The key
        ' is the CFOP number text, not the cfop id shown in txtCodigo.
        If classMySQL.Executar("DELETE FROM `natureza_operacao_cfop` WHERE `cfop`=@p0", True, True, 0, {txtCFOP.Text}) AndAlso
            classMySQL.Executar("INSERT INTO `natureza_operacao_cfop` SET `cfop`=@p0, `id_natureza_operacao`=@p1", True, True, 0, {txtCFOP.Text, txtIdNatureza.Text}) Then
            ' Reloading the grid shows the new or changed natureza immediately.
            carregarLista()
            MsgBox("Natureza de operação associada com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")
        End If
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        If txtCFOP.Text.Length = 0 Then
            MsgBox("É necessário informar um CFOP antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        If MsgBox("Deseja realmente excluir a associação desse CFOP?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Excluir associação") = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Deletes only the association for this CFOP number; the cfop record itself is not
        ' touched.
        If classMySQL.Executar("DELETE FROM `natureza_operacao_cfop` WHERE `cfop`=@p0", True, True, 0, {txtCFOP.Text}) Then
            classPrincipal.LimparForm(GroupBox1)
            carregarLista()
            MsgBox("Associação excluída com sucesso.", MsgBoxStyle.Information, "Confirmação")
        End If
    End Sub
End Class
