Partial Public Class FrmRelatorioContribuicoes

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        VerificarCampos = True

        ' Empty only when nothing is typed, since the mask's slash is excluded.
        If txtMesAno.Text = String.Empty Then
            VerificarCampos = False
            mensagem = "Mês/Ano competência é obrigatório, favor verificar." & vbNewLine
        Else
            ' Text drops the slash, so "03/2024" reads "032024": the month is chars 1-2 and the
            ' year chars 3-6.
            Dim Ano As String = Mid(txtMesAno.Text, 3, 4)
            Dim Mes As String = Mid(txtMesAno.Text, 1, 2)
            Dim DataFinal As String = "01/" & Mes & "/" & Ano
            If Not IsDate(DataFinal) Then
                mensagem = "Mês/Ano competência está inválida, favor verificar." & vbNewLine
                VerificarCampos = False
            End If
        End If
    End Function

    Private Sub txtMesAno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMesAno.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter goes through the button so it runs the same validation.
            btGerar.PerformClick()
        End If
    End Sub

    Private Sub btGerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGerar.Click
        Dim msg As String = String.Empty
        Dim Carioca As String = getConfig("empresa.fiscal.rio", "")

        If Not VerificarCampos(msg) Then
            MsgBox(msg, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If


        ' Only exactly "S" picks the cooperative report; the "" default or any other value prints
        ' the standard one.
        If Carioca = "S" Then
            imprimirContribuicoesCooperativa()
        Else
            imprimirContribuicoes()
        End If


    End Sub

End Class
