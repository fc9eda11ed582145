Imports fiscal.NET

''' <summary>
''' Arquivos › Consultas (SPED ICMS IPI blocks), NF3e não geradas and Fechamento, driven from the main
''' window on the month 03/2031, which only these tests use.
''' </summary>
Public Class ConsultasTests

    ''' <summary>
    ''' Uses the My.Forms default instance of frmPrincipal. Each test closes it at the end, so the
    ''' next access gets a fresh window rather than a disposed one. Show goes through
    ''' ResponderMensagens, like every other action here that may raise a message. DoEvents then
    ''' handles the queued window messages from showing it before any menu is clicked.
    ''' </summary>
    Private Function AbrirJanelaPrincipal() As frmPrincipal
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() frm.Show())
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Clicks the menu item and returns the form it opened, owned by the main window.</summary>
    Private Function Abrir(Of T As Form)(ByVal main As frmPrincipal, ByVal item As ToolStripMenuItem) As T
        ' The menu handler must open its form non-modally, with the main window as owner. Single
        ' throws if no owned form of type T exists. It also throws if more than one does, so a
        ' form of the same type left open earlier in the same test would break this lookup.
        ResponderMensagens(Sub() item.PerformClick())
        Return main.OwnedForms.OfType(Of T)().Single()
    End Function

    ''' <summary>Types the month and clicks Buscar.</summary>
    Private Sub Buscar(ByVal frm As Form, ByVal mesAno As String)
        ' Controls(name) searches only the form's direct children and returns Nothing when the key
        ' is absent. Every form driven through here therefore needs a top-level txtMesAno and a
        ' top-level tsMenuPrincipal holding btImportar. The month is entered as MMYYYY without a
        ' separator, as "032031" for March 2031.
        frm.Controls("txtMesAno").Text = mesAno
        DirectCast(frm.Controls("tsMenuPrincipal"), ToolStrip).Items("btImportar").PerformClick()
    End Sub

    ''' <summary>
    ''' Reads one column of every row as text, in display order, and tests compare these lists to
    ''' exact arrays, so order counts. DataGridView.Rows also holds the uncommitted new row when the
    ''' grid allows adding, so the exact comparisons hold only for grids where that is off.
    ''' </summary>
    Private Function Coluna(ByVal grid As DataGridView, ByVal col As Integer) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(col).Value)).ToList()
    End Function

    ''' <summary>
    ''' Inserts five purchase entries. Four are dated in March 2031 with CFOPs 1102, 1251, 1353 and
    ''' 2102. The fifth, 987005 with CFOP 1102, is dated 2031-04-01 to exercise the month filter.
    ''' The note list expects 987001 and 987004 and the energy list expects 987002; 987003 belongs
    ''' to neither, and 987005 must never appear.
    ''' </summary>
    Private Sub InserirEntradas()
        For Each n In {"987001,1102", "987002,1251", "987003,1353", "987004,2102"}
            Dim p = n.Split(","c)
            ' Each pair is split into number and CFOP and bound to @p0 and @p1. The value 1234.5
            ' is what later shows as "1.234,50", and ciap = 1 is what ticks Chk_ciap on the opened
            ' note.
            Sql("INSERT INTO almox.entrada (numero_nf, cfop, natureza, data_entrada, data_nf, serie_nf, valor_nf, id_fornecedor, nome_fornecedor, ciap) " &
                "VALUES (@p0, @p1, 'Compras', '2031-03-10', '2031-03-05', '1', 1234.5, 0, 'Fornecedor Teste Consulta', 1)", p(0), p(1))
        Next
        ' Only the columns needed for filtering are set; this row checks that the first day of the
        ' following month is left out.
        Sql("INSERT INTO almox.entrada (numero_nf, cfop, natureza, data_entrada, data_nf) VALUES (987005, 1102, 'Compras', '2031-04-01', '2031-04-01')")
    End Sub

    Private Sub ApagarEntradas()
        ' The range covers all five rows of InserirEntradas. Tests call it from Finally, so the
        ' rows are removed even when an assertion fails.
        Sql("DELETE FROM almox.entrada WHERE numero_nf BETWEEN 987001 AND 987005")
    End Sub

    ''' <summary>
    ''' Lists the entry notes of March 2031 for block C100, then double-clicks the first row and
    ''' checks the note form it opens.
    ''' </summary>
    <Fact>
    Public Sub NotasEntradasListaAsComprasDoMesEAbreANotaParaAtualizar()
        InserirEntradas()
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = Abrir(Of FrmConsultaIPINotasEntradas)(main, main.BlocoC100NotasEntradasToolStripMenuItem)
            Buscar(frm, "032031")
            ' Column 2 holds the note number; the 1251 and 1353 entries and the April one are
            ' filtered out.
            Assert.Equal({"987001", "987004"}, Coluna(frm.dgvBlocoC100, 2))
            ' The total label counts the listed rows: 2.
            Assert.Equal("2", frm.lblTotal.Text)
            ' The cell holds an already formatted string, with a dot as thousands separator and a
            ' comma for decimals, not the number 1234.5.
            Assert.Equal("1.234,50", frm.dgvBlocoC100.Rows(0).Cells(1).Value)

            ' OnCellDoubleClick is protected, so it is invoked by reflection to raise
            ' CellDoubleClick as a user's double-click would. The arguments are column 0 and row
            ' 0, the row of 987001.
            Dim onCell = GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            onCell.Invoke(frm.dgvBlocoC100, {New DataGridViewCellEventArgs(0, 0)})
            ' The note form is owned by the consult form, not by the main window.
            Dim nota = frm.OwnedForms.OfType(Of FrmNotaEntrada).Single()
            Assert.Equal("987001", nota.txtNumero.Text)
            ' The date shown is data_nf (03-05), not data_entrada (03-10).
            Assert.Equal(New Date(2031, 3, 5), nota.txtDataNota.Value.Date)
            Assert.True(nota.Chk_ciap.Checked)
            nota.Close()
            frm.Close()
            main.Close()
        Finally
            ApagarEntradas()
        End Try
    End Sub

    ''' <summary>
    ''' Block C500 energy purchases: of the March entries only 987002, CFOP 1251, is listed, and
    ''' column 8 shows that CFOP.
    ''' </summary>
    <Fact>
    Public Sub CompraEnergiaListaSoAsEntradasDeEnergia()
        InserirEntradas()
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = Abrir(Of FrmConsultaIPICompraEnergia)(main, main.BlocoC500CompraDeEnergiaToolStripMenuItem)
            Buscar(frm, "032031")
            Assert.Equal({"987002"}, Coluna(frm.dgvBlocoC500, 2))
            Assert.Equal("1251", CStr(frm.dgvBlocoC500.Rows(0).Cells(8).Value))
            frm.Close()
            main.Close()
        Finally
            ApagarEntradas()
        End Try
    End Sub

    <Fact>
    Public Sub NotasSaidasListaAsNotasEmitidasNoMes()
        ' 987101 is issued on the last day of March and must be listed; 987102, issued on the
        ' first of April, must not. Both ends of the month filter are checked this way.
        Sql("INSERT INTO nota (numero, serie, data_emissao, total_nota, destrazaosocial) VALUES (987101, '1', '2031-03-31', 10, 'Cliente Teste Consulta'), (987102, '1', '2031-04-01', 20, 'Cliente Teste Consulta')")
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = Abrir(Of FrmConsultaIPINotasSaidas)(main, main.BlocoC100NotasSaídasToolStripMenuItem)
            Buscar(frm, "032031")
            Assert.Equal({"987101"}, Coluna(frm.dgvBlocoC100, 2))
            ' Column 6 shows the recipient's name taken from destrazaosocial.
            Assert.Equal("Cliente Teste Consulta", frm.dgvBlocoC100.Rows(0).Cells(6).Value)
            frm.Close()
            main.Close()
        Finally
            Sql("DELETE FROM nota WHERE numero IN (987101, 987102)")
        End Try
    End Sub

    <Fact>
    Public Sub Bloco1400TotalizaOFaturamentoDoMesPorMunicipio()
        ' A city row with the same ibge code gives the municipality its name in column 1.
        Sql("INSERT INTO cep.cidade (descricao, ibge) VALUES ('Cidade Teste Consulta', 9870001)")
        ' For 203103 and ibge 9870001, 987201 (100.10) and 987202 (50) count. 987203 has flgst 'C'
        ' and 987204 is in 203104, so both are left out. Expected: 2 invoices totalling 150,10.
        Sql("INSERT INTO faturamento.nf (numnf, anomes_fat, ibge, valortot, flgst) VALUES (987201, 203103, 9870001, 100.10, 'N'), (987202, 203103, 9870001, 50, 'N'), (987203, 203103, 9870001, 70, 'C'), (987204, 203104, 9870001, 30, 'N')")
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = Abrir(Of FrmHistoricoBloco1400)(main, main.Bloco1400ValoresTotaisToolStripMenuItem)
            Buscar(frm, "032031")
            ' Single on the ibge column allows other municipalities already in the database while
            ' requiring exactly one row for this one.
            Dim linha = frm.dgvBloco1400.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = "9870001")
            Assert.Equal("Cidade Teste Consulta", linha.Cells(1).Value)
            Assert.Equal("2", CStr(linha.Cells(2).Value))
            Assert.Equal("150,10", linha.Cells(3).Value)
            frm.Close()
            main.Close()
        Finally
            Sql("DELETE FROM faturamento.nf WHERE numnf BETWEEN 987201 AND 987204")
            Sql("DELETE FROM cep.cidade WHERE ibge = 9870001")
        End Try
    End Sub

    <Fact>
    Public Sub NF3eNaoGeradasListaAsFaturasSemNF3eEnviada()
        ' Five invoices of 03/2031 are inserted. 987301 (group B) has a sent record and 987302 (B)
        ' has a record with enviadonf3e 0. 987303 (A) has a sent record, 987304 (A) has none, and
        ' 987305 has flgst 'C'. Only 987302 and 987304 are expected, so an unsent record and a
        ' missing record both count as not generated, each group checked against its own table.
        Sql("INSERT INTO faturamento.nf (numnf, anomes_fat, grupo, livro, zona, conta, valortot, flgst) VALUES " &
            "(987301, 203103, 'B', 1, 1, 1, 10, 'N'), (987302, 203103, 'B', 1, 1, 2, 10, 'N'), (987303, 203103, 'A', 1, 1, 3, 10, 'N'), (987304, 203103, 'A', 1, 1, 4, 10, 'N'), (987305, 203103, 'B', 1, 1, 5, 10, 'C')")
        Sql("INSERT INTO faturamento.temp_fatura_nf3e_b (numnf, livro, zona, conta, enviadonf3e) VALUES (987301, 1, 1, 1, 1), (987302, 1, 1, 2, 0)")
        Sql("INSERT INTO faturamento.temp_fatura_nf3e_a (numnf, livro, zona, conta, enviadonf3e) VALUES (987303, 1, 1, 3, 1)")
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = Abrir(Of FrmFaturasNaoEnviadas)(main, main.NF3eNãoGeradasToolStripMenuItem)
            Buscar(frm, "032031")
            ' Filtering to the 9873 prefix ignores other invoices of the month; the two expected
            ' numbers must come in this order.
            Assert.Equal({"987302", "987304"}, Coluna(frm.dgvFaturas, 0).Where(Function(n) n.StartsWith("9873")))
            frm.Close()
            main.Close()
        Finally
            Sql("DELETE FROM faturamento.nf WHERE numnf BETWEEN 987301 AND 987305")
            Sql("DELETE FROM faturamento.temp_fatura_nf3e_a WHERE numnf BETWEEN 987301 AND 987305")
            Sql("DELETE FROM faturamento.temp_fatura_nf3e_b WHERE numnf BETWEEN 987301 AND 987305")
        End Try
    End Sub

    <Fact>
    Public Sub FechamentoFechaOMesAbreOSeguinteEReabre()
        ' Removes any 2031 closing rows first so the test starts with the year unclosed.
        Sql("DELETE FROM fechamento_competencia WHERE ano = 2031")
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = Abrir(Of FrmFechamentoCompetencia)(main, main.FechamentoToolStripMenuItem)
            frm.txtMesAno.Text = "032031"
            ' Closing March must store fechado 1 for March, with a fechamento text containing
            ' "admin". It must also create April with fechado 0, and the grid's first row must
            ' then show year 2031.
            frm.btFecharMes.PerformClick()
            Assert.Equal(1, CInt(Sql("SELECT fechado FROM fechamento_competencia WHERE ano = 2031 AND mes = 3")))
            Assert.Contains("admin", CStr(Sql("SELECT fechamento FROM fechamento_competencia WHERE ano = 2031 AND mes = 3")))
            Assert.Equal(0, CInt(Sql("SELECT fechado FROM fechamento_competencia WHERE ano = 2031 AND mes = 4")))
            Assert.Equal("2031", CStr(frm.dgvFechamento.Rows(0).Cells(0).Value))

            ' A form that checks the month now refuses a change in it.
            Dim r4080 = Abrir(Of FrmcadastroR4080)(main, main.menuR4080RetencaoNoRecebimentoToolStripMenuItem)
            ' The R4080 form is opened while the closing form is still open. Code 1 and the closed
            ' month make Excluir refuse the change, and the refusal text comes back from
            ' ResponderMensagens.
            r4080.txtCodigoPrincipal.Text = "1"
            r4080.txtMesAno.Text = "032031"
            Dim mensagens = ResponderMensagens(Sub() r4080.btExcluir.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Fechamento da competência já concluída"))
            r4080.Close()

            ' Reopening sets March back to 0. The count of 2 shows it updates the existing row
            ' instead of adding or deleting rows, leaving April in place.
            frm.btReabrir.PerformClick()
            Assert.Equal(0, CInt(Sql("SELECT fechado FROM fechamento_competencia WHERE ano = 2031 AND mes = 3")))
            Assert.Equal(2L, CLng(Sql("SELECT COUNT(*) FROM fechamento_competencia WHERE ano = 2031")))
            frm.Close()
            main.Close()
        Finally
            Sql("DELETE FROM fechamento_competencia WHERE ano = 2031")
        End Try
    End Sub

    ''' <summary>
    ''' Month 13 is not a valid competence, so closing must warn and write nothing for 2031.
    ''' </summary>
    <Fact>
    Public Sub FechamentoSemCompetenciaAvisaENaoGrava()
        Dim main = AbrirJanelaPrincipal()
        Dim frm = Abrir(Of FrmFechamentoCompetencia)(main, main.FechamentoToolStripMenuItem)
        frm.txtMesAno.Text = "132031"
        Dim mensagens = ResponderMensagens(Sub() frm.btFecharMes.PerformClick())
        Assert.Contains(mensagens, Function(m) m.Contains("Informe a competência"))
        Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM fechamento_competencia WHERE ano = 2031")))
        frm.Close()
        main.Close()
    End Sub

    <Fact>
    Public Sub ConsultaComMesInvalidoNaoConsultaEDeixaOFormularioAtivo()
        ' An impossible month (13) and an empty field must each show their own message. Both must
        ' leave the form enabled and the grid empty.
        Dim main = AbrirJanelaPrincipal()
        Dim frm = Abrir(Of FrmConsultaIPICompraEnergia)(main, main.BlocoC500CompraDeEnergiaToolStripMenuItem)
        Assert.Contains(ResponderMensagens(Sub() Buscar(frm, "132031")), Function(m) m.Contains("Mês/Ano não está com o dados corretos."))
        Assert.Contains(ResponderMensagens(Sub() Buscar(frm, "")), Function(m) m.Contains("Selecione o mês/ano da Competência"))
        Assert.True(frm.Enabled)
        Assert.Equal(0, frm.dgvBlocoC500.Rows.Count)
        frm.Close()
        main.Close()
    End Sub

    <Fact>
    Public Sub TransportesETelefoneListamOsServicosDoMes()
        ' The freight detail needs the generated id of entry 987401, so it is inserted by INSERT
        ' ... SELECT on that entry. The phone services 987402 (March) and 987403 (April) exercise
        ' the month filter of block D500; their numero_nf is text.
        Sql("INSERT INTO almox.entrada (numero_nf, cfop, natureza, data_entrada) VALUES (987401, 1353, 'Compras', '2031-03-15')")
        Sql("INSERT INTO almox.entrada_det_transp (id_entrada, nr_conhecimento, cfop, valor_frete, nome) SELECT id, '987401', 1353, 80, 'Transportadora Teste' FROM almox.entrada WHERE numero_nf = 987401")
        Sql("INSERT INTO almox.entrada_servicos (numero_nf, cfop, data_lancamento, valor_nf, nome_fornecedor) VALUES ('987402', 1305, '2031-03-20', 45.9, 'Telefonia Teste'), ('987403', 1305, '2031-04-01', 1, 'Telefonia Teste')")
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim transp = Abrir(Of FrmConsultaIPITransportes)(main, main.BlocoD100TransportesToolStripMenuItem)
            Buscar(transp, "032031")
            ' Contains rather than Equal, since other transport entries of the month may also be
            ' listed.
            Assert.Contains("987401", Coluna(transp.dgvBlocoD100, 2))
            transp.Close()
            Dim fone = Abrir(Of FrmConsultaIPIFaturaTelefone)(main, main.BlocoD500FaturaDeTelefoneToolStripMenuItem)
            Buscar(fone, "032031")
            ' Only 987402 among this test's services may appear, because 987403 falls in April.
            Assert.Equal({"987402"}, Coluna(fone.dgvBlocoD500, 2).Where(Function(n) n.StartsWith("9874")))
            fone.Close()
            main.Close()
        Finally
            ' The freight row is found through its join to the entry, so it must be deleted before
            ' the entry it points to.
            Sql("DELETE t FROM almox.entrada_det_transp t JOIN almox.entrada e ON e.id = t.id_entrada WHERE e.numero_nf = 987401")
            Sql("DELETE FROM almox.entrada WHERE numero_nf = 987401")
            Sql("DELETE FROM almox.entrada_servicos WHERE numero_nf IN ('987402', '987403')")
        End Try
    End Sub

    ''' <summary>
    ''' A second menu item opens the same entry consult, and the result must match the C100 test.
    ''' </summary>
    <Fact>
    Public Sub NotasDeEntradaComprasAbreAConsultaDasEntradas()
        InserirEntradas()
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = Abrir(Of FrmConsultaIPINotasEntradas)(main, main.NotaDeEntradaToolStripMenuItem)
            Buscar(frm, "032031")
            Assert.Equal({"987001", "987004"}, Coluna(frm.dgvBlocoC100, 2))
            frm.Close()
            main.Close()
        Finally
            ApagarEntradas()
        End Try
    End Sub

    <Fact>
    Public Sub FaturasListaAsFaturasDoMesComChaveNF3e()
        ' Clearing first removes rows left by a run that stopped before its Finally, so the
        ' inserts and Single lookups below don't meet duplicates.
        Sql("DELETE FROM empresa WHERE razao_social = 'Empresa ConsultasTests'")
        Sql("DELETE FROM faturamento.nf WHERE numnf BETWEEN 987501 AND 987502")
        Sql("DELETE FROM faturamento.temp_fatura_nf3e_b WHERE numnf BETWEEN 987501 AND 987502")
        Sql("INSERT INTO empresa (razao_social, descricao_estado) VALUES ('Empresa ConsultasTests', 'sc')")
        ' Both invoices are of 03/2031, but only 987501 gets an NF3e record below; 987502 has none
        ' and, per the Single lookup, must not be listed. itensserv holds code?value; pairs whose
        ' amounts feed the value columns checked below.
        Sql("INSERT INTO faturamento.nf (numnf, anomes_fat, mesano_ref, grupo, uf, ibge, dataem, livro, zona, conta, valortot, flgst, codclas, itensserv) VALUES " &
            "(987501, 203103, '203103', 'B', 'SC', 4205407, '2031-03-05', 1, 1, 9, 117, 'N', 9101, '0302030002?17,00;0302030001?100,00;0302030009?17,00;'), " &
            "(987502, 203103, '203103', 'B', 'SC', 4205407, '2031-03-05', 1, 1, 8, 50, 'N', 9101, '0302030001?50,00;')")
        ' jsondadossefaz holds the key under chNF3e (the doubled quotes are VB string escapes),
        ' and column 31 of the grid must show it.
        Sql("INSERT INTO faturamento.temp_fatura_nf3e_b (numnf, livro, zona, conta, enviadonf3e, jsondadossefaz) VALUES (987501, 1, 1, 9, 1, '{""chNF3e"":""42310300000000000000660010009875011000000019""}')")
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = Abrir(Of FrmConsultaIPIFaturas)(main, main.BlocoC500FaturasToolStripMenuItem)
            Buscar(frm, "032031")
            ' Single on the 9875 prefix requires exactly one row among this test's invoices.
            Dim linha = frm.dgvBlocoC500.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value).StartsWith("9875"))
            Assert.Equal("987501", linha.Cells(0).Value)
            ' 117,00 is valortot. Cells 12 and 13 show the 100,00 and 17,00 amounts from
            ' itensserv, and cell 10 shows the classification text expected for these rows.
            Assert.Equal("117,00", linha.Cells(1).Value)
            Assert.Equal("10 - Residencial Normal", linha.Cells(10).Value)
            Assert.Equal("100,00", linha.Cells(12).Value)
            Assert.Equal("17,00", linha.Cells(13).Value)
            Assert.Equal("42310300000000000000660010009875011000000019", linha.Cells(31).Value)
            ' Searching the same month again must replace the rows rather than append them, so
            ' 987501 still appears once.
            Buscar(frm, "032031")
            Assert.Equal({"987501"}, Coluna(frm.dgvBlocoC500, 0).Where(Function(n) n.StartsWith("9875")))
            frm.Close()
            main.Close()
        Finally
            Sql("DELETE FROM empresa WHERE razao_social = 'Empresa ConsultasTests'")
            Sql("DELETE FROM faturamento.nf WHERE numnf BETWEEN 987501 AND 987502")
            Sql("DELETE FROM faturamento.temp_fatura_nf3e_b WHERE numnf BETWEEN 987501 AND 987502")
        End Try
    End Sub

    <Fact>
    Public Sub FaturasDeContasDiferentesComOMesmoNumeroMostramCadaUmaSuaChave()
        Sql("DELETE FROM empresa WHERE razao_social = 'Empresa ConsultasTests'")
        Sql("DELETE FROM faturamento.nf WHERE numnf = 987503")
        Sql("DELETE FROM faturamento.temp_fatura_nf3e_b WHERE numnf = 987503")
        Sql("INSERT INTO empresa (razao_social, descricao_estado) VALUES ('Empresa ConsultasTests', 'sc')")
        ' Two accounts, in zones 1 and 2, whose invoices of the month share the number 987503.
        Sql("INSERT INTO faturamento.nf (numnf, anomes_fat, mesano_ref, grupo, uf, ibge, dataem, livro, zona, conta, valortot, flgst, codclas, itensserv) VALUES " &
            "(987503, 203103, '203103', 'B', 'SC', 4205407, '2031-03-05', 1, 1, 7, 30, 'N', 9101, '0302030001?30,00;'), " &
            "(987503, 203103, '203103', 'B', 'SC', 4205407, '2031-03-05', 1, 2, 7, 40, 'N', 9101, '0302030001?40,00;')")
        ' Each NF3e record repeats the livro, zona and conta of its invoice. The form has to match
        ' records on the account, not on numnf alone, or both rows would show the same key.
        Sql("INSERT INTO faturamento.temp_fatura_nf3e_b (numnf, livro, zona, conta, enviadonf3e, jsondadossefaz) VALUES " &
            "(987503, 1, 1, 7, 1, '{""chNF3e"":""42310300000000000000660010009875031000000011""}'), " &
            "(987503, 1, 2, 7, 1, '{""chNF3e"":""42310300000000000000660010009875032000000022""}')")
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = Abrir(Of FrmConsultaIPIFaturas)(main, main.BlocoC500FaturasToolStripMenuItem)
            Buscar(frm, "032031")
            ' Where is used rather than Single because both rows share number 987503. Sorting the
            ' pairs removes any dependence on grid order.
            Dim linhas = frm.dgvBlocoC500.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(0).Value) = "987503")
            ' Each row shows the key of its own zone (column 5).
            Assert.Equal({"1|42310300000000000000660010009875031000000011", "2|42310300000000000000660010009875032000000022"},
                         linhas.Select(Function(r) r.Cells(5).Value & "|" & r.Cells(31).Value).OrderBy(Function(t) t))
            frm.Close()
            main.Close()
        Finally
            Sql("DELETE FROM empresa WHERE razao_social = 'Empresa ConsultasTests'")
            Sql("DELETE FROM faturamento.nf WHERE numnf = 987503")
            Sql("DELETE FROM faturamento.temp_fatura_nf3e_b WHERE numnf = 987503")
        End Try
    End Sub

    <Fact>
    Public Sub BlocoEMostraOPeriodoEOsImpostosLancadosDoMes()
        ' Two taxes are launched for 203103: 100.5 due 2031-04-10 (receita 31, tipo 2) and 20 due
        ' 2031-04-09 (receita 7, tipo 1).
        Sql("DELETE FROM imposto_lancado WHERE anomes = 203103")
        Sql("INSERT INTO imposto_lancado (anomes, data_vencto, id_receita, mes_ano_formatado, observacao, tipo_imposto, valor) VALUES " &
            "(203103, '2031-04-10', 31, '032031', 'ICMS ConsultasTests', '2', 100.5), (203103, '2031-04-09', 7, '032031', 'ICMS ConsultasTests', '1', 20)")
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = Abrir(Of FrmInformacaoBlocoE)(main, main.BlocoEApuraçãoImpostoToolStripMenuItem)
            Buscar(frm, "032031")
            ' E100 shows the first and last day of the month as the period.
            Assert.Equal("01/03/2031", frm.dgvBlocoE100.Rows(0).Cells(1).Value)
            Assert.Equal("31/03/2031", frm.dgvBlocoE100.Rows(0).Cells(2).Value)
            ' E110's first cell sums both: 100,50 + 20 = 120,50.
            Assert.Equal("120,50", frm.dgvBlocoE110.Rows(0).Cells(0).Value)
            ' E116 lists one row per tax, with codes 003 and 006. The second row is the 100,50
            ' one, and its id_receita 31 is shown zero-padded to four digits as 0031.
            Assert.Equal({"003", "006"}, Coluna(frm.dgvBlocoE116, 0))
            Assert.Equal("100,50", frm.dgvBlocoE116.Rows(1).Cells(1).Value)
            Assert.Equal("0031", frm.dgvBlocoE116.Rows(1).Cells(3).Value)
            frm.Close()
            main.Close()
        Finally
            Sql("DELETE FROM imposto_lancado WHERE anomes = 203103")
        End Try
    End Sub

    <Fact>
    Public Sub BlocoESemCiapNemDifalMostraOSaldoDoIcmsDasFaturas()
        ' Outside Rio (empresa.fiscal.rio "N"): one invoice of 03/2031 with 180,00 of ICMS, no CIAP installment and no
        ' difal in the month; the balance (Saldo devedor apurado and ICMS a recolher, which E110 takes) is that ICMS.
        Sql("DELETE FROM faturamento.nf WHERE numnf = 987601")
        Sql("INSERT INTO faturamento.nf (numnf, anomes_fat, mesano_ref, valortot, flgst, itensserv) VALUES (987601, 203103, '203103', 1000, 'N', '0302030009?180,00;')")
        ' MudarConfiguracao returns the setting's previous value, which Finally writes back so
        ' other tests see it unchanged.
        Dim rio = MudarConfiguracao("empresa.fiscal.rio", "N")
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = Abrir(Of FrmInformacaoBlocoE)(main, main.BlocoEApuraçãoImpostoToolStripMenuItem)
            Buscar(frm, "032031")
            Assert.Equal("180,00", frm.dgvBlocoE110.Rows(0).Cells(1).Value)
            Assert.Equal("180,00", frm.dgvBlocoE110.Rows(0).Cells(10).Value)
            Assert.Equal("180,00", frm.dgvBlocoE110.Rows(0).Cells(12).Value)
            frm.Close()
            main.Close()
        Finally
            MudarConfiguracao("empresa.fiscal.rio", rio)
            Sql("DELETE FROM faturamento.nf WHERE numnf = 987601")
        End Try
    End Sub

    <Fact>
    Public Sub CreditoDeImpostoGravaListaEExclui()
        Sql("DELETE FROM impostos WHERE descricao = 'Imposto ConsultasTests'")
        ' The insert and LAST_INSERT_ID run in one call, so the id read is the one just generated
        ' on that connection.
        Dim idImposto = CInt(Sql("INSERT INTO impostos (descricao) VALUES ('Imposto ConsultasTests'); SELECT LAST_INSERT_ID()"))
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = Abrir(Of FrmCreditoImposto)(main, main.CréditoDeImpostoToolStripMenuItem)
            ' Clears this tax's credits after the form opens, so the value and count checks below
            ' see only the row saved here.
            Sql("DELETE FROM credito_imposto WHERE tipo_credito = 'Imposto ConsultasTests'")
            frm.txtMesAno.Text = "032031"
            frm.txtIdImposto.Text = CStr(idImposto)
            ' localizarImposto is called directly with the new id before saving; the next test
            ' shows that saving without a tax is refused.
            frm.localizarImposto(idImposto)
            ' The value is typed with a comma as decimal separator and must be stored as 12.34.
            frm.txtValor.Text = "12,34"
            Dim mensagens = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Registro salvo com sucesso"))
            Assert.Equal(12.34, CDbl(Sql("SELECT valor FROM credito_imposto WHERE tipo_credito = 'Imposto ConsultasTests' AND ano_mes = 203103")))
            ' Column 3 holds the tax description and column 1 the month as MM/YYYY; after saving,
            ' the id field is cleared.
            Dim linha = frm.dgvBloco1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(3).Value) = "Imposto ConsultasTests")
            Assert.Equal("03/2031", linha.Cells(1).Value)
            Assert.Equal("", frm.txtIdImposto.Text)

            ' Setting CurrentCell selects the saved row, which Excluir then deletes, so the count
            ' must drop to 0.
            frm.dgvBloco1.CurrentCell = linha.Cells(1)
            ResponderMensagens(Sub() frm.btExcluir.PerformClick())
            Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM credito_imposto WHERE tipo_credito = 'Imposto ConsultasTests'")))
            frm.Close()
            main.Close()
        Finally
            Sql("DELETE FROM impostos WHERE descricao = 'Imposto ConsultasTests'")
        End Try
    End Sub

    <Fact>
    Public Sub CreditoDeImpostoSemImpostoAvisaENaoGrava()
        ' Only the month and value are filled, with no tax. The count covers all credit rows of
        ' 203103, so rows left by other runs would also fail it.
        Dim main = AbrirJanelaPrincipal()
        Dim frm = Abrir(Of FrmCreditoImposto)(main, main.CréditoDeImpostoToolStripMenuItem)
        frm.txtMesAno.Text = "032031"
        frm.txtValor.Text = "5,00"
        Dim mensagens = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        Assert.Contains(mensagens, Function(m) m.Contains("Descrição do imposto é obrigátorio"))
        Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM credito_imposto WHERE ano_mes = 203103")))
        frm.Close()
        main.Close()
    End Sub

    ''' <summary>
    ''' Removes what the import test inserts and what saving writes. That is the detail line
    ''' (deleted through its join, before its entry), the entry, the service, the invoice, and the
    ''' 203103 rows of the listed summary tables. It runs both before and after the test.
    ''' </summary>
    Private Sub ApagarImportacao()
        Sql("DELETE d FROM almox.entrada_det d JOIN almox.entrada e ON e.id = d.id_entrada WHERE e.numero_nf = 987601")
        Sql("DELETE FROM almox.entrada WHERE numero_nf = 987601")
        Sql("DELETE FROM almox.entrada_servicos WHERE numero_nf = '987602'")
        Sql("DELETE FROM faturamento.nf WHERE numnf = 987603")
        For Each tabela In {"resumo_isentas", "resumo_diferido", "resumo_aliquota", "resumo_cfop", "resumo_icms_st", "aux_resumo_aliquota"}
            Sql("DELETE FROM " & tabela & " WHERE ano_mes = 203103")
        Next
    End Sub

    <Fact>
    Public Sub ImportacaoListaAsNotasDoMesESalvaOFaturamento()
        ApagarImportacao()
        Sql("INSERT INTO almox.entrada (numero_nf, cfop, natureza, data_entrada, data_nf, valor_nf, nome_fornecedor) VALUES (987601, 1102, 'Compras', '2031-03-10', '2031-03-05', 200, 'Fornecedor Importacao')")
        ' The detail is tied to the new entry by INSERT ... SELECT on its generated id. Its icms
        ' of 34 is what column 12 of the entry grid must show as "34,00".
        Sql("INSERT INTO almox.entrada_det (id_entrada, id_material, descricao, quantidade, aliquota_icms, icms, valor_total) SELECT id, 5, 'Material Importacao', 2, 17, 34, 200 FROM almox.entrada WHERE numero_nf = 987601")
        Sql("INSERT INTO almox.entrada_servicos (numero_nf, cfop, data_lancamento, valor_nf, nome_fornecedor) VALUES ('987602', 1305, '2031-03-20', 45.9, 'Servico Importacao')")
        ' One invoice of the month, total 117, with itensserv amounts 17, 100 and 17. Its item in
        ' the block list, found through subitem 11, must show 17,00 in subitem 7.
        Sql("INSERT INTO faturamento.nf (numnf, anomes_fat, mesano_ref, grupo, uf, ibge, dataem, livro, zona, conta, valortot, flgst, codclas, cfop, itensserv) VALUES " &
            "(987603, 203103, '203103', 'B', 'SC', 4205407, '2031-03-05', 1, 1, 7, 117, 'N', 9101, '5258', '0302030002?17,00;0302030001?100,00;0302030009?17,00;')")
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = Abrir(Of FrmImportacaoNota)(main, main.MenuImportacaoNotaToolStripMenuItem)
            frm.txtMesAno.Text = "032031"
            frm.btImportar.PerformClick()
            Dim compra = frm.dgvNotaAlmox.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(3).Value) = "987601")
            Assert.Equal("34,00", compra.Cells(12).Value)
            Assert.Contains("987602", Coluna(frm.dgvNotaServico, 3))
            Dim fatura = frm.lvBlocos.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(11).Text = "987603")
            Assert.Equal("17,00", fatura.SubItems(7).Text)

            ' Selecting the entry row and raising Click through the protected OnClick by
            ' reflection fills lvDetalhe with that entry's items. Here that is the single Material
            ' Importacao line.
            frm.dgvNotaAlmox.CurrentCell = compra.Cells(3)
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.dgvNotaAlmox, {EventArgs.Empty})
            Assert.Equal("Material Importacao", frm.lvDetalhe.Items(0).SubItems(2).Text)

            ' Saving must report success and write at least one resumo_cfop row for 203103, which
            ' ApagarImportacao removes again.
            Dim mensagens = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("salva com sucesso"))
            Assert.True(CLng(Sql("SELECT COUNT(*) FROM resumo_cfop WHERE ano_mes = 203103")) > 0)
            frm.Close()
            main.Close()
        Finally
            ApagarImportacao()
        End Try
    End Sub

    ''' <summary>
    ''' The multi-table DELETE with LEFT JOIN removes May 2031 energy notes together with their
    ''' items, including notes that have no item.
    ''' </summary>
    Private Sub ApagarItensConsumo()
        Sql("DELETE i, n FROM nota_energia n LEFT JOIN nota_energia_item i ON i.codigo_nota = n.codigo WHERE n.anomes = 203105")
        Sql("DELETE FROM faturamento.nf WHERE numnf IN (987801, 987802)")
        Sql("DELETE FROM config_nota_energia WHERE codigo_item = 'ITENS20A'")
    End Sub

    <Fact>
    Public Sub ImportacaoGeraOsItensDeConsumoDasNotasDeEnergiaDoMes()
        ApagarItensConsumo()
        ' Two May 2031 invoices are inserted: 987801 (flgst 'N', 80.5) and 987802 (flgst 'C').
        ' Only the first may yield an energy note.
        Sql("INSERT INTO faturamento.nf (numnf, anomes_fat, valortot, flgst) VALUES (987801, 203105, 80.5, 'N'), (987802, 203105, 60, 'C')")
        Sql("INSERT INTO config_nota_energia (codigo_item, descricao_item, id_unidade, cst_icms, cst_pis, cst_cofins, cst_ipi, conta_contabil, natureza_receita, sintegra) VALUES ('ITENS20A', 'Consumo Itens20', 1, '00', '01', '01', '53', '3.1.1', '101', '9')")
        Try
            Dim main = AbrirJanelaPrincipal()
            Dim frm = Abrir(Of FrmImportacaoNota)(main, main.MenuImportacaoNotaToolStripMenuItem)
            frm.txtMesAno.Text = "052031"
            ' Generating twice must succeed both times and still leave a single note with one
            ' ITENS20A item. A second run therefore has to replace what the first made instead of
            ' duplicating it.
            For vez = 1 To 2
                Assert.Contains(ResponderMensagens(Sub() frm.btGerarItensConsumo.PerformClick()), Function(m) m.Contains("gerados com sucesso"))
            Next
            ' GROUP_CONCAT joins all matching note and item pairs, so this exact string is only
            ' possible with one pair. Decimals appear as MySQL renders them (80.50, 1.0000), and
            ' the item's description and account come from config_nota_energia.
            Assert.Equal("987801|80.50|Consumo Itens20|1.0000|3.1.1", CStr(Sql("SELECT GROUP_CONCAT(CONCAT_WS('|', n.codigo, n.valor_contabil, i.descricao_item, i.quantidade, i.conta_contabil)) " &
                "FROM nota_energia n JOIN nota_energia_item i ON i.codigo_nota = n.codigo WHERE n.anomes = 203105 AND i.codigo_item = 'ITENS20A'")))
            frm.Close()
            main.Close()
        Finally
            ApagarItensConsumo()
        End Try
    End Sub
End Class
