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

    Private Sub ImportarIsentasEDiferidosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportarIsentasEDiferidosToolStripMenuItem.Click
        Dim frm As New FrmGerarResumoLivroSaida
        frm.Show(Me)
    End Sub

    Private Sub GerarTotaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GerarTotaisToolStripMenuItem.Click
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
End Class
