' Shows two parts of a tax report for one open month: receivable operations in a grid, and
' per-customer retention totals in a second grid. On load, carregarCompetencia writes the open
' competence into txtMesAno as month followed by year (MMYYYY). Every query builds its date range
' by cutting that text. Import fills the operations grid and the customer-type list. Clicking a
' list row builds the retention summary for its id. CompetenciaValida must pass before either path
' parses txtMesAno, because CInt and Date.DaysInMonth throw on a malformed month or year.
Imports Modulos
Imports Modulos.classMySQL
Imports Apoio.UI

Public Class FrmInformacaoBlocoF


    Private Sub btImportar_Click(sender As Object, e As EventArgs) Handles btImportar.Click
        ' Checked first, because buscarBlocoF100 converts parts of txtMesAno with CInt, which
        ' throws on non-numeric text.
        If Not CompetenciaValida() Then Exit Sub
        Dim f As New Apoio.UI.frmAguarde
        f.Show(Me)

        ' The form is disabled while both grids reload, so no click can start a second load or a
        ' detail query halfway through.
        Me.Enabled = False
        buscarBlocoF100()
        buscarBlocoF600()
        Me.Enabled = True

        f.Close()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub FrmInformacaoBlocoF_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call carregarCompetencia()

    End Sub
    ''' <summary>
    ''' Reads only the first competence row whose fechado is null or 0. mes and ano are joined
    ''' without padding: "03" and "2000" give "032000". A mes stored as "3" gives "32000", which
    ''' CompetenciaValida later rejects as month 32.
    ''' </summary>
    Private Sub carregarCompetencia()
        Try
            Dim strSql As String = String.Empty
            Dim rs As New ADODB.Recordset
            Dim mes As String = String.Empty
            Dim ano As String = String.Empty

            strSql = "Select * from fechamento_competencia where ifnull(fechado,0)=0 "

            If Consultar(strSql, rs, True, True) Then
                ' A failed query, an empty result and an unexpected EOF all show the same message
                ' and leave txtMesAno unchanged.
                If rs.RecordCount > 0 Then
                    If Not rs.EOF Then
                        mes = IIf(IsDBNull(rs("mes").Value), "", rs("mes").Value)
                        ano = IIf(IsDBNull(rs("ano").Value), "", rs("ano").Value)
                        txtMesAno.Text = mes & ano
                        rs.Close()
                    Else
                        rs.Close()
                        MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERRO")
                        Exit Sub
                    End If
                Else
                    rs.Close()
                    MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERRO")
                    Exit Sub
                End If
            Else
                MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERRO")
                Exit Sub
            End If
        Catch ex As Exception
            ' A database error lands here with txtMesAno still unchanged, so import later fails
            ' validation rather than querying a wrong month.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Fills the operations grid for the competence month. Example: "022000" gives vData1
    ''' "2000-02-01", and DaysInMonth(2000, 2) = 29 gives vData2 "2000-02-29". The grid is cleared
    ''' first, so importing again replaces the rows instead of adding to them.
    ''' </summary>
    Private Sub buscarBlocoF100()
        Dim sql As String
        Dim rs As New ADODB.Recordset
        ' Characters 3 to 6 are the year and 1 to 2 the month, the MMYYYY layout that
        ' carregarCompetencia writes.
        Dim strAno As String = Mid(txtMesAno.Text, 3, 4)
        Dim strMes As String = Mid(txtMesAno.Text, 1, 2)
        Dim ultimoDia As Integer = Date.DaysInMonth(CInt(strAno), CInt(strMes))
        Dim vData1 As String = strAno & "-" & strMes & "-01"
        Dim vData2 As String = strAno & "-" & strMes & "-" & CStr(ultimoDia)

        dgvBlocoF100.Rows.Clear()

        ' Only the first row's conta is read, and every grid row shows it. If the query fails or
        ' returns nothing, conta stays Nothing and the cell is left empty.
        sql = "Select `conta` FROM `config_conta_poste` "
        Dim conta As String
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                conta = IIf(IsDBNull(rs("conta").Value), "", rs("conta").Value)
            End If
        End If
        ' Close is wrapped because rs may not be open when Consultar failed. Swallowing the error
        ' lets the same recordset object run the next query.
        Try
            If rs IsNot Nothing Then
                rs.Close()
            End If
        Catch ex As Exception

        End Try

        sql = sqlBlocoF100(vData1, vData2)

        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                ' Declared once outside the loop and overwritten on each row. Nulls become "" for
                ' text and 0 for numbers, so Format never receives DBNull.
                Dim vCOD_PART_F100, vDT_OPER_F100, vCST_PIS_F100, vCST_COFINS_F100, vDESC_DOC_OPER_F100 As String
                Dim vVL_OPER_F100, vVL_BC_PIS_F100, vALIQ_PIS_F100, vVL_PIS_F100, vVL_BC_COFINS_F100, vALIQ_COFINS_F100, vVL_COFINS_F100 As Double

                While Not rs.EOF
                    vCOD_PART_F100 = IIf(IsDBNull(rs("vCOD_PART_F100").Value), "", rs("vCOD_PART_F100").Value)
                    vDT_OPER_F100 = IIf(IsDBNull(rs("vDT_OPER_F100").Value), "", rs("vDT_OPER_F100").Value)
                    vVL_OPER_F100 = IIf(IsDBNull(rs("vVL_OPER_F100").Value), 0, rs("vVL_OPER_F100").Value)
                    vCST_PIS_F100 = IIf(IsDBNull(rs("vCST_PIS_F100").Value), "", rs("vCST_PIS_F100").Value)
                    vVL_BC_PIS_F100 = IIf(IsDBNull(rs("vVL_BC_PIS_F100").Value), 0, rs("vVL_BC_PIS_F100").Value)
                    vALIQ_PIS_F100 = IIf(IsDBNull(rs("vALIQ_PIS_F100").Value), 0, rs("vALIQ_PIS_F100").Value)
                    vVL_PIS_F100 = IIf(IsDBNull(rs("vVL_PIS_F100").Value), 0, rs("vVL_PIS_F100").Value)
                    vCST_COFINS_F100 = IIf(IsDBNull(rs("vCST_COFINS_F100").Value), "", rs("vCST_COFINS_F100").Value)
                    vVL_BC_COFINS_F100 = IIf(IsDBNull(rs("vVL_BC_COFINS_F100").Value), 0, rs("vVL_BC_COFINS_F100").Value)
                    vALIQ_COFINS_F100 = IIf(IsDBNull(rs("vALIQ_COFINS_F100").Value), 0, rs("vALIQ_COFINS_F100").Value)
                    vVL_COFINS_F100 = IIf(IsDBNull(rs("vVL_COFINS_F100").Value), 0, rs("vVL_COFINS_F100").Value)
                    vDESC_DOC_OPER_F100 = IIf(IsDBNull(rs("vDESC_DOC_OPER_F100").Value), "", rs("vDESC_DOC_OPER_F100").Value)

                    ' The argument order must match the grid's column order. The first cell and
                    ' the market-indicator text are fixed for every row. Format "Standard" writes
                    ' each amount with thousands separators and two decimals, following the
                    ' current culture.
                    dgvBlocoF100.Rows.Add("1 – Operação Representativa de Receita Auferida", vCOD_PART_F100, vDT_OPER_F100, Format(vVL_OPER_F100, "Standard"), _
                                          vCST_PIS_F100, Format(vVL_BC_PIS_F100, "Standard"), Format(vALIQ_PIS_F100, "Standard"), Format(vVL_PIS_F100, "Standard"), _
                                          vCST_COFINS_F100, Format(vVL_BC_COFINS_F100, "Standard"), Format(vALIQ_COFINS_F100, "Standard"), Format(vVL_COFINS_F100, "Standard"), _
                                          "0 – Operação no Mercado Interno", conta, vDESC_DOC_OPER_F100)

                    rs.MoveNext()
                End While
            End If
        End If

        Try
            If rs IsNot Nothing Then
                rs.Close()
            End If
        Catch ex As Exception

        End Try

        ' These indexes follow the order of Rows.Add above: 2 is the date, 4 and 8 are the PIS and
        ' COFINS CSTs (centred), and the amounts are right-aligned.
        dgvBlocoF100.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvBlocoF100.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoF100.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvBlocoF100.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoF100.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoF100.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoF100.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvBlocoF100.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoF100.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoF100.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoF100.SelectionMode = DataGridViewSelectionMode.FullRowSelect

    End Sub

    ''' <summary>
    ''' Lists every tipo_cliente row ordered by id. The id goes in column 0 because the click
    ''' handler reads it from there.
    ''' </summary>
    Friend Sub buscarBlocoF600()
        Dim sql As String
        Dim rs As New ADODB.Recordset

        sql = "SELECT * FROM `tipo_cliente` ORDER BY `id` "

        dgvBlocoF600Empresa.Rows.Clear()
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                While Not rs.EOF
                    dgvBlocoF600Empresa.Rows.Add(rs("id").Value, rs("descricao").Value)
                    rs.MoveNext()
                End While
            End If
        End If

    End Sub

    Private Sub dgvBlocoF600Empresa_Click(sender As Object, e As EventArgs) Handles dgvBlocoF600Empresa.Click
        Dim id As Integer
        ' With no rows there is no id to read, so the user is told and no query runs.
        If dgvBlocoF600Empresa.Rows.Count > 0 Then
            ' The cell value is converted to Integer and then passed on as the consreg filter of
            ' buscarDetalheEmpresa.
            id = dgvBlocoF600Empresa(0, dgvBlocoF600Empresa.CurrentRow.Index).Value
        Else
            MsgBox("Não existe itens para visualização !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Atenção")
            Exit Sub
        End If
        ' Validated after the id is read but before buscarDetalheEmpresa, which parses txtMesAno
        ' the same way buscarBlocoF100 does.
        If Not CompetenciaValida() Then Exit Sub

        buscarDetalheEmpresa(id)

    End Sub
    ''' <summary>
    ''' Builds one summary row from the notes of consumer id with flgst 'P' and datapag inside the
    ''' month. PIS, COFINS and base are taken from ITENSSERV by the faturamento database function,
    ''' called once per column with a fixed item code.
    ''' </summary>
    Friend Sub buscarDetalheEmpresa(id As Integer)
        Dim sql As String
        Dim rs As New ADODB.Recordset
        Dim strAno As String = Mid(txtMesAno.Text, 3, 4)
        Dim strMes As String = Mid(txtMesAno.Text, 1, 2)
        Dim ultimoDia As Integer = Date.DaysInMonth(CInt(strAno), CInt(strMes))
        Dim vData1 As String = strAno & "-" & strMes & "-01"
        Dim vData2 As String = strAno & "-" & strMes & "-" & CStr(ultimoDia)
        Dim vDT_RET_F600 As String = ""
        Dim vVL_BC_RET_F600, vVL_RET_F600 As Double
        Dim vCNPJ_F600 As String = ""
        Dim vVL_RET_PIS_F600 As Double = 0
        Dim vVL_RET_COFINS_F600 As Double = 0
        Dim vIND_DEC_F600 As String
        Dim vTotal As Double = 0

        sql = "SELECT `c`.`id_antigo`, `c`.`consreg`, `nf`.`datapag` vDT_RET_F600, "
        sql = sql & "`nf`.`itensserv` linha, `c`.`cpf_cnpj` vCNPJ_F600, "
        sql = sql & " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9090000001') AS 'vVL_RET_PIS_F600', "
        sql = sql & " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '9090000002') AS 'vVL_RET_COFINS_F600', "
        sql = sql & " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302020080') AS 'vVL_BC_RET_F600', "
        sql = sql & "'0' vIND_DEC_F600 "
        sql = sql & "FROM (`" & classPrincipal.strBD_Faturamento & "`.`nf` `nf` "
        sql = sql & "INNER JOIN `" & classPrincipal.strBD_Faturamento & "`.`consum` `c` ON ((`nf`.`cons_id` = `c`.`consreg`))) "
        ' The id and both dates are concatenated into the SQL text. Both bounds are inclusive
        ' string comparisons against 'yyyy-mm-dd'.
        sql = sql & "WHERE `nf`.`datapag` >= '" & vData1 & "' AND `nf`.`datapag` <= '" & vData2 & "' AND `c`.`consreg` = " & CStr(id) & " AND `nf`.`flgst` = 'P' ORDER BY `nf`.`numnf` "
        dgvBlocoF600detalhe.Rows.Clear()
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                ' The totals start at zero for each query, so picking another row never carries
                ' the previous row's sums.
                vVL_BC_RET_F600 = 0
                vVL_RET_F600 = 0
                vVL_RET_PIS_F600 = 0
                vVL_RET_COFINS_F600 = 0

                While Not rs.EOF
                    ' Date and CNPJ are overwritten on every row, so the summary shows those of
                    ' the last note in numnf order.
                    vDT_RET_F600 = IIf(IsDBNull(rs("vDT_RET_F600").Value), "", rs("vDT_RET_F600").Value)
                    vCNPJ_F600 = IIf(IsDBNull(rs("vCNPJ_F600").Value), "", rs("vCNPJ_F600").Value)
                    vIND_DEC_F600 = IIf(IsDBNull(rs("vIND_DEC_F600").Value), "", rs("vIND_DEC_F600").Value)
                    ' Running sums, with null treated as 0. Example: two notes with PIS 6.50 and
                    ' 3.50 and COFINS 30.00 and 16.00 end with PIS 10.00 and COFINS 46.00, so
                    ' vVL_RET_F600 is 56.00.
                    vVL_RET_PIS_F600 = vVL_RET_PIS_F600 + IIf(IsDBNull(rs("vVL_RET_PIS_F600").Value), 0, rs("vVL_RET_PIS_F600").Value)
                    vVL_RET_COFINS_F600 = vVL_RET_COFINS_F600 + IIf(IsDBNull(rs("vVL_RET_COFINS_F600").Value), 0, rs("vVL_RET_COFINS_F600").Value)
                    vVL_RET_F600 = vVL_RET_PIS_F600 + vVL_RET_COFINS_F600
                    vVL_BC_RET_F600 = vVL_BC_RET_F600 + IIf(IsDBNull(rs("vVL_BC_RET_F600").Value), 0, rs("vVL_BC_RET_F600").Value)

                    ' Retention plus base. In the example above, bases of 1000.00 and 500.00 give
                    ' vTotal = 56.00 + 1500.00 = 1556.00.
                    vTotal = vVL_RET_F600 + vVL_BC_RET_F600
                    rs.MoveNext()
                End While
            End If
        End If

        Try
            If rs IsNot Nothing Then
                rs.Close()
            End If
        Catch ex As Exception

        End Try
        ' Added even when no note matched; the row then has an empty date and CNPJ and all amounts
        ' are 0.00. The nature text and code "6147" are constant for every customer.
        dgvBlocoF600detalhe.Rows.Add("01 - Retenção por Órgãos, Autarquias e Fundações Federais", vDT_RET_F600, Format(vTotal, "Standard"), Format(vVL_RET_F600, "Standard"), _
                                  "6147", "1 – Receita de Natureza Cumulativa", vCNPJ_F600, Format(vVL_RET_PIS_F600, "Standard"), Format(vVL_RET_COFINS_F600, "Standard"), _
                                  "0 – Beneficiária da Retenção / Recolhimento")

        ' Column 5, the fixed nature text, keeps the grid's default alignment.
        dgvBlocoF600detalhe.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvBlocoF600detalhe.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoF600detalhe.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoF600detalhe.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvBlocoF600detalhe.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvBlocoF600detalhe.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoF600detalhe.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvBlocoF600detalhe.SelectionMode = DataGridViewSelectionMode.FullRowSelect

    End Sub

    ''' <summary>The F100 operations of a month (vData1 to vData2, yyyy-mm-dd); the EFD Contribuicoes file reads them too.</summary>
    Friend Shared Function sqlBlocoF100(ByVal vData1 As String, ByVal vData2 As String) As String
        ' Each line ends in vbCrLf, so the text stays readable when logged. buscarFlocoF100 reads
        ' these aliases by name, so renaming one breaks the reader. Only operations with an
        ' idChave 17 value row and a supplier whose associado is 'N' are returned. A receivable
        ' with several such value rows appears once per row. The constant columns fill report
        ' fields that have no source in these tables.
        Dim sql As String
        sql = "Select `r`.`IdLancamento`, '1' vIND_OPER_F100, `f`.`nome` vCOD_PART_F100, '' vCOD_ITEM_F100, " & vbCrLf
        sql = sql & "`r`.`dataEmissao` vDT_OPER_F100, `r`.`valorDocumento` vVL_OPER_F100, `r`.`situacaotribpis` vCST_PIS_F100, " & vbCrLf
        sql = sql & "`r`.`basecalcpis` vVL_BC_PIS_F100, `r`.`aliqpis` vALIQ_PIS_F100, `r`.`valorpis` vVL_PIS_F100, " & vbCrLf
        sql = sql & "`r`.`situacaotribcof` vCST_COFINS_F100, `r`.`basecalccof` vVL_BC_COFINS_F100, " & vbCrLf
        sql = sql & "`r`.`aliqcof` vALIQ_COFINS_F100, `r`.`valorcof` vVL_COFINS_F100, '' vNAT_BC_CRED_F100, " & vbCrLf
        sql = sql & "'0' vIND_ORIG_CRED_F100, '' vCOD_CCUS_F100, `r`.`descricao` vDESC_DOC_OPER_F100 " & vbCrLf
        sql = sql & "FROM `" & classPrincipal.strBD_Financeiro & "`.`receber` `r` " & vbCrLf
        sql = sql & "INNER JOIN `" & classPrincipal.strBD_Financeiro & "`.`recebervalor` `c` On (`r`.`idLancamento` = `c`.`idLancamento`) " & vbCrLf
        sql = sql & "INNER JOIN `" & classPrincipal.strBD_Almox & "`.`fornecedor` `f` On (`r`.`fornecedor` = `f`.`id`) " & vbCrLf
        sql = sql & "WHERE `r`.`dataemissao` BETWEEN '" & vData1 & "' AND '" & vData2 & "' AND `f`.`associado` = 'N' " & vbCrLf
        sql = sql & "AND `c`.`idChave` = 17 ORDER BY `r`.`idLancamento` "
        Return sql
    End Function

    ''' <summary>
    ''' The queries build their date range from txtMesAno, so it must hold a whole month (MMYYYY);
    ''' otherwise the user is told and False is returned.
    ''' </summary>
    Private Function CompetenciaValida() As Boolean
        Dim mes, ano As Integer
        ' Month 13 ("132000") fails the range check. Mid takes at most four characters for the
        ' year, so ano cannot exceed 9999, and ano >= 1 keeps it inside the range Date.DaysInMonth
        ' accepts. "022000" passes as February 2000.
        If Integer.TryParse(Mid(txtMesAno.Text, 1, 2), mes) AndAlso Integer.TryParse(Mid(txtMesAno.Text, 3, 4), ano) AndAlso mes >= 1 AndAlso mes <= 12 AndAlso ano >= 1 Then Return True
        MsgBox("Competência em formato incorreto.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERRO")
        Return False
    End Function
End Class
