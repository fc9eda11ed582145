' Menu Arquivos › Geração - GIA and Geração - 115 (both hidden): the GIA file and the ICMS 115 files (item, master,
' registration, control) of a month of the test's own (05/2091), read back with their MD5, and the approval of a
' generated 115 file; everything in a temporary directory.
Public Class ArquivosGiaIcms115Tests
    Implements IDisposable

    Private ReadOnly Diretorio As String = IO.Path.Combine(IO.Path.GetTempPath(), "ArquivosGiaIcms115Tests")
    Private janela As Global.fiscal.NET.frmPrincipal

    Private Function AbrirJanelaPrincipal() As Global.fiscal.NET.frmPrincipal
        janela = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() janela.Show())
        Application.DoEvents()
        Return janela
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        janela?.Close()
    End Sub

    Private Shared Function Md5(ByVal texto As String) As String
        Return CStr(Sql("SELECT UPPER(MD5(@p0))", texto))
    End Function

    Private Sub Limpar()
        Sql("DELETE FROM faturamento.nf WHERE numnf = 987115")
        Sql("DELETE FROM fatwin.nf WHERE numnf = 987115")
        Sql("DELETE FROM fatwin.consum WHERE consreg = 987115")
        Sql("DELETE FROM fatwin.uc_faturamento WHERE zona = 987 AND conta = 115")
        Sql("DELETE FROM fatwin.conv115 WHERE descri = 'ArquivosGiaIcms115Tests'")
        Sql("DELETE FROM faturamento.consum WHERE consreg = 987115")
        Sql("DELETE FROM faturamento.uc_faturamento WHERE zona = 987 AND conta = 115")
        Sql("DELETE FROM consumomes WHERE num_nf = 987115")
        Sql("DELETE FROM tabelaaux_icms115 WHERE numero = '000987115'")
        Sql("DELETE FROM aux_convenio_itens_115 WHERE ano_mes = 209105 OR num_nf = 987115")
        Sql("DELETE FROM config_bloco_c700 WHERE ano_mes = '209105'")
        Sql("DELETE FROM config_bloco_c700_det WHERE ano_mes = '209105'")
        Sql("DELETE FROM config_bloco_c700_dados_cadastrais WHERE ano_mes = '209105'")
        Sql("DELETE FROM contador_arquivos WHERE numero IN (SELECT numero_arquivo FROM config_bloco_c700_controle_identificacao WHERE ano_mes = '209105')")
        Sql("DELETE FROM config_bloco_c700_controle_identificacao WHERE ano_mes = '209105'")
        Sql("DELETE FROM arquivo_geracao_icms115 WHERE competencia = '05/2091'")
        Sql("DELETE FROM configuracoes WHERE nome = 'empresa.convenio.115' AND descricao = 'ArquivosGiaIcms115Tests'")
        Sql("DELETE FROM contador_telefone WHERE id_contador IN (SELECT id FROM contador WHERE nome = 'Contador ArquivosGiaIcms115Tests')")
        Sql("DELETE FROM contador WHERE nome = 'Contador ArquivosGiaIcms115Tests'")
        Sql("DELETE FROM fechamento_competencia WHERE mes = '05' AND ano = '2091'")
        Sql("DELETE FROM empresa WHERE razao_social = 'Empresa ArquivosGiaIcms115Tests'")
        Sql("DELETE FROM entrada_det WHERE id_entrada IN (SELECT id FROM entrada WHERE numero_nf = 987115)")
        Sql("DELETE FROM entrada WHERE numero_nf = 987115")
        Sql("DELETE FROM cfop WHERE descricao = 'ArquivosGiaIcms115Tests'")
        If IO.Directory.Exists(Diretorio) Then IO.Directory.Delete(Diretorio, True)
    End Sub

    ''' <summary>The company, the accountant, the setting that picks the 115 layout and one energy invoice of 05/2091 (RJ, 1.234,56 of consumption at 18%).</summary>
    Private Sub Arrumar()
        Limpar()
        Sql("INSERT INTO empresa (razao_social, cnpj, cnpj_formatado, inscricao_estadual, ramo, regime_tributario, descricao_logradouro, numero, cep, descricao_bairro, descricao_cidade, descricao_estado) " &
            "VALUES ('Empresa ArquivosGiaIcms115Tests', '11222333000181', '11.222.333/0001-81', '123456789', 'ENERGIA ELETRICA', '1', 'AVENIDA RIO BRANCO', '100', '20040000', 'CENTRO', 'RIO DE JANEIRO', 'RJ')")
        Dim contador = Sql("INSERT INTO contador (cpf, nome, email) VALUES ('98765432100', 'Contador ArquivosGiaIcms115Tests', 'contador@teste.com.br'); SELECT LAST_INSERT_ID()")
        Sql("INSERT INTO contador_telefone (id_contador, telefone) VALUES (@p0, '2122223333')", contador)
        Sql("INSERT INTO configuracoes (nome, valorPar, descricao) VALUES ('empresa.convenio.115', 'alneto', 'ArquivosGiaIcms115Tests')")
        Sql("INSERT INTO faturamento.consum (consreg, nome, cpf_cnpj, uf) VALUES (987115, 'CONSUMIDOR TESTE 115', '12345678901', 'RJ')")
        Sql("INSERT INTO faturamento.uc_faturamento (zona, livro, conta, cons_id, nome, insc, end, numero, bairro, cidade, cep, uf, fone) VALUES (987, 1, 115, 987115, 'CONSUMIDOR TESTE 115', '', 'RUA TESTE', 10, 'CENTRO', 'RIO DE JANEIRO', '20000000', 'RJ', '2133334444')")
        Sql("INSERT INTO faturamento.nf (numnf, anomes_fat, uf, zona, livro, conta, cons_id, unid_id, grupo, mesano, mesano_ref, codclas, fase, ta, tensao, flgst, dataem, dataleit, dataleitant, datast, codhash, cpf_cnpj, cfop, valortot, valorliq, flgmedfat, itensserv) " &
            "VALUES (987115, 209105, 'RJ', 987, 1, 115, 987115, 1, 'B', '05/2091', '209105', 9100, 'M', '01B100', '220', 'N', '2091-05-10', '2091-05-08', '2091-04-08', '2091-05-10', 'ABCDEF0123456789ABCDEF0123456789', '12345678901', '5258', 1234.56, 1234.56, 0, '0302020001?1234.56$;0302030001?1234.56$;0302030002?18.00$;0302030009?27.00$;')")
        Sql("INSERT INTO fechamento_competencia (mes, ano, fechado) VALUES ('05', '2091', 0)")
        Sql("INSERT INTO consumomes (num_nf, num, descricao_consumo, valor) VALUES (987115, '0302020001', 'VALOR CONSUMO', 1234.56)")
    End Sub

    ''' <summary>Opens Geração - 115 from the main window and generates 05/2091 into the test directory.</summary>
    Private Function GerarIcms115() As Global.fiscal.NET.frmGeracaoArquivoICMS115
        Dim principal = AbrirJanelaPrincipal()
        ResponderMensagens(Sub() principal.GeraçãoICMS115ToolStripMenuItem.PerformClick())
        Dim frm = principal.OwnedForms.OfType(Of Global.fiscal.NET.frmGeracaoArquivoICMS115)().Last()
        frm.txtMesAno.Text = "052091"
        frm.txtDiretorio.Text = Diretorio
        frm.cmbResponsavel.SelectedIndex = frm.cmbResponsavel.FindString("Contador ArquivosGiaIcms115Tests")
        Assert.Contains(ResponderMensagens(Sub() frm.btGerar.PerformClick()), Function(m) m.Contains("Arquivo(s) gerado(s) no diretório " & Diretorio))
        Return frm
    End Function

    ''' <summary>The lines of the generated file of the given kind ("I." item, "M." master), read as ISO-8859-1.</summary>
    Private Function LinhasIcms115(ByVal tipo As String) As String()
        Return IO.File.ReadAllLines(IO.Directory.GetFiles(Diretorio).Single(Function(a) IO.Path.GetFileName(a).Contains(tipo)), Text.Encoding.GetEncoding("ISO-8859-1"))
    End Function

    <Fact>
    Public Sub GeraArquivosIcms115DoMesLeDeVoltaEAprova()
        Arrumar()
        Try
            Dim frm = GerarIcms115()

            Dim arquivos = IO.Directory.GetFiles(Diretorio).Select(Function(a) IO.Path.GetFileName(a)).ToList()
            Assert.Equal(4, arquivos.Count)
            For Each arquivo In arquivos
                Assert.StartsWith("RJ11222333000181" & "06U  " & "9105N01", arquivo)
                If arquivo.Contains("C.") Then
                    ' The control record's key (kept in config_bloco_c700_controle_identificacao) is the MD5 of the record's MD5.
                    Dim controle = IO.File.ReadAllText(IO.Path.Combine(Diretorio, arquivo)).TrimEnd(ControlChars.Cr, ControlChars.Lf)
                    Assert.Equal(Md5(Md5(controle)), Sql("SELECT chave FROM config_bloco_c700_controle_identificacao WHERE ano_mes = '209105'"))
                    Continue For
                End If
                ' Every other record ends in the MD5 of the text before it (upper-case hex).
                For Each linha In IO.File.ReadAllLines(IO.Path.Combine(Diretorio, arquivo), Text.Encoding.GetEncoding("ISO-8859-1"))
                    Assert.True(Md5(linha.Substring(0, linha.Length - 32)) = linha.Substring(linha.Length - 32), arquivo & ": " & linha)
                Next
            Next
            ' The item: consumer, issue date, number, code, class 0601 in KWH, value, ICMS base and ICMS (cents).
            Dim item = LinhasIcms115("I.").Single()
            Assert.Equal({"00012345678901", "20910510", "000987115", "0302020001", "0601", "KWH   ", "00000123456", "00000123456", "00000022222"},
                         {(1, 14), (21, 8), (34, 9), (50, 10), (100, 4), (104, 6), (134, 11), (167, 11), (178, 11)}.Select(Function(c) Mid(item, c.Item1, c.Item2)))
            ' The master, 425 characters: issue date, number, total, ICMS base, ICMS and the two reading dates.
            Dim mestre = LinhasIcms115("M.").Single()
            Assert.Equal(425, mestre.Length)
            Assert.Equal({"20910510", "000987115", "000000123456", "000000123456", "000000022222", "20910408", "20910508"},
                         {(82, 8), (95, 9), (136, 12), (148, 12), (160, 12), (285, 8), (293, 8)}.Select(Function(c) Mid(mestre, c.Item1, c.Item2)))

            ' One log row per file, each offered for approval; approving the first marks it.
            ' The master's control row keeps the month's total value.
            Assert.Equal(1234.56D, CDec(Sql("SELECT valorTotal FROM config_bloco_c700 WHERE ano_mes = '209105'")))
            Assert.Equal(4L, Sql("SELECT COUNT(*) FROM arquivo_geracao_icms115 WHERE competencia = '05/2091'"))
            Dim aprovacao = frm.OwnedForms.OfType(Of Global.fiscal.NET.frmAprovacaoArquivoICMS115)().First()
            Dim id = CInt(aprovacao.txtID.Text)
            Assert.Equal(CStr(Sql("SELECT arquivo FROM arquivo_geracao_icms115 WHERE id = @p0", id)), aprovacao.txtNome.Text)
            Dim mensagens = ResponderMensagens(Sub() aprovacao.btSalvar.PerformClick())
            Assert.Contains("Ok: Arquivo aprovado com sucesso.", mensagens)
            Assert.Equal("S", Sql("SELECT aprovado FROM arquivo_geracao_icms115 WHERE id = @p0", id))
            frm.btFechar.PerformClick()
            Assert.Empty(janela.OwnedForms.OfType(Of Global.fiscal.NET.frmGeracaoArquivoICMS115)())
        Finally
            Limpar()
        End Try
    End Sub

    <Fact>
    Public Sub GerarIcms115DeNovoNoMesmoMesReusaOsNomes()
        Arrumar()
        Try
            Dim frm = GerarIcms115()
            Dim arquivos = IO.Directory.GetFiles(Diretorio).Select(Function(a) IO.Path.GetFileName(a)).OrderBy(Function(a) a).ToList()

            ' The second run of the month finds the names kept by the first and writes the same four files again.
            Dim mensagens = ResponderMensagens(Sub() frm.btGerar.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Arquivo(s) gerado(s) no diretório " & Diretorio))
            Assert.Equal(arquivos, IO.Directory.GetFiles(Diretorio).Select(Function(a) IO.Path.GetFileName(a)).OrderBy(Function(a) a).ToList())
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM config_bloco_c700 WHERE ano_mes = '209105'"))
            Assert.Equal(8L, Sql("SELECT COUNT(*) FROM arquivo_geracao_icms115 WHERE competencia = '05/2091'"))
            frm.btFechar.PerformClick()
        Finally
            Limpar()
        End Try
    End Sub

    <Fact>
    Public Sub ControleIcms115GuardaOsCentavosDasDeducoes()
        Arrumar()
        ' The invoice also carries a third-party collection of 10,50.
        Sql("UPDATE faturamento.nf SET itensserv = CONCAT(itensserv, '9030000001?10.50$;') WHERE numnf = 987115")
        Try
            Dim frm = GerarIcms115()
            ' The control record: the month's total and, after the two volumes and the free total, the other amounts (cents).
            Dim controle = IO.File.ReadAllText(IO.Directory.GetFiles(Diretorio).Single(Function(a) IO.Path.GetFileName(a).Contains("C."))).TrimEnd(ControlChars.Cr, ControlChars.Lf)
            Assert.Equal({"00000000123456", "00000000001050"}, {(355, 14), (411, 14)}.Select(Function(c) Mid(controle, c.Item1, c.Item2)))
            frm.btFechar.PerformClick()
        Finally
            Limpar()
        End Try
    End Sub

    <Fact>
    Public Sub Gerar115SemDiretorioAvisaENaoGera()
        Arrumar()
        Try
            Dim principal = AbrirJanelaPrincipal()
            ResponderMensagens(Sub() principal.GeraçãoICMS115ToolStripMenuItem.PerformClick())
            Dim frm = principal.OwnedForms.OfType(Of Global.fiscal.NET.frmGeracaoArquivoICMS115)().Last()
            frm.txtMesAno.Text = "052091"
            frm.cmbResponsavel.SelectedIndex = frm.cmbResponsavel.FindString("Contador ArquivosGiaIcms115Tests")
            Dim mensagens = ResponderMensagens(Sub() frm.btGerar.PerformClick())
            Assert.Equal({"Erro Geração: Obrigatório informar um diretório, não é possível prosseguir." & vbNewLine}, mensagens)
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM arquivo_geracao_icms115 WHERE competencia = '05/2091'"))
            frm.Close()
        Finally
            Limpar()
        End Try
    End Sub

    <Fact>
    Public Sub ItemIcmsDeClasse9104TemABaseDoQueRestaDaFatura()
        Arrumar()
        ' Class 9104, with ICMS demand 10,00 and consumption deductions 40,00; its one item is the one described as ICMS.
        Sql("UPDATE faturamento.nf SET codclas = 9104, itensserv = CONCAT(itensserv, '0302020029?10.00$;0302020030?40.00$;') WHERE numnf = 987115")
        Sql("UPDATE consumomes SET descricao_consumo = 'ICMS' WHERE num_nf = 987115")
        Try
            Dim frm = GerarIcms115()
            ' ICMS base 1.234,56 - (10,00 + 40,00) = 1.184,56 and ICMS 18% of it = 213,22 (cents).
            Dim item = LinhasIcms115("I.").Single()
            Assert.Equal({"00000118456", "00000021322"}, {(167, 11), (178, 11)}.Select(Function(c) Mid(item, c.Item1, c.Item2)))
            frm.btFechar.PerformClick()
        Finally
            Limpar()
        End Try
    End Sub

    <Fact>
    Public Sub ItemDeConsumoDepoisDeArrecadacaoDeTerceirosGuardaOIcms()
        Arrumar()
        ' A third-party collection of 10,50 listed before the consumption item.
        Sql("UPDATE faturamento.nf SET itensserv = CONCAT(itensserv, '9030000001?10.50$;') WHERE numnf = 987115")
        Sql("DELETE FROM consumomes WHERE num_nf = 987115")
        Sql("INSERT INTO consumomes (num_nf, num, descricao_consumo, valor) VALUES (987115, '9030000001', 'ARRECADACAO TERCEIROS', 10.50), (987115, '0302020001', 'VALOR CONSUMO', 1234.56)")
        Try
            Dim frm = GerarIcms115()
            ' The consumption line still has its ICMS base, ICMS and rate 18,00 (cents).
            Dim item = LinhasIcms115("I.").Single(Function(l) Mid(l, 50, 10) = "0302020001")
            Assert.Equal({"00000123456", "00000022222", "1800"}, {(167, 11), (178, 11), (211, 4)}.Select(Function(c) Mid(item, c.Item1, c.Item2)))
            frm.btFechar.PerformClick()
        Finally
            Limpar()
        End Try
    End Sub

    ''' <summary>The master of the GIA form's ICMS 115 option (hidden): total, ICMS base (items 0302030001 and 0302030003),
    ''' ICMS (items 0302030009 and 0302030010) and exempt (item 0302020032) of the invoice, each in cents, after its issue date.</summary>
    <Fact>
    Public Sub MestreIcms115DaGeracaoGiaTemBaseIcmsEIsentasDaFatura()
        Arrumar()
        Sql("UPDATE faturamento.nf SET itensserv = CONCAT(itensserv, '0302030010?195.22$;0302020032?1000.10$;') WHERE numnf = 987115")
        ' The GIA form reads the invoice, its consumer and unit and the billed codes from the database strBD_FatWin.
        Sql("INSERT INTO fatwin.nf (numnf, zona, livro, conta, cons_id, unid_id, grupo, mesano, mesano_ref, codclas, fase, ta, tensao, flgst, dataem, codhash, cpf_cnpj, cfop, valortot, valorliq, itensserv) " &
            "SELECT numnf, zona, livro, conta, cons_id, unid_id, grupo, mesano, mesano_ref, codclas, fase, ta, tensao, flgst, dataem, codhash, cpf_cnpj, cfop, valortot, valorliq, itensserv FROM faturamento.nf WHERE numnf = 987115")
        Sql("INSERT INTO fatwin.consum (consreg, insc, nome) VALUES (987115, '', 'CONSUMIDOR TESTE 115')")
        Sql("INSERT INTO fatwin.uc_faturamento (zona, livro, conta, cons_id, unid_id, uf) VALUES (987, 1, 115, 987115, 1, 'RJ')")
        Sql("INSERT INTO fatwin.conv115 (codigovlr, codigoqtde, descri, bxrenda) VALUES ('0302020001', '030201009', 'ArquivosGiaIcms115Tests', 'S')")
        Try
            Dim principal = AbrirJanelaPrincipal()
            ResponderMensagens(Sub() principal.GeraçãoToolStripMenuItem.PerformClick())
            Dim frm = principal.OwnedForms.OfType(Of Global.fiscal.NET.frmGeracaoArquivos)().Last()
            frm.rbICMS115.Checked = True
            frm.txtMesAnoICMS115.Text = "052091"
            frm.DiretorioIcms115 = Diretorio
            Assert.Contains("Ok: Arquivo(s) gerado(s) no diretório 'C:\ICMS115'.", ResponderMensagens(Sub() frm.btGerar.PerformClick()))
            frm.btFechar.PerformClick()
            ' Issue date, model, series, number and code, then total, ICMS base, ICMS and exempt.
            Assert.Contains("20910510" & "06" & "UUU" & "000987115" & "ABCDEF0123456789ABCDEF0123456789" &
                            "000000123456" & "000000123456" & "000000022222" & "000000100010", LinhasIcms115("M.").Single())
        Finally
            Limpar()
        End Try
    End Sub

    <Fact>
    Public Sub GeraArquivoGiaDoMes()
        Arrumar()
        ' Two purchases of 05/2091 (CFOP 1949: 1.000,00 + 234,56, base 450,30, tax 150,00; CFOP 2949: 2.345,67); the file goes to the folder set in gia.diretorio.
        Sql("INSERT INTO cfop (cfop, descricao) VALUES (1949, 'ArquivosGiaIcms115Tests'), (2949, 'ArquivosGiaIcms115Tests')")
        Dim entrada = Sql("INSERT INTO entrada (cfop, data_entrada, numero_nf, descricao_estado) VALUES (1949, '2091-05-07', 987115, 'RJ'); SELECT LAST_INSERT_ID()")
        Sql("INSERT INTO entrada_det (id_entrada, id_ncm, valor_contabil, base_calculo, totaltributos) VALUES (@p0, 1, 1000.00, 450.30, 150.00), (@p0, 1, 234.56, 0, 0)", entrada)
        entrada = Sql("INSERT INTO entrada (cfop, data_entrada, numero_nf, descricao_estado) VALUES (2949, '2091-05-20', 987115, 'SP'); SELECT LAST_INSERT_ID()")
        Sql("INSERT INTO entrada_det (id_entrada, id_ncm, valor_contabil, base_calculo) VALUES (@p0, 1, 2345.67, 2345.67)", entrada)
        Try
            Dim linhas = GerarGia()
            Assert.Matches("^0101\d{14}00000210" & "0001$", linhas(0))
            Assert.StartsWith("05" & "123456789".PadLeft(12, "0"c) & "11222333000181", linhas(1))
            Assert.Equal("209105", linhas(1).Substring(37, 6))
            ' Record 10, one per CFOP: book value, base and tax in cents.
            Assert.StartsWith("10" & "194900" & "123456".PadLeft(15, "0"c) & "45030".PadLeft(15, "0"c) & "15000".PadLeft(15, "0"c), linhas(2))
            Assert.StartsWith("10" & "294900" & "234567".PadLeft(15, "0"c) & "234567".PadLeft(15, "0"c), linhas(3))
        Finally
            Limpar()
        End Try
    End Sub

    ''' <summary>The supplier (almox, in AM), its municipality and the ST occurrence the GIA cases attach to their purchases.</summary>
    Private fornecedorGia, ocorrenciaGia As Object

    Private Sub LimparGia()
        Sql("DELETE FROM almox.fornecedor WHERE nome = 'ArquivosGiaIcms115Tests'")
        Sql("DELETE FROM bsmunicipio WHERE nome = 'ArquivosGiaIcms115Tests'")
        Sql("DELETE FROM ocorrencias_st WHERE f_legal = 'ArquivosGiaIcms115Tests'")
        Limpar()
    End Sub

    Private Sub ArrumarGia(ByVal ramo As String)
        LimparGia()
        Arrumar()
        Sql("UPDATE empresa SET ramo = @p0 WHERE razao_social = 'Empresa ArquivosGiaIcms115Tests'", ramo)
        Sql("INSERT INTO bsmunicipio (codibge, codigo_sefaz, nome) VALUES (9871150, '98711', 'ArquivosGiaIcms115Tests')")
        fornecedorGia = Sql("INSERT INTO almox.fornecedor (nome, cnpj, descricao_estado, id_estado, id_municipio) VALUES ('ArquivosGiaIcms115Tests', '44555666000177', 'AM', 255, 9871150); SELECT LAST_INSERT_ID()")
        ocorrenciaGia = Sql("INSERT INTO ocorrencias_st (codigo_sub_item, f_legal, ocorrencia, operacao) VALUES ('00999', 'ArquivosGiaIcms115Tests', 'TESTE', '0'); SELECT LAST_INSERT_ID()")
    End Sub

    ''' <summary>A purchase of 07/05/2091 (number 987115, from the test's supplier) of one item worth valor (book value and base) under cfop (registered here) from uf, with its DIPAM and RE codes.</summary>
    Private Sub EntradaGia(ByVal cfop As Integer, ByVal uf As String, ByVal valor As Decimal, Optional ByVal dipam As String = Nothing, Optional ByVal re As String = Nothing)
        Sql("INSERT INTO cfop (cfop, descricao) VALUES (@p0, 'ArquivosGiaIcms115Tests')", cfop)
        Dim entrada = Sql("INSERT INTO entrada (cfop, data_entrada, numero_nf, descricao_estado, id_fornecedor, total_basecalculo, codigo_dipam, codigo_re) VALUES (@p0, '2091-05-07', 987115, @p1, @p2, @p3, @p4, @p5); SELECT LAST_INSERT_ID()", cfop, uf, fornecedorGia, valor, dipam, re)
        Sql("INSERT INTO entrada_det (id_entrada, id_ncm, valor_contabil, base_calculo, codigo_dipam, id_ocorrencias_st) VALUES (@p0, 1, @p1, @p1, @p2, @p3)", entrada, valor, dipam, ocorrenciaGia)
    End Sub

    ''' <summary>Opens Geração - GIA from the main window, generates 05/2091 (CPR 1200) into the test directory and returns the file's lines.</summary>
    Private Function GerarGia() As String()
        Dim pasta = MudarConfiguracao("gia.diretorio", Diretorio)
        Try
            Dim principal = AbrirJanelaPrincipal()
            ResponderMensagens(Sub() principal.GeraçãoToolStripMenuItem.PerformClick())
            Dim frm = principal.OwnedForms.OfType(Of Global.fiscal.NET.frmGeracaoArquivos)().Last()
            frm.txtMesAno.Text = "052091"
            frm.cmbCPR.SelectedIndex = frm.cmbCPR.FindString("1200")
            Dim mensagens = ResponderMensagens(Sub() frm.btGerar.PerformClick())
            Assert.Contains("Ok: O arquivo GIA, com o nome " & frm.NomeArquivo & " foi salvo com sucesso.", mensagens)
            Assert.True(IO.File.Exists(IO.Path.Combine(Diretorio, "Backup", IO.Path.ChangeExtension(frm.NomeArquivo, ".bak"))))
            frm.btFechar.PerformClick()
            Return IO.File.ReadAllLines(IO.Path.Combine(Diretorio, frm.NomeArquivo))
        Finally
            MudarConfiguracao("gia.diretorio", pasta)
        End Try
    End Function

    ''' <summary>Record 30 (DIPAM) of a transport company with no 7301-7349 row and of an energy company's 5252 sale
    ''' under its total code: each writes the row's 100,00 once.</summary>
    <Theory>
    <InlineData("TRANSPORTES", 5301, "22")>
    <InlineData("ENERGIA ELETRICA", 5252, "25")>
    Public Sub GiaRegistro30ContaCadaLinhaUmaVez(ByVal ramo As String, ByVal cfop As Integer, ByVal dipam As String)
        ArrumarGia(ramo)
        Try
            EntradaGia(cfop, "SP", 100D, dipam)
            Assert.Equal({"30" & dipam & "98711" & "10000".PadLeft(15, "0"c)}, GerarGia().Where(Function(l) l.StartsWith("30")))
        Finally
            LimparGia()
        End Try
    End Sub

    <Fact>
    Public Sub GiaComReSemDipamGravaORegistro31()
        ArrumarGia("ENERGIA ELETRICA")
        Try
            EntradaGia(1949, "RJ", 500D, re:="2091000001")
            Dim linhas = GerarGia()
            ' Record 05 announces no DIPAM (record 30) and one RE (record 31).
            Assert.EndsWith("0000" & "0001", linhas(1))
            Assert.Equal({"31" & "2091000001".PadLeft(15, "0"c)}, linhas.Where(Function(l) l.StartsWith("31")))
        Finally
            LimparGia()
        End Try
    End Sub

    ''' <summary>Record 14, one line per CFOP and state, ends in the benefit and zona franca flags; record 18 lists the
    ''' invoices of the AM supplier when any record 14 line is zona franca, whatever the last line.</summary>
    <Fact>
    Public Sub GiaZonaFrancaMarcaSoASuaLinha14EGravaORegistro18()
        ArrumarGia("ENERGIA ELETRICA")
        Try
            EntradaGia(6106, "AM", 100D)
            EntradaGia(6107, "SP", 200D)
            EntradaGia(6949, "SP", 300D)
            Dim linhas = GerarGia()
            Assert.Equal({"1404" & "11", "1426" & "00", "1426" & "10"}, linhas.Where(Function(l) l.StartsWith("14")).Select(Function(l) l.Substring(0, 4) & l.Substring(l.Length - 2)))
            Assert.Equal(3, linhas.Count(Function(l) l.StartsWith("18" & "987115".PadLeft(9, "0"c))))
        Finally
            LimparGia()
        End Try
    End Sub

    <Fact>
    Public Sub GiaSemCprAvisaENaoGera()
        Dim principal = AbrirJanelaPrincipal()
        ResponderMensagens(Sub() principal.GeraçãoToolStripMenuItem.PerformClick())
        Dim frm = principal.OwnedForms.OfType(Of Global.fiscal.NET.frmGeracaoArquivos)().Last()
        frm.txtMesAno.Text = "052091"
        Dim mensagens = ResponderMensagens(Sub() frm.btGerar.PerformClick())
        Assert.Equal({"Informação requerida: CPR é obrigatório para geração."}, mensagens)
        frm.Close()
    End Sub

End Class
