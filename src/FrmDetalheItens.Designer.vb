<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDetalheItens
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
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSequencia = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtOrigem = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtQuantidade = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSiglaUnidade = New System.Windows.Forms.TextBox()
        Me.txtDescricaoUnidade = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtValorContabil = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSintegra = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_icms_descricao = New System.Windows.Forms.TextBox()
        Me.txt_icms_codigo = New System.Windows.Forms.TextBox()
        Me.txt_pis_descricao = New System.Windows.Forms.TextBox()
        Me.txt_pis_codigo = New System.Windows.Forms.TextBox()
        Me.txt_cofins_descricao = New System.Windows.Forms.TextBox()
        Me.txt_cofins_codigo = New System.Windows.Forms.TextBox()
        Me.txtBaseICMS = New System.Windows.Forms.TextBox()
        Me.txtAliquotaICMS = New System.Windows.Forms.TextBox()
        Me.txtImpostoICMS = New System.Windows.Forms.TextBox()
        Me.txtImpostoPIS = New System.Windows.Forms.TextBox()
        Me.txtAliquotaPIS = New System.Windows.Forms.TextBox()
        Me.txtBasePIS = New System.Windows.Forms.TextBox()
        Me.txtImpostoCOFINS = New System.Windows.Forms.TextBox()
        Me.txtAliquotaCOFINS = New System.Windows.Forms.TextBox()
        Me.txtBaseCOFINS = New System.Windows.Forms.TextBox()
        Me.txtIsentoICMS = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtOutrasICMS = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtImpostoIPI = New System.Windows.Forms.TextBox()
        Me.txtAliquotaIPI = New System.Windows.Forms.TextBox()
        Me.txtBaseIPI = New System.Windows.Forms.TextBox()
        Me.txt_ipi_descricao = New System.Windows.Forms.TextBox()
        Me.txt_ipi_codigo = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEnquadIPI = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblCodigoNota = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtNatReeita = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtContaContabil = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(894, 54)
        Me.tsMenuPrincipal.TabIndex = 146
        Me.tsMenuPrincipal.Text = "ToolStrip1"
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 158
        Me.Label2.Text = "Sequência:"
        '
        'txtSequencia
        '
        Me.txtSequencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSequencia.Location = New System.Drawing.Point(79, 63)
        Me.txtSequencia.MaxLength = 200
        Me.txtSequencia.Name = "txtSequencia"
        Me.txtSequencia.ReadOnly = True
        Me.txtSequencia.Size = New System.Drawing.Size(46, 20)
        Me.txtSequencia.TabIndex = 157
        Me.txtSequencia.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(146, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 160
        Me.Label1.Text = "Origem:"
        '
        'txtOrigem
        '
        Me.txtOrigem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrigem.Location = New System.Drawing.Point(195, 63)
        Me.txtOrigem.MaxLength = 200
        Me.txtOrigem.Name = "txtOrigem"
        Me.txtOrigem.ReadOnly = True
        Me.txtOrigem.Size = New System.Drawing.Size(93, 20)
        Me.txtOrigem.TabIndex = 159
        Me.txtOrigem.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(312, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 162
        Me.Label4.Text = "Código:"
        '
        'txtDescricao
        '
        Me.txtDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricao.Location = New System.Drawing.Point(361, 63)
        Me.txtDescricao.MaxLength = 200
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.ReadOnly = True
        Me.txtDescricao.Size = New System.Drawing.Size(130, 20)
        Me.txtDescricao.TabIndex = 161
        Me.txtDescricao.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 164
        Me.Label3.Text = "Quantidade:"
        '
        'txtQuantidade
        '
        Me.txtQuantidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantidade.Location = New System.Drawing.Point(79, 100)
        Me.txtQuantidade.MaxLength = 200
        Me.txtQuantidade.Name = "txtQuantidade"
        Me.txtQuantidade.ReadOnly = True
        Me.txtQuantidade.Size = New System.Drawing.Size(46, 20)
        Me.txtQuantidade.TabIndex = 163
        Me.txtQuantidade.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(144, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 166
        Me.Label5.Text = "Unidade:"
        '
        'txtSiglaUnidade
        '
        Me.txtSiglaUnidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSiglaUnidade.Location = New System.Drawing.Point(195, 100)
        Me.txtSiglaUnidade.MaxLength = 200
        Me.txtSiglaUnidade.Name = "txtSiglaUnidade"
        Me.txtSiglaUnidade.ReadOnly = True
        Me.txtSiglaUnidade.Size = New System.Drawing.Size(49, 20)
        Me.txtSiglaUnidade.TabIndex = 165
        Me.txtSiglaUnidade.TabStop = False
        '
        'txtDescricaoUnidade
        '
        Me.txtDescricaoUnidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoUnidade.Location = New System.Drawing.Point(250, 100)
        Me.txtDescricaoUnidade.MaxLength = 200
        Me.txtDescricaoUnidade.Name = "txtDescricaoUnidade"
        Me.txtDescricaoUnidade.ReadOnly = True
        Me.txtDescricaoUnidade.Size = New System.Drawing.Size(241, 20)
        Me.txtDescricaoUnidade.TabIndex = 167
        Me.txtDescricaoUnidade.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(508, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 169
        Me.Label6.Text = "Valor Contábil:"
        '
        'txtValorContabil
        '
        Me.txtValorContabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorContabil.Location = New System.Drawing.Point(586, 99)
        Me.txtValorContabil.MaxLength = 200
        Me.txtValorContabil.Name = "txtValorContabil"
        Me.txtValorContabil.ReadOnly = True
        Me.txtValorContabil.Size = New System.Drawing.Size(118, 20)
        Me.txtValorContabil.TabIndex = 168
        Me.txtValorContabil.TabStop = False
        Me.txtValorContabil.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(508, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 171
        Me.Label7.Text = "Sintegra:"
        '
        'txtSintegra
        '
        Me.txtSintegra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSintegra.Location = New System.Drawing.Point(557, 63)
        Me.txtSintegra.MaxLength = 200
        Me.txtSintegra.Name = "txtSintegra"
        Me.txtSintegra.ReadOnly = True
        Me.txtSintegra.Size = New System.Drawing.Size(130, 20)
        Me.txtSintegra.TabIndex = 170
        Me.txtSintegra.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtEnquadIPI)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtImpostoIPI)
        Me.GroupBox1.Controls.Add(Me.txtAliquotaIPI)
        Me.GroupBox1.Controls.Add(Me.txtBaseIPI)
        Me.GroupBox1.Controls.Add(Me.txt_ipi_descricao)
        Me.GroupBox1.Controls.Add(Me.txt_ipi_codigo)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtOutrasICMS)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtIsentoICMS)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtImpostoCOFINS)
        Me.GroupBox1.Controls.Add(Me.txtAliquotaCOFINS)
        Me.GroupBox1.Controls.Add(Me.txtBaseCOFINS)
        Me.GroupBox1.Controls.Add(Me.txtImpostoPIS)
        Me.GroupBox1.Controls.Add(Me.txtAliquotaPIS)
        Me.GroupBox1.Controls.Add(Me.txtBasePIS)
        Me.GroupBox1.Controls.Add(Me.txtImpostoICMS)
        Me.GroupBox1.Controls.Add(Me.txtAliquotaICMS)
        Me.GroupBox1.Controls.Add(Me.txtBaseICMS)
        Me.GroupBox1.Controls.Add(Me.txt_cofins_descricao)
        Me.GroupBox1.Controls.Add(Me.txt_cofins_codigo)
        Me.GroupBox1.Controls.Add(Me.txt_pis_descricao)
        Me.GroupBox1.Controls.Add(Me.txt_pis_codigo)
        Me.GroupBox1.Controls.Add(Me.txt_icms_descricao)
        Me.GroupBox1.Controls.Add(Me.txt_icms_codigo)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 136)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(878, 172)
        Me.GroupBox1.TabIndex = 172
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Situação Tributária"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 172
        Me.Label8.Text = "PIS:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 173
        Me.Label9.Text = "ICMS:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 90)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 174
        Me.Label10.Text = "COFINS:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(624, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 13)
        Me.Label14.TabIndex = 178
        Me.Label14.Text = "Base Cálculo"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(722, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 179
        Me.Label15.Text = "Aliquota"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(795, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 13)
        Me.Label16.TabIndex = 180
        Me.Label16.Text = "Valor Imposto"
        '
        'txt_icms_descricao
        '
        Me.txt_icms_descricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_icms_descricao.Location = New System.Drawing.Point(117, 34)
        Me.txt_icms_descricao.MaxLength = 200
        Me.txt_icms_descricao.Name = "txt_icms_descricao"
        Me.txt_icms_descricao.ReadOnly = True
        Me.txt_icms_descricao.Size = New System.Drawing.Size(497, 20)
        Me.txt_icms_descricao.TabIndex = 182
        Me.txt_icms_descricao.TabStop = False
        '
        'txt_icms_codigo
        '
        Me.txt_icms_codigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_icms_codigo.Location = New System.Drawing.Point(62, 34)
        Me.txt_icms_codigo.MaxLength = 200
        Me.txt_icms_codigo.Name = "txt_icms_codigo"
        Me.txt_icms_codigo.ReadOnly = True
        Me.txt_icms_codigo.Size = New System.Drawing.Size(49, 20)
        Me.txt_icms_codigo.TabIndex = 181
        Me.txt_icms_codigo.TabStop = False
        '
        'txt_pis_descricao
        '
        Me.txt_pis_descricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_pis_descricao.Location = New System.Drawing.Point(117, 61)
        Me.txt_pis_descricao.MaxLength = 200
        Me.txt_pis_descricao.Name = "txt_pis_descricao"
        Me.txt_pis_descricao.ReadOnly = True
        Me.txt_pis_descricao.Size = New System.Drawing.Size(497, 20)
        Me.txt_pis_descricao.TabIndex = 184
        Me.txt_pis_descricao.TabStop = False
        '
        'txt_pis_codigo
        '
        Me.txt_pis_codigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_pis_codigo.Location = New System.Drawing.Point(62, 60)
        Me.txt_pis_codigo.MaxLength = 200
        Me.txt_pis_codigo.Name = "txt_pis_codigo"
        Me.txt_pis_codigo.ReadOnly = True
        Me.txt_pis_codigo.Size = New System.Drawing.Size(49, 20)
        Me.txt_pis_codigo.TabIndex = 183
        Me.txt_pis_codigo.TabStop = False
        '
        'txt_cofins_descricao
        '
        Me.txt_cofins_descricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_cofins_descricao.Location = New System.Drawing.Point(118, 87)
        Me.txt_cofins_descricao.MaxLength = 200
        Me.txt_cofins_descricao.Name = "txt_cofins_descricao"
        Me.txt_cofins_descricao.ReadOnly = True
        Me.txt_cofins_descricao.Size = New System.Drawing.Size(496, 20)
        Me.txt_cofins_descricao.TabIndex = 186
        Me.txt_cofins_descricao.TabStop = False
        '
        'txt_cofins_codigo
        '
        Me.txt_cofins_codigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_cofins_codigo.Location = New System.Drawing.Point(63, 87)
        Me.txt_cofins_codigo.MaxLength = 200
        Me.txt_cofins_codigo.Name = "txt_cofins_codigo"
        Me.txt_cofins_codigo.ReadOnly = True
        Me.txt_cofins_codigo.Size = New System.Drawing.Size(49, 20)
        Me.txt_cofins_codigo.TabIndex = 185
        Me.txt_cofins_codigo.TabStop = False
        '
        'txtBaseICMS
        '
        Me.txtBaseICMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseICMS.Location = New System.Drawing.Point(620, 34)
        Me.txtBaseICMS.MaxLength = 200
        Me.txtBaseICMS.Name = "txtBaseICMS"
        Me.txtBaseICMS.ReadOnly = True
        Me.txtBaseICMS.Size = New System.Drawing.Size(79, 20)
        Me.txtBaseICMS.TabIndex = 187
        Me.txtBaseICMS.TabStop = False
        Me.txtBaseICMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAliquotaICMS
        '
        Me.txtAliquotaICMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliquotaICMS.Location = New System.Drawing.Point(705, 34)
        Me.txtAliquotaICMS.MaxLength = 200
        Me.txtAliquotaICMS.Name = "txtAliquotaICMS"
        Me.txtAliquotaICMS.ReadOnly = True
        Me.txtAliquotaICMS.Size = New System.Drawing.Size(79, 20)
        Me.txtAliquotaICMS.TabIndex = 188
        Me.txtAliquotaICMS.TabStop = False
        Me.txtAliquotaICMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtImpostoICMS
        '
        Me.txtImpostoICMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImpostoICMS.Location = New System.Drawing.Point(790, 34)
        Me.txtImpostoICMS.MaxLength = 200
        Me.txtImpostoICMS.Name = "txtImpostoICMS"
        Me.txtImpostoICMS.ReadOnly = True
        Me.txtImpostoICMS.Size = New System.Drawing.Size(79, 20)
        Me.txtImpostoICMS.TabIndex = 189
        Me.txtImpostoICMS.TabStop = False
        Me.txtImpostoICMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtImpostoPIS
        '
        Me.txtImpostoPIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImpostoPIS.Location = New System.Drawing.Point(790, 61)
        Me.txtImpostoPIS.MaxLength = 200
        Me.txtImpostoPIS.Name = "txtImpostoPIS"
        Me.txtImpostoPIS.ReadOnly = True
        Me.txtImpostoPIS.Size = New System.Drawing.Size(79, 20)
        Me.txtImpostoPIS.TabIndex = 192
        Me.txtImpostoPIS.TabStop = False
        Me.txtImpostoPIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAliquotaPIS
        '
        Me.txtAliquotaPIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliquotaPIS.Location = New System.Drawing.Point(705, 61)
        Me.txtAliquotaPIS.MaxLength = 200
        Me.txtAliquotaPIS.Name = "txtAliquotaPIS"
        Me.txtAliquotaPIS.ReadOnly = True
        Me.txtAliquotaPIS.Size = New System.Drawing.Size(79, 20)
        Me.txtAliquotaPIS.TabIndex = 191
        Me.txtAliquotaPIS.TabStop = False
        Me.txtAliquotaPIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBasePIS
        '
        Me.txtBasePIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBasePIS.Location = New System.Drawing.Point(620, 61)
        Me.txtBasePIS.MaxLength = 200
        Me.txtBasePIS.Name = "txtBasePIS"
        Me.txtBasePIS.ReadOnly = True
        Me.txtBasePIS.Size = New System.Drawing.Size(79, 20)
        Me.txtBasePIS.TabIndex = 190
        Me.txtBasePIS.TabStop = False
        Me.txtBasePIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtImpostoCOFINS
        '
        Me.txtImpostoCOFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImpostoCOFINS.Location = New System.Drawing.Point(791, 87)
        Me.txtImpostoCOFINS.MaxLength = 200
        Me.txtImpostoCOFINS.Name = "txtImpostoCOFINS"
        Me.txtImpostoCOFINS.ReadOnly = True
        Me.txtImpostoCOFINS.Size = New System.Drawing.Size(79, 20)
        Me.txtImpostoCOFINS.TabIndex = 195
        Me.txtImpostoCOFINS.TabStop = False
        Me.txtImpostoCOFINS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAliquotaCOFINS
        '
        Me.txtAliquotaCOFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliquotaCOFINS.Location = New System.Drawing.Point(706, 87)
        Me.txtAliquotaCOFINS.MaxLength = 200
        Me.txtAliquotaCOFINS.Name = "txtAliquotaCOFINS"
        Me.txtAliquotaCOFINS.ReadOnly = True
        Me.txtAliquotaCOFINS.Size = New System.Drawing.Size(79, 20)
        Me.txtAliquotaCOFINS.TabIndex = 194
        Me.txtAliquotaCOFINS.TabStop = False
        Me.txtAliquotaCOFINS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBaseCOFINS
        '
        Me.txtBaseCOFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseCOFINS.Location = New System.Drawing.Point(621, 87)
        Me.txtBaseCOFINS.MaxLength = 200
        Me.txtBaseCOFINS.Name = "txtBaseCOFINS"
        Me.txtBaseCOFINS.ReadOnly = True
        Me.txtBaseCOFINS.Size = New System.Drawing.Size(79, 20)
        Me.txtBaseCOFINS.TabIndex = 193
        Me.txtBaseCOFINS.TabStop = False
        Me.txtBaseCOFINS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIsentoICMS
        '
        Me.txtIsentoICMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIsentoICMS.Location = New System.Drawing.Point(242, 140)
        Me.txtIsentoICMS.MaxLength = 200
        Me.txtIsentoICMS.Name = "txtIsentoICMS"
        Me.txtIsentoICMS.ReadOnly = True
        Me.txtIsentoICMS.Size = New System.Drawing.Size(79, 20)
        Me.txtIsentoICMS.TabIndex = 197
        Me.txtIsentoICMS.TabStop = False
        Me.txtIsentoICMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(168, 144)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 13)
        Me.Label11.TabIndex = 196
        Me.Label11.Text = "ICMS Isento:"
        '
        'txtOutrasICMS
        '
        Me.txtOutrasICMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutrasICMS.Location = New System.Drawing.Point(400, 140)
        Me.txtOutrasICMS.MaxLength = 200
        Me.txtOutrasICMS.Name = "txtOutrasICMS"
        Me.txtOutrasICMS.ReadOnly = True
        Me.txtOutrasICMS.Size = New System.Drawing.Size(79, 20)
        Me.txtOutrasICMS.TabIndex = 199
        Me.txtOutrasICMS.TabStop = False
        Me.txtOutrasICMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(327, 144)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.TabIndex = 198
        Me.Label12.Text = "ICMS Outras:"
        '
        'txtImpostoIPI
        '
        Me.txtImpostoIPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImpostoIPI.Location = New System.Drawing.Point(792, 112)
        Me.txtImpostoIPI.MaxLength = 200
        Me.txtImpostoIPI.Name = "txtImpostoIPI"
        Me.txtImpostoIPI.ReadOnly = True
        Me.txtImpostoIPI.Size = New System.Drawing.Size(79, 20)
        Me.txtImpostoIPI.TabIndex = 205
        Me.txtImpostoIPI.TabStop = False
        Me.txtImpostoIPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAliquotaIPI
        '
        Me.txtAliquotaIPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliquotaIPI.Location = New System.Drawing.Point(707, 112)
        Me.txtAliquotaIPI.MaxLength = 200
        Me.txtAliquotaIPI.Name = "txtAliquotaIPI"
        Me.txtAliquotaIPI.ReadOnly = True
        Me.txtAliquotaIPI.Size = New System.Drawing.Size(79, 20)
        Me.txtAliquotaIPI.TabIndex = 204
        Me.txtAliquotaIPI.TabStop = False
        Me.txtAliquotaIPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBaseIPI
        '
        Me.txtBaseIPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseIPI.Location = New System.Drawing.Point(622, 112)
        Me.txtBaseIPI.MaxLength = 200
        Me.txtBaseIPI.Name = "txtBaseIPI"
        Me.txtBaseIPI.ReadOnly = True
        Me.txtBaseIPI.Size = New System.Drawing.Size(79, 20)
        Me.txtBaseIPI.TabIndex = 203
        Me.txtBaseIPI.TabStop = False
        Me.txtBaseIPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_ipi_descricao
        '
        Me.txt_ipi_descricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ipi_descricao.Location = New System.Drawing.Point(119, 112)
        Me.txt_ipi_descricao.MaxLength = 200
        Me.txt_ipi_descricao.Name = "txt_ipi_descricao"
        Me.txt_ipi_descricao.ReadOnly = True
        Me.txt_ipi_descricao.Size = New System.Drawing.Size(496, 20)
        Me.txt_ipi_descricao.TabIndex = 202
        Me.txt_ipi_descricao.TabStop = False
        '
        'txt_ipi_codigo
        '
        Me.txt_ipi_codigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ipi_codigo.Location = New System.Drawing.Point(64, 112)
        Me.txt_ipi_codigo.MaxLength = 200
        Me.txt_ipi_codigo.Name = "txt_ipi_codigo"
        Me.txt_ipi_codigo.ReadOnly = True
        Me.txt_ipi_codigo.Size = New System.Drawing.Size(49, 20)
        Me.txt_ipi_codigo.TabIndex = 201
        Me.txt_ipi_codigo.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(9, 115)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(23, 13)
        Me.Label13.TabIndex = 200
        Me.Label13.Text = "IPI:"
        '
        'txtEnquadIPI
        '
        Me.txtEnquadIPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEnquadIPI.Location = New System.Drawing.Point(82, 140)
        Me.txtEnquadIPI.MaxLength = 200
        Me.txtEnquadIPI.Name = "txtEnquadIPI"
        Me.txtEnquadIPI.ReadOnly = True
        Me.txtEnquadIPI.Size = New System.Drawing.Size(79, 20)
        Me.txtEnquadIPI.TabIndex = 207
        Me.txtEnquadIPI.TabStop = False
        Me.txtEnquadIPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(9, 144)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 13)
        Me.Label17.TabIndex = 206
        Me.Label17.Text = "Enquad. IPI:"
        '
        'lblCodigoNota
        '
        Me.lblCodigoNota.AutoSize = True
        Me.lblCodigoNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodigoNota.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCodigoNota.Location = New System.Drawing.Point(786, 67)
        Me.lblCodigoNota.Name = "lblCodigoNota"
        Me.lblCodigoNota.Size = New System.Drawing.Size(97, 13)
        Me.lblCodigoNota.TabIndex = 174
        Me.lblCodigoNota.Text = "NumeroCodigo :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(752, 67)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 13)
        Me.Label18.TabIndex = 173
        Me.Label18.Text = "Nota :"
        '
        'txtNatReeita
        '
        Me.txtNatReeita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatReeita.Location = New System.Drawing.Point(245, 318)
        Me.txtNatReeita.MaxLength = 200
        Me.txtNatReeita.Name = "txtNatReeita"
        Me.txtNatReeita.ReadOnly = True
        Me.txtNatReeita.Size = New System.Drawing.Size(79, 20)
        Me.txtNatReeita.TabIndex = 203
        Me.txtNatReeita.TabStop = False
        Me.txtNatReeita.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(172, 322)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 13)
        Me.Label19.TabIndex = 202
        Me.Label19.Text = "Nat. Receita:"
        '
        'txtContaContabil
        '
        Me.txtContaContabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaContabil.Location = New System.Drawing.Point(87, 318)
        Me.txtContaContabil.MaxLength = 200
        Me.txtContaContabil.Name = "txtContaContabil"
        Me.txtContaContabil.ReadOnly = True
        Me.txtContaContabil.Size = New System.Drawing.Size(79, 20)
        Me.txtContaContabil.TabIndex = 201
        Me.txtContaContabil.TabStop = False
        Me.txtContaContabil.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(5, 322)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(79, 13)
        Me.Label20.TabIndex = 200
        Me.Label20.Text = "Conta Contábil:"
        '
        'FrmDetalheItens
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 490)
        Me.Controls.Add(Me.txtNatReeita)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtContaContabil)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.lblCodigoNota)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtSintegra)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtValorContabil)
        Me.Controls.Add(Me.txtDescricaoUnidade)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSiglaUnidade)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtQuantidade)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDescricao)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtOrigem)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSequencia)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDetalheItens"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Detalhe Itens"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSequencia As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtOrigem As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtQuantidade As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSiglaUnidade As System.Windows.Forms.TextBox
    Friend WithEvents txtDescricaoUnidade As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtValorContabil As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSintegra As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_icms_descricao As System.Windows.Forms.TextBox
    Friend WithEvents txt_icms_codigo As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_pis_descricao As System.Windows.Forms.TextBox
    Friend WithEvents txt_pis_codigo As System.Windows.Forms.TextBox
    Friend WithEvents txt_cofins_descricao As System.Windows.Forms.TextBox
    Friend WithEvents txt_cofins_codigo As System.Windows.Forms.TextBox
    Friend WithEvents txtImpostoCOFINS As System.Windows.Forms.TextBox
    Friend WithEvents txtAliquotaCOFINS As System.Windows.Forms.TextBox
    Friend WithEvents txtBaseCOFINS As System.Windows.Forms.TextBox
    Friend WithEvents txtImpostoPIS As System.Windows.Forms.TextBox
    Friend WithEvents txtAliquotaPIS As System.Windows.Forms.TextBox
    Friend WithEvents txtBasePIS As System.Windows.Forms.TextBox
    Friend WithEvents txtImpostoICMS As System.Windows.Forms.TextBox
    Friend WithEvents txtAliquotaICMS As System.Windows.Forms.TextBox
    Friend WithEvents txtBaseICMS As System.Windows.Forms.TextBox
    Friend WithEvents txtOutrasICMS As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtIsentoICMS As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtImpostoIPI As System.Windows.Forms.TextBox
    Friend WithEvents txtAliquotaIPI As System.Windows.Forms.TextBox
    Friend WithEvents txtBaseIPI As System.Windows.Forms.TextBox
    Friend WithEvents txt_ipi_descricao As System.Windows.Forms.TextBox
    Friend WithEvents txt_ipi_codigo As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEnquadIPI As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblCodigoNota As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtNatReeita As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtContaContabil As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
