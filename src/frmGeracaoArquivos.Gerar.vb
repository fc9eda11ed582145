' Routes the generate button click to exactly one generation routine, picked by the first checked
' control: rbGia, then chkMestre, then chkItem.
Partial Public Class frmGeracaoArquivos
    Inherits System.Windows.Forms.Form

    Private Sub btGerar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btGerar.Click
        If rbGia.Checked = True Then
            GerarArquivoGIA()
        ElseIf chkMestre.Checked = True Then
            GerarICMS115()
        ElseIf chkItem.Checked = True Then
            GerarICMS115_Item()
        Else
            GerarICMS115_DadosCadastrais()
        End If
    End Sub

End Class
