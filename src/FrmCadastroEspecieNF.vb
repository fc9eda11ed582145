' Maintains rows of the especieNF table through one form: Localizar loads a row by id into the
' text boxes, Salvar inserts or updates it, and Excluir deletes it. The shared state is
' txtCodigoPrincipal, which is empty for a new record and holds the id of the loaded or just-saved
' row; Salvar and Excluir choose their path from it. Database access goes through classMySQL, and
' classPrincipal.LimparForm resets the fields before a load, after a delete and on Novo. The
' search form receives this form and the method name Localizar as its origin.
Imports Modulos
Imports ADODB

Public Class FrmCadastroEspecieNF

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Acts only on a loaded record, identified by txtCodigoPrincipal rather than the editable code
    ''' box, and asks for confirmation before deleting.
    ''' </summary>
    Private Sub Excluir()
        If txtCodigoPrincipal.Text.Length <= 0 Then
            MsgBox("É necessário informar uma Espécie de NF antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir essa Espécie de NF?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Excluir Espécie de NF") = MsgBoxResult.No Then Exit Sub

        ' Val turns the stored id, e.g. "00007", into 7 for the where clause.
        Dim SQL As String = "delete from especieNF where id=" & Val(txtCodigoPrincipal.Text)
        classMySQL.Executar(SQL, True, True, 0)
        ' Clearing the form empties txtCodigoPrincipal, so a following Salvar would insert rather
        ' than update.
        Call classPrincipal.LimparForm(Me)
        MsgBox("Espécie de NF excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")

    End Sub

    ''' <summary>
    ''' The form is cleared first, so an id with no row leaves every field empty and
    ''' txtCodigoPrincipal blank, making the next Salvar an insert.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim SQL As String = "select *  from especieNF where id=" & id
        Dim vRst As New Recordset

        Call classPrincipal.LimparForm(Me)

        If classMySQL.Consultar(SQL, vRst, True, True) Then
            With vRst
                If .RecordCount > 0 Then
                    txtCodigo.Text = .Fields("id").Value
                    txtSigla.Text = .Fields("sigla").Value
                    ' Filling txtCodigoPrincipal marks the form as editing this row.
                    txtCodigoPrincipal.Text = .Fields("id").Value
                    ' Appending an empty string turns a null description into empty text.
                    txtDescricao.Text = .Fields("descricao").Value & ""
                End If
            End With
        End If
        ' The recordset is closed whether or not a row was found.
        If vRst.State = ObjectStateEnum.adStateOpen Then vRst.Close()
    End Sub

   Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        Excluir()
    End Sub

   Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        PesquisaSimples()
    End Sub

    Private Sub PesquisaSimples()
        ' The search form gets this form, the method name Localizar, the table, the ordering and
        ' the column lists from modVariavelPesq, and is shown owned by this form.
        Dim frmPesquisa As New Apoio.UI.frmPesquisaSimples
       
        frmPesquisa.p1FormOrigem = Me
        frmPesquisa.p2MetodoOrigem = "Localizar"
        frmPesquisa.p3Tabela = "especieNF"
        frmPesquisa.p5OrdemListagem = "`id`"
        frmPesquisa.p6Colunas = modVariavelPesq.especiePesqP6
        frmPesquisa.p7ColunasLista = modVariavelPesq.especiePesqP7
        frmPesquisa.p8ColunasFiltro = modVariavelPesq.especiePesqP8

        frmPesquisa.Show(Me)

    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCodigo.Text.Length > 0 Then
                ' The text reaches the Double parameter by implicit conversion.
                Localizar(txtCodigo.Text)
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisaSimples()
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub Salvar()
        Dim SQL As String = ""
        Dim Continuar As Boolean = True
        

        ' All three fields are required; the first empty one stops the save with a message.
        If txtCodigo.Text.Length <= 0 Then
            MsgBox("Código obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If txtSigla.Text.Length <= 0 Then
            MsgBox("Sigla obrigatória.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If txtDescricao.Text.Length <= 0 Then
            MsgBox("Descrição obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If


        ' A filled txtCodigoPrincipal means an existing row, updated by its stored id; a changed
        ' txtCodigo is not written in this path.
        If txtCodigoPrincipal.Text.Length > 0 Then
            SQL = "update especieNF set "
            ' Backslashes and single quotes are doubled so the text stays inside the quoted MySQL
            ' literal, e.g. O'Neil becomes O''Neil.
            SQL = SQL & "sigla='" & Replace(Replace(txtSigla.Text, "\", "\\"), "'", "''") & "', "
            SQL = SQL & "descricao='" & Replace(Replace(txtDescricao.Text, "\", "\\"), "'", "''") & "' "
            SQL = SQL & "where id=" & Val(txtCodigoPrincipal.Text)

        Else
            Dim Rst As New Recordset
            Dim sqlAux As String = "SELECT * FROM especieNF WHERE id = " & Val(txtCodigo.Text)

            ' A failed lookup ends the save with no message from this method.
            If Not classMySQL.Consultar(sqlAux, Rst, True, True) Then Exit Sub

            ' An existing id blocks the insert: Continuar becomes False and focus returns to the
            ' code box.
            If Rst.RecordCount > 0 Then
                Continuar = False
                MsgBox("Esse código já existe na base de dados.", MsgBoxStyle.Critical, "Fiscal.Net")
                txtCodigo.Focus()
            Else
                Continuar = True
                SQL = "insert into especieNF set "
                SQL = SQL & "id=" & Val(txtCodigo.Text) & ","
                SQL = SQL & "sigla='" & Replace(Replace(txtSigla.Text, "\", "\\"), "'", "''") & "', "
                SQL = SQL & "descricao='" & Replace(Replace(txtDescricao.Text, "\", "\\"), "'", "''") & "' "
            End If
            If Rst.State = ObjectStateEnum.adStateOpen Then Rst.Close()

        End If

        If Continuar Then
            If classMySQL.Executar(SQL, True, True, 0) Then
                ' After an insert the code is padded to five digits, e.g. 7 becomes 00007, and
                ' stored in txtCodigoPrincipal so the next Salvar updates this row.
                If txtCodigoPrincipal.Text.Length <= 0 Then
                    txtCodigoPrincipal.Text = txtCodigo.Text.PadLeft(5, "0")
                    txtCodigo.Text = txtCodigoPrincipal.Text
                     
                End If
                MsgBox("Espécie de NF incluído com sucesso.", MsgBoxStyle.Information, "Salvo com sucesso")

            End If
        End If
    End Sub

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        classPrincipal.LimparForm(Me)
    End Sub
End Class
