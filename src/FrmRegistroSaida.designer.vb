<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRegistroSaida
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btImportar = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btImprimir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvNotas = New System.Windows.Forms.DataGridView()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblTotalBlocos = New System.Windows.Forms.Label()
        Me.lblBaseICMS = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblBasePIS_COFINS = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblICMS_ST = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblEncargos = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblReceitaFinanceira = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblTotalICMS = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblValorICMS_ST = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblValorPIS = New System.Windows.Forms.Label()
        Me.lblValorCOFINS = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblServicoTaxado = New System.Windows.Forms.Label()
        Me.lblEusd = New System.Windows.Forms.Label()
        Me.lblConvenio = New System.Windows.Forms.Label()
        Me.lblDiferenca = New System.Windows.Forms.Label()
        Me.numNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cfop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.zona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.livro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.conta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.classeFaturada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fatura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aliquotaFx1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.baseFx1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorFx1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ali_icms2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.baseIcms2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorIcms2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aliquotaPis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aliquotaCofins = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BasePisCofins = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorPis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorCofins = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aliqICMS_st = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.baseICMS_ST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorICMS_ST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.diferido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.receitaFinanceira = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.servicoTaxado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.eusd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.encargos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.convenio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTotalFaturas = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tsMenuPrincipal.SuspendLayout()
        CType(Me.dgvNotas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btImportar, Me.separador1, Me.btImprimir, Me.ToolStripSeparator1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(1213, 54)
        Me.tsMenuPrincipal.TabIndex = 145
        Me.tsMenuPrincipal.Text = "ToolStrip1"
        '
        'btImportar
        '
        Me.btImportar.Image = My.Resources.Resources.process
        Me.btImportar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btImportar.Name = "btImportar"
        Me.btImportar.Size = New System.Drawing.Size(46, 51)
        Me.btImportar.Text = "&Buscar"
        Me.btImportar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btImportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'separador1
        '
        Me.separador1.Name = "separador1"
        Me.separador1.Size = New System.Drawing.Size(6, 54)
        '
        'btImprimir
        '
        Me.btImprimir.Image = My.Resources.Resources.printer
        Me.btImprimir.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(57, 51)
        Me.btImprimir.Text = "&Imprimir"
        Me.btImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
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
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(90, 64)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 148
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 147
        Me.Label1.Text = "Competência:"
        '
        'dgvNotas
        '
        Me.dgvNotas.AllowUserToAddRows = False
        Me.dgvNotas.AllowUserToDeleteRows = False
        Me.dgvNotas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNotas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.numNota, Me.cfop, Me.fase, Me.Grupo, Me.uf, Me.zona, Me.livro, Me.conta, Me.CPF, Me.classeFaturada, Me.Fatura, Me.aliquotaFx1, Me.baseFx1, Me.valorFx1, Me.ali_icms2, Me.baseIcms2, Me.valorIcms2, Me.aliquotaPis, Me.aliquotaCofins, Me.BasePisCofins, Me.valorPis, Me.valorCofins, Me.aliqICMS_st, Me.baseICMS_ST, Me.valorICMS_ST, Me.diferido, Me.receitaFinanceira, Me.servicoTaxado, Me.eusd, Me.encargos, Me.convenio, Me.Status})
        Me.dgvNotas.Location = New System.Drawing.Point(7, 90)
        Me.dgvNotas.Name = "dgvNotas"
        Me.dgvNotas.ReadOnly = True
        Me.dgvNotas.RowHeadersWidth = 15
        Me.dgvNotas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNotas.Size = New System.Drawing.Size(1182, 368)
        Me.dgvNotas.TabIndex = 149
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Blue
        Me.lblTotal.Location = New System.Drawing.Point(116, 476)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(14, 13)
        Me.lblTotal.TabIndex = 167
        Me.lblTotal.Text = "0"
        '
        'lblTotalBlocos
        '
        Me.lblTotalBlocos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalBlocos.AutoSize = True
        Me.lblTotalBlocos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalBlocos.Location = New System.Drawing.Point(12, 476)
        Me.lblTotalBlocos.Name = "lblTotalBlocos"
        Me.lblTotalBlocos.Size = New System.Drawing.Size(100, 13)
        Me.lblTotalBlocos.TabIndex = 166
        Me.lblTotalBlocos.Text = "Numero de Faturas:"
        '
        'lblBaseICMS
        '
        Me.lblBaseICMS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBaseICMS.AutoSize = True
        Me.lblBaseICMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseICMS.ForeColor = System.Drawing.Color.Blue
        Me.lblBaseICMS.Location = New System.Drawing.Point(266, 476)
        Me.lblBaseICMS.Name = "lblBaseICMS"
        Me.lblBaseICMS.Size = New System.Drawing.Size(14, 13)
        Me.lblBaseICMS.TabIndex = 169
        Me.lblBaseICMS.Text = "0"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(197, 476)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 168
        Me.Label3.Text = "Base ICMS:"
        '
        'lblBasePIS_COFINS
        '
        Me.lblBasePIS_COFINS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBasePIS_COFINS.AutoSize = True
        Me.lblBasePIS_COFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBasePIS_COFINS.ForeColor = System.Drawing.Color.Blue
        Me.lblBasePIS_COFINS.Location = New System.Drawing.Point(700, 476)
        Me.lblBasePIS_COFINS.Name = "lblBasePIS_COFINS"
        Me.lblBasePIS_COFINS.Size = New System.Drawing.Size(14, 13)
        Me.lblBasePIS_COFINS.TabIndex = 175
        Me.lblBasePIS_COFINS.Text = "0"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(599, 476)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 174
        Me.Label5.Text = "Base PIS/COFINS"
        '
        'lblICMS_ST
        '
        Me.lblICMS_ST.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblICMS_ST.AutoSize = True
        Me.lblICMS_ST.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblICMS_ST.ForeColor = System.Drawing.Color.Blue
        Me.lblICMS_ST.Location = New System.Drawing.Point(490, 476)
        Me.lblICMS_ST.Name = "lblICMS_ST"
        Me.lblICMS_ST.Size = New System.Drawing.Size(14, 13)
        Me.lblICMS_ST.TabIndex = 173
        Me.lblICMS_ST.Text = "0"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(378, 502)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 172
        Me.Label4.Text = "ICMS ST:"
        '
        'lblEncargos
        '
        Me.lblEncargos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEncargos.AutoSize = True
        Me.lblEncargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEncargos.ForeColor = System.Drawing.Color.Blue
        Me.lblEncargos.Location = New System.Drawing.Point(1073, 476)
        Me.lblEncargos.Name = "lblEncargos"
        Me.lblEncargos.Size = New System.Drawing.Size(14, 13)
        Me.lblEncargos.TabIndex = 179
        Me.lblEncargos.Text = "0"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(1013, 476)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 178
        Me.Label6.Text = "Encargos:"
        '
        'lblReceitaFinanceira
        '
        Me.lblReceitaFinanceira.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReceitaFinanceira.AutoSize = True
        Me.lblReceitaFinanceira.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReceitaFinanceira.ForeColor = System.Drawing.Color.Blue
        Me.lblReceitaFinanceira.Location = New System.Drawing.Point(909, 476)
        Me.lblReceitaFinanceira.Name = "lblReceitaFinanceira"
        Me.lblReceitaFinanceira.Size = New System.Drawing.Size(14, 13)
        Me.lblReceitaFinanceira.TabIndex = 177
        Me.lblReceitaFinanceira.Text = "0"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(810, 476)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 13)
        Me.Label8.TabIndex = 176
        Me.Label8.Text = "Receita Financeira:"
        '
        'lblTotalICMS
        '
        Me.lblTotalICMS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalICMS.AutoSize = True
        Me.lblTotalICMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalICMS.ForeColor = System.Drawing.Color.Blue
        Me.lblTotalICMS.Location = New System.Drawing.Point(265, 502)
        Me.lblTotalICMS.Name = "lblTotalICMS"
        Me.lblTotalICMS.Size = New System.Drawing.Size(14, 13)
        Me.lblTotalICMS.TabIndex = 181
        Me.lblTotalICMS.Text = "0"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(202, 502)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 180
        Me.Label7.Text = "ICMS:"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(378, 476)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 13)
        Me.Label9.TabIndex = 182
        Me.Label9.Text = "Base ICMS ST:"
        '
        'lblValorICMS_ST
        '
        Me.lblValorICMS_ST.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblValorICMS_ST.AutoSize = True
        Me.lblValorICMS_ST.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValorICMS_ST.ForeColor = System.Drawing.Color.Blue
        Me.lblValorICMS_ST.Location = New System.Drawing.Point(490, 502)
        Me.lblValorICMS_ST.Name = "lblValorICMS_ST"
        Me.lblValorICMS_ST.Size = New System.Drawing.Size(14, 13)
        Me.lblValorICMS_ST.TabIndex = 183
        Me.lblValorICMS_ST.Text = "0"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(599, 502)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 184
        Me.Label2.Text = "PIS:"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(599, 529)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 185
        Me.Label10.Text = "COFINS:"
        '
        'lblValorPIS
        '
        Me.lblValorPIS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblValorPIS.AutoSize = True
        Me.lblValorPIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValorPIS.ForeColor = System.Drawing.Color.Blue
        Me.lblValorPIS.Location = New System.Drawing.Point(700, 502)
        Me.lblValorPIS.Name = "lblValorPIS"
        Me.lblValorPIS.Size = New System.Drawing.Size(14, 13)
        Me.lblValorPIS.TabIndex = 186
        Me.lblValorPIS.Text = "0"
        '
        'lblValorCOFINS
        '
        Me.lblValorCOFINS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblValorCOFINS.AutoSize = True
        Me.lblValorCOFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValorCOFINS.ForeColor = System.Drawing.Color.Blue
        Me.lblValorCOFINS.Location = New System.Drawing.Point(700, 529)
        Me.lblValorCOFINS.Name = "lblValorCOFINS"
        Me.lblValorCOFINS.Size = New System.Drawing.Size(14, 13)
        Me.lblValorCOFINS.TabIndex = 187
        Me.lblValorCOFINS.Text = "0"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(810, 502)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 13)
        Me.Label11.TabIndex = 188
        Me.Label11.Text = "Serviço Taxado:"
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(810, 529)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 13)
        Me.Label12.TabIndex = 189
        Me.Label12.Text = "EUSD:"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(1013, 502)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 13)
        Me.Label13.TabIndex = 190
        Me.Label13.Text = "Convênio:"
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(1013, 529)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 191
        Me.Label14.Text = "Diferido:"
        '
        'lblServicoTaxado
        '
        Me.lblServicoTaxado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblServicoTaxado.AutoSize = True
        Me.lblServicoTaxado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServicoTaxado.ForeColor = System.Drawing.Color.Blue
        Me.lblServicoTaxado.Location = New System.Drawing.Point(909, 502)
        Me.lblServicoTaxado.Name = "lblServicoTaxado"
        Me.lblServicoTaxado.Size = New System.Drawing.Size(14, 13)
        Me.lblServicoTaxado.TabIndex = 192
        Me.lblServicoTaxado.Text = "0"
        '
        'lblEusd
        '
        Me.lblEusd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEusd.AutoSize = True
        Me.lblEusd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEusd.ForeColor = System.Drawing.Color.Blue
        Me.lblEusd.Location = New System.Drawing.Point(909, 529)
        Me.lblEusd.Name = "lblEusd"
        Me.lblEusd.Size = New System.Drawing.Size(14, 13)
        Me.lblEusd.TabIndex = 193
        Me.lblEusd.Text = "0"
        '
        'lblConvenio
        '
        Me.lblConvenio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConvenio.AutoSize = True
        Me.lblConvenio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConvenio.ForeColor = System.Drawing.Color.Blue
        Me.lblConvenio.Location = New System.Drawing.Point(1073, 502)
        Me.lblConvenio.Name = "lblConvenio"
        Me.lblConvenio.Size = New System.Drawing.Size(14, 13)
        Me.lblConvenio.TabIndex = 194
        Me.lblConvenio.Text = "0"
        '
        'lblDiferenca
        '
        Me.lblDiferenca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDiferenca.AutoSize = True
        Me.lblDiferenca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiferenca.ForeColor = System.Drawing.Color.Blue
        Me.lblDiferenca.Location = New System.Drawing.Point(1073, 529)
        Me.lblDiferenca.Name = "lblDiferenca"
        Me.lblDiferenca.Size = New System.Drawing.Size(14, 13)
        Me.lblDiferenca.TabIndex = 195
        Me.lblDiferenca.Text = "0"
        '
        'numNota
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.numNota.DefaultCellStyle = DataGridViewCellStyle1
        Me.numNota.HeaderText = "Nota"
        Me.numNota.Name = "numNota"
        Me.numNota.ReadOnly = True
        Me.numNota.Width = 60
        '
        'cfop
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = "0"
        Me.cfop.DefaultCellStyle = DataGridViewCellStyle2
        Me.cfop.HeaderText = "CFOP"
        Me.cfop.Name = "cfop"
        Me.cfop.ReadOnly = True
        Me.cfop.Width = 60
        '
        'fase
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.fase.DefaultCellStyle = DataGridViewCellStyle3
        Me.fase.HeaderText = "Fase"
        Me.fase.Name = "fase"
        Me.fase.ReadOnly = True
        Me.fase.Width = 50
        '
        'Grupo
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.Grupo.DefaultCellStyle = DataGridViewCellStyle4
        Me.Grupo.HeaderText = "Grupo"
        Me.Grupo.Name = "Grupo"
        Me.Grupo.ReadOnly = True
        Me.Grupo.Width = 50
        '
        'uf
        '
        Me.uf.HeaderText = "UF"
        Me.uf.Name = "uf"
        Me.uf.ReadOnly = True
        Me.uf.Width = 30
        '
        'zona
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.zona.DefaultCellStyle = DataGridViewCellStyle5
        Me.zona.HeaderText = "Zona"
        Me.zona.Name = "zona"
        Me.zona.ReadOnly = True
        Me.zona.Width = 50
        '
        'livro
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.livro.DefaultCellStyle = DataGridViewCellStyle6
        Me.livro.HeaderText = "Livro"
        Me.livro.Name = "livro"
        Me.livro.ReadOnly = True
        Me.livro.Width = 50
        '
        'conta
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.conta.DefaultCellStyle = DataGridViewCellStyle7
        Me.conta.HeaderText = "Conta"
        Me.conta.Name = "conta"
        Me.conta.ReadOnly = True
        Me.conta.Width = 50
        '
        'CPF
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.CPF.DefaultCellStyle = DataGridViewCellStyle8
        Me.CPF.HeaderText = "CPF/CNPJ"
        Me.CPF.Name = "CPF"
        Me.CPF.ReadOnly = True
        Me.CPF.Width = 150
        '
        'classeFaturada
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.classeFaturada.DefaultCellStyle = DataGridViewCellStyle9
        Me.classeFaturada.HeaderText = "Classe Faturada"
        Me.classeFaturada.Name = "classeFaturada"
        Me.classeFaturada.ReadOnly = True
        Me.classeFaturada.Width = 150
        '
        'Fatura
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Fatura.DefaultCellStyle = DataGridViewCellStyle10
        Me.Fatura.HeaderText = "Fatura"
        Me.Fatura.Name = "Fatura"
        Me.Fatura.ReadOnly = True
        Me.Fatura.Width = 70
        '
        'aliquotaFx1
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.aliquotaFx1.DefaultCellStyle = DataGridViewCellStyle11
        Me.aliquotaFx1.HeaderText = "Alíquota ICMS 1"
        Me.aliquotaFx1.Name = "aliquotaFx1"
        Me.aliquotaFx1.ReadOnly = True
        Me.aliquotaFx1.Width = 70
        '
        'baseFx1
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.baseFx1.DefaultCellStyle = DataGridViewCellStyle12
        Me.baseFx1.HeaderText = "Base ICMS 1"
        Me.baseFx1.Name = "baseFx1"
        Me.baseFx1.ReadOnly = True
        '
        'valorFx1
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorFx1.DefaultCellStyle = DataGridViewCellStyle13
        Me.valorFx1.HeaderText = "Valor ICMS 1"
        Me.valorFx1.Name = "valorFx1"
        Me.valorFx1.ReadOnly = True
        '
        'ali_icms2
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ali_icms2.DefaultCellStyle = DataGridViewCellStyle14
        Me.ali_icms2.HeaderText = "Alíquota ICMS 2"
        Me.ali_icms2.Name = "ali_icms2"
        Me.ali_icms2.ReadOnly = True
        Me.ali_icms2.Width = 70
        '
        'baseIcms2
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.baseIcms2.DefaultCellStyle = DataGridViewCellStyle15
        Me.baseIcms2.HeaderText = "Base ICMS 2"
        Me.baseIcms2.Name = "baseIcms2"
        Me.baseIcms2.ReadOnly = True
        '
        'valorIcms2
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorIcms2.DefaultCellStyle = DataGridViewCellStyle16
        Me.valorIcms2.HeaderText = "Valor ICMS 2"
        Me.valorIcms2.Name = "valorIcms2"
        Me.valorIcms2.ReadOnly = True
        '
        'aliquotaPis
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.aliquotaPis.DefaultCellStyle = DataGridViewCellStyle17
        Me.aliquotaPis.HeaderText = "Alíquota PIS"
        Me.aliquotaPis.Name = "aliquotaPis"
        Me.aliquotaPis.ReadOnly = True
        Me.aliquotaPis.Width = 70
        '
        'aliquotaCofins
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.aliquotaCofins.DefaultCellStyle = DataGridViewCellStyle18
        Me.aliquotaCofins.HeaderText = "Alíquota COFINS"
        Me.aliquotaCofins.Name = "aliquotaCofins"
        Me.aliquotaCofins.ReadOnly = True
        Me.aliquotaCofins.Width = 70
        '
        'BasePisCofins
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.BasePisCofins.DefaultCellStyle = DataGridViewCellStyle19
        Me.BasePisCofins.HeaderText = "Base PIS/COFINS"
        Me.BasePisCofins.Name = "BasePisCofins"
        Me.BasePisCofins.ReadOnly = True
        '
        'valorPis
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorPis.DefaultCellStyle = DataGridViewCellStyle20
        Me.valorPis.HeaderText = "Valor PIS"
        Me.valorPis.Name = "valorPis"
        Me.valorPis.ReadOnly = True
        '
        'valorCofins
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorCofins.DefaultCellStyle = DataGridViewCellStyle21
        Me.valorCofins.HeaderText = "Valor COFINS"
        Me.valorCofins.Name = "valorCofins"
        Me.valorCofins.ReadOnly = True
        '
        'aliqICMS_st
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.aliqICMS_st.DefaultCellStyle = DataGridViewCellStyle22
        Me.aliqICMS_st.HeaderText = "Alíquota ICMS ST"
        Me.aliqICMS_st.Name = "aliqICMS_st"
        Me.aliqICMS_st.ReadOnly = True
        Me.aliqICMS_st.Width = 70
        '
        'baseICMS_ST
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.baseICMS_ST.DefaultCellStyle = DataGridViewCellStyle23
        Me.baseICMS_ST.HeaderText = "Base ICMS ST"
        Me.baseICMS_ST.Name = "baseICMS_ST"
        Me.baseICMS_ST.ReadOnly = True
        '
        'valorICMS_ST
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorICMS_ST.DefaultCellStyle = DataGridViewCellStyle24
        Me.valorICMS_ST.HeaderText = "Valor ICMS ST"
        Me.valorICMS_ST.Name = "valorICMS_ST"
        Me.valorICMS_ST.ReadOnly = True
        '
        'diferido
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.diferido.DefaultCellStyle = DataGridViewCellStyle25
        Me.diferido.HeaderText = "Diferido"
        Me.diferido.Name = "diferido"
        Me.diferido.ReadOnly = True
        '
        'receitaFinanceira
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.receitaFinanceira.DefaultCellStyle = DataGridViewCellStyle26
        Me.receitaFinanceira.HeaderText = "Receita Financeira"
        Me.receitaFinanceira.Name = "receitaFinanceira"
        Me.receitaFinanceira.ReadOnly = True
        '
        'servicoTaxado
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.servicoTaxado.DefaultCellStyle = DataGridViewCellStyle27
        Me.servicoTaxado.HeaderText = "Serviço Taxado"
        Me.servicoTaxado.Name = "servicoTaxado"
        Me.servicoTaxado.ReadOnly = True
        '
        'eusd
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.eusd.DefaultCellStyle = DataGridViewCellStyle28
        Me.eusd.HeaderText = "Eusd"
        Me.eusd.Name = "eusd"
        Me.eusd.ReadOnly = True
        '
        'encargos
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.encargos.DefaultCellStyle = DataGridViewCellStyle29
        Me.encargos.HeaderText = "Encargos"
        Me.encargos.Name = "encargos"
        Me.encargos.ReadOnly = True
        '
        'convenio
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.convenio.DefaultCellStyle = DataGridViewCellStyle30
        Me.convenio.HeaderText = "Convênios"
        Me.convenio.Name = "convenio"
        Me.convenio.ReadOnly = True
        '
        'Status
        '
        Me.Status.HeaderText = "Status"
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        '
        'lblTotalFaturas
        '
        Me.lblTotalFaturas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalFaturas.AutoSize = True
        Me.lblTotalFaturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalFaturas.ForeColor = System.Drawing.Color.Blue
        Me.lblTotalFaturas.Location = New System.Drawing.Point(115, 502)
        Me.lblTotalFaturas.Name = "lblTotalFaturas"
        Me.lblTotalFaturas.Size = New System.Drawing.Size(14, 13)
        Me.lblTotalFaturas.TabIndex = 197
        Me.lblTotalFaturas.Text = "0"
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(12, 502)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(92, 13)
        Me.Label16.TabIndex = 196
        Me.Label16.Text = "Valor das Faturas:"
        '
        'FrmRegistroSaida
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1213, 551)
        Me.Controls.Add(Me.lblTotalFaturas)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.lblDiferenca)
        Me.Controls.Add(Me.lblConvenio)
        Me.Controls.Add(Me.lblEusd)
        Me.Controls.Add(Me.lblServicoTaxado)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblValorCOFINS)
        Me.Controls.Add(Me.lblValorPIS)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblValorICMS_ST)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblTotalICMS)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblEncargos)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblReceitaFinanceira)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblBasePIS_COFINS)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblICMS_ST)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblBaseICMS)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblTotalBlocos)
        Me.Controls.Add(Me.dgvNotas)
        Me.Controls.Add(Me.txtMesAno)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRegistroSaida"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Livro Registro de Saída"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        CType(Me.dgvNotas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvNotas As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblTotalBlocos As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblBasePIS_COFINS As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblICMS_ST As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblEncargos As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblReceitaFinanceira As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblTotalICMS As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblBaseICMS As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblValorICMS_ST As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblValorPIS As System.Windows.Forms.Label
    Friend WithEvents lblValorCOFINS As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblServicoTaxado As System.Windows.Forms.Label
    Friend WithEvents lblEusd As System.Windows.Forms.Label
    Friend WithEvents lblConvenio As System.Windows.Forms.Label
    Friend WithEvents lblDiferenca As System.Windows.Forms.Label
    Friend WithEvents numNota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fase As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents zona As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents livro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents conta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CPF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents classeFaturada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fatura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aliquotaFx1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents baseFx1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorFx1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ali_icms2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents baseIcms2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorIcms2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aliquotaPis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aliquotaCofins As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BasePisCofins As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorPis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorCofins As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aliqICMS_st As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents baseICMS_ST As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorICMS_ST As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents diferido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents receitaFinanceira As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents servicoTaxado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents eusd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents encargos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents convenio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblTotalFaturas As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
