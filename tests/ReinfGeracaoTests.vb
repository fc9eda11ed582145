Imports fiscal.NET

''' <summary>
''' Geração - EFD-Reinf › Geração - EFD Reinf, driven from the main window, on records of these tests only
''' (ids 987401…987499, pkeys, processes and names REINFGER-…); the events generated are of the current month, as the form lists them.
''' </summary>
Public Class ReinfGeracaoTests

    ''' <summary>
    ''' mesAno and anoMes hold the same current month in two orders. MMyyyy is what the forms'
    ''' txtMesAno fields take, and yyyyMM is what ano_mes and info_complementar store. For month MM
    ''' of year YYYY they read MMYYYY and YYYYMM, and both are fixed once, when the test class
    ''' instance is built.
    ''' </summary>
    Private ReadOnly mesAno As String = Format(Date.Today, "MMyyyy")
    Private ReadOnly anoMes As String = Format(Date.Today, "yyyyMM")

    ''' <summary>The main window of the test: closed (with the forms it owns) by Apagar.</summary>
    Private main As frmPrincipal

    ''' <summary>
    ''' The guard means that every later call within a test reuses the one window already shown,
    ''' until Apagar clears the field. Show runs inside ResponderMensagens, so any message raised
    ''' while the window loads goes through it. DoEvents then lets pending window messages run
    ''' before the test clicks any menu.
    ''' </summary>
    Private Sub AbrirPrincipal()
        If main IsNot Nothing Then Exit Sub
        main = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        Dim janela = main
        ResponderMensagens(Sub() janela.Show())
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Single demands exactly one generation form owned by the main window. Opening it twice in one
    ''' test, or a menu click that opens nothing, throws here. Tests stay within this because Apagar
    ''' closes the window and everything it owns.
    ''' </summary>
    Private Function AbrirGeracao() As FrmGeracaoArquivoEFDReinf
        AbrirPrincipal()
        ResponderMensagens(Sub() main.menuGeracaoEFDReinfToolStripMenuItem.PerformClick())
        Return main.OwnedForms.OfType(Of FrmGeracaoArquivoEFDReinf).Single()
    End Function

    ''' <summary>
    ''' Apagar runs at the start of every Arranjar and in each test's Finally. It removes only rows
    ''' marked by the test ids 987401–987499, the REINFGER names and processes, the usuario
    ''' reinfger, or the two test CNPJs. File rows go before the events because the first deletes
    ''' find them through eventos_reinf. Closing and clearing main makes the next AbrirPrincipal
    ''' show a fresh window.
    ''' </summary>
    Private Sub Apagar()
        ' Each suffix is used twice: as the table name and as the evento_arquivo_reinf value in
        ' the join. A file row is therefore deleted only when an event of that same table links to
        ' it. Events generated from the company's or the linked entity's register are matched by
        ' the description ending in their CNPJ.
        For Each tabela In {"1000", "1050", "1070", "2010", "4020", "4080", "9000"}
            Sql("DELETE a FROM arquivo_reinf_r_" & tabela & " a JOIN eventos_reinf e ON e.id_evento_reinf = a.id AND e.evento_arquivo_reinf = @p0 " &
                "WHERE e.pkey LIKE 'REINFGER-%' OR e.evento LIKE '%REINFGER%' OR e.evento LIKE 'R-1000%98765432000198' OR e.evento LIKE 'R-1050%11444777000161'", tabela)
        Next
        ' R-4080 file rows inserted directly by the tests are removed by their own columns,
        ' whether or not an event still points at them: the id range of id_retencao_recebimento,
        ' lote 987499, or usuario reinfger.
        Sql("DELETE FROM arquivo_reinf_r_4080 WHERE id_retencao_recebimento BETWEEN 987401 AND 987499 OR id_lote = '987499' OR usuario = 'reinfger'")
        ' R-1000 file rows of the user reinfger go here. In the other file tables, rows written by
        ' Autorizar are removed only through the event join above, so those events must still
        ' exist when the loop runs.
        Sql("DELETE FROM arquivo_reinf_r_1000 WHERE usuario = 'reinfger'")
        ' Events are removed after every file row that is found through them.
        Sql("DELETE FROM eventos_reinf WHERE pkey LIKE 'REINFGER-%' OR id BETWEEN 987401 AND 987499 OR evento LIKE '%REINFGER%' OR evento LIKE 'R-1000%98765432000198' OR evento LIKE 'R-1050%11444777000161'")
        Sql("DELETE FROM entidade_ligada WHERE cnpj = '11444777000161'")
        Sql("DELETE FROM cadastro_reinf_r_2010 WHERE nome = 'REINFGER PRESTADOR'")
        Sql("DELETE FROM almox.fornecedor WHERE nome = 'REINFGER PRESTADOR'")
        Sql("DELETE FROM retencao_recebimento WHERE id BETWEEN 987401 AND 987499 OR nrprocret LIKE 'REINFGER%'")
        ' The natureza 99802 is created on demand by RegistrarR4080 and would otherwise be reused
        ' across runs.
        Sql("DELETE FROM natureza_rendimento_4080 WHERE codigo = 99802")
        Sql("DELETE FROM pagamento_beneficiario_juridico WHERE nmbenef LIKE 'REINFGER%'")
        Sql("DELETE FROM processos_adm_judiciais WHERE numero_processo LIKE 'REINFGER%'")
        Sql("DELETE FROM configuracoes_reinf WHERE certificado = 'CERTIFICADO REINFGER'")
        Sql("DELETE FROM empresa WHERE razao_social = 'REINFGER TESTE LTDA'")
        ' The window owns the forms the tests open from it, so closing it also closes those forms.
        If main IsNot Nothing Then main.Close()
        main = Nothing
    End Sub

    ''' <summary>The company and the Reinf settings, as the configuration writes them.</summary>
    Private Sub Arranjar()
        ' Cleaning first means leftovers from an interrupted earlier run, with the same fixed ids
        ' and names, do not collide with the inserts below.
        Apagar()
        ' natureza_juridica 2062 is what the R-4020 test expects in natJur, and the natureza test
        ' sets it to NULL. The CNPJ is the one Apagar uses to find the company's R-1000 events.
        Sql("INSERT INTO empresa (id, razao_social, cnpj, cnpj_formatado, natureza_juridica) VALUES (1, 'REINFGER TESTE LTDA', '98765432000198', '98.765.432/0001-98', '2062')")
        ' The certificate text is the only key Apagar uses to delete this settings row.
        Sql("INSERT INTO configuracoes_reinf (ambiente, cnpj_cpf, certificado, prefixo) VALUES ('2 - Produção restrita', 'CNPJ 98765432000198', 'CERTIFICADO REINFGER', '2')")
    End Sub

    ''' <summary>The company, the Reinf settings and one R-4080 record (id) pending in eventos_reinf under pkey.</summary>
    Private Sub Arranjar(ByVal id As Integer, ByVal pkey As String)
        ' The retention row and its event share the same id. That id also becomes identificador,
        ' so Linha finds the row by it.
        Arranjar()
        ' ano_mes is the current month, and cnpjfont is the CNPJ the printing test later looks for
        ' in the report data.
        Sql("INSERT INTO retencao_recebimento (id, ano_mes, cnpjfont, natrend, dtfg, vlrbruto, vlrbaseir, vlrir) VALUES (@p0, @p1, '11222333000181', 20001, CURDATE(), 1000, 1000, 15)", id, anoMes)
        Pendente(id, "R-4080 - Retenção no Recebimento. - Processo: REINFGER", pkey)
    End Sub

    ''' <summary>An event (id, its description) of the period pending in eventos_reinf under pkey.</summary>
    Private Sub Pendente(ByVal id As Integer, ByVal evento As String, ByVal pkey As String)
        ' @p0 fills both id and identificador. info_complementar receives anoMes, which makes the
        ' event one of the period the generation form lists for mesAno.
        Sql("INSERT INTO eventos_reinf (id, evento, status, data, identificador, pkey, info_complementar) " &
            "VALUES (@p0, @p1, 'PendenteEnvio', NOW(), @p0, @p2, @p3)", id, evento, pkey, anoMes)
    End Sub

    ''' <summary>Saves an R-4080 record of the period (MMyyyy) in its register, from the main window; returns the id of the event it leaves pending.</summary>
    Private Function RegistrarR4080(ByVal periodo As String, ByVal processo As String) As Integer
        ' The natureza is inserted only when missing, so a second call in the same test does not
        ' duplicate code 99802 before the form looks it up.
        AbrirPrincipal()
        Sql("INSERT INTO natureza_rendimento_4080 (codigo, descricao, periodo, cod_receita) SELECT 99802, 'REINFGER', 'MENSAL', '0000' FROM DUAL " &
            "WHERE NOT EXISTS (SELECT 1 FROM natureza_rendimento_4080 WHERE codigo = 99802)")
        ' Last picks the register form the click just opened, even if an earlier one is still
        ' owned by the window.
        main.menuR4080RetencaoNoRecebimentoToolStripMenuItem.PerformClick()
        Dim frm = main.OwnedForms.OfType(Of FrmcadastroR4080).Last()
        frm.txtMesAno.Text = periodo
        frm.txtCNPJ.Text = "11222333000181"
        frm.LocalizarNaturezaRendimento(99802)
        ' Amounts are typed with dot thousands and comma decimals, as the form fields take them.
        frm.txtValorBruto.Text = "1.234,56"
        frm.txtValorBase.Text = "1.234,56"
        frm.txtValorImposto.Text = "18,52"
        frm.txtNumeroProcesso.Text = processo
        ' The messages raised by the save are joined with "|", so the success text may appear in
        ' any one of them.
        Assert.Contains("Registro salvo com sucesso.", String.Join("|", ResponderMensagens(Sub() frm.btSalvar.PerformClick())))
        ' The saved register's key is read before Close and then matched against identificador to
        ' find the R-4080 event the save left pending.
        Dim registro = frm.txtCodigoPrincipal.Text
        frm.Close()
        Return CInt(Sql("SELECT id FROM eventos_reinf WHERE SUBSTRING(evento,1,6) = 'R-4080' AND identificador = @p0", registro))
    End Function

    ''' <summary>
    ''' Single throws unless exactly one event type in lvEventos has that exact text. The period is
    ''' always set to the current month before the click. The caller receives the messages of the
    ''' generation and asserts on them.
    ''' </summary>
    Private Function Gerar(ByVal frm As FrmGeracaoArquivoEFDReinf, Optional ByVal evento As String = "R-4080") As List(Of String)
        frm.lvEventos.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = evento).Selected = True
        frm.txtMesAno.Text = mesAno
        Return ResponderMensagens(Sub() frm.btGerar.PerformClick())
    End Function

    ''' <summary>Makes the event id an event of the table (R-4080 unless told) authorized earlier: its file record with the delivery and return receipts.</summary>
    Private Sub Autorizar(ByVal id As Integer, Optional ByVal tabela As String = "4080")
        ' The return receipt is "1.2.REINFGER-" followed by the event id; for id 987408 it is
        ' 1.2.REINFGER-987408. Exclusion and retification tests later find their new events by
        ' this receipt inside the description.
        Sql("INSERT INTO arquivo_reinf_r_" & tabela & " (data_geracao, usuario, protocolo_envio, protocolo_retorno) VALUES (NOW(), 'reinfger', '1.1.REINFGER', @p0)", "1.2.REINFGER-" & id)
        ' The id is @p0 although it comes last in the SQL. The event is linked to the newest file
        ' row of the user reinfger in that table, which is the one just inserted.
        Sql("UPDATE eventos_reinf SET status = 'Autorizado', evento_arquivo_reinf = @p1, " &
            "id_evento_reinf = (SELECT MAX(id) FROM arquivo_reinf_r_" & tabela & " WHERE usuario = 'reinfger') WHERE id = @p0", id, tabela)
    End Sub

    ''' <summary>Lists the events of the month and selects the one of id.</summary>
    Private Sub Selecionar(ByVal frm As FrmGeracaoArquivoEFDReinf, ByVal id As Integer)
        ' The search has to run before Linha, because lvEventosIdentificacao holds only the rows
        ' of the last search.
        frm.txtMesAno.Text = mesAno
        ResponderMensagens(Sub() frm.btPesquisa.PerformClick())
        Linha(frm, id).Selected = True
    End Sub

    Private Function Linha(ByVal frm As FrmGeracaoArquivoEFDReinf, ByVal id As Integer) As ListViewItem
        ' Format with "00000" pads only to five digits, so 987401 stays "987401" and a three-digit
        ' id 12 would read "00012". Single fails if the id is absent or listed twice.
        Return frm.lvEventosIdentificacao.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = Format(id, "00000"))
    End Function

    ''' <summary>
    ''' The event is linked to a file row with codigo_geracao 201 and status Enviado. It must show
    ''' as sent and awaiting processing, and the type list must hold these eleven types in this
    ''' order.
    ''' </summary>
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
            ' btFechar must dispose the form, not merely hide it.
            Assert.True(frm.IsDisposed)
        Finally
            Apagar()
        End Try
    End Sub

    ''' <summary>Saves an R-2010 note of 02 of this year (1.234,56, retention 135,80) of a supplier of almox in its register, from the main window.</summary>
    Private Sub RegistrarR2010()
        ' This helper does not open the main window itself, so each caller calls AbrirPrincipal
        ' first. The supplier is found again by name to pass its id to the note form.
        Sql("INSERT INTO almox.fornecedor (nome, cnpj, fornecedor) VALUES ('REINFGER PRESTADOR', '11222333000181', 1)")
        main.R2010RetençãoContribuiçãoPrevidenciáriaServiçosTomadosToolStripMenuItem.PerformClick()
        Dim nota = main.OwnedForms.OfType(Of FrmCadastroR2010).Last()
        nota.cboConstrucao.SelectedIndex = 0
        nota.cboCprb.SelectedIndex = 0
        ' The note's period is February of the current year, whatever month the test runs. The
        ' tests check it as perApur YYYY-02.
        nota.txtMesAno.Text = "02" & Date.Today.Year
        ' LocalizarFornecedor takes the supplier id as a Double.
        nota.LocalizarFornecedor(CDbl(Sql("SELECT id FROM almox.fornecedor WHERE nome = 'REINFGER PRESTADOR'")))
        nota.txtNumero.Text = "7801"
        nota.txtSerie.Text = "1"
        nota.txtValorNota.Text = "1.234,56"
        nota.txtValorBruto.Text = "1.234,56"
        nota.txtValorBase.Text = "1.234,56"
        ' 135,80 is the retention the retification test later expects in vlrTotalRetPrinc.
        nota.txtValorRetencaoPrincipal.Text = "135,80"
        Assert.Contains("Registro salvo com sucesso.", String.Join("|", ResponderMensagens(Sub() nota.btSalvar.PerformClick())))
        nota.Close()
    End Sub

    ''' <summary>
    ''' The first generation must fail to send. Resending the selected event must create a new
    ''' R-2010 event with a higher id, not find nothing, carry the register's February period and
    ''' stay pending.
    ''' </summary>
    <Fact>
    Public Sub ReenviarR2010NaoEnviadoGeraDeNovoOEventoDoPeriodoEFicaPendente()
        Arranjar()
        Try
            AbrirPrincipal()
            RegistrarR2010()
            Dim id = CInt(Sql("SELECT id FROM eventos_reinf WHERE evento LIKE 'R-2010%REINFGER PRESTADOR'"))
            Dim frm = AbrirGeracao()
            Assert.Contains(Gerar(frm, "R-2010"), Function(m) m.Contains("Lote não enviado"))
            Selecionar(frm, id)
            Dim mensagens = ResponderMensagens(Sub() frm.mnReenviar.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Lote não enviado"))
            ' "não localizad" matches both the masculine and feminine forms of the not-found
            ' message.
            Assert.DoesNotContain(mensagens, Function(m) m.Contains("não localizad"))
            Dim reenvio = CInt(Sql("SELECT MAX(id) FROM eventos_reinf WHERE evento LIKE 'R-2010%REINFGER PRESTADOR'"))
            Assert.NotEqual(id, reenvio)
            Assert.Contains("<perApur>" & Date.Today.Year & "-02</perApur>", ArquivoGerado(reenvio, "2010")(1))
            Assert.Equal("PendenteEnvio", CStr(Sql("SELECT status FROM eventos_reinf WHERE id = @p0", reenvio)))
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    ''' <summary>The file row the event of id is linked to: codigo_geracao and texto_xml.</summary>
    Private Function ArquivoGerado(ByVal id As Integer, ByVal tabela As String) As String()
        ' CONCAT_WS joins codigo_geracao and texto_xml with "|". If codigo_geracao is NULL,
        ' CONCAT_WS skips it and the XML lands in element 0, so callers reading element 1 need
        ' both columns filled.
        Dim linha = CStr(Sql("SELECT CONCAT_WS('|', a.codigo_geracao, a.texto_xml) FROM arquivo_reinf_r_" & tabela & " a JOIN eventos_reinf e " &
                             "ON e.id_evento_reinf = a.id AND e.evento_arquivo_reinf = @p1 WHERE e.id = @p0", id, tabela))
        ' The limit of 2 keeps any "|" inside the XML within element 1.
        Return linha.Split({"|"c}, 2)
    End Function

    <Fact>
    Public Sub GerarR1000R1070ER4080MontaOXmlEDeixaPendenteQuandoOLoteNaoEEnviado()
        Arranjar()
        Try
            ' Registration date, tax class and contact fields are filled on the company before its
            ' configuration is saved, since the R-1000 is built from them.
            Sql("UPDATE empresa SET data_inscricao = '2020-01-01', class_tributaria = '01', nomePessoaContato = 'CONTATO REINFGER', " &
                "cpfPessoaContato = '12345678909', dddFoneContato = '48', FoneContato = '33334444' WHERE razao_social = 'REINFGER TESTE LTDA'")
            AbrirPrincipal()
            ' R-1000: saving the configuration leaves it pending.
            main.ConfiguraçãoToolStripMenuItem1.PerformClick()
            Dim configuracao = main.OwnedForms.OfType(Of FrmConfiguracaoReinf).Last()
            Assert.Contains("Configuração salva com sucesso.", String.Join("|", ResponderMensagens(Sub() configuracao.btSalvar.PerformClick())))
            configuracao.Close()
            ' The configuration's R-1000 is found by the company CNPJ at the end of its
            ' description, pending, and of the current period.
            Dim r1000 = CInt(Sql("SELECT id FROM eventos_reinf WHERE evento LIKE 'R-1000%98765432000198' AND status = 'PendenteEnvio' AND info_complementar = @p0", anoMes))
            ' R-1070: a process of the register.
            main.R1070TabelaDeProcessosAdministrativosJudiciaisToolStripMenuItem.PerformClick()
            Dim processo = main.OwnedForms.OfType(Of FrmCadastroR1070).Last()
            processo.cboTipoProcesso.SelectedIndex = 1
            processo.txtNumeroProcesso.Text = "REINFGER-1070"
            ' Only the start of validity is typed and no end is given, which is why the R-1070 XML
            ' must carry an empty fimValid.
            processo.txtInicioValidade.Text = "01052026"
            processo.cboAutoria.SelectedIndex = 0
            processo.cboIndSuspensao.SelectedIndex = 1
            processo.txtDataDecisao.Value = New Date(2026, 5, 15)
            processo.txtUfVara.Text = "SC"
            processo.txtCodigoMunicipio.Text = "4209300"
            processo.txtIdVara.Text = "12"
            Assert.Contains("Processo salvo com sucesso.", String.Join("|", ResponderMensagens(Sub() processo.btSalvar.PerformClick())))
            processo.Close()
            Dim r1070 = CInt(Sql("SELECT id FROM eventos_reinf WHERE evento LIKE 'R-1070%REINFGER-1070'"))
            Dim r4080 = RegistrarR4080(mesAno, "REINFGER-4080")

            Dim frm = AbrirGeracao()
            ' The three generations run one after another on the same form, and their messages are
            ' gathered into one list. Each one must report exactly one unsent lot, which makes
            ' three, and none may claim success.
            Dim mensagens = Gerar(frm, "R-1000").Concat(Gerar(frm, "R-1070")).Concat(Gerar(frm, "R-4080")).ToList()
            Assert.Equal(3, mensagens.Where(Function(m) m.Contains("Lote não enviado: não há conexão com o serviço da EFD-Reinf")).Count())
            Assert.DoesNotContain(mensagens, Function(m) m.Contains("gerado com sucesso") OrElse m.Contains("Arquivos gerados"))
            ' Each tuple pairs an event id, its file table and a text its XML must contain. Every
            ' generated file row carries codigo_geracao 500, and the event stays PendenteEnvio.
            For Each evento In {Tuple.Create(r1000, "1000", "<nrInsc>"), Tuple.Create(r1070, "1070", "REINFGER-1070"), Tuple.Create(r4080, "4080", "<cnpjFont>11222333000181</cnpjFont>")}
                Assert.Equal("PendenteEnvio", CStr(Sql("SELECT status FROM eventos_reinf WHERE id = @p0", evento.Item1)))
                Dim gerado = ArquivoGerado(evento.Item1, evento.Item2)
                Assert.Equal("500", gerado(0))
                Assert.Contains(evento.Item3, gerado(1))
            Next
            ' The process has no end of validity: the R-1070 carries fimValid empty.
            Assert.Contains("<fimValid></fimValid>", ArquivoGerado(r1070, "1070")(1))
            ' The R-4080 groups close inside one another: one ideRend holding one infoRec, none reopened empty.
            Dim r4080Xml = ArquivoGerado(r4080, "4080")(1)
            ' The pattern counts only opening tags, a name followed by space, slash or ">", so
            ' closing tags are not counted. One match means the group was opened once.
            Assert.Equal(1, Text.RegularExpressions.Regex.Matches(r4080Xml, "<ideRend[ />]", Text.RegularExpressions.RegexOptions.IgnoreCase).Count)
            Assert.Equal(1, Text.RegularExpressions.Regex.Matches(r4080Xml, "<infoRec[ />]", Text.RegularExpressions.RegexOptions.IgnoreCase).Count)
            frm.txtMesAno.Text = mesAno
            ResponderMensagens(Sub() frm.btPesquisa.PerformClick())
            ' PendenteEnvio is listed on the form as "Aguardando envio".
            Assert.Equal("Aguardando envio", Linha(frm, r4080).SubItems(3).Text)
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub FechamentoR2099DeclaraServicosTomadosSoComR2010AutorizadoNoPeriodo()
        Arranjar()
        ' The closing events carry no REINFGER mark, so the highest event id before the test is
        ' kept. The Finally block then removes only R-2099 rows above it. IFNULL gives 0 on an
        ' empty table.
        Dim ultimo = CLng(Sql("SELECT IFNULL(MAX(id), 0) FROM eventos_reinf"))
        Try
            Sql("INSERT INTO contador (cpf, nome, email) VALUES ('12345678909', 'REINFGER CONTADOR', 'contador@reinfger.test')")
            Dim frm = AbrirGeracao()
            ' No R-2010 of the period is authorized: no services taken are declared.
            Assert.Contains(Gerar(frm, "R-2099"), Function(m) m.Contains("Lote não enviado"))
            Dim semR2010 = CInt(Sql("SELECT MAX(id) FROM eventos_reinf WHERE evento LIKE 'R-2099%'"))
            Assert.Contains("<evtServTm>N</evtServTm>", ArquivoGerado(semR2010, "2099")(1))
            Assert.Equal("PendenteEnvio", CStr(Sql("SELECT status FROM eventos_reinf WHERE id = @p0", semR2010)))
            ' An R-2010 of the period authorized earlier: the closing declares them.
            Sql("INSERT INTO eventos_reinf (id, evento, status, data, identificador, pkey, info_complementar, evento_arquivo_reinf) " &
                "VALUES (987411, 'R-2010 - REINFGER', 'Autorizado', NOW(), '987411', 'REINFGER-11', @p0, '2010')", anoMes)
            Assert.Contains(Gerar(frm, "R-2099"), Function(m) m.Contains("Lote não enviado"))
            Dim comR2010 = CInt(Sql("SELECT MAX(id) FROM eventos_reinf WHERE evento LIKE 'R-2099%'"))
            ' A second generation writes a new closing event rather than reusing the first.
            Assert.NotEqual(semR2010, comR2010)
            Assert.Contains("<evtServTm>S</evtServTm>", ArquivoGerado(comR2010, "2099")(1))
            frm.Close()
        Finally
            ' File rows of the closing are deleted through their events, so this runs before the
            ' events are deleted.
            Sql("DELETE a FROM arquivo_reinf_r_2099 a JOIN eventos_reinf e ON e.id_evento_reinf = a.id AND e.evento_arquivo_reinf = '2099' WHERE e.id > @p0", ultimo)
            Sql("DELETE FROM eventos_reinf WHERE evento LIKE 'R-2099%' AND id > @p0", ultimo)
            Sql("DELETE FROM contador WHERE nome = 'REINFGER CONTADOR'")
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub GerarSemNaturezaJuridicaAvisaEDeixaOEventoPendente()
        Arranjar(987412, "REINFGER-12")
        Try
            ' With the company's natureza jurídica NULL, generation must warn by name, show no raw
            ' DBNull text, and leave the event pending.
            Sql("UPDATE empresa SET natureza_juridica = NULL WHERE razao_social = 'REINFGER TESTE LTDA'")
            Dim frm = AbrirGeracao()
            Dim mensagens = Gerar(frm)
            Assert.Contains(mensagens, Function(m) m.Contains("Natureza jurídica não localizada"))
            Assert.DoesNotContain(mensagens, Function(m) m.Contains("DBNull"))
            Assert.Equal("PendenteEnvio", CStr(Sql("SELECT status FROM eventos_reinf WHERE id = 987412")))
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub VisualizarXmlMostraOXmlGeradoDoEventoNaoEnviado()
        Arranjar()
        Try
            Dim id = RegistrarR4080(mesAno, "REINFGER-5")
            Dim frm = AbrirGeracao()
            ' The event must be generated first so that a stored XML exists to view.
            Gerar(frm)
            Selecionar(frm, id)
            Dim mensagens = ResponderMensagens(Sub() frm.mnGerarArquivoXML.PerformClick())
            Assert.Empty(mensagens)
            ' The viewer is searched among all open forms, not among the owned forms of the
            ' generation form.
            Dim visualizador = Application.OpenForms.OfType(Of FrmVisualizadorXML).Single()
            Assert.Contains("não enviado", visualizador.Text)
            Dim xml = ArquivoGerado(id, "4080")(1)
            Assert.Contains("<cnpjFont>11222333000181</cnpjFont>", xml)
            ' XMLTemp must hold exactly one file, named with the NaoEnviado- prefix, whose text
            ' equals the XML stored in the file row. A leftover file in that folder fails Single.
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
    Public Sub ExclusaoR9000DeEventoAutorizadoLevaOPeriodoDoRegistroEFicaPendente()
        Arranjar()
        Try
            ' The register is of March of the current year. The exclusion must take that period,
            ' not the current month that Selecionar searches by.
            Dim id = RegistrarR4080("03" & Date.Today.Year, "REINFGER-6")
            Autorizar(id)
            Dim frm = AbrirGeracao()
            Selecionar(frm, id)
            Dim mensagens = ResponderMensagens(Sub() frm.mnEnviarExclusao.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Deseja realmente enviar o evento de exclusão"))
            Assert.Contains(mensagens, Function(m) m.Contains("Lote não enviado: não há conexão com o serviço da EFD-Reinf"))
            ' The exclusion event is found by the table and the receipt written by Autorizar in
            ' its description.
            Dim exclusao = CInt(Sql("SELECT id FROM eventos_reinf WHERE evento LIKE 'R-9000 - Exclusão de Eventos - 4080 - 1.2.REINFGER-" & id & "%'"))
            Dim xml = ArquivoGerado(exclusao, "9000")(1)
            Assert.Contains("1.2.REINFGER-" & id, xml)
            Assert.Contains("<perApur>" & Date.Today.Year & "-03</perApur>", xml)
            Assert.Equal("PendenteEnvio", CStr(Sql("SELECT status FROM eventos_reinf WHERE id = @p0", exclusao)))
            ' Sending an exclusion leaves the excluded event itself still Autorizado.
            Assert.Equal("Autorizado", CStr(Sql("SELECT status FROM eventos_reinf WHERE id = @p0", id)))
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub RetificacaoDeEventoAutorizadoGeraOEventoDoProprioRegistroComORecibo()
        Arranjar()
        Try
            ' The retification must rebuild the event from its own register, found through the
            ' R-4080, and carry the receipt of the authorized event.
            Dim id = RegistrarR4080("05" & Date.Today.Year, "REINFGER-7")
            Autorizar(id)
            Dim frm = AbrirGeracao()
            Selecionar(frm, id)
            Dim mensagens = ResponderMensagens(Sub() frm.mnRetificacao.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Deseja realmente enviar o evento de retificação"))
            Assert.Contains(mensagens, Function(m) m.Contains("Lote não enviado: não há conexão com o serviço da EFD-Reinf"))
            Assert.DoesNotContain(mensagens, Function(m) m.Contains("Registro não localizado"))
            ' Retification events start with "S-" and the table number, and they are stored in the
            ' same file table as the event they correct.
            Dim retificacao = CInt(Sql("SELECT id FROM eventos_reinf WHERE evento LIKE 'S-4080 - Retificação de Eventos - 1.2.REINFGER-" & id & "%'"))
            Dim xml = ArquivoGerado(retificacao, "4080")(1)
            Assert.Contains("1.2.REINFGER-" & id, xml)
            Assert.Contains("<cnpjFont>11222333000181</cnpjFont>", xml)
            Assert.Equal("PendenteEnvio", CStr(Sql("SELECT status FROM eventos_reinf WHERE id = @p0", retificacao)))
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub RetificacaoDeR1050ER2010AutorizadosGeraOEventoDaPropriaEntidadeEDoProprioPeriodo()
        Arranjar()
        Try
            AbrirPrincipal()
            main.menuR1050TabelaDeEntidadesLigadasToolStripMenuItem.PerformClick()
            Dim entidade = main.OwnedForms.OfType(Of FrmCadastroR1050).Last()
            ' The entity's validity is typed as ddMMyyyy and expected in the XML as yyyy-MM in
            ' iniValid.
            entidade.cboTipo.SelectedIndex = 3
            entidade.txtCnpj.Text = "11444777000161"
            entidade.txtInicioValidade.Text = "01022024"
            entidade.txtFimValidade.Text = "31122026"
            Assert.Contains("Entidade ligada salva com sucesso.", String.Join("|", ResponderMensagens(Sub() entidade.btSalvar.PerformClick())))
            entidade.Close()
            RegistrarR2010()
            Dim frm = AbrirGeracao()
            ' Each tuple holds the description pattern of the authorized event, its table, and the
            ' texts its retification XML must contain. The typed 1.234,56 is expected as 1234,56,
            ' without the thousands dot.
            For Each evento In {Tuple.Create("R-1050%11444777000161", "1050", {"<cnpjLig>11444777000161</cnpjLig>", "<iniValid>2024-02</iniValid>"}),
                                Tuple.Create("R-2010%REINFGER PRESTADOR", "2010", {"<perApur>" & Date.Today.Year & "-02</perApur>", "<vlrTotalBruto>1234,56</vlrTotalBruto>", "<vlrTotalRetPrinc>135,80</vlrTotalRetPrinc>"})}
                Dim id = CInt(Sql("SELECT id FROM eventos_reinf WHERE evento LIKE @p0", evento.Item1))
                ' Each event is authorized in its own table before the search, so it is listed
                ' with a receipt that the retification can reference.
                Autorizar(id, evento.Item2)
                Selecionar(frm, id)
                Dim mensagens = ResponderMensagens(Sub() frm.mnRetificacao.PerformClick())
                Assert.Contains(mensagens, Function(m) m.Contains("Lote não enviado: não há conexão com o serviço da EFD-Reinf"))
                Assert.DoesNotContain(mensagens, Function(m) m.Contains("Registro não localizado"))
                Dim retificacao = CInt(Sql("SELECT id FROM eventos_reinf WHERE evento LIKE 'S-" & evento.Item2 & " - Retificação de Eventos - 1.2.REINFGER-" & id & "%'"))
                Dim xml = ArquivoGerado(retificacao, evento.Item2)(1)
                For Each esperado In evento.Item3
                    Assert.Contains(esperado, xml)
                Next
                Assert.Equal("PendenteEnvio", CStr(Sql("SELECT status FROM eventos_reinf WHERE id = @p0", retificacao)))
            Next
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub ExclusaoDoEventoR1000AutorizadoGeraOEventoEMostraQueNaoFoiEnviado()
        ' Arranjar also leaves a pending R-4080 with id 987409. Only the hand-made authorized
        ' R-1000 of id 987410 is selected.
        Arranjar(987409, "REINFGER-9")
        Try
            Sql("UPDATE empresa SET data_inscricao = '2020-01-01', class_tributaria = '01', nomePessoaContato = 'CONTATO REINFGER', " &
                "cpfPessoaContato = '12345678909', dddFoneContato = '48', FoneContato = '33334444' WHERE razao_social = 'REINFGER TESTE LTDA'")
            ' This receipt becomes part of the description by which the exclusion event is then
            ' found.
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
            ' ToUpper makes the check for the exclusion operation case-insensitive.
            Assert.Contains("EXCLUIR", xml.ToUpper())
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub ExclusaoDeEventoPeriodicoPeloLayoutDeTabelaERecusada()
        ' An authorized periodic R-4080 sent through the table-layout exclusion must be refused
        ' with a pointer to R-9000, and no exclusion event may be written.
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
            ' The file row has a lot id but no receipt, so the event reads as sent and not yet
            ' processed.
            Sql("INSERT INTO arquivo_reinf_r_4080 (id_retencao_recebimento, data_geracao, usuario, id_lote) VALUES (987403, NOW(), 'reinfger', 987499)")
            Sql("UPDATE eventos_reinf SET status = 'Enviado', evento_arquivo_reinf = '4080', id_evento_reinf = (SELECT MAX(id) FROM arquivo_reinf_r_4080 WHERE id_retencao_recebimento = 987403) WHERE id = 987403")
            Dim frm = AbrirGeracao()
            frm.txtMesAno.Text = mesAno
            ResponderMensagens(Sub() frm.btPesquisa.PerformClick())
            Linha(frm, 987403).Selected = True
            ' Sending must look up lot 987499, report that nothing was processed, and leave the
            ' status Enviado and recibo NULL.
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
    Public Sub PesquisaPorLoteSemPeriodoListaOsEventosDeTodosOsPeriodos()
        Arranjar(987405, "REINFGER-5")
        Try
            Sql("INSERT INTO arquivo_reinf_r_4080 (id_retencao_recebimento, data_geracao, usuario, codigo_geracao, id_lote) VALUES (987405, NOW(), 'reinfger', '201', '987498')")
            Sql("UPDATE eventos_reinf SET status = 'Enviado', evento_arquivo_reinf = '4080', id_evento_reinf = (SELECT MAX(id) FROM arquivo_reinf_r_4080 WHERE id_retencao_recebimento = 987405) WHERE id = 987405")
            Dim frm = AbrirGeracao()
            ' With the period empty and only the lot typed, the search must raise no message and
            ' still list the event of that lot.
            frm.txtMesAno.Text = ""
            frm.txtLote.Text = "987498"
            Assert.Empty(ResponderMensagens(Sub() frm.btPesquisa.PerformClick()))
            Assert.StartsWith("R-4080", Linha(frm, 987405).SubItems(1).Text)
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub RetificacaoDeR4020AutorizadoERecusadaSemDeixarEventoPendente()
        Arranjar()
        Try
            ' The event has no R-4020 register behind it. The refusal must come before any
            ' retification event is written.
            Pendente(987411, "R-4020 - Pagamento a Beneficiário Pessoa Jurídica. - REINFGER", "REINFGER-11")
            Autorizar(987411, "4020")
            Dim frm = AbrirGeracao()
            Selecionar(frm, 987411)
            Dim mensagens = ResponderMensagens(Sub() frm.mnRetificacao.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Evento não está autorizado a gerar arquivo de retificação"))
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM eventos_reinf WHERE evento LIKE 'S-4020 - Retificação de Eventos - 1.2.REINFGER-987411%'")))
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub GerarR4010ER4020QueNaoGeramNaoDizemQueGeraram()
        Arranjar()
        Try
            ' Both events are inserted with no register rows behind them. Generation must not
            ' report files as generated, and both must stay PendenteEnvio.
            Pendente(987412, "R-4010 - Pagamento a Beneficiário Pessoa Física. - REINFGER", "REINFGER-12")
            Pendente(987413, "R-4020 - Pagamento a Beneficiário Pessoa Jurídica. - REINFGER", "REINFGER-13")
            Dim frm = AbrirGeracao()
            Dim mensagens = Gerar(frm, "R-4010").Concat(Gerar(frm, "R-4020")).ToList()
            Assert.DoesNotContain(mensagens, Function(m) m.Contains("Arquivos gerados"))
            Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM eventos_reinf WHERE id IN (987412, 987413) AND status = 'PendenteEnvio'")))
            frm.Close()
        Finally
            Apagar()
        End Try
    End Sub

    <Fact>
    Public Sub GerarR4020EscreveANaturezaJuridicaEADataDaEscrituracaoDoPagamento()
        Arranjar()
        Try
            AbrirPrincipal()
            main.R4020PagamentoscreditosABeneficiárioPessoaJurídicaToolStripMenuItem.PerformClick()
            Dim pagamento = main.OwnedForms.OfType(Of FrmCadastroR4020).Last()
            ' The payment is dated on the first day of the current month and booked the next day.
            ' For that booking date the form takes dd/MM/yyyy and the XML must hold yyyy-MM-dd.
            Dim inicio = New Date(Date.Today.Year, Date.Today.Month, 1)
            pagamento.txtMesAno.Text = mesAno
            pagamento.txtCnpj.Text = "11222333000181"
            pagamento.txtNome.Text = "REINFGER BENEFICIARIO"
            pagamento.txtNatRend.Text = "12052"
            pagamento.txtDataFG.Value = inicio
            pagamento.txtDataEscrCont.Text = Format(inicio.AddDays(1), "dd/MM/yyyy")
            pagamento.txtVlrBruto.Text = "1.000,00"
            Assert.Contains("Registro salvo com sucesso.", String.Join("|", ResponderMensagens(Sub() pagamento.btSalvar.PerformClick())))
            pagamento.Close()
            Dim id = CInt(Sql("SELECT id FROM eventos_reinf WHERE evento LIKE 'R-4020%REINFGER BENEFICIARIO'"))
            Dim frm = AbrirGeracao()
            Assert.Contains(Gerar(frm, "R-4020"), Function(m) m.Contains("Lote não enviado"))
            Dim xml = ArquivoGerado(id, "4020")(1)
            ' 2062 is the natureza jurídica written on the company by Arranjar.
            Assert.Contains("<natJur>2062</natJur>", xml)
            Assert.Contains("<dtFG>" & Format(inicio, "yyyy-MM-dd") & "</dtFG>", xml)
            Assert.Contains("<dtEscrCont>" & Format(inicio.AddDays(1), "yyyy-MM-dd") & "</dtEscrCont>", xml)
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
            ' The report form is owned by the generation form. Its data table must hold the
            ' retention of Arranjar, found by cnpjfont, as a pending R-4080.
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
        ' No data is arranged. The form only has to refuse to print without a period and open no
        ' report, and Apagar still runs to close the main window.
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
