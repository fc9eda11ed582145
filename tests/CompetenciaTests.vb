Imports fiscal.NET

''' <summary>
''' The open month that Fechamento leaves (a month 01-09, stored as two-digit text) is the month the
''' Bloco E, C, F and H forms, the Importação and the ICMS 115 and GIA generation fill in and show, opened from the main window.
''' </summary>
Public Class CompetenciaTests

    Private Function AbrirJanelaPrincipal() As frmPrincipal
        Dim frm = Global.fiscal.NET.My.MyProject.Forms.frmPrincipal
        ResponderMensagens(Sub() frm.Show())
        Application.DoEvents()
        Return frm
    End Function

    Private Function Abrir(Of T As Form)(ByVal main As frmPrincipal, ByVal item As ToolStripMenuItem) As T
        ResponderMensagens(Sub() item.PerformClick())
        Return main.OwnedForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Closes the month through Fechamento, which opens the next one.</summary>
    Private Sub FecharMes(ByVal main As frmPrincipal, ByVal mesAno As String)
        Dim frm = Abrir(Of FrmFechamentoCompetencia)(main, main.FechamentoToolStripMenuItem)
        frm.txtMesAno.Text = mesAno
        frm.btFecharMes.PerformClick()
        frm.Close()
    End Sub

    Private Function Coluna(ByVal grid As DataGridView, ByVal col As Integer) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(col).Value)).ToList()
    End Function

    <Fact>
    Public Sub BlocosECEFMostramOMesAbertoPeloFechamento()
        Dim limpar = Sub()
                         Sql("DELETE FROM fechamento_competencia WHERE ano = 2093")
                         Sql("DELETE FROM imposto_lancado WHERE anomes = 209307")
                         Sql("DELETE FROM almox.entrada_det WHERE id_entrada = 990731")
                         Sql("DELETE FROM almox.entrada WHERE id = 990731")
                         Sql("DELETE FROM financeiro.receber WHERE idlancamento = 990731")
                         Sql("DELETE FROM financeiro.recebervalor WHERE idlancamento = 990731")
                         Sql("DELETE FROM almox.fornecedor WHERE id = 990731")
                     End Sub
        limpar()
        Sql("INSERT INTO almox.entrada (id, cfop, data_entrada, data_nf, id_fornecedor, nome_fornecedor, natureza, numero_nf, serie_nf, valor_nf) " &
            "VALUES (990731, 1102, '2093-07-15', '2093-07-10', 17, 'Fornecedor 17', 'Compras', 7731, '1', 1234.56)")
        Sql("INSERT INTO almox.entrada_det (id_entrada, id_material, cst_icms, aliquota_icms, valor_total, valor_total_semimposto, icms, ipi) VALUES (990731, 1, '000', 12, 1234.56, 1234.56, 148.15, 0)")
        Sql("INSERT INTO almox.fornecedor SET id=990731, nome='Fornecedor CompetenciaTests', associado='N'")
        Sql("INSERT INTO financeiro.receber SET idlancamento=990731, fornecedor=990731, dataemissao='2093-07-20', valordocumento=1234.56, descricao='Receita CompetenciaTests'")
        Sql("INSERT INTO financeiro.recebervalor SET idlancamento=990731, idchave='17'")
        Dim main = AbrirJanelaPrincipal()
        Try
            FecharMes(main, "062093")
            Assert.Equal("07", Sql("SELECT mes FROM fechamento_competencia WHERE ano = 2093 AND fechado = 0"))

            Dim imposto = Abrir(Of FrmImpostoLancado)(main, main.TotalDoMêsToolStripMenuItem)
            imposto.txtMesAno.Text = "072093"
            imposto.cboTipoImposto.SelectedIndex = 1
            imposto.txtReceita.Text = "31"
            imposto.txtDataVencto.Text = "10/08/2093"
            imposto.txtValor.Text = "1.234,56"
            ResponderMensagens(Sub() imposto.btSalvar.PerformClick())
            imposto.Close()

            Dim blocoE = Abrir(Of FrmInformacaoBlocoE)(main, main.BlocoEApuraçãoImpostoToolStripMenuItem)
            Assert.Equal("072093", blocoE.txtMesAno.Text)
            ResponderMensagens(Sub() blocoE.btImportar.PerformClick())
            Assert.Equal({"01/07/2093", "31/07/2093"}, {blocoE.dgvBlocoE100(1, 0).Value, blocoE.dgvBlocoE100(2, 0).Value})
            Assert.Equal("1.234,56", blocoE.dgvBlocoE116(1, 0).Value)
            blocoE.Close()

            Dim blocoC = Abrir(Of FrmDadosICMS_IP_BlocoC190)(main, main.InformaçõesBlocoCToolStripMenuItem)
            Assert.Equal("072093", blocoC.txtMesAno.Text)
            ResponderMensagens(Sub() blocoC.btImportar.PerformClick())
            Assert.Equal({"990731"}, Coluna(blocoC.dgvBlocoC100, 0))
            blocoC.Close()

            Dim blocoF = Abrir(Of FrmInformacaoBlocoF)(main, main.menuInformacoesBlocoFToolStripMenuItem)
            Assert.Equal("072093", blocoF.txtMesAno.Text)
            ResponderMensagens(Sub() blocoF.btImportar.PerformClick())
            Dim f100 = blocoF.dgvBlocoF100.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = "Fornecedor CompetenciaTests")
            Assert.Equal("1.234,56", f100.Cells(3).Value)
            blocoF.Close()

            Dim importacao = Abrir(Of FrmImportacaoNota)(main, main.MenuImportacaoNotaToolStripMenuItem)
            Assert.Equal("072093", importacao.txtMesAno.Text)
            importacao.Close()
        Finally
            main.Close()
            limpar()
        End Try
    End Sub

    ''' <summary>February, opened by closing January, shows the stock of 31/12 of the year before.</summary>
    <Fact>
    Public Sub BlocoHMostraFevereiroAbertoPeloFechamento()
        Dim limpar = Sub()
                         Sql("DELETE FROM fechamento_competencia WHERE ano = 2094")
                         Sql("DROP TABLE IF EXISTS almox.material__01_20931231")
                         Sql("DELETE FROM almox.material WHERE id = 990201")
                     End Sub
        limpar()
        Sql("INSERT INTO almox.material (id, descricao, unidade) VALUES (990201, 'Cabo CompetenciaTests', 'M')")
        Sql("CREATE TABLE almox.material__01_20931231 (id INT, almox VARCHAR(2), saldo_fisico DECIMAL(15,4), saldo_financeiro DECIMAL(15,2))")
        Sql("INSERT INTO almox.material__01_20931231 VALUES (990201, 'OB', 100, 1000), (990201, 'ME', 20, 234.56)")
        Dim main = AbrirJanelaPrincipal()
        Try
            FecharMes(main, "012094")
            Dim blocoH = Abrir(Of FrmInformacaoBlocoH)(main, main.menuInformacaoBlocoHToolStripMenuItem)
            Assert.Equal("022094", blocoH.txtMesAno.Text)
            ResponderMensagens(Sub() blocoH.btImportar.PerformClick())
            Assert.True(blocoH.Enabled)
            Assert.Equal({"31/12/2093", "1.234,56"}, {blocoH.dgvBlocoH005(0, 0).Value, blocoH.dgvBlocoH005(1, 0).Value})
            Assert.Equal({"990201", "M", "1.234,56"}, {0, 1, 4}.Select(Function(i) CStr(blocoH.dgvBlocoH010(i, 0).Value)).ToArray())
            blocoH.Close()
        Finally
            main.Close()
            limpar()
        End Try
    End Sub
End Class
