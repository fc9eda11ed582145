' Configuração › EFD Contribuições: its registers and Bloco F, driven from the main window.
' Accounts, suppliers and clients are rows of their own in ctb.plano_contas, almox.fornecedor and faturamento.consum.
Public Class ContribuicoesCadastrosTests

    Private Function AbrirJanelaPrincipal() As Global.fiscal.NET.frmPrincipal
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() frm.Show())
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Clicks the menu item and returns the form of type T it opened.</summary>
    Private Function Abrir(Of T As Form)(ByVal main As Form, ByVal item As ToolStripMenuItem) As T
        ResponderMensagens(Sub() item.PerformClick())
        Return main.OwnedForms.OfType(Of T)().Last()
    End Function

    Private Function Clicar(ByVal botao As ToolStripButton) As List(Of String)
        Return ResponderMensagens(Sub() botao.PerformClick())
    End Function

    ''' <summary>The values of one grid column, as text.</summary>
    Private Function Coluna(ByVal grade As DataGridView, ByVal indice As Integer) As List(Of String)
        Return grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(indice).Value)).ToList()
    End Function

    <Fact>
    Public Sub ValorImobilizadoExigeCompetenciaESalvaComAConta()
        ' Clears leftovers from an aborted earlier run, so the fixed ids inserted next cannot
        ' collide with old rows.
        Sql("DELETE FROM config_m105 WHERE ano_mes=190112")
        Sql("DELETE FROM ctb.plano_contas WHERE id=918001")
        Sql("INSERT INTO ctb.plano_contas SET id=918001, conta='9.1.8.001', descricao='Imobilizado do teste 918'")
        Dim main = AbrirJanelaPrincipal()
        Try
            Dim frm = Abrir(Of Global.fiscal.NET.FrmCadastroImobilizado)(main, main.CadastroValorImobilizadoToolStripMenuItem)
            ' Loads account 918001, inserted just above, into the form, as the form's account
            ' search would. The saved row later shows its conta, descricao and id copied across.
            frm.localizarConta(918001)
            ' Typed with a comma decimal; it is stored as 1234.56, as the assert on config_m105
            ' shows.
            frm.txtValor.Text = "1234,56"
            ' The first save has an account and a value but no competência, so it must be refused
            ' with this message.
            Assert.Contains(Clicar(frm.btSalvar), Function(m) m.Contains("O Campo competência é obrigátorio."))
            ' Month then year: "121901" is saved under ano_mes 190112 and listed in the grid as
            ' "12/1901".
            frm.txtMesAno.Text = "121901"
            Clicar(frm.btSalvar)
            Assert.Contains("12/1901", Coluna(frm.dgvBloco1, 0))
            ' The test never types nat_base_credito, so the 9.00 in the expected row must come
            ' from the form itself.
            Assert.Equal("9.1.8.001|Imobilizado do teste 918|918001|1234.56|9.00",
                         Sql("SELECT CONCAT_WS('|', conta, descricao_conta, id_conta, valor_base, nat_base_credito) FROM config_m105 WHERE ano_mes=190112"))
            frm.Close()
        Finally
            ' Cleanup runs in Finally, so a failed assert still leaves no test rows behind.
            Sql("DELETE FROM config_m105 WHERE ano_mes=190112")
            Sql("DELETE FROM ctb.plano_contas WHERE id=918001")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ClienteF600ExigeClienteESalvaONomeComoEsta()
        Sql("DELETE FROM tipo_cliente WHERE id=9182")
        Sql("DELETE FROM faturamento.consum WHERE consreg=9182")
        ' The doubled quote is SQL escaping for D'Ávila. The assert below reads the name back
        ' exactly, so the form's own save must keep the apostrophe intact.
        Sql("INSERT INTO faturamento.consum SET consreg=9182, nome='Cliente D''Ávila 918', cpf_cnpj='91800000000182'")
        Dim main = AbrirJanelaPrincipal()
        Try
            Dim frm = Abrir(Of Global.fiscal.NET.FrmCadastroTipoCliente)(main, main.ClienteBlocoF600ToolStripMenuItem)
            ' Saving before any client is picked must produce the missing-code message.
            Assert.Contains(Clicar(frm.btSalvar), Function(m) m.Contains("O Campo código é obrigátorio"))
            frm.localizarCliente(9182)
            Clicar(frm.btSalvar)
            Assert.Contains("9182", Coluna(frm.dgvBloco1, 0))
            Assert.Equal("Cliente D'Ávila 918", Sql("SELECT descricao FROM tipo_cliente WHERE id=9182"))
            ' A row that refers to it keeps the delete from happening: no success is told.
            Sql("CREATE TABLE uso_cliente_918 (id_cliente INT, FOREIGN KEY (id_cliente) REFERENCES tipo_cliente (id))")
            Sql("INSERT INTO uso_cliente_918 SET id_cliente=9182")
            ' Makes the 9182 row current, because btExcluir acts on the grid's current row.
            frm.dgvBloco1.CurrentCell = frm.dgvBloco1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = "9182").Cells(0)
            ' Only the absence of the success text is checked; the wording of the failure message
            ' is not.
            Assert.DoesNotContain(Clicar(frm.btExcluir), Function(m) m.Contains("excluído com sucesso"))
            frm.Close()
        Finally
            ' The referencing table is dropped before the tipo_cliente delete. Otherwise the
            ' foreign key would block removing row 9182.
            Sql("DROP TABLE IF EXISTS uso_cliente_918")
            Sql("DELETE FROM tipo_cliente WHERE id=9182")
            Sql("DELETE FROM faturamento.consum WHERE consreg=9182")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ConsumoProprioExigeEmpresaESalvaOCnpj()
        Sql("DELETE FROM empresa_consumo_proprio WHERE id=9183")
        Sql("DELETE FROM almox.fornecedor WHERE id=9183")
        ' The fixture gives the CNPJ with punctuation. The saved row must hold both the digits
        ' only (91800000000183) and this formatted text, which grid column 2 also shows.
        Sql("INSERT INTO almox.fornecedor SET id=9183, nome='Fornecedor consumo 918', cnpj='91.800.000/0001-83'")
        Dim main = AbrirJanelaPrincipal()
        Try
            Dim frm = Abrir(Of Global.fiscal.NET.FrmCadastroCosumoProprio)(main, main.menuConsumoProprioToolStripMenuItem)
            ' Saving with no supplier chosen must report the missing code.
            Assert.Contains(Clicar(frm.btSalvar), Function(m) m.Contains("O Campo código é obrigátorio"))
            frm.localizarFornecedor(9183)
            Clicar(frm.btSalvar)
            Assert.Contains("91.800.000/0001-83", Coluna(frm.dgvBloco1, 2))
            Assert.Equal("Fornecedor consumo 918|91800000000183|91.800.000/0001-83",
                         Sql("SELECT CONCAT_WS('|', nome, cnpj, cnpj_formatado) FROM empresa_consumo_proprio WHERE id=9183"))
            frm.Close()
        Finally
            Sql("DELETE FROM empresa_consumo_proprio WHERE id=9183")
            Sql("DELETE FROM almox.fornecedor WHERE id=9183")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ContaContabil0500ExigeContaESalvaACopiaDoPlano()
        Sql("DELETE FROM ctb.plano_contas WHERE id=918004")
        Sql("INSERT INTO ctb.plano_contas SET id=918004, conta='9.1.8.004', descricao='Conta 0500 do teste 918'")
        Dim main = AbrirJanelaPrincipal()
        Try
            Dim frm = Abrir(Of Global.fiscal.NET.FrmTipoContaContabil)(main, main.menuContaContabilBloco0500ToolStripMenuItem)
            Sql("DELETE FROM tipo_conta WHERE id=918004") ' the form creates its table when it opens
            Assert.Contains(Clicar(frm.btSalvar), Function(m) m.Contains("O Campo código é obrigátorio"))
            ' Copies plan account 918004 into tipo_conta; column 1 of the grid holds the account
            ' number.
            frm.localizarConta(918004)
            Clicar(frm.btSalvar)
            Assert.Contains("9.1.8.004", Coluna(frm.dgvBloco1, 1))
            Assert.Equal("9.1.8.004|Conta 0500 do teste 918", Sql("SELECT CONCAT_WS('|', conta, descricao) FROM tipo_conta WHERE id=918004"))
            frm.Close()
        Finally
            Sql("DELETE FROM tipo_conta WHERE id=918004")
            Sql("DELETE FROM ctb.plano_contas WHERE id=918004")
            main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' LimparBlocoF is called both before the inserts and in Finally, so a failed run cannot leave
    ''' F100 or F600 data that would change the sums checked later.
    ''' </summary>
    Private Sub LimparBlocoF()
        Sql("DELETE FROM financeiro.receber WHERE idlancamento=918501")
        Sql("DELETE FROM financeiro.recebervalor WHERE idlancamento=918501")
        Sql("DELETE FROM almox.fornecedor WHERE id=9185")
        Sql("DELETE FROM faturamento.nf WHERE numnf IN (918401, 918402)")
        Sql("DELETE FROM faturamento.consum WHERE consreg=9184")
        Sql("DELETE FROM tipo_cliente WHERE id=9184")
    End Sub

    <Fact>
    Public Sub InformacoesBlocoFMostraOMesDigitado()
        LimparBlocoF()
        Sql("INSERT INTO almox.fornecedor SET id=9185, nome='Fornecedor F100 918', associado='N'")
        Sql("INSERT INTO financeiro.receber SET idlancamento=918501, fornecedor=9185, dataemissao='1901-11-10', valordocumento=500, " &
            "situacaotribpis='01', basecalcpis=500, aliqpis=1.65, valorpis=8.25, situacaotribcof='01', basecalccof=500, aliqcof=7.6, valorcof=38, descricao='Receita F100 918'")
        ' This row shares idlancamento 918501 with the receber row above.
        Sql("INSERT INTO financeiro.recebervalor SET idlancamento=918501, idchave='17'")
        Sql("INSERT INTO faturamento.consum SET consreg=9184, nome='Cliente F600 918', cpf_cnpj='91800000000184'")
        ' itensserv holds entries of the form code?amount; with comma decimals. Across both notes,
        ' 9090000001 totals 12,50+2,50=15,00 and 9090000002 totals 57,60+10,00=67,60.
        Sql("INSERT INTO faturamento.nf SET numnf=918401, cons_id=9184, flgst='P', datapag='1901-11-15', itensserv='9090000001?12,50;9090000002?57,60;0302020080?1000,00;'")
        Sql("INSERT INTO faturamento.nf SET numnf=918402, cons_id=9184, flgst='P', datapag='1901-11-20', itensserv='9090000001?2,50;9090000002?10,00;0302020080?200,00;'")
        ' Client 9184 must also exist in tipo_cliente for it to be listed in the F600 company grid
        ' looked up below.
        Sql("INSERT INTO tipo_cliente SET id=9184, descricao='Cliente F600 918'")
        Dim main = AbrirJanelaPrincipal()
        Try
            Dim frm = Abrir(Of Global.fiscal.NET.FrmInformacaoBlocoF)(main, main.menuInformacoesBlocoFToolStripMenuItem)
            ' A partial month loads nothing: the program says so and the form stays usable.
            frm.txtMesAno.Text = "11"
            ' A bare month cannot form a competência, so the import is refused with this exact
            ' message.
            Assert.Contains("ERRO: Competência em formato incorreto.", Clicar(frm.btImportar))
            Assert.True(frm.Enabled)
            ' No frmAguarde may be left open after the refused import; together with the Enabled
            ' check, this shows the form was not left blocked.
            Assert.Empty(frm.OwnedForms.OfType(Of Apoio.UI.frmAguarde)())
            frm.txtMesAno.Text = "111901"
            Clicar(frm.btImportar)
            ' Single fails if the supplier's row is missing or appears twice.
            Dim f100 = frm.dgvBlocoF100.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = "Fornecedor F100 918")
            ' The cells are compared as formatted text with comma decimals: base 500,00, CST 01,
            ' PIS 8,25 and COFINS 38,00, all from the receber row.
            Assert.Equal({"500,00", "01", "8,25", "38,00", "Receita F100 918"},
                         {f100.Cells(3).Value, f100.Cells(4).Value, f100.Cells(7).Value, f100.Cells(11).Value, f100.Cells(14).Value})
            frm.gbImopstos.SelectedTab = frm.f600
            Dim empresa = frm.dgvBlocoF600Empresa.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = "9184")
            ' The click handler works on the current row, so client 9184 is made current before
            ' the click is raised.
            frm.dgvBlocoF600Empresa.CurrentCell = empresa.Cells(0)
            ' Control.OnClick is protected, so it is called through reflection to raise the grid's
            ' Click event as a mouse click would.
            Dim clicarEmpresa As Action = Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.dgvBlocoF600Empresa, {EventArgs.Empty})
            ResponderMensagens(clicarEmpresa)
            Dim f600 = frm.dgvBlocoF600detalhe.Rows(0)
            ' 82,60 is 15,00+67,60, the two 909000000x codes from both notes; the 0302020080
            ' amounts add to neither column.
            Assert.Equal({"82,60", "91800000000184", "15,00", "67,60"}, {f600.Cells(3).Value, f600.Cells(6).Value, f600.Cells(7).Value, f600.Cells(8).Value})
            frm.txtMesAno.Text = ""
            ' With the month cleared, clicking the company again reports the format error, so the
            ' detail load reads txtMesAno on every click.
            Assert.Contains("ERRO: Competência em formato incorreto.", ResponderMensagens(clicarEmpresa))
            frm.Close()
        Finally
            LimparBlocoF()
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FornecedorContribuicoesExigeCodigoESalvaTipoEConta()
        Sql("DELETE FROM tipo_fornecedor_contribuicoes WHERE id=9186")
        Sql("DELETE FROM almox.fornecedor WHERE id=9186")
        Sql("DELETE FROM ctb.plano_contas WHERE id=918006")
        Sql("INSERT INTO almox.fornecedor SET id=9186, nome='Fornecedor água 918'")
        Sql("INSERT INTO ctb.plano_contas SET id=918006, conta='9.1.8.006', descricao='Conta água 918'")
        Dim main = AbrirJanelaPrincipal()
        Try
            Dim frm = Abrir(Of Global.fiscal.NET.FrmCadastroTipoFornecedorContribuicoes)(main, main.FornecedorBlocoToolStripMenuItem)
            Assert.Contains(Clicar(frm.btSalvar), Function(m) m.Contains("O Campo código é obrigátorio"))
            frm.localizarFornecedor(9186)
            frm.localizarConta(918006)
            ' SelectedIndex is zero-based: index 1 is saved as tipo_fornecedor 2, "Fornecedor de
            ' Água".
            frm.cboTipoFornecedor.SelectedIndex = 1
            Clicar(frm.btSalvar)
            Assert.Contains("Fornecedor água 918", Coluna(frm.dgvBloco1, 1))
            ' Both the supplier's name and the account's number and description are copied into
            ' tipo_fornecedor_contribuicoes, along with the chosen type.
            Assert.Equal("Fornecedor água 918|2|Fornecedor de Água|918006|9.1.8.006|Conta água 918",
                         Sql("SELECT CONCAT_WS('|', descricao, tipo_fornecedor, descricao_tipo, id_conta, conta, descricao_conta) FROM tipo_fornecedor_contribuicoes WHERE id=9186"))
            frm.Close()
        Finally
            Sql("DELETE FROM tipo_fornecedor_contribuicoes WHERE id=9186")
            Sql("DELETE FROM almox.fornecedor WHERE id=9186")
            Sql("DELETE FROM ctb.plano_contas WHERE id=918006")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DadosFinanceirosExigeCompetenciaESalvaValoresEContas()
        Sql("DELETE FROM dados_financeiro_bloco_m WHERE ano_mes=190110")
        Sql("DELETE FROM almox.fornecedor WHERE id=9187")
        Sql("DELETE FROM ctb.plano_contas WHERE id IN (918071, 918072, 918073)")
        Sql("INSERT INTO almox.fornecedor SET id=9187, nome='Fornecedor bloco M 918'")
        Sql("INSERT INTO ctb.plano_contas (id, conta, descricao) VALUES (918071, '9.1.8.071', 'Aplicação 918'), (918072, '9.1.8.072', 'Baixa renda 918'), (918073, '9.1.8.073', 'CDE 918')")
        Dim main = AbrirJanelaPrincipal()
        Try
            Dim frm = Abrir(Of Global.fiscal.NET.FrmCadastroDadosFinanceiro)(main, main.DadosFinanceirosBlocoMToolStripMenuItem)
            frm.localizarFornecedor(9187)
            frm.localizarContaAplicacao(918071)
            frm.localizarContaBaixaRenda(918072)
            frm.localizarContaCDE(918073)
            frm.txtAplicacaoFinanceira.Text = "1500,25"
            frm.txtBaixaRenda.Text = "320,10"
            frm.txtCDE.Text = "45,00"
            ' Supplier, three accounts and three values are all set, yet a missing competência
            ' alone blocks the save.
            Assert.Contains(Clicar(frm.btSalvar), Function(m) m.Contains("O Campo competência é obrigátorio."))
            ' Only the month typed: no ano_mes can be built from it.
            frm.txtMesAno.Text = "10"
            Assert.Contains(Clicar(frm.btSalvar), Function(m) m.Contains("O Campo competência é obrigátorio."))
            ' "10" on its own would give ano_mes 10. This count proves nothing was written under
            ' that key.
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM dados_financeiro_bloco_m WHERE ano_mes=10"))
            frm.txtMesAno.Text = "101901"
            Clicar(frm.btSalvar)
            Assert.Contains("10/1901", Coluna(frm.dgvBloco1, 0))
            ' The comma-typed values come back with dot decimals: 1500,25 becomes 1500.25, 320,10
            ' becomes 320.10, and 45,00 becomes 45.00.
            Assert.Equal("1500.25|320.10|45.00|9187|Fornecedor bloco M 918|9.1.8.071|918071|9.1.8.072|918072|9.1.8.073|918073",
                         Sql("SELECT CONCAT_WS('|', aplicacao_financeira, baixa_renda, cde, id_fornecedor, fornecedor, conta_aplicacao_finaceira, id_conta_aplicacao_financeira, " &
                             "conta_baixa_renda, id_conta_baixa_renda, conta_cde, id_conta_cde) FROM dados_financeiro_bloco_m WHERE ano_mes=190110"))
            frm.Close()
        Finally
            ' Key 10 is deleted too, so a save that got through the check above is not left
            ' behind.
            Sql("DELETE FROM dados_financeiro_bloco_m WHERE ano_mes IN (190110, 10)")
            Sql("DELETE FROM almox.fornecedor WHERE id=9187")
            Sql("DELETE FROM ctb.plano_contas WHERE id IN (918071, 918072, 918073)")
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FornecedorBlocosExigeTipoESalvaOTipoEscolhido()
        Sql("DELETE FROM tipo_fornecedor WHERE id=9188")
        Sql("DELETE FROM almox.fornecedor WHERE id=9188")
        Sql("INSERT INTO almox.fornecedor SET id=9188, nome='Fornecedor energia 918'")
        Dim main = AbrirJanelaPrincipal()
        Try
            Dim frm = Abrir(Of Global.fiscal.NET.FrmCadastroTipoFornecedor)(main, main.FornToolStripMenuItem)
            frm.localizarFornecedor(9188)
            ' Here the supplier is chosen but no type, so the message names the type field rather
            ' than the code.
            Assert.Contains(Clicar(frm.btSalvar), Function(m) m.Contains("O Campo Tipo de fornecedor é obrigátorio"))
            ' Index 0 is saved as tipo_fornecedor 1, "Compra de Energia".
            frm.cboTipoFornecedor.SelectedIndex = 0
            Clicar(frm.btSalvar)
            Assert.Contains("Fornecedor energia 918", Coluna(frm.dgvBloco1, 1))
            Assert.Equal("Fornecedor energia 918|1|Compra de Energia",
                         Sql("SELECT CONCAT_WS('|', descricao, tipo_fornecedor, descricao_tipo) FROM tipo_fornecedor WHERE id=9188"))
            frm.Close()
        Finally
            Sql("DELETE FROM tipo_fornecedor WHERE id=9188")
            Sql("DELETE FROM almox.fornecedor WHERE id=9188")
            main.Close()
        End Try
    End Sub
End Class
