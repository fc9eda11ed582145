Partial Public Class frmPrincipal

    ''' <summary>
    ''' Brings the database up to date (db_update.txt beside the program) and fills the status bar with
    ''' the server, database, user and company the program works on, and its version.
    ''' </summary>
    Private Sub frmPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        atualizaBancoDeDados(Me)
        labelHostname.Text = classPrincipal.strServidor
        labelNomeDatabase.Text = classPrincipal.mySqlDataBase
        labelUsername.Text = classPrincipal.usuario.nome
        labelNomeEmpresa.Text = BuscarDadosEmpresa("razao_social")
        labelVersaoSistema.Text = My.Application.Info.Version.ToString
    End Sub

    Private Sub menuAjustesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuAjustesToolStripMenuItem.Click
        Dim frm As New FrmCadastroAjuste
        frm.Show(Me)
    End Sub

    Private Sub menuTipoAjustesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles menuTipoAjustesToolStripMenuItem.Click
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
        Dim frm As New FrmImpostoLancado(True)
        frm.Show(Me)
    End Sub

    Private Sub BlocoC700ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BlocoC700ToolStripMenuItem.Click
        Dim frm As New FrmConfigBlocoC700
        frm.Show(Me)
    End Sub

    ' The C700 detail (C790, config_bloco_c700_det) is shown, with its header, by the Bloco C information form.
    Private Sub BlocoC700DetalheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BlocoC700DetalheToolStripMenuItem.Click
        Dim frm As New FrmDadosICMS_IP_BlocoC190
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
End Class
