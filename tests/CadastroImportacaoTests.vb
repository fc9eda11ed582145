' Tests of the imports of the auxiliary registers: the menu item, the form's Importar, a text file of our own
' in the layout the form reads, answered in the file dialog, and the table after. Each import replaces its whole table,
' so the table's rows are kept in a copy table first and put back after (also after a run that was killed).
Imports fiscal.NET

Public Class CadastroImportacaoTests

    Private Function AbrirPeloMenu(Of T As Form)(ByVal principal As frmPrincipal, ByVal item As ToolStripMenuItem) As T
        Dim visivel = item.Available
        item.Available = True
        item.PerformClick()
        item.Available = visivel
        Application.DoEvents()
        Return principal.OwnedForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Opens the form from the menu, clicks its Importar (a hidden one only for the click), gives the dialog a file with
    ''' linhas (none: the dialog is cancelled) and returns the table's rows as "col1|col2|…" ordered by id, read with colunas; the table is put back after.</summary>
    Private Function Importar(Of T As Form)(ByVal item As Func(Of frmPrincipal, ToolStripMenuItem), ByVal botao As Func(Of T, ToolStripItem),
                                            ByVal tabela As String, ByVal colunas As String, ByVal ParamArray linhas As String()) As List(Of String)
        Dim copia = "importacaotests_copia_" & tabela
        If CLng(Sql("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = 'fiscal' AND table_name = @p0", copia)) = 0 Then
            Sql("CREATE TABLE " & copia & " LIKE " & tabela)
            Sql("INSERT INTO " & copia & " SELECT * FROM " & tabela)
        End If
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "CadastroImportacaoTests-" & tabela & ".txt")
        IO.File.WriteAllText(arquivo, String.Join(vbCrLf, linhas) & vbCrLf, New Text.UTF8Encoding(False))
        Dim principal = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        Try
            ResponderMensagens(Sub() principal.Show())
            Dim frm = AbrirPeloMenu(Of T)(principal, item(principal))
            Dim botaoImportar = botao(frm)
            Dim visivel = botaoImportar.Available
            botaoImportar.Available = True
            Dim mensagens = If(linhas.Length > 0, NotaTests.ResponderArquivo(arquivo, Sub() botaoImportar.PerformClick()), Cancelar(Sub() botaoImportar.PerformClick()))
            botaoImportar.Available = visivel
            If linhas.Length > 0 Then
                Assert.Contains("Importação: Importação realizada com sucesso.", mensagens)
            Else
                Assert.DoesNotContain("Importação: Importação realizada com sucesso.", mensagens)
            End If
            Assert.True(frm.Enabled)
            Return CStr(Sql("SELECT GROUP_CONCAT(CONCAT_WS('|', " & colunas & ") ORDER BY id SEPARATOR '/') FROM " & tabela)).Split("/"c).ToList()
        Finally
            principal.Close()
            IO.File.Delete(arquivo)
            Sql("DELETE FROM " & tabela)
            Sql("INSERT INTO " & tabela & " SELECT * FROM " & copia)
            Sql("DROP TABLE " & copia)
        End Try
    End Function

    ''' <summary>Answers the file dialog that acao opens with its Cancel button; message boxes are answered too.</summary>
    Private Function Cancelar(ByVal acao As Action) As List(Of String)
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   Dim dialogo = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.GetType().Name = "DialogForm")
                                   If dialogo Is Nothing Then Exit Sub
                                   timer.Stop()
                                   dialogo.CancelButton.PerformClick()
                               End Sub
        timer.Start()
        Try
            Return ResponderMensagens(acao)
        Finally
            timer.Stop()
        End Try
    End Function

    <Fact>
    Public Sub ImportaCategorias()
        ' Two lines a record: the id in the first 4 characters of the first, the description from character 8 of the second.
        Assert.Equal({"7|Categoria Importada", "12|Categoria D'água"},
                     Importar(Of frmCadastroCategoria)(Function(p) p.CategoriaToolStripMenuItem, Function(f) f.btImportar, "categoria", "id, descricao",
                                                       "0007", "       Categoria Importada", "0012", "       Categoria D'água"))
    End Sub

    <Fact>
    Public Sub ImportaCFOP()
        ' One line a record: the CFOP in columns 1-4, the description after; the id is the line's number; a blank line ends it.
        Assert.Equal({"1|5102|Venda importada", "2|6102|Venda fora do estado"},
                     Importar(Of FrmCadastroCFOP)(Function(p) p.CFOPToolStripMenuItem, Function(f) f.btImportar, "cfop", "id, cfop, descricao",
                                                  "5102Venda importada", "6102Venda fora do estado", "", "1102Depois da linha em branco"))
    End Sub

    <Fact>
    Public Sub ImportaTransacoes()
        ' Columns 1-4 the id, 5-10 the active flag, 11 on the description.
        Assert.Equal({"12|1|Venda importada", "13|0|Compra \ inativa"},
                     Importar(Of FrmTransacao)(Function(p) p.TransaçãoToolStripMenuItem, Function(f) f.btImportar, "transacao", "id, ativo, descricao",
                                               "0012000001Venda importada", "0013000000Compra \ inativa"))
    End Sub

    <Fact>
    Public Sub ImportaUnidades()
        ' Columns 1-4 the id, 5-10 the unit (a number), 11 on the description.
        Assert.Equal({"12|3|Caixa", "14|10|Pacote"},
                     Importar(Of FrmUnidade)(Function(p) p.UnidadeToolStripMenuItem, Function(f) f.btImportar, "unidade", "id, unidade, descricao",
                                             "0012     3Caixa", "0014000010Pacote"))
    End Sub

    <Fact>
    Public Sub ImportaFornecedores()
        ' Columns 1-4 the id, 5-10 the sigla (a number), 11 on the razão social.
        Assert.Equal({"42|123|Fornecedor Importado Ltda"},
                     Importar(Of frmFornecedor)(Function(p) p.FornecedorToolStripMenuItem, Function(f) f.btImportar, "fornecedor", "id, sigla, razao_social",
                                                "0042000123Fornecedor Importado Ltda"))
    End Sub

    <Fact>
    Public Sub CFOPImportacaoCanceladaDepoisDeOutraMantemATabela()
        ' A second import in the same window whose dialog is cancelled reads no file: not even the first one, changed since.
        Dim copia = "importacaotests_copia_cfop"
        If CLng(Sql("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = 'fiscal' AND table_name = @p0", copia)) = 0 Then
            Sql("CREATE TABLE " & copia & " LIKE cfop")
            Sql("INSERT INTO " & copia & " SELECT * FROM cfop")
        End If
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "CadastroImportacaoTests-cfop-cancelada.txt")
        IO.File.WriteAllText(arquivo, "5102Venda importada" & vbCrLf, New Text.UTF8Encoding(False))
        Dim principal = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        Try
            ResponderMensagens(Sub() principal.Show())
            Dim frm = AbrirPeloMenu(Of FrmCadastroCFOP)(principal, principal.CFOPToolStripMenuItem)
            Dim visivel = frm.btImportar.Available
            frm.btImportar.Available = True
            Assert.Contains("Importação: Importação realizada com sucesso.", NotaTests.ResponderArquivo(arquivo, Sub() frm.btImportar.PerformClick()))
            IO.File.WriteAllText(arquivo, "6102Venda fora do estado" & vbCrLf, New Text.UTF8Encoding(False))
            Cancelar(Sub() frm.btImportar.PerformClick())
            frm.btImportar.Available = visivel
            Assert.True(frm.Enabled)
            Assert.Equal("1|5102|Venda importada", CStr(Sql("SELECT GROUP_CONCAT(CONCAT_WS('|', id, cfop, descricao) ORDER BY id SEPARATOR '/') FROM cfop")))
        Finally
            principal.Close()
            IO.File.Delete(arquivo)
            Sql("DELETE FROM cfop")
            Sql("INSERT INTO cfop SELECT * FROM " & copia)
            Sql("DROP TABLE " & copia)
        End Try
    End Sub

    <Fact>
    Public Sub UnidadesComLinhaNaoNumericaMantemATabela()
        ' The second line's unit field is not a number: the import stops with a message, the form is usable again and
        ' the table keeps the rows it had, without those of the file.
        Sql("DELETE FROM unidade WHERE id = 9876")
        Sql("INSERT INTO unidade SET id = 9876, unidade = 'IMP', descricao = 'Unidade ImportacaoTests'")
        Dim tabela = "SELECT GROUP_CONCAT(CONCAT_WS('|', id, unidade, descricao) ORDER BY id SEPARATOR '/') FROM unidade"
        Dim antes = Sql(tabela)
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "CadastroImportacaoTests-unidade-invalida.txt")
        IO.File.WriteAllText(arquivo, "0012     3Caixa" & vbCrLf & "0014   abcPacote" & vbCrLf, New Text.UTF8Encoding(False))
        Dim principal = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        Try
            ResponderMensagens(Sub() principal.Show())
            Dim frm = AbrirPeloMenu(Of FrmUnidade)(principal, principal.UnidadeToolStripMenuItem)
            Dim visivel = frm.btImportar.Available
            frm.btImportar.Available = True
            Dim mensagens = NotaTests.ResponderArquivo(arquivo, Sub() frm.btImportar.PerformClick())
            frm.btImportar.Available = visivel
            Assert.DoesNotContain("Importação: Importação realizada com sucesso.", mensagens)
            Assert.True(frm.Enabled)
            Assert.Equal(antes, Sql(tabela))
        Finally
            principal.Close()
            IO.File.Delete(arquivo)
            Sql("DELETE FROM unidade WHERE id = 9876")
        End Try
    End Sub

    <Fact>
    Public Sub ImportacaoCanceladaMantemATabela()
        Sql("DELETE FROM unidade WHERE id = 9876")
        Sql("INSERT INTO unidade SET id = 9876, unidade = 'IMP', descricao = 'Unidade ImportacaoTests'")
        Try
            Assert.Contains("9876|IMP|Unidade ImportacaoTests",
                            Importar(Of FrmUnidade)(Function(p) p.UnidadeToolStripMenuItem, Function(f) f.btImportar, "unidade", "id, unidade, descricao"))
        Finally
            Sql("DELETE FROM unidade WHERE id = 9876")
        End Try
    End Sub
End Class
