''' <summary>
''' Windows form whose close button shuts the window by calling Close on the form itself.
''' </summary>
Public Class frmSPED_EFDICMSIPI

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btGerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGerar.Click

    End Sub
End Class
