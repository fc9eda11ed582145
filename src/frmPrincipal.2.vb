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

    Private Sub NotaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NotaToolStripMenuItem1.Click
        Dim frm As New FrmNota
        frm.Show(Me)
    End Sub
End Class
