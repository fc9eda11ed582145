<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConsultaSaldos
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lvCredito = New System.Windows.Forms.ListView()
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btfiltrar = New System.Windows.Forms.ToolStripButton()
        Me.btImprimir = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lvDebito = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvImpostos = New System.Windows.Forms.ListView()
        Me.tab1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tab2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tab3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tab4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tab5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tab6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tab7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvImpostoInfo = New System.Windows.Forms.ListView()
        Me.descricao = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.valorContabil = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BaseCalculo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.valorImposto = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.isentas = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Outras = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3.SuspendLayout()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.lvCredito)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(69, 166)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(344, 274)
        Me.GroupBox3.TabIndex = 27
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Crédito"
        'lvCredito
        Me.lvCredito.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader11})
        Me.lvCredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvCredito.FullRowSelect = True
        Me.lvCredito.HideSelection = False
        Me.lvCredito.Location = New System.Drawing.Point(10, 19)
        Me.lvCredito.MultiSelect = False
        Me.lvCredito.Name = "lvCredito"
        Me.lvCredito.Size = New System.Drawing.Size(327, 249)
        Me.lvCredito.TabIndex = 1
        Me.lvCredito.UseCompatibleStateImageBehavior = False
        Me.lvCredito.View = System.Windows.Forms.View.Details
        'ColumnHeader8
        Me.ColumnHeader8.Text = "Descrição"
        Me.ColumnHeader8.Width = 210
        'ColumnHeader11
        Me.ColumnHeader11.Text = "Valor"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader11.Width = 90
        'tsMenuPrincipal
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btfiltrar, Me.btImprimir, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(868, 54)
        Me.tsMenuPrincipal.TabIndex = 28
        Me.tsMenuPrincipal.Text = "ToolStrip1"
        'btfiltrar
        Me.btfiltrar.Image = My.Resources.Resources.process
        Me.btfiltrar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btfiltrar.Name = "btfiltrar"
        Me.btfiltrar.Size = New System.Drawing.Size(62, 51)
        Me.btfiltrar.Text = "&Apuração"
        Me.btfiltrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btfiltrar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'btImprimir
        Me.btImprimir.Image = My.Resources.Resources.printer
        Me.btImprimir.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(57, 51)
        Me.btImprimir.Text = "&Imprimir"
        Me.btImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'separador1
        Me.separador1.Name = "separador1"
        Me.separador1.Size = New System.Drawing.Size(6, 54)
        'btFechar
        Me.btFechar.Image = My.Resources.Resources.home
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'txtMesAno
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(87, 14)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 0
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        'Label1
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "Competência:"
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.lvDebito)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(426, 166)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(358, 274)
        Me.GroupBox1.TabIndex = 60
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Débito"
        'lvDebito
        Me.lvDebito.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader5})
        Me.lvDebito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvDebito.FullRowSelect = True
        Me.lvDebito.HideSelection = False
        Me.lvDebito.Location = New System.Drawing.Point(7, 19)
        Me.lvDebito.MultiSelect = False
        Me.lvDebito.Name = "lvDebito"
        Me.lvDebito.Size = New System.Drawing.Size(345, 249)
        Me.lvDebito.TabIndex = 0
        Me.lvDebito.UseCompatibleStateImageBehavior = False
        Me.lvDebito.View = System.Windows.Forms.View.Details
        'ColumnHeader2
        Me.ColumnHeader2.Text = "Descrição"
        Me.ColumnHeader2.Width = 230
        'ColumnHeader5
        Me.ColumnHeader5.Text = "Valor"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 90
        'lvImpostos
        Me.lvImpostos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvImpostos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.tab1, Me.tab2, Me.tab3, Me.tab4, Me.tab5, Me.tab6, Me.tab7})
        Me.lvImpostos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvImpostos.FullRowSelect = True
        Me.lvImpostos.HideSelection = False
        Me.lvImpostos.Location = New System.Drawing.Point(12, 44)
        Me.lvImpostos.MultiSelect = False
        Me.lvImpostos.Name = "lvImpostos"
        Me.lvImpostos.Size = New System.Drawing.Size(239, 116)
        Me.lvImpostos.TabIndex = 139
        Me.lvImpostos.UseCompatibleStateImageBehavior = False
        Me.lvImpostos.View = System.Windows.Forms.View.Details
        'tab1
        Me.tab1.Text = "imposto"
        Me.tab1.Width = 80
        'tab2
        Me.tab2.Text = "Valor"
        Me.tab2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tab2.Width = 120
        'tab3
        Me.tab3.Text = ""
        Me.tab3.Width = 20
        'tab4
        Me.tab4.Text = "total notas almox"
        Me.tab4.Width = 0
        'tab5
        Me.tab5.Text = "icms_energia"
        Me.tab5.Width = 0
        'tab6
        Me.tab6.Text = "difali"
        Me.tab6.Width = 0
        'tab7
        Me.tab7.Text = "fecp"
        Me.tab7.Width = 0
        'lvImpostoInfo
        Me.lvImpostoInfo.AccessibleDescription = " "
        Me.lvImpostoInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvImpostoInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.descricao, Me.valorContabil, Me.BaseCalculo, Me.valorImposto, Me.isentas, Me.Outras})
        Me.lvImpostoInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvImpostoInfo.FullRowSelect = True
        Me.lvImpostoInfo.HideSelection = False
        Me.lvImpostoInfo.Location = New System.Drawing.Point(255, 42)
        Me.lvImpostoInfo.MultiSelect = False
        Me.lvImpostoInfo.Name = "lvImpostoInfo"
        Me.lvImpostoInfo.Size = New System.Drawing.Size(593, 118)
        Me.lvImpostoInfo.TabIndex = 140
        Me.lvImpostoInfo.UseCompatibleStateImageBehavior = False
        Me.lvImpostoInfo.View = System.Windows.Forms.View.Details
        'descricao
        Me.descricao.Text = "Descrição"
        Me.descricao.Width = 80
        'valorContabil
        Me.valorContabil.Text = "Valor Contábil"
        Me.valorContabil.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.valorContabil.Width = 100
        'BaseCalculo
        Me.BaseCalculo.Text = "Base Cálculo"
        Me.BaseCalculo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BaseCalculo.Width = 100
        'valorImposto
        Me.valorImposto.Text = "Valor Imposto"
        Me.valorImposto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.valorImposto.Width = 100
        'isentas
        Me.isentas.Text = "Isentas"
        Me.isentas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.isentas.Width = 100
        'Outras
        Me.Outras.Text = "Outras"
        Me.Outras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Outras.Width = 100
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.txtMesAno)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lvImpostoInfo)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.lvImpostos)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 54)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(852, 454)
        Me.GroupBox2.TabIndex = 141
        Me.GroupBox2.TabStop = False
        'FrmConsultaSaldos
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 515)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConsultaSaldos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Apuração de impostos"
        Me.GroupBox3.ResumeLayout(False)
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lvDebito As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvCredito As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvImpostos As System.Windows.Forms.ListView
    Friend WithEvents tab1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tab2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tab3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btfiltrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvImpostoInfo As System.Windows.Forms.ListView
    Friend WithEvents descricao As System.Windows.Forms.ColumnHeader
    Friend WithEvents valorContabil As System.Windows.Forms.ColumnHeader
    Friend WithEvents BaseCalculo As System.Windows.Forms.ColumnHeader
    Friend WithEvents valorImposto As System.Windows.Forms.ColumnHeader
    Friend WithEvents isentas As System.Windows.Forms.ColumnHeader
    Friend WithEvents Outras As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents tab4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tab5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tab6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tab7 As System.Windows.Forms.ColumnHeader
End Class
