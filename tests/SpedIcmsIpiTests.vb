Imports fiscal.NET

''' <summary>
''' Arquivos › Geração - EFD ICMS IPI: the file (frmSPED_EFDContribuicoes) and the report (FrmRelatorioICMS),
''' driven from the main window on the months 03/2032, 08/2032 and 09/2032, which only these tests use.
''' </summary>
Public Class SpedIcmsIpiTests

    ''' <summary>
    ''' Show goes through ResponderMensagens so that any message box raised while the main window
    ''' loads is answered instead of blocking the test. DoEvents then lets the pending window
    ''' messages run before a menu item is clicked.
    ''' </summary>
    Private Function AbrirJanelaPrincipal() As frmPrincipal
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() frm.Show())
        Application.DoEvents()
        Return frm
    End Function

    Private Sub Apagar()
        ' The dependent rows go before the rows they point to. Here, entrada_det rows of the
        ' 09/2032 purchase are matched by description, because their entrada id is not kept.
        Sql("DELETE FROM almox.entrada_det WHERE descricao = 'Item SPED Teste 22'")
        Sql("DELETE FROM almox.material WHERE descricao = 'Item SPED Teste 22'")
        Sql("DELETE FROM unidade WHERE unidade = 'UN22'")
        ' This runs before the naturezaOperacao delete on the next line, because the subquery can
        ' only find the link rows while the natureza still exists.
        Sql("DELETE FROM natureza_operacao_cfop WHERE id_natureza_operacao IN (SELECT id FROM naturezaOperacao WHERE descricao = 'Natureza SPED Teste 22')")
        Sql("DELETE FROM naturezaOperacao WHERE descricao = 'Natureza SPED Teste 22'")
        Sql("DELETE FROM faturamento.nf WHERE numnf = 988204")
        Sql("DELETE FROM faturamento.temp_fatura_nf3e_b WHERE numnf = 988204")
        ' Details of the 03/2032 purchases are found through their entrada rows, so this must run
        ' before the entrada delete below.
        Sql("DELETE FROM almox.entrada_det WHERE id_entrada IN (SELECT id FROM almox.entrada WHERE numero_nf IN (984101, 984102))")
        Sql("DELETE FROM almox.entrada WHERE numero_nf IN (988201, 988202, 988203, 984101, 984102, 984103)")
        Sql("DELETE FROM almox.entrada_servicos WHERE numero_nf = 984103")
        Sql("DELETE FROM almox.fornecedor WHERE nome LIKE 'Fornecedor SPED Teste 22%'")
        Sql("DELETE FROM ciap WHERE numero_nf IN (988201, 988202)")
        Sql("DELETE FROM contador WHERE nome = 'Contador SPED Teste 22'")
        ' The leading wildcard also catches 'Outro Fornecedor SPED Teste 22', the fiscal supplier
        ' that the 03/2032 test inserts under an almox supplier's id.
        Sql("DELETE FROM fornecedor WHERE razao_social LIKE '%Fornecedor SPED Teste 22'")
        Sql("DELETE FROM empresa WHERE razao_social = 'Empresa SPED Teste 22'")
        ' Summary tables are cleared for exactly the three test months, so rows left by one
        ' generation can't leak into the next test's file.
        For Each resumo In {"resumo_isentas", "resumo_diferido", "resumo_aliquota", "resumo_cfop", "resumo_icms_st", "aux_resumo_aliquota"}
            Sql("DELETE FROM " & resumo & " WHERE ano_mes IN (203203, 203208, 203209)")
        Next
    End Sub

    ''' <summary>Two purchases of 08/2032 (one of energy) from a supplier of almox of the tests' own, the accountant, and a company when there is none.</summary>
    Private Function Arranjar() As Object
        ' Cleanup runs first as well as in each Finally, so a run that crashed before its Finally
        ' still starts from a known state.
        Apagar()
        ' A company row is added only when the table is empty, so the test never overwrites real
        ' data. For the same reason, the file test reads the company name back instead of assuming
        ' this one.
        If CInt(Sql("SELECT COUNT(*) FROM empresa")) = 0 Then Sql("INSERT INTO empresa (razao_social, cnpj) VALUES ('Empresa SPED Teste 22', '99888777000166')")
        Sql("INSERT INTO contador (nome, cpf, consreg, email) VALUES ('Contador SPED Teste 22', '123.456.789-01', 7722, 'contador22@teste')")
        ' LAST_INSERT_ID returns the new almox supplier id. The assertions expect it as the
        ' participant code in 0150, C100 and C500.
        Dim fornecedor = Sql("INSERT INTO almox.fornecedor (nome, cnpj, inscricao_estadual, id_municipio, endereco, uf) VALUES ('Fornecedor SPED Teste 22', '11.222.333/0001-81', '255.000.111', 4205407, 'Rua Teste 22', 'SC'); SELECT LAST_INSERT_ID()")
        ' Each entry is "numero_nf,cfop". By the assertions, 988201 with CFOP 1102 comes out as a
        ' C100 and 988202 with CFOP 1251 as a C500, both with the same dates, value and key.
        For Each n In {"988201,1102", "988202,1251"}
            Dim p = n.Split(","c)
            Sql("INSERT INTO almox.entrada (numero_nf, cfop, natureza, data_entrada, data_nf, serie_nf, valor_nf, id_fornecedor, nome_fornecedor, chave_eletronica_nf) " &
                "VALUES (@p0, @p1, 'Compras', '2032-08-10', '2032-08-05', '1', 1500.25, @p2, 'Fornecedor SPED Teste 22', 'CHAVE988')", p(0), p(1), fornecedor)
        Next
        Return fornecedor
    End Function

    Private Function AbrirGeracao(ByVal main As frmPrincipal) As frmSPED_EFDContribuicoes
        ' The menu click opens the generation form as an owned form of main. Last takes the newest
        ' one in case an earlier instance is still listed.
        main.GerarToolStripMenuItem.PerformClick()
        Return main.OwnedForms.OfType(Of frmSPED_EFDContribuicoes).Last()
    End Function

    Private Function Gerar(ByVal main As frmPrincipal, ByVal arquivo As String, Optional ByVal mesAno As String = "082032") As List(Of String)
        Dim frm = AbrirGeracao(main)
        ' The month is typed as MMyyyy, so "082032" is August 2032, and the header is expected to
        ' span 01082032 to 31082032.
        frm.txtMesAno.Text = mesAno
        frm.txtArquivo.Text = arquivo
        ' The responsible accountant is chosen by its contador id, which
        ' GetSelectedIndexComboBoxDDS turns into a combo index. The messages returned are whatever
        ' the Gerar button showed.
        frm.cmbResponsavel.SelectedIndex = Modulos.classPrincipal.GetSelectedIndexComboBoxDDS(frm.cmbResponsavel, Sql("SELECT id FROM contador WHERE nome = 'Contador SPED Teste 22'"))
        Dim mensagens = ResponderMensagens(Sub() frm.btGerar.PerformClick())
        frm.Close()
        Return mensagens
    End Function

    <Fact>
    Public Sub GeraOArquivoDoMesComOsBlocosContados()
        Dim fornecedor = Arranjar()
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "sped_teste_22.txt")
        ' Any file left from an earlier run is deleted, so the read below can only see what this
        ' generation wrote.
        IO.File.Delete(arquivo)
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim mensagens = Gerar(main, arquivo)
            Assert.Contains(mensagens, Function(m) m.Contains("Arquivo gerado com sucesso"))
            ' The file is read as ISO-8859-1, the same encoding the 03/2032 test relies on for
            ' accented text such as "não".
            Dim linhas = IO.File.ReadAllLines(arquivo, System.Text.Encoding.GetEncoding("ISO-8859-1"))
            Dim empresa = CStr(Sql("SELECT razao_social FROM empresa ORDER BY id LIMIT 1"))

            Assert.StartsWith("|0000|", linhas(0))
            Assert.Contains("|0|01082032|31082032|" & empresa & "|", linhas(0))
            Assert.Contains(linhas, Function(l) l.StartsWith("|0100|Contador SPED Teste 22|12345678901|7722|"))
            ' Punctuation is stripped from the CNPJ and state registration, so
            ' '11.222.333/0001-81' becomes 11222333000181 and '255.000.111' becomes 255000111.
            ' Empty fields stay as consecutive pipes.
            Assert.Contains("|0150|" & fornecedor & "|Fornecedor SPED Teste 22|01058|11222333000181||255000111|4205407||Rua Teste 22||||", linhas)
            ' Dates come out as ddMMyyyy (2032-08-05 becomes 05082032) and amounts use a decimal
            ' comma (1500.25 becomes 1500,25).
            Assert.Contains(linhas, Function(l) l.StartsWith("|C100|0|1|" & fornecedor & "|55|00|1|988201|CHAVE988|05082032|10082032|1500,25|"))
            Assert.Contains(linhas, Function(l) l.StartsWith("|C500|0|1|" & fornecedor & "|06|00|1|||988202|05082032|10082032|1500,25|"))
            Assert.Equal("|C001|0|", linhas.Single(Function(l) l.StartsWith("|C001|")))
            ' C001 carries 0 because block C has records this month, while D001 carries 1 because
            ' block D has none.
            Assert.Equal("|D001|1|", linhas.Single(Function(l) l.StartsWith("|D001|")))

            ' Each block closes with its own count of lines, block 9 lists each register, 9999 counts the file.
            For Each bloco In {"0", "B", "C", "D", "E", "G", "H", "K", "1"}
                ' The count includes the block's own 990 line, since it also starts with the block
                ' prefix. For example, a block with an opening line, two records and its closing
                ' line must report 4.
                Dim quantos = linhas.Count(Function(l) l.StartsWith("|" & bloco))
                Assert.Equal("|" & bloco & "990|" & quantos & "|", linhas.Single(Function(l) l.StartsWith("|" & bloco & "990|")))
            Next
            Assert.Contains("|9900|C100|1|", linhas)
            Assert.Contains("|9900|0150|1|", linhas)
            ' 9990 must be the second-to-last line, and its count covers every line starting with
            ' |9, including the 9999 line after it.
            Assert.Equal("|9990|" & linhas.Count(Function(l) l.StartsWith("|9")) & "|", linhas(linhas.Length - 2))
            ' 9999 closes the file with the total number of lines.
            Assert.Equal("|9999|" & linhas.Length & "|", linhas.Last())
            main.Close()
        Finally
            Apagar()
            IO.File.Delete(arquivo)
        End Try
    End Sub

    ''' <summary>
    ''' 09/2032: a purchase of two items of one material (CFOP 1922, linked to a natureza), and an NF3e invoice of the
    ''' company's own: C170 per item and C190 summed, 0190/0200/0400 for what they name, and C500 of the own invoice.
    ''' </summary>
    <Fact>
    Public Sub GeraItensResumosNaturezasEFaturasPropriasDoMes()
        Dim fornecedor = Arranjar()
        ' The material's unit UN22 and the unit row below are what 0190 and 0200 must report. The
        ' natureza linked to CFOP 1922 is what 0400 and the C170 natureza field must report.
        Dim material = Sql("INSERT INTO almox.material (descricao, unidade) VALUES ('Item SPED Teste 22', 'UN22'); SELECT LAST_INSERT_ID()")
        Sql("INSERT INTO unidade (unidade, descricao) VALUES ('UN22', 'Unidade Teste 22')")
        Dim natureza = Sql("INSERT INTO naturezaOperacao (descricao) VALUES ('Natureza SPED Teste 22'); SELECT LAST_INSERT_ID()")
        Sql("INSERT INTO natureza_operacao_cfop (cfop, id_natureza_operacao) VALUES (1922, @p0)", natureza)
        Dim entrada = Sql("INSERT INTO almox.entrada (numero_nf, cfop, natureza, data_entrada, data_nf, serie_nf, valor_nf, id_fornecedor, nome_fornecedor, chave_eletronica_nf) " &
                          "VALUES (988203, 1922, 'Compras', '2032-09-10', '2032-09-05', '1', 155, @p0, 'Fornecedor SPED Teste 22', 'CHAVE988'); SELECT LAST_INSERT_ID()", fornecedor)
        ' Two item rows: 2 units at 100 with ICMS 18 and IPI 5, and 1 unit at 50 with ICMS 9 and
        ' IPI 0. These feed C170 one line per row and C190 summed.
        Sql("INSERT INTO almox.entrada_det (id_entrada, id_material, descricao, quantidade, unidade, valor_total, valor_total_semimposto, cst_icms, aliquota_icms, icms, ipi_base_calc_icms, ipi) " &
            "VALUES (@p0, @p1, 'Item SPED Teste 22', 2, 'UN22', 100, 100, '000', 18, 18, 100, 5), (@p0, @p1, 'Item SPED Teste 22', 1, 'UN22', 50, 50, '000', 18, 9, 50, 0)", entrada, material)
        ' An own invoice of 09/2032 worth 1180 with CFOP 5258. The linked row below marks it as
        ' sent and holds the key that C500 must print.
        Sql("INSERT INTO faturamento.nf (numnf, anomes_fat, mesano_ref, flgst, grupo, uf, ibge, cfop, fase, livro, zona, conta, dataem, valortot, codclas, ta, itensserv) " &
            "VALUES (988204, 203209, '203209', 'N', 'B', 'RJ', 3304557, '5258', '1', 22, 22, 988204, '2032-09-15', 1180, 9101, 'B1', '0302030002?18,00;0302030001?1000,00;0302030009?180,00;')")
        Sql("INSERT INTO faturamento.temp_fatura_nf3e_b (numnf, livro, zona, conta, enviadonf3e, jsondadossefaz) VALUES (988204, 22, 22, 988204, 1, '{""chNF3e"":""33320999888777000166660010009882041000000022""}')")
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "sped_teste_22b.txt")
        IO.File.Delete(arquivo)
        Try
            Dim main = AbrirJanelaPrincipal()
            Assert.Contains(Gerar(main, arquivo, "092032"), Function(m) m.Contains("Arquivo gerado com sucesso"))
            Dim linhas = IO.File.ReadAllLines(arquivo, System.Text.Encoding.GetEncoding("ISO-8859-1"))

            Assert.Contains("|0190|UN22|Unidade Teste 22|", linhas)
            Assert.Contains(linhas, Function(l) l.StartsWith("|0200|" & material & "|Item SPED Teste 22|||UN22|"))
            Assert.Contains("|0400|" & natureza & "|Natureza SPED Teste 22|", linhas)
            ' The C100 totals trace as follows: valor_nf 155, goods 100 + 50 = 150, ICMS base 150,
            ' ICMS 18 + 9 = 27, IPI 5 + 0 = 5. Matching the full line pins every field.
            Dim c100 = Array.FindIndex(linhas, Function(l) l = "|C100|0|1|" & fornecedor & "|55|00|1|988203|CHAVE988|05092032|10092032|155,00||||150,00|||||150,00|27,00|0,00|0,00|5,00|||||")
            ' Both lines right after the C100 must be C170s, one per entrada_det row.
            Dim c170 = {linhas(c100 + 1), linhas(c100 + 2)}
            Assert.All(c170, Sub(l) Assert.StartsWith("|C170|", l))
            ' The item number may be 1 or 2 because row order is not fixed. The line is picked by
            ' its quantity 2,0000 and must end with exactly 14 empty fields.
            Assert.Matches("^\|C170\|[12]\|" & material & "\|Item SPED Teste 22\|2,0000\|UN22\|100,00\|0,00\|0\|000\|1922\|" & natureza &
                           "\|100,00\|18,00\|18,00\|0,00\|0,00\|0,00\|\|\|\|100,00\|0,00\|5,00\|(\|){14}$", c170.Single(Function(l) l.Contains("|2,0000|")))
            ' C190 groups by CST 000, CFOP 1922 and rate 18: operation 150,00, base 150,00, ICMS
            ' 27,00 and IPI 5,00. It comes right after the two C170 lines.
            Assert.Equal("|C190|000|1922|18,00|150,00|150,00|27,00|0,00|0,00|0,00|5,00||", linhas(c100 + 3))
            ' The own invoice's C500 uses indicator 1 and the total 1180,00 from valortot, and
            ' carries the key read from the chNF3e field of the stored JSON.
            Dim c500 = Array.IndexOf(linhas, "|C500|1|0||66|00||||988204|15092032|15092032|1180,00||||||1000,00|180,00|0,00|0,00||0,00|0,00|||33320999888777000166660010009882041000000022|")
            Assert.Equal("|C590|090|5258|0,00|1180,00|0,00|0,00|0,00|0,00|0,00||", linhas(c500 + 1))
            Assert.Contains("|9900|C170|2|", linhas)
            main.Close()
        Finally
            Apagar()
            IO.File.Delete(arquivo)
        End Try
    End Sub

    ''' <summary>
    ''' 03/2032 with the ICMS not credited (empresa.fiscal.rio = S): a purchase from PR (two items, ICMS 72,00 + 60,00), an exempt one and
    ''' an energy bill (also a service entry of almox) from two suppliers only in almox, one of whose ids is another supplier of the fiscal
    ''' database: C195 and C197 under their C100, 0460 for the observation, C590 under the energy C500, 0150 from almox.
    ''' </summary>
    <Fact>
    Public Sub GeraObservacoesAjustesEDetalheDaEnergiaSemCredito()
        Arranjar()
        ' MudarConfiguracao returns the previous value, which the Finally puts back so later tests
        ' see the setting as it was.
        Dim antes = MudarConfiguracao("empresa.fiscal.rio", "S")
        Dim pr = Sql("INSERT INTO almox.fornecedor (nome, cnpj, inscricao_estadual, id_municipio, uf) VALUES ('Fornecedor SPED Teste 22 PR', '76.543.210/0001-04', '90.123.456-7', 4106902, 'PR'); SELECT LAST_INSERT_ID()")
        Dim sc = Sql("INSERT INTO almox.fornecedor (nome, cnpj, id_municipio, uf) VALUES ('Fornecedor SPED Teste 22 SC', '12.345.678/0001-95', 4205407, 'SC'); SELECT LAST_INSERT_ID()")
        ' A fiscal supplier reuses the almox SC id under another name. The 0150 assertion shows
        ' the almox name is the one written.
        Sql("INSERT INTO fornecedor (id, razao_social) VALUES (@p0, 'Outro Fornecedor SPED Teste 22')", sc)
        Dim material = Sql("INSERT INTO almox.material (descricao, unidade) VALUES ('Item SPED Teste 22', 'UN22'); SELECT LAST_INSERT_ID()")
        Dim compra = Sql("INSERT INTO almox.entrada (numero_nf, cfop, natureza, data_entrada, data_nf, serie_nf, valor_nf, id_fornecedor) VALUES (984101, 2102, 'Compras', '2032-03-12', '2032-03-09', '1', 1100, @p0); SELECT LAST_INSERT_ID()", pr)
        Dim isenta = Sql("INSERT INTO almox.entrada (numero_nf, cfop, natureza, data_entrada, data_nf, serie_nf, valor_nf, id_fornecedor) VALUES (984102, 1556, 'Compras', '2032-03-13', '2032-03-13', '1', 250, @p0); SELECT LAST_INSERT_ID()", sc)
        Sql("INSERT INTO almox.entrada (numero_nf, cfop, natureza, data_entrada, data_nf, serie_nf, valor_nf, id_fornecedor) VALUES (984103, 1253, 'Compras', '2032-03-20', '2032-03-18', '1', 800, @p0)", sc)
        Sql("INSERT INTO almox.entrada_servicos (numero_nf, serie_nf, cfop, data_nf, data_lancamento, valor_nf, id_fornecedor, base_icms, valor_icms) VALUES (984103, '1', 1253, '2032-03-18', '2032-03-20', 800, @p0, 800, 136)", sc)
        ' The PR purchase has two taxed items, 600 at 12% giving 72 and 500 at 12% giving 60. The
        ' exempt purchase has one CST 040 item with IPI NULL.
        Sql("INSERT INTO almox.entrada_det (id_entrada, id_material, quantidade, unidade, valor_total, valor_total_semimposto, cst_icms, aliquota_icms, icms, ipi) VALUES " &
            "(@p0, @p2, 3, 'UN22', 600, 600, '000', 12, 72, 0), (@p0, @p2, 1, 'UN22', 500, 500, '000', 12, 60, 0), (@p1, @p2, 5, 'UN22', 250, 250, '040', 0, 0, NULL)", compra, isenta, material)
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "sped_teste_22c.txt")
        Try
            Dim main = AbrirJanelaPrincipal()
            Assert.Contains(Gerar(main, arquivo, "032032"), Function(m) m.Contains("Arquivo gerado com sucesso"))
            Dim linhas = IO.File.ReadAllLines(arquivo, System.Text.Encoding.GetEncoding("ISO-8859-1"))

            ' The PR registration '90.123.456-7' loses its dots and dash to become 901234567. The
            ' SC supplier has no registration, so that field is empty.
            Assert.Contains("|0150|" & pr & "|Fornecedor SPED Teste 22 PR|01058|76543210000104||901234567|4106902||||||", linhas)
            Assert.Contains("|0150|" & sc & "|Fornecedor SPED Teste 22 SC|01058|12345678000195|||4205407||||||", linhas)
            Assert.Contains("|0460|000001|ICMS destacado não creditado|", linhas)
            ' With the setting at S, the purchase's C100 shows every ICMS and IPI field as 0,00
            ' although its items carry 72 + 60 of ICMS.
            Dim c100 = Array.FindIndex(linhas, Function(l) l.StartsWith("|C100|0|1|" & pr & "|55|00|1|984101||09032032|12032032|1100,00||||1100,00|||||0,00|0,00|0,00|0,00|0,00|"))
            ' After skipping the C100 and the two lines that follow it, the lines must be: a C190
            ' with CST 090 and zero ICMS that points to observation 000001, the C195 with the
            ' note's total, and one C197 per item carrying its base, rate and ICMS.
            Assert.Equal({"|C190|090|2102|0,00|1100,00|0,00|0,00|0,00|0,00|0,00|0,00|000001|", "|C195|000001|ICMS destacado não creditado - nota de 1100,00|",
                          "|C197||ICMS não creditado|" & material & "|600,00|12,00|72,00|0,00|", "|C197||ICMS não creditado|" & material & "|500,00|12,00|60,00|0,00|"},
                         linhas.Skip(c100 + 3).Take(4).ToArray())
            Dim c500 = Array.FindIndex(linhas, Function(l) l.StartsWith("|C500|0|1|" & sc & "|06|00|1|||984103|18032032|20032032|800,00|"))
            ' The energy entry has no item rows, yet its C500 must be followed by one C590 with
            ' CST 040, CFOP 1253 and 800,00.
            Assert.Equal("|C590|040|1253|0,00|800,00|0,00|0,00|0,00|0,00|0,00||", linhas(c500 + 1))
            ' Each count must match the lines written. 0150 is 2 because only the PR and SC
            ' suppliers have entries in 03/2032.
            For Each contado In {"|9900|0460|1|", "|9900|C195|2|", "|9900|C197|2|", "|9900|C590|1|", "|9900|0150|2|"}
                Assert.Contains(contado, linhas)
            Next
            ' This checks that C990 counts every block C line, including the added C195, C197 and
            ' C590 lines.
            Assert.Equal("|C990|" & linhas.Count(Function(l) l.StartsWith("|C")) & "|", linhas.Single(Function(l) l.StartsWith("|C990|")))
            main.Close()
        Finally
            MudarConfiguracao("empresa.fiscal.rio", antes)
            Apagar()
            IO.File.Delete(arquivo)
        End Try
    End Sub

    <Fact>
    Public Sub SemArquivoNemResponsavelAvisaENaoGera()
        Dim main = AbrirJanelaPrincipal()
        Dim frm = AbrirGeracao(main)
        ' A freshly opened form defaults to the current month as MMyyyy and to the
        ' original-remittance purpose.
        Assert.Equal(Format(Date.Now, "MMyyyy"), frm.txtMesAno.Text)
        Assert.Equal("[0] Remessa do arquivo original", frm.cbFinalidade.SelectedItem)
        frm.cmbResponsavel.SelectedIndex = -1
        ' The file path is left empty and the responsible is cleared, while the month keeps its
        ' default. One message must list both missing fields, must not name the month, and the
        ' form must stay enabled.
        Dim mensagens = ResponderMensagens(Sub() frm.btGerar.PerformClick())
        Assert.Equal(1, mensagens.Count)
        Assert.Contains("- Arquivo", mensagens(0))
        Assert.Contains("- Responsável", mensagens(0))
        Assert.DoesNotContain("Competência", mensagens(0))
        Assert.True(frm.Enabled)
        frm.Close()
        main.Close()
    End Sub

    <Fact>
    Public Sub RelatorioMostraOCreditoDoMesPorMesDeEntrada()
        Apagar()
        ' Two rows of 203207 fall in installment month 203208. The third row belongs to 203209, so
        ' it must not appear in the 08/2032 report.
        Sql("INSERT INTO ciap (ano_mes, ano_mes_parcela, numero_nf, valor, valor_total_icms, valor_parcela, valor_parcela_paga, valor_curto_prazo, valor_longo_prazo) VALUES " &
            "(203207, 203208, 988201, 1000, 170, 3.54, 3.00, 42.50, 120.00), (203207, 203208, 988202, 500, 85, 1.77, 1.50, 21.25, 60.00), (203206, 203209, 988201, 9, 9, 9, 9, 9, 9)")
        Try
            Dim main = AbrirJanelaPrincipal()
            main.RelatórioToolStripMenuItem.PerformClick()
            Dim frm = main.OwnedForms.OfType(Of FrmRelatorioICMS).Last()
            frm.txtMesAno.Text = "082032"
            frm.btImprimir.PerformClick()
            Dim relatorio = frm.OwnedForms.OfType(Of Apoio.UI.frmRelatorio).Single()
            Dim dados = DirectCast(relatorio.cryRpt.DataSource, DataTable)
            Assert.Equal(1, dados.Rows.Count)
            Assert.Equal("07/2032", dados.Rows(0)("mes_ano"))
            ' The expected values are sums over the two 08/2032 rows: credit 170 + 85 = 255,
            ' expenses 3.54 + 1.77 = 5.31, and total 42.50 + 120 + 21.25 + 60 = 243.75. They are
            ' grouped under the entry month 07/2032 from ano_mes 203207.
            Assert.Equal(2D, CDec(dados.Rows(0)("qtde_nf")))
            Assert.Equal(255D, CDec(dados.Rows(0)("valor_inicial_credito")))
            Assert.Equal(5.31D, CDec(dados.Rows(0)("valor_despesas_icms")))
            Assert.Equal(243.75D, CDec(dados.Rows(0)("valor_total")))
            Assert.Equal("08/2032", relatorio.cryRpt.ParameterValues("pData"))
            relatorio.Close()

            ' No ciap row has 10/2032 as its installment month, so printing must show the
            ' no-information message instead of opening a report.
            frm.txtMesAno.Text = "102032"
            Dim mensagens = ResponderMensagens(Sub() frm.btImprimir.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Não existe informações"))
            frm.Close()
            main.Close()
        Finally
            Apagar()
        End Try
    End Sub
End Class
