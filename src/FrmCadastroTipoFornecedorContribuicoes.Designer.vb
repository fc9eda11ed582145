<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCadastroTipoFornecedorContribuicoes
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
        Me.dgvBloco1 = New System.Windows.Forms.DataGridView()
        Me.gbDetalhe = New System.Windows.Forms.GroupBox()
        Me.txtFornecedor = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtIdFornecedor = New System.Windows.Forms.TextBox()
        Me.btnPesqFornecedor = New System.Windows.Forms.Button()
        Me.cboTipoFornecedor = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.txtConta = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtIdConta = New System.Windows.Forms.TextBox()
        Me.btnPesqConta = New System.Windows.Forms.Button()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fornecedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.conta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_Conta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvBloco1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDetalhe.SuspendLayout()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvBloco1
        '
        Me.dgvBloco1.AllowUserToAddRows = False
        Me.dgvBloco1.AllowUserToDeleteRows = False
        Me.dgvBloco1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBloco1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.fornecedor, Me.tipo, Me.conta, Me.descricao, Me.id_Conta})
        Me.dgvBloco1.Location = New System.Drawing.Point(12, 176)
        Me.dgvBloco1.Name = "dgvBloco1"
        Me.dgvBloco1.ReadOnly = True
        Me.dgvBloco1.Size = New System.Drawing.Size(826, 182)
        Me.dgvBloco1.TabIndex = 190
        '
        'gbDetalhe
        '
        Me.gbDetalhe.Controls.Add(Me.txtDescricao)
        Me.gbDetalhe.Controls.Add(Me.txtConta)
        Me.gbDetalhe.Controls.Add(Me.Label1)
        Me.gbDetalhe.Controls.Add(Me.txtIdConta)
        Me.gbDetalhe.Controls.Add(Me.btnPesqConta)
        Me.gbDetalhe.Controls.Add(Me.txtFornecedor)
        Me.gbDetalhe.Controls.Add(Me.Label8)
        Me.gbDetalhe.Controls.Add(Me.txtIdFornecedor)
        Me.gbDetalhe.Controls.Add(Me.btnPesqFornecedor)
        Me.gbDetalhe.Controls.Add(Me.cboTipoFornecedor)
        Me.gbDetalhe.Controls.Add(Me.Label6)
        Me.gbDetalhe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDetalhe.Location = New System.Drawing.Point(7, 67)
        Me.gbDetalhe.Name = "gbDetalhe"
        Me.gbDetalhe.Size = New System.Drawing.Size(834, 92)
        Me.gbDetalhe.TabIndex = 189
        Me.gbDetalhe.TabStop = False
        Me.gbDetalhe.Text = "Detalhes"
        '
        'txtFornecedor
        '
        Me.txtFornecedor.AccessibleDescription = "Descrição Transação"
        Me.txtFornecedor.Enabled = False
        Me.txtFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFornecedor.Location = New System.Drawing.Point(175, 23)
        Me.txtFornecedor.Name = "txtFornecedor"
        Me.txtFornecedor.ReadOnly = True
        Me.txtFornecedor.Size = New System.Drawing.Size(424, 20)
        Me.txtFornecedor.TabIndex = 222
        Me.txtFornecedor.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(17, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 223
        Me.Label8.Text = "Fornecedor:"
        '
        'txtIdFornecedor
        '
        Me.txtIdFornecedor.AccessibleDescription = ""
        Me.txtIdFornecedor.Enabled = False
        Me.txtIdFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdFornecedor.Location = New System.Drawing.Point(87, 23)
        Me.txtIdFornecedor.MaxLength = 4
        Me.txtIdFornecedor.Name = "txtIdFornecedor"
        Me.txtIdFornecedor.Size = New System.Drawing.Size(50, 20)
        Me.txtIdFornecedor.TabIndex = 220
        Me.txtIdFornecedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesqFornecedor
        '
        Me.btnPesqFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqFornecedor.Image = My.Resources.Resources.search1
        Me.btnPesqFornecedor.Location = New System.Drawing.Point(145, 21)
        Me.btnPesqFornecedor.Name = "btnPesqFornecedor"
        Me.btnPesqFornecedor.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqFornecedor.TabIndex = 221
        Me.btnPesqFornecedor.UseVisualStyleBackColor = True
        '
        'cboTipoFornecedor
        '
        Me.cboTipoFornecedor.AccessibleDescription = ""
        Me.cboTipoFornecedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoFornecedor.FormattingEnabled = True
        Me.cboTipoFornecedor.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cboTipoFornecedor.Location = New System.Drawing.Point(642, 23)
        Me.cboTipoFornecedor.Name = "cboTipoFornecedor"
        Me.cboTipoFornecedor.Size = New System.Drawing.Size(179, 21)
        Me.cboTipoFornecedor.TabIndex = 219
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(605, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 194
        Me.Label6.Text = "Tipo:"
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btExcluir, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(850, 54)
        Me.tsMenuPrincipal.TabIndex = 188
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
        'txtDescricao
        '
        Me.txtDescricao.AccessibleDescription = "Descrição Conta"
        Me.txtDescricao.Enabled = False
        Me.txtDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricao.Location = New System.Drawing.Point(342, 53)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.ReadOnly = True
        Me.txtDescricao.Size = New System.Drawing.Size(451, 20)
        Me.txtDescricao.TabIndex = 229
        Me.txtDescricao.TabStop = False
        '
        'txtConta
        '
        Me.txtConta.AccessibleDescription = "Descrição Transação"
        Me.txtConta.Enabled = False
        Me.txtConta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConta.Location = New System.Drawing.Point(175, 53)
        Me.txtConta.Name = "txtConta"
        Me.txtConta.ReadOnly = True
        Me.txtConta.Size = New System.Drawing.Size(161, 20)
        Me.txtConta.TabIndex = 227
        Me.txtConta.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(38, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 228
        Me.Label1.Text = "Conta:"
        '
        'txtIdConta
        '
        Me.txtIdConta.AccessibleDescription = ""
        Me.txtIdConta.Enabled = False
        Me.txtIdConta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdConta.Location = New System.Drawing.Point(85, 53)
        Me.txtIdConta.MaxLength = 4
        Me.txtIdConta.Name = "txtIdConta"
        Me.txtIdConta.Size = New System.Drawing.Size(50, 20)
        Me.txtIdConta.TabIndex = 225
        Me.txtIdConta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesqConta
        '
        Me.btnPesqConta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqConta.Image = My.Resources.Resources.search1
        Me.btnPesqConta.Location = New System.Drawing.Point(145, 51)
        Me.btnPesqConta.Name = "btnPesqConta"
        Me.btnPesqConta.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqConta.TabIndex = 226
        Me.btnPesqConta.UseVisualStyleBackColor = True
        '
        'id
        '
        Me.id.HeaderText = "Código"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Width = 70
        '
        'fornecedor
        '
        Me.fornecedor.FillWeight = 900.0!
        Me.fornecedor.HeaderText = "Fornecedor"
        Me.fornecedor.Name = "fornecedor"
        Me.fornecedor.ReadOnly = True
        Me.fornecedor.Width = 350
        '
        'tipo
        '
        Me.tipo.HeaderText = "Tipo"
        Me.tipo.Name = "tipo"
        Me.tipo.ReadOnly = True
        '
        'conta
        '
        Me.conta.HeaderText = "Conta"
        Me.conta.Name = "conta"
        Me.conta.ReadOnly = True
        Me.conta.Width = 150
        '
        'descricao
        '
        Me.descricao.HeaderText = "Descrição"
        Me.descricao.Name = "descricao"
        Me.descricao.ReadOnly = True
        Me.descricao.Width = 300
        '
        'id_Conta
        '
        Me.id_Conta.HeaderText = "Códgo Conta"
        Me.id_Conta.Name = "id_Conta"
        Me.id_Conta.ReadOnly = True
        '
        'FrmCadastroTipoFornecedorContribuicoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(850, 370)
        Me.Controls.Add(Me.dgvBloco1)
        Me.Controls.Add(Me.gbDetalhe)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCadastroTipoFornecedorContribuicoes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro Fornecedor (Contribuições) Blocos 0150 - C500"
        CType(Me.dgvBloco1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDetalhe.ResumeLayout(False)
        Me.gbDetalhe.PerformLayout()
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvBloco1 As System.Windows.Forms.DataGridView
    Friend WithEvents gbDetalhe As System.Windows.Forms.GroupBox
    Friend WithEvents txtFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtIdFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents btnPesqFornecedor As System.Windows.Forms.Button
    Friend WithEvents cboTipoFornecedor As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents txtConta As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtIdConta As System.Windows.Forms.TextBox
    Friend WithEvents btnPesqConta As System.Windows.Forms.Button
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fornecedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents conta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descricao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_Conta As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
