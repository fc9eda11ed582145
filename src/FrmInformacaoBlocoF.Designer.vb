<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInformacaoBlocoF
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
        Me.btImportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.gbImopstos = New System.Windows.Forms.TabControl()
        Me.f100 = New System.Windows.Forms.TabPage()
        Me.dgvBlocoF100 = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IND_OPER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VL_FRT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CHV_NFE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vbpis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vapis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vpis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSTCOFINS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vbconfins = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vaconfins = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vconfins = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.origemcredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.f600 = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.f600a = New System.Windows.Forms.TabPage()
        Me.dgvBlocoF600detalhe = New System.Windows.Forms.DataGridView()
        Me.dgvBlocoF600Empresa = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Classe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.gbImopstos.SuspendLayout()
        Me.f100.SuspendLayout()
        CType(Me.dgvBlocoF100, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.f600.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.f600a.SuspendLayout()
        CType(Me.dgvBlocoF600detalhe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvBlocoF600Empresa, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tsMenuPrincipal.TabIndex = 178
        Me.tsMenuPrincipal.Text = "ToolStrip1"
        '
        'btImportar
        '
        Me.btImportar.Image = Global.fiscal.NET.My.Resources.Resources.process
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
        Me.btFechar.Image = Global.fiscal.NET.My.Resources.Resources.home
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'gbImopstos
        '
        Me.gbImopstos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbImopstos.Controls.Add(Me.f100)
        Me.gbImopstos.Controls.Add(Me.f600)
        Me.gbImopstos.Location = New System.Drawing.Point(12, 93)
        Me.gbImopstos.Name = "gbImopstos"
        Me.gbImopstos.SelectedIndex = 0
        Me.gbImopstos.Size = New System.Drawing.Size(1024, 461)
        Me.gbImopstos.TabIndex = 200
        '
        'f100
        '
        Me.f100.Controls.Add(Me.dgvBlocoF100)
        Me.f100.Location = New System.Drawing.Point(4, 22)
        Me.f100.Name = "f100"
        Me.f100.Padding = New System.Windows.Forms.Padding(3)
        Me.f100.Size = New System.Drawing.Size(1016, 435)
        Me.f100.TabIndex = 5
        Me.f100.Text = "F100"
        Me.f100.UseVisualStyleBackColor = True
        '
        'dgvBlocoF100
        '
        Me.dgvBlocoF100.AllowUserToAddRows = False
        Me.dgvBlocoF100.AllowUserToDeleteRows = False
        Me.dgvBlocoF100.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocoF100.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.IND_OPER, Me.Valor, Me.VL_FRT, Me.CHV_NFE, Me.vbpis, Me.vapis, Me.vpis, Me.CSTCOFINS, Me.vbconfins, Me.vaconfins, Me.vconfins, Me.origemcredito, Me.Column1, Me.descr})
        Me.dgvBlocoF100.Location = New System.Drawing.Point(9, 16)
        Me.dgvBlocoF100.Name = "dgvBlocoF100"
        Me.dgvBlocoF100.ReadOnly = True
        Me.dgvBlocoF100.Size = New System.Drawing.Size(991, 400)
        Me.dgvBlocoF100.TabIndex = 181
        '
        'id
        '
        Me.id.HeaderText = "Indicador Operação"
        Me.id.MaxInputLength = 30
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Width = 250
        '
        'IND_OPER
        '
        Me.IND_OPER.HeaderText = "Fornecedor"
        Me.IND_OPER.Name = "IND_OPER"
        Me.IND_OPER.ReadOnly = True
        Me.IND_OPER.Width = 400
        '
        'Valor
        '
        Me.Valor.HeaderText = "Data Operação"
        Me.Valor.Name = "Valor"
        Me.Valor.ReadOnly = True
        Me.Valor.Width = 90
        '
        'VL_FRT
        '
        Me.VL_FRT.HeaderText = "Valor Operação"
        Me.VL_FRT.Name = "VL_FRT"
        Me.VL_FRT.ReadOnly = True
        Me.VL_FRT.Width = 90
        '
        'CHV_NFE
        '
        Me.CHV_NFE.HeaderText = "CST PIS"
        Me.CHV_NFE.Name = "CHV_NFE"
        Me.CHV_NFE.ReadOnly = True
        Me.CHV_NFE.Width = 70
        '
        'vbpis
        '
        Me.vbpis.HeaderText = "Base Pis"
        Me.vbpis.Name = "vbpis"
        Me.vbpis.ReadOnly = True
        Me.vbpis.Width = 80
        '
        'vapis
        '
        Me.vapis.HeaderText = "Aliq. PIS"
        Me.vapis.Name = "vapis"
        Me.vapis.ReadOnly = True
        Me.vapis.Width = 80
        '
        'vpis
        '
        Me.vpis.HeaderText = "Valor PIS"
        Me.vpis.Name = "vpis"
        Me.vpis.ReadOnly = True
        Me.vpis.Width = 80
        '
        'CSTCOFINS
        '
        Me.CSTCOFINS.HeaderText = "CST COFINS"
        Me.CSTCOFINS.Name = "CSTCOFINS"
        Me.CSTCOFINS.ReadOnly = True
        Me.CSTCOFINS.Width = 70
        '
        'vbconfins
        '
        Me.vbconfins.HeaderText = "Base COFINS"
        Me.vbconfins.Name = "vbconfins"
        Me.vbconfins.ReadOnly = True
        Me.vbconfins.Width = 80
        '
        'vaconfins
        '
        Me.vaconfins.HeaderText = "Aliq. COFINS"
        Me.vaconfins.Name = "vaconfins"
        Me.vaconfins.ReadOnly = True
        Me.vaconfins.Width = 80
        '
        'vconfins
        '
        Me.vconfins.HeaderText = "Valor COFINS"
        Me.vconfins.Name = "vconfins"
        Me.vconfins.ReadOnly = True
        Me.vconfins.Width = 80
        '
        'origemcredito
        '
        Me.origemcredito.HeaderText = "Origem crédito"
        Me.origemcredito.Name = "origemcredito"
        Me.origemcredito.ReadOnly = True
        Me.origemcredito.Width = 200
        '
        'Column1
        '
        Me.Column1.HeaderText = "Conta"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 150
        '
        'descr
        '
        Me.descr.HeaderText = "Descrição"
        Me.descr.Name = "descr"
        Me.descr.ReadOnly = True
        Me.descr.Width = 500
        '
        'f600
        '
        Me.f600.Controls.Add(Me.TabControl1)
        Me.f600.Controls.Add(Me.dgvBlocoF600Empresa)
        Me.f600.Location = New System.Drawing.Point(4, 22)
        Me.f600.Name = "f600"
        Me.f600.Size = New System.Drawing.Size(1016, 435)
        Me.f600.TabIndex = 6
        Me.f600.Text = "F600"
        Me.f600.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.f600a)
        Me.TabControl1.Location = New System.Drawing.Point(22, 113)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1004, 330)
        Me.TabControl1.TabIndex = 184
        '
        'f600a
        '
        Me.f600a.Controls.Add(Me.dgvBlocoF600detalhe)
        Me.f600a.Location = New System.Drawing.Point(4, 22)
        Me.f600a.Name = "f600a"
        Me.f600a.Padding = New System.Windows.Forms.Padding(3)
        Me.f600a.Size = New System.Drawing.Size(996, 304)
        Me.f600a.TabIndex = 6
        Me.f600a.Text = "F600"
        Me.f600a.UseVisualStyleBackColor = True
        '
        'dgvBlocoF600detalhe
        '
        Me.dgvBlocoF600detalhe.AllowUserToAddRows = False
        Me.dgvBlocoF600detalhe.AllowUserToDeleteRows = False
        Me.dgvBlocoF600detalhe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocoF600detalhe.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn2, Me.Classe, Me.Column2, Me.Column3, Me.Column4})
        Me.dgvBlocoF600detalhe.Location = New System.Drawing.Point(13, 8)
        Me.dgvBlocoF600detalhe.Name = "dgvBlocoF600detalhe"
        Me.dgvBlocoF600detalhe.ReadOnly = True
        Me.dgvBlocoF600detalhe.Size = New System.Drawing.Size(974, 286)
        Me.dgvBlocoF600detalhe.TabIndex = 182
        '
        'dgvBlocoF600Empresa
        '
        Me.dgvBlocoF600Empresa.AllowUserToAddRows = False
        Me.dgvBlocoF600Empresa.AllowUserToDeleteRows = False
        Me.dgvBlocoF600Empresa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocoF600Empresa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15})
        Me.dgvBlocoF600Empresa.Location = New System.Drawing.Point(22, 14)
        Me.dgvBlocoF600Empresa.Name = "dgvBlocoF600Empresa"
        Me.dgvBlocoF600Empresa.ReadOnly = True
        Me.dgvBlocoF600Empresa.Size = New System.Drawing.Size(991, 93)
        Me.dgvBlocoF600Empresa.TabIndex = 183
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn14.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Empresa"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 600
        '
        'txtMesAno
        '
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(91, 67)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 202
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 201
        Me.Label1.Text = "Competência:"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Natureza da Retenção na Fonte"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 300
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Data"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 80
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Base Calculo"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 80
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Valor Retido"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 80
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Cód. Receita"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Natureza da Receita"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 200
        '
        'Classe
        '
        Me.Classe.HeaderText = "CNPJ"
        Me.Classe.Name = "Classe"
        Me.Classe.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "Valor Retido PIS"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.HeaderText = "Valor Retido COFINS"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.HeaderText = "Condição da pessoa jurídica"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 250
        '
        'FrmInformacaoBlocoF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1048, 566)
        Me.Controls.Add(Me.txtMesAno)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gbImopstos)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInformacaoBlocoF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contribuição - Bloco F"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.gbImopstos.ResumeLayout(False)
        Me.f100.ResumeLayout(False)
        CType(Me.dgvBlocoF100, System.ComponentModel.ISupportInitialize).EndInit()
        Me.f600.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.f600a.ResumeLayout(False)
        CType(Me.dgvBlocoF600detalhe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvBlocoF600Empresa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbImopstos As System.Windows.Forms.TabControl
    Friend WithEvents f100 As System.Windows.Forms.TabPage
    Friend WithEvents dgvBlocoF100 As System.Windows.Forms.DataGridView
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IND_OPER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VL_FRT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CHV_NFE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vbpis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vapis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vpis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CSTCOFINS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vbconfins As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vaconfins As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vconfins As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents origemcredito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents f600 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents f600a As System.Windows.Forms.TabPage
    Friend WithEvents dgvBlocoF600detalhe As System.Windows.Forms.DataGridView
    Friend WithEvents dgvBlocoF600Empresa As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Classe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
