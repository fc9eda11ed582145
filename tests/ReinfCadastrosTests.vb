' Tests of the Geração - EFD-Reinf registers and configuration, driven from the main window, and the database after.
Imports fiscal.NET

''' <summary>
''' Each test opens the main window, reaches a register from its menu item or by showing it owned by
''' that window, fills controls directly, clicks buttons, and then checks the tables through Sql.
''' Test rows carry the REINFTESTE mark or fixed document numbers and are deleted both before the
''' test and in Finally, so a run that stopped halfway does not affect the next one.
''' </summary>
Public Class ReinfCadastrosTests

    ''' <summary>
    ''' Nothing resets the default instance here, so a main window still open is reused and showing
    ''' it again does not rerun its load.
    ''' </summary>
    Private Function AbrirJanelaPrincipal() As frmPrincipal
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() frm.Show())
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' PerformClick runs the menu's Click handler synchronously; the handler must show the register
    ''' with principal as owner, because the form is looked up among principal's owned forms and
    ''' Last throws when none of type T is there. When several are owned, the last one in the list
    ''' is taken.
    ''' </summary>
    Private Function AbrirPeloMenu(Of T As Form)(ByVal principal As frmPrincipal, ByVal item As ToolStripMenuItem) As T
        item.PerformClick()
        Application.DoEvents()
        Return principal.OwnedForms.OfType(Of T)().Last()
    End Function

    ''' <summary>
    ''' The click runs inside ResponderMensagens so message boxes do not block; joining with "|"
    ''' gives one string for Contains or StartsWith, empty when no message appeared.
    ''' </summary>
    Private Function Clicar(ByVal botao As ToolStripItem) As String
        Return String.Join("|", ResponderMensagens(Sub() botao.PerformClick()))
    End Function

    ''' <summary>Types texto into the box key by key, as the keyboard does (its KeyPress handler and MaxLength apply).</summary>
    Private Sub Digitar(ByVal caixa As TextBox, ByVal texto As String)
        ' Clearing first makes the keys build the text from nothing instead of being inserted into
        ' what was there.
        caixa.Text = ""
        ' WndProc is protected, so it is reached through reflection on TextBoxBase.
        Dim wndProc = GetType(TextBoxBase).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each tecla In texto
            ' &H102 is the WM_CHAR message with the character's code in wParam; passing it
            ' straight to WndProc makes the box apply its KeyPress handling and MaxLength per key,
            ' which setting Text would skip. Reading Handle creates the box's window if it does
            ' not exist yet.
            wndProc.Invoke(caixa, {Message.Create(caixa.Handle, &H102, New IntPtr(AscW(tecla)), IntPtr.Zero)})
        Next
    End Sub

    Private Sub ApagarEntidadesDeTeste()
        ' Events are matched by their R-1050 start and the test CNPJ at the end, so only this
        ' test's events are removed.
        Sql("DELETE FROM eventos_reinf WHERE evento LIKE 'R-1050%' AND evento LIKE '%99888777000166'")
        Sql("DELETE FROM entidade_ligada WHERE cnpj='99888777000166'")
    End Sub

    <Fact>
    Public Sub ConfiguracaoReinfGuardaOQueAGeracaoLe()
        ' Row count before the test, compared after Finally to show the table was restored.
        Dim guardadas = Sql("SELECT COUNT(*) FROM configuracoes_reinf")
        ' The rows are copied aside; with IF NOT EXISTS a copy left by a stopped run is kept
        ' rather than replaced.
        Sql("CREATE TABLE IF NOT EXISTS configuracoes_reinf_reinfteste AS SELECT * FROM configuracoes_reinf")
        ' The form starts with no saved configuration.
        Sql("DELETE FROM configuracoes_reinf")
        Dim principal = AbrirJanelaPrincipal()
        Try
            ' Opened as frmPrincipal.vb's ConfiguraçãoToolStripMenuItem1_Click does.
            Dim frm As New FrmConfiguracaoReinf : frm.Show(principal)
            frm.cboAmbiente.SelectedIndex = 1
            frm.cboTipoInscricao.SelectedIndex = 0
            frm.txtCnpjCpf.Text = "11222333000181"
            frm.txtPrefixo.Text = "2"
            ' The refusal must come before any write, which the count that follows shows.
            Assert.Contains("Certificado digital obrigatório.", Clicar(frm.btSalvar))
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM configuracoes_reinf"))
            frm.txtCertificado.Text = "CERTIFICADO REINFTESTE"
            Assert.Contains("Configuração salva com sucesso.", Clicar(frm.btSalvar))
            frm.Close()
            Dim reaberto As New FrmConfiguracaoReinf : reaberto.Show(principal)
            ' A second form is opened and saved, to show that saving with a row present changes
            ' that row and adds none.
            reaberto.txtPrefixo.Text = "1"
            Clicar(reaberto.btSalvar)
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM configuracoes_reinf"))
            ' The generation takes tpAmb from the first two characters and the CNPJ from the sixth on.
            Assert.Equal("2 ", Sql("SELECT LEFT(ambiente,2) FROM configuracoes_reinf"))
            Assert.Equal("11222333000181", Sql("SELECT SUBSTRING(cnpj_cpf,6) FROM configuracoes_reinf"))
            ' The certificate from the first save remains, while the prefix is the second save's
            ' "1" instead of "2".
            Assert.Equal("CERTIFICADO REINFTESTE|1", Sql("SELECT CONCAT(certificado,'|',prefixo) FROM configuracoes_reinf"))
        Finally
            principal.Close()
            ' Removes the R-1000 events that saving the configuration left for this CNPJ.
            Sql("DELETE FROM eventos_reinf WHERE evento LIKE 'R-1000%11222333000181'")
            Sql("DELETE FROM configuracoes_reinf")
            ' Puts the copied rows back and drops the copy, so the count after Finally can match
            ' the one taken at the start.
            Sql("INSERT INTO configuracoes_reinf SELECT * FROM configuracoes_reinf_reinfteste")
            Sql("DROP TABLE configuracoes_reinf_reinfteste")
        End Try
        Assert.Equal(guardadas, Sql("SELECT COUNT(*) FROM configuracoes_reinf"))
    End Sub

    <Fact>
    Public Sub R1050SalvaDeixaEventoPendenteAlteraEExclui()
        ' Starts from no entity or event with the test CNPJ.
        ApagarEntidadesDeTeste()
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroR1050)(principal, principal.menuR1050TabelaDeEntidadesLigadasToolStripMenuItem)
            ' Index 3 is stored as tipo '4' and shown back as "4 - Sociedade em conta de
            ' participação".
            frm.cboTipo.SelectedIndex = 3
            frm.txtCnpj.Text = "99888777000166"
            Assert.Contains("Início da validade obrigatório.", Clicar(frm.btSalvar))
            ' The date is typed as the digits ddMMyyyy and is saved as '01/03/2024'.
            frm.txtInicioValidade.Text = "01032024"
            Assert.Contains("Entidade ligada salva com sucesso.", Clicar(frm.btSalvar))
            ' After a save the form shows the new record's id, which is used to find the row and
            ' its event.
            Dim id = frm.txtCodigoPrincipal.Text
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM entidade_ligada WHERE id=@p0 AND tipo='4' AND inicio_validade='01/03/2024' AND fim_validade IS NULL", id))
            ' The generation sends pending R-1050 events of the month, passing info_complementar as the entity's id.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM eventos_reinf WHERE SUBSTRING(evento,1,6)='R-1050' AND status='PendenteEnvio' AND info_complementar=@p0 AND pkey<>'' AND replace(substring(data,1,7),'-','')=DATE_FORMAT(NOW(),'%Y%m')", id))
            Clicar(frm.btNovo)
            ' Novo cleared the form first, so the values checked after Localizar come from the
            ' database.
            frm.Localizar(CDbl(id))
            Assert.Equal("4 - Sociedade em conta de participação", frm.cboTipo.Text)
            frm.txtFimValidade.Text = "31122024"
            Clicar(frm.btSalvar)
            Assert.Equal("31/12/2024", Sql("SELECT fim_validade FROM entidade_ligada WHERE id=@p0", id))
            ' Changing the end date leaves a single event for the entity rather than adding a
            ' second one.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM eventos_reinf WHERE info_complementar=@p0 AND evento LIKE 'R-1050%99888777000166'", id))
            Clicar(frm.btExcluir)
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM entidade_ligada WHERE id=@p0", id))
        Finally
            principal.Close()
            ApagarEntidadesDeTeste()
        End Try
    End Sub

    <Fact>
    Public Sub R1070SalvaOProcessoComOsCodigosQueAGeracaoEnvia()
        ' Removes the test process and its events by the process number; called before the test
        ' and in Finally.
        Dim apagar = Sub()
                         Sql("DELETE FROM eventos_reinf WHERE evento LIKE 'R-1070%REINFTESTE-77'")
                         Sql("DELETE FROM processos_adm_judiciais WHERE numero_processo='REINFTESTE-77'")
                     End Sub
        apagar()
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroR1070)(principal, principal.R1070TabelaDeProcessosAdministrativosJudiciaisToolStripMenuItem)
            frm.cboTipoProcesso.SelectedIndex = 1
            frm.txtNumeroProcesso.Text = "REINFTESTE-77"
            frm.txtInicioValidade.Text = "01012024"
            frm.cboAutoria.SelectedIndex = 0
            frm.cboIndSuspensao.SelectedIndex = 1
            frm.txtDataDecisao.Value = New Date(2024, 1, 15)
            frm.chkDeposito.Checked = True
            frm.txtUfVara.Text = "sc"
            frm.txtCodigoMunicipio.Text = "4209300"
            ' Every other field is filled, so the missing vara id is what stops the save.
            Assert.Contains("Identificação da vara obrigatória.", Clicar(frm.btSalvar))
            frm.txtIdVara.Text = "12"
            Assert.Contains("Processo salvo com sucesso.", Clicar(frm.btSalvar))
            Dim id = frm.txtCodigoPrincipal.Text
            ' Traced: process type index 1 is stored as 2, authorship index 0 as 1, suspension
            ' index 1 as '02', the checked deposit as 1, and the typed UF "sc" as "SC"; the date
            ' column is spelled data_descisao.
            Assert.Equal("2|1|02|2024-01-15|1|SC|12", Sql("SELECT CONCAT_WS('|',tipo_processo,ind_auditoria,ind_suspensao,data_descisao,ind_deposito,uf_vara,id_vara) FROM processos_adm_judiciais WHERE id=@p0", id))
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM eventos_reinf WHERE SUBSTRING(evento,1,6)='R-1070' AND status='PendenteEnvio' AND info_complementar=@p0", id))
            frm.Localizar(CDbl(id))
            ' Reloading maps the stored '02' back to the combo's text.
            Assert.Equal("02 - Depósito judicial do montante integral", frm.cboIndSuspensao.Text)
        Finally
            principal.Close()
            apagar()
        End Try
    End Sub

    <Fact>
    Public Sub R4010CarregaAoAbrirERemoveODependenteEscolhidoENovoNaoOsLevaAoProximo()
        Dim apagar = Sub()
                         ' Dependents are deleted through a join on their payments first, since
                         ' they point at the payment rows removed next.
                         Sql("DELETE d FROM pagamento_beneficiario_dependente d JOIN pagamento_beneficiario p ON p.id = d.id_pagamento_beneficiario WHERE p.nome_benef LIKE 'REINFTESTE PF%'")
                         Sql("DELETE FROM pagamento_beneficiario WHERE nome_benef LIKE 'REINFTESTE PF%'")
                         Sql("DELETE FROM eventos_reinf WHERE evento LIKE 'R-4010%REINFTESTE PF%'")
                         Sql("DELETE FROM natureza_rendimento_4010 WHERE descricao = 'REINFTESTE'")
                     End Sub
        apagar()
        ' Inserts a test nature of income whose generated id is read back and passed to
        ' LocalizarNaturezaRendimento.
        Sql("INSERT INTO natureza_rendimento_4010 (codigo, descricao, periodo, cod_receita, tributacaoexterior, tributo) VALUES (12001, 'REINFTESTE', 'MENSAL', '0561', 'N', 'IR')")
        Dim natureza = CDbl(Sql("SELECT id FROM natureza_rendimento_4010 WHERE descricao = 'REINFTESTE'"))
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroR4010)(principal, principal.R4010ToolStripMenuItem)
            ' The Load puts the zero amounts in.
            Assert.Equal("0,00", frm.txtRendimentotributaval.Text)
            ' Switching to the Dependente tab and pumping messages shows its controls before keys
            ' are sent to them.
            frm.gbImopstos.SelectedTab = frm.Dependente
            Application.DoEvents()
            ' A dependent's amount of a thousand or more is typed with its decimals, as the payment's are.
            Digitar(frm.txtValorFilho, "1234,56")
            ' All seven characters stay, so neither the KeyPress handling nor MaxLength cuts the
            ' amount.
            Assert.Equal("1234,56", frm.txtValorFilho.Text)
            frm.dgvDependente.Rows.Add("FILHO A", "11144477735", "01", "FILHO", "1,00", "NÃO", "0,00", "NÃO", "0,00")
            frm.dgvDependente.Rows.Add("FILHO B", "52998224725", "01", "FILHO", "1,00", "NÃO", "0,00", "NÃO", "0,00")
            ' Row 0 is made current, so btDelFilho must remove "FILHO A" and leave "FILHO B".
            frm.dgvDependente.CurrentCell = frm.dgvDependente.Rows(0).Cells(0)
            frm.btDelFilho.PerformClick()
            Assert.Equal(1, frm.dgvDependente.Rows.Count)
            Assert.Equal("FILHO B", frm.dgvDependente.Rows(0).Cells(0).Value)
            ' A payment with its dependent; Novo; the next payee is saved without it.
            Dim ids As New List(Of String)
            ' Each entry is "cpf|name". The first save carries the remaining dependent; after Novo
            ' the grid must be empty, so the second payee is saved with none.
            For Each beneficiario In {"11144477735|REINFTESTE PF UM", "52998224725|REINFTESTE PF DOIS"}
                frm.txtCPF.Text = beneficiario.Split("|"c)(0)
                frm.txtNome.Text = beneficiario.Split("|"c)(1)
                frm.txtMesAno.Text = "042026"
                frm.LocalizarNaturezaRendimento(natureza)
                ' Amounts are written with the thousands dot and comma decimal.
                frm.txtValor.Text = "1.234,56"
                frm.txtRendimentotributaval.Text = "1.234,56"
                frm.txtRetidoIR.Text = "18,52"
                frm.txtIsento.Text = "1.100,00"
                ' Costs are left empty.
                frm.txtCustas.Text = ""
                Assert.Contains("Registro salvo com sucesso.", Clicar(frm.btSalvar))
                ids.Add(frm.txtCodigoPrincipal.Text)
                Clicar(frm.btNovo)
                Assert.Equal(0, frm.dgvDependente.Rows.Count)
            Next
            ' The first payment holds only FILHO B's CPF, and the second payment holds no
            ' dependent.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM pagamento_beneficiario_dependente WHERE id_pagamento_beneficiario=@p0 AND cpf_dep='52998224725'", ids(0)))
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM pagamento_beneficiario_dependente WHERE id_pagamento_beneficiario=@p0", ids(1)))
            ' The exempt amount is read with its thousands dot, as the other amounts are; emptied costs are saved as zero.
            Assert.Equal("1100.00|0.00", Sql("SELECT CONCAT_WS('|',vlrIsento,vlrDespCustas) FROM pagamento_beneficiario WHERE id=@p0", ids(0)))
        Finally
            principal.Close()
            apagar()
        End Try
    End Sub

    <Fact>
    Public Sub R2010ER4080AbremPeloMenuEExigemOsCampos()
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim r2010 = AbrirPeloMenu(Of FrmCadastroR2010)(principal, principal.R2010RetençãoContribuiçãoPrevidenciáriaServiçosTomadosToolStripMenuItem)
            ' An empty save lists the missing fields after "Informação requerida: ".
            Assert.StartsWith("Informação requerida: ", Clicar(r2010.btSalvar))
            Dim r4080 = AbrirPeloMenu(Of FrmcadastroR4080)(principal, principal.menuR4080RetencaoNoRecebimentoToolStripMenuItem)
            Assert.StartsWith("Informação requerida: ", Clicar(r4080.btSalvar))
        Finally
            principal.Close()
        End Try
    End Sub
    ' The generation sends the month's pending R-4010/R-4020/R-4080 events that are not yet linked to a file, by info_complementar.
    Private Const EventoPendenteDoMes As String = "SELECT COUNT(*) FROM eventos_reinf WHERE SUBSTRING(evento,1,6)=@p0 AND IFNULL(status,'')<>'Enviado' " &
        "AND IFNULL(pkey,'')<>'' AND id_evento_reinf IS NULL AND identificador=@p1 AND info_complementar=@p2"

    <Fact>
    Public Sub R4020SalvaDeixaEventoPendenteLocalizaAlteraEExclui()
        Dim apagar = Sub()
                         Sql("DELETE FROM eventos_reinf WHERE evento LIKE 'R-4020%REINFTESTE PJ%'")
                         Sql("DELETE FROM pagamento_beneficiario_juridico WHERE nmbenef LIKE 'REINFTESTE PJ%'")
                     End Sub
        apagar()
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroR4020)(principal, principal.R4020PagamentoscreditosABeneficiárioPessoaJurídicaToolStripMenuItem)
            ' The Load fills the gross amount with zero.
            Assert.Equal("0,00", frm.txtVlrBruto.Text)
            frm.txtMesAno.Text = "032024"
            frm.txtCnpj.Text = "11222333000181"
            frm.txtNatRend.Text = "15001"
            frm.txtDataFG.Value = New Date(2024, 3, 10)
            frm.txtVlrBruto.Text = "1.500,00"
            ' CNPJ, nature, date and gross amount are valid, so the missing name is what gets
            ' reported.
            Assert.Contains("O campo nome é obrigatório.", Clicar(frm.btSalvar))
            frm.txtNome.Text = "REINFTESTE PJ LTDA"
            ' The last check digit is off by one, so the number fails validation and nothing is
            ' written.
            frm.txtCnpj.Text = "11222333000180"
            Assert.Contains("Número CNPJ inválido!", Clicar(frm.btSalvar))
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM pagamento_beneficiario_juridico WHERE nmbenef LIKE 'REINFTESTE PJ%'"))
            frm.txtCnpj.Text = "11222333000181"
            frm.txtVlrBase.Text = "1.500,00"
            frm.txtVlrImposto.Text = "22,50"
            ' Index 1 is stored as tpprocret 2 and shown back as "2 - Judicial".
            frm.cboTipoProcessoRet.SelectedIndex = 1
            frm.txtNrProcRet.Text = "REINFTESTE-4020"
            Assert.Contains("Registro salvo com sucesso.", Clicar(frm.btSalvar))
            Dim id = frm.txtCodigoPrincipal.Text
            ' "032024" becomes ano_mes 202403, "1.500,00" becomes 1500.00 and "22,50" becomes
            ' 22.50.
            Assert.Equal("202403|11222333000181|15001|2024-03-10|1500.00|22.50|2|REINFTESTE-4020",
                         Sql("SELECT CONCAT_WS('|',ano_mes,cnpjbenef,natrend,dtfg,vlrbruto,vlrimposto,tpprocret,nrprocret) FROM pagamento_beneficiario_juridico WHERE id=@p0", id))
            ' The arguments fill @p0, @p1 and @p2 in order: the event code, then the record id as
            ' identificador, then the month as info_complementar.
            Assert.Equal(1L, Sql(EventoPendenteDoMes, "R-4020", id, "202403"))
            Clicar(frm.btNovo)
            frm.Localizar(CDbl(id))
            ' Reloaded amounts are shown again with the thousands dot.
            Assert.Equal("1.500,00", frm.txtVlrBruto.Text)
            Assert.Equal("2 - Judicial", frm.cboTipoProcessoRet.Text)
            frm.txtNome.Text = "REINFTESTE PJ ALTERADA"
            Clicar(frm.btSalvar)
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM pagamento_beneficiario_juridico WHERE nmbenef='REINFTESTE PJ ALTERADA' AND id=@p0", id))
            ' The change keeps a single R-4020 event for the record.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM eventos_reinf WHERE SUBSTRING(evento,1,6)='R-4020' AND identificador=@p0", id))
            Clicar(frm.btExcluir)
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM pagamento_beneficiario_juridico WHERE id=@p0", id))
        Finally
            principal.Close()
            apagar()
        End Try
    End Sub

    <Fact>
    Public Sub R4020RecusaCompetenciaFechada()
        Dim apagar = Sub()
                         ' Removes the closing row this test inserts for 07/2091.
                         Sql("DELETE FROM fechamento_competencia WHERE ano=2091 AND mes='07'")
                         Sql("DELETE FROM pagamento_beneficiario_juridico WHERE nmbenef='REINFTESTE PJ FECHADA'")
                     End Sub
        apagar()
        ' Marks competence 07/2091 as closed (fechado = 1), so saving a payment in that month must
        ' be refused.
        Sql("INSERT INTO fechamento_competencia (ano, mes, fechado, fechamento) VALUES (2091, '07', 1, 'REINFTESTE')")
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroR4020)(principal, principal.R4020PagamentoscreditosABeneficiárioPessoaJurídicaToolStripMenuItem)
            frm.txtMesAno.Text = "072091"
            frm.txtCnpj.Text = "11222333000181"
            frm.txtNome.Text = "REINFTESTE PJ FECHADA"
            frm.txtNatRend.Text = "15001"
            frm.txtVlrBruto.Text = "10,00"
            ' MesAno "072091" falls in the closed month, so the save stops with the closing
            ' message and no row is written.
            Assert.Contains("Fechamento da competência já concluída", Clicar(frm.btSalvar))
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM pagamento_beneficiario_juridico WHERE nmbenef='REINFTESTE PJ FECHADA'"))
        Finally
            principal.Close()
            apagar()
        End Try
    End Sub

    <Fact>
    Public Sub R2010SalvaLocalizaAlteraDuplicaEExclui()
        Dim apagar = Sub()
                         Sql("DELETE FROM eventos_reinf WHERE evento LIKE 'R-2010%REINFTESTE PRESTADOR'")
                         Sql("DELETE FROM cadastro_reinf_r_2010 WHERE nome='REINFTESTE PRESTADOR'")
                         ' The supplier is kept in the fornecedor table of the almox schema.
                         Sql("DELETE FROM almox.fornecedor WHERE nome='REINFTESTE PRESTADOR'")
                     End Sub
        apagar()
        ' Adds a test supplier with a valid CNPJ, whose id is then used to load it into the form.
        Sql("INSERT INTO almox.fornecedor (nome, cnpj, fornecedor) VALUES ('REINFTESTE PRESTADOR', '11222333000181', 1)")
        Dim fornecedor = Sql("SELECT id FROM almox.fornecedor WHERE nome='REINFTESTE PRESTADOR'")
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroR2010)(principal, principal.R2010RetençãoContribuiçãoPrevidenciáriaServiçosTomadosToolStripMenuItem)
            frm.txtMesAno.Text = "032024"
            frm.LocalizarFornecedor(CDbl(fornecedor))
            frm.txtNumero.Text = "7701"
            frm.txtSerie.Text = "1"
            frm.txtValorNota.Text = "1.000,00"
            frm.txtValorBase.Text = "1.000,00"
            frm.txtValorRetencaoNotaFiscal.Text = "110,00"
            ' The construction and CPRB options start unselected and are asked for.
            Assert.Contains("O campo construção civil é obrigátorio", Clicar(frm.btSalvar))
            frm.cboConstrucao.SelectedIndex = 0
            frm.cboCprb.SelectedIndex = 0
            ' With both options chosen the save goes through.
            Assert.Contains("Registro salvo com sucesso.", Clicar(frm.btSalvar))
            Dim id = frm.txtCodigoPrincipal.Text
            ' "032024" gives ano_mes 202403, and "1.000,00" and "110,00" give 1000.00 and 110.00.
            Assert.Equal("202403|7701|1000.00|110.00", Sql("SELECT CONCAT_WS('|',ano_mes,numero_nf,valor_nf,valor_retencao_nota_fiscal) FROM cadastro_reinf_r_2010 WHERE id=@p0", id))
            ' The generation sends the R-2010 events registered in the month it is given.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM eventos_reinf WHERE SUBSTRING(evento,1,6)='R-2010' AND status='PendenteEnvio' AND pkey<>'' AND identificador=@p0 AND info_complementar='202403' AND replace(substring(data,1,7),'-','')=DATE_FORMAT(NOW(),'%Y%m')", id))
            ' Saving again changes the same record.
            frm.txtObservacao.Text = "REINFTESTE"
            ' Since the form still holds the record's id, this save rewrites that record.
            Clicar(frm.btSalvar)
            ' Still one row for the supplier after the second save.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM cadastro_reinf_r_2010 WHERE nome='REINFTESTE PRESTADOR'"))
            Clicar(frm.btNovo)
            frm.Localizar(CDbl(id))
            Assert.Equal("1.000,00", frm.txtValorNota.Text)
            Assert.Equal("REINFTESTE", frm.txtObservacao.Text)
            ' Duplicate: the search's callback loads the record; the same note is refused, another is saved apart.
            frm.btDuplicar.PerformClick()
            frm.Localizar(CDbl(id))
            ' The copy shows no id, so Excluir can't reach the source record.
            Assert.Equal("", frm.txtCodigoPrincipal.Text)
            ' The copy keeps the source's note number 7701, so saving it is refused as an existing
            ' document.
            Assert.Contains("Documento já existe", Clicar(frm.btSalvar))
            frm.txtNumero.Text = "7702"
            Assert.Contains("Registro salvo com sucesso.", Clicar(frm.btSalvar))
            ' Two rows now: the source, still with 7701, and the copy with 7702.
            Assert.Equal(2L, Sql("SELECT COUNT(*) FROM cadastro_reinf_r_2010 WHERE nome='REINFTESTE PRESTADOR'"))
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM cadastro_reinf_r_2010 WHERE id=@p0 AND numero_nf=7701", id))
            ' The source is loaded again so txtCodigoPrincipal holds its id before Excluir.
            frm.Localizar(CDbl(id))
            Clicar(frm.btExcluir)
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM cadastro_reinf_r_2010 WHERE id=@p0", id))
        Finally
            ' Every window owned by the main one is closed before the main window itself.
            For Each aberto In principal.OwnedForms : aberto.Close() : Next
            principal.Close()
            apagar()
        End Try
    End Sub

    <Fact>
    Public Sub R4080SalvaDeixaEventoPendenteLocalizaAlteraEExclui()
        Dim apagar = Sub()
                         Sql("DELETE FROM eventos_reinf WHERE evento LIKE 'R-4080%REINFTESTE-4080'")
                         Sql("DELETE FROM retencao_recebimento WHERE nrprocret='REINFTESTE-4080'")
                         ' The test nature is identified by codigo 99801.
                         Sql("DELETE FROM natureza_rendimento_4080 WHERE codigo=99801")
                     End Sub
        apagar()
        Sql("INSERT INTO natureza_rendimento_4080 (codigo, descricao, periodo, cod_receita) VALUES (99801, 'REINFTESTE', 'MENSAL', '0000')")
        Dim principal = AbrirJanelaPrincipal()
        Try
            Dim frm = AbrirPeloMenu(Of FrmcadastroR4080)(principal, principal.menuR4080RetencaoNoRecebimentoToolStripMenuItem)
            frm.txtMesAno.Text = "032024"
            ' Ten digits, four short of a full CNPJ.
            frm.txtCNPJ.Text = "1122233300"
            ' The nature is located by the codigo inserted above.
            frm.LocalizarNaturezaRendimento(99801)
            ' Amounts of a thousand or more are typed with their decimals.
            Digitar(frm.txtValorBruto, "2345,67")
            Digitar(frm.txtValorBase, "2345,67")
            frm.txtValorImposto.Text = "30,00"
            ' The suspended base is also typed key by key.
            Digitar(frm.txtValorBaseSusp, "1500,25")
            frm.txtNumeroProcesso.Text = "REINFTESTE-4080"
            ' A CNPJ typed only in part is refused as invalid.
            Assert.Contains("Número CNPJ inválido !", Clicar(frm.btSalvar))
            frm.txtCNPJ.Text = "11222333000181"
            Assert.Contains("Registro salvo com sucesso.", Clicar(frm.btSalvar))
            Dim id = frm.txtCodigoPrincipal.Text
            ' Each typed "2345,67" is saved as 2345.67, "30,00" as 30.00 and "1500,25" as 1500.25.
            Assert.Equal("202403|11222333000181|99801|2345.67|2345.67|30.00|1500.25", Sql("SELECT CONCAT_WS('|',ano_mes,cnpjfont,natrend,vlrbruto,vlrbaseir,vlrir,vlrbasesuspir) FROM retencao_recebimento WHERE id=@p0", id))
            Assert.Equal(1L, Sql(EventoPendenteDoMes, "R-4080", id, "202403"))
            Clicar(frm.btNovo)
            frm.Localizar(CDbl(id))
            ' Read back with the thousands dot added, "2.345,67", although it was typed without
            ' one.
            Assert.Equal("2.345,67", frm.txtValorBruto.Text)
            frm.txtValorImposto.Text = "31,00"
            Clicar(frm.btSalvar)
            ' The value is turned into text with the current culture, so a comma decimal separator
            ' is changed to a dot before comparing with "31.00".
            Assert.Equal("31.00", Sql("SELECT vlrir FROM retencao_recebimento WHERE id=@p0", id).ToString.Replace(",", "."))
            ' The change keeps a single R-4080 event for the record.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM eventos_reinf WHERE SUBSTRING(evento,1,6)='R-4080' AND identificador=@p0", id))
            Clicar(frm.btExcluir)
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM retencao_recebimento WHERE id=@p0", id))
        Finally
            principal.Close()
            apagar()
        End Try
    End Sub
End Class
