<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCadastroEmpresa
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
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblCodigo = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.lblRazaoSocial = New System.Windows.Forms.Label()
        Me.txtRazaoSocial = New System.Windows.Forms.TextBox()
        Me.lblSigla = New System.Windows.Forms.Label()
        Me.txtSigla = New System.Windows.Forms.TextBox()
        Me.lblIdEmpresa = New System.Windows.Forms.Label()
        Me.txtIdEmpresa = New System.Windows.Forms.TextBox()
        Me.lblCNPJ = New System.Windows.Forms.Label()
        Me.txtCNPJ = New System.Windows.Forms.TextBox()
        Me.lblCNPJFormatado = New System.Windows.Forms.Label()
        Me.txtCNPJFormatado = New System.Windows.Forms.TextBox()
        Me.lblInscricaoEstadual = New System.Windows.Forms.Label()
        Me.txtInscricaoEstadual = New System.Windows.Forms.TextBox()
        Me.lblDataInscricao = New System.Windows.Forms.Label()
        Me.txtDataInscricao = New System.Windows.Forms.TextBox()
        Me.lblLogradouro = New System.Windows.Forms.Label()
        Me.txtLogradouro = New System.Windows.Forms.TextBox()
        Me.lblNumero = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.lblBairro = New System.Windows.Forms.Label()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.lblCidade = New System.Windows.Forms.Label()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.txtEstado = New System.Windows.Forms.TextBox()
        Me.lblCEP = New System.Windows.Forms.Label()
        Me.txtCEP = New System.Windows.Forms.TextBox()
        Me.lblCNAE = New System.Windows.Forms.Label()
        Me.txtCNAE = New System.Windows.Forms.TextBox()
        Me.lblNaturezaJuridica = New System.Windows.Forms.Label()
        Me.txtNaturezaJuridica = New System.Windows.Forms.TextBox()
        Me.lblRamo = New System.Windows.Forms.Label()
        Me.txtRamo = New System.Windows.Forms.TextBox()
        Me.lblClassTributaria = New System.Windows.Forms.Label()
        Me.txtClassTributaria = New System.Windows.Forms.TextBox()
        Me.lblRegimeTributario = New System.Windows.Forms.Label()
        Me.txtRegimeTributario = New System.Windows.Forms.TextBox()
        Me.lblNomeContato = New System.Windows.Forms.Label()
        Me.txtNomeContato = New System.Windows.Forms.TextBox()
        Me.lblCPFContato = New System.Windows.Forms.Label()
        Me.txtCPFContato = New System.Windows.Forms.TextBox()
        Me.lblDDDContato = New System.Windows.Forms.Label()
        Me.txtDDDContato = New System.Windows.Forms.TextBox()
        Me.lblFoneContato = New System.Windows.Forms.Label()
        Me.txtFoneContato = New System.Windows.Forms.TextBox()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCodigoPrincipal
        '
        Me.txtCodigoPrincipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(772, 20)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.ReadOnly = True
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(50, 20)
        Me.txtCodigoPrincipal.TabIndex = 32
        Me.txtCodigoPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCodigoPrincipal.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtFoneContato)
        Me.GroupBox1.Controls.Add(Me.lblFoneContato)
        Me.GroupBox1.Controls.Add(Me.txtDDDContato)
        Me.GroupBox1.Controls.Add(Me.lblDDDContato)
        Me.GroupBox1.Controls.Add(Me.txtCPFContato)
        Me.GroupBox1.Controls.Add(Me.lblCPFContato)
        Me.GroupBox1.Controls.Add(Me.txtNomeContato)
        Me.GroupBox1.Controls.Add(Me.lblNomeContato)
        Me.GroupBox1.Controls.Add(Me.txtRegimeTributario)
        Me.GroupBox1.Controls.Add(Me.lblRegimeTributario)
        Me.GroupBox1.Controls.Add(Me.txtClassTributaria)
        Me.GroupBox1.Controls.Add(Me.lblClassTributaria)
        Me.GroupBox1.Controls.Add(Me.txtRamo)
        Me.GroupBox1.Controls.Add(Me.lblRamo)
        Me.GroupBox1.Controls.Add(Me.txtNaturezaJuridica)
        Me.GroupBox1.Controls.Add(Me.lblNaturezaJuridica)
        Me.GroupBox1.Controls.Add(Me.txtCNAE)
        Me.GroupBox1.Controls.Add(Me.lblCNAE)
        Me.GroupBox1.Controls.Add(Me.txtCEP)
        Me.GroupBox1.Controls.Add(Me.lblCEP)
        Me.GroupBox1.Controls.Add(Me.txtEstado)
        Me.GroupBox1.Controls.Add(Me.lblEstado)
        Me.GroupBox1.Controls.Add(Me.txtCidade)
        Me.GroupBox1.Controls.Add(Me.lblCidade)
        Me.GroupBox1.Controls.Add(Me.txtBairro)
        Me.GroupBox1.Controls.Add(Me.lblBairro)
        Me.GroupBox1.Controls.Add(Me.txtNumero)
        Me.GroupBox1.Controls.Add(Me.lblNumero)
        Me.GroupBox1.Controls.Add(Me.txtLogradouro)
        Me.GroupBox1.Controls.Add(Me.lblLogradouro)
        Me.GroupBox1.Controls.Add(Me.txtDataInscricao)
        Me.GroupBox1.Controls.Add(Me.lblDataInscricao)
        Me.GroupBox1.Controls.Add(Me.txtInscricaoEstadual)
        Me.GroupBox1.Controls.Add(Me.lblInscricaoEstadual)
        Me.GroupBox1.Controls.Add(Me.txtCNPJFormatado)
        Me.GroupBox1.Controls.Add(Me.lblCNPJFormatado)
        Me.GroupBox1.Controls.Add(Me.txtCNPJ)
        Me.GroupBox1.Controls.Add(Me.lblCNPJ)
        Me.GroupBox1.Controls.Add(Me.txtIdEmpresa)
        Me.GroupBox1.Controls.Add(Me.lblIdEmpresa)
        Me.GroupBox1.Controls.Add(Me.txtSigla)
        Me.GroupBox1.Controls.Add(Me.lblSigla)
        Me.GroupBox1.Controls.Add(Me.txtRazaoSocial)
        Me.GroupBox1.Controls.Add(Me.lblRazaoSocial)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.lblCodigo)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 65)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(810, 337)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados Empresa"
        '
        'lblCodigo
        '
        Me.lblCodigo.AutoSize = True
        Me.lblCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodigo.Location = New System.Drawing.Point(9, 22)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(52, 13)
        Me.lblCodigo.TabIndex = 0
        Me.lblCodigo.Text = "Código :"
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(139, 19)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(60, 20)
        Me.txtCodigo.TabIndex = 1
        '
        'lblRazaoSocial
        '
        Me.lblRazaoSocial.AutoSize = True
        Me.lblRazaoSocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRazaoSocial.Location = New System.Drawing.Point(9, 48)
        Me.lblRazaoSocial.Name = "lblRazaoSocial"
        Me.lblRazaoSocial.Size = New System.Drawing.Size(88, 13)
        Me.lblRazaoSocial.TabIndex = 2
        Me.lblRazaoSocial.Text = "Razão Social :"
        '
        'txtRazaoSocial
        '
        Me.txtRazaoSocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRazaoSocial.Location = New System.Drawing.Point(139, 45)
        Me.txtRazaoSocial.MaxLength = 255
        Me.txtRazaoSocial.Name = "txtRazaoSocial"
        Me.txtRazaoSocial.Size = New System.Drawing.Size(250, 20)
        Me.txtRazaoSocial.TabIndex = 3
        '
        'lblSigla
        '
        Me.lblSigla.AutoSize = True
        Me.lblSigla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSigla.Location = New System.Drawing.Point(9, 74)
        Me.lblSigla.Name = "lblSigla"
        Me.lblSigla.Size = New System.Drawing.Size(46, 13)
        Me.lblSigla.TabIndex = 4
        Me.lblSigla.Text = "Sigla :"
        '
        'txtSigla
        '
        Me.txtSigla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSigla.Location = New System.Drawing.Point(139, 71)
        Me.txtSigla.MaxLength = 100
        Me.txtSigla.Name = "txtSigla"
        Me.txtSigla.Size = New System.Drawing.Size(100, 20)
        Me.txtSigla.TabIndex = 5
        '
        'lblIdEmpresa
        '
        Me.lblIdEmpresa.AutoSize = True
        Me.lblIdEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdEmpresa.Location = New System.Drawing.Point(9, 100)
        Me.lblIdEmpresa.Name = "lblIdEmpresa"
        Me.lblIdEmpresa.Size = New System.Drawing.Size(118, 13)
        Me.lblIdEmpresa.TabIndex = 6
        Me.lblIdEmpresa.Text = "Código da Empresa :"
        '
        'txtIdEmpresa
        '
        Me.txtIdEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdEmpresa.Location = New System.Drawing.Point(139, 97)
        Me.txtIdEmpresa.Name = "txtIdEmpresa"
        Me.txtIdEmpresa.Size = New System.Drawing.Size(60, 20)
        Me.txtIdEmpresa.TabIndex = 7
        '
        'lblCNPJ
        '
        Me.lblCNPJ.AutoSize = True
        Me.lblCNPJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCNPJ.Location = New System.Drawing.Point(9, 126)
        Me.lblCNPJ.Name = "lblCNPJ"
        Me.lblCNPJ.Size = New System.Drawing.Size(40, 13)
        Me.lblCNPJ.TabIndex = 8
        Me.lblCNPJ.Text = "CNPJ :"
        '
        'txtCNPJ
        '
        Me.txtCNPJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNPJ.Location = New System.Drawing.Point(139, 123)
        Me.txtCNPJ.MaxLength = 20
        Me.txtCNPJ.Name = "txtCNPJ"
        Me.txtCNPJ.Size = New System.Drawing.Size(130, 20)
        Me.txtCNPJ.TabIndex = 9
        '
        'lblCNPJFormatado
        '
        Me.lblCNPJFormatado.AutoSize = True
        Me.lblCNPJFormatado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCNPJFormatado.Location = New System.Drawing.Point(9, 152)
        Me.lblCNPJFormatado.Name = "lblCNPJFormatado"
        Me.lblCNPJFormatado.Size = New System.Drawing.Size(100, 13)
        Me.lblCNPJFormatado.TabIndex = 10
        Me.lblCNPJFormatado.Text = "CNPJ Formatado :"
        '
        'txtCNPJFormatado
        '
        Me.txtCNPJFormatado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNPJFormatado.Location = New System.Drawing.Point(139, 149)
        Me.txtCNPJFormatado.MaxLength = 20
        Me.txtCNPJFormatado.Name = "txtCNPJFormatado"
        Me.txtCNPJFormatado.Size = New System.Drawing.Size(130, 20)
        Me.txtCNPJFormatado.TabIndex = 11
        '
        'lblInscricaoEstadual
        '
        Me.lblInscricaoEstadual.AutoSize = True
        Me.lblInscricaoEstadual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInscricaoEstadual.Location = New System.Drawing.Point(9, 178)
        Me.lblInscricaoEstadual.Name = "lblInscricaoEstadual"
        Me.lblInscricaoEstadual.Size = New System.Drawing.Size(124, 13)
        Me.lblInscricaoEstadual.TabIndex = 12
        Me.lblInscricaoEstadual.Text = "Inscrição Estadual :"
        '
        'txtInscricaoEstadual
        '
        Me.txtInscricaoEstadual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInscricaoEstadual.Location = New System.Drawing.Point(139, 175)
        Me.txtInscricaoEstadual.MaxLength = 100
        Me.txtInscricaoEstadual.Name = "txtInscricaoEstadual"
        Me.txtInscricaoEstadual.Size = New System.Drawing.Size(130, 20)
        Me.txtInscricaoEstadual.TabIndex = 13
        '
        'lblDataInscricao
        '
        Me.lblDataInscricao.AutoSize = True
        Me.lblDataInscricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataInscricao.Location = New System.Drawing.Point(9, 204)
        Me.lblDataInscricao.Name = "lblDataInscricao"
        Me.lblDataInscricao.Size = New System.Drawing.Size(100, 13)
        Me.lblDataInscricao.TabIndex = 14
        Me.lblDataInscricao.Text = "Data Inscrição :"
        '
        'txtDataInscricao
        '
        Me.txtDataInscricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataInscricao.Location = New System.Drawing.Point(139, 201)
        Me.txtDataInscricao.MaxLength = 10
        Me.txtDataInscricao.Name = "txtDataInscricao"
        Me.txtDataInscricao.Size = New System.Drawing.Size(80, 20)
        Me.txtDataInscricao.TabIndex = 15
        '
        'lblLogradouro
        '
        Me.lblLogradouro.AutoSize = True
        Me.lblLogradouro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogradouro.Location = New System.Drawing.Point(9, 230)
        Me.lblLogradouro.Name = "lblLogradouro"
        Me.lblLogradouro.Size = New System.Drawing.Size(76, 13)
        Me.lblLogradouro.TabIndex = 16
        Me.lblLogradouro.Text = "Logradouro :"
        '
        'txtLogradouro
        '
        Me.txtLogradouro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogradouro.Location = New System.Drawing.Point(139, 227)
        Me.txtLogradouro.MaxLength = 255
        Me.txtLogradouro.Name = "txtLogradouro"
        Me.txtLogradouro.Size = New System.Drawing.Size(250, 20)
        Me.txtLogradouro.TabIndex = 17
        '
        'lblNumero
        '
        Me.lblNumero.AutoSize = True
        Me.lblNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumero.Location = New System.Drawing.Point(9, 256)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.Size = New System.Drawing.Size(52, 13)
        Me.lblNumero.TabIndex = 18
        Me.lblNumero.Text = "Número :"
        '
        'txtNumero
        '
        Me.txtNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(139, 253)
        Me.txtNumero.MaxLength = 20
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(60, 20)
        Me.txtNumero.TabIndex = 19
        '
        'lblBairro
        '
        Me.lblBairro.AutoSize = True
        Me.lblBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBairro.Location = New System.Drawing.Point(9, 282)
        Me.lblBairro.Name = "lblBairro"
        Me.lblBairro.Size = New System.Drawing.Size(52, 13)
        Me.lblBairro.TabIndex = 20
        Me.lblBairro.Text = "Bairro :"
        '
        'txtBairro
        '
        Me.txtBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairro.Location = New System.Drawing.Point(139, 279)
        Me.txtBairro.MaxLength = 255
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.Size = New System.Drawing.Size(200, 20)
        Me.txtBairro.TabIndex = 21
        '
        'lblCidade
        '
        Me.lblCidade.AutoSize = True
        Me.lblCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCidade.Location = New System.Drawing.Point(9, 308)
        Me.lblCidade.Name = "lblCidade"
        Me.lblCidade.Size = New System.Drawing.Size(52, 13)
        Me.lblCidade.TabIndex = 22
        Me.lblCidade.Text = "Cidade :"
        '
        'txtCidade
        '
        Me.txtCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCidade.Location = New System.Drawing.Point(139, 305)
        Me.txtCidade.MaxLength = 255
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(200, 20)
        Me.txtCidade.TabIndex = 23
        '
        'lblEstado
        '
        Me.lblEstado.AutoSize = True
        Me.lblEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstado.Location = New System.Drawing.Point(409, 22)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(52, 13)
        Me.lblEstado.TabIndex = 24
        Me.lblEstado.Text = "Estado :"
        '
        'txtEstado
        '
        Me.txtEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstado.Location = New System.Drawing.Point(539, 19)
        Me.txtEstado.MaxLength = 255
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.Size = New System.Drawing.Size(200, 20)
        Me.txtEstado.TabIndex = 25
        '
        'lblCEP
        '
        Me.lblCEP.AutoSize = True
        Me.lblCEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCEP.Location = New System.Drawing.Point(409, 48)
        Me.lblCEP.Name = "lblCEP"
        Me.lblCEP.Size = New System.Drawing.Size(34, 13)
        Me.lblCEP.TabIndex = 26
        Me.lblCEP.Text = "CEP :"
        '
        'txtCEP
        '
        Me.txtCEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCEP.Location = New System.Drawing.Point(539, 45)
        Me.txtCEP.MaxLength = 10
        Me.txtCEP.Name = "txtCEP"
        Me.txtCEP.Size = New System.Drawing.Size(80, 20)
        Me.txtCEP.TabIndex = 27
        '
        'lblCNAE
        '
        Me.lblCNAE.AutoSize = True
        Me.lblCNAE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCNAE.Location = New System.Drawing.Point(409, 74)
        Me.lblCNAE.Name = "lblCNAE"
        Me.lblCNAE.Size = New System.Drawing.Size(40, 13)
        Me.lblCNAE.TabIndex = 28
        Me.lblCNAE.Text = "CNAE :"
        '
        'txtCNAE
        '
        Me.txtCNAE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNAE.Location = New System.Drawing.Point(539, 71)
        Me.txtCNAE.MaxLength = 100
        Me.txtCNAE.Name = "txtCNAE"
        Me.txtCNAE.Size = New System.Drawing.Size(100, 20)
        Me.txtCNAE.TabIndex = 29
        '
        'lblNaturezaJuridica
        '
        Me.lblNaturezaJuridica.AutoSize = True
        Me.lblNaturezaJuridica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNaturezaJuridica.Location = New System.Drawing.Point(409, 100)
        Me.lblNaturezaJuridica.Name = "lblNaturezaJuridica"
        Me.lblNaturezaJuridica.Size = New System.Drawing.Size(118, 13)
        Me.lblNaturezaJuridica.TabIndex = 30
        Me.lblNaturezaJuridica.Text = "Natureza Jurídica :"
        '
        'txtNaturezaJuridica
        '
        Me.txtNaturezaJuridica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNaturezaJuridica.Location = New System.Drawing.Point(539, 97)
        Me.txtNaturezaJuridica.MaxLength = 100
        Me.txtNaturezaJuridica.Name = "txtNaturezaJuridica"
        Me.txtNaturezaJuridica.Size = New System.Drawing.Size(100, 20)
        Me.txtNaturezaJuridica.TabIndex = 31
        '
        'lblRamo
        '
        Me.lblRamo.AutoSize = True
        Me.lblRamo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRamo.Location = New System.Drawing.Point(409, 126)
        Me.lblRamo.Name = "lblRamo"
        Me.lblRamo.Size = New System.Drawing.Size(40, 13)
        Me.lblRamo.TabIndex = 32
        Me.lblRamo.Text = "Ramo :"
        '
        'txtRamo
        '
        Me.txtRamo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRamo.Location = New System.Drawing.Point(539, 123)
        Me.txtRamo.MaxLength = 100
        Me.txtRamo.Name = "txtRamo"
        Me.txtRamo.Size = New System.Drawing.Size(200, 20)
        Me.txtRamo.TabIndex = 33
        '
        'lblClassTributaria
        '
        Me.lblClassTributaria.AutoSize = True
        Me.lblClassTributaria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClassTributaria.Location = New System.Drawing.Point(409, 152)
        Me.lblClassTributaria.Name = "lblClassTributaria"
        Me.lblClassTributaria.Size = New System.Drawing.Size(130, 13)
        Me.lblClassTributaria.TabIndex = 34
        Me.lblClassTributaria.Text = "Classif. Tributária :"
        '
        'txtClassTributaria
        '
        Me.txtClassTributaria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClassTributaria.Location = New System.Drawing.Point(539, 149)
        Me.txtClassTributaria.MaxLength = 100
        Me.txtClassTributaria.Name = "txtClassTributaria"
        Me.txtClassTributaria.Size = New System.Drawing.Size(100, 20)
        Me.txtClassTributaria.TabIndex = 35
        '
        'lblRegimeTributario
        '
        Me.lblRegimeTributario.AutoSize = True
        Me.lblRegimeTributario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegimeTributario.Location = New System.Drawing.Point(409, 178)
        Me.lblRegimeTributario.Name = "lblRegimeTributario"
        Me.lblRegimeTributario.Size = New System.Drawing.Size(118, 13)
        Me.lblRegimeTributario.TabIndex = 36
        Me.lblRegimeTributario.Text = "Regime Tributário :"
        '
        'txtRegimeTributario
        '
        Me.txtRegimeTributario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegimeTributario.Location = New System.Drawing.Point(539, 175)
        Me.txtRegimeTributario.MaxLength = 100
        Me.txtRegimeTributario.Name = "txtRegimeTributario"
        Me.txtRegimeTributario.Size = New System.Drawing.Size(100, 20)
        Me.txtRegimeTributario.TabIndex = 37
        '
        'lblNomeContato
        '
        Me.lblNomeContato.AutoSize = True
        Me.lblNomeContato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeContato.Location = New System.Drawing.Point(409, 204)
        Me.lblNomeContato.Name = "lblNomeContato"
        Me.lblNomeContato.Size = New System.Drawing.Size(58, 13)
        Me.lblNomeContato.TabIndex = 38
        Me.lblNomeContato.Text = "Contato :"
        '
        'txtNomeContato
        '
        Me.txtNomeContato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeContato.Location = New System.Drawing.Point(539, 201)
        Me.txtNomeContato.MaxLength = 255
        Me.txtNomeContato.Name = "txtNomeContato"
        Me.txtNomeContato.Size = New System.Drawing.Size(250, 20)
        Me.txtNomeContato.TabIndex = 39
        '
        'lblCPFContato
        '
        Me.lblCPFContato.AutoSize = True
        Me.lblCPFContato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCPFContato.Location = New System.Drawing.Point(409, 230)
        Me.lblCPFContato.Name = "lblCPFContato"
        Me.lblCPFContato.Size = New System.Drawing.Size(82, 13)
        Me.lblCPFContato.TabIndex = 40
        Me.lblCPFContato.Text = "CPF Contato :"
        '
        'txtCPFContato
        '
        Me.txtCPFContato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPFContato.Location = New System.Drawing.Point(539, 227)
        Me.txtCPFContato.MaxLength = 20
        Me.txtCPFContato.Name = "txtCPFContato"
        Me.txtCPFContato.Size = New System.Drawing.Size(130, 20)
        Me.txtCPFContato.TabIndex = 41
        '
        'lblDDDContato
        '
        Me.lblDDDContato.AutoSize = True
        Me.lblDDDContato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDDDContato.Location = New System.Drawing.Point(409, 256)
        Me.lblDDDContato.Name = "lblDDDContato"
        Me.lblDDDContato.Size = New System.Drawing.Size(82, 13)
        Me.lblDDDContato.TabIndex = 42
        Me.lblDDDContato.Text = "DDD Contato :"
        '
        'txtDDDContato
        '
        Me.txtDDDContato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDDDContato.Location = New System.Drawing.Point(539, 253)
        Me.txtDDDContato.MaxLength = 100
        Me.txtDDDContato.Name = "txtDDDContato"
        Me.txtDDDContato.Size = New System.Drawing.Size(40, 20)
        Me.txtDDDContato.TabIndex = 43
        '
        'lblFoneContato
        '
        Me.lblFoneContato.AutoSize = True
        Me.lblFoneContato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFoneContato.Location = New System.Drawing.Point(409, 282)
        Me.lblFoneContato.Name = "lblFoneContato"
        Me.lblFoneContato.Size = New System.Drawing.Size(88, 13)
        Me.lblFoneContato.TabIndex = 44
        Me.lblFoneContato.Text = "Fone Contato :"
        '
        'txtFoneContato
        '
        Me.txtFoneContato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFoneContato.Location = New System.Drawing.Point(539, 279)
        Me.txtFoneContato.MaxLength = 100
        Me.txtFoneContato.Name = "txtFoneContato"
        Me.txtFoneContato.Size = New System.Drawing.Size(130, 20)
        Me.txtFoneContato.TabIndex = 45
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btExcluir, Me.btPesquisar, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(834, 54)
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
        'btPesquisar
        '
        Me.btPesquisar.Image = My.Resources.Resources.search
        Me.btPesquisar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btPesquisar.Name = "btPesquisar"
        Me.btPesquisar.Size = New System.Drawing.Size(61, 51)
        Me.btPesquisar.Text = "&Pesquisar"
        Me.btPesquisar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'FrmCadastroEmpresa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 414)
        Me.Controls.Add(Me.txtCodigoPrincipal)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCadastroEmpresa"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro Empresa"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCodigoPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents lblRazaoSocial As System.Windows.Forms.Label
    Friend WithEvents txtRazaoSocial As System.Windows.Forms.TextBox
    Friend WithEvents lblSigla As System.Windows.Forms.Label
    Friend WithEvents txtSigla As System.Windows.Forms.TextBox
    Friend WithEvents lblIdEmpresa As System.Windows.Forms.Label
    Friend WithEvents txtIdEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents lblCNPJ As System.Windows.Forms.Label
    Friend WithEvents txtCNPJ As System.Windows.Forms.TextBox
    Friend WithEvents lblCNPJFormatado As System.Windows.Forms.Label
    Friend WithEvents txtCNPJFormatado As System.Windows.Forms.TextBox
    Friend WithEvents lblInscricaoEstadual As System.Windows.Forms.Label
    Friend WithEvents txtInscricaoEstadual As System.Windows.Forms.TextBox
    Friend WithEvents lblDataInscricao As System.Windows.Forms.Label
    Friend WithEvents txtDataInscricao As System.Windows.Forms.TextBox
    Friend WithEvents lblLogradouro As System.Windows.Forms.Label
    Friend WithEvents txtLogradouro As System.Windows.Forms.TextBox
    Friend WithEvents lblNumero As System.Windows.Forms.Label
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents lblBairro As System.Windows.Forms.Label
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents lblCidade As System.Windows.Forms.Label
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents lblEstado As System.Windows.Forms.Label
    Friend WithEvents txtEstado As System.Windows.Forms.TextBox
    Friend WithEvents lblCEP As System.Windows.Forms.Label
    Friend WithEvents txtCEP As System.Windows.Forms.TextBox
    Friend WithEvents lblCNAE As System.Windows.Forms.Label
    Friend WithEvents txtCNAE As System.Windows.Forms.TextBox
    Friend WithEvents lblNaturezaJuridica As System.Windows.Forms.Label
    Friend WithEvents txtNaturezaJuridica As System.Windows.Forms.TextBox
    Friend WithEvents lblRamo As System.Windows.Forms.Label
    Friend WithEvents txtRamo As System.Windows.Forms.TextBox
    Friend WithEvents lblClassTributaria As System.Windows.Forms.Label
    Friend WithEvents txtClassTributaria As System.Windows.Forms.TextBox
    Friend WithEvents lblRegimeTributario As System.Windows.Forms.Label
    Friend WithEvents txtRegimeTributario As System.Windows.Forms.TextBox
    Friend WithEvents lblNomeContato As System.Windows.Forms.Label
    Friend WithEvents txtNomeContato As System.Windows.Forms.TextBox
    Friend WithEvents lblCPFContato As System.Windows.Forms.Label
    Friend WithEvents txtCPFContato As System.Windows.Forms.TextBox
    Friend WithEvents lblDDDContato As System.Windows.Forms.Label
    Friend WithEvents txtDDDContato As System.Windows.Forms.TextBox
    Friend WithEvents lblFoneContato As System.Windows.Forms.Label
    Friend WithEvents txtFoneContato As System.Windows.Forms.TextBox
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
End Class
