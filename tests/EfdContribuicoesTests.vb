Imports fiscal.NET

''' <summary>
''' Arquivos › Geração - EFD Contribuições (the file, its reports, the PIS/COFINS retention), driven from the main
''' window on the month 05/2033, which only these tests use (invoices 9933001-9933002).
''' </summary>
Public Class EfdContribuicoesTests

    ''' <summary>
    ''' Shows the default frmPrincipal instance inside ResponderMensagens, as every click in these
    ''' tests is, then processes pending window messages before its menus are used.
    ''' </summary>
    Private Function AbrirJanelaPrincipal() As frmPrincipal
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() frm.Show())
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Removes all the test data: every row of month 203305 in the monthly tables, the fixture ids
    ''' in the shared tables of the almox, ctb, faturamento and cep schemas, and the company,
    ''' accountant and city by name. Tests call it before and after their work, so a failed run
    ''' leaves nothing that changes the next run's totals.
    ''' </summary>
    Private Sub Apagar()
        For Each tabela In {"aliquota_pis_cofins", "dados_financeiro_bloco_m", "config_m105", "resumo_sped_contribuicao", "resumo_sped_contribuicao_isentas",
                            "total_contribuicoes_saida_cfop", "total_contribuicoes_saida_classe"}
            Sql("DELETE FROM " & tabela & " WHERE ano_mes = 203305")
        Next
        ' retencao_pis_cofins keys the month by a column named anomes, unlike the tables in the
        ' loop.
        Sql("DELETE FROM retencao_pis_cofins WHERE anomes = 203305")
        Sql("DELETE FROM renda_bruta WHERE ano_mes = 203305")
        Sql("DELETE FROM tipo_fornecedor_contribuicoes WHERE id = 993301")
        Sql("DELETE FROM almox.fornecedor WHERE id IN (993301, 993302)")
        Sql("DELETE FROM almox.entrada_servicos WHERE id_fornecedor IN (993301, 993302)")
        Sql("DELETE FROM ctb.plano_contas WHERE id = 993311")
        Sql("DELETE FROM natureza_operacao_cfop WHERE cfop = 9933")
        Sql("DELETE FROM tipo_cliente WHERE id = 993331")
        Sql("DELETE FROM faturamento.consum WHERE consreg = 993331")
        Sql("DELETE FROM faturamento.nf WHERE numnf IN (9933003, 9933004)")
        ' tipo_conta is cleaned only when information_schema shows it in the current database, so
        ' the cleanup does not fail where that table is absent.
        If CLng(Sql("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = DATABASE() AND table_name = 'tipo_conta'")) > 0 Then Sql("DELETE FROM tipo_conta WHERE id = 993311")
        Sql("DELETE FROM cfop WHERE id = 993321")
        Sql("DELETE FROM naturezaoperacao WHERE id = 993321")
        Sql("DELETE FROM faturamento.nf WHERE numnf IN (9933001, 9933002)")
        Sql("DELETE FROM empresa WHERE razao_social = 'Empresa EfdContribuicoesTests'")
        Sql("DELETE FROM contador WHERE nome = 'Contador EfdContribuicoesTests'")
        Sql("DELETE FROM cep.cidade WHERE descricao = 'CIDADE EFD CONTRIBUICOES'")
    End Sub

    ''' <summary>The company (RJ, its city's IBGE code), its accountant (CRC), rates 1,65/7,6 (0,65/4 for financial income), one taxed invoice of base 10.000,00, one with no base,
    ''' financial income 1.000,00, fixed assets 2.000,00 and a retention of 3,25/15,00.</summary>
    Private Sub Arranjar()
        ' Starting from Apagar makes the inserts below the only data for 203305.
        Apagar()
        ' Rates 1,65 and 7,6 apply to the taxed base of 10.000,00, giving 165,00 and 760,00. The
        ' lower 0,65 and 4 apply to the financial income of 1.000,00, giving 6,50 and 40,00.
        Sql("INSERT INTO aliquota_pis_cofins (ano_mes, aliquota_pis, aliquota_cofins, aliquota_pis_diferenciada, aliquota_cofins_diferenciada) VALUES (203305, 1.65, 7.6, 0.65, 4)")
        Sql("INSERT INTO dados_financeiro_bloco_m (ano_mes, aplicacao_financeira, baixa_renda, cde) VALUES (203305, 1000, 0, 0)")
        ' Nature 9 with base 2.000,00 becomes the M105 line; 2.000,00 at 7,6% is the 152,00 of
        ' COFINS credit the report's resumo expects.
        Sql("INSERT INTO config_m105 (ano_mes, nat_base_credito, valor_base) VALUES (203305, 9, 2000)")
        ' The retention is subtracted in M200 (83,30 − 3,25 = 80,05) and in M600 (393,73 − 15,00 =
        ' 378,73).
        Sql("INSERT INTO retencao_pis_cofins (anomes, mes_ano, base, valor_pis, valor_cofins) VALUES (203305, '05/2033', 500, 3.25, 15)")
        ' CNPJ, CPF and state registration are stored with punctuation and expected in the file as
        ' digits only, for example 11.222.333/0001-81 as 11222333000181.
        Sql("INSERT INTO empresa (razao_social, cnpj, sigla, inscricao_estadual, descricao_cidade) VALUES ('Empresa EfdContribuicoesTests', '11.222.333/0001-81', 'RJ', '12.345.678', 'CIDADE EFD CONTRIBUICOES')")
        ' The company reaches this city through the matching description, and its IBGE code
        ' 3304557 is the one written in 0000 and 0140.
        Sql("INSERT INTO cep.cidade (descricao, ibge) VALUES ('CIDADE EFD CONTRIBUICOES', 3304557)")
        Sql("INSERT INTO contador (nome, cpf, consreg, email) VALUES ('Contador EfdContribuicoesTests', '987.654.321-00', 123456, 'contador@teste.com.br')")
        ' Invoice 9933001 is the taxed one behind the M210 lines and the report's 165,00 of PIS.
        ' 9933002, with valortot 300 and no base, becomes the 300,00 in M400/M410/M800/M810 and
        ' the only row of the report's isentas.
        Sql("INSERT INTO faturamento.nf (numnf, dataem, cfop, codclas, valortot, flgst, itensserv) VALUES " &
            "(9933001, '2033-05-10', '5.258', 9101, 12000, 'P', '0302020033?10000,00;'), (9933002, '2033-05-11', '5.258', 8000, 300, 'P', '')")
    End Sub

    ''' <summary>Fills the registers of Configuração › EFD Contribuições through their forms: the energy supplier 993301 (its
    ''' bill of 2.345,67 is in C500; the bill of 993302 is not), the natureza of a CFOP, the energy account in block 0500, the
    ''' public client 993331 with two invoices of April paid in May (retention 14,52/67,04), the gross revenue 1.234.567,89.</summary>
    Private Sub Configurar(ByVal main As frmPrincipal)
        Sql("INSERT INTO almox.fornecedor (id, nome, cnpj, inscricao_estadual, id_municipio, endereco) VALUES (993301, 'ENERGIA EFD LTDA', '44.555.666/0001-77', '86.123.456', 3304557, 'RUA DA USINA'), (993302, 'PAPELARIA EFD', '', '', 0, '')")
        Sql("INSERT INTO ctb.plano_contas (id, conta, descricao) VALUES (993311, '3.1.02.005', 'ENERGIA ELETRICA')")
        ' PIS credit in M200, 88,20, equals 38,70 + 16,50 + 33,00: the PIS of these two bills plus
        ' 2.000,00 at 1,65%. The COFINS credit 406,27 likewise equals 178,27 + 76,00 + 152,00.
        Sql("INSERT INTO almox.entrada_servicos (id_fornecedor, numero_nf, serie_nf, data_nf, data_lancamento, valor_nf, base_pis_cofins, valor_pis, valor_cofins, cfop) VALUES " &
            "(993301, 45678, 'U', '2033-05-02', '2033-05-06', 2345.67, 2345.67, 38.70, 178.27, 1252), (993302, 777, '1', '2033-05-03', '2033-05-07', 1000, 1000, 16.50, 76, 1933)")
        ' Each Configuração form is opened from its menu item, loaded through its public locate
        ' methods, saved and closed, so the next OfType(...).Single() never sees two forms. Only
        ' supplier 993301 is classified, so it alone gets a 0150 line and a C500 bill.
        ResponderMensagens(Sub() main.FornecedorBlocoToolStripMenuItem.PerformClick())
        Dim fornecedor = main.OwnedForms.OfType(Of FrmCadastroTipoFornecedorContribuicoes)().Single()
        fornecedor.localizarFornecedor(993301)
        fornecedor.localizarConta(993311)
        fornecedor.cboTipoFornecedor.SelectedIndex = 0
        ResponderMensagens(Sub() Botao(fornecedor, "btSalvar").PerformClick())
        fornecedor.Close()
        ' CFOP and natureza share the id 993321 that both locate calls use; saving the association
        ' yields the 0400 line for 993321.
        Sql("INSERT INTO cfop (id, cfop, descricao) VALUES (993321, 9933, 'CFOP EFD')")
        Sql("INSERT INTO naturezaoperacao (id, descricao) VALUES (993321, 'Venda de energia EFD')")
        ResponderMensagens(Sub() main.NaturezaOperaçãoBloco0400ToolStripMenuItem.PerformClick())
        Dim natureza = main.OwnedForms.OfType(Of FrmAssociarNaturezaOperacao)().Single()
        natureza.Localizar(993321)
        natureza.LocalizarNaturezaOperacao(993321)
        ResponderMensagens(Sub() natureza.btSalvar.PerformClick())
        natureza.Close()
        ResponderMensagens(Sub() main.menuContaContabilBloco0500ToolStripMenuItem.PerformClick())
        Dim conta = main.OwnedForms.OfType(Of FrmTipoContaContabil)().Single()
        conta.localizarConta(993311)
        ResponderMensagens(Sub() Botao(conta, "btSalvar").PerformClick())
        conta.Close()
        ' Once client 993331 is classified, F600 reports its two invoices with the later of their
        ' payment dates and the retentions 14,52 and 67,04, whose sum, 81,56, is also in that
        ' line.
        Sql("INSERT INTO faturamento.consum (consreg, nome, cpf_cnpj) VALUES (993331, 'PREFEITURA EFD', '29.468.055/0001-02')")
        Sql("INSERT INTO faturamento.nf (numnf, dataem, datapag, cons_id, flgst, itensserv) VALUES " &
            "(9933003, '2033-04-10', '2033-05-12', 993331, 'P', '0302020080?1000,00;9090000001?6,50;9090000002?30,00;'), (9933004, '2033-04-28', '2033-05-20', 993331, 'P', '0302020080?1234,56;9090000001?8,02;9090000002?37,04;')")
        ResponderMensagens(Sub() main.ClienteBlocoF600ToolStripMenuItem.PerformClick())
        Dim cliente = main.OwnedForms.OfType(Of FrmCadastroTipoCliente)().Single()
        cliente.localizarCliente(993331)
        ResponderMensagens(Sub() cliente.btSalvar.PerformClick())
        cliente.Close()
        ResponderMensagens(Sub() main.menuRendaBrutaBloco0111ToolStripMenuItem.PerformClick())
        Dim renda = main.OwnedForms.OfType(Of FrmCadastroReceitaBruta)().Single()
        ' The month is typed without a separator and the value in Brazilian format; it becomes the
        ' 1234567,89 of the 0111 line.
        renda.txtMesAno.Text = "052033"
        renda.txtValor.Text = "1.234.567,89"
        ResponderMensagens(Sub() Botao(renda, "btSalvar").PerformClick())
        renda.Close()
    End Sub

    ''' <summary>
    ''' Finds a toolbar button by Name among the ToolStrips placed directly on the form; Single
    ''' throws when none or several match.
    ''' </summary>
    Private Function Botao(ByVal frm As Form, ByVal nome As String) As ToolStripButton
        Return frm.Controls.OfType(Of ToolStrip).SelectMany(Function(t) t.Items.OfType(Of ToolStripButton)).Single(Function(b) b.Name = nome)
    End Function

    ''' <summary>Opens frmEFDContribuicoes through its menu item and fills in the month and the file.</summary>
    Private Function AbrirGeracao(ByVal main As frmPrincipal, ByVal arquivo As String) As frmEFDContribuicoes
        ResponderMensagens(Sub() main.GerarToolStripMenuItem1.PerformClick())
        ' Single throws if another generation window is still open, so each test closes the one it
        ' opens.
        Dim frm = main.OwnedForms.OfType(Of frmEFDContribuicoes)().Single()
        frm.txtMesAno.Text = "052033"
        frm.txtArquivo.Text = arquivo
        ' FindStringExact returns -1 when the seeded accountant is absent, as in tests that skip
        ' Arranjar, and SelectedIndex -1 leaves no responsible selected.
        frm.cmbResponsavel.SelectedIndex = frm.cmbResponsavel.FindStringExact("Contador EfdContribuicoesTests")
        Return frm
    End Function

    ''' <summary>
    ''' Generates the file for the month from the Arranjar and Configurar data and checks its
    ''' records one by one, then the line counts in the x990, 9900 and 9999 records.
    ''' </summary>
    <Fact>
    Public Sub GerarEscreveOArquivoDoMesComOsTotaisDoMes()
        Arranjar()
        ' The file is written to the temp folder and deleted in Finally, even when an assertion
        ' fails.
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "efd_contrib_203305.txt")
        Try
            Dim main = AbrirJanelaPrincipal()
            Configurar(main)
            Dim frm = AbrirGeracao(main, arquivo)
            ' The default purpose has 0 as its second character; the invalid-month test shows that
            ' index 1 requires a receipt number.
            Assert.Equal("0", Mid(frm.cbFinalidade.SelectedItem, 2, 1))
            Dim mensagens = ResponderMensagens(Sub() frm.btGerar.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Arquivo gerado com sucesso"))

            Dim linhas = IO.File.ReadAllLines(arquivo, Text.Encoding.GetEncoding("ISO-8859-1"))
            ' The two period fields are the first and last day of the month typed in AbrirGeracao.
            Assert.Equal("|0000|006|0|||01052033|31052033|Empresa EfdContribuicoesTests|11222333000181|RJ|3304557||00|9|", linhas(0))
            Assert.Contains("|0100|Contador EfdContribuicoesTests|98765432100|123456|||||||||contador@teste.com.br||", linhas)
            Assert.Contains("|0111|1234567,89|0,00|0,00|0,00|1234567,89|", linhas)
            Assert.Contains("|0140||Empresa EfdContribuicoesTests|11222333000181|RJ|12345678|3304557|||", linhas)
            ' Exactly one 0150 line is expected, for 993301, with its CNPJ and state registration
            ' reduced to digits.
            Assert.Equal({"|0150|993301|ENERGIA EFD LTDA|01058|44555666000177||86123456|3304557||RUA DA USINA||||"}, linhas.Where(Function(l) l.StartsWith("|0150|")))
            Assert.Contains("|0400|993321|Venda de energia EFD|", linhas)
            Assert.Contains("|0500|01052033|09|A|4|3.1.02.005|ENERGIA ELETRICA|||", linhas)
            Assert.Contains("|C010|11222333000181|2|", linhas)
            ' C501 and C505 carry the bill's PIS and COFINS, which match 2.345,67 × 1,65% ≈ 38,70
            ' and 2.345,67 × 7,6% ≈ 178,27.
            Assert.Equal({"|C500|993301|06|00|U||45678|02052033|06052033|2345,67|||38,70|178,27||", "|C501|50|2345,67|04|2345,67|1,6500|38,70|3.1.02.005|",
                          "|C505|50|2345,67|04|2345,67|7,6000|178,27|3.1.02.005|"}, linhas.Where(Function(l) l.StartsWith("|C5")))
            ' PIS debit 171,50 is 165,00 + 6,50 from the two M210 lines. Subtracting the credit
            ' 88,20 gives 83,30, and subtracting the retention 3,25 gives the 80,05 due.
            Assert.Contains("|M200|171,50|88,20|0,00|83,30|3,25|0,00|80,05|0,00|0,00|0,00|0,00|80,05|", linhas)
            Assert.Contains("|M205|08|6912|80,05|", linhas)
            Assert.Contains("|M210|01|10000,00|10000,00|0,00|0,00|10000,00|1,6500|||165,00|0,00|0,00|0,00|0,00|165,00|", linhas)
            Assert.Contains("|M210|02|1000,00|1000,00|0,00|0,00|1000,00|0,6500|||6,50|0,00|0,00|0,00|0,00|6,50|", linhas)
            Assert.Contains("|M105|09|50|2000,00||2000,00|2000,00||||", linhas)
            ' The Like pattern keeps only M400, M410, M800 and M810, in file order; all four carry
            ' the 300,00 of invoice 9933002.
            Assert.Equal({"|M400|07|300,00|||", "|M410|999|300,00|||", "|M800|07|300,00|||", "|M810|999|300,00|||"}, linhas.Where(Function(l) l Like "|M[48][01]0|*"))
            ' COFINS debit 800,00 is 760,00 + 40,00. Subtracting the credit 406,27 gives 393,73,
            ' and subtracting the retention 15,00 gives 378,73.
            Assert.Contains("|M600|800,00|406,27|0,00|393,73|15,00|0,00|378,73|0,00|0,00|0,00|0,00|378,73|", linhas)
            Assert.Equal({"|F600|01|20052033|2316,12|81,56|6147|1|29468055000102|14,52|67,04|0|"}, linhas.Where(Function(l) l.StartsWith("|F600|")))
            ' Each block's x990 counts its lines (block 0 from 0000 on), 9900 each record type, 9999 the whole file.
            For Each bloco In {"0", "A", "C", "D", "F", "I", "M", "P", "1"}
                ' Block 0 is counted from index 0 because 0000 precedes 0001; the other blocks
                ' count from their x001 line. For example, x001 at index 40 and x990 at index 45
                ' must read 6.
                Dim abertura = If(bloco = "0", 0, Array.FindIndex(linhas, Function(l) l.StartsWith("|" & bloco & "001|")))
                Dim fecho = Array.FindIndex(linhas, Function(l) l.StartsWith("|" & bloco & "990|"))
                Assert.Equal("|" & bloco & "990|" & (fecho - abertura + 1) & "|", linhas(fecho))
            Next
            ' 9900 counts the lines of each record type, and the file holds two M210 lines.
            Assert.Contains("|9900|M210|2|", linhas)
            ' 9999 counts every line of the file, itself included.
            Assert.Equal("|9999|" & linhas.Length & "|", linhas.Last())
            frm.Close()
            main.Close()
        Finally
            IO.File.Delete(arquivo)
            Apagar()
        End Try
    End Sub

    ''' <summary>
    ''' Checks the refusals that happen before anything is written: month 13, an empty month and a
    ''' rectifying file without a receipt number, each giving exactly one message and no file.
    ''' </summary>
    <Fact>
    Public Sub MesInvalidoOuRetificadorSemReciboNaoGeraArquivo()
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "efd_contrib_retif.txt")
        ' Deleted first, so the final File.Exists check can only see a file written by this test.
        IO.File.Delete(arquivo)
        Dim main = AbrirJanelaPrincipal()
        Dim frm = AbrirGeracao(main, arquivo)
        frm.txtMesAno.Text = "132025"
        Assert.Equal({"Fiscal.Net: Mês/Ano competência está inválida, favor verificar."}, ResponderMensagens(Sub() frm.btGerar.PerformClick()))
        Assert.True(frm.Enabled)
        frm.txtMesAno.Text = ""
        Assert.Equal({"Fiscal.Net: Mês/Ano competência é obrigatório, favor verificar."}, ResponderMensagens(Sub() frm.btGerar.PerformClick()))
        frm.txtMesAno.Text = "052033"
        ' GroupBox3 appears only once the purpose at index 1 is chosen, and its receipt number is
        ' then required.
        Assert.False(frm.GroupBox3.Visible)
        frm.cbFinalidade.SelectedIndex = 1
        Assert.True(frm.GroupBox3.Visible)
        Dim mensagens = ResponderMensagens(Sub() frm.btGerar.PerformClick())
        Assert.Equal({"Fiscal.Net: O campo número do recibo a ser retificado é obrigatório, favor verificar."}, mensagens)
        Assert.False(IO.File.Exists(arquivo))
        frm.Close()
        main.Close()
    End Sub

    ''' <summary>
    ''' A path inside a folder that does not exist makes the click throw an IOException; afterwards
    ''' the form must be enabled again and no frmAguarde window left open.
    ''' </summary>
    <Fact>
    Public Sub GerarNumaPastaQueNaoExisteDevolveAJanela()
        Arranjar()
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "efd_contrib_pasta_inexistente", "efd_contrib_203305.txt")
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = AbrirGeracao(main, arquivo)
            Assert.ThrowsAny(Of IO.IOException)(Sub() ResponderMensagens(Sub() frm.btGerar.PerformClick()))
            Assert.True(frm.Enabled)
            Assert.Empty(Application.OpenForms.OfType(Of Apoio.UI.frmAguarde)())
            frm.Close()
            main.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub MesSemAliquotasNaoGeraArquivo()
        ' Apagar leaves no rates for 203305, so generation stops with a single message about the
        ' PIS and COFINS rates and writes no file.
        Apagar()
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "efd_contrib_sem_aliquota.txt")
        IO.File.Delete(arquivo)
        Dim main = AbrirJanelaPrincipal()
        Dim frm = AbrirGeracao(main, arquivo)
        Dim mensagens = ResponderMensagens(Sub() frm.btGerar.PerformClick())
        Assert.Single(mensagens)
        Assert.Contains("alíquotas de PIS e COFINS", mensagens(0))
        Assert.False(IO.File.Exists(arquivo))
        frm.Close()
        main.Close()
    End Sub

    <Fact>
    Public Sub RelatorioEORelatorioDaCooperativaMostramAsSaidasIsentasEOResumoDoMes()
        ' MudarConfiguracao returns the previous value, which Finally restores; clearing the
        ' setting first makes the non-cooperative report the one opened.
        Dim antes = MudarConfiguracao("empresa.fiscal.rio", Nothing)
        Arranjar()
        Try
            Dim main = AbrirJanelaPrincipal()
            ResponderMensagens(Sub() main.RelatórioToolStripMenuItem1.PerformClick())
            Dim frm = main.OwnedForms.OfType(Of FrmRelatorioContribuicoes)().Single()
            frm.txtMesAno.Text = "052033"
            Dim mensagens = ResponderMensagens(Sub() frm.btGerar.PerformClick())
            Assert.Empty(mensagens)
            ' The report object is inspected directly: its pData parameter and the DataTables
            ' bound to three of its subreports.
            Dim visualizador = frm.OwnedForms.OfType(Of Apoio.UI.frmRelatorio).Single()
            Dim rpt = visualizador.cryRpt
            Assert.Equal("05/2033", rpt.ParameterValues("pData"))
            Dim saidas = DirectCast(rpt.Subreports("RelSpeedContribuicaoSaida.rpt").DataSource, DataTable)
            Assert.Equal("5.258", saidas.Rows(0)("cfop"))
            ' 165,00 is the 10.000,00 base of invoice 9933001 at 1,65%.
            Assert.Equal(165D, CDec(saidas.Rows(0)("vlr_pis")))
            Dim isentas = DirectCast(rpt.Subreports("RelSpeedContribuicaoIsentos.rpt").DataSource, DataTable)
            Assert.Equal({"9933002"}, isentas.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("fatura"))))
            Dim resumo = DirectCast(rpt.Subreports("RelSpeedResumo.rpt").DataSource, DataTable)
            ' Resumo rows are expected in this order: one retention, two debits and one credit.
            ' The credit's valor_cofins of 152,00 is config_m105's 2.000,00 at 7,6%.
            Assert.Equal({"RETENCAO", "DEBITO", "DEBITO", "CREDITO"}, resumo.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("tipo"))))
            Assert.Equal(152D, resumo.Rows.Cast(Of DataRow).Where(Function(r) CStr(r("tipo")) = "CREDITO").Sum(Function(r) CDec(r("valor_cofins"))))
            visualizador.Close()

            ' A cooperative (empresa.fiscal.rio = "S") gets its own report, with the same month.
            MudarConfiguracao("empresa.fiscal.rio", "S")
            Assert.Empty(ResponderMensagens(Sub() frm.btGerar.PerformClick()))
            ' Last takes the viewer opened by this second click, in case the closed one is still
            ' owned.
            visualizador = frm.OwnedForms.OfType(Of Apoio.UI.frmRelatorio).Last()
            Assert.EndsWith("RelSpeedContribuicaoCooperativa.rpt", visualizador.cryRpt.FileName)
            Assert.Equal({"9933002"}, DirectCast(visualizador.cryRpt.Subreports("RelSpeedContribuicaoIsentos.rpt").DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("fatura"))))
            visualizador.Close()
            frm.Close()
            main.Close()
        Finally
            MudarConfiguracao("empresa.fiscal.rio", antes)
            Apagar()
        End Try
    End Sub

    ''' <summary>
    ''' The retention form keeps one record per month. It saves 500,00/3,25/15,00, then refuses an
    ''' empty base and a second record for the same month, and finally deletes the first record
    ''' through the grid.
    ''' </summary>
    <Fact>
    Public Sub RetencaoSalvaUmaPorMesEExclui()
        Apagar()
        Try
            Dim main = AbrirJanelaPrincipal()
            ResponderMensagens(Sub() main.RetençãoPISCOFINSToolStripMenuItem.PerformClick())
            Dim frm = main.OwnedForms.OfType(Of FrmCadastroRetencaoPisCofins)().Single()
            frm.txtMesAno.Text = "052033"
            frm.txtBase.Text = "500,00"
            frm.txtPis.Text = "3,25"
            frm.txtCofins.Text = "15,00"
            Dim mensagens = ResponderMensagens(Sub() Botao(frm, "btSalvar").PerformClick())
            Assert.Equal({"Sucesso ao salvar: Registro salvo com sucesso."}, mensagens)
            Assert.Equal(3.25D, CDec(Sql("SELECT valor_pis FROM retencao_pis_cofins WHERE anomes = 203305 AND mes_ano = '05/2033' AND base = 500")))

            frm.txtMesAno.Text = "052033"
            frm.txtBase.Text = ""
            mensagens = ResponderMensagens(Sub() Botao(frm, "btSalvar").PerformClick())
            ' With the base empty only the base message appears, so that check comes before the
            ' duplicate-month one; the expected text ends with a line break.
            Assert.Equal({"Informação requerida: O Campo valor da base de calculo é obrigátorio." & vbCrLf}, mensagens)
            frm.txtBase.Text = "1,00"
            mensagens = ResponderMensagens(Sub() Botao(frm, "btSalvar").PerformClick())
            Assert.Equal({"Informação requerida: Existe um registro cadastrado com essa competência."}, mensagens)

            ' The grid's first column holds the anomes value; making a cell of that row current
            ' chooses the record btExcluir removes.
            Dim linha = frm.dgvBloco1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = "203305")
            frm.dgvBloco1.CurrentCell = linha.Cells(1)
            ResponderMensagens(Sub() Botao(frm, "btExcluir").PerformClick())
            Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM retencao_pis_cofins WHERE anomes = 203305")))
            frm.Close()
            main.Close()
        Finally
            Apagar()
        End Try
    End Sub
End Class
