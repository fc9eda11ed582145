Option Explicit On
Imports System.Windows.Forms

Imports System.Data.OleDb
Imports System.Environment

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every handler here follows one pattern: a new form instance per click, shown modeless with
    ''' this window as owner. Owned forms stay in front of this window, minimize with it and close
    ''' when it closes.
    ''' </summary>
    Private Sub CadastroValorImobilizadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CadastroValorImobilizadoToolStripMenuItem.Click
        ' Creating the form runs its constructor, including the designer's component setup, before
        ' Show is reached. If that throws, the exception leaves this handler and no window opens,
        ' so slow work in a form's constructor delays the menu click itself.
        Dim frm As New FrmCadastroImobilizado
        ' Show instead of ShowDialog lets the handler return at once, so the main menu stays
        ' usable while the form is open. Clicking the same item again opens a second, independent
        ' copy and does not bring the first one forward.
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' The Handles clause ties each handler to a designer field by name. Renaming a menu item in
    ''' the designer without changing its Handles clause stops the build.
    ''' </summary>
    Private Sub ConfiguraçãoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ConfiguraçãoToolStripMenuItem1.Click
        ' frm is a local, so once the handler returns this class keeps no reference to the form.
        ' It stays alive because an open form is tracked in Application.OpenForms and in this
        ' window's OwnedForms. A modeless form shown with Show is disposed when the user closes
        ' it, so none of these handlers dispose anything.
        Dim frm As New FrmConfiguracaoReinf
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' None of the handlers read sender or e. A handler would behave the same if more menu items
    ''' were added to its Handles clause, which accepts a comma-separated list.
    ''' </summary>
    Private Sub menuRendaBrutaBloco0111ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuRendaBrutaBloco0111ToolStripMenuItem.Click
        Dim frm As New FrmCadastroReceitaBruta
        frm.Show(Me)
    End Sub

    Private Sub FornecedorBlocoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FornecedorBlocoToolStripMenuItem.Click
        Dim frm As New FrmCadastroTipoFornecedorContribuicoes
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' No handler passes an argument to a form's constructor or sets a property before Show. Any
    ''' data a form displays comes from that form's own code, since nothing here hands it values.
    ''' </summary>
    Private Sub DadosFinanceirosBlocoMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DadosFinanceirosBlocoMToolStripMenuItem.Click
        Dim frm As New FrmCadastroDadosFinanceiro
        frm.Show(Me)
    End Sub

    Private Sub NaturezaOperaçãoBloco0400ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NaturezaOperaçãoBloco0400ToolStripMenuItem.Click
        Dim frm As New FrmAssociarNaturezaOperacao
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Show(Me) sets this window as the form's Owner before the form first appears, so code in the
    ''' opened form can reach the main window through its Owner property.
    ''' </summary>
    Private Sub menuVersaoArquivoSpedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuVersaoArquivoSpedToolStripMenuItem.Click
        Dim frm As New FrmCadastroVersaoSped
        frm.Show(Me)
    End Sub

    Private Sub ContaCompartilhamentoDePosteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContaCompartilhamentoDePosteToolStripMenuItem.Click
        Dim frm As New FrmConfiguracaoContaPoste
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' The numeric suffixes on GerarToolStripMenuItem, -1 and -2 do not show which menu an item
    ''' belongs to, so go by the form each one opens. This one opens frmSPED_EFDContribuicoes, -1
    ''' opens frmEFDContribuicoes and -2 opens FrmGeracaoArquivoDime.
    ''' </summary>
    Private Sub GerarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GerarToolStripMenuItem.Click
        ' When this window closes, each owned form still open receives FormClosing with
        ' CloseReason.FormOwnerClosing. An opened form can use that to tell this close apart from
        ' the user closing it directly.
        Dim frm As New frmSPED_EFDContribuicoes
        frm.Show(Me)
    End Sub

    Private Sub GerarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles GerarToolStripMenuItem1.Click
        Dim frm As New frmEFDContribuicoes
        frm.Show(Me)
    End Sub
    ''' <summary>
    ''' Same with the Relatório items. This one opens FrmRelatorioICMS, -1 opens
    ''' FrmRelatorioContribuicoes and -2 opens FrmRelatorioDime.
    ''' </summary>
    Private Sub RelatórioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RelatórioToolStripMenuItem.Click
        Dim frm As New FrmRelatorioICMS
        frm.Show(Me)
    End Sub
    ''' <summary>
    ''' This is the GerarToolStripMenuItem2 handler described above. Handler order in the file does
    ''' not follow menu order, so find a handler by the field in its Handles clause, not by where it
    ''' sits.
    ''' </summary>
    Private Sub GerarToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles GerarToolStripMenuItem2.Click
        Dim frm As New FrmGeracaoArquivoDime
        frm.Show(Me)
    End Sub

    Private Sub RelatórioToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles RelatórioToolStripMenuItem2.Click
        Dim frm As New FrmRelatorioDime
        frm.Show(Me)
    End Sub

    Private Sub AliquotaPISECOFINSToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AliquotaPISECOFINSToolStripMenuItem1.Click
        Dim frm As New FrmCadastroAliquota
        frm.Show(Me)
    End Sub

    Private Sub GerarLivoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GerarLivoToolStripMenuItem.Click
        Dim frm As New FrmLivroApuracaoICMS
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' This is the RelatórioToolStripMenuItem1 handler that opens FrmRelatorioContribuicoes. It
    ''' sits here, away from the other two Relatório handlers.
    ''' </summary>
    Private Sub RelatórioToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RelatórioToolStripMenuItem1.Click
        Dim frm As New FrmRelatorioContribuicoes
        frm.Show(Me)
    End Sub

    Private Sub CofiguraçãoRegistro46ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CofiguraçãoRegistro46ToolStripMenuItem.Click
        Dim frm As New FrmCadastroDimeRegimeEspecial46
        frm.Show(Me)
    End Sub

    Private Sub NF3eNãoGeradasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NF3eNãoGeradasToolStripMenuItem.Click
        ' Consultation and listing forms opened from here are independent windows as well. Two
        ' copies can be open at once with different content, and nothing in this class refreshes
        ' one when the other changes.
        Dim frm As New FrmFaturasNaoEnviadas
        frm.Show(Me)
    End Sub

    Private Sub NotasDeServiçosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotasDeServiçosToolStripMenuItem.Click
        Dim frm As New FrmConsultaNotaServico
        frm.Show(Me)
    End Sub

    Private Sub RetençãoPISCOFINSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RetençãoPISCOFINSToolStripMenuItem.Click
        Dim frm As New FrmCadastroRetencaoPisCofins
        frm.Show(Me)
    End Sub

    Private Sub FornecedoresLivroSaídaRJToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FornecedoresLivroSaídaRJToolStripMenuItem.Click
        ' The menu field name says saída while the form created is
        ' FrmCadastroFornecedorServicoLivroEntrada. Go by the form created here, not by the item
        ' name.
        Dim frm As New FrmCadastroFornecedorServicoLivroEntrada
        frm.Show(Me)
    End Sub

    Private Sub LivroDeEntradaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LivroDeEntradaToolStripMenuItem.Click
        Dim frm As New FrmRegistroEntrada
        frm.Show(Me)
    End Sub
    Private Sub TipoDeNotasPorEntradaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TipoDeNotasPorEntradaToolStripMenuItem.Click
        Dim frm As New FrmCofingLivroEntradaTipo
        frm.Show(Me)
    End Sub

    Private Sub BlocoC100NotasEntradasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BlocoC100NotasEntradasToolStripMenuItem.Click
        Dim frm As New FrmConsultaIPINotasEntradas
        frm.Show(Me)
    End Sub

    Private Sub BlocoC100NotasSaídasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BlocoC100NotasSaídasToolStripMenuItem.Click
        Dim frm As New FrmConsultaIPINotasSaidas
        frm.Show(Me)
    End Sub
    Private Sub BlocoC500FaturasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BlocoC500FaturasToolStripMenuItem.Click
        Dim frm As New FrmConsultaIPIFaturas
        frm.Show(Me)
    End Sub

    Private Sub BlocoC500CompraDeEnergiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BlocoC500CompraDeEnergiaToolStripMenuItem.Click
        Dim frm As New FrmConsultaIPICompraEnergia
        frm.Show(Me)
    End Sub

    Private Sub BlocoD100TransportesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BlocoD100TransportesToolStripMenuItem.Click
        Dim frm As New FrmConsultaIPITransportes
        frm.Show(Me)
    End Sub
    Private Sub RegistrosDeServiçoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistrosDeServiçoToolStripMenuItem.Click
        Dim frm As New FrmRegistroServico
        frm.Show(Me)
    End Sub

    Private Sub EncerramentoDoServiçoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EncerramentoDoServiçoToolStripMenuItem.Click
        ' The service closing term is configured from this handler. It sits before the group of
        ' closing-term handlers that the summary below describes.
        Dim frm As New FrmConfigEncerramentoServico
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Each closing-term item has its own configuration form: entry book, exit book, ICMS
    ''' assessment book, inventory and service. A new book type needs its own item and form.
    ''' </summary>
    Private Sub TermoDeEncerramentoDoLivroDeEntradaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TermoDeEncerramentoDoLivroDeEntradaToolStripMenuItem.Click
        Dim frm As New FrmConfigEncerramentoEntrada
        frm.Show(Me)
    End Sub

    Private Sub TermoDeEncerramentoDoLivroDeSaídasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TermoDeEncerramentoDoLivroDeSaídasToolStripMenuItem.Click
        Dim frm As New FrmConfigEncerramentoSaida
        frm.Show(Me)
    End Sub

    Private Sub TermoDeEncerramentoDoLivroDeApuraçãoDoICMSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TermoDeEncerramentoDoLivroDeApuraçãoDoICMSToolStripMenuItem.Click
        ' The class created here ends in 1, unlike its sibling closing-term forms. Renaming that
        ' class has to be matched in this New expression or the build fails.
        Dim frm As New FrmConfigEncerramentoApuracaoICMS1
        frm.Show(Me)
    End Sub
    Private Sub TermoDeEncerramentoDoInventárioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TermoDeEncerramentoDoInventárioToolStripMenuItem.Click
        ' This is the inventory closing term, the last of the closing-term handlers. Like the
        ' others, its form is created fresh on each click, so no state carries over from an
        ' earlier copy through this handler.
        Dim frm As New FrmConfigEncerramentoInventario
        frm.Show(Me)
    End Sub

    Private Sub BlocoD500FaturaDeTelefoneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BlocoD500FaturaDeTelefoneToolStripMenuItem.Click
        Dim frm As New FrmConsultaIPIFaturaTelefone
        frm.Show(Me)
    End Sub

    Private Sub Bloco1400ValoresTotaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Bloco1400ValoresTotaisToolStripMenuItem.Click
        Dim frm As New FrmHistoricoBloco1400
        frm.Show(Me)
    End Sub

    Private Sub Bloco1010ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Bloco1010ToolStripMenuItem.Click
        ' This Bloco item opens a configuration form, FrmConfigBloco1, while the neighbouring
        ' Bloco items open consultation or history forms. The Bloco part of an item name does not
        ' tell which kind of form it opens.
        Dim frm As New FrmConfigBloco1
        frm.Show(Me)
    End Sub

    Private Sub BlocoEApuraçãoImpostoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BlocoEApuraçãoImpostoToolStripMenuItem.Click
        Dim frm As New FrmInformacaoBlocoE
        frm.Show(Me)
    End Sub

    Private Sub NotaDeRetornoFiscalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotaDeRetornoFiscalToolStripMenuItem.Click
        Dim frm As New FrmNotaRetorno
        frm.Show(Me)
    End Sub

    Private Sub CréditoDeImpostoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CréditoDeImpostoToolStripMenuItem.Click
        ' A new menu entry follows the same shape: a handler whose Handles clause names the
        ' designer field, a New of the target form, and Show(Me) so the form is owned by this
        ' window.
        Dim frm As New FrmCreditoImposto
        frm.Show(Me)
    End Sub
End Class
