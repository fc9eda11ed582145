Partial Class FrmImportacaoNota
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip
        Me.btImportar = New System.Windows.Forms.ToolStripButton
        Me.btSalvar = New System.Windows.Forms.ToolStripButton
        Me.btGerarItensConsumo = New System.Windows.Forms.ToolStripButton
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator
        Me.btFechar = New System.Windows.Forms.ToolStripButton
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lvDetalhe = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.dgvNotaAlmox = New System.Windows.Forms.DataGridView
        Me.codigoFaturamento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dataNF = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.numeroNF = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.serieNF = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.valorNf = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.id_CFOP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nat_Operacao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.codigo_fornecedor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nomeFornecedor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.id_natureza = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.base_icms = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.valor_icms = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.aliquota_icms = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.base_icms_dif = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.valor_icms_dif = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.vlrFECP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.aliquota_icms_dif = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.valor_icms_substituicao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chave_eletronica_nf = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ciap = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.gbNotas = New System.Windows.Forms.TabControl
        Me.importadas = New System.Windows.Forms.TabPage
        Me.lblTotalNotas = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dgvNotaEnergia = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cod_classe = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.mes_ano = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dtLeitura = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.valorEnergia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.codigoTA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.codGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CodZona = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nLivro = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.codCFOP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idConsumidor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.compras = New System.Windows.Forms.TabPage
        Me.servico = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.dgvNotaServico = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.energia = New System.Windows.Forms.TabPage
        Me.lblTotalBlocos = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lvBlocos = New System.Windows.Forms.ListView
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.Munic = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.tsMenuPrincipal.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvNotaAlmox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.gbNotas.SuspendLayout()
        Me.importadas.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvNotaEnergia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.compras.SuspendLayout()
        Me.servico.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvNotaServico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.energia.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btImportar, Me.btSalvar, Me.btGerarItensConsumo, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(1000, 54)
        Me.tsMenuPrincipal.TabIndex = 29
        Me.tsMenuPrincipal.Text = "ToolStrip1"
        '
        'btImportar
        '
        Me.btImportar.Enabled = False
        Me.btImportar.Image = My.Resources.Resources.process
        Me.btImportar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btImportar.Name = "btImportar"
        Me.btImportar.Size = New System.Drawing.Size(57, 51)
        Me.btImportar.Text = "&Importar"
        Me.btImportar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btImportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btSalvar
        '
        Me.btSalvar.Enabled = False
        Me.btSalvar.Image = My.Resources.Resources.accept
        Me.btSalvar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Size = New System.Drawing.Size(42, 51)
        Me.btSalvar.Text = "&Salvar"
        Me.btSalvar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btGerarItensConsumo
        '
        Me.btGerarItensConsumo.Image = My.Resources.Resources.historico1
        Me.btGerarItensConsumo.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btGerarItensConsumo.Name = "btGerarItensConsumo"
        Me.btGerarItensConsumo.Size = New System.Drawing.Size(91, 51)
        Me.btGerarItensConsumo.Text = "Itens &Consumo"
        Me.btGerarItensConsumo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btGerarItensConsumo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtMesAno
        '
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Enabled = False
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(92, 62)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 61
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Competência:"
        '
        'lvDetalhe
        '
        Me.lvDetalhe.AccessibleDescription = " "
        Me.lvDetalhe.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvDetalhe.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lvDetalhe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvDetalhe.FullRowSelect = True
        Me.lvDetalhe.HideSelection = False
        Me.lvDetalhe.Location = New System.Drawing.Point(6, 19)
        Me.lvDetalhe.MultiSelect = False
        Me.lvDetalhe.Name = "lvDetalhe"
        Me.lvDetalhe.Size = New System.Drawing.Size(907, 212)
        Me.lvDetalhe.TabIndex = 142
        Me.lvDetalhe.UseCompatibleStateImageBehavior = False
        Me.lvDetalhe.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "id"
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Id Material"
        Me.ColumnHeader2.Width = 70
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Descrição"
        Me.ColumnHeader3.Width = 250
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Unidade"
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Quantidade"
        Me.ColumnHeader5.Width = 80
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Aliq. ICMS"
        Me.ColumnHeader6.Width = 80
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "ICMS"
        Me.ColumnHeader7.Width = 80
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "IPI"
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Vl. Unitário"
        Me.ColumnHeader9.Width = 110
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Valor Total"
        Me.ColumnHeader10.Width = 80
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Valor Efetivo"
        Me.ColumnHeader11.Width = 80
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Desconto"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgvNotaAlmox)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(918, 191)
        Me.GroupBox3.TabIndex = 143
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Entrada"
        '
        'dgvNotaAlmox
        '
        Me.dgvNotaAlmox.AllowUserToAddRows = False
        Me.dgvNotaAlmox.AllowUserToDeleteRows = False
        Me.dgvNotaAlmox.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNotaAlmox.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigoFaturamento, Me.Data, Me.dataNF, Me.numeroNF, Me.serieNF, Me.valorNf, Me.id_CFOP, Me.Nat_Operacao, Me.codigo_fornecedor, Me.nomeFornecedor, Me.id_natureza, Me.base_icms, Me.valor_icms, Me.aliquota_icms, Me.base_icms_dif, Me.valor_icms_dif, Me.vlrFECP, Me.aliquota_icms_dif, Me.valor_icms_substituicao, Me.chave_eletronica_nf, Me.ciap})
        Me.dgvNotaAlmox.Location = New System.Drawing.Point(6, 19)
        Me.dgvNotaAlmox.Name = "dgvNotaAlmox"
        Me.dgvNotaAlmox.ReadOnly = True
        Me.dgvNotaAlmox.Size = New System.Drawing.Size(895, 151)
        Me.dgvNotaAlmox.TabIndex = 142
        '
        'codigoFaturamento
        '
        Me.codigoFaturamento.HeaderText = "CODIGO"
        Me.codigoFaturamento.MaxInputLength = 30
        Me.codigoFaturamento.Name = "codigoFaturamento"
        Me.codigoFaturamento.ReadOnly = True
        Me.codigoFaturamento.Visible = False
        Me.codigoFaturamento.Width = 60
        '
        'Data
        '
        Me.Data.HeaderText = "Data Entrada"
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        '
        'dataNF
        '
        Me.dataNF.HeaderText = "Data NF"
        Me.dataNF.Name = "dataNF"
        Me.dataNF.ReadOnly = True
        '
        'numeroNF
        '
        Me.numeroNF.HeaderText = "Nº NF"
        Me.numeroNF.Name = "numeroNF"
        Me.numeroNF.ReadOnly = True
        Me.numeroNF.Width = 70
        '
        'serieNF
        '
        Me.serieNF.HeaderText = "Série NF"
        Me.serieNF.Name = "serieNF"
        Me.serieNF.ReadOnly = True
        Me.serieNF.Width = 80
        '
        'valorNf
        '
        Me.valorNf.HeaderText = "Valor NF"
        Me.valorNf.Name = "valorNf"
        Me.valorNf.ReadOnly = True
        '
        'id_CFOP
        '
        Me.id_CFOP.HeaderText = "CFOP"
        Me.id_CFOP.Name = "id_CFOP"
        Me.id_CFOP.ReadOnly = True
        Me.id_CFOP.Width = 60
        '
        'Nat_Operacao
        '
        Me.Nat_Operacao.HeaderText = "Natureza"
        Me.Nat_Operacao.Name = "Nat_Operacao"
        Me.Nat_Operacao.ReadOnly = True
        '
        'codigo_fornecedor
        '
        Me.codigo_fornecedor.HeaderText = "ID Fornecedor"
        Me.codigo_fornecedor.Name = "codigo_fornecedor"
        Me.codigo_fornecedor.ReadOnly = True
        '
        'nomeFornecedor
        '
        Me.nomeFornecedor.HeaderText = "Fornecedor"
        Me.nomeFornecedor.Name = "nomeFornecedor"
        Me.nomeFornecedor.ReadOnly = True
        Me.nomeFornecedor.Width = 300
        '
        'id_natureza
        '
        Me.id_natureza.HeaderText = "id_natureza"
        Me.id_natureza.Name = "id_natureza"
        Me.id_natureza.ReadOnly = True
        Me.id_natureza.Visible = False
        '
        'base_icms
        '
        Me.base_icms.HeaderText = "base ICMS"
        Me.base_icms.Name = "base_icms"
        Me.base_icms.ReadOnly = True
        '
        'valor_icms
        '
        Me.valor_icms.HeaderText = "valor ICMS"
        Me.valor_icms.Name = "valor_icms"
        Me.valor_icms.ReadOnly = True
        '
        'aliquota_icms
        '
        Me.aliquota_icms.HeaderText = "aliq. ICMS"
        Me.aliquota_icms.Name = "aliquota_icms"
        Me.aliquota_icms.ReadOnly = True
        '
        'base_icms_dif
        '
        Me.base_icms_dif.HeaderText = "base ICMS dif"
        Me.base_icms_dif.Name = "base_icms_dif"
        Me.base_icms_dif.ReadOnly = True
        '
        'valor_icms_dif
        '
        Me.valor_icms_dif.HeaderText = "valor ICMS dif"
        Me.valor_icms_dif.Name = "valor_icms_dif"
        Me.valor_icms_dif.ReadOnly = True
        '
        'vlrFECP
        '
        Me.vlrFECP.HeaderText = "valor FECP"
        Me.vlrFECP.Name = "vlrFECP"
        Me.vlrFECP.ReadOnly = True
        '
        'aliquota_icms_dif
        '
        Me.aliquota_icms_dif.HeaderText = "aliq. ICMS dif"
        Me.aliquota_icms_dif.Name = "aliquota_icms_dif"
        Me.aliquota_icms_dif.ReadOnly = True
        '
        'valor_icms_substituicao
        '
        Me.valor_icms_substituicao.HeaderText = "valor ICMS Subst."
        Me.valor_icms_substituicao.Name = "valor_icms_substituicao"
        Me.valor_icms_substituicao.ReadOnly = True
        '
        'chave_eletronica_nf
        '
        Me.chave_eletronica_nf.HeaderText = "chave_eletronica_nf"
        Me.chave_eletronica_nf.Name = "chave_eletronica_nf"
        Me.chave_eletronica_nf.ReadOnly = True
        Me.chave_eletronica_nf.Visible = False
        '
        'ciap
        '
        Me.ciap.HeaderText = "CIAP"
        Me.ciap.Name = "ciap"
        Me.ciap.ReadOnly = True
        Me.ciap.Width = 60
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lvDetalhe)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 216)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(918, 247)
        Me.GroupBox1.TabIndex = 144
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Detalhe (entrada)"
        '
        'gbNotas
        '
        Me.gbNotas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbNotas.Controls.Add(Me.importadas)
        Me.gbNotas.Controls.Add(Me.compras)
        Me.gbNotas.Controls.Add(Me.servico)
        Me.gbNotas.Controls.Add(Me.energia)
        Me.gbNotas.Location = New System.Drawing.Point(12, 92)
        Me.gbNotas.Name = "gbNotas"
        Me.gbNotas.SelectedIndex = 0
        Me.gbNotas.Size = New System.Drawing.Size(976, 495)
        Me.gbNotas.TabIndex = 165
        '
        'importadas
        '
        Me.importadas.Controls.Add(Me.lblTotalNotas)
        Me.importadas.Controls.Add(Me.GroupBox2)
        Me.importadas.Location = New System.Drawing.Point(4, 22)
        Me.importadas.Name = "importadas"
        Me.importadas.Padding = New System.Windows.Forms.Padding(3)
        Me.importadas.Size = New System.Drawing.Size(968, 469)
        Me.importadas.TabIndex = 1
        Me.importadas.Text = "Notas Faturamento"
        Me.importadas.UseVisualStyleBackColor = True
        '
        'lblTotalNotas
        '
        Me.lblTotalNotas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalNotas.AutoSize = True
        Me.lblTotalNotas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalNotas.Location = New System.Drawing.Point(44, 426)
        Me.lblTotalNotas.Name = "lblTotalNotas"
        Me.lblTotalNotas.Size = New System.Drawing.Size(80, 13)
        Me.lblTotalNotas.TabIndex = 147
        Me.lblTotalNotas.Text = "Total de Notas:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvNotaEnergia)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(818, 391)
        Me.GroupBox2.TabIndex = 146
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Energia"
        '
        'dgvNotaEnergia
        '
        Me.dgvNotaEnergia.AllowUserToAddRows = False
        Me.dgvNotaEnergia.AllowUserToDeleteRows = False
        Me.dgvNotaEnergia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNotaEnergia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.cod_classe, Me.mes_ano, Me.dtLeitura, Me.valorEnergia, Me.codigoTA, Me.codGrupo, Me.CodZona, Me.nLivro, Me.codCFOP, Me.idConsumidor})
        Me.dgvNotaEnergia.Location = New System.Drawing.Point(6, 19)
        Me.dgvNotaEnergia.Name = "dgvNotaEnergia"
        Me.dgvNotaEnergia.ReadOnly = True
        Me.dgvNotaEnergia.Size = New System.Drawing.Size(787, 346)
        Me.dgvNotaEnergia.TabIndex = 143
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Nº NF"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 60
        '
        'cod_classe
        '
        Me.cod_classe.HeaderText = "Classe"
        Me.cod_classe.MaxInputLength = 30
        Me.cod_classe.Name = "cod_classe"
        Me.cod_classe.ReadOnly = True
        Me.cod_classe.Width = 70
        '
        'mes_ano
        '
        Me.mes_ano.HeaderText = "Mês/Ano Ref."
        Me.mes_ano.Name = "mes_ano"
        Me.mes_ano.ReadOnly = True
        '
        'dtLeitura
        '
        Me.dtLeitura.HeaderText = "Data Leitura"
        Me.dtLeitura.Name = "dtLeitura"
        Me.dtLeitura.ReadOnly = True
        '
        'valorEnergia
        '
        Me.valorEnergia.HeaderText = "Valor"
        Me.valorEnergia.Name = "valorEnergia"
        Me.valorEnergia.ReadOnly = True
        Me.valorEnergia.Width = 80
        '
        'codigoTA
        '
        Me.codigoTA.HeaderText = "TA"
        Me.codigoTA.Name = "codigoTA"
        Me.codigoTA.ReadOnly = True
        Me.codigoTA.Width = 60
        '
        'codGrupo
        '
        Me.codGrupo.HeaderText = "Grupo"
        Me.codGrupo.Name = "codGrupo"
        Me.codGrupo.ReadOnly = True
        Me.codGrupo.Width = 80
        '
        'CodZona
        '
        Me.CodZona.HeaderText = "Zona"
        Me.CodZona.Name = "CodZona"
        Me.CodZona.ReadOnly = True
        Me.CodZona.Width = 50
        '
        'nLivro
        '
        Me.nLivro.HeaderText = "Livro"
        Me.nLivro.Name = "nLivro"
        Me.nLivro.ReadOnly = True
        Me.nLivro.Width = 60
        '
        'codCFOP
        '
        Me.codCFOP.HeaderText = "CFOP"
        Me.codCFOP.Name = "codCFOP"
        Me.codCFOP.ReadOnly = True
        Me.codCFOP.Width = 60
        '
        'idConsumidor
        '
        Me.idConsumidor.HeaderText = "Consumidor"
        Me.idConsumidor.Name = "idConsumidor"
        Me.idConsumidor.ReadOnly = True
        Me.idConsumidor.Visible = False
        '
        'compras
        '
        Me.compras.Controls.Add(Me.GroupBox3)
        Me.compras.Controls.Add(Me.GroupBox1)
        Me.compras.Location = New System.Drawing.Point(4, 22)
        Me.compras.Name = "compras"
        Me.compras.Padding = New System.Windows.Forms.Padding(3)
        Me.compras.Size = New System.Drawing.Size(968, 469)
        Me.compras.TabIndex = 0
        Me.compras.Text = "Notas Compras"
        Me.compras.UseVisualStyleBackColor = True
        '
        'servico
        '
        Me.servico.Controls.Add(Me.GroupBox5)
        Me.servico.Location = New System.Drawing.Point(4, 22)
        Me.servico.Name = "servico"
        Me.servico.Padding = New System.Windows.Forms.Padding(3)
        Me.servico.Size = New System.Drawing.Size(968, 469)
        Me.servico.TabIndex = 3
        Me.servico.Text = "Serviços"
        Me.servico.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.dgvNotaServico)
        Me.GroupBox5.Location = New System.Drawing.Point(20, 19)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(927, 417)
        Me.GroupBox5.TabIndex = 144
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Serviços"
        '
        'dgvNotaServico
        '
        Me.dgvNotaServico.AllowUserToAddRows = False
        Me.dgvNotaServico.AllowUserToDeleteRows = False
        Me.dgvNotaServico.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNotaServico.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21})
        Me.dgvNotaServico.Location = New System.Drawing.Point(6, 19)
        Me.dgvNotaServico.Name = "dgvNotaServico"
        Me.dgvNotaServico.ReadOnly = True
        Me.dgvNotaServico.Size = New System.Drawing.Size(904, 379)
        Me.dgvNotaServico.TabIndex = 142
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "CODIGO"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Data Entrada"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Data NF"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Nº NF"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 70
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Série NF"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Valor NF"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "CFOP"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 60
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Natureza"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "ID Fornecedor"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Fornecedor"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 300
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "id_natureza"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "base ICMS"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "valor ICMS"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "aliq. ICMS"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "base ICMS dif"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "valor ICMS dif"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "aliq. ICMS dif"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "valor ICMS Subst."
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "chave_eletronica_nf"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Visible = False
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "CIAP"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Width = 60
        '
        'energia
        '
        Me.energia.Controls.Add(Me.lblTotalBlocos)
        Me.energia.Controls.Add(Me.GroupBox4)
        Me.energia.Location = New System.Drawing.Point(4, 22)
        Me.energia.Name = "energia"
        Me.energia.Padding = New System.Windows.Forms.Padding(3)
        Me.energia.Size = New System.Drawing.Size(968, 469)
        Me.energia.TabIndex = 2
        Me.energia.Text = "Notas de Energia"
        Me.energia.UseVisualStyleBackColor = True
        '
        'lblTotalBlocos
        '
        Me.lblTotalBlocos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalBlocos.AutoSize = True
        Me.lblTotalBlocos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalBlocos.Location = New System.Drawing.Point(6, 442)
        Me.lblTotalBlocos.Name = "lblTotalBlocos"
        Me.lblTotalBlocos.Size = New System.Drawing.Size(80, 13)
        Me.lblTotalBlocos.TabIndex = 149
        Me.lblTotalBlocos.Text = "Total de Notas:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lvBlocos)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 24)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(956, 404)
        Me.GroupBox4.TabIndex = 148
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Notas Energia"
        '
        'lvBlocos
        '
        Me.lvBlocos.AccessibleDescription = " "
        Me.lvBlocos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvBlocos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader19, Me.ColumnHeader25, Me.Munic, Me.ColumnHeader14, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23})
        Me.lvBlocos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvBlocos.FullRowSelect = True
        Me.lvBlocos.HideSelection = False
        Me.lvBlocos.Location = New System.Drawing.Point(6, 19)
        Me.lvBlocos.MultiSelect = False
        Me.lvBlocos.Name = "lvBlocos"
        Me.lvBlocos.Size = New System.Drawing.Size(829, 370)
        Me.lvBlocos.TabIndex = 141
        Me.lvBlocos.UseCompatibleStateImageBehavior = False
        Me.lvBlocos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Cód. Classe"
        Me.ColumnHeader15.Width = 70
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Mês/Ano Ref."
        Me.ColumnHeader16.Width = 80
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Valor"
        Me.ColumnHeader19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader19.Width = 80
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Tipo"
        Me.ColumnHeader25.Width = 250
        '
        'Munic
        '
        Me.Munic.Text = "Município"
        Me.Munic.Width = 130
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Consumidor"
        Me.ColumnHeader14.Width = 100
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Aliq ICMS"
        Me.ColumnHeader17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "ICMS"
        Me.ColumnHeader18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader18.Width = 0
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "PIS"
        Me.ColumnHeader20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader20.Width = 0
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "COFINS"
        Me.ColumnHeader21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader21.Width = 0
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "CFOP"
        Me.ColumnHeader22.Width = 0
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "codigoNota"
        Me.ColumnHeader23.Width = 0
        '
        'FrmImportacaoNota
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 599)
        Me.Controls.Add(Me.gbNotas)
        Me.Controls.Add(Me.txtMesAno)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImportacaoNota"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importação"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvNotaAlmox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.gbNotas.ResumeLayout(False)
        Me.importadas.ResumeLayout(False)
        Me.importadas.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvNotaEnergia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.compras.ResumeLayout(False)
        Me.servico.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.dgvNotaServico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.energia.ResumeLayout(False)
        Me.energia.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
