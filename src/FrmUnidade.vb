' Maintains the unidade table through a form: the code can look up, create, update and delete one
' record, or replace the whole table from a fixed-width text file. txtCodigoPrincipal is the
' shared state. Localizar and a successful insert fill it, and while it is filled Salvar updates
' that id and Excluir may delete it. When it is empty, Salvar inserts a new row and Excluir
' refuses to act. LimparForm empties it, so a new record starts from btNovo.
Imports Modulos.classMySQL
Imports Modulos.classPrincipal
Imports ADODB

Imports Apoio.UI

Partial Public Class FrmUnidade

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click
        Importar()
    End Sub
    Private Sub Excluir()

        ' An empty txtCodigoPrincipal means no record has been loaded or saved yet, even if
        ' txtCodigo has been typed in.
        If txtCodigoPrincipal.Text.Length <= 0 Then
            MsgBox("É necessário informar uma Unidade antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
        Else
            If MsgBox("Deseja realmente excluir essa Unidade?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Excluir Unidade") = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim sSQL As String = "delete from unidade where id=" & txtCodigoPrincipal.Text

            ' If the delete fails, the method returns early, so the form keeps the record and no
            ' confirmation is shown.
            If Not Executar(sSQL, True, True, 0) Then Exit Sub

            LimparForm(Me)

            MsgBox("Unidade excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")

        End If


    End Sub
    Public Sub Localizar(ByVal id As Double)

        Dim strSQL As String = "select" & _
                                " *  " & _
                                "from `unidade` where `id`=" & id
        Dim rs As New ADODB.Recordset

        ' The form is cleared first, so an id with no row leaves every field blank instead of
        ' showing the previous record.
        Call LimparForm(Me)

        If Consultar(strSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                ' The id is shown padded to five digits, for example 7 becomes "00007".
                ' txtCodigoPrincipal is filled in the same way, which switches Salvar to the
                ' update path.
                txtCodigo.Text = Format(id, "00000")
                txtCodigoPrincipal.Text = txtCodigo.Text
                txtDescricao.Text = CStr(rs("descricao").Value)
                txtUnidade.Text = CStr(rs("unidade").Value)
            End If
        End If

    End Sub
    Private Sub Importar()


        ofd.Title = "Abir arquivo texto de Unidades"
        ofd.Filter = "Arquivos Textos (*.txt)|*.txt"

        If ofd.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        Dim PathArquivo As String = ofd.FileName

        Dim f As New frmAguarde
        f.Show(Me)
        ' The form stays disabled for the whole import, and the Finally re-enables it and closes
        ' the wait window on every exit path, including the Exit Sub after a failed insert.
        Me.Enabled = False

        Try
        If IO.File.Exists(PathArquivo) Then

            ' The delete and the inserts are one transaction, so a failed line leaves the table as it was.
            ' ANALYZE TABLE commits at once, so it runs after the COMMIT.
            Executar("START TRANSACTION;", True, True, 0)
            Executar("delete from unidade", True, True, 0)

            Using arq As New System.IO.StreamReader(PathArquivo, System.Text.Encoding.UTF8)

            Dim codigo As Double = 0
            Dim iunidade As Integer = 0
            Dim descricao As String = ""
            Dim sSQL As String = ""

            Dim buffer As String = ""
            While (Not arq.EndOfStream)

                buffer = arq.ReadLine()

                ' A blank line ends the import, and any lines after it are ignored. A non-numeric
                ' id or unit field throws from CDbl/CInt, and the Catch rolls the import back.
                If buffer <> "" Then
                    ' Each line is fixed-width: characters 1-4 are the id, 5-10 the unit and 11
                    ' onward the description. For example, "0012000003Caixa" gives id 12, unit 3
                    ' and description "Caixa". A line shorter than five characters makes Mid
                    ' return "", and CInt then throws.
                    codigo = CDbl(Mid(buffer, 1, 4))
                    iunidade = CInt(Mid(buffer, 5, 6))
                    descricao = Mid(buffer, 11)

                    sSQL = "insert into unidade set "
                    sSQL = sSQL & "id=" & codigo & ","
                    sSQL = sSQL & "unidade=" & iunidade & ","

                    sSQL = sSQL & "descricao='" & TextoSQL(descricao) & "'"

                    ' A failed insert rolls back the delete and all earlier inserts, then leaves
                    ' the import without the success message.
                    If Not Executar(sSQL, True, True, 0) Then Executar("ROLLBACK;", True, True, 0) : Exit Sub

                Else
                    Exit While
                End If


            End While
            End Using

            Executar("COMMIT;", True, True, 0)
            ' ANALYZE TABLE refreshes the table statistics after the row set has been replaced.
            Executar("analyze table unidade", True, True, 0)

        End If

        Catch ex As Exception
            Executar("ROLLBACK;", True, True, 0)
            MsgBox("Erro na importação: " & ex.Message, MsgBoxStyle.Critical, "Importação")
            Exit Sub
        Finally
            Me.Enabled = True
            f.Close()
        End Try
        MsgBox("Importação realizada com sucesso.", MsgBoxStyle.Information, "Importação")


    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        Excluir()
    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        PesquisaSimples()
    End Sub
    Private Sub PesquisaSimples()

        Dim f As New frmPesquisaSimples
        f.p1FormOrigem = Me
        ' Localizar is public and takes an id, which matches the method name handed to the search
        ' form here.
        f.p2MetodoOrigem = "Localizar"
        f.p3Tabela = "unidade"
        f.p5OrdemListagem = "`id`"
        f.p6Colunas = unidadePesqP6
        f.p7ColunasLista = unidadePesqP7
        f.p8ColunasFiltro = unidadePesqP8
        f.Show(Me)

    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Return Then
            If txtCodigo.Text.Length > 0 Then
                ' CDbl drops leading zeros, so "00012" and "12" look up the same row.
                Localizar(CDbl(txtCodigo.Text))
            End If

        ElseIf e.KeyCode = Keys.F3 Then
            PesquisaSimples()
        End If

    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub
    Private Sub Salvar()

        Dim sSQL As String = ""
        Dim sSQL2 As String = ""
        Dim salvar As Boolean = True

        If txtCodigo.Text.Length <= 0 Then
            MsgBox("Código obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub

        ElseIf txtUnidade.Text.Length <= 0 Then
            MsgBox("Unidade obrigatória.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub

        ElseIf txtDescricao.Text.Length <= 0 Then
            MsgBox("Descrição obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If


        ' A loaded record is updated by its original id. Any change made to txtCodigo after
        ' loading is ignored on this path.
        If txtCodigoPrincipal.Text.Length > 0 Then
            sSQL = "update unidade set "
            sSQL = sSQL & "descricao='" & TextoSQL(txtDescricao.Text) & "',"
            sSQL = sSQL & "unidade='" & TextoSQL(txtUnidade.Text) & "' "

            sSQL = sSQL & "where id=" & txtCodigoPrincipal.Text

        Else

            Dim rs As New ADODB.Recordset
            ' The duplicate check runs before the insert and compares the numeric value, so "007"
            ' collides with an existing id 7.
            sSQL2 = "SELECT * FROM unidade WHERE id = " & CDbl(txtCodigo.Text)
            Consultar(sSQL2, rs, True, True)
            If rs.RecordCount > 0 Then
                salvar = False
                MsgBox("Código já existe na base de dados.", MsgBoxStyle.Critical, "Fiscal.Net")
                txtCodigo.Focus()
                Exit Sub
            Else
                salvar = True
            End If

            sSQL = "insert into unidade set "
            sSQL = sSQL & "id=" & CDbl(txtCodigo.Text) & ","
            sSQL = sSQL & "unidade='" & TextoSQL(txtUnidade.Text) & "',"
            sSQL = sSQL & "descricao='" & TextoSQL(txtDescricao.Text) & "' "

        End If

        If salvar = True Then
            If Executar(sSQL, True, True, 0) = True Then

                If txtCodigoPrincipal.Text.Length <= 0 Then
                    ' After an insert, both code boxes hold the padded id, for example "12"
                    ' becomes "00012". Later saves then take the update path.
                    txtCodigoPrincipal.Text = txtCodigo.Text.PadLeft(5, "0"c)
                    txtCodigo.Text = txtCodigoPrincipal.Text
                End If

                MsgBox("Unidade incluída com sucesso.", MsgBoxStyle.Information, "Salvo com sucesso")
            End If
        End If

    End Sub

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        Call LimparForm(Me)
    End Sub

    Private Function TextoSQL(ByVal valor As String) As String
        ' Backslashes are doubled because MySQL's default mode treats them as escapes inside
        ' quoted strings, and quotes are doubled to stay inside the literal. For example, O'Neil\
        ' becomes O''Neil\\.
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
