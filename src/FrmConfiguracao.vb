' Edits the book-numbering settings kept in table ConfiguracaoLivro, reading the first row
' returned. On load, carregarConfiguracoes fills the text boxes. A non-empty txtCodigoPrincipal is
' the shared state that makes Salvar update rather than insert, and that lets Excluir find a row
' to delete. After a successful save the form reloads from the table, so a newly inserted row's id
' appears and the next save becomes an update. The check box decides whether folha is saved as a
' number or as NULL.
Imports Modulos

Public Class FrmConfiguracao

#Region " Funções "
    Private Sub FrmConfiguracao_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        carregarConfiguracoes()
    End Sub

    Private Sub carregarConfiguracoes()
        Dim sql As String = "select * from ConfiguracaoLivro"
        Dim rst As ADODB.Recordset = New ADODB.Recordset
        Dim usarFolhas As Boolean = False
        ' The boxes are filled only when the query succeeds and returns a row; a successful query
        ' with no rows leaves them as they were.
        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtCodigoPrincipal.Text = rst.Fields("id").Value
                txtLivro.Text = rst.Fields("livro").Value
                ' A NULL folha leaves usarFolhas False, so the check box ends up unticked.
                If Not IsDBNull(rst.Fields("folha").Value) Then
                    txtFolha.Text = rst.Fields("folha").Value
                    usarFolhas = True
                End If
                If Not IsDBNull(rst.Fields("inicialFolha").Value) Then
                    txtInicialFolha.Text = rst.Fields("inicialFolha").Value
                End If
            End If
        Else
            txtCodigoPrincipal.Text = ""
            txtLivro.Text = 0
            txtFolha.Text = 0
            txtInicialFolha.Text = 0
        End If
        ' Load ticks this only when a maximum was loaded, so a save keeps the stored folha.
        cbUsarQtdeFolhas.Checked = usarFolhas
    End Sub

#End Region

#Region " ToolStrip "
    Private Sub btExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        Excluir()
    End Sub

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub Excluir()
        ' An empty id means no row was loaded, so there is nothing to delete.
        If Not txtCodigoPrincipal.Text.Length > 0 Then
            MsgBox("Não existe configuração para excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Return
        End If

        If MsgBox("Deseja realmente excluir essa configuração?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Excluir numeração") = MsgBoxResult.No Then
            Return
        End If

        Dim sql As String = "delete from ConfiguracaoLivro where id=" & txtCodigoPrincipal.Text
        If classMySQL.Executar(sql, True, True, 0) Then
            ' After a delete the form is cleared rather than reloaded.
            classPrincipal.LimparForm(Me)
            MsgBox("Configuração excluída com sucesso.", MsgBoxStyle.Information, "Confirmação")
        End If
    End Sub

    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub Salvar()
        Dim sql As String = ""
        ' The id loaded by carregarConfiguracoes chooses between update and insert.
        If txtCodigoPrincipal.Text.Length > 0 Then
            sql = "update ConfiguracaoLivro set "
            ' Fix(Val(...)) turns the text into a whole number, so "12abc" gives 12, "" gives 0
            ' and "3.9" gives 3; unparsable text is saved as 0 rather than raising an error.
            sql &= "livro=" & Fix(Val(txtLivro.Text)) & ","
            If cbUsarQtdeFolhas.Checked Then
                sql &= "folha=" & Fix(Val(txtFolha.Text)) & ","
            Else
                sql &= "folha=NULL,"
            End If
            sql &= "inicialFolha=" & Fix(Val(txtInicialFolha.Text)) & " "
            sql &= "where id=" & txtCodigoPrincipal.Text
        Else
            ' This uses MySQL's INSERT ... SET form, which mirrors the update above.
            sql = "insert into ConfiguracaoLivro set "
            sql &= "livro=" & Fix(Val(txtLivro.Text)) & ","
            If cbUsarQtdeFolhas.Checked Then
                sql &= "folha=" & Fix(Val(txtFolha.Text)) & ","
            Else
                sql &= "folha=NULL,"
            End If
            sql &= "inicialFolha=" & Fix(Val(txtInicialFolha.Text))
        End If

        If classMySQL.Executar(sql, True, True, 0) Then
            MsgBox("Configuração incluída com sucesso.", MsgBoxStyle.Information, "Salvo com sucesso")
            ' Reloading picks up the id of an inserted row and re-syncs the check box with what
            ' was stored.
            carregarConfiguracoes()
        End If
    End Sub

#End Region

#Region " Layout "
    Private Sub txtLivro_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLivro.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtLivro, False)
    End Sub

    Private Sub txtFolha_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFolha.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtFolha, False)
    End Sub

    Private Sub cbUsarQtdeFolhas_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbUsarQtdeFolhas.CheckedChanged
        ' Ticking the box enables txtFolha and moves focus to it. Unticking disables it but keeps
        ' its text, which Salvar then ignores.
        If cbUsarQtdeFolhas.Checked Then
            Label5.Enabled = True
            txtFolha.Enabled = True
            txtFolha.Focus()
        Else
            Label5.Enabled = False
            txtFolha.Enabled = False
        End If
    End Sub

#End Region

End Class
