' Lets the user pick a competence month, typed into txtMesAno as MMYYYY, list the receivable
' documents issued in that month, and print them as a register report. Each handler re-reads
' txtMesAno and splits it with Mid: characters 1–2 are the month and 3–6 are the year. Import
' validates the text and then fills the grid and totals through buscarNotas. Print validates the
' same way, fetches the book and page for that month, and either builds a Crystal Reports report
' or opens FrmCriarLivro when none is configured. Both queries name their schemas through
' strBD_Financeiro and strBD_Almox from the imported modules.
Imports System.IO
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Partial Public Class FrmRegistroServico
    Inherits System.Windows.Forms.Form

    Private Sub btFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btImportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btImportar.Click
        ' An empty field is rejected before any Mid parsing is attempted.
        If txtMesAno.Text.Length <= 0 Then
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' Builds a dd/MM/yyyy string to check that the month and year are valid. For example,
        ' "032024" gives "01/03/2024", which passes, while "132024" gives "01/13/2024", which
        ' fails IsDate.
        Dim Data As String = "01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)
        If Not IsDate(Data) Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            txtMesAno.Focus()
            Exit Sub
        End If

        buscarNotas()
    End Sub


    ''' <summary>
    ''' Enter triggers PerformClick, so the keyboard path goes through the same validation as the
    ''' button.
    ''' </summary>
    Private Sub txtMesAno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMesAno.KeyDown
        If e.KeyCode = Keys.Enter Then
            btImportar.PerformClick()
        End If
    End Sub


    ''' <summary>
    ''' Assumes txtMesAno already passed btImportar_Click's checks. The grid is rebuilt from scratch
    ''' and both totals are recomputed on every call.
    ''' </summary>
    Private Sub buscarNotas()
        Dim telaAguarde As New Apoio.UI.frmAguarde
        Dim strData As String

        Dim ano As String = Mid(txtMesAno.Text, 3, 4)
        Dim mes As String = Mid(txtMesAno.Text, 1, 2)
        ' The string parts convert implicitly to integers. For "022024" this gives 29 days, so the
        ' range is 2024-02-01 to 2024-02-29.
        Dim diasMes As Integer = Date.DaysInMonth(ano, mes)

        Dim dataInicial As String = ano & "-" & mes & "-01"
        Dim dataFinal As String = ano & "-" & mes & "-" & diasMes

        Dim strSQL As String
        Dim rst As New ADODB.Recordset
        Dim totalRegistro As Integer = 0
        Dim valorTotal As Double = 0


        ' The form stays disabled while the wait window is shown and is re-enabled only at the end
        ' of this method.
        Me.Enabled = False
        telaAguarde.Show(Me)

        ' Clearing first means a failed query leaves an empty grid and totals of zero.
        dgvNotas.Rows.Clear()


        strSQL = "SELECT `r`.`IdLancamento`, `r`.`numerodocumento`, `f`.`id`, `r`.`dataEmissao`, `r`.`valorDocumento`, " & vbNewLine
        strSQL = strSQL & "`f`.`nome`, `r`.`tipoDocumento` " & vbNewLine
        strSQL = strSQL & "FROM `" & strBD_Financeiro & "`.`receber` `r` " & vbNewLine
        strSQL = strSQL & "INNER JOIN `" & strBD_Financeiro & "`.`recebervalor` `c` ON (`r`.`idLancamento` = `c`.`idLancamento`) " & vbNewLine
        strSQL = strSQL & "INNER JOIN `" & strBD_Almox & "`.`fornecedor` `f` ON (`r`.`fornecedor` = `f`.`id`) " & vbNewLine
        ' Only suppliers with associado 'N' are included, together with recebervalor rows whose
        ' idChave is 17. A document with several matching recebervalor rows would appear once per
        ' row.
        strSQL = strSQL & "WHERE `r`.`dataemissao` BETWEEN '" & dataInicial & "' AND '" & dataFinal & "' AND `f`.`associado` = 'N' " & vbNewLine
        strSQL = strSQL & "AND `c`.`idChave` = 17 ORDER BY `r`.`idLancamento` "


        If Consultar(strSQL, rst, True, True) Then
            Do While Not rst.EOF
                strData = ""

                If Not IsDBNull(rst.Fields("dataEmissao").Value) Then
                    ' An emission date of 01/01/1900 is shown as blank, just like a NULL date.
                    If Format(rst.Fields("dataEmissao").Value, "dd/MM/yyyy") <> "01/01/1900" Then
                        strData = Format(rst.Fields("dataEmissao").Value, "dd/MM/yyyy")
                    End If
                End If

                ' The values must follow the grid's column order. The two middle columns are
                ' always filled with formatted zeros.
                dgvNotas.Rows.Add(rst.Fields("IdLancamento").Value, rst.Fields("numerodocumento").Value, strData, _
                                  Format(rst.Fields("valorDocumento").Value, "Standard"), _
                                  Format(0, "Standard"), _
                                  Format(0, "Standard"), _
                                  rst.Fields("id").Value, rst.Fields("nome").Value)
                totalRegistro = totalRegistro + 1
                ' Sums the raw value rather than the formatted text, so the total keeps full
                ' precision until it is formatted below.
                valorTotal = valorTotal + rst.Fields("valorDocumento").Value

                rst.MoveNext()
            Loop

            rst.Close()
        End If


        lblTotal.Text = totalRegistro
        lblTotalValor.Text = Format(valorTotal, "Standard")

        Me.Enabled = True
        telaAguarde.Close()
    End Sub

    Private Sub btImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btImprimir.Click

        If txtMesAno.Text.Length <= 0 Then
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' Repeats the import validation, because printing runs its own query and does not depend
        ' on the grid contents.
        Dim Data As String = "01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)
        If Not IsDate(Data) Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            txtMesAno.Focus()
            Exit Sub
        End If

        Dim livro, pagina As Integer

        ' livro and pagina come back by reference. A value of 0 means no book row exists for that
        ' month and year.
        Call buscarLivroPagina(livro, pagina)
        If livro > 0 Then
            imprimirNotas(livro, pagina)
        Else
            MsgBox("Falta fazer a configuração do livro e pagina.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            ' The book setup form receives only the year part of txtMesAno.
            Dim frm As New FrmCriarLivro(Mid(txtMesAno.Text, 3, 4))
            frm.ShowDialog(Me)
        End If
    End Sub


    ''' <summary>
    ''' Uses the same month range and filters as buscarNotas, so the report covers the same
    ''' documents as the grid.
    ''' </summary>
    Private Sub imprimirNotas(ByVal livro As Integer, ByVal pagina As Integer)
        Dim oRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim telaAguarde As New Apoio.UI.frmAguarde("Aguarde a impressão")

        telaAguarde.Show(Me)


        ' Becomes the pData parameter in MM/yyyy form, for example "03/2024".
        Dim strData As String = Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)

        Dim ano As String = Mid(txtMesAno.Text, 3, 4)
        Dim mes As String = Mid(txtMesAno.Text, 1, 2)
        Dim diasMes As Integer = Date.DaysInMonth(ano, mes)

        Dim dataInicial As String = ano & "-" & mes & "-01"
        Dim dataFinal As String = ano & "-" & mes & "-" & diasMes

        Dim strSQL As String = ""

        Dim Rst As New ADODB.Recordset
        Dim Arquivo As String


        ' aliquota_pis and valor_pis are constant 0.00 columns, while the COFINS rate and value
        ' come from the receber row.
        strSQL = "SELECT `r`.`numerodocumento` numNota, `r`.`dataEmissao` data, `r`.`valorDocumento` valor, `r`.`basecalcpis` base, 0.00 aliquota_pis, " & vbNewLine
        strSQL = strSQL & " `r`.`aliqcof` aliquota_cofins, 0.00 valor_pis, `r`.`valorcof` valor_cofins, `td`.`descricao` tipo " & vbNewLine
        strSQL = strSQL & "FROM `" & strBD_Financeiro & "`.`receber` `r` " & vbNewLine
        strSQL = strSQL & "INNER JOIN `" & strBD_Financeiro & "`.`tipo_documento` `td` ON (`td`.`id` = `r`.`tipoDocumento`) " & vbNewLine
        strSQL = strSQL & "INNER JOIN `" & strBD_Financeiro & "`.`recebervalor` `c` ON (`r`.`idLancamento` = `c`.`idLancamento`) " & vbNewLine
        strSQL = strSQL & "INNER JOIN `" & strBD_Almox & "`.`fornecedor` `f` ON (`r`.`fornecedor` = `f`.`id`) " & vbNewLine
        strSQL = strSQL & "WHERE `r`.`dataemissao` BETWEEN '" & dataInicial & "' AND '" & dataFinal & "' AND `f`.`associado` = 'N' " & vbNewLine
        strSQL = strSQL & "AND `c`.`idChave` = 17 ORDER BY `r`.`idLancamento` "


        ' The report file is looked up relative to the application's directory.
        Arquivo = "\rel\RelRegistroServico.rpt"

        If Consultar(strSQL, Rst, True, True) = True Then
            If Rst.RecordCount > 0 Then
                If File.Exists(My.Application.Info.DirectoryPath & Arquivo) Then
                    oRpt.Load(My.Application.Info.DirectoryPath & Arquivo)

                    ' Only the failure branches close the recordset. On success it stays open as
                    ' the report's data source.
                    oRpt.SetDataSource(Rst)

                    ' pega logo do relatorio 
                    oRpt.Subreports("relatorioCabecalhoPadrao.rpt").SetDataSource(GetCabecalhoRelatorio("Título", "Sub-Título", ""))
                    oRpt.SetParameterValue("pData", strData)
                    oRpt.SetParameterValue("pLivro", livro)
                    oRpt.SetParameterValue("pPagina", pagina)

                    Dim telaRel As New Apoio.UI.frmRelatorio()
                    telaRel.cryRpt = oRpt
                    ' The viewer is shown modelessly, so this method continues and closes the wait
                    ' window while the report is still open.
                    telaRel.Show(Me)
                Else
                    Rst.Close()
                    oRpt.Dispose()
                    MsgBox("Relatório não encontrado.", MsgBoxStyle.Critical, "Fiscal")
                End If
            Else
                Rst.Close()
                oRpt.Dispose()
                MsgBox("Não existe informações para geração do relatório.", MsgBoxStyle.Critical, "Fiscal")
            End If
        Else
            oRpt.Dispose()
            MsgBox("Não existe informações para geração do relatório.", MsgBoxStyle.Critical, "Fiscal")
        End If

        ' Releases the local references whichever branch ran.
        Rst = Nothing

        telaAguarde.Close()
        telaAguarde = Nothing
    End Sub


    Private Sub buscarLivroPagina(ByRef livro As Integer, ByRef pagina As Integer)
        Dim ano As String = Mid(txtMesAno.Text, 3, 4)
        Dim mes As String = Mid(txtMesAno.Text, 1, 2)

        Dim strSQL As String
        Dim rst As New ADODB.Recordset

        livro = 0
        pagina = 0
        ' The month text is inserted unquoted, so "03" is compared as a number against id_mes. If
        ' several rows match, only the first one is read.
        strSQL = "SELECT * FROM livro_servico WHERE ano =" & ano & " AND id_mes = " & mes

        If Consultar(strSQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                livro = rst.Fields("livro").Value
                pagina = rst.Fields("pagina").Value
            End If

            rst.Close()
        End If

    End Sub


    ''' <summary>
    ''' Calls importarGrupoA and then importarGrupoB in sequence. The second starts only after the
    ''' first returns.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
        importarGrupoA()
        importarGrupoB()
    End Sub
End Class
