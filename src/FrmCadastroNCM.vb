Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports ADODB

Public Class FrmCadastroNCM

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the row whose id is held in txtCodigoPrincipal, which Localizar and Salvar fill, not
    ''' the code being typed in txtCodigo. It stops if that field is empty or the user answers No,
    ''' and it calls LimparForm and reports success only when Executar returns True.
    ''' </summary>
    Private Sub Excluir()

        If txtCodigoPrincipal.Text.Length <= 0 Then
            MsgBox("É necessário informar um NCM antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir esse NCM?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Excluir NCM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim strSQL As String

        strSQL = "delete from ncm where id=" & txtCodigoPrincipal.Text

        If Not Modulos.classMySQL.Executar(strSQL, True, True, 0) Then
            Exit Sub
        End If

        Call LimparForm(Me)

        MsgBox("NCM excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")

    End Sub

    ''' <summary>
    ''' Loads one NCM by id. The search form is given this method's name as text in PesquisaSimples,
    ''' so the two must stay in step. LimparForm runs before the query, and the fields are filled
    ''' only when a row is found.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)

        Dim strSQL As String

        strSQL = "select * from `ncm` where `id`=" & id

        Dim rst As New ADODB.Recordset

        Call LimparForm(Me)

        If Modulos.classMySQL.Consultar(strSQL, rst, True, True) Then
            If rst.RecordCount > 0 Then

                ' The id is padded to five digits, so 42 becomes "00042". Copying it into
                ' txtCodigoPrincipal marks the form as holding a stored record, which sends Salvar
                ' down its update branch.
                txtCodigo.Text = Format(id, "00000")
                txtCodigoPrincipal.Text = txtCodigo.Text

                txtDescricao.Text = CStr(rst("descricao").value) & vbNullString

                txtUnidade.Text = rst("unidade").value

            End If
        End If

        ' The recordset is closed whether or not the query found a row, but only if it is open.
        If rst.State = ADODB.ObjectStateEnum.adStateOpen Then rst.Close()

    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click

        Call Excluir()

    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click

        Call PesquisaSimples()

    End Sub


    Private Sub PesquisaSimples()

        Dim pesq As New Apoio.UI.frmPesquisaSimples

        pesq.p1FormOrigem = Me
        pesq.p2MetodoOrigem = "Localizar"

        pesq.p3Tabela = "ncm"

        pesq.p5OrdemListagem = "`id`"

        pesq.p6Colunas = ncmPesqP6

        pesq.p7ColunasLista = ncmPesqP7

        pesq.p8ColunasFiltro = ncmPesqP8

        pesq.Show(Me)

    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown

        ' Enter loads the typed code and F3 opens the search list. Any other key does nothing
        ' here.
        If e.KeyCode = Keys.Enter Then
            If txtCodigo.Text.Length > 0 Then
                ' The text is converted to the Double that Localizar expects.
                Call Localizar(txtCodigo.Text)
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            Call PesquisaSimples()
        End If

    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress

        Call SomenteInteger(e.KeyChar, txtCodigo, False)

    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click

        Call Salvar()

    End Sub

    ''' <summary>
    ''' Checks, in this order, a numeric code, a unit and a description, and stops at the first
    ''' failure. If txtCodigoPrincipal is set, it updates that row. Otherwise it inserts, but only
    ''' after confirming the id is not already used.
    ''' </summary>
    Private Sub Salvar()

        Dim strSQL As String = "", strCodigoVerificaSQL As String = "", bolIncluir As Boolean = True

        If txtCodigo.Text.Length <= 0 OrElse Not IsNumeric(txtCodigo.Text) Then
            MsgBox("Código obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If txtUnidade.Text.Length <= 0 Then
            MsgBox("Unidade obrigatória.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If txtDescricao.Text.Length <= 0 Then
            MsgBox("Descrição obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If txtCodigoPrincipal.Text.Length > 0 Then
            strSQL = "update ncm set "

            strSQL = strSQL & "descricao='" & TextoSQL(txtDescricao.Text) & "',"
            strSQL = strSQL & "unidade='" & TextoSQL(txtUnidade.Text) & "' "

            ' The update is keyed on txtCodigoPrincipal, so editing txtCodigo after loading a
            ' record does not change the stored id.
            strSQL = strSQL & "where id=" & txtCodigoPrincipal.Text
        Else
            'Verificar se já existe esse código
            Dim rst As New ADODB.Recordset
            strCodigoVerificaSQL = "SELECT id, descricao FROM ncm WHERE id = " & txtCodigo.Text
            Call Modulos.classMySQL.Consultar(strCodigoVerificaSQL, rst, True, True)
            ' If the id already exists, bolIncluir stays False, so no statement is executed and
            ' focus returns to the code field.
            If rst.RecordCount > 0 Then
                bolIncluir = False
                MsgBox("Código já existe na base de dados.", MsgBoxStyle.Critical, "Fiscal.Net")
                txtCodigo.Focus()
            Else
                bolIncluir = True
                strSQL = "insert into ncm set "
                strSQL = strSQL & "id=" & txtCodigo.Text & ","
                strSQL = strSQL & "unidade='" & TextoSQL(txtUnidade.Text) & "',"
                strSQL = strSQL & "descricao='" & TextoSQL(txtDescricao.Text) & "' "
            End If
            If rst.State = ADODB.ObjectStateEnum.adStateOpen Then rst.Close()
        End If

        If bolIncluir Then
            If Modulos.classMySQL.Executar(strSQL, True, True, 0) Then

                ' After a first insert, the code is padded as Localizar does, so "7" becomes
                ' "00007". The next save then updates instead of inserting.
                If txtCodigoPrincipal.Text.Length <= 0 Then
                    txtCodigoPrincipal.Text = txtCodigo.Text.PadLeft(5, "0")
                    txtCodigo.Text = txtCodigoPrincipal.Text
                End If

                ' The same message follows both updates and inserts.
                MsgBox("NCM incluído com sucesso.", MsgBoxStyle.Information, "Salvo com sucesso")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Doubles backslashes first and then single quotes, so it's a\b becomes it''s a\\b inside the
    ''' quoted SQL literal.
    ''' </summary>
    Private Function TextoSQL(ByVal texto As String) As String
        Return Replace(Replace(texto, "\", "\\"), "'", "''")
    End Function

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        ' Starts a new entry with the same LimparForm call used after a deletion.
        Call Modulos.classPrincipal.LimparForm(Me)
    End Sub
End Class
