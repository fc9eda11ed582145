Partial Public Class FrmDadosICMS_IP_BlocoC190
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closing is blocked while the loads run, because the form is disabled until buscar returns.
    ''' </summary>
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each click queries everything again. Nothing from an earlier import is kept.
    ''' </summary>
    Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click
        buscar()
    End Sub

    ''' <summary>
    ''' Reloads every record group, one after another, while the wait window is up. Each call fills
    ''' its own grid, so the order only sets which tab is filled first.
    ''' </summary>
    Private Sub buscar()
        Dim f As New Apoio.UI.frmAguarde
        ' Shown modeless with this form as owner, so it stays above the form and the four loads
        ' below can still run on this thread.
        f.Show(Me)
        ' Disabling the form blocks a second Import click or a Close while the loads below are
        ' still running, so the grids are never filled twice at once or torn down mid-load.
        Me.Enabled = False

        ' The calls run on the UI thread, so the form does not respond to input until all four
        ' have returned.
        buscarC100()
        buscarC500()
        buscarC700()
        buscarC790()

        ' Re-enable before closing the wait window. When an owned window closes, Windows activates
        ' its owner, and a disabled owner cannot take the focus, so it would go to some other
        ' window.
        Me.Enabled = True
        f.Close()
    End Sub

End Class
