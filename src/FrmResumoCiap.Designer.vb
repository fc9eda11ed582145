<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmResumoCiap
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
        Dim ArCellStyle144 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle145 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle146 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle147 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle148 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle149 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle150 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle151 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle152 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle153 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle154 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle155 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle156 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle157 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle158 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ArCellStyle159 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btImportar = New System.Windows.Forms.ToolStripButton()
        Me.btImprimir = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvGrupos = New System.Windows.Forms.DataGridView()
        Me.dataEntrada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numNoa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numMaterial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.parcela = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorParcela = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Perdas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NaoApropriado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.porcCredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalparpao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalvalorpago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.parcCurtoPrazo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorCurtoPrazo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.parcLongoPrazo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorLongoPrazo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsMenuPrincipal.SuspendLayout()
        CType(Me.dgvGrupos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btImportar, Me.btImprimir, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(1240, 54)
        Me.tsMenuPrincipal.TabIndex = 156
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
        'btImprimir
        '
        Me.btImprimir.Image = My.Resources.Resources.printer
        Me.btImprimir.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(57, 51)
        Me.btImprimir.Text = "&Imprimir"
        Me.btImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtMesAno
        '
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(91, 67)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 157
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 159
        Me.Label1.Text = "Competência:"
        '
        'dgvGrupos
        '
        Me.dgvGrupos.AllowUserToAddRows = False
        Me.dgvGrupos.AllowUserToDeleteRows = False
        Me.dgvGrupos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGrupos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dataEntrada, Me.numNoa, Me.numMaterial, Me.descricao, Me.parcela, Me.valorTotal, Me.valorParcela, Me.Perdas, Me.NaoApropriado, Me.porcCredito, Me.totalparpao, Me.totalvalorpago, Me.parcCurtoPrazo, Me.valorCurtoPrazo, Me.parcLongoPrazo, Me.valorLongoPrazo})
        Me.dgvGrupos.Location = New System.Drawing.Point(11, 97)
        Me.dgvGrupos.Name = "dgvGrupos"
        Me.dgvGrupos.ReadOnly = True
        Me.dgvGrupos.RowHeadersWidth = 15
        Me.dgvGrupos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGrupos.Size = New System.Drawing.Size(1218, 422)
        Me.dgvGrupos.TabIndex = 158
        '
        'dataEntrada
        '
        ArCellStyle144.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.dataEntrada.DefaultCellStyle = ArCellStyle144
        Me.dataEntrada.HeaderText = "Data Entrada"
        Me.dataEntrada.Name = "dataEntrada"
        Me.dataEntrada.ReadOnly = True
        '
        'numNoa
        '
        ArCellStyle145.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.numNoa.DefaultCellStyle = ArCellStyle145
        Me.numNoa.HeaderText = "Nº Nota"
        Me.numNoa.Name = "numNoa"
        Me.numNoa.ReadOnly = True
        Me.numNoa.Width = 70
        '
        'numMaterial
        '
        ArCellStyle146.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.numMaterial.DefaultCellStyle = ArCellStyle146
        Me.numMaterial.HeaderText = "Nº Material"
        Me.numMaterial.Name = "numMaterial"
        Me.numMaterial.ReadOnly = True
        Me.numMaterial.Width = 85
        '
        'descricao
        '
        ArCellStyle147.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.descricao.DefaultCellStyle = ArCellStyle147
        Me.descricao.HeaderText = "Descrição"
        Me.descricao.Name = "descricao"
        Me.descricao.ReadOnly = True
        Me.descricao.Width = 400
        '
        'parcela
        '
        ArCellStyle148.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.parcela.DefaultCellStyle = ArCellStyle148
        Me.parcela.HeaderText = "Parcela"
        Me.parcela.Name = "parcela"
        Me.parcela.ReadOnly = True
        Me.parcela.Width = 60
        '
        'valorTotal
        '
        ArCellStyle149.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorTotal.DefaultCellStyle = ArCellStyle149
        Me.valorTotal.HeaderText = "Valor Crédito"
        Me.valorTotal.Name = "valorTotal"
        Me.valorTotal.ReadOnly = True
        '
        'valorParcela
        '
        ArCellStyle150.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorParcela.DefaultCellStyle = ArCellStyle150
        Me.valorParcela.HeaderText = "Valor Apropriar"
        Me.valorParcela.Name = "valorParcela"
        Me.valorParcela.ReadOnly = True
        Me.valorParcela.Width = 95
        '
        'Perdas
        '
        ArCellStyle151.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Perdas.DefaultCellStyle = ArCellStyle151
        Me.Perdas.HeaderText = "Perdas"
        Me.Perdas.Name = "Perdas"
        Me.Perdas.ReadOnly = True
        '
        'NaoApropriado
        '
        ArCellStyle152.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.NaoApropriado.DefaultCellStyle = ArCellStyle152
        Me.NaoApropriado.HeaderText = "Apropriado"
        Me.NaoApropriado.Name = "NaoApropriado"
        Me.NaoApropriado.ReadOnly = True
        '
        'porcCredito
        '
        ArCellStyle153.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.porcCredito.DefaultCellStyle = ArCellStyle153
        Me.porcCredito.HeaderText = "% Crédito"
        Me.porcCredito.Name = "porcCredito"
        Me.porcCredito.ReadOnly = True
        '
        'totalparpao
        '
        ArCellStyle154.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.totalparpao.DefaultCellStyle = ArCellStyle154
        Me.totalparpao.HeaderText = "Total Parcelas Pagas"
        Me.totalparpao.Name = "totalparpao"
        Me.totalparpao.ReadOnly = True
        '
        'totalvalorpago
        '
        ArCellStyle155.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.totalvalorpago.DefaultCellStyle = ArCellStyle155
        Me.totalvalorpago.HeaderText = "Total Valor Pago"
        Me.totalvalorpago.Name = "totalvalorpago"
        Me.totalvalorpago.ReadOnly = True
        '
        'parcCurtoPrazo
        '
        ArCellStyle156.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.parcCurtoPrazo.DefaultCellStyle = ArCellStyle156
        Me.parcCurtoPrazo.HeaderText = "Parcelas Curto Prazo"
        Me.parcCurtoPrazo.Name = "parcCurtoPrazo"
        Me.parcCurtoPrazo.ReadOnly = True
        '
        'valorCurtoPrazo
        '
        ArCellStyle157.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorCurtoPrazo.DefaultCellStyle = ArCellStyle157
        Me.valorCurtoPrazo.HeaderText = "Valor Curto Prazo"
        Me.valorCurtoPrazo.Name = "valorCurtoPrazo"
        Me.valorCurtoPrazo.ReadOnly = True
        '
        'parcLongoPrazo
        '
        ArCellStyle158.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.parcLongoPrazo.DefaultCellStyle = ArCellStyle158
        Me.parcLongoPrazo.HeaderText = "Parcelas Longo Prazo"
        Me.parcLongoPrazo.Name = "parcLongoPrazo"
        Me.parcLongoPrazo.ReadOnly = True
        '
        'valorLongoPrazo
        '
        ArCellStyle159.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.valorLongoPrazo.DefaultCellStyle = ArCellStyle159
        Me.valorLongoPrazo.HeaderText = "Valor Longo Prazo"
        Me.valorLongoPrazo.Name = "valorLongoPrazo"
        Me.valorLongoPrazo.ReadOnly = True
        '
        'FrmResumoCiap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1240, 531)
        Me.Controls.Add(Me.txtMesAno)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvGrupos)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmResumoCiap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Resumo CIAP"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        CType(Me.dgvGrupos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvGrupos As System.Windows.Forms.DataGridView
    Friend WithEvents dataEntrada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numNoa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numMaterial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descricao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents parcela As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorParcela As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Perdas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NaoApropriado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents porcCredito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalparpao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalvalorpago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents parcCurtoPrazo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorCurtoPrazo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents parcLongoPrazo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorLongoPrazo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btImprimir As System.Windows.Forms.ToolStripButton
End Class
