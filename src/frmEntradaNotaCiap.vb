' Builds a month's CIAP ICMS installment schedule. The user types a competence month and year, and
' the import loads every ciap-flagged purchase entry line of that month from the almox database
' into the grid. Saving turns each grid row into one ciap row per installment. The grid is the
' only state the import and the save share, so saving works on what the last import loaded plus
' any installment counts edited in column 8. Saving runs in one transaction, replaces a
' material/invoice pair's old schedule, and leaves alone pairs whose previous-month installment
' already has a paid value.
Imports ADODB
Imports Apoio
Imports Apoio.classTextoEspecial
Imports Modulos
Imports Modulos.classMySQL
Imports Modulos.classPrincipal
Public Class FrmEntradaNotaCiap

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter in the month box runs the same validation and import as the button.
    ''' </summary>
    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        If e.KeyCode = Keys.Enter Then
            btImportar.PerformClick()
        End If
    End Sub

    Private Sub btImportar_Click(sender As Object, e As EventArgs) Handles btImportar.Click

        If txtMesAno.Text.Length <= 0 Then
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If
        ' The text is read as two month digits followed by four year digits, so "032024" becomes
        ' "01/03/2024", which IsDate checks under the current culture's date order.
        Dim dataVer As String = "01/" + Mid(txtMesAno.Text, 1, 2) + "/" + Mid(txtMesAno.Text, 3, 4)

        If Not IsDate(dataVer) Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            txtMesAno.Focus()
            Exit Sub
        End If

        buscarNotas()

    End Sub

    ''' <summary>
    ''' Fills the grid by column position, and salvar reads the cells back by the same indexes: 0
    ''' entry date, 1 invoice number, 3 material id, 4 description, 6 ICMS total, 8 installment
    ''' count, 9 installment value.
    ''' </summary>
    Private Sub buscarNotas()
        Dim frmAguarde As New UI.frmAguarde
        Dim strSQL As String = ""
        Dim recNotas As New Recordset
        Dim strAno As String = Mid(txtMesAno.Text, 3, 4)
        Dim strMes As String = Mid(txtMesAno.Text, 1, 2)
        ' DaysInMonth gives the last day, e.g. year "2024" and month "02" give 29, so the range is
        ' 2024-02-01 to 2024-02-29 in the year-first form MySQL compares.
        Dim diaUltimo As Integer = Date.DaysInMonth(strAno, strMes)
        Dim dataIni As String = strAno + "-" + strMes + "-01"
        Dim dataFin As String = strAno + "-" + strMes + "-" + CStr(diaUltimo)
        ' The form stays disabled behind the waiting window until the end, whether or not the
        ' query succeeds.
        Me.Enabled = False
        frmAguarde.Show(Me)

        ' Clearing first makes a second import replace the rows instead of appending to them.
        Me.dgvGrupos.Rows.Clear()

        strSQL = "SELECT `id`, `data_entrada`, `numero_nf`, `valor_nf`, `ciap`, `id_material`, `descricao`, `valorDifal`,  `quantidade`, `icms`,  " + vbNewLine
        strSQL = strSQL + " `valorQuantidade`, `parcelas`, `icms` / `parcelas` AS valorParcela " + vbNewLine
        strSQL = strSQL + " FROM( " + vbNewLine
        strSQL = strSQL + "       SELECT `e`.`id`, `e`.`data_entrada`, `e`.`numero_nf`, `e`.`valor_nf`, `e`.`ciap`, `ee`.`id_material`,  " + vbNewLine
        ' The ICMS credited per item is its own ICMS plus DIFAL. It is divided by quantity for
        ' valorQuantidade, and the outer query divides it by parcela_icms for the installment
        ' value in column 9.
        strSQL = strSQL + "              `ee`.`descricao`, `ee`.`valorDifal`, `ee`.`quantidade`, (`ee`.`icms`+`ee`.`valorDifal`) AS icms, (`ee`.`icms`+`ee`.`valorDifal`) / `ee`.`quantidade` AS valorQuantidade, " + vbNewLine
        strSQL = strSQL + "              `ee`.`parcela_icms` AS parcelas " + vbNewLine
        strSQL = strSQL + "       FROM `" + strBD_Almox + "`.`entrada` `e` " + vbNewLine
        strSQL = strSQL + "       INNER JOIN `" + strBD_Almox + "`.`entrada_det` `ee` ON (`ee`.`id_entrada` = `e`.`id`) " + vbNewLine
        ' Only entries flagged ciap = 1 are read, and BETWEEN includes both the first and the last
        ' day.
        strSQL = strSQL + "       WHERE `e`.`data_entrada` BETWEEN '" + dataIni + "' AND '" + dataFin + "' AND `e`.`ciap` = 1) AS sub_query "

        If Consultar(strSQL, recNotas, True, True) Then

            Do While Not recNotas.EOF


                Dim dataEntr As String = ""
                If Not IsDBNull(recNotas.Fields("data_entrada").Value) Then
                    ' A 01/01/1900 date is treated as no date and leaves the cell empty, which
                    ' makes salvar skip that row.
                    If Format(recNotas.Fields("data_entrada").Value, "dd/MM/yyyy") <> "01/01/1900" Then
                        dataEntr = Format(recNotas.Fields("data_entrada").Value, "dd/MM/yyyy")
                    End If
                End If
                ' "Standard" formats money with the current culture's separators, which salvar
                ' strips out again before writing SQL.
                Me.dgvGrupos.Rows.Add(dataEntr,
                                      recNotas.Fields("numero_nf").Value,
                                      Format(recNotas.Fields("valor_nf").Value, "Standard"),
                                      recNotas.Fields("id_material").Value,
                                      recNotas.Fields("descricao").Value,
                                      recNotas.Fields("quantidade").Value,
                                      Format(recNotas.Fields("icms").Value, "Standard"),
                                      Format(recNotas.Fields("valorQuantidade").Value, "Standard"),
                                      recNotas.Fields("parcelas").Value,
                                      Format(recNotas.Fields("valorParcela").Value, "Standard"),
                                      recNotas.Fields("id").Value)
                recNotas.MoveNext()
            Loop

            recNotas.Close()
        End If
        Me.Enabled = True
        frmAguarde.Close()

    End Sub


    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Dim frmAguarde As New UI.frmAguarde
        Me.Enabled = False
        frmAguarde.Show(Me)
        ' The waiting window is shown before the checks, so each early exit must re-enable the
        ' form and close it itself.
        If txtMesAno.Text.Length <= 0 Then
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical, "Fiscal")
            Me.Enabled = True
            frmAguarde.Close()
            Exit Sub
        End If
        Dim dataVer As String = "01/" + Mid(txtMesAno.Text, 1, 2) + "/" + Mid(txtMesAno.Text, 3, 4)

        If Not IsDate(dataVer) Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal")
            Me.Enabled = True
            frmAguarde.Close()
            txtMesAno.Focus()
            Exit Sub
        End If
        If dgvGrupos.Rows.Count > 0 Then
            salvar()
        Else
            MsgBox("Não existe notas para salvar.", MsgBoxStyle.Critical, "Fiscal")
        End If
        Me.Enabled = True
        frmAguarde.Close()
    End Sub

    Private Sub salvar()
        Dim strSQL As String
        ' ano_mes joins year and month as an integer, e.g. "032024" gives 2024 and 03, so 202403.
        Dim ano_mes As Integer = CInt(Mid(txtMesAno.Text, 3, 4) + Mid(txtMesAno.Text, 1, 2))
        Dim i As Integer
        ' Everything up to COMMIT is one transaction, so a failed insert also discards rows
        ' already written for earlier notes in this save.
        classMySQL.Executar("START TRANSACTION;", True, True, 0)
        For Each row As DataGridViewRow In dgvGrupos.Rows
            ' Rows without an entry date are skipped.
            If row.Cells(0).Value.ToString <> "" Then
                ' Items with no installment count or a zero installment value get no schedule.
                If Not IsNumeric(row.Cells(8).Value) Then
                    MsgBox("A nota " + row.Cells(1).Value.ToString + " - material " + row.Cells(3).Value.ToString + " está sem quantidade de parcelas.", MsgBoxStyle.Critical, "CIAP - FISCAL")
                ElseIf CDbl(row.Cells(9).Value.ToString) > 0 Then

                    ' Only rows with a positive installment value get here. True means last
                    ' month's installment for this pair was already paid.
                    Dim verificacao As Boolean = verificarParcelaAnteriorPaga(CInt(row.Cells(3).Value.ToString), row.Cells(1).Value.ToString)
                    If Not verificacao Then

                        ' Deleting the pair's existing schedule first means a re-save with a
                        ' changed installment count replaces the old rows instead of adding to
                        ' them.
                        classMySQL.Executar("DELETE FROM `ciap` WHERE `id_material` =" + row.Cells(3).Value.ToString + " AND `numero_nf` ='" + Replace(row.Cells(1).Value.ToString, "'", "''") + "'", True, True, 0)

                        Dim ano As String
                        Dim mes As String
                        ' Starts on the first day of the competence month and moves one month per
                        ' installment after the first.
                        Dim dataEntr As Date = CDate("01/" + Mid(txtMesAno.Text, 1, 2) + "/" + Mid(txtMesAno.Text, 3, 4))
                        Dim dataCompe As String

                        Dim anoMesParcela As Integer
                        Dim valorDemaisParcelas As Double
                        Dim dif As Double
                        Dim valorUltimaParcela As Double


                        ' Reorders the grid's dd/MM/yyyy text into yyyy-MM-dd, e.g. "15/03/2024"
                        ' becomes "2024-03-15".
                        dataCompe = Mid(row.Cells(0).Value.ToString(), 7, 4) + "-" + Mid(row.Cells(0).Value.ToString(), 4, 2) + "-" + Mid(row.Cells(0).Value.ToString(), 1, 2)
                        ' The total ICMS is divided by the count and rounded half away from zero,
                        ' e.g. 1000,00 / 48 = 20.8333 gives 20.83.
                        Dim valorParcela As Double = Math.Round(CDbl(row.Cells(6).Value.ToString) / CInt(row.Cells(8).Value.ToString), 2, MidpointRounding.AwayFromZero)

                        For i = 1 To CInt(row.Cells(8).Value.ToString)


                            ' Installment 1 uses the competence month. Installment i falls i-1
                            ' months later, so from 202403 installment 13 is 202503 and
                            ' installment 48 is 202802.
                            If i > 1 Then
                                dataEntr = dataEntr.AddMonths(1)

                                ano = DateAndTime.Year(dataEntr)
                                mes = Format(DateAndTime.Month(dataEntr), "00")
                                anoMesParcela = CInt(ano + mes)

                                '' ULTIMA PARCELA 
                                ''------------------------------------------------------------------------------------------------------------
                                If i = 48 Then
                                    ' Only at the 48th installment is the amount corrected so the
                                    ' schedule sums to the total. For example, 20.83 × 48 = 999.84
                                    ' and dif = -0.16, so a carried 20.83 becomes 20.99. A
                                    ' positive dif is subtracted instead. Schedules with other
                                    ' counts get no correction.
                                    valorDemaisParcelas = valorParcela * i
                                    valorDemaisParcelas = Math.Round(valorDemaisParcelas, 2)
                                    dif = valorDemaisParcelas - CDbl(row.Cells(6).Value.ToString)
                                    dif = Math.Round(dif, 2)
                                    If dif > 0 Then
                                        valorUltimaParcela = valorUltimaParcela - dif
                                        valorUltimaParcela = Math.Round(valorUltimaParcela, 2)
                                    ElseIf dif < 0 Then
                                        valorUltimaParcela = valorUltimaParcela + (-1 * dif)
                                        valorUltimaParcela = Math.Round(valorUltimaParcela, 2)
                                    End If
                                End If
                                '------------------------------------------------------------------------------------------------------------

                            Else
                                ' The first installment sets the amount that is carried unchanged
                                ' into every later installment except the 48th.
                                valorUltimaParcela = Truncate(valorParcela, 2)
                                anoMesParcela = ano_mes
                            End If


                            ' Each installment row stores the competence month, its own month, its
                            ' number, the count and the full ICMS total.
                            strSQL = "INSERT INTO `ciap` SET " + vbNewLine
                            strSQL = strSQL + "`ano_mes`=" + CStr(ano_mes) + ", " + vbNewLine
                            strSQL = strSQL + "`parcela`=" + CStr(i) + ", " + vbNewLine
                            strSQL = strSQL + "`ano_mes_parcela`=" + CStr(anoMesParcela) + ", " + vbNewLine
                            strSQL = strSQL + "`id_material`=" + row.Cells(3).Value.ToString + ", " + vbNewLine
                            strSQL = strSQL + "`numero_nf`='" + Replace(row.Cells(1).Value.ToString, "'", "''") + "', " + vbNewLine
                            strSQL = strSQL + "`descricao`='" + Replace(row.Cells(4).Value.ToString, "'", "''") + "', " + vbNewLine
                            ' Conversion to SQL decimal assumes a comma decimal and dot grouping
                            ' culture, e.g. "1.234,56" becomes "1234.56". Cell 6 is converted the
                            ' same way.
                            strSQL = strSQL + "`valor_parcela`=" + Replace(Replace(CStr(valorUltimaParcela), ".", ""), ",", ".") + ", " + vbNewLine
                            strSQL = strSQL + "`total_parcelas`=" + row.Cells(8).Value.ToString + ", " + vbNewLine
                            strSQL = strSQL + "`data_entrada`='" + dataCompe + "', " + vbNewLine
                            strSQL = strSQL + "`valor_total_icms`=" + Replace(Replace(row.Cells(6).Value.ToString, ".", ""), ",", ".") + "  "

                            ' A failed insert rolls back and leaves before COMMIT, so nothing from
                            ' this save persists.
                            If Not classMySQL.Executar(strSQL, True, True, 0) Then

                                classMySQL.Executar("ROLLBACK;", True, True, 0)
                                MsgBox("Problemas ao gravar as informações do CIAP.", MsgBoxStyle.Exclamation, "Fiscal")
                                Exit Sub
                            End If

                        Next


                    Else
                        ' A pair whose previous installment is paid keeps its schedule, and the
                        ' loop goes on to the next row.
                        Dim mensagem As String = "A nota " + row.Cells(1).Value.ToString + " " + vbNewLine
                        mensagem += "O mateiral " + row.Cells(3).Value.ToString + " - " + row.Cells(4).Value.ToString + " " + vbNewLine
                        mensagem += "Não pode fazer a atualização, já existe parcelas anteriores apropriadas. "
                        MsgBox(mensagem, MsgBoxStyle.Critical, "CIAP - FISCAL")
                    End If


                End If
            End If


        Next

        ' The commit also runs when some rows were skipped with a message.
        classMySQL.Executar("COMMIT;", True, True, 0)
        MsgBox("Registros salvo com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")

    End Sub

    ''' <summary>
    ''' Looks one month before the competence month for this material and invoice. It returns True
    ''' only when a ciap row exists there with a non-null valor_parcela_paga.
    ''' </summary>
    Private Function verificarParcelaAnteriorPaga(ByVal id_material As Integer, ByVal num_nf As String) As Boolean
        Dim recNotas As New Recordset
        Dim strSQL As String
        Dim verificacao As Boolean = False
        Dim data As Date = CDate("01/" + Mid(txtMesAno.Text, 1, 2) + "/" + Mid(txtMesAno.Text, 3, 4))
        ' AddMonths(-1) handles the year boundary, e.g. January 2024 gives 202312.
        data = data.AddMonths(-1)
        Dim ano As String = DateAndTime.Year(data)
        Dim mes As String = Format(DateAndTime.Month(data), "00")
        Dim ano_mes As Integer = CInt(ano + mes)
        strSQL = "SELECT * FROM `ciap` WHERE `ano_mes_parcela` = " + CStr(ano_mes) + " " + vbNewLine
        strSQL += " AND `id_material` = " + CStr(id_material) + " AND `numero_nf` = '" + Replace(num_nf, "'", "''") + "'"

        If classMySQL.Consultar(strSQL, recNotas, True, True) Then
            ' Only the current record's paid value is tested. If there is no record or the value
            ' is null, the result is False and salvar may rebuild the schedule.
            If recNotas.RecordCount > 0 Then
                If Not IsDBNull(recNotas.Fields("valor_parcela_paga").Value) Then
                    verificacao = True
                End If
            End If
            recNotas.Close()
        End If
        Return verificacao

    End Function


    Private Sub dgvGrupos_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvGrupos.EditingControlShowing

        ' Only the installment-count column is filtered. The grid reuses its editing control, so
        ' the handler is removed before it is added to keep it from being attached twice.
        If dgvGrupos.CurrentCell.ColumnIndex = 8 Then
            RemoveHandler e.Control.KeyPress, New KeyPressEventHandler(AddressOf NumericOnly_KeyPress)
            AddHandler e.Control.KeyPress, New KeyPressEventHandler(AddressOf NumericOnly_KeyPress)
        End If


    End Sub

    Private Sub NumericOnly_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Only digits and backspace pass, so the count is whole-number text or empty, and salvar's
        ' IsNumeric check rejects an empty count.
        If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

End Class
