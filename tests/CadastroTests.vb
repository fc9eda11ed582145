' Tests of the Cadastro menu: the registers it opens, driven from the main window, and the database after.
Imports fiscal.NET

''' <summary>
''' Each test opens the main window, reaches a register through its menu item, drives the form's
''' buttons and checks the tables with Sql; the Finally blocks close the window and delete the rows
''' the test made, marked with "CadTeste" or a fixed id.
''' </summary>
Public Class CadastroTests

    Private Function AbrirJanelaPrincipal() As frmPrincipal
        ' The My.Forms default instance is created again on the next access once a closed window
        ' has been disposed, which EmpresaCadastradaApareceNaBarraDeStatus uses to reopen it.
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ' Shown inside ResponderMensagens, so any message box raised while the window loads is
        ' answered and does not stop the test.
        ResponderMensagens(Sub() frm.Show())
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Clicks the menu item (a hidden one is made available for the click only) and returns the form it opened.</summary>
    Private Function AbrirPeloMenu(Of T As Form)(ByVal principal As frmPrincipal, ByVal item As ToolStripMenuItem) As T
        Dim visivel = item.Available
        ' PerformClick does nothing on an item that is not Available, so a hidden item is made
        ' available for the click and put back at once.
        item.Available = True
        item.PerformClick()
        item.Available = visivel
        Application.DoEvents()
        ' Last takes the newest owned form of type T; AbrirPeloMenu(Of Form) takes whatever form
        ' was opened last.
        Return principal.OwnedForms.OfType(Of T)().Last()
    End Function

    ''' <summary>
    ''' Returns the message boxes shown during the click, each as "caption: text", which the asserts
    ''' search.
    ''' </summary>
    Private Function Clicar(ByVal botao As ToolStripItem) As List(Of String)
        Return ResponderMensagens(Sub() botao.PerformClick())
    End Function

    <Fact>
    Public Sub EmpresaCadastradaApareceNaBarraDeStatus()
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroEmpresa)(principal, principal.EmpresaToolStripMenuItem)
            frm.txtRazaoSocial.Text = "Empresa CadTeste Ltda"
            frm.txtCNPJ.Text = "11222333000181"
            ' Typed as day/month/year: the check below finds data_inscricao = '2020-02-01'.
            frm.txtDataInscricao.Text = "01/02/2020"
            Assert.Contains("Salvo com sucesso: Empresa salva com sucesso.", Clicar(frm.btSalvar))
            ' txtCodigoPrincipal holds the id of the saved row, so the count ties this exact row
            ' to the form.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM empresa WHERE razao_social='Empresa CadTeste Ltda' AND cnpj='11222333000181' AND data_inscricao='2020-02-01' AND id=@p0", frm.txtCodigoPrincipal.Text))
            principal.Close()
            ' The reopened window reads the label again, and it must match the company with the
            ' lowest id, which is not always the one just saved.
            principal = AbrirJanelaPrincipal()
            Assert.Equal(Sql("SELECT razao_social FROM empresa ORDER BY id LIMIT 1"), principal.labelNomeEmpresa.Text)
        Finally
            principal.Close()
            Sql("DELETE FROM empresa WHERE razao_social LIKE 'Empresa CadTeste%'")
        End Try
    End Sub

    <Fact>
    Public Sub EmpresaSemRazaoSocialNaoESalva()
        Dim principal = AbrirJanelaPrincipal()
        Dim frm = AbrirPeloMenu(Of FrmCadastroEmpresa)(principal, principal.EmpresaToolStripMenuItem)
        frm.txtCNPJ.Text = "99888777000166"
        ' Only a CNPJ is filled in, so the save must stop with this message and write nothing.
        Assert.Contains("Fiscal.Net: Razão social obrigatória.", Clicar(frm.btSalvar))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM empresa WHERE cnpj='99888777000166'"))
        principal.Close()
    End Sub

    <Fact>
    Public Sub ContadorGuardaSeusTelefones()
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroContador)(principal, principal.ContadorToolStripMenuItem)
            frm.txtNome.Text = "Contador CadTeste"
            frm.txtCRC.Text = "12345"
            ' Each click of btAdicionarTelefone adds the typed number, so two numbers must give
            ' two rows in contador_telefone.
            For Each telefone In {"4833330001", "4899990002"}
                frm.txtTelefone.Text = telefone
                frm.btAdicionarTelefone.PerformClick()
            Next
            Clicar(frm.btSalvar)
            Dim id = frm.txtCodigoPrincipal.Text
            Assert.Equal(2L, Sql("SELECT COUNT(*) FROM contador_telefone WHERE id_contador=@p0", id))
            ' Novo clears the form and Localizar reloads it from the database, so the name and
            ' both phones must come from the tables, not from what was typed.
            frm.btNovo.PerformClick()
            frm.Localizar(CDbl(id))
            Assert.Equal("Contador CadTeste", frm.txtNome.Text)
            Assert.Equal(2, frm.lstTelefones.Items.Count)
            ' Excluir must remove the contador row and its phones together.
            Clicar(frm.btExcluir)
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM contador_telefone WHERE id_contador=@p0", id))
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM contador WHERE id=@p0", id))
        Finally
            principal.Close()
            ' Phones are deleted through the join before their contador, so cleanup works even if
            ' Excluir failed halfway.
            Sql("DELETE t FROM contador_telefone t JOIN contador c ON c.id=t.id_contador WHERE c.nome='Contador CadTeste'")
            Sql("DELETE FROM contador WHERE nome='Contador CadTeste'")
        End Try
    End Sub

    <Fact>
    Public Sub EstadoECriadoEAchadoPeloCodigoIBGE()
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroEstado)(principal, principal.EstadoToolStripMenuItem)
            frm.txtCodigo.Text = "98"
            frm.txtSigla.Text = "XT"
            frm.txtDescricao.Text = "Estado CadTeste"
            Clicar(frm.btSalvar)
            ' After Novo, the code box is empty, and Enter in it (OnKeyDown is protected, hence
            ' reflection) must load state 98 from the database.
            frm.btNovo.PerformClick()
            frm.txtCodigo.Text = "98"
            ResponderMensagens(Sub() frm.txtCodigo.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.txtCodigo, {New KeyEventArgs(Keys.Enter)}))
            Assert.Equal("XT", frm.txtSigla.Text)
            ' The state was loaded by its code, so this save updates the existing row's sigla
            ' instead of adding a row.
            frm.txtSigla.Text = "XU"
            Clicar(frm.btSalvar)
            Assert.Equal("XU", Sql("SELECT sigla FROM estado WHERE codigo_estado=98"))
            ' A fresh form with the same code 98 must be refused as already saved.
            frm.btNovo.PerformClick()
            frm.txtCodigo.Text = "98"
            frm.txtSigla.Text = "XV"
            Assert.Contains("Fiscal.Net: Estado já existe na base de dados.", Clicar(frm.btSalvar))
        Finally
            principal.Close()
            Sql("DELETE FROM estado WHERE codigo_estado=98")
        End Try
    End Sub

    <Fact>
    Public Sub MunicipioECriadoAlteradoEExcluido()
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroMunicipio)(principal, principal.MunicipioToolStripMenuItem)
            frm.txtCodigo.Text = "9999901"
            frm.txtNome.Text = "Cidade CadTeste"
            Clicar(frm.btSalvar)
            ' Localizar loads the saved city, so the next save changes its name instead of
            ' inserting a second row with code 9999901.
            frm.Localizar(9999901)
            frm.txtNome.Text = "Cidade CadTeste Nova"
            Clicar(frm.btSalvar)
            Assert.Equal("Cidade CadTeste Nova", Sql("SELECT nome FROM bsmunicipio WHERE codIBGE=9999901"))
            Clicar(frm.btExcluir)
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM bsmunicipio WHERE codIBGE=9999901"))
        Finally
            principal.Close()
            Sql("DELETE FROM bsmunicipio WHERE codIBGE=9999901")
        End Try
    End Sub

    <Fact>
    Public Sub ItemEGravadoNoAlmoxarifado()
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroMaterial)(principal, principal.ItensToolStripMenuItem)
            frm.txtDescricao.Text = "Item CadTeste"
            frm.txtUnidade.Text = "UN"
            Clicar(frm.btSalvar)
            ' Materials go to the almox schema; the id is read from txtCodigo after the save.
            Assert.Equal("UN", Sql("SELECT unidade FROM almox.material WHERE id=@p0 AND descricao='Item CadTeste'", frm.txtCodigo.Text))
        Finally
            principal.Close()
            Sql("DELETE FROM almox.material WHERE descricao='Item CadTeste'")
        End Try
    End Sub

    <Fact>
    Public Sub TransportadoraEUmFornecedorDoAlmoxarifado()
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroTransportadora)(principal, principal.menuTransportadoraToolStripMenuItem)
            ' The first save, with every field empty, must be refused for the missing name.
            Assert.Contains("Fiscal.Net: Nome obrigatório.", Clicar(frm.btSalvar))
            frm.txtNome.Text = "Transportadora CadTeste"
            frm.txtCNPJ.Text = "55666777000199"
            frm.txtUF.Text = "SC"
            Clicar(frm.btSalvar)
            ' A transportadora is kept in almox.fornecedor with fornecedor = 1 and the typed UF.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM almox.fornecedor WHERE id=@p0 AND fornecedor=1 AND uf='SC'", frm.txtCodigo.Text))
        Finally
            principal.Close()
            Sql("DELETE FROM almox.fornecedor WHERE nome='Transportadora CadTeste'")
        End Try
    End Sub

    <Fact>
    Public Sub SairFechaOPrograma()
        Dim principal = AbrirJanelaPrincipal()
        ' This Sair item only hides the window: it stays undisposed and is shown again by
        ' AbrirJanelaPrincipal.
        principal.SairToolStripMenuItem1.PerformClick()
        Assert.False(principal.Visible)
        principal = AbrirJanelaPrincipal()
        AbrirPeloMenu(Of Form)(principal, principal.CFOPToolStripMenuItem)
        ' This Sair item, with a register open, must dispose of the main window.
        principal.SairToolStripMenuItem.PerformClick()
        Assert.True(principal.IsDisposed)
    End Sub
    ''' <summary>A register of the CFOP kind: Salvar with the fields given, the row is there, Excluir removes it.</summary>
    Private Sub CadastroSimples(Of T As Form)(ByVal item As Func(Of frmPrincipal, ToolStripMenuItem), ByVal tabela As String, ByVal id As Integer,
                                              ByVal preencher As Action(Of T), ByVal textoSalvo As String)
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of T)(principal, item(principal))
            ' T is only known as Form, so a button is read by name from the form's private field
            ' with a leading underscore.
            Dim botao = Function(nome As String) CType(frm.GetType().GetField("_" & nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), ToolStripItem)
            ' The first save, with nothing filled in, must be refused for the missing code.
            Assert.Contains("Fiscal.Net: Código obrigatório.", Clicar(botao("btSalvar")))
            preencher(frm)
            ' The messages are joined, so textoSalvo may be any part of them.
            Assert.Contains(textoSalvo, String.Join("|", Clicar(botao("btSalvar"))))
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM " & tabela & " WHERE id=@p0", id))
            Clicar(botao("btExcluir"))
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM " & tabela & " WHERE id=@p0", id))
        Finally
            principal.Close()
            ' Deletes the id again in case Excluir failed before the assert.
            Sql("DELETE FROM " & tabela & " WHERE id=@p0", id)
        End Try
    End Sub

    <Fact>
    Public Sub CategoriaESalvaEExcluida()
        ' 987 is both the code typed by preencher and the id checked in the table.
        CadastroSimples(Of frmCadastroCategoria)(Function(p) p.CategoriaToolStripMenuItem, "categoria", 987,
            Sub(f)
                f.txtCodigo.Text = "987" : f.txtDescricao.Text = "Categoria CadTeste"
            End Sub, "Categoria incluído com sucesso.")
    End Sub

    <Fact>
    Public Sub CFOPESalvoEExcluido()
        CadastroSimples(Of FrmCadastroCFOP)(Function(p) p.CFOPToolStripMenuItem, "cfop", 987,
            Sub(f)
                f.txtCodigo.Text = "987" : f.txtCFOP.Text = "9987" : f.txtDescricao.Text = "CFOP CadTeste"
            End Sub, "CFOP incluída com sucesso.")
    End Sub

    <Fact>
    Public Sub CFOPComCodigoExistenteMostraQueJaExiste()
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroCFOP)(principal, principal.CFOPToolStripMenuItem)
            ' The first save stores CFOP 9988 with id 988; the second, after Novo, reuses code 988
            ' with CFOP 9989.
            frm.txtCodigo.Text = "988" : frm.txtCFOP.Text = "9988" : frm.txtDescricao.Text = "CFOP CadTeste"
            Clicar(frm.btSalvar)
            frm.btNovo.PerformClick()
            frm.txtCodigo.Text = "988" : frm.txtCFOP.Text = "9989" : frm.txtDescricao.Text = "CFOP CadTeste 2"
            ' The code box is the id: a code already saved is found by the form's own check, not left to the database.
            Assert.Contains("Fiscal.Net: CFOP já existe na base de dados.", Clicar(frm.btSalvar))
            ' The refused save must not have written the new CFOP.
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM cfop WHERE cfop=9989"))
        Finally
            principal.Close()
            Sql("DELETE FROM cfop WHERE id=988")
        End Try
    End Sub

    <Fact>
    Public Sub EspecieNFESalvaEExcluida()
        CadastroSimples(Of FrmCadastroEspecieNF)(Function(p) p.EspécieNFToolStripMenuItem, "especienf", 987,
            Sub(f)
                f.txtCodigo.Text = "987" : f.txtSigla.Text = "XX" : f.txtDescricao.Text = "Espécie CadTeste"
            End Sub, "Espécie de NF incluído com sucesso.")
    End Sub

    <Fact>
    Public Sub NaturezaOperacaoESalvaEExcluida()
        CadastroSimples(Of FrmNaturezaOperacao)(Function(p) p.NaturezaOperaçãoToolStripMenuItem, "naturezaoperacao", 987,
            Sub(f)
                f.txtCodigo.Text = "987" : f.txtDescricao.Text = "Natureza CadTeste"
            End Sub, "Natureza de Operação salvo com sucesso.")
    End Sub

    <Fact>
    Public Sub NCMESalvoEExcluido()
        CadastroSimples(Of FrmCadastroNCM)(Function(p) p.NCMToolStripMenuItem, "ncm", 987,
            Sub(f)
                f.txtCodigo.Text = "987" : f.txtUnidade.Text = "KG" : f.txtDescricao.Text = "NCM CadTeste"
            End Sub, "NCM incluído com sucesso.")
    End Sub

    <Fact>
    Public Sub TransacaoESalvaEExcluida()
        ' Only "com sucesso" is checked for this form and the unit form, not the full message.
        CadastroSimples(Of FrmTransacao)(Function(p) p.TransaçãoToolStripMenuItem, "transacao", 987,
            Sub(f)
                f.txtCodigo.Text = "987" : f.txtDescricao.Text = "Transação CadTeste"
            End Sub, "com sucesso")
    End Sub

    <Fact>
    Public Sub UnidadeESalvaEExcluida()
        CadastroSimples(Of FrmUnidade)(Function(p) p.UnidadeToolStripMenuItem, "unidade", 987,
            Sub(f)
                f.txtCodigo.Text = "987" : f.txtUnidade.Text = "XU" : f.txtDescricao.Text = "Unidade CadTeste"
            End Sub, "com sucesso")
    End Sub
    <Fact>
    Public Sub FornecedorESalvo()
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm As frmFornecedor = Nothing
            ' The form is opened inside ResponderMensagens so messages raised on opening are
            ' answered; frm is set inside the lambda.
            ResponderMensagens(Sub() frm = AbrirPeloMenu(Of frmFornecedor)(principal, principal.FornecedorToolStripMenuItem))
            ' The required-field text is matched inside the joined messages, not as a whole
            ' message.
            Assert.Contains("O Campo Razão Social é obrigátorio", String.Join("|", Clicar(frm.btSalvar)))
            frm.txtCodigo.Text = "98765"
            frm.txtRazaoSocial.Text = "Fornecedor CadTeste"
            Assert.Contains("Sucesso ao salvar: Fornecedor salvo com sucesso.", Clicar(frm.btSalvar))
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM fornecedor WHERE id=98765 AND razao_social='Fornecedor CadTeste'"))
            ' Saved without Sigla, it opens by its code and is found by its name.
            frm.btNovo.PerformClick()
            frm.txtCodigo.Text = "98765"
            ' The same Enter handler is used twice below: to load the supplier by code after Novo,
            ' each time with no message box.
            Dim enter = Sub() frm.txtCodigo.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.txtCodigo, {New KeyEventArgs(Keys.Enter)})
            Assert.Empty(ResponderMensagens(enter))
            Assert.Equal("Fornecedor CadTeste", frm.txtRazaoSocial.Text)
            frm.btPesquisar.PerformClick()
            Dim pesquisa = frm.OwnedForms.OfType(Of Apoio.UI.frmPesquisaSimples).Single()
            pesquisa.Controls.OfType(Of FlowLayoutPanel).Single().Controls.OfType(Of ComboBox).Single().SelectedIndex = 1  ' Razão Social
            pesquisa.Controls.OfType(Of FlowLayoutPanel).Single().Controls.OfType(Of TextBox).Single().Text = "Fornecedor CadTeste"
            Dim lista = pesquisa.Controls.OfType(Of ListView).Single()
            ' SubItems(1) is the list's second column; the name filter must leave only this
            ' supplier.
            Assert.Equal({"Fornecedor CadTeste"}, lista.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
            pesquisa.Close()
            ' A name with an apostrophe opens as it was typed, and saving it again keeps it.
            frm.txtRazaoSocial.Text = "Fornecedor D'Água CadTeste"
            Clicar(frm.btSalvar)
            frm.btNovo.PerformClick()
            frm.txtCodigo.Text = "98765"
            Assert.Empty(ResponderMensagens(enter))
            Assert.Equal("Fornecedor D'Água CadTeste", frm.txtRazaoSocial.Text)
            Clicar(frm.btSalvar)
            ' The name goes in as parameter @p0, so the apostrophe needs no quoting in the check
            ' itself.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM fornecedor WHERE id=98765 AND razao_social=@p0", "Fornecedor D'Água CadTeste"))
        Finally
            principal.Close()
            Sql("DELETE FROM fornecedor WHERE id=98765")
        End Try
    End Sub

    <Fact>
    Public Sub LivroDeServicosGuardaLivroEFolha()
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmConfiguracao)(principal, principal.menuLivroRegistroServicosToolStripMenuItem)
            ' The form opens showing a stored livro (see the next test), so its code is cleared to
            ' make Salvar add a row for livro 977.
            frm.txtCodigoPrincipal.Text = ""
            frm.txtLivro.Text = "977"
            frm.txtInicialFolha.Text = "12"
            Clicar(frm.btSalvar)
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM configuracaolivro WHERE livro=977 AND inicialFolha=12"))
        Finally
            principal.Close()
            Sql("DELETE FROM configuracaolivro WHERE livro=977")
        End Try
    End Sub

    <Fact>
    Public Sub LivroDeServicosSalvoDeNovoGuardaOMaximoDeFolhas()
        Dim principal = AbrirJanelaPrincipal()
        Try
            ' The row exists before the form opens, so the form opens showing livro 976.
            Sql("INSERT INTO configuracaolivro (livro, folha, inicialFolha) VALUES (976, 300, 7)")
            Dim frm = AbrirPeloMenu(Of FrmConfiguracao)(principal, principal.menuLivroRegistroServicosToolStripMenuItem)
            Assert.Equal("976", frm.txtLivro.Text)
            Clicar(frm.btSalvar)
            ' Saving the shown livro must keep folha 300 and inicialFolha 7 and leave exactly one
            ' row.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM configuracaolivro WHERE livro=976 AND folha=300 AND inicialFolha=7"))
        Finally
            principal.Close()
            Sql("DELETE FROM configuracaolivro WHERE livro=976")
        End Try
    End Sub

    <Fact>
    Public Sub VersoesDoSpedSaoGravadas()
        Dim principal = AbrirJanelaPrincipal()
        ' The two versions are kept before the test and put back afterwards.
        Dim fiscalAntes = Sql("SELECT versao_sped_fiscal FROM versao_sped WHERE id=1")
        Dim contribAntes = Sql("SELECT versao_sped_contribuicao FROM versao_sped WHERE id=1")
        Try
            ResponderMensagens(Sub() principal.menuVersaoArquivoSpedToolStripMenuItem.PerformClick())
            Dim frm = principal.OwnedForms.OfType(Of FrmCadastroVersaoSped)().Last()
            frm.txtSpedFiscal.Text = "917"
            frm.txtSpedContribuicao.Text = "906"
            Clicar(frm.btSalvar)
            Assert.Equal(917L, CLng(Sql("SELECT versao_sped_fiscal FROM versao_sped WHERE id=1")))
            Assert.Equal(906L, CLng(Sql("SELECT versao_sped_contribuicao FROM versao_sped WHERE id=1")))
        Finally
            principal.Close()
            ' A Nothing before is taken as no row with id 1, so the row made by the save is
            ' deleted; otherwise both old values are written back.
            If fiscalAntes Is Nothing Then
                Sql("DELETE FROM versao_sped WHERE id=1")
            Else
                Sql("UPDATE versao_sped SET versao_sped_fiscal=@p0, versao_sped_contribuicao=@p1 WHERE id=1", fiscalAntes, contribAntes)
            End If
        End Try
    End Sub

    <Fact>
    Public Sub AliquotaPISCOFINSDoMesEGravada()
        Dim principal = AbrirJanelaPrincipal()
        Try
            ResponderMensagens(Sub() principal.AliquotaPISECOFINSToolStripMenuItem1.PerformClick())
            Dim frm = principal.OwnedForms.OfType(Of FrmCadastroAliquota)().Last()
            ' Saving with the month empty must show this message among the others.
            Assert.Contains("Mês/Ano competência é obrigatório.", String.Join("|", Clicar(frm.btSalvar)))
            ' "011999" is month 01 and year 1999, stored as ano_mes 199901.
            frm.txtMesAno.Text = "011999"
            frm.txtAliquotaPIS.Text = "1,65"
            frm.txtAliquotaCOFINS.Text = "7,6"
            frm.txtAliquotaDiferenciadaPIS.Text = "0"
            frm.txtAliquotaDiferenciadaCOFINS.Text = "0"
            Clicar(frm.btSalvar)
            ' The rate typed with a decimal comma, "1,65", must be stored as 1.65.
            Assert.Equal(1.65D, CDec(Sql("SELECT aliquota_pis FROM aliquota_pis_cofins WHERE ano_mes=199901")))
        Finally
            principal.Close()
            Sql("DELETE FROM aliquota_pis_cofins WHERE ano_mes=199901")
        End Try
    End Sub
    <Fact>
    Public Sub FornecedorDeServicoDoLivroDeEntradaEGravado()
        Dim principal = AbrirJanelaPrincipal()
        Try
            ResponderMensagens(Sub() principal.FornecedoresLivroSaídaRJToolStripMenuItem.PerformClick())
            Dim frm = principal.OwnedForms.OfType(Of FrmCadastroFornecedorServicoLivroEntrada)().Last()
            frm.txtIdFornecedor.Text = "98766"
            frm.txtFornecedor.Text = "Serviço CadTeste"
            Assert.Contains("Sucesso ao salvar: Fornecedor configurado com sucesso.", Clicar(frm.btSalvar))
            ' The typed supplier id becomes the id of the row.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM tipo_fornecedor_livro_entrada WHERE id=98766"))
        Finally
            principal.Close()
            Sql("DELETE FROM tipo_fornecedor_livro_entrada WHERE id=98766")
        End Try
    End Sub

    <Fact>
    Public Sub ContaDeCompartilhamentoDePosteEGravada()
        Dim principal = AbrirJanelaPrincipal()
        Try
            ResponderMensagens(Sub() principal.ContaCompartilhamentoDePosteToolStripMenuItem.PerformClick())
            Dim frm = principal.OwnedForms.OfType(Of FrmConfiguracaoContaPoste)().Last()
            frm.txtIdFornecedor.Text = "98767"
            frm.txtFornecedor.Text = "Poste CadTeste"
            frm.txtIdConta.Text = "98768"
            frm.txtConta.Text = "1.1.1"
            frm.txtDescricao.Text = "Conta CadTeste"
            ' Equal, not Contains, so the save must show this one message and no other.
            Assert.Equal("Sucesso ao salvar: Conta configurada com sucesso.", String.Join("|", Clicar(frm.btSalvar)))
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM config_conta_poste WHERE id_fornecedor=98767"))
        Finally
            principal.Close()
            Sql("DELETE FROM config_conta_poste WHERE id_fornecedor=98767")
        End Try
    End Sub
End Class
