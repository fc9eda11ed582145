' Escrita Fiscal › Livros: the entry, exit, service and ICMS assessment books, on a month of their own (07/2031)
' in the stock and billing databases.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' xUnit builds a new instance for each test, so the constructor arranges the July 2031 notes
''' before every test, and Dispose closes the main window and removes them afterwards. The fixed
''' names and numbers (LIVROS TESTE, 9910001 to 9910003, 9199, 9999991, type 977) are what Limpar
''' deletes by.
''' </summary>
Public Class LivrosTests
    Implements IDisposable

    ''' <summary>
    ''' The same month in two forms: MES is typed into the forms as MMYYYY, and ANO_MES is the
    ''' YYYYMM value the tables store.
    ''' </summary>
    Private Const MES As String = "072031"
    Private Const ANO_MES As Integer = 203107
    ''' <summary>
    ''' Default instance of the main window; every form a test opens is found through its owned
    ''' forms.
    ''' </summary>
    Private ReadOnly principal As Global.fiscal.NET.frmPrincipal

    Public Sub New()
        ' Cleaning first removes rows a failed earlier run left behind, which would otherwise
        ' double the totals asserted.
        Limpar()
        ' The stock system's purchase notes of the month: two CFOPs in one note, one from another state.
        Sql("INSERT INTO almox.entrada (data_entrada, numero_nf, serie_nf, nome_fornecedor) VALUES ('2031-07-10', 9101, '1', 'LIVROS TESTE')")
        ' Limpar has just removed earlier entries of this supplier, so MAX(id) is the header
        ' inserted above.
        Dim id = Sql("SELECT MAX(id) FROM almox.entrada WHERE nome_fornecedor = 'LIVROS TESTE'")
        ' Both detail lines hang on the same header. valor_total 2345.67 + 80 = 2425.67 is the
        ' contábil total the entry book and aux_entrada_cfop must show, and the ICMS of 164.20
        ' comes only from the first line.
        Sql("INSERT INTO almox.entrada_det (id_entrada, cfop, valor_total, icms, valor_isentas, valor_outras) VALUES (@p0, 1556, 2345.67, 164.20, 0, 0), (@p0, 2556, 80, 0, 80, 0)", id)
        ' A service note of type 977, taken into the entry book only when that type is configured.
        Sql("INSERT INTO almox.entrada_servicos (data_lancamento, numero_nf, serie_nf, nome_fornecedor, cfop, valor_nf, valor_icms, valor_isentas, valor_outras, id_tipo_nota) VALUES ('2031-07-12', 9102, '1', 'LIVROS TESTE', 1933, 30, 0, 0, 30, 977)")
        ' Two billing notes of the month: ICMS base 100 at 12% and 200 at 17%, PIS and COFINS with cents.
        Sql("INSERT INTO faturamento.nf (numnf, cpf_cnpj, anomes_fat, mesano_ref, cfop, codclas, uf, ibge, flgst, ta, valortot, itensserv) VALUES " &
            "(9910001, '12345678901', 203107, '203107', '5258', 9199, 'SC', 9999991, 'P', 'B1', 100, '0302030001?100;0302030002?12;0302030009?12;0302020029?0.65;0302020030?3.00;'), " &
            "(9910002, '12345678000190', 203107, '203107', '5258', 9199, 'SC', 9999991, 'P', 'B1', 200, '0302030001?200;0302030002?17;0302030009?34;0302020029?1.30;0302020030?6.00;')")
        Sql("INSERT INTO faturamento.classe (codigo, descricao) VALUES (9199, 'CLASSE LIVROS TESTE')")
        Sql("INSERT INTO bsmunicipio (codibge, nome) VALUES (9999991, 'MUNICIPIO LIVROS TESTE')")
        ' Its inscricao_estadual, 999888777, is what the entry book print passes as the pIE
        ' parameter.
        Sql("INSERT INTO empresa (razao_social, inscricao_estadual) VALUES ('LIVROS TESTE', '999888777')")
        principal = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() principal.Show())
    End Sub

    Private Sub Limpar()
        ' Details are deleted through the join before their headers, since the supplier name is
        ' stored only on almox.entrada.
        Sql("DELETE d FROM almox.entrada_det d INNER JOIN almox.entrada e ON e.id = d.id_entrada WHERE e.nome_fornecedor = 'LIVROS TESTE'")
        Sql("DELETE FROM almox.entrada WHERE nome_fornecedor = 'LIVROS TESTE'")
        Sql("DELETE FROM almox.entrada_servicos WHERE nome_fornecedor = 'LIVROS TESTE'")
        Sql("DELETE FROM faturamento.nf WHERE numnf IN (9910001, 9910002, 9910003)")
        Sql("DELETE FROM faturamento.classe WHERE codigo = 9199")
        Sql("DELETE FROM bsmunicipio WHERE codibge = 9999991")
        Sql("DELETE FROM empresa WHERE razao_social = 'LIVROS TESTE'")
        Sql("DELETE FROM tipo_nota_livro_entrada WHERE id = 977")
        Sql("DELETE FROM livro_servico WHERE ano = 2031")
        ' aux_entrada_cfop is emptied without a filter, so no rows from other months survive for
        ' the SUM asserted on it.
        Sql("DELETE FROM aux_entrada_cfop")
        For Each tabela In {"resumo_isentas", "resumo_isentas_detalhe", "resumo_diferido", "resumo_aliquota", "resumo_cfop", "resumo_icms_st", "aux_resumo_aliquota"}
            ' 203108 is cleared too, because ImportarMesSemFaturasTerminaSemErro runs the
            ' generation for August 2031.
            Sql("DELETE FROM " & tabela & " WHERE ano_mes IN (203107, 203108)")
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing disposes the default instance, so the next test's constructor gets a new main
        ' window.
        principal.Close()
        Limpar()
    End Sub

    Private Function Aberto(Of T As Form)() As T
        ' DoEvents lets the menu handler finish showing the form. Single then throws if no form,
        ' or more than one form, of type T is owned, so a test must close a form before reopening
        ' its type.
        Application.DoEvents()
        Return principal.OwnedForms.OfType(Of T).Single()
    End Function

    ''' <summary>Runs acao; when a form of type T opens meanwhile (a dialog), runs naForma on it and closes it.</summary>
    Private Sub AoAbrir(Of T As Form)(ByVal acao As Action, ByVal naForma As Action(Of T))
        ' A Windows Forms timer ticks on the UI thread, so it still fires while acao is blocked in
        ' a modal dialog's message loop; it polls every 100 ms for a visible T.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                   If f IsNot Nothing AndAlso f.Visible Then
                                       ' Stopped before naForma runs, so a dialog that naForma
                                       ' opens cannot cause a second visit. If T never appears,
                                       ' naForma never runs and the caller's variables stay
                                       ' Nothing.
                                       timer.Stop()
                                       naForma(f)
                                       f.Close()
                                   End If
                               End Sub
        timer.Start()
        Try
            acao()
        Finally
            ' Also stops polling when acao throws, so no timer keeps acting on later tests.
            timer.Stop()
        End Try
    End Sub

    ''' <summary>Livros › Registros de Saída › Importar Faturamento of the month, which writes its resumo_cfop rows.</summary>
    Private Function ImportarFaturamento() As List(Of String)
        ' The form is closed before returning because Aberto requires a single open
        ' FrmGerarResumoLivroSaida; the result is the message list of the Gerar click.
        principal.ImportarIsentasEDiferidosToolStripMenuItem.PerformClick()
        Dim frm = Aberto(Of Global.fiscal.NET.FrmGerarResumoLivroSaida)()
        frm.txtMesAno.Text = MES
        ImportarFaturamento = ResponderMensagens(Sub() frm.btGerar.PerformClick())
        frm.Close()
    End Function

    ''' <summary>The rows the report stand-in was given, by the report shown last.</summary>
    Private Function Relatorio() As ReportDocument
        ' Reads cryRpt from the report window opened last, so a test must read it before another
        ' report is shown.
        Return Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Last().cryRpt
    End Function

    <Fact>
    Public Sub LivroApuracaoICMSMostraEntradasPorCFOPEImprime()
        ResponderMensagens(Sub() principal.GerarLivoToolStripMenuItem.PerformClick())
        Dim frm = Aberto(Of Global.fiscal.NET.FrmLivroApuracaoICMS)()
        ' The output grid reads the month's resumo_cfop rows, so the billing import runs before
        ' btImportar.
        ImportarFaturamento()
        frm.txtMesAno.Text = MES
        frm.btImportar.PerformClick()
        ' Two entry lines, CFOP 1556 and 2556. The second, from another state, is labelled Fora do
        ' Estado, and together they sum to 2425.67.
        Assert.Equal(2, frm.dgvEntradas.Rows.Count)
        Assert.Equal("Fora do Estado", frm.dgvEntradas.Rows(1).Cells(1).Value)
        Assert.Equal(2425.67D, CDec(Sql("SELECT SUM(valor_contabil) FROM aux_entrada_cfop")))
        ' Expected output rows, in this order.
        Assert.Equal({"5.949", "5258"}, frm.dgvSaidas.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))

        Dim entradas As DataTable = Nothing, imposto As DataTable = Nothing
        AoAbrir(Of Global.fiscal.NET.FrmConfigApuracao)(Sub() frm.btImprimir.PerformClick(),
            Sub(cfg)
                cfg.txtLivro.Text = "3" : cfg.txtInicialFolha.Text = "5"
                cfg.btImprimir.PerformClick()
                ' The data sources are read inside naForma, while the config dialog and the report
                ' it opened are still up.
                entradas = Relatorio().Subreports("RelApuracaoEntrada.rpt").DataSource
                imposto = Relatorio().Subreports("RelApuacaoImposto.rpt").DataSource
            End Sub)
        Assert.Equal(2, entradas.Rows.Count)
        ' 46 is the ICMS of the two billing notes: 12% of 100 plus 17% of 200, that is 12 + 34.
        Assert.Equal(46D, CDec(imposto.Rows(0)("imposto")))
    End Sub

    <Fact>
    Public Sub LivroEntradaListaAsNotasDoMesEImprime()
        ResponderMensagens(Sub() principal.LivroDeEntradaToolStripMenuItem.PerformClick())
        Dim frm = Aberto(Of Global.fiscal.NET.FrmRegistroEntrada)()
        frm.txtMesAno.Text = MES
        frm.btImportar.PerformClick()
        ' Only the two detail lines appear; the service note of type 977 stays out while that type
        ' is not configured.
        Assert.Equal(2, frm.dgvNotas.Rows.Count)
        ' Totals are shown in pt-BR format, so 2425.67 appears as 2.425,67.
        Assert.Equal("2.425,67", frm.lblValorContabil.Text)
        Assert.Equal("164,20", frm.lblTotalICMS.Text)

        frm.btImprimir.PerformClick()
        ' The print receives one data row per grid line, and the company's inscription as pIE.
        Assert.Equal(2, CType(Relatorio().DataSource, DataTable).Rows.Count)
        Assert.Equal("999888777", Relatorio().ParameterValues("pIE"))
    End Sub

    <Fact>
    Public Sub TipoDeNotaPorEntradaLevaANotaDeServicoAoLivro()
        ResponderMensagens(Sub() principal.TipoDeNotasPorEntradaToolStripMenuItem.PerformClick())
        Dim frm = Aberto(Of Global.fiscal.NET.FrmCofingLivroEntradaTipo)()
        frm.txtId.Text = "977" : frm.txtDescricao.Text = "Serviço de teste"
        Dim mensagens = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        ' Saving type 977 reports success and writes tipo_nota_livro_entrada, which makes the
        ' entry book pick up the service note.
        Assert.Contains(mensagens, Function(m) m.Contains("configurado com sucesso"))
        Assert.Equal("Serviço de teste", Sql("SELECT descricao FROM tipo_nota_livro_entrada WHERE id = 977"))

        ResponderMensagens(Sub() principal.LivroDeEntradaToolStripMenuItem.PerformClick())
        Dim livro = Aberto(Of Global.fiscal.NET.FrmRegistroEntrada)()
        livro.txtMesAno.Text = MES
        livro.btImportar.PerformClick()
        ' Now three rows: the two detail lines plus the 30.00 service note of type 977.
        Assert.Equal(3, livro.dgvNotas.Rows.Count)

        ' Setting CurrentCell on the 977 row of the still-open configuration form picks the record
        ' that Excluir removes.
        frm.dgvBloco1.CurrentCell = frm.dgvBloco1.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 977).Cells(0)
        ResponderMensagens(Sub() frm.btExcluir.PerformClick())
        Assert.Null(Sql("SELECT id FROM tipo_nota_livro_entrada WHERE id = 977"))
    End Sub

    <Fact>
    Public Sub ImportarFaturamentoGeraOsResumosDoMes()
        ' Financial revenue (items 9080…) of 1.300,25 and 50,10 in sub-item 9080000204, which is left out: exempt 1.300,25.
        Sql("INSERT INTO faturamento.nf (numnf, anomes_fat, mesano_ref, cfop, codclas, uf, ibge, flgst, ta, valortot, itensserv) VALUES (9910003, 203107, '203107', '5258', 9199, 'SC', 9999991, 'P', 'B1', 0, '9080000001?1300.25;9080000204?50.10;')")
        ' Note 9910003 has valortot 0, so resumo_cfop keeps 100 + 200 = 300 while its financial
        ' revenue feeds resumo_isentas.
        Assert.Contains(ImportarFaturamento(), Function(m) m.Contains("Importação finalizada com sucesso"))
        Assert.Equal(300D, CDec(Sql("SELECT SUM(valor_contabil) FROM resumo_cfop WHERE ano_mes = 203107 AND tipo = 'ICMS'")))
        Assert.Equal(1300.25D, CDec(Sql("SELECT SUM(isentas_financeiro) FROM resumo_isentas WHERE ano_mes = 203107")))
    End Sub

    <Fact>
    Public Sub GerarTotaisPorCFOPEAliquota()
        ' Opens the same FrmGerarResumoLivroSaida as the billing import, run on its own here.
        ' resumo_cfop imposto must still total 46, and at least one resumo_aliquota row must
        ' exist.
        principal.GerarTotaisToolStripMenuItem.PerformClick()
        Dim frm = Aberto(Of Global.fiscal.NET.FrmGerarResumoLivroSaida)()
        frm.txtMesAno.Text = MES
        Dim mensagens = ResponderMensagens(Sub() frm.btGerar.PerformClick())
        Assert.Contains(mensagens, Function(m) m.Contains("Importação finalizada com sucesso"))
        Assert.Equal(46D, CDec(Sql("SELECT SUM(imposto) FROM resumo_cfop WHERE ano_mes = 203107")))
        Assert.NotNull(Sql("SELECT 1 FROM resumo_aliquota WHERE ano_mes = 203107 LIMIT 1"))
    End Sub

    <Fact>
    Public Sub LivroSaidaListaAsFaturasEImprimeOsResumos()
        ImportarFaturamento()
        principal.LivroPorFaturaToolStripMenuItem.PerformClick()
        Dim frm = Aberto(Of Global.fiscal.NET.FrmRegistroSaida)()
        frm.txtMesAno.Text = "0731"
        ' A four-digit 0731 is rejected before any query.
        Assert.Contains(ResponderMensagens(Sub() frm.btImportar.PerformClick()), Function(m) m.Contains("Mês/Ano não está com o dados corretos"))
        frm.txtMesAno.Text = MES
        frm.btImportar.PerformClick()
        Assert.Equal(2, frm.dgvNotas.Rows.Count)
        ' Both values are six characters long and OrderBy is stable, so this also requires the
        ' grid to list 100,00 before 200,00.
        Assert.Equal({"100,00", "200,00"}, frm.dgvNotas.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(12).Value).OrderBy(Function(v) v.Length))
        Assert.Equal("46,00", frm.lblTotalICMS.Text)
        Dim primeira = frm.dgvNotas.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(0).Value = 9910001)
        ' Cells 20 and 21 carry the note's PIS 0.65 and COFINS 3.00 from its itensserv entries, in
        ' pt-BR format.
        Assert.Equal({"0,65", "3,00"}, {primeira.Cells(20).Value, primeira.Cells(21).Value})

        Dim dados As DataTable = Nothing, pagina As Object = Nothing, mensagens As List(Of String) = Nothing
        AoAbrir(Of Global.fiscal.NET.FrmConfigSaida)(Sub() frm.btImprimir.PerformClick(),
            Sub(cfg)
                cfg.txtLivro.Text = "2" : cfg.txtInicialFolha.Text = ""
                ' The first print, with a blank first page, is refused with a message that is
                ' collected here. The dialog stays open for the second try with 10.
                mensagens = ResponderMensagens(Sub() cfg.btImprimir.PerformClick())
                cfg.txtInicialFolha.Text = "10"
                cfg.btImprimir.PerformClick()
                dados = Relatorio().DataSource
                pagina = Relatorio().ParameterValues("pPagina")
            End Sub)
        Assert.Contains(mensagens, Function(m) m.Contains("Número da página obrigatório"))
        ' Both notes use CFOP 5258: 100 + 200 = 300.
        Assert.Equal(300D, CDec(dados.Compute("SUM(valor_contabil)", "cfop = '5258'")))
        ' pPagina is expected to be one less than the first page typed: 10 gives 9.
        Assert.Equal(9, pagina)
    End Sub

    <Fact>
    Public Sub LivroSaidaPorGrupoAgrupaAsFaturas()
        principal.LivroPorGrupoToolStripMenuItem.PerformClick()
        Dim frm = Aberto(Of Global.fiscal.NET.FrmConsultaRegistroSaidaGrupo)()
        frm.txtMesAno.Text = MES
        frm.btImportar.PerformClick()
        ' Both notes carry the same class, state and municipality, and a single group row is
        ' expected.
        Assert.Equal(1, frm.dgvGrupos.Rows.Count)
    End Sub

    <Fact>
    Public Sub LivroServicoSemLivroDoAnoAbreCriarLivro()
        ResponderMensagens(Sub() principal.RegistrosDeServiçoToolStripMenuItem.PerformClick())
        Dim frm = Aberto(Of Global.fiscal.NET.FrmRegistroServico)()
        frm.txtMesAno.Text = MES
        Dim mensagens As List(Of String) = Nothing
        ' With no livro_servico row for 2031, printing opens FrmCriarLivro with the year taken
        ' from MES, and saving it creates twelve rows for 2031. The message list is assigned
        ' inside acao because AoAbrir returns nothing.
        AoAbrir(Of Global.fiscal.NET.FrmCriarLivro)(Sub() mensagens = ResponderMensagens(Sub() frm.btImprimir.PerformClick()),
            Sub(criar)
                Assert.Equal("2031", criar.txtAno.Text)
                criar.btSalvar.PerformClick()
            End Sub)
        Assert.Contains(mensagens, Function(m) m.Contains("Falta fazer a configuração do livro e pagina"))
        Assert.Equal(12L, Sql("SELECT COUNT(*) FROM livro_servico WHERE ano = 2031"))
    End Sub

    <Fact>
    Public Sub CompetenciaComMesInvalidoNaoConsulta()
        ResponderMensagens(Sub() principal.LivroDeEntradaToolStripMenuItem.PerformClick())
        Dim frm = Aberto(Of Global.fiscal.NET.FrmRegistroEntrada)()
        ' Month 13 fails the check, so the grid stays empty.
        frm.txtMesAno.Text = "132031"
        Dim mensagens = ResponderMensagens(Sub() frm.btImportar.PerformClick())
        Assert.Contains(mensagens, Function(m) m.Contains("Mês/Ano não está com o dados corretos"))
        Assert.Equal(0, frm.dgvNotas.Rows.Count)
    End Sub

    <Fact>
    Public Sub TipoDeNotaRepetidoNaoEGravado()
        ' Inserting 977 beforehand makes the form's save find an existing code and refuse, leaving
        ' the first description in place.
        Sql("INSERT INTO tipo_nota_livro_entrada (id, descricao) VALUES (977, 'Primeiro')")
        ResponderMensagens(Sub() principal.TipoDeNotasPorEntradaToolStripMenuItem.PerformClick())
        Dim frm = Aberto(Of Global.fiscal.NET.FrmCofingLivroEntradaTipo)()
        frm.txtId.Text = "977" : frm.txtDescricao.Text = "Segundo"
        Dim mensagens = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        Assert.Contains(mensagens, Function(m) m.Contains("Existe um tipo de nota cadastrado com esse código"))
        Assert.Equal("Primeiro", Sql("SELECT descricao FROM tipo_nota_livro_entrada WHERE id = 977"))
    End Sub

    <Fact>
    Public Sub ImportarMesSemFaturasTerminaSemErro()
        ' Both menu items open FrmGerarResumoLivroSaida. Each form is closed inside the loop so
        ' that Aberto finds only one on the next pass.
        For Each item In {principal.ImportarIsentasEDiferidosToolStripMenuItem, principal.GerarTotaisToolStripMenuItem}
            item.PerformClick()
            Dim frm = Aberto(Of Global.fiscal.NET.FrmGerarResumoLivroSaida)()
            frm.txtMesAno.Text = "082031"
            Dim mensagens = ResponderMensagens(Sub() frm.btGerar.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Importação finalizada com sucesso"))
            frm.Close()
        Next
        ' August 2031 has no notes, so generating it writes no resumo_cfop row.
        Assert.Null(Sql("SELECT imposto FROM resumo_cfop WHERE ano_mes = 203108 LIMIT 1"))
    End Sub
End Class
