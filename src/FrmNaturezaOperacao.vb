' Edits rows of the naturezaOperacao table through one form, where txtCodigo is the typed code and
' txtCodigoPrincipal holds the id of the record currently loaded or saved. Salvar inserts when
' txtCodigoPrincipal is empty and updates that id otherwise, and Excluir deletes by it. Localizar
' loads a row by id into both code fields and the description. PesquisaSimples opens a search
' form, passing this form and the name of its public Localizar method as the origin.
Imports Modulos.classMySQL
Imports Modulos.classPrincipal

Public Class FrmNaturezaOperacao

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        Call Modulos.classPrincipal.LimparForm(Me)
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click

        Call Salvar()

    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        Call Excluir()
    End Sub

    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        Call PesquisaSimples()
    End Sub

    Private Sub Salvar()
        Dim Sql As String = ""
        Dim Retorno As Integer = 0
        Dim CodigoNumerico As Long

        If (txtCodigo.Text.Length <= 0) Then
            MsgBox("Código obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If (txtDescricao.Text.Length <= 0) Then
            MsgBox("Descrição obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' The numeric check applies only to inserts, because the typed code becomes the new id;
        ' updates use txtCodigoPrincipal instead.
        If (txtCodigoPrincipal.Text.Trim() = "") AndAlso Not Long.TryParse(txtCodigo.Text, CodigoNumerico) Then
            MsgBox("Código inválido.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' A non-empty txtCodigoPrincipal means a record is loaded, so the statement becomes an
        ' update.
        If (Not (txtCodigoPrincipal.Text.Trim() = "")) Then
            Sql = "update naturezaOperacao set "
        Else
            Sql = "insert into naturezaOperacao set "
            Sql &= "id=" & CodigoNumerico & ","
        End If

        ' Backslashes and single quotes are doubled so the description fits inside the quoted
        ' literal; for example O'B\x becomes O''B\\x.
        Sql &= "descricao='" & Replace(Replace(txtDescricao.Text, "\", "\\"), "'", "''") & "',"

        ' Drops the trailing comma so the SET list ends before any where clause; for example
        ' "descricao='X'," becomes "descricao='X'".
        If (Strings.Right(Sql, 1) = ",") Then
            Sql = Strings.Left(Sql, Len(Sql) - 1)
        End If

        If (txtCodigoPrincipal.Text.Length > 0) Then
            Sql &= " where `id`=" & txtCodigoPrincipal.Text
        End If

        ' On failure the fields are left untouched, so the form stays in insert mode.
        If Not (Modulos.classMySQL.Executar(Sql, True, True, Retorno)) Then
            Exit Sub
        End If

        ' After an insert, the code is zero-padded to five digits and kept as the loaded id, so
        ' the next save updates; for example 42 becomes 00042.
        If (txtCodigoPrincipal.Text.Length <= 0) Then
            txtCodigoPrincipal.Text = txtCodigo.Text.PadLeft(5, "0"c)
            txtCodigo.Text = txtCodigoPrincipal.Text
        End If

        MsgBox("Natureza de Operação salvo com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")

    End Sub

    Private Sub Excluir()
        If (txtCodigoPrincipal.Text.Length <= 0) Then
            MsgBox("É necessário informar uma natureza de operação antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        If (MsgBox("Deseja realmente excluir essa natureza de operação?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Excluir Natureza Operação") = MsgBoxResult.No) Then
            Exit Sub
        End If

        ' Deletes by the loaded id, not by whatever is currently typed in txtCodigo.
        Dim Sql As String = "delete from naturezaOperacao where id=" & txtCodigoPrincipal.Text
        Dim Retorno As Integer = 0

        If Not (Modulos.classMySQL.Executar(Sql, True, True, Retorno)) Then
            Exit Sub
        End If
        ' The form is cleared only after a successful delete.
        Modulos.classPrincipal.LimparForm(Me)
        MsgBox("Natureza Operação excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
    End Sub

    Private Sub PesquisaSimples()
        Dim NewFrm As New Apoio.UI.frmPesquisaSimples
        NewFrm.p1FormOrigem = Me
        NewFrm.p2MetodoOrigem = "Localizar"
        NewFrm.p3Tabela = "naturezaOperacao"
        NewFrm.p5OrdemListagem = "`id`"
        NewFrm.p6Colunas = modVariavelPesq.naturezaOperacaoPesqP6
        NewFrm.p7ColunasLista = modVariavelPesq.naturezaOperacaoPesqP7
        NewFrm.p8ColunasFiltro = modVariavelPesq.naturezaOperacaoPesqP8
        NewFrm.Show(Me)
    End Sub

    ''' <summary>
    ''' Enter looks up the typed code and F3 opens the search form.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If (txtCodigo.Text.Length > 0) Then
                Localizar(CDbl(txtCodigo.Text))
            End If
        ElseIf (e.KeyCode = Keys.F3) Then
            PesquisaSimples()
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        Modulos.classPrincipal.SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    Public Sub Localizar(id As Double)
        Dim Sql As String
        Dim ds As New ADODB.Recordset

        Sql = "select * from `naturezaOperacao` where `id`=" & CStr(id)

        ' The form is cleared before the query, so when no row matches, the fields stay as
        ' LimparForm left them.
        Call Modulos.classPrincipal.LimparForm(Me)

        If (Modulos.classMySQL.Consultar(Sql, ds, True, True)) Then
            If (ds.RecordCount > 0) Then
                ' The id is padded to five digits, for example 7 becomes 00007, the same as the
                ' padding applied after an insert in Salvar.
                txtCodigo.Text = Format(id, "00000")
                txtCodigoPrincipal.Text = txtCodigo.Text
                txtDescricao.Text = CStr(ds.Fields("descricao").Value) & ""
            End If
        End If

        ' The recordset is closed only when the query left it open.
        If (ds.State = ADODB.ObjectStateEnum.adStateOpen) Then
            ds.Close()
        End If

    End Sub

End Class
