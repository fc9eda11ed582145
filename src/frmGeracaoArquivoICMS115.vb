<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGeracaoArquivoICMS115
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This label, txtResponsavel, GroupBox2 and its radio buttons start hidden (Visible = False).
    ''' </summary>
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Because all three radio buttons sit inside GroupBox2, Windows Forms lets only one of them be
    ''' checked at a time, and none is checked when the form opens.
    ''' </summary>
    Friend WithEvents rbDadosCadastrais As System.Windows.Forms.RadioButton
    Friend WithEvents rbItem As System.Windows.Forms.RadioButton
    Friend WithEvents rbMestre As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Sits on the same row as txtDiretorio, just past the right edge of its 377-pixel width.
    ''' </summary>
    Friend WithEvents btnDiretorio As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' The box is read-only, so the folder can only change when code sets Text. MaxLength 100
    ''' limits typing only, not paths assigned in code.
    ''' </summary>
    Friend WithEvents txtDiretorio As System.Windows.Forms.TextBox
    Friend WithEvents txtResponsavel As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Its Text drops the slash and prompt characters because TextMaskFormat is
    ''' ExcludePromptAndLiterals, so "03/2024" reads back as "032024". The box is read-only, so the
    ''' user cannot type in it.
    ''' </summary>
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The DropDownList style means the user can only pick an item, never type one. Both items are
    ''' added in InitializeComponent, and SelectedIndex stays at -1 until something selects one.
    ''' </summary>
    Friend WithEvents cmbTipoArquivo As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Gets the same two items as cmbTipoArquivo and also uses DropDownList, so its Text is empty
    ''' until an item is selected.
    ''' </summary>
    Friend WithEvents cmbResponsavel As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' The ampersands in the two button captions make Alt+G trigger Gerar and Alt+F trigger Fechar.
    ''' The strip is 54 pixels tall, so GroupBox1 starts at y 57, just below it.
    ''' </summary>
    Friend WithEvents tstPrincipalForm As System.Windows.Forms.ToolStrip
    Friend WithEvents btGerar As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuSeparador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton

    '*********************************************************************
    'DECLARA AS VARIAVEIS PUBLICAS
    '*********************************************************************
    Public DiretorioIcms115 As String
    ''' <summary>
    ''' These are public fields that other code can read or set directly. Until something sets them,
    ''' the strings are Nothing and the two Date fields hold Date.MinValue.
    ''' </summary>
    Public NomeArquivo As String
    Public VerificarNome As String
    Public NomeArquivoBackup As String
    Public NomeArquivoZip As String
    Public DataBandeiraInicio As Date
    Public DtBcoDados As Date
    ''' <summary>
    ''' As Public Const, these belong to the type rather than to a form instance, so they can be
    ''' read as frmGeracaoArquivoICMS115.SEPARADOR without creating the form.
    ''' </summary>
    Public Const NUMERICO As Integer = 0
    Public Const ALFANUMERICO As Integer = 1
    Public Const SEPARADOR As String = "|"
    '*********************************************************************

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed even if disposing the
        ' components throws.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects may already be gone. So components is released only on an explicit Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado no Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeracaoArquivoICMS115))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbDadosCadastrais = New System.Windows.Forms.RadioButton()
        Me.rbItem = New System.Windows.Forms.RadioButton()
        Me.rbMestre = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnDiretorio = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDiretorio = New System.Windows.Forms.TextBox()
        Me.txtResponsavel = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbResponsavel = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbTipoArquivo = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tstPrincipalForm = New System.Windows.Forms.ToolStrip()
        Me.btGerar = New System.Windows.Forms.ToolStripButton()
        Me.menuSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tstPrincipalForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 312)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "Responsável:"
        Me.Label3.Visible = False
        '
        'rbDadosCadastrais
        '
        Me.rbDadosCadastrais.AutoSize = True
        Me.rbDadosCadastrais.Location = New System.Drawing.Point(95, 58)
        Me.rbDadosCadastrais.Name = "rbDadosCadastrais"
        Me.rbDadosCadastrais.Size = New System.Drawing.Size(367, 17)
        Me.rbDadosCadastrais.TabIndex = 72
        Me.rbDadosCadastrais.TabStop = True
        Me.rbDadosCadastrais.Text = "DADOS CADASTRAIS DO DESTINATÁRIO DO DOCUMENTO FISCAL"
        Me.rbDadosCadastrais.UseVisualStyleBackColor = True
        '
        'rbItem
        '
        Me.rbItem.AutoSize = True
        Me.rbItem.Location = New System.Drawing.Point(95, 36)
        Me.rbItem.Name = "rbItem"
        Me.rbItem.Size = New System.Drawing.Size(181, 17)
        Me.rbItem.TabIndex = 71
        Me.rbItem.TabStop = True
        Me.rbItem.Text = "ITEM DE DOCUMENTO FISCAL"
        Me.rbItem.UseVisualStyleBackColor = True
        '
        'rbMestre
        '
        Me.rbMestre.AutoSize = True
        Me.rbMestre.Location = New System.Drawing.Point(95, 14)
        Me.rbMestre.Name = "rbMestre"
        Me.rbMestre.Size = New System.Drawing.Size(200, 17)
        Me.rbMestre.TabIndex = 70
        Me.rbMestre.TabStop = True
        Me.rbMestre.Text = "MESTRE DE DOCUMENTO FISCAL"
        Me.rbMestre.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "Tipo de arquivo:"
        '
        'btnDiretorio
        '
        Me.btnDiretorio.Location = New System.Drawing.Point(465, 112)
        Me.btnDiretorio.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDiretorio.Name = "btnDiretorio"
        Me.btnDiretorio.Size = New System.Drawing.Size(32, 20)
        Me.btnDiretorio.TabIndex = 75
        Me.btnDiretorio.Text = ". . ."
        Me.btnDiretorio.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "Diretório:"
        '
        'txtDiretorio
        '
        Me.txtDiretorio.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiretorio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiretorio.Location = New System.Drawing.Point(84, 112)
        Me.txtDiretorio.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDiretorio.MaxLength = 100
        Me.txtDiretorio.Name = "txtDiretorio"
        Me.txtDiretorio.ReadOnly = True
        Me.txtDiretorio.Size = New System.Drawing.Size(377, 23)
        Me.txtDiretorio.TabIndex = 73
        '
        'txtResponsavel
        '
        Me.txtResponsavel.BackColor = System.Drawing.SystemColors.Window
        Me.txtResponsavel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResponsavel.Location = New System.Drawing.Point(98, 308)
        Me.txtResponsavel.Margin = New System.Windows.Forms.Padding(2)
        Me.txtResponsavel.MaxLength = 100
        Me.txtResponsavel.Name = "txtResponsavel"
        Me.txtResponsavel.ReadOnly = True
        Me.txtResponsavel.Size = New System.Drawing.Size(377, 23)
        Me.txtResponsavel.TabIndex = 71
        Me.txtResponsavel.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbDadosCadastrais)
        Me.GroupBox2.Controls.Add(Me.rbItem)
        Me.GroupBox2.Controls.Add(Me.rbMestre)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 217)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(502, 87)
        Me.GroupBox2.TabIndex = 70
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'txtMesAno
        '
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(84, 12)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.ReadOnly = True
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 69
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "Competência:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbResponsavel)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cmbTipoArquivo)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.btnDiretorio)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDiretorio)
        Me.GroupBox1.Controls.Add(Me.txtMesAno)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 57)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(514, 156)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'cmbResponsavel
        '
        Me.cmbResponsavel.AccessibleDescription = "Tipo de Cálculo"
        Me.cmbResponsavel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResponsavel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbResponsavel.FormattingEnabled = True
        Me.cmbResponsavel.Items.AddRange(New Object() {"Valor", "Percentual"})
        Me.cmbResponsavel.Location = New System.Drawing.Point(85, 76)
        Me.cmbResponsavel.Name = "cmbResponsavel"
        Me.cmbResponsavel.Size = New System.Drawing.Size(376, 21)
        Me.cmbResponsavel.TabIndex = 79
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "Responsável:"
        '
        'cmbTipoArquivo
        '
        Me.cmbTipoArquivo.AccessibleDescription = "Tipo de Cálculo"
        Me.cmbTipoArquivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoArquivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoArquivo.FormattingEnabled = True
        Me.cmbTipoArquivo.Items.AddRange(New Object() {"Valor", "Percentual"})
        Me.cmbTipoArquivo.Location = New System.Drawing.Point(85, 43)
        Me.cmbTipoArquivo.Name = "cmbTipoArquivo"
        Me.cmbTipoArquivo.Size = New System.Drawing.Size(115, 21)
        Me.cmbTipoArquivo.TabIndex = 76
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 77
        Me.Label5.Text = "Tipo arquivo:"
        '
        'tstPrincipalForm
        '
        Me.tstPrincipalForm.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tstPrincipalForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btGerar, Me.menuSeparador1, Me.btFechar})
        Me.tstPrincipalForm.Location = New System.Drawing.Point(0, 0)
        Me.tstPrincipalForm.Name = "tstPrincipalForm"
        Me.tstPrincipalForm.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.tstPrincipalForm.Size = New System.Drawing.Size(528, 54)
        Me.tstPrincipalForm.TabIndex = 73
        Me.tstPrincipalForm.Text = "ToolStrip1"
        '
        'btGerar
        '
        Me.btGerar.Image = CType(resources.GetObject("btGerar.Image"), System.Drawing.Image)
        Me.btGerar.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btGerar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btGerar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btGerar.Name = "btGerar"
        Me.btGerar.Size = New System.Drawing.Size(39, 51)
        Me.btGerar.Text = "&Gerar"
        Me.btGerar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btGerar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'menuSeparador1
        '
        Me.menuSeparador1.Name = "menuSeparador1"
        Me.menuSeparador1.Size = New System.Drawing.Size(6, 54)
        '
        'btFechar
        '
        Me.btFechar.Image = CType(resources.GetObject("btFechar.Image"), System.Drawing.Image)
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmGeracaoArquivoICMS115
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(528, 341)
        Me.Controls.Add(Me.tstPrincipalForm)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtResponsavel)
        Me.Controls.Add(Me.Label3)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGeracaoArquivoICMS115"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Geração de Arquivo ICMS 115"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tstPrincipalForm.ResumeLayout(False)
        Me.tstPrincipalForm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
