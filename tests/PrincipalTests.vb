Public Class PrincipalTests

    <Fact>
    Public Sub JanelaPrincipalMostraOsMenus()
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        frm.Show()
        Application.DoEvents()
        Dim menus = frm.MenuStrip1.Items.Cast(Of ToolStripItem).Where(Function(i) i.Visible).Select(Function(i) i.Text.Replace("&", "")).ToList()
        For Each nome In {"Cadastro", "Escrita Fiscal", "Nota", "Ciap", "Apuração", "Configuração", "Arquivos"}
            Assert.Contains(nome, menus)
        Next
        frm.Close()
    End Sub
End Class
