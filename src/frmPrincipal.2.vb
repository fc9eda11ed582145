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
End Class
