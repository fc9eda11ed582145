Partial Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGeracaoArquivoEFDReinf))
        Me.tipo_evento = New System.Windows.Forms.ColumnHeader()
        Me.usuario = New System.Windows.Forms.ColumnHeader()
        Me.situacao = New System.Windows.Forms.ColumnHeader()
        Me.geracao = New System.Windows.Forms.ColumnHeader()
        Me.envio = New System.Windows.Forms.ColumnHeader()
        Me.lvEventosLote = New System.Windows.Forms.ListView()
        Me.eventosLote_id = New System.Windows.Forms.ColumnHeader()
        Me.eventosLote_evento = New System.Windows.Forms.ColumnHeader()
        Me.eventosLote_retorno = New System.Windows.Forms.ColumnHeader()
        Me.eventosLote_codigo_erro = New System.Windows.Forms.ColumnHeader()
        Me.eventosLote_descricao = New System.Windows.Forms.ColumnHeader()
        Me.codigo = New System.Windows.Forms.ColumnHeader()
        Me.lvEventosIdentificacao = New System.Windows.Forms.ListView()
        Me.processamento = New System.Windows.Forms.ColumnHeader()
        Me.recibo = New System.Windows.Forms.ColumnHeader()
        Me.id_envio = New System.Windows.Forms.ColumnHeader()
        Me.layout = New System.Windows.Forms.ColumnHeader()
        Me.id_evento = New System.Windows.Forms.ColumnHeader()
        Me.evento = New System.Windows.Forms.ColumnHeader()
        Me.id_lote = New System.Windows.Forms.ColumnHeader()
        Me.complemento = New System.Windows.Forms.ColumnHeader()
        Me.data = New System.Windows.Forms.ColumnHeader()
        Me.evento_exclusao = New System.Windows.Forms.ColumnHeader()
        Me.recibo_retorno = New System.Windows.Forms.ColumnHeader()
        Me.nome = New System.Windows.Forms.ColumnHeader()
        Me.lvEventos = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLote = New System.Windows.Forms.TextBox()
        Me.txtMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbPesquisa = New System.Windows.Forms.GroupBox()
        Me.btImprimir = New System.Windows.Forms.Button()
        Me.btAtualizar = New System.Windows.Forms.Button()
        Me.btLimpar = New System.Windows.Forms.Button()
        Me.btPesquisa = New System.Windows.Forms.Button()
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btGerar = New System.Windows.Forms.ToolStripButton()
        Me.btEnviar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.mnEnviar = New System.Windows.Forms.MenuItem()
        Me.mnReenviar = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnEnviarExclusao = New System.Windows.Forms.MenuItem()
        Me.mnEnviarExclusaoEvento = New System.Windows.Forms.MenuItem()
        Me.mnRetificacao = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnRetorno = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.mnGerar2ArquivoXML = New System.Windows.Forms.MenuItem()
        Me.mnGerar2ArquivoXML_Retorno = New System.Windows.Forms.MenuItem()
        Me.mnGerarArquivoXML = New System.Windows.Forms.MenuItem()
        Me.mnGerarArquivoXML_Retorno = New System.Windows.Forms.MenuItem()
        Me.mnVisualizarEvento = New System.Windows.Forms.MenuItem()
        Me.btConsultarEventos = New System.Windows.Forms.Button()
        Me.btExcluir = New System.Windows.Forms.Button()
        Me.btRetificar = New System.Windows.Forms.Button()
        Me.frameDados1 = New System.Windows.Forms.Panel()
        Me.Frame1 = New System.Windows.Forms.Panel()
        Me.txtDescricao = New System.Windows.Forms.RichTextBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.labelNF = New System.Windows.Forms.Label()
        Me.labelObservacao = New System.Windows.Forms.Label()
        Me.cmdFechar = New System.Windows.Forms.Button()
        Me.btPararThread = New System.Windows.Forms.Button()
        Me.gbPesquisa.SuspendLayout()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.frameDados1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tipo_evento
        '
        Me.tipo_evento.Text = "Tipo"
        Me.tipo_evento.Width = 700
        '
        'usuario
        '
        Me.usuario.Text = "Usuário"
        Me.usuario.Width = 0
        '
        'situacao
        '
        Me.situacao.Text = "Situação"
        Me.situacao.Width = 230
        '
        'geracao
        '
        Me.geracao.Text = "Geração"
        Me.geracao.Width = 135
        '
        'envio
        '
        Me.envio.Text = "Envio"
        Me.envio.Width = 135
        '
        'lvEventosLote
        '
        Me.lvEventosLote.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.eventosLote_id, Me.eventosLote_evento, Me.eventosLote_retorno, Me.eventosLote_codigo_erro, Me.eventosLote_descricao})
        Me.lvEventosLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvEventosLote.FullRowSelect = True
        Me.lvEventosLote.HideSelection = False
        Me.lvEventosLote.Location = New System.Drawing.Point(9, 425)
        Me.lvEventosLote.MultiSelect = False
        Me.lvEventosLote.Name = "lvEventosLote"
        Me.lvEventosLote.Size = New System.Drawing.Size(1067, 101)
        Me.lvEventosLote.TabIndex = 73
        Me.lvEventosLote.UseCompatibleStateImageBehavior = False
        Me.lvEventosLote.View = System.Windows.Forms.View.Details
        '
        'eventosLote_id
        '
        Me.eventosLote_id.Text = "Código"
        '
        'eventosLote_evento
        '
        Me.eventosLote_evento.Text = "Evento"
        '
        'eventosLote_retorno
        '
        Me.eventosLote_retorno.Text = "Data/Hora retorno"
        Me.eventosLote_retorno.Width = 150
        '
        'eventosLote_codigo_erro
        '
        Me.eventosLote_codigo_erro.Text = "Cód.Erro"
        '
        'eventosLote_descricao
        '
        Me.eventosLote_descricao.Text = "Descrição"
        Me.eventosLote_descricao.Width = 730
        '
        'codigo
        '
        Me.codigo.Text = "Código"
        '
        'lvEventosIdentificacao
        '
        Me.lvEventosIdentificacao.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.codigo, Me.tipo_evento, Me.usuario, Me.situacao, Me.geracao, Me.envio, Me.processamento, Me.recibo, Me.id_envio, Me.layout, Me.id_evento, Me.evento, Me.id_lote, Me.complemento, Me.data, Me.evento_exclusao, Me.recibo_retorno, Me.nome})
        Me.lvEventosIdentificacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvEventosIdentificacao.FullRowSelect = True
        Me.lvEventosIdentificacao.HideSelection = False
        Me.lvEventosIdentificacao.Location = New System.Drawing.Point(81, 123)
        Me.lvEventosIdentificacao.MultiSelect = False
        Me.lvEventosIdentificacao.Name = "lvEventosIdentificacao"
        Me.lvEventosIdentificacao.Size = New System.Drawing.Size(995, 298)
        Me.lvEventosIdentificacao.TabIndex = 72
        Me.lvEventosIdentificacao.UseCompatibleStateImageBehavior = False
        Me.lvEventosIdentificacao.View = System.Windows.Forms.View.Details
        '
        'processamento
        '
        Me.processamento.Text = "Processamento"
        Me.processamento.Width = 135
        '
        'recibo
        '
        Me.recibo.Text = "Nr.Recibo entrega"
        Me.recibo.Width = 135
        '
        'id_envio
        '
        Me.id_envio.Text = "ID_envio"
        Me.id_envio.Width = 0
        '
        'layout
        '
        Me.layout.Text = "Layout"
        Me.layout.Width = 0
        '
        'id_evento
        '
        Me.id_evento.Text = ""
        Me.id_evento.Width = 0
        '
        'evento
        '
        Me.evento.Text = ""
        Me.evento.Width = 0
        '
        'id_lote
        '
        Me.id_lote.Text = ""
        Me.id_lote.Width = 0
        '
        'complemento
        '
        Me.complemento.Text = ""
        Me.complemento.Width = 0
        '
        'data
        '
        Me.data.Text = ""
        Me.data.Width = 0
        '
        'evento_exclusao
        '
        Me.evento_exclusao.Text = ""
        Me.evento_exclusao.Width = 0
        '
        'recibo_retorno
        '
        Me.recibo_retorno.Text = "Nr.Recibo autorização"
        Me.recibo_retorno.Width = 210
        '
        'nome
        '
        Me.nome.Text = "Nome"
        Me.nome.Width = 150
        '
        'lvEventos
        '
        Me.lvEventos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvEventos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvEventos.FullRowSelect = True
        Me.lvEventos.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvEventos.HideSelection = False
        Me.lvEventos.Location = New System.Drawing.Point(9, 123)
        Me.lvEventos.MultiSelect = False
        Me.lvEventos.Name = "lvEventos"
        Me.lvEventos.Size = New System.Drawing.Size(68, 298)
        Me.lvEventos.TabIndex = 71
        Me.lvEventos.UseCompatibleStateImageBehavior = False
        Me.lvEventos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Evento"
        Me.ColumnHeader1.Width = 100
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(71, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Lote:"
        '
        'txtLote
        '
        Me.txtLote.AccessibleDescription = ""
        Me.txtLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLote.Location = New System.Drawing.Point(73, 25)
        Me.txtLote.Name = "txtLote"
        Me.txtLote.Size = New System.Drawing.Size(226, 20)
        Me.txtLote.TabIndex = 60
        '
        'txtMesAno
        '
        Me.txtMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesAno.Location = New System.Drawing.Point(9, 25)
        Me.txtMesAno.Mask = "##/####"
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(60, 20)
        Me.txtMesAno.TabIndex = 3
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMesAno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Período:"
        '
        'gbPesquisa
        '
        Me.gbPesquisa.Controls.Add(Me.btImprimir)
        Me.gbPesquisa.Controls.Add(Me.btAtualizar)
        Me.gbPesquisa.Controls.Add(Me.btLimpar)
        Me.gbPesquisa.Controls.Add(Me.btPesquisa)
        Me.gbPesquisa.Controls.Add(Me.Label2)
        Me.gbPesquisa.Controls.Add(Me.txtLote)
        Me.gbPesquisa.Controls.Add(Me.txtMesAno)
        Me.gbPesquisa.Controls.Add(Me.Label1)
        Me.gbPesquisa.Location = New System.Drawing.Point(8, 56)
        Me.gbPesquisa.Margin = New System.Windows.Forms.Padding(2)
        Me.gbPesquisa.Name = "gbPesquisa"
        Me.gbPesquisa.Padding = New System.Windows.Forms.Padding(2)
        Me.gbPesquisa.Size = New System.Drawing.Size(599, 62)
        Me.gbPesquisa.TabIndex = 69
        Me.gbPesquisa.TabStop = False
        '
        'btImprimir
        '
        Me.btImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btImprimir.Image = My.Resources.Resources.printer
        Me.btImprimir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btImprimir.Location = New System.Drawing.Point(518, 10)
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(70, 50)
        Me.btImprimir.TabIndex = 66
        Me.btImprimir.Tag = ""
        Me.btImprimir.Text = "&Imprimir"
        Me.btImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btImprimir.UseVisualStyleBackColor = True
        '
        'btAtualizar
        '
        Me.btAtualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAtualizar.Image = My.Resources.Resources.up
        Me.btAtualizar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btAtualizar.Location = New System.Drawing.Point(447, 10)
        Me.btAtualizar.Name = "btAtualizar"
        Me.btAtualizar.Size = New System.Drawing.Size(70, 50)
        Me.btAtualizar.TabIndex = 65
        Me.btAtualizar.Tag = ""
        Me.btAtualizar.Text = "&Atualizar"
        Me.btAtualizar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btAtualizar.UseVisualStyleBackColor = True
        '
        'btLimpar
        '
        Me.btLimpar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimpar.Image = My.Resources.Resources.remove
        Me.btLimpar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btLimpar.Location = New System.Drawing.Point(376, 10)
        Me.btLimpar.Name = "btLimpar"
        Me.btLimpar.Size = New System.Drawing.Size(70, 50)
        Me.btLimpar.TabIndex = 63
        Me.btLimpar.Text = "&Limpar"
        Me.btLimpar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btLimpar.UseVisualStyleBackColor = True
        '
        'btPesquisa
        '
        Me.btPesquisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesquisa.Image = My.Resources.Resources.search
        Me.btPesquisa.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btPesquisa.Location = New System.Drawing.Point(305, 10)
        Me.btPesquisa.Name = "btPesquisa"
        Me.btPesquisa.Size = New System.Drawing.Size(70, 50)
        Me.btPesquisa.TabIndex = 62
        Me.btPesquisa.Text = "&Pesquisar"
        Me.btPesquisa.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btPesquisa.UseVisualStyleBackColor = True
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btGerar, Me.btEnviar, Me.ToolStripSeparator1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(1089, 54)
        Me.tsMenuPrincipal.TabIndex = 68
        Me.tsMenuPrincipal.Text = "ToolStrip1"
        '
        'btGerar
        '
        Me.btGerar.Image = CType(resources.GetObject("btGerar.Image"), System.Drawing.Image)
        Me.btGerar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btGerar.Name = "btGerar"
        Me.btGerar.Size = New System.Drawing.Size(39, 51)
        Me.btGerar.Text = "&Gerar"
        Me.btGerar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btGerar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btGerar.ToolTipText = "Gerar..."
        '
        'btEnviar
        '
        Me.btEnviar.Image = CType(resources.GetObject("btEnviar.Image"), System.Drawing.Image)
        Me.btEnviar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btEnviar.Name = "btEnviar"
        Me.btEnviar.Size = New System.Drawing.Size(43, 51)
        Me.btEnviar.Text = "&Enviar"
        Me.btEnviar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btEnviar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btEnviar.ToolTipText = "Enviar..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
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
        Me.btFechar.ToolTipText = "Fechar..."
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnEnviar, Me.mnReenviar, Me.MenuItem2, Me.mnEnviarExclusao, Me.mnEnviarExclusaoEvento, Me.mnRetificacao, Me.MenuItem3, Me.mnRetorno, Me.MenuItem11, Me.mnGerar2ArquivoXML, Me.mnGerar2ArquivoXML_Retorno, Me.mnGerarArquivoXML, Me.mnGerarArquivoXML_Retorno, Me.mnVisualizarEvento})
        '
        'mnEnviar
        '
        Me.mnEnviar.Index = 0
        Me.mnEnviar.Text = "En&viar"
        Me.mnEnviar.Visible = False
        '
        'mnReenviar
        '
        Me.mnReenviar.Index = 1
        Me.mnReenviar.Text = "&Reenviar"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "-"
        '
        'mnEnviarExclusao
        '
        Me.mnEnviarExclusao.Index = 3
        Me.mnEnviarExclusao.Text = "&Enviar evento de exclusão (R-9000)"
        '
        'mnEnviarExclusaoEvento
        '
        Me.mnEnviarExclusaoEvento.Index = 4
        Me.mnEnviarExclusaoEvento.Text = "E&nviar evento de exclusão (Evento)"
        '
        'mnRetificacao
        '
        Me.mnRetificacao.Index = 5
        Me.mnRetificacao.Text = "E&nviar evento de retificação (Evento)"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 6
        Me.MenuItem3.Text = "-"
        Me.MenuItem3.Visible = False
        '
        'mnRetorno
        '
        Me.mnRetorno.Index = 7
        Me.mnRetorno.Text = "Retorno"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 8
        Me.MenuItem11.Text = "-"
        '
        'mnGerar2ArquivoXML
        '
        Me.mnGerar2ArquivoXML.Index = 9
        Me.mnGerar2ArquivoXML.Text = "&Gerar Arquivo XML (Enviado)"
        '
        'mnGerar2ArquivoXML_Retorno
        '
        Me.mnGerar2ArquivoXML_Retorno.Index = 10
        Me.mnGerar2ArquivoXML_Retorno.Text = "&Gerar Arquivo XML (Retorno)"
        '
        'mnGerarArquivoXML
        '
        Me.mnGerarArquivoXML.Index = 11
        Me.mnGerarArquivoXML.Text = "&Visualizar Arquivo XML (Enviado)"
        '
        'mnGerarArquivoXML_Retorno
        '
        Me.mnGerarArquivoXML_Retorno.Index = 12
        Me.mnGerarArquivoXML_Retorno.Text = "&Visualizar Arquivo XML (Retorno)"
        '
        'mnVisualizarEvento
        '
        Me.mnVisualizarEvento.Index = 13
        Me.mnVisualizarEvento.Text = "V&isualizar Evento"
        Me.mnVisualizarEvento.Visible = False
        '
        'btConsultarEventos
        '
        Me.btConsultarEventos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btConsultarEventos.Image = My.Resources.Resources.search1
        Me.btConsultarEventos.Location = New System.Drawing.Point(933, 60)
        Me.btConsultarEventos.Name = "btConsultarEventos"
        Me.btConsultarEventos.Size = New System.Drawing.Size(24, 24)
        Me.btConsultarEventos.TabIndex = 66
        Me.btConsultarEventos.UseVisualStyleBackColor = True
        Me.btConsultarEventos.Visible = False
        '
        'btExcluir
        '
        Me.btExcluir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btExcluir.Image = My.Resources.Resources.remove1
        Me.btExcluir.Location = New System.Drawing.Point(903, 60)
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Size = New System.Drawing.Size(24, 24)
        Me.btExcluir.TabIndex = 65
        Me.btExcluir.UseVisualStyleBackColor = True
        Me.btExcluir.Visible = False
        '
        'btRetificar
        '
        Me.btRetificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btRetificar.Image = My.Resources.Resources.historico
        Me.btRetificar.Location = New System.Drawing.Point(874, 60)
        Me.btRetificar.Name = "btRetificar"
        Me.btRetificar.Size = New System.Drawing.Size(24, 24)
        Me.btRetificar.TabIndex = 64
        Me.btRetificar.Tag = ""
        Me.btRetificar.UseVisualStyleBackColor = True
        Me.btRetificar.Visible = False
        '
        'frameDados1
        '
        Me.frameDados1.BackColor = System.Drawing.Color.Black
        Me.frameDados1.Controls.Add(Me.Frame1)
        Me.frameDados1.Cursor = System.Windows.Forms.Cursors.Default
        Me.frameDados1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameDados1.Location = New System.Drawing.Point(115, 180)
        Me.frameDados1.Name = "frameDados1"
        Me.frameDados1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameDados1.Size = New System.Drawing.Size(855, 225)
        Me.frameDados1.TabIndex = 74
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtDescricao)
        Me.Frame1.Controls.Add(Me.cmdCancelar)
        Me.Frame1.Controls.Add(Me.txtCodigo)
        Me.Frame1.Controls.Add(Me.labelNF)
        Me.Frame1.Controls.Add(Me.labelObservacao)
        Me.Frame1.Controls.Add(Me.cmdFechar)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(10, 17)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(833, 189)
        Me.Frame1.TabIndex = 6
        '
        'txtDescricao
        '
        Me.txtDescricao.Location = New System.Drawing.Point(13, 59)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(808, 87)
        Me.txtDescricao.TabIndex = 13
        Me.txtDescricao.Text = ""
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelar.Image = My.Resources.Resources.remove1
        Me.cmdCancelar.Location = New System.Drawing.Point(790, 152)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.Size = New System.Drawing.Size(30, 25)
        Me.cmdCancelar.TabIndex = 10
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'txtCodigo
        '
        Me.txtCodigo.AcceptsReturn = True
        Me.txtCodigo.BackColor = System.Drawing.Color.White
        Me.txtCodigo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodigo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigo.Location = New System.Drawing.Point(55, 16)
        Me.txtCodigo.MaxLength = 0
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodigo.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigo.TabIndex = 8
        '
        'labelNF
        '
        Me.labelNF.AutoSize = True
        Me.labelNF.BackColor = System.Drawing.SystemColors.Control
        Me.labelNF.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelNF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelNF.Location = New System.Drawing.Point(9, 19)
        Me.labelNF.Name = "labelNF"
        Me.labelNF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labelNF.Size = New System.Drawing.Size(43, 13)
        Me.labelNF.TabIndex = 12
        Me.labelNF.Text = "Código:"
        '
        'labelObservacao
        '
        Me.labelObservacao.AutoSize = True
        Me.labelObservacao.BackColor = System.Drawing.SystemColors.Control
        Me.labelObservacao.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelObservacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelObservacao.Location = New System.Drawing.Point(10, 43)
        Me.labelObservacao.Name = "labelObservacao"
        Me.labelObservacao.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labelObservacao.Size = New System.Drawing.Size(58, 13)
        Me.labelObservacao.TabIndex = 11
        Me.labelObservacao.Text = "Descrição:"
        '
        'cmdFechar
        '
        Me.cmdFechar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFechar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFechar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFechar.Location = New System.Drawing.Point(711, 152)
        Me.cmdFechar.Name = "cmdFechar"
        Me.cmdFechar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFechar.Size = New System.Drawing.Size(73, 25)
        Me.cmdFechar.TabIndex = 22
        Me.cmdFechar.Text = "&Fechar"
        Me.cmdFechar.UseVisualStyleBackColor = False
        Me.cmdFechar.Visible = False
        '
        'btPararThread
        '
        Me.btPararThread.Location = New System.Drawing.Point(793, 61)
        Me.btPararThread.Name = "btPararThread"
        Me.btPararThread.Size = New System.Drawing.Size(75, 23)
        Me.btPararThread.TabIndex = 75
        Me.btPararThread.Text = "Parar Atual."
        Me.btPararThread.UseVisualStyleBackColor = True
        Me.btPararThread.Visible = False
        '
        'FrmGeracaoArquivoEFDReinf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1089, 542)
        Me.Controls.Add(Me.btPararThread)
        Me.Controls.Add(Me.frameDados1)
        Me.Controls.Add(Me.btConsultarEventos)
        Me.Controls.Add(Me.lvEventosLote)
        Me.Controls.Add(Me.btExcluir)
        Me.Controls.Add(Me.btRetificar)
        Me.Controls.Add(Me.lvEventosIdentificacao)
        Me.Controls.Add(Me.lvEventos)
        Me.Controls.Add(Me.gbPesquisa)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGeracaoArquivoEFDReinf"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EFD-Reinf - Geração e transmissão de eventos"
        Me.gbPesquisa.ResumeLayout(False)
        Me.gbPesquisa.PerformLayout()
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.frameDados1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tipo_evento As System.Windows.Forms.ColumnHeader
    Friend WithEvents usuario As System.Windows.Forms.ColumnHeader
    Friend WithEvents situacao As System.Windows.Forms.ColumnHeader
    Friend WithEvents geracao As System.Windows.Forms.ColumnHeader
    Friend WithEvents envio As System.Windows.Forms.ColumnHeader
End Class
