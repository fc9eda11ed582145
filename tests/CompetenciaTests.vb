Imports fiscal.NET

''' <summary>
''' The open month that Fechamento leaves (a month 01-09, stored as two-digit text) is the month that the
''' Bloco E, C, F and H forms, the Importação and the ICMS 115 and GIA generation, opened from the main
''' window, fill in and show.
''' </summary>
Public Class CompetenciaTests

    ''' <summary>
    ''' Reads the VB default instance of the main window; its getter builds a new form when none
    ''' exists or the last one was closed and disposed, so each test that closes it in Finally
    ''' starts with a fresh main window.
    ''' </summary>
    Private Function AbrirJanelaPrincipal() As frmPrincipal
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ' Show runs inside ResponderMensagens, as every click below does, so messages raised while
        ' the window loads are collected instead of left open.
        ResponderMensagens(Sub() frm.Show())
        ' Processes pending window messages so the load handlers have finished before the menus
        ' are used.
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Clicks a menu item of the main window and returns the form of type T it opened among the
    ''' forms that window owns.
    ''' </summary>
    Private Function Abrir(Of T As Form)(ByVal main As frmPrincipal, ByVal item As ToolStripMenuItem) As T
        ResponderMensagens(Sub() item.PerformClick())
        ' Last takes the final match, and it throws InvalidOperationException when the click
        ' opened no form of type T.
        Return main.OwnedForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Closes the month through Fechamento, which opens the next one.</summary>
    Private Sub FecharMes(ByVal main As frmPrincipal, ByVal mesAno As String)
        Dim frm = Abrir(Of FrmFechamentoCompetencia)(main, main.FechamentoToolStripMenuItem)
        ' Month and year are typed as MMyyyy digits: "062093" closes June 2093, and the asserts
        ' that follow expect "07" to be the open month.
        frm.txtMesAno.Text = mesAno
        frm.btFecharMes.PerformClick()
        ' Closed so it does not stay open beside the forms opened next.
        frm.Close()
    End Sub

    Private Function Coluna(ByVal grid As DataGridView, ByVal col As Integer) As List(Of String)
        ' Each cell is converted with CStr, so numeric ids compare as text, as with {"990731"}
        ' below.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(col).Value)).ToList()
    End Function

    <Fact>
    Public Sub BlocosECEFMostramOMesAbertoPeloFechamento()
        ' The same lambda runs before the inserts and again in Finally. Rows left by a run that
        ' stopped midway are removed before new rows with the same keys go in. Every delete is
        ' keyed on year 2093, anomes 209307 or id 990731.
        Dim limpar = Sub()
                         Sql("DELETE FROM fechamento_competencia WHERE ano = 2093")
                         Sql("DELETE FROM imposto_lancado WHERE anomes = 209307")
                         Sql("DELETE FROM almox.entrada_det WHERE id_entrada = 990731")
                         Sql("DELETE FROM almox.entrada WHERE id = 990731")
                         Sql("DELETE FROM financeiro.receber WHERE idlancamento = 990731")
                         Sql("DELETE FROM financeiro.recebervalor WHERE idlancamento = 990731")
                         Sql("DELETE FROM almox.fornecedor WHERE id = 990731")
                     End Sub
        limpar()
        ' The entry is dated 15/07/2093, inside July 2093, the month that closing June opens, so
        ' the Bloco C import of that month lists it.
        Sql("INSERT INTO almox.entrada (id, cfop, data_entrada, data_nf, id_fornecedor, nome_fornecedor, natureza, numero_nf, serie_nf, valor_nf) " &
            "VALUES (990731, 1102, '2093-07-15', '2093-07-10', 17, 'Fornecedor 17', 'Compras', 7731, '1', 1234.56)")
        ' One item at 12%: 1234.56 × 0.12 = 148.1472, stored as 148.15.
        Sql("INSERT INTO almox.entrada_det (id_entrada, id_material, cst_icms, aliquota_icms, valor_total, valor_total_semimposto, icms, ipi) VALUES (990731, 1, '000', 12, 1234.56, 1234.56, 148.15, 0)")
        Sql("INSERT INTO almox.fornecedor SET id=990731, nome='Fornecedor CompetenciaTests', associado='N'")
        ' Receivable issued 20/07/2093 for supplier 990731; Bloco F finds it below by that
        ' supplier's name, with value 1.234,56.
        Sql("INSERT INTO financeiro.receber SET idlancamento=990731, fornecedor=990731, dataemissao='2093-07-20', valordocumento=1234.56, descricao='Receita CompetenciaTests'")
        Sql("INSERT INTO financeiro.recebervalor SET idlancamento=990731, idchave='17'")
        Dim main = AbrirJanelaPrincipal()
        Try
            FecharMes(main, "062093")
            ' Sql returns a single value here: the 2093 row with fechado = 0 must be month "07",
            ' the two-digit text the open month is kept in.
            Assert.Equal("07", Sql("SELECT mes FROM fechamento_competencia WHERE ano = 2093 AND fechado = 0"))

            ' Registers a July 2093 tax total of 1.234,56, typed in Brazilian number format. Bloco
            ' E shows it in its E116 grid below.
            Dim imposto = Abrir(Of FrmImpostoLancado)(main, main.TotalDoMêsToolStripMenuItem)
            imposto.txtMesAno.Text = "072093"
            imposto.cboTipoImposto.SelectedIndex = 1
            imposto.txtReceita.Text = "31"
            imposto.txtDataVencto.Text = "10/08/2093"
            imposto.txtValor.Text = "1.234,56"
            ResponderMensagens(Sub() imposto.btSalvar.PerformClick())
            imposto.Close()

            Dim blocoE = Abrir(Of FrmInformacaoBlocoE)(main, main.BlocoEApuraçãoImpostoToolStripMenuItem)
            ' No month is typed: the form comes up with the open month left by Fechamento.
            Assert.Equal("072093", blocoE.txtMesAno.Text)
            ResponderMensagens(Sub() blocoE.btImportar.PerformClick())
            ' E100 spans the whole open month, first to last day: 01/07/2093 to 31/07/2093.
            Assert.Equal({"01/07/2093", "31/07/2093"}, {blocoE.dgvBlocoE100(1, 0).Value, blocoE.dgvBlocoE100(2, 0).Value})
            Assert.Equal("1.234,56", blocoE.dgvBlocoE116(1, 0).Value)
            blocoE.Close()

            Dim blocoC = Abrir(Of FrmDadosICMS_IP_BlocoC190)(main, main.InformaçõesBlocoCToolStripMenuItem)
            Assert.Equal("072093", blocoC.txtMesAno.Text)
            ResponderMensagens(Sub() blocoC.btImportar.PerformClick())
            ' Column 0 holds the entry id. The list must hold only 990731, so any other entry
            ' dated July 2093 in the database makes this fail.
            Assert.Equal({"990731"}, Coluna(blocoC.dgvBlocoC100, 0))
            blocoC.Close()

            Dim blocoF = Abrir(Of FrmInformacaoBlocoF)(main, main.menuInformacoesBlocoFToolStripMenuItem)
            Assert.Equal("072093", blocoF.txtMesAno.Text)
            ResponderMensagens(Sub() blocoF.btImportar.PerformClick())
            ' Single throws unless exactly one F100 row carries the supplier name inserted above.
            Dim f100 = blocoF.dgvBlocoF100.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = "Fornecedor CompetenciaTests")
            Assert.Equal("1.234,56", f100.Cells(3).Value)
            blocoF.Close()

            Dim importacao = Abrir(Of FrmImportacaoNota)(main, main.MenuImportacaoNotaToolStripMenuItem)
            ' For the Importação form only the prefilled month is checked.
            Assert.Equal("072093", importacao.txtMesAno.Text)
            importacao.Close()
        Finally
            ' Runs even when an assertion fails, so the main window is closed and the 2093 rows
            ' are removed in every case.
            main.Close()
            limpar()
        End Try
    End Sub

    ''' <summary>February, opened by closing January, shows the stock of 31/12 of the year before.</summary>
    <Fact>
    Public Sub BlocoHMostraFevereiroAbertoPeloFechamento()
        Dim limpar = Sub()
                         Sql("DELETE FROM fechamento_competencia WHERE ano = 2094")
                         ' Dropped rather than emptied, because the setup creates it with CREATE
                         ' TABLE, which fails while the table still exists.
                         Sql("DROP TABLE IF EXISTS almox.material__01_20931231")
                         Sql("DELETE FROM almox.material WHERE id = 990201")
                     End Sub
        limpar()
        Sql("INSERT INTO almox.material (id, descricao, unidade) VALUES (990201, 'Cabo CompetenciaTests', 'M')")
        ' Stock snapshot table whose name carries 20931231; February 2094 shows the stock of
        ' 31/12/2093 from it.
        Sql("CREATE TABLE almox.material__01_20931231 (id INT, almox VARCHAR(2), saldo_fisico DECIMAL(15,4), saldo_financeiro DECIMAL(15,2))")
        ' Two warehouse rows for the same material: 1000 + 234.56 = 1234.56, the total expected in
        ' H005 and in the H010 line of 990201.
        Sql("INSERT INTO almox.material__01_20931231 VALUES (990201, 'OB', 100, 1000), (990201, 'ME', 20, 234.56)")
        Dim main = AbrirJanelaPrincipal()
        Try
            ' Closing 01/2094 opens February, so the Bloco H form comes up with "022094".
            FecharMes(main, "012094")
            Dim blocoH = Abrir(Of FrmInformacaoBlocoH)(main, main.menuInformacaoBlocoHToolStripMenuItem)
            Assert.Equal("022094", blocoH.txtMesAno.Text)
            ResponderMensagens(Sub() blocoH.btImportar.PerformClick())
            ' The form must be enabled once the import has returned.
            Assert.True(blocoH.Enabled)
            Assert.Equal({"31/12/2093", "1.234,56"}, {blocoH.dgvBlocoH005(0, 0).Value, blocoH.dgvBlocoH005(1, 0).Value})
            ' Columns 0, 1 and 4 of the first H010 row: material code, unit and the value summed
            ' over both warehouse rows.
            Assert.Equal({"990201", "M", "1.234,56"}, {0, 1, 4}.Select(Function(i) CStr(blocoH.dgvBlocoH010(i, 0).Value)).ToArray())
            blocoH.Close()
        Finally
            main.Close()
            limpar()
        End Try
    End Sub

    ''' <summary>The ICMS 115 files and the GIA of the month opened by Fechamento (03/2095: one RJ energy invoice of 1.234,56).</summary>
    <Fact>
    Public Sub Icms115EGiaGeramOMesAbertoPeloFechamento()
        ' Output folder under the temp path; limpar deletes it together with its contents.
        Dim diretorio = IO.Path.Combine(IO.Path.GetTempPath(), "CompetenciaTests")
        Dim limpar = Sub()
                         Sql("DELETE FROM fechamento_competencia WHERE ano = 2095")
                         Sql("DELETE FROM faturamento.nf WHERE numnf = 987395")
                         Sql("DELETE FROM faturamento.consum WHERE consreg = 987395")
                         Sql("DELETE FROM faturamento.uc_faturamento WHERE zona = 987 AND conta = 395")
                         Sql("DELETE FROM consumomes WHERE num_nf = 987395")
                         Sql("DELETE FROM tabelaaux_icms115 WHERE numero = '000987395'")
                         Sql("DELETE FROM aux_convenio_itens_115 WHERE ano_mes = 209503 OR num_nf = 987395")
                         Sql("DELETE FROM config_bloco_c700 WHERE ano_mes = '209503'")
                         Sql("DELETE FROM config_bloco_c700_det WHERE ano_mes = '209503'")
                         Sql("DELETE FROM config_bloco_c700_dados_cadastrais WHERE ano_mes = '209503'")
                         ' Must run before the delete of config_bloco_c700_controle_identificacao,
                         ' because its subquery reads that table to find the file numbers.
                         Sql("DELETE FROM contador_arquivos WHERE numero IN (SELECT numero_arquivo FROM config_bloco_c700_controle_identificacao WHERE ano_mes = '209503')")
                         Sql("DELETE FROM config_bloco_c700_controle_identificacao WHERE ano_mes = '209503'")
                         Sql("DELETE FROM arquivo_geracao_icms115 WHERE competencia = '03/2095'")
                         Sql("DELETE FROM configuracoes WHERE nome = 'empresa.convenio.115' AND descricao = 'CompetenciaTests'")
                         ' Same order rule: the phones are deleted while the contador row their
                         ' subquery looks up still exists.
                         Sql("DELETE FROM contador_telefone WHERE id_contador IN (SELECT id FROM contador WHERE nome = 'Contador CompetenciaTests')")
                         Sql("DELETE FROM contador WHERE nome = 'Contador CompetenciaTests'")
                         Sql("DELETE FROM empresa WHERE razao_social = 'Empresa CompetenciaTests'")
                         If IO.Directory.Exists(diretorio) Then IO.Directory.Delete(diretorio, True)
                     End Sub
        limpar()
        ' Inserted with the razao_social that limpar deletes by.
        Sql("INSERT INTO empresa (razao_social, cnpj, cnpj_formatado, inscricao_estadual, ramo, regime_tributario, descricao_logradouro, numero, cep, descricao_bairro, descricao_cidade, descricao_estado) " &
            "VALUES ('Empresa CompetenciaTests', '11222333000181', '11.222.333/0001-81', '123456789', 'ENERGIA ELETRICA', '1', 'AVENIDA RIO BRANCO', '100', '20040000', 'CENTRO', 'RIO DE JANEIRO', 'RJ')")
        ' Both statements run in one call, and Sql returns the value of the last one, the id just
        ' generated. The next line passes it as @p0.
        Dim contador = Sql("INSERT INTO contador (cpf, nome, email) VALUES ('98765432100', 'Contador CompetenciaTests', 'contador@teste.com.br'); SELECT LAST_INSERT_ID()")
        Sql("INSERT INTO contador_telefone (id_contador, telefone) VALUES (@p0, '2122223333')", contador)
        ' The descricao 'CompetenciaTests' marks this configuration row, so limpar removes only
        ' it.
        Sql("INSERT INTO configuracoes (nome, valorPar, descricao) VALUES ('empresa.convenio.115', 'alneto', 'CompetenciaTests')")
        Sql("INSERT INTO faturamento.consum (consreg, nome, cpf_cnpj, uf) VALUES (987395, 'CONSUMIDOR COMPETENCIA', '12345678901', 'RJ')")
        Sql("INSERT INTO faturamento.uc_faturamento (zona, livro, conta, cons_id, nome, insc, end, numero, bairro, cidade, cep, uf, fone) VALUES (987, 1, 395, 987395, 'CONSUMIDOR COMPETENCIA', '', 'RUA TESTE', 10, 'CENTRO', 'RIO DE JANEIRO', '20000000', 'RJ', '2133334444')")
        ' One RJ billing invoice of March 2095 (anomes_fat 209503, mesano '03/2095') with total
        ' 1234.56. Number 987395 ties it to the consum, uc_faturamento and consumomes rows.
        Sql("INSERT INTO faturamento.nf (numnf, anomes_fat, uf, zona, livro, conta, cons_id, unid_id, grupo, mesano, mesano_ref, codclas, fase, ta, tensao, flgst, dataem, dataleit, dataleitant, datast, codhash, cpf_cnpj, cfop, valortot, valorliq, flgmedfat, itensserv) " &
            "VALUES (987395, 209503, 'RJ', 987, 1, 395, 987395, 1, 'B', '03/2095', '209503', 9100, 'M', '01B100', '220', 'N', '2095-03-10', '2095-03-08', '2095-02-08', '2095-03-10', 'ABCDEF0123456789ABCDEF0123456789', '12345678901', '5258', 1234.56, 1234.56, 0, '0302030001?1234.56$;0302030002?148.15$;0302030009?222.22$;')")
        Sql("INSERT INTO consumomes (num_nf, num, descricao_consumo, valor) VALUES (987395, 302020001, 'VALOR CONSUMO', 1234.56)")
        Dim main = AbrirJanelaPrincipal()
        Try
            ' Closing 02/2095 opens March, which both generation forms should prefill.
            FecharMes(main, "022095")
            Dim icms115 = Abrir(Of frmGeracaoArquivoICMS115)(main, main.GeraçãoICMS115ToolStripMenuItem)
            Assert.Equal("032095", icms115.txtMesAno.Text)
            icms115.txtDiretorio.Text = diretorio
            ' FindString returns the index of the first item that begins with the name, or -1,
            ' which leaves nothing selected.
            icms115.cmbResponsavel.SelectedIndex = icms115.cmbResponsavel.FindString("Contador CompetenciaTests")
            ' One of the messages collected during generation must report that the files were
            ' generated.
            Assert.Contains(ResponderMensagens(Sub() icms115.btGerar.PerformClick()), Function(m) m.Contains("Arquivo(s) gerado(s)"))
            ' After one generation, four rows for 03/2095 are expected in arquivo_geracao_icms115.
            Assert.Equal(4L, Sql("SELECT COUNT(*) FROM arquivo_geracao_icms115 WHERE competencia = '03/2095'"))
            icms115.Close()

            Dim gia = Abrir(Of frmGeracaoArquivos)(main, main.GeraçãoToolStripMenuItem)
            Assert.Equal("032095", gia.txtMesAno.Text)
            ' The GIA form takes its folder through the Diretorio property, not through a text
            ' box.
            gia.Diretorio = diretorio
            gia.cmbCPR.SelectedIndex = gia.cmbCPR.FindString("1200")
            ' Success is read from a message that starts with "Ok: O arquivo GIA".
            Assert.Contains(ResponderMensagens(Sub() gia.btGerar.PerformClick()), Function(m) m.StartsWith("Ok: O arquivo GIA"))
            gia.Close()
        Finally
            main.Close()
            limpar()
        End Try
    End Sub
End Class
