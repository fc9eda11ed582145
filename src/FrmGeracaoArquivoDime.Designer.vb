Partial Class FrmGeracaoArquivoDime
    Inherits System.Windows.Forms.Form

    'Observação: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  

    'NÃO o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnDiretorio = New System.Windows.Forms.Button()
        Me.txtArquivo = New System.Windows.Forms.TextBox()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtValor2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtIdentificacaoRegime2 = New System.Windows.Forms.TextBox()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtIdentificacaoRegime = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtQuantidadeTrab = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbTemEscritaContabil = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbSubstitutoTributario = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbMovimento = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbCreditosIncentivosFiscais = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbCreditosPresumidos = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbTransferenciaCreditoPeriodo = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbApuracaoCentralizada = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbApuracaoConsolidada = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbPorteEmpresa = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbRegimeApuracao = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbTipoDeclaracao = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNomeContribuinte = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNumeroInscricao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btGrupoInventario = New System.Windows.Forms.Button()
        Me.btGerar = New System.Windows.Forms.Button()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.btLimpar = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPesquisar, Me.btLimpar, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(614, 54)
        Me.tsMenuPrincipal.TabIndex = 69
        Me.tsMenuPrincipal.Text = "ToolStrip1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.btnDiretorio)
        Me.GroupBox1.Controls.Add(Me.txtArquivo)
        Me.GroupBox1.Controls.Add(Me.btGerar)
        Me.GroupBox1.Controls.Add(Me.txtMesAno)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 56)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(596, 64)
        Me.GroupBox1.TabIndex = 70
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Geração"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(81, 19)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 13)
        Me.Label21.TabIndex = 143
        Me.Label21.Text = "Arquivo:"
        '
        'btnDiretorio
        '
        Me.btnDiretorio.Location = New System.Drawing.Point(494, 33)
        Me.btnDiretorio.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDiretorio.Name = "btnDiretorio"
        Me.btnDiretorio.Size = New System.Drawing.Size(32, 20)
        Me.btnDiretorio.TabIndex = 66
        Me.btnDiretorio.Text = ". . ."
        Me.btnDiretorio.UseVisualStyleBackColor = True
        '
        'txtArquivo
        '
        Me.txtArquivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArquivo.Location = New System.Drawing.Point(81, 34)
        Me.txtArquivo.MaxLength = 3
        Me.txtArquivo.Name = "txtArquivo"
        Me.txtArquivo.ReadOnly = True
        Me.txtArquivo.Size = New System.Drawing.Size(411, 20)
        Me.txtArquivo.TabIndex = 65
        '
        'txtMesAno
        '
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(19, 34)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 3
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Período:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btGrupoInventario)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.txtValor2)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txtIdentificacaoRegime2)
        Me.GroupBox2.Controls.Add(Me.txtValor)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtIdentificacaoRegime)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txtQuantidadeTrab)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.cmbTemEscritaContabil)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.cmbSubstitutoTributario)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.cmbMovimento)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.cmbCreditosIncentivosFiscais)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.cmbCreditosPresumidos)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.cmbTransferenciaCreditoPeriodo)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.cmbApuracaoCentralizada)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.cmbApuracaoConsolidada)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.cmbPorteEmpresa)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.cmbRegimeApuracao)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.cmbTipoDeclaracao)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtNomeContribuinte)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtNumeroInscricao)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtCodigo)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 125)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(595, 479)
        Me.GroupBox2.TabIndex = 142
        Me.GroupBox2.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(7, 458)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(174, 13)
        Me.Label20.TabIndex = 193
        Me.Label20.Text = "Incentivo Fiscal de Apoio à" & ChrW(160) & "Cultura:"
        '
        'txtValor2
        '
        Me.txtValor2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValor2.Location = New System.Drawing.Point(423, 454)
        Me.txtValor2.MaxLength = 15
        Me.txtValor2.Name = "txtValor2"
        Me.txtValor2.Size = New System.Drawing.Size(159, 20)
        Me.txtValor2.TabIndex = 75
        Me.txtValor2.Text = "0,00"
        Me.txtValor2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(388, 458)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 13)
        Me.Label19.TabIndex = 74
        Me.Label19.Text = "Valor:"
        '
        'txtIdentificacaoRegime2
        '
        Me.txtIdentificacaoRegime2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdentificacaoRegime2.Location = New System.Drawing.Point(222, 454)
        Me.txtIdentificacaoRegime2.MaxLength = 15
        Me.txtIdentificacaoRegime2.Name = "txtIdentificacaoRegime2"
        Me.txtIdentificacaoRegime2.Size = New System.Drawing.Size(159, 20)
        Me.txtIdentificacaoRegime2.TabIndex = 73
        Me.txtIdentificacaoRegime2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValor
        '
        Me.txtValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValor.Location = New System.Drawing.Point(423, 429)
        Me.txtValor.MaxLength = 15
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(159, 20)
        Me.txtValor.TabIndex = 72
        Me.txtValor.Text = "0,00"
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(388, 432)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(34, 13)
        Me.Label18.TabIndex = 71
        Me.Label18.Text = "Valor:"
        '
        'txtIdentificacaoRegime
        '
        Me.txtIdentificacaoRegime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdentificacaoRegime.Location = New System.Drawing.Point(222, 428)
        Me.txtIdentificacaoRegime.MaxLength = 15
        Me.txtIdentificacaoRegime.Name = "txtIdentificacaoRegime"
        Me.txtIdentificacaoRegime.Size = New System.Drawing.Size(159, 20)
        Me.txtIdentificacaoRegime.TabIndex = 70
        Me.txtIdentificacaoRegime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(7, 432)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(214, 13)
        Me.Label17.TabIndex = 69
        Me.Label17.Text = "Identificação Regime/Autorização Especial:"
        '
        'txtQuantidadeTrab
        '
        Me.txtQuantidadeTrab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantidadeTrab.Location = New System.Drawing.Point(222, 400)
        Me.txtQuantidadeTrab.MaxLength = 5
        Me.txtQuantidadeTrab.Name = "txtQuantidadeTrab"
        Me.txtQuantidadeTrab.Size = New System.Drawing.Size(159, 20)
        Me.txtQuantidadeTrab.TabIndex = 68
        Me.txtQuantidadeTrab.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(7, 404)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(208, 13)
        Me.Label16.TabIndex = 67
        Me.Label16.Text = "Quantidade de trabalhadores na atividade:"
        '
        'cmbTemEscritaContabil
        '
        Me.cmbTemEscritaContabil.AccessibleDescription = "Tipo entidade"
        Me.cmbTemEscritaContabil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemEscritaContabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTemEscritaContabil.FormattingEnabled = True
        Me.cmbTemEscritaContabil.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbTemEscritaContabil.Location = New System.Drawing.Point(222, 367)
        Me.cmbTemEscritaContabil.Name = "cmbTemEscritaContabil"
        Me.cmbTemEscritaContabil.Size = New System.Drawing.Size(360, 21)
        Me.cmbTemEscritaContabil.TabIndex = 44
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 371)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(107, 13)
        Me.Label15.TabIndex = 45
        Me.Label15.Text = "Tem Escrita Contábil:"
        '
        'cmbSubstitutoTributario
        '
        Me.cmbSubstitutoTributario.AccessibleDescription = "Tipo entidade"
        Me.cmbSubstitutoTributario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubstitutoTributario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSubstitutoTributario.FormattingEnabled = True
        Me.cmbSubstitutoTributario.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbSubstitutoTributario.Location = New System.Drawing.Point(222, 340)
        Me.cmbSubstitutoTributario.Name = "cmbSubstitutoTributario"
        Me.cmbSubstitutoTributario.Size = New System.Drawing.Size(360, 21)
        Me.cmbSubstitutoTributario.TabIndex = 42
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 344)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 13)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "Substituto Tributário:"
        '
        'cmbMovimento
        '
        Me.cmbMovimento.AccessibleDescription = "Tipo entidade"
        Me.cmbMovimento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMovimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMovimento.FormattingEnabled = True
        Me.cmbMovimento.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbMovimento.Location = New System.Drawing.Point(222, 313)
        Me.cmbMovimento.Name = "cmbMovimento"
        Me.cmbMovimento.Size = New System.Drawing.Size(360, 21)
        Me.cmbMovimento.TabIndex = 40
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(7, 317)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "Movimento:"
        '
        'cmbCreditosIncentivosFiscais
        '
        Me.cmbCreditosIncentivosFiscais.AccessibleDescription = "Tipo entidade"
        Me.cmbCreditosIncentivosFiscais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCreditosIncentivosFiscais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCreditosIncentivosFiscais.FormattingEnabled = True
        Me.cmbCreditosIncentivosFiscais.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbCreditosIncentivosFiscais.Location = New System.Drawing.Point(222, 286)
        Me.cmbCreditosIncentivosFiscais.Name = "cmbCreditosIncentivosFiscais"
        Me.cmbCreditosIncentivosFiscais.Size = New System.Drawing.Size(360, 21)
        Me.cmbCreditosIncentivosFiscais.TabIndex = 38
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(7, 290)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(177, 13)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "Tem Créditos por Incentivos Fiscais:"
        '
        'cmbCreditosPresumidos
        '
        Me.cmbCreditosPresumidos.AccessibleDescription = "Tipo entidade"
        Me.cmbCreditosPresumidos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCreditosPresumidos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCreditosPresumidos.FormattingEnabled = True
        Me.cmbCreditosPresumidos.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbCreditosPresumidos.Location = New System.Drawing.Point(222, 259)
        Me.cmbCreditosPresumidos.Name = "cmbCreditosPresumidos"
        Me.cmbCreditosPresumidos.Size = New System.Drawing.Size(360, 21)
        Me.cmbCreditosPresumidos.TabIndex = 36
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 263)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(129, 13)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "Tem Créditos Presumidos:"
        '
        'cmbTransferenciaCreditoPeriodo
        '
        Me.cmbTransferenciaCreditoPeriodo.AccessibleDescription = "Tipo entidade"
        Me.cmbTransferenciaCreditoPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTransferenciaCreditoPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTransferenciaCreditoPeriodo.FormattingEnabled = True
        Me.cmbTransferenciaCreditoPeriodo.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbTransferenciaCreditoPeriodo.Location = New System.Drawing.Point(222, 232)
        Me.cmbTransferenciaCreditoPeriodo.Name = "cmbTransferenciaCreditoPeriodo"
        Me.cmbTransferenciaCreditoPeriodo.Size = New System.Drawing.Size(360, 21)
        Me.cmbTransferenciaCreditoPeriodo.TabIndex = 34
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 236)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(187, 13)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "Transferência de Créditos no Período:"
        '
        'cmbApuracaoCentralizada
        '
        Me.cmbApuracaoCentralizada.AccessibleDescription = "Tipo entidade"
        Me.cmbApuracaoCentralizada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbApuracaoCentralizada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbApuracaoCentralizada.FormattingEnabled = True
        Me.cmbApuracaoCentralizada.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbApuracaoCentralizada.Location = New System.Drawing.Point(222, 205)
        Me.cmbApuracaoCentralizada.Name = "cmbApuracaoCentralizada"
        Me.cmbApuracaoCentralizada.Size = New System.Drawing.Size(360, 21)
        Me.cmbApuracaoCentralizada.TabIndex = 32
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(7, 209)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(117, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Apuração Centralizada:"
        '
        'cmbApuracaoConsolidada
        '
        Me.cmbApuracaoConsolidada.AccessibleDescription = "Tipo entidade"
        Me.cmbApuracaoConsolidada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbApuracaoConsolidada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbApuracaoConsolidada.FormattingEnabled = True
        Me.cmbApuracaoConsolidada.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbApuracaoConsolidada.Location = New System.Drawing.Point(222, 178)
        Me.cmbApuracaoConsolidada.Name = "cmbApuracaoConsolidada"
        Me.cmbApuracaoConsolidada.Size = New System.Drawing.Size(360, 21)
        Me.cmbApuracaoConsolidada.TabIndex = 30
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 182)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Apuração Consolidada:"
        '
        'cmbPorteEmpresa
        '
        Me.cmbPorteEmpresa.AccessibleDescription = "Tipo entidade"
        Me.cmbPorteEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPorteEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPorteEmpresa.FormattingEnabled = True
        Me.cmbPorteEmpresa.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbPorteEmpresa.Location = New System.Drawing.Point(222, 151)
        Me.cmbPorteEmpresa.Name = "cmbPorteEmpresa"
        Me.cmbPorteEmpresa.Size = New System.Drawing.Size(360, 21)
        Me.cmbPorteEmpresa.TabIndex = 28
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 155)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Porte da Empresa:"
        '
        'cmbRegimeApuracao
        '
        Me.cmbRegimeApuracao.AccessibleDescription = "Tipo entidade"
        Me.cmbRegimeApuracao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegimeApuracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRegimeApuracao.FormattingEnabled = True
        Me.cmbRegimeApuracao.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbRegimeApuracao.Location = New System.Drawing.Point(222, 124)
        Me.cmbRegimeApuracao.Name = "cmbRegimeApuracao"
        Me.cmbRegimeApuracao.Size = New System.Drawing.Size(360, 21)
        Me.cmbRegimeApuracao.TabIndex = 26
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Regime de Apuração:"
        '
        'cmbTipoDeclaracao
        '
        Me.cmbTipoDeclaracao.AccessibleDescription = "Tipo entidade"
        Me.cmbTipoDeclaracao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDeclaracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoDeclaracao.FormattingEnabled = True
        Me.cmbTipoDeclaracao.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbTipoDeclaracao.Location = New System.Drawing.Point(222, 97)
        Me.cmbTipoDeclaracao.Name = "cmbTipoDeclaracao"
        Me.cmbTipoDeclaracao.Size = New System.Drawing.Size(360, 21)
        Me.cmbTipoDeclaracao.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Tipo de Declaração:"
        '
        'txtNomeContribuinte
        '
        Me.txtNomeContribuinte.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtNomeContribuinte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeContribuinte.Location = New System.Drawing.Point(222, 71)
        Me.txtNomeContribuinte.MaxLength = 10
        Me.txtNomeContribuinte.Name = "txtNomeContribuinte"
        Me.txtNomeContribuinte.ReadOnly = True
        Me.txtNomeContribuinte.Size = New System.Drawing.Size(360, 20)
        Me.txtNomeContribuinte.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Nome do contribuinte:"
        '
        'txtNumeroInscricao
        '
        Me.txtNumeroInscricao.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtNumeroInscricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroInscricao.Location = New System.Drawing.Point(222, 45)
        Me.txtNumeroInscricao.MaxLength = 10
        Me.txtNumeroInscricao.Name = "txtNumeroInscricao"
        Me.txtNumeroInscricao.ReadOnly = True
        Me.txtNumeroInscricao.Size = New System.Drawing.Size(152, 20)
        Me.txtNumeroInscricao.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Número de Inscrição:"
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(222, 19)
        Me.txtCodigo.MaxLength = 10
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.ReadOnly = True
        Me.txtCodigo.Size = New System.Drawing.Size(54, 20)
        Me.txtCodigo.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Código:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(388, 403)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(114, 13)
        Me.Label22.TabIndex = 194
        Me.Label22.Text = "Registro de Inventário:"
        '
        'btGrupoInventario
        '
        Me.btGrupoInventario.Location = New System.Drawing.Point(505, 397)
        Me.btGrupoInventario.Margin = New System.Windows.Forms.Padding(2)
        Me.btGrupoInventario.Name = "btGrupoInventario"
        Me.btGrupoInventario.Size = New System.Drawing.Size(76, 26)
        Me.btGrupoInventario.TabIndex = 195
        Me.btGrupoInventario.Text = "&Incluir"
        Me.btGrupoInventario.UseVisualStyleBackColor = True
        '
        'btGerar
        '
        Me.btGerar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btGerar.Image = My.Resources.Resources.add
        Me.btGerar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btGerar.Location = New System.Drawing.Point(539, 10)
        Me.btGerar.Name = "btGerar"
        Me.btGerar.Size = New System.Drawing.Size(53, 48)
        Me.btGerar.TabIndex = 64
        Me.btGerar.Tag = ""
        Me.btGerar.Text = "&Gerar"
        Me.btGerar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btGerar.UseVisualStyleBackColor = True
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
        'btLimpar
        '
        Me.btLimpar.Image = My.Resources.Resources.remove
        Me.btLimpar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btLimpar.Name = "btLimpar"
        Me.btLimpar.Size = New System.Drawing.Size(48, 51)
        Me.btLimpar.Text = "&Limpar"
        Me.btLimpar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btLimpar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'FrmGeracaoArquivoDime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 616)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGeracaoArquivoDime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DIME - Geração de arquivos"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
