' Tests of the Geração - ECF Fiscal menu: the ECF book, the signatories and the Bloco C registers, driven from the main window.
Imports fiscal.NET

Public Class EcfTests

    ''' <summary>
    ''' Takes the application's default frmPrincipal instance, shows it, clicks the menu item the
    ''' selector picks from it, and returns the newest owned form of type T. principal is ByRef and
    ''' is set on the first line, so each test's Finally block can close the main window even when a
    ''' later step throws.
    ''' </summary>
    Private Function AbrirPeloMenu(Of T As Form)(ByVal item As Func(Of frmPrincipal, ToolStripMenuItem), ByRef principal As frmPrincipal) As T
        principal = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ' A ByRef parameter cannot be captured by a lambda in Visual Basic, so the two lambdas
        ' below use this local copy instead.
        Dim janela = principal
        ResponderMensagens(Sub() janela.Show())
        ResponderMensagens(Sub() item(janela).PerformClick())
        ' Processes pending window messages after the click and before the owned forms are
        ' searched for the new window.
        Application.DoEvents()
        ' Last takes the most recently added form of type T, in case one opened earlier is still
        ' in OwnedForms.
        Return principal.OwnedForms.OfType(Of T)().Last()
    End Function

    ''' <summary>
    ''' botao is Object, so PerformClick is late-bound and the helper takes any control or item with
    ''' that method, Button and ToolStripButton alike. It returns the list ResponderMensagens gives
    ''' for the click, which the tests match against caption-and-text strings such as "Salvo com
    ''' sucesso: ...".
    ''' </summary>
    Private Function Clicar(ByVal botao As Object) As List(Of String)
        Return ResponderMensagens(Sub() botao.PerformClick())
    End Function

    ''' <summary>Opens a search with its button and picks the row whose first column is id, as Enter does.</summary>
    Private Sub Escolher(ByVal frm As Form, ByVal botao As Object, ByVal id As Object)
        botao.PerformClick()
        ' The search button opens a frmPesquisaSimples owned by frm; Last picks the one just
        ' opened if an earlier search is still owned.
        Dim pesquisa = frm.OwnedForms.OfType(Of Apoio.UI.frmPesquisaSimples).Last()
        Application.DoEvents()
        ' Single throws unless there is exactly one ListView and exactly one row whose first
        ' column equals CStr(id). So id may be a Long read back by Sql or an Integer literal, and
        ' a missing or duplicated id fails the test here.
        pesquisa.Controls.OfType(Of ListView).Single().Items.Cast(Of ListViewItem).Single(Function(l) l.Text = CStr(id)).Selected = True
        ' OnKeyDown is protected, so it is reached through reflection; an Enter key event hands
        ' the selected row back to frm.
        pesquisa.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pesquisa, {New KeyEventArgs(Keys.Enter)})
    End Sub

    ''' <summary>
    ''' Empties every ECF register table outright but removes only fixture rows from the shared
    ''' tables, matched by the 'EcfTeste' name prefix or by the Bloco C ids 99821 and 99822. Every
    ''' test calls it first, so rows left by an aborted run cannot break counts such as COUNT(*) =
    ''' 1. Tests that write data call it again in Finally.
    ''' </summary>
    Private Sub Limpar()
        For Each tabela In {"0000", "0010", "0020", "0021", "0023", "0030", "0930"}
            Sql("DELETE FROM ecf_registro" & tabela)
        Next
        Sql("DELETE FROM cnae WHERE descricao LIKE 'EcfTeste%'")
        Sql("DELETE FROM natureza_juridica WHERE descricao LIKE 'EcfTeste%'")
        Sql("DELETE FROM bsmunicipio WHERE nome LIKE 'EcfTeste%'")
        Sql("DELETE FROM estado WHERE descricao LIKE 'EcfTeste%'")
        ' The prefix also catches the signatários 99811 and 99812 created through the form, whose
        ' names are 'EcfTeste ' followed by the code.
        Sql("DELETE FROM signatario WHERE nome LIKE 'EcfTeste%'")
        Sql("DELETE FROM ecf_bloco_c WHERE id IN (99821, 99822)")
    End Sub

    ''' <summary>
    ''' Walks the whole ECF book. It fills registers 0000, 0010, 0020, 0030 and 0930 through the
    ''' form and saves, then checks each table. It reopens the form to see the values reload, saves
    ''' again with the 0030 lookups cleared, and finally deletes everything.
    ''' </summary>
    <Fact>
    Public Sub LivroEcfSalvaRecarregaEExclui()
        Limpar()
        ' Seed rows carry the 'EcfTeste' prefix so Limpar can remove them; the signatário gets the
        ' fixed id 99801 so its search row can be matched by that id.
        Sql("INSERT INTO cnae SET codigo='6201501', descricao='EcfTeste cnae'")
        Sql("INSERT INTO natureza_juridica SET codigo='2062', descricao='EcfTeste natureza'")
        Sql("INSERT INTO estado SET codigo_estado=98, sigla='ZE', descricao='EcfTeste estado'")
        Sql("INSERT INTO bsmunicipio SET codIBGE=9899901, nome='EcfTeste cidade'")
        Sql("INSERT INTO signatario SET id=99801, nome='EcfTeste Signatário', cpf='12345678909', crc='SC1234', cod_assinante='900', qualificacao='Contador'")
        ' AbrirPeloMenu fills this on its first line, so Finally can close the main window after a
        ' failure further on.
        Dim principal As frmPrincipal = Nothing
        Try
            Dim frm = AbrirPeloMenu(Of FrmConfigucaoECF)(Function(p) p.MenuLivroECFToolStripMenuItem1, principal)
            frm.txtCodigoVersao.Text = "9"
            frm.cmbOptanteRefis.SelectedItem = "Sim"
            ' Index 4 is stored as tributacao_lucro = 5 and cboJaneiro index 2 as janeiro = 'B',
            ' as the register 0010 check and the reload confirm.
            frm.cboTributacaoLucro.SelectedIndex = 4
            frm.cboJaneiro.SelectedIndex = 2
            frm.cboAliquotaCSLL.SelectedItem = "15% - 16%"
            ' The register 0030 tab is selected before its search buttons are used, and again
            ' after the reload before its clear buttons.
            frm.gbImopstos.SelectedTab = frm.reg0030
            ' The cnae and natureza ids are generated by their inserts, so they are read back with
            ' Sql for Escolher to match; the IBGE search is matched by the city code itself.
            Escolher(frm, frm.btnPesqCnae, Sql("SELECT id FROM cnae WHERE descricao='EcfTeste cnae'"))
            Escolher(frm, frm.btPesNaturezaJuridica, Sql("SELECT id FROM natureza_juridica WHERE descricao='EcfTeste natureza'"))
            Escolher(frm, frm.btPesqIbge, 9899901)
            ' The seeded state has codigo_estado 98, the first two digits of the city's IBGE code
            ' 9899901, and picking the city is expected to fill in its sigla ZE.
            Assert.Equal("ZE", frm.txtSigla.Text)
            frm.gbImopstos.SelectedTab = frm.reg0930
            Escolher(frm, frm.btPesqSignatario, 99801)
            ' btAdd puts the chosen signatário into dgvSignatario; after the reload its crc is
            ' read from row 0 of that grid.
            frm.btAdd.PerformClick()
            Assert.Contains("Salvo com sucesso: Registro salvo com sucesso.", Clicar(frm.btSalvar))

            ' Registers 0000 and 0010 are expected under id 1. Register 0030 must hold the city,
            ' the state's sigla and the cnae's generated id, and 0930 copies crc, cod_assinante
            ' and qualificacao from signatário 99801.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM ecf_registro0000 WHERE id=1 AND cod_versao=9"))
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM ecf_registro0010 WHERE id=1 AND refis='S' AND tributacao_lucro=5 AND janeiro='B'"))
            Assert.Equal("15% - 16%", Sql("SELECT ind_aliq_csll FROM ecf_registro0020"))
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM ecf_registro0030 WHERE ibge=9899901 AND estado='ZE' AND cnae_fiscal=(SELECT id FROM cnae WHERE descricao='EcfTeste cnae')"))
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM ecf_registro0930 WHERE id_signatario=99801 AND crc='SC1234' AND cod_assinante='900' AND qualificacao='Contador'"))
            frm.Close()

            ' Reopening through the menu makes a new form load what was just saved; txtIdCnae then
            ' shows the cnae code 6201501, not its generated id.
            frm = AbrirPeloMenu(Of FrmConfigucaoECF)(Function(p) p.MenuLivroECFToolStripMenuItem1, principal)
            Assert.Equal("Sim", frm.cmbOptanteRefis.Text)
            Assert.Equal(4, frm.cboTributacaoLucro.SelectedIndex)
            Assert.Equal("B", Strings.Left(frm.cboJaneiro.Text, 1))
            Assert.Equal("15% - 16%", frm.cboAliquotaCSLL.Text)
            Assert.Equal("6201501", frm.txtIdCnae.Text)
            Assert.Equal("EcfTeste natureza", frm.txtNaturezaJuridica.Text)
            Assert.Equal("EcfTeste cidade", frm.txtMunicipio.Text)
            Assert.Equal("SC1234", frm.dgvSignatario.Rows(0).Cells("crc").Value)

            ' Cleared with their buttons, CNAE, natureza jurídica and IBGE are saved cleared.
            frm.gbImopstos.SelectedTab = frm.reg0030
            frm.btnLimparCnae.PerformClick() : frm.btLimparNaturezaJuridica.PerformClick() : frm.btLimpaIbge.PerformClick()
            Assert.Contains("Salvo com sucesso: Registro salvo com sucesso.", Clicar(frm.btSalvar))
            ' Clearing the IBGE lookup also empties the state, so all four columns must be NULL in
            ' the one 0030 row.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM ecf_registro0030 WHERE cnae_fiscal IS NULL AND natureza_juridia IS NULL AND ibge IS NULL AND estado IS NULL"))

            ' btExcluir removes the book from every register table the first save filled, which
            ' the loop checks one table at a time.
            Assert.Contains("Confirmação: Registro excluído com sucesso.", Clicar(frm.btExcluir))
            For Each tabela In {"0000", "0010", "0020", "0030", "0930"}
                Assert.Equal(0L, Sql("SELECT COUNT(*) FROM ecf_registro" & tabela))
            Next
        Finally
            ' Closing the main window also closes the forms it owns; Limpar then removes the
            ' seeded and saved rows.
            principal.Close()
            Limpar()
        End Try
    End Sub

    ''' <summary>
    ''' With empty tables, adding to the 0930 grid without choosing a signatário and deleting with
    ''' nothing saved must each show a message and leave the grid empty.
    ''' </summary>
    <Fact>
    Public Sub LivroEcfSemSignatarioOuSemRegistroAvisa()
        Limpar()
        Dim principal As frmPrincipal = Nothing
        Try
            Dim frm = AbrirPeloMenu(Of FrmConfigucaoECF)(Function(p) p.MenuLivroECFToolStripMenuItem1, principal)
            frm.gbImopstos.SelectedTab = frm.reg0930
            Assert.Contains("Informação requerida: É necessário informar um signatário.", Clicar(frm.btAdd))
            Assert.Equal(0, frm.dgvSignatario.Rows.Count)
            Assert.Contains("Informação requerida: Não existe registro para excluir.", Clicar(frm.btExcluir))
        Finally
            principal.Close()
        End Try
    End Sub

    ''' <summary>A second save updates registers left empty, and register 0010 keeps id 1 whatever signer code is typed.</summary>
    <Fact>
    Public Sub LivroEcfSalvoDuasVezesComRegistrosVazios()
        Limpar()
        Dim principal As frmPrincipal = Nothing
        Try
            Dim frm = AbrirPeloMenu(Of FrmConfigucaoECF)(Function(p) p.MenuLivroECFToolStripMenuItem1, principal)
            ' The signer code 900 is typed into txtCodigo, yet the first save still gives the book
            ' id 1, shown in txtCodigoPrincipal and used as register 0010's id.
            frm.txtCodigo.Text = "900"
            Assert.Contains("Salvo com sucesso: Registro salvo com sucesso.", Clicar(frm.btSalvar))
            Assert.Equal("1", frm.txtCodigoPrincipal.Text)
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM ecf_registro0010 WHERE id=1"))
            ' Changing only the version and saving again must update the existing register 0000
            ' row in place.
            frm.txtCodigoVersao.Text = "10"
            Assert.Contains("Salvo com sucesso: Registro salvo com sucesso.", Clicar(frm.btSalvar))
            Assert.Equal(10, Sql("SELECT cod_versao FROM ecf_registro0000 WHERE id=1"))
        Finally
            principal.Close()
            Limpar()
        End Try
    End Sub

    ''' <summary>
    ''' Covers the signatário form. A save without a name is refused and two records are created.
    ''' One of them is found through the search, changed and deleted, while the other stays.
    ''' </summary>
    <Fact>
    Public Sub SignatarioCadastradoPesquisadoAlteradoEExcluido()
        Limpar()
        Dim principal As frmPrincipal = Nothing
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroSignatario)(Function(p) p.MenuCadastroSignatarioToolStripMenuItem, principal)
            frm.txtCodigo.Text = "99811"
            Assert.Contains("Fiscal.Net: Nome obrigatório.", Clicar(frm.btSalvar))
            ' btNovo clears the form before each record, so the second save creates 99812 instead
            ' of editing 99811; both share one CPF and must both save.
            For Each codigo In {"99811", "99812"}
                frm.btNovo.PerformClick()
                frm.txtCodigo.Text = codigo
                frm.txtNome.Text = "EcfTeste " & codigo
                frm.txtCPF.Text = "12345678909"
                frm.txtCRC.Text = "SC" & codigo
                Assert.Contains("Salvo com sucesso: Signatário salvo com sucesso.", Clicar(frm.btSalvar))
            Next
            ' btNovo before the search leaves the form empty, so the crc shown afterwards can only
            ' come from loading 99811.
            frm.btNovo.PerformClick()
            Escolher(frm, frm.btPesquisar, 99811)
            Assert.Equal("SC99811", frm.txtCRC.Text)
            frm.txtQualificacao.Text = "Diretor"
            Clicar(frm.btSalvar)
            Assert.Equal("Diretor", Sql("SELECT qualificacao FROM signatario WHERE id=99811"))
            ' The delete acts on the loaded record 99811 alone, which is why 99812 must still be
            ' found.
            Clicar(frm.btExcluir)
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM signatario WHERE id=99811"))
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM signatario WHERE id=99812"))
        Finally
            principal.Close()
            Limpar()
        End Try
    End Sub

    ''' <summary>
    ''' Same cycle for the Bloco C form, with the description as the required field and ids 99821
    ''' and 99822, which Limpar removes by id.
    ''' </summary>
    <Fact>
    Public Sub BlocoCCadastradoPesquisadoAlteradoEExcluido()
        Limpar()
        Dim principal As frmPrincipal = Nothing
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroBlocoC)(Function(p) p.CadastroBlocoCToolStripMenuItem, principal)
            frm.txtCodigo.Text = "99821"
            Assert.Contains("Fiscal.Net: Descrição obrigatória.", Clicar(frm.btSalvar))
            For Each codigo In {"99821", "99822"}
                frm.btNovo.PerformClick()
                frm.txtCodigo.Text = codigo
                frm.txtDescricao.Text = "EcfTeste " & codigo
                Assert.Contains("Salvo com sucesso: Registro do Bloco C salvo com sucesso.", Clicar(frm.btSalvar))
            Next
            frm.btNovo.PerformClick()
            Escolher(frm, frm.btPesquisar, 99821)
            Assert.Equal("EcfTeste 99821", frm.txtDescricao.Text)
            frm.txtDescricao.Text = "EcfTeste alterado"
            ' Saving after the search updates 99821 instead of creating a record, and the delete
            ' that follows removes only that one.
            Clicar(frm.btSalvar)
            Assert.Equal("EcfTeste alterado", Sql("SELECT descricao FROM ecf_bloco_c WHERE id=99821"))
            Clicar(frm.btExcluir)
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM ecf_bloco_c WHERE id=99821"))
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM ecf_bloco_c WHERE id=99822"))
        Finally
            principal.Close()
            Limpar()
        End Try
    End Sub

    ''' <summary>A new record with a code already saved is refused, not written over; Enter on the code box loads it.</summary>
    <Fact>
    Public Sub BlocoCCodigoRepetidoRecusado()
        Limpar()
        ' Inserted directly, so the form meets a code it did not create itself.
        Sql("INSERT INTO ecf_bloco_c SET id=99822, descricao='EcfTeste original'")
        Dim principal As frmPrincipal = Nothing
        Try
            Dim frm = AbrirPeloMenu(Of FrmCadastroBlocoC)(Function(p) p.CadastroBlocoCToolStripMenuItem, principal)
            frm.txtCodigo.Text = "99822"
            frm.txtDescricao.Text = "EcfTeste outro"
            ' A new record with the same code is refused, and the stored description must stay
            ' 'EcfTeste original'.
            Assert.Contains("Fiscal.Net: Registro do Bloco C já existe na base de dados.", Clicar(frm.btSalvar))
            Assert.Equal("EcfTeste original", Sql("SELECT descricao FROM ecf_bloco_c WHERE id=99822"))
            ' txtCodigo_KeyDown is a private handler, so it is invoked through reflection with the
            ' text box as sender and an Enter key event; it loads the stored record and sets
            ' txtCodigoPrincipal to its id.
            frm.GetType().GetMethod("txtCodigo_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {frm.txtCodigo, New KeyEventArgs(Keys.Enter)})
            Assert.Equal("EcfTeste original", frm.txtDescricao.Text)
            Assert.Equal("99822", frm.txtCodigoPrincipal.Text)
        Finally
            principal.Close()
            Limpar()
        End Try
    End Sub
End Class
