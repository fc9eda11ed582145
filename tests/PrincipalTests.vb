''' <summary>
''' Shows the application's main window through its My.Forms default instance and checks what its
''' load produces: the visible menus, the status bar's connection and company labels, the warning
''' when no company exists, and which update block's version is recorded. AbrirJanelaPrincipal
''' answers the message boxes raised while showing, then pumps pending messages before anything is
''' asserted. Tests that need the load to run again set the default instance to Nothing first; tests
''' that change the empresa table or a setting clean up in Finally.
''' </summary>
Public Class PrincipalTests

    Private Function AbrirJanelaPrincipal() As Global.fiscal.NET.frmPrincipal
        ' Reading the default instance returns the window already open if one is alive, so its
        ' load only runs when a new instance is created.
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() frm.Show())
        ' Lets queued window messages be processed so the form has finished showing before the
        ' caller inspects it.
        Application.DoEvents()
        Return frm
    End Function

    <Fact>
    Public Sub JanelaPrincipalMostraOsMenus()
        Dim frm = AbrirJanelaPrincipal()
        ' Only visible items count, and "&" is removed because it marks the mnemonic letter in the
        ' menu text.
        Dim menus = frm.MenuStrip1.Items.Cast(Of ToolStripItem).Where(Function(i) i.Visible).Select(Function(i) i.Text.Replace("&", "")).ToList()
        For Each nome In {"Cadastro", "Escrita Fiscal", "Nota", "Ciap", "Apuração", "Configuração", "Arquivos"}
            Assert.Contains(nome, menus)
        Next
        frm.Close()
    End Sub

    <Fact>
    Public Sub BarraDeStatusMostraServidorBancoUsuarioEEmpresa()
        Sql("DELETE FROM empresa")
        ' The table holds just this row, so the label can show no other name.
        Sql("INSERT INTO empresa (razao_social) VALUES ('Empresa do Teste Ltda')")
        Try
            Dim frm = AbrirJanelaPrincipal()
            Assert.Equal("127.0.0.1", frm.labelHostname.Text)
            Assert.Equal("fiscal", frm.labelNomeDatabase.Text)
            Assert.Equal("Administrador", frm.labelUsername.Text)
            Assert.Equal("Empresa do Teste Ltda", frm.labelNomeEmpresa.Text)
            frm.Close()
        Finally
            ' Leaves the table with no company rows.
            Sql("DELETE FROM empresa")
        End Try
    End Sub

    <Fact>
    Public Sub SemEmpresaCadastradaOProgramaAvisa()
        Sql("DELETE FROM empresa")
        Global.fiscal.NET.My.MyProject.Forms.frmPrincipal = Nothing ' a window left open by another test would not load again
        Dim frm As Global.fiscal.NET.frmPrincipal = Nothing
        ' The instance is also fetched inside the handled block, so messages raised while the form
        ' is created, as well as while it loads, are answered and returned.
        Dim mensagens = ResponderMensagens(Sub()
                                               frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
                                               frm.Show()
                                           End Sub)
        Assert.Contains(mensagens, Function(m) m.Contains("Informação da empresa não encontrada"))
        Assert.Equal("", frm.labelNomeEmpresa.Text)
        frm.Close()
    End Sub

    ' A block whose statement ends with "/" counts as applied; a block that fails stays to be tried again.
    <Fact>
    Public Sub AtualizacaoDoBancoGuardaSoAVersaoDoBlocoQueRodou()
        Dim arquivo = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "db_update.txt")
        ' Forces the stored version to "0" so both blocks count as newer; the previous value it
        ' returns is put back in Finally.
        Dim antes = MudarConfiguracao("sistema.versaoBancoDados", "0")
        Try
            ' Block 9001 ends with "/" after a valid statement; block 9002 has no "/" and queries
            ' a missing table, so only 9001 may be recorded.
            IO.File.WriteAllLines(arquivo, {"--- BEG # 9001", "SELECT 1", "/", "--- END", "--- BEG # 9002", "SELECT * FROM tabela_que_nao_existe", "--- END"})
            ' Drops the default instance so the next read creates a new window whose load reads
            ' the file.
            Global.fiscal.NET.My.MyProject.Forms.frmPrincipal = Nothing
            Dim frm = AbrirJanelaPrincipal()
            Assert.Equal("9001", Sql("SELECT valorPar FROM configuracoes WHERE nome = 'sistema.versaoBancoDados'"))
            frm.Close()
        Finally
            IO.File.Delete(arquivo)
            MudarConfiguracao("sistema.versaoBancoDados", antes)
        End Try
    End Sub
End Class
