<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmApuracaoE110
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
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip
        Me.btNovo = New System.Windows.Forms.ToolStripButton
        Me.btImportar = New System.Windows.Forms.ToolStripButton
        Me.btSalvar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btFechar = New System.Windows.Forms.ToolStripButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbMesAno = New System.Windows.Forms.RadioButton
        Me.rbTodos = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox
        Me.gbDetalhe = New System.Windows.Forms.GroupBox
        Me.txtICMSRecolher = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtEstornoDebitos = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtDebitoEsperado = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtSaldoApurado = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtAjCreditos = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtEstornoCredito = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtAjDebitos = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtSaldoCredorTransp = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtTotalreducoes = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtSaldoCredorAnt = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTotalAjCreditos = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTotalCredito = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtTotalAjDebitos = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTotalDebitos = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMesAnoDetalhe = New System.Windows.Forms.MaskedTextBox
        Me.lblTotalEsp = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblTotalBlocos = New System.Windows.Forms.Label
        Me.dgvApuracao = New System.Windows.Forms.DataGridView
        Me.ano_mes = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.mes_ano = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.debitoEsp = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.totDebitos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.totAjDebitos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.totCredito = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.totAjCredito = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.saldoCredorAnt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.totDeducoes = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.saldoCredorTransp = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ajDebitos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.estCreditos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ajCreditos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.estorDebitos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.saldoApurado = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.icmsRecolher = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox
        Me.tsMenuPrincipal.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbDetalhe.SuspendLayout()
        CType(Me.dgvApuracao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btImportar, Me.btSalvar, Me.ToolStripSeparator1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(800, 54)
        Me.tsMenuPrincipal.TabIndex = 148
        Me.tsMenuPrincipal.Text = "ToolStrip1"
        '
        'btNovo
        '
        Me.btNovo.Image = Global.fiscal.NET.My.Resources.Resources.limpar
        Me.btNovo.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btNovo.Name = "btNovo"
        Me.btNovo.Size = New System.Drawing.Size(48, 51)
        Me.btNovo.Text = "&Limpar"
        Me.btNovo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImportar
        '
        Me.btImportar.Image = Global.fiscal.NET.My.Resources.Resources.process
        Me.btImportar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btImportar.Name = "btImportar"
        Me.btImportar.Size = New System.Drawing.Size(46, 51)
        Me.btImportar.Text = "&Buscar"
        Me.btImportar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btImportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btSalvar
        '
        Me.btSalvar.Image = Global.fiscal.NET.My.Resources.Resources.accept
        Me.btSalvar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Size = New System.Drawing.Size(42, 51)
        Me.btSalvar.Text = "&Salvar"
        Me.btSalvar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'btFechar
        '
        Me.btFechar.Image = Global.fiscal.NET.My.Resources.Resources.home
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbMesAno)
        Me.GroupBox3.Controls.Add(Me.rbTodos)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtMesAno)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(160, 55)
        Me.GroupBox3.TabIndex = 159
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
        'gbDetalhe
        '
        Me.gbDetalhe.Controls.Add(Me.txtICMSRecolher)
        Me.gbDetalhe.Controls.Add(Me.Label17)
        Me.gbDetalhe.Controls.Add(Me.txtEstornoDebitos)
        Me.gbDetalhe.Controls.Add(Me.Label18)
        Me.gbDetalhe.Controls.Add(Me.txtDebitoEsperado)
        Me.gbDetalhe.Controls.Add(Me.Label13)
        Me.gbDetalhe.Controls.Add(Me.txtSaldoApurado)
        Me.gbDetalhe.Controls.Add(Me.Label14)
        Me.gbDetalhe.Controls.Add(Me.txtAjCreditos)
        Me.gbDetalhe.Controls.Add(Me.Label15)
        Me.gbDetalhe.Controls.Add(Me.txtEstornoCredito)
        Me.gbDetalhe.Controls.Add(Me.Label9)
        Me.gbDetalhe.Controls.Add(Me.txtAjDebitos)
        Me.gbDetalhe.Controls.Add(Me.Label11)
        Me.gbDetalhe.Controls.Add(Me.txtSaldoCredorTransp)
        Me.gbDetalhe.Controls.Add(Me.Label12)
        Me.gbDetalhe.Controls.Add(Me.txtTotalreducoes)
        Me.gbDetalhe.Controls.Add(Me.Label8)
        Me.gbDetalhe.Controls.Add(Me.txtSaldoCredorAnt)
        Me.gbDetalhe.Controls.Add(Me.Label7)
        Me.gbDetalhe.Controls.Add(Me.txtTotalAjCreditos)
        Me.gbDetalhe.Controls.Add(Me.Label6)
        Me.gbDetalhe.Controls.Add(Me.txtTotalCredito)
        Me.gbDetalhe.Controls.Add(Me.Label5)
        Me.gbDetalhe.Controls.Add(Me.txtTotalAjDebitos)
        Me.gbDetalhe.Controls.Add(Me.Label2)
        Me.gbDetalhe.Controls.Add(Me.txtTotalDebitos)
        Me.gbDetalhe.Controls.Add(Me.Label10)
        Me.gbDetalhe.Controls.Add(Me.Label4)
        Me.gbDetalhe.Controls.Add(Me.txtMesAnoDetalhe)
        Me.gbDetalhe.Enabled = False
        Me.gbDetalhe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDetalhe.Location = New System.Drawing.Point(12, 342)
        Me.gbDetalhe.Name = "gbDetalhe"
        Me.gbDetalhe.Size = New System.Drawing.Size(766, 209)
        Me.gbDetalhe.TabIndex = 182
        Me.gbDetalhe.TabStop = False
        Me.gbDetalhe.Text = "Detalhes"
        '
        'txtICMSRecolher
        '
        Me.txtICMSRecolher.AccessibleDescription = ""
        Me.txtICMSRecolher.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtICMSRecolher.Location = New System.Drawing.Point(337, 181)
        Me.txtICMSRecolher.MaxLength = 150
        Me.txtICMSRecolher.Name = "txtICMSRecolher"
        Me.txtICMSRecolher.Size = New System.Drawing.Size(95, 20)
        Me.txtICMSRecolher.TabIndex = 17
        Me.txtICMSRecolher.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(239, 185)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(82, 13)
        Me.Label17.TabIndex = 214
        Me.Label17.Text = "ICMS Recolher:"
        '
        'txtEstornoDebitos
        '
        Me.txtEstornoDebitos.AccessibleDescription = ""
        Me.txtEstornoDebitos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstornoDebitos.Location = New System.Drawing.Point(130, 181)
        Me.txtEstornoDebitos.MaxLength = 150
        Me.txtEstornoDebitos.Name = "txtEstornoDebitos"
        Me.txtEstornoDebitos.Size = New System.Drawing.Size(95, 20)
        Me.txtEstornoDebitos.TabIndex = 16
        Me.txtEstornoDebitos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(15, 185)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(85, 13)
        Me.Label18.TabIndex = 212
        Me.Label18.Text = "Estorno Débitos:"
        '
        'txtDebitoEsperado
        '
        Me.txtDebitoEsperado.AccessibleDescription = ""
        Me.txtDebitoEsperado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDebitoEsperado.Location = New System.Drawing.Point(585, 148)
        Me.txtDebitoEsperado.MaxLength = 150
        Me.txtDebitoEsperado.Name = "txtDebitoEsperado"
        Me.txtDebitoEsperado.Size = New System.Drawing.Size(95, 20)
        Me.txtDebitoEsperado.TabIndex = 15
        Me.txtDebitoEsperado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(490, 152)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 13)
        Me.Label13.TabIndex = 210
        Me.Label13.Text = "Débito Esperado:"
        '
        'txtSaldoApurado
        '
        Me.txtSaldoApurado.AccessibleDescription = ""
        Me.txtSaldoApurado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoApurado.Location = New System.Drawing.Point(337, 148)
        Me.txtSaldoApurado.MaxLength = 150
        Me.txtSaldoApurado.Name = "txtSaldoApurado"
        Me.txtSaldoApurado.Size = New System.Drawing.Size(95, 20)
        Me.txtSaldoApurado.TabIndex = 14
        Me.txtSaldoApurado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(239, 152)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 13)
        Me.Label14.TabIndex = 208
        Me.Label14.Text = "Saldo Apurado:"
        '
        'txtAjCreditos
        '
        Me.txtAjCreditos.AccessibleDescription = ""
        Me.txtAjCreditos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAjCreditos.Location = New System.Drawing.Point(131, 148)
        Me.txtAjCreditos.MaxLength = 150
        Me.txtAjCreditos.Name = "txtAjCreditos"
        Me.txtAjCreditos.Size = New System.Drawing.Size(95, 20)
        Me.txtAjCreditos.TabIndex = 13
        Me.txtAjCreditos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(15, 152)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(63, 13)
        Me.Label15.TabIndex = 206
        Me.Label15.Text = "Aj. Créditos:"
        '
        'txtEstornoCredito
        '
        Me.txtEstornoCredito.AccessibleDescription = ""
        Me.txtEstornoCredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstornoCredito.Location = New System.Drawing.Point(585, 115)
        Me.txtEstornoCredito.MaxLength = 150
        Me.txtEstornoCredito.Name = "txtEstornoCredito"
        Me.txtEstornoCredito.Size = New System.Drawing.Size(95, 20)
        Me.txtEstornoCredito.TabIndex = 12
        Me.txtEstornoCredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(490, 119)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 13)
        Me.Label9.TabIndex = 204
        Me.Label9.Text = "Estorno Créditos:"
        '
        'txtAjDebitos
        '
        Me.txtAjDebitos.AccessibleDescription = ""
        Me.txtAjDebitos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAjDebitos.Location = New System.Drawing.Point(338, 115)
        Me.txtAjDebitos.MaxLength = 150
        Me.txtAjDebitos.Name = "txtAjDebitos"
        Me.txtAjDebitos.Size = New System.Drawing.Size(95, 20)
        Me.txtAjDebitos.TabIndex = 11
        Me.txtAjDebitos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(240, 119)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 202
        Me.Label11.Text = "Aj. Débitos:"
        '
        'txtSaldoCredorTransp
        '
        Me.txtSaldoCredorTransp.AccessibleDescription = ""
        Me.txtSaldoCredorTransp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoCredorTransp.Location = New System.Drawing.Point(131, 115)
        Me.txtSaldoCredorTransp.MaxLength = 150
        Me.txtSaldoCredorTransp.Name = "txtSaldoCredorTransp"
        Me.txtSaldoCredorTransp.Size = New System.Drawing.Size(95, 20)
        Me.txtSaldoCredorTransp.TabIndex = 10
        Me.txtSaldoCredorTransp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(15, 119)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(110, 13)
        Me.Label12.TabIndex = 200
        Me.Label12.Text = "Saldo Credor Transp.:"
        '
        'txtTotalreducoes
        '
        Me.txtTotalreducoes.AccessibleDescription = ""
        Me.txtTotalreducoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalreducoes.Location = New System.Drawing.Point(585, 80)
        Me.txtTotalreducoes.MaxLength = 150
        Me.txtTotalreducoes.Name = "txtTotalreducoes"
        Me.txtTotalreducoes.Size = New System.Drawing.Size(95, 20)
        Me.txtTotalreducoes.TabIndex = 9
        Me.txtTotalreducoes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(490, 84)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 198
        Me.Label8.Text = "Total Reduções:"
        '
        'txtSaldoCredorAnt
        '
        Me.txtSaldoCredorAnt.AccessibleDescription = ""
        Me.txtSaldoCredorAnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoCredorAnt.Location = New System.Drawing.Point(337, 80)
        Me.txtSaldoCredorAnt.MaxLength = 150
        Me.txtSaldoCredorAnt.Name = "txtSaldoCredorAnt"
        Me.txtSaldoCredorAnt.Size = New System.Drawing.Size(95, 20)
        Me.txtSaldoCredorAnt.TabIndex = 8
        Me.txtSaldoCredorAnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(239, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 13)
        Me.Label7.TabIndex = 196
        Me.Label7.Text = "Saldo Credor Ant.:"
        '
        'txtTotalAjCreditos
        '
        Me.txtTotalAjCreditos.AccessibleDescription = ""
        Me.txtTotalAjCreditos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAjCreditos.Location = New System.Drawing.Point(131, 80)
        Me.txtTotalAjCreditos.MaxLength = 150
        Me.txtTotalAjCreditos.Name = "txtTotalAjCreditos"
        Me.txtTotalAjCreditos.Size = New System.Drawing.Size(95, 20)
        Me.txtTotalAjCreditos.TabIndex = 7
        Me.txtTotalAjCreditos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 194
        Me.Label6.Text = "Total Aj. Créditos:"
        '
        'txtTotalCredito
        '
        Me.txtTotalCredito.AccessibleDescription = ""
        Me.txtTotalCredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalCredito.Location = New System.Drawing.Point(585, 47)
        Me.txtTotalCredito.MaxLength = 150
        Me.txtTotalCredito.Name = "txtTotalCredito"
        Me.txtTotalCredito.Size = New System.Drawing.Size(95, 20)
        Me.txtTotalCredito.TabIndex = 6
        Me.txtTotalCredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(490, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 192
        Me.Label5.Text = "Total Créditos:"
        '
        'txtTotalAjDebitos
        '
        Me.txtTotalAjDebitos.AccessibleDescription = ""
        Me.txtTotalAjDebitos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAjDebitos.Location = New System.Drawing.Point(337, 47)
        Me.txtTotalAjDebitos.MaxLength = 150
        Me.txtTotalAjDebitos.Name = "txtTotalAjDebitos"
        Me.txtTotalAjDebitos.Size = New System.Drawing.Size(95, 20)
        Me.txtTotalAjDebitos.TabIndex = 5
        Me.txtTotalAjDebitos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(239, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 190
        Me.Label2.Text = "Total Aj. Débitos:"
        '
        'txtTotalDebitos
        '
        Me.txtTotalDebitos.AccessibleDescription = ""
        Me.txtTotalDebitos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDebitos.Location = New System.Drawing.Point(132, 47)
        Me.txtTotalDebitos.MaxLength = 150
        Me.txtTotalDebitos.Name = "txtTotalDebitos"
        Me.txtTotalDebitos.Size = New System.Drawing.Size(95, 20)
        Me.txtTotalDebitos.TabIndex = 4
        Me.txtTotalDebitos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(15, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 188
        Me.Label10.Text = "Total Débitos:"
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
        'lblTotalEsp
        '
        Me.lblTotalEsp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalEsp.AutoSize = True
        Me.lblTotalEsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalEsp.ForeColor = System.Drawing.Color.Blue
        Me.lblTotalEsp.Location = New System.Drawing.Point(354, 314)
        Me.lblTotalEsp.Name = "lblTotalEsp"
        Me.lblTotalEsp.Size = New System.Drawing.Size(14, 13)
        Me.lblTotalEsp.TabIndex = 181
        Me.lblTotalEsp.Text = "0"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(283, 314)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 180
        Me.Label3.Text = "Débito Esp.:"
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Blue
        Me.lblTotal.Location = New System.Drawing.Point(114, 314)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(14, 13)
        Me.lblTotal.TabIndex = 179
        Me.lblTotal.Text = "0"
        '
        'lblTotalBlocos
        '
        Me.lblTotalBlocos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalBlocos.AutoSize = True
        Me.lblTotalBlocos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalBlocos.Location = New System.Drawing.Point(12, 314)
        Me.lblTotalBlocos.Name = "lblTotalBlocos"
        Me.lblTotalBlocos.Size = New System.Drawing.Size(96, 13)
        Me.lblTotalBlocos.TabIndex = 178
        Me.lblTotalBlocos.Text = "Total de Registros:"
        '
        'dgvApuracao
        '
        Me.dgvApuracao.AllowUserToAddRows = False
        Me.dgvApuracao.AllowUserToDeleteRows = False
        Me.dgvApuracao.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvApuracao.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ano_mes, Me.mes_ano, Me.debitoEsp, Me.totDebitos, Me.totAjDebitos, Me.totCredito, Me.totAjCredito, Me.saldoCredorAnt, Me.totDeducoes, Me.saldoCredorTransp, Me.ajDebitos, Me.estCreditos, Me.ajCreditos, Me.estorDebitos, Me.saldoApurado, Me.icmsRecolher})
        Me.dgvApuracao.Location = New System.Drawing.Point(12, 127)
        Me.dgvApuracao.Name = "dgvApuracao"
        Me.dgvApuracao.ReadOnly = True
        Me.dgvApuracao.Size = New System.Drawing.Size(766, 174)
        Me.dgvApuracao.TabIndex = 177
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
        'debitoEsp
        '
        Me.debitoEsp.HeaderText = "Débito Esp."
        Me.debitoEsp.Name = "debitoEsp"
        Me.debitoEsp.ReadOnly = True
        Me.debitoEsp.Width = 90
        '
        'totDebitos
        '
        Me.totDebitos.HeaderText = "Tot. Débitos"
        Me.totDebitos.Name = "totDebitos"
        Me.totDebitos.ReadOnly = True
        Me.totDebitos.Width = 90
        '
        'totAjDebitos
        '
        Me.totAjDebitos.HeaderText = "Tot. Aj. Débitos"
        Me.totAjDebitos.Name = "totAjDebitos"
        Me.totAjDebitos.ReadOnly = True
        Me.totAjDebitos.Width = 105
        '
        'totCredito
        '
        Me.totCredito.HeaderText = "Tot. Créditos"
        Me.totCredito.Name = "totCredito"
        Me.totCredito.ReadOnly = True
        Me.totCredito.Width = 95
        '
        'totAjCredito
        '
        Me.totAjCredito.HeaderText = "Tot. Aj. Créditos"
        Me.totAjCredito.Name = "totAjCredito"
        Me.totAjCredito.ReadOnly = True
        Me.totAjCredito.Width = 110
        '
        'saldoCredorAnt
        '
        Me.saldoCredorAnt.HeaderText = "Saldo Credor Ant."
        Me.saldoCredorAnt.Name = "saldoCredorAnt"
        Me.saldoCredorAnt.ReadOnly = True
        Me.saldoCredorAnt.Width = 115
        '
        'totDeducoes
        '
        Me.totDeducoes.HeaderText = "Tot. Deduções"
        Me.totDeducoes.Name = "totDeducoes"
        Me.totDeducoes.ReadOnly = True
        Me.totDeducoes.Width = 105
        '
        'saldoCredorTransp
        '
        Me.saldoCredorTransp.HeaderText = "Saldo Credor Transp."
        Me.saldoCredorTransp.Name = "saldoCredorTransp"
        Me.saldoCredorTransp.ReadOnly = True
        Me.saldoCredorTransp.Width = 110
        '
        'ajDebitos
        '
        Me.ajDebitos.HeaderText = "Aj. Débitos"
        Me.ajDebitos.Name = "ajDebitos"
        Me.ajDebitos.ReadOnly = True
        Me.ajDebitos.Width = 90
        '
        'estCreditos
        '
        Me.estCreditos.HeaderText = "Estor. Créditos"
        Me.estCreditos.Name = "estCreditos"
        Me.estCreditos.ReadOnly = True
        Me.estCreditos.Width = 90
        '
        'ajCreditos
        '
        Me.ajCreditos.HeaderText = "Aj. Créditos"
        Me.ajCreditos.Name = "ajCreditos"
        Me.ajCreditos.ReadOnly = True
        '
        'estorDebitos
        '
        Me.estorDebitos.HeaderText = "Estorno Débitos"
        Me.estorDebitos.Name = "estorDebitos"
        Me.estorDebitos.ReadOnly = True
        '
        'saldoApurado
        '
        Me.saldoApurado.HeaderText = "Saldo Apurado"
        Me.saldoApurado.Name = "saldoApurado"
        Me.saldoApurado.ReadOnly = True
        '
        'icmsRecolher
        '
        Me.icmsRecolher.HeaderText = "ICMS Recolher"
        Me.icmsRecolher.Name = "icmsRecolher"
        Me.icmsRecolher.ReadOnly = True
        '
        'txtCodigoPrincipal
        '
        Me.txtCodigoPrincipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(692, 316)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.ReadOnly = True
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(86, 20)
        Me.txtCodigoPrincipal.TabIndex = 183
        Me.txtCodigoPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCodigoPrincipal.Visible = False
        '
        'FrmApuracaoE110
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 561)
        Me.Controls.Add(Me.txtCodigoPrincipal)
        Me.Controls.Add(Me.gbDetalhe)
        Me.Controls.Add(Me.lblTotalEsp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblTotalBlocos)
        Me.Controls.Add(Me.dgvApuracao)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmApuracaoE110"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E110 - Apuracao"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbDetalhe.ResumeLayout(False)
        Me.gbDetalhe.PerformLayout()
        CType(Me.dgvApuracao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbMesAno As System.Windows.Forms.RadioButton
    Friend WithEvents rbTodos As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents gbDetalhe As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMesAnoDetalhe As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblTotalEsp As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblTotalBlocos As System.Windows.Forms.Label
    Friend WithEvents dgvApuracao As System.Windows.Forms.DataGridView
    Friend WithEvents ano_mes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mes_ano As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debitoEsp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totDebitos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totAjDebitos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totCredito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totAjCredito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents saldoCredorAnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totDeducoes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents saldoCredorTransp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ajDebitos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents estCreditos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ajCreditos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents estorDebitos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents saldoApurado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents icmsRecolher As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtTotalreducoes As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoCredorAnt As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAjCreditos As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTotalCredito As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAjDebitos As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotalDebitos As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtICMSRecolher As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtEstornoDebitos As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtDebitoEsperado As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoApurado As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtAjCreditos As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtEstornoCredito As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAjDebitos As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoCredorTransp As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoPrincipal As System.Windows.Forms.TextBox
End Class
