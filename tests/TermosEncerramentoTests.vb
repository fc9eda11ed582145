' The five closing terms (Escrita Fiscal › Livros): each is configured, saved, found again and printed from the main
' window through their menu items.
' Every term row of these tests carries book number 98701; the accountant is a row of their own.
Public Class TermosEncerramentoTests
    Implements IDisposable

    Private Const Contador As String = "Contador dos Termos 98701"
    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test gets a fresh accountant row. Any
    ''' leftover row with this name is deleted first, then the new row's id is kept for the filters
    ''' and cleanup. The field sits above the main window, so the accountant exists before any term
    ''' form opens and fills its accountant list.
    ''' </summary>
    Private ReadOnly idContador As Object = Sql("DELETE FROM contador WHERE nome = @p0; INSERT INTO contador (nome, cpf) VALUES (@p0, '98701987010'); SELECT LAST_INSERT_ID()", Contador)
    ''' <summary>
    ''' Each test opens its own main window. Dispose closes it after the test.
    ''' </summary>
    Private ReadOnly main As Global.fiscal.NET.frmPrincipal = AbrirJanelaPrincipal()

    Private Shared Function AbrirJanelaPrincipal() As Global.fiscal.NET.frmPrincipal
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ' Show runs inside ResponderMensagens, so any message box raised while the window opens is
        ' handled there.
        ResponderMensagens(Sub() frm.Show())
        Return frm
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Close()
        ' The term rows go before the accountant row they point to through id_contador. Filtering
        ' on book 98701 also removes terms that the forms saved, not just the ones the tests
        ' inserted.
        Sql("DELETE FROM termo_encerramento WHERE livro = 98701; DELETE FROM contador WHERE id = @p0", idContador)
    End Sub

    <Fact>
    Public Sub TermoDoLivroDeServico()
        ResponderMensagens(Sub() main.EncerramentoDoServiçoToolStripMenuItem.PerformClick())
        ConfigurarSalvarLocalizarImprimir("Servico")
    End Sub

    <Fact>
    Public Sub TermoDoLivroDeEntrada()
        ResponderMensagens(Sub() main.TermoDeEncerramentoDoLivroDeEntradaToolStripMenuItem.PerformClick())
        ConfigurarSalvarLocalizarImprimir("Entrada")
    End Sub

    <Fact>
    Public Sub TermoDoLivroDeSaida()
        ResponderMensagens(Sub() main.TermoDeEncerramentoDoLivroDeSaídasToolStripMenuItem.PerformClick())
        ConfigurarSalvarLocalizarImprimir("Saida")
    End Sub

    <Fact>
    Public Sub TermoDoLivroDeApuracaoDoICMS()
        ResponderMensagens(Sub() main.TermoDeEncerramentoDoLivroDeApuraçãoDoICMSToolStripMenuItem.PerformClick())
        ConfigurarSalvarLocalizarImprimir("ApuracaoICMS")
    End Sub

    <Fact>
    Public Sub TermoDoInventario()
        ResponderMensagens(Sub() main.TermoDeEncerramentoDoInventárioToolStripMenuItem.PerformClick())
        ConfigurarSalvarLocalizarImprimir("Inventario")
    End Sub

    <Fact>
    Public Sub FolhaFinalMenorQueAInicialNaoSalva()
        Dim frm = Abrir(Of Global.fiscal.NET.FrmConfigEncerramentoSaida)(main.TermoDeEncerramentoDoLivroDeSaídasToolStripMenuItem)
        ' Page 10 to page 5 ends before it starts, so saving must be refused. The count of zero
        ' shows that nothing reached the table.
        Preencher(frm, 10, 5)
        Dim mensagens = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        Assert.Contains(mensagens, Function(m) m.Contains("folha final"))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM termo_encerramento WHERE livro = 98701"))
    End Sub

    <Fact>
    Public Sub TermoDeUmLivroNaoAbreNoTermoDeOutro()
        ' The term is stored as a Servico book and then looked up by its id from the Entrada form.
        ' The empty fields show that the Entrada form loads no term of another book type.
        Dim id = Sql("INSERT INTO termo_encerramento SET tipo_livro = 'Servico', livro = 98701, folha_inicial = 1, folha_final = 9, " &
                     "data_inicial = '2024-01-01', data_final = '2024-12-31'; SELECT LAST_INSERT_ID()")
        Dim frm = Abrir(Of Global.fiscal.NET.FrmConfigEncerramentoEntrada)(main.TermoDeEncerramentoDoLivroDeEntradaToolStripMenuItem)
        frm.txtCodigo.Text = id.ToString()
        Teclar(frm.txtCodigo, Keys.Enter)
        Assert.Equal("", frm.txtLivro.Text)
        Assert.Equal("", frm.txtCodigoPrincipal.Text)
    End Sub

    <Fact>
    Public Sub TermoLocalizadoEAlteradoNaoGanhaOutraLinha()
        ' The term starts at final page 9 and is changed to 80 after the lookup. One row holding
        ' 80 means the save updated the existing row instead of inserting a new one.
        Dim id = Sql("INSERT INTO termo_encerramento SET tipo_livro = 'Inventario', livro = 98701, folha_inicial = 1, folha_final = 9, " &
                     "data_inicial = '2024-01-01', data_final = '2024-12-31', id_contador = @p0; SELECT LAST_INSERT_ID()", idContador)
        Dim frm = Abrir(Of Global.fiscal.NET.FrmConfigEncerramentoInventario)(main.TermoDeEncerramentoDoInventárioToolStripMenuItem)
        frm.txtCodigo.Text = id.ToString()
        Teclar(frm.txtCodigo, Keys.Enter)
        frm.txtFolhaFinal.Text = "80"
        ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM termo_encerramento WHERE livro = 98701"))
        Assert.Equal(80, Sql("SELECT folha_final FROM termo_encerramento WHERE id = @p0", id))
    End Sub

    <Fact>
    Public Sub ImprimirSemTermoSalvoAvisaENaoAbreORelatorio()
        ' The form is fresh, with no term saved or located before printing.
        Dim frm = Abrir(Of Global.fiscal.NET.FrmConfigEncerramentoApuracaoICMS1)(main.TermoDeEncerramentoDoLivroDeApuraçãoDoICMSToolStripMenuItem)
        Dim mensagens = ResponderMensagens(Sub() frm.btImprimir.PerformClick())
        Assert.Contains(mensagens, Function(m) m.Contains("Salve ou localize um termo"))
        ' No owned form means the report window never opened.
        Assert.Empty(frm.OwnedForms)
    End Sub

    ''' <summary>Clicks the menu item and returns the term form it opened.</summary>
    Private Function Abrir(Of T As Form)(ByVal item As ToolStripMenuItem) As T
        ResponderMensagens(Sub() item.PerformClick())
        ' Single fails unless the click opened exactly one form of type T.
        Return main.OwnedForms.OfType(Of T).Single()
    End Function

    ''' <summary>Drives the term form the test opened: fills and saves a term, finds it again by its code and prints it.</summary>
    Private Sub ConfigurarSalvarLocalizarImprimir(ByVal tipoLivro As String)
        Dim frm = main.OwnedForms.OfType(Of Global.fiscal.NET.FrmConfigEncerramentoServico).Single()
        ' Pages 2 to 50 are the values that the query and the report checks below look for.
        Preencher(frm, 2, 50)
        Assert.Contains(ResponderMensagens(Sub() frm.btSalvar.PerformClick()), Function(m) m.Contains("salvo com sucesso"))
        ' The query filters on the test's book type, pages, end date and accountant. It finds a
        ' row only if the form stored the type belonging to the menu item that opened it.
        Dim id = Sql("SELECT id FROM termo_encerramento WHERE livro = 98701 AND tipo_livro = @p0 AND folha_inicial = 2 AND folha_final = 50 " &
                     "AND data_final = '2024-12-31' AND id_contador = @p1", tipoLivro, idContador)
        Assert.NotNull(id)

        ' Novo is pressed before the lookup, so the values checked next come from loading the
        ' saved term.
        frm.btNovo.PerformClick()
        frm.txtCodigo.Text = id.ToString()
        ' Enter in the code box is what loads the term.
        Teclar(frm.txtCodigo, Keys.Enter)
        Assert.Equal("98701", frm.txtLivro.Text)
        Assert.Equal(Contador, frm.cmbContador.Text)

        frm.btImprimir.PerformClick()
        ' Printing opens the report window as a form owned by the term form.
        Dim relatorio = frm.OwnedForms.OfType(Of Apoio.UI.frmRelatorio).Single()
        ' For "ApuracaoICMS" the report file must end in "RelEncerramentoApuracaoICMS.rpt".
        Assert.EndsWith("RelEncerramento" & tipoLivro & ".rpt", relatorio.cryRpt.FileName)
        ' The report's data must be a DataTable with exactly one row, the saved term.
        Dim linha = DirectCast(relatorio.cryRpt.DataSource, System.Data.DataTable).Rows.Cast(Of System.Data.DataRow).Single()
        Assert.Equal(98701, linha("livro"))
        Assert.Equal(50, linha("folha_final"))
        Assert.Equal(Contador, linha("contador"))
    End Sub

    Private Sub Preencher(ByVal frm As FrmConfigEncerramentoServico, ByVal folhaInicial As Integer, ByVal folhaFinal As Integer)
        frm.txtLivro.Text = "98701"
        frm.txtFolhaInicial.Text = folhaInicial.ToString()
        frm.txtFolhaFinal.Text = folhaFinal.ToString()
        frm.dtpDataInicial.Value = New Date(2024, 1, 1)
        frm.dtpDataFinal.Value = New Date(2024, 12, 31)
        ' If the name is missing from the list, FindStringExact returns -1, which leaves nothing
        ' selected.
        frm.cmbContador.SelectedIndex = frm.cmbContador.FindStringExact(Contador)
    End Sub

    ''' <summary>A key pressed in a box, as the form's KeyDown handler receives it.</summary>
    Private Shared Sub Teclar(ByVal caixa As Control, ByVal tecla As Keys)
        ' OnKeyDown is protected, so it is reached through reflection. It raises the box's KeyDown
        ' event just as a real key press would.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caixa, {New KeyEventArgs(tecla)})
    End Sub
End Class
