Partial Class FrmNota
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNota))
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.btEstornar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.TSBImportarXML = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.cboEspecieNF = New System.Windows.Forms.ComboBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.txtDataEmissao = New System.Windows.Forms.DateTimePicker()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtChaveAcesso = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboModelo = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmbStatus = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTipoTransacao = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIdTipoTransacao = New System.Windows.Forms.TextBox()
        Me.btnPesqTipoTransacao = New System.Windows.Forms.Button()
        Me.btnLimparTipoTransacao = New System.Windows.Forms.Button()
        Me.txtNaturezaOperacao = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtIdNaturezaOperacao = New System.Windows.Forms.TextBox()
        Me.btPesqNaturezaOperacao = New System.Windows.Forms.Button()
        Me.btLimparNaturezaOperacao = New System.Windows.Forms.Button()
        Me.txtDataNota = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbTipoNota = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.observacao = New System.Windows.Forms.TabPage()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.txtInfoCpl = New System.Windows.Forms.TextBox()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Frete = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtOutrasTransportes = New System.Windows.Forms.TextBox()
        Me.txtValorFrete = New System.Windows.Forms.TextBox()
        Me.txtIsentasTransporte = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtIdUfFornecedorTransporte = New System.Windows.Forms.TextBox()
        Me.cmbModalidadeFrete = New System.Windows.Forms.ComboBox()
        Me.dtpDataEmissaoFrete = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txt_cst_transporte = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbTipoNotaFiscalTransporte = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtSerieTransp = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtChaveEletronicaTransp = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtCnpfTransportadora = New System.Windows.Forms.TextBox()
        Me.txtcfoptranp = New System.Windows.Forms.TextBox()
        Me.txtIdTransportadora = New System.Windows.Forms.TextBox()
        Me.cmbcfop = New System.Windows.Forms.ComboBox()
        Me.txtTransportadora = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtLocDestino = New System.Windows.Forms.TextBox()
        Me.btPesquisaLocDestino = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnLimpaTransportadora = New System.Windows.Forms.Button()
        Me.btLocDestinoDel = New System.Windows.Forms.Button()
        Me.btnPesqTransportadora = New System.Windows.Forms.Button()
        Me.txtLocDestinoDescr = New System.Windows.Forms.TextBox()
        Me.txtLocOrigem = New System.Windows.Forms.TextBox()
        Me.btPesquisaLocOrigem = New System.Windows.Forms.Button()
        Me.btLocOrigemDel = New System.Windows.Forms.Button()
        Me.txtLocOrigemDescr = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtNrConhecimentoFrete = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.itens = New System.Windows.Forms.TabPage()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtValorTotalMaterial = New System.Windows.Forms.TextBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.btExcluirItem = New System.Windows.Forms.Button()
        Me.btSalvarItem = New System.Windows.Forms.Button()
        Me.btAlterar = New System.Windows.Forms.Button()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtAliqDifal = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtValorDifal = New System.Windows.Forms.TextBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.txtAliqicmsSub = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtValorICMSSubst = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.txtBasePIS_COFINS = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.txtAliqCofins = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txtValorCofins = New System.Windows.Forms.TextBox()
        Me.txtValorPIS = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txtAliqPIS = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.txtAliqIPI = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtValorIPIMaterial = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.txtValorOutrasItemMaterial = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.txtValorIsentasItemMaterial = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtValorUnitMaterial = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtQtdeMaterial = New System.Windows.Forms.TextBox()
        Me.txtCstIcms = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtValorTotalItemMaterial = New System.Windows.Forms.TextBox()
        Me.txtNCM = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtCodigoMaterial = New System.Windows.Forms.TextBox()
        Me.btPesquisarMaterial = New System.Windows.Forms.Button()
        Me.btLimparPesquisarMaterial = New System.Windows.Forms.Button()
        Me.txtDescrMaterial = New System.Windows.Forms.TextBox()
        Me.txtUnidade = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtMaterialCFOP = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.cboOrigem = New System.Windows.Forms.ComboBox()
        Me.lvItens = New System.Windows.Forms.ListView()
        Me.codItem = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.item = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ncm = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cfop = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cst_icms = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.unidade = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.quantidade = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.valor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Total = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Isentas = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Outras = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BasePisCofins = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.percPis = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.vlrPIS = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.percCofins = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.vlrCofins = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.perIPI = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.valorIPI = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PercICMS_ST = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VlrICMS_ST = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.perDifal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.valorDifal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.origem = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Destinatario = New System.Windows.Forms.TabPage()
        Me.txtDescricaoFornencedorDestino = New System.Windows.Forms.TextBox()
        Me.txtCodigoFornecedorDestino = New System.Windows.Forms.TextBox()
        Me.txtDestIE = New System.Windows.Forms.TextBox()
        Me.txtDestBairro = New System.Windows.Forms.TextBox()
        Me.txtDestNumero = New System.Windows.Forms.TextBox()
        Me.txtDestLogradouro = New System.Windows.Forms.TextBox()
        Me.btLimpaFornecedorDestino = New System.Windows.Forms.Button()
        Me.btPesquisaFornecedorDestino = New System.Windows.Forms.Button()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.txtDestCNPJ = New System.Windows.Forms.MaskedTextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtDestCEP = New System.Windows.Forms.MaskedTextBox()
        Me.cmbDestMunicipio = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.cmbDestEstado = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.gbImopstos = New System.Windows.Forms.TabControl()
        Me.Nota = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtOutrasTotal = New System.Windows.Forms.TextBox()
        Me.txtTotalNota = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtIsentasTotal = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.observacao.SuspendLayout()
        Me.Frete.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.itens.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.Destinatario.SuspendLayout()
        Me.gbImopstos.SuspendLayout()
        Me.Nota.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCodigoPrincipal
        '
        Me.txtCodigoPrincipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(424, 12)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.ReadOnly = True
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(50, 20)
        Me.txtCodigoPrincipal.TabIndex = 137
        Me.txtCodigoPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCodigoPrincipal.Visible = False
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.ToolStripSeparator2, Me.btExcluir, Me.btEstornar, Me.ToolStripSeparator1, Me.btPesquisar, Me.TSBImportarXML, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(1028, 54)
        Me.tsMenuPrincipal.TabIndex = 136
        Me.tsMenuPrincipal.Text = "ToolStrip1"
        '
        'btNovo
        '
        Me.btNovo.Image = My.Resources.Resources.add
        Me.btNovo.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btNovo.Name = "btNovo"
        Me.btNovo.Size = New System.Drawing.Size(40, 51)
        Me.btNovo.Text = "&Novo"
        Me.btNovo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btSalvar
        '
        Me.btSalvar.Image = My.Resources.Resources.accept
        Me.btSalvar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Size = New System.Drawing.Size(42, 51)
        Me.btSalvar.Text = "&Salvar"
        Me.btSalvar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'btExcluir
        '
        Me.btExcluir.Image = My.Resources.Resources.remove
        Me.btExcluir.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Size = New System.Drawing.Size(46, 51)
        Me.btExcluir.Text = "&Excluir"
        Me.btExcluir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btExcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btEstornar
        '
        Me.btEstornar.Image = CType(resources.GetObject("btEstornar.Image"), System.Drawing.Image)
        Me.btEstornar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btEstornar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btEstornar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btEstornar.Name = "btEstornar"
        Me.btEstornar.Size = New System.Drawing.Size(85, 51)
        Me.btEstornar.Text = "&Estorno de NF"
        Me.btEstornar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btEstornar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'btPesquisar
        '
        Me.btPesquisar.Image = My.Resources.Resources.search
        Me.btPesquisar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btPesquisar.Name = "btPesquisar"
        Me.btPesquisar.Size = New System.Drawing.Size(61, 51)
        Me.btPesquisar.Text = "&Pesquisar"
        Me.btPesquisar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TSBImportarXML
        '
        Me.TSBImportarXML.Image = My.Resources.Resources.XML1
        Me.TSBImportarXML.ImageTransparentColor = System.Drawing.Color.Silver
        Me.TSBImportarXML.Name = "TSBImportarXML"
        Me.TSBImportarXML.Size = New System.Drawing.Size(57, 51)
        Me.TSBImportarXML.Text = "&Importar"
        Me.TSBImportarXML.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSBImportarXML.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'separador1
        '
        Me.separador1.Name = "separador1"
        Me.separador1.Size = New System.Drawing.Size(6, 54)
        '
        'btFechar
        '
        Me.btFechar.Image = My.Resources.Resources.home
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cboEspecieNF
        '
        Me.cboEspecieNF.AccessibleDescription = "Estado"
        Me.cboEspecieNF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEspecieNF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEspecieNF.FormattingEnabled = True
        Me.cboEspecieNF.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboEspecieNF.Location = New System.Drawing.Point(762, 121)
        Me.cboEspecieNF.Name = "cboEspecieNF"
        Me.cboEspecieNF.Size = New System.Drawing.Size(143, 21)
        Me.cboEspecieNF.TabIndex = 17
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(691, 124)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(65, 13)
        Me.Label95.TabIndex = 177
        Me.Label95.Text = "Espécie NF:"
        '
        'txtDataEmissao
        '
        Me.txtDataEmissao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataEmissao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataEmissao.Location = New System.Drawing.Point(762, 88)
        Me.txtDataEmissao.Name = "txtDataEmissao"
        Me.txtDataEmissao.Size = New System.Drawing.Size(95, 20)
        Me.txtDataEmissao.TabIndex = 15
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(686, 92)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(75, 13)
        Me.Label37.TabIndex = 174
        Me.Label37.Text = "Data Emissão:"
        '
        'txtChaveAcesso
        '
        Me.txtChaveAcesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChaveAcesso.Location = New System.Drawing.Point(141, 119)
        Me.txtChaveAcesso.MaxLength = 44
        Me.txtChaveAcesso.Multiline = True
        Me.txtChaveAcesso.Name = "txtChaveAcesso"
        Me.txtChaveAcesso.Size = New System.Drawing.Size(485, 22)
        Me.txtChaveAcesso.TabIndex = 16
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(36, 124)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(79, 13)
        Me.Label36.TabIndex = 173
        Me.Label36.Text = "Chave Acesso:"
        '
        'cboModelo
        '
        Me.cboModelo.AccessibleDescription = "Estado"
        Me.cboModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModelo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboModelo.FormattingEnabled = True
        Me.cboModelo.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboModelo.Location = New System.Drawing.Point(762, 58)
        Me.cboModelo.Name = "cboModelo"
        Me.cboModelo.Size = New System.Drawing.Size(143, 21)
        Me.cboModelo.TabIndex = 10
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(686, 62)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(75, 13)
        Me.Label30.TabIndex = 166
        Me.Label30.Text = "Modelo Fiscal:"
        '
        'cmbStatus
        '
        Me.cmbStatus.AccessibleDescription = "Estado"
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStatus.FormattingEnabled = True
        Me.cmbStatus.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbStatus.Location = New System.Drawing.Point(762, 25)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(154, 21)
        Me.cmbStatus.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(716, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 169
        Me.Label5.Text = "Status:"
        '
        'txtTipoTransacao
        '
        Me.txtTipoTransacao.AccessibleDescription = "Descrição Transação"
        Me.txtTipoTransacao.Enabled = False
        Me.txtTipoTransacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoTransacao.Location = New System.Drawing.Point(259, 88)
        Me.txtTipoTransacao.Name = "txtTipoTransacao"
        Me.txtTipoTransacao.ReadOnly = True
        Me.txtTipoTransacao.Size = New System.Drawing.Size(367, 20)
        Me.txtTipoTransacao.TabIndex = 14
        Me.txtTipoTransacao.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(35, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 168
        Me.Label4.Text = "Tipo Transação:"
        '
        'txtIdTipoTransacao
        '
        Me.txtIdTipoTransacao.AccessibleDescription = "Código CBO"
        Me.txtIdTipoTransacao.Enabled = False
        Me.txtIdTipoTransacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdTipoTransacao.Location = New System.Drawing.Point(141, 88)
        Me.txtIdTipoTransacao.MaxLength = 4
        Me.txtIdTipoTransacao.Name = "txtIdTipoTransacao"
        Me.txtIdTipoTransacao.Size = New System.Drawing.Size(50, 20)
        Me.txtIdTipoTransacao.TabIndex = 11
        Me.txtIdTipoTransacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesqTipoTransacao
        '
        Me.btnPesqTipoTransacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqTipoTransacao.Image = My.Resources.Resources.search1
        Me.btnPesqTipoTransacao.Location = New System.Drawing.Point(199, 85)
        Me.btnPesqTipoTransacao.Name = "btnPesqTipoTransacao"
        Me.btnPesqTipoTransacao.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqTipoTransacao.TabIndex = 12
        Me.btnPesqTipoTransacao.UseVisualStyleBackColor = True
        '
        'btnLimparTipoTransacao
        '
        Me.btnLimparTipoTransacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimparTipoTransacao.Image = My.Resources.Resources.remove1
        Me.btnLimparTipoTransacao.Location = New System.Drawing.Point(229, 86)
        Me.btnLimparTipoTransacao.Name = "btnLimparTipoTransacao"
        Me.btnLimparTipoTransacao.Size = New System.Drawing.Size(24, 24)
        Me.btnLimparTipoTransacao.TabIndex = 13
        Me.btnLimparTipoTransacao.UseVisualStyleBackColor = True
        '
        'txtNaturezaOperacao
        '
        Me.txtNaturezaOperacao.AccessibleDescription = "Descrição Natureza Operação"
        Me.txtNaturezaOperacao.Enabled = False
        Me.txtNaturezaOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNaturezaOperacao.Location = New System.Drawing.Point(259, 59)
        Me.txtNaturezaOperacao.Name = "txtNaturezaOperacao"
        Me.txtNaturezaOperacao.ReadOnly = True
        Me.txtNaturezaOperacao.Size = New System.Drawing.Size(367, 20)
        Me.txtNaturezaOperacao.TabIndex = 9
        Me.txtNaturezaOperacao.TabStop = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(35, 62)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(103, 13)
        Me.Label32.TabIndex = 167
        Me.Label32.Text = "Natureza Operação:"
        '
        'txtIdNaturezaOperacao
        '
        Me.txtIdNaturezaOperacao.AccessibleDescription = "Código Natureza Operação"
        Me.txtIdNaturezaOperacao.Enabled = False
        Me.txtIdNaturezaOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdNaturezaOperacao.Location = New System.Drawing.Point(141, 59)
        Me.txtIdNaturezaOperacao.MaxLength = 4
        Me.txtIdNaturezaOperacao.Name = "txtIdNaturezaOperacao"
        Me.txtIdNaturezaOperacao.Size = New System.Drawing.Size(50, 20)
        Me.txtIdNaturezaOperacao.TabIndex = 6
        Me.txtIdNaturezaOperacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btPesqNaturezaOperacao
        '
        Me.btPesqNaturezaOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqNaturezaOperacao.Image = My.Resources.Resources.search1
        Me.btPesqNaturezaOperacao.Location = New System.Drawing.Point(199, 56)
        Me.btPesqNaturezaOperacao.Name = "btPesqNaturezaOperacao"
        Me.btPesqNaturezaOperacao.Size = New System.Drawing.Size(24, 24)
        Me.btPesqNaturezaOperacao.TabIndex = 7
        Me.btPesqNaturezaOperacao.UseVisualStyleBackColor = True
        '
        'btLimparNaturezaOperacao
        '
        Me.btLimparNaturezaOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparNaturezaOperacao.Image = My.Resources.Resources.remove1
        Me.btLimparNaturezaOperacao.Location = New System.Drawing.Point(229, 56)
        Me.btLimparNaturezaOperacao.Name = "btLimparNaturezaOperacao"
        Me.btLimparNaturezaOperacao.Size = New System.Drawing.Size(24, 24)
        Me.btLimparNaturezaOperacao.TabIndex = 8
        Me.btLimparNaturezaOperacao.UseVisualStyleBackColor = True
        '
        'txtDataNota
        '
        Me.txtDataNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataNota.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataNota.Location = New System.Drawing.Point(605, 26)
        Me.txtDataNota.Name = "txtDataNota"
        Me.txtDataNota.Size = New System.Drawing.Size(95, 20)
        Me.txtDataNota.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(537, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 165
        Me.Label3.Text = "Data Saída:"
        '
        'cmbTipoNota
        '
        Me.cmbTipoNota.AccessibleDescription = "Tipo Nota"
        Me.cmbTipoNota.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoNota.FormattingEnabled = True
        Me.cmbTipoNota.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbTipoNota.Location = New System.Drawing.Point(141, 26)
        Me.cmbTipoNota.Name = "cmbTipoNota"
        Me.cmbTipoNota.Size = New System.Drawing.Size(115, 21)
        Me.cmbTipoNota.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(35, 29)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 164
        Me.Label15.Text = "Tipo Nota:"
        '
        'txtNumero
        '
        Me.txtNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(414, 26)
        Me.txtNumero.MaxLength = 9
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(117, 20)
        Me.txtNumero.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(355, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 163
        Me.Label2.Text = "Numero:"
        '
        'txtSerie
        '
        Me.txtSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerie.Location = New System.Drawing.Point(299, 26)
        Me.txtSerie.MaxLength = 3
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(50, 20)
        Me.txtSerie.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(262, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 162
        Me.Label1.Text = "Série:"
        '
        'observacao
        '
        Me.observacao.Controls.Add(Me.ListBox1)
        Me.observacao.Controls.Add(Me.txtInfoCpl)
        Me.observacao.Controls.Add(Me.txtObservacao)
        Me.observacao.Controls.Add(Me.Label29)
        Me.observacao.Controls.Add(Me.Label28)
        Me.observacao.Location = New System.Drawing.Point(4, 22)
        Me.observacao.Name = "observacao"
        Me.observacao.Padding = New System.Windows.Forms.Padding(3)
        Me.observacao.Size = New System.Drawing.Size(1008, 433)
        Me.observacao.TabIndex = 3
        Me.observacao.Text = "Observação"
        Me.observacao.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(50, 186)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(449, 147)
        Me.ListBox1.TabIndex = 42
        Me.ListBox1.Visible = False
        '
        'txtInfoCpl
        '
        Me.txtInfoCpl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoCpl.Location = New System.Drawing.Point(169, 88)
        Me.txtInfoCpl.MaxLength = 2000
        Me.txtInfoCpl.Multiline = True
        Me.txtInfoCpl.Name = "txtInfoCpl"
        Me.txtInfoCpl.Size = New System.Drawing.Size(577, 88)
        Me.txtInfoCpl.TabIndex = 41
        '
        'txtObservacao
        '
        Me.txtObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacao.Location = New System.Drawing.Point(84, 15)
        Me.txtObservacao.MaxLength = 2000
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.Size = New System.Drawing.Size(662, 49)
        Me.txtObservacao.TabIndex = 40
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(14, 93)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(149, 13)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "Informações Complementares:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(14, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(68, 13)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Observação:"
        '
        'Frete
        '
        Me.Frete.Controls.Add(Me.GroupBox3)
        Me.Frete.Location = New System.Drawing.Point(4, 22)
        Me.Frete.Name = "Frete"
        Me.Frete.Padding = New System.Windows.Forms.Padding(3)
        Me.Frete.Size = New System.Drawing.Size(1008, 433)
        Me.Frete.TabIndex = 4
        Me.Frete.Text = "Frete"
        Me.Frete.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox24)
        Me.GroupBox3.Controls.Add(Me.txtIdUfFornecedorTransporte)
        Me.GroupBox3.Controls.Add(Me.cmbModalidadeFrete)
        Me.GroupBox3.Controls.Add(Me.dtpDataEmissaoFrete)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label78)
        Me.GroupBox3.Controls.Add(Me.txt_cst_transporte)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.cmbTipoNotaFiscalTransporte)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.txtSerieTransp)
        Me.GroupBox3.Controls.Add(Me.Label69)
        Me.GroupBox3.Controls.Add(Me.txtChaveEletronicaTransp)
        Me.GroupBox3.Controls.Add(Me.Label70)
        Me.GroupBox3.Controls.Add(Me.txtCnpfTransportadora)
        Me.GroupBox3.Controls.Add(Me.txtcfoptranp)
        Me.GroupBox3.Controls.Add(Me.txtIdTransportadora)
        Me.GroupBox3.Controls.Add(Me.cmbcfop)
        Me.GroupBox3.Controls.Add(Me.txtTransportadora)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.txtLocDestino)
        Me.GroupBox3.Controls.Add(Me.btPesquisaLocDestino)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.btnLimpaTransportadora)
        Me.GroupBox3.Controls.Add(Me.btLocDestinoDel)
        Me.GroupBox3.Controls.Add(Me.btnPesqTransportadora)
        Me.GroupBox3.Controls.Add(Me.txtLocDestinoDescr)
        Me.GroupBox3.Controls.Add(Me.txtLocOrigem)
        Me.GroupBox3.Controls.Add(Me.btPesquisaLocOrigem)
        Me.GroupBox3.Controls.Add(Me.btLocOrigemDel)
        Me.GroupBox3.Controls.Add(Me.txtLocOrigemDescr)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.txtNrConhecimentoFrete)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(9, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(991, 252)
        Me.GroupBox3.TabIndex = 218
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "DADOS DA NOTA FISCAL DE TRANSPORTE"
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Label91)
        Me.GroupBox24.Controls.Add(Me.txtOutrasTransportes)
        Me.GroupBox24.Controls.Add(Me.txtValorFrete)
        Me.GroupBox24.Controls.Add(Me.txtIsentasTransporte)
        Me.GroupBox24.Controls.Add(Me.Label92)
        Me.GroupBox24.Controls.Add(Me.Label24)
        Me.GroupBox24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox24.Location = New System.Drawing.Point(14, 186)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(777, 49)
        Me.GroupBox24.TabIndex = 207
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "DADOS FISCAIS"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(480, 21)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(185, 13)
        Me.Label91.TabIndex = 98
        Me.Label91.Text = "Operação sm crédito de imposto (R$):"
        '
        'txtOutrasTransportes
        '
        Me.txtOutrasTransportes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutrasTransportes.Location = New System.Drawing.Point(668, 17)
        Me.txtOutrasTransportes.Name = "txtOutrasTransportes"
        Me.txtOutrasTransportes.Size = New System.Drawing.Size(79, 20)
        Me.txtOutrasTransportes.TabIndex = 30
        Me.txtOutrasTransportes.Text = "0,00"
        Me.txtOutrasTransportes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValorFrete
        '
        Me.txtValorFrete.AccessibleDescription = "Valor Frete"
        Me.txtValorFrete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorFrete.Location = New System.Drawing.Point(99, 17)
        Me.txtValorFrete.MaxLength = 12
        Me.txtValorFrete.Name = "txtValorFrete"
        Me.txtValorFrete.Size = New System.Drawing.Size(72, 20)
        Me.txtValorFrete.TabIndex = 206
        Me.txtValorFrete.Text = "0,00"
        Me.txtValorFrete.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIsentasTransporte
        '
        Me.txtIsentasTransporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIsentasTransporte.Location = New System.Drawing.Point(390, 17)
        Me.txtIsentasTransporte.Name = "txtIsentasTransporte"
        Me.txtIsentasTransporte.Size = New System.Drawing.Size(79, 20)
        Me.txtIsentasTransporte.TabIndex = 29
        Me.txtIsentasTransporte.Text = "0,00"
        Me.txtIsentasTransporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(210, 21)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(178, 13)
        Me.Label92.TabIndex = 97
        Me.Label92.Text = "Valor isentas ou não tributadas (R$):"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(32, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(61, 13)
        Me.Label24.TabIndex = 151
        Me.Label24.Text = "Valor Frete:"
        '
        'txtIdUfFornecedorTransporte
        '
        Me.txtIdUfFornecedorTransporte.AccessibleDescription = "Número da Nota Fiscal"
        Me.txtIdUfFornecedorTransporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdUfFornecedorTransporte.Location = New System.Drawing.Point(668, 143)
        Me.txtIdUfFornecedorTransporte.MaxLength = 3
        Me.txtIdUfFornecedorTransporte.Name = "txtIdUfFornecedorTransporte"
        Me.txtIdUfFornecedorTransporte.Size = New System.Drawing.Size(50, 20)
        Me.txtIdUfFornecedorTransporte.TabIndex = 109
        Me.txtIdUfFornecedorTransporte.Visible = False
        '
        'cmbModalidadeFrete
        '
        Me.cmbModalidadeFrete.AccessibleDescription = "Modalidade de frete"
        Me.cmbModalidadeFrete.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModalidadeFrete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModalidadeFrete.FormattingEnabled = True
        Me.cmbModalidadeFrete.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbModalidadeFrete.Location = New System.Drawing.Point(313, 52)
        Me.cmbModalidadeFrete.Name = "cmbModalidadeFrete"
        Me.cmbModalidadeFrete.Size = New System.Drawing.Size(440, 21)
        Me.cmbModalidadeFrete.TabIndex = 204
        '
        'dtpDataEmissaoFrete
        '
        Me.dtpDataEmissaoFrete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDataEmissaoFrete.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataEmissaoFrete.Location = New System.Drawing.Point(86, 53)
        Me.dtpDataEmissaoFrete.Name = "dtpDataEmissaoFrete"
        Me.dtpDataEmissaoFrete.Size = New System.Drawing.Size(99, 20)
        Me.dtpDataEmissaoFrete.TabIndex = 112
        Me.dtpDataEmissaoFrete.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(199, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 13)
        Me.Label7.TabIndex = 153
        Me.Label7.Text = "Modalidade de Frete:"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(6, 57)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(75, 13)
        Me.Label78.TabIndex = 106
        Me.Label78.Text = "Data Emissão:"
        '
        'txt_cst_transporte
        '
        Me.txt_cst_transporte.AccessibleDescription = ""
        Me.txt_cst_transporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_cst_transporte.Location = New System.Drawing.Point(623, 21)
        Me.txt_cst_transporte.MaxLength = 3
        Me.txt_cst_transporte.Name = "txt_cst_transporte"
        Me.txt_cst_transporte.Size = New System.Drawing.Size(45, 20)
        Me.txt_cst_transporte.TabIndex = 6
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(586, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 100
        Me.Label16.Text = "CST:"
        '
        'cmbTipoNotaFiscalTransporte
        '
        Me.cmbTipoNotaFiscalTransporte.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoNotaFiscalTransporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoNotaFiscalTransporte.FormattingEnabled = True
        Me.cmbTipoNotaFiscalTransporte.Items.AddRange(New Object() {"CIF - Por conta do Remetente (Fornecedor)", "FOB - Por conta do Destinatário (Empresa)"})
        Me.cmbTipoNotaFiscalTransporte.Location = New System.Drawing.Point(761, 21)
        Me.cmbTipoNotaFiscalTransporte.Name = "cmbTipoNotaFiscalTransporte"
        Me.cmbTipoNotaFiscalTransporte.Size = New System.Drawing.Size(218, 21)
        Me.cmbTipoNotaFiscalTransporte.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(673, 25)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(87, 13)
        Me.Label23.TabIndex = 94
        Me.Label23.Text = "Tipo Nota Fiscal:"
        '
        'txtSerieTransp
        '
        Me.txtSerieTransp.AccessibleDescription = "Número da Nota Fiscal"
        Me.txtSerieTransp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerieTransp.Location = New System.Drawing.Point(237, 21)
        Me.txtSerieTransp.MaxLength = 3
        Me.txtSerieTransp.Name = "txtSerieTransp"
        Me.txtSerieTransp.Size = New System.Drawing.Size(50, 20)
        Me.txtSerieTransp.TabIndex = 3
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(199, 25)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(34, 13)
        Me.Label69.TabIndex = 90
        Me.Label69.Text = "Série:"
        '
        'txtChaveEletronicaTransp
        '
        Me.txtChaveEletronicaTransp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChaveEletronicaTransp.Location = New System.Drawing.Point(99, 146)
        Me.txtChaveEletronicaTransp.MaxLength = 44
        Me.txtChaveEletronicaTransp.Name = "txtChaveEletronicaTransp"
        Me.txtChaveEletronicaTransp.Size = New System.Drawing.Size(359, 20)
        Me.txtChaveEletronicaTransp.TabIndex = 26
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(6, 150)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(91, 13)
        Me.Label70.TabIndex = 92
        Me.Label70.Text = "Chave Eletrônica:"
        '
        'txtCnpfTransportadora
        '
        Me.txtCnpfTransportadora.AccessibleDescription = "Descrição Transportadora"
        Me.txtCnpfTransportadora.Enabled = False
        Me.txtCnpfTransportadora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCnpfTransportadora.Location = New System.Drawing.Point(578, 84)
        Me.txtCnpfTransportadora.Name = "txtCnpfTransportadora"
        Me.txtCnpfTransportadora.ReadOnly = True
        Me.txtCnpfTransportadora.Size = New System.Drawing.Size(213, 20)
        Me.txtCnpfTransportadora.TabIndex = 205
        Me.txtCnpfTransportadora.TabStop = False
        '
        'txtcfoptranp
        '
        Me.txtcfoptranp.Enabled = False
        Me.txtcfoptranp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcfoptranp.Location = New System.Drawing.Point(531, 21)
        Me.txtcfoptranp.Name = "txtcfoptranp"
        Me.txtcfoptranp.Size = New System.Drawing.Size(37, 20)
        Me.txtcfoptranp.TabIndex = 5
        '
        'txtIdTransportadora
        '
        Me.txtIdTransportadora.AccessibleDescription = "Código CBO"
        Me.txtIdTransportadora.Enabled = False
        Me.txtIdTransportadora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdTransportadora.Location = New System.Drawing.Point(96, 84)
        Me.txtIdTransportadora.Name = "txtIdTransportadora"
        Me.txtIdTransportadora.Size = New System.Drawing.Size(50, 20)
        Me.txtIdTransportadora.TabIndex = 201
        Me.txtIdTransportadora.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbcfop
        '
        Me.cmbcfop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcfop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcfop.FormattingEnabled = True
        Me.cmbcfop.Items.AddRange(New Object() {"Dentro Estado", "Fora do Estado"})
        Me.cmbcfop.Location = New System.Drawing.Point(429, 21)
        Me.cmbcfop.Name = "cmbcfop"
        Me.cmbcfop.Size = New System.Drawing.Size(96, 21)
        Me.cmbcfop.TabIndex = 4
        '
        'txtTransportadora
        '
        Me.txtTransportadora.AccessibleDescription = "Descrição Transportadora"
        Me.txtTransportadora.Enabled = False
        Me.txtTransportadora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTransportadora.Location = New System.Drawing.Point(204, 84)
        Me.txtTransportadora.Name = "txtTransportadora"
        Me.txtTransportadora.ReadOnly = True
        Me.txtTransportadora.Size = New System.Drawing.Size(363, 20)
        Me.txtTransportadora.TabIndex = 204
        Me.txtTransportadora.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(390, 25)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(38, 13)
        Me.Label25.TabIndex = 87
        Me.Label25.Text = "CFOP:"
        '
        'txtLocDestino
        '
        Me.txtLocDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocDestino.Location = New System.Drawing.Point(556, 118)
        Me.txtLocDestino.Name = "txtLocDestino"
        Me.txtLocDestino.Size = New System.Drawing.Size(50, 20)
        Me.txtLocDestino.TabIndex = 22
        Me.txtLocDestino.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btPesquisaLocDestino
        '
        Me.btPesquisaLocDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesquisaLocDestino.Image = CType(resources.GetObject("btPesquisaLocDestino.Image"), System.Drawing.Image)
        Me.btPesquisaLocDestino.Location = New System.Drawing.Point(612, 116)
        Me.btPesquisaLocDestino.Name = "btPesquisaLocDestino"
        Me.btPesquisaLocDestino.Size = New System.Drawing.Size(24, 24)
        Me.btPesquisaLocDestino.TabIndex = 23
        Me.btPesquisaLocDestino.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 145
        Me.Label6.Text = "Transportadora:"
        '
        'btnLimpaTransportadora
        '
        Me.btnLimpaTransportadora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimpaTransportadora.Image = My.Resources.Resources.remove1
        Me.btnLimpaTransportadora.Location = New System.Drawing.Point(177, 82)
        Me.btnLimpaTransportadora.Name = "btnLimpaTransportadora"
        Me.btnLimpaTransportadora.Size = New System.Drawing.Size(24, 24)
        Me.btnLimpaTransportadora.TabIndex = 203
        Me.btnLimpaTransportadora.UseVisualStyleBackColor = True
        '
        'btLocDestinoDel
        '
        Me.btLocDestinoDel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLocDestinoDel.Image = CType(resources.GetObject("btLocDestinoDel.Image"), System.Drawing.Image)
        Me.btLocDestinoDel.Location = New System.Drawing.Point(635, 116)
        Me.btLocDestinoDel.Name = "btLocDestinoDel"
        Me.btLocDestinoDel.Size = New System.Drawing.Size(24, 24)
        Me.btLocDestinoDel.TabIndex = 24
        Me.btLocDestinoDel.UseVisualStyleBackColor = True
        '
        'btnPesqTransportadora
        '
        Me.btnPesqTransportadora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqTransportadora.Image = My.Resources.Resources.search1
        Me.btnPesqTransportadora.Location = New System.Drawing.Point(153, 82)
        Me.btnPesqTransportadora.Name = "btnPesqTransportadora"
        Me.btnPesqTransportadora.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqTransportadora.TabIndex = 202
        Me.btnPesqTransportadora.UseVisualStyleBackColor = True
        '
        'txtLocDestinoDescr
        '
        Me.txtLocDestinoDescr.Enabled = False
        Me.txtLocDestinoDescr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocDestinoDescr.Location = New System.Drawing.Point(662, 118)
        Me.txtLocDestinoDescr.Name = "txtLocDestinoDescr"
        Me.txtLocDestinoDescr.Size = New System.Drawing.Size(316, 20)
        Me.txtLocDestinoDescr.TabIndex = 25
        '
        'txtLocOrigem
        '
        Me.txtLocOrigem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocOrigem.Location = New System.Drawing.Point(97, 118)
        Me.txtLocOrigem.Name = "txtLocOrigem"
        Me.txtLocOrigem.Size = New System.Drawing.Size(50, 20)
        Me.txtLocOrigem.TabIndex = 18
        Me.txtLocOrigem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btPesquisaLocOrigem
        '
        Me.btPesquisaLocOrigem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesquisaLocOrigem.Image = CType(resources.GetObject("btPesquisaLocOrigem.Image"), System.Drawing.Image)
        Me.btPesquisaLocOrigem.Location = New System.Drawing.Point(153, 116)
        Me.btPesquisaLocOrigem.Name = "btPesquisaLocOrigem"
        Me.btPesquisaLocOrigem.Size = New System.Drawing.Size(24, 24)
        Me.btPesquisaLocOrigem.TabIndex = 19
        Me.btPesquisaLocOrigem.UseVisualStyleBackColor = True
        '
        'btLocOrigemDel
        '
        Me.btLocOrigemDel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLocOrigemDel.Image = CType(resources.GetObject("btLocOrigemDel.Image"), System.Drawing.Image)
        Me.btLocOrigemDel.Location = New System.Drawing.Point(176, 116)
        Me.btLocOrigemDel.Name = "btLocOrigemDel"
        Me.btLocOrigemDel.Size = New System.Drawing.Size(24, 24)
        Me.btLocOrigemDel.TabIndex = 20
        Me.btLocOrigemDel.UseVisualStyleBackColor = True
        '
        'txtLocOrigemDescr
        '
        Me.txtLocOrigemDescr.Enabled = False
        Me.txtLocOrigemDescr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocOrigemDescr.Location = New System.Drawing.Point(202, 118)
        Me.txtLocOrigemDescr.Name = "txtLocOrigemDescr"
        Me.txtLocOrigemDescr.Size = New System.Drawing.Size(256, 20)
        Me.txtLocOrigemDescr.TabIndex = 21
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(466, 122)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(90, 13)
        Me.Label26.TabIndex = 71
        Me.Label26.Text = "Local de Destino:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(8, 122)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(87, 13)
        Me.Label31.TabIndex = 70
        Me.Label31.Text = "Local de Origem:"
        '
        'txtNrConhecimentoFrete
        '
        Me.txtNrConhecimentoFrete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNrConhecimentoFrete.Location = New System.Drawing.Point(86, 21)
        Me.txtNrConhecimentoFrete.MaxLength = 9
        Me.txtNrConhecimentoFrete.Name = "txtNrConhecimentoFrete"
        Me.txtNrConhecimentoFrete.Size = New System.Drawing.Size(80, 20)
        Me.txtNrConhecimentoFrete.TabIndex = 2
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(4, 25)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(47, 13)
        Me.Label35.TabIndex = 37
        Me.Label35.Text = "Numero:"
        '
        'itens
        '
        Me.itens.Controls.Add(Me.Label68)
        Me.itens.Controls.Add(Me.txtValorTotalMaterial)
        Me.itens.Controls.Add(Me.GroupBox23)
        Me.itens.Controls.Add(Me.GroupBox20)
        Me.itens.Controls.Add(Me.GroupBox12)
        Me.itens.Controls.Add(Me.GroupBox17)
        Me.itens.Controls.Add(Me.GroupBox16)
        Me.itens.Controls.Add(Me.GroupBox21)
        Me.itens.Controls.Add(Me.GroupBox22)
        Me.itens.Controls.Add(Me.lvItens)
        Me.itens.Location = New System.Drawing.Point(4, 22)
        Me.itens.Name = "itens"
        Me.itens.Padding = New System.Windows.Forms.Padding(3)
        Me.itens.Size = New System.Drawing.Size(1008, 433)
        Me.itens.TabIndex = 0
        Me.itens.Text = "Materiais"
        Me.itens.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(731, 404)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(157, 13)
        Me.Label68.TabIndex = 163
        Me.Label68.Text = "Valor Total dos Itens (R$):"
        '
        'txtValorTotalMaterial
        '
        Me.txtValorTotalMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotalMaterial.Location = New System.Drawing.Point(894, 401)
        Me.txtValorTotalMaterial.Name = "txtValorTotalMaterial"
        Me.txtValorTotalMaterial.ReadOnly = True
        Me.txtValorTotalMaterial.Size = New System.Drawing.Size(100, 20)
        Me.txtValorTotalMaterial.TabIndex = 164
        Me.txtValorTotalMaterial.Text = "0,00"
        Me.txtValorTotalMaterial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.btExcluirItem)
        Me.GroupBox23.Controls.Add(Me.btSalvarItem)
        Me.GroupBox23.Controls.Add(Me.btAlterar)
        Me.GroupBox23.Location = New System.Drawing.Point(862, 237)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(129, 49)
        Me.GroupBox23.TabIndex = 47
        Me.GroupBox23.TabStop = False
        '
        'btExcluirItem
        '
        Me.btExcluirItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btExcluirItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btExcluirItem.Image = My.Resources.Resources.remove1
        Me.btExcluirItem.Location = New System.Drawing.Point(44, 11)
        Me.btExcluirItem.Name = "btExcluirItem"
        Me.btExcluirItem.Size = New System.Drawing.Size(34, 34)
        Me.btExcluirItem.TabIndex = 58
        Me.btExcluirItem.UseVisualStyleBackColor = True
        '
        'btSalvarItem
        '
        Me.btSalvarItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btSalvarItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSalvarItem.Image = My.Resources.Resources.add1
        Me.btSalvarItem.Location = New System.Drawing.Point(7, 11)
        Me.btSalvarItem.Name = "btSalvarItem"
        Me.btSalvarItem.Size = New System.Drawing.Size(34, 34)
        Me.btSalvarItem.TabIndex = 57
        Me.btSalvarItem.UseVisualStyleBackColor = True
        '
        'btAlterar
        '
        Me.btAlterar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAlterar.Image = CType(resources.GetObject("btAlterar.Image"), System.Drawing.Image)
        Me.btAlterar.Location = New System.Drawing.Point(82, 11)
        Me.btAlterar.Name = "btAlterar"
        Me.btAlterar.Size = New System.Drawing.Size(34, 34)
        Me.btAlterar.TabIndex = 59
        Me.btAlterar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btAlterar.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Label11)
        Me.GroupBox20.Controls.Add(Me.txtAliqDifal)
        Me.GroupBox20.Controls.Add(Me.Label17)
        Me.GroupBox20.Controls.Add(Me.txtValorDifal)
        Me.GroupBox20.Location = New System.Drawing.Point(342, 237)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(326, 49)
        Me.GroupBox20.TabIndex = 44
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "DIFAL"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(9, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 13)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "Alíquota (%):"
        '
        'txtAliqDifal
        '
        Me.txtAliqDifal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliqDifal.Location = New System.Drawing.Point(79, 17)
        Me.txtAliqDifal.Name = "txtAliqDifal"
        Me.txtAliqDifal.Size = New System.Drawing.Size(49, 20)
        Me.txtAliqDifal.TabIndex = 45
        Me.txtAliqDifal.Text = "0"
        Me.txtAliqDifal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(168, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(57, 13)
        Me.Label17.TabIndex = 46
        Me.Label17.Text = "Valor (R$):"
        '
        'txtValorDifal
        '
        Me.txtValorDifal.Enabled = False
        Me.txtValorDifal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorDifal.Location = New System.Drawing.Point(227, 18)
        Me.txtValorDifal.Name = "txtValorDifal"
        Me.txtValorDifal.Size = New System.Drawing.Size(84, 20)
        Me.txtValorDifal.TabIndex = 46
        Me.txtValorDifal.Text = "0,00"
        Me.txtValorDifal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.txtAliqicmsSub)
        Me.GroupBox12.Controls.Add(Me.Label72)
        Me.GroupBox12.Controls.Add(Me.txtValorICMSSubst)
        Me.GroupBox12.Controls.Add(Me.Label71)
        Me.GroupBox12.Location = New System.Drawing.Point(13, 237)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(323, 49)
        Me.GroupBox12.TabIndex = 41
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "SUBSTITUIÇÃO TRIBUTÁRIA"
        '
        'txtAliqicmsSub
        '
        Me.txtAliqicmsSub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliqicmsSub.Location = New System.Drawing.Point(83, 18)
        Me.txtAliqicmsSub.Name = "txtAliqicmsSub"
        Me.txtAliqicmsSub.Size = New System.Drawing.Size(49, 20)
        Me.txtAliqicmsSub.TabIndex = 42
        Me.txtAliqicmsSub.Text = "0"
        Me.txtAliqicmsSub.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(12, 22)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(67, 13)
        Me.Label72.TabIndex = 55
        Me.Label72.Text = "Alíquota (%):"
        '
        'txtValorICMSSubst
        '
        Me.txtValorICMSSubst.Enabled = False
        Me.txtValorICMSSubst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorICMSSubst.Location = New System.Drawing.Point(214, 21)
        Me.txtValorICMSSubst.Name = "txtValorICMSSubst"
        Me.txtValorICMSSubst.Size = New System.Drawing.Size(84, 20)
        Me.txtValorICMSSubst.TabIndex = 43
        Me.txtValorICMSSubst.Text = "0,00"
        Me.txtValorICMSSubst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(155, 25)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(57, 13)
        Me.Label71.TabIndex = 53
        Me.Label71.Text = "Valor (R$):"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.txtBasePIS_COFINS)
        Me.GroupBox17.Controls.Add(Me.Label84)
        Me.GroupBox17.Controls.Add(Me.txtAliqCofins)
        Me.GroupBox17.Controls.Add(Me.Label85)
        Me.GroupBox17.Controls.Add(Me.Label86)
        Me.GroupBox17.Controls.Add(Me.txtValorCofins)
        Me.GroupBox17.Controls.Add(Me.txtValorPIS)
        Me.GroupBox17.Controls.Add(Me.Label87)
        Me.GroupBox17.Controls.Add(Me.txtAliqPIS)
        Me.GroupBox17.Controls.Add(Me.Label88)
        Me.GroupBox17.Location = New System.Drawing.Point(13, 180)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(981, 49)
        Me.GroupBox17.TabIndex = 26
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "PIS \ COFINS"
        '
        'txtBasePIS_COFINS
        '
        Me.txtBasePIS_COFINS.AccessibleDescription = "Base PIS COFINS"
        Me.txtBasePIS_COFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBasePIS_COFINS.Location = New System.Drawing.Point(83, 21)
        Me.txtBasePIS_COFINS.Name = "txtBasePIS_COFINS"
        Me.txtBasePIS_COFINS.Size = New System.Drawing.Size(84, 20)
        Me.txtBasePIS_COFINS.TabIndex = 36
        Me.txtBasePIS_COFINS.Text = "0,00"
        Me.txtBasePIS_COFINS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(12, 25)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(61, 13)
        Me.Label84.TabIndex = 53
        Me.Label84.Text = "Valor Base:"
        '
        'txtAliqCofins
        '
        Me.txtAliqCofins.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliqCofins.Location = New System.Drawing.Point(722, 21)
        Me.txtAliqCofins.Name = "txtAliqCofins"
        Me.txtAliqCofins.Size = New System.Drawing.Size(49, 20)
        Me.txtAliqCofins.TabIndex = 39
        Me.txtAliqCofins.Text = "0"
        Me.txtAliqCofins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(613, 25)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(109, 13)
        Me.Label85.TabIndex = 51
        Me.Label85.Text = "Alíquota COFINS (%):"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(782, 25)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(99, 13)
        Me.Label86.TabIndex = 50
        Me.Label86.Text = "Valor COFINS (R$):"
        '
        'txtValorCofins
        '
        Me.txtValorCofins.Enabled = False
        Me.txtValorCofins.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorCofins.Location = New System.Drawing.Point(884, 21)
        Me.txtValorCofins.Name = "txtValorCofins"
        Me.txtValorCofins.Size = New System.Drawing.Size(84, 20)
        Me.txtValorCofins.TabIndex = 40
        Me.txtValorCofins.Text = "0,00"
        Me.txtValorCofins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValorPIS
        '
        Me.txtValorPIS.Enabled = False
        Me.txtValorPIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorPIS.Location = New System.Drawing.Point(468, 21)
        Me.txtValorPIS.Name = "txtValorPIS"
        Me.txtValorPIS.Size = New System.Drawing.Size(84, 20)
        Me.txtValorPIS.TabIndex = 38
        Me.txtValorPIS.Text = "0,00"
        Me.txtValorPIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(388, 25)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(77, 13)
        Me.Label87.TabIndex = 46
        Me.Label87.Text = "Valor PIS (R$):"
        '
        'txtAliqPIS
        '
        Me.txtAliqPIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliqPIS.Location = New System.Drawing.Point(327, 21)
        Me.txtAliqPIS.Name = "txtAliqPIS"
        Me.txtAliqPIS.Size = New System.Drawing.Size(49, 20)
        Me.txtAliqPIS.TabIndex = 37
        Me.txtAliqPIS.Text = "0"
        Me.txtAliqPIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(236, 25)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(87, 13)
        Me.Label88.TabIndex = 45
        Me.Label88.Text = "Alíquota PIS (%):"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.txtAliqIPI)
        Me.GroupBox16.Controls.Add(Me.Label8)
        Me.GroupBox16.Controls.Add(Me.txtValorIPIMaterial)
        Me.GroupBox16.Controls.Add(Me.Label9)
        Me.GroupBox16.Location = New System.Drawing.Point(537, 121)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(327, 49)
        Me.GroupBox16.TabIndex = 18
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "IPI"
        '
        'txtAliqIPI
        '
        Me.txtAliqIPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliqIPI.Location = New System.Drawing.Point(83, 19)
        Me.txtAliqIPI.Name = "txtAliqIPI"
        Me.txtAliqIPI.Size = New System.Drawing.Size(49, 20)
        Me.txtAliqIPI.TabIndex = 24
        Me.txtAliqIPI.Text = "0"
        Me.txtAliqIPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Alíquota (%):"
        '
        'txtValorIPIMaterial
        '
        Me.txtValorIPIMaterial.AccessibleDescription = "Valor IPI"
        Me.txtValorIPIMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorIPIMaterial.Location = New System.Drawing.Point(228, 19)
        Me.txtValorIPIMaterial.Name = "txtValorIPIMaterial"
        Me.txtValorIPIMaterial.Size = New System.Drawing.Size(84, 20)
        Me.txtValorIPIMaterial.TabIndex = 25
        Me.txtValorIPIMaterial.Text = "0,00"
        Me.txtValorIPIMaterial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(167, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Valor (R$):"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.txtValorOutrasItemMaterial)
        Me.GroupBox21.Controls.Add(Me.Label89)
        Me.GroupBox21.Controls.Add(Me.txtValorIsentasItemMaterial)
        Me.GroupBox21.Controls.Add(Me.Label90)
        Me.GroupBox21.Location = New System.Drawing.Point(13, 121)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(518, 49)
        Me.GroupBox21.TabIndex = 15
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "DADOS FISCAIS"
        '
        'txtValorOutrasItemMaterial
        '
        Me.txtValorOutrasItemMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorOutrasItemMaterial.Location = New System.Drawing.Point(425, 17)
        Me.txtValorOutrasItemMaterial.Name = "txtValorOutrasItemMaterial"
        Me.txtValorOutrasItemMaterial.Size = New System.Drawing.Size(84, 20)
        Me.txtValorOutrasItemMaterial.TabIndex = 17
        Me.txtValorOutrasItemMaterial.Text = "0,00"
        Me.txtValorOutrasItemMaterial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(262, 21)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(161, 13)
        Me.Label89.TabIndex = 184
        Me.Label89.Text = "Op. sem crédito de imposto (R$):"
        '
        'txtValorIsentasItemMaterial
        '
        Me.txtValorIsentasItemMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorIsentasItemMaterial.Location = New System.Drawing.Point(171, 17)
        Me.txtValorIsentasItemMaterial.Name = "txtValorIsentasItemMaterial"
        Me.txtValorIsentasItemMaterial.Size = New System.Drawing.Size(84, 20)
        Me.txtValorIsentasItemMaterial.TabIndex = 16
        Me.txtValorIsentasItemMaterial.Text = "0,00"
        Me.txtValorIsentasItemMaterial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(4, 21)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(162, 13)
        Me.Label90.TabIndex = 182
        Me.Label90.Text = "Valor Isento/Não Tributado (R$):"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Label19)
        Me.GroupBox22.Controls.Add(Me.txtValorUnitMaterial)
        Me.GroupBox22.Controls.Add(Me.Label14)
        Me.GroupBox22.Controls.Add(Me.txtQtdeMaterial)
        Me.GroupBox22.Controls.Add(Me.txtCstIcms)
        Me.GroupBox22.Controls.Add(Me.Label22)
        Me.GroupBox22.Controls.Add(Me.Label20)
        Me.GroupBox22.Controls.Add(Me.txtValorTotalItemMaterial)
        Me.GroupBox22.Controls.Add(Me.txtNCM)
        Me.GroupBox22.Controls.Add(Me.Label27)
        Me.GroupBox22.Controls.Add(Me.Label38)
        Me.GroupBox22.Controls.Add(Me.txtCodigoMaterial)
        Me.GroupBox22.Controls.Add(Me.btPesquisarMaterial)
        Me.GroupBox22.Controls.Add(Me.btLimparPesquisarMaterial)
        Me.GroupBox22.Controls.Add(Me.txtDescrMaterial)
        Me.GroupBox22.Controls.Add(Me.txtUnidade)
        Me.GroupBox22.Controls.Add(Me.Label39)
        Me.GroupBox22.Controls.Add(Me.txtMaterialCFOP)
        Me.GroupBox22.Controls.Add(Me.Label79)
        Me.GroupBox22.Controls.Add(Me.cboOrigem)
        Me.GroupBox22.Location = New System.Drawing.Point(13, 15)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(981, 100)
        Me.GroupBox22.TabIndex = 162
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "DADOS DOS MATERIAIS"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(166, 47)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(96, 13)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "Valor Unitário (R$):"
        '
        'txtValorUnitMaterial
        '
        Me.txtValorUnitMaterial.AccessibleDescription = "Valor Unitário"
        Me.txtValorUnitMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorUnitMaterial.Location = New System.Drawing.Point(268, 43)
        Me.txtValorUnitMaterial.Name = "txtValorUnitMaterial"
        Me.txtValorUnitMaterial.Size = New System.Drawing.Size(84, 20)
        Me.txtValorUnitMaterial.TabIndex = 11
        Me.txtValorUnitMaterial.Text = "0,00"
        Me.txtValorUnitMaterial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 47)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Qtde:"
        '
        'txtQtdeMaterial
        '
        Me.txtQtdeMaterial.AccessibleDescription = "Quantidade"
        Me.txtQtdeMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtdeMaterial.Location = New System.Drawing.Point(47, 43)
        Me.txtQtdeMaterial.Name = "txtQtdeMaterial"
        Me.txtQtdeMaterial.Size = New System.Drawing.Size(59, 20)
        Me.txtQtdeMaterial.TabIndex = 10
        Me.txtQtdeMaterial.Text = "0,00"
        Me.txtQtdeMaterial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCstIcms
        '
        Me.txtCstIcms.AccessibleDescription = "Alíquota ICMS"
        Me.txtCstIcms.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCstIcms.Location = New System.Drawing.Point(835, 18)
        Me.txtCstIcms.MaxLength = 3
        Me.txtCstIcms.Name = "txtCstIcms"
        Me.txtCstIcms.Size = New System.Drawing.Size(50, 20)
        Me.txtCstIcms.TabIndex = 8
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(718, 47)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(147, 13)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "Valor Total do Item (R$):"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(803, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 13)
        Me.Label20.TabIndex = 181
        Me.Label20.Text = "CST:"
        '
        'txtValorTotalItemMaterial
        '
        Me.txtValorTotalItemMaterial.AccessibleDescription = "Valor Total dos Itens"
        Me.txtValorTotalItemMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotalItemMaterial.Location = New System.Drawing.Point(871, 43)
        Me.txtValorTotalItemMaterial.Name = "txtValorTotalItemMaterial"
        Me.txtValorTotalItemMaterial.Size = New System.Drawing.Size(105, 20)
        Me.txtValorTotalItemMaterial.TabIndex = 13
        Me.txtValorTotalItemMaterial.Text = "0,00"
        Me.txtValorTotalItemMaterial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNCM
        '
        Me.txtNCM.AccessibleDescription = "NCM"
        Me.txtNCM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNCM.Location = New System.Drawing.Point(734, 18)
        Me.txtNCM.MaxLength = 8
        Me.txtNCM.Name = "txtNCM"
        Me.txtNCM.Size = New System.Drawing.Size(63, 20)
        Me.txtNCM.TabIndex = 7
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(699, 21)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(34, 13)
        Me.Label27.TabIndex = 180
        Me.Label27.Text = "NCM:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(5, 21)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(43, 13)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Código:"
        '
        'txtCodigoMaterial
        '
        Me.txtCodigoMaterial.AccessibleDescription = "Código do Material"
        Me.txtCodigoMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoMaterial.Location = New System.Drawing.Point(48, 18)
        Me.txtCodigoMaterial.Name = "txtCodigoMaterial"
        Me.txtCodigoMaterial.Size = New System.Drawing.Size(59, 20)
        Me.txtCodigoMaterial.TabIndex = 2
        '
        'btPesquisarMaterial
        '
        Me.btPesquisarMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesquisarMaterial.Image = CType(resources.GetObject("btPesquisarMaterial.Image"), System.Drawing.Image)
        Me.btPesquisarMaterial.Location = New System.Drawing.Point(113, 16)
        Me.btPesquisarMaterial.Name = "btPesquisarMaterial"
        Me.btPesquisarMaterial.Size = New System.Drawing.Size(25, 23)
        Me.btPesquisarMaterial.TabIndex = 3
        Me.btPesquisarMaterial.UseVisualStyleBackColor = True
        '
        'btLimparPesquisarMaterial
        '
        Me.btLimparPesquisarMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparPesquisarMaterial.Image = CType(resources.GetObject("btLimparPesquisarMaterial.Image"), System.Drawing.Image)
        Me.btLimparPesquisarMaterial.Location = New System.Drawing.Point(138, 16)
        Me.btLimparPesquisarMaterial.Name = "btLimparPesquisarMaterial"
        Me.btLimparPesquisarMaterial.Size = New System.Drawing.Size(25, 23)
        Me.btLimparPesquisarMaterial.TabIndex = 4
        Me.btLimparPesquisarMaterial.UseVisualStyleBackColor = True
        '
        'txtDescrMaterial
        '
        Me.txtDescrMaterial.Enabled = False
        Me.txtDescrMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescrMaterial.Location = New System.Drawing.Point(169, 18)
        Me.txtDescrMaterial.MaxLength = 255
        Me.txtDescrMaterial.Name = "txtDescrMaterial"
        Me.txtDescrMaterial.Size = New System.Drawing.Size(487, 20)
        Me.txtDescrMaterial.TabIndex = 5
        '
        'txtUnidade
        '
        Me.txtUnidade.Enabled = False
        Me.txtUnidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnidade.Location = New System.Drawing.Point(661, 18)
        Me.txtUnidade.Name = "txtUnidade"
        Me.txtUnidade.Size = New System.Drawing.Size(35, 20)
        Me.txtUnidade.TabIndex = 6
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(887, 21)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(38, 13)
        Me.Label39.TabIndex = 179
        Me.Label39.Text = "CFOP:"
        '
        'txtMaterialCFOP
        '
        Me.txtMaterialCFOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaterialCFOP.Location = New System.Drawing.Point(925, 18)
        Me.txtMaterialCFOP.MaxLength = 4
        Me.txtMaterialCFOP.Name = "txtMaterialCFOP"
        Me.txtMaterialCFOP.Size = New System.Drawing.Size(50, 20)
        Me.txtMaterialCFOP.TabIndex = 9
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(6, 74)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(83, 13)
        Me.Label79.TabIndex = 148
        Me.Label79.Text = "Origem Produto:"
        '
        'cboOrigem
        '
        Me.cboOrigem.AccessibleDescription = ""
        Me.cboOrigem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrigem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOrigem.FormattingEnabled = True
        Me.cboOrigem.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboOrigem.Location = New System.Drawing.Point(95, 71)
        Me.cboOrigem.Name = "cboOrigem"
        Me.cboOrigem.Size = New System.Drawing.Size(571, 21)
        Me.cboOrigem.TabIndex = 14
        '
        'lvItens
        '
        Me.lvItens.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvItens.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.codItem, Me.item, Me.ncm, Me.cfop, Me.cst_icms, Me.unidade, Me.quantidade, Me.valor, Me.Total, Me.Isentas, Me.Outras, Me.BasePisCofins, Me.percPis, Me.vlrPIS, Me.percCofins, Me.vlrCofins, Me.perIPI, Me.valorIPI, Me.PercICMS_ST, Me.VlrICMS_ST, Me.perDifal, Me.valorDifal, Me.origem})
        Me.lvItens.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvItens.FullRowSelect = True
        Me.lvItens.HideSelection = False
        Me.lvItens.Location = New System.Drawing.Point(6, 292)
        Me.lvItens.MultiSelect = False
        Me.lvItens.Name = "lvItens"
        Me.lvItens.Size = New System.Drawing.Size(989, 102)
        Me.lvItens.TabIndex = 138
        Me.lvItens.UseCompatibleStateImageBehavior = False
        Me.lvItens.View = System.Windows.Forms.View.Details
        '
        'codItem
        '
        Me.codItem.Text = "Código"
        '
        'item
        '
        Me.item.Text = "Material"
        Me.item.Width = 450
        '
        'ncm
        '
        Me.ncm.Text = "NCM"
        Me.ncm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ncm.Width = 70
        '
        'cfop
        '
        Me.cfop.Text = "CFOP"
        Me.cfop.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cst_icms
        '
        Me.cst_icms.Text = "CST"
        Me.cst_icms.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'unidade
        '
        Me.unidade.Text = "Unidade"
        Me.unidade.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.unidade.Width = 70
        '
        'quantidade
        '
        Me.quantidade.Text = "Quantidade"
        Me.quantidade.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.quantidade.Width = 100
        '
        'valor
        '
        Me.valor.Text = "Valor Unitário"
        Me.valor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.valor.Width = 100
        '
        'Total
        '
        Me.Total.Text = "Total"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Total.Width = 100
        '
        'Isentas
        '
        Me.Isentas.Text = "Isentas"
        Me.Isentas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Isentas.Width = 100
        '
        'Outras
        '
        Me.Outras.Text = "Outras"
        Me.Outras.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Outras.Width = 100
        '
        'BasePisCofins
        '
        Me.BasePisCofins.Text = "Base Pis Cofins"
        Me.BasePisCofins.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.BasePisCofins.Width = 100
        '
        'percPis
        '
        Me.percPis.Text = "% PIS"
        Me.percPis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.percPis.Width = 70
        '
        'vlrPIS
        '
        Me.vlrPIS.Text = "Valor PIS"
        Me.vlrPIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.vlrPIS.Width = 100
        '
        'percCofins
        '
        Me.percCofins.Text = "% COFINS"
        Me.percCofins.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.percCofins.Width = 100
        '
        'vlrCofins
        '
        Me.vlrCofins.Text = "Valor COFINS"
        Me.vlrCofins.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.vlrCofins.Width = 100
        '
        'perIPI
        '
        Me.perIPI.Text = "% IPI"
        Me.perIPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.perIPI.Width = 100
        '
        'valorIPI
        '
        Me.valorIPI.Text = "Valor IPI"
        Me.valorIPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.valorIPI.Width = 100
        '
        'PercICMS_ST
        '
        Me.PercICMS_ST.Text = "% ICMS ST"
        Me.PercICMS_ST.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PercICMS_ST.Width = 100
        '
        'VlrICMS_ST
        '
        Me.VlrICMS_ST.Text = "Valor ICMS ST"
        Me.VlrICMS_ST.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.VlrICMS_ST.Width = 100
        '
        'perDifal
        '
        Me.perDifal.Text = "% DIFAL"
        Me.perDifal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.perDifal.Width = 100
        '
        'valorDifal
        '
        Me.valorDifal.Text = "Valor DIFAL"
        Me.valorDifal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.valorDifal.Width = 100
        '
        'origem
        '
        Me.origem.Text = "Origem do Produto"
        Me.origem.Width = 600
        '
        'Destinatario
        '
        Me.Destinatario.Controls.Add(Me.txtDescricaoFornencedorDestino)
        Me.Destinatario.Controls.Add(Me.txtCodigoFornecedorDestino)
        Me.Destinatario.Controls.Add(Me.txtDestIE)
        Me.Destinatario.Controls.Add(Me.txtDestBairro)
        Me.Destinatario.Controls.Add(Me.txtDestNumero)
        Me.Destinatario.Controls.Add(Me.txtDestLogradouro)
        Me.Destinatario.Controls.Add(Me.btLimpaFornecedorDestino)
        Me.Destinatario.Controls.Add(Me.btPesquisaFornecedorDestino)
        Me.Destinatario.Controls.Add(Me.Label103)
        Me.Destinatario.Controls.Add(Me.txtDestCNPJ)
        Me.Destinatario.Controls.Add(Me.Label56)
        Me.Destinatario.Controls.Add(Me.Label58)
        Me.Destinatario.Controls.Add(Me.Label59)
        Me.Destinatario.Controls.Add(Me.Label60)
        Me.Destinatario.Controls.Add(Me.Label61)
        Me.Destinatario.Controls.Add(Me.Label53)
        Me.Destinatario.Controls.Add(Me.txtDestCEP)
        Me.Destinatario.Controls.Add(Me.cmbDestMunicipio)
        Me.Destinatario.Controls.Add(Me.Label54)
        Me.Destinatario.Controls.Add(Me.cmbDestEstado)
        Me.Destinatario.Controls.Add(Me.Label55)
        Me.Destinatario.Location = New System.Drawing.Point(4, 22)
        Me.Destinatario.Name = "Destinatario"
        Me.Destinatario.Padding = New System.Windows.Forms.Padding(3)
        Me.Destinatario.Size = New System.Drawing.Size(1008, 433)
        Me.Destinatario.TabIndex = 6
        Me.Destinatario.Text = "Destinatário"
        Me.Destinatario.UseVisualStyleBackColor = True
        '
        'txtDescricaoFornencedorDestino
        '
        Me.txtDescricaoFornencedorDestino.Enabled = False
        Me.txtDescricaoFornencedorDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoFornencedorDestino.Location = New System.Drawing.Point(243, 13)
        Me.txtDescricaoFornencedorDestino.MaxLength = 255
        Me.txtDescricaoFornencedorDestino.Name = "txtDescricaoFornencedorDestino"
        Me.txtDescricaoFornencedorDestino.Size = New System.Drawing.Size(526, 20)
        Me.txtDescricaoFornencedorDestino.TabIndex = 181
        '
        'txtCodigoFornecedorDestino
        '
        Me.txtCodigoFornecedorDestino.AccessibleDescription = "Código do Fornecedor"
        Me.txtCodigoFornecedorDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoFornecedorDestino.Location = New System.Drawing.Point(106, 13)
        Me.txtCodigoFornecedorDestino.Name = "txtCodigoFornecedorDestino"
        Me.txtCodigoFornecedorDestino.Size = New System.Drawing.Size(80, 20)
        Me.txtCodigoFornecedorDestino.TabIndex = 22
        Me.txtCodigoFornecedorDestino.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDestIE
        '
        Me.txtDestIE.Enabled = False
        Me.txtDestIE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestIE.Location = New System.Drawing.Point(749, 161)
        Me.txtDestIE.MaxLength = 10
        Me.txtDestIE.Multiline = True
        Me.txtDestIE.Name = "txtDestIE"
        Me.txtDestIE.Size = New System.Drawing.Size(130, 22)
        Me.txtDestIE.TabIndex = 38
        '
        'txtDestBairro
        '
        Me.txtDestBairro.Enabled = False
        Me.txtDestBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestBairro.Location = New System.Drawing.Point(106, 161)
        Me.txtDestBairro.MaxLength = 60
        Me.txtDestBairro.Multiline = True
        Me.txtDestBairro.Name = "txtDestBairro"
        Me.txtDestBairro.Size = New System.Drawing.Size(602, 22)
        Me.txtDestBairro.TabIndex = 37
        '
        'txtDestNumero
        '
        Me.txtDestNumero.Enabled = False
        Me.txtDestNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestNumero.Location = New System.Drawing.Point(813, 124)
        Me.txtDestNumero.MaxLength = 10
        Me.txtDestNumero.Multiline = True
        Me.txtDestNumero.Name = "txtDestNumero"
        Me.txtDestNumero.Size = New System.Drawing.Size(66, 22)
        Me.txtDestNumero.TabIndex = 36
        '
        'txtDestLogradouro
        '
        Me.txtDestLogradouro.Enabled = False
        Me.txtDestLogradouro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestLogradouro.Location = New System.Drawing.Point(106, 126)
        Me.txtDestLogradouro.MaxLength = 60
        Me.txtDestLogradouro.Multiline = True
        Me.txtDestLogradouro.Name = "txtDestLogradouro"
        Me.txtDestLogradouro.Size = New System.Drawing.Size(662, 22)
        Me.txtDestLogradouro.TabIndex = 35
        '
        'btLimpaFornecedorDestino
        '
        Me.btLimpaFornecedorDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimpaFornecedorDestino.Image = CType(resources.GetObject("btLimpaFornecedorDestino.Image"), System.Drawing.Image)
        Me.btLimpaFornecedorDestino.Location = New System.Drawing.Point(213, 11)
        Me.btLimpaFornecedorDestino.Name = "btLimpaFornecedorDestino"
        Me.btLimpaFornecedorDestino.Size = New System.Drawing.Size(24, 24)
        Me.btLimpaFornecedorDestino.TabIndex = 24
        Me.btLimpaFornecedorDestino.UseVisualStyleBackColor = True
        '
        'btPesquisaFornecedorDestino
        '
        Me.btPesquisaFornecedorDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesquisaFornecedorDestino.Image = CType(resources.GetObject("btPesquisaFornecedorDestino.Image"), System.Drawing.Image)
        Me.btPesquisaFornecedorDestino.Location = New System.Drawing.Point(190, 11)
        Me.btPesquisaFornecedorDestino.Name = "btPesquisaFornecedorDestino"
        Me.btPesquisaFornecedorDestino.Size = New System.Drawing.Size(24, 24)
        Me.btPesquisaFornecedorDestino.TabIndex = 23
        Me.btPesquisaFornecedorDestino.UseVisualStyleBackColor = True
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(17, 17)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(64, 13)
        Me.Label103.TabIndex = 177
        Me.Label103.Text = "Fornecedor:"
        '
        'txtDestCNPJ
        '
        Me.txtDestCNPJ.Enabled = False
        Me.txtDestCNPJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestCNPJ.Location = New System.Drawing.Point(106, 47)
        Me.txtDestCNPJ.Mask = "##.###.###/####-##"
        Me.txtDestCNPJ.Name = "txtDestCNPJ"
        Me.txtDestCNPJ.Size = New System.Drawing.Size(120, 20)
        Me.txtDestCNPJ.TabIndex = 31
        Me.txtDestCNPJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDestCNPJ.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(17, 50)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(37, 13)
        Me.Label56.TabIndex = 50
        Me.Label56.Text = "CNPJ:"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(723, 164)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(20, 13)
        Me.Label58.TabIndex = 176
        Me.Label58.Text = "IE:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(17, 164)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(37, 13)
        Me.Label59.TabIndex = 174
        Me.Label59.Text = "Bairro:"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(784, 129)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(22, 13)
        Me.Label60.TabIndex = 172
        Me.Label60.Text = "Nº:"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(17, 129)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(64, 13)
        Me.Label61.TabIndex = 170
        Me.Label61.Text = "Logradouro:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(651, 86)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(31, 13)
        Me.Label53.TabIndex = 168
        Me.Label53.Text = "CEP:"
        '
        'txtDestCEP
        '
        Me.txtDestCEP.Enabled = False
        Me.txtDestCEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestCEP.Location = New System.Drawing.Point(692, 82)
        Me.txtDestCEP.Mask = "#####-###"
        Me.txtDestCEP.Name = "txtDestCEP"
        Me.txtDestCEP.Size = New System.Drawing.Size(100, 20)
        Me.txtDestCEP.TabIndex = 34
        Me.txtDestCEP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDestCEP.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'cmbDestMunicipio
        '
        Me.cmbDestMunicipio.AccessibleDescription = ""
        Me.cmbDestMunicipio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDestMunicipio.Enabled = False
        Me.cmbDestMunicipio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDestMunicipio.FormattingEnabled = True
        Me.cmbDestMunicipio.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbDestMunicipio.Location = New System.Drawing.Point(250, 82)
        Me.cmbDestMunicipio.Name = "cmbDestMunicipio"
        Me.cmbDestMunicipio.Size = New System.Drawing.Size(374, 21)
        Me.cmbDestMunicipio.TabIndex = 33
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(192, 86)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(57, 13)
        Me.Label54.TabIndex = 166
        Me.Label54.Text = "Município:"
        '
        'cmbDestEstado
        '
        Me.cmbDestEstado.AccessibleDescription = "Estado"
        Me.cmbDestEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDestEstado.Enabled = False
        Me.cmbDestEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDestEstado.FormattingEnabled = True
        Me.cmbDestEstado.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbDestEstado.Location = New System.Drawing.Point(106, 82)
        Me.cmbDestEstado.Name = "cmbDestEstado"
        Me.cmbDestEstado.Size = New System.Drawing.Size(66, 21)
        Me.cmbDestEstado.TabIndex = 32
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(17, 85)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(43, 13)
        Me.Label55.TabIndex = 165
        Me.Label55.Text = "Estado:"
        '
        'gbImopstos
        '
        Me.gbImopstos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbImopstos.Controls.Add(Me.Nota)
        Me.gbImopstos.Controls.Add(Me.Destinatario)
        Me.gbImopstos.Controls.Add(Me.itens)
        Me.gbImopstos.Controls.Add(Me.Frete)
        Me.gbImopstos.Controls.Add(Me.observacao)
        Me.gbImopstos.Location = New System.Drawing.Point(12, 57)
        Me.gbImopstos.Name = "gbImopstos"
        Me.gbImopstos.SelectedIndex = 0
        Me.gbImopstos.Size = New System.Drawing.Size(1016, 459)
        Me.gbImopstos.TabIndex = 170
        '
        'Nota
        '
        Me.Nota.Controls.Add(Me.GroupBox1)
        Me.Nota.Controls.Add(Me.cboEspecieNF)
        Me.Nota.Controls.Add(Me.txtTipoTransacao)
        Me.Nota.Controls.Add(Me.Label15)
        Me.Nota.Controls.Add(Me.Label95)
        Me.Nota.Controls.Add(Me.Label1)
        Me.Nota.Controls.Add(Me.txtDataEmissao)
        Me.Nota.Controls.Add(Me.txtSerie)
        Me.Nota.Controls.Add(Me.Label37)
        Me.Nota.Controls.Add(Me.Label2)
        Me.Nota.Controls.Add(Me.txtChaveAcesso)
        Me.Nota.Controls.Add(Me.txtNumero)
        Me.Nota.Controls.Add(Me.Label36)
        Me.Nota.Controls.Add(Me.cmbTipoNota)
        Me.Nota.Controls.Add(Me.cboModelo)
        Me.Nota.Controls.Add(Me.Label3)
        Me.Nota.Controls.Add(Me.Label30)
        Me.Nota.Controls.Add(Me.txtDataNota)
        Me.Nota.Controls.Add(Me.cmbStatus)
        Me.Nota.Controls.Add(Me.btLimparNaturezaOperacao)
        Me.Nota.Controls.Add(Me.btPesqNaturezaOperacao)
        Me.Nota.Controls.Add(Me.Label5)
        Me.Nota.Controls.Add(Me.txtIdNaturezaOperacao)
        Me.Nota.Controls.Add(Me.Label32)
        Me.Nota.Controls.Add(Me.Label4)
        Me.Nota.Controls.Add(Me.txtNaturezaOperacao)
        Me.Nota.Controls.Add(Me.txtIdTipoTransacao)
        Me.Nota.Controls.Add(Me.btnLimparTipoTransacao)
        Me.Nota.Controls.Add(Me.btnPesqTipoTransacao)
        Me.Nota.Location = New System.Drawing.Point(4, 22)
        Me.Nota.Name = "Nota"
        Me.Nota.Padding = New System.Windows.Forms.Padding(3)
        Me.Nota.Size = New System.Drawing.Size(1008, 433)
        Me.Nota.TabIndex = 7
        Me.Nota.Text = "Nota"
        Me.Nota.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtOutrasTotal)
        Me.GroupBox1.Controls.Add(Me.txtTotalNota)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtIsentasTotal)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Location = New System.Drawing.Point(38, 158)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(878, 49)
        Me.GroupBox1.TabIndex = 180
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "DADOS FISCAIS"
        '
        'txtOutrasTotal
        '
        Me.txtOutrasTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutrasTotal.Location = New System.Drawing.Point(735, 19)
        Me.txtOutrasTotal.Name = "txtOutrasTotal"
        Me.txtOutrasTotal.Size = New System.Drawing.Size(84, 20)
        Me.txtOutrasTotal.TabIndex = 20
        Me.txtOutrasTotal.Text = "0,00"
        Me.txtOutrasTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalNota
        '
        Me.txtTotalNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalNota.Location = New System.Drawing.Point(132, 18)
        Me.txtTotalNota.MaxLength = 10
        Me.txtTotalNota.Multiline = True
        Me.txtTotalNota.Name = "txtTotalNota"
        Me.txtTotalNota.Size = New System.Drawing.Size(105, 22)
        Me.txtTotalNota.TabIndex = 18
        Me.txtTotalNota.Text = "0,00"
        Me.txtTotalNota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(572, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(161, 13)
        Me.Label10.TabIndex = 184
        Me.Label10.Text = "Op. sem crédito de imposto (R$):"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(27, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(96, 13)
        Me.Label21.TabIndex = 179
        Me.Label21.Text = "Total da nota (R$):"
        '
        'txtIsentasTotal
        '
        Me.txtIsentasTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIsentasTotal.Location = New System.Drawing.Point(444, 19)
        Me.txtIsentasTotal.Name = "txtIsentasTotal"
        Me.txtIsentasTotal.Size = New System.Drawing.Size(84, 20)
        Me.txtIsentasTotal.TabIndex = 19
        Me.txtIsentasTotal.Text = "0,00"
        Me.txtIsentasTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(277, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(162, 13)
        Me.Label12.TabIndex = 182
        Me.Label12.Text = "Valor Isento/Não Tributado (R$):"
        '
        'FrmNota
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 528)
        Me.Controls.Add(Me.gbImopstos)
        Me.Controls.Add(Me.txtCodigoPrincipal)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmNota"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nota Fiscal de Saída"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.observacao.ResumeLayout(False)
        Me.observacao.PerformLayout()
        Me.Frete.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.itens.ResumeLayout(False)
        Me.itens.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.Destinatario.ResumeLayout(False)
        Me.Destinatario.PerformLayout()
        Me.gbImopstos.ResumeLayout(False)
        Me.Nota.ResumeLayout(False)
        Me.Nota.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
