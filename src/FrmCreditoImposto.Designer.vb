<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCreditoImposto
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
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.dgvBloco1 = New System.Windows.Forms.DataGridView()
        Me.gbDetalhe = New System.Windows.Forms.GroupBox()
        Me.txtImposto = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtIdImposto = New System.Windows.Forms.TextBox()
        Me.btnPesqFornecedor = New System.Windows.Forms.Button()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.competencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codImposto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imposto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsMenuPrincipal.SuspendLayout()
        CType(Me.dgvBloco1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDetalhe.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btExcluir, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(553, 54)
        Me.tsMenuPrincipal.TabIndex = 190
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
        'dgvBloco1
        '
        Me.dgvBloco1.AllowUserToAddRows = False
        Me.dgvBloco1.AllowUserToDeleteRows = False
        Me.dgvBloco1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBloco1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.competencia, Me.codImposto, Me.imposto, Me.valor})
        Me.dgvBloco1.Location = New System.Drawing.Point(12, 213)
        Me.dgvBloco1.Name = "dgvBloco1"
        Me.dgvBloco1.ReadOnly = True
        Me.dgvBloco1.RowHeadersWidth = 10
        Me.dgvBloco1.Size = New System.Drawing.Size(528, 216)
        Me.dgvBloco1.TabIndex = 197
        '
        'gbDetalhe
        '
        Me.gbDetalhe.Controls.Add(Me.txtImposto)
        Me.gbDetalhe.Controls.Add(Me.Label7)
        Me.gbDetalhe.Controls.Add(Me.txtIdImposto)
        Me.gbDetalhe.Controls.Add(Me.btnPesqFornecedor)
        Me.gbDetalhe.Controls.Add(Me.txtValor)
        Me.gbDetalhe.Controls.Add(Me.Label2)
        Me.gbDetalhe.Controls.Add(Me.Label8)
        Me.gbDetalhe.Controls.Add(Me.txtMesAno)
        Me.gbDetalhe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDetalhe.Location = New System.Drawing.Point(12, 67)
        Me.gbDetalhe.Name = "gbDetalhe"
        Me.gbDetalhe.Size = New System.Drawing.Size(528, 133)
        Me.gbDetalhe.TabIndex = 196
        Me.gbDetalhe.TabStop = False
        Me.gbDetalhe.Text = "Detalhes"
        '
        'txtImposto
        '
        Me.txtImposto.AccessibleDescription = "Descrição Imposto"
        Me.txtImposto.Enabled = False
        Me.txtImposto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImposto.Location = New System.Drawing.Point(176, 62)
        Me.txtImposto.Name = "txtImposto"
        Me.txtImposto.ReadOnly = True
        Me.txtImposto.Size = New System.Drawing.Size(341, 20)
        Me.txtImposto.TabIndex = 247
        Me.txtImposto.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 248
        Me.Label7.Text = "Imposto:"
        '
        'txtIdImposto
        '
        Me.txtIdImposto.AccessibleDescription = ""
        Me.txtIdImposto.Enabled = False
        Me.txtIdImposto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdImposto.Location = New System.Drawing.Point(87, 62)
        Me.txtIdImposto.MaxLength = 4
        Me.txtIdImposto.Name = "txtIdImposto"
        Me.txtIdImposto.Size = New System.Drawing.Size(50, 20)
        Me.txtIdImposto.TabIndex = 245
        Me.txtIdImposto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesqFornecedor
        '
        Me.btnPesqFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqFornecedor.Image = My.Resources.Resources.search1
        Me.btnPesqFornecedor.Location = New System.Drawing.Point(146, 60)
        Me.btnPesqFornecedor.Name = "btnPesqFornecedor"
        Me.btnPesqFornecedor.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqFornecedor.TabIndex = 6
        Me.btnPesqFornecedor.UseVisualStyleBackColor = True
        '
        'txtValor
        '
        Me.txtValor.AccessibleDescription = ""
        Me.txtValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValor.Location = New System.Drawing.Point(87, 94)
        Me.txtValor.MaxLength = 150
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(95, 20)
        Me.txtValor.TabIndex = 3
        Me.txtValor.Text = "0,00"
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 195
        Me.Label2.Text = "Valor:"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 13)
        Me.Label8.TabIndex = 193
        Me.Label8.Text = "Competência:"
        '
        'txtMesAno
        '
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(85, 27)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 1
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'id
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.id.DefaultCellStyle = DataGridViewCellStyle1
        Me.id.HeaderText = "ID"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        Me.id.Width = 5
        '
        'competencia
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.competencia.DefaultCellStyle = DataGridViewCellStyle2
        Me.competencia.FillWeight = 900.0!
        Me.competencia.HeaderText = "Competência"
        Me.competencia.Name = "competencia"
        Me.competencia.ReadOnly = True
        '
        'codImposto
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.codImposto.DefaultCellStyle = DataGridViewCellStyle3
        Me.codImposto.HeaderText = "Código Imposto"
        Me.codImposto.Name = "codImposto"
        Me.codImposto.ReadOnly = True
        '
        'imposto
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.imposto.DefaultCellStyle = DataGridViewCellStyle4
        Me.imposto.HeaderText = "Imposto"
        Me.imposto.Name = "imposto"
        Me.imposto.ReadOnly = True
        Me.imposto.Width = 150
        '
        'valor
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valor.DefaultCellStyle = DataGridViewCellStyle5
        Me.valor.HeaderText = "Valor"
        Me.valor.Name = "valor"
        Me.valor.ReadOnly = True
        Me.valor.Width = 150
        '
        'FrmCreditoImposto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(553, 440)
        Me.Controls.Add(Me.dgvBloco1)
        Me.Controls.Add(Me.gbDetalhe)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCreditoImposto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Crédito de Imposto"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        CType(Me.dgvBloco1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDetalhe.ResumeLayout(False)
        Me.gbDetalhe.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvBloco1 As DataGridView
    Friend WithEvents gbDetalhe As System.Windows.Forms.GroupBox
    Friend WithEvents txtImposto As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtIdImposto As System.Windows.Forms.TextBox
    Friend WithEvents btnPesqFornecedor As System.Windows.Forms.Button
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtMesAno As MaskedTextBox
    Friend WithEvents id As DataGridViewTextBoxColumn
    Friend WithEvents competencia As DataGridViewTextBoxColumn
    Friend WithEvents codImposto As DataGridViewTextBoxColumn
    Friend WithEvents imposto As DataGridViewTextBoxColumn
    Friend WithEvents valor As DataGridViewTextBoxColumn
End Class
