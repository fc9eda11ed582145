Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Observação: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.CadastroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuxiliaresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategoriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CFOPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EspécieNFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MunicipioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NaturezaOperaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NCMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnidadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuConfiguracaoLivroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AliquotaPISECOFINSToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContaCompartilhamentoDePosteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuLivroRegistroServicosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuVersaoArquivoSpedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FornecedoresLivroSaídaRJToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContadorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmpresaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FornecedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItensToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuTransportadoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EscritaFiscalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuAjustesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuConfiguracaoNotaEnergiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuICMSDebitosEspeciaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuInformacoesNFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuTipoAjustesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuGeracaoDIFALI_FECPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuImpostosLancadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TotalDoMêsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorNotaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LivrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRegistroDeApuracaoICMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerarLivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TermoDeEncerramentoDoLivroDeApuraçãoDoICMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrosDeEntradaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LivroDeEntradaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipoDeNotasPorEntradaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TermoDeEncerramentoDoLivroDeEntradaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrosDeSaídaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarIsentasEDiferidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerarTotaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LivroPorFaturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LivroPorGrupoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TermoDeEncerramentoDoLivroDeSaídasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrosDeServicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrosDeServiçoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EncerramentoDoServiçoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TermoDeEncerramentoDoInventárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotasDeEnergiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotaDeEntradaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotasDeServiçosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotaDeRetornoFiscalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NumeraçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CiapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntradaNotasCiapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuGerarCreditosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResumoCiapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuApuracaoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApuraçãoICMSE110ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuConsultaDeSaldosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguraçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlocoC700ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlocoC700DetalheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlocoMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFornecedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bloco1010ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialBlocos02001400ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FornToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuInformacaoBlocoHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EFDContribuiçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastroValorImobilizadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClienteBlocoF600ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuConsumoProprioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuContaContabilBloco0500ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformaçõesBlocoCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuInformacoesBlocoFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRendaBrutaBloco0111ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FornecedorBlocoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosFinanceirosBlocoMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NaturezaOperaçãoBloco0400ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArquivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpedICMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bloco1400ValoresTotaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlocoC100NotasEntradasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlocoC100NotasSaídasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlocoC500FaturasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlocoC500CompraDeEnergiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlocoD100TransportesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlocoD500FaturaDeTelefoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlocoEApuraçãoImpostoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CréditoDeImpostoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuImportacaoNotaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeraçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeraçãoICMS115ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeraçãoEFDContribuiçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatórioToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetençãoPISCOFINSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeraçãoSPEDEFDContribuiçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatórioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeraçãoECFFiscalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastroBlocoCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastroSignatarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLivroECFToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeraçãoReinfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastrosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuR1050TabelaDeEntidadesLigadasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R1070TabelaDeProcessosAdministrativosJudiciaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R2010RetençãoContribuiçãoPrevidenciáriaServiçosTomadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R4010ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R4020PagamentoscreditosABeneficiárioPessoaJurídicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuR4080RetencaoNoRecebimentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguraçãoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuGeracaoEFDReinfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeraçãoDIMEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerarToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatórioToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CofiguraçãoRegistro46ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NF3eNãoGeradasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FechamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatóriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CentralRelatóriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuManutencao = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerarUpdatedatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtualizarEstruturaPadrãoDosMenusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarContabilidadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerificarAtualizaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btColaborador = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.labelHost = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelHostname = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelSeparador1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelDBase = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelNomeDatabase = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelSeparador3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelUsuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelUsername = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelSeparador2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelEmpresa = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelNomeEmpresa = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelSpring = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelVersao = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelVersaoSistema = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TimerCheckUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CadastroToolStripMenuItem, Me.EscritaFiscalToolStripMenuItem, Me.NotaToolStripMenuItem, Me.CiapToolStripMenuItem, Me.MenuApuracaoToolStripMenuItem, Me.ConfiguraçãoToolStripMenuItem, Me.ArquivosToolStripMenuItem, Me.FechamentoToolStripMenuItem, Me.RelatóriosToolStripMenuItem, Me.MenuManutencao, Me.ExportaçãoToolStripMenuItem, Me.AjudaToolStripMenuItem, Me.SairToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 1, 0, 1)
        Me.MenuStrip1.Size = New System.Drawing.Size(1024, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'CadastroToolStripMenuItem
        '
        Me.CadastroToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AuxiliaresToolStripMenuItem, Me.menuConfiguracaoLivroToolStripMenuItem, Me.ContadorToolStripMenuItem, Me.EmpresaToolStripMenuItem, Me.FornecedorToolStripMenuItem, Me.ItensToolStripMenuItem, Me.menuTransportadoraToolStripMenuItem, Me.ToolStripSeparator1, Me.SairToolStripMenuItem})
        Me.CadastroToolStripMenuItem.Name = "CadastroToolStripMenuItem"
        Me.CadastroToolStripMenuItem.Size = New System.Drawing.Size(66, 22)
        Me.CadastroToolStripMenuItem.Text = "C&adastro"
        '
        'AuxiliaresToolStripMenuItem
        '
        Me.AuxiliaresToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CategoriaToolStripMenuItem, Me.CFOPToolStripMenuItem, Me.EspécieNFToolStripMenuItem, Me.EstadoToolStripMenuItem, Me.MunicipioToolStripMenuItem, Me.NaturezaOperaçãoToolStripMenuItem, Me.NCMToolStripMenuItem, Me.TransaçãoToolStripMenuItem, Me.UnidadeToolStripMenuItem})
        Me.AuxiliaresToolStripMenuItem.Name = "AuxiliaresToolStripMenuItem"
        Me.AuxiliaresToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.AuxiliaresToolStripMenuItem.Text = "&Auxiliares"
        '
        'CategoriaToolStripMenuItem
        '
        Me.CategoriaToolStripMenuItem.Name = "CategoriaToolStripMenuItem"
        Me.CategoriaToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.CategoriaToolStripMenuItem.Text = "Categoria"
        Me.CategoriaToolStripMenuItem.Visible = False
        '
        'CFOPToolStripMenuItem
        '
        Me.CFOPToolStripMenuItem.Name = "CFOPToolStripMenuItem"
        Me.CFOPToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.CFOPToolStripMenuItem.Text = "CFOP"
        '
        'EspécieNFToolStripMenuItem
        '
        Me.EspécieNFToolStripMenuItem.Name = "EspécieNFToolStripMenuItem"
        Me.EspécieNFToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.EspécieNFToolStripMenuItem.Text = "Espécie NF"
        '
        'EstadoToolStripMenuItem
        '
        Me.EstadoToolStripMenuItem.Name = "EstadoToolStripMenuItem"
        Me.EstadoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.EstadoToolStripMenuItem.Text = "Estado"
        '
        'MunicipioToolStripMenuItem
        '
        Me.MunicipioToolStripMenuItem.Name = "MunicipioToolStripMenuItem"
        Me.MunicipioToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.MunicipioToolStripMenuItem.Text = "Municipio"
        '
        'NaturezaOperaçãoToolStripMenuItem
        '
        Me.NaturezaOperaçãoToolStripMenuItem.Name = "NaturezaOperaçãoToolStripMenuItem"
        Me.NaturezaOperaçãoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.NaturezaOperaçãoToolStripMenuItem.Text = "Natureza Operação"
        '
        'NCMToolStripMenuItem
        '
        Me.NCMToolStripMenuItem.Name = "NCMToolStripMenuItem"
        Me.NCMToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.NCMToolStripMenuItem.Text = "NCM"
        '
        'TransaçãoToolStripMenuItem
        '
        Me.TransaçãoToolStripMenuItem.Name = "TransaçãoToolStripMenuItem"
        Me.TransaçãoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.TransaçãoToolStripMenuItem.Text = "Transação"
        '
        'UnidadeToolStripMenuItem
        '
        Me.UnidadeToolStripMenuItem.Name = "UnidadeToolStripMenuItem"
        Me.UnidadeToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.UnidadeToolStripMenuItem.Text = "Unidade Medida"
        '
        'menuConfiguracaoLivroToolStripMenuItem
        '
        Me.menuConfiguracaoLivroToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AliquotaPISECOFINSToolStripMenuItem1, Me.ContaCompartilhamentoDePosteToolStripMenuItem, Me.menuLivroRegistroServicosToolStripMenuItem, Me.menuVersaoArquivoSpedToolStripMenuItem, Me.FornecedoresLivroSaídaRJToolStripMenuItem})
        Me.menuConfiguracaoLivroToolStripMenuItem.Name = "menuConfiguracaoLivroToolStripMenuItem"
        Me.menuConfiguracaoLivroToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.menuConfiguracaoLivroToolStripMenuItem.Text = "Configuração"
        '
        'AliquotaPISECOFINSToolStripMenuItem1
        '
        Me.AliquotaPISECOFINSToolStripMenuItem1.Name = "AliquotaPISECOFINSToolStripMenuItem1"
        Me.AliquotaPISECOFINSToolStripMenuItem1.Size = New System.Drawing.Size(258, 22)
        Me.AliquotaPISECOFINSToolStripMenuItem1.Text = "Aliquota PIS e COFINS"
        '
        'ContaCompartilhamentoDePosteToolStripMenuItem
        '
        Me.ContaCompartilhamentoDePosteToolStripMenuItem.Name = "ContaCompartilhamentoDePosteToolStripMenuItem"
        Me.ContaCompartilhamentoDePosteToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.ContaCompartilhamentoDePosteToolStripMenuItem.Text = "Conta Compartilhamento de Poste"
        '
        'menuLivroRegistroServicosToolStripMenuItem
        '
        Me.menuLivroRegistroServicosToolStripMenuItem.Name = "menuLivroRegistroServicosToolStripMenuItem"
        Me.menuLivroRegistroServicosToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.menuLivroRegistroServicosToolStripMenuItem.Text = "Livro Registro Serviços"
        '
        'menuVersaoArquivoSpedToolStripMenuItem
        '
        Me.menuVersaoArquivoSpedToolStripMenuItem.Name = "menuVersaoArquivoSpedToolStripMenuItem"
        Me.menuVersaoArquivoSpedToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.menuVersaoArquivoSpedToolStripMenuItem.Text = "Versão Arquivo Sped"
        '
        'FornecedoresLivroSaídaRJToolStripMenuItem
        '
        Me.FornecedoresLivroSaídaRJToolStripMenuItem.Name = "FornecedoresLivroSaídaRJToolStripMenuItem"
        Me.FornecedoresLivroSaídaRJToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.FornecedoresLivroSaídaRJToolStripMenuItem.Text = "Fornecedores Serviço Livro Entrada"
        '
        'ContadorToolStripMenuItem
        '
        Me.ContadorToolStripMenuItem.Name = "ContadorToolStripMenuItem"
        Me.ContadorToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ContadorToolStripMenuItem.Text = "C&ontador"
        '
        'EmpresaToolStripMenuItem
        '
        Me.EmpresaToolStripMenuItem.Name = "EmpresaToolStripMenuItem"
        Me.EmpresaToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.EmpresaToolStripMenuItem.Text = "&Empresa..."
        '
        'FornecedorToolStripMenuItem
        '
        Me.FornecedorToolStripMenuItem.Name = "FornecedorToolStripMenuItem"
        Me.FornecedorToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.FornecedorToolStripMenuItem.Text = "&Fornecedor"
        Me.FornecedorToolStripMenuItem.Visible = False
        '
        'ItensToolStripMenuItem
        '
        Me.ItensToolStripMenuItem.Name = "ItensToolStripMenuItem"
        Me.ItensToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ItensToolStripMenuItem.Text = "&Itens"
        Me.ItensToolStripMenuItem.Visible = False
        '
        'menuTransportadoraToolStripMenuItem
        '
        Me.menuTransportadoraToolStripMenuItem.Name = "menuTransportadoraToolStripMenuItem"
        Me.menuTransportadoraToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.menuTransportadoraToolStripMenuItem.Text = "Transportadora"
        Me.menuTransportadoraToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(150, 6)
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SairToolStripMenuItem.Text = "Sai&r"
        '
        'EscritaFiscalToolStripMenuItem
        '
        Me.EscritaFiscalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CadastrosToolStripMenuItem, Me.menuGeracaoDIFALI_FECPToolStripMenuItem, Me.menuImpostosLancadosToolStripMenuItem, Me.LivrosToolStripMenuItem})
        Me.EscritaFiscalToolStripMenuItem.Name = "EscritaFiscalToolStripMenuItem"
        Me.EscritaFiscalToolStripMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.EscritaFiscalToolStripMenuItem.Text = "Escrita Fiscal"
        '
        'CadastrosToolStripMenuItem
        '
        Me.CadastrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuAjustesToolStripMenuItem, Me.menuConfiguracaoNotaEnergiaToolStripMenuItem, Me.menuICMSDebitosEspeciaisToolStripMenuItem, Me.menuInformacoesNFToolStripMenuItem, Me.menuTipoAjustesToolStripMenuItem})
        Me.CadastrosToolStripMenuItem.Name = "CadastrosToolStripMenuItem"
        Me.CadastrosToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.CadastrosToolStripMenuItem.Text = "Cadastros"
        '
        'menuAjustesToolStripMenuItem
        '
        Me.menuAjustesToolStripMenuItem.Name = "menuAjustesToolStripMenuItem"
        Me.menuAjustesToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.menuAjustesToolStripMenuItem.Text = "Ajustes"
        '
        'menuConfiguracaoNotaEnergiaToolStripMenuItem
        '
        Me.menuConfiguracaoNotaEnergiaToolStripMenuItem.Name = "menuConfiguracaoNotaEnergiaToolStripMenuItem"
        Me.menuConfiguracaoNotaEnergiaToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.menuConfiguracaoNotaEnergiaToolStripMenuItem.Text = "Configuração Nota Energia"
        Me.menuConfiguracaoNotaEnergiaToolStripMenuItem.Visible = False
        '
        'menuICMSDebitosEspeciaisToolStripMenuItem
        '
        Me.menuICMSDebitosEspeciaisToolStripMenuItem.Name = "menuICMSDebitosEspeciaisToolStripMenuItem"
        Me.menuICMSDebitosEspeciaisToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.menuICMSDebitosEspeciaisToolStripMenuItem.Text = "ICMS - Débitos Especiais"
        '
        'menuInformacoesNFToolStripMenuItem
        '
        Me.menuInformacoesNFToolStripMenuItem.Name = "menuInformacoesNFToolStripMenuItem"
        Me.menuInformacoesNFToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.menuInformacoesNFToolStripMenuItem.Text = "Informações NF"
        '
        'menuTipoAjustesToolStripMenuItem
        '
        Me.menuTipoAjustesToolStripMenuItem.Name = "menuTipoAjustesToolStripMenuItem"
        Me.menuTipoAjustesToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.menuTipoAjustesToolStripMenuItem.Text = "Tipo Ajustes"
        '
        'menuGeracaoDIFALI_FECPToolStripMenuItem
        '
        Me.menuGeracaoDIFALI_FECPToolStripMenuItem.Name = "menuGeracaoDIFALI_FECPToolStripMenuItem"
        Me.menuGeracaoDIFALI_FECPToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.menuGeracaoDIFALI_FECPToolStripMenuItem.Text = "Geração DIFALI - FECP"
        '
        'menuImpostosLancadosToolStripMenuItem
        '
        Me.menuImpostosLancadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TotalDoMêsToolStripMenuItem, Me.PorNotaToolStripMenuItem})
        Me.menuImpostosLancadosToolStripMenuItem.Name = "menuImpostosLancadosToolStripMenuItem"
        Me.menuImpostosLancadosToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.menuImpostosLancadosToolStripMenuItem.Text = "Impostos Lançados - E116"
        '
        'TotalDoMêsToolStripMenuItem
        '
        Me.TotalDoMêsToolStripMenuItem.Name = "TotalDoMêsToolStripMenuItem"
        Me.TotalDoMêsToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.TotalDoMêsToolStripMenuItem.Text = "Total do mês"
        '
        'PorNotaToolStripMenuItem
        '
        Me.PorNotaToolStripMenuItem.Name = "PorNotaToolStripMenuItem"
        Me.PorNotaToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.PorNotaToolStripMenuItem.Text = "Por nota"
        '
        'LivrosToolStripMenuItem
        '
        Me.LivrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuRegistroDeApuracaoICMSToolStripMenuItem, Me.RegistrosDeEntradaToolStripMenuItem, Me.RegistrosDeSaídaToolStripMenuItem, Me.RegistrosDeServicoToolStripMenuItem, Me.InventárioToolStripMenuItem})
        Me.LivrosToolStripMenuItem.Name = "LivrosToolStripMenuItem"
        Me.LivrosToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.LivrosToolStripMenuItem.Text = "Livros"
        '
        'menuRegistroDeApuracaoICMSToolStripMenuItem
        '
        Me.menuRegistroDeApuracaoICMSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GerarLivoToolStripMenuItem, Me.TermoDeEncerramentoDoLivroDeApuraçãoDoICMSToolStripMenuItem})
        Me.menuRegistroDeApuracaoICMSToolStripMenuItem.Name = "menuRegistroDeApuracaoICMSToolStripMenuItem"
        Me.menuRegistroDeApuracaoICMSToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.menuRegistroDeApuracaoICMSToolStripMenuItem.Text = "Registro de Apuração ICMS"
        '
        'GerarLivoToolStripMenuItem
        '
        Me.GerarLivoToolStripMenuItem.Name = "GerarLivoToolStripMenuItem"
        Me.GerarLivoToolStripMenuItem.Size = New System.Drawing.Size(364, 22)
        Me.GerarLivoToolStripMenuItem.Text = "Gerar Livro Apuração do ICMS"
        '
        'TermoDeEncerramentoDoLivroDeApuraçãoDoICMSToolStripMenuItem
        '
        Me.TermoDeEncerramentoDoLivroDeApuraçãoDoICMSToolStripMenuItem.Name = "TermoDeEncerramentoDoLivroDeApuraçãoDoICMSToolStripMenuItem"
        Me.TermoDeEncerramentoDoLivroDeApuraçãoDoICMSToolStripMenuItem.Size = New System.Drawing.Size(364, 22)
        Me.TermoDeEncerramentoDoLivroDeApuraçãoDoICMSToolStripMenuItem.Text = "Termo de Encerramento do Livro de Apuração do ICMS"
        '
        'RegistrosDeEntradaToolStripMenuItem
        '
        Me.RegistrosDeEntradaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LivroDeEntradaToolStripMenuItem, Me.TipoDeNotasPorEntradaToolStripMenuItem, Me.TermoDeEncerramentoDoLivroDeEntradaToolStripMenuItem})
        Me.RegistrosDeEntradaToolStripMenuItem.Name = "RegistrosDeEntradaToolStripMenuItem"
        Me.RegistrosDeEntradaToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.RegistrosDeEntradaToolStripMenuItem.Text = "Registros de Entrada"
        '
        'LivroDeEntradaToolStripMenuItem
        '
        Me.LivroDeEntradaToolStripMenuItem.Name = "LivroDeEntradaToolStripMenuItem"
        Me.LivroDeEntradaToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.LivroDeEntradaToolStripMenuItem.Text = "Livro de Entrada"
        '
        'TipoDeNotasPorEntradaToolStripMenuItem
        '
        Me.TipoDeNotasPorEntradaToolStripMenuItem.Name = "TipoDeNotasPorEntradaToolStripMenuItem"
        Me.TipoDeNotasPorEntradaToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.TipoDeNotasPorEntradaToolStripMenuItem.Text = "Tipo de Notas por Entrada"
        '
        'TermoDeEncerramentoDoLivroDeEntradaToolStripMenuItem
        '
        Me.TermoDeEncerramentoDoLivroDeEntradaToolStripMenuItem.Name = "TermoDeEncerramentoDoLivroDeEntradaToolStripMenuItem"
        Me.TermoDeEncerramentoDoLivroDeEntradaToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.TermoDeEncerramentoDoLivroDeEntradaToolStripMenuItem.Text = "Termo de Encerramento do Livro de Entrada"
        '
        'RegistrosDeSaídaToolStripMenuItem
        '
        Me.RegistrosDeSaídaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportarIsentasEDiferidosToolStripMenuItem, Me.GerarTotaisToolStripMenuItem, Me.LivroPorFaturaToolStripMenuItem, Me.LivroPorGrupoToolStripMenuItem, Me.TermoDeEncerramentoDoLivroDeSaídasToolStripMenuItem})
        Me.RegistrosDeSaídaToolStripMenuItem.Name = "RegistrosDeSaídaToolStripMenuItem"
        Me.RegistrosDeSaídaToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.RegistrosDeSaídaToolStripMenuItem.Text = "Registros de Saída"
        '
        'ImportarIsentasEDiferidosToolStripMenuItem
        '
        Me.ImportarIsentasEDiferidosToolStripMenuItem.Name = "ImportarIsentasEDiferidosToolStripMenuItem"
        Me.ImportarIsentasEDiferidosToolStripMenuItem.Size = New System.Drawing.Size(293, 22)
        Me.ImportarIsentasEDiferidosToolStripMenuItem.Text = "Importar Faturamento"
        '
        'GerarTotaisToolStripMenuItem
        '
        Me.GerarTotaisToolStripMenuItem.Name = "GerarTotaisToolStripMenuItem"
        Me.GerarTotaisToolStripMenuItem.Size = New System.Drawing.Size(293, 22)
        Me.GerarTotaisToolStripMenuItem.Text = "Importar Totais CFOP e Alíquota"
        Me.GerarTotaisToolStripMenuItem.Visible = False
        '
        'LivroPorFaturaToolStripMenuItem
        '
        Me.LivroPorFaturaToolStripMenuItem.Name = "LivroPorFaturaToolStripMenuItem"
        Me.LivroPorFaturaToolStripMenuItem.Size = New System.Drawing.Size(293, 22)
        Me.LivroPorFaturaToolStripMenuItem.Text = "Livro de Saída"
        '
        'LivroPorGrupoToolStripMenuItem
        '
        Me.LivroPorGrupoToolStripMenuItem.Name = "LivroPorGrupoToolStripMenuItem"
        Me.LivroPorGrupoToolStripMenuItem.Size = New System.Drawing.Size(293, 22)
        Me.LivroPorGrupoToolStripMenuItem.Text = "Livro por Grupo"
        Me.LivroPorGrupoToolStripMenuItem.Visible = False
        '
        'TermoDeEncerramentoDoLivroDeSaídasToolStripMenuItem
        '
        Me.TermoDeEncerramentoDoLivroDeSaídasToolStripMenuItem.Name = "TermoDeEncerramentoDoLivroDeSaídasToolStripMenuItem"
        Me.TermoDeEncerramentoDoLivroDeSaídasToolStripMenuItem.Size = New System.Drawing.Size(293, 22)
        Me.TermoDeEncerramentoDoLivroDeSaídasToolStripMenuItem.Text = "Termo de Encerramento do Livro de Saída"
        '
        'RegistrosDeServicoToolStripMenuItem
        '
        Me.RegistrosDeServicoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegistrosDeServiçoToolStripMenuItem, Me.EncerramentoDoServiçoToolStripMenuItem})
        Me.RegistrosDeServicoToolStripMenuItem.Name = "RegistrosDeServicoToolStripMenuItem"
        Me.RegistrosDeServicoToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.RegistrosDeServicoToolStripMenuItem.Text = "Registros de Serviço"
        '
        'RegistrosDeServiçoToolStripMenuItem
        '
        Me.RegistrosDeServiçoToolStripMenuItem.Name = "RegistrosDeServiçoToolStripMenuItem"
        Me.RegistrosDeServiçoToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.RegistrosDeServiçoToolStripMenuItem.Text = "Registros de Serviço"
        '
        'EncerramentoDoServiçoToolStripMenuItem
        '
        Me.EncerramentoDoServiçoToolStripMenuItem.Name = "EncerramentoDoServiçoToolStripMenuItem"
        Me.EncerramentoDoServiçoToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.EncerramentoDoServiçoToolStripMenuItem.Text = "Termo de Encerramento do Livro de Serviço"
        '
        'InventárioToolStripMenuItem
        '
        Me.InventárioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TermoDeEncerramentoDoInventárioToolStripMenuItem})
        Me.InventárioToolStripMenuItem.Name = "InventárioToolStripMenuItem"
        Me.InventárioToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.InventárioToolStripMenuItem.Text = "Inventário"
        '
        'TermoDeEncerramentoDoInventárioToolStripMenuItem
        '
        Me.TermoDeEncerramentoDoInventárioToolStripMenuItem.Name = "TermoDeEncerramentoDoInventárioToolStripMenuItem"
        Me.TermoDeEncerramentoDoInventárioToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.TermoDeEncerramentoDoInventárioToolStripMenuItem.Text = "Termo de Encerramento do Inventário"
        '
        'NotaToolStripMenuItem
        '
        Me.NotaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NotasDeEnergiaToolStripMenuItem, Me.NotaDeEntradaToolStripMenuItem, Me.NotaToolStripMenuItem1, Me.NotasDeServiçosToolStripMenuItem, Me.NotaDeRetornoFiscalToolStripMenuItem, Me.NumeraçãoToolStripMenuItem})
        Me.NotaToolStripMenuItem.Name = "NotaToolStripMenuItem"
        Me.NotaToolStripMenuItem.Size = New System.Drawing.Size(45, 22)
        Me.NotaToolStripMenuItem.Text = "&Nota"
        '
        'NotasDeEnergiaToolStripMenuItem
        '
        Me.NotasDeEnergiaToolStripMenuItem.Name = "NotasDeEnergiaToolStripMenuItem"
        Me.NotasDeEnergiaToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.NotasDeEnergiaToolStripMenuItem.Text = "Notas de Energia"
        Me.NotasDeEnergiaToolStripMenuItem.Visible = False
        '
        'NotaDeEntradaToolStripMenuItem
        '
        Me.NotaDeEntradaToolStripMenuItem.Name = "NotaDeEntradaToolStripMenuItem"
        Me.NotaDeEntradaToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.NotaDeEntradaToolStripMenuItem.Text = "Notas de Entrada (Compras)"
        '
        'NotaToolStripMenuItem1
        '
        Me.NotaToolStripMenuItem1.Name = "NotaToolStripMenuItem1"
        Me.NotaToolStripMenuItem1.Size = New System.Drawing.Size(223, 22)
        Me.NotaToolStripMenuItem1.Text = "Notas de Saída (Fiscal)"
        '
        'NotasDeServiçosToolStripMenuItem
        '
        Me.NotasDeServiçosToolStripMenuItem.Name = "NotasDeServiçosToolStripMenuItem"
        Me.NotasDeServiçosToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.NotasDeServiçosToolStripMenuItem.Text = "Notas de Serviços"
        '
        'NotaDeRetornoFiscalToolStripMenuItem
        '
        Me.NotaDeRetornoFiscalToolStripMenuItem.Name = "NotaDeRetornoFiscalToolStripMenuItem"
        Me.NotaDeRetornoFiscalToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.NotaDeRetornoFiscalToolStripMenuItem.Text = "Notas de Retorno (Fiscal)"
        '
        'NumeraçãoToolStripMenuItem
        '
        Me.NumeraçãoToolStripMenuItem.Name = "NumeraçãoToolStripMenuItem"
        Me.NumeraçãoToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.NumeraçãoToolStripMenuItem.Text = "N&umeração"
        Me.NumeraçãoToolStripMenuItem.Visible = False
        '
        'CiapToolStripMenuItem
        '
        Me.CiapToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuEntradaNotasCiapToolStripMenuItem, Me.menuGerarCreditosToolStripMenuItem, Me.ResumoCiapToolStripMenuItem})
        Me.CiapToolStripMenuItem.Name = "CiapToolStripMenuItem"
        Me.CiapToolStripMenuItem.Size = New System.Drawing.Size(43, 22)
        Me.CiapToolStripMenuItem.Text = "Ciap"
        '
        'menuEntradaNotasCiapToolStripMenuItem
        '
        Me.menuEntradaNotasCiapToolStripMenuItem.Name = "menuEntradaNotasCiapToolStripMenuItem"
        Me.menuEntradaNotasCiapToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.menuEntradaNotasCiapToolStripMenuItem.Text = "Entrada Notas"
        '
        'menuGerarCreditosToolStripMenuItem
        '
        Me.menuGerarCreditosToolStripMenuItem.Name = "menuGerarCreditosToolStripMenuItem"
        Me.menuGerarCreditosToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.menuGerarCreditosToolStripMenuItem.Text = "Gerar Créditos"
        '
        'ResumoCiapToolStripMenuItem
        '
        Me.ResumoCiapToolStripMenuItem.Name = "ResumoCiapToolStripMenuItem"
        Me.ResumoCiapToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ResumoCiapToolStripMenuItem.Text = "Resumo Ciap"
        '
        'MenuApuracaoToolStripMenuItem
        '
        Me.MenuApuracaoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApuraçãoICMSE110ToolStripMenuItem, Me.menuConsultaDeSaldosToolStripMenuItem})
        Me.MenuApuracaoToolStripMenuItem.Name = "MenuApuracaoToolStripMenuItem"
        Me.MenuApuracaoToolStripMenuItem.Size = New System.Drawing.Size(70, 22)
        Me.MenuApuracaoToolStripMenuItem.Text = "Apuração"
        '
        'ApuraçãoICMSE110ToolStripMenuItem
        '
        Me.ApuraçãoICMSE110ToolStripMenuItem.Name = "ApuraçãoICMSE110ToolStripMenuItem"
        Me.ApuraçãoICMSE110ToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ApuraçãoICMSE110ToolStripMenuItem.Text = "Apuração ICMS - E110"
        '
        'menuConsultaDeSaldosToolStripMenuItem
        '
        Me.menuConsultaDeSaldosToolStripMenuItem.Name = "menuConsultaDeSaldosToolStripMenuItem"
        Me.menuConsultaDeSaldosToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.menuConsultaDeSaldosToolStripMenuItem.Text = "Consulta de Saldos"
        Me.menuConsultaDeSaldosToolStripMenuItem.Visible = False
        '
        'ConfiguraçãoToolStripMenuItem
        '
        Me.ConfiguraçãoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BlocoC700ToolStripMenuItem, Me.BlocoC700DetalheToolStripMenuItem, Me.BlocoMToolStripMenuItem, Me.menuFornecedorToolStripMenuItem, Me.EFDContribuiçõesToolStripMenuItem})
        Me.ConfiguraçãoToolStripMenuItem.Name = "ConfiguraçãoToolStripMenuItem"
        Me.ConfiguraçãoToolStripMenuItem.Size = New System.Drawing.Size(91, 22)
        Me.ConfiguraçãoToolStripMenuItem.Text = "Configuração"
        '
        'BlocoC700ToolStripMenuItem
        '
        Me.BlocoC700ToolStripMenuItem.Name = "BlocoC700ToolStripMenuItem"
        Me.BlocoC700ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.BlocoC700ToolStripMenuItem.Text = "Bloco C700"
        Me.BlocoC700ToolStripMenuItem.Visible = False
        '
        'BlocoC700DetalheToolStripMenuItem
        '
        Me.BlocoC700DetalheToolStripMenuItem.Name = "BlocoC700DetalheToolStripMenuItem"
        Me.BlocoC700DetalheToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.BlocoC700DetalheToolStripMenuItem.Text = "Bloco C700 - Detalhe"
        Me.BlocoC700DetalheToolStripMenuItem.Visible = False
        '
        'BlocoMToolStripMenuItem
        '
        Me.BlocoMToolStripMenuItem.Name = "BlocoMToolStripMenuItem"
        Me.BlocoMToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.BlocoMToolStripMenuItem.Text = "Bloco M350"
        '
        'menuFornecedorToolStripMenuItem
        '
        Me.menuFornecedorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bloco1010ToolStripMenuItem, Me.MaterialBlocos02001400ToolStripMenuItem, Me.FornToolStripMenuItem, Me.menuInformacaoBlocoHToolStripMenuItem})
        Me.menuFornecedorToolStripMenuItem.Name = "menuFornecedorToolStripMenuItem"
        Me.menuFornecedorToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.menuFornecedorToolStripMenuItem.Text = "ICMS - IPI"
        '
        'Bloco1010ToolStripMenuItem
        '
        Me.Bloco1010ToolStripMenuItem.Name = "Bloco1010ToolStripMenuItem"
        Me.Bloco1010ToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.Bloco1010ToolStripMenuItem.Text = "Bloco 1010"
        '
        'MaterialBlocos02001400ToolStripMenuItem
        '
        Me.MaterialBlocos02001400ToolStripMenuItem.Name = "MaterialBlocos02001400ToolStripMenuItem"
        Me.MaterialBlocos02001400ToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.MaterialBlocos02001400ToolStripMenuItem.Text = "Código Item - Blocos 1400"
        '
        'FornToolStripMenuItem
        '
        Me.FornToolStripMenuItem.Name = "FornToolStripMenuItem"
        Me.FornToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.FornToolStripMenuItem.Text = "Fornecedor Blocos (0150 - C500)"
        '
        'menuInformacaoBlocoHToolStripMenuItem
        '
        Me.menuInformacaoBlocoHToolStripMenuItem.Name = "menuInformacaoBlocoHToolStripMenuItem"
        Me.menuInformacaoBlocoHToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.menuInformacaoBlocoHToolStripMenuItem.Text = "Informações Bloco H"
        Me.menuInformacaoBlocoHToolStripMenuItem.Visible = False
        '
        'EFDContribuiçõesToolStripMenuItem
        '
        Me.EFDContribuiçõesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CadastroValorImobilizadoToolStripMenuItem, Me.ClienteBlocoF600ToolStripMenuItem, Me.menuConsumoProprioToolStripMenuItem, Me.menuContaContabilBloco0500ToolStripMenuItem, Me.InformaçõesBlocoCToolStripMenuItem, Me.menuInformacoesBlocoFToolStripMenuItem, Me.menuRendaBrutaBloco0111ToolStripMenuItem, Me.FornecedorBlocoToolStripMenuItem, Me.DadosFinanceirosBlocoMToolStripMenuItem, Me.NaturezaOperaçãoBloco0400ToolStripMenuItem})
        Me.EFDContribuiçõesToolStripMenuItem.Name = "EFDContribuiçõesToolStripMenuItem"
        Me.EFDContribuiçõesToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.EFDContribuiçõesToolStripMenuItem.Text = "EFD Contribuições"
        '
        'CadastroValorImobilizadoToolStripMenuItem
        '
        Me.CadastroValorImobilizadoToolStripMenuItem.Name = "CadastroValorImobilizadoToolStripMenuItem"
        Me.CadastroValorImobilizadoToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.CadastroValorImobilizadoToolStripMenuItem.Text = "Cadastro Valor Imobilizado"
        '
        'ClienteBlocoF600ToolStripMenuItem
        '
        Me.ClienteBlocoF600ToolStripMenuItem.Name = "ClienteBlocoF600ToolStripMenuItem"
        Me.ClienteBlocoF600ToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.ClienteBlocoF600ToolStripMenuItem.Text = "Cliente - Serviço Publico (Bloco F600)"
        '
        'menuConsumoProprioToolStripMenuItem
        '
        Me.menuConsumoProprioToolStripMenuItem.Name = "menuConsumoProprioToolStripMenuItem"
        Me.menuConsumoProprioToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.menuConsumoProprioToolStripMenuItem.Text = "Consumo Proprio"
        '
        'menuContaContabilBloco0500ToolStripMenuItem
        '
        Me.menuContaContabilBloco0500ToolStripMenuItem.Name = "menuContaContabilBloco0500ToolStripMenuItem"
        Me.menuContaContabilBloco0500ToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.menuContaContabilBloco0500ToolStripMenuItem.Text = "Conta Contábil - (Bloco 0500)"
        '
        'InformaçõesBlocoCToolStripMenuItem
        '
        Me.InformaçõesBlocoCToolStripMenuItem.Name = "InformaçõesBlocoCToolStripMenuItem"
        Me.InformaçõesBlocoCToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.InformaçõesBlocoCToolStripMenuItem.Text = "Informações Bloco C"
        '
        'menuInformacoesBlocoFToolStripMenuItem
        '
        Me.menuInformacoesBlocoFToolStripMenuItem.Name = "menuInformacoesBlocoFToolStripMenuItem"
        Me.menuInformacoesBlocoFToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.menuInformacoesBlocoFToolStripMenuItem.Text = "Informações Bloco F"
        '
        'menuRendaBrutaBloco0111ToolStripMenuItem
        '
        Me.menuRendaBrutaBloco0111ToolStripMenuItem.Name = "menuRendaBrutaBloco0111ToolStripMenuItem"
        Me.menuRendaBrutaBloco0111ToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.menuRendaBrutaBloco0111ToolStripMenuItem.Text = "Renda Bruta - (Bloco 0111)"
        Me.menuRendaBrutaBloco0111ToolStripMenuItem.Visible = False
        '
        'FornecedorBlocoToolStripMenuItem
        '
        Me.FornecedorBlocoToolStripMenuItem.Name = "FornecedorBlocoToolStripMenuItem"
        Me.FornecedorBlocoToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.FornecedorBlocoToolStripMenuItem.Text = "Fornecedor - (Bloco 0150 e C500)"
        '
        'DadosFinanceirosBlocoMToolStripMenuItem
        '
        Me.DadosFinanceirosBlocoMToolStripMenuItem.Name = "DadosFinanceirosBlocoMToolStripMenuItem"
        Me.DadosFinanceirosBlocoMToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.DadosFinanceirosBlocoMToolStripMenuItem.Text = "Dados Financeiros - (Bloco M)"
        '
        'NaturezaOperaçãoBloco0400ToolStripMenuItem
        '
        Me.NaturezaOperaçãoBloco0400ToolStripMenuItem.Name = "NaturezaOperaçãoBloco0400ToolStripMenuItem"
        Me.NaturezaOperaçãoBloco0400ToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.NaturezaOperaçãoBloco0400ToolStripMenuItem.Text = "Natureza Operação - (Bloco 0400)"
        '
        'ArquivosToolStripMenuItem
        '
        Me.ArquivosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultasToolStripMenuItem, Me.CréditoDeImpostoToolStripMenuItem, Me.MenuImportacaoNotaToolStripMenuItem, Me.GeraçãoToolStripMenuItem, Me.GeraçãoICMS115ToolStripMenuItem, Me.GeraçãoEFDContribuiçõesToolStripMenuItem, Me.GeraçãoSPEDEFDContribuiçõesToolStripMenuItem, Me.GeraçãoECFFiscalToolStripMenuItem, Me.GeraçãoReinfToolStripMenuItem, Me.GeraçãoDIMEToolStripMenuItem, Me.NF3eNãoGeradasToolStripMenuItem})
        Me.ArquivosToolStripMenuItem.Name = "ArquivosToolStripMenuItem"
        Me.ArquivosToolStripMenuItem.Size = New System.Drawing.Size(66, 22)
        Me.ArquivosToolStripMenuItem.Text = "A&rquivos"
        '
        'ConsultasToolStripMenuItem
        '
        Me.ConsultasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpedICMSToolStripMenuItem})
        Me.ConsultasToolStripMenuItem.Name = "ConsultasToolStripMenuItem"
        Me.ConsultasToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ConsultasToolStripMenuItem.Text = "Consultas"
        '
        'SpedICMSToolStripMenuItem
        '
        Me.SpedICMSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bloco1400ValoresTotaisToolStripMenuItem, Me.BlocoC100NotasEntradasToolStripMenuItem, Me.BlocoC100NotasSaídasToolStripMenuItem, Me.BlocoC500FaturasToolStripMenuItem, Me.BlocoC500CompraDeEnergiaToolStripMenuItem, Me.BlocoD100TransportesToolStripMenuItem, Me.BlocoD500FaturaDeTelefoneToolStripMenuItem, Me.BlocoEApuraçãoImpostoToolStripMenuItem})
        Me.SpedICMSToolStripMenuItem.Name = "SpedICMSToolStripMenuItem"
        Me.SpedICMSToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SpedICMSToolStripMenuItem.Text = "Sped ICMS"
        '
        'Bloco1400ValoresTotaisToolStripMenuItem
        '
        Me.Bloco1400ValoresTotaisToolStripMenuItem.Name = "Bloco1400ValoresTotaisToolStripMenuItem"
        Me.Bloco1400ValoresTotaisToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.Bloco1400ValoresTotaisToolStripMenuItem.Text = "Bloco 1400 - Valores Totais "
        '
        'BlocoC100NotasEntradasToolStripMenuItem
        '
        Me.BlocoC100NotasEntradasToolStripMenuItem.Name = "BlocoC100NotasEntradasToolStripMenuItem"
        Me.BlocoC100NotasEntradasToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.BlocoC100NotasEntradasToolStripMenuItem.Text = "Bloco C100 - Notas Entradas"
        '
        'BlocoC100NotasSaídasToolStripMenuItem
        '
        Me.BlocoC100NotasSaídasToolStripMenuItem.Name = "BlocoC100NotasSaídasToolStripMenuItem"
        Me.BlocoC100NotasSaídasToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.BlocoC100NotasSaídasToolStripMenuItem.Text = "Bloco C100 - Notas Saídas"
        '
        'BlocoC500FaturasToolStripMenuItem
        '
        Me.BlocoC500FaturasToolStripMenuItem.Name = "BlocoC500FaturasToolStripMenuItem"
        Me.BlocoC500FaturasToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.BlocoC500FaturasToolStripMenuItem.Text = "Bloco C500 - Faturas"
        '
        'BlocoC500CompraDeEnergiaToolStripMenuItem
        '
        Me.BlocoC500CompraDeEnergiaToolStripMenuItem.Name = "BlocoC500CompraDeEnergiaToolStripMenuItem"
        Me.BlocoC500CompraDeEnergiaToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.BlocoC500CompraDeEnergiaToolStripMenuItem.Text = "Bloco C500 - Compra de Energia"
        '
        'BlocoD100TransportesToolStripMenuItem
        '
        Me.BlocoD100TransportesToolStripMenuItem.Name = "BlocoD100TransportesToolStripMenuItem"
        Me.BlocoD100TransportesToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.BlocoD100TransportesToolStripMenuItem.Text = "Bloco D100 - Transportes"
        '
        'BlocoD500FaturaDeTelefoneToolStripMenuItem
        '
        Me.BlocoD500FaturaDeTelefoneToolStripMenuItem.Name = "BlocoD500FaturaDeTelefoneToolStripMenuItem"
        Me.BlocoD500FaturaDeTelefoneToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.BlocoD500FaturaDeTelefoneToolStripMenuItem.Text = "Bloco D500 - Fatura de telefone"
        '
        'BlocoEApuraçãoImpostoToolStripMenuItem
        '
        Me.BlocoEApuraçãoImpostoToolStripMenuItem.Name = "BlocoEApuraçãoImpostoToolStripMenuItem"
        Me.BlocoEApuraçãoImpostoToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.BlocoEApuraçãoImpostoToolStripMenuItem.Text = "Bloco E - Apuração Imposto"
        '
        'CréditoDeImpostoToolStripMenuItem
        '
        Me.CréditoDeImpostoToolStripMenuItem.Name = "CréditoDeImpostoToolStripMenuItem"
        Me.CréditoDeImpostoToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.CréditoDeImpostoToolStripMenuItem.Text = "Crédito de Imposto"
        '
        'MenuImportacaoNotaToolStripMenuItem
        '
        Me.MenuImportacaoNotaToolStripMenuItem.Name = "MenuImportacaoNotaToolStripMenuItem"
        Me.MenuImportacaoNotaToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.MenuImportacaoNotaToolStripMenuItem.Text = "Importação"
        Me.MenuImportacaoNotaToolStripMenuItem.Visible = False
        '
        'GeraçãoToolStripMenuItem
        '
        Me.GeraçãoToolStripMenuItem.Name = "GeraçãoToolStripMenuItem"
        Me.GeraçãoToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.GeraçãoToolStripMenuItem.Text = "&Geração - GIA"
        Me.GeraçãoToolStripMenuItem.Visible = False
        '
        'GeraçãoICMS115ToolStripMenuItem
        '
        Me.GeraçãoICMS115ToolStripMenuItem.Name = "GeraçãoICMS115ToolStripMenuItem"
        Me.GeraçãoICMS115ToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.GeraçãoICMS115ToolStripMenuItem.Text = "G&eração - 115"
        Me.GeraçãoICMS115ToolStripMenuItem.Visible = False
        '
        'GeraçãoEFDContribuiçõesToolStripMenuItem
        '
        Me.GeraçãoEFDContribuiçõesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GerarToolStripMenuItem1, Me.RelatórioToolStripMenuItem1, Me.RetençãoPISCOFINSToolStripMenuItem})
        Me.GeraçãoEFDContribuiçõesToolStripMenuItem.Name = "GeraçãoEFDContribuiçõesToolStripMenuItem"
        Me.GeraçãoEFDContribuiçõesToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.GeraçãoEFDContribuiçõesToolStripMenuItem.Text = "Geração - EFD Contribuições"
        '
        'GerarToolStripMenuItem1
        '
        Me.GerarToolStripMenuItem1.Name = "GerarToolStripMenuItem1"
        Me.GerarToolStripMenuItem1.Size = New System.Drawing.Size(194, 22)
        Me.GerarToolStripMenuItem1.Text = "Gerar"
        '
        'RelatórioToolStripMenuItem1
        '
        Me.RelatórioToolStripMenuItem1.Name = "RelatórioToolStripMenuItem1"
        Me.RelatórioToolStripMenuItem1.Size = New System.Drawing.Size(194, 22)
        Me.RelatórioToolStripMenuItem1.Text = "Relatório"
        '
        'RetençãoPISCOFINSToolStripMenuItem
        '
        Me.RetençãoPISCOFINSToolStripMenuItem.Name = "RetençãoPISCOFINSToolStripMenuItem"
        Me.RetençãoPISCOFINSToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.RetençãoPISCOFINSToolStripMenuItem.Text = "Retenção PIS - COFINS"
        '
        'GeraçãoSPEDEFDContribuiçõesToolStripMenuItem
        '
        Me.GeraçãoSPEDEFDContribuiçõesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GerarToolStripMenuItem, Me.RelatórioToolStripMenuItem})
        Me.GeraçãoSPEDEFDContribuiçõesToolStripMenuItem.Name = "GeraçãoSPEDEFDContribuiçõesToolStripMenuItem"
        Me.GeraçãoSPEDEFDContribuiçõesToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.GeraçãoSPEDEFDContribuiçõesToolStripMenuItem.Text = "Geração -  EFD ICMS IPI"
        '
        'GerarToolStripMenuItem
        '
        Me.GerarToolStripMenuItem.Name = "GerarToolStripMenuItem"
        Me.GerarToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.GerarToolStripMenuItem.Text = "Gerar"
        '
        'RelatórioToolStripMenuItem
        '
        Me.RelatórioToolStripMenuItem.Name = "RelatórioToolStripMenuItem"
        Me.RelatórioToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.RelatórioToolStripMenuItem.Text = "Relatório"
        '
        'GeraçãoECFFiscalToolStripMenuItem
        '
        Me.GeraçãoECFFiscalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CadastroBlocoCToolStripMenuItem, Me.MenuCadastroSignatarioToolStripMenuItem, Me.MenuLivroECFToolStripMenuItem1})
        Me.GeraçãoECFFiscalToolStripMenuItem.Name = "GeraçãoECFFiscalToolStripMenuItem"
        Me.GeraçãoECFFiscalToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.GeraçãoECFFiscalToolStripMenuItem.Text = "Geração - ECF Fiscal"
        '
        'CadastroBlocoCToolStripMenuItem
        '
        Me.CadastroBlocoCToolStripMenuItem.Name = "CadastroBlocoCToolStripMenuItem"
        Me.CadastroBlocoCToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.CadastroBlocoCToolStripMenuItem.Text = "Cadastro Bloco C"
        '
        'MenuCadastroSignatarioToolStripMenuItem
        '
        Me.MenuCadastroSignatarioToolStripMenuItem.Name = "MenuCadastroSignatarioToolStripMenuItem"
        Me.MenuCadastroSignatarioToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.MenuCadastroSignatarioToolStripMenuItem.Text = "Cadastro Signatário"
        '
        'MenuLivroECFToolStripMenuItem1
        '
        Me.MenuLivroECFToolStripMenuItem1.Name = "MenuLivroECFToolStripMenuItem1"
        Me.MenuLivroECFToolStripMenuItem1.Size = New System.Drawing.Size(177, 22)
        Me.MenuLivroECFToolStripMenuItem1.Text = "Livro ECF"
        '
        'GeraçãoReinfToolStripMenuItem
        '
        Me.GeraçãoReinfToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CadastrosToolStripMenuItem1, Me.ConfiguraçãoToolStripMenuItem1, Me.menuGeracaoEFDReinfToolStripMenuItem})
        Me.GeraçãoReinfToolStripMenuItem.Name = "GeraçãoReinfToolStripMenuItem"
        Me.GeraçãoReinfToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.GeraçãoReinfToolStripMenuItem.Text = "Geração - EFD-Reinf"
        '
        'CadastrosToolStripMenuItem1
        '
        Me.CadastrosToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuR1050TabelaDeEntidadesLigadasToolStripMenuItem, Me.R1070TabelaDeProcessosAdministrativosJudiciaisToolStripMenuItem, Me.R2010RetençãoContribuiçãoPrevidenciáriaServiçosTomadosToolStripMenuItem, Me.R4010ToolStripMenuItem, Me.R4020PagamentoscreditosABeneficiárioPessoaJurídicaToolStripMenuItem, Me.menuR4080RetencaoNoRecebimentoToolStripMenuItem})
        Me.CadastrosToolStripMenuItem1.Name = "CadastrosToolStripMenuItem1"
        Me.CadastrosToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.CadastrosToolStripMenuItem1.Text = "Cadastros"
        '
        'menuR1050TabelaDeEntidadesLigadasToolStripMenuItem
        '
        Me.menuR1050TabelaDeEntidadesLigadasToolStripMenuItem.Name = "menuR1050TabelaDeEntidadesLigadasToolStripMenuItem"
        Me.menuR1050TabelaDeEntidadesLigadasToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.menuR1050TabelaDeEntidadesLigadasToolStripMenuItem.Text = "R-1050 Tabela de Entidades Ligadas"
        '
        'R1070TabelaDeProcessosAdministrativosJudiciaisToolStripMenuItem
        '
        Me.R1070TabelaDeProcessosAdministrativosJudiciaisToolStripMenuItem.Name = "R1070TabelaDeProcessosAdministrativosJudiciaisToolStripMenuItem"
        Me.R1070TabelaDeProcessosAdministrativosJudiciaisToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.R1070TabelaDeProcessosAdministrativosJudiciaisToolStripMenuItem.Text = "R-1070 - Tabela de Processos Administrativos/Judiciais"
        '
        'R2010RetençãoContribuiçãoPrevidenciáriaServiçosTomadosToolStripMenuItem
        '
        Me.R2010RetençãoContribuiçãoPrevidenciáriaServiçosTomadosToolStripMenuItem.Name = "R2010RetençãoContribuiçãoPrevidenciáriaServiçosTomadosToolStripMenuItem"
        Me.R2010RetençãoContribuiçãoPrevidenciáriaServiçosTomadosToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.R2010RetençãoContribuiçãoPrevidenciáriaServiçosTomadosToolStripMenuItem.Text = "R-2010 Retenção Contribuição Previdenciária - Serviços Tomados"
        '
        'R4010ToolStripMenuItem
        '
        Me.R4010ToolStripMenuItem.Name = "R4010ToolStripMenuItem"
        Me.R4010ToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.R4010ToolStripMenuItem.Text = "R-4010 Pagamentos/créditos a Beneficiário Pessoa Física"
        '
        'R4020PagamentoscreditosABeneficiárioPessoaJurídicaToolStripMenuItem
        '
        Me.R4020PagamentoscreditosABeneficiárioPessoaJurídicaToolStripMenuItem.Name = "R4020PagamentoscreditosABeneficiárioPessoaJurídicaToolStripMenuItem"
        Me.R4020PagamentoscreditosABeneficiárioPessoaJurídicaToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.R4020PagamentoscreditosABeneficiárioPessoaJurídicaToolStripMenuItem.Text = "R-4020 Pagamentos/créditos a Beneficiário Pessoa Jurídica"
        '
        'menuR4080RetencaoNoRecebimentoToolStripMenuItem
        '
        Me.menuR4080RetencaoNoRecebimentoToolStripMenuItem.Name = "menuR4080RetencaoNoRecebimentoToolStripMenuItem"
        Me.menuR4080RetencaoNoRecebimentoToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.menuR4080RetencaoNoRecebimentoToolStripMenuItem.Text = "R-4080 Retenção no recebimento"
        '
        'ConfiguraçãoToolStripMenuItem1
        '
        Me.ConfiguraçãoToolStripMenuItem1.Name = "ConfiguraçãoToolStripMenuItem1"
        Me.ConfiguraçãoToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.ConfiguraçãoToolStripMenuItem1.Text = "Configuração"
        '
        'menuGeracaoEFDReinfToolStripMenuItem
        '
        Me.menuGeracaoEFDReinfToolStripMenuItem.Name = "menuGeracaoEFDReinfToolStripMenuItem"
        Me.menuGeracaoEFDReinfToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.menuGeracaoEFDReinfToolStripMenuItem.Text = "Geração - EFD Reinf"
        '
        'GeraçãoDIMEToolStripMenuItem
        '
        Me.GeraçãoDIMEToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GerarToolStripMenuItem2, Me.RelatórioToolStripMenuItem2, Me.CofiguraçãoRegistro46ToolStripMenuItem})
        Me.GeraçãoDIMEToolStripMenuItem.Name = "GeraçãoDIMEToolStripMenuItem"
        Me.GeraçãoDIMEToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.GeraçãoDIMEToolStripMenuItem.Text = "Geração - DIME"
        '
        'GerarToolStripMenuItem2
        '
        Me.GerarToolStripMenuItem2.Name = "GerarToolStripMenuItem2"
        Me.GerarToolStripMenuItem2.Size = New System.Drawing.Size(200, 22)
        Me.GerarToolStripMenuItem2.Text = "Gerar"
        '
        'RelatórioToolStripMenuItem2
        '
        Me.RelatórioToolStripMenuItem2.Name = "RelatórioToolStripMenuItem2"
        Me.RelatórioToolStripMenuItem2.Size = New System.Drawing.Size(200, 22)
        Me.RelatórioToolStripMenuItem2.Text = "Relatório"
        '
        'CofiguraçãoRegistro46ToolStripMenuItem
        '
        Me.CofiguraçãoRegistro46ToolStripMenuItem.Name = "CofiguraçãoRegistro46ToolStripMenuItem"
        Me.CofiguraçãoRegistro46ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.CofiguraçãoRegistro46ToolStripMenuItem.Text = "Cofiguração Registro 46"
        '
        'NF3eNãoGeradasToolStripMenuItem
        '
        Me.NF3eNãoGeradasToolStripMenuItem.Name = "NF3eNãoGeradasToolStripMenuItem"
        Me.NF3eNãoGeradasToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.NF3eNãoGeradasToolStripMenuItem.Text = "NF3e não geradas"
        '
        'FechamentoToolStripMenuItem
        '
        Me.FechamentoToolStripMenuItem.Name = "FechamentoToolStripMenuItem"
        Me.FechamentoToolStripMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.FechamentoToolStripMenuItem.Text = "Fechamento"
        '
        'RelatóriosToolStripMenuItem
        '
        Me.RelatóriosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CentralRelatóriosToolStripMenuItem})
        Me.RelatóriosToolStripMenuItem.Name = "RelatóriosToolStripMenuItem"
        Me.RelatóriosToolStripMenuItem.Size = New System.Drawing.Size(71, 22)
        Me.RelatóriosToolStripMenuItem.Text = "&Relatórios"
        '
        'CentralRelatóriosToolStripMenuItem
        '
        Me.CentralRelatóriosToolStripMenuItem.Name = "CentralRelatóriosToolStripMenuItem"
        Me.CentralRelatóriosToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.CentralRelatóriosToolStripMenuItem.Text = "Central Relatórios"
        '
        'MenuManutencao
        '
        Me.MenuManutencao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GerarUpdatedatToolStripMenuItem, Me.AtualizarEstruturaPadrãoDosMenusToolStripMenuItem})
        Me.MenuManutencao.Name = "MenuManutencao"
        Me.MenuManutencao.Size = New System.Drawing.Size(117, 22)
        Me.MenuManutencao.Text = "<MANUTENÇÃO>"
        '
        'GerarUpdatedatToolStripMenuItem
        '
        Me.GerarUpdatedatToolStripMenuItem.Name = "GerarUpdatedatToolStripMenuItem"
        Me.GerarUpdatedatToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GerarUpdatedatToolStripMenuItem.Text = "&Gerar update.dat"
        '
        'AtualizarEstruturaPadrãoDosMenusToolStripMenuItem
        '
        Me.AtualizarEstruturaPadrãoDosMenusToolStripMenuItem.Name = "AtualizarEstruturaPadrãoDosMenusToolStripMenuItem"
        Me.AtualizarEstruturaPadrãoDosMenusToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.AtualizarEstruturaPadrãoDosMenusToolStripMenuItem.Text = "Atualizar Estrutura Padrão dos Menus..."
        '
        'ExportaçãoToolStripMenuItem
        '
        Me.ExportaçãoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarContabilidadeToolStripMenuItem})
        Me.ExportaçãoToolStripMenuItem.Name = "ExportaçãoToolStripMenuItem"
        Me.ExportaçãoToolStripMenuItem.Size = New System.Drawing.Size(78, 22)
        Me.ExportaçãoToolStripMenuItem.Text = "Exportação"
        Me.ExportaçãoToolStripMenuItem.Visible = False
        '
        'ExportarContabilidadeToolStripMenuItem
        '
        Me.ExportarContabilidadeToolStripMenuItem.Name = "ExportarContabilidadeToolStripMenuItem"
        Me.ExportarContabilidadeToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ExportarContabilidadeToolStripMenuItem.Text = "Exportar Contabilidade"
        '
        'AjudaToolStripMenuItem
        '
        Me.AjudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerificarAtualizaçõesToolStripMenuItem})
        Me.AjudaToolStripMenuItem.Name = "AjudaToolStripMenuItem"
        Me.AjudaToolStripMenuItem.Size = New System.Drawing.Size(50, 22)
        Me.AjudaToolStripMenuItem.Text = "&Ajuda"
        Me.AjudaToolStripMenuItem.Visible = False
        '
        'VerificarAtualizaçõesToolStripMenuItem
        '
        Me.VerificarAtualizaçõesToolStripMenuItem.Name = "VerificarAtualizaçõesToolStripMenuItem"
        Me.VerificarAtualizaçõesToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.VerificarAtualizaçõesToolStripMenuItem.Text = "Verificar Atualizações..."
        '
        'SairToolStripMenuItem1
        '
        Me.SairToolStripMenuItem1.Name = "SairToolStripMenuItem1"
        Me.SairToolStripMenuItem1.Size = New System.Drawing.Size(38, 22)
        Me.SairToolStripMenuItem1.Text = "Sair"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btColaborador, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1024, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btColaborador
        '
        Me.btColaborador.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btColaborador.Image = CType(resources.GetObject("btColaborador.Image"), System.Drawing.Image)
        Me.btColaborador.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btColaborador.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btColaborador.Name = "btColaborador"
        Me.btColaborador.Size = New System.Drawing.Size(36, 39)
        Me.btColaborador.ToolTipText = "Colaborador"
        Me.btColaborador.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 39)
        Me.ToolStripButton1.Text = "Cálculo Folha"
        Me.ToolStripButton1.ToolTipText = "Cálculo da Folha"
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(31, 39)
        Me.ToolStripButton2.Text = "13º Salário"
        Me.ToolStripButton2.Visible = False
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(39, 39)
        Me.ToolStripButton3.Text = "Férias"
        Me.ToolStripButton3.Visible = False
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(39, 28)
        Me.ToolStripButton4.Text = "ToolStripButton4"
        Me.ToolStripButton4.ToolTipText = "Rescisão"
        Me.ToolStripButton4.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.StatusStrip1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 49)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1024, 438)
        Me.TableLayoutPanel2.TabIndex = 14
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelHost, Me.labelHostname, Me.labelSeparador1, Me.labelDBase, Me.labelNomeDatabase, Me.labelSeparador3, Me.labelUsuario, Me.labelUsername, Me.labelSeparador2, Me.labelEmpresa, Me.labelNomeEmpresa, Me.labelSpring, Me.labelVersao, Me.labelVersaoSistema})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 416)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1024, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'labelHost
        '
        Me.labelHost.BackColor = System.Drawing.Color.Transparent
        Me.labelHost.Name = "labelHost"
        Me.labelHost.Size = New System.Drawing.Size(94, 17)
        Me.labelHost.Text = "Servidor MySQL:"
        '
        'labelHostname
        '
        Me.labelHostname.BackColor = System.Drawing.Color.Transparent
        Me.labelHostname.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelHostname.Name = "labelHostname"
        Me.labelHostname.Size = New System.Drawing.Size(12, 17)
        Me.labelHostname.Text = "-"
        '
        'labelSeparador1
        '
        Me.labelSeparador1.BackColor = System.Drawing.Color.Transparent
        Me.labelSeparador1.Name = "labelSeparador1"
        Me.labelSeparador1.Size = New System.Drawing.Size(22, 17)
        Me.labelSeparador1.Text = "     "
        '
        'labelDBase
        '
        Me.labelDBase.BackColor = System.Drawing.Color.Transparent
        Me.labelDBase.Name = "labelDBase"
        Me.labelDBase.Size = New System.Drawing.Size(95, 17)
        Me.labelDBase.Text = "Banco de Dados:"
        '
        'labelNomeDatabase
        '
        Me.labelNomeDatabase.BackColor = System.Drawing.Color.Transparent
        Me.labelNomeDatabase.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelNomeDatabase.Name = "labelNomeDatabase"
        Me.labelNomeDatabase.Size = New System.Drawing.Size(12, 17)
        Me.labelNomeDatabase.Text = "-"
        '
        'labelSeparador3
        '
        Me.labelSeparador3.BackColor = System.Drawing.Color.Transparent
        Me.labelSeparador3.Name = "labelSeparador3"
        Me.labelSeparador3.Size = New System.Drawing.Size(22, 17)
        Me.labelSeparador3.Text = "     "
        '
        'labelUsuario
        '
        Me.labelUsuario.BackColor = System.Drawing.Color.Transparent
        Me.labelUsuario.Name = "labelUsuario"
        Me.labelUsuario.Size = New System.Drawing.Size(50, 17)
        Me.labelUsuario.Text = "Usuário:"
        '
        'labelUsername
        '
        Me.labelUsername.BackColor = System.Drawing.Color.Transparent
        Me.labelUsername.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelUsername.Name = "labelUsername"
        Me.labelUsername.Size = New System.Drawing.Size(12, 17)
        Me.labelUsername.Text = "-"
        '
        'labelSeparador2
        '
        Me.labelSeparador2.BackColor = System.Drawing.Color.Transparent
        Me.labelSeparador2.Name = "labelSeparador2"
        Me.labelSeparador2.Size = New System.Drawing.Size(22, 17)
        Me.labelSeparador2.Text = "     "
        '
        'labelEmpresa
        '
        Me.labelEmpresa.BackColor = System.Drawing.Color.Transparent
        Me.labelEmpresa.Name = "labelEmpresa"
        Me.labelEmpresa.Size = New System.Drawing.Size(55, 17)
        Me.labelEmpresa.Text = "Empresa:"
        '
        'labelNomeEmpresa
        '
        Me.labelNomeEmpresa.BackColor = System.Drawing.Color.Transparent
        Me.labelNomeEmpresa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelNomeEmpresa.Name = "labelNomeEmpresa"
        Me.labelNomeEmpresa.Size = New System.Drawing.Size(12, 17)
        Me.labelNomeEmpresa.Text = "-"
        '
        'labelSpring
        '
        Me.labelSpring.BackColor = System.Drawing.Color.Transparent
        Me.labelSpring.Name = "labelSpring"
        Me.labelSpring.Size = New System.Drawing.Size(545, 17)
        Me.labelSpring.Spring = True
        '
        'labelVersao
        '
        Me.labelVersao.BackColor = System.Drawing.Color.Transparent
        Me.labelVersao.Name = "labelVersao"
        Me.labelVersao.Size = New System.Drawing.Size(44, 17)
        Me.labelVersao.Text = "Versão:"
        '
        'labelVersaoSistema
        '
        Me.labelVersaoSistema.BackColor = System.Drawing.Color.Transparent
        Me.labelVersaoSistema.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelVersaoSistema.Name = "labelVersaoSistema"
        Me.labelVersaoSistema.Size = New System.Drawing.Size(12, 17)
        Me.labelVersaoSistema.Text = "-"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 320.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 348.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 240.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1024, 416)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'PictureBox3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.PictureBox3, 3)
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox3.ErrorImage = My.Resources.Resources.fiscal
        Me.PictureBox3.Image = My.Resources.Resources.fiscal1
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(1024, 176)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 4
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Location = New System.Drawing.Point(0, 176)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(320, 240)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(676, 301)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(348, 115)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 487)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "fiscal.NET - Módulo Fiscal"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
