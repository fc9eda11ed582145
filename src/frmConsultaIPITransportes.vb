' Lists, for one month, the freight documents of two kinds in the dgvBlocoD100 grid and shows how
' many there are in lblTotal. Pressing Enter in txtMesAno or clicking btImportar calls buscar,
' which shows a wait form, disables the form and runs buscarD100 inside Try/Finally. buscarD100
' works out the first and last day of the month from the masked text, then runs two MySQL queries
' through classMySQL.Consultar: transport documents from entrada joined to entrada_det_transp,
' then service notes from entrada_servicos. Rows from both queries fill the same grid columns in
' the same order, with the first query's rows ahead of the second's.
Imports ADODB
Imports Apoio.UI
Imports Modulos

Public Class FrmConsultaIPITransportes

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub btImportar_Click(sender As Object, e As EventArgs) Handles btImportar.Click


        buscar()

    End Sub

    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        ' Only the empty case is filtered here; a partly typed value such as "03" still reaches
        ' buscarD100, which parses month and year without further checks.
        If txtMesAno.Text <> String.Empty Then
            If (e.KeyCode = Keys.Enter) Then
                ' PerformClick sends Enter through the same handler as the button, so both paths
                ' run buscar identically.
                btImportar.PerformClick()
            End If
        End If
    End Sub

    Private Sub buscar()
        ' The wait form is shown modeless with this form as owner, so it stays on top while this
        ' form is disabled.
        Dim frmAguarde As New frmAguarde
        frmAguarde.Show(Me)

        ' The form is disabled while the queries run, so another Buscar click cannot start a
        ' second search. It is re-enabled when buscarD100 finishes, even if it fails.
        Me.Enabled = False

        Try
            ' 1 - Buscar os dados do Bloco D100
            buscarD100()
        Finally

            Me.Enabled = True

            ' Being in the Finally block, the wait form is closed even when a query or the date
            ' parsing throws.
            frmAguarde.Close()
        End Try
    End Sub

    Private Sub buscarD100()
        ' One Recordset serves both queries; it is closed after the first result set is read and
        ' before the second query reuses it.
        Dim rs As Recordset = New Recordset
        Dim sSql As String
        ' Counts rows added from both queries together; it is written to lblTotal at the end.
        Dim iContItemD100 As Integer = 0

        ' Clearing first makes each search replace the grid contents instead of appending to the
        ' previous month's rows.
        dgvBlocoD100.Rows.Clear()

        ' The mask excludes prompts and literals, so Text is "MMYYYY" with no slash. For "032024",
        ' strAno gets the year "2024" and strMes gets the month "03".
        Dim strAno As String = Mid(txtMesAno.Text, 3, 4)
        Dim strMes As String = Mid(txtMesAno.Text, 1, 2)

        ' The two strings are converted to Integer implicitly; for "022024" this is
        ' DaysInMonth(2024, 2) = 29, and non-numeric text throws here.
        Dim iDiaFinal As Integer = DateTime.DaysInMonth(strAno, strMes)

        ' Dates are built as "YYYY-MM-DD" text for the SQL literals: "032024" gives "2024-03-01"
        ' and "2024-03-31". The day needs no zero padding because every month has at least 28
        ' days.
        Dim dataAux_Inicial As String = strAno & "-" & strMes & "-01"
        Dim dataAux_Final As String = strAno & "-" & strMes & "-" & iDiaFinal

        ' DADOS DE CONHECIMENTOS D100
        Dim idEntrada As String = String.Empty
        Dim serie As String = String.Empty
        Dim numero As String = String.Empty
        Dim dataEmissao As String = String.Empty
        Dim dataEntrada As String = String.Empty
        Dim codFornecedor As String = String.Empty
        Dim fornecedor As String = String.Empty
        Dim chaveCTE As String = String.Empty
        Dim cfop As String = String.Empty
        Dim ibgeOrigem As String = String.Empty
        Dim ibgeDestino As String = String.Empty
        Dim municipioOrigem As String = String.Empty
        Dim municipioDestino As String = String.Empty
        Dim vlDoc As String = String.Empty

        ' Buscar os dados da tabela de conhecimentos
        sSql = "SELECT `e`.`id`, `et`.`id_transportador` v_COD_PART_D100, `et`.`nome` v_NOME_PART_D100, " & vbCrLf
        sSql = sSql & "`et`.`serie_transp` v_SER_D100, `et`.`nr_conhecimento` v_NUM_DOC_D100, `et`.`chave_eletronica_transp` v_CHV_CTE_D100, " & vbCrLf
        sSql = sSql & "`e`.`data_entrada` v_DT_ENTRADA_D100, `et`.`data_nf` v_DT_NF_D100, " & vbCrLf
        sSql = sSql & "`et`.`valor_frete` v_VL_DOC_D100, `et`.`cfop` v_CFOP_D100," & vbCrLf
        ' Each of the four correlated subqueries looks up one cidade row by id_origem or
        ' id_destino; with no match the column is NULL and later shows as an empty cell.
        sSql = sSql & "(SELECT `i`.`ibge` FROM `" & classPrincipal.strBD_Cep_Selteza & "`.`cidade` `i` WHERE `e`.`id_origem` = `i`.`id`) v_COD_MUN_ORIG_D100, " & vbCrLf
        sSql = sSql & "(SELECT `i`.`descricao` FROM `" & classPrincipal.strBD_Cep_Selteza & "`.`cidade` `i` WHERE `e`.`id_origem` = `i`.`id`) v_MUN_ORIG_D100, " & vbCrLf
        sSql = sSql & "(SELECT `i`.`ibge` From `" & classPrincipal.strBD_Cep_Selteza & "`.`cidade` `i` WHERE `e`.`id_destino` = `i`.`id`) v_COD_MUN_DEST_D100, " & vbCrLf
        sSql = sSql & "(SELECT `i`.`descricao` FROM `" & classPrincipal.strBD_Cep_Selteza & "`.`cidade` `i` WHERE `e`.`id_destino` = `i`.`id`) v_MUN_DEST_D100 " & vbCrLf
        ' Database names from classPrincipal and the date strings are concatenated straight into
        ' the SQL text.
        sSql = sSql & "FROM (`" & classPrincipal.strBD_Almox & "`.`entrada` `e` " & vbCrLf
        sSql = sSql & "INNER JOIN `" & classPrincipal.strBD_Almox & "`.`entrada_det_transp` `et` ON ((`e`.`id` = `et`.`id_entrada`)))  " & vbCrLf
        sSql = sSql & "WHERE `e`.`data_entrada` BETWEEN '" & dataAux_Inicial & "' AND '" & dataAux_Final & "' AND `e`.`natureza` = 'Compras' " & vbCrLf
        sSql = sSql & "AND `et`.`cfop` IN (1353,2353,2355,1355) " & vbCrLf
        sSql = sSql & "ORDER BY `e`.`numero_nf` "
        ' When Consultar returns False this block is skipped entirely, and the services query
        ' still runs afterwards.
        If classMySQL.Consultar(sSql, rs, True, True) = True Then
            If rs.RecordCount > 0 Then
                While rs.EOF = False
                    ' IIf evaluates both branches, but reading Value twice is harmless; NULL
                    ' becomes "" so the String assignment never receives DBNull.
                    idEntrada = IIf(IsDBNull(rs.Fields("id").Value), "", rs.Fields("id").Value)
                    numero = IIf(IsDBNull(rs.Fields("v_NUM_DOC_D100").Value), "", rs.Fields("v_NUM_DOC_D100").Value)
                    codFornecedor = IIf(IsDBNull(rs.Fields("v_COD_PART_D100").Value), "", rs.Fields("v_COD_PART_D100").Value)
                    fornecedor = IIf(IsDBNull(rs.Fields("v_NOME_PART_D100").Value), "", rs.Fields("v_NOME_PART_D100").Value)
                    serie = IIf(IsDBNull(rs.Fields("v_SER_D100").Value), "", rs.Fields("v_SER_D100").Value)
                    dataEmissao = IIf(IsDBNull(rs.Fields("v_DT_NF_D100").Value), "", rs.Fields("v_DT_NF_D100").Value)
                    chaveCTE = IIf(IsDBNull(rs.Fields("v_CHV_CTE_D100").Value), "", rs.Fields("v_CHV_CTE_D100").Value)
                    dataEntrada = IIf(IsDBNull(rs.Fields("v_DT_ENTRADA_D100").Value), "", rs.Fields("v_DT_ENTRADA_D100").Value)
                    ibgeOrigem = IIf(IsDBNull(rs.Fields("v_COD_MUN_ORIG_D100").Value), "", rs.Fields("v_COD_MUN_ORIG_D100").Value)
                    ibgeDestino = IIf(IsDBNull(rs.Fields("v_COD_MUN_DEST_D100").Value), "", rs.Fields("v_COD_MUN_DEST_D100").Value)
                    municipioOrigem = IIf(IsDBNull(rs.Fields("v_MUN_ORIG_D100").Value), "", rs.Fields("v_MUN_ORIG_D100").Value)
                    municipioDestino = IIf(IsDBNull(rs.Fields("v_MUN_DEST_D100").Value), "", rs.Fields("v_MUN_DEST_D100").Value)
                    cfop = IIf(IsDBNull(rs.Fields("v_CFOP_D100").Value), "", rs.Fields("v_CFOP_D100").Value)
                    ' The amount alone defaults to "0" instead of "", so the value column shows a
                    ' zero for a NULL freight value.
                    vlDoc = IIf(IsDBNull(rs.Fields("v_VL_DOC_D100").Value), "0", rs.Fields("v_VL_DOC_D100").Value)

                    ' The argument order must match the grid's column order: id, amount, number,
                    ' series, issue date, entry date, supplier code, name, CFOP, origin IBGE and
                    ' name, destination IBGE and name, key.
                    dgvBlocoD100.Rows.Add(idEntrada, Format(vlDoc, "Standard"), numero, serie, dataEmissao, dataEntrada, codFornecedor, fornecedor, cfop, ibgeOrigem, municipioOrigem, ibgeDestino, municipioDestino, chaveCTE)

                    iContItemD100 = iContItemD100 + 1
                    rs.MoveNext()
                End While
            End If
            ' Close runs whether or not any rows came back, since it sits outside the RecordCount
            ' check.
            rs.Close()
        End If
        ' PEGAR OS DADOS DAS NOTAS DE COMPRA DE SERVIÇOS
        sSql = "SELECT `s`.`id`, `s`.`cfop` cfop, `s`.`id_fornecedor` cod_part, `s`.`serie_nf` ser, `s`.`numero_nf` num_doc, " & vbCrLf
        sSql = sSql & "`s`.`chave_eletronica_nf` chv_nfe, `s`.`data_nf` dt_doc, `s`.`data_lancamento` dt_drm, `s`.`nome_fornecedor` nome_part, " & vbCrLf
        sSql = sSql & "(SELECT `i`.`ibge` FROM `" & classPrincipal.strBD_Cep_Selteza & "`.`cidade` `i` WHERE `s`.`id_origem` = `i`.`id`) v_COD_MUN_ORIG_D100, " & vbCrLf
        sSql = sSql & "(SELECT `i`.`descricao` FROM `" & classPrincipal.strBD_Cep_Selteza & "`.`cidade` `i` WHERE `s`.`id_origem` = `i`.`id`) v_MUN_ORIG_D100, " & vbCrLf
        sSql = sSql & "(SELECT `i`.`ibge` From `" & classPrincipal.strBD_Cep_Selteza & "`.`cidade` `i` WHERE `s`.`id_destino` = `i`.`id`) v_COD_MUN_DEST_D100, " & vbCrLf
        sSql = sSql & "(SELECT `i`.`descricao` FROM `" & classPrincipal.strBD_Cep_Selteza & "`.`cidade` `i` WHERE `s`.`id_destino` = `i`.`id`) v_MUN_DEST_D100, " & vbCrLf
        sSql = sSql & "`s`.`valor_nf` vl_doc  " & vbCrLf
        sSql = sSql & "FROM `" & classPrincipal.strBD_Almox & "`.`entrada_servicos` s " & vbCrLf
        sSql = sSql & "WHERE `s`.`data_lancamento` Between '" & dataAux_Inicial & "' AND '" & dataAux_Final & "'" & vbCrLf
        ' Only CFOPs 1355 and 2355 are taken here, a subset of the first query's four, further
        ' restricted by id_tipo_nota.
        sSql = sSql & "AND `s`.`cfop` in (1355,2355) AND `s`.`id_tipo_nota` IN(3,6) "
        If classMySQL.Consultar(sSql, rs, True, True) = True Then
            If rs.RecordCount > 0 Then
                While rs.EOF = False
                    idEntrada = IIf(IsDBNull(rs.Fields("id").Value), "", rs.Fields("id").Value)
                    numero = IIf(IsDBNull(rs.Fields("num_doc").Value), "", rs.Fields("num_doc").Value)
                    codFornecedor = IIf(IsDBNull(rs.Fields("cod_part").Value), "", rs.Fields("cod_part").Value)
                    fornecedor = IIf(IsDBNull(rs.Fields("nome_part").Value), "", rs.Fields("nome_part").Value)
                    serie = IIf(IsDBNull(rs.Fields("ser").Value), "", rs.Fields("ser").Value)
                    dataEmissao = IIf(IsDBNull(rs.Fields("dt_doc").Value), "", rs.Fields("dt_doc").Value)
                    ' The NF-e key goes into the same column as the CT-e key of the first query,
                    ' and data_lancamento fills the entry date column.
                    chaveCTE = IIf(IsDBNull(rs.Fields("chv_nfe").Value), "", rs.Fields("chv_nfe").Value)
                    dataEntrada = IIf(IsDBNull(rs.Fields("dt_drm").Value), "", rs.Fields("dt_drm").Value)
                    ibgeOrigem = IIf(IsDBNull(rs.Fields("v_COD_MUN_ORIG_D100").Value), "", rs.Fields("v_COD_MUN_ORIG_D100").Value)
                    ibgeDestino = IIf(IsDBNull(rs.Fields("v_COD_MUN_DEST_D100").Value), "", rs.Fields("v_COD_MUN_DEST_D100").Value)
                    municipioOrigem = IIf(IsDBNull(rs.Fields("v_MUN_ORIG_D100").Value), "", rs.Fields("v_MUN_ORIG_D100").Value)
                    municipioDestino = IIf(IsDBNull(rs.Fields("v_MUN_DEST_D100").Value), "", rs.Fields("v_MUN_DEST_D100").Value)
                    cfop = IIf(IsDBNull(rs.Fields("cfop").Value), "", rs.Fields("cfop").Value)
                    vlDoc = IIf(IsDBNull(rs.Fields("vl_doc").Value), "0", rs.Fields("vl_doc").Value)

                    dgvBlocoD100.Rows.Add(idEntrada, Format(vlDoc, "Standard"), numero, serie, dataEmissao, dataEntrada, codFornecedor, fornecedor, cfop, ibgeOrigem, municipioOrigem, ibgeDestino, municipioDestino, chaveCTE)

                    iContItemD100 = iContItemD100 + 1
                    rs.MoveNext()
                End While
            End If
            rs.Close()
        End If

        ' Set on every search so clicking any cell selects the whole row.
        dgvBlocoD100.SelectionMode = DataGridViewSelectionMode.FullRowSelect


        ' The Integer count is converted to text implicitly; zero is shown when neither query
        ' returned rows.
        lblTotal.Text = iContItemD100


    End Sub

End Class
