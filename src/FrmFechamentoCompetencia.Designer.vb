<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFechamentoCompetencia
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
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btFecharMes = New System.Windows.Forms.ToolStripButton()
        Me.btReabrir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.dgvFechamento = New System.Windows.Forms.DataGridView()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblTotalBlocos = New System.Windows.Forms.Label()
        Me.ano = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsMenuPrincipal.SuspendLayout()
        CType(Me.dgvFechamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btFecharMes, Me.btReabrir, Me.ToolStripSeparator1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(424, 54)
        Me.tsMenuPrincipal.TabIndex = 191
        Me.tsMenuPrincipal.Text = "ToolStrip1"
        '
        'btFecharMes
        '
        Me.btFecharMes.Image = My.Resources.Resources.process
        Me.btFecharMes.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btFecharMes.Name = "btFecharMes"
        Me.btFecharMes.Size = New System.Drawing.Size(46, 51)
        Me.btFecharMes.Text = "Fechar &Mês"
        Me.btFecharMes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFecharMes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btReabrir
        '
        Me.btReabrir.Image = My.Resources.Resources.process
        Me.btReabrir.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btReabrir.Name = "btReabrir"
        Me.btReabrir.Size = New System.Drawing.Size(46, 51)
        Me.btReabrir.Text = "&Reabrir Mês"
        Me.btReabrir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btReabrir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'dgvFechamento
        '
        Me.dgvFechamento.AllowUserToAddRows = False
        Me.dgvFechamento.AllowUserToDeleteRows = False
        Me.dgvFechamento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFechamento.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ano, Me.mes, Me.fechado, Me.fechamento})
        Me.dgvFechamento.Location = New System.Drawing.Point(12, 98)
        Me.dgvFechamento.Name = "dgvFechamento"
        Me.dgvFechamento.ReadOnly = True
        Me.dgvFechamento.Size = New System.Drawing.Size(400, 399)
        Me.dgvFechamento.TabIndex = 197
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Blue
        Me.lblTotal.Location = New System.Drawing.Point(104, 515)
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
        Me.lblTotalBlocos.Size = New System.Drawing.Size(80, 13)
        Me.lblTotalBlocos.TabIndex = 198
        Me.lblTotalBlocos.Text = "Total de Meses:"
        '
        'ano
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ano.DefaultCellStyle = DataGridViewCellStyle45
        Me.ano.HeaderText = "Ano"
        Me.ano.Name = "ano"
        Me.ano.ReadOnly = True
        Me.ano.Width = 80
        '
        'mes
        '
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.mes.DefaultCellStyle = DataGridViewCellStyle46
        Me.mes.HeaderText = "Mês"
        Me.mes.Name = "mes"
        Me.mes.ReadOnly = True
        Me.mes.Width = 60
        '
        'fechado
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.fechado.DefaultCellStyle = DataGridViewCellStyle47
        Me.fechado.HeaderText = "Fechado"
        Me.fechado.Name = "fechado"
        Me.fechado.ReadOnly = True
        Me.fechado.Width = 60
        '
        'fechamento
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.fechamento.DefaultCellStyle = DataGridViewCellStyle48
        Me.fechamento.HeaderText = "Fechamento"
        Me.fechamento.Name = "fechamento"
        Me.fechamento.ReadOnly = True
        Me.fechamento.Width = 160
        '
        'FrmFechamentoCompetencia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 547)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblTotalBlocos)
        Me.Controls.Add(Me.dgvFechamento)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMesAno)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFechamentoCompetencia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fechamento de Competência"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        CType(Me.dgvFechamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btFecharMes As System.Windows.Forms.ToolStripButton
    Friend WithEvents btReabrir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents dgvFechamento As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblTotalBlocos As System.Windows.Forms.Label
    Friend WithEvents ano As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechamento As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
