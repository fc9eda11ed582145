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
        Me.Close()
    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub
End Class
