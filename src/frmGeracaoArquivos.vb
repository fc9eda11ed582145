Imports IXNETRA.Apoio.UI
Imports System.Data.OleDb
Imports System.ComponentModel
Imports GemBox.Spreadsheet

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGeracaoArquivos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read once when the form is created, so a changed setting only applies to forms opened
    ''' afterwards.
    ''' </summary>
    Private baseAlmox As String = ModPrincipal.getConfig("bd.integracao.almox", "")

#Region "CONSTANTES"
    Public Const NUMERICO As Integer = 0
    Public Const ALFANUMERICO As Integer = 1
#End Region

#Region "VARIAVEIS"
    ''' <summary>
    ''' Both folders end in a backslash so a file name can be appended directly to form a path.
    ''' The GIA folder is the setting gia.diretorio (table configuracoes), C:\GIA\ when it is not set.
    ''' </summary>
    Public Diretorio As String = ModPrincipal.getConfig("gia.diretorio", "C:\GIA\")
    ''' <summary>
    ''' Unlike Diretorio, the ICMS 115 folder is fixed here and not read from configuration.
    ''' </summary>
    Public DiretorioIcms115 As String = "C:\ICMS115\"
    ''' <summary>
    ''' Both names start empty rather than Nothing, so members such as Length or Trim can be called
    ''' on them before any file name is set.
    ''' </summary>
    Public NomeArquivo As String = String.Empty
    Public NomeArquivoBackup As String = String.Empty
    ''' <summary>
    ''' With no initializer, these two dates hold Date.MinValue until other code assigns them.
    ''' </summary>
    Public DataBandeiraInicio As DateTime
    Public DtBcoDados As DateTime
#End Region

    ''' <summary>
    ''' Field initializers, including both getConfig reads, run before this body, so settings are
    ''' loaded before any control exists.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even when disposing the designer components
        ' throws.
        Try
            ' InitializeComponent never assigns components, so it stays Nothing and this check
            ' skips the call; when disposing is False, managed objects are left alone.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeracaoArquivos))
        Me.tstPrincipalForm = New System.Windows.Forms.ToolStrip()
        Me.btGerar = New System.Windows.Forms.ToolStripButton()
        Me.menuSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.cmbCPR = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkDestinatario = New System.Windows.Forms.CheckBox()
        Me.chkItem = New System.Windows.Forms.CheckBox()
        Me.chkMestre = New System.Windows.Forms.CheckBox()
        Me.txtMesAnoICMS115 = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbICMS115 = New System.Windows.Forms.RadioButton()
        Me.rbGia = New System.Windows.Forms.RadioButton()
        Me.tstPrincipalForm.SuspendLayout()
        Me.gbxDados.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tstPrincipalForm
        '
        Me.tstPrincipalForm.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tstPrincipalForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btGerar, Me.menuSeparador1, Me.btFechar})
        Me.tstPrincipalForm.Location = New System.Drawing.Point(0, 0)
        Me.tstPrincipalForm.Name = "tstPrincipalForm"
        Me.tstPrincipalForm.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.tstPrincipalForm.Size = New System.Drawing.Size(637, 54)
        Me.tstPrincipalForm.TabIndex = 1
        Me.tstPrincipalForm.Text = "ToolStrip1"
        '
        'btGerar
        '
        Me.btGerar.Image = CType(resources.GetObject("btGerar.Image"), System.Drawing.Image)
        Me.btGerar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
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
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'gbxDados
        '
        Me.gbxDados.Controls.Add(Me.cmbCPR)
        Me.gbxDados.Controls.Add(Me.Label27)
        Me.gbxDados.Controls.Add(Me.txtMesAno)
        Me.gbxDados.Controls.Add(Me.Label1)
        Me.gbxDados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxDados.Location = New System.Drawing.Point(5, 45)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Size = New System.Drawing.Size(539, 89)
        Me.gbxDados.TabIndex = 2
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Geração Arquivo GIA - Filtro"
        '
        'cmbCPR
        '
        Me.cmbCPR.AccessibleDescription = "Estado"
        Me.cmbCPR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCPR.FormattingEnabled = True
        Me.cmbCPR.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Separado(a)", "Divorciado(a)", "Viúvo(a)"})
        Me.cmbCPR.Location = New System.Drawing.Point(44, 24)
        Me.cmbCPR.Name = "cmbCPR"
        Me.cmbCPR.Size = New System.Drawing.Size(482, 21)
        Me.cmbCPR.TabIndex = 173
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 28)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 13)
        Me.Label27.TabIndex = 174
        Me.Label27.Text = "CPR :"
        '
        'txtMesAno
        '
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(85, 57)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.ReadOnly = True
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 61
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Competência:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.chkDestinatario)
        Me.GroupBox1.Controls.Add(Me.chkItem)
        Me.GroupBox1.Controls.Add(Me.chkMestre)
        Me.GroupBox1.Controls.Add(Me.txtMesAnoICMS115)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 140)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(539, 148)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Geração Arquivo CONVÊNIO ICMS 115/03 - Filtro"
        Me.GroupBox1.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Tipo:"
        '
        'chkDestinatario
        '
        Me.chkDestinatario.AutoSize = True
        Me.chkDestinatario.Checked = True
        Me.chkDestinatario.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDestinatario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDestinatario.Location = New System.Drawing.Point(9, 114)
        Me.chkDestinatario.Name = "chkDestinatario"
        Me.chkDestinatario.Size = New System.Drawing.Size(368, 17)
        Me.chkDestinatario.TabIndex = 64
        Me.chkDestinatario.Text = "DADOS CADASTRAIS DO DESTINATÁRIO DO DOCUMENTO FISCAL"
        Me.chkDestinatario.UseVisualStyleBackColor = True
        '
        'chkItem
        '
        Me.chkItem.AutoSize = True
        Me.chkItem.Checked = True
        Me.chkItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkItem.Location = New System.Drawing.Point(9, 92)
        Me.chkItem.Name = "chkItem"
        Me.chkItem.Size = New System.Drawing.Size(182, 17)
        Me.chkItem.TabIndex = 63
        Me.chkItem.Text = "ITEM DE DOCUMENTO FISCAL"
        Me.chkItem.UseVisualStyleBackColor = True
        '
        'chkMestre
        '
        Me.chkMestre.AutoSize = True
        Me.chkMestre.Checked = True
        Me.chkMestre.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMestre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMestre.Location = New System.Drawing.Point(9, 70)
        Me.chkMestre.Name = "chkMestre"
        Me.chkMestre.Size = New System.Drawing.Size(201, 17)
        Me.chkMestre.TabIndex = 62
        Me.chkMestre.Text = "MESTRE DE DOCUMENTO FISCAL"
        Me.chkMestre.UseVisualStyleBackColor = True
        '
        'txtMesAnoICMS115
        '
        Me.txtMesAnoICMS115.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAnoICMS115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAnoICMS115.Location = New System.Drawing.Point(85, 28)
        Me.txtMesAnoICMS115.Mask = "##/####"
        Me.txtMesAnoICMS115.Name = "txtMesAnoICMS115"
        Me.txtMesAnoICMS115.ReadOnly = True
        Me.txtMesAnoICMS115.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAnoICMS115.TabIndex = 61
        Me.txtMesAnoICMS115.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAnoICMS115.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "Competência:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbICMS115)
        Me.GroupBox2.Controls.Add(Me.rbGia)
        Me.GroupBox2.Controls.Add(Me.gbxDados)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 58)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(552, 302)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'rbICMS115
        '
        Me.rbICMS115.AutoSize = True
        Me.rbICMS115.Location = New System.Drawing.Point(113, 17)
        Me.rbICMS115.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rbICMS115.Name = "rbICMS115"
        Me.rbICMS115.Size = New System.Drawing.Size(148, 17)
        Me.rbICMS115.TabIndex = 5
        Me.rbICMS115.Text = "CONVÊNIO ICMS 115/03"
        Me.rbICMS115.UseVisualStyleBackColor = True
        Me.rbICMS115.Visible = False
        '
        'rbGia
        '
        Me.rbGia.AutoSize = True
        Me.rbGia.Checked = True
        Me.rbGia.Location = New System.Drawing.Point(20, 17)
        Me.rbGia.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rbGia.Name = "rbGia"
        Me.rbGia.Size = New System.Drawing.Size(43, 17)
        Me.rbGia.TabIndex = 4
        Me.rbGia.TabStop = True
        Me.rbGia.Text = "&GIA"
        Me.rbGia.UseVisualStyleBackColor = True
        '
        'frmGeracaoArquivos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 382)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.tstPrincipalForm)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGeracaoArquivos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Geração de Arquivos"
        Me.tstPrincipalForm.ResumeLayout(False)
        Me.tstPrincipalForm.PerformLayout()
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' WithEvents is what lets Handles clauses such as btFechar_Click attach to these controls;
    ''' assigning a new control to a field moves its handlers to that control.
    ''' </summary>
    Friend WithEvents tstPrincipalForm As System.Windows.Forms.ToolStrip
    Friend WithEvents btGerar As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuSeparador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbxDados As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' With mask ##/#### and ExcludePromptAndLiterals, Text yields only the six digits, month then
    ''' year, without the slash.
    ''' </summary>
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbCPR As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMesAnoICMS115 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' rbICMS115 and GroupBox1 are created hidden and rbGia starts checked, so the form opens
    ''' showing only the GIA filter.
    ''' </summary>
    Friend WithEvents rbICMS115 As System.Windows.Forms.RadioButton
    Friend WithEvents rbGia As System.Windows.Forms.RadioButton
    Friend WithEvents chkDestinatario As System.Windows.Forms.CheckBox
    Friend WithEvents chkItem As System.Windows.Forms.CheckBox
    Friend WithEvents chkMestre As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' Returns a new GUID in its default 36-character hyphenated form, or an empty string if
    ''' creation fails, so callers must check for empty.
    ''' </summary>
    Public Function GetGUID() As String
        Dim strResult As String = String.Empty
        Try
            ' ToString with no format gives 32 hex digits in hyphen-separated groups of
            ' 8-4-4-4-12.
            strResult = Guid.NewGuid.ToString
            Return strResult
        Catch ex As Exception
            ' The exception is discarded, so the empty result is the only sign of failure.
            strResult = String.Empty
            Return strResult
        End Try

    End Function


    ''' <summary>
    ''' The Handles clause on the WithEvents field wires this up, so no AddHandler call is needed.
    ''' </summary>
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        ' Closing raises FormClosing first, so a handler there can still cancel it.
        Me.Close()
    End Sub

End Class
