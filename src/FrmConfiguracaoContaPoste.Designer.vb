<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfiguracaoContaPoste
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
        Me.gbDetalhe = New System.Windows.Forms.GroupBox()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.txtConta = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtIdConta = New System.Windows.Forms.TextBox()
        Me.btnPesqConta = New System.Windows.Forms.Button()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.txtFornecedor = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtIdFornecedor = New System.Windows.Forms.TextBox()
        Me.btnPesqFornecedor = New System.Windows.Forms.Button()
        Me.dgvBloco1 = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fornecedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.conta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_conta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.gbDetalhe.SuspendLayout()
        Me.tsMenuPrincipal.SuspendLayout()
        CType(Me.dgvBloco1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbDetalhe
        '
        Me.gbDetalhe.Controls.Add(Me.txtFornecedor)
        Me.gbDetalhe.Controls.Add(Me.Label1)
        Me.gbDetalhe.Controls.Add(Me.txtIdFornecedor)
        Me.gbDetalhe.Controls.Add(Me.btnPesqFornecedor)
        Me.gbDetalhe.Controls.Add(Me.txtDescricao)
        Me.gbDetalhe.Controls.Add(Me.txtConta)
        Me.gbDetalhe.Controls.Add(Me.Label8)
        Me.gbDetalhe.Controls.Add(Me.txtIdConta)
        Me.gbDetalhe.Controls.Add(Me.btnPesqConta)
        Me.gbDetalhe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDetalhe.Location = New System.Drawing.Point(12, 71)
        Me.gbDetalhe.Name = "gbDetalhe"
        Me.gbDetalhe.Size = New System.Drawing.Size(776, 94)
        Me.gbDetalhe.TabIndex = 192
        Me.gbDetalhe.TabStop = False
        Me.gbDetalhe.Text = "Detalhes"
        '
        'txtDescricao
        '
        Me.txtDescricao.AccessibleDescription = "Descrição Conta"
        Me.txtDescricao.Enabled = False
        Me.txtDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricao.Location = New System.Drawing.Point(319, 23)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.ReadOnly = True
        Me.txtDescricao.Size = New System.Drawing.Size(451, 20)
        Me.txtDescricao.TabIndex = 224
        Me.txtDescricao.TabStop = False
        '
        'txtConta
        '
        Me.txtConta.AccessibleDescription = "Descrição Transação"
        Me.txtConta.Enabled = False
        Me.txtConta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConta.Location = New System.Drawing.Point(152, 23)
        Me.txtConta.Name = "txtConta"
        Me.txtConta.ReadOnly = True
        Me.txtConta.Size = New System.Drawing.Size(161, 20)
        Me.txtConta.TabIndex = 222
        Me.txtConta.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(17, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 223
        Me.Label8.Text = "Conta:"
        '
        'txtIdConta
        '
        Me.txtIdConta.AccessibleDescription = ""
        Me.txtIdConta.Enabled = False
        Me.txtIdConta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdConta.Location = New System.Drawing.Point(64, 23)
        Me.txtIdConta.MaxLength = 4
        Me.txtIdConta.Name = "txtIdConta"
        Me.txtIdConta.Size = New System.Drawing.Size(50, 20)
        Me.txtIdConta.TabIndex = 220
        Me.txtIdConta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesqConta
        '
        Me.btnPesqConta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqConta.Image = My.Resources.Resources.search1
        Me.btnPesqConta.Location = New System.Drawing.Point(122, 21)
        Me.btnPesqConta.Name = "btnPesqConta"
        Me.btnPesqConta.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqConta.TabIndex = 221
        Me.btnPesqConta.UseVisualStyleBackColor = True
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btExcluir, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(798, 54)
        Me.tsMenuPrincipal.TabIndex = 191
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
        'txtFornecedor
        '
        Me.txtFornecedor.AccessibleDescription = "Descrição Transação"
        Me.txtFornecedor.Enabled = False
        Me.txtFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFornecedor.Location = New System.Drawing.Point(175, 54)
        Me.txtFornecedor.Name = "txtFornecedor"
        Me.txtFornecedor.ReadOnly = True
        Me.txtFornecedor.Size = New System.Drawing.Size(595, 20)
        Me.txtFornecedor.TabIndex = 227
        Me.txtFornecedor.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 228
        Me.Label1.Text = "Fornecedor:"
        '
        'txtIdFornecedor
        '
        Me.txtIdFornecedor.AccessibleDescription = ""
        Me.txtIdFornecedor.Enabled = False
        Me.txtIdFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdFornecedor.Location = New System.Drawing.Point(87, 54)
        Me.txtIdFornecedor.MaxLength = 4
        Me.txtIdFornecedor.Name = "txtIdFornecedor"
        Me.txtIdFornecedor.Size = New System.Drawing.Size(50, 20)
        Me.txtIdFornecedor.TabIndex = 225
        Me.txtIdFornecedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesqFornecedor
        '
        Me.btnPesqFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqFornecedor.Image = My.Resources.Resources.search1
        Me.btnPesqFornecedor.Location = New System.Drawing.Point(145, 52)
        Me.btnPesqFornecedor.Name = "btnPesqFornecedor"
        Me.btnPesqFornecedor.Size = New System.Drawing.Size(24, 24)
        Me.btnPesqFornecedor.TabIndex = 226
        Me.btnPesqFornecedor.UseVisualStyleBackColor = True
        '
        'dgvBloco1
        '
        Me.dgvBloco1.AllowUserToAddRows = False
        Me.dgvBloco1.AllowUserToDeleteRows = False
        Me.dgvBloco1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBloco1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.fornecedor, Me.conta, Me.id_conta})
        Me.dgvBloco1.Location = New System.Drawing.Point(12, 171)
        Me.dgvBloco1.Name = "dgvBloco1"
        Me.dgvBloco1.ReadOnly = True
        Me.dgvBloco1.Size = New System.Drawing.Size(766, 174)
        Me.dgvBloco1.TabIndex = 193
        '
        'id
        '
        Me.id.HeaderText = "Código"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Width = 80
        '
        'fornecedor
        '
        Me.fornecedor.FillWeight = 900.0!
        Me.fornecedor.HeaderText = "Fornecedor"
        Me.fornecedor.Name = "fornecedor"
        Me.fornecedor.ReadOnly = True
        Me.fornecedor.Width = 500
        '
        'conta
        '
        Me.conta.HeaderText = "Conta"
        Me.conta.Name = "conta"
        Me.conta.ReadOnly = True
        Me.conta.Width = 130
        '
        'id_conta
        '
        Me.id_conta.HeaderText = "id_conta"
        Me.id_conta.Name = "id_conta"
        Me.id_conta.ReadOnly = True
        Me.id_conta.Visible = False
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
        'FrmConfiguracaoContaPoste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 394)
        Me.Controls.Add(Me.dgvBloco1)
        Me.Controls.Add(Me.gbDetalhe)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConfiguracaoContaPoste"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuração Conta Compartilhamento de Poste"
        Me.gbDetalhe.ResumeLayout(False)
        Me.gbDetalhe.PerformLayout()
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        CType(Me.dgvBloco1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbDetalhe As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents txtConta As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtIdConta As System.Windows.Forms.TextBox
    Friend WithEvents btnPesqConta As System.Windows.Forms.Button
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtIdFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents btnPesqFornecedor As System.Windows.Forms.Button
    Friend WithEvents dgvBloco1 As System.Windows.Forms.DataGridView
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fornecedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents conta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_conta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
End Class
