Imports Modulos
Imports ADODB

''' <summary>
''' Lists the entry notes of one month (the entry book, SQLLivroEntrada), with the count and the sums under the
''' grid, and prints them. Twin of FrmRegistroSaida for the exits.
''' </summary>
Public Class FrmRegistroEntrada

    ''' <summary>
    ''' Lists one month's entry notes in the grid and prints them. The import and print handlers
    ''' each validate the month with CompetenciaValida, which fills inicial and final. Each then
    ''' runs SQLLivroEntrada with "ORDER BY 1, 2" appended and those two dates as parameters.
    ''' Pressing Enter in txtMesAno starts the import. Printing runs its own query, so it does not
    ''' depend on what the grid currently shows.
    ''' </summary>
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        If e.KeyCode = Keys.Enter Then
            btImportar.PerformClick()
        End If
    End Sub

    Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click
        Dim inicial As String = "", final As String = ""
        ' An invalid month returns before the grid is cleared, so the previous listing and totals
        ' stay on screen.
        If Not CompetenciaValida(txtMesAno, inicial, final) Then Return

        Dim rsNotas As New Recordset
        Dim dblValorContabil As Double = 0
        Dim dblICMS As Double = 0

        ' The grid is cleared before querying, so a failed query leaves an empty grid with a count
        ' of 0 and zero totals.
        dgvNotas.Rows.Clear()
        If classMySQL.Consultar(SQLLivroEntrada() & "ORDER BY 1, 2", rsNotas, True, True, {inicial, final}) Then
            While rsNotas.EOF = False
                dgvNotas.Rows.Add(Format(rsNotas.Fields("data_entrada").Value, "dd/MM/yyyy"),
                                  rsNotas.Fields("numero_nf").Value,
                                  rsNotas.Fields("serie_nf").Value,
                                  rsNotas.Fields("nome_fornecedor").Value,
                                  rsNotas.Fields("cfop").Value,
                                  Format(rsNotas.Fields("valor_contabil").Value, "Standard"),
                                  Format(rsNotas.Fields("valor_icms").Value, "Standard"),
                                  Format(rsNotas.Fields("valor_isentas").Value, "Standard"),
                                  Format(rsNotas.Fields("valor_outras").Value, "Standard"))
                ' IIf treats null values as 0 in the sums. For example, values of 100.00, null and
                ' 50.50 give a total of 150.50.
                dblValorContabil += IIf(IsDBNull(rsNotas.Fields("valor_contabil").Value), 0, rsNotas.Fields("valor_contabil").Value)
                dblICMS += IIf(IsDBNull(rsNotas.Fields("valor_icms").Value), 0, rsNotas.Fields("valor_icms").Value)
                rsNotas.MoveNext()
            End While
            rsNotas.Close()
        End If

        lblTotal.Text = dgvNotas.Rows.Count
        lblValorContabil.Text = Format(dblValorContabil, "Standard")
        lblTotalICMS.Text = Format(dblICMS, "Standard")
    End Sub

    ''' <summary>Prints the entry book of the month (RelRegistroEntrada.rpt) from the same notes the grid lists.</summary>
    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        Dim inicial As String = "", final As String = ""
        If Not CompetenciaValida(txtMesAno, inicial, final) Then Return

        Dim Path As String = "\rel\RelRegistroEntrada.rpt"
        If Not System.IO.File.Exists(My.Application.Info.DirectoryPath & Path) Then
            MsgBox("Relatório não encontrado.", MsgBoxStyle.Critical, "Fiscal")
            Return
        End If

        Dim cryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim rsNotas As New Recordset
        cryRpt.Load(My.Application.Info.DirectoryPath & Path)
        If classMySQL.Consultar(SQLLivroEntrada() & "ORDER BY 1, 2", rsNotas, True, True, {inicial, final}) Then
            ' An empty result skips SetDataSource, so the report gets no data from this method.
            If rsNotas.RecordCount > 0 Then
                cryRpt.SetDataSource(rsNotas)
            End If
            rsNotas.Close()
        End If
        ' The period shown on the report comes from the mask's digits. For example, 032024 becomes
        ' 03/2024.
        cryRpt.SetParameterValue("pData", Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4))
        cryRpt.SetParameterValue("pIE", BuscarDadosEmpresa("inscricao_estadual"))

        ' The preview is not modal and keeps the loaded report document.
        Dim frm As New Apoio.UI.frmRelatorio
        frm.cryRpt = cryRpt
        frm.Show(Me)
    End Sub
End Class
