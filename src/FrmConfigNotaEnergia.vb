Imports Modulos

''' <summary>
''' The settings of an energy-note item (config_nota_energia): what FrmConsultaItem and FrmDetalheItens
''' show of an item of nota_energia_item besides its note: description, unit, CSTs, account, revenue
''' nature and Sintegra code, kept by item code.
''' </summary>
Public Class FrmConfigNotaEnergia

    Private Function Campos() As TextBox()
        Return {txtCodigo, txtDescricao, txtUnidade, txtCstIcms, txtCstPis, txtCstCofins, txtCstIpi, txtContaContabil, txtNaturezaReceita, txtSintegra}
    End Function

    ''' <summary>
    ''' This one SET list serves the insert and the update. Localizar also parses it for its column
    ''' names.
    ''' </summary>
    Private Const colunas As String = "codigo_item=@p0, descricao_item=@p1, id_unidade=@p2, cst_icms=@p3, cst_pis=@p4, cst_cofins=@p5, cst_ipi=@p6, conta_contabil=@p7, natureza_receita=@p8, sintegra=@p9"

    Private Sub btFechar_Click(sender As Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(sender As Object, e As System.EventArgs) Handles btNovo.Click
        classPrincipal.LimparForm(Me)
        ' The code box is locked while a record is loaded, so its key cannot change. New unlocks
        ' it for the next item.
        txtCodigo.Enabled = True
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As System.EventArgs) Handles btSalvar.Click
        ' Only the unit has to be numeric. Code and description just need some text, and none of
        ' the fields are trimmed.
        If txtCodigo.Text.Length = 0 OrElse txtDescricao.Text.Length = 0 OrElse Not IsNumeric(txtUnidade.Text) Then
            MsgBox("Código do item, descrição e unidade são obrigatórios.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        ' Every box goes as its text, in Campos order, so @p0 is the item code.
        Dim valores As Object() = Campos().Select(Function(t) CObj(t.Text)).ToArray()
        Dim sql As String = "insert into config_nota_energia set " & colunas
        If txtCodigoPrincipal.Text.Length > 0 Then
            ' The update also writes codigo_item from @p0 and matches on that same value. Because
            ' the code box is locked for loaded records, it equals txtCodigoPrincipal.
            sql = "update config_nota_energia set " & colunas & " where codigo_item=@p0"
        Else
            Dim rs As New ADODB.Recordset
            ' The whole array is passed, but the query reads only @p0, the code.
            If classMySQL.Consultar("select codigo_item from config_nota_energia where codigo_item=@p0", rs, True, True, valores) AndAlso rs.RecordCount > 0 Then
                MsgBox("Código já existe na base de dados.", MsgBoxStyle.Critical, "Fiscal.Net")
                txtCodigo.Focus()
                Exit Sub
            End If
        End If

        If classMySQL.Executar(sql, True, True, 0, valores) Then
            ' After a save the record counts as loaded: the key is stored and the code box locked,
            ' so the next save updates.
            txtCodigoPrincipal.Text = txtCodigo.Text
            txtCodigo.Enabled = False
            MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Confirmação")
        End If
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As System.EventArgs) Handles btExcluir.Click
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar um registro antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir esse registro?", vbQuestion + vbYesNo, "Excluir Registro") = vbNo Then
            Exit Sub
        End If

        classMySQL.Executar("delete from config_nota_energia where codigo_item=@p0", True, True, 0, {txtCodigoPrincipal.Text})
        classPrincipal.LimparForm(Me)
        txtCodigo.Enabled = True
        MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
    End Sub

    Public Sub Localizar(ByVal codigo As String)
        Dim rs As New ADODB.Recordset
        classPrincipal.LimparForm(Me)
        ' The typed code stays in the box even when no row is found, so the user can go on to
        ' create that item.
        txtCodigo.Text = codigo
        If classMySQL.Consultar("select * from config_nota_energia where codigo_item=@p0", rs, True, True, {codigo}) AndAlso rs.RecordCount > 0 Then
            ' "codigo_item=@p0" split at "=" gives "codigo_item", which yields the ten column
            ' names in box order. Appending "" below turns a null into an empty box.
            Dim nomes = colunas.Split(","c).Select(Function(c) c.Split("="c)(0).Trim).ToArray()
            For i = 0 To nomes.Length - 1
                Campos()(i).Text = rs.Fields(nomes(i)).Value & ""
            Next
            txtCodigoPrincipal.Text = txtCodigo.Text
            txtCodigo.Enabled = False
        End If
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter AndAlso txtCodigo.Text.Length > 0 Then
            Call Localizar(txtCodigo.Text)
        End If
    End Sub
End Class
