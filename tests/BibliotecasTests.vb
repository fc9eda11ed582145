' The replacements of the outside libraries (stubs/), tested through the program's own use of them.
Imports Modulos

Public Class BibliotecasTests

    <Fact>
    Public Sub RecordsetSegueAsRegrasDoADO()
        Dim rs As New ADODB.Recordset
        ' The UNION yields two rows, and the first has a NULL descricao and mixed-case aliases, so
        ' the asserts below check the open state, the count and field lookup by name through
        ' Fields, the default indexer and the ! operator.
        Assert.True(classMySQL.Consultar("SELECT 1 AS Id, NULL AS descricao, 'x' AS Nome UNION SELECT 2, 'b', 'y'", rs, True, True))
        Assert.Equal(ADODB.ObjectStateEnum.adStateOpen, CType(rs.State, ADODB.ObjectStateEnum))
        Assert.Equal(2, rs.RecordCount)
        Assert.True(IsDBNull(rs.Fields("descricao").Value))
        ' "NOME" finds the column aliased "Nome", so the name lookup ignores case, as rs!id does
        ' for "Id".
        Assert.Equal("x", rs("NOME").Value)
        Assert.Equal(1, CInt(rs!id))
        ' From the first row, two moves go past the last of the two rows, so EOF is True.
        rs.MoveNext()
        rs.MoveNext()
        Assert.True(rs.EOF)
        ' Once past EOF, both another move and a field read must throw rather than return a value.
        Assert.ThrowsAny(Of Exception)(Sub() rs.MoveNext())
        Assert.ThrowsAny(Of Exception)(Function() rs.Fields("id").Value)
        rs.Close()
        Assert.Equal(ADODB.ObjectStateEnum.adStateClosed, CType(rs.State, ADODB.ObjectStateEnum))

        ' The code reuses one variable for the next query.
        Assert.True(classMySQL.Consultar("SELECT id FROM cfop WHERE id = -1", rs, True, True))
        ' No cfop has id -1, so the reused recordset is reopened empty: Consultar still returns
        ' True, RecordCount is 0 and EOF is already set.
        Assert.Equal(0, rs.RecordCount)
        Assert.True(rs.EOF)
    End Sub

    <Fact>
    Public Sub ConsultaComErroDevolveFalso()
        Dim rs As New ADODB.Recordset
        ' A missing table must make both calls return False; an exception escaping either one
        ' fails the test.
        Assert.False(classMySQL.Consultar("SELECT * FROM tabela_que_nao_existe", rs))
        Assert.False(classMySQL.Executar("UPDATE tabela_que_nao_existe SET a = 1"))
    End Sub

    <Fact>
    Public Sub TransacaoDesfeitaNaoGrava()
        ' A row left by an earlier run is removed first, so a count of 0 at the end can come only
        ' from the ROLLBACK.
        Sql("DELETE FROM cfop WHERE cfop = 9991")
        Assert.True(classMySQL.Executar("START TRANSACTION"))
        Assert.True(classMySQL.Executar("INSERT INTO cfop SET cfop = 9991, descricao = 'transação desfeita'", True, True, 0))
        Assert.True(classMySQL.Executar("ROLLBACK"))
        ' The count is 0 only if the three Executar calls run in one session, so the insert is
        ' undone.
        Assert.Equal(0L, Convert.ToInt64(Sql("SELECT COUNT(*) FROM cfop WHERE cfop = 9991")))
    End Sub

    <Fact>
    Public Sub ConfiguracaoGravadaELida()
        Sql("DELETE FROM configuracoes WHERE nome = 'teste.configuracao'")
        ' With the name deleted, getConfig returns the default it was given.
        Assert.Equal("padrão", ModPrincipal.getConfig("teste.configuracao", "padrão"))
        classPrincipal.SetConfig("teste.configuracao", "String", "1", "Configuração de teste", "", 0, "", "")
        ' The second call passes an empty description, and the check below shows the stored
        ' description is kept while the value becomes "2".
        classPrincipal.SetConfig("teste.configuracao", "String", "2", "", "", 0, "", "")
        Assert.Equal("2", ModPrincipal.getConfig("teste.configuracao", ""))
        Assert.Equal("Configuração de teste", Sql("SELECT descricao FROM configuracoes WHERE nome = 'teste.configuracao'"))
        Sql("DELETE FROM configuracoes WHERE nome = 'teste.configuracao'")
    End Sub

    <Fact>
    Public Sub FormularioFiltraTeclasELimpaCampos()
        Dim frm As New Global.fiscal.NET.FrmCadastroCFOP
        frm.Show()
        Dim tecla As New KeyPressEventArgs("a"c)
        ' A letter in the code box is swallowed (KeyChar set to ChrW(0)), while a digit passes
        ' unchanged.
        Invocar(frm, "txtCodigo_KeyPress", frm.txtCodigo, tecla)
        Assert.Equal(ChrW(0), tecla.KeyChar)
        tecla = New KeyPressEventArgs("7"c)
        Invocar(frm, "txtCodigo_KeyPress", frm.txtCodigo, tecla)
        Assert.Equal("7"c, tecla.KeyChar)

        frm.txtCodigo.Text = "12"
        frm.txtDescricao.Text = "algo"
        classPrincipal.LimparForm(frm)
        Assert.Equal("", frm.txtCodigo.Text)
        Assert.Equal("", frm.txtDescricao.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub PesquisaListaFiltraEPreencheOFormulario()
        Sql("DELETE FROM cfop WHERE cfop IN (9981, 9982)")
        Sql("INSERT INTO cfop (cfop, descricao) VALUES (9981, 'Pesquisa alfa'), (9982, 'Pesquisa beta')")
        ' The id is read back after the insert, because only cfop and descricao were given.
        Dim id = Convert.ToInt32(Sql("SELECT id FROM cfop WHERE cfop = 9982"))
        Try
            Dim frm As New Global.fiscal.NET.FrmCadastroCFOP
            frm.Show()
            frm.btPesquisar.PerformClick()
            Application.DoEvents()
            ' Single fails unless the click left exactly one search window owned by the form.
            Dim pesquisa = frm.OwnedForms.OfType(Of Apoio.UI.frmPesquisaSimples).Single()
            ' Controles walks nested containers, so the list is found wherever it sits in the
            ' search window.
            Dim lista = Controles(pesquisa).OfType(Of ListView).Single()
            Assert.True(lista.Items.Count >= 2)

            Controles(pesquisa).OfType(Of ComboBox).Single().SelectedIndex = 2  ' Descrição
            Controles(pesquisa).OfType(Of TextBox).Single().Text = "Pesquisa beta"
            Assert.Equal(1, lista.Items.Count)

            ' Enter on the search window takes the one listed row into the form: CFOP, description
            ' and its id in txtCodigoPrincipal.
            Invocar(pesquisa, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("9982", frm.txtCFOP.Text)
            Assert.Equal("Pesquisa beta", frm.txtDescricao.Text)
            Assert.Equal(id.ToString(), frm.txtCodigoPrincipal.Text)
            frm.Close()
        Finally
            ' Runs even when an assert fails, so the two test rows never stay behind.
            Sql("DELETE FROM cfop WHERE cfop IN (9981, 9982)")
        End Try
    End Sub

    ''' <summary>Calls a method of a form that is not public (an event handler), as the event would.</summary>
    Private Sub Invocar(ByVal alvo As Object, ByVal metodo As String, ParamArray argumentos As Object())
        ' NonPublic Or Instance lets GetMethod reach protected or private handlers; the arguments
        ' go in the order the handler declares (sender, event args).
        alvo.GetType().GetMethod(metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(alvo, argumentos)
    End Sub

    ''' <summary>
    ''' Depth first, each control before its children: a form holding a panel with a text box yields
    ''' the panel, then the text box.
    ''' </summary>
    Private Iterator Function Controles(ByVal pai As Control) As IEnumerable(Of Control)
        For Each c As Control In pai.Controls
            Yield c
            For Each filho In Controles(c)
                Yield filho
            Next
        Next
    End Function
End Class
