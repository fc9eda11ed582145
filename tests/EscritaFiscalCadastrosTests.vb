' Escrita Fiscal › Cadastros, Geração DIFALI - FECP and Impostos Lançados - E116, driven from the main window.
Public Class EscritaFiscalCadastrosTests

    ''' <summary>
    ''' Uses the My.Forms default instance of the main window. Closing it disposes that instance, so
    ''' the next access creates a fresh window and each test starts from a new one. Show runs under
    ''' ResponderMensagens so any message raised while loading is answered, and DoEvents lets
    ''' pending load work finish before menus are clicked.
    ''' </summary>
    Private Function AbrirJanelaPrincipal() As Global.fiscal.NET.frmPrincipal
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() frm.Show())
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Clicks the menu item and returns the form of type T it opened.</summary>
    Private Function Abrir(Of T As Form)(ByVal main As Form, ByVal item As ToolStripMenuItem) As T
        ' The menu handler must open the form with main as its owner. Last picks the newest owned
        ' form of type T when an earlier one of the same type is still open.
        ResponderMensagens(Sub() item.PerformClick())
        Return main.OwnedForms.OfType(Of T)().Last()
    End Function

    ''' <summary>
    ''' Returns the texts collected while the click runs, so a test can assert on the validation
    ''' message a save or delete showed.
    ''' </summary>
    Private Function Clicar(ByVal botao As ToolStripButton) As List(Of String)
        Return ResponderMensagens(Sub() botao.PerformClick())
    End Function

    <Fact>
    Public Sub AjustesSalvaPesquisaEExclui()
        Dim main = AbrirJanelaPrincipal()
        Try
            ' Saving a new code inserts row 901. Localizar loads it back, so the second save
            ' updates the same id instead of inserting, and Excluir then removes it; each step is
            ' checked directly in the table.
            Dim frm = Abrir(Of Global.fiscal.NET.FrmCadastroAjuste)(main, main.menuAjustesToolStripMenuItem)
            frm.txtCodigo.Text = "901"
            frm.txtDescricao.Text = "Ajuste do teste 901"
            Clicar(frm.btSalvar)
            Assert.Equal("Ajuste do teste 901", Sql("SELECT descricao FROM ajuste WHERE id=901"))
            frm.Localizar(901)
            frm.txtDescricao.Text = "Ajuste do teste 901 alterado"
            Clicar(frm.btSalvar)
            Assert.Equal("Ajuste do teste 901 alterado", Sql("SELECT descricao FROM ajuste WHERE id=901"))
            Clicar(frm.btExcluir)
            Assert.Null(Sql("SELECT id FROM ajuste WHERE id=901"))
            frm.Close()
        Finally
            ' Runs even when an assertion fails, so a leftover 901 cannot make the next run's
            ' first save meet an existing code.
            Sql("DELETE FROM ajuste WHERE id=901")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TipoAjustesGravaNaSuaPropriaTabela()
        Dim main = AbrirJanelaPrincipal()
        Try
            ' The same form class, opened from the type menu item, must write to ajuste_tipo. The
            ' second assertion proves nothing went to ajuste, so the target table depends on the
            ' menu item that opened the form.
            Dim frm = Abrir(Of Global.fiscal.NET.FrmCadastroAjuste)(main, main.menuTipoAjustesToolStripMenuItem)
            frm.txtCodigo.Text = "902"
            frm.txtDescricao.Text = "Tipo de ajuste do teste"
            Clicar(frm.btSalvar)
            Assert.Equal("Tipo de ajuste do teste", Sql("SELECT descricao FROM ajuste_tipo WHERE id=902"))
            Assert.Null(Sql("SELECT id FROM ajuste WHERE id=902"))
            frm.Close()
        Finally
            Sql("DELETE FROM ajuste_tipo WHERE id=902")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DebitosEspeciaisExigeCodigoESalva()
        Dim main = AbrirJanelaPrincipal()
        Try
            Dim frm = Abrir(Of Global.fiscal.NET.FrmCadastroDebitoEspecial)(main, main.menuICMSDebitosEspeciaisToolStripMenuItem)
            frm.txtCodigo.Text = "903"
            frm.txtDescricao.Text = "Débito especial do teste"
            ' With only txtCodigo and txtDescricao filled, the save is refused with this message
            ' and no row is written. Filling txtCodigoDebito then lets the same form save, and
            ' that value lands in the codigo column.
            Assert.Contains(Clicar(frm.btSalvar), Function(m) m.Contains("Código obrigatório"))
            Assert.Null(Sql("SELECT id FROM debito_especial WHERE id=903"))
            frm.txtCodigoDebito.Text = "SC000903"
            Clicar(frm.btSalvar)
            Assert.Equal("SC000903", Sql("SELECT codigo FROM debito_especial WHERE id=903"))
            frm.Close()
        Finally
            Sql("DELETE FROM debito_especial WHERE id=903")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub InformacoesNFNaoExcluiCodigoUsadoNaGeracaoDifal()
        Dim main = AbrirJanelaPrincipal()
        Try
            Dim frm = Abrir(Of Global.fiscal.NET.FrmCadastroInfoNF)(main, main.menuInformacoesNFToolStripMenuItem)
            frm.txtCodigo.Text = "904"
            frm.txtDescricao.Text = "Informação do teste 904"
            Clicar(frm.btSalvar)
            Assert.Equal("Informação do teste 904", Sql("SELECT descricao FROM informacao_nf WHERE id=904"))
            ' A DIFALI generation row whose cod_receita_difali is 904 puts the information code in
            ' use, so Excluir must cancel and keep the informacao_nf row.
            Sql("INSERT INTO geracao_difal_fecp SET cod_receita_difali=904")
            Assert.Contains(Clicar(frm.btExcluir), Function(m) m.Contains("Exclusão cancelada"))
            Assert.NotNull(Sql("SELECT id FROM informacao_nf WHERE id=904"))
            frm.Close()
        Finally
            ' The referencing row is removed first, so informacao_nf 904 is no longer referenced
            ' when it is deleted.
            Sql("DELETE FROM geracao_difal_fecp WHERE cod_receita_difali=904")
            Sql("DELETE FROM informacao_nf WHERE id=904")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ConfiguracaoNotaEnergiaSalvaOItem()
        Dim main = AbrirJanelaPrincipal()
        Try
            ' The item is expected to be hidden in the menu of a freshly shown main window.
            Assert.False(main.menuConfiguracaoNotaEnergiaToolStripMenuItem.Available)
            Dim frm = Abrir(Of Global.fiscal.NET.FrmConfigNotaEnergia)(main, main.menuConfiguracaoNotaEnergiaToolStripMenuItem)
            frm.txtCodigo.Text = "TESTE905"
            frm.txtDescricao.Text = "Consumo do teste"
            ' Code and description alone are refused as missing required fields. The unit and ICMS
            ' CST must also be filled before the row is stored under codigo_item TESTE905.
            Assert.Contains(Clicar(frm.btSalvar), Function(m) m.Contains("obrigatórios"))
            frm.txtUnidade.Text = "1"
            frm.txtCstIcms.Text = "00"
            Clicar(frm.btSalvar)
            Assert.Equal("00", Sql("SELECT cst_icms FROM config_nota_energia WHERE codigo_item='TESTE905'"))
            ' Localizar takes the item code as a string and must load the saved description back
            ' into the form.
            frm.Localizar("TESTE905")
            Assert.Equal("Consumo do teste", frm.txtDescricao.Text)
            frm.Close()
        Finally
            Sql("DELETE FROM config_nota_energia WHERE codigo_item='TESTE905'")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GeracaoDifalFecpGuardaACodigoDaInformacaoNF()
        ' The informacao_nf row is created before the form opens, since the generation screen
        ' accepts only a code already registered there; 907 is refused for that reason.
        Sql("INSERT INTO informacao_nf SET id=906, descricao='Receita DIFALI do teste'")
        Dim main = AbrirJanelaPrincipal()
        Try
            Dim frm = Abrir(Of Global.fiscal.NET.FrmGeracaoDifalFecp)(main, main.menuGeracaoDIFALI_FECPToolStripMenuItem)
            frm.txtCodigo.Text = "907"
            Assert.Contains(Clicar(frm.btSalvar), Function(m) m.Contains("não cadastrado"))
            frm.Localizar(906)
            Assert.Equal("Receita DIFALI do teste", frm.txtDescricao.Text)
            Clicar(frm.btSalvar)
            ' The query has no filter, so it reads the first row of geracao_difal_fecp and relies
            ' on the table holding only the row saved here. Localizar(906) both filled the
            ' description and chose the code that is stored.
            Assert.Equal(906, CInt(Sql("SELECT cod_receita_difali FROM geracao_difal_fecp")))
            frm.Close()
        Finally
            Sql("DELETE FROM geracao_difal_fecp WHERE cod_receita_difali=906")
            Sql("DELETE FROM informacao_nf WHERE id=906")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ImpostoTotalDoMesApareceNoBlocoE116()
        Dim main = AbrirJanelaPrincipal()
        Try
            Dim frm = Abrir(Of Global.fiscal.NET.FrmImpostoLancado)(main, main.TotalDoMêsToolStripMenuItem)
            ' The observation field is hidden in the month-total variant of the form; the per-note
            ' variant below requires it.
            Assert.False(frm.txtObservacao.Visible)
            ' Month/year is typed as MMYYYY, 012091, and stored as anomes YYYYMM, 209101; combo
            ' index 1 is stored as tipo_imposto 2.
            frm.txtMesAno.Text = "012091"
            frm.cboTipoImposto.SelectedIndex = 1
            frm.txtReceita.Text = "31"
            frm.txtDataVencto.Text = "10/02/2091"
            frm.txtValor.Text = "1234,56"
            Clicar(frm.btSalvar)
            ' Saving twice must leave a single row for that month and tax type, and the grid must
            ' show one line.
            Clicar(frm.btSalvar)
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM imposto_lancado WHERE anomes=209101 AND tipo_imposto=2"))
            Assert.Equal(1, frm.dgvImpostos.Rows.Count)
            frm.Close()

            Dim blocoE = Abrir(Of Global.fiscal.NET.FrmInformacaoBlocoE)(main, main.BlocoEApuraçãoImpostoToolStripMenuItem)
            blocoE.txtMesAno.Text = "012091"
            ' Importing the same month into the Bloco E form must produce an E116 row whose
            ' receita 31 appears zero-padded as 0031 and whose month column reads 01/2091.
            ResponderMensagens(Sub() blocoE.btImportar.PerformClick())
            Dim linha = blocoE.dgvBlocoE116.Rows(0)
            Assert.Equal("006", linha.Cells(0).Value)
            Assert.Equal("0031", linha.Cells(3).Value)
            Assert.Equal("01/2091", linha.Cells(5).Value)
            blocoE.Close()
        Finally
            ' Removes the month's rows so the single-row count still holds on the next run.
            Sql("DELETE FROM imposto_lancado WHERE anomes=209101")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ImpostoPorNotaExigeANotaEExclui()
        Dim main = AbrirJanelaPrincipal()
        Try
            Dim frm = Abrir(Of Global.fiscal.NET.FrmImpostoLancado)(main, main.PorNotaToolStripMenuItem)
            frm.txtMesAno.Text = "022091"
            ' Index 0 is stored as tipo_imposto 1, and 022091 as anomes 209102.
            frm.cboTipoImposto.SelectedIndex = 0
            frm.txtReceita.Text = "43"
            frm.txtDataVencto.Text = "10/03/2091"
            frm.txtValor.Text = "10,00"
            ' Without the note text the save is refused. The text typed afterwards is what gets
            ' stored in observacao.
            Assert.Contains(Clicar(frm.btSalvar), Function(m) m.Contains("nota é obrigátorio"))
            frm.txtObservacao.Text = "NF 2091"
            Clicar(frm.btSalvar)
            Assert.Equal("NF 2091", Sql("SELECT observacao FROM imposto_lancado WHERE anomes=209102 AND tipo_imposto=1"))
            ' Excluir removes the saved row, leaving no imposto_lancado row for 209102.
            Clicar(frm.btExcluir)
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM imposto_lancado WHERE anomes=209102"))
            frm.Close()
        Finally
            Sql("DELETE FROM imposto_lancado WHERE anomes=209102")
            main.Close()
        End Try
    End Sub
End Class
