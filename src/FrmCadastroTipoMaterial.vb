' Keeps the tipo_material table down to the single code and description pair typed on this form.
' On load, the first row found is shown in the two text boxes. Saving validates both fields, then
' deletes every row and inserts the typed pair inside one transaction. Deleting removes the row
' whose id matches the code box.
Imports ADODB
Imports Modulos.classMySQL

Public Class FrmCadastroTipoMaterial

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub FrmCadastroTipoMaterial_Load(sender As Object, e As EventArgs) Handles Me.Load
        carregarMaterial()
    End Sub

    ''' <summary>
    ''' The boxes are cleared first, so an empty table or a failed query leaves them blank.
    ''' </summary>
    Private Sub carregarMaterial()
        Dim strSQL As String = "select * from tipo_material"
        Dim rs As New Recordset
        txtCodigoArquivo.Text = ""
        txtDescricaoArquivo.Text = ""

        If Consultar(strSQL, rs, True, True) Then
            ' Only the first row of the result is shown, even if several exist.
            If rs.RecordCount > 0 Then
                txtCodigoArquivo.Text = rs.Fields("id").Value
                txtDescricaoArquivo.Text = rs.Fields("descricao").Value
            End If
            rs.Close()
        End If
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub Salvar()
        Dim mensagem As String = ""
        Dim strSQL As String = ""

        If Not VerificarCampos(mensagem) Then
            MsgBox(mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        ' excluir tipo de material, para não duplicar informação
        classMySQL.Executar("START TRANSACTION;", True, True, 0)
        ' With no where clause this removes every row, so after the insert the table holds only
        ' the typed pair.
        strSQL = "delete from tipo_material"
        Executar(strSQL, True, True, 0)

        strSQL = "INSERT INTO `tipo_material` SET "
        ' Backslashes and single quotes are doubled, so O'B\x becomes O''B\\x; the code is not
        ' trimmed, unlike the description.
        strSQL = strSQL & "`id`='" & Replace(Replace(txtCodigoArquivo.Text, "\", "\\"), "'", "''") & "',"
        strSQL = strSQL & "`descricao`='" & Replace(Replace(txtDescricaoArquivo.Text.Trim, "\", "\\"), "'", "''") & "'"

        If Not Executar(strSQL, True, True, 0) Then
            ' Rolling back also undoes the delete above, so a failed insert leaves the earlier
            ' rows in place.
            classMySQL.Executar("ROLLBACK;", True, True, 0)
            Exit Sub
        End If
        classMySQL.Executar("COMMIT;", True, True, 0)

        MsgBox("Material configurado com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")

    End Sub

    ''' <summary>
    ''' Both checks always run, so with an empty code and a blank description it returns False and
    ''' the message holds two lines.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        VerificarCampos = True

        If txtCodigoArquivo.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = "O Campo código do arquivo é obrigátorio" & vbCrLf
        End If

        If txtDescricaoArquivo.Text.Trim.Length <= 0 Then
            VerificarCampos = False
            mensagem &= "O Campo descrição arquivo é obrigátorio" & vbCrLf
        End If

    End Function

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        Dim strSQL As String

        If txtCodigoArquivo.Text.Length <= 0 Then
            MsgBox("Não existe registro para exclusão.", MsgBoxStyle.Critical, "Excluir")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir esse registro?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Excluir") = MsgBoxResult.No Then
            Exit Sub
        End If
        strSQL = "delete from tipo_material where id='" & Replace(Replace(txtCodigoArquivo.Text, "\", "\\"), "'", "''") & "'"
        If Not Executar(strSQL, True, True, 0) Then
            Exit Sub
        End If
        MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")

        ' Clearing the code box makes a second delete click stop with the no-record message.
        txtCodigoArquivo.Text = ""
        txtDescricaoArquivo.Text = ""
    End Sub

End Class
