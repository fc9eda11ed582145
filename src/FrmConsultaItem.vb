' Lists the items of one energy invoice, chosen by the shared modEventos.CODIGO_NOTA_IMPORTADA,
' and opens item details on double-click. Loading builds a join query and fills the grid through
' FillDataGrid; double-clicking stores the row's item code in
' modEventos.CODIGO_NOTA_IMPORTADA_ITEM before FrmDetalheItens opens modally.
Imports Modulos.classMySQL

Public Class FrmConsultaItem

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub carregarItens(codigoNota As Integer)
        Dim sql As String = ""
        sql &= "SELECT a.codigo_nota 'Nota', a.codigo_item 'Código', a.descricao_item 'Descrição', a.quantidade Quantidade, "
        ' MySQL FORMAT with the de_DE locale returns text such as 1.234,50 for 1234.5, so the
        ' value sorts and aligns as a string.
        sql &= "FORMAT(b.valor_contabil,2,'de_DE') 'Valor Contábil' "
        sql &= "FROM nota_energia_item a "
        sql &= "INNER JOIN nota_energia b "
        sql &= "ON (a.codigo_nota = b.codigo) "
        sql &= "WHERE a.codigo_nota = " & codigoNota & " "
        sql &= "ORDER BY a.codigo_item"

        FillDataGrid(sql, Me.dgvNotasItens)
        With Me.dgvNotasItens
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            ' Index 4 is the 'Valor Contábil' column, right-aligned because it is text.
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
    End Sub

    Private Sub FrmConsultaItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarItens(CInt(modEventos.CODIGO_NOTA_IMPORTADA))
    End Sub

    Private Sub dgvNotasItens_DoubleClick(sender As Object, e As EventArgs) Handles dgvNotasItens.DoubleClick
        If Me.dgvNotasItens.Rows.Count > 0 Then

            ' Column 1 is 'Código', the item code of the current row.
            modEventos.CODIGO_NOTA_IMPORTADA_ITEM = CStr(Me.dgvNotasItens(1, Me.dgvNotasItens.CurrentRow.Index).Value)
            FrmDetalheItens.ShowDialog()

        Else
            MsgBox("Não existe itens para visualização !", MsgBoxStyle.Information, "Atenção")
        End If
    End Sub
End Class
