' Top-level menus Relatórios, <MANUTENÇÃO>, Exportação and Ajuda: the reports centre, update.dat, the default menu
' structure, the export to accounting and the update check, each driven from the main window.
Public Class MenusGeraisTests

    ''' <summary>
    ''' Same default-instance main window as the other test classes; closing disposes it, so each
    ''' test starts with a new one.
    ''' </summary>
    Private Function AbrirJanelaPrincipal() As Global.fiscal.NET.frmPrincipal
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() frm.Show())
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Answers the input boxes opened while acao runs with respostas, in order, and the messages with Enter.</summary>
    Private Function ResponderEntradas(ByVal acao As Action, ParamArray respostas As String()) As List(Of String)
        ' Answers are used in order, one per modal form that has a TextBox among its direct
        ' controls. Once the queue is empty, further input boxes are left alone.
        Dim fila As New Queue(Of String)(respostas)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' The open forms are copied to a list because clicking
                                   ' AcceptButton closes a form and changes Application.OpenForms
                                   ' during the loop.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       Dim caixa = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                       If f.Modal AndAlso caixa IsNot Nothing AndAlso fila.Count > 0 Then
                                           caixa.Text = fila.Dequeue()
                                           ' Confirms the input box through its AcceptButton, as
                                           ' pressing Enter would.
                                           f.AcceptButton.PerformClick()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            ' Message boxes are left to ResponderMensagens, whose collected texts are returned;
            ' the timer runs only while acao runs.
            Return ResponderMensagens(acao)
        Finally
            timer.Stop()
        End Try
    End Function

    ' This program's tables carry no prefix: its row in selteza.sistemas has prefixo_tabelas ''.
    Private Function CadastrarSistema() As Integer
        ' Menus are deleted before their system row, since they point to it by id_sistema. After
        ' the insert exactly one row has the empty prefix, so the SELECT returns the new id.
        Sql("DELETE FROM selteza.menus WHERE id_sistema IN (SELECT id FROM selteza.sistemas WHERE prefixo_tabelas = '')")
        Sql("DELETE FROM selteza.sistemas WHERE prefixo_tabelas = ''")
        Sql("INSERT INTO selteza.sistemas (prefixo_tabelas) VALUES ('')")
        Return CInt(Sql("SELECT id FROM selteza.sistemas WHERE prefixo_tabelas = ''"))
    End Function

    Private Sub LimparSistema()
        Sql("DELETE FROM selteza.menus WHERE id_sistema IN (SELECT id FROM selteza.sistemas WHERE prefixo_tabelas = '')")
        Sql("DELETE FROM selteza.sistemas WHERE prefixo_tabelas = ''")
    End Sub

    Private Sub LimparContabilidade()
        ' Covers both months the export tests run, 03/1990 and 04/1990.
        For Each tabela In {"saldo", "saldo_bmp", "saldo_diario"}
            Sql("DELETE FROM " & tabela & " WHERE anomes IN (199003, 199004)")
        Next
        ' Journal lines are deleted before their header, and the chart row last.
        Sql("DELETE FROM diario_det WHERE descricao_conta = 'MenusGerais conta'")
        Sql("DELETE FROM diario WHERE data = '1990-03-10'")
        Sql("DELETE FROM ctb.plano_contas WHERE descricao = 'MenusGerais conta'")
    End Sub

    ' A posting account of the regulatory chart, and a journal entry of 10/03/1990 debiting 100 and crediting 40 to it.
    Private Function ArranjarLancamento() As Integer
        LimparContabilidade()
        ' A posting account: grau 7, tipo A, regulatoria 1.
        Sql("INSERT INTO ctb.plano_contas (ativo, conta, conta_impressao, descricao, grau, id_empresa, tipo, regulatoria) VALUES (1, '9.9.99.99.999.99.9999', '9.9.99.99.999.99.9999', 'MenusGerais conta', 7, 0, 'A', 1)")
        Dim conta = CInt(Sql("SELECT id FROM ctb.plano_contas WHERE descricao = 'MenusGerais conta'"))
        Sql("INSERT INTO diario (data, tipo) VALUES ('1990-03-10', 'R')")
        Dim diario = CInt(Sql("SELECT id FROM diario WHERE data = '1990-03-10'"))
        ' Net movement for March 1990 is debit 100 minus credit 40, which gives 60.
        Sql("INSERT INTO diario_det (id_diario, id_conta, conta_formatada, descricao_conta, deb_cred, valor) VALUES (@p0, @p1, '9.9.99.99.999.99.9999', 'MenusGerais conta', 'D', 100), (@p0, @p1, '9.9.99.99.999.99.9999', 'MenusGerais conta', 'C', 40)", diario, conta)
        Return conta
    End Function

    <Fact>
    Public Sub CentralDeRelatoriosAbreORelatorioEscolhido()
        Dim main = AbrirJanelaPrincipal()
        main.CentralRelatóriosToolStripMenuItem.PerformClick()
        Dim central = main.OwnedForms.OfType(Of Global.fiscal.NET.FrmCentralRelatorios)().Last()
        ' Items are chosen by exact text. Each btAbrir must open the matching form owned by main,
        ' and Assert.Single also requires that only one of each is open.
        central.lstRelatorios.SelectedIndex = central.lstRelatorios.Items.IndexOf("Livro Registro de Entrada")
        central.btAbrir.PerformClick()
        Assert.Single(main.OwnedForms.OfType(Of Global.fiscal.NET.FrmRegistroEntrada)())
        central.lstRelatorios.SelectedIndex = central.lstRelatorios.Items.IndexOf("Termo de Encerramento do Livro de Serviço")
        central.btAbrir.PerformClick()
        Assert.Single(main.OwnedForms.OfType(Of Global.fiscal.NET.FrmConfigEncerramentoServico)())
        main.Close()
    End Sub

    <Fact>
    Public Sub GerarUpdateDatGravaSistemaVersaoEBancoDeDados()
        Dim pasta = AppDomain.CurrentDomain.BaseDirectory
        Try
            Dim id = CadastrarSistema()
            Dim main = AbrirJanelaPrincipal()
            ' Two migration blocks, numbered 0007 and 0012. The generated file must report the
            ' database version as 12, the last and largest number, without leading zeros.
            IO.File.WriteAllLines(IO.Path.Combine(pasta, "db_update.txt"), {"--- BEG # 0007", "--- END", "--- BEG # 0012", "--- END"})
            Dim mensagens = ResponderMensagens(Sub() main.GerarUpdatedatToolStripMenuItem.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("update.dat"))
            Dim linhas = IO.File.ReadAllLines(IO.Path.Combine(pasta, "update.dat"))
            ' The first line of the file names the system id from CadastrarSistema and the third
            ' gives the database version; the second is not checked.
            Assert.Equal({"sistema=" & id, "versaoBancoDados=12"}, {linhas(0), linhas(2)})
            main.Close()
        Finally
            ' Both files are removed even on failure, so SemSistemaCadastradoManutencaoRecusa can
            ' assert that update.dat is absent.
            IO.File.Delete(IO.Path.Combine(pasta, "db_update.txt"))
            IO.File.Delete(IO.Path.Combine(pasta, "update.dat"))
            LimparSistema()
        End Try
    End Sub

    <Fact>
    Public Sub AtualizarEstruturaPadraoGravaOsMenusUmaVez()
        Try
            Dim id = CadastrarSistema()
            Dim main = AbrirJanelaPrincipal()
            ' Run twice: the second run must not duplicate rows, and its message must report the
            ' same item count stored for the system.
            ResponderMensagens(Sub() main.AtualizarEstruturaPadrãoDosMenusToolStripMenuItem.PerformClick())
            Dim mensagens = ResponderMensagens(Sub() main.AtualizarEstruturaPadrãoDosMenusToolStripMenuItem.PerformClick())
            Dim total = CInt(Sql("SELECT COUNT(*) FROM selteza.menus WHERE id_sistema = @p0", id))
            Assert.Contains(mensagens, Function(m) m.Contains(total & " item(ns)"))
            ' CentralRelatórios must be stored once, under the Relatórios parent; top-level
            ' Cadastro has an empty nome_pai and ordem 0.
            Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM selteza.menus WHERE id_sistema = @p0 AND nome = 'CentralRelatóriosToolStripMenuItem' AND nome_pai = 'RelatóriosToolStripMenuItem' AND texto = 'Central Relatórios'", id)))
            Assert.Equal(0, CInt(Sql("SELECT ordem FROM selteza.menus WHERE id_sistema = @p0 AND nome = 'CadastroToolStripMenuItem' AND nome_pai = ''", id)))
            main.Close()
        Finally
            LimparSistema()
        End Try
    End Sub

    <Fact>
    Public Sub SemSistemaCadastradoManutencaoRecusa()
        ' With no system row of empty prefix, both maintenance items refuse with não cadastrado
        ' and no update.dat is written.
        LimparSistema()
        Dim main = AbrirJanelaPrincipal()
        Assert.Contains(ResponderMensagens(Sub() main.GerarUpdatedatToolStripMenuItem.PerformClick()), Function(m) m.Contains("não cadastrado"))
        Assert.Contains(ResponderMensagens(Sub() main.AtualizarEstruturaPadrãoDosMenusToolStripMenuItem.PerformClick()), Function(m) m.Contains("não cadastrado"))
        Assert.False(IO.File.Exists(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "update.dat")))
        main.Close()
    End Sub

    <Fact>
    Public Sub ExportarContabilidadeProcessaOsSaldosDoMes()
        Try
            Dim conta = ArranjarLancamento()
            Dim main = AbrirJanelaPrincipal()
            ' The month is answered in the input box as MM/YYYY; 03/1990 maps to anomes 199003.
            Dim mensagens = ResponderEntradas(Sub() main.ExportarContabilidadeToolStripMenuItem.PerformClick(), "03/1990")
            Assert.Contains(mensagens, Function(m) m.Contains("Processamento concluído"))
            ' saldo for March: previous 0, debit 100, credit 40, current 0 + 100 - 40 = 60.
            ' saldo_bmp also flags the row for printing, and saldo_diario keeps one entry for
            ' 10/03/1990.
            Assert.Equal("0.00|100.00|40.00|60.00", Sql("SELECT CONCAT_WS('|', saldo_anterior, debito, credito, saldo_atual) FROM saldo WHERE anomes = 199003 AND tipo = 'R' AND id_conta = @p0", conta))
            Assert.Equal("100.00|40.00|60.00|1", Sql("SELECT CONCAT_WS('|', debito, credito, saldo_atual, imprimir) FROM saldo_bmp WHERE anomes = 199003 AND tipo = 'R' AND id_conta = @p0", conta))
            Assert.Equal("1990-03-10 100.00|40.00", Sql("SELECT GROUP_CONCAT(data, ' ', CONCAT_WS('|', debito, credito)) FROM saldo_diario WHERE anomes = 199003 AND id_conta = @p0", conta))
            main.Close()
        Finally
            LimparContabilidade()
        End Try
    End Sub

    <Fact>
    Public Sub ExportarContabilidadeLevaOSaldoAoMesSeguinteERecusaMesInvalido()
        Try
            Dim conta = ArranjarLancamento()
            Dim main = AbrirJanelaPrincipal()
            ' Month 13 is refused with the date message before any processing.
            Assert.Contains(ResponderEntradas(Sub() main.ExportarContabilidadeToolStripMenuItem.PerformClick(), "13/1990"), Function(m) m.Contains("Mês/Ano não está com o dados corretos"))
            ResponderEntradas(Sub() main.ExportarContabilidadeToolStripMenuItem.PerformClick(), "03/1990")
            ResponderEntradas(Sub() main.ExportarContabilidadeToolStripMenuItem.PerformClick(), "04/1990")
            ' April has no movement, so its previous balance is March's 60 and the current balance
            ' stays 60; IFNULL covers a debit or credit left null.
            Assert.Equal("60.00|0.00|0.00|60.00", Sql("SELECT CONCAT_WS('|', saldo_anterior, IFNULL(debito, 0), IFNULL(credito, 0), saldo_atual) FROM saldo WHERE anomes = 199004 AND tipo = 'R' AND id_conta = @p0", conta))
            main.Close()
        Finally
            LimparContabilidade()
        End Try
    End Sub

    <Fact>
    Public Sub ExportarContabilidadeDeOutroMesNaoMudaOGrupoDoMesAnterior()
        Try
            Dim conta = ArranjarLancamento()
            ' A synthetic parent account, grau 6 tipo S, whose conta is the posting account's
            ' number without its last segment.
            Sql("INSERT INTO ctb.plano_contas (ativo, conta, conta_impressao, descricao, grau, id_empresa, tipo, regulatoria) VALUES (1, '9.9.99.99.999.99', '9.9.99.99.999.99', 'MenusGerais conta', 6, 0, 'S', 1)")
            Dim main = AbrirJanelaPrincipal()
            ResponderEntradas(Sub() main.ExportarContabilidadeToolStripMenuItem.PerformClick(), "03/1990")
            ' March's movement is rolled up into the group row of saldo_bmp.
            Assert.Equal("0.00|100.00|40.00|60.00", Sql("SELECT CONCAT_WS('|', saldo_anterior, debito, credito, saldo_atual) FROM saldo_bmp WHERE anomes = 199003 AND tipo = 'R' AND conta_formatada = '9.9.99.99.999.99'"))
            ResponderEntradas(Sub() main.ExportarContabilidadeToolStripMenuItem.PerformClick(), "04/1990")
            ' Exporting April must leave March's group row as it was, and open April with 60
            ' carried over.
            Assert.Equal("0.00|100.00|40.00|60.00", Sql("SELECT CONCAT_WS('|', saldo_anterior, debito, credito, saldo_atual) FROM saldo_bmp WHERE anomes = 199003 AND tipo = 'R' AND conta_formatada = '9.9.99.99.999.99'"))
            Assert.Equal("60.00|0.00|0.00|60.00", Sql("SELECT CONCAT_WS('|', saldo_anterior, debito, credito, saldo_atual) FROM saldo_bmp WHERE anomes = 199004 AND tipo = 'R' AND conta_formatada = '9.9.99.99.999.99'"))
            main.Close()
        Finally
            LimparContabilidade()
        End Try
    End Sub

    <Fact>
    Public Sub VerificarAtualizacoesDizQueNenhumServidorResponde()
        Dim main = AbrirJanelaPrincipal()
        ' With no update server reachable, the check must show a message that starts with
        ' Verificar Atualizações and says so.
        Dim mensagens = ResponderMensagens(Sub() main.VerificarAtualizaçõesToolStripMenuItem.PerformClick())
        Assert.Contains(mensagens, Function(m) m.StartsWith("Verificar Atualizações") AndAlso m.Contains("nenhum servidor de atualização está acessível"))
        main.Close()
    End Sub
End Class
