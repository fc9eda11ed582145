Partial Public Class frmEFDContribuicoes
    Inherits System.Windows.Forms.Form

    Private Sub btGerar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btGerar.Click
        Dim EmpresaFiscal As String = getConfig("empresa.fiscal.rio", "")
        Dim SiglaPIS As String = getConfig("blocoH.sigla", "")

        Dim Diretorio As String = ""

        If txtArquivo.Text = String.Empty Then
            MsgBox("Arquivo é obrigatório, favor verificar.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        Else
            ' The second character of the selected purpose item sets the filing kind. "1" marks a
            ' correcting filing, which needs the receipt number of the filing it corrects.
            If Mid(cbFinalidade.SelectedItem, 2, 1) = "1" Then
                If Not txtRecibo.Text.Length > 0 Then
                    MsgBox("O campo número do recibo a ser retificado é obrigatório, favor verificar.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Exit Sub
                End If
            End If
        End If

        Dim Aguarde As New Apoio.UI.frmAguarde
        Aguarde.Show(Me)
        ' Disabling the form blocks a second generate click while the file is built. It is
        ' re-enabled only after EFDContribuicoes_Gerar returns.
        Me.Enabled = False

        Call EFDContribuicoes_Gerar(txtMesAno.Text, EmpresaFiscal, SiglaPIS, Mid(cbFinalidade.SelectedItem, 2, 1))

        Me.Enabled = True
        Aguarde.Close()
    End Sub

End Class
