Imports ADODB

''' <summary>
''' What the consults of the SPED ICMS IPI blocks share: the month typed in their competence box, and
''' the grid filled from one SELECT whose columns come in the grid's order.
''' </summary>
Module modConsultaIPI

    ''' <summary>
    ''' The box drops the slash, so Text is MMYYYY. Gives the month's first and last day (yyyy-MM-dd)
    ''' and YYYYMM, the @p0, @p1 and @p2 of the consults' SQL. A month outside 1 to 12 throws here:
    ''' PreencherConsulta checks the box first.
    ''' </summary>
    Friend Function ParametrosCompetencia(ByVal txtMesAno As MaskedTextBox) As Object()
        Dim ano As String = Mid(txtMesAno.Text, 3, 4)
        Dim mes As String = Mid(txtMesAno.Text, 1, 2)
        Return {ano & "-" & mes & "-01", ano & "-" & mes & "-" & Date.DaysInMonth(ano, mes), ano & mes}
    End Function

    ''' <summary>
    ''' Runs sql for the month in txtMesAno while the wait window is up, replaces the grid's rows with
    ''' its rows (one cell per grid column, in order) and counts them in lblTotal. An empty or wrong
    ''' month is refused with CompetenciaValida's message, as FrmConsultaNotaServico's.
    ''' </summary>
    Friend Sub PreencherConsulta(ByVal frm As Form, ByVal txtMesAno As MaskedTextBox, ByVal grid As DataGridView, ByVal lblTotal As Label, ByVal sql As String)
        If Not CompetenciaValida(txtMesAno) Then Exit Sub
        Dim parametros As Object() = ParametrosCompetencia(txtMesAno)
        Dim wait As New Apoio.UI.frmAguarde
        wait.Show(frm)
        frm.Enabled = False
        PreencherGrade(grid, lblTotal, sql, parametros)
        frm.Enabled = True
        wait.Close()
    End Sub

    ''' <summary>Replaces the grid's rows with the rows of sql (one cell per grid column, in order) and counts them in lblTotal, when given.</summary>
    Friend Sub PreencherGrade(ByVal grid As DataGridView, ByVal lblTotal As Label, ByVal sql As String, ByVal parametros As Object())
        Dim rs As New Recordset
        grid.Rows.Clear()
        If classMySQL.Consultar(sql, rs, True, True, parametros) Then
            While Not rs.EOF
                Dim celulas(grid.Columns.Count - 1) As Object
                For i = 0 To celulas.Length - 1
                    celulas(i) = IIf(IsDBNull(rs.Fields(i).Value), "", rs.Fields(i).Value)
                Next
                grid.Rows.Add(celulas)
                rs.MoveNext()
            End While
            rs.Close()
        End If
        grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        If lblTotal IsNot Nothing Then lblTotal.Text = grid.Rows.Count
    End Sub

    ''' <summary>
    ''' The month's purchase notes (almox.entrada, natureza 'Compras', by entry date) whose CFOP passes
    ''' filtroCfop: C100 lists all but energy (1251, 1253) and transport (1353, 2353); C500 lists energy.
    ''' </summary>
    Friend Function SqlEntradasCompras(ByVal filtroCfop As String) As String
        Return "SELECT `id`, FORMAT(`valor_nf`, 2, 'de_DE'), `numero_nf`, `serie_nf`, DATE_FORMAT(`data_nf`, '%d/%m/%Y'), " &
               "DATE_FORMAT(`data_entrada`, '%d/%m/%Y'), IFNULL(`id_fornecedor`, 0), `nome_fornecedor`, `cfop`, `chave_eletronica_nf`, IFNULL(`ciap`, 0) " &
               "FROM `" & classPrincipal.strBD_Almox & "`.`entrada` " &
               "WHERE `data_entrada` BETWEEN @p0 AND @p1 AND `natureza` = 'Compras' AND `cfop` " & filtroCfop & " ORDER BY `numero_nf`"
    End Function
End Module
