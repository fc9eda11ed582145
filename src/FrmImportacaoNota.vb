Imports ADODB

''' <summary>
''' The month's import: lists the month's purchase and service notes (warehouse `entrada`,
''' `entrada_servicos`) and billing notes (`nf`, with the ICMS, PIS and COFINS of their items), and
''' Salvar rebuilds the month's summaries from the billing (modLocal.importarFaturamento).
''' </summary>
Public Class FrmImportacaoNota

    ''' <summary>Puts the first open competência (fechamento_competencia) into the month box, as the book forms do.</summary>
    Private Sub FrmImportacaoNota_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rs As New Recordset
        ' Competências with fechado null or 0 count as open, and the ordering by year then month
        ' picks the earliest one. The box receives mes followed by ano, the layout that the Mid
        ' calls elsewhere on this form split apart. The import button is enabled only when such a
        ' month is found.
        If classMySQL.Consultar("SELECT `mes`, `ano` FROM `fechamento_competencia` WHERE IFNULL(`fechado`, 0) = 0 ORDER BY `ano`, `mes`", rs, True, True) AndAlso rs.RecordCount > 0 Then
            txtMesAno.Text = rs.Fields("mes").Value & rs.Fields("ano").Value
            btImportar.Enabled = True
        Else
            MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
        End If
    End Sub

    ''' <summary>
    ''' Generates the month's energy notes for the energy consults: one `nota_energia` per billing note of the
    ''' month that is not cancelled, and on it one `nota_energia_item` per item set up in `config_nota_energia`.
    ''' </summary>
    Private Sub btGerarItensConsumo_Click(sender As Object, e As EventArgs) Handles btGerarItensConsumo.Click
        If Not CompetenciaValida(txtMesAno) Then Exit Sub
        ' Mid(3, 4) takes the year and Mid(1, 2) the month from the box, giving the
        ' year-then-month key stored in anomes and anomes_fat.
        Dim anoMes As Object() = {Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)}
        ' The three statements are chained with AndAlso, so each runs only if the one before it
        ' succeeded, and the message appears only if all three did. The delete runs first and
        ' removes the month's notes together with their items, and the LEFT JOIN also catches
        ' notes that have no items. Because of this, running the routine again regenerates the
        ' notes instead of duplicating them. The item insert joins with no ON clause, so every
        ' note gets every config_nota_energia row with quantity 1. ROW_NUMBER numbers those items
        ' per note, so three config rows give sequences 1, 2 and 3 on each note.
        If classMySQL.Executar("DELETE `i`, `n` FROM `nota_energia` `n` LEFT JOIN `nota_energia_item` `i` ON `i`.`codigo_nota` = `n`.`codigo` WHERE `n`.`anomes` = @p0", True, True, 0, anoMes) AndAlso
            classMySQL.Executar("INSERT INTO `nota_energia` (`codigo`, `anomes`, `valor_contabil`, `associado`) SELECT `numnf`, `anomes_fat`, `valortot`, 0 " &
                "FROM `" & classPrincipal.strBD_Faturamento & "`.`nf` WHERE `anomes_fat` = @p0 AND IFNULL(`flgst`, '') <> 'C'", True, True, 0, anoMes) AndAlso
            classMySQL.Executar("INSERT INTO `nota_energia_item` (`codigo_nota`, `codigo_sequencia`, `quantidade`, `codigo_item`, `descricao_item`, `id_unidade`, `cst_icms`, `cst_pis`, `cst_cofins`, `cst_ipi`, `conta_contabil`, `natureza_receita`, `sintegra`) " &
                "SELECT `n`.`codigo`, ROW_NUMBER() OVER (PARTITION BY `n`.`codigo` ORDER BY `c`.`codigo_item`), 1, `c`.`codigo_item`, `c`.`descricao_item`, `c`.`id_unidade`, `c`.`cst_icms`, `c`.`cst_pis`, `c`.`cst_cofins`, `c`.`cst_ipi`, `c`.`conta_contabil`, `c`.`natureza_receita`, `c`.`sintegra` " &
                "FROM `nota_energia` `n` JOIN `config_nota_energia` `c` WHERE `n`.`anomes` = @p0", True, True, 0, anoMes) Then
            MsgBox("Itens de consumo gerados com sucesso.", MsgBoxStyle.Information, "Fiscal.NET")
        End If
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub btImportar_Click(sender As Object, e As EventArgs) Handles btImportar.Click
        ' After CompetenciaValida, inicial and final are sent as @p0 and @p1, the date range for
        ' the warehouse queries. The year-month key is sent as @p2 for the billing queries.
        Dim inicial As String = "", final As String = ""
        If Not CompetenciaValida(txtMesAno, inicial, final) Then Exit Sub
        Dim parametros As Object() = {inicial, final, Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)}
        ' The backticked schema names are prefixed to the table names so that one connection can
        ' read the warehouse and billing databases.
        Dim almox As String = "`" & classPrincipal.strBD_Almox & "`."
        Dim fat As String = "`" & classPrincipal.strBD_Faturamento & "`."
        ' Each entrada becomes one row. The LEFT JOIN keeps entries that have no items, and their
        ' sums come back null. The ICMS base adds only the items whose icms is above zero.
        PreencherGrade(dgvNotaAlmox, Nothing, "SELECT `e`.`id`, DATE_FORMAT(`e`.`data_entrada`, '%d/%m/%Y'), DATE_FORMAT(`e`.`data_nf`, '%d/%m/%Y'), `e`.`numero_nf`, `e`.`serie_nf`, " &
            "FORMAT(`e`.`valor_nf`, 2, 'de_DE'), `e`.`cfop`, `e`.`natureza`, `e`.`id_fornecedor`, `e`.`nome_fornecedor`, NULL, FORMAT(SUM(IF(`d`.`icms` > 0, `d`.`valor_total`, 0)), 2, 'de_DE'), " &
            "FORMAT(SUM(`d`.`icms`), 2, 'de_DE'), MAX(`d`.`aliquota_icms`), NULL, FORMAT(SUM(`d`.`valordifal`), 2, 'de_DE'), NULL, NULL, NULL, `e`.`chave_eletronica_nf`, IFNULL(`e`.`ciap`, 0) " &
            "FROM " & almox & "`entrada` `e` LEFT JOIN " & almox & "`entrada_det` `d` ON `d`.`id_entrada` = `e`.`id` " &
            "WHERE `e`.`data_entrada` BETWEEN @p0 AND @p1 GROUP BY `e`.`id` ORDER BY `e`.`numero_nf`", parametros)
        PreencherGrade(dgvNotaServico, Nothing, "SELECT `id`, DATE_FORMAT(`data_lancamento`, '%d/%m/%Y'), DATE_FORMAT(`data_nf`, '%d/%m/%Y'), `numero_nf`, `serie_nf`, " &
            "FORMAT(`valor_nf`, 2, 'de_DE'), `cfop`, NULL, `id_fornecedor`, `nome_fornecedor`, `id_tipo_nota`, FORMAT(`base_icms`, 2, 'de_DE'), FORMAT(`valor_icms`, 2, 'de_DE'), NULL, NULL, " &
            "FORMAT(`valor_icms_dif`, 2, 'de_DE'), NULL, FORMAT(`valor_icms_substituicao`, 2, 'de_DE'), `chave_eletronica_nf`, NULL " &
            "FROM " & almox & "`entrada_servicos` WHERE `data_lancamento` BETWEEN @p0 AND @p1 ORDER BY `numero_nf`", parametros)
        ' This grid also lists cancelled notes, while lvBlocos below leaves out flgst 'C', so the
        ' two totals can differ.
        PreencherGrade(dgvNotaEnergia, lblTotalNotas, "SELECT `numnf`, `codclas`, `mesano_ref`, DATE_FORMAT(`dataleit`, '%d/%m/%Y'), FORMAT(`valortot`, 2, 'de_DE'), `ta`, `grupo`, `zona`, `livro`, `cfop`, `cons_id` " &
            "FROM " & fat & "`nf` WHERE `anomes_fat` = @p2 ORDER BY `numnf`", parametros)
        ' The label is passed to PreencherGrade above, so this line puts the prefix in front of
        ' whatever that call wrote.
        lblTotalNotas.Text = "Total de Notas: " & lblTotalNotas.Text
        ' Four columns call the billing schema's BUSCAVALORITEM on itensserv, once for each listed
        ' item code. numnf comes last, at subitem 11, where lvBlocos_DoubleClick reads it.
        PreencherLista(lvBlocos, "SELECT `codclas`, `mesano_ref`, FORMAT(`valortot`, 2, 'de_DE'), `grupo`, `ibge`, `cons_id`, " &
            "FORMAT(" & fat & "BUSCAVALORITEM(`itensserv`, '0302030002'), 2, 'de_DE'), FORMAT(" & fat & "BUSCAVALORITEM(`itensserv`, '0302030009'), 2, 'de_DE'), " &
            "FORMAT(" & fat & "BUSCAVALORITEM(`itensserv`, '0302020029'), 2, 'de_DE'), FORMAT(" & fat & "BUSCAVALORITEM(`itensserv`, '0302020030'), 2, 'de_DE'), `cfop`, `numnf` " &
            "FROM " & fat & "`nf` WHERE `anomes_fat` = @p2 AND IFNULL(`flgst`, '') <> 'C' ORDER BY `numnf`", parametros)
        lblTotalBlocos.Text = "Total de Notas: " & lvBlocos.Items.Count
        ' Saving becomes possible only after a listing has been loaded.
        btSalvar.Enabled = True
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        ' The month is checked again because the box may have been edited after the import.
        If Not CompetenciaValida(txtMesAno) Then Exit Sub
        If importarFaturamento(Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)) Then
            MsgBox("Importação do faturamento salva com sucesso.", MsgBoxStyle.Information, "Fiscal.NET")
        Else
            MsgBox("Problema ao salvar a importação do faturamento.", MsgBoxStyle.Exclamation, "Fiscal.NET")
        End If
    End Sub

    Private Sub dgvNotaAlmox_Click(sender As Object, e As EventArgs) Handles dgvNotaAlmox.Click
        ' An empty grid has no CurrentRow. Otherwise cell 0, the entrada id, selects the items
        ' shown in the detail list.
        If dgvNotaAlmox.CurrentRow Is Nothing Then Exit Sub
        PreencherLista(lvDetalhe, "SELECT `id_entrada`, `id_material`, `descricao`, `unidade`, `quantidade`, `aliquota_icms`, FORMAT(`icms`, 2, 'de_DE'), FORMAT(`ipi`, 2, 'de_DE'), " &
            "FORMAT(`valor_unitario`, 2, 'de_DE'), FORMAT(`valor_total`, 2, 'de_DE'), FORMAT(`valor_total_semimposto`, 2, 'de_DE'), FORMAT(`desconto_item`, 2, 'de_DE') " &
            "FROM `" & classPrincipal.strBD_Almox & "`.`entrada_det` WHERE `id_entrada` = @p0", {dgvNotaAlmox.CurrentRow.Cells(0).Value})
    End Sub

    ''' <summary>Opens the billing note's items, as FrmNotaEnergia does.</summary>
    Private Sub lvBlocos_DoubleClick(sender As Object, e As EventArgs) Handles lvBlocos.DoubleClick
        If lvBlocos.SelectedItems.Count = 0 Then Exit Sub
        ' The note number reaches FrmConsultaItem through a shared module field, so it has to be
        ' set before ShowDialog. With several rows selected, only the first is used.
        modEventos.CODIGO_NOTA_IMPORTADA = lvBlocos.SelectedItems(0).SubItems(11).Text
        FrmConsultaItem.ShowDialog()
    End Sub

    ''' <summary>Replaces the list's items with the rows of sql, one subitem per column.</summary>
    Private Sub PreencherLista(ByVal lista As ListView, ByVal sql As String, ByVal parametros As Object())
        Dim rs As New Recordset
        ' The list is cleared before the query runs, so a failed query leaves it empty instead of
        ' showing the rows from an earlier load.
        lista.Items.Clear()
        If Not classMySQL.Consultar(sql, rs, True, True, parametros) Then Exit Sub
        While Not rs.EOF
            ' Convert.ToString turns a null field into an empty string, so null columns show as
            ' blank.
            Dim item As New ListViewItem(Convert.ToString(rs.Fields(0).Value))
            ' The loop starts at 1 because field 0 has already become the item's text.
            For i = 1 To rs.Fields.Count - 1
                item.SubItems.Add(Convert.ToString(rs.Fields(i).Value))
            Next
            lista.Items.Add(item)
            rs.MoveNext()
        End While
        rs.Close()
    End Sub
End Class
