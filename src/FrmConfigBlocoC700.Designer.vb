<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfigBlocoC700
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
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.btBuscar = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.dgvBlocoC700 = New System.Windows.Forms.DataGridView()
        Me.ano_mes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mes_ano = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.serie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.modeloDoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ordemInicial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ordemFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataInicialEmissao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataFinalEmissao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.arquivoMestre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbMesAno = New System.Windows.Forms.RadioButton()
        Me.rbTodos = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblTotalBlocos = New System.Windows.Forms.Label()
        Me.gbDetalhe = New System.Windows.Forms.GroupBox()
        Me.txtChave = New System.Windows.Forms.TextBox()
        Me.txtNomeArquivo = New System.Windows.Forms.TextBox()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDataInicialEmissao = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtOrdemFinal = New System.Windows.Forms.TextBox()
        Me.txtDataFinalEmissao = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtOrdemInicial = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtModeloDoc = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMesAnoDetalhe = New System.Windows.Forms.MaskedTextBox()
        Me.tsMenuPrincipal.SuspendLayout()
        CType(Me.dgvBlocoC700, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.gbDetalhe.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.btBuscar, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(800, 54)
        Me.tsMenuPrincipal.TabIndex = 138
        Me.tsMenuPrincipal.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.limpar
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Silver
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(48, 51)
        Me.ToolStripButton1.Text = "&Limpar"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btBuscar
        '
        Me.btBuscar.Image = My.Resources.Resources.process
        Me.btBuscar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btBuscar.Name = "btBuscar"
        Me.btBuscar.Size = New System.Drawing.Size(46, 51)
        Me.btBuscar.Text = "&Buscar"
        Me.btBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'dgvBlocoC700
        '
        Me.dgvBlocoC700.AllowUserToAddRows = False
        Me.dgvBlocoC700.AllowUserToDeleteRows = False
        Me.dgvBlocoC700.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocoC700.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ano_mes, Me.mes_ano, Me.serie, Me.modeloDoc, Me.ordemInicial, Me.ordemFinal, Me.dataInicialEmissao, Me.DataFinalEmissao, Me.arquivoMestre, Me.chave})
        Me.dgvBlocoC700.Location = New System.Drawing.Point(12, 130)
        Me.dgvBlocoC700.Name = "dgvBlocoC700"
        Me.dgvBlocoC700.ReadOnly = True
        Me.dgvBlocoC700.Size = New System.Drawing.Size(766, 174)
        Me.dgvBlocoC700.TabIndex = 180
        '
        'ano_mes
        '
        Me.ano_mes.HeaderText = "ano_mes"
        Me.ano_mes.MaxInputLength = 30
        Me.ano_mes.Name = "ano_mes"
        Me.ano_mes.ReadOnly = True
        Me.ano_mes.Visible = False
        Me.ano_mes.Width = 60
        '
        'mes_ano
        '
        Me.mes_ano.HeaderText = "Mês/Ano"
        Me.mes_ano.Name = "mes_ano"
        Me.mes_ano.ReadOnly = True
        Me.mes_ano.Width = 80
        '
        'serie
        '
        Me.serie.HeaderText = "Série"
        Me.serie.Name = "serie"
        Me.serie.ReadOnly = True
        Me.serie.Width = 50
        '
        'modeloDoc
        '
        Me.modeloDoc.HeaderText = "Modelo Documento"
        Me.modeloDoc.Name = "modeloDoc"
        Me.modeloDoc.ReadOnly = True
        Me.modeloDoc.Width = 300
        '
        'ordemInicial
        '
        Me.ordemInicial.HeaderText = "Nº Ordem Inicial"
        Me.ordemInicial.Name = "ordemInicial"
        Me.ordemInicial.ReadOnly = True
        Me.ordemInicial.Width = 120
        '
        'ordemFinal
        '
        Me.ordemFinal.HeaderText = "Nº Ordem Final"
        Me.ordemFinal.Name = "ordemFinal"
        Me.ordemFinal.ReadOnly = True
        Me.ordemFinal.Width = 120
        '
        'dataInicialEmissao
        '
        Me.dataInicialEmissao.HeaderText = "Data Inicial Emissão"
        Me.dataInicialEmissao.Name = "dataInicialEmissao"
        Me.dataInicialEmissao.ReadOnly = True
        Me.dataInicialEmissao.Width = 130
        '
        'DataFinalEmissao
        '
        Me.DataFinalEmissao.HeaderText = "Data Final Emissão"
        Me.DataFinalEmissao.Name = "DataFinalEmissao"
        Me.DataFinalEmissao.ReadOnly = True
        Me.DataFinalEmissao.Width = 160
        '
        'arquivoMestre
        '
        Me.arquivoMestre.HeaderText = "Arquivo Mestre"
        Me.arquivoMestre.Name = "arquivoMestre"
        Me.arquivoMestre.ReadOnly = True
        Me.arquivoMestre.Width = 300
        '
        'chave
        '
        Me.chave.HeaderText = "Chave"
        Me.chave.Name = "chave"
        Me.chave.ReadOnly = True
        Me.chave.Width = 300
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbMesAno)
        Me.GroupBox3.Controls.Add(Me.rbTodos)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtMesAno)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 69)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(160, 55)
        Me.GroupBox3.TabIndex = 179
        Me.GroupBox3.TabStop = False
        '
        'rbMesAno
        '
        Me.rbMesAno.AutoSize = True
        Me.rbMesAno.Checked = True
        Me.rbMesAno.Location = New System.Drawing.Point(6, 0)
        Me.rbMesAno.Name = "rbMesAno"
        Me.rbMesAno.Size = New System.Drawing.Size(87, 17)
        Me.rbMesAno.TabIndex = 0
        Me.rbMesAno.TabStop = True
        Me.rbMesAno.Text = "Competência"
        Me.rbMesAno.UseVisualStyleBackColor = True
        '
        'rbTodos
        '
        Me.rbTodos.AutoSize = True
        Me.rbTodos.Location = New System.Drawing.Point(99, 0)
        Me.rbTodos.Name = "rbTodos"
        Me.rbTodos.Size = New System.Drawing.Size(55, 17)
        Me.rbTodos.TabIndex = 1
        Me.rbTodos.Text = "Todos"
        Me.rbTodos.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 149
        Me.Label1.Text = "Mês/Ano:"
        '
        'txtMesAno
        '
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(74, 23)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 2
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Blue
        Me.lblTotal.Location = New System.Drawing.Point(117, 317)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(14, 13)
        Me.lblTotal.TabIndex = 186
        Me.lblTotal.Text = "0"
        '
        'lblTotalBlocos
        '
        Me.lblTotalBlocos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalBlocos.AutoSize = True
        Me.lblTotalBlocos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalBlocos.Location = New System.Drawing.Point(15, 317)
        Me.lblTotalBlocos.Name = "lblTotalBlocos"
        Me.lblTotalBlocos.Size = New System.Drawing.Size(96, 13)
        Me.lblTotalBlocos.TabIndex = 185
        Me.lblTotalBlocos.Text = "Total de Registros:"
        '
        'gbDetalhe
        '
        Me.gbDetalhe.Controls.Add(Me.txtChave)
        Me.gbDetalhe.Controls.Add(Me.txtNomeArquivo)
        Me.gbDetalhe.Controls.Add(Me.txtSerie)
        Me.gbDetalhe.Controls.Add(Me.Label3)
        Me.gbDetalhe.Controls.Add(Me.Label12)
        Me.gbDetalhe.Controls.Add(Me.Label11)
        Me.gbDetalhe.Controls.Add(Me.Label6)
        Me.gbDetalhe.Controls.Add(Me.txtDataInicialEmissao)
        Me.gbDetalhe.Controls.Add(Me.Label7)
        Me.gbDetalhe.Controls.Add(Me.txtOrdemFinal)
        Me.gbDetalhe.Controls.Add(Me.txtDataFinalEmissao)
        Me.gbDetalhe.Controls.Add(Me.Label8)
        Me.gbDetalhe.Controls.Add(Me.txtOrdemInicial)
        Me.gbDetalhe.Controls.Add(Me.Label5)
        Me.gbDetalhe.Controls.Add(Me.txtModeloDoc)
        Me.gbDetalhe.Controls.Add(Me.Label2)
        Me.gbDetalhe.Controls.Add(Me.Label4)
        Me.gbDetalhe.Controls.Add(Me.txtMesAnoDetalhe)
        Me.gbDetalhe.Enabled = False
        Me.gbDetalhe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDetalhe.Location = New System.Drawing.Point(18, 343)
        Me.gbDetalhe.Name = "gbDetalhe"
        Me.gbDetalhe.Size = New System.Drawing.Size(766, 209)
        Me.gbDetalhe.TabIndex = 188
        Me.gbDetalhe.TabStop = False
        Me.gbDetalhe.Text = "Detalhes"
        '
        'txtChave
        '
        Me.txtChave.AccessibleDescription = ""
        Me.txtChave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChave.Location = New System.Drawing.Point(115, 177)
        Me.txtChave.MaxLength = 150
        Me.txtChave.Name = "txtChave"
        Me.txtChave.Size = New System.Drawing.Size(632, 20)
        Me.txtChave.TabIndex = 203
        '
        'txtNomeArquivo
        '
        Me.txtNomeArquivo.AccessibleDescription = ""
        Me.txtNomeArquivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeArquivo.Location = New System.Drawing.Point(131, 147)
        Me.txtNomeArquivo.MaxLength = 150
        Me.txtNomeArquivo.Name = "txtNomeArquivo"
        Me.txtNomeArquivo.Size = New System.Drawing.Size(616, 20)
        Me.txtNomeArquivo.TabIndex = 202
        '
        'txtSerie
        '
        Me.txtSerie.AccessibleDescription = ""
        Me.txtSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerie.Location = New System.Drawing.Point(74, 48)
        Me.txtSerie.MaxLength = 150
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(63, 20)
        Me.txtSerie.TabIndex = 200
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 201
        Me.Label3.Text = "Série:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(15, 180)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(94, 13)
        Me.Label12.TabIndex = 199
        Me.Label12.Text = "Chave codif. doc.:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 151)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 13)
        Me.Label11.TabIndex = 197
        Me.Label11.Text = "Nome arquivo mestre:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(155, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 13)
        Me.Label6.TabIndex = 177
        Me.Label6.Text = "Data inicial emissão:"
        '
        'txtDataInicialEmissao
        '
        Me.txtDataInicialEmissao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataInicialEmissao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataInicialEmissao.Location = New System.Drawing.Point(262, 47)
        Me.txtDataInicialEmissao.Name = "txtDataInicialEmissao"
        Me.txtDataInicialEmissao.Size = New System.Drawing.Size(95, 20)
        Me.txtDataInicialEmissao.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(366, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 13)
        Me.Label7.TabIndex = 179
        Me.Label7.Text = "Data final emissão:"
        '
        'txtOrdemFinal
        '
        Me.txtOrdemFinal.AccessibleDescription = ""
        Me.txtOrdemFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrdemFinal.Location = New System.Drawing.Point(271, 113)
        Me.txtOrdemFinal.MaxLength = 150
        Me.txtOrdemFinal.Name = "txtOrdemFinal"
        Me.txtOrdemFinal.Size = New System.Drawing.Size(79, 20)
        Me.txtOrdemFinal.TabIndex = 13
        '
        'txtDataFinalEmissao
        '
        Me.txtDataFinalEmissao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataFinalEmissao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataFinalEmissao.Location = New System.Drawing.Point(463, 47)
        Me.txtDataFinalEmissao.Name = "txtDataFinalEmissao"
        Me.txtDataFinalEmissao.Size = New System.Drawing.Size(95, 20)
        Me.txtDataFinalEmissao.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(188, 117)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 192
        Me.Label8.Text = "Nº Ordem final:"
        '
        'txtOrdemInicial
        '
        Me.txtOrdemInicial.AccessibleDescription = ""
        Me.txtOrdemInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrdemInicial.Location = New System.Drawing.Point(103, 113)
        Me.txtOrdemInicial.MaxLength = 150
        Me.txtOrdemInicial.Name = "txtOrdemInicial"
        Me.txtOrdemInicial.Size = New System.Drawing.Size(79, 20)
        Me.txtOrdemInicial.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 190
        Me.Label5.Text = "Nº Ordem inicial:"
        '
        'txtModeloDoc
        '
        Me.txtModeloDoc.AccessibleDescription = ""
        Me.txtModeloDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModeloDoc.Location = New System.Drawing.Point(89, 78)
        Me.txtModeloDoc.MaxLength = 150
        Me.txtModeloDoc.Name = "txtModeloDoc"
        Me.txtModeloDoc.Size = New System.Drawing.Size(658, 20)
        Me.txtModeloDoc.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 188
        Me.Label2.Text = "Modelo Doc.:"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 175
        Me.Label4.Text = "Mês/Ano:"
        '
        'txtMesAnoDetalhe
        '
        Me.txtMesAnoDetalhe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAnoDetalhe.Enabled = False
        Me.txtMesAnoDetalhe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAnoDetalhe.Location = New System.Drawing.Point(72, 16)
        Me.txtMesAnoDetalhe.Mask = "##/####"
        Me.txtMesAnoDetalhe.Name = "txtMesAnoDetalhe"
        Me.txtMesAnoDetalhe.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAnoDetalhe.TabIndex = 3
        Me.txtMesAnoDetalhe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAnoDetalhe.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'FrmConfigBlocoC700
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 561)
        Me.Controls.Add(Me.gbDetalhe)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblTotalBlocos)
        Me.Controls.Add(Me.dgvBlocoC700)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConfigBlocoC700"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "C700 - Consolidação NF de Energia Elétrica"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        CType(Me.dgvBlocoC700, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbDetalhe.ResumeLayout(False)
        Me.gbDetalhe.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvBlocoC700 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbMesAno As System.Windows.Forms.RadioButton
    Friend WithEvents rbTodos As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblTotalBlocos As System.Windows.Forms.Label
    Friend WithEvents gbDetalhe As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtOrdemFinal As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtOrdemInicial As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtModeloDoc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDataFinalEmissao As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDataInicialEmissao As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMesAnoDetalhe As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtChave As System.Windows.Forms.TextBox
    Friend WithEvents txtNomeArquivo As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ano_mes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mes_ano As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents serie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents modeloDoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ordemInicial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ordemFinal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataInicialEmissao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataFinalEmissao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents arquivoMestre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chave As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
