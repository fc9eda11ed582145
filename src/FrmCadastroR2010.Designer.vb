<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCadastroR2010
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCadastroR2010))
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboConstrucao = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboCprb = New System.Windows.Forms.ComboBox()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescricaoFornencedorDestino = New System.Windows.Forms.TextBox()
        Me.txtCodigoFornecedorDestino = New System.Windows.Forms.TextBox()
        Me.btLimpaFornecedorDestino = New System.Windows.Forms.Button()
        Me.btPesquisaFornecedorDestino = New System.Windows.Forms.Button()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.txtCNPJFornec = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtValorRetencaoPrincipal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtValorRetencaoAdicional = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtValorRetencaoNotaFiscal = New System.Windows.Forms.TextBox()
        Me.txtValorRetencaoSubcontratado = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtValorBruto = New System.Windows.Forms.TextBox()
        Me.txtValorRetencaoServico = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtValorBase = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtValorNota = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDataNota = New System.Windows.Forms.DateTimePicker()
        Me.btDuplicar = New System.Windows.Forms.ToolStripButton()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btExcluir, Me.btPesquisar, Me.btDuplicar, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(933, 54)
        Me.tsMenuPrincipal.TabIndex = 139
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
        Me.btExcluir.Size = New System.Drawing.Size(45, 51)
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
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(360, 12)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.ReadOnly = True
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(50, 20)
        Me.txtCodigoPrincipal.TabIndex = 140
        Me.txtCodigoPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCodigoPrincipal.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(12, 133)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(318, 13)
        Me.Label18.TabIndex = 197
        Me.Label18.Text = "Indicativo de Prestação de Serviços em Obra de Construção Civil:"
        '
        'cboConstrucao
        '
        Me.cboConstrucao.AccessibleDescription = ""
        Me.cboConstrucao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConstrucao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboConstrucao.FormattingEnabled = True
        Me.cboConstrucao.Location = New System.Drawing.Point(12, 149)
        Me.cboConstrucao.Name = "cboConstrucao"
        Me.cboConstrucao.Size = New System.Drawing.Size(380, 21)
        Me.cboConstrucao.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(398, 133)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(169, 13)
        Me.Label1.TabIndex = 199
        Me.Label1.Text = "Prestador é contribuinte da CPRB:"
        '
        'cboCprb
        '
        Me.cboCprb.AccessibleDescription = ""
        Me.cboCprb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCprb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCprb.FormattingEnabled = True
        Me.cboCprb.Location = New System.Drawing.Point(398, 149)
        Me.cboCprb.Name = "cboCprb"
        Me.cboCprb.Size = New System.Drawing.Size(523, 21)
        Me.cboCprb.TabIndex = 6
        '
        'txtMesAno
        '
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(119, 65)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 1
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(45, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 201
        Me.Label4.Text = "Competência:"
        '
        'txtDescricaoFornencedorDestino
        '
        Me.txtDescricaoFornencedorDestino.Enabled = False
        Me.txtDescricaoFornencedorDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoFornencedorDestino.Location = New System.Drawing.Point(187, 96)
        Me.txtDescricaoFornencedorDestino.MaxLength = 255
        Me.txtDescricaoFornencedorDestino.Name = "txtDescricaoFornencedorDestino"
        Me.txtDescricaoFornencedorDestino.Size = New System.Drawing.Size(526, 20)
        Me.txtDescricaoFornencedorDestino.TabIndex = 206
        '
        'txtCodigoFornecedorDestino
        '
        Me.txtCodigoFornecedorDestino.AccessibleDescription = "Código do Fornecedor"
        Me.txtCodigoFornecedorDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoFornecedorDestino.Location = New System.Drawing.Point(79, 96)
        Me.txtCodigoFornecedorDestino.Name = "txtCodigoFornecedorDestino"
        Me.txtCodigoFornecedorDestino.Size = New System.Drawing.Size(49, 20)
        Me.txtCodigoFornecedorDestino.TabIndex = 2
        Me.txtCodigoFornecedorDestino.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btLimpaFornecedorDestino
        '
        Me.btLimpaFornecedorDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimpaFornecedorDestino.Image = CType(resources.GetObject("btLimpaFornecedorDestino.Image"), System.Drawing.Image)
        Me.btLimpaFornecedorDestino.Location = New System.Drawing.Point(157, 94)
        Me.btLimpaFornecedorDestino.Name = "btLimpaFornecedorDestino"
        Me.btLimpaFornecedorDestino.Size = New System.Drawing.Size(24, 24)
        Me.btLimpaFornecedorDestino.TabIndex = 4
        Me.btLimpaFornecedorDestino.UseVisualStyleBackColor = True
        '
        'btPesquisaFornecedorDestino
        '
        Me.btPesquisaFornecedorDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesquisaFornecedorDestino.Image = CType(resources.GetObject("btPesquisaFornecedorDestino.Image"), System.Drawing.Image)
        Me.btPesquisaFornecedorDestino.Location = New System.Drawing.Point(134, 94)
        Me.btPesquisaFornecedorDestino.Name = "btPesquisaFornecedorDestino"
        Me.btPesquisaFornecedorDestino.Size = New System.Drawing.Size(24, 24)
        Me.btPesquisaFornecedorDestino.TabIndex = 3
        Me.btPesquisaFornecedorDestino.UseVisualStyleBackColor = True
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(12, 100)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(64, 13)
        Me.Label103.TabIndex = 205
        Me.Label103.Text = "Fornecedor:"
        '
        'txtCNPJFornec
        '
        Me.txtCNPJFornec.Enabled = False
        Me.txtCNPJFornec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNPJFornec.Location = New System.Drawing.Point(719, 96)
        Me.txtCNPJFornec.Name = "txtCNPJFornec"
        Me.txtCNPJFornec.Size = New System.Drawing.Size(138, 20)
        Me.txtCNPJFornec.TabIndex = 817
        Me.txtCNPJFornec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtValorRetencaoPrincipal)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtValorRetencaoAdicional)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.txtValorRetencaoNotaFiscal)
        Me.GroupBox2.Controls.Add(Me.txtValorRetencaoSubcontratado)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txtValorBruto)
        Me.GroupBox2.Controls.Add(Me.txtValorRetencaoServico)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtValorBase)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 267)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(909, 135)
        Me.GroupBox2.TabIndex = 818
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Retenções "
        '
        'txtValorRetencaoPrincipal
        '
        Me.txtValorRetencaoPrincipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorRetencaoPrincipal.Location = New System.Drawing.Point(235, 73)
        Me.txtValorRetencaoPrincipal.MaxLength = 15
        Me.txtValorRetencaoPrincipal.Name = "txtValorRetencaoPrincipal"
        Me.txtValorRetencaoPrincipal.Size = New System.Drawing.Size(85, 20)
        Me.txtValorRetencaoPrincipal.TabIndex = 16
        Me.txtValorRetencaoPrincipal.Text = "0,00"
        Me.txtValorRetencaoPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(187, 13)
        Me.Label2.TabIndex = 220
        Me.Label2.Text = "Valor retenção principal não efetuada:"
        '
        'txtValorRetencaoAdicional
        '
        Me.txtValorRetencaoAdicional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorRetencaoAdicional.Location = New System.Drawing.Point(627, 73)
        Me.txtValorRetencaoAdicional.MaxLength = 15
        Me.txtValorRetencaoAdicional.Name = "txtValorRetencaoAdicional"
        Me.txtValorRetencaoAdicional.Size = New System.Drawing.Size(85, 20)
        Me.txtValorRetencaoAdicional.TabIndex = 17
        Me.txtValorRetencaoAdicional.Text = "0,00"
        Me.txtValorRetencaoAdicional.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(330, 77)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(190, 13)
        Me.Label26.TabIndex = 218
        Me.Label26.Text = "Valor retenção adicional não efetuada:"
        '
        'txtValorRetencaoNotaFiscal
        '
        Me.txtValorRetencaoNotaFiscal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorRetencaoNotaFiscal.Location = New System.Drawing.Point(235, 98)
        Me.txtValorRetencaoNotaFiscal.MaxLength = 15
        Me.txtValorRetencaoNotaFiscal.Name = "txtValorRetencaoNotaFiscal"
        Me.txtValorRetencaoNotaFiscal.Size = New System.Drawing.Size(85, 20)
        Me.txtValorRetencaoNotaFiscal.TabIndex = 18
        Me.txtValorRetencaoNotaFiscal.Text = "0,00"
        Me.txtValorRetencaoNotaFiscal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValorRetencaoSubcontratado
        '
        Me.txtValorRetencaoSubcontratado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorRetencaoSubcontratado.Location = New System.Drawing.Point(627, 47)
        Me.txtValorRetencaoSubcontratado.MaxLength = 15
        Me.txtValorRetencaoSubcontratado.Name = "txtValorRetencaoSubcontratado"
        Me.txtValorRetencaoSubcontratado.Size = New System.Drawing.Size(85, 20)
        Me.txtValorRetencaoSubcontratado.TabIndex = 15
        Me.txtValorRetencaoSubcontratado.Text = "0,00"
        Me.txtValorRetencaoSubcontratado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(12, 102)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(225, 13)
        Me.Label19.TabIndex = 209
        Me.Label19.Text = "Valor adicionais de retenção das notas fiscais:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(330, 51)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(222, 13)
        Me.Label21.TabIndex = 210
        Me.Label21.Text = "Valor retenções dos serviços subcontratados:"
        '
        'txtValorBruto
        '
        Me.txtValorBruto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorBruto.Location = New System.Drawing.Point(234, 21)
        Me.txtValorBruto.MaxLength = 15
        Me.txtValorBruto.Name = "txtValorBruto"
        Me.txtValorBruto.Size = New System.Drawing.Size(85, 20)
        Me.txtValorBruto.TabIndex = 12
        Me.txtValorBruto.Text = "0,00"
        Me.txtValorBruto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValorRetencaoServico
        '
        Me.txtValorRetencaoServico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorRetencaoServico.Location = New System.Drawing.Point(234, 47)
        Me.txtValorRetencaoServico.MaxLength = 15
        Me.txtValorRetencaoServico.Name = "txtValorRetencaoServico"
        Me.txtValorRetencaoServico.Size = New System.Drawing.Size(85, 20)
        Me.txtValorRetencaoServico.TabIndex = 14
        Me.txtValorRetencaoServico.Text = "0,00"
        Me.txtValorRetencaoServico.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(10, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(87, 13)
        Me.Label16.TabIndex = 205
        Me.Label16.Text = "Valor total  bruto:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(11, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(212, 13)
        Me.Label17.TabIndex = 206
        Me.Label17.Text = "Valor retenção das notas fiscais de serviço:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(332, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(292, 13)
        Me.Label13.TabIndex = 200
        Me.Label13.Text = "Valor base de cálculo - Retenção da Contrib. Previdenciária:"
        '
        'txtValorBase
        '
        Me.txtValorBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorBase.Location = New System.Drawing.Point(627, 21)
        Me.txtValorBase.MaxLength = 15
        Me.txtValorBase.Name = "txtValorBase"
        Me.txtValorBase.Size = New System.Drawing.Size(85, 20)
        Me.txtValorBase.TabIndex = 13
        Me.txtValorBase.Text = "0,00"
        Me.txtValorBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtObservacao)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.txtValorNota)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtSerie)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtNumero)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtDataNota)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 176)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(909, 85)
        Me.GroupBox1.TabIndex = 817
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nota Fiscal"
        '
        'txtObservacao
        '
        Me.txtObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacao.Location = New System.Drawing.Point(79, 52)
        Me.txtObservacao.MaxLength = 100
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.Size = New System.Drawing.Size(574, 22)
        Me.txtObservacao.TabIndex = 11
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(9, 57)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(68, 13)
        Me.Label36.TabIndex = 209
        Me.Label36.Text = "Observação:"
        '
        'txtValorNota
        '
        Me.txtValorNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorNota.Location = New System.Drawing.Point(512, 23)
        Me.txtValorNota.MaxLength = 15
        Me.txtValorNota.Name = "txtValorNota"
        Me.txtValorNota.Size = New System.Drawing.Size(85, 20)
        Me.txtValorNota.TabIndex = 10
        Me.txtValorNota.Text = "0,00"
        Me.txtValorNota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(445, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 207
        Me.Label7.Text = "Valor Bruto:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(193, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 169
        Me.Label3.Text = "Série:"
        '
        'txtSerie
        '
        Me.txtSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerie.Location = New System.Drawing.Point(230, 24)
        Me.txtSerie.MaxLength = 3
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(50, 20)
        Me.txtSerie.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 170
        Me.Label5.Text = "Numero:"
        '
        'txtNumero
        '
        Me.txtNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(56, 24)
        Me.txtNumero.MaxLength = 9
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(117, 20)
        Me.txtNumero.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(296, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 171
        Me.Label6.Text = "Data:"
        '
        'txtDataNota
        '
        Me.txtDataNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataNota.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataNota.Location = New System.Drawing.Point(333, 24)
        Me.txtDataNota.Name = "txtDataNota"
        Me.txtDataNota.Size = New System.Drawing.Size(95, 20)
        Me.txtDataNota.TabIndex = 9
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
        'FrmCadastroR2010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(933, 414)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtCNPJFornec)
        Me.Controls.Add(Me.txtDescricaoFornencedorDestino)
        Me.Controls.Add(Me.txtCodigoFornecedorDestino)
        Me.Controls.Add(Me.btLimpaFornecedorDestino)
        Me.Controls.Add(Me.btPesquisaFornecedorDestino)
        Me.Controls.Add(Me.Label103)
        Me.Controls.Add(Me.txtMesAno)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboCprb)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.cboConstrucao)
        Me.Controls.Add(Me.txtCodigoPrincipal)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCadastroR2010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "R-2010 - Retenção Contribuição Previdenciária - Serviços Tomados"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtCodigoPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboConstrucao As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCprb As System.Windows.Forms.ComboBox
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDescricaoFornencedorDestino As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoFornecedorDestino As System.Windows.Forms.TextBox
    Friend WithEvents btLimpaFornecedorDestino As System.Windows.Forms.Button
    Friend WithEvents btPesquisaFornecedorDestino As System.Windows.Forms.Button
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents txtCNPJFornec As System.Windows.Forms.TextBox
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtValorRetencaoAdicional As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtValorRetencaoNotaFiscal As System.Windows.Forms.TextBox
    Friend WithEvents txtValorRetencaoSubcontratado As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtValorBruto As System.Windows.Forms.TextBox
    Friend WithEvents txtValorRetencaoServico As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtValorBase As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtValorRetencaoPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDataNota As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtValorNota As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtObservacao As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents btDuplicar As System.Windows.Forms.ToolStripButton
End Class
