<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConsultaIPIFaturas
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
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btImportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblTotalBlocos = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.dgvBlocoC500 = New System.Windows.Forms.DataGridView()
        Me.fatura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorFatura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ibge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.zona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.livro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.conta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataEmissao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.situacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.classeFaturada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.icms_fx01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.baseIcmsFx01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorICMSfx01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.icms_fx02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.baseIcmsFx02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorIcmsFx02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cofins = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.basePIS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorPIS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorCofins = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.icms_st = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.baseIcmsSt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorIcmsST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.diferido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.receitaFinanceira = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.servicoTaxado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.eusd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.encargos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.convenio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chavenf3e = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsMenuPrincipal.SuspendLayout()
        CType(Me.dgvBlocoC500, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tsMenuPrincipal.TabIndex = 151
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
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Blue
        Me.lblTotal.Location = New System.Drawing.Point(98, 525)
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
        Me.lblTotalBlocos.Location = New System.Drawing.Point(12, 525)
        Me.lblTotalBlocos.Name = "lblTotalBlocos"
        Me.lblTotalBlocos.Size = New System.Drawing.Size(80, 13)
        Me.lblTotalBlocos.TabIndex = 185
        Me.lblTotalBlocos.Text = "Total de Notas:"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 188
        Me.Label1.Text = "Competência:"
        '
        'txtMesAno
        '
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(90, 69)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 1
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'dgvBlocoC500
        '
        Me.dgvBlocoC500.AllowUserToAddRows = False
        Me.dgvBlocoC500.AllowUserToDeleteRows = False
        Me.dgvBlocoC500.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocoC500.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fatura, Me.valorFatura, Me.grupo, Me.uf, Me.ibge, Me.zona, Me.livro, Me.conta, Me.dataEmissao, Me.situacao, Me.classeFaturada, Me.icms_fx01, Me.baseIcmsFx01, Me.valorICMSfx01, Me.icms_fx02, Me.baseIcmsFx02, Me.valorIcmsFx02, Me.pis, Me.cofins, Me.basePIS, Me.valorPIS, Me.valorCofins, Me.icms_st, Me.baseIcmsSt, Me.valorIcmsST, Me.diferido, Me.receitaFinanceira, Me.servicoTaxado, Me.eusd, Me.encargos, Me.convenio, Me.chavenf3e})
        Me.dgvBlocoC500.Location = New System.Drawing.Point(12, 104)
        Me.dgvBlocoC500.Name = "dgvBlocoC500"
        Me.dgvBlocoC500.ReadOnly = True
        Me.dgvBlocoC500.Size = New System.Drawing.Size(1024, 399)
        Me.dgvBlocoC500.TabIndex = 192
        '
        'fatura
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.fatura.DefaultCellStyle = DataGridViewCellStyle37
        Me.fatura.HeaderText = "Fatura"
        Me.fatura.Name = "fatura"
        Me.fatura.ReadOnly = True
        '
        'valorFatura
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorFatura.DefaultCellStyle = DataGridViewCellStyle38
        Me.valorFatura.HeaderText = "Valor Fatura"
        Me.valorFatura.Name = "valorFatura"
        Me.valorFatura.ReadOnly = True
        Me.valorFatura.Width = 120
        '
        'grupo
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.grupo.DefaultCellStyle = DataGridViewCellStyle39
        Me.grupo.HeaderText = "Grupo"
        Me.grupo.Name = "grupo"
        Me.grupo.ReadOnly = True
        Me.grupo.Width = 50
        '
        'uf
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.uf.DefaultCellStyle = DataGridViewCellStyle40
        Me.uf.HeaderText = "UF"
        Me.uf.Name = "uf"
        Me.uf.ReadOnly = True
        Me.uf.Width = 50
        '
        'ibge
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ibge.DefaultCellStyle = DataGridViewCellStyle41
        Me.ibge.HeaderText = "IBGE"
        Me.ibge.Name = "ibge"
        Me.ibge.ReadOnly = True
        Me.ibge.Width = 70
        '
        'zona
        '
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.zona.DefaultCellStyle = DataGridViewCellStyle42
        Me.zona.HeaderText = "Zona"
        Me.zona.Name = "zona"
        Me.zona.ReadOnly = True
        Me.zona.Width = 60
        '
        'livro
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.livro.DefaultCellStyle = DataGridViewCellStyle43
        Me.livro.HeaderText = "Livro"
        Me.livro.Name = "livro"
        Me.livro.ReadOnly = True
        Me.livro.Width = 60
        '
        'conta
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.conta.DefaultCellStyle = DataGridViewCellStyle44
        Me.conta.HeaderText = "Conta"
        Me.conta.Name = "conta"
        Me.conta.ReadOnly = True
        Me.conta.Width = 60
        '
        'dataEmissao
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.dataEmissao.DefaultCellStyle = DataGridViewCellStyle45
        Me.dataEmissao.HeaderText = "Data Emissão"
        Me.dataEmissao.Name = "dataEmissao"
        Me.dataEmissao.ReadOnly = True
        '
        'situacao
        '
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.situacao.DefaultCellStyle = DataGridViewCellStyle46
        Me.situacao.HeaderText = "Situação"
        Me.situacao.Name = "situacao"
        Me.situacao.ReadOnly = True
        Me.situacao.Width = 60
        '
        'classeFaturada
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.classeFaturada.DefaultCellStyle = DataGridViewCellStyle47
        Me.classeFaturada.HeaderText = "Classe Faturada"
        Me.classeFaturada.Name = "classeFaturada"
        Me.classeFaturada.ReadOnly = True
        Me.classeFaturada.Width = 250
        '
        'icms_fx01
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.icms_fx01.DefaultCellStyle = DataGridViewCellStyle48
        Me.icms_fx01.HeaderText = "% ICMS fx01"
        Me.icms_fx01.Name = "icms_fx01"
        Me.icms_fx01.ReadOnly = True
        Me.icms_fx01.Width = 80
        '
        'baseIcmsFx01
        '
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.baseIcmsFx01.DefaultCellStyle = DataGridViewCellStyle49
        Me.baseIcmsFx01.HeaderText = "Base ICMS fx01"
        Me.baseIcmsFx01.Name = "baseIcmsFx01"
        Me.baseIcmsFx01.ReadOnly = True
        Me.baseIcmsFx01.Width = 80
        '
        'valorICMSfx01
        '
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorICMSfx01.DefaultCellStyle = DataGridViewCellStyle50
        Me.valorICMSfx01.HeaderText = "Valor ICMS fx01"
        Me.valorICMSfx01.Name = "valorICMSfx01"
        Me.valorICMSfx01.ReadOnly = True
        '
        'icms_fx02
        '
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.icms_fx02.DefaultCellStyle = DataGridViewCellStyle51
        Me.icms_fx02.HeaderText = "% ICMS fx02"
        Me.icms_fx02.Name = "icms_fx02"
        Me.icms_fx02.ReadOnly = True
        Me.icms_fx02.Width = 80
        '
        'baseIcmsFx02
        '
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.baseIcmsFx02.DefaultCellStyle = DataGridViewCellStyle52
        Me.baseIcmsFx02.HeaderText = "Base ICMS fx02"
        Me.baseIcmsFx02.Name = "baseIcmsFx02"
        Me.baseIcmsFx02.ReadOnly = True
        Me.baseIcmsFx02.Width = 80
        '
        'valorIcmsFx02
        '
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorIcmsFx02.DefaultCellStyle = DataGridViewCellStyle53
        Me.valorIcmsFx02.HeaderText = "Valor ICMS fx02"
        Me.valorIcmsFx02.Name = "valorIcmsFx02"
        Me.valorIcmsFx02.ReadOnly = True
        '
        'pis
        '
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.pis.DefaultCellStyle = DataGridViewCellStyle54
        Me.pis.HeaderText = "% PIS"
        Me.pis.Name = "pis"
        Me.pis.ReadOnly = True
        Me.pis.Width = 80
        '
        'cofins
        '
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.cofins.DefaultCellStyle = DataGridViewCellStyle55
        Me.cofins.HeaderText = "% COFINS"
        Me.cofins.Name = "cofins"
        Me.cofins.ReadOnly = True
        Me.cofins.Width = 80
        '
        'basePIS
        '
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.basePIS.DefaultCellStyle = DataGridViewCellStyle56
        Me.basePIS.HeaderText = "Base PIS COFINS"
        Me.basePIS.Name = "basePIS"
        Me.basePIS.ReadOnly = True
        Me.basePIS.Width = 120
        '
        'valorPIS
        '
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorPIS.DefaultCellStyle = DataGridViewCellStyle57
        Me.valorPIS.HeaderText = "Valor PIS"
        Me.valorPIS.Name = "valorPIS"
        Me.valorPIS.ReadOnly = True
        '
        'valorCofins
        '
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorCofins.DefaultCellStyle = DataGridViewCellStyle58
        Me.valorCofins.HeaderText = "Valor COFINS"
        Me.valorCofins.Name = "valorCofins"
        Me.valorCofins.ReadOnly = True
        Me.valorCofins.Width = 80
        '
        'icms_st
        '
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.icms_st.DefaultCellStyle = DataGridViewCellStyle59
        Me.icms_st.HeaderText = "% ICMS/ST"
        Me.icms_st.Name = "icms_st"
        Me.icms_st.ReadOnly = True
        Me.icms_st.Width = 80
        '
        'baseIcmsSt
        '
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.baseIcmsSt.DefaultCellStyle = DataGridViewCellStyle60
        Me.baseIcmsSt.HeaderText = "Base ICMS/ST"
        Me.baseIcmsSt.Name = "baseIcmsSt"
        Me.baseIcmsSt.ReadOnly = True
        Me.baseIcmsSt.Width = 80
        '
        'valorIcmsST
        '
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorIcmsST.DefaultCellStyle = DataGridViewCellStyle61
        Me.valorIcmsST.HeaderText = "Valor ICMS/ST"
        Me.valorIcmsST.Name = "valorIcmsST"
        Me.valorIcmsST.ReadOnly = True
        Me.valorIcmsST.Width = 80
        '
        'diferido
        '
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.diferido.DefaultCellStyle = DataGridViewCellStyle62
        Me.diferido.HeaderText = "Diferido"
        Me.diferido.Name = "diferido"
        Me.diferido.ReadOnly = True
        '
        'receitaFinanceira
        '
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.receitaFinanceira.DefaultCellStyle = DataGridViewCellStyle63
        Me.receitaFinanceira.HeaderText = "Receita Financeira"
        Me.receitaFinanceira.Name = "receitaFinanceira"
        Me.receitaFinanceira.ReadOnly = True
        '
        'servicoTaxado
        '
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.servicoTaxado.DefaultCellStyle = DataGridViewCellStyle64
        Me.servicoTaxado.HeaderText = "Serviço Taxado"
        Me.servicoTaxado.Name = "servicoTaxado"
        Me.servicoTaxado.ReadOnly = True
        '
        'eusd
        '
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.eusd.DefaultCellStyle = DataGridViewCellStyle65
        Me.eusd.HeaderText = "EUSD"
        Me.eusd.Name = "eusd"
        Me.eusd.ReadOnly = True
        '
        'encargos
        '
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.encargos.DefaultCellStyle = DataGridViewCellStyle66
        Me.encargos.HeaderText = "Encargos"
        Me.encargos.Name = "encargos"
        Me.encargos.ReadOnly = True
        '
        'convenio
        '
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.convenio.DefaultCellStyle = DataGridViewCellStyle67
        Me.convenio.HeaderText = "Convênio"
        Me.convenio.Name = "convenio"
        Me.convenio.ReadOnly = True
        '
        'chavenf3e
        '
        Me.chavenf3e.HeaderText = "NF3e"
        Me.chavenf3e.Name = "chavenf3e"
        Me.chavenf3e.ReadOnly = True
        Me.chavenf3e.Width = 300
        '
        'FrmConsultaIPIFaturas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1048, 547)
        Me.Controls.Add(Me.dgvBlocoC500)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMesAno)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblTotalBlocos)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConsultaIPIFaturas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Informações ICMS IPI - Bloco C (Faturas)"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        CType(Me.dgvBlocoC500, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblTotalBlocos As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents dgvBlocoC500 As DataGridView
    Friend WithEvents fatura As DataGridViewTextBoxColumn
    Friend WithEvents valorFatura As DataGridViewTextBoxColumn
    Friend WithEvents grupo As DataGridViewTextBoxColumn
    Friend WithEvents uf As DataGridViewTextBoxColumn
    Friend WithEvents ibge As DataGridViewTextBoxColumn
    Friend WithEvents zona As DataGridViewTextBoxColumn
    Friend WithEvents livro As DataGridViewTextBoxColumn
    Friend WithEvents conta As DataGridViewTextBoxColumn
    Friend WithEvents dataEmissao As DataGridViewTextBoxColumn
    Friend WithEvents situacao As DataGridViewTextBoxColumn
    Friend WithEvents classeFaturada As DataGridViewTextBoxColumn
    Friend WithEvents icms_fx01 As DataGridViewTextBoxColumn
    Friend WithEvents baseIcmsFx01 As DataGridViewTextBoxColumn
    Friend WithEvents valorICMSfx01 As DataGridViewTextBoxColumn
    Friend WithEvents icms_fx02 As DataGridViewTextBoxColumn
    Friend WithEvents baseIcmsFx02 As DataGridViewTextBoxColumn
    Friend WithEvents valorIcmsFx02 As DataGridViewTextBoxColumn
    Friend WithEvents pis As DataGridViewTextBoxColumn
    Friend WithEvents cofins As DataGridViewTextBoxColumn
    Friend WithEvents basePIS As DataGridViewTextBoxColumn
    Friend WithEvents valorPIS As DataGridViewTextBoxColumn
    Friend WithEvents valorCofins As DataGridViewTextBoxColumn
    Friend WithEvents icms_st As DataGridViewTextBoxColumn
    Friend WithEvents baseIcmsSt As DataGridViewTextBoxColumn
    Friend WithEvents valorIcmsST As DataGridViewTextBoxColumn
    Friend WithEvents diferido As DataGridViewTextBoxColumn
    Friend WithEvents receitaFinanceira As DataGridViewTextBoxColumn
    Friend WithEvents servicoTaxado As DataGridViewTextBoxColumn
    Friend WithEvents eusd As DataGridViewTextBoxColumn
    Friend WithEvents encargos As DataGridViewTextBoxColumn
    Friend WithEvents convenio As DataGridViewTextBoxColumn
    Friend WithEvents chavenf3e As DataGridViewTextBoxColumn
End Class
