' Menu Arquivos › Geração - DIME: the month's DIME file, its report, register 46 and the inventory book groups,
' each driven from the main window, on a month of the test's own (07/2091 and 08/2091).
Imports System.Reflection

Public Class DimeTests
    Implements IDisposable

    ''' <summary>
    ''' The file is deleted before each generation, so a file left by an earlier run cannot satisfy
    ''' the asserts.
    ''' </summary>
    Private Const Arquivo As String = "/tmp/dime/DimeTests_209107.txt"
    ''' <summary>
    ''' Kept so that Dispose can close the window even when a test fails or has no Try block.
    ''' </summary>
    Private janela As Global.fiscal.NET.frmPrincipal

    Private Function AbrirJanelaPrincipal() As Global.fiscal.NET.frmPrincipal
        ' The My.Forms default instance is created anew after the previous test closed and
        ' disposed it.
        janela = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() janela.Show())
        Application.DoEvents()
        Return janela
    End Function

    ''' <summary>
    ''' xUnit builds a new instance for each test and calls Dispose after it, so the main window is
    ''' closed on every outcome.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        janela?.Close()
    End Sub

    Private Function Aberto(Of T As Form)(ByVal dono As Form) As T
        ' Last() throws if no form of type T is owned by dono, which fails the test at that point.
        Return dono.OwnedForms.OfType(Of T)().Last()
    End Function

    Private Sub Limpar()
        ' Details are removed first, because their ids are found through the entrada rows deleted
        ' next.
        Sql("DELETE FROM almox.entrada_det WHERE id_entrada IN (SELECT id FROM almox.entrada WHERE numero_nf = 987207)")
        Sql("DELETE FROM almox.entrada WHERE numero_nf = 987207")
        Sql("DELETE FROM almox.fornecedor WHERE nome = 'Fornecedor DimeTests'")
        Sql("DELETE FROM resumo_cfop WHERE ano_mes = 209107")
        Sql("DELETE FROM regime_especial_dime WHERE ano_mes IN (209107, 209108)")
        Sql("DELETE FROM livro_inventario_dime WHERE mesano_ref = '209107'")
        Sql("DELETE FROM contador WHERE nome = 'Contador DimeTests'")
        Sql("DELETE FROM empresa WHERE razao_social = 'Empresa DimeTests'")
    End Sub

    ''' <summary>A purchase (CFOP 1102, 100,00 exempt + 50,25 other), a sale summary (CFOP 5102), register 46 and the accountant; returns the company id.</summary>
    Private Function Arrumar() As Integer
        Limpar()
        Sql("INSERT INTO contador (cpf, nome) VALUES ('12345678901', 'Contador DimeTests')")
        ' The insert and LAST_INSERT_ID run in one command, so the id returned is that of this
        ' insert; it is passed to the next statement as @p0.
        Dim fornecedor = Sql("INSERT INTO almox.fornecedor (nome, uf) VALUES ('Fornecedor DimeTests', 'SC'); SELECT LAST_INSERT_ID()")
        Dim entrada = Sql("INSERT INTO almox.entrada (numero_nf, id_fornecedor, data_entrada, data_nf, natureza, flag_cancelar_nf) VALUES (987207, @p0, '2091-07-10', '2091-07-09', 'Compras', 0); SELECT LAST_INSERT_ID()", fornecedor)
        Sql("INSERT INTO almox.entrada_det (id_entrada, cfop, valor_isentas, valor_outras, valordifal) VALUES (@p0, 1102, 100.00, 50.25, 0)", entrada)
        Sql("INSERT INTO resumo_cfop (ano_mes, tipo, cfop, valor_contabil, base_calculo, imposto, isentas, outras, uf) VALUES (209107, 'ICMS', '5102', 1000, 1000, 170, 0, 0, 'SC')")
        ' Regime 4321, value 10 and 7 employees feed txtIdentificacaoRegime, txtQuantidadeTrab and
        ' the register 46 line of the file.
        Sql("INSERT INTO regime_especial_dime (ano_mes, identificacao_regime_especial, valor, identificacao_regime_especial2, valor2, quantidade_funcionario) VALUES (209107, '4321', 10, '0', 0, 7)")
        Return CInt(Sql("INSERT INTO empresa (razao_social, inscricao_estadual) VALUES ('Empresa DimeTests', '255123456'); SELECT LAST_INSERT_ID()"))
    End Function

    ''' <summary>The generation form with the company found by its search (Localizar is the search's callback) for 07/2091.</summary>
    Private Function AbrirGeracao(ByVal principal As Global.fiscal.NET.frmPrincipal, ByVal empresa As Integer) As Global.fiscal.NET.FrmGeracaoArquivoDime
        ResponderMensagens(Sub() principal.GerarToolStripMenuItem2.PerformClick())
        Dim dime = Aberto(Of Global.fiscal.NET.FrmGeracaoArquivoDime)(principal)
        dime.txtMesAno.Text = "072091"
        ' Calls the search's callback directly instead of opening the search window.
        dime.Localizar(empresa)
        dime.txtArquivo.Text = Arquivo
        Return dime
    End Function

    <Fact>
    Public Sub GeraArquivoDimeDoMesELeDeVolta()
        Dim empresa = Arrumar()
        Try
            ' The directory is created because the file path points into it; the old file is
            ' deleted so that its existence proves a new write.
            IO.Directory.CreateDirectory("/tmp/dime") : IO.File.Delete(Arquivo)
            Dim principal = AbrirJanelaPrincipal()
            Dim dime = AbrirGeracao(principal, empresa)
            Assert.Equal("4321", dime.txtIdentificacaoRegime.Text)
            Assert.Equal("7", dime.txtQuantidadeTrab.Text)
            ' The returned message texts are searched for the success text.
            Dim mensagens = ResponderMensagens(Sub() dime.btGerar.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("gerado com sucesso"))

            Dim linhas = IO.File.ReadAllLines(Arquivo)
            Assert.StartsWith("20  12345678901Contador DimeTests", linhas(0))
            ' Built from inscrição 255123456, the name padded to 50, period 072091 and the 7
            ' employees padded to 00007.
            Assert.Equal("2100255123456" & "Empresa DimeTests".PadRight(50) & "072091" & "12111111331" & "00007", linhas(1))
            Dim zero = New String("0"c, 17)
            ' Amounts are written in cents with no separator, left-padded to 17 digits. The valor
            ' contábil 15025 is 100,00+50,25, followed by the exempt 10000 and the other 5025.
            Assert.Equal("220101102" & "15025".PadLeft(17, "0"c) & zero & zero & "10000".PadLeft(17, "0"c) & "5025".PadLeft(17, "0"c) & zero & zero & zero, linhas(2))
            ' From resumo_cfop: 1000,00 as both valor contábil and base, and 170,00 of tax,
            ' written as 100000, 100000 and 17000.
            Assert.StartsWith("230205102" & "100000".PadLeft(17, "0"c) & "100000".PadLeft(17, "0"c) & "17000".PadLeft(17, "0"c), linhas(3))
            Assert.Contains("2403010" & "15025".PadLeft(17, "0"c), linhas)
            ' Regime 4321 padded to 15, then its value of 10 as 1000 cents padded to 17.
            Assert.Contains("4646001" & "4321".PadLeft(15, "0"c) & "1000".PadLeft(17, "0"c) & "14", linhas)
            Assert.StartsWith("99  ", linhas.Last())
            ' The per-user temporary table is dropped after the file is written.
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = 'fiscal' AND table_name = 'tabdimeentradatemp_admin'"))
            dime.btFechar.PerformClick()
            Assert.Empty(principal.OwnedForms.OfType(Of Global.fiscal.NET.FrmGeracaoArquivoDime)())
        Finally
            Limpar()
        End Try
    End Sub

    <Fact>
    Public Sub GerarSemContribuinteAvisaOsCamposENaoGeraArquivo()
        ' No fixture is inserted here, so no company is located when Gerar is clicked.
        IO.Directory.CreateDirectory("/tmp/dime") : IO.File.Delete(Arquivo)
        Dim principal = AbrirJanelaPrincipal()
        ResponderMensagens(Sub() principal.GerarToolStripMenuItem2.PerformClick())
        Dim dime = Aberto(Of Global.fiscal.NET.FrmGeracaoArquivoDime)(principal)
        dime.txtArquivo.Text = Arquivo
        Dim mensagens = ResponderMensagens(Sub() dime.btGerar.PerformClick())
        ' Both missing fields are reported together in one message, and no file is written.
        Assert.Single(mensagens)
        Assert.Contains("Código", mensagens(0))
        Assert.Contains("Identificação Regime/Autorização Especial", mensagens(0))
        Assert.False(IO.File.Exists(Arquivo))
        dime.Close()
    End Sub

    <Fact>
    Public Sub GruposDoInventarioGravamCarregamEEntramNoArquivo()
        Dim empresa = Arrumar()
        Try
            IO.Directory.CreateDirectory("/tmp/dime") : IO.File.Delete(Arquivo)
            Dim principal = AbrirJanelaPrincipal()
            Dim dime = AbrirGeracao(principal, empresa)
            ' Must be queued before the click that opens the dialog, since the action runs inside
            ' that dialog's modal loop.
            NoDialogo(Of Global.fiscal.NET.frmCadastroDimeLivroInventario)(dime, Sub(inv)
                                                                                     inv.txtGrupo80_EstoqueIni.Text = "1.234,56"
                                                                                     inv.txtGrupo84_ProLabore.Text = "300,00"
                                                                                     inv.btSalvar.PerformClick()
                                                                                 End Sub)
            ' The click blocks until NoDialogo closes the dialog, so the save message from inside
            ' the dialog is among those returned.
            Dim mensagens = ResponderMensagens(Sub() dime.btGrupoInventario.PerformClick())
            Assert.Contains(mensagens, Function(m) m.Contains("gravado com sucesso"))
            ' "1.234,56" with a thousands dot is stored as 1234.56.
            Assert.Equal(1234.56D, Sql("SELECT grupo80_estoque_inicial FROM livro_inventario_dime WHERE mesano_ref = '209107'"))

            ' A column left NULL loads as zero, and the boxes after it are still filled.
            Sql("UPDATE livro_inventario_dime SET grupo80_estoque_final = NULL WHERE mesano_ref = '209107'")
            Dim carregado = "", limpo = ""
            ' Opening the dialog again reloads the saved month, so the boxes show what the earlier
            ' save wrote.
            NoDialogo(Of Global.fiscal.NET.frmCadastroDimeLivroInventario)(dime, Sub(inv)
                                                                                     carregado = inv.txtGrupo80_EstoqueIni.Text & "|" & inv.txtGrupo80_EstoqueFin.Text & "|" & inv.txtGrupo84_ProLabore.Text
                                                                                     inv.btLimpar.PerformClick()
                                                                                     limpo = inv.txtGrupo80_EstoqueIni.Text
                                                                                 End Sub)
            ResponderMensagens(Sub() dime.btGrupoInventario.PerformClick())
            ' Loaded values come back with dot decimals, and the NULL estoque final shows as 0.00.
            Assert.Equal("1234.56|0.00|300.00", carregado)
            ' btLimpar resets a box to "0,00"; the dialog is then closed without saving.
            Assert.Equal("0,00", limpo)

            ResponderMensagens(Sub() dime.btGerar.PerformClick())
            Dim linhas = IO.File.ReadAllLines(Arquivo)
            ' The stored 1234,56 reaches the file as 123456 cents, and the pro-labore 300,00 as
            ' 30000.
            Assert.Contains("8080010" & "123456".PadLeft(17, "0"c), linhas)
            Assert.Contains("8484411" & "30000".PadLeft(17, "0"c), linhas)
            dime.Close()
        Finally
            Limpar()
        End Try
    End Sub

    <Fact>
    Public Sub RelatorioDimeMostraEntradasESaidasDoMes()
        ' The report is selected by month alone, so the returned company id is not needed.
        Arrumar()
        Try
            Dim principal = AbrirJanelaPrincipal()
            ResponderMensagens(Sub() principal.RelatórioToolStripMenuItem2.PerformClick())
            Dim rel = Aberto(Of Global.fiscal.NET.FrmRelatorioDime)(principal)
            ' Printing without a month must be refused before any report opens.
            Assert.Contains(ResponderMensagens(Sub() rel.btImprimir.PerformClick()), Function(m) m.Contains("Mês/Ano é obrigatório"))
            rel.txtMesAno.Text = "072091"
            ResponderMensagens(Sub() rel.btImprimir.PerformClick())
            Dim relatorio = Aberto(Of Apoio.UI.frmRelatorio)(rel)
            Dim dados = CType(relatorio.cryRpt.DataSource, DataTable)
            Dim entrada = dados.Select("tipo = 1").Single()
            Assert.StartsWith("1102 - ", entrada("naturezaEntrada").ToString())
            ' 150,25 is the sum of the purchase's 100,00 exempt and 50,25 other.
            Assert.Equal(150.25, entrada("valorContabilEntrada"))
            Assert.Equal(100.0, entrada("icmsIsentosEntrada"))
            Dim saida = dados.Select("tipo = 2").Single()
            Assert.StartsWith("5102 - ", saida("naturezaSaida").ToString())
            ' The tax comes from resumo_cfop's imposto of 170 for CFOP 5102.
            Assert.Equal(170.0, saida("valorICMSSaida"))
            Assert.Equal("Empresa DimeTests", saida("razaoEmp"))
            Assert.Equal("7", saida("qtdeTrab"))
            ' The sale's valor contábil of 1000 also appears in the first page's subreport data.
            Dim pagina1 = CType(relatorio.cryRpt.Subreports("RelDemonstrativoDime_Pag1.rpt").DataSource, DataTable)
            Assert.Equal(1000.0, pagina1.Rows.Cast(Of DataRow).Single()("valorContabilSaida"))
            relatorio.Close()
            rel.Close()
        Finally
            Limpar()
        End Try
    End Sub

    <Fact>
    Public Sub Registro46GravaCarregaEExigeMesAno()
        Limpar()
        Try
            Dim principal = AbrirJanelaPrincipal()
            ResponderMensagens(Sub() principal.CofiguraçãoRegistro46ToolStripMenuItem.PerformClick())
            Dim reg = Aberto(Of Global.fiscal.NET.FrmCadastroDimeRegimeEspecial46)(principal)
            Assert.Contains(ResponderMensagens(Sub() reg.btSalvar.PerformClick()), Function(m) m.Contains("Mês/Ano é obrigatório"))
            reg.txtMesAno.Text = "082091"
            reg.txtIdentificacaoRegime.Text = "555"
            reg.txtValor.Text = "12,34"
            Assert.Contains(ResponderMensagens(Sub() reg.btSalvar.PerformClick()), Function(m) m.Contains("incluído com sucesso"))
            ' "12,34" typed is stored as 12.34 under ano_mes 209108.
            Assert.Equal(12.34D, Sql("SELECT valor FROM regime_especial_dime WHERE ano_mes = 209108"))
            ' Saved again after an edit: the record just inserted is updated.
            reg.txtIdentificacaoRegime2.Text = "777"
            Assert.Contains(ResponderMensagens(Sub() reg.btSalvar.PerformClick()), Function(m) m.Contains("incluído com sucesso"))
            ' GROUP_CONCAT joins the month's rows with commas, so a second inserted row holding a
            ' value would show up next to 777.
            Assert.Equal("777", Sql("SELECT GROUP_CONCAT(identificacao_regime_especial2) FROM regime_especial_dime WHERE ano_mes = 209108"))

            ' btNovo clears the form, so the values asserted next must come from Localizar.
            reg.btNovo.PerformClick()
            ' Reloads the record by its ano_mes key, which is shown back as "082091".
            reg.Localizar(209108)
            Assert.Equal("082091", reg.txtMesAno.Text)
            Assert.Equal("555", reg.txtIdentificacaoRegime.Text)
            Assert.Equal("12,34", reg.txtValor.Text)
            reg.btFechar.PerformClick()
        Finally
            Limpar()
        End Try
    End Sub

    ''' <summary>Runs acao inside the modal loop the next dialog opens, then closes that dialog.</summary>
    Private Sub NoDialogo(Of T As Form)(ByVal dono As Form, ByVal acao As Action(Of T))
        ' BeginInvoke queues the lambda on the UI thread. It runs once a message loop pumps, which
        ' is the modal loop of the dialog opened after this call.
        dono.BeginInvoke(Sub()
                             ' A message box the dialog's Load opened is answered first.
                             If Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name.Contains("MessageBox")) Then
                                 ' If a message box is still open, the check is retried after 200
                                 ' ms through a new NoDialogo call, until only the dialog remains.
                                 Dim espera As New Timer With {.Interval = 200, .Enabled = True}
                                 AddHandler espera.Tick, Sub()
                                                             espera.Stop()
                                                             NoDialogo(dono, acao)
                                                         End Sub
                                 Return
                             End If
                             Dim dlg = Application.OpenForms.OfType(Of T)().Last()
                             Try
                                 acao(dlg)
                             Finally
                                 ' Closing in Finally ends the modal loop even if acao throws, so
                                 ' the click that opened the dialog returns instead of hanging the
                                 ' test.
                                 dlg.Close()
                             End Try
                         End Sub)
    End Sub
End Class
