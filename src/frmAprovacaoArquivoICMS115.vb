' Marks one row of arquivo_geracao_icms115 as approved when Salvar is clicked, recording the
' current user's name and the current time, and reports the outcome in a message box.
Imports Modulos

Public Class frmAprovacaoArquivoICMS115
    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub Salvar()
        Try
            Dim sSqlArquivo As String = String.Empty
            Dim rsArquivo As ADODB.Recordset = New ADODB.Recordset
            Dim lRetorno As Integer

            '=================================================
            '   Altera Status do Arquivo
            '=================================================
            sSqlArquivo = "Update arquivo_geracao_icms115 SET "

            sSqlArquivo &= "aprovado = 'S', "
            ' Backslashes are doubled before quotes are doubled, so the name stays a literal
            ' inside the quoted MySQL string; for example, a\b becomes a\\b.
            sSqlArquivo &= "usuario_aprovacao = '" & Replace(Replace(classPrincipal.usuario.nome, "\", "\\"), "'", "''") & "', "
            ' The 24-hour yyyy-MM-dd HH:mm:ss form matches MySQL's DATETIME literal layout.
            sSqlArquivo &= "data_aprovacao = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' "

            sSqlArquivo &= "Where ID = " & txtID.Text

            ' Only the Boolean result of Executar decides which message appears.
            If classMySQL.Executar(sSqlArquivo, True, True, lRetorno) = False Then
                MsgBox("Problemas ao aprovar o arquivo.", MsgBoxStyle.Exclamation, "Erro")
            Else
                MsgBox("Arquivo aprovado com sucesso.", MsgBoxStyle.Information, "Ok")
            End If

            Try
                If rsArquivo IsNot Nothing Then
                    rsArquivo.Close()
                End If
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Sub

End Class
