<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLivroApuracaoICMS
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
        Me.btImportar = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btImprimir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvEntradas = New System.Windows.Forms.DataGridView()
        Me.cfopEntrada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ufEntrada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorContabilEntrada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.isentasEntrada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.outrasEntrada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSaidas = New System.Windows.Forms.DataGridView()
        Me.cfopSaida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ufSaida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorContabilSaida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.baseSaida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.impostoSaida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.isentasSaida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.outrasSaida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tsMenuPrincipal.SuspendLayout()
        CType(Me.dgvEntradas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSaidas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btImportar, Me.separador1, Me.btImprimir, Me.ToolStripSeparator1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(800, 54)
        Me.tsMenuPrincipal.TabIndex = 0
        Me.tsMenuPrincipal.Text = "ToolStrip1"
        '
        'btImportar
        '
        Me.btImportar.Image = My.Resources.Resources.process
        Me.btImportar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btImportar.Name = "btImportar"
        Me.btImportar.Size = New System.Drawing.Size(62, 51)
        Me.btImportar.Text = "&Consultar"
        Me.btImportar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btImportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImprimir
        '
        Me.btImprimir.Image = My.Resources.Resources.printer
        Me.btImprimir.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(55, 51)
        Me.btImprimir.Text = "&Imprimir"
        Me.btImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'separador1
        '
        Me.separador1.Name = "separador1"
        Me.separador1.Size = New System.Drawing.Size(6, 54)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'txtMesAno
        '
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(90, 64)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 1
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'dgvEntradas
        '
        Me.dgvEntradas.AllowUserToAddRows = False
        Me.dgvEntradas.AllowUserToDeleteRows = False
        Me.dgvEntradas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEntradas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfopEntrada, Me.ufEntrada, Me.valorContabilEntrada, Me.isentasEntrada, Me.outrasEntrada})
        Me.dgvEntradas.Location = New System.Drawing.Point(12, 110)
        Me.dgvEntradas.Name = "dgvEntradas"
        Me.dgvEntradas.ReadOnly = True
        Me.dgvEntradas.Size = New System.Drawing.Size(776, 200)
        Me.dgvEntradas.TabIndex = 2
        '
        'cfopEntrada
        '
        Me.cfopEntrada.HeaderText = "CFOP"
        Me.cfopEntrada.Name = "cfopEntrada"
        Me.cfopEntrada.ReadOnly = True
        '
        'ufEntrada
        '
        Me.ufEntrada.HeaderText = "UF"
        Me.ufEntrada.Name = "ufEntrada"
        Me.ufEntrada.ReadOnly = True
        '
        'valorContabilEntrada
        '
        Me.valorContabilEntrada.HeaderText = "Valor Contábil"
        Me.valorContabilEntrada.Name = "valorContabilEntrada"
        Me.valorContabilEntrada.ReadOnly = True
        '
        'isentasEntrada
        '
        Me.isentasEntrada.HeaderText = "Isentas"
        Me.isentasEntrada.Name = "isentasEntrada"
        Me.isentasEntrada.ReadOnly = True
        '
        'outrasEntrada
        '
        Me.outrasEntrada.HeaderText = "Outras"
        Me.outrasEntrada.Name = "outrasEntrada"
        Me.outrasEntrada.ReadOnly = True
        '
        'dgvSaidas
        '
        Me.dgvSaidas.AllowUserToAddRows = False
        Me.dgvSaidas.AllowUserToDeleteRows = False
        Me.dgvSaidas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSaidas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfopSaida, Me.ufSaida, Me.valorContabilSaida, Me.baseSaida, Me.impostoSaida, Me.isentasSaida, Me.outrasSaida})
        Me.dgvSaidas.Location = New System.Drawing.Point(12, 340)
        Me.dgvSaidas.Name = "dgvSaidas"
        Me.dgvSaidas.ReadOnly = True
        Me.dgvSaidas.Size = New System.Drawing.Size(776, 200)
        Me.dgvSaidas.TabIndex = 3
        '
        'cfopSaida
        '
        Me.cfopSaida.HeaderText = "CFOP"
        Me.cfopSaida.Name = "cfopSaida"
        Me.cfopSaida.ReadOnly = True
        '
        'ufSaida
        '
        Me.ufSaida.HeaderText = "UF"
        Me.ufSaida.Name = "ufSaida"
        Me.ufSaida.ReadOnly = True
        '
        'valorContabilSaida
        '
        Me.valorContabilSaida.HeaderText = "Valor Contábil"
        Me.valorContabilSaida.Name = "valorContabilSaida"
        Me.valorContabilSaida.ReadOnly = True
        '
        'baseSaida
        '
        Me.baseSaida.HeaderText = "Base Cálculo"
        Me.baseSaida.Name = "baseSaida"
        Me.baseSaida.ReadOnly = True
        '
        'impostoSaida
        '
        Me.impostoSaida.HeaderText = "Imposto"
        Me.impostoSaida.Name = "impostoSaida"
        Me.impostoSaida.ReadOnly = True
        '
        'isentasSaida
        '
        Me.isentasSaida.HeaderText = "Isentas"
        Me.isentasSaida.Name = "isentasSaida"
        Me.isentasSaida.ReadOnly = True
        '
        'outrasSaida
        '
        Me.outrasSaida.HeaderText = "Outras"
        Me.outrasSaida.Name = "outrasSaida"
        Me.outrasSaida.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Competência:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Entradas por CFOP:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 322)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Saídas por CFOP:"
        '
        'FrmLivroApuracaoICMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 552)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvSaidas)
        Me.Controls.Add(Me.dgvEntradas)
        Me.Controls.Add(Me.txtMesAno)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.Name = "FrmLivroApuracaoICMS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Livro Registro de Apuração do ICMS"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        CType(Me.dgvEntradas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSaidas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvEntradas As System.Windows.Forms.DataGridView
    Friend WithEvents cfopEntrada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ufEntrada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorContabilEntrada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents isentasEntrada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents outrasEntrada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSaidas As System.Windows.Forms.DataGridView
    Friend WithEvents cfopSaida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ufSaida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorContabilSaida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents baseSaida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents impostoSaida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents isentasSaida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents outrasSaida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
