Imports ADODB
Imports Modulos

Public Class FrmAtualizacaoMaterialServico

    ''' <summary>
    ''' Id of the service note whose material lines this form edits. The load, the delete and every
    ''' insert on save all filter or write by it.
    ''' </summary>
    Private iInt_id_nota_servico As Integer = 0

    ''' <summary>
    ''' Number, series and value are only displayed; nothing in this form writes them back.
    ''' </summary>
    Sub New(ByVal id_nota_servico As Integer, ByVal numero_nota As String, ByVal serie_nota As String, ByVal valor_nota As String)

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione os códigos de inicialização após InitializeComponent().
        iInt_id_nota_servico = id_nota_servico
        txtNumero.Text = numero_nota
        txtSerie.Text = serie_nota
        txtValor.Text = valor_nota
    End Sub

    Private Sub FrmAtualizacaoMaterialServico_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim rs As New Recordset
        ' The detail table lives in the database named by classPrincipal.strBD_Almox, so the table
        ' name is built with that database prefix.
        Dim sql As String = "SELECT `id_material`, `descricao`, `unidade`, `quantidade`, `valor_total` FROM `" & classPrincipal.strBD_Almox & "`.`entrada_servicos_det` WHERE `id_entrada_servicos` = @p0"
        If classMySQL.Consultar(sql, rs, True, True, {iInt_id_nota_servico}) Then
            Do While Not rs.EOF
                ' Quantity and total are converted with CDbl so the grid holds numbers.
                ' somarMateriais adds column 4, the total, and btSalvar writes these cells back in
                ' the same column order.
                dgvMateriais.Rows.Add(rs.Fields("id_material").Value, rs.Fields("descricao").Value, rs.Fields("unidade").Value, CDbl(rs.Fields("quantidade").Value), CDbl(rs.Fields("valor_total").Value))
                rs.MoveNext()
            Loop
            rs.Close()
        End If
        ' Runs after loading so the total label matches the loaded lines, and shows zero when the
        ' note has none.
        somarMateriais()
    End Sub

    ''' <summary>
    ''' Called by name from the search dialog and directly on Enter in txtIdMaterial. It fills the
    ''' entry fields and moves focus to the quantity only when the material exists.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rs As New Recordset
        txtIdMaterial.Text = ""
        txtDescricao.Text = ""
        txtUnidade.Text = ""
        If classMySQL.Consultar("SELECT `id`, `descricao`, `unidade` FROM `" & classPrincipal.strBD_Almox & "`.`material` WHERE `id` = @p0", rs, True, True, {id}) Then
            If rs.RecordCount > 0 Then
                txtIdMaterial.Text = rs.Fields("id").Value
                txtDescricao.Text = rs.Fields("descricao").Value & ""
                txtUnidade.Text = rs.Fields("unidade").Value & ""
                txtQuantidade.Focus()
            Else
                MsgBox("Material não encontrado.", MsgBoxStyle.Exclamation, "Atenção")
            End If
            rs.Close()
        End If
    End Sub

    Private Sub txtIdMaterial_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIdMaterial.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtIdMaterial.Text.Length > 0 Then
                ' Val reads the leading number of the text, e.g. "12" gives 12, and text that does
                ' not start with a digit gives 0.
                Localizar(Val(txtIdMaterial.Text))
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarMaterial()
        End If
    End Sub

    Private Sub btnPesqMaterial_Click(sender As Object, e As EventArgs) Handles btnPesqMaterial.Click
        PesquisarMaterial()
    End Sub

    Private Sub PesquisarMaterial()
        Dim objFrm As New Apoio.UI.frmPesquisaSimples
        objFrm.p1FormOrigem = Me
        objFrm.p2MetodoOrigem = "Localizar"
        objFrm.p3Tabela = classPrincipal.strBD_Almox & ".material"
        objFrm.p5OrdemListagem = "`material`.`id`"
        objFrm.p6Colunas = modVariavelPesq.p6MatSimples
        objFrm.p7ColunasLista = modVariavelPesq.p7MatSimples
        objFrm.p8ColunasFiltro = modVariavelPesq.p8MatSimples
        objFrm.Show(Me)
    End Sub

    Private Sub btIncluir_Click(sender As Object, e As EventArgs) Handles btIncluir.Click
        Dim mensagem As String = ""
        ' All problems are collected into one message, so the user sees every missing field at
        ' once.
        If txtDescricao.Text.Length <= 0 Then
            mensagem = "O Campo material é obrigátorio" & vbCrLf
        End If
        ' Quantity must be numeric and above zero. The total value only has to be numeric, so zero
        ' passes that check.
        If Not IsNumeric(txtQuantidade.Text) OrElse Val(txtQuantidade.Text) <= 0 Then
            mensagem &= "O Campo quantidade é obrigátorio" & vbCrLf
        End If
        If Not IsNumeric(txtValorTotal.Text) Then
            mensagem &= "O Campo valor é obrigátorio" & vbCrLf
        End If
        If mensagem <> "" Then
            MsgBox(mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' The cells are added in the column order id, description, unit, quantity and total, which
        ' is the order the save's INSERT reads by index.
        dgvMateriais.Rows.Add(CInt(txtIdMaterial.Text), txtDescricao.Text, txtUnidade.Text, CDbl(txtQuantidade.Text), CDbl(txtValorTotal.Text))
        txtIdMaterial.Text = ""
        txtDescricao.Text = ""
        txtUnidade.Text = ""
        txtQuantidade.Text = ""
        txtValorTotal.Text = ""
        somarMateriais()
        txtIdMaterial.Focus()
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        If dgvMateriais.CurrentRow Is Nothing Then
            MsgBox("Selecione o material para excluir.", MsgBoxStyle.Information, "Atenção")
            Exit Sub
        End If
        ' Only the grid changes here; the database changes only when btSalvar runs.
        dgvMateriais.Rows.Remove(dgvMateriais.CurrentRow)
        somarMateriais()
    End Sub

    ''' <summary>
    ''' Adds column 4 of every row. For example, rows with totals 10.5 and 4.5 show 15.00 in
    ''' "Standard" format under a culture with a decimal point.
    ''' </summary>
    Private Sub somarMateriais()
        Dim total As Double = 0
        For Each row As DataGridViewRow In dgvMateriais.Rows
            total += CDbl(row.Cells(4).Value)
        Next
        lblTotal.Text = Format(total, "Standard")
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        If MsgBox("Deseja realmente alterar essas informações?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Fiscal - Notas de Serviço") = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim tabela As String = "`" & classPrincipal.strBD_Almox & "`.`entrada_servicos_det`"
        ' The note's lines are replaced inside one transaction: all existing lines are deleted,
        ' each grid row is inserted, then the transaction is committed, or rolled back on the
        ' first failure.
        classMySQL.Executar("START TRANSACTION;", True, True, 0)
        Dim ok As Boolean = classMySQL.Executar("DELETE FROM " & tabela & " WHERE `id_entrada_servicos` = @p0", True, True, 0, {iInt_id_nota_servico})
        For Each row As DataGridViewRow In dgvMateriais.Rows
            ' Once any statement fails, ok stays False, so the remaining rows are skipped instead
            ' of inserted.
            If ok Then
                ok = classMySQL.Executar("INSERT INTO " & tabela & " SET `id_entrada_servicos` = @p0, `id_material` = @p1, `descricao` = @p2, `unidade` = @p3, `quantidade` = @p4, `valor_total` = @p5", True, True, 0,
                                         {iInt_id_nota_servico, row.Cells(0).Value, row.Cells(1).Value, row.Cells(2).Value, row.Cells(3).Value, row.Cells(4).Value})
            End If
        Next
        If Not ok Then
            ' ROLLBACK discards the delete and any inserts made since START TRANSACTION.
            classMySQL.Executar("ROLLBACK;", True, True, 0)
            MsgBox("Problema em salva as alterações.", MsgBoxStyle.Exclamation, "Fiscal")
            Exit Sub
        End If
        ' An empty grid still reaches this COMMIT, which leaves the note with no material lines.
        classMySQL.Executar("COMMIT;", True, True, 0)
        MsgBox("Registro atualizado com sucesso.", MsgBoxStyle.Information, "Fiscal")
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
End Class
