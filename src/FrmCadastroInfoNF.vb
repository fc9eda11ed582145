' Maintains the informacao_nf table: records are created or edited by code and description,
' deleted unless referenced by geracao_difal_fecp, and loaded either by pressing Enter in the code
' box or through a search form that calls Localizar back. txtCodigoPrincipal holds the code of the
' loaded record and acts as the mode flag: when it is filled, Salvar updates and Excluir deletes
' that record, and when it is empty, Salvar inserts. txtCodigo is editable only while a new record
' is being typed, and is locked after a save or a successful lookup.
Imports Modulos

Public Class FrmCadastroInfoNF

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        Call classPrincipal.LimparForm(Me)
        ' Clearing the form also empties txtCodigoPrincipal, so the next save becomes an insert.
        txtCodigo.Enabled = True
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Call Salvar()
    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        Call Excluir()
    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Call Pesquisar()
    End Sub

    Private Sub Salvar()
        Dim sql As String
        Dim temp As String = ""

        If VerificarCampos(temp) = False Then
            MsgBox(temp, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If


        ' A loaded record is updated by its stored code; the code typed in txtCodigo is ignored
        ' here.
        If txtCodigoPrincipal.Text.Trim <> "" Then
            sql = "update informacao_nf set "
            ' Backslashes are doubled and single quotes doubled so the text stays inside the MySQL
            ' literal, e.g. O'Neil\ becomes O''Neil\\.
            sql = sql & "descricao='" & Replace(Replace(txtDescricao.Text, "\", "\\"), "'", "''") & "'"
            ' Val yields 0 for text that does not start with a number.
            sql = sql & " where id=" & Val(txtCodigoPrincipal.Text)
        Else



            Dim recItem As New ADODB.Recordset
            Dim strSql As String



            ' Checks for a duplicate before inserting, so an existing code is reported instead of
            ' failing at the insert.
            strSql = "SELECT id, descricao FROM informacao_nf WHERE id = " & Val(Me.txtCodigo.Text)
            Call classMySQL.Consultar(strSql, recItem, True, True)

            If recItem.RecordCount > 0 Then
                MsgBox("Código já existe na base de dados.", MsgBoxStyle.Critical, "Fiscal.Net")
                recItem.Close()
                Me.txtCodigo.Focus()
                Exit Sub
            End If
            recItem.Close()

            ' Uses the MySQL INSERT ... SET form, which mirrors the UPDATE above.
            sql = "insert into informacao_nf set "
            sql = sql & "id=" & Val(txtCodigo.Text) & ","
            sql = sql & "descricao='" & Replace(Replace(txtDescricao.Text, "\", "\\"), "'", "''") & "'"

        End If

        If classMySQL.Executar(sql, True, True, 0) = False Then
            MsgBox("Problemas ao salvar o registro.", MsgBoxStyle.Exclamation, "Processo cancelado")
            Exit Sub
        End If

        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Confirmação")

        ' Marks the saved record as loaded so later saves update it; the code is padded to three
        ' digits, e.g. 7 becomes 007, which Val still reads as 7.
        txtCodigoPrincipal.Text = txtCodigo.Text.PadLeft(3, "0"c)

        txtCodigo.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns False if any field is empty and appends one line per empty field to mensagem, so
    ''' every missing field is reported in a single message.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        VerificarCampos = True

        '   *A ordem de verificação deve ser a mesma da ordem
        '   de exibição dos campos no form.

        If txtCodigo.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = "O Campo código é obrigátorio" & vbCrLf
        End If

        If txtDescricao.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O Campo descrição é obrigátorio" & vbCrLf
        End If


    End Function

    Private Sub Excluir()
        Dim rs As New ADODB.Recordset
        Dim sql As String

        ' Only a record loaded through Localizar or just saved can be deleted.
        If txtCodigoPrincipal.Text.Length <= 0 Then
            MsgBox("É necessário informar um registro antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        '   *Pedir confirmação do usuário
        If MsgBox("Deseja realmente excluir esse registro?", vbQuestion + vbYesNo, "Excluir Registro") = vbNo Then
            Exit Sub
        End If
        'Verificar Utilização, não excluir se estiver relacionada na Geração DIFALI/FECP
        sql = "select * from geracao_difal_fecp where cod_receita_difali =" & Val(txtCodigoPrincipal.Text)
        ' The reference check applies only when the query succeeds; if Consultar returns False,
        ' the deletion goes ahead.
        If classMySQL.Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                MsgBox("Exclusão cancelada, existe informações relacionada com esse código na geração DIFALI/FECP.", MsgBoxStyle.Information, "Fiscal.Net")
                rs.Close()
                Exit Sub
            End If
            rs.Close()
        End If
        sql = "delete from informacao_nf where id=" & Val(txtCodigoPrincipal.Text)
        If classMySQL.Executar(sql, True, True, 0) = False Then
            MsgBox("Problemas ao excluir o registro.", MsgBoxStyle.Exclamation, "Processo cancelado")
            Exit Sub
        End If

        ' Resets the form to the new-record state, with the code box editable again.
        Call classPrincipal.LimparForm(Me)

        txtCodigo.Enabled = True
        txtCodigo.Focus()

        MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
    End Sub

    Private Sub Pesquisar()
        ' The search form is shown without blocking and gets this form together with the method
        ' name Localizar, so the chosen row can be loaded back here.
        Dim frm As New Apoio.UI.frmPesquisaSimples()
        frm.p1FormOrigem = Me
        frm.p2MetodoOrigem = "Localizar"
        frm.p3Tabela = "informacao_nf"
        frm.p5OrdemListagem = "`id`"
        frm.p6Colunas = infoNfPesqP6
        frm.p7ColunasLista = infoNfPesqP7
        frm.p8ColunasFiltro = infoNfPesqP8
        frm.Show(Me)
    End Sub
    


    Private Sub txtCodigo_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCodigo.Text.Length > 0 Then
                ' The text is converted to Double by Localizar's parameter type; Enter on an empty
                ' box does nothing.
                Call Localizar(txtCodigo.Text)
            End If
            Exit Sub
        End If
        If e.KeyCode = Keys.F3 Then
            Call Pesquisar()
        End If

    End Sub

    Private Sub txtCodigo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Call classPrincipal.SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    ''' <summary>
    ''' Public so the search form can call it. Clearing first means a code that is not found leaves
    ''' a blank form with the code box still enabled.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim sql As String
        Dim rs As New ADODB.Recordset

        sql = "select * from informacao_nf where id=" & id

        Call classPrincipal.LimparForm(Me)
        If classMySQL.Consultar(sql, rs, True, True) = True Then
            If rs.RecordCount > 0 Then

                txtCodigo.Enabled = False

                txtCodigo.Text = rs.Fields("id").Value
                ' Copying the id into txtCodigoPrincipal switches Salvar to update mode and lets
                ' Excluir act on this record.
                txtCodigoPrincipal.Text = txtCodigo.Text
                txtDescricao.Text = CStr(rs.Fields("descricao").Value) & ""


            End If
            rs.Close()
        End If
    End Sub

End Class
