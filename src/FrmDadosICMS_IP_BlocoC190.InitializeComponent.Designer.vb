Partial Class FrmDadosICMS_IP_BlocoC190
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Modificável usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btImportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.dgvBlocoC100 = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IND_OPER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IND_EMIT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COD_PART = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nomeFornecedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.modelo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NUM_DOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DT_DOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DT_E_S = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IND_PGTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IND_FRT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VL_FRT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CHV_NFE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbImopstos = New System.Windows.Forms.TabControl()
        Me.C100 = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.c170 = New System.Windows.Forms.TabPage()
        Me.dgvBlocoC170 = New System.Windows.Forms.DataGridView()
        Me.COD_ITEM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DESCR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QTD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.v_UNID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VL_ITEM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VL_DESC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CST_ICMS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.v_CFOP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COD_NAT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.base_icms = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ALIQ_ICMS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VL_ICMS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VL_BC_ICMS_ST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ALIQ_ST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VL_ICMS_ST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CST_IPI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COD_ENQ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VL_BC_IPI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ALQ_IPI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VLR_IPI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.conta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C190 = New System.Windows.Forms.TabPage()
        Me.dgvBlocoC195 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBlocoC190 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VL_RED_BC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c197 = New System.Windows.Forms.TabPage()
        Me.dgvBlocoC197 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c500 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvBlocoC590 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBlocoC500 = New System.Windows.Forms.DataGridView()
        Me.tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn62 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn63 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COD_MOD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn67 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn68 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn69 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn70 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn71 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn73 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn72 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn74 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Finalidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ibge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.conta500 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn75 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idForn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BICMS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vICMS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ICMSst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c700 = New System.Windows.Forms.TabPage()
        Me.dgvBlocoC700 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c790 = New System.Windows.Forms.TabPage()
        Me.dgvBlocoC790 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vREd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CoOBS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsMenuPrincipal.SuspendLayout()
        CType(Me.dgvBlocoC100, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbImopstos.SuspendLayout()
        Me.C100.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.c170.SuspendLayout()
        CType(Me.dgvBlocoC170, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C190.SuspendLayout()
        CType(Me.dgvBlocoC195, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvBlocoC190, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c197.SuspendLayout()
        CType(Me.dgvBlocoC197, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c500.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvBlocoC590, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvBlocoC500, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c700.SuspendLayout()
        CType(Me.dgvBlocoC700, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c790.SuspendLayout()
        CType(Me.dgvBlocoC790, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btImportar, Me.ToolStripSeparator1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(1048, 54)
        Me.tsMenuPrincipal.TabIndex = 149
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
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 149
        Me.Label1.Text = "Competência:"
        '
        'txtMesAno
        '
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Enabled = False
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(91, 61)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 2
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'dgvBlocoC100
        '
        Me.dgvBlocoC100.AllowUserToAddRows = False
        Me.dgvBlocoC100.AllowUserToDeleteRows = False
        Me.dgvBlocoC100.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocoC100.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.IND_OPER, Me.IND_EMIT, Me.COD_PART, Me.nomeFornecedor, Me.modelo, Me.NUM_DOC, Me.SER, Me.DT_DOC, Me.DT_E_S, Me.Valor, Me.IND_PGTO, Me.IND_FRT, Me.VL_FRT, Me.CHV_NFE})
        Me.dgvBlocoC100.Location = New System.Drawing.Point(9, 16)
        Me.dgvBlocoC100.Name = "dgvBlocoC100"
        Me.dgvBlocoC100.ReadOnly = True
        Me.dgvBlocoC100.Size = New System.Drawing.Size(991, 174)
        Me.dgvBlocoC100.TabIndex = 181
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.MaxInputLength = 30
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Width = 60
        '
        'IND_OPER
        '
        Me.IND_OPER.HeaderText = "Operação"
        Me.IND_OPER.Name = "IND_OPER"
        Me.IND_OPER.ReadOnly = True
        Me.IND_OPER.Width = 80
        '
        'IND_EMIT
        '
        Me.IND_EMIT.HeaderText = "Emitente"
        Me.IND_EMIT.Name = "IND_EMIT"
        Me.IND_EMIT.ReadOnly = True
        Me.IND_EMIT.Width = 80
        '
        'COD_PART
        '
        Me.COD_PART.HeaderText = "ID Fornecedor"
        Me.COD_PART.Name = "COD_PART"
        Me.COD_PART.ReadOnly = True
        Me.COD_PART.Width = 80
        '
        'nomeFornecedor
        '
        Me.nomeFornecedor.HeaderText = "Fornecedor"
        Me.nomeFornecedor.Name = "nomeFornecedor"
        Me.nomeFornecedor.ReadOnly = True
        Me.nomeFornecedor.Width = 400
        '
        'modelo
        '
        Me.modelo.HeaderText = "Modelo Nota"
        Me.modelo.Name = "modelo"
        Me.modelo.ReadOnly = True
        Me.modelo.Width = 60
        '
        'NUM_DOC
        '
        Me.NUM_DOC.HeaderText = "Nº Nota"
        Me.NUM_DOC.Name = "NUM_DOC"
        Me.NUM_DOC.ReadOnly = True
        Me.NUM_DOC.Width = 70
        '
        'SER
        '
        Me.SER.HeaderText = "Série"
        Me.SER.Name = "SER"
        Me.SER.ReadOnly = True
        Me.SER.Width = 50
        '
        'DT_DOC
        '
        Me.DT_DOC.HeaderText = "Data Nota"
        Me.DT_DOC.Name = "DT_DOC"
        Me.DT_DOC.ReadOnly = True
        Me.DT_DOC.Width = 90
        '
        'DT_E_S
        '
        Me.DT_E_S.HeaderText = "Data Entrada"
        Me.DT_E_S.Name = "DT_E_S"
        Me.DT_E_S.ReadOnly = True
        '
        'Valor
        '
        Me.Valor.HeaderText = "Valor"
        Me.Valor.Name = "Valor"
        Me.Valor.ReadOnly = True
        Me.Valor.Width = 80
        '
        'IND_PGTO
        '
        Me.IND_PGTO.HeaderText = "Pagamento"
        Me.IND_PGTO.Name = "IND_PGTO"
        Me.IND_PGTO.ReadOnly = True
        '
        'IND_FRT
        '
        Me.IND_FRT.HeaderText = "Frete"
        Me.IND_FRT.Name = "IND_FRT"
        Me.IND_FRT.ReadOnly = True
        '
        'VL_FRT
        '
        Me.VL_FRT.HeaderText = "Valor Frete"
        Me.VL_FRT.Name = "VL_FRT"
        Me.VL_FRT.ReadOnly = True
        Me.VL_FRT.Width = 90
        '
        'CHV_NFE
        '
        Me.CHV_NFE.HeaderText = "Chave NFe"
        Me.CHV_NFE.Name = "CHV_NFE"
        Me.CHV_NFE.ReadOnly = True
        Me.CHV_NFE.Width = 280
        '
        'gbImopstos
        '
        Me.gbImopstos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbImopstos.Controls.Add(Me.C100)
        Me.gbImopstos.Controls.Add(Me.c500)
        Me.gbImopstos.Controls.Add(Me.c700)
        Me.gbImopstos.Controls.Add(Me.c790)
        Me.gbImopstos.Location = New System.Drawing.Point(16, 87)
        Me.gbImopstos.Name = "gbImopstos"
        Me.gbImopstos.SelectedIndex = 0
        Me.gbImopstos.Size = New System.Drawing.Size(1024, 448)
        Me.gbImopstos.TabIndex = 171
        '
        'C100
        '
        Me.C100.Controls.Add(Me.TabControl1)
        Me.C100.Controls.Add(Me.dgvBlocoC100)
        Me.C100.Location = New System.Drawing.Point(4, 22)
        Me.C100.Name = "C100"
        Me.C100.Padding = New System.Windows.Forms.Padding(3)
        Me.C100.Size = New System.Drawing.Size(1016, 422)
        Me.C100.TabIndex = 5
        Me.C100.Text = "C100"
        Me.C100.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.c170)
        Me.TabControl1.Controls.Add(Me.C190)
        Me.TabControl1.Controls.Add(Me.c197)
        Me.TabControl1.Location = New System.Drawing.Point(9, 202)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1004, 220)
        Me.TabControl1.TabIndex = 182
        '
        'c170
        '
        Me.c170.Controls.Add(Me.dgvBlocoC170)
        Me.c170.Location = New System.Drawing.Point(4, 22)
        Me.c170.Name = "c170"
        Me.c170.Padding = New System.Windows.Forms.Padding(3)
        Me.c170.Size = New System.Drawing.Size(996, 194)
        Me.c170.TabIndex = 5
        Me.c170.Text = "C170"
        Me.c170.UseVisualStyleBackColor = True
        '
        'dgvBlocoC170
        '
        Me.dgvBlocoC170.AllowUserToAddRows = False
        Me.dgvBlocoC170.AllowUserToDeleteRows = False
        Me.dgvBlocoC170.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocoC170.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.COD_ITEM, Me.DESCR, Me.QTD, Me.v_UNID, Me.VL_ITEM, Me.VL_DESC, Me.CST_ICMS, Me.v_CFOP, Me.COD_NAT, Me.base_icms, Me.ALIQ_ICMS, Me.VL_ICMS, Me.VL_BC_ICMS_ST, Me.ALIQ_ST, Me.VL_ICMS_ST, Me.CST_IPI, Me.COD_ENQ, Me.VL_BC_IPI, Me.ALQ_IPI, Me.VLR_IPI, Me.conta})
        Me.dgvBlocoC170.Location = New System.Drawing.Point(6, 9)
        Me.dgvBlocoC170.Name = "dgvBlocoC170"
        Me.dgvBlocoC170.ReadOnly = True
        Me.dgvBlocoC170.Size = New System.Drawing.Size(991, 179)
        Me.dgvBlocoC170.TabIndex = 181
        '
        'COD_ITEM
        '
        Me.COD_ITEM.HeaderText = "Código"
        Me.COD_ITEM.MaxInputLength = 30
        Me.COD_ITEM.Name = "COD_ITEM"
        Me.COD_ITEM.ReadOnly = True
        Me.COD_ITEM.Width = 60
        '
        'DESCR
        '
        Me.DESCR.HeaderText = "Descrição"
        Me.DESCR.Name = "DESCR"
        Me.DESCR.ReadOnly = True
        Me.DESCR.Width = 300
        '
        'QTD
        '
        Me.QTD.HeaderText = "Quantidade"
        Me.QTD.Name = "QTD"
        Me.QTD.ReadOnly = True
        Me.QTD.Width = 80
        '
        'v_UNID
        '
        Me.v_UNID.HeaderText = "Unidade"
        Me.v_UNID.Name = "v_UNID"
        Me.v_UNID.ReadOnly = True
        Me.v_UNID.Width = 60
        '
        'VL_ITEM
        '
        Me.VL_ITEM.HeaderText = "Valor"
        Me.VL_ITEM.Name = "VL_ITEM"
        Me.VL_ITEM.ReadOnly = True
        Me.VL_ITEM.Width = 80
        '
        'VL_DESC
        '
        Me.VL_DESC.HeaderText = "Descontos"
        Me.VL_DESC.Name = "VL_DESC"
        Me.VL_DESC.ReadOnly = True
        Me.VL_DESC.Width = 80
        '
        'CST_ICMS
        '
        Me.CST_ICMS.HeaderText = "CST ICMS"
        Me.CST_ICMS.Name = "CST_ICMS"
        Me.CST_ICMS.ReadOnly = True
        Me.CST_ICMS.Width = 50
        '
        'v_CFOP
        '
        Me.v_CFOP.HeaderText = "CFOP"
        Me.v_CFOP.Name = "v_CFOP"
        Me.v_CFOP.ReadOnly = True
        Me.v_CFOP.Width = 50
        '
        'COD_NAT
        '
        Me.COD_NAT.HeaderText = "Cód Natureza"
        Me.COD_NAT.Name = "COD_NAT"
        Me.COD_NAT.ReadOnly = True
        Me.COD_NAT.Width = 60
        '
        'base_icms
        '
        Me.base_icms.HeaderText = "Base ICMS"
        Me.base_icms.Name = "base_icms"
        Me.base_icms.ReadOnly = True
        Me.base_icms.Width = 80
        '
        'ALIQ_ICMS
        '
        Me.ALIQ_ICMS.HeaderText = "Alq. ICMS"
        Me.ALIQ_ICMS.Name = "ALIQ_ICMS"
        Me.ALIQ_ICMS.ReadOnly = True
        Me.ALIQ_ICMS.Width = 80
        '
        'VL_ICMS
        '
        Me.VL_ICMS.HeaderText = "Vlr ICMS"
        Me.VL_ICMS.Name = "VL_ICMS"
        Me.VL_ICMS.ReadOnly = True
        Me.VL_ICMS.Width = 80
        '
        'VL_BC_ICMS_ST
        '
        Me.VL_BC_ICMS_ST.HeaderText = "Base ICMS/ST"
        Me.VL_BC_ICMS_ST.Name = "VL_BC_ICMS_ST"
        Me.VL_BC_ICMS_ST.ReadOnly = True
        Me.VL_BC_ICMS_ST.Width = 80
        '
        'ALIQ_ST
        '
        Me.ALIQ_ST.HeaderText = "Alq. ICMS/ST"
        Me.ALIQ_ST.Name = "ALIQ_ST"
        Me.ALIQ_ST.ReadOnly = True
        Me.ALIQ_ST.Width = 80
        '
        'VL_ICMS_ST
        '
        Me.VL_ICMS_ST.HeaderText = "Vlr ICMS/ST"
        Me.VL_ICMS_ST.Name = "VL_ICMS_ST"
        Me.VL_ICMS_ST.ReadOnly = True
        Me.VL_ICMS_ST.Width = 80
        '
        'CST_IPI
        '
        Me.CST_IPI.HeaderText = "CST IPI"
        Me.CST_IPI.Name = "CST_IPI"
        Me.CST_IPI.ReadOnly = True
        Me.CST_IPI.Width = 60
        '
        'COD_ENQ
        '
        Me.COD_ENQ.HeaderText = "Cód Enq/IPI"
        Me.COD_ENQ.Name = "COD_ENQ"
        Me.COD_ENQ.ReadOnly = True
        Me.COD_ENQ.Width = 60
        '
        'VL_BC_IPI
        '
        Me.VL_BC_IPI.HeaderText = "Vlr Base IPI"
        Me.VL_BC_IPI.Name = "VL_BC_IPI"
        Me.VL_BC_IPI.ReadOnly = True
        Me.VL_BC_IPI.Width = 80
        '
        'ALQ_IPI
        '
        Me.ALQ_IPI.HeaderText = "Alq. IPI"
        Me.ALQ_IPI.Name = "ALQ_IPI"
        Me.ALQ_IPI.ReadOnly = True
        Me.ALQ_IPI.Width = 80
        '
        'VLR_IPI
        '
        Me.VLR_IPI.HeaderText = "valor IPI"
        Me.VLR_IPI.Name = "VLR_IPI"
        Me.VLR_IPI.ReadOnly = True
        Me.VLR_IPI.Width = 80
        '
        'conta
        '
        Me.conta.HeaderText = "Conta"
        Me.conta.Name = "conta"
        Me.conta.ReadOnly = True
        Me.conta.Width = 150
        '
        'C190
        '
        Me.C190.Controls.Add(Me.dgvBlocoC195)
        Me.C190.Controls.Add(Me.dgvBlocoC190)
        Me.C190.Location = New System.Drawing.Point(4, 22)
        Me.C190.Name = "C190"
        Me.C190.Padding = New System.Windows.Forms.Padding(3)
        Me.C190.Size = New System.Drawing.Size(996, 194)
        Me.C190.TabIndex = 6
        Me.C190.Text = "C190 - C195"
        Me.C190.UseVisualStyleBackColor = True
        '
        'dgvBlocoC195
        '
        Me.dgvBlocoC195.AllowUserToAddRows = False
        Me.dgvBlocoC195.AllowUserToDeleteRows = False
        Me.dgvBlocoC195.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocoC195.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23})
        Me.dgvBlocoC195.Location = New System.Drawing.Point(13, 101)
        Me.dgvBlocoC195.Name = "dgvBlocoC195"
        Me.dgvBlocoC195.ReadOnly = True
        Me.dgvBlocoC195.Size = New System.Drawing.Size(974, 78)
        Me.dgvBlocoC195.TabIndex = 183
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn22.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Width = 60
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "Descrição"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Width = 300
        '
        'dgvBlocoC190
        '
        Me.dgvBlocoC190.AllowUserToAddRows = False
        Me.dgvBlocoC190.AllowUserToDeleteRows = False
        Me.dgvBlocoC190.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocoC190.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn15, Me.VL_RED_BC, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn2})
        Me.dgvBlocoC190.Location = New System.Drawing.Point(13, 8)
        Me.dgvBlocoC190.Name = "dgvBlocoC190"
        Me.dgvBlocoC190.ReadOnly = True
        Me.dgvBlocoC190.Size = New System.Drawing.Size(974, 78)
        Me.dgvBlocoC190.TabIndex = 182
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "CST ICMS"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 90
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "CFOP"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Valor"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 80
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Base ICMS"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 80
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Alq. ICMS"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 80
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Vlr ICMS"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 80
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Base ICMS/ST"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 80
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Vlr ICMS/ST"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 80
        '
        'VL_RED_BC
        '
        Me.VL_RED_BC.HeaderText = "Vlr. Base RED."
        Me.VL_RED_BC.MaxInputLength = 30
        Me.VL_RED_BC.Name = "VL_RED_BC"
        Me.VL_RED_BC.ReadOnly = True
        Me.VL_RED_BC.Width = 105
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "valor IPI"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "OBS"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 200
        '
        'c197
        '
        Me.c197.Controls.Add(Me.dgvBlocoC197)
        Me.c197.Location = New System.Drawing.Point(4, 22)
        Me.c197.Name = "c197"
        Me.c197.Padding = New System.Windows.Forms.Padding(3)
        Me.c197.Size = New System.Drawing.Size(996, 194)
        Me.c197.TabIndex = 0
        Me.c197.Text = "C197"
        Me.c197.UseVisualStyleBackColor = True
        '
        'dgvBlocoC197
        '
        Me.dgvBlocoC197.AllowUserToAddRows = False
        Me.dgvBlocoC197.AllowUserToDeleteRows = False
        Me.dgvBlocoC197.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocoC197.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn9})
        Me.dgvBlocoC197.Location = New System.Drawing.Point(13, 8)
        Me.dgvBlocoC197.Name = "dgvBlocoC197"
        Me.dgvBlocoC197.ReadOnly = True
        Me.dgvBlocoC197.Size = New System.Drawing.Size(974, 179)
        Me.dgvBlocoC197.TabIndex = 182
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código Ajuste"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 400
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Descrição"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 170
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Código Item"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 90
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "Base ICMS"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Width = 90
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "Alq. ICMS"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Width = 80
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "Vlr ICMS"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.Width = 80
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Outros Valores"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'c500
        '
        Me.c500.Controls.Add(Me.TabControl2)
        Me.c500.Controls.Add(Me.dgvBlocoC500)
        Me.c500.Location = New System.Drawing.Point(4, 22)
        Me.c500.Name = "c500"
        Me.c500.Padding = New System.Windows.Forms.Padding(3)
        Me.c500.Size = New System.Drawing.Size(1016, 422)
        Me.c500.TabIndex = 6
        Me.c500.Text = "C500"
        Me.c500.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Location = New System.Drawing.Point(10, 194)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1024, 220)
        Me.TabControl2.TabIndex = 184
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvBlocoC590)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1016, 194)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "C590"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvBlocoC590
        '
        Me.dgvBlocoC590.AllowUserToAddRows = False
        Me.dgvBlocoC590.AllowUserToDeleteRows = False
        Me.dgvBlocoC590.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocoC590.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38})
        Me.dgvBlocoC590.Location = New System.Drawing.Point(6, 9)
        Me.dgvBlocoC590.Name = "dgvBlocoC590"
        Me.dgvBlocoC590.ReadOnly = True
        Me.dgvBlocoC590.Size = New System.Drawing.Size(991, 179)
        Me.dgvBlocoC590.TabIndex = 181
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "CST ICMS"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "CFOP"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 80
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Valor"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Width = 80
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "Base ICMS"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.Width = 80
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "Alq. ICMS"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.Width = 80
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "Vlr ICMS"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Width = 80
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.HeaderText = "Base ICMS/ST"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.Width = 80
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.HeaderText = "Vlr ICMS/ST"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.Width = 80
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.HeaderText = "Vlr Base Redenção"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        Me.DataGridViewTextBoxColumn37.Width = 80
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.HeaderText = "Cód. Obs"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        Me.DataGridViewTextBoxColumn38.Width = 80
        '
        'dgvBlocoC500
        '
        Me.dgvBlocoC500.AllowUserToAddRows = False
        Me.dgvBlocoC500.AllowUserToDeleteRows = False
        Me.dgvBlocoC500.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocoC500.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tipo, Me.DataGridViewTextBoxColumn62, Me.DataGridViewTextBoxColumn63, Me.COD_MOD, Me.sit, Me.DataGridViewTextBoxColumn67, Me.DataGridViewTextBoxColumn68, Me.DataGridViewTextBoxColumn69, Me.DataGridViewTextBoxColumn70, Me.DataGridViewTextBoxColumn71, Me.DataGridViewTextBoxColumn73, Me.DataGridViewTextBoxColumn72, Me.DataGridViewTextBoxColumn74, Me.Finalidade, Me.dest, Me.ibge, Me.conta500, Me.DataGridViewTextBoxColumn75, Me.idForn, Me.BICMS, Me.vICMS, Me.ICMSst})
        Me.dgvBlocoC500.Location = New System.Drawing.Point(10, 8)
        Me.dgvBlocoC500.Name = "dgvBlocoC500"
        Me.dgvBlocoC500.ReadOnly = True
        Me.dgvBlocoC500.Size = New System.Drawing.Size(991, 174)
        Me.dgvBlocoC500.TabIndex = 183
        '
        'tipo
        '
        Me.tipo.HeaderText = "tipo"
        Me.tipo.Name = "tipo"
        Me.tipo.ReadOnly = True
        Me.tipo.Visible = False
        '
        'DataGridViewTextBoxColumn62
        '
        Me.DataGridViewTextBoxColumn62.HeaderText = "Operação"
        Me.DataGridViewTextBoxColumn62.Name = "DataGridViewTextBoxColumn62"
        Me.DataGridViewTextBoxColumn62.ReadOnly = True
        Me.DataGridViewTextBoxColumn62.Width = 80
        '
        'DataGridViewTextBoxColumn63
        '
        Me.DataGridViewTextBoxColumn63.HeaderText = "Emitente"
        Me.DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        Me.DataGridViewTextBoxColumn63.ReadOnly = True
        Me.DataGridViewTextBoxColumn63.Width = 80
        '
        'COD_MOD
        '
        Me.COD_MOD.HeaderText = "Modelo"
        Me.COD_MOD.Name = "COD_MOD"
        Me.COD_MOD.ReadOnly = True
        Me.COD_MOD.Width = 200
        '
        'sit
        '
        Me.sit.HeaderText = "Situação"
        Me.sit.Name = "sit"
        Me.sit.ReadOnly = True
        Me.sit.Width = 230
        '
        'DataGridViewTextBoxColumn67
        '
        Me.DataGridViewTextBoxColumn67.HeaderText = "Nº Nota"
        Me.DataGridViewTextBoxColumn67.Name = "DataGridViewTextBoxColumn67"
        Me.DataGridViewTextBoxColumn67.ReadOnly = True
        Me.DataGridViewTextBoxColumn67.Width = 70
        '
        'DataGridViewTextBoxColumn68
        '
        Me.DataGridViewTextBoxColumn68.HeaderText = "Série"
        Me.DataGridViewTextBoxColumn68.Name = "DataGridViewTextBoxColumn68"
        Me.DataGridViewTextBoxColumn68.ReadOnly = True
        Me.DataGridViewTextBoxColumn68.Width = 50
        '
        'DataGridViewTextBoxColumn69
        '
        Me.DataGridViewTextBoxColumn69.HeaderText = "Data Nota"
        Me.DataGridViewTextBoxColumn69.Name = "DataGridViewTextBoxColumn69"
        Me.DataGridViewTextBoxColumn69.ReadOnly = True
        Me.DataGridViewTextBoxColumn69.Width = 90
        '
        'DataGridViewTextBoxColumn70
        '
        Me.DataGridViewTextBoxColumn70.HeaderText = "Data Entrada"
        Me.DataGridViewTextBoxColumn70.Name = "DataGridViewTextBoxColumn70"
        Me.DataGridViewTextBoxColumn70.ReadOnly = True
        '
        'DataGridViewTextBoxColumn71
        '
        Me.DataGridViewTextBoxColumn71.HeaderText = "Valor"
        Me.DataGridViewTextBoxColumn71.Name = "DataGridViewTextBoxColumn71"
        Me.DataGridViewTextBoxColumn71.ReadOnly = True
        Me.DataGridViewTextBoxColumn71.Width = 80
        '
        'DataGridViewTextBoxColumn73
        '
        Me.DataGridViewTextBoxColumn73.HeaderText = "Descontos"
        Me.DataGridViewTextBoxColumn73.Name = "DataGridViewTextBoxColumn73"
        Me.DataGridViewTextBoxColumn73.ReadOnly = True
        Me.DataGridViewTextBoxColumn73.Width = 80
        '
        'DataGridViewTextBoxColumn72
        '
        Me.DataGridViewTextBoxColumn72.HeaderText = "Consumo"
        Me.DataGridViewTextBoxColumn72.Name = "DataGridViewTextBoxColumn72"
        Me.DataGridViewTextBoxColumn72.ReadOnly = True
        Me.DataGridViewTextBoxColumn72.Width = 80
        '
        'DataGridViewTextBoxColumn74
        '
        Me.DataGridViewTextBoxColumn74.HeaderText = "Valor Não Tributado"
        Me.DataGridViewTextBoxColumn74.Name = "DataGridViewTextBoxColumn74"
        Me.DataGridViewTextBoxColumn74.ReadOnly = True
        Me.DataGridViewTextBoxColumn74.Width = 90
        '
        'Finalidade
        '
        Me.Finalidade.HeaderText = "Finalidade"
        Me.Finalidade.Name = "Finalidade"
        Me.Finalidade.ReadOnly = True
        '
        'dest
        '
        Me.dest.HeaderText = "Destinatário"
        Me.dest.Name = "dest"
        Me.dest.ReadOnly = True
        '
        'ibge
        '
        Me.ibge.HeaderText = "IBGE Mun/Destino"
        Me.ibge.Name = "ibge"
        Me.ibge.ReadOnly = True
        '
        'conta500
        '
        Me.conta500.HeaderText = "Conta"
        Me.conta500.Name = "conta500"
        Me.conta500.ReadOnly = True
        '
        'DataGridViewTextBoxColumn75
        '
        Me.DataGridViewTextBoxColumn75.HeaderText = "Chave NFe"
        Me.DataGridViewTextBoxColumn75.Name = "DataGridViewTextBoxColumn75"
        Me.DataGridViewTextBoxColumn75.ReadOnly = True
        Me.DataGridViewTextBoxColumn75.Width = 280
        '
        'idForn
        '
        Me.idForn.HeaderText = "ID Fornecedor"
        Me.idForn.Name = "idForn"
        Me.idForn.ReadOnly = True
        '
        'BICMS
        '
        Me.BICMS.HeaderText = "Base ICMS"
        Me.BICMS.Name = "BICMS"
        Me.BICMS.ReadOnly = True
        Me.BICMS.Width = 80
        '
        'vICMS
        '
        Me.vICMS.HeaderText = "Valor ICMS"
        Me.vICMS.Name = "vICMS"
        Me.vICMS.ReadOnly = True
        Me.vICMS.Width = 80
        '
        'ICMSst
        '
        Me.ICMSst.HeaderText = "Valor ICMS/ST"
        Me.ICMSst.Name = "ICMSst"
        Me.ICMSst.ReadOnly = True
        Me.ICMSst.Width = 80
        '
        'c700
        '
        Me.c700.Controls.Add(Me.dgvBlocoC700)
        Me.c700.Location = New System.Drawing.Point(4, 22)
        Me.c700.Name = "c700"
        Me.c700.Padding = New System.Windows.Forms.Padding(3)
        Me.c700.Size = New System.Drawing.Size(1016, 422)
        Me.c700.TabIndex = 7
        Me.c700.Text = "C700"
        Me.c700.UseVisualStyleBackColor = True
        '
        'dgvBlocoC700
        '
        Me.dgvBlocoC700.AllowUserToAddRows = False
        Me.dgvBlocoC700.AllowUserToDeleteRows = False
        Me.dgvBlocoC700.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocoC700.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40, Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn41, Me.DataGridViewTextBoxColumn42})
        Me.dgvBlocoC700.Location = New System.Drawing.Point(12, 12)
        Me.dgvBlocoC700.Name = "dgvBlocoC700"
        Me.dgvBlocoC700.ReadOnly = True
        Me.dgvBlocoC700.Size = New System.Drawing.Size(991, 390)
        Me.dgvBlocoC700.TabIndex = 184
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "Modelo"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.HeaderText = "Série"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        Me.DataGridViewTextBoxColumn33.Width = 50
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.HeaderText = "Ordem Inicial"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        Me.DataGridViewTextBoxColumn39.Width = 95
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.HeaderText = "Ordem Final"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        Me.DataGridViewTextBoxColumn40.Width = 90
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.HeaderText = "Data Inicial"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        Me.DataGridViewTextBoxColumn35.Width = 90
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.HeaderText = "Data Final"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.HeaderText = "Arquivo Mestre"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.ReadOnly = True
        Me.DataGridViewTextBoxColumn41.Width = 200
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.HeaderText = "Chave"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.ReadOnly = True
        Me.DataGridViewTextBoxColumn42.Width = 200
        '
        'c790
        '
        Me.c790.Controls.Add(Me.dgvBlocoC790)
        Me.c790.Location = New System.Drawing.Point(4, 22)
        Me.c790.Name = "c790"
        Me.c790.Padding = New System.Windows.Forms.Padding(3)
        Me.c790.Size = New System.Drawing.Size(1016, 422)
        Me.c790.TabIndex = 8
        Me.c790.Text = "C790"
        Me.c790.UseVisualStyleBackColor = True
        '
        'dgvBlocoC790
        '
        Me.dgvBlocoC790.AllowUserToAddRows = False
        Me.dgvBlocoC790.AllowUserToDeleteRows = False
        Me.dgvBlocoC790.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocoC790.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn43, Me.DataGridViewTextBoxColumn44, Me.DataGridViewTextBoxColumn45, Me.vREd, Me.CoOBS})
        Me.dgvBlocoC790.Location = New System.Drawing.Point(13, 16)
        Me.dgvBlocoC790.Name = "dgvBlocoC790"
        Me.dgvBlocoC790.ReadOnly = True
        Me.dgvBlocoC790.Size = New System.Drawing.Size(991, 390)
        Me.dgvBlocoC790.TabIndex = 185
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "CST ICMS"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "CFOP"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 80
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "Valor"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.Width = 95
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "Base ICMS"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Width = 90
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "Aliq. ICMS"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Width = 90
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.HeaderText = "Valor ICMS"
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.ReadOnly = True
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.HeaderText = "Base ICMS/ST"
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.ReadOnly = True
        Me.DataGridViewTextBoxColumn44.Width = 120
        '
        'DataGridViewTextBoxColumn45
        '
        Me.DataGridViewTextBoxColumn45.HeaderText = "Valor ICMS/ST"
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.ReadOnly = True
        Me.DataGridViewTextBoxColumn45.Width = 120
        '
        'vREd
        '
        Me.vREd.HeaderText = "Valor Red."
        Me.vREd.Name = "vREd"
        Me.vREd.ReadOnly = True
        '
        'CoOBS
        '
        Me.CoOBS.HeaderText = "Cód OBS"
        Me.CoOBS.Name = "CoOBS"
        Me.CoOBS.ReadOnly = True
        '
        'FrmDadosICMS_IP_BlocoC190
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1048, 547)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMesAno)
        Me.Controls.Add(Me.gbImopstos)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDadosICMS_IP_BlocoC190"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Informações ICMS IPI - Bloco C"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        CType(Me.dgvBlocoC100, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbImopstos.ResumeLayout(False)
        Me.C100.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.c170.ResumeLayout(False)
        CType(Me.dgvBlocoC170, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C190.ResumeLayout(False)
        CType(Me.dgvBlocoC195, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvBlocoC190, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c197.ResumeLayout(False)
        CType(Me.dgvBlocoC197, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c500.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvBlocoC590, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvBlocoC500, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c700.ResumeLayout(False)
        CType(Me.dgvBlocoC700, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c790.ResumeLayout(False)
        CType(Me.dgvBlocoC790, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
