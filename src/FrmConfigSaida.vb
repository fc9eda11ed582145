Imports Modulos
Public Class FrmConfigSaida
    ''' <summary>The competência as MMYYYY, given by FrmRegistroSaida.</summary>
    Dim str_MesAno As String = ""

    ''' <summary>
    ''' The form can only be built with the month, as MMYYYY, and btImprimir_Click depends on it.
    ''' </summary>
    Public Sub New(ByVal mesAno As String)
        ' Chamada necessária para o Windows Form Designer.
        InitializeComponent()

        str_MesAno = mesAno
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub txtLivro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLivro.KeyPress
        Call classPrincipal.SomenteInteger(e.KeyChar, txtLivro, False)
    End Sub

    Private Sub txtInicialFolha_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtInicialFolha.KeyPress
        Call classPrincipal.SomenteInteger(e.KeyChar, txtInicialFolha, False)
    End Sub

    Private Sub txtLivro_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLivro.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves from the book number to the first page, and Enter there prints, so the
            ' form can be filled from the keyboard.
            txtInicialFolha.Focus()
        End If
    End Sub

    Private Sub txtInicialFolha_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInicialFolha.KeyDown
        If e.KeyCode = Keys.Enter Then
            btImprimir.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Prints the exit book of the month: the exit summaries by CFOP and UF (resumo_cfop, written by the import
    ''' of the month's billing), with the book number, the first page and the state registration.
    ''' </summary>
    Private Sub btImprimir_Click(sender As Object, e As EventArgs) Handles btImprimir.Click
        Dim cryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Path As String = "\rel\RelRegistroSaida.rpt"
        Dim rec_Saida As New ADODB.Recordset
        Dim rec_Temp As New ADODB.Recordset
        Dim strIE As String = ""
        ' MMYYYY becomes YYYYMM, the ano_mes key of resumo_cfop. For example, "032024" becomes
        ' "202403".
        Dim mesAno As String = Mid(str_MesAno, 3, 4) & Mid(str_MesAno, 1, 2)

        If Val(txtLivro.Text) = 0 Then
            MsgBox("Número do livro obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Return
        ElseIf Val(txtInicialFolha.Text) = 0 Then
            MsgBox("Número da página obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Return
        End If

        ' The report file is checked before any query, so a missing .rpt stops the print early.
        If Not System.IO.File.Exists(My.Application.Info.DirectoryPath & Path) Then
            MsgBox("Relatório não encontrado.", MsgBoxStyle.Critical, "Fiscal")
            Return
        End If

        ' The first company row gives the state registration. An empty table leaves strIE as "".
        If classMySQL.Consultar("SELECT `inscricao_estadual` FROM `empresa`", rec_Temp, True, True) Then
            If rec_Temp.RecordCount > 0 Then
                strIE = CStr(rec_Temp("inscricao_estadual").Value)
            End If
            rec_Temp.Close()
        End If

        cryRpt.Load(My.Application.Info.DirectoryPath & Path)
        Dim strSQL As String = "SELECT `cfop`, `uf`, `valor_contabil`, `base_calculo`, `imposto`, `isentas`, `outras` " & vbCrLf
        strSQL &= "FROM `resumo_cfop` WHERE `ano_mes` = @p0 AND `tipo` = 'ICMS' ORDER BY `cfop`, `uf`"
        If classMySQL.Consultar(strSQL, rec_Saida, True, True, {mesAno}) Then
            ' The data source is set only when the month has rows. With none, the report gets no
            ' data source from this code.
            If rec_Saida.RecordCount > 0 Then
                cryRpt.SetDataSource(rec_Saida)
            End If
            rec_Saida.Close()
        End If

        ' The month is shown as MM/YYYY, so "032024" appears as "03/2024".
        cryRpt.SetParameterValue("pData", Mid(str_MesAno, 1, 2) & "/" & Mid(str_MesAno, 3, 4))
        cryRpt.SetParameterValue("pLivro", txtLivro.Text)
        ' The report receives the first page minus one. For example, a first page of 1 sends 0.
        cryRpt.SetParameterValue("pPagina", CInt(txtInicialFolha.Text) - 1)
        cryRpt.SetParameterValue("pIE", strIE)

        Dim frm As New Apoio.UI.frmRelatorio
        frm.cryRpt = cryRpt
        frm.Show(Me)
    End Sub
End Class
