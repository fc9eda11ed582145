<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCadastroEntrada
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
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.dataAquisistivoInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbEstado = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtTipoTransacao = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIdTipoTransacao = New System.Windows.Forms.TextBox()
        Me.btnPesqTipoTransacao = New System.Windows.Forms.Button()
        Me.btnLimparTipoTransacao = New System.Windows.Forms.Button()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtNaturezaOperacao = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtIdNaturezaOperacao = New System.Windows.Forms.TextBox()
        Me.btPesqNaturezaOperacao = New System.Windows.Forms.Button()
        Me.btLimparNaturezaOperacao = New System.Windows.Forms.Button()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.gbImopstos = New System.Windows.Forms.TabControl()
        Me.itens = New System.Windows.Forms.TabPage()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.codigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.item = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.valor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.quantidade = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.desconto = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Total = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDesconto = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtQuantidade = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtItem = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtIdItem = New System.Windows.Forms.TextBox()
        Me.btnPesqItem = New System.Windows.Forms.Button()
        Me.btnLimpaItem = New System.Windows.Forms.Button()
        Me.transportadora = New System.Windows.Forms.TabPage()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.cmbEstadoFrete = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbModalidadeFrete = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtDescontos = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPlaca = New System.Windows.Forms.TextBox()
        Me.txtTransportadora = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtIdTransportadora = New System.Windows.Forms.TextBox()
        Me.btnPesqTransportadora = New System.Windows.Forms.Button()
        Me.btnLimpaTransportadora = New System.Windows.Forms.Button()
        Me.Totais = New System.Windows.Forms.TabPage()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.gbImopstos.SuspendLayout()
        Me.itens.SuspendLayout()
        Me.transportadora.SuspendLayout()
        Me.Totais.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btExcluir, Me.btPesquisar, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(857, 54)
        Me.tsMenuPrincipal.TabIndex = 26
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
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(61, 67)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(50, 20)
        Me.txtCodigo.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Código:"
        '
        'txtCodigoPrincipal
        '
        Me.txtCodigoPrincipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(750, 12)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.ReadOnly = True
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(50, 20)
        Me.txtCodigoPrincipal.TabIndex = 29
        Me.txtCodigoPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dataAquisistivoInicial
        '
        Me.dataAquisistivoInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dataAquisistivoInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dataAquisistivoInicial.Location = New System.Drawing.Point(173, 67)
        Me.dataAquisistivoInicial.Name = "dataAquisistivoInicial"
        Me.dataAquisistivoInicial.Size = New System.Drawing.Size(95, 20)
        Me.dataAquisistivoInicial.TabIndex = 40
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(124, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "Entrada:"
        '
        'ComboBox1
        '
        Me.ComboBox1.AccessibleDescription = "Estado"
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.ComboBox1.Location = New System.Drawing.Point(492, 66)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(154, 21)
        Me.ComboBox1.TabIndex = 136
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(434, 69)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(57, 13)
        Me.Label27.TabIndex = 137
        Me.Label27.Text = "Município:"
        '
        'cmbEstado
        '
        Me.cmbEstado.AccessibleDescription = "Estado"
        Me.cmbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstado.FormattingEnabled = True
        Me.cmbEstado.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbEstado.Location = New System.Drawing.Point(336, 66)
        Me.cmbEstado.Name = "cmbEstado"
        Me.cmbEstado.Size = New System.Drawing.Size(78, 21)
        Me.cmbEstado.TabIndex = 134
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(289, 70)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 13)
        Me.Label22.TabIndex = 135
        Me.Label22.Text = "Estado:"
        '
        'txtTipoTransacao
        '
        Me.txtTipoTransacao.AccessibleDescription = "Descrição CBO"
        Me.txtTipoTransacao.Enabled = False
        Me.txtTipoTransacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoTransacao.Location = New System.Drawing.Point(226, 103)
        Me.txtTipoTransacao.Name = "txtTipoTransacao"
        Me.txtTipoTransacao.ReadOnly = True
        Me.txtTipoTransacao.Size = New System.Drawing.Size(420, 20)
        Me.txtTipoTransacao.TabIndex = 141
        Me.txtTipoTransacao.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 142
        Me.Label4.Text = "Fornecedor:"
        '
        'txtIdTipoTransacao
        '
        Me.txtIdTipoTransacao.AccessibleDescription = "Código CBO"
        Me.txtIdTipoTransacao.Enabled = False
        Me.txtIdTipoTransacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdTipoTransacao.Location = New System.Drawing.Point(81, 103)
        Me.txtIdTipoTransacao.Name = "txtIdTipoTransacao"
        Me.txtIdTipoTransacao.Size = New System.Drawing.Size(67, 20)
        Me.txtIdTipoTransacao.TabIndex = 138
        Me.txtIdTipoTransacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesqTipoTransacao
        '
        Me.btnPesqTipoTransacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqTipoTransacao.Image = My.Resources.Resources.search1
        Me.btnPesqTipoTransacao.Location = New System.Drawing.Point(158, 100)
        Me.btnPesqTipoTransacao.Name = "btnPesqTipoTransacao"
        Me.btnPesqTipoTransacao.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqTipoTransacao.TabIndex = 139
        Me.btnPesqTipoTransacao.UseVisualStyleBackColor = True
        '
        'btnLimparTipoTransacao
        '
        Me.btnLimparTipoTransacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimparTipoTransacao.Image = My.Resources.Resources.remove1
        Me.btnLimparTipoTransacao.Location = New System.Drawing.Point(191, 100)
        Me.btnLimparTipoTransacao.Name = "btnLimparTipoTransacao"
        Me.btnLimparTipoTransacao.Size = New System.Drawing.Size(24, 24)
        Me.btnLimparTipoTransacao.TabIndex = 140
        Me.btnLimparTipoTransacao.UseVisualStyleBackColor = True
        '
        'ComboBox2
        '
        Me.ComboBox2.AccessibleDescription = "Estado"
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.ComboBox2.Location = New System.Drawing.Point(750, 66)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(96, 21)
        Me.ComboBox2.TabIndex = 144
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(669, 69)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(75, 13)
        Me.Label30.TabIndex = 143
        Me.Label30.Text = "Modelo Fiscal:"
        '
        'TextBox1
        '
        Me.TextBox1.AccessibleDescription = "Descrição CBO"
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(236, 138)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(410, 20)
        Me.TextBox1.TabIndex = 150
        Me.TextBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 141)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 151
        Me.Label5.Text = "Tipo Transação:"
        '
        'TextBox2
        '
        Me.TextBox2.AccessibleDescription = "Código CBO"
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(103, 138)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(65, 20)
        Me.TextBox2.TabIndex = 147
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.search1
        Me.Button1.Location = New System.Drawing.Point(176, 135)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 24)
        Me.Button1.TabIndex = 148
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = My.Resources.Resources.remove1
        Me.Button2.Location = New System.Drawing.Point(206, 135)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 149
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtNaturezaOperacao
        '
        Me.txtNaturezaOperacao.AccessibleDescription = "Descrição CBO"
        Me.txtNaturezaOperacao.Enabled = False
        Me.txtNaturezaOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNaturezaOperacao.Location = New System.Drawing.Point(236, 172)
        Me.txtNaturezaOperacao.Name = "txtNaturezaOperacao"
        Me.txtNaturezaOperacao.ReadOnly = True
        Me.txtNaturezaOperacao.Size = New System.Drawing.Size(410, 20)
        Me.txtNaturezaOperacao.TabIndex = 155
        Me.txtNaturezaOperacao.TabStop = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(12, 175)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(103, 13)
        Me.Label32.TabIndex = 156
        Me.Label32.Text = "Natureza Operação:"
        '
        'txtIdNaturezaOperacao
        '
        Me.txtIdNaturezaOperacao.AccessibleDescription = "Código CBO"
        Me.txtIdNaturezaOperacao.Enabled = False
        Me.txtIdNaturezaOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdNaturezaOperacao.Location = New System.Drawing.Point(118, 172)
        Me.txtIdNaturezaOperacao.Name = "txtIdNaturezaOperacao"
        Me.txtIdNaturezaOperacao.Size = New System.Drawing.Size(50, 20)
        Me.txtIdNaturezaOperacao.TabIndex = 152
        Me.txtIdNaturezaOperacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btPesqNaturezaOperacao
        '
        Me.btPesqNaturezaOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqNaturezaOperacao.Image = My.Resources.Resources.search1
        Me.btPesqNaturezaOperacao.Location = New System.Drawing.Point(176, 169)
        Me.btPesqNaturezaOperacao.Name = "btPesqNaturezaOperacao"
        Me.btPesqNaturezaOperacao.Size = New System.Drawing.Size(24, 24)
        Me.btPesqNaturezaOperacao.TabIndex = 153
        Me.btPesqNaturezaOperacao.UseVisualStyleBackColor = True
        '
        'btLimparNaturezaOperacao
        '
        Me.btLimparNaturezaOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparNaturezaOperacao.Image = My.Resources.Resources.remove1
        Me.btLimparNaturezaOperacao.Location = New System.Drawing.Point(206, 169)
        Me.btLimparNaturezaOperacao.Name = "btLimparNaturezaOperacao"
        Me.btLimparNaturezaOperacao.Size = New System.Drawing.Size(24, 24)
        Me.btLimparNaturezaOperacao.TabIndex = 154
        Me.btLimparNaturezaOperacao.UseVisualStyleBackColor = True
        '
        'ComboBox3
        '
        Me.ComboBox3.AccessibleDescription = "Estado"
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.ComboBox3.Location = New System.Drawing.Point(750, 103)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(96, 21)
        Me.ComboBox3.TabIndex = 158
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(661, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 157
        Me.Label2.Text = "Tipo Pagamento:"
        '
        'txtDescricao
        '
        Me.txtDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricao.Location = New System.Drawing.Point(82, 202)
        Me.txtDescricao.Multiline = True
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(564, 20)
        Me.txtDescricao.TabIndex = 160
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(12, 207)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(64, 13)
        Me.Label28.TabIndex = 159
        Me.Label28.Text = "Chave NFe:"
        '
        'ComboBox5
        '
        Me.ComboBox5.AccessibleDescription = "Estado"
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.ComboBox5.Location = New System.Drawing.Point(750, 142)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(96, 21)
        Me.ComboBox5.TabIndex = 163
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(695, 146)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(51, 13)
        Me.Label34.TabIndex = 162
        Me.Label34.Text = "Emitente:"
        '
        'gbImopstos
        '
        Me.gbImopstos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbImopstos.Controls.Add(Me.itens)
        Me.gbImopstos.Controls.Add(Me.transportadora)
        Me.gbImopstos.Controls.Add(Me.Totais)
        Me.gbImopstos.Location = New System.Drawing.Point(31, 228)
        Me.gbImopstos.Name = "gbImopstos"
        Me.gbImopstos.SelectedIndex = 0
        Me.gbImopstos.Size = New System.Drawing.Size(783, 318)
        Me.gbImopstos.TabIndex = 164
        '
        'itens
        '
        Me.itens.Controls.Add(Me.TextBox12)
        Me.itens.Controls.Add(Me.TextBox13)
        Me.itens.Controls.Add(Me.Label33)
        Me.itens.Controls.Add(Me.TextBox14)
        Me.itens.Controls.Add(Me.Button3)
        Me.itens.Controls.Add(Me.Button4)
        Me.itens.Controls.Add(Me.ListView1)
        Me.itens.Controls.Add(Me.Button5)
        Me.itens.Controls.Add(Me.Button6)
        Me.itens.Controls.Add(Me.txtTotal)
        Me.itens.Controls.Add(Me.Label11)
        Me.itens.Controls.Add(Me.txtDesconto)
        Me.itens.Controls.Add(Me.Label10)
        Me.itens.Controls.Add(Me.txtQuantidade)
        Me.itens.Controls.Add(Me.Label52)
        Me.itens.Controls.Add(Me.txtValor)
        Me.itens.Controls.Add(Me.Label9)
        Me.itens.Controls.Add(Me.txtItem)
        Me.itens.Controls.Add(Me.Label8)
        Me.itens.Controls.Add(Me.txtIdItem)
        Me.itens.Controls.Add(Me.btnPesqItem)
        Me.itens.Controls.Add(Me.btnLimpaItem)
        Me.itens.Location = New System.Drawing.Point(4, 22)
        Me.itens.Name = "itens"
        Me.itens.Padding = New System.Windows.Forms.Padding(3)
        Me.itens.Size = New System.Drawing.Size(775, 292)
        Me.itens.TabIndex = 0
        Me.itens.Text = "Itens"
        Me.itens.UseVisualStyleBackColor = True
        '
        'TextBox12
        '
        Me.TextBox12.AccessibleDescription = "Descrição CBO"
        Me.TextBox12.Enabled = False
        Me.TextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.Location = New System.Drawing.Point(575, 45)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(86, 20)
        Me.TextBox12.TabIndex = 145
        Me.TextBox12.TabStop = False
        '
        'TextBox13
        '
        Me.TextBox13.AccessibleDescription = "Descrição CBO"
        Me.TextBox13.Enabled = False
        Me.TextBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox13.Location = New System.Drawing.Point(217, 45)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(352, 20)
        Me.TextBox13.TabIndex = 142
        Me.TextBox13.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(17, 49)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(88, 13)
        Me.Label33.TabIndex = 143
        Me.Label33.Text = "Unidade Medida:"
        '
        'TextBox14
        '
        Me.TextBox14.AccessibleDescription = "Código CBO"
        Me.TextBox14.Enabled = False
        Me.TextBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox14.Location = New System.Drawing.Point(106, 45)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(50, 20)
        Me.TextBox14.TabIndex = 139
        Me.TextBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = My.Resources.Resources.search1
        Me.Button3.Location = New System.Drawing.Point(159, 43)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 24)
        Me.Button3.TabIndex = 140
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Image = My.Resources.Resources.remove1
        Me.Button4.Location = New System.Drawing.Point(187, 43)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(24, 24)
        Me.Button4.TabIndex = 141
        Me.Button4.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.codigo, Me.item, Me.valor, Me.quantidade, Me.desconto, Me.Total})
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(15, 132)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(742, 154)
        Me.ListView1.TabIndex = 138
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'codigo
        '
        Me.codigo.Text = "Código"
        Me.codigo.Width = 0
        '
        'item
        '
        Me.item.Text = "Item"
        Me.item.Width = 300
        '
        'valor
        '
        Me.valor.Text = "valor"
        '
        'quantidade
        '
        Me.quantidade.Text = "Quantidade"
        Me.quantidade.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.quantidade.Width = 100
        '
        'desconto
        '
        Me.desconto.Text = "Desconto"
        Me.desconto.Width = 100
        '
        'Total
        '
        Me.Total.Text = "Total"
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Image = My.Resources.Resources.remove1
        Me.Button5.Location = New System.Drawing.Point(610, 77)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(57, 34)
        Me.Button5.TabIndex = 137
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Image = My.Resources.Resources.add1
        Me.Button6.Location = New System.Drawing.Point(547, 77)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(57, 34)
        Me.Button6.TabIndex = 136
        Me.Button6.UseVisualStyleBackColor = True
        '
        'txtTotal
        '
        Me.txtTotal.AccessibleDescription = "Descrição CBO"
        Me.txtTotal.Enabled = False
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(361, 77)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(86, 20)
        Me.txtTotal.TabIndex = 135
        Me.txtTotal.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(321, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 134
        Me.Label11.Text = "Total:"
        '
        'txtDesconto
        '
        Me.txtDesconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesconto.Location = New System.Drawing.Point(240, 77)
        Me.txtDesconto.MaxLength = 6
        Me.txtDesconto.Name = "txtDesconto"
        Me.txtDesconto.Size = New System.Drawing.Size(63, 20)
        Me.txtDesconto.TabIndex = 132
        Me.txtDesconto.Text = "0"
        Me.txtDesconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(171, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 133
        Me.Label10.Text = "Desconto:"
        '
        'txtQuantidade
        '
        Me.txtQuantidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantidade.Location = New System.Drawing.Point(87, 77)
        Me.txtQuantidade.MaxLength = 6
        Me.txtQuantidade.Name = "txtQuantidade"
        Me.txtQuantidade.Size = New System.Drawing.Size(63, 20)
        Me.txtQuantidade.TabIndex = 130
        Me.txtQuantidade.Text = "0"
        Me.txtQuantidade.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(18, 80)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(65, 13)
        Me.Label52.TabIndex = 131
        Me.Label52.Text = "Quantidade:"
        '
        'txtValor
        '
        Me.txtValor.AccessibleDescription = "Descrição CBO"
        Me.txtValor.Enabled = False
        Me.txtValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValor.Location = New System.Drawing.Point(575, 18)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.ReadOnly = True
        Me.txtValor.Size = New System.Drawing.Size(86, 20)
        Me.txtValor.TabIndex = 129
        Me.txtValor.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(535, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 128
        Me.Label9.Text = "Valor:"
        '
        'txtItem
        '
        Me.txtItem.AccessibleDescription = "Descrição CBO"
        Me.txtItem.Enabled = False
        Me.txtItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItem.Location = New System.Drawing.Point(167, 18)
        Me.txtItem.Name = "txtItem"
        Me.txtItem.ReadOnly = True
        Me.txtItem.Size = New System.Drawing.Size(352, 20)
        Me.txtItem.TabIndex = 123
        Me.txtItem.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(17, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 124
        Me.Label8.Text = "Item:"
        '
        'txtIdItem
        '
        Me.txtIdItem.AccessibleDescription = "Código CBO"
        Me.txtIdItem.Enabled = False
        Me.txtIdItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdItem.Location = New System.Drawing.Point(49, 18)
        Me.txtIdItem.Name = "txtIdItem"
        Me.txtIdItem.Size = New System.Drawing.Size(50, 20)
        Me.txtIdItem.TabIndex = 120
        Me.txtIdItem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesqItem
        '
        Me.btnPesqItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqItem.Image = My.Resources.Resources.search1
        Me.btnPesqItem.Location = New System.Drawing.Point(107, 15)
        Me.btnPesqItem.Name = "btnPesqItem"
        Me.btnPesqItem.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqItem.TabIndex = 121
        Me.btnPesqItem.UseVisualStyleBackColor = True
        '
        'btnLimpaItem
        '
        Me.btnLimpaItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimpaItem.Image = My.Resources.Resources.remove1
        Me.btnLimpaItem.Location = New System.Drawing.Point(137, 15)
        Me.btnLimpaItem.Name = "btnLimpaItem"
        Me.btnLimpaItem.Size = New System.Drawing.Size(24, 24)
        Me.btnLimpaItem.TabIndex = 122
        Me.btnLimpaItem.UseVisualStyleBackColor = True
        '
        'transportadora
        '
        Me.transportadora.Controls.Add(Me.Label26)
        Me.transportadora.Controls.Add(Me.TextBox3)
        Me.transportadora.Controls.Add(Me.cmbEstadoFrete)
        Me.transportadora.Controls.Add(Me.Label25)
        Me.transportadora.Controls.Add(Me.cmbModalidadeFrete)
        Me.transportadora.Controls.Add(Me.Label7)
        Me.transportadora.Controls.Add(Me.Label24)
        Me.transportadora.Controls.Add(Me.TextBox4)
        Me.transportadora.Controls.Add(Me.Label23)
        Me.transportadora.Controls.Add(Me.txtDescontos)
        Me.transportadora.Controls.Add(Me.Label16)
        Me.transportadora.Controls.Add(Me.txtPlaca)
        Me.transportadora.Controls.Add(Me.txtTransportadora)
        Me.transportadora.Controls.Add(Me.Label6)
        Me.transportadora.Controls.Add(Me.txtIdTransportadora)
        Me.transportadora.Controls.Add(Me.btnPesqTransportadora)
        Me.transportadora.Controls.Add(Me.btnLimpaTransportadora)
        Me.transportadora.Location = New System.Drawing.Point(4, 22)
        Me.transportadora.Name = "transportadora"
        Me.transportadora.Padding = New System.Windows.Forms.Padding(3)
        Me.transportadora.Size = New System.Drawing.Size(775, 282)
        Me.transportadora.TabIndex = 1
        Me.transportadora.Text = "Transportadora"
        Me.transportadora.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(198, 124)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(63, 13)
        Me.Label26.TabIndex = 157
        Me.Label26.Text = "ICMS Frete:"
        '
        'TextBox3
        '
        Me.TextBox3.AccessibleDescription = "Código CBO"
        Me.TextBox3.Enabled = False
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(265, 121)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(90, 20)
        Me.TextBox3.TabIndex = 156
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbEstadoFrete
        '
        Me.cmbEstadoFrete.AccessibleDescription = "Estado"
        Me.cmbEstadoFrete.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstadoFrete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstadoFrete.FormattingEnabled = True
        Me.cmbEstadoFrete.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbEstadoFrete.Location = New System.Drawing.Point(73, 79)
        Me.cmbEstadoFrete.Name = "cmbEstadoFrete"
        Me.cmbEstadoFrete.Size = New System.Drawing.Size(66, 21)
        Me.cmbEstadoFrete.TabIndex = 154
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(21, 83)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(43, 13)
        Me.Label25.TabIndex = 155
        Me.Label25.Text = "Estado:"
        '
        'cmbModalidadeFrete
        '
        Me.cmbModalidadeFrete.AccessibleDescription = "Tipo Nota"
        Me.cmbModalidadeFrete.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModalidadeFrete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModalidadeFrete.FormattingEnabled = True
        Me.cmbModalidadeFrete.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbModalidadeFrete.Location = New System.Drawing.Point(133, 13)
        Me.cmbModalidadeFrete.Name = "cmbModalidadeFrete"
        Me.cmbModalidadeFrete.Size = New System.Drawing.Size(444, 21)
        Me.cmbModalidadeFrete.TabIndex = 152
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(20, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 13)
        Me.Label7.TabIndex = 153
        Me.Label7.Text = "Modalidade de Frete:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(21, 124)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(61, 13)
        Me.Label24.TabIndex = 151
        Me.Label24.Text = "Valor Frete:"
        '
        'TextBox4
        '
        Me.TextBox4.AccessibleDescription = "Código CBO"
        Me.TextBox4.Enabled = False
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(88, 121)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(90, 20)
        Me.TextBox4.TabIndex = 150
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(286, 82)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(58, 13)
        Me.Label23.TabIndex = 149
        Me.Label23.Text = "Tipo Frete:"
        '
        'txtDescontos
        '
        Me.txtDescontos.AccessibleDescription = "Código CBO"
        Me.txtDescontos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescontos.Location = New System.Drawing.Point(355, 79)
        Me.txtDescontos.Name = "txtDescontos"
        Me.txtDescontos.Size = New System.Drawing.Size(74, 20)
        Me.txtDescontos.TabIndex = 148
        Me.txtDescontos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(152, 82)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 13)
        Me.Label16.TabIndex = 147
        Me.Label16.Text = "Placa:"
        '
        'txtPlaca
        '
        Me.txtPlaca.AccessibleDescription = "Código CBO"
        Me.txtPlaca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaca.Location = New System.Drawing.Point(195, 79)
        Me.txtPlaca.Name = "txtPlaca"
        Me.txtPlaca.Size = New System.Drawing.Size(74, 20)
        Me.txtPlaca.TabIndex = 146
        Me.txtPlaca.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTransportadora
        '
        Me.txtTransportadora.AccessibleDescription = "Descrição CBO"
        Me.txtTransportadora.Enabled = False
        Me.txtTransportadora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTransportadora.Location = New System.Drawing.Point(225, 45)
        Me.txtTransportadora.Name = "txtTransportadora"
        Me.txtTransportadora.ReadOnly = True
        Me.txtTransportadora.Size = New System.Drawing.Size(352, 20)
        Me.txtTransportadora.TabIndex = 144
        Me.txtTransportadora.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(20, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 145
        Me.Label6.Text = "Transportadora:"
        '
        'txtIdTransportadora
        '
        Me.txtIdTransportadora.AccessibleDescription = "Código CBO"
        Me.txtIdTransportadora.Enabled = False
        Me.txtIdTransportadora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdTransportadora.Location = New System.Drawing.Point(108, 45)
        Me.txtIdTransportadora.Name = "txtIdTransportadora"
        Me.txtIdTransportadora.Size = New System.Drawing.Size(50, 20)
        Me.txtIdTransportadora.TabIndex = 141
        Me.txtIdTransportadora.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesqTransportadora
        '
        Me.btnPesqTransportadora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqTransportadora.Image = My.Resources.Resources.search1
        Me.btnPesqTransportadora.Location = New System.Drawing.Point(165, 42)
        Me.btnPesqTransportadora.Name = "btnPesqTransportadora"
        Me.btnPesqTransportadora.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqTransportadora.TabIndex = 142
        Me.btnPesqTransportadora.UseVisualStyleBackColor = True
        '
        'btnLimpaTransportadora
        '
        Me.btnLimpaTransportadora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimpaTransportadora.Image = My.Resources.Resources.remove1
        Me.btnLimpaTransportadora.Location = New System.Drawing.Point(195, 42)
        Me.btnLimpaTransportadora.Name = "btnLimpaTransportadora"
        Me.btnLimpaTransportadora.Size = New System.Drawing.Size(24, 24)
        Me.btnLimpaTransportadora.TabIndex = 143
        Me.btnLimpaTransportadora.UseVisualStyleBackColor = True
        '
        'Totais
        '
        Me.Totais.Controls.Add(Me.TextBox10)
        Me.Totais.Controls.Add(Me.Label21)
        Me.Totais.Controls.Add(Me.TextBox9)
        Me.Totais.Controls.Add(Me.Label20)
        Me.Totais.Controls.Add(Me.TextBox8)
        Me.Totais.Controls.Add(Me.Label19)
        Me.Totais.Controls.Add(Me.TextBox7)
        Me.Totais.Controls.Add(Me.Label18)
        Me.Totais.Controls.Add(Me.TextBox6)
        Me.Totais.Controls.Add(Me.Label17)
        Me.Totais.Controls.Add(Me.TextBox5)
        Me.Totais.Controls.Add(Me.Label14)
        Me.Totais.Controls.Add(Me.TextBox11)
        Me.Totais.Controls.Add(Me.Label13)
        Me.Totais.Controls.Add(Me.TextBox15)
        Me.Totais.Controls.Add(Me.Label12)
        Me.Totais.Location = New System.Drawing.Point(4, 22)
        Me.Totais.Name = "Totais"
        Me.Totais.Padding = New System.Windows.Forms.Padding(3)
        Me.Totais.Size = New System.Drawing.Size(775, 282)
        Me.Totais.TabIndex = 2
        Me.Totais.Text = "Totais"
        Me.Totais.UseVisualStyleBackColor = True
        '
        'TextBox10
        '
        Me.TextBox10.AccessibleDescription = "Descrição CBO"
        Me.TextBox10.Enabled = False
        Me.TextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.Location = New System.Drawing.Point(120, 107)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(86, 20)
        Me.TextBox10.TabIndex = 145
        Me.TextBox10.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(31, 110)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(75, 13)
        Me.Label21.TabIndex = 144
        Me.Label21.Text = "Total da Nota:"
        '
        'TextBox9
        '
        Me.TextBox9.AccessibleDescription = "Descrição CBO"
        Me.TextBox9.Enabled = False
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.Location = New System.Drawing.Point(567, 60)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(86, 20)
        Me.TextBox9.TabIndex = 143
        Me.TextBox9.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(538, 64)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 13)
        Me.Label20.TabIndex = 142
        Me.Label20.Text = "IPI:"
        '
        'TextBox8
        '
        Me.TextBox8.AccessibleDescription = "Descrição CBO"
        Me.TextBox8.Enabled = False
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(423, 61)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(86, 20)
        Me.TextBox8.TabIndex = 141
        Me.TextBox8.TabStop = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(370, 64)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 140
        Me.Label19.Text = "COFINS:"
        '
        'TextBox7
        '
        Me.TextBox7.AccessibleDescription = "Descrição CBO"
        Me.TextBox7.Enabled = False
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.Location = New System.Drawing.Point(263, 61)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(86, 20)
        Me.TextBox7.TabIndex = 139
        Me.TextBox7.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(221, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 13)
        Me.Label18.TabIndex = 138
        Me.Label18.Text = "PIS:"
        '
        'TextBox6
        '
        Me.TextBox6.AccessibleDescription = "Descrição CBO"
        Me.TextBox6.Enabled = False
        Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(120, 64)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(86, 20)
        Me.TextBox6.TabIndex = 137
        Me.TextBox6.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(17, 67)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(103, 13)
        Me.Label17.TabIndex = 136
        Me.Label17.Text = "Total de Descontos:"
        '
        'TextBox5
        '
        Me.TextBox5.AccessibleDescription = "Descrição CBO"
        Me.TextBox5.Enabled = False
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(463, 22)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(86, 20)
        Me.TextBox5.TabIndex = 135
        Me.TextBox5.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(374, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 13)
        Me.Label14.TabIndex = 134
        Me.Label14.Text = "Total de Frete:"
        '
        'TextBox11
        '
        Me.TextBox11.AccessibleDescription = "Descrição CBO"
        Me.TextBox11.Enabled = False
        Me.TextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.Location = New System.Drawing.Point(263, 22)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(86, 20)
        Me.TextBox11.TabIndex = 133
        Me.TextBox11.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(221, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 13)
        Me.Label13.TabIndex = 132
        Me.Label13.Text = "ICMS:"
        '
        'TextBox15
        '
        Me.TextBox15.AccessibleDescription = "Descrição CBO"
        Me.TextBox15.Enabled = False
        Me.TextBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox15.Location = New System.Drawing.Point(123, 22)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(86, 20)
        Me.TextBox15.TabIndex = 131
        Me.TextBox15.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(101, 13)
        Me.Label12.TabIndex = 130
        Me.Label12.Text = "Base Calculo ICMS:"
        '
        'FrmCadastroEntrada
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(857, 556)
        Me.Controls.Add(Me.gbImopstos)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.txtDescricao)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNaturezaOperacao)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.txtIdNaturezaOperacao)
        Me.Controls.Add(Me.btPesqNaturezaOperacao)
        Me.Controls.Add(Me.btLimparNaturezaOperacao)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.txtTipoTransacao)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtIdTipoTransacao)
        Me.Controls.Add(Me.btnPesqTipoTransacao)
        Me.Controls.Add(Me.btnLimparTipoTransacao)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.cmbEstado)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.dataAquisistivoInicial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCodigoPrincipal)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCadastroEntrada"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  "
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.gbImopstos.ResumeLayout(False)
        Me.itens.ResumeLayout(False)
        Me.itens.PerformLayout()
        Me.transportadora.ResumeLayout(False)
        Me.transportadora.PerformLayout()
        Me.Totais.ResumeLayout(False)
        Me.Totais.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents dataAquisistivoInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtTipoTransacao As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtIdTipoTransacao As System.Windows.Forms.TextBox
    Friend WithEvents btnPesqTipoTransacao As System.Windows.Forms.Button
    Friend WithEvents btnLimparTipoTransacao As System.Windows.Forms.Button
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtNaturezaOperacao As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtIdNaturezaOperacao As System.Windows.Forms.TextBox
    Friend WithEvents btPesqNaturezaOperacao As System.Windows.Forms.Button
    Friend WithEvents btLimparNaturezaOperacao As System.Windows.Forms.Button
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents gbImopstos As System.Windows.Forms.TabControl
    Friend WithEvents itens As System.Windows.Forms.TabPage
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents codigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents item As System.Windows.Forms.ColumnHeader
    Friend WithEvents valor As System.Windows.Forms.ColumnHeader
    Friend WithEvents quantidade As System.Windows.Forms.ColumnHeader
    Friend WithEvents desconto As System.Windows.Forms.ColumnHeader
    Friend WithEvents Total As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDesconto As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtQuantidade As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtItem As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtIdItem As System.Windows.Forms.TextBox
    Friend WithEvents btnPesqItem As System.Windows.Forms.Button
    Friend WithEvents btnLimpaItem As System.Windows.Forms.Button
    Friend WithEvents transportadora As System.Windows.Forms.TabPage
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents cmbEstadoFrete As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbModalidadeFrete As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtDescontos As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPlaca As System.Windows.Forms.TextBox
    Friend WithEvents txtTransportadora As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIdTransportadora As System.Windows.Forms.TextBox
    Friend WithEvents btnPesqTransportadora As System.Windows.Forms.Button
    Friend WithEvents btnLimpaTransportadora As System.Windows.Forms.Button
    Friend WithEvents Totais As System.Windows.Forms.TabPage
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
