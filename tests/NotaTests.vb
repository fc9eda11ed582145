' Nota › Notas de Saída (Fiscal): FrmNota, driven from the main window. The data of these tests use their own values
' (state ZT, CFOP 5.991, supplier 990001, materials 990011/990012, month 07/2031, series NT9) and are removed after each test.
Imports FrmNota = fiscal.NET.FrmNota

Public Class NotaTests
    Implements IDisposable

    Private ReadOnly principal As fiscal.NET.frmPrincipal

    Public Sub New()
        Limpar()
        Sql("INSERT INTO estado (codigo_estado, sigla) VALUES (97, 'ZT')")
        Sql("INSERT INTO naturezaoperacao (id, descricao) VALUES (5991, 'Saída de teste NotaTests')")
        Sql("INSERT INTO almox.fornecedor (id, nome, cnpj, inscricao_estadual, endereco, municipio, uf) VALUES (990001, 'Destinatário NotaTests', '99.888.777/0001-66', '123456', 'Rua do Teste', 'Cidade Teste', 'ZT')")
        Sql("INSERT INTO almox.material (id, descricao, unidade) VALUES (990011, 'Parafuso NotaTests', 'UN'), (990012, 'Porca NotaTests', 'UN')")
        principal = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() principal.Show())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        principal.Close()
        Limpar()
    End Sub

    Private Sub Limpar()
        Sql("DELETE FROM notaprodutos WHERE id_nota IN (SELECT id FROM nota WHERE serie = 'NT9')")
        Sql("DELETE FROM nota WHERE serie = 'NT9'")
        Sql("DELETE FROM resumo_cfop WHERE ano_mes = 203107")
        Sql("DELETE FROM resumo_aliquota WHERE ano_mes = 203107")
        Sql("DELETE FROM estado WHERE sigla = 'ZT'")
        Sql("DELETE FROM naturezaoperacao WHERE id = 5991")
        Sql("DELETE FROM almox.fornecedor WHERE id = 990001")
        Sql("DELETE FROM almox.material WHERE id IN (990011, 990012)")
    End Sub

    Private Function AbrirNota() As FrmNota
        principal.NotaToolStripMenuItem1.PerformClick()
        Return principal.OwnedForms.OfType(Of FrmNota).Last()
    End Function

    Private Sub AdicionarItem(ByVal frm As FrmNota, ByVal material As Integer, ByVal quantidade As String, ByVal unitario As String, ByVal total As String)
        frm.gbImopstos.SelectedTab = frm.itens ' a button on a hidden tab page can't be clicked
        frm.LocalizarMaterial(material)
        frm.txtNCM.Text = "73181500"
        frm.txtCstIcms.Text = "41"
        frm.txtMaterialCFOP.Text = "5991"
        frm.cboOrigem.SelectedIndex = 0
        frm.txtQtdeMaterial.Text = quantidade
        frm.txtValorUnitMaterial.Text = unitario
        frm.txtValorTotalItemMaterial.Text = total
        frm.btSalvarItem.PerformClick()
    End Sub

    ''' <summary>Fills a note with two items (100 + 200) and saves it; returns its id.</summary>
    Private Function CriarNota(ByVal frm As FrmNota, ByRef mensagens As List(Of String)) As Integer
        PreencherNota(frm)
        mensagens = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        Return CInt(Sql("SELECT IFNULL(MAX(id), 0) FROM nota WHERE serie = 'NT9'"))
    End Function

    Private Sub PreencherNota(ByVal frm As FrmNota)
        frm.txtNumero.Text = "4711"
        frm.txtSerie.Text = "NT9"
        frm.txtDataNota.Value = New Date(2031, 7, 15)
        frm.txtDataEmissao.Value = New Date(2031, 7, 15)
        frm.LocalizarNaturezaOperacao(5991)
        frm.LocalizarDestinatario(990001)
        AdicionarItem(frm, 990011, "10", "10,00", "100,00")
        AdicionarItem(frm, 990012, "20", "10,00", "200,00")
        frm.txtTotalNota.Text = "300,00"
        frm.txtOutrasTotal.Text = "300,00"
    End Sub

    Private Function Resumo(ByVal tabela As String) As Decimal
        Return CDec(Sql("SELECT IFNULL(SUM(valor_contabil), 0) FROM " & tabela & " WHERE ano_mes = 203107"))
    End Function

    <Fact>
    Public Sub CriaNotaComDoisItensESalva()
        Dim mensagens As List(Of String) = Nothing
        Dim id = CriarNota(AbrirNota(), mensagens)
        Assert.Contains(mensagens, Function(m) m.Contains("Nota salva com sucesso"))
        Assert.Equal(1, CInt(Sql("SELECT bloquear FROM nota WHERE id = @p0", id)))
        Assert.Equal("Destinatário NotaTests", Sql("SELECT destrazaosocial FROM nota WHERE id = @p0", id))
        Assert.Equal(300D, CDec(Sql("SELECT SUM(total_produto) FROM notaprodutos WHERE id_nota = @p0", id)))
        Assert.Equal(2L, Sql("SELECT COUNT(*) FROM notaprodutos WHERE id_nota = @p0", id))
        Assert.Equal(300D, Resumo("resumo_aliquota"))
        Assert.Equal(300D, CDec(Sql("SELECT valor_contabil FROM resumo_cfop WHERE ano_mes = 203107 AND cfop = '5.991' AND uf = 'ZT'")))
    End Sub

    <Fact>
    Public Sub PesquisaEncontraANotaComSeusItens()
        Dim id = CriarNota(AbrirNota(), Nothing)
        Dim frm = AbrirNota()
        frm.btPesquisar.PerformClick()
        Dim pesquisa = frm.OwnedForms.OfType(Of Apoio.UI.frmPesquisaSimples).Single()
        Dim lista = pesquisa.Controls.OfType(Of ListView).Single()
        lista.Items.Cast(Of ListViewItem).Single(Function(l) l.Text = CStr(id)).Selected = True
        pesquisa.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pesquisa, {New KeyEventArgs(Keys.Enter)})
        Assert.Equal("4711", frm.txtNumero.Text)
        Assert.Equal("Destinatário NotaTests", frm.txtDescricaoFornencedorDestino.Text)
        Assert.Equal("97 - ZT", frm.cmbDestEstado.Text)
        Assert.Equal(2, frm.lvItens.Items.Count)
        Assert.Equal("Porca NotaTests", frm.lvItens.Items(1).SubItems(1).Text)
        Assert.Equal("300,00", frm.txtValorTotalMaterial.Text)
        Assert.False(frm.btSalvar.Enabled) ' a posted note is changed only after its reversal
    End Sub

    <Fact>
    Public Sub EstornoTiraOsValoresDosResumosELiberaANota()
        Dim frm = AbrirNota()
        Dim id = CriarNota(frm, Nothing)
        ResponderMensagens(Sub() frm.btEstornar.PerformClick())
        Assert.Equal(0, CInt(Sql("SELECT bloquear FROM nota WHERE id = @p0", id)))
        Assert.Equal(0D, Resumo("resumo_aliquota"))
        Assert.Equal(0D, Resumo("resumo_cfop"))
        Assert.True(frm.btSalvar.Enabled)
    End Sub

    <Fact>
    Public Sub SegundoEstornoNaoTiraOsValoresDeNovo()
        Dim frm = AbrirNota()
        Dim id = CriarNota(frm, Nothing)
        ResponderMensagens(Sub() frm.btEstornar.PerformClick())
        ResponderMensagens(Sub() frm.btEstornar.PerformClick())
        Assert.Equal(0D, Resumo("resumo_aliquota"))
        Assert.Equal(0D, Resumo("resumo_cfop"))
    End Sub

    <Fact>
    Public Sub AlteraUmItemDaNotaEstornada()
        Dim frm = AbrirNota()
        Dim id = CriarNota(frm, Nothing)
        ResponderMensagens(Sub() frm.btEstornar.PerformClick())
        frm.gbImopstos.SelectedTab = frm.itens
        frm.lvItens.Items(0).Selected = True
        frm.btAlterar.PerformClick()
        Assert.Equal("Parafuso NotaTests", frm.txtDescrMaterial.Text)
        frm.txtQtdeMaterial.Text = "15"
        frm.txtValorTotalItemMaterial.Text = "150,00"
        frm.btSalvarItem.PerformClick()
        frm.txtTotalNota.Text = "350,00"
        frm.txtOutrasTotal.Text = "350,00"
        ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        Assert.Equal(2L, Sql("SELECT COUNT(*) FROM notaprodutos WHERE id_nota = @p0", id))
        Assert.Equal(150D, CDec(Sql("SELECT total_produto FROM notaprodutos WHERE id_nota = @p0 AND id_material = '990011'", id)))
        Assert.Equal(350D, Resumo("resumo_cfop"))
    End Sub

    <Fact>
    Public Sub RemoveUmItemDaNota()
        Dim frm = AbrirNota()
        Dim id = CriarNota(frm, Nothing)
        ResponderMensagens(Sub() frm.btEstornar.PerformClick())
        frm.gbImopstos.SelectedTab = frm.itens
        frm.lvItens.Items(1).Selected = True
        frm.btExcluirItem.PerformClick()
        Assert.Equal("100,00", frm.txtValorTotalMaterial.Text)
        frm.txtTotalNota.Text = "100,00"
        frm.txtOutrasTotal.Text = "100,00"
        ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        Assert.Equal("990011", Sql("SELECT GROUP_CONCAT(id_material) FROM notaprodutos WHERE id_nota = @p0", id))
        Assert.Equal(100D, Resumo("resumo_aliquota"))
    End Sub

    <Fact>
    Public Sub ExcluiANotaEstornada()
        Dim frm = AbrirNota()
        Dim id = CriarNota(frm, Nothing)
        ResponderMensagens(Sub() frm.btEstornar.PerformClick())
        Dim mensagens = ResponderMensagens(Sub() frm.btExcluir.PerformClick())
        Assert.Contains(mensagens, Function(m) m.Contains("Nota excluída com sucesso"))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM nota WHERE id = @p0", id))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM notaprodutos WHERE id_nota = @p0", id))
    End Sub

    <Fact>
    Public Sub ExclusaoQueFalhaNoCabecalhoMantemOsItens()
        Dim frm = AbrirNota()
        Dim id = CriarNota(frm, Nothing)
        ResponderMensagens(Sub() frm.btEstornar.PerformClick())
        ' Another table that refers to the note makes the header's delete fail on its foreign key.
        Sql("CREATE TABLE notatests_vinculo (id_nota INT, FOREIGN KEY (id_nota) REFERENCES nota (id))")
        Try
            Sql("INSERT INTO notatests_vinculo VALUES (@p0)", id)
            Dim mensagens = ResponderMensagens(Sub() frm.btExcluir.PerformClick())
            Assert.DoesNotContain(mensagens, Function(m) m.Contains("Nota excluída com sucesso"))
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM nota WHERE id = @p0", id))
            Assert.Equal(2L, Sql("SELECT COUNT(*) FROM notaprodutos WHERE id_nota = @p0", id))
            Assert.Equal(CStr(id), frm.txtCodigoPrincipal.Text)
        Finally
            Sql("DROP TABLE notatests_vinculo")
        End Try
    End Sub

    <Fact>
    Public Sub ImportaUmXmlDeNFe()
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "NotaTests-nfe.xml")
        IO.File.WriteAllText(arquivo, NFeDeExemplo)
        Dim frm = AbrirNota()
        ResponderArquivo(arquivo, Sub() frm.TSBImportarXML.PerformClick())
        Assert.Equal("9090", frm.txtNumero.Text)
        Assert.Equal("NT9", frm.txtSerie.Text)
        Assert.Equal("Destinatário NotaTests", frm.txtDescricaoFornencedorDestino.Text) ' the registered supplier with the XML's CNPJ
        Assert.Equal(2, frm.lvItens.Items.Count)
        Assert.Equal("1.250,50", frm.txtTotalNota.Text)
        Dim mensagens = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        Assert.Contains(mensagens, Function(m) m.Contains("Nota salva com sucesso"))
        Assert.Equal(1250.5D, CDec(Sql("SELECT total_nota FROM nota WHERE serie = 'NT9' AND numero = 9090")))
        Assert.Equal(2L, Sql("SELECT COUNT(*) FROM notaprodutos a JOIN nota b ON a.id_nota = b.id WHERE b.numero = 9090 AND b.serie = 'NT9'"))
    End Sub

    <Fact>
    Public Sub NotaSemNumeroNaoSalvaEAvisa()
        Dim frm = AbrirNota()
        PreencherNota(frm)
        frm.txtNumero.Text = ""
        Dim mensagens = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        Assert.Contains(mensagens, Function(m) m.Contains("O campo número é obrigatório"))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM nota WHERE serie = 'NT9'"))
    End Sub

    <Fact>
    Public Sub ItemSemCfopNaoEntraNaNota()
        Dim frm = AbrirNota()
        frm.gbImopstos.SelectedTab = frm.itens
        frm.LocalizarMaterial(990011)
        frm.txtNCM.Text = "73181500"
        frm.txtCstIcms.Text = "41"
        frm.cboOrigem.SelectedIndex = 0
        frm.txtQtdeMaterial.Text = "1"
        frm.txtValorUnitMaterial.Text = "5,00"
        Dim mensagens = ResponderMensagens(Sub() frm.btSalvarItem.PerformClick())
        Assert.Contains(mensagens, Function(m) m.Contains("O campo CFOP é obrigátorio"))
        Assert.Equal(0, frm.lvItens.Items.Count)
    End Sub

    ''' <summary>
    ''' Answers the file dialog that acao opens as a user does: the file's name typed in its name box (the editable combo), then
    ''' its accept button. Message boxes shown meanwhile are answered too.
    ''' </summary>
    Friend Shared Function ResponderArquivo(ByVal arquivo As String, ByVal acao As Action) As List(Of String)
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   Dim dialogo = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.GetType().Name = "DialogForm")
                                   If dialogo Is Nothing Then Exit Sub
                                   timer.Stop()
                                   dialogo.Controls.OfType(Of ComboBox).Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = arquivo
                                   dialogo.AcceptButton.PerformClick()
                               End Sub
        timer.Start()
        Try
            Return ResponderMensagens(acao)
        Finally
            timer.Stop()
        End Try
    End Function

    Private Const NFeDeExemplo As String =
"<?xml version=""1.0"" encoding=""UTF-8""?>
<nfeProc xmlns=""http://www.portalfiscal.inf.br/nfe"" versao=""4.00"">
 <NFe><infNFe Id=""NFe42310799888777000166559990000090901000090909"" versao=""4.00"">
  <ide><natOp>Venda de teste</natOp><mod>55</mod><serie>NT9</serie><nNF>9090</nNF><dhEmi>2031-07-10T09:00:00-03:00</dhEmi><dhSaiEnt>2031-07-15T09:00:00-03:00</dhSaiEnt></ide>
  <dest><CNPJ>99888777000166</CNPJ><xNome>Outro nome no XML</xNome>
   <enderDest><xLgr>Rua do XML</xLgr><nro>12</nro><xBairro>Centro</xBairro><xMun>Cidade Teste</xMun><UF>ZT</UF><CEP>88500000</CEP></enderDest></dest>
  <det nItem=""1""><prod><cProd>990011</cProd><xProd>Parafuso</xProd><NCM>73181500</NCM><CFOP>5991</CFOP><uCom>UN</uCom><qCom>10.0000</qCom><vUnCom>50.0250</vUnCom><vProd>500.25</vProd></prod>
   <imposto><ICMS><ICMS40><orig>0</orig><CST>41</CST></ICMS40></ICMS><PIS><PISAliq><CST>01</CST><vBC>500.25</vBC><pPIS>1.65</pPIS><vPIS>8.25</vPIS></PISAliq></PIS>
   <COFINS><COFINSAliq><CST>01</CST><vBC>500.25</vBC><pCOFINS>7.60</pCOFINS><vCOFINS>38.02</vCOFINS></COFINSAliq></COFINS></imposto></det>
  <det nItem=""2""><prod><cProd>777</cProd><xProd>Arruela do XML</xProd><NCM>73182200</NCM><CFOP>5991</CFOP><uCom>CX</uCom><qCom>5.0000</qCom><vUnCom>150.0500</vUnCom><vProd>750.25</vProd></prod>
   <imposto><ICMS><ICMS40><orig>2</orig><CST>41</CST></ICMS40></ICMS></imposto></det>
  <total><ICMSTot><vProd>1250.50</vProd><vFrete>0.00</vFrete><vNF>1250.50</vNF></ICMSTot></total>
  <transp><modFrete>9</modFrete></transp>
  <infAdic><infCpl>Nota de teste</infCpl></infAdic>
 </infNFe></NFe>
</nfeProc>"
End Class
