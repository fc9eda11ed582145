Partial Public Class frmPrincipal

    ''' <summary>
    ''' Brings the database up to date (db_update.txt beside the program) and fills the status bar with
    ''' the server, database, user and company the program works on, and its version.
    ''' </summary>
    Private Sub frmPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The database update runs before anything else in this handler, so the company lookup and
        ' the labels below are read only after it has finished.
        atualizaBancoDeDados(Me)
        labelHostname.Text = classPrincipal.strServidor
        labelNomeDatabase.Text = classPrincipal.mySqlDataBase
        labelUsername.Text = classPrincipal.usuario.nome
        ' BuscarDadosEmpresa is given the column name razao_social and its result goes straight
        ' into the status bar label.
        labelNomeEmpresa.Text = BuscarDadosEmpresa("razao_social")
        ' Version.ToString on the assembly version gives all four parts, for example 1.2.3.4.
        labelVersaoSistema.Text = My.Application.Info.Version.ToString
    End Sub

    Private Sub menuAjustesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuAjustesToolStripMenuItem.Click
        ' Each click builds a new instance, so repeated clicks open several windows. Show(Me)
        ' makes this form their owner, so they stay above it and are closed along with it.
        Dim frm As New FrmCadastroAjuste
        frm.Show(Me)
    End Sub

    Private Sub menuTipoAjustesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuTipoAjustesToolStripMenuItem.Click
        ' This is the same form as the Ajustes item, opened through its constructor with True. The
        ' two menu items differ only by this argument.
        Dim frm As New FrmCadastroAjuste(True)
        frm.Show(Me)
    End Sub

    Private Sub menuICMSDebitosEspeciaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuICMSDebitosEspeciaisToolStripMenuItem.Click
        Dim frm As New FrmCadastroDebitoEspecial
        frm.Show(Me)
    End Sub

    Private Sub menuInformacoesNFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuInformacoesNFToolStripMenuItem.Click
        Dim frm As New FrmCadastroInfoNF
        frm.Show(Me)
    End Sub

    Private Sub menuConfiguracaoNotaEnergiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuConfiguracaoNotaEnergiaToolStripMenuItem.Click
        Dim frm As New FrmConfigNotaEnergia
        frm.Show(Me)
    End Sub

    Private Sub menuGeracaoDIFALI_FECPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuGeracaoDIFALI_FECPToolStripMenuItem.Click
        Dim frm As New FrmGeracaoDifalFecp
        frm.Show(Me)
    End Sub

    Private Sub TotalDoMêsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TotalDoMêsToolStripMenuItem.Click
        Dim frm As New FrmImpostoLancado
        frm.Show(Me)
    End Sub

    Private Sub PorNotaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorNotaToolStripMenuItem.Click
        ' This opens FrmImpostoLancado with True, where the monthly-total item above uses the
        ' parameterless constructor.
        Dim frm As New FrmImpostoLancado(True)
        frm.Show(Me)
    End Sub

    Private Sub BlocoC700ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BlocoC700ToolStripMenuItem.Click
        Dim frm As New FrmConfigBlocoC700
        frm.Show(Me)
    End Sub

    ' The C700 detail (C790, config_bloco_c700_det) is listed the way FrmConfigBlocoC700 lists the header.
    Private Sub BlocoC700DetalheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BlocoC700DetalheToolStripMenuItem.Click
        ' The detail item reuses FrmConfigBlocoC700 and passes True; the header item passes
        ' nothing.
        Dim frm As New FrmConfigBlocoC700(True)
        frm.Show(Me)
    End Sub

    ' The M-block data the program keeps is dados_financeiro_bloco_m, edited by FrmCadastroDadosFinanceiro.
    Private Sub BlocoMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BlocoMToolStripMenuItem.Click
        Dim frm As New FrmCadastroDadosFinanceiro
        frm.Show(Me)
    End Sub

    Private Sub MaterialBlocos02001400ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaterialBlocos02001400ToolStripMenuItem.Click
        Dim frm As New FrmCadastroTipoMaterial
        frm.Show(Me)
    End Sub

    Private Sub FornToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FornToolStripMenuItem.Click
        Dim frm As New FrmCadastroTipoFornecedor
        frm.Show(Me)
    End Sub

    Private Sub menuInformacaoBlocoHToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuInformacaoBlocoHToolStripMenuItem.Click
        Dim frm As New FrmInformacaoBlocoH
        frm.Show(Me)
    End Sub

    Private Sub InformaçõesBlocoCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InformaçõesBlocoCToolStripMenuItem.Click
        Dim frm As New FrmDadosICMS_IP_BlocoC190
        frm.Show(Me)
    End Sub

    Private Sub ClienteBlocoF600ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClienteBlocoF600ToolStripMenuItem.Click
        Dim frm As New FrmCadastroTipoCliente
        frm.Show(Me)
    End Sub

    Private Sub menuConsumoProprioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuConsumoProprioToolStripMenuItem.Click
        Dim frm As New FrmCadastroCosumoProprio
        frm.Show(Me)
    End Sub

    Private Sub menuContaContabilBloco0500ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuContaContabilBloco0500ToolStripMenuItem.Click
        Dim frm As New FrmTipoContaContabil
        frm.Show(Me)
    End Sub

    Private Sub menuInformacoesBlocoFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuInformacoesBlocoFToolStripMenuItem.Click
        Dim frm As New FrmInformacaoBlocoF
        frm.Show(Me)
    End Sub

    Private Sub NotasDeEnergiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotasDeEnergiaToolStripMenuItem.Click
        Dim frm As New FrmNotaEnergia
        frm.Show(Me)
    End Sub

    Private Sub NumeraçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NumeraçãoToolStripMenuItem.Click
        Dim frm As New FrmNumeracaoNota
        frm.Show(Me)
    End Sub

    Private Sub menuEntradaNotasCiapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuEntradaNotasCiapToolStripMenuItem.Click
        Dim frm As New FrmEntradaNotaCiap
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Appropriates the CIAP installments of a month: the share of each installment given by the
    ''' month's credit percentage (taxable exits over all exits) is the credit (valor_parcela_paga,
    ''' summed by the E110 block), the rest is lost; the paid, short-term (next 12) and long-term
    ''' installments of each item are brought up to that month.
    ''' </summary>
    Private Sub menuGerarCreditosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuGerarCreditosToolStripMenuItem.Click
        ' InputBox returns an empty string both on Cancel and when the box is cleared. Both cases
        ' leave silently on the next line. The prompt offers the current month as MM/yyyy.
        Dim mesAno As String = InputBox("Informe o mês/ano (MM/AAAA) dos créditos do CIAP:", "Gerar Créditos CIAP", Format(Today, "MM/yyyy"))
        If mesAno = "" Then Exit Sub
        ' Like "##/####" requires exactly two digits, a slash and four digits. IsDate then checks
        ' "01/" plus the input under the current culture, which with day-first order rejects
        ' "13/2024" and "00/2024". OrElse skips the date check when the pattern already fails.
        If Not mesAno Like "##/####" OrElse Not IsDate("01/" & mesAno) Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            Exit Sub
        End If
        Dim taxa As String = InputBox("Informe o % de crédito do mês (saídas tributadas / total das saídas):", "Gerar Créditos CIAP", "100")
        ' OrElse keeps CDbl from running on text that is not numeric. Cancel or an empty box fails
        ' IsNumeric, so here it shows the message rather than leaving silently. Both 0 and 100 are
        ' accepted.
        If Not IsNumeric(taxa) OrElse CDbl(taxa) < 0 OrElse CDbl(taxa) > 100 Then
            MsgBox("O % de crédito deve ser um número de 0 a 100.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            Exit Sub
        End If
        ' This starts at 0, so unless the first Executar puts a row count in it, the "no
        ' installments" message is the one shown.
        Dim linhas As Object = 0
        ' The array positions match @p0 and @p1. @p0 is the month as yyyyMM: "03/2024" gives
        ' Mid(4,4) = "2024" and Mid(1,2) = "03", so 202403. @p1 is the percentage.
        Dim valores As Object() = {CInt(Mid(mesAno, 4, 4) & Mid(mesAno, 1, 2)), CDbl(taxa)}
        ' This fragment ends after `p`.`parcela` with a space, so each use appends its own
        ' comparison. Rows with the same id_material and numero_nf are treated as the installments
        ' of one item.
        Dim mesmoItem As String = "FROM `ciap` `p` WHERE `p`.`id_material` = `c`.`id_material` AND `p`.`numero_nf` = `c`.`numero_nf` AND `p`.`parcela` "
        ' The first UPDATE touches only the month's rows. The loss is valor_parcela minus the same
        ' rounded credit, so credit plus loss always equals valor_parcela. For example, 100.00 at
        ' 33.333% gives 33.33 credit and 66.67 loss. For 48 installments at parcela 10, 38 remain,
        ' giving 12 short and 26 long; at parcela 40 it gives 8 and 0. AndAlso runs the second
        ' UPDATE only when the first returns True. The second UPDATE reads the valor_parcela_paga
        ' just written, so the two statements must stay in this order.
        Dim ok As Boolean = classMySQL.Executar("UPDATE `ciap` SET `taxa_credito` = @p1, `valor_parcela_paga` = ROUND(`valor_parcela` * @p1 / 100, 2), " &
            "`valor_perdas` = `valor_parcela` - ROUND(`valor_parcela` * @p1 / 100, 2), `parcelas_pagas` = `parcela`, " &
            "`parcelas_curto_prazo` = LEAST(`total_parcelas` - `parcela`, 12), `parcelas_longo_prazo` = GREATEST(`total_parcelas` - `parcela` - 12, 0) " &
            "WHERE `ano_mes_parcela` = @p0", True, True, linhas, valores) AndAlso
            classMySQL.Executar("UPDATE `ciap` `c` SET `valor_total_pago` = (SELECT IFNULL(SUM(`p`.`valor_parcela_paga`), 0) " & mesmoItem & "<= `c`.`parcela`), " &
            "`valor_curto_prazo` = (SELECT IFNULL(SUM(`p`.`valor_parcela`), 0) " & mesmoItem & "BETWEEN `c`.`parcela` + 1 AND `c`.`parcela` + 12), " &
            "`valor_longo_prazo` = (SELECT IFNULL(SUM(`p`.`valor_parcela`), 0) " & mesmoItem & "> `c`.`parcela` + 12) " &
            "WHERE `c`.`ano_mes_parcela` = @p0", True, True, 0, valores)
        ' ok is False if either statement failed. This method does not undo the first statement
        ' when only the second fails.
        If Not ok Then
            MsgBox("Problemas ao gerar os créditos do CIAP.", MsgBoxStyle.Exclamation, "Fiscal")
        ElseIf linhas = 0 Then
            ' The count shown here and in the next message comes from the first UPDATE only. The
            ' second call passes 0 in that argument, so its count is not kept.
            MsgBox("Não existem parcelas do CIAP no mês " & mesAno & ".", MsgBoxStyle.Information, "Fiscal")
        Else
            MsgBox("Créditos do CIAP gerados: " & linhas & " parcela(s).", MsgBoxStyle.Information, "Fiscal")
        End If
    End Sub

    Private Sub ResumoCiapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResumoCiapToolStripMenuItem.Click
        ' Like the other windows, the CIAP summary is opened non-modally, so it can be open while
        ' credits are generated from the menu.
        Dim frm As New FrmResumoCiap
        frm.Show(Me)
    End Sub

    Private Sub ApuraçãoICMSE110ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApuraçãoICMSE110ToolStripMenuItem.Click
        Dim frm As New FrmApuracaoE110
        frm.Show(Me)
    End Sub

    Private Sub menuConsultaDeSaldosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuConsultaDeSaldosToolStripMenuItem.Click
        Dim frm As New FrmConsultaSaldos
        frm.Show(Me)
    End Sub

    Private Sub FechamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechamentoToolStripMenuItem.Click
        Dim frm As New FrmFechamentoCompetencia
        frm.Show(Me)
    End Sub

    Private Sub CategoriaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CategoriaToolStripMenuItem.Click
        Dim frm As New frmCadastroCategoria
        frm.Show(Me)
    End Sub

    Private Sub CFOPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CFOPToolStripMenuItem.Click
        Dim frm As New FrmCadastroCFOP
        frm.Show(Me)
    End Sub

    Private Sub EspécieNFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EspécieNFToolStripMenuItem.Click
        Dim frm As New FrmCadastroEspecieNF
        frm.Show(Me)
    End Sub

    Private Sub EstadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstadoToolStripMenuItem.Click
        Dim frm As New FrmCadastroEstado
        frm.Show(Me)
    End Sub

    Private Sub MunicipioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MunicipioToolStripMenuItem.Click
        Dim frm As New FrmCadastroMunicipio
        frm.Show(Me)
    End Sub

    Private Sub NaturezaOperaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NaturezaOperaçãoToolStripMenuItem.Click
        Dim frm As New FrmNaturezaOperacao
        frm.Show(Me)
    End Sub

    Private Sub NCMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NCMToolStripMenuItem.Click
        Dim frm As New FrmCadastroNCM
        frm.Show(Me)
    End Sub

    Private Sub TransaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransaçãoToolStripMenuItem.Click
        Dim frm As New FrmTransacao
        frm.Show(Me)
    End Sub

    Private Sub UnidadeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnidadeToolStripMenuItem.Click
        Dim frm As New FrmUnidade
        frm.Show(Me)
    End Sub

    Private Sub EmpresaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmpresaToolStripMenuItem.Click
        Dim frm As New FrmCadastroEmpresa
        frm.Show(Me)
    End Sub

    Private Sub ContadorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContadorToolStripMenuItem.Click
        Dim frm As New FrmCadastroContador
        frm.Show(Me)
    End Sub

    Private Sub FornecedorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FornecedorToolStripMenuItem.Click
        Dim frm As New frmFornecedor
        frm.Show(Me)
    End Sub

    Private Sub ItensToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItensToolStripMenuItem.Click
        Dim frm As New FrmCadastroMaterial
        frm.Show(Me)
    End Sub

    Private Sub menuTransportadoraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuTransportadoraToolStripMenuItem.Click
        Dim frm As New FrmCadastroTransportadora
        frm.Show(Me)
    End Sub

    Private Sub menuLivroRegistroServicosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuLivroRegistroServicosToolStripMenuItem.Click
        Dim frm As New FrmConfiguracao
        frm.Show(Me)
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        ' Closing this form also closes every window opened with Show(Me), because they are owned
        ' by it.
        Me.Close()
    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        ' This second Sair item does exactly the same as the first.
        Me.Close()
    End Sub

    Private Sub ImportarIsentasEDiferidosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportarIsentasEDiferidosToolStripMenuItem.Click
        Dim frm As New FrmGerarResumoLivroSaida
        frm.Show(Me)
    End Sub

    Private Sub GerarTotaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GerarTotaisToolStripMenuItem.Click
        ' This opens FrmGerarResumoLivroSaida with True. The import item above uses the
        ' parameterless constructor.
        Dim frm As New FrmGerarResumoLivroSaida(True)
        frm.Show(Me)
    End Sub

    Private Sub LivroPorFaturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LivroPorFaturaToolStripMenuItem.Click
        Dim frm As New FrmRegistroSaida
        frm.Show(Me)
    End Sub

    Private Sub LivroPorGrupoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LivroPorGrupoToolStripMenuItem.Click
        Dim frm As New FrmConsultaRegistroSaidaGrupo
        frm.Show(Me)
    End Sub

    Private Sub menuR1050TabelaDeEntidadesLigadasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuR1050TabelaDeEntidadesLigadasToolStripMenuItem.Click
        Dim frm As New FrmCadastroR1050
        frm.Show(Me)
    End Sub

    Private Sub R1070TabelaDeProcessosAdministrativosJudiciaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R1070TabelaDeProcessosAdministrativosJudiciaisToolStripMenuItem.Click
        Dim frm As New FrmCadastroR1070
        frm.Show(Me)
    End Sub

    Private Sub R2010RetençãoContribuiçãoPrevidenciáriaServiçosTomadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R2010RetençãoContribuiçãoPrevidenciáriaServiçosTomadosToolStripMenuItem.Click
        Dim frm As New FrmCadastroR2010
        frm.Show(Me)
    End Sub

    Private Sub R4010ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R4010ToolStripMenuItem.Click
        Dim frm As New FrmCadastroR4010
        frm.Show(Me)
    End Sub

    Private Sub menuR4080RetencaoNoRecebimentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuR4080RetencaoNoRecebimentoToolStripMenuItem.Click
        Dim frm As New FrmcadastroR4080
        frm.Show(Me)
    End Sub

    Private Sub NotaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NotaToolStripMenuItem1.Click
        Dim frm As New FrmNota
        frm.Show(Me)
    End Sub

    Private Sub menuGeracaoEFDReinfToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuGeracaoEFDReinfToolStripMenuItem.Click
        Dim frm As New FrmGeracaoArquivoEFDReinf
        frm.Show(Me)
    End Sub

    Private Sub MenuLivroECFToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MenuLivroECFToolStripMenuItem1.Click
        Dim frm As New FrmConfigucaoECF
        frm.Show(Me)
    End Sub

    Private Sub MenuCadastroSignatarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MenuCadastroSignatarioToolStripMenuItem.Click
        Dim frm As New FrmCadastroSignatario
        frm.Show(Me)
    End Sub

    Private Sub GeraçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeraçãoToolStripMenuItem.Click
        Dim frm As New frmGeracaoArquivos
        frm.Show(Me)
    End Sub

    Private Sub GeraçãoICMS115ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeraçãoICMS115ToolStripMenuItem.Click
        Dim frm As New frmGeracaoArquivoICMS115
        frm.Show(Me)
    End Sub

    Private Sub NotaDeEntradaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotaDeEntradaToolStripMenuItem.Click
        Dim frm As New FrmConsultaIPINotasEntradas
        frm.Show(Me)
    End Sub

    Private Sub MenuImportacaoNotaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MenuImportacaoNotaToolStripMenuItem.Click
        Dim frm As New FrmImportacaoNota
        frm.Show(Me)
    End Sub

    Private Sub R4020PagamentoscreditosABeneficiárioPessoaJurídicaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R4020PagamentoscreditosABeneficiárioPessoaJurídicaToolStripMenuItem.Click
        Dim frm As New FrmCadastroR4020
        frm.Show(Me)
    End Sub

    Private Sub CentralRelatóriosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CentralRelatóriosToolStripMenuItem.Click
        Dim frm As New FrmCentralRelatorios
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Writes update.dat beside the program: what an update of this system is checked by, i.e. its id in
    ''' selteza.sistemas (this program's tables carry no prefix), the program's version and the last block of
    ''' db_update.txt (the database version that atualizaBancoDeDados brings the database to).
    ''' </summary>
    Private Sub GerarUpdatedatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GerarUpdatedatToolStripMenuItem.Click
        ' getIdSistema is called with an empty string; the same call is used by the menu-structure
        ' and update-check handlers below.
        Dim idSistema As Integer = getIdSistema("")
        ' A returned 0 stops here before any file is written, so update.dat never carries
        ' sistema=0.
        If idSistema = 0 Then
            MsgBox("Sistema não cadastrado em selteza.sistemas.", MsgBoxStyle.Exclamation, "Fiscal")
            Exit Sub
        End If
        ' DirectoryPath has no trailing backslash, which is why each file name below is appended
        ' with "\".
        Dim pasta As String = My.Application.Info.DirectoryPath
        Dim versaoBancoDados As Integer = 0
        ' When db_update.txt is missing, versaoBancoDados stays 0 and update.dat is still written
        ' with that value.
        If IO.File.Exists(pasta & "\db_update.txt") Then
            For Each linha As String In IO.File.ReadAllLines(pasta & "\db_update.txt")
                ' Each matching line overwrites the value, so the last block wins. "--- BEG #" is
                ' nine characters, and Mid skips the tenth and takes characters 11 to 14: "--- BEG
                ' # 0042" gives 42. If those four characters are not numeric, CInt throws and no
                ' file is written.
                If Trim(linha).StartsWith("--- BEG #") Then versaoBancoDados = CInt(Mid(Trim(linha), 11, 4))
            Next
        End If
        ' WriteAllLines replaces any existing update.dat with three key=value lines.
        IO.File.WriteAllLines(pasta & "\update.dat", {"sistema=" & idSistema, "versao=" & My.Application.Info.Version.ToString, "versaoBancoDados=" & versaoBancoDados})
        MsgBox("Arquivo gerado: " & pasta & "\update.dat", MsgBoxStyle.Information, "Fiscal")
    End Sub

    ''' <summary>
    ''' Stores this window's menus as the default menu structure of this system (selteza.menus, by its id in
    ''' selteza.sistemas): each item's name, its parent's name, its text and its place, replacing what was stored.
    ''' </summary>
    Private Sub AtualizarEstruturaPadrãoDosMenusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AtualizarEstruturaPadrãoDosMenusToolStripMenuItem.Click
        Dim idSistema As Integer = getIdSistema("")
        If idSistema = 0 Then
            MsgBox("Sistema não cadastrado em selteza.sistemas.", MsgBoxStyle.Exclamation, "Fiscal")
            Exit Sub
        End If
        Dim total As Integer = 0
        ' Rows are inserted only when the DELETE succeeds. If it fails, nothing is inserted but
        ' the message below still appears, reporting 0 items. Top-level items get an empty parent
        ' name.
        If classMySQL.Executar("DELETE FROM `selteza`.`menus` WHERE `id_sistema` = @p0", True, True, 0, {idSistema}) Then GravarMenus(MenuStrip1.Items, "", idSistema, total)
        MsgBox("Estrutura padrão dos menus atualizada: " & total & " item(ns).", MsgBoxStyle.Information, "Fiscal")
    End Sub

    Private Sub GravarMenus(itens As ToolStripItemCollection, pai As String, idSistema As Integer, ByRef total As Integer)
        ' OfType skips separators and any other items that are not ToolStripMenuItem, so they are
        ' neither stored nor searched for children.
        For Each item As ToolStripMenuItem In itens.OfType(Of ToolStripMenuItem)()
            ' ordem is the item's index in the full collection, separators included, so numbers
            ' can have gaps. With A, a separator, then B, B gets 2. total counts only inserts that
            ' return True.
            If classMySQL.Executar("INSERT INTO `selteza`.`menus` (`id_sistema`, `nome`, `nome_pai`, `texto`, `ordem`) VALUES (@p0, @p1, @p2, @p3, @p4)",
                                   True, True, 0, {idSistema, item.Name, pai, item.Text, itens.IndexOf(item)}) Then total += 1
            ' The recursion is depth-first, so a parent's row is inserted before its children's
            ' rows. Children are still visited when their parent's insert failed.
            GravarMenus(item.DropDownItems, item.Name, idSistema, total)
        Next
    End Sub

    ''' <summary>
    ''' Brings a month's journal (diario/diario_det) into the accounting balances with modLocal's routines: the
    ''' daily balances (saldo_diario), the month's balances (saldo) and the balances of the chart of accounts
    ''' (saldo_bmp, from ctb.plano_contas), for the regulatory books (tipo R).
    ''' </summary>
    Private Sub ExportarContabilidadeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarContabilidadeToolStripMenuItem.Click
        Dim mesAno As String = InputBox("Informe o mês/ano (MM/AAAA) a exportar para a contabilidade:", "Exportar Contabilidade", Format(Today, "MM/yyyy"))
        If mesAno = "" Then Exit Sub
        If Not mesAno Like "##/####" OrElse Not IsDate("01/" & mesAno) Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            Exit Sub
        End If
        ' The month is the same yyyyMM number as in the CIAP handler ("03/2024" gives 202403),
        ' held here as a Double.
        Dim anoMes As Double = CDbl(Mid(mesAno, 4, 4) & Mid(mesAno, 1, 2))
        ' This progress bar is not added to any strip. The routines below simply receive it as
        ' their progress argument.
        Dim pgb As New ToolStripProgressBar
        ' Only the daily step's result is checked. A failure there stops before the monthly and
        ' chart-of-accounts balances are touched.
        If Not ProcessarSaldoDiario(anoMes, pgb) Then
            MsgBox("Problemas ao processar o saldo diário de " & mesAno & ".", MsgBoxStyle.Exclamation, "Fiscal")
            Exit Sub
        End If
        ' The monthly balances follow the daily ones, and ProcessarBMP runs last. Both receive "R"
        ' and the same progress bar. Nothing here checks their outcome, and no completion message
        ' is shown.
        ProcessarSaldoMensal(anoMes, pgb, "R")
        ProcessarBMP(anoMes, pgb, "R")
    End Sub

    ' The check asks the maker's update server (AutoUpdateBatch) for a build newer than this one and tells its answer.
    Private Sub VerificarAtualizaçõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerificarAtualizaçõesToolStripMenuItem.Click
        Dim mensagem As String = ""
        ' The id is passed without the 0 check used by the other handlers. mensagem starts empty
        ' and is the text shown next.
        Dim haAtualizacao As Boolean = AutoUpdateBatch.Atualizador.VerificarAtualizacao(getIdSistema(""), My.Application.Info.Version.ToString, mensagem)
        ' The icon is Information only when the call returns True. Every other answer, including
        ' no update, gets Exclamation.
        MsgBox(mensagem, IIf(haAtualizacao, MsgBoxStyle.Information, MsgBoxStyle.Exclamation), "Verificar Atualizações")
    End Sub

    Private Sub CadastroBlocoCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CadastroBlocoCToolStripMenuItem.Click
        ' Like the other registration items, this opens a new owned window each time it is
        ' clicked.
        Dim frm As New FrmCadastroBlocoC
        frm.Show(Me)
    End Sub
End Class
