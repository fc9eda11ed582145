<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFaturasNaoEnviadas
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

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btImportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.dgvFaturas = New System.Windows.Forms.DataGridView()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblTotalBlocos = New System.Windows.Forms.Label()
        Me.nota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.livro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.zona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.conta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataEmissao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.situacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsMenuPrincipal.SuspendLayout()
        CType(Me.dgvFaturas, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tsMenuPrincipal.TabIndex = 191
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
        Me.Label1.Location = New System.Drawing.Point(26, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 196
        Me.Label1.Text = "Competência:"
        '
        'txtMesAno
        '
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(104, 68)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 195
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'dgvFaturas
        '
        Me.dgvFaturas.AllowUserToAddRows = False
        Me.dgvFaturas.AllowUserToDeleteRows = False
        Me.dgvFaturas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFaturas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nota, Me.valor, Me.grupo, Me.livro, Me.zona, Me.conta, Me.dataEmissao, Me.situacao})
        Me.dgvFaturas.Location = New System.Drawing.Point(12, 98)
        Me.dgvFaturas.Name = "dgvFaturas"
        Me.dgvFaturas.ReadOnly = True
        Me.dgvFaturas.Size = New System.Drawing.Size(1024, 399)
        Me.dgvFaturas.TabIndex = 197
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Blue
        Me.lblTotal.Location = New System.Drawing.Point(122, 515)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(14, 13)
        Me.lblTotal.TabIndex = 199
        Me.lblTotal.Text = "0"
        '
        'lblTotalBlocos
        '
        Me.lblTotalBlocos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalBlocos.AutoSize = True
        Me.lblTotalBlocos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalBlocos.Location = New System.Drawing.Point(12, 515)
        Me.lblTotalBlocos.Name = "lblTotalBlocos"
        Me.lblTotalBlocos.Size = New System.Drawing.Size(104, 13)
        Me.lblTotalBlocos.TabIndex = 198
        Me.lblTotalBlocos.Text = "Total de Faturas:"
        '
        'nota
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.nota.DefaultCellStyle = DataGridViewCellStyle45
        Me.nota.HeaderText = "Nota"
        Me.nota.Name = "nota"
        Me.nota.ReadOnly = True
        Me.nota.Width = 80
        '
        'valor
        '
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valor.DefaultCellStyle = DataGridViewCellStyle46
        Me.valor.HeaderText = "Valor"
        Me.valor.Name = "valor"
        Me.valor.ReadOnly = True
        Me.valor.Width = 120
        '
        'grupo
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.grupo.DefaultCellStyle = DataGridViewCellStyle47
        Me.grupo.HeaderText = "Grupo"
        Me.grupo.Name = "grupo"
        Me.grupo.ReadOnly = True
        Me.grupo.Width = 50
        '
        'livro
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.livro.DefaultCellStyle = DataGridViewCellStyle48
        Me.livro.HeaderText = "Livro"
        Me.livro.Name = "livro"
        Me.livro.ReadOnly = True
        Me.livro.Width = 60
        '
        'zona
        '
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.zona.DefaultCellStyle = DataGridViewCellStyle49
        Me.zona.HeaderText = "Zona"
        Me.zona.Name = "zona"
        Me.zona.ReadOnly = True
        Me.zona.Width = 60
        '
        'conta
        '
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.conta.DefaultCellStyle = DataGridViewCellStyle50
        Me.conta.HeaderText = "Conta"
        Me.conta.Name = "conta"
        Me.conta.ReadOnly = True
        Me.conta.Width = 80
        '
        'dataEmissao
        '
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.dataEmissao.DefaultCellStyle = DataGridViewCellStyle51
        Me.dataEmissao.HeaderText = "Data Emissão"
        Me.dataEmissao.Name = "dataEmissao"
        Me.dataEmissao.ReadOnly = True
        '
        'situacao
        '
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.situacao.DefaultCellStyle = DataGridViewCellStyle52
        Me.situacao.HeaderText = "Situação"
        Me.situacao.Name = "situacao"
        Me.situacao.ReadOnly = True
        Me.situacao.Width = 60
        '
        'FrmFaturasNaoEnviadas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1048, 547)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblTotalBlocos)
        Me.Controls.Add(Me.dgvFaturas)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMesAno)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFaturasNaoEnviadas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Faturas com NF3e não geradas"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        CType(Me.dgvFaturas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents dgvFaturas As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblTotalBlocos As System.Windows.Forms.Label
    Friend WithEvents nota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents livro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents zona As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents conta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataEmissao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents situacao As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
