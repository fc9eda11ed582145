Partial Class frmCadastroDimeLivroInventario
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btLimpar = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.tcGrupo80 = New System.Windows.Forms.TabControl()
        Me.tpGrupo80 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtGrupo80_ReceitaBruta = New System.Windows.Forms.TextBox()
        Me.txtGrupo80_EstoqueFin = New System.Windows.Forms.TextBox()
        Me.txtGrupo80_EstoqueIni = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tpGrupo81 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtGrupo81_Intangivel = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtGrupo81_Diferido = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtGrupo81_Imobilizado = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtGrupo81_Investimentos = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtGrupo81_OutrasContasRealizavel = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtGrupo81_ContasReceberRealizavel = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtGrupo81_OutrasContas = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtGrupo81_OutrosEstoques = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtGrupo81_Estoque = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtGrupo81_ContasReceber = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtGrupo81_Disponibilidades = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tpGrupo82 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtGrupo82_OutrasContasPatrimonioNegativo = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtGrupo82_OutrasContasPatrimonio = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtGrupo82_CapitalSocial = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtGrupo82_OutrasContas = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtGrupo82_Emprestimos = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtGrupo82_Fornecedores = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tpGrupo83 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtGrupo83_LucroExercicio = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtGrupo83_ResultadoAposIR = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtGrupo83_ProvisaoParaIR = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtGrupo83_ReceitasNaoOperacionais = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtGrupo83_ResultadoAntesIR = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtGrupo83_DespesasNaoOperacionais = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtGrupo83_LucroOperacional = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtGrupo83_DespesasOperacionais = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtGrupo83_LucroBruto = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtGrupo83_CustoVendas = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtGrupo83_ReceitaLiquida = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtGrupo83_Deducoes = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtGrupo83_ReceitaBruta = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tpGrupo84 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txtGrupo84_Alugueis = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtGrupo84_EnergiaEletrica = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtGrupo84_AguaTelefone = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtGrupo84_Combustiveis = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtGrupo84_OutrasDespesas = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtGrupo84_DespesasFinanceiras = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtGrupo84_ServicosProfissionais = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtGrupo84_FretesCarretos = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtGrupo84_Seguros = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtGrupo84_TributosMunicipais = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtGrupo84_TributosEstaduais = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtGrupo84_TributosFederais = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtGrupo84_EncargosSociais = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtGrupo84_ComissoesSalarios = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtGrupo84_ProLabore = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNomeContribuinte = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNumeroInscricao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigoLivro = New System.Windows.Forms.TextBox()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.tcGrupo80.SuspendLayout()
        Me.tpGrupo80.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tpGrupo81.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tpGrupo82.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.tpGrupo83.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.tpGrupo84.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btLimpar, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(489, 54)
        Me.tsMenuPrincipal.TabIndex = 0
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
        'tcGrupo80
        '
        Me.tcGrupo80.Controls.Add(Me.tpGrupo80)
        Me.tcGrupo80.Controls.Add(Me.tpGrupo81)
        Me.tcGrupo80.Controls.Add(Me.tpGrupo82)
        Me.tcGrupo80.Controls.Add(Me.tpGrupo83)
        Me.tcGrupo80.Controls.Add(Me.tpGrupo84)
        Me.tcGrupo80.Location = New System.Drawing.Point(12, 162)
        Me.tcGrupo80.Name = "tcGrupo80"
        Me.tcGrupo80.SelectedIndex = 0
        Me.tcGrupo80.Size = New System.Drawing.Size(465, 452)
        Me.tcGrupo80.TabIndex = 0
        '
        'tpGrupo80
        '
        Me.tpGrupo80.Controls.Add(Me.GroupBox2)
        Me.tpGrupo80.Controls.Add(Me.Label5)
        Me.tpGrupo80.Location = New System.Drawing.Point(4, 22)
        Me.tpGrupo80.Name = "tpGrupo80"
        Me.tpGrupo80.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGrupo80.Size = New System.Drawing.Size(457, 426)
        Me.tpGrupo80.TabIndex = 0
        Me.tpGrupo80.Text = "Grupo 80"
        Me.tpGrupo80.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtGrupo80_ReceitaBruta)
        Me.GroupBox2.Controls.Add(Me.txtGrupo80_EstoqueFin)
        Me.GroupBox2.Controls.Add(Me.txtGrupo80_EstoqueIni)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(24, 42)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(408, 139)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        '
        'txtGrupo80_ReceitaBruta
        '
        Me.txtGrupo80_ReceitaBruta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo80_ReceitaBruta.Location = New System.Drawing.Point(233, 90)
        Me.txtGrupo80_ReceitaBruta.MaxLength = 15
        Me.txtGrupo80_ReceitaBruta.Name = "txtGrupo80_ReceitaBruta"
        Me.txtGrupo80_ReceitaBruta.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo80_ReceitaBruta.TabIndex = 2
        Me.txtGrupo80_ReceitaBruta.Text = "0,00"
        Me.txtGrupo80_ReceitaBruta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGrupo80_EstoqueFin
        '
        Me.txtGrupo80_EstoqueFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo80_EstoqueFin.Location = New System.Drawing.Point(232, 62)
        Me.txtGrupo80_EstoqueFin.MaxLength = 15
        Me.txtGrupo80_EstoqueFin.Name = "txtGrupo80_EstoqueFin"
        Me.txtGrupo80_EstoqueFin.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo80_EstoqueFin.TabIndex = 1
        Me.txtGrupo80_EstoqueFin.Text = "0,00"
        Me.txtGrupo80_EstoqueFin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGrupo80_EstoqueIni
        '
        Me.txtGrupo80_EstoqueIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo80_EstoqueIni.Location = New System.Drawing.Point(232, 32)
        Me.txtGrupo80_EstoqueIni.MaxLength = 15
        Me.txtGrupo80_EstoqueIni.Name = "txtGrupo80_EstoqueIni"
        Me.txtGrupo80_EstoqueIni.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo80_EstoqueIni.TabIndex = 0
        Me.txtGrupo80_EstoqueIni.Text = "0,00"
        Me.txtGrupo80_EstoqueIni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(22, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(205, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "030 - Receita bruta de vendas e serviços:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(22, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(169, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "020 - Estoque no fim do exercício:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(22, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(182, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "010 - Estoque no início do exercício:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(46, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(353, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "RESUMO DO LIVRO REGISTRO DE INVENTÁRIO E RECEITA BRUTA"
        '
        'tpGrupo81
        '
        Me.tpGrupo81.Controls.Add(Me.GroupBox5)
        Me.tpGrupo81.Controls.Add(Me.GroupBox4)
        Me.tpGrupo81.Controls.Add(Me.GroupBox3)
        Me.tpGrupo81.Controls.Add(Me.Label9)
        Me.tpGrupo81.Location = New System.Drawing.Point(4, 22)
        Me.tpGrupo81.Name = "tpGrupo81"
        Me.tpGrupo81.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGrupo81.Size = New System.Drawing.Size(457, 426)
        Me.tpGrupo81.TabIndex = 1
        Me.tpGrupo81.Text = "Grupo 81"
        Me.tpGrupo81.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtGrupo81_Intangivel)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.txtGrupo81_Diferido)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.txtGrupo81_Imobilizado)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.txtGrupo81_Investimentos)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 266)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(444, 126)
        Me.GroupBox5.TabIndex = 19
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Permanente"
        '
        'txtGrupo81_Intangivel
        '
        Me.txtGrupo81_Intangivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo81_Intangivel.Location = New System.Drawing.Point(268, 97)
        Me.txtGrupo81_Intangivel.MaxLength = 15
        Me.txtGrupo81_Intangivel.Name = "txtGrupo81_Intangivel"
        Me.txtGrupo81_Intangivel.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo81_Intangivel.TabIndex = 13
        Me.txtGrupo81_Intangivel.Text = "0,00"
        Me.txtGrupo81_Intangivel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 97)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(85, 13)
        Me.Label21.TabIndex = 84
        Me.Label21.Text = "159 - Intangível:"
        '
        'txtGrupo81_Diferido
        '
        Me.txtGrupo81_Diferido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo81_Diferido.Location = New System.Drawing.Point(268, 71)
        Me.txtGrupo81_Diferido.MaxLength = 15
        Me.txtGrupo81_Diferido.Name = "txtGrupo81_Diferido"
        Me.txtGrupo81_Diferido.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo81_Diferido.TabIndex = 12
        Me.txtGrupo81_Diferido.Text = "0,00"
        Me.txtGrupo81_Diferido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 71)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(114, 13)
        Me.Label20.TabIndex = 82
        Me.Label20.Text = "157 - Diferido (líquido):"
        '
        'txtGrupo81_Imobilizado
        '
        Me.txtGrupo81_Imobilizado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo81_Imobilizado.Location = New System.Drawing.Point(268, 45)
        Me.txtGrupo81_Imobilizado.MaxLength = 15
        Me.txtGrupo81_Imobilizado.Name = "txtGrupo81_Imobilizado"
        Me.txtGrupo81_Imobilizado.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo81_Imobilizado.TabIndex = 11
        Me.txtGrupo81_Imobilizado.Text = "0,00"
        Me.txtGrupo81_Imobilizado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(6, 45)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(130, 13)
        Me.Label19.TabIndex = 80
        Me.Label19.Text = "155 - Imobilizado (líquido):"
        '
        'txtGrupo81_Investimentos
        '
        Me.txtGrupo81_Investimentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo81_Investimentos.Location = New System.Drawing.Point(268, 19)
        Me.txtGrupo81_Investimentos.MaxLength = 15
        Me.txtGrupo81_Investimentos.Name = "txtGrupo81_Investimentos"
        Me.txtGrupo81_Investimentos.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo81_Investimentos.TabIndex = 10
        Me.txtGrupo81_Investimentos.Text = "0,00"
        Me.txtGrupo81_Investimentos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(102, 13)
        Me.Label18.TabIndex = 78
        Me.Label18.Text = "151 - Investimentos:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtGrupo81_OutrasContasRealizavel)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.txtGrupo81_ContasReceberRealizavel)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 182)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(444, 82)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Realizável a longo prazo"
        '
        'txtGrupo81_OutrasContasRealizavel
        '
        Me.txtGrupo81_OutrasContasRealizavel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo81_OutrasContasRealizavel.Location = New System.Drawing.Point(268, 45)
        Me.txtGrupo81_OutrasContasRealizavel.MaxLength = 15
        Me.txtGrupo81_OutrasContasRealizavel.Name = "txtGrupo81_OutrasContasRealizavel"
        Me.txtGrupo81_OutrasContasRealizavel.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo81_OutrasContasRealizavel.TabIndex = 9
        Me.txtGrupo81_OutrasContasRealizavel.Text = "0,00"
        Me.txtGrupo81_OutrasContasRealizavel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(165, 13)
        Me.Label16.TabIndex = 78
        Me.Label16.Text = "148 - Outras contas do realizável:"
        '
        'txtGrupo81_ContasReceberRealizavel
        '
        Me.txtGrupo81_ContasReceberRealizavel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo81_ContasReceberRealizavel.Location = New System.Drawing.Point(268, 19)
        Me.txtGrupo81_ContasReceberRealizavel.MaxLength = 15
        Me.txtGrupo81_ContasReceberRealizavel.Name = "txtGrupo81_ContasReceberRealizavel"
        Me.txtGrupo81_ContasReceberRealizavel.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo81_ContasReceberRealizavel.TabIndex = 8
        Me.txtGrupo81_ContasReceberRealizavel.Text = "0,00"
        Me.txtGrupo81_ContasReceberRealizavel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(180, 13)
        Me.Label15.TabIndex = 76
        Me.Label15.Text = "131 - Contas a receber do realizável:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtGrupo81_OutrasContas)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.txtGrupo81_OutrosEstoques)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtGrupo81_Estoque)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.txtGrupo81_ContasReceber)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtGrupo81_Disponibilidades)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 30)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(444, 149)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Circulante"
        '
        'txtGrupo81_OutrasContas
        '
        Me.txtGrupo81_OutrasContas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo81_OutrasContas.Location = New System.Drawing.Point(268, 122)
        Me.txtGrupo81_OutrasContas.MaxLength = 15
        Me.txtGrupo81_OutrasContas.Name = "txtGrupo81_OutrasContas"
        Me.txtGrupo81_OutrasContas.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo81_OutrasContas.TabIndex = 7
        Me.txtGrupo81_OutrasContas.Text = "0,00"
        Me.txtGrupo81_OutrasContas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 122)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(193, 13)
        Me.Label14.TabIndex = 82
        Me.Label14.Text = "128 - Outras contas do ativo circulante:"
        '
        'txtGrupo81_OutrosEstoques
        '
        Me.txtGrupo81_OutrosEstoques.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo81_OutrosEstoques.Location = New System.Drawing.Point(268, 96)
        Me.txtGrupo81_OutrosEstoques.MaxLength = 15
        Me.txtGrupo81_OutrosEstoques.Name = "txtGrupo81_OutrosEstoques"
        Me.txtGrupo81_OutrosEstoques.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo81_OutrosEstoques.TabIndex = 6
        Me.txtGrupo81_OutrosEstoques.Text = "0,00"
        Me.txtGrupo81_OutrosEstoques.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 96)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(114, 13)
        Me.Label13.TabIndex = 80
        Me.Label13.Text = "123 - Outros estoques:"
        '
        'txtGrupo81_Estoque
        '
        Me.txtGrupo81_Estoque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo81_Estoque.Location = New System.Drawing.Point(268, 70)
        Me.txtGrupo81_Estoque.MaxLength = 15
        Me.txtGrupo81_Estoque.Name = "txtGrupo81_Estoque"
        Me.txtGrupo81_Estoque.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo81_Estoque.TabIndex = 5
        Me.txtGrupo81_Estoque.Text = "0,00"
        Me.txtGrupo81_Estoque.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(225, 13)
        Me.Label12.TabIndex = 78
        Me.Label12.Text = "121 - Estoque de mercadorias e matéria-prima:"
        '
        'txtGrupo81_ContasReceber
        '
        Me.txtGrupo81_ContasReceber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo81_ContasReceber.Location = New System.Drawing.Point(268, 44)
        Me.txtGrupo81_ContasReceber.MaxLength = 15
        Me.txtGrupo81_ContasReceber.Name = "txtGrupo81_ContasReceber"
        Me.txtGrupo81_ContasReceber.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo81_ContasReceber.TabIndex = 4
        Me.txtGrupo81_ContasReceber.Text = "0,00"
        Me.txtGrupo81_ContasReceber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(182, 13)
        Me.Label11.TabIndex = 76
        Me.Label11.Text = "113 - Contas a receber do circulante:"
        '
        'txtGrupo81_Disponibilidades
        '
        Me.txtGrupo81_Disponibilidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo81_Disponibilidades.Location = New System.Drawing.Point(268, 18)
        Me.txtGrupo81_Disponibilidades.MaxLength = 15
        Me.txtGrupo81_Disponibilidades.Name = "txtGrupo81_Disponibilidades"
        Me.txtGrupo81_Disponibilidades.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo81_Disponibilidades.TabIndex = 3
        Me.txtGrupo81_Disponibilidades.Text = "0,00"
        Me.txtGrupo81_Disponibilidades.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 13)
        Me.Label10.TabIndex = 74
        Me.Label10.Text = "111 - Disponibilidades:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(198, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "ATIVO"
        '
        'tpGrupo82
        '
        Me.tpGrupo82.Controls.Add(Me.GroupBox7)
        Me.tpGrupo82.Controls.Add(Me.GroupBox6)
        Me.tpGrupo82.Controls.Add(Me.Label22)
        Me.tpGrupo82.Location = New System.Drawing.Point(4, 22)
        Me.tpGrupo82.Name = "tpGrupo82"
        Me.tpGrupo82.Size = New System.Drawing.Size(457, 426)
        Me.tpGrupo82.TabIndex = 2
        Me.tpGrupo82.Text = "Grupo 82"
        Me.tpGrupo82.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtGrupo82_OutrasContasPatrimonioNegativo)
        Me.GroupBox7.Controls.Add(Me.Label23)
        Me.GroupBox7.Controls.Add(Me.txtGrupo82_OutrasContasPatrimonio)
        Me.GroupBox7.Controls.Add(Me.Label24)
        Me.GroupBox7.Controls.Add(Me.txtGrupo82_CapitalSocial)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 134)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(444, 100)
        Me.GroupBox7.TabIndex = 19
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Patrimônio líquido"
        '
        'txtGrupo82_OutrasContasPatrimonioNegativo
        '
        Me.txtGrupo82_OutrasContasPatrimonioNegativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo82_OutrasContasPatrimonioNegativo.Location = New System.Drawing.Point(268, 70)
        Me.txtGrupo82_OutrasContasPatrimonioNegativo.MaxLength = 15
        Me.txtGrupo82_OutrasContasPatrimonioNegativo.Name = "txtGrupo82_OutrasContasPatrimonioNegativo"
        Me.txtGrupo82_OutrasContasPatrimonioNegativo.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo82_OutrasContasPatrimonioNegativo.TabIndex = 19
        Me.txtGrupo82_OutrasContasPatrimonioNegativo.Text = "0,00"
        Me.txtGrupo82_OutrasContasPatrimonioNegativo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 70)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(257, 13)
        Me.Label23.TabIndex = 78
        Me.Label23.Text = "279 - Outras contas do patrimônio líquido (valor neg):"
        '
        'txtGrupo82_OutrasContasPatrimonio
        '
        Me.txtGrupo82_OutrasContasPatrimonio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo82_OutrasContasPatrimonio.Location = New System.Drawing.Point(268, 44)
        Me.txtGrupo82_OutrasContasPatrimonio.MaxLength = 15
        Me.txtGrupo82_OutrasContasPatrimonio.Name = "txtGrupo82_OutrasContasPatrimonio"
        Me.txtGrupo82_OutrasContasPatrimonio.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo82_OutrasContasPatrimonio.TabIndex = 18
        Me.txtGrupo82_OutrasContasPatrimonio.Text = "0,00"
        Me.txtGrupo82_OutrasContasPatrimonio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(6, 44)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(204, 13)
        Me.Label24.TabIndex = 76
        Me.Label24.Text = "278 - Outras contas do patrimônio líquido:"
        '
        'txtGrupo82_CapitalSocial
        '
        Me.txtGrupo82_CapitalSocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo82_CapitalSocial.Location = New System.Drawing.Point(268, 18)
        Me.txtGrupo82_CapitalSocial.MaxLength = 15
        Me.txtGrupo82_CapitalSocial.Name = "txtGrupo82_CapitalSocial"
        Me.txtGrupo82_CapitalSocial.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo82_CapitalSocial.TabIndex = 17
        Me.txtGrupo82_CapitalSocial.Text = "0,00"
        Me.txtGrupo82_CapitalSocial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(6, 18)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(99, 13)
        Me.Label28.TabIndex = 74
        Me.Label28.Text = "271 - Capital social:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtGrupo82_OutrasContas)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.txtGrupo82_Emprestimos)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.txtGrupo82_Fornecedores)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 30)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(444, 100)
        Me.GroupBox6.TabIndex = 18
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Circulante"
        '
        'txtGrupo82_OutrasContas
        '
        Me.txtGrupo82_OutrasContas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo82_OutrasContas.Location = New System.Drawing.Point(268, 70)
        Me.txtGrupo82_OutrasContas.MaxLength = 15
        Me.txtGrupo82_OutrasContas.Name = "txtGrupo82_OutrasContas"
        Me.txtGrupo82_OutrasContas.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo82_OutrasContas.TabIndex = 16
        Me.txtGrupo82_OutrasContas.Text = "0,00"
        Me.txtGrupo82_OutrasContas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(6, 70)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(206, 13)
        Me.Label25.TabIndex = 78
        Me.Label25.Text = "215 - Outras contas do passivo circulante:"
        '
        'txtGrupo82_Emprestimos
        '
        Me.txtGrupo82_Emprestimos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo82_Emprestimos.Location = New System.Drawing.Point(268, 44)
        Me.txtGrupo82_Emprestimos.MaxLength = 15
        Me.txtGrupo82_Emprestimos.Name = "txtGrupo82_Emprestimos"
        Me.txtGrupo82_Emprestimos.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo82_Emprestimos.TabIndex = 15
        Me.txtGrupo82_Emprestimos.Text = "0,00"
        Me.txtGrupo82_Emprestimos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(6, 44)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(179, 13)
        Me.Label26.TabIndex = 76
        Me.Label26.Text = "213 - Empréstimos e financiamentos:"
        '
        'txtGrupo82_Fornecedores
        '
        Me.txtGrupo82_Fornecedores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo82_Fornecedores.Location = New System.Drawing.Point(268, 18)
        Me.txtGrupo82_Fornecedores.MaxLength = 15
        Me.txtGrupo82_Fornecedores.Name = "txtGrupo82_Fornecedores"
        Me.txtGrupo82_Fornecedores.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo82_Fornecedores.TabIndex = 14
        Me.txtGrupo82_Fornecedores.Text = "0,00"
        Me.txtGrupo82_Fornecedores.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 18)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(102, 13)
        Me.Label27.TabIndex = 74
        Me.Label27.Text = "211 - Fornecedores:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(198, 14)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 13)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "PASSIVO"
        '
        'tpGrupo83
        '
        Me.tpGrupo83.Controls.Add(Me.GroupBox8)
        Me.tpGrupo83.Controls.Add(Me.Label29)
        Me.tpGrupo83.Location = New System.Drawing.Point(4, 22)
        Me.tpGrupo83.Name = "tpGrupo83"
        Me.tpGrupo83.Size = New System.Drawing.Size(457, 426)
        Me.tpGrupo83.TabIndex = 3
        Me.tpGrupo83.Text = "Grupo 83"
        Me.tpGrupo83.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtGrupo83_LucroExercicio)
        Me.GroupBox8.Controls.Add(Me.Label42)
        Me.GroupBox8.Controls.Add(Me.txtGrupo83_ResultadoAposIR)
        Me.GroupBox8.Controls.Add(Me.Label41)
        Me.GroupBox8.Controls.Add(Me.txtGrupo83_ProvisaoParaIR)
        Me.GroupBox8.Controls.Add(Me.Label40)
        Me.GroupBox8.Controls.Add(Me.txtGrupo83_ReceitasNaoOperacionais)
        Me.GroupBox8.Controls.Add(Me.Label39)
        Me.GroupBox8.Controls.Add(Me.txtGrupo83_ResultadoAntesIR)
        Me.GroupBox8.Controls.Add(Me.Label38)
        Me.GroupBox8.Controls.Add(Me.txtGrupo83_DespesasNaoOperacionais)
        Me.GroupBox8.Controls.Add(Me.Label37)
        Me.GroupBox8.Controls.Add(Me.txtGrupo83_LucroOperacional)
        Me.GroupBox8.Controls.Add(Me.Label36)
        Me.GroupBox8.Controls.Add(Me.txtGrupo83_DespesasOperacionais)
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.Controls.Add(Me.txtGrupo83_LucroBruto)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.txtGrupo83_CustoVendas)
        Me.GroupBox8.Controls.Add(Me.Label33)
        Me.GroupBox8.Controls.Add(Me.txtGrupo83_ReceitaLiquida)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.txtGrupo83_Deducoes)
        Me.GroupBox8.Controls.Add(Me.Label31)
        Me.GroupBox8.Controls.Add(Me.txtGrupo83_ReceitaBruta)
        Me.GroupBox8.Controls.Add(Me.Label32)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 30)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(444, 358)
        Me.GroupBox8.TabIndex = 19
        Me.GroupBox8.TabStop = False
        '
        'txtGrupo83_LucroExercicio
        '
        Me.txtGrupo83_LucroExercicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo83_LucroExercicio.Location = New System.Drawing.Point(268, 330)
        Me.txtGrupo83_LucroExercicio.MaxLength = 15
        Me.txtGrupo83_LucroExercicio.Name = "txtGrupo83_LucroExercicio"
        Me.txtGrupo83_LucroExercicio.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo83_LucroExercicio.TabIndex = 32
        Me.txtGrupo83_LucroExercicio.Text = "0,00"
        Me.txtGrupo83_LucroExercicio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(6, 330)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(126, 13)
        Me.Label42.TabIndex = 98
        Me.Label42.Text = "399 - Lucro do exercício:"
        '
        'txtGrupo83_ResultadoAposIR
        '
        Me.txtGrupo83_ResultadoAposIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo83_ResultadoAposIR.Location = New System.Drawing.Point(268, 304)
        Me.txtGrupo83_ResultadoAposIR.MaxLength = 15
        Me.txtGrupo83_ResultadoAposIR.Name = "txtGrupo83_ResultadoAposIR"
        Me.txtGrupo83_ResultadoAposIR.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo83_ResultadoAposIR.TabIndex = 31
        Me.txtGrupo83_ResultadoAposIR.Text = "0,00"
        Me.txtGrupo83_ResultadoAposIR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(6, 304)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(249, 13)
        Me.Label41.TabIndex = 96
        Me.Label41.Text = "360 - Resultado após o I.R. e a contribuição social:"
        '
        'txtGrupo83_ProvisaoParaIR
        '
        Me.txtGrupo83_ProvisaoParaIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo83_ProvisaoParaIR.Location = New System.Drawing.Point(268, 278)
        Me.txtGrupo83_ProvisaoParaIR.MaxLength = 15
        Me.txtGrupo83_ProvisaoParaIR.Name = "txtGrupo83_ProvisaoParaIR"
        Me.txtGrupo83_ProvisaoParaIR.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo83_ProvisaoParaIR.TabIndex = 30
        Me.txtGrupo83_ProvisaoParaIR.Text = "0,00"
        Me.txtGrupo83_ProvisaoParaIR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(6, 278)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(258, 13)
        Me.Label40.TabIndex = 94
        Me.Label40.Text = "353 - Provisão para o IR e para a contribuição social:"
        '
        'txtGrupo83_ReceitasNaoOperacionais
        '
        Me.txtGrupo83_ReceitasNaoOperacionais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo83_ReceitasNaoOperacionais.Location = New System.Drawing.Point(268, 200)
        Me.txtGrupo83_ReceitasNaoOperacionais.MaxLength = 15
        Me.txtGrupo83_ReceitasNaoOperacionais.Name = "txtGrupo83_ReceitasNaoOperacionais"
        Me.txtGrupo83_ReceitasNaoOperacionais.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo83_ReceitasNaoOperacionais.TabIndex = 27
        Me.txtGrupo83_ReceitasNaoOperacionais.Text = "0,00"
        Me.txtGrupo83_ReceitasNaoOperacionais.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(6, 200)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(163, 13)
        Me.Label39.TabIndex = 92
        Me.Label39.Text = "343 - Receitas não operacionais:"
        '
        'txtGrupo83_ResultadoAntesIR
        '
        Me.txtGrupo83_ResultadoAntesIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo83_ResultadoAntesIR.Location = New System.Drawing.Point(268, 252)
        Me.txtGrupo83_ResultadoAntesIR.MaxLength = 15
        Me.txtGrupo83_ResultadoAntesIR.Name = "txtGrupo83_ResultadoAntesIR"
        Me.txtGrupo83_ResultadoAntesIR.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo83_ResultadoAntesIR.TabIndex = 29
        Me.txtGrupo83_ResultadoAntesIR.Text = "0,00"
        Me.txtGrupo83_ResultadoAntesIR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(6, 252)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(249, 13)
        Me.Label38.TabIndex = 90
        Me.Label38.Text = "350 - Result. antes do I.R. e da contribuição social:"
        '
        'txtGrupo83_DespesasNaoOperacionais
        '
        Me.txtGrupo83_DespesasNaoOperacionais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo83_DespesasNaoOperacionais.Location = New System.Drawing.Point(268, 226)
        Me.txtGrupo83_DespesasNaoOperacionais.MaxLength = 15
        Me.txtGrupo83_DespesasNaoOperacionais.Name = "txtGrupo83_DespesasNaoOperacionais"
        Me.txtGrupo83_DespesasNaoOperacionais.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo83_DespesasNaoOperacionais.TabIndex = 28
        Me.txtGrupo83_DespesasNaoOperacionais.Text = "0,00"
        Me.txtGrupo83_DespesasNaoOperacionais.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(6, 226)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(168, 13)
        Me.Label37.TabIndex = 88
        Me.Label37.Text = "345 - Despesas não operacionais:"
        '
        'txtGrupo83_LucroOperacional
        '
        Me.txtGrupo83_LucroOperacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo83_LucroOperacional.Location = New System.Drawing.Point(268, 174)
        Me.txtGrupo83_LucroOperacional.MaxLength = 15
        Me.txtGrupo83_LucroOperacional.Name = "txtGrupo83_LucroOperacional"
        Me.txtGrupo83_LucroOperacional.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo83_LucroOperacional.TabIndex = 26
        Me.txtGrupo83_LucroOperacional.Text = "0,00"
        Me.txtGrupo83_LucroOperacional.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(6, 174)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(122, 13)
        Me.Label36.TabIndex = 86
        Me.Label36.Text = "340 - Lucro operacional:"
        '
        'txtGrupo83_DespesasOperacionais
        '
        Me.txtGrupo83_DespesasOperacionais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo83_DespesasOperacionais.Location = New System.Drawing.Point(268, 148)
        Me.txtGrupo83_DespesasOperacionais.MaxLength = 15
        Me.txtGrupo83_DespesasOperacionais.Name = "txtGrupo83_DespesasOperacionais"
        Me.txtGrupo83_DespesasOperacionais.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo83_DespesasOperacionais.TabIndex = 25
        Me.txtGrupo83_DespesasOperacionais.Text = "0,00"
        Me.txtGrupo83_DespesasOperacionais.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(6, 148)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(147, 13)
        Me.Label35.TabIndex = 84
        Me.Label35.Text = "335 - Despesas operacionais:"
        '
        'txtGrupo83_LucroBruto
        '
        Me.txtGrupo83_LucroBruto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo83_LucroBruto.Location = New System.Drawing.Point(268, 122)
        Me.txtGrupo83_LucroBruto.MaxLength = 15
        Me.txtGrupo83_LucroBruto.Name = "txtGrupo83_LucroBruto"
        Me.txtGrupo83_LucroBruto.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo83_LucroBruto.TabIndex = 24
        Me.txtGrupo83_LucroBruto.Text = "0,00"
        Me.txtGrupo83_LucroBruto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(6, 122)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(91, 13)
        Me.Label34.TabIndex = 82
        Me.Label34.Text = "330 - Lucro bruto:"
        '
        'txtGrupo83_CustoVendas
        '
        Me.txtGrupo83_CustoVendas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo83_CustoVendas.Location = New System.Drawing.Point(268, 96)
        Me.txtGrupo83_CustoVendas.MaxLength = 15
        Me.txtGrupo83_CustoVendas.Name = "txtGrupo83_CustoVendas"
        Me.txtGrupo83_CustoVendas.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo83_CustoVendas.TabIndex = 23
        Me.txtGrupo83_CustoVendas.Text = "0,00"
        Me.txtGrupo83_CustoVendas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(6, 96)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(223, 13)
        Me.Label33.TabIndex = 80
        Me.Label33.Text = "323 - Custo de vendas ou serviços prestados:"
        '
        'txtGrupo83_ReceitaLiquida
        '
        Me.txtGrupo83_ReceitaLiquida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo83_ReceitaLiquida.Location = New System.Drawing.Point(268, 70)
        Me.txtGrupo83_ReceitaLiquida.MaxLength = 15
        Me.txtGrupo83_ReceitaLiquida.Name = "txtGrupo83_ReceitaLiquida"
        Me.txtGrupo83_ReceitaLiquida.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo83_ReceitaLiquida.TabIndex = 22
        Me.txtGrupo83_ReceitaLiquida.Text = "0,00"
        Me.txtGrupo83_ReceitaLiquida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(6, 70)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(191, 13)
        Me.Label30.TabIndex = 78
        Me.Label30.Text = "320 - Receita líquida vendas/serviços:"
        '
        'txtGrupo83_Deducoes
        '
        Me.txtGrupo83_Deducoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo83_Deducoes.Location = New System.Drawing.Point(268, 44)
        Me.txtGrupo83_Deducoes.MaxLength = 15
        Me.txtGrupo83_Deducoes.Name = "txtGrupo83_Deducoes"
        Me.txtGrupo83_Deducoes.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo83_Deducoes.TabIndex = 21
        Me.txtGrupo83_Deducoes.Text = "0,00"
        Me.txtGrupo83_Deducoes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(6, 44)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(163, 13)
        Me.Label31.TabIndex = 76
        Me.Label31.Text = "311 - Deduções da receita bruta:"
        '
        'txtGrupo83_ReceitaBruta
        '
        Me.txtGrupo83_ReceitaBruta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo83_ReceitaBruta.Location = New System.Drawing.Point(268, 18)
        Me.txtGrupo83_ReceitaBruta.MaxLength = 15
        Me.txtGrupo83_ReceitaBruta.Name = "txtGrupo83_ReceitaBruta"
        Me.txtGrupo83_ReceitaBruta.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo83_ReceitaBruta.TabIndex = 20
        Me.txtGrupo83_ReceitaBruta.Text = "0,00"
        Me.txtGrupo83_ReceitaBruta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(6, 18)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(183, 13)
        Me.Label32.TabIndex = 74
        Me.Label32.Text = "310 - Receita bruta vendas/serviços:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(130, 14)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(185, 13)
        Me.Label29.TabIndex = 18
        Me.Label29.Text = "DEMONSTRAÇÃO DE RESULTADO"
        '
        'tpGrupo84
        '
        Me.tpGrupo84.Controls.Add(Me.GroupBox9)
        Me.tpGrupo84.Controls.Add(Me.Label43)
        Me.tpGrupo84.Location = New System.Drawing.Point(4, 22)
        Me.tpGrupo84.Name = "tpGrupo84"
        Me.tpGrupo84.Size = New System.Drawing.Size(457, 426)
        Me.tpGrupo84.TabIndex = 4
        Me.tpGrupo84.Text = "Grupo 84"
        Me.tpGrupo84.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_Alugueis)
        Me.GroupBox9.Controls.Add(Me.Label58)
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_EnergiaEletrica)
        Me.GroupBox9.Controls.Add(Me.Label57)
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_AguaTelefone)
        Me.GroupBox9.Controls.Add(Me.Label55)
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_Combustiveis)
        Me.GroupBox9.Controls.Add(Me.Label54)
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_OutrasDespesas)
        Me.GroupBox9.Controls.Add(Me.Label53)
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_DespesasFinanceiras)
        Me.GroupBox9.Controls.Add(Me.Label52)
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_ServicosProfissionais)
        Me.GroupBox9.Controls.Add(Me.Label51)
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_FretesCarretos)
        Me.GroupBox9.Controls.Add(Me.Label50)
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_Seguros)
        Me.GroupBox9.Controls.Add(Me.Label49)
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_TributosMunicipais)
        Me.GroupBox9.Controls.Add(Me.Label48)
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_TributosEstaduais)
        Me.GroupBox9.Controls.Add(Me.Label47)
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_TributosFederais)
        Me.GroupBox9.Controls.Add(Me.Label46)
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_EncargosSociais)
        Me.GroupBox9.Controls.Add(Me.Label45)
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_ComissoesSalarios)
        Me.GroupBox9.Controls.Add(Me.Label44)
        Me.GroupBox9.Controls.Add(Me.txtGrupo84_ProLabore)
        Me.GroupBox9.Controls.Add(Me.Label56)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 22)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(444, 398)
        Me.GroupBox9.TabIndex = 20
        Me.GroupBox9.TabStop = False
        '
        'txtGrupo84_Alugueis
        '
        Me.txtGrupo84_Alugueis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_Alugueis.Location = New System.Drawing.Point(268, 244)
        Me.txtGrupo84_Alugueis.MaxLength = 15
        Me.txtGrupo84_Alugueis.Name = "txtGrupo84_Alugueis"
        Me.txtGrupo84_Alugueis.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_Alugueis.TabIndex = 42
        Me.txtGrupo84_Alugueis.Text = "0,00"
        Me.txtGrupo84_Alugueis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(6, 245)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(77, 13)
        Me.Label58.TabIndex = 102
        Me.Label58.Text = "441 - Aluguéis:"
        '
        'txtGrupo84_EnergiaEletrica
        '
        Me.txtGrupo84_EnergiaEletrica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_EnergiaEletrica.Location = New System.Drawing.Point(268, 218)
        Me.txtGrupo84_EnergiaEletrica.MaxLength = 15
        Me.txtGrupo84_EnergiaEletrica.Name = "txtGrupo84_EnergiaEletrica"
        Me.txtGrupo84_EnergiaEletrica.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_EnergiaEletrica.TabIndex = 41
        Me.txtGrupo84_EnergiaEletrica.Text = "0,00"
        Me.txtGrupo84_EnergiaEletrica.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(6, 218)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(110, 13)
        Me.Label57.TabIndex = 100
        Me.Label57.Text = "433 - Energia elétrica:"
        '
        'txtGrupo84_AguaTelefone
        '
        Me.txtGrupo84_AguaTelefone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_AguaTelefone.Location = New System.Drawing.Point(268, 192)
        Me.txtGrupo84_AguaTelefone.MaxLength = 15
        Me.txtGrupo84_AguaTelefone.Name = "txtGrupo84_AguaTelefone"
        Me.txtGrupo84_AguaTelefone.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_AguaTelefone.TabIndex = 40
        Me.txtGrupo84_AguaTelefone.Text = "0,00"
        Me.txtGrupo84_AguaTelefone.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(6, 192)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(112, 13)
        Me.Label55.TabIndex = 98
        Me.Label55.Text = "432 - Água e telefone:"
        '
        'txtGrupo84_Combustiveis
        '
        Me.txtGrupo84_Combustiveis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_Combustiveis.Location = New System.Drawing.Point(268, 166)
        Me.txtGrupo84_Combustiveis.MaxLength = 15
        Me.txtGrupo84_Combustiveis.Name = "txtGrupo84_Combustiveis"
        Me.txtGrupo84_Combustiveis.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_Combustiveis.TabIndex = 39
        Me.txtGrupo84_Combustiveis.Text = "0,00"
        Me.txtGrupo84_Combustiveis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(6, 166)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(169, 13)
        Me.Label54.TabIndex = 96
        Me.Label54.Text = "431 - Combustíveis e lubrificantes:"
        '
        'txtGrupo84_OutrasDespesas
        '
        Me.txtGrupo84_OutrasDespesas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_OutrasDespesas.Location = New System.Drawing.Point(268, 373)
        Me.txtGrupo84_OutrasDespesas.MaxLength = 15
        Me.txtGrupo84_OutrasDespesas.Name = "txtGrupo84_OutrasDespesas"
        Me.txtGrupo84_OutrasDespesas.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_OutrasDespesas.TabIndex = 47
        Me.txtGrupo84_OutrasDespesas.Text = "0,00"
        Me.txtGrupo84_OutrasDespesas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(6, 373)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(116, 13)
        Me.Label53.TabIndex = 94
        Me.Label53.Text = "498 - Outras despesas:"
        '
        'txtGrupo84_DespesasFinanceiras
        '
        Me.txtGrupo84_DespesasFinanceiras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_DespesasFinanceiras.Location = New System.Drawing.Point(268, 347)
        Me.txtGrupo84_DespesasFinanceiras.MaxLength = 15
        Me.txtGrupo84_DespesasFinanceiras.Name = "txtGrupo84_DespesasFinanceiras"
        Me.txtGrupo84_DespesasFinanceiras.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_DespesasFinanceiras.TabIndex = 46
        Me.txtGrupo84_DespesasFinanceiras.Text = "0,00"
        Me.txtGrupo84_DespesasFinanceiras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(6, 347)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(138, 13)
        Me.Label52.TabIndex = 92
        Me.Label52.Text = "461 - Despesas financeiras:"
        '
        'txtGrupo84_ServicosProfissionais
        '
        Me.txtGrupo84_ServicosProfissionais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_ServicosProfissionais.Location = New System.Drawing.Point(268, 321)
        Me.txtGrupo84_ServicosProfissionais.MaxLength = 15
        Me.txtGrupo84_ServicosProfissionais.Name = "txtGrupo84_ServicosProfissionais"
        Me.txtGrupo84_ServicosProfissionais.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_ServicosProfissionais.TabIndex = 45
        Me.txtGrupo84_ServicosProfissionais.Text = "0,00"
        Me.txtGrupo84_ServicosProfissionais.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(6, 321)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(138, 13)
        Me.Label51.TabIndex = 90
        Me.Label51.Text = "451 - Serviços profissionais:"
        '
        'txtGrupo84_FretesCarretos
        '
        Me.txtGrupo84_FretesCarretos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_FretesCarretos.Location = New System.Drawing.Point(268, 295)
        Me.txtGrupo84_FretesCarretos.MaxLength = 15
        Me.txtGrupo84_FretesCarretos.Name = "txtGrupo84_FretesCarretos"
        Me.txtGrupo84_FretesCarretos.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_FretesCarretos.TabIndex = 44
        Me.txtGrupo84_FretesCarretos.Text = "0,00"
        Me.txtGrupo84_FretesCarretos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(6, 295)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(116, 13)
        Me.Label50.TabIndex = 88
        Me.Label50.Text = "443 - Fretes e carretos:"
        '
        'txtGrupo84_Seguros
        '
        Me.txtGrupo84_Seguros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_Seguros.Location = New System.Drawing.Point(268, 269)
        Me.txtGrupo84_Seguros.MaxLength = 15
        Me.txtGrupo84_Seguros.Name = "txtGrupo84_Seguros"
        Me.txtGrupo84_Seguros.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_Seguros.TabIndex = 43
        Me.txtGrupo84_Seguros.Text = "0,00"
        Me.txtGrupo84_Seguros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(6, 271)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(76, 13)
        Me.Label49.TabIndex = 86
        Me.Label49.Text = "442 - Seguros:"
        '
        'txtGrupo84_TributosMunicipais
        '
        Me.txtGrupo84_TributosMunicipais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_TributosMunicipais.Location = New System.Drawing.Point(268, 140)
        Me.txtGrupo84_TributosMunicipais.MaxLength = 15
        Me.txtGrupo84_TributosMunicipais.Name = "txtGrupo84_TributosMunicipais"
        Me.txtGrupo84_TributosMunicipais.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_TributosMunicipais.TabIndex = 38
        Me.txtGrupo84_TributosMunicipais.Text = "0,00"
        Me.txtGrupo84_TributosMunicipais.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(6, 140)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(127, 13)
        Me.Label48.TabIndex = 84
        Me.Label48.Text = "424 - Tributos municipais:"
        '
        'txtGrupo84_TributosEstaduais
        '
        Me.txtGrupo84_TributosEstaduais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_TributosEstaduais.Location = New System.Drawing.Point(268, 114)
        Me.txtGrupo84_TributosEstaduais.MaxLength = 15
        Me.txtGrupo84_TributosEstaduais.Name = "txtGrupo84_TributosEstaduais"
        Me.txtGrupo84_TributosEstaduais.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_TributosEstaduais.TabIndex = 37
        Me.txtGrupo84_TributosEstaduais.Text = "0,00"
        Me.txtGrupo84_TributosEstaduais.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(6, 114)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(123, 13)
        Me.Label47.TabIndex = 82
        Me.Label47.Text = "423 - Tributos estaduais:"
        '
        'txtGrupo84_TributosFederais
        '
        Me.txtGrupo84_TributosFederais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_TributosFederais.Location = New System.Drawing.Point(268, 88)
        Me.txtGrupo84_TributosFederais.MaxLength = 15
        Me.txtGrupo84_TributosFederais.Name = "txtGrupo84_TributosFederais"
        Me.txtGrupo84_TributosFederais.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_TributosFederais.TabIndex = 36
        Me.txtGrupo84_TributosFederais.Text = "0,00"
        Me.txtGrupo84_TributosFederais.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(6, 88)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(115, 13)
        Me.Label46.TabIndex = 80
        Me.Label46.Text = "422 - Tributos federais:"
        '
        'txtGrupo84_EncargosSociais
        '
        Me.txtGrupo84_EncargosSociais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_EncargosSociais.Location = New System.Drawing.Point(268, 62)
        Me.txtGrupo84_EncargosSociais.MaxLength = 15
        Me.txtGrupo84_EncargosSociais.Name = "txtGrupo84_EncargosSociais"
        Me.txtGrupo84_EncargosSociais.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_EncargosSociais.TabIndex = 35
        Me.txtGrupo84_EncargosSociais.Text = "0,00"
        Me.txtGrupo84_EncargosSociais.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(6, 62)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(117, 13)
        Me.Label45.TabIndex = 78
        Me.Label45.Text = "421 - Encargos sociais:"
        '
        'txtGrupo84_ComissoesSalarios
        '
        Me.txtGrupo84_ComissoesSalarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_ComissoesSalarios.Location = New System.Drawing.Point(268, 36)
        Me.txtGrupo84_ComissoesSalarios.MaxLength = 15
        Me.txtGrupo84_ComissoesSalarios.Name = "txtGrupo84_ComissoesSalarios"
        Me.txtGrupo84_ComissoesSalarios.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_ComissoesSalarios.TabIndex = 34
        Me.txtGrupo84_ComissoesSalarios.Text = "0,00"
        Me.txtGrupo84_ComissoesSalarios.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(6, 36)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(184, 13)
        Me.Label44.TabIndex = 76
        Me.Label44.Text = "412 - Comissões, salários, ordenados:"
        '
        'txtGrupo84_ProLabore
        '
        Me.txtGrupo84_ProLabore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo84_ProLabore.Location = New System.Drawing.Point(268, 10)
        Me.txtGrupo84_ProLabore.MaxLength = 15
        Me.txtGrupo84_ProLabore.Name = "txtGrupo84_ProLabore"
        Me.txtGrupo84_ProLabore.Size = New System.Drawing.Size(159, 20)
        Me.txtGrupo84_ProLabore.TabIndex = 33
        Me.txtGrupo84_ProLabore.Text = "0,00"
        Me.txtGrupo84_ProLabore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(6, 13)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(85, 13)
        Me.Label56.TabIndex = 74
        Me.Label56.Text = "411 - Pró-labore:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(139, 8)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(181, 13)
        Me.Label43.TabIndex = 19
        Me.Label43.Text = "DETALHAMENTO DAS DESPESAS"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtCodigoLivro)
        Me.GroupBox1.Controls.Add(Me.txtMesAno)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtNomeContribuinte)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtNumeroInscricao)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(462, 100)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'txtMesAno
        '
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(127, 16)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.ReadOnly = True
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 0
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Período:"
        '
        'txtNomeContribuinte
        '
        Me.txtNomeContribuinte.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtNomeContribuinte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeContribuinte.Location = New System.Drawing.Point(127, 66)
        Me.txtNomeContribuinte.MaxLength = 10
        Me.txtNomeContribuinte.Name = "txtNomeContribuinte"
        Me.txtNomeContribuinte.ReadOnly = True
        Me.txtNomeContribuinte.Size = New System.Drawing.Size(329, 20)
        Me.txtNomeContribuinte.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(14, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Nome do contribuinte:"
        '
        'txtNumeroInscricao
        '
        Me.txtNumeroInscricao.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtNumeroInscricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroInscricao.Location = New System.Drawing.Point(301, 40)
        Me.txtNumeroInscricao.MaxLength = 10
        Me.txtNumeroInscricao.Name = "txtNumeroInscricao"
        Me.txtNumeroInscricao.ReadOnly = True
        Me.txtNumeroInscricao.Size = New System.Drawing.Size(152, 20)
        Me.txtNumeroInscricao.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(191, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Número de Inscrição:"
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(127, 40)
        Me.txtCodigo.MaxLength = 10
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.ReadOnly = True
        Me.txtCodigo.Size = New System.Drawing.Size(60, 20)
        Me.txtCodigo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Código:"
        '
        'txtCodigoLivro
        '
        Me.txtCodigoLivro.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtCodigoLivro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoLivro.Location = New System.Drawing.Point(194, 16)
        Me.txtCodigoLivro.MaxLength = 10
        Me.txtCodigoLivro.Name = "txtCodigoLivro"
        Me.txtCodigoLivro.ReadOnly = True
        Me.txtCodigoLivro.Size = New System.Drawing.Size(60, 20)
        Me.txtCodigoLivro.TabIndex = 15
        Me.txtCodigoLivro.Visible = False
        '
        'frmCadastroDimeLivroInventario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(489, 623)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tcGrupo80)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCadastroDimeLivroInventario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Resumo do Livro Registro de Inventário e Receita Bruta"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.tcGrupo80.ResumeLayout(False)
        Me.tpGrupo80.ResumeLayout(False)
        Me.tpGrupo80.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tpGrupo81.ResumeLayout(False)
        Me.tpGrupo81.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tpGrupo82.ResumeLayout(False)
        Me.tpGrupo82.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.tpGrupo83.ResumeLayout(False)
        Me.tpGrupo83.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.tpGrupo84.ResumeLayout(False)
        Me.tpGrupo84.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
