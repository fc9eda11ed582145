''' <summary>
''' Form whose only shown behavior is closing itself when btFechar is clicked.
''' </summary>
Public Class FrmCadastroEntrada

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
End Class
