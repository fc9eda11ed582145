' Fills three grids from the database for the open tax period, held in txtMesAno as month then
' year, for example "032024". On load, carregarCompetencia copies the first open period into
' txtMesAno. The import button runs buscar, which fills E100 with the company state and the period
' dates. It then chooses one of two E110 calculations from the "empresa.fiscal.rio" setting, and
' lists launched taxes in E116. The search methods share only the txtMesAno text and
' classMySQL.Consultar, and each one clears its own grid before adding rows.
Imports Modulos

Public Class FrmInformacaoBlocoE

    Private Sub btImportar_Click(sender As System.Object, e As System.EventArgs) Handles btImportar.Click
        buscar()
    End Sub

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Finally block re-enables the form and closes the wait window even when a query or a date
    ''' conversion throws, so a bad txtMesAno value never leaves the form locked.
    ''' </summary>
    Private Sub buscar()
        Dim Aguarde As New Apoio.UI.frmAguarde
        Aguarde.Show(Me)
        Me.Enabled = False
        Try
        ' A missing setting comes back as the default, which is not "N", so it falls to
        ' buscarE110Rio; only the exact value "N" runs buscarE110.
        Dim rioEmpresa As String = getConfig("empresa.fiscal.rio", "")
        buscarE100()
        If rioEmpresa = "N" Then
            buscarE110()
        Else
            buscarE110Rio()
        End If
        buscarE116()
        Finally
            Me.Enabled = True
            Aguarde.Close()
        End Try
    End Sub

    Private Sub buscarE100()
        Dim sql As String
        Dim rst As New ADODB.Recordset

        Dim strUFEmpresa As String = ""
        ' Assumes the six-character month-year layout: "032024" gives year "2024" and month "03";
        ' any other layout makes DaysInMonth or later conversions throw.
        Dim strAno As String = Mid(txtMesAno.Text, 3, 4)
        Dim strMes As String = Mid(txtMesAno.Text, 1, 2)
        Dim numdias As Integer = Date.DaysInMonth(strAno, strMes)
        ' Built day-first, so for 03/2024 the grid shows "01/03/2024" to "31/03/2024", unlike the
        ' year-first dates used in the SQL of the other methods.
        Dim datIni = "01" & "/" & strMes & "/" & strAno
        Dim datFim = numdias & "/" & strMes & "/" & strAno

        ' Takes the state column of the first company row only.
        sql = "Select `descricao_Estado` v_UF_E200 FROM `empresa` LIMIT 1 "

        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                strUFEmpresa = IIf(IsDBNull(rst.Fields("v_UF_E200").Value), "", rst.Fields("v_UF_E200").Value)
            End If
            rst.Close()
        End If

        dgvBlocoE100.Rows.Clear()
        ' Always exactly one row; the state cell stays empty when the query fails or finds no
        ' company.
        dgvBlocoE100.Rows.Add(strUFEmpresa, datIni, datFim)

    End Sub

    Private Sub buscarE110Rio()

        Dim sql As String
        Dim rst As New ADODB.Recordset

        Dim strAno As String = Mid(txtMesAno.Text, 3, 4)
        Dim strMes As String = Mid(txtMesAno.Text, 1, 2)
        Dim numdias As Integer = Date.DaysInMonth(strAno, strMes)
        Dim datIni = strAno & "-" & strMes & "-01"
        Dim datFim = strAno & "-" & strMes & "-" & numdias
        ' Year comes before month here, so "032024" becomes 202403, the key format of the anomes
        ' columns.
        Dim intMesAno As Integer = CInt(strAno & strMes)
        Dim VlrAO As Double = 0.0

        sql = "SELECT `valor` v_VL_OR FROM `imposto_lancado` WHERE `anomes` = '" & intMesAno & "'"

        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF
                    ' IIf evaluates both branches, and a NULL value adds the text "0", which
                    ' converts implicitly to zero.
                    VlrAO += IIf(IsDBNull(rst.Fields("v_VL_OR").Value), "0", rst.Fields("v_VL_OR").Value)
                    rst.MoveNext()
                Loop
            End If
            rst.Close()
        End If
        dgvBlocoE110.Rows.Clear()
        ' Only the first of the fourteen cells carries a computed value, the period total; the
        ' other thirteen are literal text and not formatted numbers.
        dgvBlocoE110.Rows.Add(Format(VlrAO, "Standard"), "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00",
                              "0,00", "0,00", "0,00", "0,00", "0,00", "0,00")

        dgvBlocoE110.SelectionMode = DataGridViewSelectionMode.FullRowSelect

    End Sub

    Private Sub buscarE116()

        Dim sql As String
        Dim rst As New ADODB.Recordset

        Dim strAno As String = Mid(txtMesAno.Text, 3, 4)
        Dim strMes As String = Mid(txtMesAno.Text, 1, 2)
        Dim numdias As Integer = Date.DaysInMonth(strAno, strMes)
        Dim datIni = strAno & "-" & strMes & "-01"
        Dim datFim = strAno & "-" & strMes & "-" & numdias
        Dim intMesAno As Integer = CInt(strAno & strMes)

        sql = "SELECT "

        ' A NULL tipo_imposto fails the comparison and also gets '003'.
        sql += "CASE WHEN `tipo_imposto` = 2 THEN '006' ELSE '003' END v_COD_OR_E116, "
        sql += "`valor` v_VL_OR_E116, `data_vencto` v_DT_VCTO_E116, `id_receita` v_COD_REC_E116, "
        sql += "'' v_NUM_PROC_E116, '' v_IND_PROC_E116, '' v_PROC_E116, `observacao` v_TXT_COMPL_E116, "
        sql += "`mes_ano_formatado` v_MES_REF_E116 "
        sql += "FROM `imposto_lancado` "
        ' Every row shares the same anomes, so the rows come out ordered by tipo_imposto.
        sql += "WHERE `anomes` = '" & intMesAno & "' ORDER BY `anomes`, `tipo_imposto` "

        ' Cleared before the query, so a failed query leaves the grid empty rather than showing
        ' rows from an earlier period.
        dgvBlocoE116.Rows.Clear()

        If classMySQL.Consultar(sql, rst, True, True) Then

            If rst.RecordCount > 0 Then

                Dim varCodOR, VarValOR, DataVenct, CodRec, DescCompl, MesAno As String

                While Not rst.EOF

                    varCodOR = IIf(IsDBNull(rst.Fields("v_COD_OR_E116").Value), "", rst.Fields("v_COD_OR_E116").Value)
                    VarValOR = IIf(IsDBNull(rst.Fields("v_VL_OR_E116").Value), "0", rst.Fields("v_VL_OR_E116").Value)
                    DataVenct = IIf(IsDBNull(rst.Fields("v_DT_VCTO_E116").Value), "", rst.Fields("v_DT_VCTO_E116").Value)
                    ' The "0000" format pads a numeric revenue id to four digits, for example 46
                    ' becomes "0046".
                    CodRec = IIf(IsDBNull(rst.Fields("v_COD_REC_E116").Value), "", Format(rst.Fields("v_COD_REC_E116").Value, "0000"))
                    DescCompl = IIf(IsDBNull(rst.Fields("v_TXT_COMPL_E116").Value), "", rst.Fields("v_TXT_COMPL_E116").Value)
                    MesAno = IIf(IsDBNull(rst.Fields("v_MES_REF_E116").Value), "", rst.Fields("v_MES_REF_E116").Value)

                    dgvBlocoE116.Rows.Add(varCodOR, Format(VarValOR, "Standard"), DataVenct, CodRec, DescCompl, MesAno)

                    rst.MoveNext()

                End While
            End If

            ' Column 4, the complement text, keeps its default alignment.
            dgvBlocoE116.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvBlocoE116.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvBlocoE116.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvBlocoE116.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvBlocoE116.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            dgvBlocoE116.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        End If
        ' Close is wrapped because the recordset may never have opened when Consultar failed; any
        ' error from closing is ignored.
        Try
            If Not rst Is Nothing Then rst.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FrmInformacaoBlocoE_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        carregarCompetencia()
    End Sub

    ''' <summary>
    ''' Sets txtMesAno from the first row with fechado NULL or 0, and leaves it unchanged on any
    ''' failure.
    ''' </summary>
    Private Sub carregarCompetencia()

        Try

            Dim vSql As String = String.Empty
            Dim rst2 As New ADODB.Recordset
            Dim strMes As String = String.Empty
            Dim strAno As String = String.Empty

            ' With no ORDER BY, the database decides which period is used when several are open.
            vSql = "Select * from fechamento_competencia where ifnull(fechado,0)=0 "

            If classMySQL.Consultar(vSql, rst2, True, True) Then

                If rst2.RecordCount > 0 Then
                    If Not rst2.EOF Then
                        strMes = IIf(IsDBNull(rst2.Fields("mes").Value), "", rst2.Fields("mes").Value)
                        strAno = IIf(IsDBNull(rst2.Fields("ano").Value), "", rst2.Fields("ano").Value)
                        ' mes must already be two digits, because every search method reads the
                        ' month from the first two characters.
                        txtMesAno.Text = strMes & strAno
                        rst2.Close()
                    Else
                        rst2.Close()
                        MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                        Exit Sub
                    End If
                Else
                    rst2.Close()
                    MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                    Exit Sub
                End If
            Else
                MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub buscarE110()
        Dim sql As String
        Dim rst As New ADODB.Recordset

        Dim strImposto, strDifal, strCioap, strIcsmST, strTotalDebitos, strEstornos, strSaldoCredor, strTotalCreditos As String
        Dim strSaldoApurado, strDeducao, strImpostoRecolherFecp, strSaldoCredorTransporParaProxMes, strCultura As String
        Dim strSaldoCredorAnterior, strImpostoRecolher, strImpostoRecolherPrim, strImpostoRecolherSeg, strSaldoApuradoSemFecp As String

        Dim strAno As String = Mid(txtMesAno.Text, 3, 4)
        Dim strMes As String = Mid(txtMesAno.Text, 1, 2)
        Dim intMesAno As Integer = CInt(strAno & strMes)
        Dim numdias As Integer = Date.DaysInMonth(strAno, strMes)
        Dim datIni = strAno & "-" & strMes & "-01"
        Dim datFim = strAno & "-" & strMes & "-" & numdias
        ' CDate parses the text under the current culture; with day-first order, 03/2024 gives
        ' 20/04/2024 here and 16/04/2024 for slice2 after AddMonths(1).
        Dim slice1 As Date = CDate("20" & "/" & strMes & "/" & strAno)
        Dim slice2 As Date = CDate("16" & "/" & strMes & "/" & strAno)
        slice2 = slice2.AddMonths(1)
        slice1 = slice1.AddMonths(1)

        ' The aggregates have no GROUP BY, so MySQL returns one row even when no invoice matches,
        ' with NULL sums that are read back as "0" below.
        sql = "SELECT `parcela01`, `parcela02`, SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) `imposto`, `difal`, `ciap`, `icms_st`,  IFNULL(`cultura`,0) `cultura`, " & vbCrLf
        sql += "TRUNCATE(`icms_st`/ 2, 2) AS `icms_st_parcela02`, " & vbCrLf
        sql += "`icms_st` - TRUNCATE(`icms_st`/ 2, 2) As `icms_st_parcela01`, " & vbCrLf
        ' Example: imposto 1000, difal 50, ciap 40 and cultura 9.95 give saldo 1000.05.
        sql += "ROUND((SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal`) - (`ciap`+ IFNULL(`cultura`,0)),2)  As `saldo`, " & vbCrLf
        sql += "TRUNCATE(( ROUND( (SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal`) - (`ciap` + IFNULL(`cultura`,0)),2))   /2, 2) AS `imposto_parcela02`,  " & vbCrLf
        ' Parcela02 is truncated, and parcela01 takes the unrounded rest, so the odd cent goes to
        ' parcela01: 1000.05 splits into 500.03 and 500.02.
        sql += "((SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal`) - (`ciap` + IFNULL(`cultura`,0))) - TRUNCATE(( ROUND( (SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal`) - (`ciap` + IFNULL(`cultura`,0)),2))   /2, 2) As `imposto_parcela01`, " & vbCrLf
        sql += "SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal` As `total_debito` " & vbCrLf
        sql += " FROM( " & vbCrLf
        sql += "        SELECT '" & slice2 & "' parcela01, '" & slice1 & "' parcela02, "
        ' For each invoice, both value fields add the values of two item codes found by
        ' BUSCAVALORITEM. FORMAT followed by REPLACE strips the thousands commas so the text sums
        ' as a number. Invoices outside the reference month add 0.
        sql += vbTab & vbTab & "IF(`mesano_ref` = " & intMesAno & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030009'), 2), ',', '') + "
        sql += "REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302062009'), 2), ',', ''), 0) AS `vlr_icms_fx01`, " & vbCrLf
        sql += vbTab & vbTab & "IF(`mesano_ref` = " & intMesAno & ", REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030010'), 2), ',', '') + "
        sql += "REPLACE(FORMAT(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302063001'), 2), ',', ''), 0) AS `vlr_icms_fx02`," & vbCrLf
        sql += "        IFNULL((SELECT SUM(`ee`.`valordifal`) AS 'difal' " & vbCrLf
        sql += "            FROM `" & classPrincipal.strBD_Almox & "`.`entrada` `e` " & vbCrLf
        sql += "            INNER JOIN `" & classPrincipal.strBD_Almox & "`.`entrada_det` `ee` ON (`ee`.`id_entrada` = `e`.`id`) " & vbCrLf
        ' difal totals valordifal of all stock entries dated within the calendar month,
        ' independent of the invoice rows.
        sql += "            WHERE `e`.`data_entrada` BETWEEN '" & datIni & "' AND '" & datFim & "'), 0) AS difal," & vbCrLf
        sql += "        IFNULL((SELECT SUM(`valor_parcela_paga`) AS 'ciap' FROM `ciap` WHERE `ano_mes_parcela` = '" & intMesAno & "'), 0) AS ciap, " & vbCrLf
        sql += "        (SELECT SUM(`imposto`) AS 'icms_st' FROM `resumo_cfop` WHERE `ano_mes` = '" & intMesAno & "' AND `tipo` = 'ST') AS icms_st, " & vbCrLf
        sql += "        (SELECT IFNULL(`valor2`,0) AS 'cultura' FROM `regime_especial_dime` WHERE `ano_mes` = '" & intMesAno & "') AS cultura " & vbCrLf
        sql += "FROM " & classPrincipal.strBD_Faturamento & ".`nf` " & vbCrLf
        ' Besides the reference month, this admits invoices with flgst 'C' whose datast falls in
        ' the month and whose year-month differs from anomes_fat. For example, datast "2024-03-10"
        ' gives "202403"; those rows add 0 through the IF above.
        sql += "WHERE ((`mesano_ref` = " & intMesAno & ") OR (`nf`.`flgst` = 'C' AND `nf`.`anomes_fat` <> REPLACE(LEFT(`nf`.`datast`, 7),'-','') " & _
                                        "AND `nf`.`datast` BETWEEN '" & datIni & "' AND '" & datFim & "'))) AS `subquery` " & vbCrLf

        If classMySQL.Consultar(sql, rst, True, True) Then

            If rst.RecordCount > 0 Then

                ' Grid order: prior credit balance, imposto, difal, reversals, credit balance,
                ' total credits, deduction, assessed balance, ST, payable, first payable, FECP,
                ' second payable, total debits; the zero cells are fixed.
                strSaldoCredorAnterior = 0
                strImposto = IIf(IsDBNull(rst.Fields("imposto").Value), "0", rst.Fields("imposto").Value)
                strEstornos = 0
                strDifal = IIf(IsDBNull(rst.Fields("difal").Value), "0", rst.Fields("difal").Value)
                strSaldoCredor = 0
                strTotalCreditos = 0
                strSaldoApurado = 0
                strCioap = IIf(IsDBNull(rst.Fields("ciap").Value), "0", rst.Fields("ciap").Value)
                strCultura = IIf(IsDBNull(rst.Fields("cultura").Value), "0", rst.Fields("cultura").Value)
                ' Deduction is ciap plus cultura, for example 40 + 9.95 = 49.95, kept as text.
                strDeducao = CDbl(strCioap) + CDbl(strCultura)
                strIcsmST = 0
                strImpostoRecolher = 0
                ' The first and second payable cells both show the whole saldo, not the two
                ' halves.
                strImpostoRecolherPrim = IIf(IsDBNull(rst.Fields("saldo").Value), "0", rst.Fields("saldo").Value)
                strImpostoRecolherFecp = 0
                strImpostoRecolherSeg = IIf(IsDBNull(rst.Fields("saldo").Value), "0", rst.Fields("saldo").Value)
                strTotalDebitos = 0
                strSaldoCredorTransporParaProxMes = IIf(IsDBNull(rst.Fields("imposto_parcela01").Value), "0", rst.Fields("imposto_parcela01").Value)
                strSaldoApuradoSemFecp = IIf(IsDBNull(rst.Fields("imposto_parcela02").Value), "0", rst.Fields("imposto_parcela02").Value)

                ' The grid is rebuilt only when a row comes back; a failed query leaves earlier
                ' rows in place.
                dgvBlocoE110.Rows.Clear()
                dgvBlocoE110.Rows.Add(Format(strSaldoCredorAnterior, "Standard"), Format(strImposto, "Standard"), Format(strDifal, "Standard"), _
                                      Format(strEstornos, "Standard"), Format(strSaldoCredor, "Standard"), Format(strTotalCreditos, "Standard"), _
                                      Format(strDeducao, "Standard"), Format(strSaldoApurado, "Standard"), Format(strIcsmST, "Standard"), _
                                      Format(strImpostoRecolher, "Standard"), Format(strImpostoRecolherPrim, "Standard"), _
                                      Format(strImpostoRecolherFecp, "Standard"), Format(strImpostoRecolherSeg, "Standard"), _
                                      Format(strTotalDebitos, "Standard"))
                dgvBlocoE110.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End If
            rst.Close()
        End If

    End Sub


End Class
