<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEFDContribuicoes
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only when disposing is true, meaning the call came from
            ' Dispose rather than the finalizer; the field can be Nothing when no designer
            ' component needed a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs in Finally so the base form is disposed even if components.Dispose throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEFDContribuicoes))
        Me.tstPrincipalForm = New System.Windows.Forms.ToolStrip()
        Me.btGerar = New System.Windows.Forms.ToolStripButton()
        Me.btLimpar = New System.Windows.Forms.ToolStripButton()
        Me.menuSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtRecibo = New System.Windows.Forms.TextBox()
        Me.cbFinalidade = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbResponsavel = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDiretorio = New System.Windows.Forms.Button()
        Me.txtArquivo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tstPrincipalForm.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tstPrincipalForm
        '
        Me.tstPrincipalForm.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tstPrincipalForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btGerar, Me.btLimpar, Me.menuSeparador1, Me.btFechar})
        Me.tstPrincipalForm.Location = New System.Drawing.Point(0, 0)
        Me.tstPrincipalForm.Name = "tstPrincipalForm"
        Me.tstPrincipalForm.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.tstPrincipalForm.Size = New System.Drawing.Size(550, 54)
        Me.tstPrincipalForm.TabIndex = 6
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
        'btLimpar
        '
        Me.btLimpar.Image = My.Resources.Resources.historico
        Me.btLimpar.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btLimpar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btLimpar.Name = "btLimpar"
        Me.btLimpar.Size = New System.Drawing.Size(48, 51)
        Me.btLimpar.Text = "&Limpar"
        Me.btLimpar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btLimpar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.cbFinalidade)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cmbResponsavel)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtMesAno)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnDiretorio)
        Me.GroupBox1.Controls.Add(Me.txtArquivo)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(532, 198)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtRecibo)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 137)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(513, 55)
        Me.GroupBox3.TabIndex = 197
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Número do Recibo da Escrituração a ser retificada"
        Me.GroupBox3.Visible = False
        '
        'txtRecibo
        '
        Me.txtRecibo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecibo.Location = New System.Drawing.Point(14, 21)
        Me.txtRecibo.MaxLength = 41
        Me.txtRecibo.Multiline = True
        Me.txtRecibo.Name = "txtRecibo"
        Me.txtRecibo.Size = New System.Drawing.Size(485, 22)
        Me.txtRecibo.TabIndex = 17
        '
        'cbFinalidade
        '
        Me.cbFinalidade.AccessibleDescription = ""
        Me.cbFinalidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFinalidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFinalidade.FormattingEnabled = True
        Me.cbFinalidade.Items.AddRange(New Object() {"[0] - Remessa do arquivo original", "[1] - Remessa do arquivo retificador"})
        Me.cbFinalidade.Location = New System.Drawing.Point(102, 47)
        Me.cbFinalidade.Name = "cbFinalidade"
        Me.cbFinalidade.Size = New System.Drawing.Size(423, 21)
        Me.cbFinalidade.TabIndex = 195
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 13)
        Me.Label6.TabIndex = 196
        Me.Label6.Text = "Finalidade arq:"
        '
        'cmbResponsavel
        '
        Me.cmbResponsavel.AccessibleDescription = "Tipo de Cálculo"
        Me.cmbResponsavel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResponsavel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbResponsavel.FormattingEnabled = True
        Me.cmbResponsavel.Items.AddRange(New Object() {"Valor", "Percentual"})
        Me.cmbResponsavel.Location = New System.Drawing.Point(102, 77)
        Me.cmbResponsavel.Name = "cmbResponsavel"
        Me.cmbResponsavel.Size = New System.Drawing.Size(422, 21)
        Me.cmbResponsavel.TabIndex = 194
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 193
        Me.Label3.Text = "Responsável:"
        '
        'txtMesAno
        '
        Me.txtMesAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(95, 19)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 1
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "Competência:"
        '
        'btnDiretorio
        '
        Me.btnDiretorio.Location = New System.Drawing.Point(492, 108)
        Me.btnDiretorio.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDiretorio.Name = "btnDiretorio"
        Me.btnDiretorio.Size = New System.Drawing.Size(32, 20)
        Me.btnDiretorio.TabIndex = 3
        Me.btnDiretorio.Text = ". . ."
        Me.btnDiretorio.UseVisualStyleBackColor = True
        '
        'txtArquivo
        '
        Me.txtArquivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArquivo.Location = New System.Drawing.Point(102, 108)
        Me.txtArquivo.MaxLength = 3
        Me.txtArquivo.Name = "txtArquivo"
        Me.txtArquivo.ReadOnly = True
        Me.txtArquivo.Size = New System.Drawing.Size(386, 20)
        Me.txtArquivo.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 77
        Me.Label7.Text = "Arquivo:"
        '
        'frmEFDContribuicoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(550, 267)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tstPrincipalForm)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEFDContribuicoes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EFD Contribuições"
        Me.tstPrincipalForm.ResumeLayout(False)
        Me.tstPrincipalForm.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to these controls, so assigning a new
    ''' instance to one of these fields moves its handlers to the new control.
    ''' </summary>
    Friend WithEvents tstPrincipalForm As System.Windows.Forms.ToolStrip
    Friend WithEvents btGerar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btLimpar As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuSeparador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDiretorio As System.Windows.Forms.Button
    Friend WithEvents txtArquivo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbResponsavel As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbFinalidade As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRecibo As System.Windows.Forms.TextBox

    ''' <summary>
    ''' InitializeComponent must run first, because the handlers and any later setup rely on the
    ''' WithEvents fields it creates.
    ''' </summary>
    Public Sub New()

        ' Esta chamada é requerida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        ' Close runs FormClosing, and a form shown modelessly is then disposed through Dispose
        ' above.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Declared without As, so the field is typed Object and holds the string "|".
    ''' </summary>
    Public SEPARADOR = "|"
    Public DIRETORIO_EFD As String = String.Empty
    Public DIRETORIO_EFD_BACKUP As String = "C:\EFD\BACKUP\"
    Public NOME_ARQUIVO As String = String.Empty
    Public NOME_ARQUIVO_BACKUP As String = String.Empty

    Public Function DesFormatar(texto) As String
        ' texto is untyped, so Replace is late-bound. Spaces are kept, so "(11) 1234-5678" becomes
        ' "11 12345678".
        Return texto.Replace("(", "").Replace(")", "").Replace(".", "").Replace("-", "").Replace("/", "").Replace(":", "").Replace(",", "")
    End Function

    ''' <summary>
    ''' A missing file is not an error: nothing happens and no exception is raised.
    ''' </summary>
    Public Sub ExcluirArquivo(nomeArquivo As String)

        If IO.File.Exists(nomeArquivo) Then
            ' Closes file number 1 of the VB file functions, which would otherwise hold the file
            ' open and make Delete fail.
            FileClose(1)
            IO.File.Delete(nomeArquivo)
        Else
        End If

    End Sub

    ''' <summary>
    ''' Any exception from creating or showing the dialog is caught and shown in a message box, so
    ''' the form stays open.
    ''' </summary>
    Private Sub btnDiretorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiretorio.Click
        Dim mSaveFileDialog As SaveFileDialog
        Try
            mSaveFileDialog = New SaveFileDialog()
            mSaveFileDialog.Filter = "txt files (*.txt)|*.txt"
            mSaveFileDialog.FilterIndex = 2
            mSaveFileDialog.RestoreDirectory = True
            ' On cancel, the previously chosen path in txtArquivo is kept.
            If mSaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' FileName is the full path, and txtArquivo's MaxLength of 3 limits only typing,
                ' so the whole path is stored.
                txtArquivo.Text = mSaveFileDialog.FileName
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btLimpar_Click(sender As Object, e As EventArgs) Handles btLimpar.Click
        Dim dataAtual As Date
        ' Reading the clock once makes the month and the year come from the same instant, so a
        ' reset at the turn of a year cannot pair December with the new year.
        dataAtual = Date.Now

        ' The mask's slash is a literal and is not typed, so the month (MM) and year (yyyy) give
        ' six digits that fill "##/####". Only the month and the file are reset; the combo boxes
        ' and the receipt field keep their values.
        txtMesAno.Text = Format(dataAtual, "MM") + Format(dataAtual, "yyyy")
        ' txtArquivo is ReadOnly, so after this reset only btnDiretorio can fill it again.
        txtArquivo.Text = String.Empty
    End Sub

End Class
