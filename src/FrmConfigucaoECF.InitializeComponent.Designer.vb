Partial Class FrmConfigucaoECF
    Inherits System.Windows.Forms.Form

    'Windows Form Designer generated code

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmConfigucaoECF))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbImopstos = New System.Windows.Forms.TabControl()
        Me.reg0000 = New System.Windows.Forms.TabPage()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.cboTipoECF = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDataFinal = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDataInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboRetificadora = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDataSituacaoEspecial = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboSituacaoEspecial = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigoVersao = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboIndInicioPeriodo = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.reg0010 = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.GERAL = New System.Windows.Forms.TabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboPeridoApuracao = New System.Windows.Forms.ComboBox()
        Me.cboQualificacaoPJ = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboTributacaoLucro = New System.Windows.Forms.ComboBox()
        Me.cmbOptanteRefis = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboOptanteRtt = New System.Windows.Forms.ComboBox()
        Me.cboOptantePaes = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.triPe = New System.Windows.Forms.TabPage()
        Me.cboTribucao4 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboTribucao3 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboTribucao2 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboTribucao1 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.forEst = New System.Windows.Forms.TabPage()
        Me.cboDezembro = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cboNovembro = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cboOutubro = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboSetembro = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cboAgosto = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cboJulho = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cboJunho = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cboMaio = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboAbril = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboMarco = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboFevereiro = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboJaneiro = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.reg0020 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cboPagamentoExterior = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.cboRendimentoExterior = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.cboAreaComercio = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cboZonas = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cboCapacitacao = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cboPjComercial = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.cboAtivoExterior = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cboDoacao = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cboFinor = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cboEletronicos = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cboRoyalties = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboLucroExploracao = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cboAtividadeRural = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cboParticipacoesExterior = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboOperacaoExterior = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cboAdminFundos = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cboAliquotaCSLL = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cboPartConsorcio = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtQtdadeSCP = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cboEntidadeConst = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.cboRepnbl = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.cboDerex = New System.Windows.Forms.ComboBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.cboManaus = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.cboPagamentoRemessas = New System.Windows.Forms.ComboBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.cboServicosJuros = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.cboRoyaltiesBrasil = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.cboPjVendas = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.cboPatrimonial = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cboIsencaoReducao = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.cboPjEnquadrada = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cboTecnologico = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cboTributracaoFvorecida = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.reg0021 = New System.Windows.Forms.TabPage()
        Me.cboJogosOlimpicos = New System.Windows.Forms.ComboBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.cboReif = New System.Windows.Forms.ComboBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.cboRedes = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.cboRetid = New System.Windows.Forms.ComboBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.cboFifa = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.cboRecopa = New System.Windows.Forms.ComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.cboResiduosSolidos = New System.Windows.Forms.ComboBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.cboRecine = New System.Windows.Forms.ComboBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.cboRetaero = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.cboReicomp = New System.Windows.Forms.ComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.cboRepenec = New System.Windows.Forms.ComboBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.cboReidi = New System.Windows.Forms.ComboBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.cboPatvd = New System.Windows.Forms.ComboBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.cboPadis = New System.Windows.Forms.ComboBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.cboRecap = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.cboRepes = New System.Windows.Forms.ComboBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.reg0030 = New System.Windows.Forms.TabPage()
        Me.txtCodigoCnae = New System.Windows.Forms.TextBox()
        Me.txtCodigoNaturezaJuridica = New System.Windows.Forms.TextBox()
        Me.txtReg30DDD = New System.Windows.Forms.TextBox()
        Me.txtFoneReg30 = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.txtCEP = New System.Windows.Forms.MaskedTextBox()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txtLogradouro = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.txtSigla = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.txtEstado = New System.Windows.Forms.TextBox()
        Me.txtMunicipio = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.txtIbge = New System.Windows.Forms.TextBox()
        Me.btPesqIbge = New System.Windows.Forms.Button()
        Me.btLimpaIbge = New System.Windows.Forms.Button()
        Me.txtCnae = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtIdCnae = New System.Windows.Forms.TextBox()
        Me.btnPesqCnae = New System.Windows.Forms.Button()
        Me.btnLimparCnae = New System.Windows.Forms.Button()
        Me.txtNaturezaJuridica = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.txtIdNaturezaJuridica = New System.Windows.Forms.TextBox()
        Me.btPesNaturezaJuridica = New System.Windows.Forms.Button()
        Me.btLimparNaturezaJuridica = New System.Windows.Forms.Button()
        Me.reg0930 = New System.Windows.Forms.TabPage()
        Me.gbDetalhe = New System.Windows.Forms.GroupBox()
        Me.txtQualificacao = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.txtCRC = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtCPF = New System.Windows.Forms.MaskedTextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.btDel = New System.Windows.Forms.Button()
        Me.btAdd = New System.Windows.Forms.Button()
        Me.txtSignatario = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtIdSignatario = New System.Windows.Forms.TextBox()
        Me.btPesqSignatario = New System.Windows.Forms.Button()
        Me.btLimparSignatario = New System.Windows.Forms.Button()
        Me.dgvSignatario = New System.Windows.Forms.DataGridView()
        Me.codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cpf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codAssinante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qualiAssinante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.crc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.txtCompl = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.gbImopstos.SuspendLayout()
        Me.reg0000.SuspendLayout()
        Me.reg0010.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.GERAL.SuspendLayout()
        Me.triPe.SuspendLayout()
        Me.forEst.SuspendLayout()
        Me.reg0020.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.reg0021.SuspendLayout()
        Me.reg0030.SuspendLayout()
        Me.reg0930.SuspendLayout()
        Me.gbDetalhe.SuspendLayout()
        CType(Me.dgvSignatario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbImopstos
        '
        Me.gbImopstos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbImopstos.Controls.Add(Me.reg0000)
        Me.gbImopstos.Controls.Add(Me.reg0010)
        Me.gbImopstos.Controls.Add(Me.reg0020)
        Me.gbImopstos.Controls.Add(Me.reg0021)
        Me.gbImopstos.Controls.Add(Me.reg0030)
        Me.gbImopstos.Controls.Add(Me.reg0930)
        Me.gbImopstos.Location = New System.Drawing.Point(12, 57)
        Me.gbImopstos.Name = "gbImopstos"
        Me.gbImopstos.SelectedIndex = 0
        Me.gbImopstos.Size = New System.Drawing.Size(766, 451)
        Me.gbImopstos.TabIndex = 171
        '
        'reg0000
        '
        Me.reg0000.Controls.Add(Me.Label101)
        Me.reg0000.Controls.Add(Me.Label100)
        Me.reg0000.Controls.Add(Me.Label99)
        Me.reg0000.Controls.Add(Me.Label98)
        Me.reg0000.Controls.Add(Me.Label97)
        Me.reg0000.Controls.Add(Me.Label96)
        Me.reg0000.Controls.Add(Me.Label95)
        Me.reg0000.Controls.Add(Me.Label94)
        Me.reg0000.Controls.Add(Me.cboTipoECF)
        Me.reg0000.Controls.Add(Me.Label8)
        Me.reg0000.Controls.Add(Me.txtDataFinal)
        Me.reg0000.Controls.Add(Me.Label5)
        Me.reg0000.Controls.Add(Me.txtDataInicial)
        Me.reg0000.Controls.Add(Me.Label4)
        Me.reg0000.Controls.Add(Me.cboRetificadora)
        Me.reg0000.Controls.Add(Me.Label6)
        Me.reg0000.Controls.Add(Me.txtDataSituacaoEspecial)
        Me.reg0000.Controls.Add(Me.Label3)
        Me.reg0000.Controls.Add(Me.cboSituacaoEspecial)
        Me.reg0000.Controls.Add(Me.Label2)
        Me.reg0000.Controls.Add(Me.txtCodigoVersao)
        Me.reg0000.Controls.Add(Me.Label9)
        Me.reg0000.Controls.Add(Me.cboIndInicioPeriodo)
        Me.reg0000.Controls.Add(Me.Label10)
        Me.reg0000.Location = New System.Drawing.Point(4, 22)
        Me.reg0000.Name = "reg0000"
        Me.reg0000.Padding = New System.Windows.Forms.Padding(3)
        Me.reg0000.Size = New System.Drawing.Size(758, 425)
        Me.reg0000.TabIndex = 5
        Me.reg0000.Text = "Reg. 0000"
        Me.reg0000.UseVisualStyleBackColor = True
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(377, 133)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(79, 13)
        Me.Label101.TabIndex = 210
        Me.Label101.Text = "Código Versão:"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(516, 57)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(118, 13)
        Me.Label100.TabIndex = 209
        Me.Label100.Text = "Data situação especial:"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(22, 172)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(54, 13)
        Me.Label99.TabIndex = 208
        Me.Label99.Text = "Tipo ECF:"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(199, 132)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(58, 13)
        Me.Label98.TabIndex = 207
        Me.Label98.Text = "Data Final:"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(16, 133)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(62, 13)
        Me.Label97.TabIndex = 206
        Me.Label97.Text = "Data inicial:"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(16, 97)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(67, 13)
        Me.Label96.TabIndex = 205
        Me.Label96.Text = "Retificadora:"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(16, 57)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(95, 13)
        Me.Label95.TabIndex = 204
        Me.Label95.Text = "Situação Especial:"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(16, 20)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(115, 13)
        Me.Label94.TabIndex = 203
        Me.Label94.Text = "Ind. início  do período:"
        '
        'cboTipoECF
        '
        Me.cboTipoECF.AccessibleDescription = ""
        Me.cboTipoECF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoECF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoECF.FormattingEnabled = True
        Me.cboTipoECF.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboTipoECF.Location = New System.Drawing.Point(85, 168)
        Me.cboTipoECF.Name = "cboTipoECF"
        Me.cboTipoECF.Size = New System.Drawing.Size(425, 21)
        Me.cboTipoECF.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 172)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(0, 13)
        Me.Label8.TabIndex = 202
        '
        'txtDataFinal
        '
        Me.txtDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataFinal.Location = New System.Drawing.Point(261, 129)
        Me.txtDataFinal.Name = "txtDataFinal"
        Me.txtDataFinal.Size = New System.Drawing.Size(95, 20)
        Me.txtDataFinal.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(197, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 13)
        Me.Label5.TabIndex = 200
        '
        'txtDataInicial
        '
        Me.txtDataInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataInicial.Location = New System.Drawing.Point(85, 129)
        Me.txtDataInicial.Name = "txtDataInicial"
        Me.txtDataInicial.Size = New System.Drawing.Size(95, 20)
        Me.txtDataInicial.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 13)
        Me.Label4.TabIndex = 198
        '
        'cboRetificadora
        '
        Me.cboRetificadora.AccessibleDescription = ""
        Me.cboRetificadora.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRetificadora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRetificadora.FormattingEnabled = True
        Me.cboRetificadora.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboRetificadora.Location = New System.Drawing.Point(102, 93)
        Me.cboRetificadora.Name = "cboRetificadora"
        Me.cboRetificadora.Size = New System.Drawing.Size(408, 21)
        Me.cboRetificadora.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 13)
        Me.Label6.TabIndex = 194
        '
        'txtDataSituacaoEspecial
        '
        Me.txtDataSituacaoEspecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataSituacaoEspecial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataSituacaoEspecial.Location = New System.Drawing.Point(640, 53)
        Me.txtDataSituacaoEspecial.Name = "txtDataSituacaoEspecial"
        Me.txtDataSituacaoEspecial.Size = New System.Drawing.Size(95, 20)
        Me.txtDataSituacaoEspecial.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(516, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 13)
        Me.Label3.TabIndex = 188
        '
        'cboSituacaoEspecial
        '
        Me.cboSituacaoEspecial.AccessibleDescription = ""
        Me.cboSituacaoEspecial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSituacaoEspecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSituacaoEspecial.FormattingEnabled = True
        Me.cboSituacaoEspecial.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboSituacaoEspecial.Location = New System.Drawing.Point(135, 53)
        Me.cboSituacaoEspecial.Name = "cboSituacaoEspecial"
        Me.cboSituacaoEspecial.Size = New System.Drawing.Size(375, 21)
        Me.cboSituacaoEspecial.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 186
        '
        'txtCodigoVersao
        '
        Me.txtCodigoVersao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoVersao.Location = New System.Drawing.Point(460, 129)
        Me.txtCodigoVersao.MaxLength = 4
        Me.txtCodigoVersao.Name = "txtCodigoVersao"
        Me.txtCodigoVersao.Size = New System.Drawing.Size(50, 20)
        Me.txtCodigoVersao.TabIndex = 7
        Me.txtCodigoVersao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(378, 133)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(0, 13)
        Me.Label9.TabIndex = 184
        '
        'cboIndInicioPeriodo
        '
        Me.cboIndInicioPeriodo.AccessibleDescription = ""
        Me.cboIndInicioPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIndInicioPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIndInicioPeriodo.FormattingEnabled = True
        Me.cboIndInicioPeriodo.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboIndInicioPeriodo.Location = New System.Drawing.Point(137, 17)
        Me.cboIndInicioPeriodo.Name = "cboIndInicioPeriodo"
        Me.cboIndInicioPeriodo.Size = New System.Drawing.Size(598, 21)
        Me.cboIndInicioPeriodo.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(0, 13)
        Me.Label10.TabIndex = 182
        '
        'reg0010
        '
        Me.reg0010.Controls.Add(Me.TabControl1)
        Me.reg0010.Location = New System.Drawing.Point(4, 22)
        Me.reg0010.Name = "reg0010"
        Me.reg0010.Padding = New System.Windows.Forms.Padding(3)
        Me.reg0010.Size = New System.Drawing.Size(758, 425)
        Me.reg0010.TabIndex = 6
        Me.reg0010.Text = "Reg 0010"
        Me.reg0010.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.GERAL)
        Me.TabControl1.Controls.Add(Me.triPe)
        Me.TabControl1.Controls.Add(Me.forEst)
        Me.TabControl1.Location = New System.Drawing.Point(6, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(746, 413)
        Me.TabControl1.TabIndex = 195
        '
        'GERAL
        '
        Me.GERAL.Controls.Add(Me.Label14)
        Me.GERAL.Controls.Add(Me.cboPeridoApuracao)
        Me.GERAL.Controls.Add(Me.cboQualificacaoPJ)
        Me.GERAL.Controls.Add(Me.Label15)
        Me.GERAL.Controls.Add(Me.Label7)
        Me.GERAL.Controls.Add(Me.cboTributacaoLucro)
        Me.GERAL.Controls.Add(Me.cmbOptanteRefis)
        Me.GERAL.Controls.Add(Me.Label13)
        Me.GERAL.Controls.Add(Me.Label11)
        Me.GERAL.Controls.Add(Me.cboOptanteRtt)
        Me.GERAL.Controls.Add(Me.cboOptantePaes)
        Me.GERAL.Controls.Add(Me.Label12)
        Me.GERAL.Location = New System.Drawing.Point(4, 22)
        Me.GERAL.Name = "GERAL"
        Me.GERAL.Padding = New System.Windows.Forms.Padding(3)
        Me.GERAL.Size = New System.Drawing.Size(738, 387)
        Me.GERAL.TabIndex = 7
        Me.GERAL.Text = "GERAL"
        Me.GERAL.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(22, 92)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 13)
        Me.Label14.TabIndex = 192
        Me.Label14.Text = "Qualificação PJ:"
        '
        'cboPeridoApuracao
        '
        Me.cboPeridoApuracao.AccessibleDescription = ""
        Me.cboPeridoApuracao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeridoApuracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPeridoApuracao.FormattingEnabled = True
        Me.cboPeridoApuracao.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboPeridoApuracao.Location = New System.Drawing.Point(575, 48)
        Me.cboPeridoApuracao.Name = "cboPeridoApuracao"
        Me.cboPeridoApuracao.Size = New System.Drawing.Size(117, 21)
        Me.cboPeridoApuracao.TabIndex = 190
        '
        'cboQualificacaoPJ
        '
        Me.cboQualificacaoPJ.AccessibleDescription = ""
        Me.cboQualificacaoPJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQualificacaoPJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQualificacaoPJ.FormattingEnabled = True
        Me.cboQualificacaoPJ.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboQualificacaoPJ.Location = New System.Drawing.Point(128, 88)
        Me.cboQualificacaoPJ.Name = "cboQualificacaoPJ"
        Me.cboQualificacaoPJ.Size = New System.Drawing.Size(533, 21)
        Me.cboQualificacaoPJ.TabIndex = 191
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(386, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(181, 13)
        Me.Label15.TabIndex = 194
        Me.Label15.Text = "Período Apuração IRPJ/CSLL:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(22, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 13)
        Me.Label7.TabIndex = 184
        Me.Label7.Text = "Optante REFIS:"
        '
        'cboTributacaoLucro
        '
        Me.cboTributacaoLucro.AccessibleDescription = ""
        Me.cboTributacaoLucro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTributacaoLucro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTributacaoLucro.FormattingEnabled = True
        Me.cboTributacaoLucro.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboTributacaoLucro.Location = New System.Drawing.Point(166, 48)
        Me.cboTributacaoLucro.Name = "cboTributacaoLucro"
        Me.cboTributacaoLucro.Size = New System.Drawing.Size(205, 21)
        Me.cboTributacaoLucro.TabIndex = 189
        '
        'cmbOptanteRefis
        '
        Me.cmbOptanteRefis.AccessibleDescription = ""
        Me.cmbOptanteRefis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOptanteRefis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOptanteRefis.FormattingEnabled = True
        Me.cmbOptanteRefis.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbOptanteRefis.Location = New System.Drawing.Point(124, 12)
        Me.cmbOptanteRefis.Name = "cmbOptanteRefis"
        Me.cmbOptanteRefis.Size = New System.Drawing.Size(64, 21)
        Me.cmbOptanteRefis.TabIndex = 183
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(22, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(138, 13)
        Me.Label13.TabIndex = 190
        Me.Label13.Text = "Forma tributação lucro:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(209, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(92, 13)
        Me.Label11.TabIndex = 186
        Me.Label11.Text = "Optante PAES:"
        '
        'cboOptanteRtt
        '
        Me.cboOptanteRtt.AccessibleDescription = ""
        Me.cboOptanteRtt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOptanteRtt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOptanteRtt.FormattingEnabled = True
        Me.cboOptanteRtt.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboOptanteRtt.Location = New System.Drawing.Point(477, 12)
        Me.cboOptanteRtt.Name = "cboOptanteRtt"
        Me.cboOptanteRtt.Size = New System.Drawing.Size(64, 21)
        Me.cboOptanteRtt.TabIndex = 187
        '
        'cboOptantePaes
        '
        Me.cboOptantePaes.AccessibleDescription = ""
        Me.cboOptantePaes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOptantePaes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOptantePaes.FormattingEnabled = True
        Me.cboOptantePaes.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboOptantePaes.Location = New System.Drawing.Point(307, 12)
        Me.cboOptantePaes.Name = "cboOptantePaes"
        Me.cboOptantePaes.Size = New System.Drawing.Size(64, 21)
        Me.cboOptantePaes.TabIndex = 185
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(386, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 13)
        Me.Label12.TabIndex = 188
        Me.Label12.Text = "Optante RTT:"
        '
        'triPe
        '
        Me.triPe.Controls.Add(Me.cboTribucao4)
        Me.triPe.Controls.Add(Me.Label19)
        Me.triPe.Controls.Add(Me.cboTribucao3)
        Me.triPe.Controls.Add(Me.Label18)
        Me.triPe.Controls.Add(Me.cboTribucao2)
        Me.triPe.Controls.Add(Me.Label17)
        Me.triPe.Controls.Add(Me.cboTribucao1)
        Me.triPe.Controls.Add(Me.Label16)
        Me.triPe.Location = New System.Drawing.Point(4, 22)
        Me.triPe.Name = "triPe"
        Me.triPe.Padding = New System.Windows.Forms.Padding(3)
        Me.triPe.Size = New System.Drawing.Size(738, 387)
        Me.triPe.TabIndex = 5
        Me.triPe.Text = "Forma Tributação Período"
        Me.triPe.UseVisualStyleBackColor = True
        '
        'cboTribucao4
        '
        Me.cboTribucao4.AccessibleDescription = ""
        Me.cboTribucao4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTribucao4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTribucao4.FormattingEnabled = True
        Me.cboTribucao4.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboTribucao4.Location = New System.Drawing.Point(110, 146)
        Me.cboTribucao4.Name = "cboTribucao4"
        Me.cboTribucao4.Size = New System.Drawing.Size(603, 21)
        Me.cboTribucao4.TabIndex = 203
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(26, 149)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(79, 13)
        Me.Label19.TabIndex = 204
        Me.Label19.Text = "4º Trimestre:"
        '
        'cboTribucao3
        '
        Me.cboTribucao3.AccessibleDescription = ""
        Me.cboTribucao3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTribucao3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTribucao3.FormattingEnabled = True
        Me.cboTribucao3.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboTribucao3.Location = New System.Drawing.Point(110, 108)
        Me.cboTribucao3.Name = "cboTribucao3"
        Me.cboTribucao3.Size = New System.Drawing.Size(603, 21)
        Me.cboTribucao3.TabIndex = 201
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(26, 111)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(79, 13)
        Me.Label18.TabIndex = 202
        Me.Label18.Text = "3º Trimestre:"
        '
        'cboTribucao2
        '
        Me.cboTribucao2.AccessibleDescription = ""
        Me.cboTribucao2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTribucao2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTribucao2.FormattingEnabled = True
        Me.cboTribucao2.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboTribucao2.Location = New System.Drawing.Point(110, 64)
        Me.cboTribucao2.Name = "cboTribucao2"
        Me.cboTribucao2.Size = New System.Drawing.Size(603, 21)
        Me.cboTribucao2.TabIndex = 199
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(26, 67)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 13)
        Me.Label17.TabIndex = 200
        Me.Label17.Text = "2º Trimestre:"
        '
        'cboTribucao1
        '
        Me.cboTribucao1.AccessibleDescription = ""
        Me.cboTribucao1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTribucao1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTribucao1.FormattingEnabled = True
        Me.cboTribucao1.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboTribucao1.Location = New System.Drawing.Point(110, 23)
        Me.cboTribucao1.Name = "cboTribucao1"
        Me.cboTribucao1.Size = New System.Drawing.Size(603, 21)
        Me.cboTribucao1.TabIndex = 197
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(26, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, 13)
        Me.Label16.TabIndex = 198
        Me.Label16.Text = "1º Trimestre:"
        '
        'forEst
        '
        Me.forEst.Controls.Add(Me.cboDezembro)
        Me.forEst.Controls.Add(Me.Label26)
        Me.forEst.Controls.Add(Me.cboNovembro)
        Me.forEst.Controls.Add(Me.Label27)
        Me.forEst.Controls.Add(Me.cboOutubro)
        Me.forEst.Controls.Add(Me.Label28)
        Me.forEst.Controls.Add(Me.cboSetembro)
        Me.forEst.Controls.Add(Me.Label29)
        Me.forEst.Controls.Add(Me.cboAgosto)
        Me.forEst.Controls.Add(Me.Label30)
        Me.forEst.Controls.Add(Me.cboJulho)
        Me.forEst.Controls.Add(Me.Label31)
        Me.forEst.Controls.Add(Me.cboJunho)
        Me.forEst.Controls.Add(Me.Label25)
        Me.forEst.Controls.Add(Me.cboMaio)
        Me.forEst.Controls.Add(Me.Label24)
        Me.forEst.Controls.Add(Me.cboAbril)
        Me.forEst.Controls.Add(Me.Label23)
        Me.forEst.Controls.Add(Me.cboMarco)
        Me.forEst.Controls.Add(Me.Label22)
        Me.forEst.Controls.Add(Me.cboFevereiro)
        Me.forEst.Controls.Add(Me.Label21)
        Me.forEst.Controls.Add(Me.cboJaneiro)
        Me.forEst.Controls.Add(Me.Label20)
        Me.forEst.Location = New System.Drawing.Point(4, 22)
        Me.forEst.Name = "forEst"
        Me.forEst.Padding = New System.Windows.Forms.Padding(3)
        Me.forEst.Size = New System.Drawing.Size(738, 387)
        Me.forEst.TabIndex = 6
        Me.forEst.Text = "Forma Apuração Estimativa"
        Me.forEst.UseVisualStyleBackColor = True
        '
        'cboDezembro
        '
        Me.cboDezembro.AccessibleDescription = ""
        Me.cboDezembro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDezembro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDezembro.FormattingEnabled = True
        Me.cboDezembro.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboDezembro.Location = New System.Drawing.Point(103, 351)
        Me.cboDezembro.Name = "cboDezembro"
        Me.cboDezembro.Size = New System.Drawing.Size(603, 21)
        Me.cboDezembro.TabIndex = 221
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(19, 354)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(67, 13)
        Me.Label26.TabIndex = 222
        Me.Label26.Text = "Dezembro:"
        '
        'cboNovembro
        '
        Me.cboNovembro.AccessibleDescription = ""
        Me.cboNovembro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNovembro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNovembro.FormattingEnabled = True
        Me.cboNovembro.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboNovembro.Location = New System.Drawing.Point(103, 321)
        Me.cboNovembro.Name = "cboNovembro"
        Me.cboNovembro.Size = New System.Drawing.Size(603, 21)
        Me.cboNovembro.TabIndex = 219
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(19, 324)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(68, 13)
        Me.Label27.TabIndex = 220
        Me.Label27.Text = "Novembro:"
        '
        'cboOutubro
        '
        Me.cboOutubro.AccessibleDescription = ""
        Me.cboOutubro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutubro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOutubro.FormattingEnabled = True
        Me.cboOutubro.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboOutubro.Location = New System.Drawing.Point(103, 291)
        Me.cboOutubro.Name = "cboOutubro"
        Me.cboOutubro.Size = New System.Drawing.Size(603, 21)
        Me.cboOutubro.TabIndex = 217
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(19, 294)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 13)
        Me.Label28.TabIndex = 218
        Me.Label28.Text = "Outubro:"
        '
        'cboSetembro
        '
        Me.cboSetembro.AccessibleDescription = ""
        Me.cboSetembro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSetembro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSetembro.FormattingEnabled = True
        Me.cboSetembro.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboSetembro.Location = New System.Drawing.Point(103, 261)
        Me.cboSetembro.Name = "cboSetembro"
        Me.cboSetembro.Size = New System.Drawing.Size(603, 21)
        Me.cboSetembro.TabIndex = 215
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(19, 264)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(64, 13)
        Me.Label29.TabIndex = 216
        Me.Label29.Text = "Setembro:"
        '
        'cboAgosto
        '
        Me.cboAgosto.AccessibleDescription = ""
        Me.cboAgosto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAgosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAgosto.FormattingEnabled = True
        Me.cboAgosto.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboAgosto.Location = New System.Drawing.Point(103, 230)
        Me.cboAgosto.Name = "cboAgosto"
        Me.cboAgosto.Size = New System.Drawing.Size(603, 21)
        Me.cboAgosto.TabIndex = 213
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(19, 233)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(50, 13)
        Me.Label30.TabIndex = 214
        Me.Label30.Text = "Agosto:"
        '
        'cboJulho
        '
        Me.cboJulho.AccessibleDescription = ""
        Me.cboJulho.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJulho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboJulho.FormattingEnabled = True
        Me.cboJulho.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboJulho.Location = New System.Drawing.Point(103, 199)
        Me.cboJulho.Name = "cboJulho"
        Me.cboJulho.Size = New System.Drawing.Size(603, 21)
        Me.cboJulho.TabIndex = 211
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(19, 202)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 13)
        Me.Label31.TabIndex = 212
        Me.Label31.Text = "Julho:"
        '
        'cboJunho
        '
        Me.cboJunho.AccessibleDescription = ""
        Me.cboJunho.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJunho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboJunho.FormattingEnabled = True
        Me.cboJunho.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboJunho.Location = New System.Drawing.Point(103, 167)
        Me.cboJunho.Name = "cboJunho"
        Me.cboJunho.Size = New System.Drawing.Size(603, 21)
        Me.cboJunho.TabIndex = 209
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(19, 170)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(45, 13)
        Me.Label25.TabIndex = 210
        Me.Label25.Text = "Junho:"
        '
        'cboMaio
        '
        Me.cboMaio.AccessibleDescription = ""
        Me.cboMaio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMaio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMaio.FormattingEnabled = True
        Me.cboMaio.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboMaio.Location = New System.Drawing.Point(103, 137)
        Me.cboMaio.Name = "cboMaio"
        Me.cboMaio.Size = New System.Drawing.Size(603, 21)
        Me.cboMaio.TabIndex = 207
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(19, 140)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(38, 13)
        Me.Label24.TabIndex = 208
        Me.Label24.Text = "Maio:"
        '
        'cboAbril
        '
        Me.cboAbril.AccessibleDescription = ""
        Me.cboAbril.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAbril.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAbril.FormattingEnabled = True
        Me.cboAbril.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboAbril.Location = New System.Drawing.Point(103, 107)
        Me.cboAbril.Name = "cboAbril"
        Me.cboAbril.Size = New System.Drawing.Size(603, 21)
        Me.cboAbril.TabIndex = 205
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(19, 110)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(36, 13)
        Me.Label23.TabIndex = 206
        Me.Label23.Text = "Abril:"
        '
        'cboMarco
        '
        Me.cboMarco.AccessibleDescription = ""
        Me.cboMarco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMarco.FormattingEnabled = True
        Me.cboMarco.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboMarco.Location = New System.Drawing.Point(103, 77)
        Me.cboMarco.Name = "cboMarco"
        Me.cboMarco.Size = New System.Drawing.Size(603, 21)
        Me.cboMarco.TabIndex = 203
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(19, 80)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 13)
        Me.Label22.TabIndex = 204
        Me.Label22.Text = "Março:"
        '
        'cboFevereiro
        '
        Me.cboFevereiro.AccessibleDescription = ""
        Me.cboFevereiro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFevereiro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFevereiro.FormattingEnabled = True
        Me.cboFevereiro.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboFevereiro.Location = New System.Drawing.Point(103, 46)
        Me.cboFevereiro.Name = "cboFevereiro"
        Me.cboFevereiro.Size = New System.Drawing.Size(603, 21)
        Me.cboFevereiro.TabIndex = 201
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(19, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 13)
        Me.Label21.TabIndex = 202
        Me.Label21.Text = "Fevereiro:"
        '
        'cboJaneiro
        '
        Me.cboJaneiro.AccessibleDescription = ""
        Me.cboJaneiro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJaneiro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboJaneiro.FormattingEnabled = True
        Me.cboJaneiro.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboJaneiro.Location = New System.Drawing.Point(103, 15)
        Me.cboJaneiro.Name = "cboJaneiro"
        Me.cboJaneiro.Size = New System.Drawing.Size(603, 21)
        Me.cboJaneiro.TabIndex = 199
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(19, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(52, 13)
        Me.Label20.TabIndex = 200
        Me.Label20.Text = "Janeiro:"
        '
        'reg0020
        '
        Me.reg0020.Controls.Add(Me.TabControl2)
        Me.reg0020.Location = New System.Drawing.Point(4, 22)
        Me.reg0020.Name = "reg0020"
        Me.reg0020.Padding = New System.Windows.Forms.Padding(3)
        Me.reg0020.Size = New System.Drawing.Size(758, 425)
        Me.reg0020.TabIndex = 0
        Me.reg0020.Text = "Reg 0020"
        Me.reg0020.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Location = New System.Drawing.Point(9, 9)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(746, 413)
        Me.TabControl2.TabIndex = 196
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cboPagamentoExterior)
        Me.TabPage1.Controls.Add(Me.Label52)
        Me.TabPage1.Controls.Add(Me.cboRendimentoExterior)
        Me.TabPage1.Controls.Add(Me.Label53)
        Me.TabPage1.Controls.Add(Me.cboAreaComercio)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.cboZonas)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.cboCapacitacao)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.cboPjComercial)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.cboAtivoExterior)
        Me.TabPage1.Controls.Add(Me.Label48)
        Me.TabPage1.Controls.Add(Me.cboDoacao)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.cboFinor)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.cboEletronicos)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.cboRoyalties)
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TabPage1.Controls.Add(Me.cboLucroExploracao)
        Me.TabPage1.Controls.Add(Me.Label40)
        Me.TabPage1.Controls.Add(Me.cboAtividadeRural)
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.cboParticipacoesExterior)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.cboOperacaoExterior)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.cboAdminFundos)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.cboAliquotaCSLL)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.cboPartConsorcio)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.txtQtdadeSCP)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(738, 387)
        Me.TabPage1.TabIndex = 7
        Me.TabPage1.Text = "Infomações A"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cboPagamentoExterior
        '
        Me.cboPagamentoExterior.AccessibleDescription = ""
        Me.cboPagamentoExterior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPagamentoExterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPagamentoExterior.FormattingEnabled = True
        Me.cboPagamentoExterior.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboPagamentoExterior.Location = New System.Drawing.Point(630, 255)
        Me.cboPagamentoExterior.Name = "cboPagamentoExterior"
        Me.cboPagamentoExterior.Size = New System.Drawing.Size(73, 21)
        Me.cboPagamentoExterior.TabIndex = 235
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(360, 258)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(249, 13)
        Me.Label52.TabIndex = 236
        Me.Label52.Text = "Pagamentos ao exterior ou não residentes:"
        '
        'cboRendimentoExterior
        '
        Me.cboRendimentoExterior.AccessibleDescription = ""
        Me.cboRendimentoExterior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRendimentoExterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRendimentoExterior.FormattingEnabled = True
        Me.cboRendimentoExterior.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboRendimentoExterior.Location = New System.Drawing.Point(630, 222)
        Me.cboRendimentoExterior.Name = "cboRendimentoExterior"
        Me.cboRendimentoExterior.Size = New System.Drawing.Size(73, 21)
        Me.cboRendimentoExterior.TabIndex = 233
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(360, 225)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(271, 13)
        Me.Label53.TabIndex = 234
        Me.Label53.Text = "Rendimentos do exterior ou de não residentes:"
        '
        'cboAreaComercio
        '
        Me.cboAreaComercio.AccessibleDescription = ""
        Me.cboAreaComercio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAreaComercio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAreaComercio.FormattingEnabled = True
        Me.cboAreaComercio.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboAreaComercio.Location = New System.Drawing.Point(630, 191)
        Me.cboAreaComercio.Name = "cboAreaComercio"
        Me.cboAreaComercio.Size = New System.Drawing.Size(73, 21)
        Me.cboAreaComercio.TabIndex = 231
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(360, 194)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(144, 13)
        Me.Label44.TabIndex = 232
        Me.Label44.Text = "Áreas de livre comércio:"
        '
        'cboZonas
        '
        Me.cboZonas.AccessibleDescription = ""
        Me.cboZonas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZonas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboZonas.FormattingEnabled = True
        Me.cboZonas.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboZonas.Location = New System.Drawing.Point(630, 158)
        Me.cboZonas.Name = "cboZonas"
        Me.cboZonas.Size = New System.Drawing.Size(73, 21)
        Me.cboZonas.TabIndex = 229
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(360, 161)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(238, 13)
        Me.Label45.TabIndex = 230
        Me.Label45.Text = "Zonas de processamento de exportação:"
        '
        'cboCapacitacao
        '
        Me.cboCapacitacao.AccessibleDescription = ""
        Me.cboCapacitacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCapacitacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCapacitacao.FormattingEnabled = True
        Me.cboCapacitacao.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboCapacitacao.Location = New System.Drawing.Point(630, 124)
        Me.cboCapacitacao.Name = "cboCapacitacao"
        Me.cboCapacitacao.Size = New System.Drawing.Size(73, 21)
        Me.cboCapacitacao.TabIndex = 227
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(360, 127)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(266, 13)
        Me.Label46.TabIndex = 228
        Me.Label46.Text = "Capacitação de informática e inclusão digital:"
        '
        'cboPjComercial
        '
        Me.cboPjComercial.AccessibleDescription = ""
        Me.cboPjComercial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPjComercial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPjComercial.FormattingEnabled = True
        Me.cboPjComercial.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboPjComercial.Location = New System.Drawing.Point(630, 91)
        Me.cboPjComercial.Name = "cboPjComercial"
        Me.cboPjComercial.Size = New System.Drawing.Size(73, 21)
        Me.cboPjComercial.TabIndex = 225
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(360, 94)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(154, 13)
        Me.Label47.TabIndex = 226
        Me.Label47.Text = "PJ comercial exportadora:"
        '
        'cboAtivoExterior
        '
        Me.cboAtivoExterior.AccessibleDescription = ""
        Me.cboAtivoExterior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAtivoExterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAtivoExterior.FormattingEnabled = True
        Me.cboAtivoExterior.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboAtivoExterior.Location = New System.Drawing.Point(630, 58)
        Me.cboAtivoExterior.Name = "cboAtivoExterior"
        Me.cboAtivoExterior.Size = New System.Drawing.Size(73, 21)
        Me.cboAtivoExterior.TabIndex = 223
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(360, 61)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(110, 13)
        Me.Label48.TabIndex = 224
        Me.Label48.Text = "Ativos no exterior:"
        '
        'cboDoacao
        '
        Me.cboDoacao.AccessibleDescription = ""
        Me.cboDoacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDoacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDoacao.FormattingEnabled = True
        Me.cboDoacao.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboDoacao.Location = New System.Drawing.Point(281, 355)
        Me.cboDoacao.Name = "cboDoacao"
        Me.cboDoacao.Size = New System.Drawing.Size(73, 21)
        Me.cboDoacao.TabIndex = 221
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(24, 358)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(191, 13)
        Me.Label42.TabIndex = 222
        Me.Label42.Text = "Doações a campanhas eleitorais"
        '
        'cboFinor
        '
        Me.cboFinor.AccessibleDescription = ""
        Me.cboFinor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFinor.FormattingEnabled = True
        Me.cboFinor.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboFinor.Location = New System.Drawing.Point(281, 322)
        Me.cboFinor.Name = "cboFinor"
        Me.cboFinor.Size = New System.Drawing.Size(73, 21)
        Me.cboFinor.TabIndex = 219
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(24, 325)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(148, 13)
        Me.Label43.TabIndex = 220
        Me.Label43.Text = "FINOR/FINAN/FUNRES:"
        '
        'cboEletronicos
        '
        Me.cboEletronicos.AccessibleDescription = ""
        Me.cboEletronicos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEletronicos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEletronicos.FormattingEnabled = True
        Me.cboEletronicos.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboEletronicos.Location = New System.Drawing.Point(281, 288)
        Me.cboEletronicos.Name = "cboEletronicos"
        Me.cboEletronicos.Size = New System.Drawing.Size(73, 21)
        Me.cboEletronicos.TabIndex = 217
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(24, 291)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(239, 13)
        Me.Label38.TabIndex = 218
        Me.Label38.Text = "Com. eletrônicos e tecnologia da inform.:"
        '
        'cboRoyalties
        '
        Me.cboRoyalties.AccessibleDescription = ""
        Me.cboRoyalties.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRoyalties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRoyalties.FormattingEnabled = True
        Me.cboRoyalties.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboRoyalties.Location = New System.Drawing.Point(281, 255)
        Me.cboRoyalties.Name = "cboRoyalties"
        Me.cboRoyalties.Size = New System.Drawing.Size(73, 21)
        Me.cboRoyalties.TabIndex = 215
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(24, 258)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(232, 13)
        Me.Label39.TabIndex = 216
        Me.Label39.Text = "Royalties recebidos do Brasil e exterior:"
        '
        'cboLucroExploracao
        '
        Me.cboLucroExploracao.AccessibleDescription = ""
        Me.cboLucroExploracao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLucroExploracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLucroExploracao.FormattingEnabled = True
        Me.cboLucroExploracao.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboLucroExploracao.Location = New System.Drawing.Point(281, 222)
        Me.cboLucroExploracao.Name = "cboLucroExploracao"
        Me.cboLucroExploracao.Size = New System.Drawing.Size(73, 21)
        Me.cboLucroExploracao.TabIndex = 213
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(24, 225)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(127, 13)
        Me.Label40.TabIndex = 214
        Me.Label40.Text = "Lucro da exploração:"
        '
        'cboAtividadeRural
        '
        Me.cboAtividadeRural.AccessibleDescription = ""
        Me.cboAtividadeRural.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAtividadeRural.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAtividadeRural.FormattingEnabled = True
        Me.cboAtividadeRural.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboAtividadeRural.Location = New System.Drawing.Point(281, 189)
        Me.cboAtividadeRural.Name = "cboAtividadeRural"
        Me.cboAtividadeRural.Size = New System.Drawing.Size(73, 21)
        Me.cboAtividadeRural.TabIndex = 211
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(24, 192)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(93, 13)
        Me.Label41.TabIndex = 212
        Me.Label41.Text = "Atividade rural:"
        '
        'cboParticipacoesExterior
        '
        Me.cboParticipacoesExterior.AccessibleDescription = ""
        Me.cboParticipacoesExterior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboParticipacoesExterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboParticipacoesExterior.FormattingEnabled = True
        Me.cboParticipacoesExterior.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboParticipacoesExterior.Location = New System.Drawing.Point(281, 157)
        Me.cboParticipacoesExterior.Name = "cboParticipacoesExterior"
        Me.cboParticipacoesExterior.Size = New System.Drawing.Size(73, 21)
        Me.cboParticipacoesExterior.TabIndex = 209
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(24, 160)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(152, 13)
        Me.Label36.TabIndex = 210
        Me.Label36.Text = "Participações no exterior:"
        '
        'cboOperacaoExterior
        '
        Me.cboOperacaoExterior.AccessibleDescription = ""
        Me.cboOperacaoExterior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperacaoExterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOperacaoExterior.FormattingEnabled = True
        Me.cboOperacaoExterior.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboOperacaoExterior.Location = New System.Drawing.Point(281, 124)
        Me.cboOperacaoExterior.Name = "cboOperacaoExterior"
        Me.cboOperacaoExterior.Size = New System.Drawing.Size(73, 21)
        Me.cboOperacaoExterior.TabIndex = 207
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(24, 127)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(136, 13)
        Me.Label37.TabIndex = 208
        Me.Label37.Text = "Operações no exterior:"
        '
        'cboAdminFundos
        '
        Me.cboAdminFundos.AccessibleDescription = ""
        Me.cboAdminFundos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAdminFundos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAdminFundos.FormattingEnabled = True
        Me.cboAdminFundos.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboAdminFundos.Location = New System.Drawing.Point(281, 91)
        Me.cboAdminFundos.Name = "cboAdminFundos"
        Me.cboAdminFundos.Size = New System.Drawing.Size(73, 21)
        Me.cboAdminFundos.TabIndex = 205
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(24, 94)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(251, 13)
        Me.Label35.TabIndex = 206
        Me.Label35.Text = "Admin. de fundos/clubes de investimentos:"
        '
        'cboAliquotaCSLL
        '
        Me.cboAliquotaCSLL.AccessibleDescription = ""
        Me.cboAliquotaCSLL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAliquotaCSLL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAliquotaCSLL.FormattingEnabled = True
        Me.cboAliquotaCSLL.Items.AddRange(New Object() {"9%", "15% - 16%", "20% - 21%"})
        Me.cboAliquotaCSLL.Location = New System.Drawing.Point(419, 21)
        Me.cboAliquotaCSLL.Name = "cboAliquotaCSLL"
        Me.cboAliquotaCSLL.Size = New System.Drawing.Size(95, 21)
        Me.cboAliquotaCSLL.TabIndex = 200
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(245, 25)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(168, 13)
        Me.Label34.TabIndex = 203
        Me.Label34.Text = "PJ Sujeita à Alíquota da CSLL de:"
        '
        'cboPartConsorcio
        '
        Me.cboPartConsorcio.AccessibleDescription = ""
        Me.cboPartConsorcio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPartConsorcio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPartConsorcio.FormattingEnabled = True
        Me.cboPartConsorcio.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboPartConsorcio.Location = New System.Drawing.Point(281, 58)
        Me.cboPartConsorcio.Name = "cboPartConsorcio"
        Me.cboPartConsorcio.Size = New System.Drawing.Size(73, 21)
        Me.cboPartConsorcio.TabIndex = 201
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(24, 61)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(178, 13)
        Me.Label33.TabIndex = 202
        Me.Label33.Text = "Part. consórcios de empresas:"
        '
        'txtQtdadeSCP
        '
        Me.txtQtdadeSCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtdadeSCP.Location = New System.Drawing.Point(162, 21)
        Me.txtQtdadeSCP.MaxLength = 4
        Me.txtQtdadeSCP.Name = "txtQtdadeSCP"
        Me.txtQtdadeSCP.Size = New System.Drawing.Size(50, 20)
        Me.txtQtdadeSCP.TabIndex = 185
        Me.txtQtdadeSCP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(24, 25)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(134, 13)
        Me.Label32.TabIndex = 186
        Me.Label32.Text = "Quantidade de SCP da PJ:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cboEntidadeConst)
        Me.TabPage2.Controls.Add(Me.Label63)
        Me.TabPage2.Controls.Add(Me.cboRepnbl)
        Me.TabPage2.Controls.Add(Me.Label62)
        Me.TabPage2.Controls.Add(Me.cboDerex)
        Me.TabPage2.Controls.Add(Me.Label61)
        Me.TabPage2.Controls.Add(Me.cboManaus)
        Me.TabPage2.Controls.Add(Me.Label60)
        Me.TabPage2.Controls.Add(Me.cboPagamentoRemessas)
        Me.TabPage2.Controls.Add(Me.Label59)
        Me.TabPage2.Controls.Add(Me.cboServicosJuros)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.cboRoyaltiesBrasil)
        Me.TabPage2.Controls.Add(Me.Label57)
        Me.TabPage2.Controls.Add(Me.cboPjVendas)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.cboPatrimonial)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.cboIsencaoReducao)
        Me.TabPage2.Controls.Add(Me.Label54)
        Me.TabPage2.Controls.Add(Me.cboPjEnquadrada)
        Me.TabPage2.Controls.Add(Me.Label51)
        Me.TabPage2.Controls.Add(Me.cboTecnologico)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.cboTributracaoFvorecida)
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(738, 387)
        Me.TabPage2.TabIndex = 5
        Me.TabPage2.Text = "Infomações B"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cboEntidadeConst
        '
        Me.cboEntidadeConst.AccessibleDescription = ""
        Me.cboEntidadeConst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEntidadeConst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEntidadeConst.FormattingEnabled = True
        Me.cboEntidadeConst.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboEntidadeConst.Location = New System.Drawing.Point(627, 246)
        Me.cboEntidadeConst.Name = "cboEntidadeConst"
        Me.cboEntidadeConst.Size = New System.Drawing.Size(73, 21)
        Me.cboEntidadeConst.TabIndex = 249
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(357, 230)
        Me.Label63.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(258, 52)
        Me.Label63.TabIndex = 250
        Me.Label63.Text = "A pessoa jurídica é entidade constituinte de grupo multinacional obrigado à entre" & _
            "ga da Declaração País a País, nos termos da instrução normativa RFB nº 1.681/201" & _
            "6?"
        '
        'cboRepnbl
        '
        Me.cboRepnbl.AccessibleDescription = ""
        Me.cboRepnbl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRepnbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRepnbl.FormattingEnabled = True
        Me.cboRepnbl.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboRepnbl.Location = New System.Drawing.Point(627, 174)
        Me.cboRepnbl.Name = "cboRepnbl"
        Me.cboRepnbl.Size = New System.Drawing.Size(73, 21)
        Me.cboRepnbl.TabIndex = 247
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(357, 152)
        Me.Label62.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(247, 65)
        Me.Label62.TabIndex = 248
        Me.Label62.Text = "PJ habilitada no repes, recap, padis, PATVD, reidi, repenec, reicomp, retaero, re" & _
            "cine, resíduos sólidos, recopa, copa do mundo, retid, REPNBL-Redes, reif e olimpí" & _
            "adas:"
        '
        'cboDerex
        '
        Me.cboDerex.AccessibleDescription = ""
        Me.cboDerex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDerex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDerex.FormattingEnabled = True
        Me.cboDerex.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboDerex.Location = New System.Drawing.Point(627, 106)
        Me.cboDerex.Name = "cboDerex"
        Me.cboDerex.Size = New System.Drawing.Size(73, 21)
        Me.cboDerex.TabIndex = 245
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(357, 97)
        Me.Label61.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(245, 39)
        Me.Label61.TabIndex = 246
        Me.Label61.Text = "Declaração sobre utilização dos recursos em moeda estrangeira decorrentes do rece" & _
            "bimento de exportações (DEREX)"
        '
        'cboManaus
        '
        Me.cboManaus.AccessibleDescription = ""
        Me.cboManaus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboManaus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboManaus.FormattingEnabled = True
        Me.cboManaus.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboManaus.Location = New System.Drawing.Point(627, 60)
        Me.cboManaus.Name = "cboManaus"
        Me.cboManaus.Size = New System.Drawing.Size(73, 21)
        Me.cboManaus.TabIndex = 243
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(357, 57)
        Me.Label60.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(229, 26)
        Me.Label60.TabIndex = 244
        Me.Label60.Text = "Pólo industrial de Manaus e Amazônas ocidental:"
        '
        'cboPagamentoRemessas
        '
        Me.cboPagamentoRemessas.AccessibleDescription = ""
        Me.cboPagamentoRemessas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPagamentoRemessas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPagamentoRemessas.FormattingEnabled = True
        Me.cboPagamentoRemessas.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboPagamentoRemessas.Location = New System.Drawing.Point(278, 315)
        Me.cboPagamentoRemessas.Name = "cboPagamentoRemessas"
        Me.cboPagamentoRemessas.Size = New System.Drawing.Size(73, 21)
        Me.cboPagamentoRemessas.TabIndex = 241
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(19, 306)
        Me.Label59.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(256, 39)
        Me.Label59.TabIndex = 242
        Me.Label59.Text = "Pagamentos ou remessas a título de serviços, juros e dividendos a beneficiários d" & _
            "o Brasil e do exterior:"
        '
        'cboServicosJuros
        '
        Me.cboServicosJuros.AccessibleDescription = ""
        Me.cboServicosJuros.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboServicosJuros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboServicosJuros.FormattingEnabled = True
        Me.cboServicosJuros.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboServicosJuros.Location = New System.Drawing.Point(278, 268)
        Me.cboServicosJuros.Name = "cboServicosJuros"
        Me.cboServicosJuros.Size = New System.Drawing.Size(73, 21)
        Me.cboServicosJuros.TabIndex = 239
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(19, 266)
        Me.Label58.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(259, 26)
        Me.Label58.TabIndex = 240
        Me.Label58.Text = "Rendimentos relativos a serviços, juros e dividendos recebidos do Brasil e do ext" & _
            "erior:"
        '
        'cboRoyaltiesBrasil
        '
        Me.cboRoyaltiesBrasil.AccessibleDescription = ""
        Me.cboRoyaltiesBrasil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRoyaltiesBrasil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRoyaltiesBrasil.FormattingEnabled = True
        Me.cboRoyaltiesBrasil.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboRoyaltiesBrasil.Location = New System.Drawing.Point(278, 227)
        Me.cboRoyaltiesBrasil.Name = "cboRoyaltiesBrasil"
        Me.cboRoyaltiesBrasil.Size = New System.Drawing.Size(73, 21)
        Me.cboRoyaltiesBrasil.TabIndex = 237
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(19, 225)
        Me.Label57.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(254, 26)
        Me.Label57.TabIndex = 238
        Me.Label57.Text = "Royalties pagos e beneficíarios do Brasil e exterior:"
        '
        'cboPjVendas
        '
        Me.cboPjVendas.AccessibleDescription = ""
        Me.cboPjVendas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPjVendas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPjVendas.FormattingEnabled = True
        Me.cboPjVendas.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboPjVendas.Location = New System.Drawing.Point(278, 185)
        Me.cboPjVendas.Name = "cboPjVendas"
        Me.cboPjVendas.Size = New System.Drawing.Size(73, 21)
        Me.cboPjVendas.TabIndex = 235
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(19, 176)
        Me.Label56.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(237, 39)
        Me.Label56.TabIndex = 236
        Me.Label56.Text = "PJ efetuou vendas a empresa comercial exportada com fim específico de exportação:"
        '
        'cboPatrimonial
        '
        Me.cboPatrimonial.AccessibleDescription = ""
        Me.cboPatrimonial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPatrimonial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPatrimonial.FormattingEnabled = True
        Me.cboPatrimonial.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboPatrimonial.Location = New System.Drawing.Point(278, 138)
        Me.cboPatrimonial.Name = "cboPatrimonial"
        Me.cboPatrimonial.Size = New System.Drawing.Size(73, 21)
        Me.cboPatrimonial.TabIndex = 233
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(19, 135)
        Me.Label55.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(225, 26)
        Me.Label55.TabIndex = 234
        Me.Label55.Text = "Participação avaliada pelo método de equivalência patrimonial:"
        '
        'cboIsencaoReducao
        '
        Me.cboIsencaoReducao.AccessibleDescription = ""
        Me.cboIsencaoReducao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIsencaoReducao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIsencaoReducao.FormattingEnabled = True
        Me.cboIsencaoReducao.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboIsencaoReducao.Location = New System.Drawing.Point(278, 100)
        Me.cboIsencaoReducao.Name = "cboIsencaoReducao"
        Me.cboIsencaoReducao.Size = New System.Drawing.Size(73, 21)
        Me.cboIsencaoReducao.TabIndex = 231
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(19, 97)
        Me.Label54.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(223, 26)
        Me.Label54.TabIndex = 232
        Me.Label54.Text = "Isenção e redução do imp. para lucro presumido:"
        '
        'cboPjEnquadrada
        '
        Me.cboPjEnquadrada.AccessibleDescription = ""
        Me.cboPjEnquadrada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPjEnquadrada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPjEnquadrada.FormattingEnabled = True
        Me.cboPjEnquadrada.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboPjEnquadrada.Location = New System.Drawing.Point(278, 60)
        Me.cboPjEnquadrada.Name = "cboPjEnquadrada"
        Me.cboPjEnquadrada.Size = New System.Drawing.Size(73, 21)
        Me.cboPjEnquadrada.TabIndex = 229
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(19, 57)
        Me.Label51.MaximumSize = New System.Drawing.Size(250, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(238, 26)
        Me.Label51.TabIndex = 230
        Me.Label51.Text = "PJ enquadrada nos artigos 48  ou 49 da IN RFN nº 1.312/2012:"
        '
        'cboTecnologico
        '
        Me.cboTecnologico.AccessibleDescription = ""
        Me.cboTecnologico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTecnologico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTecnologico.FormattingEnabled = True
        Me.cboTecnologico.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboTecnologico.Location = New System.Drawing.Point(625, 22)
        Me.cboTecnologico.Name = "cboTecnologico"
        Me.cboTecnologico.Size = New System.Drawing.Size(73, 21)
        Me.cboTecnologico.TabIndex = 242
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(355, 19)
        Me.Label49.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(244, 26)
        Me.Label49.TabIndex = 228
        Me.Label49.Text = "Inovação tecnológica e desenvolvimento tecnológico:"
        '
        'cboTributracaoFvorecida
        '
        Me.cboTributracaoFvorecida.AccessibleDescription = ""
        Me.cboTributracaoFvorecida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTributracaoFvorecida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTributracaoFvorecida.FormattingEnabled = True
        Me.cboTributracaoFvorecida.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboTributracaoFvorecida.Location = New System.Drawing.Point(278, 22)
        Me.cboTributracaoFvorecida.Name = "cboTributracaoFvorecida"
        Me.cboTributracaoFvorecida.Size = New System.Drawing.Size(73, 21)
        Me.cboTributracaoFvorecida.TabIndex = 225
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(19, 19)
        Me.Label50.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(260, 26)
        Me.Label50.TabIndex = 226
        Me.Label50.Text = "Operações com pessoa vinculada/interposta pessoa/país com tribulação favorecida:"
        '
        'reg0021
        '
        Me.reg0021.Controls.Add(Me.cboJogosOlimpicos)
        Me.reg0021.Controls.Add(Me.Label79)
        Me.reg0021.Controls.Add(Me.cboReif)
        Me.reg0021.Controls.Add(Me.Label78)
        Me.reg0021.Controls.Add(Me.cboRedes)
        Me.reg0021.Controls.Add(Me.Label77)
        Me.reg0021.Controls.Add(Me.cboRetid)
        Me.reg0021.Controls.Add(Me.Label76)
        Me.reg0021.Controls.Add(Me.cboFifa)
        Me.reg0021.Controls.Add(Me.Label75)
        Me.reg0021.Controls.Add(Me.cboRecopa)
        Me.reg0021.Controls.Add(Me.Label74)
        Me.reg0021.Controls.Add(Me.cboResiduosSolidos)
        Me.reg0021.Controls.Add(Me.Label73)
        Me.reg0021.Controls.Add(Me.cboRecine)
        Me.reg0021.Controls.Add(Me.Label72)
        Me.reg0021.Controls.Add(Me.cboRetaero)
        Me.reg0021.Controls.Add(Me.Label71)
        Me.reg0021.Controls.Add(Me.cboReicomp)
        Me.reg0021.Controls.Add(Me.Label70)
        Me.reg0021.Controls.Add(Me.cboRepenec)
        Me.reg0021.Controls.Add(Me.Label69)
        Me.reg0021.Controls.Add(Me.cboReidi)
        Me.reg0021.Controls.Add(Me.Label68)
        Me.reg0021.Controls.Add(Me.cboPatvd)
        Me.reg0021.Controls.Add(Me.Label67)
        Me.reg0021.Controls.Add(Me.cboPadis)
        Me.reg0021.Controls.Add(Me.Label66)
        Me.reg0021.Controls.Add(Me.cboRecap)
        Me.reg0021.Controls.Add(Me.Label65)
        Me.reg0021.Controls.Add(Me.cboRepes)
        Me.reg0021.Controls.Add(Me.Label64)
        Me.reg0021.Location = New System.Drawing.Point(4, 22)
        Me.reg0021.Name = "reg0021"
        Me.reg0021.Padding = New System.Windows.Forms.Padding(3)
        Me.reg0021.Size = New System.Drawing.Size(758, 425)
        Me.reg0021.TabIndex = 4
        Me.reg0021.Text = "Reg 0021"
        Me.reg0021.UseVisualStyleBackColor = True
        '
        'cboJogosOlimpicos
        '
        Me.cboJogosOlimpicos.AccessibleDescription = ""
        Me.cboJogosOlimpicos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJogosOlimpicos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboJogosOlimpicos.FormattingEnabled = True
        Me.cboJogosOlimpicos.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboJogosOlimpicos.Location = New System.Drawing.Point(673, 372)
        Me.cboJogosOlimpicos.Name = "cboJogosOlimpicos"
        Me.cboJogosOlimpicos.Size = New System.Drawing.Size(73, 21)
        Me.cboJogosOlimpicos.TabIndex = 281
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(356, 356)
        Me.Label79.MaximumSize = New System.Drawing.Size(320, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(314, 52)
        Me.Label79.TabIndex = 282
        Me.Label79.Text = "Habilitada para fins de fruição dos benefícios fiscais, reativos à realização no " & _
            "Brasil, dos Jogos Olímpicos de 2016 e dos Jogos Paraolímpicos de 2016, de que tr" & _
            "ata a lei nº 12.780, de 2013"
        '
        'cboReif
        '
        Me.cboReif.AccessibleDescription = ""
        Me.cboReif.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReif.FormattingEnabled = True
        Me.cboReif.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboReif.Location = New System.Drawing.Point(674, 316)
        Me.cboReif.Name = "cboReif"
        Me.cboReif.Size = New System.Drawing.Size(73, 21)
        Me.cboReif.TabIndex = 279
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(357, 313)
        Me.Label78.MaximumSize = New System.Drawing.Size(320, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(313, 26)
        Me.Label78.TabIndex = 280
        Me.Label78.Text = "Regime especial de incentivo ao desenvolvimento da inflaestrutura da indústria de" & _
            " fertilizantes (REIF):"
        '
        'cboRedes
        '
        Me.cboRedes.AccessibleDescription = ""
        Me.cboRedes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRedes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRedes.FormattingEnabled = True
        Me.cboRedes.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboRedes.Location = New System.Drawing.Point(672, 268)
        Me.cboRedes.Name = "cboRedes"
        Me.cboRedes.Size = New System.Drawing.Size(73, 21)
        Me.cboRedes.TabIndex = 277
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(355, 259)
        Me.Label77.MaximumSize = New System.Drawing.Size(320, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(309, 39)
        Me.Label77.TabIndex = 278
        Me.Label77.Text = "Regime especial de tributação do programa nacional de banda larga para implantação" & _
            " de redes de telecomunicações (REPNBL-Redes):"
        '
        'cboRetid
        '
        Me.cboRetid.AccessibleDescription = ""
        Me.cboRetid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRetid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRetid.FormattingEnabled = True
        Me.cboRetid.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboRetid.Location = New System.Drawing.Point(672, 227)
        Me.cboRetid.Name = "cboRetid"
        Me.cboRetid.Size = New System.Drawing.Size(73, 21)
        Me.cboRetid.TabIndex = 275
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(355, 224)
        Me.Label76.MaximumSize = New System.Drawing.Size(320, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(299, 26)
        Me.Label76.TabIndex = 276
        Me.Label76.Text = "Regime especial tributário para indústria de defesa (Retid):"
        '
        'cboFifa
        '
        Me.cboFifa.AccessibleDescription = ""
        Me.cboFifa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFifa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFifa.FormattingEnabled = True
        Me.cboFifa.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboFifa.Location = New System.Drawing.Point(672, 172)
        Me.cboFifa.Name = "cboFifa"
        Me.cboFifa.Size = New System.Drawing.Size(73, 21)
        Me.cboFifa.TabIndex = 273
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(355, 150)
        Me.Label75.MaximumSize = New System.Drawing.Size(320, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(320, 65)
        Me.Label75.TabIndex = 274
        Me.Label75.Text = resources.GetString("Label75.Text")
        '
        'cboRecopa
        '
        Me.cboRecopa.AccessibleDescription = ""
        Me.cboRecopa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecopa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRecopa.FormattingEnabled = True
        Me.cboRecopa.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboRecopa.Location = New System.Drawing.Point(672, 109)
        Me.cboRecopa.Name = "cboRecopa"
        Me.cboRecopa.Size = New System.Drawing.Size(73, 21)
        Me.cboRecopa.TabIndex = 271
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(355, 100)
        Me.Label74.MaximumSize = New System.Drawing.Size(320, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(305, 39)
        Me.Label74.TabIndex = 272
        Me.Label74.Text = "Regime especial de tributação para construção, ampliação, reforma ou modernizaçã" & _
            "o de estádios de futebol (Recopa):"
        '
        'cboResiduosSolidos
        '
        Me.cboResiduosSolidos.AccessibleDescription = ""
        Me.cboResiduosSolidos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResiduosSolidos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboResiduosSolidos.FormattingEnabled = True
        Me.cboResiduosSolidos.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboResiduosSolidos.Location = New System.Drawing.Point(672, 58)
        Me.cboResiduosSolidos.Name = "cboResiduosSolidos"
        Me.cboResiduosSolidos.Size = New System.Drawing.Size(73, 21)
        Me.cboResiduosSolidos.TabIndex = 269
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(355, 49)
        Me.Label73.MaximumSize = New System.Drawing.Size(320, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(318, 39)
        Me.Label73.TabIndex = 270
        Me.Label73.Text = "Estabelecimentos industriais façam jus a crédito presumido do IPI na aquisição de " & _
            "resíduos sólidos, de que trata a Lei nº 12.375, de 30/12/2010"
        '
        'cboRecine
        '
        Me.cboRecine.AccessibleDescription = ""
        Me.cboRecine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRecine.FormattingEnabled = True
        Me.cboRecine.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboRecine.Location = New System.Drawing.Point(672, 19)
        Me.cboRecine.Name = "cboRecine"
        Me.cboRecine.Size = New System.Drawing.Size(73, 21)
        Me.cboRecine.TabIndex = 267
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(355, 16)
        Me.Label72.MaximumSize = New System.Drawing.Size(320, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(311, 26)
        Me.Label72.TabIndex = 268
        Me.Label72.Text = "Regime especial de tributação para desenvolvimento da atividade de exibição cinem" & _
            "atográfica (Recine):"
        '
        'cboRetaero
        '
        Me.cboRetaero.AccessibleDescription = ""
        Me.cboRetaero.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRetaero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRetaero.FormattingEnabled = True
        Me.cboRetaero.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboRetaero.Location = New System.Drawing.Point(276, 374)
        Me.cboRetaero.Name = "cboRetaero"
        Me.cboRetaero.Size = New System.Drawing.Size(73, 21)
        Me.cboRetaero.TabIndex = 265
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(6, 371)
        Me.Label71.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(257, 26)
        Me.Label71.TabIndex = 266
        Me.Label71.Text = "Regime especial para indústria Aeronáutica Brasileira (Retaero):"
        '
        'cboReicomp
        '
        Me.cboReicomp.AccessibleDescription = ""
        Me.cboReicomp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReicomp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReicomp.FormattingEnabled = True
        Me.cboReicomp.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboReicomp.Location = New System.Drawing.Point(276, 331)
        Me.cboReicomp.Name = "cboReicomp"
        Me.cboReicomp.Size = New System.Drawing.Size(73, 21)
        Me.cboReicomp.TabIndex = 263
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(6, 322)
        Me.Label70.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(216, 39)
        Me.Label70.TabIndex = 264
        Me.Label70.Text = "Regime especial de incentivo a computadores para uso educacional (Reicomp):"
        '
        'cboRepenec
        '
        Me.cboRepenec.AccessibleDescription = ""
        Me.cboRepenec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRepenec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRepenec.FormattingEnabled = True
        Me.cboRepenec.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboRepenec.Location = New System.Drawing.Point(276, 275)
        Me.cboRepenec.Name = "cboRepenec"
        Me.cboRepenec.Size = New System.Drawing.Size(73, 21)
        Me.cboRepenec.TabIndex = 261
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(6, 259)
        Me.Label69.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(230, 52)
        Me.Label69.TabIndex = 262
        Me.Label69.Text = "Regime especial de incentivos para desenvolvimento da infraestrutura da indústria" & _
            " petrolífera das regiões Norte, Nordeste e Centro-Oeste (Repenec):"
        '
        'cboReidi
        '
        Me.cboReidi.AccessibleDescription = ""
        Me.cboReidi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReidi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReidi.FormattingEnabled = True
        Me.cboReidi.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboReidi.Location = New System.Drawing.Point(276, 224)
        Me.cboReidi.Name = "cboReidi"
        Me.cboReidi.Size = New System.Drawing.Size(73, 21)
        Me.cboReidi.TabIndex = 259
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(6, 221)
        Me.Label68.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(244, 26)
        Me.Label68.TabIndex = 260
        Me.Label68.Text = "Regime especial de incentivos para desenvolvimento da infraestrutura (Reidi);"
        '
        'cboPatvd
        '
        Me.cboPatvd.AccessibleDescription = ""
        Me.cboPatvd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPatvd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPatvd.FormattingEnabled = True
        Me.cboPatvd.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboPatvd.Location = New System.Drawing.Point(276, 177)
        Me.cboPatvd.Name = "cboPatvd"
        Me.cboPatvd.Size = New System.Drawing.Size(73, 21)
        Me.cboPatvd.TabIndex = 257
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(6, 168)
        Me.Label67.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(247, 39)
        Me.Label67.TabIndex = 258
        Me.Label67.Text = "Programa de apoio ao desenvolvimento tecnológico da indústria de equipamentos par" & _
            "a TV digital (PATVD):"
        '
        'cboPadis
        '
        Me.cboPadis.AccessibleDescription = ""
        Me.cboPadis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPadis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPadis.FormattingEnabled = True
        Me.cboPadis.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboPadis.Location = New System.Drawing.Point(276, 126)
        Me.cboPadis.Name = "cboPadis"
        Me.cboPadis.Size = New System.Drawing.Size(73, 21)
        Me.cboPadis.TabIndex = 255
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(6, 117)
        Me.Label66.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(257, 39)
        Me.Label66.TabIndex = 256
        Me.Label66.Text = "Programa de apoio ao desenvolvimento tecnológico da indústria de semicondutores (" & _
            "Padis):"
        '
        'cboRecap
        '
        Me.cboRecap.AccessibleDescription = ""
        Me.cboRecap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRecap.FormattingEnabled = True
        Me.cboRecap.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboRecap.Location = New System.Drawing.Point(276, 74)
        Me.cboRecap.Name = "cboRecap"
        Me.cboRecap.Size = New System.Drawing.Size(73, 21)
        Me.cboRecap.TabIndex = 253
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(6, 65)
        Me.Label65.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(247, 39)
        Me.Label65.TabIndex = 254
        Me.Label65.Text = "Regime especial de aquisição de bens de capital para empresas exportadoras (Recap" & _
            ");"
        '
        'cboRepes
        '
        Me.cboRepes.AccessibleDescription = ""
        Me.cboRepes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRepes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRepes.FormattingEnabled = True
        Me.cboRepes.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cboRepes.Location = New System.Drawing.Point(276, 25)
        Me.cboRepes.Name = "cboRepes"
        Me.cboRepes.Size = New System.Drawing.Size(73, 21)
        Me.cboRepes.TabIndex = 251
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(6, 16)
        Me.Label64.MaximumSize = New System.Drawing.Size(260, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(242, 39)
        Me.Label64.TabIndex = 252
        Me.Label64.Text = "Regime especial de tributação para plataforma de exportação de serviços de tecnol" & _
            "ogia da informação (Repes):"
        '
        'reg0030
        '
        Me.reg0030.Controls.Add(Me.txtEmail)
        Me.reg0030.Controls.Add(Me.Label103)
        Me.reg0030.Controls.Add(Me.txtCompl)
        Me.reg0030.Controls.Add(Me.Label102)
        Me.reg0030.Controls.Add(Me.txtCodigoCnae)
        Me.reg0030.Controls.Add(Me.txtCodigoNaturezaJuridica)
        Me.reg0030.Controls.Add(Me.txtReg30DDD)
        Me.reg0030.Controls.Add(Me.txtFoneReg30)
        Me.reg0030.Controls.Add(Me.Label89)
        Me.reg0030.Controls.Add(Me.Label85)
        Me.reg0030.Controls.Add(Me.txtCEP)
        Me.reg0030.Controls.Add(Me.txtBairro)
        Me.reg0030.Controls.Add(Me.Label86)
        Me.reg0030.Controls.Add(Me.txtNumero)
        Me.reg0030.Controls.Add(Me.Label87)
        Me.reg0030.Controls.Add(Me.txtLogradouro)
        Me.reg0030.Controls.Add(Me.Label88)
        Me.reg0030.Controls.Add(Me.Label84)
        Me.reg0030.Controls.Add(Me.txtSigla)
        Me.reg0030.Controls.Add(Me.Label83)
        Me.reg0030.Controls.Add(Me.txtEstado)
        Me.reg0030.Controls.Add(Me.txtMunicipio)
        Me.reg0030.Controls.Add(Me.Label82)
        Me.reg0030.Controls.Add(Me.txtIbge)
        Me.reg0030.Controls.Add(Me.btPesqIbge)
        Me.reg0030.Controls.Add(Me.btLimpaIbge)
        Me.reg0030.Controls.Add(Me.txtCnae)
        Me.reg0030.Controls.Add(Me.Label80)
        Me.reg0030.Controls.Add(Me.txtIdCnae)
        Me.reg0030.Controls.Add(Me.btnPesqCnae)
        Me.reg0030.Controls.Add(Me.btnLimparCnae)
        Me.reg0030.Controls.Add(Me.txtNaturezaJuridica)
        Me.reg0030.Controls.Add(Me.Label81)
        Me.reg0030.Controls.Add(Me.txtIdNaturezaJuridica)
        Me.reg0030.Controls.Add(Me.btPesNaturezaJuridica)
        Me.reg0030.Controls.Add(Me.btLimparNaturezaJuridica)
        Me.reg0030.Location = New System.Drawing.Point(4, 22)
        Me.reg0030.Name = "reg0030"
        Me.reg0030.Padding = New System.Windows.Forms.Padding(3)
        Me.reg0030.Size = New System.Drawing.Size(758, 425)
        Me.reg0030.TabIndex = 2
        Me.reg0030.Text = "Reg 0030"
        Me.reg0030.UseVisualStyleBackColor = True
        '
        'txtCodigoCnae
        '
        Me.txtCodigoCnae.AccessibleDescription = ""
        Me.txtCodigoCnae.Enabled = False
        Me.txtCodigoCnae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoCnae.Location = New System.Drawing.Point(702, 59)
        Me.txtCodigoCnae.Name = "txtCodigoCnae"
        Me.txtCodigoCnae.ReadOnly = True
        Me.txtCodigoCnae.Size = New System.Drawing.Size(50, 20)
        Me.txtCodigoCnae.TabIndex = 200
        Me.txtCodigoCnae.TabStop = False
        Me.txtCodigoCnae.Visible = False
        '
        'txtCodigoNaturezaJuridica
        '
        Me.txtCodigoNaturezaJuridica.AccessibleDescription = ""
        Me.txtCodigoNaturezaJuridica.Enabled = False
        Me.txtCodigoNaturezaJuridica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoNaturezaJuridica.Location = New System.Drawing.Point(702, 25)
        Me.txtCodigoNaturezaJuridica.Name = "txtCodigoNaturezaJuridica"
        Me.txtCodigoNaturezaJuridica.ReadOnly = True
        Me.txtCodigoNaturezaJuridica.Size = New System.Drawing.Size(50, 20)
        Me.txtCodigoNaturezaJuridica.TabIndex = 199
        Me.txtCodigoNaturezaJuridica.TabStop = False
        Me.txtCodigoNaturezaJuridica.Visible = False
        '
        'txtReg30DDD
        '
        Me.txtReg30DDD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReg30DDD.Location = New System.Drawing.Point(515, 249)
        Me.txtReg30DDD.MaxLength = 20
        Me.txtReg30DDD.Name = "txtReg30DDD"
        Me.txtReg30DDD.Size = New System.Drawing.Size(45, 20)
        Me.txtReg30DDD.TabIndex = 198
        '
        'txtFoneReg30
        '
        Me.txtFoneReg30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFoneReg30.Location = New System.Drawing.Point(563, 249)
        Me.txtFoneReg30.MaxLength = 20
        Me.txtFoneReg30.Name = "txtFoneReg30"
        Me.txtFoneReg30.Size = New System.Drawing.Size(100, 20)
        Me.txtFoneReg30.TabIndex = 199
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(460, 252)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(52, 13)
        Me.Label89.TabIndex = 197
        Me.Label89.Text = "Telefone:"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(568, 219)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(31, 13)
        Me.Label85.TabIndex = 195
        Me.Label85.Text = "CEP:"
        '
        'txtCEP
        '
        Me.txtCEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCEP.Location = New System.Drawing.Point(609, 215)
        Me.txtCEP.Mask = "##.###-###"
        Me.txtCEP.Name = "txtCEP"
        Me.txtCEP.Size = New System.Drawing.Size(100, 20)
        Me.txtCEP.TabIndex = 192
        Me.txtCEP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCEP.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtBairro
        '
        Me.txtBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairro.Location = New System.Drawing.Point(178, 214)
        Me.txtBairro.MaxLength = 50
        Me.txtBairro.Multiline = True
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.Size = New System.Drawing.Size(373, 22)
        Me.txtBairro.TabIndex = 191
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(138, 219)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(37, 13)
        Me.Label86.TabIndex = 194
        Me.Label86.Text = "Bairro:"
        '
        'txtNumero
        '
        Me.txtNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(55, 214)
        Me.txtNumero.MaxLength = 6
        Me.txtNumero.Multiline = True
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(66, 22)
        Me.txtNumero.TabIndex = 190
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(26, 219)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(22, 13)
        Me.Label87.TabIndex = 193
        Me.Label87.Text = "Nº:"
        '
        'txtLogradouro
        '
        Me.txtLogradouro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogradouro.Location = New System.Drawing.Point(90, 180)
        Me.txtLogradouro.MaxLength = 150
        Me.txtLogradouro.Multiline = True
        Me.txtLogradouro.Name = "txtLogradouro"
        Me.txtLogradouro.Size = New System.Drawing.Size(644, 22)
        Me.txtLogradouro.TabIndex = 189
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(23, 183)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(64, 13)
        Me.Label88.TabIndex = 192
        Me.Label88.Text = "Logradouro:"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(365, 136)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(33, 13)
        Me.Label84.TabIndex = 187
        Me.Label84.Text = "Sigla:"
        '
        'txtSigla
        '
        Me.txtSigla.AccessibleDescription = ""
        Me.txtSigla.Enabled = False
        Me.txtSigla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSigla.Location = New System.Drawing.Point(404, 133)
        Me.txtSigla.Name = "txtSigla"
        Me.txtSigla.ReadOnly = True
        Me.txtSigla.Size = New System.Drawing.Size(66, 20)
        Me.txtSigla.TabIndex = 186
        Me.txtSigla.TabStop = False
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(23, 136)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(43, 13)
        Me.Label83.TabIndex = 185
        Me.Label83.Text = "Estado:"
        '
        'txtEstado
        '
        Me.txtEstado.AccessibleDescription = ""
        Me.txtEstado.Enabled = False
        Me.txtEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstado.Location = New System.Drawing.Point(72, 133)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.ReadOnly = True
        Me.txtEstado.Size = New System.Drawing.Size(277, 20)
        Me.txtEstado.TabIndex = 184
        Me.txtEstado.TabStop = False
        '
        'txtMunicipio
        '
        Me.txtMunicipio.AccessibleDescription = ""
        Me.txtMunicipio.Enabled = False
        Me.txtMunicipio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMunicipio.Location = New System.Drawing.Point(265, 96)
        Me.txtMunicipio.Name = "txtMunicipio"
        Me.txtMunicipio.ReadOnly = True
        Me.txtMunicipio.Size = New System.Drawing.Size(432, 20)
        Me.txtMunicipio.TabIndex = 182
        Me.txtMunicipio.TabStop = False
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(23, 99)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(113, 13)
        Me.Label82.TabIndex = 183
        Me.Label82.Text = "Cód Município (IBGE):"
        '
        'txtIbge
        '
        Me.txtIbge.AccessibleDescription = ""
        Me.txtIbge.Enabled = False
        Me.txtIbge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIbge.Location = New System.Drawing.Point(138, 96)
        Me.txtIbge.MaxLength = 4
        Me.txtIbge.Name = "txtIbge"
        Me.txtIbge.Size = New System.Drawing.Size(59, 20)
        Me.txtIbge.TabIndex = 179
        Me.txtIbge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btPesqIbge
        '
        Me.btPesqIbge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqIbge.Image = My.Resources.Resources.search1
        Me.btPesqIbge.Location = New System.Drawing.Point(205, 93)
        Me.btPesqIbge.Name = "btPesqIbge"
        Me.btPesqIbge.Size = New System.Drawing.Size(24, 24)
        Me.btPesqIbge.TabIndex = 180
        Me.btPesqIbge.UseVisualStyleBackColor = True
        '
        'btLimpaIbge
        '
        Me.btLimpaIbge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimpaIbge.Image = My.Resources.Resources.remove1
        Me.btLimpaIbge.Location = New System.Drawing.Point(235, 94)
        Me.btLimpaIbge.Name = "btLimpaIbge"
        Me.btLimpaIbge.Size = New System.Drawing.Size(24, 24)
        Me.btLimpaIbge.TabIndex = 181
        Me.btLimpaIbge.UseVisualStyleBackColor = True
        '
        'txtCnae
        '
        Me.txtCnae.AccessibleDescription = ""
        Me.txtCnae.Enabled = False
        Me.txtCnae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCnae.Location = New System.Drawing.Point(265, 59)
        Me.txtCnae.Name = "txtCnae"
        Me.txtCnae.ReadOnly = True
        Me.txtCnae.Size = New System.Drawing.Size(432, 20)
        Me.txtCnae.TabIndex = 176
        Me.txtCnae.TabStop = False
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(23, 62)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(69, 13)
        Me.Label80.TabIndex = 178
        Me.Label80.Text = "CNAE-Fiscal:"
        '
        'txtIdCnae
        '
        Me.txtIdCnae.AccessibleDescription = ""
        Me.txtIdCnae.Enabled = False
        Me.txtIdCnae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdCnae.Location = New System.Drawing.Point(138, 59)
        Me.txtIdCnae.MaxLength = 4
        Me.txtIdCnae.Name = "txtIdCnae"
        Me.txtIdCnae.Size = New System.Drawing.Size(59, 20)
        Me.txtIdCnae.TabIndex = 173
        Me.txtIdCnae.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesqCnae
        '
        Me.btnPesqCnae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqCnae.Image = My.Resources.Resources.search1
        Me.btnPesqCnae.Location = New System.Drawing.Point(205, 56)
        Me.btnPesqCnae.Name = "btnPesqCnae"
        Me.btnPesqCnae.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqCnae.TabIndex = 174
        Me.btnPesqCnae.UseVisualStyleBackColor = True
        '
        'btnLimparCnae
        '
        Me.btnLimparCnae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimparCnae.Image = My.Resources.Resources.remove1
        Me.btnLimparCnae.Location = New System.Drawing.Point(235, 57)
        Me.btnLimparCnae.Name = "btnLimparCnae"
        Me.btnLimparCnae.Size = New System.Drawing.Size(24, 24)
        Me.btnLimparCnae.TabIndex = 175
        Me.btnLimparCnae.UseVisualStyleBackColor = True
        '
        'txtNaturezaJuridica
        '
        Me.txtNaturezaJuridica.AccessibleDescription = ""
        Me.txtNaturezaJuridica.Enabled = False
        Me.txtNaturezaJuridica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNaturezaJuridica.Location = New System.Drawing.Point(265, 24)
        Me.txtNaturezaJuridica.Name = "txtNaturezaJuridica"
        Me.txtNaturezaJuridica.ReadOnly = True
        Me.txtNaturezaJuridica.Size = New System.Drawing.Size(432, 20)
        Me.txtNaturezaJuridica.TabIndex = 172
        Me.txtNaturezaJuridica.TabStop = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(23, 27)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(91, 13)
        Me.Label81.TabIndex = 177
        Me.Label81.Text = "Natureza jurídica:"
        '
        'txtIdNaturezaJuridica
        '
        Me.txtIdNaturezaJuridica.AccessibleDescription = "Código Natureza Jurídica"
        Me.txtIdNaturezaJuridica.Enabled = False
        Me.txtIdNaturezaJuridica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdNaturezaJuridica.Location = New System.Drawing.Point(138, 24)
        Me.txtIdNaturezaJuridica.MaxLength = 4
        Me.txtIdNaturezaJuridica.Name = "txtIdNaturezaJuridica"
        Me.txtIdNaturezaJuridica.Size = New System.Drawing.Size(59, 20)
        Me.txtIdNaturezaJuridica.TabIndex = 169
        Me.txtIdNaturezaJuridica.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btPesNaturezaJuridica
        '
        Me.btPesNaturezaJuridica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesNaturezaJuridica.Image = My.Resources.Resources.search1
        Me.btPesNaturezaJuridica.Location = New System.Drawing.Point(205, 21)
        Me.btPesNaturezaJuridica.Name = "btPesNaturezaJuridica"
        Me.btPesNaturezaJuridica.Size = New System.Drawing.Size(24, 24)
        Me.btPesNaturezaJuridica.TabIndex = 170
        Me.btPesNaturezaJuridica.UseVisualStyleBackColor = True
        '
        'btLimparNaturezaJuridica
        '
        Me.btLimparNaturezaJuridica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparNaturezaJuridica.Image = My.Resources.Resources.remove1
        Me.btLimparNaturezaJuridica.Location = New System.Drawing.Point(235, 21)
        Me.btLimparNaturezaJuridica.Name = "btLimparNaturezaJuridica"
        Me.btLimparNaturezaJuridica.Size = New System.Drawing.Size(24, 24)
        Me.btLimparNaturezaJuridica.TabIndex = 171
        Me.btLimparNaturezaJuridica.UseVisualStyleBackColor = True
        '
        'reg0930
        '
        Me.reg0930.Controls.Add(Me.gbDetalhe)
        Me.reg0930.Controls.Add(Me.dgvSignatario)
        Me.reg0930.Location = New System.Drawing.Point(4, 22)
        Me.reg0930.Name = "reg0930"
        Me.reg0930.Padding = New System.Windows.Forms.Padding(3)
        Me.reg0930.Size = New System.Drawing.Size(758, 425)
        Me.reg0930.TabIndex = 3
        Me.reg0930.Text = "Reg 0930"
        Me.reg0930.UseVisualStyleBackColor = True
        '
        'gbDetalhe
        '
        Me.gbDetalhe.Controls.Add(Me.txtQualificacao)
        Me.gbDetalhe.Controls.Add(Me.Label93)
        Me.gbDetalhe.Controls.Add(Me.txtCodigo)
        Me.gbDetalhe.Controls.Add(Me.Label92)
        Me.gbDetalhe.Controls.Add(Me.txtCRC)
        Me.gbDetalhe.Controls.Add(Me.Label91)
        Me.gbDetalhe.Controls.Add(Me.txtCPF)
        Me.gbDetalhe.Controls.Add(Me.Label90)
        Me.gbDetalhe.Controls.Add(Me.btDel)
        Me.gbDetalhe.Controls.Add(Me.btAdd)
        Me.gbDetalhe.Controls.Add(Me.txtSignatario)
        Me.gbDetalhe.Controls.Add(Me.Label1)
        Me.gbDetalhe.Controls.Add(Me.txtIdSignatario)
        Me.gbDetalhe.Controls.Add(Me.btPesqSignatario)
        Me.gbDetalhe.Controls.Add(Me.btLimparSignatario)
        Me.gbDetalhe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDetalhe.Location = New System.Drawing.Point(11, 232)
        Me.gbDetalhe.Name = "gbDetalhe"
        Me.gbDetalhe.Size = New System.Drawing.Size(738, 119)
        Me.gbDetalhe.TabIndex = 197
        Me.gbDetalhe.TabStop = False
        Me.gbDetalhe.Text = "Detalhes"
        '
        'txtQualificacao
        '
        Me.txtQualificacao.Enabled = False
        Me.txtQualificacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQualificacao.Location = New System.Drawing.Point(291, 83)
        Me.txtQualificacao.MaxLength = 7
        Me.txtQualificacao.Name = "txtQualificacao"
        Me.txtQualificacao.Size = New System.Drawing.Size(302, 20)
        Me.txtQualificacao.TabIndex = 197
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(219, 87)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(69, 13)
        Me.Label93.TabIndex = 198
        Me.Label93.Text = "Qualificação:"
        '
        'txtCodigo
        '
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(98, 83)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(100, 20)
        Me.txtCodigo.TabIndex = 195
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(3, 87)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(92, 13)
        Me.Label92.TabIndex = 196
        Me.Label92.Text = "Código Assinante:"
        '
        'txtCRC
        '
        Me.txtCRC.Enabled = False
        Me.txtCRC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRC.Location = New System.Drawing.Point(213, 56)
        Me.txtCRC.MaxLength = 7
        Me.txtCRC.Name = "txtCRC"
        Me.txtCRC.Size = New System.Drawing.Size(142, 20)
        Me.txtCRC.TabIndex = 193
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(173, 60)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(32, 13)
        Me.Label91.TabIndex = 194
        Me.Label91.Text = "CRC:"
        '
        'txtCPF
        '
        Me.txtCPF.AccessibleDescription = "CPF"
        Me.txtCPF.Enabled = False
        Me.txtCPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPF.Location = New System.Drawing.Point(52, 57)
        Me.txtCPF.Mask = "###,###,###-##"
        Me.txtCPF.Name = "txtCPF"
        Me.txtCPF.Size = New System.Drawing.Size(100, 20)
        Me.txtCPF.TabIndex = 191
        Me.txtCPF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(16, 61)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(30, 13)
        Me.Label90.TabIndex = 192
        Me.Label90.Text = "CPF:"
        '
        'btDel
        '
        Me.btDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btDel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btDel.Image = My.Resources.Resources.limpar
        Me.btDel.Location = New System.Drawing.Point(671, 61)
        Me.btDel.Name = "btDel"
        Me.btDel.Size = New System.Drawing.Size(51, 39)
        Me.btDel.TabIndex = 199
        Me.btDel.UseVisualStyleBackColor = True
        '
        'btAdd
        '
        Me.btAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAdd.Image = My.Resources.Resources.add
        Me.btAdd.Location = New System.Drawing.Point(614, 61)
        Me.btAdd.Name = "btAdd"
        Me.btAdd.Size = New System.Drawing.Size(51, 39)
        Me.btAdd.TabIndex = 198
        Me.btAdd.UseVisualStyleBackColor = True
        '
        'txtSignatario
        '
        Me.txtSignatario.AccessibleDescription = ""
        Me.txtSignatario.Enabled = False
        Me.txtSignatario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSignatario.Location = New System.Drawing.Point(206, 23)
        Me.txtSignatario.Name = "txtSignatario"
        Me.txtSignatario.ReadOnly = True
        Me.txtSignatario.Size = New System.Drawing.Size(526, 20)
        Me.txtSignatario.TabIndex = 187
        Me.txtSignatario.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 188
        Me.Label1.Text = "Siignatário:"
        '
        'txtIdSignatario
        '
        Me.txtIdSignatario.AccessibleDescription = ""
        Me.txtIdSignatario.Enabled = False
        Me.txtIdSignatario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdSignatario.Location = New System.Drawing.Point(81, 23)
        Me.txtIdSignatario.MaxLength = 4
        Me.txtIdSignatario.Name = "txtIdSignatario"
        Me.txtIdSignatario.Size = New System.Drawing.Size(59, 20)
        Me.txtIdSignatario.TabIndex = 184
        Me.txtIdSignatario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btPesqSignatario
        '
        Me.btPesqSignatario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqSignatario.Image = My.Resources.Resources.search1
        Me.btPesqSignatario.Location = New System.Drawing.Point(146, 20)
        Me.btPesqSignatario.Name = "btPesqSignatario"
        Me.btPesqSignatario.Size = New System.Drawing.Size(24, 24)
        Me.btPesqSignatario.TabIndex = 185
        Me.btPesqSignatario.UseVisualStyleBackColor = True
        '
        'btLimparSignatario
        '
        Me.btLimparSignatario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparSignatario.Image = My.Resources.Resources.remove1
        Me.btLimparSignatario.Location = New System.Drawing.Point(176, 21)
        Me.btLimparSignatario.Name = "btLimparSignatario"
        Me.btLimparSignatario.Size = New System.Drawing.Size(24, 24)
        Me.btLimparSignatario.TabIndex = 186
        Me.btLimparSignatario.UseVisualStyleBackColor = True
        '
        'dgvSignatario
        '
        Me.dgvSignatario.AllowUserToAddRows = False
        Me.dgvSignatario.AllowUserToDeleteRows = False
        Me.dgvSignatario.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSignatario.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigo, Me.nome, Me.cpf, Me.codAssinante, Me.qualiAssinante, Me.crc})
        Me.dgvSignatario.Location = New System.Drawing.Point(11, 16)
        Me.dgvSignatario.Name = "dgvSignatario"
        Me.dgvSignatario.ReadOnly = True
        Me.dgvSignatario.Size = New System.Drawing.Size(741, 174)
        Me.dgvSignatario.TabIndex = 194
        '
        'codigo
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.codigo.DefaultCellStyle = DataGridViewCellStyle1
        Me.codigo.HeaderText = "Código"
        Me.codigo.Name = "codigo"
        Me.codigo.ReadOnly = True
        Me.codigo.Width = 60
        '
        'nome
        '
        Me.nome.HeaderText = "Nome"
        Me.nome.Name = "nome"
        Me.nome.ReadOnly = True
        Me.nome.Width = 250
        '
        'cpf
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.cpf.DefaultCellStyle = DataGridViewCellStyle2
        Me.cpf.HeaderText = "CPF"
        Me.cpf.Name = "cpf"
        Me.cpf.ReadOnly = True
        '
        'codAssinante
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.codAssinante.DefaultCellStyle = DataGridViewCellStyle3
        Me.codAssinante.HeaderText = "Código Assinante"
        Me.codAssinante.Name = "codAssinante"
        Me.codAssinante.ReadOnly = True
        Me.codAssinante.Width = 80
        '
        'qualiAssinante
        '
        Me.qualiAssinante.HeaderText = "Qualidade Assinante"
        Me.qualiAssinante.Name = "qualiAssinante"
        Me.qualiAssinante.ReadOnly = True
        Me.qualiAssinante.Width = 200
        '
        'crc
        '
        Me.crc.HeaderText = "CRC"
        Me.crc.Name = "crc"
        Me.crc.ReadOnly = True
        Me.crc.Width = 80
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btExcluir, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(790, 54)
        Me.tsMenuPrincipal.TabIndex = 172
        Me.tsMenuPrincipal.Text = "ToolStrip1"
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
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(709, 12)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.ReadOnly = True
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(50, 20)
        Me.txtCodigoPrincipal.TabIndex = 173
        Me.txtCodigoPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCodigoPrincipal.Visible = False
        '
        'txtCompl
        '
        Me.txtCompl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompl.Location = New System.Drawing.Point(66, 247)
        Me.txtCompl.MaxLength = 50
        Me.txtCompl.Multiline = True
        Me.txtCompl.Name = "txtCompl"
        Me.txtCompl.Size = New System.Drawing.Size(373, 22)
        Me.txtCompl.TabIndex = 193
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(26, 252)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(39, 13)
        Me.Label102.TabIndex = 202
        Me.Label102.Text = "Compl:"
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(67, 282)
        Me.txtEmail.MaxLength = 115
        Me.txtEmail.Multiline = True
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(373, 22)
        Me.txtEmail.TabIndex = 203
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(27, 287)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(38, 13)
        Me.Label103.TabIndex = 204
        Me.Label103.Text = "E-mail:"
        '
        'FrmConfigucaoECF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 514)
        Me.Controls.Add(Me.txtCodigoPrincipal)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.Controls.Add(Me.gbImopstos)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConfigucaoECF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Livro ECF"
        Me.gbImopstos.ResumeLayout(False)
        Me.reg0000.ResumeLayout(False)
        Me.reg0000.PerformLayout()
        Me.reg0010.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.GERAL.ResumeLayout(False)
        Me.GERAL.PerformLayout()
        Me.triPe.ResumeLayout(False)
        Me.triPe.PerformLayout()
        Me.forEst.ResumeLayout(False)
        Me.forEst.PerformLayout()
        Me.reg0020.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.reg0021.ResumeLayout(False)
        Me.reg0021.PerformLayout()
        Me.reg0030.ResumeLayout(False)
        Me.reg0030.PerformLayout()
        Me.reg0930.ResumeLayout(False)
        Me.gbDetalhe.ResumeLayout(False)
        Me.gbDetalhe.PerformLayout()
        CType(Me.dgvSignatario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
