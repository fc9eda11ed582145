<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCadastroDadosFinanceiro
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.dgvBloco1 = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorAplicacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorBaixaRenda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorCDE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ano_mes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_forneedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fornecedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.contaAplicacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.contaBaixaRenda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.contaCDE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbDetalhe = New System.Windows.Forms.GroupBox()
        Me.txtFornecedor = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtIdFornecedor = New System.Windows.Forms.TextBox()
        Me.btnPesqFornecedor = New System.Windows.Forms.Button()
        Me.txtDescricaoCDE = New System.Windows.Forms.TextBox()
        Me.txtContaCDE = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtIdContaCDE = New System.Windows.Forms.TextBox()
        Me.btnPesqContaCDE = New System.Windows.Forms.Button()
        Me.txtDescricaoBaixaRenda = New System.Windows.Forms.TextBox()
        Me.txtContaBaixaRenda = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtIdContaBaixaRenda = New System.Windows.Forms.TextBox()
        Me.btnPesqContaBaixaRenda = New System.Windows.Forms.Button()
        Me.txtDescricaoAplicacao = New System.Windows.Forms.TextBox()
        Me.txtContaAplicacao = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIdContaAplicacao = New System.Windows.Forms.TextBox()
        Me.btnPesqContaAplicacao = New System.Windows.Forms.Button()
        Me.txtCDE = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBaixaRenda = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAplicacaoFinanceira = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.txtData = New System.Windows.Forms.DateTimePicker()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.tsMenuPrincipal.SuspendLayout()
        CType(Me.dgvBloco1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDetalhe.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btExcluir, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(1002, 54)
        Me.tsMenuPrincipal.TabIndex = 189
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
        'dgvBloco1
        '
        Me.dgvBloco1.AllowUserToAddRows = False
        Me.dgvBloco1.AllowUserToDeleteRows = False
        Me.dgvBloco1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBloco1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.valorAplicacao, Me.valorBaixaRenda, Me.valorCDE, Me.ano_mes, Me.id_forneedor, Me.fornecedor, Me.contaAplicacao, Me.contaBaixaRenda, Me.contaCDE})
        Me.dgvBloco1.Location = New System.Drawing.Point(9, 242)
        Me.dgvBloco1.Name = "dgvBloco1"
        Me.dgvBloco1.ReadOnly = True
        Me.dgvBloco1.RowHeadersWidth = 10
        Me.dgvBloco1.Size = New System.Drawing.Size(967, 216)
        Me.dgvBloco1.TabIndex = 195
        '
        'id
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.id.DefaultCellStyle = DataGridViewCellStyle1
        Me.id.HeaderText = "Competência"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        '
        'valorAplicacao
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorAplicacao.DefaultCellStyle = DataGridViewCellStyle2
        Me.valorAplicacao.FillWeight = 900.0!
        Me.valorAplicacao.HeaderText = "Aplicação Financeira"
        Me.valorAplicacao.Name = "valorAplicacao"
        Me.valorAplicacao.ReadOnly = True
        '
        'valorBaixaRenda
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorBaixaRenda.DefaultCellStyle = DataGridViewCellStyle3
        Me.valorBaixaRenda.HeaderText = "Baixa Renda"
        Me.valorBaixaRenda.Name = "valorBaixaRenda"
        Me.valorBaixaRenda.ReadOnly = True
        '
        'valorCDE
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorCDE.DefaultCellStyle = DataGridViewCellStyle4
        Me.valorCDE.HeaderText = "CDE"
        Me.valorCDE.Name = "valorCDE"
        Me.valorCDE.ReadOnly = True
        '
        'ano_mes
        '
        Me.ano_mes.HeaderText = "ano_mes"
        Me.ano_mes.Name = "ano_mes"
        Me.ano_mes.ReadOnly = True
        Me.ano_mes.Visible = False
        '
        'id_forneedor
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.id_forneedor.DefaultCellStyle = DataGridViewCellStyle5
        Me.id_forneedor.HeaderText = "Código Fornecedor"
        Me.id_forneedor.Name = "id_forneedor"
        Me.id_forneedor.ReadOnly = True
        '
        'fornecedor
        '
        Me.fornecedor.HeaderText = "Fornecedor"
        Me.fornecedor.Name = "fornecedor"
        Me.fornecedor.ReadOnly = True
        Me.fornecedor.Width = 300
        '
        'contaAplicacao
        '
        Me.contaAplicacao.HeaderText = "Conta Aplicação"
        Me.contaAplicacao.Name = "contaAplicacao"
        Me.contaAplicacao.ReadOnly = True
        Me.contaAplicacao.Width = 150
        '
        'contaBaixaRenda
        '
        Me.contaBaixaRenda.HeaderText = "Conta Baixa Renda"
        Me.contaBaixaRenda.Name = "contaBaixaRenda"
        Me.contaBaixaRenda.ReadOnly = True
        Me.contaBaixaRenda.Width = 150
        '
        'contaCDE
        '
        Me.contaCDE.HeaderText = "Conta CDE"
        Me.contaCDE.Name = "contaCDE"
        Me.contaCDE.ReadOnly = True
        Me.contaCDE.Width = 150
        '
        'gbDetalhe
        '
        Me.gbDetalhe.Controls.Add(Me.txtData)
        Me.gbDetalhe.Controls.Add(Me.Label37)
        Me.gbDetalhe.Controls.Add(Me.txtFornecedor)
        Me.gbDetalhe.Controls.Add(Me.Label7)
        Me.gbDetalhe.Controls.Add(Me.txtIdFornecedor)
        Me.gbDetalhe.Controls.Add(Me.btnPesqFornecedor)
        Me.gbDetalhe.Controls.Add(Me.txtDescricaoCDE)
        Me.gbDetalhe.Controls.Add(Me.txtContaCDE)
        Me.gbDetalhe.Controls.Add(Me.Label6)
        Me.gbDetalhe.Controls.Add(Me.txtIdContaCDE)
        Me.gbDetalhe.Controls.Add(Me.btnPesqContaCDE)
        Me.gbDetalhe.Controls.Add(Me.txtDescricaoBaixaRenda)
        Me.gbDetalhe.Controls.Add(Me.txtContaBaixaRenda)
        Me.gbDetalhe.Controls.Add(Me.Label5)
        Me.gbDetalhe.Controls.Add(Me.txtIdContaBaixaRenda)
        Me.gbDetalhe.Controls.Add(Me.btnPesqContaBaixaRenda)
        Me.gbDetalhe.Controls.Add(Me.txtDescricaoAplicacao)
        Me.gbDetalhe.Controls.Add(Me.txtContaAplicacao)
        Me.gbDetalhe.Controls.Add(Me.Label4)
        Me.gbDetalhe.Controls.Add(Me.txtIdContaAplicacao)
        Me.gbDetalhe.Controls.Add(Me.btnPesqContaAplicacao)
        Me.gbDetalhe.Controls.Add(Me.txtCDE)
        Me.gbDetalhe.Controls.Add(Me.Label3)
        Me.gbDetalhe.Controls.Add(Me.txtBaixaRenda)
        Me.gbDetalhe.Controls.Add(Me.Label1)
        Me.gbDetalhe.Controls.Add(Me.txtAplicacaoFinanceira)
        Me.gbDetalhe.Controls.Add(Me.Label2)
        Me.gbDetalhe.Controls.Add(Me.Label8)
        Me.gbDetalhe.Controls.Add(Me.txtMesAno)
        Me.gbDetalhe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDetalhe.Location = New System.Drawing.Point(9, 66)
        Me.gbDetalhe.Name = "gbDetalhe"
        Me.gbDetalhe.Size = New System.Drawing.Size(967, 170)
        Me.gbDetalhe.TabIndex = 194
        Me.gbDetalhe.TabStop = False
        Me.gbDetalhe.Text = "Detalhes"
        '
        'txtFornecedor
        '
        Me.txtFornecedor.AccessibleDescription = "Descrição Transação"
        Me.txtFornecedor.Enabled = False
        Me.txtFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFornecedor.Location = New System.Drawing.Point(536, 30)
        Me.txtFornecedor.Name = "txtFornecedor"
        Me.txtFornecedor.ReadOnly = True
        Me.txtFornecedor.Size = New System.Drawing.Size(424, 20)
        Me.txtFornecedor.TabIndex = 247
        Me.txtFornecedor.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(377, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 248
        Me.Label7.Text = "Fornecedor:"
        '
        'txtIdFornecedor
        '
        Me.txtIdFornecedor.AccessibleDescription = ""
        Me.txtIdFornecedor.Enabled = False
        Me.txtIdFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdFornecedor.Location = New System.Drawing.Point(447, 30)
        Me.txtIdFornecedor.MaxLength = 4
        Me.txtIdFornecedor.Name = "txtIdFornecedor"
        Me.txtIdFornecedor.Size = New System.Drawing.Size(50, 20)
        Me.txtIdFornecedor.TabIndex = 245
        Me.txtIdFornecedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesqFornecedor
        '
        Me.btnPesqFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqFornecedor.Image = My.Resources.Resources.search1
        Me.btnPesqFornecedor.Location = New System.Drawing.Point(506, 28)
        Me.btnPesqFornecedor.Name = "btnPesqFornecedor"
        Me.btnPesqFornecedor.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqFornecedor.TabIndex = 6
        Me.btnPesqFornecedor.UseVisualStyleBackColor = True
        '
        'txtDescricaoCDE
        '
        Me.txtDescricaoCDE.AccessibleDescription = "Descrição Conta"
        Me.txtDescricaoCDE.Enabled = False
        Me.txtDescricaoCDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoCDE.Location = New System.Drawing.Point(554, 126)
        Me.txtDescricaoCDE.Name = "txtDescricaoCDE"
        Me.txtDescricaoCDE.ReadOnly = True
        Me.txtDescricaoCDE.Size = New System.Drawing.Size(407, 20)
        Me.txtDescricaoCDE.TabIndex = 244
        Me.txtDescricaoCDE.TabStop = False
        '
        'txtContaCDE
        '
        Me.txtContaCDE.AccessibleDescription = "Descrição Transação"
        Me.txtContaCDE.Enabled = False
        Me.txtContaCDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaCDE.Location = New System.Drawing.Point(387, 126)
        Me.txtContaCDE.Name = "txtContaCDE"
        Me.txtContaCDE.ReadOnly = True
        Me.txtContaCDE.Size = New System.Drawing.Size(161, 20)
        Me.txtContaCDE.TabIndex = 242
        Me.txtContaCDE.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(250, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 243
        Me.Label6.Text = "Conta:"
        '
        'txtIdContaCDE
        '
        Me.txtIdContaCDE.AccessibleDescription = ""
        Me.txtIdContaCDE.Enabled = False
        Me.txtIdContaCDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdContaCDE.Location = New System.Drawing.Point(297, 126)
        Me.txtIdContaCDE.MaxLength = 4
        Me.txtIdContaCDE.Name = "txtIdContaCDE"
        Me.txtIdContaCDE.Size = New System.Drawing.Size(50, 20)
        Me.txtIdContaCDE.TabIndex = 240
        Me.txtIdContaCDE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesqContaCDE
        '
        Me.btnPesqContaCDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqContaCDE.Image = My.Resources.Resources.search1
        Me.btnPesqContaCDE.Location = New System.Drawing.Point(357, 124)
        Me.btnPesqContaCDE.Name = "btnPesqContaCDE"
        Me.btnPesqContaCDE.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqContaCDE.TabIndex = 9
        Me.btnPesqContaCDE.UseVisualStyleBackColor = True
        '
        'txtDescricaoBaixaRenda
        '
        Me.txtDescricaoBaixaRenda.AccessibleDescription = "Descrição Conta"
        Me.txtDescricaoBaixaRenda.Enabled = False
        Me.txtDescricaoBaixaRenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoBaixaRenda.Location = New System.Drawing.Point(554, 94)
        Me.txtDescricaoBaixaRenda.Name = "txtDescricaoBaixaRenda"
        Me.txtDescricaoBaixaRenda.ReadOnly = True
        Me.txtDescricaoBaixaRenda.Size = New System.Drawing.Size(407, 20)
        Me.txtDescricaoBaixaRenda.TabIndex = 239
        Me.txtDescricaoBaixaRenda.TabStop = False
        '
        'txtContaBaixaRenda
        '
        Me.txtContaBaixaRenda.AccessibleDescription = "Descrição Transação"
        Me.txtContaBaixaRenda.Enabled = False
        Me.txtContaBaixaRenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaBaixaRenda.Location = New System.Drawing.Point(387, 94)
        Me.txtContaBaixaRenda.Name = "txtContaBaixaRenda"
        Me.txtContaBaixaRenda.ReadOnly = True
        Me.txtContaBaixaRenda.Size = New System.Drawing.Size(161, 20)
        Me.txtContaBaixaRenda.TabIndex = 237
        Me.txtContaBaixaRenda.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(250, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 238
        Me.Label5.Text = "Conta:"
        '
        'txtIdContaBaixaRenda
        '
        Me.txtIdContaBaixaRenda.AccessibleDescription = ""
        Me.txtIdContaBaixaRenda.Enabled = False
        Me.txtIdContaBaixaRenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdContaBaixaRenda.Location = New System.Drawing.Point(297, 94)
        Me.txtIdContaBaixaRenda.MaxLength = 4
        Me.txtIdContaBaixaRenda.Name = "txtIdContaBaixaRenda"
        Me.txtIdContaBaixaRenda.Size = New System.Drawing.Size(50, 20)
        Me.txtIdContaBaixaRenda.TabIndex = 235
        Me.txtIdContaBaixaRenda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesqContaBaixaRenda
        '
        Me.btnPesqContaBaixaRenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqContaBaixaRenda.Image = My.Resources.Resources.search1
        Me.btnPesqContaBaixaRenda.Location = New System.Drawing.Point(357, 92)
        Me.btnPesqContaBaixaRenda.Name = "btnPesqContaBaixaRenda"
        Me.btnPesqContaBaixaRenda.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqContaBaixaRenda.TabIndex = 8
        Me.btnPesqContaBaixaRenda.UseVisualStyleBackColor = True
        '
        'txtDescricaoAplicacao
        '
        Me.txtDescricaoAplicacao.AccessibleDescription = "Descrição Conta"
        Me.txtDescricaoAplicacao.Enabled = False
        Me.txtDescricaoAplicacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoAplicacao.Location = New System.Drawing.Point(554, 60)
        Me.txtDescricaoAplicacao.Name = "txtDescricaoAplicacao"
        Me.txtDescricaoAplicacao.ReadOnly = True
        Me.txtDescricaoAplicacao.Size = New System.Drawing.Size(407, 20)
        Me.txtDescricaoAplicacao.TabIndex = 234
        Me.txtDescricaoAplicacao.TabStop = False
        '
        'txtContaAplicacao
        '
        Me.txtContaAplicacao.AccessibleDescription = "Descrição Transação"
        Me.txtContaAplicacao.Enabled = False
        Me.txtContaAplicacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaAplicacao.Location = New System.Drawing.Point(387, 60)
        Me.txtContaAplicacao.Name = "txtContaAplicacao"
        Me.txtContaAplicacao.ReadOnly = True
        Me.txtContaAplicacao.Size = New System.Drawing.Size(161, 20)
        Me.txtContaAplicacao.TabIndex = 232
        Me.txtContaAplicacao.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(250, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 233
        Me.Label4.Text = "Conta:"
        '
        'txtIdContaAplicacao
        '
        Me.txtIdContaAplicacao.AccessibleDescription = ""
        Me.txtIdContaAplicacao.Enabled = False
        Me.txtIdContaAplicacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdContaAplicacao.Location = New System.Drawing.Point(297, 60)
        Me.txtIdContaAplicacao.MaxLength = 4
        Me.txtIdContaAplicacao.Name = "txtIdContaAplicacao"
        Me.txtIdContaAplicacao.Size = New System.Drawing.Size(50, 20)
        Me.txtIdContaAplicacao.TabIndex = 230
        Me.txtIdContaAplicacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesqContaAplicacao
        '
        Me.btnPesqContaAplicacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqContaAplicacao.Image = My.Resources.Resources.search1
        Me.btnPesqContaAplicacao.Location = New System.Drawing.Point(357, 58)
        Me.btnPesqContaAplicacao.Name = "btnPesqContaAplicacao"
        Me.btnPesqContaAplicacao.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqContaAplicacao.TabIndex = 7
        Me.btnPesqContaAplicacao.UseVisualStyleBackColor = True
        '
        'txtCDE
        '
        Me.txtCDE.AccessibleDescription = ""
        Me.txtCDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCDE.Location = New System.Drawing.Point(138, 126)
        Me.txtCDE.MaxLength = 150
        Me.txtCDE.Name = "txtCDE"
        Me.txtCDE.Size = New System.Drawing.Size(95, 20)
        Me.txtCDE.TabIndex = 5
        Me.txtCDE.Text = "0,00"
        Me.txtCDE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 199
        Me.Label3.Text = "CDE:"
        '
        'txtBaixaRenda
        '
        Me.txtBaixaRenda.AccessibleDescription = ""
        Me.txtBaixaRenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaixaRenda.Location = New System.Drawing.Point(138, 94)
        Me.txtBaixaRenda.MaxLength = 150
        Me.txtBaixaRenda.Name = "txtBaixaRenda"
        Me.txtBaixaRenda.Size = New System.Drawing.Size(95, 20)
        Me.txtBaixaRenda.TabIndex = 4
        Me.txtBaixaRenda.Text = "0,00"
        Me.txtBaixaRenda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.TabIndex = 197
        Me.Label1.Text = "Consumidor baixa renda:"
        '
        'txtAplicacaoFinanceira
        '
        Me.txtAplicacaoFinanceira.AccessibleDescription = ""
        Me.txtAplicacaoFinanceira.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAplicacaoFinanceira.Location = New System.Drawing.Point(138, 60)
        Me.txtAplicacaoFinanceira.MaxLength = 150
        Me.txtAplicacaoFinanceira.Name = "txtAplicacaoFinanceira"
        Me.txtAplicacaoFinanceira.Size = New System.Drawing.Size(95, 20)
        Me.txtAplicacaoFinanceira.TabIndex = 3
        Me.txtAplicacaoFinanceira.Text = "0,00"
        Me.txtAplicacaoFinanceira.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 13)
        Me.Label2.TabIndex = 195
        Me.Label2.Text = "Aplicação Financeira:"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 13)
        Me.Label8.TabIndex = 193
        Me.Label8.Text = "Competência:"
        '
        'txtMesAno
        '
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(85, 30)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 1
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtData
        '
        Me.txtData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtData.Location = New System.Drawing.Point(213, 30)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(95, 20)
        Me.txtData.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(176, 34)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(33, 13)
        Me.Label37.TabIndex = 250
        Me.Label37.Text = "Data:"
        '
        'FrmCadastroDadosFinanceiro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1002, 470)
        Me.Controls.Add(Me.dgvBloco1)
        Me.Controls.Add(Me.gbDetalhe)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCadastroDadosFinanceiro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro Dados Financeiro (Bloco M)"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        CType(Me.dgvBloco1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDetalhe.ResumeLayout(False)
        Me.gbDetalhe.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvBloco1 As System.Windows.Forms.DataGridView
    Friend WithEvents gbDetalhe As System.Windows.Forms.GroupBox
    Friend WithEvents txtCDE As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBaixaRenda As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAplicacaoFinanceira As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDescricaoCDE As System.Windows.Forms.TextBox
    Friend WithEvents txtContaCDE As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIdContaCDE As System.Windows.Forms.TextBox
    Friend WithEvents btnPesqContaCDE As System.Windows.Forms.Button
    Friend WithEvents txtDescricaoBaixaRenda As System.Windows.Forms.TextBox
    Friend WithEvents txtContaBaixaRenda As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtIdContaBaixaRenda As System.Windows.Forms.TextBox
    Friend WithEvents btnPesqContaBaixaRenda As System.Windows.Forms.Button
    Friend WithEvents txtDescricaoAplicacao As System.Windows.Forms.TextBox
    Friend WithEvents txtContaAplicacao As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtIdContaAplicacao As System.Windows.Forms.TextBox
    Friend WithEvents btnPesqContaAplicacao As System.Windows.Forms.Button
    Friend WithEvents txtFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtIdFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents btnPesqFornecedor As System.Windows.Forms.Button
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorAplicacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorBaixaRenda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorCDE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ano_mes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_forneedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fornecedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents contaAplicacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents contaBaixaRenda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents contaCDE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label37 As System.Windows.Forms.Label
End Class
