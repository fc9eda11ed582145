Imports System.Reflection
Imports fiscal.NET

''' <summary>Menu Configuração: the ICMS-IPI and EFD Contribuições registers and information forms.</summary>
Public Class ConfiguracaoTests

    ''' <summary>
    ''' Same as the main-window helper in CompetenciaTests: the default instance gives a new window
    ''' after each Close, and DoEvents lets the load handlers finish.
    ''' </summary>
    Private Function AbrirJanelaPrincipal() As frmPrincipal
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() frm.Show())
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Single, unlike a Last lookup, also fails when two forms of type T are owned, so a menu that
    ''' opens its form twice is caught.
    ''' </summary>
    Private Function Aberto(Of T As Form)(ByVal main As frmPrincipal) As T
        Return main.OwnedForms.OfType(Of T)().Single()
    End Function

    ''' <summary>
    ''' DataGridView has no PerformClick, so the protected Control.OnClick is invoked through
    ''' reflection. It raises Click as a user's click would.
    ''' </summary>
    Private Sub Clicar(ByVal controle As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controle, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Each case pairs the name of a menu item property of frmPrincipal with the type name of the
    ''' form that item should open.
    ''' </summary>
    <Theory>
    <InlineData("BlocoC700ToolStripMenuItem", "FrmConfigBlocoC700")>
    <InlineData("BlocoMToolStripMenuItem", "FrmCadastroDadosFinanceiro")>
    <InlineData("FornToolStripMenuItem", "FrmCadastroTipoFornecedor")>
    <InlineData("menuInformacaoBlocoHToolStripMenuItem", "FrmInformacaoBlocoH")>
    <InlineData("ClienteBlocoF600ToolStripMenuItem", "FrmCadastroTipoCliente")>
    <InlineData("menuConsumoProprioToolStripMenuItem", "FrmCadastroCosumoProprio")>
    <InlineData("menuContaContabilBloco0500ToolStripMenuItem", "FrmTipoContaContabil")>
    <InlineData("menuInformacoesBlocoFToolStripMenuItem", "FrmInformacaoBlocoF")>
    Public Sub ItemDoMenuAbreSeuFormulario(ByVal item As String, ByVal formulario As String)
        Dim main = AbrirJanelaPrincipal()
        Try
            ' VB exposes designer controls declared WithEvents as properties, hence GetProperty;
            ' NonPublic covers Friend ones. A wrong name gives Nothing and fails with a
            ' NullReferenceException.
            Dim menu = DirectCast(main.GetType().GetProperty(item, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(main), ToolStripMenuItem)
            ResponderMensagens(Sub() menu.PerformClick())
            ' Only the type's Name is compared, so the namespace plays no part.
            Assert.Contains(main.OwnedForms, Function(f) f.GetType().Name = formulario)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Bloco1010GuardaERelêAsRespostasDoMes()
        Dim main = AbrirJanelaPrincipal()
        Try
            ResponderMensagens(Sub() main.Bloco1010ToolStripMenuItem.PerformClick())
            Dim frm = Aberto(Of FrmConfigBloco1)(main)
            ' The month is typed as MMyyyy and stored as yyyyMM, so "112099" becomes ano_mes
            ' 209911 in the queries below.
            frm.txtMesAno.Text = "112099"
            frm.chkIndExp.Checked = True
            frm.chkIndGiaf3.Checked = True
            Dim msgs = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
            Assert.Contains(msgs, Function(m) m.Contains("salvo com sucesso"))
            ' Checked boxes are stored as "S", and the unchecked chkIndCcrf as "N".
            Assert.Equal("S|N|S", Sql("SELECT CONCAT_WS('|', ind_exp, ind_ccrf, ind_giaf3) FROM config_bloco_1010 WHERE ano_mes = 209911"))

            ' Novo clears the form, so the values checked next come from the database and not from
            ' what the save left on screen.
            frm.btNovo.PerformClick()
            frm.txtMesAno.Text = "112099"
            frm.Localizar(209911)
            Assert.True(frm.chkIndExp.Checked)
            Assert.False(frm.chkIndCcrf.Checked)

            ' Saving the same month again updates its row: one row remains, and ind_exp becomes
            ' "N".
            frm.chkIndExp.Checked = False
            ResponderMensagens(Sub() frm.btSalvar.PerformClick())
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM config_bloco_1010 WHERE ano_mes = 209911"))
            Assert.Equal("N", Sql("SELECT ind_exp FROM config_bloco_1010 WHERE ano_mes = 209911"))

            ' Excluir removes the month's row.
            ResponderMensagens(Sub() frm.btExcluir.PerformClick())
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM config_bloco_1010 WHERE ano_mes = 209911"))
        Finally
            ' Removes the row also when an assertion stopped the test before Excluir ran.
            Sql("DELETE FROM config_bloco_1010 WHERE ano_mes = 209911")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Bloco1010SemCompetenciaNaoGrava()
        Dim main = AbrirJanelaPrincipal()
        Try
            ResponderMensagens(Sub() main.Bloco1010ToolStripMenuItem.PerformClick())
            Dim frm = Aberto(Of FrmConfigBloco1)(main)
            ' Row count before the attempt. With no month typed the save must be refused and leave
            ' the count unchanged.
            Dim antes = Sql("SELECT COUNT(*) FROM config_bloco_1010")
            Dim msgs = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
            Assert.Contains(msgs, Function(m) m.Contains("competência é obrigatório"))
            Assert.Equal(antes, Sql("SELECT COUNT(*) FROM config_bloco_1010"))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub NaturezaBloco0400AssociaCFOPANatureza()
        ' CFOP row with id 99017 and code 9917: Localizar takes the id, while the association is
        ' queried by the code.
        Sql("INSERT INTO cfop (id, cfop, descricao) VALUES (99017, 9917, 'CFOP do teste 17')")
        Sql("INSERT INTO naturezaoperacao (id, descricao) VALUES (99017, 'Natureza do teste 17'), (99018, 'Outra natureza 18')")
        Dim main = AbrirJanelaPrincipal()
        Try
            ResponderMensagens(Sub() main.NaturezaOperaçãoBloco0400ToolStripMenuItem.PerformClick())
            Dim frm = Aberto(Of FrmAssociarNaturezaOperacao)(main)
            frm.Localizar(99017)
            Assert.Equal("9917", frm.txtCFOP.Text)
            frm.LocalizarNaturezaOperacao(99017)
            ResponderMensagens(Sub() frm.btSalvar.PerformClick())
            ' The association is stored by CFOP code together with the natureza id.
            Assert.Equal(99017, Sql("SELECT id_natureza_operacao FROM natureza_operacao_cfop WHERE cfop = 9917"))
            ' Column 4 of the association grid shows the natureza's description.
            Assert.Contains(frm.dgvAssociacao.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(4).Value) = "Natureza do teste 17")

            ' Saving a second natureza for the same CFOP replaces the first, so the count stays 1.
            frm.LocalizarNaturezaOperacao(99018)
            ResponderMensagens(Sub() frm.btSalvar.PerformClick())
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM natureza_operacao_cfop WHERE cfop = 9917"))

            ' After Novo, Localizar reloads the association from the database, which now shows the
            ' second natureza.
            frm.btNovo.PerformClick()
            frm.Localizar(99017)
            Assert.Equal("Outra natureza 18", frm.txtNatureza.Text)
            ResponderMensagens(Sub() frm.btExcluir.PerformClick())
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM natureza_operacao_cfop WHERE cfop = 9917"))
        Finally
            ' The association is deleted before the CFOP and natureza rows it refers to.
            Sql("DELETE FROM natureza_operacao_cfop WHERE cfop = 9917")
            Sql("DELETE FROM cfop WHERE id = 99017")
            Sql("DELETE FROM naturezaoperacao WHERE id IN (99017, 99018)")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub NaturezaBloco0400SemNaturezaNaoGrava()
        Sql("INSERT INTO cfop (id, cfop, descricao) VALUES (99019, 9919, 'CFOP do teste 19')")
        Dim main = AbrirJanelaPrincipal()
        Try
            ResponderMensagens(Sub() main.NaturezaOperaçãoBloco0400ToolStripMenuItem.PerformClick())
            Dim frm = Aberto(Of FrmAssociarNaturezaOperacao)(main)
            frm.Localizar(99019)
            ' No natureza row has this id, so none is selected and the save must be refused.
            frm.LocalizarNaturezaOperacao(99999999)
            Dim msgs = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
            Assert.Contains(msgs, Function(m) m.Contains("Natureza de operação obrigatória"))
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM natureza_operacao_cfop WHERE cfop = 9919"))
        Finally
            Sql("DELETE FROM cfop WHERE id = 99019")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub InformacoesBlocoCListaAsNotasDoMesESomaOsItens()
        ' One November 2099 entry (990017) and one December entry (990018); only the November
        ' entry should be listed.
        Sql("INSERT INTO almox.entrada (id, cfop, data_entrada, data_nf, id_fornecedor, nome_fornecedor, natureza, numero_nf, serie_nf, valor_nf) " &
            "VALUES (990017, 1102, '2099-11-15', '2099-11-10', 17, 'Fornecedor 17', 'Compras', 1717, '1', 300), " &
            "(990018, 1102, '2099-12-01', '2099-12-01', 17, 'Fornecedor 17', 'Compras', 1718, '1', 50)")
        ' Both items of 990017 have CST 000 at 12%, so C190 groups them in one row: 100 + 200 =
        ' 300. Entry 990018 gets no items.
        Sql("INSERT INTO almox.entrada_det (id_entrada, id_material, cst_icms, aliquota_icms, valor_total, valor_total_semimposto, icms, ipi) " &
            "VALUES (990017, 1, '000', 12, 100, 100, 12, 0), (990017, 2, '000', 12, 200, 200, 24, 0)")
        Dim main = AbrirJanelaPrincipal()
        Try
            Dim menu = main.InformaçõesBlocoCToolStripMenuItem
            ResponderMensagens(Sub() menu.PerformClick())
            Dim frm = Aberto(Of FrmDadosICMS_IP_BlocoC190)(main)
            frm.txtMesAno.Text = "112099"
            ResponderMensagens(Sub() frm.btImportar.PerformClick())
            ' Exactly one row, because the December entry is left out.
            Assert.Equal(1, frm.dgvBlocoC100.Rows.Count)
            Assert.Equal(990017, CInt(frm.dgvBlocoC100(0, 0).Value))

            ' The first row is made current before the click, so the click acts on that invoice
            ' and fills its C170 items and C190 totals.
            frm.dgvBlocoC100.CurrentCell = frm.dgvBlocoC100(0, 0)
            ResponderMensagens(Sub() Clicar(frm.dgvBlocoC100))
            Assert.Equal(2, frm.dgvBlocoC170.Rows.Count)
            Assert.Equal(1, frm.dgvBlocoC190.Rows.Count)
            ' Format with "Standard" renders 300 with thousands separators and two decimals in the
            ' current culture, the text the C190 cell is expected to hold.
            Assert.Equal(Format(300, "Standard"), frm.dgvBlocoC190(2, 0).Value)
        Finally
            Sql("DELETE FROM almox.entrada_det WHERE id_entrada IN (990017, 990018)")
            Sql("DELETE FROM almox.entrada WHERE id IN (990017, 990018)")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CodigoItemBlocos1400GuardaUmSoTipo()
        ' Keeps the first existing type as "id|descricao" so it can be put back in Finally.
        Dim antes = Sql("SELECT CONCAT(id, '|', descricao) FROM tipo_material LIMIT 1")
        Dim main = AbrirJanelaPrincipal()
        Try
            ResponderMensagens(Sub() main.MaterialBlocos02001400ToolStripMenuItem.PerformClick())
            Dim frm = Aberto(Of FrmCadastroTipoMaterial)(main)
            frm.txtCodigoArquivo.Text = "17"
            frm.txtDescricaoArquivo.Text = "Tipo do teste 17"
            ResponderMensagens(Sub() frm.btSalvar.PerformClick())
            ' GROUP_CONCAT over the whole table returns only this type, so the save leaves a
            ' single row in tipo_material.
            Assert.Equal("17|Tipo do teste 17", Sql("SELECT GROUP_CONCAT(CONCAT(id, '|', descricao)) FROM tipo_material"))
            ' The server refuses the next one: the type saved before stays.
            Sql("ALTER TABLE tipo_material ADD CONSTRAINT recusa_tipo_17 CHECK (descricao <> 'Recusado 17')")
            frm.txtDescricaoArquivo.Text = "Recusado 17"
            ResponderMensagens(Sub() frm.btSalvar.PerformClick())
            Assert.Equal("17|Tipo do teste 17", Sql("SELECT GROUP_CONCAT(CONCAT(id, '|', descricao)) FROM tipo_material"))
        Finally
            ' Dropped in Finally so the constraint never outlives the test, even when an assertion
            ' fails.
            Sql("ALTER TABLE tipo_material DROP CONSTRAINT IF EXISTS recusa_tipo_17")
            ' The table is emptied and the kept type, if any, is inserted again. antes is Nothing
            ' or DBNull when the table held no row.
            Sql("DELETE FROM tipo_material")
            If antes IsNot Nothing AndAlso antes IsNot DBNull.Value Then
                Dim p = CStr(antes).Split("|"c)
                Sql("INSERT INTO tipo_material (id, descricao) VALUES (@p0, @p1)", p(0), p(1))
            End If
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RendaBruta0111GuardaOValorDoMes()
        Dim main = AbrirJanelaPrincipal()
        Try
            ResponderMensagens(Sub() main.menuRendaBrutaBloco0111ToolStripMenuItem.PerformClick())
            Dim frm = Aberto(Of FrmCadastroReceitaBruta)(main)
            frm.txtMesAno.Text = "112099"
            ' Brazilian-format text; it is stored as the decimal 1234.56.
            frm.txtValor.Text = "1.234,56"
            ResponderMensagens(Sub() frm.btSalvar.PerformClick())
            Assert.Equal(1234.56D, Sql("SELECT valor FROM renda_bruta WHERE ano_mes = 209911"))
            ' A second save for the same month, with another value, must be refused with the
            ' message that a record for that month already exists.
            Dim msgs = ResponderMensagens(Sub()
                                              frm.txtMesAno.Text = "112099"
                                              frm.txtValor.Text = "1,00"
                                              frm.btSalvar.PerformClick()
                                          End Sub)
            Assert.Contains(msgs, Function(m) m.Contains("Existe um registro cadastrado com essa competência"))
        Finally
            Sql("DELETE FROM renda_bruta WHERE ano_mes = 209911")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub BlocoC700DetalheListaOMesOuTodos()
        ' Removes rows left by an earlier run before inserting.
        Sql("DELETE FROM config_bloco_c700_det WHERE nome_arquivo_item = 'ITEM_TESTE_17'")
        ' Two rows for November 2099 and one for December, all sharing the file name that cleanup
        ' deletes by.
        Sql("INSERT INTO config_bloco_c700_det (ano_mes, uf, cfop, valor_operacao, valor_icms, nome_arquivo_item, chave) VALUES " &
            "(209911, 'RJ', 5258, 700.5, 12, 'ITEM_TESTE_17', 'CHAVE17'), (209911, 'RJ', 5253, 1234.5, NULL, 'ITEM_TESTE_17', 'CHAVE17'), " &
            "(209912, 'RJ', 5258, 10, NULL, 'ITEM_TESTE_17', 'CHAVE18')")
        Dim main = AbrirJanelaPrincipal()
        Try
            ResponderMensagens(Sub() main.BlocoC700DetalheToolStripMenuItem.PerformClick())
            Dim frm = Aberto(Of FrmConfigBlocoC700)(main)
            frm.txtMesAno.Text = "112099"
            ResponderMensagens(Sub() frm.btBuscar.PerformClick())
            ' Only the two November rows are listed, and lblTotal shows their count.
            Assert.Equal(2, frm.dgvBlocoC700.Rows.Count)
            Assert.Equal("2", frm.lblTotal.Text)
            Dim linha = frm.dgvBlocoC700.Rows(0)
            ' FormattedValue is read so the texts match what the grid displays. The CFOP 5253 row
            ' comes first, 1234.5 shows as "1.234,50", the NULL valor_icms in column 7 shows as
            ' "", and ano_mes 209911 shows as "11/2099".
            Assert.Equal({"11/2099", "RJ", "5253", "1.234,50", "", "ITEM_TESTE_17", "CHAVE17"},
                         {1, 2, 3, 5, 7, 12, 13}.Select(Function(i) CStr(linha.Cells(i).FormattedValue)).ToArray())

            ' With rbTodos every month is listed, so the December row with CHAVE18 also appears.
            frm.rbTodos.Checked = True
            ResponderMensagens(Sub() frm.btBuscar.PerformClick())
            Assert.Contains(frm.dgvBlocoC700.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(13).Value) = "CHAVE18")
        Finally
            Sql("DELETE FROM config_bloco_c700_det WHERE nome_arquivo_item = 'ITEM_TESTE_17'")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub BlocoC700SemDatasAbreODetalheDaLinha()
        Sql("DELETE FROM config_bloco_c700 WHERE nome_arquivo_mestre = 'MESTRE_TESTE_17'")
        ' The master row has NULL data_inicial and data_final, the case this test covers.
        Sql("INSERT INTO config_bloco_c700 (ano_mes, serie, modelo, n_ordem_inicial, n_ordem_final, data_inicial, data_final, nome_arquivo_mestre, chave) VALUES " &
            "(209911, 'U', '06', 1, 9, NULL, NULL, 'MESTRE_TESTE_17', 'CHAVE17')")
        Dim main = AbrirJanelaPrincipal()
        Try
            ResponderMensagens(Sub() main.BlocoC700ToolStripMenuItem.PerformClick())
            Dim frm = Aberto(Of FrmConfigBlocoC700)(main)
            frm.txtMesAno.Text = "112099"
            ResponderMensagens(Sub() frm.btBuscar.PerformClick())
            ' Column 8 holds the master file name.
            Dim linha = frm.dgvBlocoC700.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(8).Value) = "MESTRE_TESTE_17")
            frm.dgvBlocoC700.CurrentCell = linha.Cells(1)
            ' Raises DoubleClick through the protected OnDoubleClick, as Clicar does for Click.
            GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.dgvBlocoC700, {EventArgs.Empty})
            ' The detail fields are filled from the row, with ano_mes shown as MMyyyy, in spite of
            ' the NULL dates.
            Assert.Equal({"112099", "U", "06", "1", "9", "MESTRE_TESTE_17", "CHAVE17"},
                         {frm.txtMesAnoDetalhe.Text, frm.txtSerie.Text, frm.txtModeloDoc.Text, frm.txtOrdemInicial.Text, frm.txtOrdemFinal.Text, frm.txtNomeArquivo.Text, frm.txtChave.Text})
        Finally
            Sql("DELETE FROM config_bloco_c700 WHERE nome_arquivo_mestre = 'MESTRE_TESTE_17'")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub BlocoHSemCompetenciaNaoTravaOFormulario()
        Dim main = AbrirJanelaPrincipal()
        Try
            ResponderMensagens(Sub() main.menuInformacaoBlocoHToolStripMenuItem.PerformClick())
            Dim frm = Aberto(Of FrmInformacaoBlocoH)(main)
            ' The month is left blank before importing.
            frm.txtMesAno.Text = ""
            ResponderMensagens(Sub() frm.btImportar.PerformClick())
            ' The form must stay enabled, and no frmAguarde wait window may be left owned by it.
            Assert.True(frm.Enabled)
            Assert.Empty(frm.OwnedForms.OfType(Of Apoio.UI.frmAguarde)())
            frm.Close()
        Finally
            main.Close()
        End Try
    End Sub

    ''' <summary>With the ICMS not credited (empresa.fiscal.rio = "S") the clicked invoice gets its C195 note and a C197 row per taxed item.</summary>
    <Fact>
    Public Sub InformacoesBlocoCSemCreditoMostraC195EC197()
        Sql("DELETE FROM almox.entrada_det WHERE id_entrada = 990021")
        Sql("DELETE FROM almox.entrada WHERE id = 990021")
        Sql("INSERT INTO almox.entrada (id, cfop, data_entrada, data_nf, id_fornecedor, nome_fornecedor, natureza, numero_nf, serie_nf, valor_nf) " &
            "VALUES (990021, 1102, '2099-10-15', '2099-10-10', 17, 'Fornecedor 17', 'Compras', 1721, '1', 450)")
        ' Item 7 is taxed (CST 000, 12% of 250 = 30); item 8 has CST 040 and no ICMS.
        Sql("INSERT INTO almox.entrada_det (id_entrada, id_material, cst_icms, aliquota_icms, valor_total, valor_total_semimposto, icms, ipi) " &
            "VALUES (990021, 7, '000', 12, 250, 250, 30, 0), (990021, 8, '040', 0, 200, 200, 0, 0)")
        ' MudarConfiguracao returns the previous value, which Finally writes back.
        Dim antes = MudarConfiguracao("empresa.fiscal.rio", "S")
        Dim main = AbrirJanelaPrincipal()
        Try
            ResponderMensagens(Sub() main.InformaçõesBlocoCToolStripMenuItem.PerformClick())
            Dim frm = Aberto(Of FrmDadosICMS_IP_BlocoC190)(main)
            frm.txtMesAno.Text = "102099"
            ResponderMensagens(Sub() frm.btImportar.PerformClick())
            frm.dgvBlocoC100.CurrentCell = frm.dgvBlocoC100(0, 0)
            ResponderMensagens(Sub() Clicar(frm.dgvBlocoC100))
            ' With ICMS not credited, every C190 row shows CST "090".
            Assert.All(frm.dgvBlocoC190.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal("090", r.Cells(0).Value))
            Assert.Equal(1, frm.dgvBlocoC195.Rows.Count)
            Assert.Equal("000001", frm.dgvBlocoC195(0, 0).Value)
            ' The C195 text ends with the invoice total, 250 + 200 = 450.
            Assert.EndsWith(Format(450, "Standard"), CStr(frm.dgvBlocoC195(1, 0).Value))
            ' Only the taxed item 7 gets a C197 row, with base 250 in column 3 and ICMS 30 in
            ' column 5.
            Assert.Equal(1, frm.dgvBlocoC197.Rows.Count)
            Assert.Equal({"7", Format(250, "Standard"), Format(30, "Standard")}, {2, 3, 5}.Select(Function(i) CStr(frm.dgvBlocoC197(i, 0).Value)).ToArray())
        Finally
            MudarConfiguracao("empresa.fiscal.rio", antes)
            Sql("DELETE FROM almox.entrada_det WHERE id_entrada = 990021")
            Sql("DELETE FROM almox.entrada WHERE id = 990021")
            main.Close()
        End Try
    End Sub

    ''' <summary>C500 of a month: the RJ billing invoices (account from their class) and the service entries, nothing of other months or states.</summary>
    <Fact>
    Public Sub InformacoesBlocoCListaOsDocumentosC500DoMes()
        Dim limpar = Sub()
                         Sql("DELETE FROM faturamento.nf WHERE numnf IN (991701, 991702, 991703)")
                         Sql("DELETE FROM faturamento.classe WHERE codigo = 99017")
                         Sql("DELETE FROM almox.entrada_servicos WHERE id IN (990017, 990018)")
                     End Sub
        limpar()
        ' Class account written with dots; the C500 row shows it below with the dots removed, as
        ' "112030045".
        Sql("INSERT INTO faturamento.classe (codigo, conta_associado) VALUES (99017, '1.1.2.03.004.5')")
        ' Only 991701 is both RJ and dated September 2099: 991702 is SP, and 991703 falls in
        ' October.
        Sql("INSERT INTO faturamento.nf (numnf, dataem, uf, valortot, codclas, cons_id, ibge) VALUES " &
            "(991701, '2099-09-05', 'RJ', 88.4, 99017, 1701, 3304557), (991702, '2099-09-06', 'SP', 1, 99017, 1702, 1), (991703, '2099-10-01', 'RJ', 1, 99017, 1703, 1)")
        ' Two service entries of September: one with a blank chave_eletronica_nf and one with a
        ' key.
        Sql("INSERT INTO almox.entrada_servicos (id, numero_nf, serie_nf, data_nf, data_lancamento, valor_nf, chave_eletronica_nf, id_fornecedor, base_icms, valor_icms, valor_icms_substituicao, valor_icms_dif) VALUES " &
            "(990017, 1717, 'U', '2099-09-01', '2099-09-02', 60, '', 17, 60, 7.2, 0, 0), (990018, 1718, 'U', '2099-09-01', '2099-09-03', 70, 'CHAVE66', 17, 70, 8.4, 0, 0)")
        Dim main = AbrirJanelaPrincipal()
        Try
            ResponderMensagens(Sub() main.InformaçõesBlocoCToolStripMenuItem.PerformClick())
            Dim frm = Aberto(Of FrmDadosICMS_IP_BlocoC190)(main)
            frm.txtMesAno.Text = "092099"
            ResponderMensagens(Sub() frm.btImportar.PerformClick())
            ' Column 5 holds the document number. Rows are filtered to the numbers inserted here
            ' because other September 2099 documents can also be listed.
            Dim linhas = frm.dgvBlocoC500.Rows.Cast(Of DataGridViewRow).Where(Function(r) {991701, 991702, 991703, 1717, 1718}.Contains(CInt(r.Cells(5).Value))).ToList()
            ' The expected order is the billing invoice first, then the service entries.
            Assert.Equal({"991701", "1717", "1718"}, linhas.Select(Function(r) CStr(r.Cells(5).Value)).ToArray())
            Assert.Equal({"1", "06", Format(88.4, "Standard"), "112030045"}, {0, 3, 9, 16}.Select(Function(i) CStr(linhas(0).Cells(i).Value)).ToArray())
            ' Column 3 of the service rows shows "06" for the entry with a blank key and "66" for
            ' the one with a key.
            Assert.Equal({"06", "66"}, linhas.Skip(1).Select(Function(r) CStr(r.Cells(3).Value)).ToArray())
            ' Column 20 of entry 1718 shows its valor_icms, 8.4.
            Assert.Equal(Format(8.4, "Standard"), linhas(2).Cells(20).Value)
        Finally
            ' limpar runs before the main window closes.
            limpar()
            main.Close()
        End Try
    End Sub
End Class
