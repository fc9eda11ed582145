''' <summary>
''' The program's reports in one place: each line of the list opens the form that prints it, the same form its own
''' menu item opens, owned by the main window.
''' </summary>
Public Class FrmCentralRelatorios

    ' In the order of the list's lines.
    Private ReadOnly relatorios As Type() = {GetType(FrmRegistroEntrada), GetType(FrmRegistroSaida), GetType(FrmRegistroServico),
        GetType(FrmLivroApuracaoICMS), GetType(FrmResumoCiap), GetType(FrmRelatorioICMS), GetType(FrmRelatorioContribuicoes),
        GetType(FrmRelatorioDime), GetType(FrmConfigEncerramentoEntrada), GetType(FrmConfigEncerramentoSaida),
        GetType(FrmConfigEncerramentoApuracaoICMS1), GetType(FrmConfigEncerramentoInventario), GetType(FrmConfigEncerramentoServico)}

    Private Sub btAbrir_Click(sender As Object, e As EventArgs) Handles btAbrir.Click, lstRelatorios.DoubleClick
        If lstRelatorios.SelectedIndex < 0 Then Exit Sub
        Dim frm As Form = Activator.CreateInstance(relatorios(lstRelatorios.SelectedIndex))
        frm.Show(Me.Owner)
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub
End Class
