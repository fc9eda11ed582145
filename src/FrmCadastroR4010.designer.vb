Partial Class FrmCadastroR4010
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCadastroR4010))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.btDuplicar = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.txtCPF = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbImopstos = New System.Windows.Forms.TabControl()
        Me.Beneficiario = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtValor_PS_Titular = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtONS_PS_Titular = New System.Windows.Forms.TextBox()
        Me.txtCNPJ_PS_Titular = New System.Windows.Forms.MaskedTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtRetidoIR = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtRendimentotributaval = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtCpfAdv = New System.Windows.Forms.MaskedTextBox()
        Me.txtProcesso = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDespesasAdv = New System.Windows.Forms.TextBox()
        Me.txtCustas = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboTipoAdv = New System.Windows.Forms.ComboBox()
        Me.cboTipoProcesso = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboFormaTributacao = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtIsento = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDeducao = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtIdNaturezaRendimento = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtPeriodo = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtCodigoReceita = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtTributos = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtTribucaoExterior = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtDescNaturezaRendimento = New System.Windows.Forms.TextBox()
        Me.btLimparNaturezaRendimento = New System.Windows.Forms.Button()
        Me.btPesqNaturezaRendimento = New System.Windows.Forms.Button()
        Me.txtCodigoNaturezaRedimento = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboNif = New System.Windows.Forms.ComboBox()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtDataPagamento = New System.Windows.Forms.DateTimePicker()
        Me.cboTipoAssMedica = New System.Windows.Forms.ComboBox()
        Me.cboTpIsencao = New System.Windows.Forms.ComboBox()
        Me.cboIndTpDeducao = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Dependente = New System.Windows.Forms.TabPage()
        Me.dgvDependente = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtValorFilho = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtValorDeducao = New System.Windows.Forms.TextBox()
        Me.chkDeducao = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtValorPlano = New System.Windows.Forms.TextBox()
        Me.chkPlanoSaude = New System.Windows.Forms.CheckBox()
        Me.txtTipoDependente = New System.Windows.Forms.TextBox()
        Me.txtIdTipoDependente = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCpfFilho = New System.Windows.Forms.MaskedTextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtNomeFilho = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btDelFilho = New System.Windows.Forms.Button()
        Me.btAddFilho = New System.Windows.Forms.Button()
        Me.btDelTipo = New System.Windows.Forms.Button()
        Me.btAddTipo = New System.Windows.Forms.Button()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.gbImopstos.SuspendLayout()
        Me.Beneficiario.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Dependente.SuspendLayout()
        CType(Me.dgvDependente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btExcluir, Me.btPesquisar, Me.btDuplicar, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(1006, 54)
        Me.tsMenuPrincipal.TabIndex = 0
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
        'btDuplicar
        '
        Me.btDuplicar.Image = CType(resources.GetObject("btDuplicar.Image"), System.Drawing.Image)
        Me.btDuplicar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btDuplicar.Name = "btDuplicar"
        Me.btDuplicar.Size = New System.Drawing.Size(55, 51)
        Me.btDuplicar.Text = "&Duplicar"
        Me.btDuplicar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btDuplicar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'txtCodigoPrincipal
        '
        Me.txtCodigoPrincipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(850, 23)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.ReadOnly = True
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(50, 20)
        Me.txtCodigoPrincipal.TabIndex = 138
        Me.txtCodigoPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCodigoPrincipal.Visible = False
        '
        'txtCPF
        '
        Me.txtCPF.AccessibleDescription = "CPF"
        Me.txtCPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPF.Location = New System.Drawing.Point(57, 74)
        Me.txtCPF.Mask = "###,###,###-##"
        Me.txtCPF.Name = "txtCPF"
        Me.txtCPF.Size = New System.Drawing.Size(100, 20)
        Me.txtCPF.TabIndex = 1
        Me.txtCPF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 142
        Me.Label3.Text = "CPF:"
        '
        'txtNome
        '
        Me.txtNome.AccessibleDescription = "Nome"
        Me.txtNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.Location = New System.Drawing.Point(215, 74)
        Me.txtNome.MaxLength = 150
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(499, 20)
        Me.txtNome.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(171, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 141
        Me.Label2.Text = "Nome:"
        '
        'gbImopstos
        '
        Me.gbImopstos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbImopstos.Controls.Add(Me.Beneficiario)
        Me.gbImopstos.Controls.Add(Me.Dependente)
        Me.gbImopstos.Location = New System.Drawing.Point(34, 110)
        Me.gbImopstos.Name = "gbImopstos"
        Me.gbImopstos.SelectedIndex = 0
        Me.gbImopstos.Size = New System.Drawing.Size(934, 489)
        Me.gbImopstos.TabIndex = 171
        '
        'Beneficiario
        '
        Me.Beneficiario.Controls.Add(Me.GroupBox4)
        Me.Beneficiario.Controls.Add(Me.txtRetidoIR)
        Me.Beneficiario.Controls.Add(Me.Label23)
        Me.Beneficiario.Controls.Add(Me.txtRendimentotributaval)
        Me.Beneficiario.Controls.Add(Me.Label21)
        Me.Beneficiario.Controls.Add(Me.GroupBox8)
        Me.Beneficiario.Controls.Add(Me.cboTipoProcesso)
        Me.Beneficiario.Controls.Add(Me.Label1)
        Me.Beneficiario.Controls.Add(Me.Label18)
        Me.Beneficiario.Controls.Add(Me.cboFormaTributacao)
        Me.Beneficiario.Controls.Add(Me.Label16)
        Me.Beneficiario.Controls.Add(Me.txtIsento)
        Me.Beneficiario.Controls.Add(Me.Label13)
        Me.Beneficiario.Controls.Add(Me.txtDeducao)
        Me.Beneficiario.Controls.Add(Me.GroupBox1)
        Me.Beneficiario.Controls.Add(Me.Label22)
        Me.Beneficiario.Controls.Add(Me.cboNif)
        Me.Beneficiario.Controls.Add(Me.txtValor)
        Me.Beneficiario.Controls.Add(Me.Label14)
        Me.Beneficiario.Controls.Add(Me.Label20)
        Me.Beneficiario.Controls.Add(Me.Label15)
        Me.Beneficiario.Controls.Add(Me.txtDataPagamento)
        Me.Beneficiario.Controls.Add(Me.cboTipoAssMedica)
        Me.Beneficiario.Controls.Add(Me.cboTpIsencao)
        Me.Beneficiario.Controls.Add(Me.cboIndTpDeducao)
        Me.Beneficiario.Controls.Add(Me.Label19)
        Me.Beneficiario.Controls.Add(Me.Label17)
        Me.Beneficiario.Location = New System.Drawing.Point(4, 22)
        Me.Beneficiario.Name = "Beneficiario"
        Me.Beneficiario.Padding = New System.Windows.Forms.Padding(3)
        Me.Beneficiario.Size = New System.Drawing.Size(926, 463)
        Me.Beneficiario.TabIndex = 5
        Me.Beneficiario.Text = "Beneficiário"
        Me.Beneficiario.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.txtValor_PS_Titular)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.txtONS_PS_Titular)
        Me.GroupBox4.Controls.Add(Me.txtCNPJ_PS_Titular)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(19, 369)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(642, 81)
        Me.GroupBox4.TabIndex = 195
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Plano de Saúde Títular"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(451, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(34, 13)
        Me.Label26.TabIndex = 182
        Me.Label26.Text = "Valor:"
        '
        'txtValor_PS_Titular
        '
        Me.txtValor_PS_Titular.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValor_PS_Titular.Location = New System.Drawing.Point(489, 36)
        Me.txtValor_PS_Titular.MaxLength = 16
        Me.txtValor_PS_Titular.Name = "txtValor_PS_Titular"
        Me.txtValor_PS_Titular.Size = New System.Drawing.Size(85, 20)
        Me.txtValor_PS_Titular.TabIndex = 3
        Me.txtValor_PS_Titular.Text = "0,00"
        Me.txtValor_PS_Titular.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(277, 39)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(90, 13)
        Me.Label25.TabIndex = 176
        Me.Label25.Text = "Registro na ONS:"
        '
        'txtONS_PS_Titular
        '
        Me.txtONS_PS_Titular.AccessibleDescription = "Código Natureza Rendimento"
        Me.txtONS_PS_Titular.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtONS_PS_Titular.Location = New System.Drawing.Point(369, 35)
        Me.txtONS_PS_Titular.MaxLength = 6
        Me.txtONS_PS_Titular.Name = "txtONS_PS_Titular"
        Me.txtONS_PS_Titular.Size = New System.Drawing.Size(50, 20)
        Me.txtONS_PS_Titular.TabIndex = 2
        '
        'txtCNPJ_PS_Titular
        '
        Me.txtCNPJ_PS_Titular.AccessibleDescription = "CNPJ"
        Me.txtCNPJ_PS_Titular.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNPJ_PS_Titular.Location = New System.Drawing.Point(124, 34)
        Me.txtCNPJ_PS_Titular.Mask = "00,000,000/0000-00"
        Me.txtCNPJ_PS_Titular.Name = "txtCNPJ_PS_Titular"
        Me.txtCNPJ_PS_Titular.Size = New System.Drawing.Size(129, 20)
        Me.txtCNPJ_PS_Titular.TabIndex = 1
        Me.txtCNPJ_PS_Titular.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(18, 38)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(105, 13)
        Me.Label24.TabIndex = 168
        Me.Label24.Text = "CNPJ da Operadora:"
        '
        'txtRetidoIR
        '
        Me.txtRetidoIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetidoIR.Location = New System.Drawing.Point(759, 142)
        Me.txtRetidoIR.MaxLength = 16
        Me.txtRetidoIR.Name = "txtRetidoIR"
        Me.txtRetidoIR.Size = New System.Drawing.Size(85, 20)
        Me.txtRetidoIR.TabIndex = 12
        Me.txtRetidoIR.Text = "0,00"
        Me.txtRetidoIR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(629, 146)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(127, 13)
        Me.Label23.TabIndex = 194
        Me.Label23.Text = "Valor IR Retido na Fonte:"
        '
        'txtRendimentotributaval
        '
        Me.txtRendimentotributaval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRendimentotributaval.Location = New System.Drawing.Point(512, 142)
        Me.txtRendimentotributaval.MaxLength = 16
        Me.txtRendimentotributaval.Name = "txtRendimentotributaval"
        Me.txtRendimentotributaval.Size = New System.Drawing.Size(85, 20)
        Me.txtRendimentotributaval.TabIndex = 11
        Me.txtRendimentotributaval.Text = "0,00"
        Me.txtRendimentotributaval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(364, 146)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(144, 13)
        Me.Label21.TabIndex = 192
        Me.Label21.Text = "Valor Rendimento Tributável:"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtCpfAdv)
        Me.GroupBox8.Controls.Add(Me.txtProcesso)
        Me.GroupBox8.Controls.Add(Me.Label12)
        Me.GroupBox8.Controls.Add(Me.Label11)
        Me.GroupBox8.Controls.Add(Me.Label7)
        Me.GroupBox8.Controls.Add(Me.txtDespesasAdv)
        Me.GroupBox8.Controls.Add(Me.txtCustas)
        Me.GroupBox8.Controls.Add(Me.Label8)
        Me.GroupBox8.Controls.Add(Me.Label5)
        Me.GroupBox8.Controls.Add(Me.cboTipoAdv)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(17, 288)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(644, 74)
        Me.GroupBox8.TabIndex = 190
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Advogado"
        '
        'txtCpfAdv
        '
        Me.txtCpfAdv.AccessibleDescription = "CPF"
        Me.txtCpfAdv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpfAdv.Location = New System.Drawing.Point(63, 45)
        Me.txtCpfAdv.Mask = "###,###,###-##"
        Me.txtCpfAdv.Name = "txtCpfAdv"
        Me.txtCpfAdv.Size = New System.Drawing.Size(100, 20)
        Me.txtCpfAdv.TabIndex = 25
        Me.txtCpfAdv.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtProcesso
        '
        Me.txtProcesso.AccessibleDescription = "Processo"
        Me.txtProcesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProcesso.Location = New System.Drawing.Point(233, 45)
        Me.txtProcesso.MaxLength = 150
        Me.txtProcesso.Name = "txtProcesso"
        Me.txtProcesso.Size = New System.Drawing.Size(231, 20)
        Me.txtProcesso.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(178, 49)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 13)
        Me.Label12.TabIndex = 183
        Me.Label12.Text = "Processo:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(28, 49)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 13)
        Me.Label11.TabIndex = 181
        Me.Label11.Text = "CPF:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(484, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 180
        Me.Label7.Text = "Despesas:"
        '
        'txtDespesasAdv
        '
        Me.txtDespesasAdv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDespesasAdv.Location = New System.Drawing.Point(546, 18)
        Me.txtDespesasAdv.MaxLength = 16
        Me.txtDespesasAdv.Name = "txtDespesasAdv"
        Me.txtDespesasAdv.Size = New System.Drawing.Size(85, 20)
        Me.txtDespesasAdv.TabIndex = 24
        Me.txtDespesasAdv.Text = "0,00"
        Me.txtDespesasAdv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCustas
        '
        Me.txtCustas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustas.Location = New System.Drawing.Point(393, 18)
        Me.txtCustas.MaxLength = 16
        Me.txtCustas.Name = "txtCustas"
        Me.txtCustas.Size = New System.Drawing.Size(85, 20)
        Me.txtCustas.TabIndex = 23
        Me.txtCustas.Text = "0,00"
        Me.txtCustas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(345, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 178
        Me.Label8.Text = "Custas:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(28, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 13)
        Me.Label5.TabIndex = 165
        Me.Label5.Text = "Tipo de Inscrição Advogado:" & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cboTipoAdv
        '
        Me.cboTipoAdv.AccessibleDescription = ""
        Me.cboTipoAdv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoAdv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoAdv.FormattingEnabled = True
        Me.cboTipoAdv.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboTipoAdv.Location = New System.Drawing.Point(176, 18)
        Me.cboTipoAdv.Name = "cboTipoAdv"
        Me.cboTipoAdv.Size = New System.Drawing.Size(156, 21)
        Me.cboTipoAdv.TabIndex = 22
        '
        'cboTipoProcesso
        '
        Me.cboTipoProcesso.AccessibleDescription = ""
        Me.cboTipoProcesso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoProcesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoProcesso.FormattingEnabled = True
        Me.cboTipoProcesso.Location = New System.Drawing.Point(673, 110)
        Me.cboTipoProcesso.Name = "cboTipoProcesso"
        Me.cboTipoProcesso.Size = New System.Drawing.Size(193, 21)
        Me.cboTipoProcesso.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(554, 114)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 189
        Me.Label1.Text = "Tipo Processo:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(14, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(113, 13)
        Me.Label18.TabIndex = 185
        Me.Label18.Text = "Formas de Tributação:"
        '
        'cboFormaTributacao
        '
        Me.cboFormaTributacao.AccessibleDescription = ""
        Me.cboFormaTributacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormaTributacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFormaTributacao.FormattingEnabled = True
        Me.cboFormaTributacao.Location = New System.Drawing.Point(165, 75)
        Me.cboFormaTributacao.Name = "cboFormaTributacao"
        Me.cboFormaTributacao.Size = New System.Drawing.Size(374, 21)
        Me.cboFormaTributacao.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(569, 48)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 13)
        Me.Label16.TabIndex = 180
        Me.Label16.Text = "Isento:"
        '
        'txtIsento
        '
        Me.txtIsento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIsento.Location = New System.Drawing.Point(615, 45)
        Me.txtIsento.MaxLength = 16
        Me.txtIsento.Name = "txtIsento"
        Me.txtIsento.Size = New System.Drawing.Size(85, 20)
        Me.txtIsento.TabIndex = 4
        Me.txtIsento.Text = "0,00"
        Me.txtIsento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(554, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 13)
        Me.Label13.TabIndex = 179
        Me.Label13.Text = "Dedução:"
        '
        'txtDeducao
        '
        Me.txtDeducao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducao.Location = New System.Drawing.Point(614, 15)
        Me.txtDeducao.MaxLength = 16
        Me.txtDeducao.Name = "txtDeducao"
        Me.txtDeducao.Size = New System.Drawing.Size(85, 20)
        Me.txtDeducao.TabIndex = 2
        Me.txtDeducao.Text = "0,00"
        Me.txtDeducao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtIdNaturezaRendimento)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.txtPeriodo)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.txtCodigoReceita)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.txtTributos)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.txtTribucaoExterior)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.txtDescNaturezaRendimento)
        Me.GroupBox1.Controls.Add(Me.btLimparNaturezaRendimento)
        Me.GroupBox1.Controls.Add(Me.btPesqNaturezaRendimento)
        Me.GroupBox1.Controls.Add(Me.txtCodigoNaturezaRedimento)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 179)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(801, 101)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Natureza de Rendimento"
        '
        'txtIdNaturezaRendimento
        '
        Me.txtIdNaturezaRendimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdNaturezaRendimento.Location = New System.Drawing.Point(6, 75)
        Me.txtIdNaturezaRendimento.Name = "txtIdNaturezaRendimento"
        Me.txtIdNaturezaRendimento.ReadOnly = True
        Me.txtIdNaturezaRendimento.Size = New System.Drawing.Size(50, 20)
        Me.txtIdNaturezaRendimento.TabIndex = 183
        Me.txtIdNaturezaRendimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtIdNaturezaRendimento.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(620, 72)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(48, 13)
        Me.Label37.TabIndex = 182
        Me.Label37.Text = "Período:"
        '
        'txtPeriodo
        '
        Me.txtPeriodo.AccessibleDescription = "Período"
        Me.txtPeriodo.Enabled = False
        Me.txtPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPeriodo.Location = New System.Drawing.Point(735, 69)
        Me.txtPeriodo.Multiline = True
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.ReadOnly = True
        Me.txtPeriodo.Size = New System.Drawing.Size(60, 21)
        Me.txtPeriodo.TabIndex = 20
        Me.txtPeriodo.TabStop = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(3, 54)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(83, 13)
        Me.Label36.TabIndex = 180
        Me.Label36.Text = "Código Receita:"
        '
        'txtCodigoReceita
        '
        Me.txtCodigoReceita.AccessibleDescription = "Código Receita"
        Me.txtCodigoReceita.Enabled = False
        Me.txtCodigoReceita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoReceita.Location = New System.Drawing.Point(94, 51)
        Me.txtCodigoReceita.Multiline = True
        Me.txtCodigoReceita.Name = "txtCodigoReceita"
        Me.txtCodigoReceita.ReadOnly = True
        Me.txtCodigoReceita.Size = New System.Drawing.Size(60, 21)
        Me.txtCodigoReceita.TabIndex = 21
        Me.txtCodigoReceita.TabStop = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(620, 45)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(48, 13)
        Me.Label30.TabIndex = 178
        Me.Label30.Text = "Tributos:"
        '
        'txtTributos
        '
        Me.txtTributos.AccessibleDescription = "Tributos"
        Me.txtTributos.Enabled = False
        Me.txtTributos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTributos.Location = New System.Drawing.Point(735, 42)
        Me.txtTributos.Multiline = True
        Me.txtTributos.Name = "txtTributos"
        Me.txtTributos.ReadOnly = True
        Me.txtTributos.Size = New System.Drawing.Size(60, 21)
        Me.txtTributos.TabIndex = 19
        Me.txtTributos.TabStop = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(620, 18)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(99, 13)
        Me.Label27.TabIndex = 176
        Me.Label27.Text = "Tributação Exterior:"
        '
        'txtTribucaoExterior
        '
        Me.txtTribucaoExterior.AccessibleDescription = "Tributação no Exterior"
        Me.txtTribucaoExterior.Enabled = False
        Me.txtTribucaoExterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTribucaoExterior.Location = New System.Drawing.Point(735, 15)
        Me.txtTribucaoExterior.Multiline = True
        Me.txtTribucaoExterior.Name = "txtTribucaoExterior"
        Me.txtTribucaoExterior.ReadOnly = True
        Me.txtTribucaoExterior.Size = New System.Drawing.Size(60, 21)
        Me.txtTribucaoExterior.TabIndex = 18
        Me.txtTribucaoExterior.TabStop = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(6, 27)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(43, 13)
        Me.Label32.TabIndex = 174
        Me.Label32.Text = "Código:"
        '
        'txtDescNaturezaRendimento
        '
        Me.txtDescNaturezaRendimento.AccessibleDescription = "Descrição Natureza rendimento"
        Me.txtDescNaturezaRendimento.Enabled = False
        Me.txtDescNaturezaRendimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescNaturezaRendimento.Location = New System.Drawing.Point(171, 23)
        Me.txtDescNaturezaRendimento.Multiline = True
        Me.txtDescNaturezaRendimento.Name = "txtDescNaturezaRendimento"
        Me.txtDescNaturezaRendimento.ReadOnly = True
        Me.txtDescNaturezaRendimento.Size = New System.Drawing.Size(443, 62)
        Me.txtDescNaturezaRendimento.TabIndex = 17
        Me.txtDescNaturezaRendimento.TabStop = False
        '
        'btLimparNaturezaRendimento
        '
        Me.btLimparNaturezaRendimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparNaturezaRendimento.Location = New System.Drawing.Point(139, 21)
        Me.btLimparNaturezaRendimento.Name = "btLimparNaturezaRendimento"
        Me.btLimparNaturezaRendimento.Size = New System.Drawing.Size(24, 24)
        Me.btLimparNaturezaRendimento.TabIndex = 16
        Me.btLimparNaturezaRendimento.UseVisualStyleBackColor = True
        '
        'btPesqNaturezaRendimento
        '
        Me.btPesqNaturezaRendimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqNaturezaRendimento.Location = New System.Drawing.Point(111, 21)
        Me.btPesqNaturezaRendimento.Name = "btPesqNaturezaRendimento"
        Me.btPesqNaturezaRendimento.Size = New System.Drawing.Size(24, 24)
        Me.btPesqNaturezaRendimento.TabIndex = 15
        Me.btPesqNaturezaRendimento.UseVisualStyleBackColor = True
        '
        'txtCodigoNaturezaRedimento
        '
        Me.txtCodigoNaturezaRedimento.AccessibleDescription = "Código Natureza Rendimento"
        Me.txtCodigoNaturezaRedimento.Enabled = False
        Me.txtCodigoNaturezaRedimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoNaturezaRedimento.Location = New System.Drawing.Point(55, 23)
        Me.txtCodigoNaturezaRedimento.MaxLength = 4
        Me.txtCodigoNaturezaRedimento.Name = "txtCodigoNaturezaRedimento"
        Me.txtCodigoNaturezaRedimento.Size = New System.Drawing.Size(50, 20)
        Me.txtCodigoNaturezaRedimento.TabIndex = 14
        Me.txtCodigoNaturezaRedimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(14, 114)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(246, 13)
        Me.Label22.TabIndex = 169
        Me.Label22.Text = "Indicativo do Número de Identificação Fiscal - NIF:"
        '
        'cboNif
        '
        Me.cboNif.AccessibleDescription = ""
        Me.cboNif.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNif.FormattingEnabled = True
        Me.cboNif.Location = New System.Drawing.Point(266, 110)
        Me.cboNif.Name = "cboNif"
        Me.cboNif.Size = New System.Drawing.Size(272, 21)
        Me.cboNif.TabIndex = 7
        '
        'txtValor
        '
        Me.txtValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValor.Location = New System.Drawing.Point(265, 143)
        Me.txtValor.MaxLength = 16
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(85, 20)
        Me.txtValor.TabIndex = 10
        Me.txtValor.Text = "0,00"
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(13, 147)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 13)
        Me.Label14.TabIndex = 177
        Me.Label14.Text = "Pagamento:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(200, 147)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 13)
        Me.Label20.TabIndex = 178
        Me.Label20.Text = "Valor Bruto:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(554, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(140, 13)
        Me.Label15.TabIndex = 167
        Me.Label15.Text = "Tipo Prestador Ass. Médica:"
        '
        'txtDataPagamento
        '
        Me.txtDataPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataPagamento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataPagamento.Location = New System.Drawing.Point(81, 144)
        Me.txtDataPagamento.Name = "txtDataPagamento"
        Me.txtDataPagamento.Size = New System.Drawing.Size(95, 20)
        Me.txtDataPagamento.TabIndex = 9
        '
        'cboTipoAssMedica
        '
        Me.cboTipoAssMedica.AccessibleDescription = ""
        Me.cboTipoAssMedica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoAssMedica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoAssMedica.FormattingEnabled = True
        Me.cboTipoAssMedica.Location = New System.Drawing.Point(694, 76)
        Me.cboTipoAssMedica.Name = "cboTipoAssMedica"
        Me.cboTipoAssMedica.Size = New System.Drawing.Size(171, 21)
        Me.cboTipoAssMedica.TabIndex = 6
        '
        'cboTpIsencao
        '
        Me.cboTpIsencao.AccessibleDescription = ""
        Me.cboTpIsencao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTpIsencao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTpIsencao.FormattingEnabled = True
        Me.cboTpIsencao.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboTpIsencao.Location = New System.Drawing.Point(165, 45)
        Me.cboTpIsencao.Name = "cboTpIsencao"
        Me.cboTpIsencao.Size = New System.Drawing.Size(374, 21)
        Me.cboTpIsencao.TabIndex = 3
        '
        'cboIndTpDeducao
        '
        Me.cboIndTpDeducao.AccessibleDescription = ""
        Me.cboIndTpDeducao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIndTpDeducao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIndTpDeducao.FormattingEnabled = True
        Me.cboIndTpDeducao.Location = New System.Drawing.Point(164, 15)
        Me.cboIndTpDeducao.Name = "cboIndTpDeducao"
        Me.cboIndTpDeducao.Size = New System.Drawing.Size(374, 21)
        Me.cboIndTpDeducao.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(16, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(142, 13)
        Me.Label19.TabIndex = 145
        Me.Label19.Text = "Indicativo do Tipo Dedução:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(14, 48)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(87, 13)
        Me.Label17.TabIndex = 140
        Me.Label17.Text = "Tipo de Isenção:" & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Dependente
        '
        Me.Dependente.Controls.Add(Me.dgvDependente)
        Me.Dependente.Controls.Add(Me.GroupBox3)
        Me.Dependente.Controls.Add(Me.txtTipoDependente)
        Me.Dependente.Controls.Add(Me.txtIdTipoDependente)
        Me.Dependente.Controls.Add(Me.Label9)
        Me.Dependente.Controls.Add(Me.txtCpfFilho)
        Me.Dependente.Controls.Add(Me.Label45)
        Me.Dependente.Controls.Add(Me.txtNomeFilho)
        Me.Dependente.Controls.Add(Me.Label10)
        Me.Dependente.Controls.Add(Me.btDelFilho)
        Me.Dependente.Controls.Add(Me.btAddFilho)
        Me.Dependente.Controls.Add(Me.btDelTipo)
        Me.Dependente.Controls.Add(Me.btAddTipo)
        Me.Dependente.Location = New System.Drawing.Point(4, 22)
        Me.Dependente.Name = "Dependente"
        Me.Dependente.Padding = New System.Windows.Forms.Padding(3)
        Me.Dependente.Size = New System.Drawing.Size(926, 463)
        Me.Dependente.TabIndex = 6
        Me.Dependente.Text = "Dependente"
        Me.Dependente.UseVisualStyleBackColor = True
        '
        'dgvDependente
        '
        Me.dgvDependente.AllowUserToAddRows = False
        Me.dgvDependente.AllowUserToDeleteRows = False
        Me.dgvDependente.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDependente.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.column9, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.dgvDependente.Location = New System.Drawing.Point(6, 155)
        Me.dgvDependente.Name = "dgvDependente"
        Me.dgvDependente.ReadOnly = True
        Me.dgvDependente.RowHeadersWidth = 10
        Me.dgvDependente.Size = New System.Drawing.Size(914, 222)
        Me.dgvDependente.TabIndex = 182
        '
        'Column1
        '
        Me.Column1.HeaderText = "Nome"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 250
        '
        'Column2
        '
        Me.Column2.HeaderText = "CPF"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'column9
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.column9.DefaultCellStyle = DataGridViewCellStyle1
        Me.column9.HeaderText = "Código Dependente"
        Me.column9.Name = "column9"
        Me.column9.ReadOnly = True
        Me.column9.Width = 80
        '
        'Column3
        '
        Me.Column3.HeaderText = "Tipo Dependente"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 250
        '
        'Column4
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column4.HeaderText = "Valor"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column5.HeaderText = "Dedução Suspensa"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column6.HeaderText = "Valor Dedução"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Column7
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column7.HeaderText = "Plano Saúde"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Column8
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column8.HeaderText = "Valor Plano Saúde"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtValorFilho)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 75)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(487, 74)
        Me.GroupBox3.TabIndex = 177
        Me.GroupBox3.TabStop = False
        '
        'txtValorFilho
        '
        Me.txtValorFilho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorFilho.Location = New System.Drawing.Point(47, 29)
        Me.txtValorFilho.MaxLength = 16
        Me.txtValorFilho.Name = "txtValorFilho"
        Me.txtValorFilho.Size = New System.Drawing.Size(85, 20)
        Me.txtValorFilho.TabIndex = 106
        Me.txtValorFilho.Text = "0,00"
        Me.txtValorFilho.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 180
        Me.Label6.Text = "Valor:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtValorDeducao)
        Me.GroupBox6.Controls.Add(Me.chkDeducao)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(168, 11)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(144, 56)
        Me.GroupBox6.TabIndex = 175
        Me.GroupBox6.TabStop = False
        '
        'txtValorDeducao
        '
        Me.txtValorDeducao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorDeducao.Location = New System.Drawing.Point(24, 22)
        Me.txtValorDeducao.MaxLength = 16
        Me.txtValorDeducao.Name = "txtValorDeducao"
        Me.txtValorDeducao.Size = New System.Drawing.Size(85, 20)
        Me.txtValorDeducao.TabIndex = 108
        Me.txtValorDeducao.Text = "0,00"
        Me.txtValorDeducao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkDeducao
        '
        Me.chkDeducao.AutoSize = True
        Me.chkDeducao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDeducao.Location = New System.Drawing.Point(6, -1)
        Me.chkDeducao.Name = "chkDeducao"
        Me.chkDeducao.Size = New System.Drawing.Size(120, 17)
        Me.chkDeducao.TabIndex = 107
        Me.chkDeducao.Text = "Dedução Suspensa"
        Me.chkDeducao.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtValorPlano)
        Me.GroupBox2.Controls.Add(Me.chkPlanoSaude)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(318, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(148, 56)
        Me.GroupBox2.TabIndex = 176
        Me.GroupBox2.TabStop = False
        '
        'txtValorPlano
        '
        Me.txtValorPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorPlano.Location = New System.Drawing.Point(27, 21)
        Me.txtValorPlano.MaxLength = 16
        Me.txtValorPlano.Name = "txtValorPlano"
        Me.txtValorPlano.Size = New System.Drawing.Size(85, 20)
        Me.txtValorPlano.TabIndex = 111
        Me.txtValorPlano.Text = "0,00"
        Me.txtValorPlano.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkPlanoSaude
        '
        Me.chkPlanoSaude.AutoSize = True
        Me.chkPlanoSaude.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPlanoSaude.Location = New System.Drawing.Point(6, -1)
        Me.chkPlanoSaude.Name = "chkPlanoSaude"
        Me.chkPlanoSaude.Size = New System.Drawing.Size(128, 17)
        Me.chkPlanoSaude.TabIndex = 109
        Me.chkPlanoSaude.Text = "Plano Saúde Coletivo"
        Me.chkPlanoSaude.UseVisualStyleBackColor = True
        '
        'txtTipoDependente
        '
        Me.txtTipoDependente.AccessibleDescription = "Descrição CBO"
        Me.txtTipoDependente.Enabled = False
        Me.txtTipoDependente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoDependente.Location = New System.Drawing.Point(379, 43)
        Me.txtTipoDependente.Name = "txtTipoDependente"
        Me.txtTipoDependente.ReadOnly = True
        Me.txtTipoDependente.Size = New System.Drawing.Size(447, 20)
        Me.txtTipoDependente.TabIndex = 105
        Me.txtTipoDependente.TabStop = False
        '
        'txtIdTipoDependente
        '
        Me.txtIdTipoDependente.AccessibleDescription = "Código CBO"
        Me.txtIdTipoDependente.Enabled = False
        Me.txtIdTipoDependente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdTipoDependente.Location = New System.Drawing.Point(268, 43)
        Me.txtIdTipoDependente.Name = "txtIdTipoDependente"
        Me.txtIdTipoDependente.Size = New System.Drawing.Size(50, 20)
        Me.txtIdTipoDependente.TabIndex = 102
        Me.txtIdTipoDependente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(172, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 13)
        Me.Label9.TabIndex = 144
        Me.Label9.Text = "Tipo Dependente:"
        '
        'txtCpfFilho
        '
        Me.txtCpfFilho.AccessibleDescription = "CPF"
        Me.txtCpfFilho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpfFilho.Location = New System.Drawing.Point(73, 44)
        Me.txtCpfFilho.Mask = "###,###,###-##"
        Me.txtCpfFilho.Name = "txtCpfFilho"
        Me.txtCpfFilho.Size = New System.Drawing.Size(85, 20)
        Me.txtCpfFilho.TabIndex = 101
        Me.txtCpfFilho.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(29, 48)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(30, 13)
        Me.Label45.TabIndex = 35
        Me.Label45.Text = "CPF:"
        '
        'txtNomeFilho
        '
        Me.txtNomeFilho.AccessibleDescription = "Nome do Filho(a)"
        Me.txtNomeFilho.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNomeFilho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeFilho.Location = New System.Drawing.Point(73, 12)
        Me.txtNomeFilho.Name = "txtNomeFilho"
        Me.txtNomeFilho.Size = New System.Drawing.Size(788, 20)
        Me.txtNomeFilho.TabIndex = 100
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(29, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Nome:"
        '
        'btDelFilho
        '
        Me.btDelFilho.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btDelFilho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btDelFilho.Location = New System.Drawing.Point(559, 94)
        Me.btDelFilho.Name = "btDelFilho"
        Me.btDelFilho.Size = New System.Drawing.Size(51, 39)
        Me.btDelFilho.TabIndex = 113
        Me.btDelFilho.UseVisualStyleBackColor = True
        '
        'btAddFilho
        '
        Me.btAddFilho.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAddFilho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAddFilho.Location = New System.Drawing.Point(502, 95)
        Me.btAddFilho.Name = "btAddFilho"
        Me.btAddFilho.Size = New System.Drawing.Size(51, 39)
        Me.btAddFilho.TabIndex = 112
        Me.btAddFilho.UseVisualStyleBackColor = True
        '
        'btDelTipo
        '
        Me.btDelTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btDelTipo.Location = New System.Drawing.Point(352, 41)
        Me.btDelTipo.Name = "btDelTipo"
        Me.btDelTipo.Size = New System.Drawing.Size(24, 24)
        Me.btDelTipo.TabIndex = 104
        Me.btDelTipo.UseVisualStyleBackColor = True
        '
        'btAddTipo
        '
        Me.btAddTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAddTipo.Location = New System.Drawing.Point(324, 41)
        Me.btAddTipo.Name = "btAddTipo"
        Me.btAddTipo.Size = New System.Drawing.Size(24, 24)
        Me.btAddTipo.TabIndex = 103
        Me.btAddTipo.UseVisualStyleBackColor = True
        '
        'txtMesAno
        '
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(908, 74)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 3
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(825, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 161
        Me.Label4.Text = "Competência:"
        '
        'FrmCadastroR4010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1006, 602)
        Me.Controls.Add(Me.txtMesAno)
        Me.Controls.Add(Me.gbImopstos)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCPF)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodigoPrincipal)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCadastroR4010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "R-4010 Pagamentos/créditos a Beneficiário Pessoa Física"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.gbImopstos.ResumeLayout(False)
        Me.Beneficiario.ResumeLayout(False)
        Me.Beneficiario.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Dependente.ResumeLayout(False)
        Me.Dependente.PerformLayout()
        CType(Me.dgvDependente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
