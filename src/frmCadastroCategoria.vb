' Maintains the categoria table through a Windows form: it looks up a record by code, saves it as
' an insert or update, deletes it, and can replace the whole table from a text file.
' txtCodigoPrincipal holds the code of the record currently loaded. When it is filled, Salvar
' updates and Excluir deletes that row; when it is empty, Salvar inserts using txtCodigo.
' Localizar fills both code fields and is also handed by name to the search form. All database
' work goes through classMySQL, and classPrincipal.LimparForm resets the fields before each
' lookup, after a delete and on New.
Imports Modulos

Public Class frmCadastroCategoria

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click
        Me.Importar()
    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        Me.Excluir()
    End Sub

    ''' <summary>
    ''' Works only on the loaded record, so txtCodigoPrincipal must already be filled by Localizar
    ''' or by a successful insert. Val turns the padded code into a number, so "00012" gives id=12.
    ''' </summary>
    Private Sub Excluir()
        If Not (Me.txtCodigoPrincipal.Text.Length > 0) Then
            MsgBox("É necessário informar uma categoria antes de excluir.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir essa categoria?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Excluir Categoria") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim sql As String = "delete from categoria where id=" & Val(Me.txtCodigoPrincipal.Text)
        ' If the delete fails, the fields stay as they were so the user can retry; the form is
        ' cleared only after a delete succeeds.
        If Not classMySQL.Executar(sql, True, True, 0) Then Exit Sub

        classPrincipal.LimparForm(Me)

        MsgBox("Categoria excluída com sucesso.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Confirmação")
    End Sub

    ''' <summary>
    ''' Clears the form first, so a code that is not found leaves every field empty, including
    ''' txtCodigoPrincipal, and the next Salvar becomes an insert. Format pads the id, so 12 is
    ''' shown as "00012".
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim sql As String = "select `descricao` from `categoria` where `id`=" & id
        Dim rs As New ADODB.Recordset

        classPrincipal.LimparForm(Me)

        If classMySQL.Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                Me.txtCodigo.Text = Format(id, "00000")
                Me.txtCodigoPrincipal.Text = Me.txtCodigo.Text

                Me.txtDescricao.Text = CStr(rs.Fields("descricao").Value) & ""
            End If
        End If

        ' The recordset is closed only if it was opened, since a failed Consultar can leave it
        ' closed.
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
    End Sub

    ''' <summary>
    ''' Empties the table, then reads the file in pairs of lines. A line whose first four characters
    ''' are numeric gives the id, and the following line, from its eighth character on, gives the
    ''' description. For example, "0007" followed by "xxxxxxxBebidas" inserts id=7 with
    ''' descricao='Bebidas'.
    ''' </summary>
    Private Sub Importar()
        ofd.Title = "Abir arquivo texto das categorias"
        ofd.Filter = "Arquivos Textos (*.txt)|*.txt"

        If ofd.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK OrElse Not System.IO.File.Exists(ofd.FileName) Then Exit Sub

        Dim nomeArquivo As String = ofd.FileName
        Dim falhou As Boolean = False

        Dim f As Apoio.UI.frmAguarde = New Apoio.UI.frmAguarde()
        f.Show(Me)

        ' The form stays disabled for the whole import so no other button can act on the table
        ' while it is being rebuilt.
        Me.Enabled = False

        If System.IO.File.Exists(nomeArquivo) = True Then
            Dim sql As String = "delete from categoria"
            classMySQL.Executar(sql, True, True, 0)

            sql = "analyze table categoria"
            classMySQL.Executar(sql, True, True, 0)

            Dim objReader As New System.IO.StreamReader(nomeArquivo, System.Text.Encoding.UTF8)

            Dim cont As Double = 0.0

            Dim descricao As String = ""

            Dim insert As String = ""

            Dim linha As String = ""

            Do While objReader.EndOfStream = False
                linha = objReader.ReadLine()
                ' Mid returns fewer than four characters for a short line, and an empty result is
                ' not numeric, so blank lines are skipped.
                If Not IsNumeric(Microsoft.VisualBasic.Mid(linha, 1, 4)) Then Continue Do
                cont = CDbl(Microsoft.VisualBasic.Mid(linha, 1, 4))
                ' The description line is read here, so it is never itself tested as an id line.
                descricao = Microsoft.VisualBasic.Mid(objReader.ReadLine(), 8)

                insert = "insert into categoria set "

                insert = insert & "id=" & cont & ","

                ' Backslashes are doubled before quotes are doubled, so a backslash in the text is
                ' stored as typed.
                insert = insert & "descricao='" & descricao.Replace("\", "\\").Replace("'", "''") & "'"

                ' The first failing insert stops the loop. Rows inserted before it remain, and the
                ' success message is not shown.
                If Not classMySQL.Executar(insert, True, True, 0) Then falhou = True : Exit Do
            Loop

            objReader.Close()

        End If

        Me.Enabled = True

        f.Close()

        If Not falhou Then MsgBox("Importação realizada com sucesso.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Importação")
    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Call PesquisaSimples()
    End Sub

    ''' <summary>
    ''' Passes this form and the method name "Localizar" as the origin, so that method's name and
    ''' public visibility are tied to this search setup.
    ''' </summary>
    Private Sub PesquisaSimples()
        Dim frmPesquisaSimples As New Apoio.UI.frmPesquisaSimples()

        frmPesquisaSimples.p1FormOrigem = Me
        frmPesquisaSimples.p2MetodoOrigem = "Localizar"

        frmPesquisaSimples.p3Tabela = "categoria"

        frmPesquisaSimples.p5OrdemListagem = "`id`"

        frmPesquisaSimples.p6Colunas = modVariavelPesq.categoriaPesqP6
        frmPesquisaSimples.p7ColunasLista = modVariavelPesq.categoriaPesqP7
        frmPesquisaSimples.p8ColunasFiltro = modVariavelPesq.categoriaPesqP8

        frmPesquisaSimples.Show(Me)
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' Enter looks up the typed code, and F3 opens the same search as the Pesquisar button.
        If e.KeyCode = Keys.Enter Then
            If Me.txtCodigo.Text.Length > 0 Then
                Me.Localizar(CDbl(Me.txtCodigo.Text))
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            Call PesquisaSimples()
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, Me.txtCodigo, False)
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Me.Salvar()
    End Sub

    ''' <summary>
    ''' Both fields are required. When txtCodigoPrincipal is set, only the description of that id is
    ''' updated, and any edit to txtCodigo is ignored. Otherwise the code is first checked for an
    ''' existing row and inserted only if none is found.
    ''' </summary>
    Private Sub Salvar()
        Dim sql As String = ""
        Dim rsSQL As String = ""

        Dim rs As New ADODB.Recordset
        Dim blnRetorno As Boolean = True

        If Not (Me.txtCodigo.Text.Length > 0) Then
            MsgBox("Código obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If Not (Me.txtDescricao.Text.Length > 0) Then
            MsgBox("Descrição obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If Me.txtCodigoPrincipal.Text.Length > 0 Then
            sql = "update categoria set "
            sql = sql & "descricao='" & Replace(Replace(Me.txtDescricao.Text, "\", "\\"), "'", "''") & "' "
            sql = sql & "where id=" & Val(Me.txtCodigoPrincipal.Text)
        Else
            rsSQL = "SELECT id, descricao FROM categoria WHERE id = " & Val(Me.txtCodigo.Text)
            classMySQL.Consultar(rsSQL, rs, True, True)

            If rs.RecordCount > 0 Then
                blnRetorno = False
                MsgBox("Código já existe na base de dados.", MsgBoxStyle.Critical, "Fiscal.Net")
                Me.txtCodigo.Focus()
            Else
                blnRetorno = True
                sql = "insert into categoria set "

                sql = sql & "id=" & Val(Me.txtCodigo.Text) & ","

                sql = sql & "descricao='" & Replace(Replace(Me.txtDescricao.Text, "\", "\\"), "'", "''") & "' "
            End If
        End If

        If blnRetorno = True Then
            If classMySQL.Executar(sql, True, True, 0) Then
                If Not (Me.txtCodigoPrincipal.Text.Length > 0) Then
                    ' After an insert, the code is padded to five digits, so "12" becomes "00012".
                    ' Setting txtCodigoPrincipal makes the next save an update.
                    Me.txtCodigoPrincipal.Text = Me.txtCodigo.Text.PadLeft(5, "0"c)
                    Me.txtCodigo.Text = Me.txtCodigoPrincipal.Text
                End If

                MsgBox("Categoria incluído com sucesso.", MsgBoxStyle.Information, "Salvo com sucesso")
            End If
        End If

    End Sub

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        ' Clearing also empties txtCodigoPrincipal, so the next save is treated as an insert.
        classPrincipal.LimparForm(Me)
    End Sub
End Class
