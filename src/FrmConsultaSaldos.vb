' Computes one month's tax balances and shows them in three linked levels of ListView. A click on
' the filter button checks txtMesAno and then calls calcularImpostos. That method queries entry
' invoices, energy invoices and output invoices, gets their totals back through ByRef arguments,
' and mostraGridImposto writes one row per tax into lvImpostos. Clicking a row reads that row's
' text columns back and rebuilds lvImpostoInfo, lvCredito and lvDebito from them, so every later
' step works on formatted strings rather than on the original numbers. Printing sends the credit
' and debit lists, as shown, to a Crystal Reports file.
Imports System.Data.OleDb
Imports Modulos.classConexao
Imports Modulos.classFuncoesAuxiliares
Imports Modulos.classMySQL
Imports Modulos.classNotas
Imports Modulos.NumeroPorExtenso
Imports Modulos.validarFormatos
Imports Modulos.classDatabase
Imports Modulos.Criptografia

''' <summary>
''' Keeps no fields of its own: the ListViews carry the values between steps. The column positions
''' that mostraGridImposto writes are the same ones lvImpostos_Click reads back by index, so a
''' change to one must be matched in the other.
''' </summary>
Public Class FrmConsultaSaldos

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Entry point of the query. If the month and year do not form a date, a message is shown,
    ''' focus returns to the field and nothing is recalculated, so calcularImpostos only runs on
    ''' text whose positions hold a month and a year.
    ''' </summary>
    Private Sub btfiltrar_Click(sender As Object, e As EventArgs) Handles btfiltrar.Click
        Dim data As String

        ' valida ano e mes
        data = "01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)
        If Not IsDate(data) Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            txtMesAno.Focus()
            Exit Sub
        End If

        ' começa calcular os impostos
        calcularImpostos()

    End Sub

    ''' <summary>
    ''' Prints the Crédito and Débito lists of the tax chosen in lvImpostos, as they are shown, through
    ''' RelConsultaSaldos.rpt, with the month and the tax as parameters.
    ''' </summary>
    Private Sub btImprimir_Click(sender As Object, e As EventArgs) Handles btImprimir.Click
        ' Path relative to the application folder. It is appended to
        ' My.Application.Info.DirectoryPath, so the leading backslash is needed to separate the
        ' two.
        Dim sReport As String = "\rel\RelConsultaSaldos.rpt"

        ' Both lists are empty when no tax row has been clicked, or when the clicked tax filled
        ' neither list (a DIFAL or FECP of zero leaves both empty). One non-empty list is enough
        ' to continue; for example, a nonzero ICMS fills lvCredito but leaves lvDebito empty.
        If lvCredito.Items.Count = 0 AndAlso lvDebito.Items.Count = 0 Then
            MsgBox("Não existe informações para geração do relatório.", MsgBoxStyle.Critical, "Fiscal")
        ElseIf Not System.IO.File.Exists(My.Application.Info.DirectoryPath & sReport) Then
            MsgBox("Relatório não encontrado.", MsgBoxStyle.Critical, "Fiscal")
        Else
            ' The document is handed to frmRelatorio through cryRpt and is not disposed here, so
            ' the viewer form keeps using it after Show.
            Dim xRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            xRpt.Load(My.Application.Info.DirectoryPath & sReport)
            ' Subreports are looked up by file name, so these three names must match the
            ' subreports embedded in RelConsultaSaldos.rpt. The header data comes from
            ' classPrincipal.GetCabecalhoRelatorio with fixed title texts.
            xRpt.Subreports("relatorioCabecalhoPadrao.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio("Título", "Sub-Título", ""))
            ' The credit and debit lists are copied as they stand on screen, already formatted as
            ' text, by TabelaDaLista.
            xRpt.Subreports("RelConsultaSaldosCredito.rpt").SetDataSource(TabelaDaLista(lvCredito))
            xRpt.Subreports("RelConsultaSaldosDebito.rpt").SetDataSource(TabelaDaLista(lvDebito))
            ' pData is the month as MM/AAAA, taken from txtMesAno at print time by the same
            ' character positions that btfiltrar_Click checks. If the field was edited after the
            ' last query, the header shows the new text while the lists still hold the earlier
            ' month.
            xRpt.SetParameterValue("pData", Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4))
            ' pImposto falls back to an empty string when no row of lvImpostos is selected. This
            ' can happen when the selection was cleared after the lists were built.
            xRpt.SetParameterValue("pImposto", If(lvImpostos.SelectedItems.Count > 0, lvImpostos.SelectedItems(0).Text, ""))

            ' Show(Me) opens the viewer without blocking, with this form as owner, so the query
            ' screen stays usable while the report is open.
            Dim frm As New Apoio.UI.frmRelatorio
            frm.cryRpt = xRpt
            frm.Show(Me)
        End If
    End Sub

    ''' <summary>The Descrição and Valor of each row of a list, as the report's data.</summary>
    Private Function TabelaDaLista(ByVal lista As ListView) As DataTable
        ' Columns added by name alone are String columns, so the report receives the texts exactly
        ' as displayed, for example '0,00', and not numbers.
        Dim tabela As New DataTable
        tabela.Columns.Add("descricao")
        tabela.Columns.Add("valor")
        For Each item As ListViewItem In lista.Items
            ' SubItems(1) is the value column. Every row written by the mostrarCredito and
            ' mostrarDebito methods gets exactly one sub-item, so index 1 exists. A list filled
            ' any other way would need at least one sub-item per row.
            tabela.Rows.Add(item.Text, item.SubItems(1).Text)
        Next
        Return tabela
    End Function

    ''' <summary>
    ''' Runs the three queries for the month in a fixed order and passes their totals to
    ''' mostraGridImposto. Every total starts at zero here. This matters because
    ''' buscarImpostosFaturamento, and the first query of buscaNotasSaidas, leave a ByRef argument
    ''' unchanged when the query fails or its sum is NULL; in those cases the value shown is the
    ''' zero set here.
    ''' </summary>
    Private Sub calcularImpostos()
        Dim ano As String
        Dim mes As String
        Dim qtdeDiasDoMes As Integer
        Dim valorEntradaICMS As Double = 0.0
        Dim valorEntradaICMS_dif As Double = 0.0
        Dim valorEntradaICMS_sub As Double = 0.0
        Dim valorEntradaDifal As Double = 0.0
        Dim valorEntradaFecp As Double = 0.0
        Dim valorEntradaPIS_energia_NaoCoperado As Double = 0.0
        Dim valorEntradaCOFINS_energia_NaoCoperado As Double = 0.0
        Dim valorTotal_energia_Base As Double = 0.0
        Dim valorTotal_energia As Double = 0.0
        Dim totalNotasAlmox As Double = 0.0
        Dim valorNotaSaida As Double = 0.0
        Dim valorNotaSaida_pis As Double = 0.0
        Dim valorNotaSaida_cofins As Double = 0.0
        Dim valorNotaSaida_Base As Double = 0.0

        ' An empty text already fails the IsDate check in btfiltrar_Click, so this guard only acts
        ' if calcularImpostos is reached some other way.
        If txtMesAno.Text.Length <= 0 Then
            MsgBox("Mês/Ano é obrigatório.", MsgBoxStyle.Exclamation, "Apuração")
            Exit Sub
        End If

        ' Year and month stay strings because they are concatenated into SQL date bounds and into
        ' the AAAAMM key. Only DaysInMonth converts them, implicitly, to integers; text that is
        ' not numeric would throw there.
        ano = Mid(txtMesAno.Text, 3, 4)
        mes = Mid(txtMesAno.Text, 1, 2)
        ' The month length gives the last day of the inclusive date ranges. For example, month
        ' '02' in a leap year gives 29, so the ranges end on day '-29'.
        qtdeDiasDoMes = DateTime.DaysInMonth(ano, mes)

        ' entrada
        buscarIcmsAlmox(ano, mes, qtdeDiasDoMes, valorEntradaICMS, valorEntradaICMS_dif, valorEntradaICMS_sub, valorEntradaDifal, valorEntradaFecp, totalNotasAlmox)
        ' Energy notes are selected by year and month concatenated as AAAAMM, so this call takes
        ' no day bounds.
        buscarImpostosFaturamento(ano, mes, valorEntradaPIS_energia_NaoCoperado, valorEntradaCOFINS_energia_NaoCoperado, valorTotal_energia, valorTotal_energia_Base)
        ' -- saidas
        buscaNotasSaidas(ano, mes, qtdeDiasDoMes, valorNotaSaida, valorNotaSaida_pis, valorNotaSaida_cofins, valorNotaSaida_Base)
        ' grid imposto
        mostraGridImposto(valorEntradaICMS, _
                          valorTotal_energia, _
                          valorEntradaPIS_energia_NaoCoperado, _
                          valorEntradaCOFINS_energia_NaoCoperado, _
                          valorEntradaDifal, _
                          valorEntradaFecp, _
                          totalNotasAlmox, _
                          valorTotal_energia_Base, _
                          valorNotaSaida, _
                          valorNotaSaida_pis, _
                          valorNotaSaida_cofins, _
                          valorNotaSaida_Base _
                          )

    End Sub

    ''' <summary>
    ''' Sums the month's entrada rows into six ByRef totals. All six are set to zero first, so a
    ''' failed query yields zeros and totals never add up across repeated queries.
    ''' </summary>
    Private Sub buscarIcmsAlmox(ByVal ano As String, ByVal mes As String, ByVal ultimoDiaDoMes As Integer, _
                                ByRef valorEntradaICMS As Double, _
                                ByRef valorEntradaICMS_dif As Double, _
                                ByRef valorEntradaICMS_sub As Double, _
                                ByRef valorEntradaDifal As Double, _
                                ByRef valorFecp As Double, _
                                ByRef valorTotalNotaAlmox As Double)
        Dim qry As String = ""
        Dim rs As New ADODB.Recordset
        Dim aliquota_difal As Double = 0.0
        Dim aliquota_fecp As Double = 0.0

        ' Both bounds are written as year-month-day strings and compared inclusively (>= and <=),
        ' from day 01 to the last day supplied by the caller.
        Dim dataInicial As String = ano & "-" & mes & "-" & "01"
        Dim dataFinal As String = ano & "-" & mes & "-" & CStr(ultimoDiaDoMes)

        valorEntradaICMS = 0.0
        valorEntradaICMS_dif = 0.0
        valorEntradaICMS_sub = 0.0
        valorEntradaDifal = 0.0
        valorFecp = 0.0
        valorTotalNotaAlmox = 0.0

        qry = "Select valor_icms, valor_icms_dif, valor_icms_substituicao, valor_nf "
        qry = qry & "From entrada "
        qry = qry & "WHERE  data_nf >= '" & dataInicial & "' AND data_nf <= '" & dataFinal & "' "
        qry = qry & "ORDER BY data_nf, id "
        ' Consultar fills rs. Rows are read only when it returns True, and rs is closed only in
        ' that branch.
        If Consultar(qry, rs, True, True) Then
            If rs.RecordCount > 0 Then
                Do While Not rs.EOF
                    ' Reset on each row, so a row whose valor_icms_dif is NULL adds nothing to
                    ' DIFAL and FECP instead of repeating the previous row's amounts.
                    aliquota_difal = 0.0
                    aliquota_fecp = 0.0
                    If Not IsDBNull(rs.Fields("valor_icms").Value) Then valorEntradaICMS = valorEntradaICMS + rs.Fields("valor_icms").Value
                    If Not IsDBNull(rs.Fields("valor_icms_dif").Value) Then
                        valorEntradaICMS_dif = valorEntradaICMS_dif + rs.Fields("valor_icms_dif").Value
                        ' DIFAL and FECP are not read from the table. They are computed as 6% and
                        ' 2% of valor_nf, and only for rows that have a valor_icms_dif. Example: a
                        ' row with valor_nf 1000 gives 60 and 20. A second row with a NULL
                        ' valor_icms_dif and valor_nf 500 adds 0 to both, so the totals end at 60
                        ' and 20 while the invoice total reaches 1500.
                        aliquota_difal = (rs.Fields("valor_nf").Value * 6) / 100
                        aliquota_fecp = (rs.Fields("valor_nf").Value * 2) / 100
                    End If

                    If Not IsDBNull(rs.Fields("valor_icms_substituicao").Value) Then valorEntradaICMS_sub = valorEntradaICMS_sub + rs.Fields("valor_icms_substituicao").Value
                    valorEntradaDifal = valorEntradaDifal + aliquota_difal
                    valorFecp = valorFecp + aliquota_fecp
                    ' Every row's valor_nf counts toward the invoice total, whether or not the row
                    ' carries ICMS values.
                    valorTotalNotaAlmox = valorTotalNotaAlmox + rs.Fields("valor_nf").Value

                    rs.MoveNext()
                Loop
            End If
            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads four sums over nota_energia for one AAAAMM key: PIS and COFINS of the notes with
    ''' associado = 0, the accounting total of those same notes, and the accounting total of all
    ''' notes. Unlike buscarIcmsAlmox, it does not reset its ByRef outputs, so a failed query or a
    ''' NULL sum keeps whatever value the caller passed in.
    ''' </summary>
    Private Sub buscarImpostosFaturamento(ByVal ano As String, ByVal mes As String, _
                                          ByRef valorEntradaPIS_energia_NaoCoperado As Double, ByRef valorEntradaCOFINS_energia_NaoCoperado As Double, _
                                          ByRef valorTotal_energia As Double, ByRef valorTotal_energia_Base As Double)
        Dim sql As String
        Dim rs As New ADODB.Recordset
        Dim anoMes As String = ano & mes

        ' pis
        sql = "Select sum(a.valor_imposto) As valor "
        ' Tax rows are joined to their note so that the note's associado flag decides which taxes
        ' are counted.
        sql = sql & "From nota_energia_impostos a "
        sql = sql & "inner Join nota_energia b on (a.codigo_nota = b.codigo) "
        sql = sql & "WHERE  a.anoMes = '" & anoMes & "' AND a.sigla = 'PIS' AND b.associado = 0"
        ' SUM over no matching rows still returns one row holding NULL. RecordCount is therefore
        ' 1, and the IsDBNull test is what keeps the previous value.
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                If Not IsDBNull(rs.Fields("valor").Value) Then valorEntradaPIS_energia_NaoCoperado = rs.Fields("valor").Value
            End If
            ' Closing before the next query lets the same Recordset object be opened again, since
            ' ADO does not open a Recordset that is already open.
            rs.Close()
        End If

        ' cofins
        sql = "Select sum(a.valor_imposto) As valor "
        sql = sql & "From nota_energia_impostos a "
        sql = sql & "inner Join nota_energia b on (a.codigo_nota = b.codigo) "
        sql = sql & "WHERE  a.anoMes = '" & anoMes & "' AND a.sigla = 'COFINS' AND b.associado = 0"
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                If Not IsDBNull(rs.Fields("valor").Value) Then valorEntradaCOFINS_energia_NaoCoperado = rs.Fields("valor").Value
            End If
            rs.Close()
        End If

        'pega o total notal sem o associado - somente base
        sql = "Select sum(valor_contabil) As valor "
        ' Restricted to associado = 0, the same notes whose PIS and COFINS are summed above, so
        ' this base and those taxes describe one set of notes.
        sql = sql & "From nota_energia WHERE anoMes = " & anoMes & " AND associado = 0"
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                If Not IsDBNull(rs.Fields("valor").Value) Then valorTotal_energia_Base = rs.Fields("valor").Value
            End If
            rs.Close()
        End If

        'pega o total notal com o associado
        sql = "Select sum(valor_contabil) As valor "
        ' No associado filter here: this total covers every energy note of the month, and
        ' calcularImpostos passes it on as valorTotal_energia.
        sql = sql & "From nota_energia WHERE anoMes = " & anoMes
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                If Not IsDBNull(rs.Fields("valor").Value) Then valorTotal_energia = rs.Fields("valor").Value
            End If
            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds lvImpostos with five rows in a fixed order: ICMS, COFINS, PIS, DIFAL and FECP. Each
    ''' row has seven sub-items counting the name. Column 1 holds an absolute value, column 2 the
    ''' C/D mark, and columns 3 to 6 the figures that lvImpostos_Click passes on. DIFAL and FECP
    ''' leave columns 4 to 6 empty.
    ''' </summary>
    Private Sub mostraGridImposto(ByVal valorEntradaICMS As Double, _
                                  ByVal valorEntradaICMS_energia As Double, _
                                  ByVal valorEntradaPIS_energia As Double, _
                                  ByVal valorEntradaCOFINS_energia As Double, _
                                  ByVal valorEntradaDIFAL As Double, _
                                  ByVal valorFecp As Double, _
                                  ByVal valorTotalNotaAlmox As Double, _
                                  ByVal valorTotal_energia_Base As Double, _
                                  ByVal valorNotaSaida As Double, _
                                  ByVal valorNotaSaida_PIS As Double, _
                                  ByVal valorNotaSaida_COFINS As Double, _
                                  ByVal valorNotaSaida_Base As Double _
                                  )
        Dim icms_des_pis As Boolean
        ' Combined figures for the COFINS and PIS rows. The ICMS figure adds the all-notes energy
        ' total to the output invoice total, and the base adds the associado = 0 energy base to
        ' the output product base. Example: energy 2000 and outputs 3000 give 5000 in
        ' icms_Cred_des.
        Dim icms_Cred_des As Double = valorEntradaICMS_energia + valorNotaSaida
        Dim pis_Cred_des As Double = valorNotaSaida_PIS + valorEntradaPIS_energia
        Dim cofins_Cred_des As Double = valorNotaSaida_COFINS + valorEntradaCOFINS_energia
        Dim totalNotaAlmox_Cred_des As Double = valorTotal_energia_Base + valorNotaSaida_Base

        ' zera todo o grid
        lvImpostos.Items.Clear()

        'icms
        icms_des_pis = False
        ' Each row is added first and then completed through Items(Count - 1), which is the row
        ' just added. The sub-items must stay in this order because lvImpostos_Click reads them by
        ' index.
        lvImpostos.Items.Add("ICMS")
        ' A negative total is shown as its positive value marked 'C'; zero gets an empty mark, and
        ' a positive total gets 'D'. Example: -150.5 and 150.5 both display as 150,50 under a
        ' comma-decimal culture, the first marked 'C' and the second 'D'.
        If valorEntradaICMS < 0.0 Then
            valorEntradaICMS = valorEntradaICMS * (-1)
            icms_des_pis = True
        End If
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(valorEntradaICMS, "Standard"))
        If icms_des_pis Then
            lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("C")
        Else
            If valorEntradaICMS = 0.0 Then
                lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("")
            Else
                lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("D")
            End If
        End If
        ' Columns 3 to 6 of the ICMS row hold the entry invoice total, the combined energy and
        ' output figure, DIFAL and FECP. mostrarICMS receives them as totalNotaAlmox,
        ' valorImpostoEnergia, valorDIFALI and valorFECP.
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(valorTotalNotaAlmox, "Standard"))
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(icms_Cred_des, "Standard"))
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(valorEntradaDIFAL, "Standard"))
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(valorFecp, "Standard"))

        'cofins
        icms_des_pis = False
        ' COFINS and PIS apply the sign rule to the combined output-plus-energy amount, not to the
        ' entry ICMS.
        lvImpostos.Items.Add("COFINS")
        If cofins_Cred_des < 0.0 Then
            cofins_Cred_des = cofins_Cred_des * (-1)
            icms_des_pis = True
        End If
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(cofins_Cred_des, "Standard"))
        If icms_des_pis Then
            lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("C")
        Else
            If cofins_Cred_des = 0.0 Then
                lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("")
            Else
                lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("D")
            End If
        End If
        ' For COFINS and PIS, column 3 holds icms_Cred_des and column 4 the combined base. They
        ' therefore reach mostrarCOFINS and mostrarPIS as totalNotaAlmox and valorImpostoEnergia.
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(icms_Cred_des, "Standard"))
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(totalNotaAlmox_Cred_des, "Standard"))
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(valorEntradaDIFAL, "Standard"))
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(valorFecp, "Standard"))

        'pis
        icms_des_pis = False
        ' Same layout as COFINS, with the PIS amounts. icms_des_pis is set back to False before
        ' each tax, so a 'C' never carries over from the row above.
        lvImpostos.Items.Add("PIS")
        If pis_Cred_des < 0.0 Then
            pis_Cred_des = pis_Cred_des * (-1)
            icms_des_pis = True
        End If
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(pis_Cred_des, "Standard"))
        If icms_des_pis Then
            lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("C")
        Else
            If pis_Cred_des = 0.0 Then
                lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("")
            Else
                lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("D")
            End If
        End If
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(icms_Cred_des, "Standard"))
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(totalNotaAlmox_Cred_des, "Standard"))
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(valorEntradaDIFAL, "Standard"))
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(valorFecp, "Standard"))

        'difal
        lvImpostos.Items.Add("DIFAL")
        ' DIFAL has no sign test. It is marked 'D' whenever it is not exactly zero.
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(valorEntradaDIFAL, "Standard"))
        If valorEntradaDIFAL = 0.0 Then
            lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("")
        Else
            lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("D")
        End If
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(valorTotalNotaAlmox, "Standard"))
        ' The empty columns 4 to 6 are never parsed, because the DIFAL and FECP branches of
        ' carregarInfomacaoImposto use only columns 1 and 3.
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("")
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("")
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("")

        'FECP
        lvImpostos.Items.Add("FECP")
        ' FECP follows the DIFAL layout, with the 2% figure from buscarIcmsAlmox as its value.
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(valorFecp, "Standard"))
        If valorFecp = 0.0 Then
            lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("")
        Else
            lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("D")
        End If
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add(Format(valorTotalNotaAlmox, "Standard"))
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("")
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("")
        lvImpostos.Items(lvImpostos.Items.Count - 1).SubItems.Add("")
    End Sub

    ''' <summary>
    ''' Each click rebuilds the detail lists from the selected row's text. Column 0 is read as the
    ''' tax name, 3 as totalNotaAlmox, 1 as the amount, and 4 to 6 as the rest. With several rows
    ''' selected, each call clears the lists first, so only the last selected row's details remain.
    ''' </summary>
    Private Sub lvImpostos_Click(sender As Object, e As EventArgs) Handles lvImpostos.Click
        For Each item As ListViewItem In lvImpostos.SelectedItems
            carregarInfomacaoImposto(item.SubItems(0).Text, item.SubItems(3).Text, item.SubItems(1).Text, item.SubItems(4).Text, item.SubItems(5).Text, item.SubItems(6).Text)
        Next item
    End Sub

    ''' <summary>
    ''' Dispatches on the exact tax names written by mostraGridImposto. A name not listed only
    ''' clears lvImpostoInfo and leaves lvCredito and lvDebito as they were.
    ''' </summary>
    Private Sub carregarInfomacaoImposto(ByVal imposto As String, ByVal totalNotaAlmox As String, ByVal valorImposto As String, ByVal valorImpostoEnergia As String, ByVal valorDIFALI As String, ByVal valorFECP As String)
        ' zera todo o grid
        lvImpostoInfo.Items.Clear()
        If imposto = "ICMS" Then
            ' ICMS
            mostrarICMS(totalNotaAlmox, valorImposto, valorImpostoEnergia, valorDIFALI, valorFECP)
        ElseIf imposto = "COFINS" Then
            'COFINS
            mostrarCOFINS(totalNotaAlmox, valorImposto, valorImpostoEnergia, valorDIFALI, valorFECP)
        ElseIf imposto = "PIS" Then
            'PIS
            mostrarPIS(totalNotaAlmox, valorImposto, valorImpostoEnergia, valorDIFALI, valorFECP)
        ElseIf imposto = "DIFAL" Then
            'DIFAL
            mostrarDIFAL(totalNotaAlmox, valorImposto)
        ElseIf imposto = "FECP" Then
            'FECP
            mostrarFECP(totalNotaAlmox, valorImposto)
        End If
    End Sub

    Private Sub mostrarICMS(ByVal totalNotaAlmox As String, ByVal valorImposto As String, ByVal valorImpostoEnergia As String, ByVal valorDIFALI As String, ByVal valorFECP As String)
        ' Sum of DIFAL and FECP. For example, 60 and 20 give 80, which mostrarDebitoICMS shows
        ' when the ICMS amount is zero.
        Dim valorDIFAL_FECP As Double = Convert.ToDouble(valorDIFALI) + Convert.ToDouble(valorFECP)
        ' zera todo o grid
        lvImpostoInfo.Items.Clear()
        'ENTRADA
        'icms
        lvImpostoInfo.Items.Add("ENTRADA")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(totalNotaAlmox, "Standard"))
        ' With an ICMS amount of zero, the invoice total goes in the first and last columns.
        ' Otherwise it fills columns 1 and 2, and the ICMS amount goes in column 3.
        If CDbl(valorImposto) = 0.0 Then
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(totalNotaAlmox, "Standard"))
        Else
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(totalNotaAlmox, "Standard"))
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(valorImposto, "Standard"))
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        End If

        ' SAIDA
        'icms
        lvImpostoInfo.Items.Add("SAÍDAS")
        ' For ICMS, valorImpostoEnergia is column 4 of the ICMS row, the combined energy and
        ' output figure. It is shown in the first and last columns of SAÍDAS.
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(valorImpostoEnergia, "Standard"))
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(valorImpostoEnergia, "Standard"))

        'SERVICO
        'icms
        lvImpostoInfo.Items.Add("SERVIÇOS")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")

        ' credito
        mostrarCreditoICMS(valorDIFALI, valorFECP)

        ' debito
        mostrarDebitoICMS(valorImposto, valorDIFAL_FECP)

    End Sub

    ''' <summary>
    ''' Uses the same three-row layout as mostrarICMS, but the entry row is all zeros and SAÍDAS
    ''' carries the values. Column 1 is icms_Cred_des (received as totalNotaAlmox), column 2 the
    ''' combined base (received as valorImpostoEnergia), and column 3 the PIS amount. The credit
    ''' list gets the DIFAL and FECP that mostraGridImposto copied into columns 5 and 6 of the PIS
    ''' row.
    ''' </summary>
    Private Sub mostrarPIS(ByVal totalNotaAlmox As String, ByVal valorImposto As String, ByVal valorImpostoEnergia As String, ByVal valorDIFALI As String, ByVal valorFECP As String)
        ' zera todo o grid
        lvImpostoInfo.Items.Clear()

        'ENTRADA
        'icms
        lvImpostoInfo.Items.Add("ENTRADA")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")

        ' SAIDA
        'icms
        lvImpostoInfo.Items.Add("SAÍDAS")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(totalNotaAlmox, "Standard"))
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(valorImpostoEnergia, "Standard"))
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(valorImposto, "Standard"))
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")

        'SERVICO
        'icms
        lvImpostoInfo.Items.Add("SERVIÇOS")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")

        ' credito
        mostrarCreditoPIS(valorDIFALI, valorFECP)

        ' debito
        mostrarDebitoPIS(valorImposto)

    End Sub

    ''' <summary>
    ''' Same layout as mostrarPIS, filled from the COFINS row. Only the credit and debit methods
    ''' called at the end differ, and they build the same rows as the PIS ones.
    ''' </summary>
    Private Sub mostrarCOFINS(ByVal totalNotaAlmox As String, ByVal valorImposto As String, ByVal valorImpostoEnergia As String, ByVal valorDIFALI As String, ByVal valorFECP As String)
        ' zera todo o grid
        lvImpostoInfo.Items.Clear()

        'ENTRADA
        'icms
        lvImpostoInfo.Items.Add("ENTRADA")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")

        ' SAIDA
        'icms
        lvImpostoInfo.Items.Add("SAÍDAS")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(totalNotaAlmox, "Standard"))
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(valorImpostoEnergia, "Standard"))
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(valorImposto, "Standard"))
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")

        'SERVICO
        'icms
        lvImpostoInfo.Items.Add("SERVIÇOS")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")

        ' credito
        mostrarCreditoCOFINS(valorDIFALI, valorFECP)

        ' debito
        mostrarDebitoCOFINS(valorImposto)

    End Sub

    ''' <summary>
    ''' Uses only the invoice total and the DIFAL amount. A DIFAL of zero gives an all-zero ENTRADA
    ''' row and, because of the &gt; 0 tests in the credit and debit methods, two empty lists.
    ''' </summary>
    Private Sub mostrarDIFAL(ByVal totalNotaAlmox As String, ByVal valorImposto As String)
        ' zera todo o grid
        lvImpostoInfo.Items.Clear()

        'ENTRADA
        'icms
        lvImpostoInfo.Items.Add("ENTRADA")
        ' CDbl reads the formatted text back. In the nonzero case the invoice total fills columns
        ' 1 and 2 and DIFAL column 3; for example, 1500, 1500 and 60.
        If CDbl(valorImposto) = 0.0 Then
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        Else
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(totalNotaAlmox, "Standard"))
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(totalNotaAlmox, "Standard"))
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(valorImposto, "Standard"))
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        End If


        ' SAIDA
        'icms
        lvImpostoInfo.Items.Add("SAÍDAS")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")

        'SERVICO
        'icms
        lvImpostoInfo.Items.Add("SERVIÇOS")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")

        ' credito
        mostrarCreditoDIFAL(valorImposto)

        ' debito
        mostrarDebitoDIFAL(valorImposto)

    End Sub

    ''' <summary>
    ''' Same as mostrarDIFAL, with the FECP amount. For example, FECP 20 on an invoice total of 1500
    ''' fills ENTRADA with 1500, 1500, 20, 0 and 0.
    ''' </summary>
    Private Sub mostrarFECP(ByVal totalNotaAlmox As String, ByVal valorImposto As String)
        ' zera todo o grid
        lvImpostoInfo.Items.Clear()

        'ENTRADA
        'icms
        lvImpostoInfo.Items.Add("ENTRADA")
        If CDbl(valorImposto) = 0.0 Then
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        Else
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(totalNotaAlmox, "Standard"))
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(totalNotaAlmox, "Standard"))
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add(Format(valorImposto, "Standard"))
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
            lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        End If


        ' SAIDA
        'icms
        lvImpostoInfo.Items.Add("SAÍDAS")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")

        'SERVICO
        'icms
        lvImpostoInfo.Items.Add("SERVIÇOS")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")
        lvImpostoInfo.Items(lvImpostoInfo.Items.Count - 1).SubItems.Add("0,00")

        ' credito
        mostrarCreditoFECP(valorImposto)

        ' debito
        mostrarDebitoFECP(valorImposto)

    End Sub

    ''' <summary>
    ''' Rebuilds lvCredito as 13 labelled rows in a fixed order, each with one value column. Only
    ''' the rows for DIFALI and FECP carry amounts; the rest are the literal 0,00. The labels become
    ''' the report's descricao column, so renaming one changes the printed text.
    ''' </summary>
    Private Sub mostrarCreditoICMS(ByVal valorDIFALI As String, ByVal valorFECP As String)
        'zera grid
        lvCredito.Items.Clear()

        lvCredito.Items.Add("Outros Créditos")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Estorno Débitos")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Outras Deduções")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Receita Financeira")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Créditos Transferência")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Créd. recebidos Matriz/Filial")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Créd. receb. ICMS/DIFALI O")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add(Format(valorDIFALI, "Standard"))
        lvCredito.Items.Add("Valor Compensar")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Adicional relativo ao FECP")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add(Format(valorFECP, "Standard"))
        lvCredito.Items.Add("Dif. Aliquota")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Fundo Social")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Crédito Fundo Social")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Saldo Credor")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
    End Sub

    ''' <summary>
    ''' Fills lvDebito only when the ICMS amount parses to exactly zero; for any other value the
    ''' list stays empty after the Clear. In the zero case, all 16 rows are 0,00 except 'Valor
    ''' recolhidos ou a recolher extra apuração', which gets DIFAL plus FECP, for example 80.
    ''' </summary>
    Private Sub mostrarDebitoICMS(ByVal valorImposto As String, ByVal valorDIFALI_FECP As Double)
        ' zera grid
        lvDebito.Items.Clear()

        If CDbl(valorImposto) = 0.0 Then
            lvDebito.Items.Add("Outros Débitos")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Estorno Créditos")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Outros Acresc.")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Despesa Financeira")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Débitos Transferência")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Déb. recebitos Matriz/Filial")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Déb. receb. ICMS/DIFALI O")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Saldo Devedor")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Devedor no período")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Valor recolhidos ou a recolher extra apuração")
            ' valorDIFALI_FECP is already a Double, so Format works on a number here rather than
            ' on text.
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add(Format(valorDIFALI_FECP, "Standard"))
            lvDebito.Items.Add("Deb. transferidos Matriz/Filial")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Deb. transferidos ICMS/DIFALI O")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Credor no período")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Cred. transferidos Matriz/Filial")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Cred. transferidos ICMS/DIFALI O")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Outros Recolhimentos")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        End If


    End Sub

    ''' <summary>
    ''' Same 13 rows and the same two filled values as mostrarCreditoICMS. The DIFAL and FECP here
    ''' come from columns 5 and 6 of the PIS row, which hold the same totals as the ICMS row.
    ''' </summary>
    Private Sub mostrarCreditoPIS(ByVal valorDIFALI As String, ByVal valorFECP As String)
        'zera grid
        lvCredito.Items.Clear()

        lvCredito.Items.Add("Outros Créditos")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Estorno Débitos")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Outras Deduções")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Receita Financeira")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Créditos Transferência")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Créd. recebidos Matriz/Filial")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Créd. receb. ICMS/DIFALI O")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add(Format(valorDIFALI, "Standard"))
        lvCredito.Items.Add("Valor Compensar")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Adicional relativo ao FECP")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add(Format(valorFECP, "Standard"))
        lvCredito.Items.Add("Dif. Aliquota")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Fundo Social")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Crédito Fundo Social")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Saldo Credor")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
    End Sub

    ''' <summary>
    ''' Fills all 16 rows whatever the amount, unlike the ICMS version. 'Saldo Devedor' comes after
    ''' the transfer rows instead of after 'Déb. receb. ICMS/DIFALI O', so the printed order differs
    ''' between taxes.
    ''' </summary>
    Private Sub mostrarDebitoPIS(ByVal valorImposto As String)
        ' zera grid
        lvDebito.Items.Clear()

        lvDebito.Items.Add("Outros Débitos")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Estorno Créditos")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Outros Acresc.")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Despesa Financeira")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Débitos Transferência")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Déb. recebitos Matriz/Filial")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Déb. receb. ICMS/DIFALI O")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Devedor no período")
        ' Only the absolute value from column 1 reaches this row. Whether it was marked C or D in
        ' column 2 is not passed to these methods.
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add(Format(valorImposto, "Standard"))
        lvDebito.Items.Add("Deb. transferidos Matriz/Filial")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Deb. transferidos ICMS/DIFALI O")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Credor no período")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Cred. transferidos Matriz/Filial")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Cred. transferidos ICMS/DIFALI O")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Saldo Devedor")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Valor recolhidos  ou a recolher extra apuração")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Outros Recolhimentos")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
    End Sub

    ''' <summary>
    ''' Same as mostrarCreditoPIS, filled from columns 5 and 6 of the COFINS row.
    ''' </summary>
    Private Sub mostrarCreditoCOFINS(ByVal valorDIFALI As String, ByVal valorFECP As String)
        'zera grid
        lvCredito.Items.Clear()

        lvCredito.Items.Add("Outros Créditos")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Estorno Débitos")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Outras Deduções")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Receita Financeira")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Créditos Transferência")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Créd. recebidos Matriz/Filial")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Créd. receb. ICMS/DIFALI O")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add(Format(valorDIFALI, "Standard"))
        lvCredito.Items.Add("Valor Compensar")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Adicional relativo ao FECP")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add(Format(valorFECP, "Standard"))
        lvCredito.Items.Add("Dif. Aliquota")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Fundo Social")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Crédito Fundo Social")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        lvCredito.Items.Add("Saldo Credor")
        lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
    End Sub

    ''' <summary>
    ''' Same 16 rows and order as mostrarDebitoPIS, with the COFINS amount in 'Devedor no período'.
    ''' </summary>
    Private Sub mostrarDebitoCOFINS(ByVal valorImposto As String)
        'zera grid
        lvDebito.Items.Clear()

        lvDebito.Items.Add("Outros Débitos")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Estorno Créditos")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Outros Acresc.")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Despesa Financeira")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Débitos Transferência")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Déb. recebitos Matriz/Filial")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Déb. receb. ICMS/DIFALI O")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Devedor no período")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add(Format(valorImposto, "Standard"))
        lvDebito.Items.Add("Deb. transferidos Matriz/Filial")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Deb. transferidos ICMS/DIFALI O")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Credor no período")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Cred. transferidos Matriz/Filial")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Cred. transferidos ICMS/DIFALI O")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Saldo Devedor")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Valor recolhidos  ou a recolher extra apuração")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        lvDebito.Items.Add("Outros Recolhimentos")
        lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
    End Sub

    ''' <summary>
    ''' Builds the 13 credit rows only for a positive DIFAL, and then every row is 0,00. At zero or
    ''' below, the list stays empty.
    ''' </summary>
    Private Sub mostrarCreditoDIFAL(ByVal valorImposto As String)
        ' zera grid
        lvCredito.Items.Clear()

        If CDbl(valorImposto) > 0.0 Then
            lvCredito.Items.Add("Outros Créditos")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Estorno Débitos")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Outras Deduções")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Receita Financeira")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Créditos Transferência")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Créd. recebidos Matriz/Filial")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Créd. receb. ICMS/DIFALI O")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Valor Compensar")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Adicional relativo ao FECP")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Dif. Aliquota")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Fundo Social")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Crédito Fundo Social")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Saldo Credor")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        End If
    End Sub

    ''' <summary>
    ''' For a positive DIFAL, the amount goes in 'Valor recolhidos  ou a recolher extra apuração'.
    ''' At zero or below, the list stays empty; with the credit list also empty, btImprimir_Click
    ''' declines to print.
    ''' </summary>
    Private Sub mostrarDebitoDIFAL(ByVal valorImposto As String)
        ' zera grid
        lvDebito.Items.Clear()

        If CDbl(valorImposto) > 0.0 Then
            lvDebito.Items.Add("Outros Débitos")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Estorno Créditos")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Outros Acresc.")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Despesa Financeira")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Débitos Transferência")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Déb. recebitos Matriz/Filial")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Déb. receb. ICMS/DIFALI O")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Devedor no período")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Valor recolhidos  ou a recolher extra apuração")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add(Format(valorImposto, "Standard"))
            lvDebito.Items.Add("Deb. transferidos Matriz/Filial")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Deb. transferidos ICMS/DIFALI O")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Credor no período")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Cred. transferidos Matriz/Filial")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Cred. transferidos ICMS/DIFALI O")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Saldo Devedor")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Outros Recolhimentos")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        End If
    End Sub


    ''' <summary>
    ''' Same rule as mostrarCreditoDIFAL, applied to the FECP amount: 13 rows of 0,00 when positive,
    ''' otherwise nothing.
    ''' </summary>
    Private Sub mostrarCreditoFECP(ByVal valorImposto As String)
        ' zera grid
        lvCredito.Items.Clear()

        If CDbl(valorImposto) > 0.0 Then
            lvCredito.Items.Add("Outros Créditos")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Estorno Débitos")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Outras Deduções")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Receita Financeira")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Créditos Transferência")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Créd. recebidos Matriz/Filial")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Créd. receb. ICMS/DIFALI O")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Valor Compensar")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Adicional relativo ao FECP")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Dif. Aliquota")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Fundo Social")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Crédito Fundo Social")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
            lvCredito.Items.Add("Saldo Credor")
            lvCredito.Items(lvCredito.Items.Count - 1).SubItems.Add("0,00")
        End If
    End Sub

    ''' <summary>
    ''' Same as mostrarDebitoDIFAL. When positive, the FECP amount (for example 20) is the only
    ''' non-zero value, in the 'Valor recolhidos  ou a recolher extra apuração' row.
    ''' </summary>
    Private Sub mostrarDebitoFECP(ByVal valorImposto As String)
        ' zera grid
        lvDebito.Items.Clear()

        If CDbl(valorImposto) > 0.0 Then
            lvDebito.Items.Add("Outros Débitos")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Estorno Créditos")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Outros Acresc.")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Despesa Financeira")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Débitos Transferência")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Déb. recebitos Matriz/Filial")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Déb. receb. ICMS/DIFALI O")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Devedor no período")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Valor recolhidos  ou a recolher extra apuração")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add(Format(valorImposto, "Standard"))
            lvDebito.Items.Add("Deb. transferidos Matriz/Filial")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Deb. transferidos ICMS/DIFALI O")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Credor no período")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Cred. transferidos Matriz/Filial")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Cred. transferidos ICMS/DIFALI O")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Saldo Devedor")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
            lvDebito.Items.Add("Outros Recolhimentos")
            lvDebito.Items(lvDebito.Items.Count - 1).SubItems.Add("0,00")
        End If
    End Sub

    ''' <summary>
    ''' Reads two sets of sums over the month's output invoices, selected by data_emissao: the
    ''' invoice totals from nota, then the product base, PIS and COFINS from notaprodutos joined to
    ''' their invoice. The invoice total is not reset here, so it keeps the caller's value when its
    ''' query fails or finds nothing. The other three are set to zero just before their query.
    ''' </summary>
    Private Sub buscaNotasSaidas(ByVal ano As String, ByVal mes As String, ByVal ultimoDiaDoMes As Integer, _
                                ByRef valorNotaSaida As Double, _
                                ByRef valorNotaSaida_pis As Double, _
                                ByRef valorNotaSaida_cofins As Double, _
                                ByRef valorNotaSaida_Base As Double)
        Dim sql As String
        Dim rs As New ADODB.Recordset
        Dim dataInicial As String = ano & "-" & mes & "-" & "01"
        Dim dataFinal As String = ano & "-" & mes & "-" & CStr(ultimoDiaDoMes)

        ' Sums whole invoice totals with no CFOP filter, so this figure can include items that the
        ' second query leaves out.
        sql = "Select sum(total_nota) As valor From nota "
        sql = sql & "WHERE  data_emissao >= '" & dataInicial & "' AND data_emissao <= '" & dataFinal & "' "
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                If Not IsDBNull(rs.Fields("valor").Value) Then valorNotaSaida = rs.Fields("valor").Value
            End If
            rs.Close()
        End If

        sql = "Select sum(a.total_produto) As valorBase, sum(a.valorPIS) As valorPis, sum(a.valorCOFINS) As valorCofins "
        sql = sql & " From notaprodutos a "
        sql = sql & " INNER JOIN nota b ON (a.id_nota = b.id) "
        ' Product rows with id_cfop 6915 are left out of the base, PIS and COFINS. The date filter
        ' applies to the joined nota row, since notaprodutos is not filtered by date itself.
        sql = sql & "WHERE  b.data_emissao >= '" & dataInicial & "' AND b.data_emissao <= '" & dataFinal & "' AND a.id_cfop <> 6915"
        valorNotaSaida_Base = 0.0
        valorNotaSaida_pis = 0.0
        valorNotaSaida_cofins = 0.0
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                ' Each column is checked separately because SUM gives NULL for a column with no
                ' values, even though the row itself exists.
                If Not IsDBNull(rs.Fields("valorBase").Value) Then valorNotaSaida_Base = rs.Fields("valorBase").Value
                If Not IsDBNull(rs.Fields("valorPis").Value) Then valorNotaSaida_pis = rs.Fields("valorPis").Value
                If Not IsDBNull(rs.Fields("valorCofins").Value) Then valorNotaSaida_cofins = rs.Fields("valorCofins").Value
            End If
            rs.Close()
        End If
    End Sub


End Class
