' Lists and prints the CIAP installment records for one month, which the user types into txtMesAno
' as MMYYYY. Both the import and print buttons validate that text the same way and then hand off
' to a worker routine. buscarNotas fills the grid dgvGrupos. imprimirCiap first sums the month's
' installment values and then feeds the month's rows into a Crystal report. Each worker shows a
' wait window while it runs and closes it when done.
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports Apoio.UI
Imports Modulos

Public Class FrmResumoCiap

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click

        ' An empty field stops here, before any substring is taken from it.
        If txtMesAno.Text.Length <= 0 Then
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' The text is split by position, so "032024" becomes "01/03/2024". IsDate then rejects
        ' impossible months such as "132024", and the interpretation of day and month follows the
        ' current culture.
        Dim sData As String = "01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)
        If IsDate(sData) = False Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            txtMesAno.Focus()
            Exit Sub
        End If

        Call buscarNotas()
    End Sub

    ''' <summary>
    ''' Pressing Enter runs the same validation as clicking the import button, so invalid input
    ''' never reaches the query.
    ''' </summary>
    Private Sub txtMesAno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMesAno.KeyDown
        If e.KeyCode = Keys.Enter Then
            btImportar.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. The month is rearranged to YYYYMM, so "032024" becomes
    ''' 202403 and matches ano_mes_parcela, and the rows come back ordered by entry date and then by
    ''' material.
    ''' </summary>
    Private Sub buscarNotas()
        Dim frmA As New Apoio.UI.frmAguarde
        Dim sqlCmd As String
        Dim rsCiap As New Recordset

        Dim sYYYY As String = Mid(txtMesAno.Text, 3, 4)
        Dim sMM As String = Mid(txtMesAno.Text, 1, 2)
        Dim YYYYMM As String = sYYYY & sMM

        ' The form stays disabled until the loop ends, so the user cannot start a second load. If
        ' Consultar returns False, the grid is simply left empty.
        Me.Enabled = False

        frmA.Show(Me)

        dgvGrupos.Rows.Clear()

        sqlCmd = "SELECT * FROM `ciap` " & _
                    "WHERE `ano_mes_parcela` =  " & YYYYMM & " " & _
                    "ORDER BY `data_entrada`, `id_material` "

        If classMySQL.Consultar(sqlCmd, rsCiap, True, True) Then
            Do While rsCiap.EOF = False
                Dim DataEntrada As String = ""
                ' A null entry date leaves the first cell blank instead of failing in Format.
                If IsDBNull(rsCiap.Fields("data_entrada").Value) = False Then
                    DataEntrada = Format(rsCiap.Fields("data_entrada").Value, "dd/MM/yyyy")
                End If
                ' Losses and paid installment can be null, so each falls back to an empty string
                ' before being formatted.
                Dim sPerdas As String
                Dim sParcelaPaga As String = ""
                If IsDBNull(rsCiap.Fields("valor_parcela_paga").Value) = False Then
                    sParcelaPaga = rsCiap.Fields("valor_parcela_paga").Value
                End If
                sPerdas = ""
                If IsDBNull(rsCiap.Fields("valor_perdas").Value) = False Then
                    sPerdas = rsCiap.Fields("valor_perdas").Value
                End If
                ' The argument order must match the grid's column order. "Standard" gives
                ' thousands separators and two decimals.
                dgvGrupos.Rows.Add( _
                    DataEntrada, _
                    rsCiap.Fields("numero_nf").Value, _
                    rsCiap.Fields("id_material").Value, _
                    rsCiap.Fields("descricao").Value, _
                    rsCiap.Fields("parcela").Value, _
                    Format(rsCiap.Fields("valor_total_icms").Value, "Standard"), _
                    Format(rsCiap.Fields("valor_parcela").Value, "Standard"), _
                    Format(sPerdas, "Standard"), _
                    Format(sParcelaPaga, "Standard"), _
                    rsCiap.Fields("taxa_credito").Value, _
                    rsCiap.Fields("parcelas_pagas").Value, _
                    Format(rsCiap.Fields("valor_total_pago").Value, "Standard"), _
                    rsCiap.Fields("parcelas_curto_prazo").Value, _
                    Format(rsCiap.Fields("valor_curto_prazo").Value, "Standard"), _
                    rsCiap.Fields("parcelas_longo_prazo").Value, _
                    Format(rsCiap.Fields("valor_longo_prazo").Value, "Standard") _
                    )
                ' Without MoveNext the loop would never reach EOF.
                rsCiap.MoveNext()
            Loop

            rsCiap.Close()
        End If

        Me.Enabled = True
        frmA.Close()

    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click

        ' Repeats the import validation, because printing can be started without importing first.
        If txtMesAno.Text.Length <= 0 Then
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        Dim sData As String = "01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)
        If IsDate(sData) = False Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            txtMesAno.Focus()
            Exit Sub
        End If

        Call imprimirCiap()

    End Sub

    ''' <summary>
    ''' Produces the report. The month's total comes from a separate SUM query, is formatted, and is
    ''' passed as pValorMes together with pData as "MM/YYYY", for example "03/2024".
    ''' </summary>
    Private Sub imprimirCiap()

        Dim xRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim frmA As New Apoio.UI.frmAguarde("Aguarde a impressão")

        frmA.Show(Me)

        Dim sReport As String
        Dim sqlCmd As String = ""

        Dim rs As New Recordset

        Dim sYYYY As String = Mid(txtMesAno.Text, 3, 4)
        Dim sMM As String = Mid(txtMesAno.Text, 1, 2)
        Dim YYYYMM As String = sYYYY & sMM
        Dim sAnoMes As String = sMM & "/" & sYYYY

        Dim sValor As String

        ' The total starts at 0, so the report shows 0.00 when nothing matches.
        sValor = 0
        sqlCmd = "SELECT sum(valor_parcela) valor FROM `ciap` WHERE `ano_mes` = '" & YYYYMM & "'"
        If classMySQL.Consultar(sqlCmd, rs, True, True) Then
            ' SUM returns a single NULL row when no records match, so the null check keeps the
            ' default value.
            If rs.RecordCount > 0 AndAlso IsDBNull(rs.Fields("valor").Value) = False Then
                sValor = rs.Fields("valor").Value()
            End If
            rs.Close()
        End If

        sValor = Format(sValor, "Standard")

        ' The same recordset object is reused for the detail query after the sum query closed it.
        sqlCmd = "SELECT * FROM `ciap` WHERE `ano_mes_parcela` = '" & YYYYMM & "' ORDER BY `data_entrada`, `id_material` "
        sReport = "\rel\RelRegistroCIAP.rpt"

        If classMySQL.Consultar(sqlCmd, rs, True, True) Then
            If rs.RecordCount > 0 Then
                ' The report file is looked up under the application's directory, in the rel
                ' subfolder.
                If System.IO.File.Exists(My.Application.Info.DirectoryPath & sReport) Then
                    xRpt.Load(My.Application.Info.DirectoryPath & sReport)
                    xRpt.SetDataSource(rs)
                    ' The header subreport gets its own data source, separate from the main rows.
                    xRpt.Subreports("relatorioCabecalhoPadrao.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio("Título", "Sub-Título", ""))
                    xRpt.SetParameterValue("pData", sAnoMes)
                    xRpt.SetParameterValue("pValorMes", sValor)

                    ' The loaded report is handed to the viewer form, so it is disposed only on
                    ' the two failure branches.
                    Dim frm As New Apoio.UI.frmRelatorio
                    frm.cryRpt = xRpt
                    frm.Show(Me)
                Else
                    rs.Close()
                    xRpt.Dispose()
                    MsgBox("Relatório não encontrado.", MsgBoxStyle.Critical, "Fiscal")
                End If
            Else
                rs.Close()
                xRpt.Dispose()
                MsgBox("Não existe informações para geração do relatório.", MsgBoxStyle.Critical, "Fiscal")
            End If
        Else
            MsgBox("Não existe informações para geração do relatório.", MsgBoxStyle.Critical, "Fiscal")
        End If

        ' The wait window is closed on every path, including the failure messages.
        rs = Nothing
        frmA.Close()
        frmA = Nothing

    End Sub
End Class
