Imports Modulos
Imports ADODB

''' <summary>
''' The ICMS assessment book of one month: gathers the entry book by CFOP into aux_entrada_cfop and shows it
''' beside the exit summaries by CFOP (resumo_cfop); Imprimir opens FrmConfigApuracao, which prints the book.
''' </summary>
Public Class FrmLivroApuracaoICMS

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        ' Enter works the same as clicking Importar.
        If e.KeyCode = Keys.Enter Then
            btImportar.PerformClick()
        End If
    End Sub

    ''' <summary>Rebuilds aux_entrada_cfop from the entry book of the month: 'D' for CFOPs within the state (1xxx).</summary>
    Private Function gerarEntradasCFOP() As Boolean
        Dim inicial As String = "", final As String = ""
        ' inicial and final come back from CompetenciaValida and become @p0 and @p1 of the entry
        ' book query.
        If Not CompetenciaValida(txtMesAno, inicial, final) Then Return False

        Dim strSQL As String = "INSERT INTO `aux_entrada_cfop` (`cfop`, `tipo`, `valor_contabil`, `valor_isentas`, `valor_outras`) " & vbNewLine
        ' Only the first digit decides the type: 1102 gives 'D', while 2102 or 3102 give 'F'.
        strSQL &= "SELECT `cfop`, IF(LEFT(`cfop`, 1) = '1', 'D', 'F'), SUM(`valor_contabil`), SUM(`valor_isentas`), SUM(`valor_outras`) " & vbNewLine
        ' The entry book query is wrapped as a derived table and grouped, so each CFOP gets one
        ' row with its amounts summed.
        strSQL &= "FROM (" & SQLLivroEntrada() & ") AS `livro` GROUP BY `cfop`"
        ' AndAlso runs the insert only after the table was emptied. The table therefore holds a
        ' single month, the one last generated.
        Return classMySQL.Executar("DELETE FROM `aux_entrada_cfop`", True, True, 0) AndAlso
               classMySQL.Executar(strSQL, True, True, 0, {inicial, final})
    End Function

    Private Sub btImportar_Click(sender As Object, e As EventArgs) Handles btImportar.Click
        ' When generation fails, both grids keep their previous contents.
        If Not gerarEntradasCFOP() Then Return

        Dim rs As New Recordset
        dgvEntradas.Rows.Clear()
        If classMySQL.Consultar("SELECT `cfop`, `tipo`, `valor_contabil`, `valor_isentas`, `valor_outras` FROM `aux_entrada_cfop` ORDER BY `cfop`", rs, True, True) Then
            While rs.EOF = False
                dgvEntradas.Rows.Add(rs.Fields("cfop").Value, IIf(rs.Fields("tipo").Value = "D", "Dentro do Estado", "Fora do Estado"),
                                     Format(rs.Fields("valor_contabil").Value, "Standard"), Format(rs.Fields("valor_isentas").Value, "Standard"),
                                     Format(rs.Fields("valor_outras").Value, "Standard"))
                rs.MoveNext()
            End While
            rs.Close()
        End If

        dgvSaidas.Rows.Clear()
        ' IFNULL shows missing exempt and other amounts as 0 instead of NULL.
        Dim strSQL As String = "SELECT `cfop`, `uf`, `valor_contabil`, `base_calculo`, `imposto`, IFNULL(`isentas`, 0) AS `isentas`, IFNULL(`outras`, 0) AS `outras` " & vbNewLine
        strSQL &= "FROM `resumo_cfop` WHERE `ano_mes` = @p0 AND `tipo` = 'ICMS' ORDER BY `cfop`"
        ' Builds the same year-then-month key from the mask, so "032024" becomes "202403". Only
        ' the ICMS summaries are read.
        If classMySQL.Consultar(strSQL, rs, True, True, {Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)}) Then
            While rs.EOF = False
                dgvSaidas.Rows.Add(rs.Fields("cfop").Value, rs.Fields("uf").Value, Format(rs.Fields("valor_contabil").Value, "Standard"),
                                   Format(rs.Fields("base_calculo").Value, "Standard"), Format(rs.Fields("imposto").Value, "Standard"),
                                   Format(rs.Fields("isentas").Value, "Standard"), Format(rs.Fields("outras").Value, "Standard"))
                rs.MoveNext()
            End While
            rs.Close()
        End If
    End Sub

    Private Sub btImprimir_Click(sender As Object, e As EventArgs) Handles btImprimir.Click
        ' The table is regenerated here as well, so the printed book matches the month in the box
        ' even if Importar was never clicked.
        If Not gerarEntradasCFOP() Then Return

        Dim frm As New FrmConfigApuracao(txtMesAno.Text)
        frm.ShowDialog(Me)
    End Sub
End Class
