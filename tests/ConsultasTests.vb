Imports fiscal.NET

''' <summary>
''' Arquivos › Consultas (SPED ICMS IPI blocks), NF3e não geradas and Fechamento, driven from the main
''' window on the month 03/2031, which only these tests use.
''' </summary>
Public Class ConsultasTests

    Private Function AbrirJanelaPrincipal() As frmPrincipal
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() frm.Show())
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Shows frm owned by the main window, types the month and clicks Buscar.</summary>
    Private Sub Buscar(ByVal main As frmPrincipal, ByVal frm As Form, ByVal mesAno As String)
        frm.Show(main)
        Assert.Contains(frm, main.OwnedForms)
        Dim txt = DirectCast(frm.Controls("txtMesAno"), MaskedTextBox)
        txt.Text = mesAno
        DirectCast(DirectCast(frm.Controls("tsMenuPrincipal"), ToolStrip).Items("btImportar"), ToolStripButton).PerformClick()
    End Sub

    Private Function Coluna(ByVal grid As DataGridView, ByVal col As Integer) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(col).Value)).ToList()
    End Function

    Private Sub InserirEntradas()
        For Each n In {"987001,1102", "987002,1251", "987003,1353", "987004,2102"}
            Dim p = n.Split(","c)
            Sql("INSERT INTO almox.entrada (numero_nf, cfop, natureza, data_entrada, data_nf, serie_nf, valor_nf, id_fornecedor, nome_fornecedor, ciap) " &
                "VALUES (@p0, @p1, 'Compras', '2031-03-10', '2031-03-05', '1', 1234.5, 0, 'Fornecedor Teste Consulta', 1)", p(0), p(1))
        Next
        Sql("INSERT INTO almox.entrada (numero_nf, cfop, natureza, data_entrada, data_nf) VALUES (987005, 1102, 'Compras', '2031-04-01', '2031-04-01')")
    End Sub

    Private Sub ApagarEntradas()
        Sql("DELETE FROM almox.entrada WHERE numero_nf BETWEEN 987001 AND 987005")
    End Sub

    <Fact>
    Public Sub NotasEntradasListaAsComprasDoMesEAbreANotaParaAtualizar()
        InserirEntradas()
        Try
            Dim main = AbrirJanelaPrincipal()
            ' As frmPrincipal's BlocoC100NotasEntradasToolStripMenuItem handler does (that file is out of the build).
            Dim frm As New FrmConsultaIPINotasEntradas
            Buscar(main, frm, "032031")
            Assert.Equal({"987001", "987004"}, Coluna(frm.dgvBlocoC100, 2))
            Assert.Equal("2", frm.lblTotal.Text)
            Assert.Equal("1.234,50", frm.dgvBlocoC100.Rows(0).Cells(1).Value)

            Dim onCell = GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            onCell.Invoke(frm.dgvBlocoC100, {New DataGridViewCellEventArgs(0, 0)})
            Dim nota = frm.OwnedForms.OfType(Of FrmNotaEntrada).Single()
            Assert.Equal("987001", nota.txtNumero.Text)
            Assert.Equal(New Date(2031, 3, 5), nota.txtDataNota.Value.Date)
            Assert.True(nota.Chk_ciap.Checked)
            nota.Close()
            frm.Close()
            main.Close()
        Finally
            ApagarEntradas()
        End Try
    End Sub

    <Fact>
    Public Sub CompraEnergiaListaSoAsEntradasDeEnergia()
        InserirEntradas()
        Try
            Dim main = AbrirJanelaPrincipal()
            ' As frmPrincipal's BlocoC500CompraDeEnergiaToolStripMenuItem handler does.
            Dim frm As New FrmConsultaIPICompraEnergia
            Buscar(main, frm, "032031")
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
        Sql("INSERT INTO nota (numero, serie, data_emissao, total_nota, destrazaosocial) VALUES (987101, '1', '2031-03-31', 10, 'Cliente Teste Consulta'), (987102, '1', '2031-04-01', 20, 'Cliente Teste Consulta')")
        Try
            Dim main = AbrirJanelaPrincipal()
            ' As frmPrincipal's BlocoC100NotasSaídasToolStripMenuItem handler does.
            Dim frm As New FrmConsultaIPINotasSaidas
            Buscar(main, frm, "032031")
            Assert.Equal({"987101"}, Coluna(frm.dgvBlocoC100, 2))
            Assert.Equal("Cliente Teste Consulta", frm.dgvBlocoC100.Rows(0).Cells(6).Value)
            frm.Close()
            main.Close()
        Finally
            Sql("DELETE FROM nota WHERE numero IN (987101, 987102)")
        End Try
    End Sub

    <Fact>
    Public Sub Bloco1400TotalizaOFaturamentoDoMesPorMunicipio()
        Sql("INSERT INTO cep.cidade (descricao, ibge) VALUES ('Cidade Teste Consulta', 9870001)")
        Sql("INSERT INTO faturamento.nf (numnf, anomes_fat, ibge, valortot, flgst) VALUES (987201, 203103, 9870001, 100.10, 'N'), (987202, 203103, 9870001, 50, 'N'), (987203, 203103, 9870001, 70, 'C'), (987204, 203104, 9870001, 30, 'N')")
        Try
            Dim main = AbrirJanelaPrincipal()
            ' As frmPrincipal's Bloco1400ValoresTotaisToolStripMenuItem handler does.
            Dim frm As New FrmHistoricoBloco1400
            Buscar(main, frm, "032031")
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
        Sql("INSERT INTO faturamento.nf (numnf, anomes_fat, grupo, livro, zona, conta, valortot, flgst) VALUES " &
            "(987301, 203103, 'B', 1, 1, 1, 10, 'N'), (987302, 203103, 'B', 1, 1, 2, 10, 'N'), (987303, 203103, 'A', 1, 1, 3, 10, 'N'), (987304, 203103, 'A', 1, 1, 4, 10, 'N'), (987305, 203103, 'B', 1, 1, 5, 10, 'C')")
        Sql("INSERT INTO faturamento.temp_fatura_nf3e_b (numnf, livro, zona, conta, enviadonf3e) VALUES (987301, 1, 1, 1, 1), (987302, 1, 1, 2, 0)")
        Sql("INSERT INTO faturamento.temp_fatura_nf3e_a (numnf, livro, zona, conta, enviadonf3e) VALUES (987303, 1, 1, 3, 1)")
        Try
            Dim main = AbrirJanelaPrincipal()
            ' As frmPrincipal's NF3eNãoGeradasToolStripMenuItem handler does.
            Dim frm As New FrmFaturasNaoEnviadas
            Buscar(main, frm, "032031")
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
        Sql("DELETE FROM fechamento_competencia WHERE ano = 2031")
        Try
            Dim main = AbrirJanelaPrincipal()
            main.FechamentoToolStripMenuItem.PerformClick()
            Dim frm = main.OwnedForms.OfType(Of FrmFechamentoCompetencia).Single()
            frm.txtMesAno.Text = "032031"
            frm.btFecharMes.PerformClick()
            Assert.Equal(1, CInt(Sql("SELECT fechado FROM fechamento_competencia WHERE ano = 2031 AND mes = 3")))
            Assert.Contains("admin", CStr(Sql("SELECT fechamento FROM fechamento_competencia WHERE ano = 2031 AND mes = 3")))
            Assert.Equal(0, CInt(Sql("SELECT fechado FROM fechamento_competencia WHERE ano = 2031 AND mes = 4")))
            Assert.Equal("2031", CStr(frm.dgvFechamento.Rows(0).Cells(0).Value))

            ' A form that checks the month now refuses a change in it.
            Dim r4080 As New FrmcadastroR4080
            r4080.Show(main)
            r4080.txtCodigoPrincipal.Text = "1"
            r4080.txtMesAno.Text = "032031"
            Dim mensagens = ResponderMensagens(Sub() r4080.btExcluir.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("Fechamento da competência já concluída"))
            r4080.Close()

            frm.btReabrir.PerformClick()
            Assert.Equal(0, CInt(Sql("SELECT fechado FROM fechamento_competencia WHERE ano = 2031 AND mes = 3")))
            Assert.Equal(2L, CLng(Sql("SELECT COUNT(*) FROM fechamento_competencia WHERE ano = 2031")))
            frm.Close()
            main.Close()
        Finally
            Sql("DELETE FROM fechamento_competencia WHERE ano = 2031")
        End Try
    End Sub

    <Fact>
    Public Sub FechamentoSemCompetenciaAvisaENaoGrava()
        Dim main = AbrirJanelaPrincipal()
        main.FechamentoToolStripMenuItem.PerformClick()
        Dim frm = main.OwnedForms.OfType(Of FrmFechamentoCompetencia).Single()
        frm.txtMesAno.Text = "132031"
        Dim mensagens = ResponderMensagens(Sub() frm.btFecharMes.PerformClick())
        Assert.Contains(mensagens, Function(m) m.Contains("Informe a competência"))
        Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM fechamento_competencia WHERE ano = 2031")))
        frm.Close()
        main.Close()
    End Sub

    <Fact>
    Public Sub ConsultaComMesInvalidoNaoConsultaEDeixaOFormularioAtivo()
        Dim main = AbrirJanelaPrincipal()
        ' As frmPrincipal's BlocoC500CompraDeEnergiaToolStripMenuItem handler does.
        Dim frm As New FrmConsultaIPICompraEnergia
        frm.Show(main)
        frm.txtMesAno.Text = "132031"
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() ParametrosCompetencia(frm.txtMesAno))
        Assert.True(frm.Enabled)
        Assert.Equal(0, frm.dgvBlocoC500.Rows.Count)
        frm.Close()
        main.Close()
    End Sub

    <Fact>
    Public Sub TransportesETelefoneListamOsServicosDoMes()
        Sql("INSERT INTO almox.entrada (numero_nf, cfop, natureza, data_entrada) VALUES (987401, 1353, 'Compras', '2031-03-15')")
        Sql("INSERT INTO almox.entrada_det_transp (id_entrada, nr_conhecimento, cfop, valor_frete, nome) SELECT id, '987401', 1353, 80, 'Transportadora Teste' FROM almox.entrada WHERE numero_nf = 987401")
        Sql("INSERT INTO almox.entrada_servicos (numero_nf, cfop, data_lancamento, valor_nf, nome_fornecedor) VALUES ('987402', 1305, '2031-03-20', 45.9, 'Telefonia Teste'), ('987403', 1305, '2031-04-01', 1, 'Telefonia Teste')")
        Try
            Dim main = AbrirJanelaPrincipal()
            ' As frmPrincipal's BlocoD100TransportesToolStripMenuItem handler does.
            Dim transp As New FrmConsultaIPITransportes
            Buscar(main, transp, "032031")
            Assert.Contains("987401", Coluna(transp.dgvBlocoD100, 2))
            transp.Close()
            ' As frmPrincipal's BlocoD500FaturaDeTelefoneToolStripMenuItem handler does.
            Dim fone As New FrmConsultaIPIFaturaTelefone
            Buscar(main, fone, "032031")
            Assert.Equal({"987402"}, Coluna(fone.dgvBlocoD500, 2).Where(Function(n) n.StartsWith("9874")))
            fone.Close()
            main.Close()
        Finally
            Sql("DELETE t FROM almox.entrada_det_transp t JOIN almox.entrada e ON e.id = t.id_entrada WHERE e.numero_nf = 987401")
            Sql("DELETE FROM almox.entrada WHERE numero_nf = 987401")
            Sql("DELETE FROM almox.entrada_servicos WHERE numero_nf IN ('987402', '987403')")
        End Try
    End Sub
End Class
