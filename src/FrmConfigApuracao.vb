' Collects a book number and a starting page, then builds and opens the RelRegistroApuracao
' Crystal Reports document for the month that was passed to the constructor. That month is kept as
' MMYYYY text in str_MesAno and is the only period source for the print handler. From it the
' handler derives display, year-month and date-range strings. It then fills the header subreport
' and four data subreports from separate classMySQL.Consultar queries, sets four parameters and
' hands the document to a viewer form. Enter moves from the book field to the page field and then
' starts printing.
Imports Modulos
Public Class FrmConfigApuracao
    ''' <summary>
    ''' Period as MMYYYY text, set only by the parameterized constructor; btImprimir reads the month
    ''' from positions 1-2 and the year from 3-6.
    ''' </summary>
    Dim str_MesAno As String = ""

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub txtLivro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLivro.KeyPress
        ' Both numeric fields pass every typed character, with their textbox, to
        ' classPrincipal.SomenteInteger.
        Call classPrincipal.SomenteInteger(e.KeyChar, txtLivro, False)
    End Sub

    Private Sub txtInicialFolha_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtInicialFolha.KeyPress
        Call classPrincipal.SomenteInteger(e.KeyChar, txtInicialFolha, False)
    End Sub

    ''' <summary>
    ''' Designer constructor; str_MesAno keeps its empty initial value.
    ''' </summary>
    Public Sub New()
        ' Chamada necessária para o Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização depois da chamada a InitializeComponent().
    End Sub

    ''' <summary>
    ''' Callers pass the period as MMYYYY text, which every date string in btImprimir is sliced
    ''' from.
    ''' </summary>
    Public Sub New(Optional ByVal mesAno As String = "")
        ' Chamada necessária para o Windows Form Designer.
        InitializeComponent()

        str_MesAno = mesAno
        ' Adicione qualquer inicialização depois da chamada a InitializeComponent().
    End Sub

    Private Sub btImprimir_Click(sender As Object, e As EventArgs) Handles btImprimir.Click
        Dim cryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' The waiting form is owned by this form and closed on both exit paths, so the empty-page
        ' branch closes it before showing its message.
        Dim frmA As New Apoio.UI.frmAguarde("Aguarde a impressão")
        frmA.Show(Me)
        Dim Path As String
        Dim strSQL As String = ""
        Dim recResultado As New ADODB.Recordset
        Dim rec_Saida As New ADODB.Recordset
        Dim rec_Imposto As New ADODB.Recordset
        Dim rec_Demonstrativo As New ADODB.Recordset
        Dim rec_Temp As New ADODB.Recordset
        Dim strIE As String = ""
        ' For input MMYYYY, data becomes MM/YYYY for the pData parameter and mesAno becomes
        ' YYYYMM, the form compared with the ano_mes, mesano_ref and ano_mes_parcela columns.
        Dim data As String = Mid(str_MesAno, 1, 2) & "/" & Mid(str_MesAno, 3, 4)
        Dim mesAno As String = Mid(str_MesAno, 3, 4) & Mid(str_MesAno, 1, 2)
        ' Empty text is refused here, because CInt fails on it. The report receives
        ' the starting page minus one, so entering 5 passes 4.
        If txtInicialFolha.Text.Trim() = "" Then
            frmA.Close()
            MsgBox("Informe a folha inicial.", MsgBoxStyle.Exclamation, "Fiscal")
            txtInicialFolha.Focus()
            Exit Sub
        End If
        Dim numPagina As Integer = CInt(txtInicialFolha.Text) - 1

        Dim ano As String = Mid(str_MesAno, 3, 4)
        Dim mes As String = Mid(str_MesAno, 1, 2)
        ' DaysInMonth supplies the last day so the range covers the whole month, e.g. month 04
        ' gives 30 and final ends in -04-30.
        Dim diasMes As Integer = DateTime.DaysInMonth(CInt(ano), CInt(mes))

        Dim inicial As String = ano & "-" & mes & "-01"
        Dim final As String = ano & "-" & mes & "-" & diasMes

        ' Installment dates are built as day-first text on the 16th and 20th, then moved one month
        ' ahead; AddMonths rolls month 12 into January of the next year.
        Dim parcela02 As Date = CDate("20/" & mes & "/" & ano)
        Dim parcela01 As Date = CDate("16/" & mes & "/" & ano)
        parcela01 = parcela01.AddMonths(1)
        parcela02 = parcela02.AddMonths(1)

        Path = "\rel\RelRegistroApuracao.rpt"
        ' All queries and the viewer run only when the report file exists under the application
        ' folder's rel directory.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & Path) Then

            strSQL = "SELECT `inscricao_estadual` " & _
                     "FROM `empresa` "

            ' The state registration comes from the first empresa row; strIE stays empty if the
            ' query fails or returns no rows.
            If classMySQL.Consultar(strSQL, rec_Temp, True, True) Then
                If rec_Temp.RecordCount > 0 Then
                    strIE = CStr(rec_Temp("inscricao_estadual").Value)
                End If
                rec_Temp.Close()
            End If


            cryRpt.Load(My.Application.Info.DirectoryPath & Path)
            cryRpt.Subreports("relatorioCabecalhoPadrao.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio("Título", "Sub-Título", ""))

            ' CLASSE ENTRADA
            strSQL = "SELECT `cfop`, CASE WHEN `tipo` = 'D' THEN 'Dentro do Estado' ELSE 'Fora do Estado' END AS uf, `Valor_Contabil` , " & vbCrLf
            strSQL &= "`valor_isentas` Isentas, `valor_outras` Outras " & vbCrLf
            strSQL &= "FROM `aux_entrada_cfop` ORDER BY `cfop` "

            ' A subreport gets a data source only when its query returns rows; an empty or failed
            ' query leaves that subreport without one.
            If classMySQL.Consultar(strSQL, recResultado, True, True) Then
                If recResultado.RecordCount > 0 Then
                    cryRpt.Subreports("RelApuracaoEntrada.rpt").SetDataSource(recResultado)
                End If
                recResultado.Close()
            End If

            ' CLASSE SAIDA
            strSQL = "SELECT `cfop`, `uf`, `valor_contabil`, " & vbCrLf
            strSQL &= "`base_calculo`, `imposto` Imposto, `isentas`, `outras` " & vbCrLf
            strSQL &= "FROM `resumo_cfop`  WHERE `ano_mes` = " & mesAno & " AND `tipo` = 'ICMS' ORDER BY `cfop` "

            If classMySQL.Consultar(strSQL, rec_Saida, True, True) Then
                If rec_Saida.RecordCount > 0 Then
                    cryRpt.Subreports("RelApuracaoSaida.rpt").SetDataSource(rec_Saida)
                End If
                rec_Saida.Close()
            End If


            ' CLASSE IMPOSTOS
            strSQL = "SELECT `parcela01`, `parcela02`, SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) `imposto`, `difal`, `ciap`, `icms_st`,  IFNULL(`cultura`,0) `cultura`, " & vbCrLf
            strSQL &= "TRUNCATE(`icms_st`/ 2, 2) AS `icms_st_parcela02`, " & vbCrLf
            strSQL &= "`icms_st` - TRUNCATE(`icms_st`/ 2, 2) As `icms_st_parcela01`, " & vbCrLf
            strSQL &= "ROUND((SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal`) - (`ciap`+ IFNULL(`cultura`,0)),2)  As `saldo`, " & vbCrLf
            strSQL &= "TRUNCATE(( ROUND( (SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal`) - (`ciap` + IFNULL(`cultura`,0)),2))   /2, 2) AS `imposto_parcela02`,  " & vbCrLf
            strSQL &= "((SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal`) - (`ciap` + IFNULL(`cultura`,0))) - TRUNCATE(( ROUND( (SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal`) - (`ciap` + IFNULL(`cultura`,0)),2))   /2, 2) As `imposto_parcela01`, " & vbCrLf
            strSQL &= "SUM(`vlr_icms_fx01` + `vlr_icms_fx02`) + `difal` As `total_debito` " & vbCrLf
            strSQL &= " FROM( " & vbCrLf

            strSQL &= "        SELECT '" & parcela01 & "' parcela01, '" & parcela02 & "' parcela02, "
            ' Only notes whose mesano_ref is the month contribute amounts; other rows admitted by
            ' the outer WHERE add 0. FORMAT inserts comma thousands separators, which REPLACE
            ' removes so the text can be added as numbers.
            strSQL &= vbTab & vbTab & "IF(`mesano_ref` = " & mesAno & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030009'), 2), ',', '') + REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302062009'), 2), ',', ''), 0) AS `vlr_icms_fx01`, " & vbCrLf
            strSQL &= vbTab & vbTab & "IF(`mesano_ref` = " & mesAno & ", REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302030010'), 2), ',', '') + REPLACE(FORMAT(" & strBD_Faturamento & ".`BUSCAVALORITEM`(`ITENSSERV`, '0302063001'), 2), ',', ''), 0) AS `vlr_icms_fx02`," & vbCrLf

            ' difal, like ciap, becomes 0 through IFNULL when the month has no matching rows.
            strSQL &= "        IFNULL((SELECT SUM(`ee`.`valordifal`) AS 'difal' " & vbCrLf
            strSQL &= "            FROM `" & strBD_Almox & "`.`entrada` `e` " & vbCrLf
            strSQL &= "            INNER JOIN `" & strBD_Almox & "`.`entrada_det` `ee` ON (`ee`.`id_entrada` = `e`.`id`) " & vbCrLf
            strSQL &= "            WHERE `e`.`data_entrada` BETWEEN '" & inicial & "' AND '" & final & "'), 0) AS difal," & vbCrLf
            strSQL &= "        IFNULL((SELECT SUM(`valor_parcela_paga`) AS 'ciap' FROM `ciap` WHERE `ano_mes_parcela` = '" & mesAno & "'), 0) AS ciap, " & vbCrLf
            strSQL &= "        (SELECT SUM(`imposto`) AS 'icms_st' FROM `resumo_cfop` WHERE `ano_mes` = '" & mesAno & "' AND `tipo` = 'ST') AS icms_st, " & vbCrLf
            strSQL &= "        (SELECT IFNULL(`valor2`,0) AS 'cultura' FROM `regime_especial_dime` WHERE `ano_mes` =  '" & mesAno & "') AS cultura " & vbCrLf
            strSQL &= "FROM " & strBD_Faturamento & ".`nf` " & vbCrLf
            ' Rows also qualify when flgst is 'C', the datast falls inside the month and the
            ' billing year-month differs from datast's year-month.
            strSQL &= "WHERE ((`mesano_ref` = " & mesAno & ") OR (`nf`.`flgst` = 'C' AND `nf`.`anomes_fat` <> REPLACE(LEFT(`nf`.`datast`, 7),'-','') AND `nf`.`datast` BETWEEN '" & inicial & "' AND '" & final & "'))) AS `subquery` " & vbCrLf

            If classMySQL.Consultar(strSQL, rec_Imposto, True, True) Then
                If rec_Imposto.RecordCount > 0 Then
                    cryRpt.Subreports("RelApuacaoImposto.rpt").SetDataSource(rec_Imposto)
                End If
                rec_Imposto.Close()
            End If

            ' CLASSE DEMONSTRATIVO
            strSQL = "SELECT `credito`, `icms_mes`, difal, `credito_mensal`, `indice`, `credito_apropriado` " & vbCrLf
            strSQL &= "FROM( " & vbCrLf
            strSQL &= "(SELECT SUM(`valor_total_icms`) credito FROM ciap WHERE `ano_mes_parcela` = '" & mesAno & "') AS credito, " & vbCrLf
            strSQL &= "(SELECT SUM(`ee`.`valordifal`) AS difal FROM `" & strBD_Almox & "`.`entrada` `e` " & vbCrLf
            strSQL &= "INNER JOIN `" & strBD_Almox & "`.`entrada_det` `ee` ON (`ee`.`id_entrada` = `e`.`id`) " & vbCrLf
            strSQL &= "WHERE `e`.`data_entrada` BETWEEN '" & inicial & "' AND '" & final & "') AS difal, " & vbCrLf
            strSQL &= "(SELECT SUM(`valor_parcela`) credito_mensal FROM ciap WHERE `ano_mes_parcela` = '" & mesAno & "') AS credito_mensal, " & vbCrLf
            strSQL &= "(SELECT `taxa_credito` indice FROM ciap WHERE `ano_mes_parcela` = '" & mesAno & "' LIMIT 1) AS indice, " & vbCrLf
            strSQL &= "(SELECT SUM(`valor_parcela_paga`) credito_apropriado FROM ciap WHERE `ano_mes_parcela` = '" & mesAno & "') AS credito_apropriado, " & vbCrLf
            strSQL &= "(SELECT sum(`valor_total_icms`) icms_mes FROM ciap WHERE `ano_mes_parcela` = '" & mesAno & "' AND `parcela` = 1) AS icms_mes) " & vbCrLf

            If classMySQL.Consultar(strSQL, rec_Demonstrativo, True, True) Then
                If rec_Demonstrativo.RecordCount > 0 Then
                    cryRpt.Subreports("RelApuracaoDemonstrativo.rpt").SetDataSource(rec_Demonstrativo)
                End If
                rec_Demonstrativo.Close()
            End If

            ' pLivro is passed as typed, possibly empty; pPagina is the page entered minus one.
            cryRpt.SetParameterValue("pData", data)
            cryRpt.SetParameterValue("pLivro", txtLivro.Text)
            cryRpt.SetParameterValue("pPagina", numPagina)
            cryRpt.SetParameterValue("pIE", strIE)

            ' The viewer opens non-modally, owned by this form, and takes over the loaded
            ' document.
            Dim frm As New Apoio.UI.frmRelatorio
            frm.cryRpt = cryRpt
            frm.Show(Me)
        Else
            MsgBox("Relatório não encontrado.", MsgBoxStyle.Critical, "Fiscal")
        End If

        recResultado = Nothing
        frmA.Close()
        frmA = Nothing
    End Sub

    Private Sub txtLivro_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLivro.KeyDown
        ' Enter walks the fields in order: book number, starting page, then printing.
        If e.KeyCode = Keys.Enter Then
            txtInicialFolha.Focus()
        End If
    End Sub

    Private Sub txtInicialFolha_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInicialFolha.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' PerformClick runs the same handler as a mouse click, including the empty-page check.
            btImprimir.PerformClick()
        End If
    End Sub
End Class
