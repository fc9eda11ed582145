Imports ADODB
Imports Modulos

Public Class FrmConsultaNotaServico

    Private Sub btImportar_Click(sender As Object, e As EventArgs) Handles btImportar.Click
        If txtMesAno.Text.Length <= 0 Then
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If
        ' The text is rebuilt as 01/MM/YYYY and tested with IsDate in the current culture, so it
        ' must hold two month digits followed by four year digits.
        If Not IsDate("01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)) Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            txtMesAno.Focus()
            Exit Sub
        End If
        buscarNotas()
    End Sub

    Private Sub buscarNotas()
        Dim rs As New Recordset
        Dim ano As String = Mid(txtMesAno.Text, 3, 4)
        Dim mes As String = Mid(txtMesAno.Text, 1, 2)
        Dim sql As String = "SELECT `id`, `data_lancamento`, `data_nf`, `numero_nf`, `serie_nf`, `valor_nf`, `cfop`, `chave_eletronica_nf`, `id_fornecedor`, `nome_fornecedor` " &
            "FROM `" & classPrincipal.strBD_Almox & "`.`entrada_servicos` WHERE `data_lancamento` BETWEEN @p0 AND @p1 ORDER BY `data_lancamento`, `numero_nf`"
        ' The grid is cleared first, so a failed query leaves it empty and the total shows 0.
        dgvNotas.Rows.Clear()
        ' @p0 and @p1 take the first and last day of the month. For example, "022024" gives
        ' 2024-02-01 and 2024-02-29.
        If classMySQL.Consultar(sql, rs, True, True, {ano & "-" & mes & "-01", ano & "-" & mes & "-" & Date.DaysInMonth(ano, mes)}) Then
            Do While Not rs.EOF
                ' The order of these values sets the cell indices that the double-click handler
                ' reads. NULL dates become empty text.
                dgvNotas.Rows.Add(rs.Fields("id").Value,
                                  If(IsDBNull(rs.Fields("data_lancamento").Value), "", Format(rs.Fields("data_lancamento").Value, "dd/MM/yyyy")),
                                  If(IsDBNull(rs.Fields("data_nf").Value), "", Format(rs.Fields("data_nf").Value, "dd/MM/yyyy")),
                                  rs.Fields("numero_nf").Value,
                                  rs.Fields("serie_nf").Value,
                                  Format(rs.Fields("valor_nf").Value, "Standard"),
                                  rs.Fields("cfop").Value,
                                  rs.Fields("chave_eletronica_nf").Value,
                                  rs.Fields("id_fornecedor").Value,
                                  rs.Fields("nome_fornecedor").Value)
                rs.MoveNext()
            Loop
            rs.Close()
        End If
        lblTotal.Text = dgvNotas.Rows.Count
    End Sub

    Private Sub dgvNotas_DoubleClick(sender As Object, e As EventArgs) Handles dgvNotas.DoubleClick
        ' CurrentRow is Nothing when the grid has no rows.
        If dgvNotas.CurrentRow Is Nothing Then
            MsgBox("Não existe nota para atualização !", MsgBoxStyle.Information, "Atenção")
            Exit Sub
        End If
        Dim c As DataGridViewCellCollection = dgvNotas.CurrentRow.Cells
        ' Cells 0 to 8 are passed in grid order and the supplier name is left out. Appending ""
        ' turns Nothing into an empty string, and Val gives 0 for an empty supplier id.
        Dim frm As New FrmNotaServico(c(0).Value, c(1).Value, c(2).Value, c(3).Value & "", c(4).Value & "", c(5).Value, c(6).Value & "", c(7).Value & "", Val(c(8).Value & ""))
        frm.Show(Me)
    End Sub

    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        ' Unlike the other consults, Enter fires even on empty text, and btImportar then shows the
        ' warning.
        If e.KeyCode = Keys.Enter Then
            btImportar.PerformClick()
        End If
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
End Class
