<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfigBloco1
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkIndExp = New System.Windows.Forms.CheckBox()
        Me.chkIndCcrf = New System.Windows.Forms.CheckBox()
        Me.chkIndComb = New System.Windows.Forms.CheckBox()
        Me.chkIndUsina = New System.Windows.Forms.CheckBox()
        Me.chkIndVa = New System.Windows.Forms.CheckBox()
        Me.chkIndEe = New System.Windows.Forms.CheckBox()
        Me.chkIndCart = New System.Windows.Forms.CheckBox()
        Me.chkIndForm = New System.Windows.Forms.CheckBox()
        Me.chkIndAer = New System.Windows.Forms.CheckBox()
        Me.chkIndGiaf1 = New System.Windows.Forms.CheckBox()
        Me.chkIndGiaf3 = New System.Windows.Forms.CheckBox()
        Me.chkIndGiaf4 = New System.Windows.Forms.CheckBox()
        Me.chkIndRestRessarcComplIcms = New System.Windows.Forms.CheckBox()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1

        Me.GroupBox1.Controls.Add(Me.chkIndRestRessarcComplIcms)
        Me.GroupBox1.Controls.Add(Me.chkIndGiaf4)
        Me.GroupBox1.Controls.Add(Me.chkIndGiaf3)
        Me.GroupBox1.Controls.Add(Me.chkIndGiaf1)
        Me.GroupBox1.Controls.Add(Me.chkIndAer)
        Me.GroupBox1.Controls.Add(Me.chkIndForm)
        Me.GroupBox1.Controls.Add(Me.chkIndCart)
        Me.GroupBox1.Controls.Add(Me.chkIndEe)
        Me.GroupBox1.Controls.Add(Me.chkIndVa)
        Me.GroupBox1.Controls.Add(Me.chkIndUsina)
        Me.GroupBox1.Controls.Add(Me.chkIndComb)
        Me.GroupBox1.Controls.Add(Me.chkIndCcrf)
        Me.GroupBox1.Controls.Add(Me.chkIndExp)
        Me.GroupBox1.Controls.Add(Me.txtMesAno)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 65)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(456, 359)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Registro 1010 - Obrigatoriedade dos registros do Bloco 1"
        '
        'chkIndExp
        '
        Me.chkIndExp.AutoSize = True
        Me.chkIndExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndExp.Location = New System.Drawing.Point(12, 52)
        Me.chkIndExp.Name = "chkIndExp"
        Me.chkIndExp.TabIndex = 2
        Me.chkIndExp.Tag = "ind_exp"
        Me.chkIndExp.Text = "Reg. 1100 - Houve averbação de exportação no período"
        Me.chkIndExp.UseVisualStyleBackColor = True
        '
        'chkIndCcrf
        '
        Me.chkIndCcrf.AutoSize = True
        Me.chkIndCcrf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndCcrf.Location = New System.Drawing.Point(12, 75)
        Me.chkIndCcrf.Name = "chkIndCcrf"
        Me.chkIndCcrf.TabIndex = 3
        Me.chkIndCcrf.Tag = "ind_ccrf"
        Me.chkIndCcrf.Text = "Reg. 1200 - Há créditos de ICMS a controlar"
        Me.chkIndCcrf.UseVisualStyleBackColor = True
        '
        'chkIndComb
        '
        Me.chkIndComb.AutoSize = True
        Me.chkIndComb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndComb.Location = New System.Drawing.Point(12, 98)
        Me.chkIndComb.Name = "chkIndComb"
        Me.chkIndComb.TabIndex = 4
        Me.chkIndComb.Tag = "ind_comb"
        Me.chkIndComb.Text = "Reg. 1300 - Comércio varejista de combustíveis"
        Me.chkIndComb.UseVisualStyleBackColor = True
        '
        'chkIndUsina
        '
        Me.chkIndUsina.AutoSize = True
        Me.chkIndUsina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndUsina.Location = New System.Drawing.Point(12, 121)
        Me.chkIndUsina.Name = "chkIndUsina"
        Me.chkIndUsina.TabIndex = 5
        Me.chkIndUsina.Tag = "ind_usina"
        Me.chkIndUsina.Text = "Reg. 1390 - Usina de açúcar e/ou álcool"
        Me.chkIndUsina.UseVisualStyleBackColor = True
        '
        'chkIndVa
        '
        Me.chkIndVa.AutoSize = True
        Me.chkIndVa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndVa.Location = New System.Drawing.Point(12, 144)
        Me.chkIndVa.Name = "chkIndVa"
        Me.chkIndVa.TabIndex = 6
        Me.chkIndVa.Tag = "ind_va"
        Me.chkIndVa.Text = "Reg. 1400 - Há informações sobre valores agregados"
        Me.chkIndVa.UseVisualStyleBackColor = True
        '
        'chkIndEe
        '
        Me.chkIndEe.AutoSize = True
        Me.chkIndEe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndEe.Location = New System.Drawing.Point(12, 167)
        Me.chkIndEe.Name = "chkIndEe"
        Me.chkIndEe.TabIndex = 7
        Me.chkIndEe.Tag = "ind_ee"
        Me.chkIndEe.Text = "Reg. 1500 - Fornecimento de energia elétrica a consumidores de outra UF"
        Me.chkIndEe.UseVisualStyleBackColor = True
        '
        'chkIndCart
        '
        Me.chkIndCart.AutoSize = True
        Me.chkIndCart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndCart.Location = New System.Drawing.Point(12, 190)
        Me.chkIndCart.Name = "chkIndCart"
        Me.chkIndCart.TabIndex = 8
        Me.chkIndCart.Tag = "ind_cart"
        Me.chkIndCart.Text = "Reg. 1600 - Vendas com cartão de crédito ou de débito"
        Me.chkIndCart.UseVisualStyleBackColor = True
        '
        'chkIndForm
        '
        Me.chkIndForm.AutoSize = True
        Me.chkIndForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndForm.Location = New System.Drawing.Point(12, 213)
        Me.chkIndForm.Name = "chkIndForm"
        Me.chkIndForm.TabIndex = 9
        Me.chkIndForm.Tag = "ind_form"
        Me.chkIndForm.Text = "Reg. 1700 - Documentos fiscais em papel emitidos no período"
        Me.chkIndForm.UseVisualStyleBackColor = True
        '
        'chkIndAer
        '
        Me.chkIndAer.AutoSize = True
        Me.chkIndAer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndAer.Location = New System.Drawing.Point(12, 236)
        Me.chkIndAer.Name = "chkIndAer"
        Me.chkIndAer.TabIndex = 10
        Me.chkIndAer.Tag = "ind_aer"
        Me.chkIndAer.Text = "Reg. 1800 - Transporte aéreo de cargas e passageiros"
        Me.chkIndAer.UseVisualStyleBackColor = True
        '
        'chkIndGiaf1
        '
        Me.chkIndGiaf1.AutoSize = True
        Me.chkIndGiaf1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndGiaf1.Location = New System.Drawing.Point(12, 259)
        Me.chkIndGiaf1.Name = "chkIndGiaf1"
        Me.chkIndGiaf1.TabIndex = 11
        Me.chkIndGiaf1.Tag = "ind_giaf1"
        Me.chkIndGiaf1.Text = "Reg. 1960 - GIAF 1"
        Me.chkIndGiaf1.UseVisualStyleBackColor = True
        '
        'chkIndGiaf3
        '
        Me.chkIndGiaf3.AutoSize = True
        Me.chkIndGiaf3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndGiaf3.Location = New System.Drawing.Point(12, 282)
        Me.chkIndGiaf3.Name = "chkIndGiaf3"
        Me.chkIndGiaf3.TabIndex = 12
        Me.chkIndGiaf3.Tag = "ind_giaf3"
        Me.chkIndGiaf3.Text = "Reg. 1970 - GIAF 3"
        Me.chkIndGiaf3.UseVisualStyleBackColor = True
        '
        'chkIndGiaf4
        '
        Me.chkIndGiaf4.AutoSize = True
        Me.chkIndGiaf4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndGiaf4.Location = New System.Drawing.Point(12, 305)
        Me.chkIndGiaf4.Name = "chkIndGiaf4"
        Me.chkIndGiaf4.TabIndex = 13
        Me.chkIndGiaf4.Tag = "ind_giaf4"
        Me.chkIndGiaf4.Text = "Reg. 1980 - GIAF 4"
        Me.chkIndGiaf4.UseVisualStyleBackColor = True
        '
        'chkIndRestRessarcComplIcms
        '
        Me.chkIndRestRessarcComplIcms.AutoSize = True
        Me.chkIndRestRessarcComplIcms.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndRestRessarcComplIcms.Location = New System.Drawing.Point(12, 328)
        Me.chkIndRestRessarcComplIcms.Name = "chkIndRestRessarcComplIcms"
        Me.chkIndRestRessarcComplIcms.TabIndex = 14
        Me.chkIndRestRessarcComplIcms.Tag = "ind_rest_ressarc_compl_icms"
        Me.chkIndRestRessarcComplIcms.Text = "Reg. 1250 - Restituição, ressarcimento ou complementação do ICMS"
        Me.chkIndRestRessarcComplIcms.UseVisualStyleBackColor = True
        '
        'txtMesAno
        '
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(96, 22)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 1
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Competência :"
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btExcluir, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(480, 54)
        Me.tsMenuPrincipal.TabIndex = 30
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
        'FrmConfigBloco1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 436)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConfigBloco1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuração Bloco 1 - Registro 1010"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkIndExp As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndCcrf As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndComb As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndUsina As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndVa As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndEe As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndCart As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndForm As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndAer As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndGiaf1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndGiaf3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndGiaf4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndRestRessarcComplIcms As System.Windows.Forms.CheckBox
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
End Class
