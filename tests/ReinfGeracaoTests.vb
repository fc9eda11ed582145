Imports fiscal.NET

''' <summary>
''' Geração - EFD-Reinf › Geração - EFD Reinf, driven from the main window, on records of these tests only
''' (ids 987401…987499, pkeys REINFGER-…); the R-4080 events are of the current month, as the form lists them.
''' </summary>
Public Class ReinfGeracaoTests

    Private ReadOnly mesAno As String = Format(Date.Today, "MMyyyy")
    Private ReadOnly anoMes As String = Format(Date.Today, "yyyyMM")

    ''' <summary>The main window of the test: closed (with the forms it owns) by Apagar.</summary>
    Private main As frmPrincipal

    Private Function AbrirGeracao() As FrmGeracaoArquivoEFDReinf
        main = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        Dim janela = main
        ResponderMensagens(Sub() janela.Show())
        Application.DoEvents()
        ResponderMensagens(Sub() janela.menuGeracaoEFDReinfToolStripMenuItem.PerformClick())
        Return main.OwnedForms.OfType(Of FrmGeracaoArquivoEFDReinf).Single()
    End Function

    Private Sub Apagar()
        For Each tabela In {"1000", "4080", "9000"}
            Sql("DELETE a FROM arquivo_reinf_r_" & tabela & " a JOIN eventos_reinf e ON e.id_evento_reinf = a.id AND e.evento_arquivo_reinf = @p0 " &
                "WHERE e.pkey LIKE 'REINFGER-%' OR e.evento LIKE '%REINFGER%'", tabela)
        Next
        Sql("DELETE FROM arquivo_reinf_r_4080 WHERE id_retencao_recebimento BETWEEN 987401 AND 987499 OR id_lote = '987499' OR usuario = 'reinfger'")
        Sql("DELETE FROM arquivo_reinf_r_1000 WHERE usuario = 'reinfger'")
        Sql("DELETE FROM eventos_reinf WHERE pkey LIKE 'REINFGER-%' OR id BETWEEN 987401 AND 987499 OR evento LIKE '%REINFGER%'")
        Sql("DELETE FROM retencao_recebimento WHERE id BETWEEN 987401 AND 987499")
        Sql("DELETE FROM configuracoes_reinf WHERE certificado = 'CERTIFICADO REINFGER'")
        Sql("DELETE FROM empresa WHERE razao_social = 'REINFGER TESTE LTDA'")
        If main IsNot Nothing Then main.Close()
    End Sub

    ''' <summary>The company, the Reinf settings and one R-4080 record (id) pending in eventos_reinf under pkey.</summary>
    Private Sub Arranjar(ByVal id As Integer, ByVal pkey As String)
        Apagar()
        Sql("INSERT INTO empresa (id, razao_social, cnpj, cnpj_formatado, natureza_juridica) VALUES (1, 'REINFGER TESTE LTDA', '98765432000198', '98.765.432/0001-98', '2062')")
        Sql("INSERT INTO configuracoes_reinf (ambiente, cnpj_cpf, certificado, prefixo) VALUES ('2 - Produção restrita', '98.765.432/0001-98', 'CERTIFICADO REINFGER', '2')")
        Sql("INSERT INTO retencao_recebimento (id, ano_mes, cnpjfont, natrend, dtfg, vlrbruto, vlrbaseir, vlrir) VALUES (@p0, @p1, '11222333000181', 20001, CURDATE(), 1000, 1000, 15)", id, anoMes)
        Sql("INSERT INTO eventos_reinf (id, evento, status, data, identificador, pkey, info_complementar) " &
            "VALUES (@p0, 'R-4080 - Retenção no Recebimento. - Processo: REINFGER', 'PendenteEnvio', NOW(), @p0, @p1, @p2)", id, pkey, anoMes)
    End Sub

    Private Function Gerar(ByVal frm As FrmGeracaoArquivoEFDReinf) As List(Of String)
        frm.lvEventos.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "R-4080").Selected = True
        frm.txtMesAno.Text = mesAno
        Return ResponderMensagens(Sub() frm.btGerar.PerformClick())
    End Function

    ''' <summary>Makes the event id an R-4080 authorized earlier: its file record with the delivery and return receipts.</summary>
    Private Sub Autorizar(ByVal id As Integer)
        Sql("UPDATE eventos_reinf SET info_complementar = @p0 WHERE id = @p0", id)
        Sql("INSERT INTO arquivo_reinf_r_4080 (id_retencao_recebimento, data_geracao, usuario, protocolo_envio, protocolo_retorno) " &
            "VALUES (@p0, NOW(), 'reinfger', '1.1.REINFGER', @p1)", id, "1.2.REINFGER-" & id)
        Sql("UPDATE eventos_reinf SET status = 'Autorizado', evento_arquivo_reinf = '4080', " &
            "id_evento_reinf = (SELECT MAX(id) FROM arquivo_reinf_r_4080 WHERE id_retencao_recebimento = @p0) WHERE id = @p0", id)
    End Sub

    ''' <summary>Lists the events of the month and selects the one of id.</summary>
    Private Sub Selecionar(ByVal frm As FrmGeracaoArquivoEFDReinf, ByVal id As Integer)
        frm.txtMesAno.Text = mesAno
        ResponderMensagens(Sub() frm.btPesquisa.PerformClick())
        Linha(frm, id).Selected = True
    End Sub

    Private Function Linha(ByVal frm As FrmGeracaoArquivoEFDReinf, ByVal id As Integer) As ListViewItem
        Return frm.lvEventosIdentificacao.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = Format(id, "00000"))
    End Function

    <Fact>
    Public Sub AbreDoMenuComOsEventosEListaOsGeradosDoPeriodo()
        Arranjar(987401, "REINFGER-1")
        Try
            Sql("INSERT INTO arquivo_reinf_r_4080 (id_retencao_recebimento, data_geracao, usuario, codigo_geracao) VALUES (987401, NOW(), 'reinfger', '201')")
            Sql("UPDATE eventos_reinf SET status = 'Enviado', evento_arquivo_reinf = '4080', id_evento_reinf = (SELECT MAX(id) FROM arquivo_reinf_r_4080 WHERE id_retencao_recebimento = 987401) WHERE id = 987401")
            Dim frm = AbrirGeracao()
            Assert.Equal({"R-1000", "R-1050", "R-1070", "R-2010", "R-2098", "R-2099", "R-4010", "R-4020", "R-4040", "R-4080", "R-4099"},
                         frm.lvEventos.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            frm.txtMesAno.Text = mesAno
            ResponderMensagens(Sub() frm.btPesquisa.PerformClick())
            Dim item = Linha(frm, 987401)
            Assert.StartsWith("R-4080", item.SubItems(1).Text)
            Assert.Equal("Enviado - Aguardando processamento", item.SubItems(3).Text)
            frm.btFechar.PerformClick()
            Assert.True(frm.IsDisposed)
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub GerarMontaOXmlDoEventoERegistraARespostaDeNaoEnviado()
        Arranjar(987402, "REINFGER-2")
        Try
            Dim frm = AbrirGeracao()
            Dim mensagens = Gerar(frm)
            Assert.Contains(mensagens, Function(m) m.Contains("Lote não enviado: não há conexão com o serviço da EFD-Reinf"))
            Dim idArquivo = Sql("SELECT id_evento_reinf FROM eventos_reinf WHERE id = 987402")
            Assert.False(IsDBNull(idArquivo))
            Assert.Equal("987402", CStr(Sql("SELECT id_retencao_recebimento FROM arquivo_reinf_r_4080 WHERE id = @p0", idArquivo)))
            Dim xml = CStr(Sql("SELECT texto_xml FROM arquivo_reinf_r_4080 WHERE id = @p0", idArquivo))
            Assert.Contains("<cnpjFont>11222333000181</cnpjFont>", xml)
            Assert.Contains("<natRend>20001</natRend>", xml)
            Assert.StartsWith("Lote não enviado", CStr(Sql("SELECT descricao_geracao FROM arquivo_reinf_r_4080 WHERE id = @p0", idArquivo)))
            Dim arquivo = CStr(Sql("SELECT diretorio_geracao FROM arquivo_reinf_r_4080 WHERE id = @p0", idArquivo))
            Assert.True(IO.File.Exists(arquivo.Replace("\", "/")), arquivo)
            Assert.Equal("", CStr(Sql("SELECT id_lote FROM arquivo_reinf_r_4080 WHERE id = @p0", idArquivo)))
            Assert.DoesNotContain(mensagens, Function(m) m.Contains("não processado"))
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub VisualizarXmlMostraOXmlGeradoDoEventoNaoEnviado()
        Arranjar(987405, "REINFGER-5")
        Try
            Dim frm = AbrirGeracao()
            Gerar(frm)
            Selecionar(frm, 987405)
            Dim mensagens = ResponderMensagens(Sub() frm.mnGerarArquivoXML.PerformClick())
            Assert.Empty(mensagens)
            Dim visualizador = Application.OpenForms.OfType(Of FrmVisualizadorXML).Single()
            Assert.Contains("não enviado", visualizador.Text)
            Dim xml = CStr(Sql("SELECT a.texto_xml FROM arquivo_reinf_r_4080 a JOIN eventos_reinf e ON e.id_evento_reinf = a.id WHERE e.id = 987405"))
            Assert.Contains("<cnpjFont>11222333000181</cnpjFont>", xml)
            Dim arquivo = IO.Directory.GetFiles(IO.Path.Combine(Application.StartupPath, "XMLTemp")).Single()
            Assert.StartsWith("NaoEnviado-", IO.Path.GetFileName(arquivo))
            Assert.Equal(xml, IO.File.ReadAllText(arquivo))
            visualizador.Close()
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub ExclusaoR9000DeEventoAutorizadoGeraOEventoEMostraQueNaoFoiEnviado()
        Arranjar(987406, "REINFGER-6")
        Try
            Autorizar(987406)
            Dim frm = AbrirGeracao()
            Selecionar(frm, 987406)
            Dim mensagens = ResponderMensagens(Sub() frm.mnEnviarExclusao.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Deseja realmente enviar o evento de exclusão"))
            Assert.Contains(mensagens, Function(m) m.Contains("Lote não enviado: não há conexão com o serviço da EFD-Reinf"))
            Dim xml = CStr(Sql("SELECT a.texto_xml FROM arquivo_reinf_r_9000 a JOIN eventos_reinf e ON e.id_evento_reinf = a.id AND e.evento_arquivo_reinf = '9000' WHERE e.evento LIKE 'R-9000 - Exclusão de Eventos - 4080 - 1.2.REINFGER-987406%'"))
            Assert.Contains("1.2.REINFGER-987406", xml)
            Assert.Equal("Autorizado", CStr(Sql("SELECT status FROM eventos_reinf WHERE id = 987406")))
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub RetificacaoDeEventoAutorizadoGeraOEventoComORecibo()
        Arranjar(987407, "REINFGER-7")
        Try
            Autorizar(987407)
            Dim frm = AbrirGeracao()
            Selecionar(frm, 987407)
            Dim mensagens = ResponderMensagens(Sub() frm.mnRetificacao.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Deseja realmente enviar o evento de retificação"))
            Assert.Contains(mensagens, Function(m) m.Contains("Lote não enviado: não há conexão com o serviço da EFD-Reinf"))
            Dim xml = CStr(Sql("SELECT a.texto_xml FROM arquivo_reinf_r_4080 a JOIN eventos_reinf e ON e.id_evento_reinf = a.id AND e.evento_arquivo_reinf = '4080' WHERE e.evento LIKE 'S-4080 - Retificação de Eventos - 1.2.REINFGER-987407%'"))
            Assert.Contains("1.2.REINFGER-987407", xml)
            Assert.Contains("<cnpjFont>11222333000181</cnpjFont>", xml)
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub ExclusaoDoEventoR1000AutorizadoGeraOEventoEMostraQueNaoFoiEnviado()
        Arranjar(987409, "REINFGER-9")
        Try
            Sql("UPDATE empresa SET data_inscricao = '2020-01-01', class_tributaria = '01', nomePessoaContato = 'CONTATO REINFGER', " &
                "cpfPessoaContato = '12345678909', dddFoneContato = '48', FoneContato = '33334444' WHERE razao_social = 'REINFGER TESTE LTDA'")
            Sql("INSERT INTO arquivo_reinf_r_1000 (data_geracao, usuario, protocolo_envio, protocolo_retorno) VALUES (NOW(), 'reinfger', '1.1.REINFGER', '1.2.REINFGER-987409')")
            Sql("INSERT INTO eventos_reinf (id, evento, status, data, identificador, pkey, info_complementar, evento_arquivo_reinf, id_evento_reinf) " &
                "VALUES (987410, 'R-1000 - Informações do contribuinte. - REINFGER', 'Autorizado', NOW(), '1', 'REINFGER-10', @p0, '1000', " &
                "(SELECT MAX(id) FROM arquivo_reinf_r_1000 WHERE usuario = 'reinfger'))", anoMes)
            Dim frm = AbrirGeracao()
            Selecionar(frm, 987410)
            Dim mensagens = ResponderMensagens(Sub() frm.mnEnviarExclusaoEvento.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Deseja realmente enviar o evento de exclusão"))
            Assert.Contains(mensagens, Function(m) m.Contains("Lote não enviado: não há conexão com o serviço da EFD-Reinf"))
            Dim xml = CStr(Sql("SELECT a.texto_xml FROM arquivo_reinf_r_1000 a JOIN eventos_reinf e ON e.id_evento_reinf = a.id AND e.evento_arquivo_reinf = '1000' WHERE e.evento LIKE 'R-1000 - Exclusão de Eventos - 1.2.REINFGER-987409%'"))
            Assert.Contains("EXCLUIR", xml.ToUpper())
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub ExclusaoDeEventoPeriodicoPeloLayoutDeTabelaERecusada()
        Arranjar(987408, "REINFGER-8")
        Try
            Autorizar(987408)
            Dim frm = AbrirGeracao()
            Selecionar(frm, 987408)
            Dim mensagens = ResponderMensagens(Sub() frm.mnEnviarExclusaoEvento.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("utilize o evento R-9000"))
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM eventos_reinf WHERE evento LIKE '%Exclusão de Eventos - 1.2.REINFGER-987408%'")))
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub EnviarConsultaOLoteEMostraQueNadaFoiProcessadoSemInventarRecibo()
        Arranjar(987403, "REINFGER-3")
        Try
            Sql("INSERT INTO arquivo_reinf_r_4080 (id_retencao_recebimento, data_geracao, usuario, id_lote) VALUES (987403, NOW(), 'reinfger', 987499)")
            Sql("UPDATE eventos_reinf SET status = 'Enviado', evento_arquivo_reinf = '4080', id_evento_reinf = (SELECT MAX(id) FROM arquivo_reinf_r_4080 WHERE id_retencao_recebimento = 987403) WHERE id = 987403")
            Dim frm = AbrirGeracao()
            frm.txtMesAno.Text = mesAno
            ResponderMensagens(Sub() frm.btPesquisa.PerformClick())
            Linha(frm, 987403).Selected = True
            Dim mensagens = ResponderMensagens(Sub() frm.btEnviar.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Lote 987499 (R-4080) não processado: nada foi enviado"))
            Assert.Equal("Enviado", CStr(Sql("SELECT status FROM eventos_reinf WHERE id = 987403")))
            Assert.True(IsDBNull(Sql("SELECT recibo FROM eventos_reinf WHERE id = 987403")))
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub ImprimirMostraOsEventosDoMesNoRelatorio()
        Arranjar(987404, "REINFGER-4")
        Try
            Dim frm = AbrirGeracao()
            frm.txtMesAno.Text = mesAno
            Dim mensagens = ResponderMensagens(Sub() frm.btImprimir.PerformClick())
            Assert.Empty(mensagens)
            Dim relatorio = frm.OwnedForms.OfType(Of Apoio.UI.frmRelatorio).Single()
            Assert.EndsWith("RelReinfEnvioArquivos.rpt", relatorio.cryRpt.FileName)
            Dim dados = DirectCast(relatorio.cryRpt.DataSource, DataTable)
            Dim linhaR4080 = dados.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("cpf_cnpj")) = "11222333000181")
            Assert.Equal("4080", CStr(linhaR4080("arquivo")))
            Assert.Equal("PendenteEnvio", CStr(linhaR4080("resultado")))
            relatorio.Close()
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub ImprimirSemPeriodoAvisa()
        Try
            Dim frm = AbrirGeracao()
            frm.txtMesAno.Text = ""
            Dim mensagens = ResponderMensagens(Sub() frm.btImprimir.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Selecione o mês/ano da Competência"))
            Assert.Empty(frm.OwnedForms)
        Finally
            Apagar()
        End Try
    End Sub

End Class
