' Nota › Notas de Retorno (Fiscal): FrmNotaRetorno, FrmNota's note with tipo_nota 2, driven from the main window. Its own values
' (state ZR, CFOP 1.991, supplier 990002, materials 990021/990022, month 08/2031, series RT9) are removed before and after each test.
Imports FrmNotaRetorno = fiscal.NET.FrmNotaRetorno

Public Class NotaRetornoTests
    Implements IDisposable

    Private ReadOnly principal As fiscal.NET.frmPrincipal

    Public Sub New()
        Limpar()
        Sql("INSERT INTO estado (codigo_estado, sigla) VALUES (96, 'ZR')")
        Sql("INSERT INTO naturezaoperacao (id, descricao) VALUES (1991, 'Retorno de teste NotaRetornoTests')")
        Sql("INSERT INTO almox.fornecedor (id, nome, cnpj, inscricao_estadual, endereco, municipio, uf) VALUES (990002, 'Emitente NotaRetornoTests', '99.888.777/0002-47', '654321', 'Rua do Retorno', 'Cidade Retorno', 'ZR')")
        Sql("INSERT INTO almox.material (id, descricao, unidade) VALUES (990021, 'Molde NotaRetornoTests', 'UN'), (990022, 'Gabarito NotaRetornoTests', 'UN')")
        principal = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() principal.Show())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        principal.Close()
        Limpar()
    End Sub

    Private Sub Limpar()
        Sql("DELETE FROM notaprodutos WHERE id_nota IN (SELECT id FROM nota WHERE serie = 'RT9')")
        Sql("DELETE FROM nota WHERE serie = 'RT9'")
        Sql("DELETE FROM resumo_cfop WHERE ano_mes = 203108")
        Sql("DELETE FROM resumo_aliquota WHERE ano_mes = 203108")
        Sql("DELETE FROM estado WHERE sigla = 'ZR'")
        Sql("DELETE FROM naturezaoperacao WHERE id = 1991")
        Sql("DELETE FROM almox.fornecedor WHERE id = 990002")
        Sql("DELETE FROM almox.material WHERE id IN (990021, 990022)")
    End Sub

    Private Function AbrirRetorno() As FrmNotaRetorno
        principal.NotaDeRetornoFiscalToolStripMenuItem.PerformClick()
        Return principal.OwnedForms.OfType(Of FrmNotaRetorno).Last()
    End Function

    Private Sub AdicionarItem(ByVal frm As FrmNotaRetorno, ByVal material As Integer, ByVal quantidade As String, ByVal total As String)
        frm.gbImopstos.SelectedTab = frm.itens
        frm.LocalizarMaterial(material)
        frm.txtNCM.Text = "84807900"
        frm.txtCstIcms.Text = "50"
        frm.txtMaterialCFOP.Text = "1991"
        frm.cboOrigem.SelectedIndex = 0
        frm.txtQtdeMaterial.Text = quantidade
        frm.txtValorUnitMaterial.Text = "10,00"
        frm.txtValorTotalItemMaterial.Text = total
        frm.btSalvarItem.PerformClick()
    End Sub

    ''' <summary>A return note of 100 + 200, all of it exempt; returns the messages of its saving.</summary>
    Private Function CriarRetorno(ByVal frm As FrmNotaRetorno) As List(Of String)
        frm.txtNumero.Text = "5150"
        frm.txtSerie.Text = "RT9"
        frm.txtDataNota.Value = New Date(2031, 8, 20)
        frm.txtDataEmissao.Value = New Date(2031, 8, 18)
        frm.LocalizarNaturezaOperacao(1991)
        frm.LocalizarDestinatario(990002)
        AdicionarItem(frm, 990021, "10", "100,00")
        AdicionarItem(frm, 990022, "20", "200,00")
        frm.txtTotalNota.Text = "300,00"
        frm.txtIsentasTotal.Text = "300,00"
        frm.txtOutrasTotal.Text = "0,00"
        Return ResponderMensagens(Sub() frm.btSalvar.PerformClick())
    End Function

    Private Function IdRetorno() As Integer
        Return CInt(Sql("SELECT IFNULL(MAX(id), 0) FROM nota WHERE serie = 'RT9'"))
    End Function

    <Fact>
    Public Sub CriaNotaDeRetornoComDoisItensESalva()
        Dim frm = AbrirRetorno()
        Assert.Equal("02 - Retorno", frm.cmbTipoNota.Text)
        Assert.Contains(CriarRetorno(frm), Function(m) m.Contains("Nota salva com sucesso"))
        Dim id = IdRetorno()
        Assert.Equal(2, CInt(Sql("SELECT tipo_nota FROM nota WHERE id = @p0", id)))
        Assert.Equal("Emitente NotaRetornoTests", Sql("SELECT destrazaosocial FROM nota WHERE id = @p0", id))
        Assert.Equal("Gabarito NotaRetornoTests", Sql("SELECT descricao FROM notaprodutos WHERE id_nota = @p0 AND id_material = '990022'", id))
        Assert.Equal(300D, CDec(Sql("SELECT isentas FROM resumo_cfop WHERE ano_mes = 203108 AND cfop = '1.991' AND uf = 'ZR'")))
        Assert.False(frm.btSalvar.Enabled)
    End Sub

    <Fact>
    Public Sub PesquisaListaSoNotasDeRetornoEAbreAEscolhida()
        CriarRetorno(AbrirRetorno())
        Sql("INSERT INTO nota (numero, serie, tipo_nota, total_nota) VALUES (5151, 'RT9', 1, 10)") ' an exit note, FrmNota's
        Dim frm = AbrirRetorno()
        frm.btPesquisar.PerformClick()
        Dim pesquisa = frm.OwnedForms.OfType(Of Apoio.UI.frmPesquisaSimples).Single()
        Dim lista = pesquisa.Controls.OfType(Of ListView).Single()
        Assert.DoesNotContain(lista.Items.Cast(Of ListViewItem), Function(l) l.SubItems(1).Text = "5151")
        lista.Items.Cast(Of ListViewItem).Single(Function(l) l.SubItems(1).Text = "5150").Selected = True
        pesquisa.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pesquisa, {New KeyEventArgs(Keys.Enter)})
        Assert.Equal("RT9", frm.txtSerie.Text)
        Assert.Equal("02 - Retorno", frm.cmbTipoNota.Text)
        Assert.Equal("96 - ZR", frm.cmbDestEstado.Text)
        Assert.Equal(2, frm.lvItens.Items.Count)
        Assert.Equal("300,00", frm.txtIsentasTotal.Text)
    End Sub

    <Fact>
    Public Sub AlteraANotaDeRetornoDepoisDoEstorno()
        Dim frm = AbrirRetorno()
        CriarRetorno(frm)
        Dim id = IdRetorno()
        ResponderMensagens(Sub() frm.btEstornar.PerformClick())
        Assert.Equal(0D, CDec(Sql("SELECT isentas FROM resumo_cfop WHERE ano_mes = 203108")))
        frm.gbImopstos.SelectedTab = frm.itens
        frm.lvItens.Items(1).Selected = True
        frm.btExcluirItem.PerformClick()
        frm.txtTotalNota.Text = "100,00"
        frm.txtIsentasTotal.Text = "100,00"
        ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        Assert.Equal("990021", Sql("SELECT GROUP_CONCAT(id_material) FROM notaprodutos WHERE id_nota = @p0", id))
        Assert.Equal(100D, CDec(Sql("SELECT total_nota FROM nota WHERE id = @p0", id)))
        Assert.Equal(100D, CDec(Sql("SELECT isentas FROM resumo_cfop WHERE ano_mes = 203108")))
    End Sub

    <Fact>
    Public Sub ExcluiANotaDeRetornoEstornada()
        Dim frm = AbrirRetorno()
        CriarRetorno(frm)
        Dim id = IdRetorno()
        ResponderMensagens(Sub() frm.btEstornar.PerformClick())
        Assert.Contains(ResponderMensagens(Sub() frm.btExcluir.PerformClick()), Function(m) m.Contains("Nota excluída com sucesso"))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM nota WHERE id = @p0", id))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM notaprodutos WHERE id_nota = @p0", id))
    End Sub

    <Fact>
    Public Sub ImportaUmXmlNaNotaDeRetorno()
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "NotaRetornoTests-nfe.xml")
        IO.File.WriteAllText(arquivo, NFeDeRetorno)
        Dim frm = AbrirRetorno()
        NotaTests.ResponderArquivo(arquivo, Sub() frm.TSBImportarXML.PerformClick())
        Assert.Equal("7272", frm.txtNumero.Text)
        Assert.Equal("Emitente NotaRetornoTests", frm.txtDescricaoFornencedorDestino.Text)
        Assert.Equal("Molde NotaRetornoTests", frm.lvItens.Items(0).SubItems(1).Text)
        Assert.Contains(ResponderMensagens(Sub() frm.btSalvar.PerformClick()), Function(m) m.Contains("Nota salva com sucesso"))
        Assert.Equal(2, CInt(Sql("SELECT tipo_nota FROM nota WHERE serie = 'RT9' AND numero = 7272")))
        Assert.Equal(480D, CDec(Sql("SELECT total_nota FROM nota WHERE serie = 'RT9' AND numero = 7272")))
    End Sub

    <Fact>
    Public Sub NotaDeRetornoSemSerieNaoSalvaEAvisa()
        Dim frm = AbrirRetorno()
        frm.txtSerie.Text = ""
        frm.txtNumero.Text = "5152"
        Dim mensagens = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        Assert.Contains(mensagens, Function(m) m.Contains("O campo série é obrigatório"))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM nota WHERE numero = 5152"))
    End Sub

    <Fact>
    Public Sub FecharFechaONotaDeRetorno()
        Dim frm = AbrirRetorno()
        frm.btFechar.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

    Private Const NFeDeRetorno As String =
"<?xml version=""1.0"" encoding=""UTF-8""?>
<nfeProc xmlns=""http://www.portalfiscal.inf.br/nfe"" versao=""4.00"">
 <NFe><infNFe Id=""NFe42310899888777000247559990000072721000072720"" versao=""4.00"">
  <ide><natOp>Retorno de teste</natOp><mod>55</mod><serie>RT9</serie><nNF>7272</nNF><dhEmi>2031-08-10T09:00:00-03:00</dhEmi></ide>
  <dest><CNPJ>99888777000247</CNPJ><xNome>Outro nome</xNome><enderDest><UF>ZR</UF></enderDest></dest>
  <det nItem=""1""><prod><cProd>990021</cProd><xProd>Molde</xProd><NCM>84807900</NCM><CFOP>1991</CFOP><uCom>UN</uCom><qCom>4.0000</qCom><vUnCom>120.0000</vUnCom><vProd>480.00</vProd></prod>
   <imposto><ICMS><ICMS51><orig>0</orig><CST>51</CST></ICMS51></ICMS></imposto></det>
  <total><ICMSTot><vProd>480.00</vProd><vFrete>0.00</vFrete><vNF>480.00</vNF></ICMSTot></total>
 </infNFe></NFe>
</nfeProc>"
End Class
