' Looks up outgoing invoices for one month/year competence. A button click, or Enter in the month
' box, checks the MMYYYY text and runs a grouped query that fills dgvGrupos with totals per state,
' IBGE municipality and class. Clicking a group row runs a second query that lists that group's
' invoices in dgvNotas, with totals per payment status. The competence from the first query is
' kept in a field, so the detail query uses the same month as the groups on screen. Both queries
' disable the form and show a waiting window while they read the ADODB recordset row by row.
Imports Modulos

Public Class FrmConsultaRegistroSaidaGrupo

    ' Competence of the groups currently shown in dgvGrupos, used by the detail view.
    Private dataCompetenciaGrupos As Integer

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter in the month box runs the same check and search as the button, through PerformClick.
    ''' </summary>
    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        If e.KeyCode = Keys.Enter Then
            btImportar.PerformClick()
        End If
    End Sub

    Private Sub btImportar_Click(sender As Object, e As EventArgs) Handles btImportar.Click
        ' VERIFICAR SE A DATA ESTÁ SELECIONADO
        If txtMesAno.Text.Length <= 0 Then
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' txtMesAno holds two month digits followed by four year digits, so "032024" becomes
        ' "01/03/2024". Day 01 is added only so IsDate can check the month and year together.
        Dim dataEmissao As String = "01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)

        If Not IsDate(dataEmissao) Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            txtMesAno.Focus()
            Exit Sub
        End If

        buscarGrupos()
    End Sub

    Private Sub buscarGrupos()
        Dim frmAguarde As New Apoio.UI.frmAguarde
        Dim strCodAcesso As String

        Dim rsConsulta As New ADODB.Recordset

        Dim Ano As String = Mid(txtMesAno.Text, 3, 4)
        Dim Mes As String = Mid(txtMesAno.Text, 1, 2)

        ' Builds the competence as year then month: "032024" gives "2024" & "03" = 202403, the
        ' value matched against mesano_ref.
        Dim dataCompetencia As Integer = CInt(Ano & Mes)
        ' Stored so a later click on a group uses this month, even if txtMesAno has been edited
        ' since.
        dataCompetenciaGrupos = dataCompetencia

        Dim nTotalGrupos As Integer = 0
        Dim nTotalNotas As Double = 0

        Dim nTotalIcms As Double = 0


        ' DESABILITANDO O FORM PARA EVITAR QUE PRECIONE QUALQUER BOTÃO DURENTE A CONSULTA
        Me.Enabled = False

        ' AMOSTA A AGUARDE NA TELA
        frmAguarde.Show(Me)



        ' LIMPANDO O DATAGRID ANTES DE PREENCHER
        dgvGrupos.Rows.Clear()
        ' The detail grid is cleared too, because its rows belong to a group from the previous
        ' result.
        dgvNotas.Rows.Clear()

        ' BUSCA AS NOTAS COM OS GRUPOS
        strCodAcesso = "SELECT `nf`.`uf`, `nf`.`ibge`, `m`.`nome`, `nf`.`codclas`, `cl`.`descricao`, SUM(`nf`.`valortot`) valorTotal,  " & vbNewLine
        ' Each SUM adds up the value that BUSCAVALORITEM reads from ITENSSERV for the given item
        ' code. The aliases are the field names read in the loop below, and the schema name comes
        ' from classPrincipal.strBD_Faturamento.
        strCodAcesso &= "  SUM(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030001')) 'base_icms1', " & vbNewLine
        strCodAcesso &= "  SUM(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030009')) 'valor_icms1', " & vbNewLine
        strCodAcesso &= "  SUM(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030003')) 'base_icms2', " & vbNewLine
        strCodAcesso &= "  SUM(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030010')) 'valor_icms2', " & vbNewLine
        ' total_icms adds the same two item codes used for valor_icms1 and valor_icms2, so per
        ' group it equals their combined value.
        strCodAcesso &= " (SUM(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030009')) + "
        strCodAcesso &= " SUM(" & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030010'))) 'total_icms' " & vbNewLine
        strCodAcesso &= "FROM `" & classPrincipal.strBD_Faturamento & "`.`nf` nf " & vbNewLine
        strCodAcesso &= "INNER JOIN `" & classPrincipal.strBD_Faturamento & "`.`classe` cl ON (`cl`.`codigo` = `nf`.`codclas`) " & vbNewLine
        strCodAcesso &= "INNER JOIN `bsmunicipio` m ON (`m`.`codIBGE` = `nf`.`ibge`) " & vbNewLine
        ' mesano_ref is compared as text, for example '202403'.
        strCodAcesso &= "WHERE `mesano_ref` = '" & dataCompetencia & "' " & vbNewLine
        ' Gives one row per combination of state, municipality and class, so a class found in two
        ' municipalities appears as two rows.
        strCodAcesso &= "GROUP BY `nf`.`uf`, `nf`.`ibge`, `m`.`nome`, `nf`.`codclas`, `cl`.`descricao`  " & vbNewLine
        strCodAcesso &= "ORDER BY `nf`.`codclas` "

        ' If Consultar returns False, no rows are added and the labels below show zero totals.
        If classMySQL.Consultar(strCodAcesso, rsConsulta, True, True) Then
            Do While Not rsConsulta.EOF
                ' The column order here sets the grid indexes that dgvGrupos_Click relies on: ibge
                ' is column 1 and codclas is column 3.
                dgvGrupos.Rows.Add(rsConsulta.Fields("uf").Value, _
                                    rsConsulta.Fields("ibge").Value, _
                                    rsConsulta.Fields("nome").Value, _
                                    rsConsulta.Fields("codclas").Value, _
                                    rsConsulta.Fields("descricao").Value, _
                                    Format(rsConsulta.Fields("valorTotal").Value, "Standard"), _
                                    Format(rsConsulta.Fields("base_icms1").Value, "Standard"), _
                                    Format(rsConsulta.Fields("valor_icms1").Value, "Standard"), _
                                    Format(rsConsulta.Fields("base_icms2").Value, "Standard"), _
                                    Format(rsConsulta.Fields("valor_icms2").Value, "Standard"), _
                                    Format(rsConsulta.Fields("total_icms").Value, "Standard"))

                nTotalGrupos += 1
                ' Totals add the raw field values, not the formatted text placed in the grid.
                nTotalNotas += rsConsulta.Fields("valorTotal").Value
                nTotalIcms += rsConsulta.Fields("total_icms").Value

                rsConsulta.MoveNext()
            Loop

            rsConsulta.Close()
        End If

        ' EXIBINDO OS DADOS DO TOTAL DA CONSULTA
        lblTotalGrupo.Text = nTotalGrupos
        lblTotalValorGrupo.Text = Format(nTotalNotas, "Standard")
        lblTotalIcmsGrupo.Text = Format(nTotalIcms, "Standard")

        ' The form is re-enabled only after the total labels have been filled.
        Me.Enabled = True

        frmAguarde.Close()
    End Sub

    Private Sub dgvGrupos_Click(sender As Object, e As EventArgs) Handles dgvGrupos.Click
        Dim codigoGrupo As String
        Dim ibge As String

        If dgvGrupos.Rows.Count > 0 Then
            ' Reads the group key from the row under the current cell, using column 3 (codclas)
            ' and column 1 (ibge) to match the Rows.Add order in buscarGrupos.
            codigoGrupo = dgvGrupos.Item(3, dgvGrupos.CurrentRow.Index).Value
            ibge = dgvGrupos.Item(1, dgvGrupos.CurrentRow.Index).Value
        Else
            MsgBox("Não existe itens para visualização !", MsgBoxStyle.Information, "Atenção")
            Exit Sub
        End If

        buscarNotas(codigoGrupo, ibge)
    End Sub


    Private Sub buscarNotas(ByVal codigo_grupo As String, ByVal ibge As String)
        Dim frmAguarde As New Apoio.UI.frmAguarde
        Dim strCodAcesso As String

        Dim rsConsulta As New ADODB.Recordset

        ' Uses the month saved by buscarGrupos, not the current text in txtMesAno.
        Dim dataCompetencia As Integer = dataCompetenciaGrupos

        Dim strData, strStatus, totalParcela As String

        Dim nTotalNotas As Integer = 0
        Dim nValorTotal As Double = 0
        Dim nTotalPagas As Double = 0
        Dim nASerPaga As Double = 0
        Dim nTotalCanceladas As Double = 0
        Dim nTotalDiversos As Double = 0
        Dim nTotalICMS As Double = 0


        ' DESABILITANDO O FORM PARA EVITAR QUE PRECIONE QUALQUER BOTÃO DURENTE A CONSULTA
        Me.Enabled = False

        ' AMOSTA A AGUARDE NA TELA
        frmAguarde.Show(Me)

        ' LIMPANDO O DATAGRID ANTES DE PREENCHER
        dgvNotas.Rows.Clear()

        strCodAcesso = "SELECT `numnf`, `cpf_cnpj`, `dataem`, `uf`, `valortot`, `cfop`, `flgst`, " & vbNewLine
        strCodAcesso &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030001') AS 'base_icms1', " & vbNewLine
        strCodAcesso &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030002') AS 'aliquota_icms1', " & vbNewLine
        strCodAcesso &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030009') AS 'valor_icms1', " & vbNewLine
        strCodAcesso &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030003') AS 'base_icms2', " & vbNewLine
        strCodAcesso &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030013') AS 'aliquota_icms2', " & vbNewLine
        strCodAcesso &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030010') AS 'valor_icms2', " & vbNewLine
        strCodAcesso &= " " & classPrincipal.strBD_Faturamento & ".`BUSCAVALORITEM`(ITENSSERV, '0302030014') AS 'total_icms'  " & vbNewLine
        strCodAcesso &= "FROM `" & classPrincipal.strBD_Faturamento & "`.`nf` " & vbNewLine
        ' Backslashes and single quotes in the class code are doubled before it goes into the
        ' text. ibge passes through Val and CLng, so "3550308" becomes 3550308 and non-numeric
        ' text becomes 0.
        strCodAcesso &= "WHERE `mesano_ref` = '" & dataCompetencia & "' AND `codclas` = '" & Replace(Replace(codigo_grupo, "\", "\\"), "'", "''") & "' AND `ibge` = " & CLng(Val(ibge)) & " " & vbNewLine
        strCodAcesso &= "ORDER BY `numnf` "

        If classMySQL.Consultar(strCodAcesso, rsConsulta, True, True) Then
            Do While Not rsConsulta.EOF
                strData = ""
                If Not IsDBNull(rsConsulta.Fields("dataem").Value) Then
                    ' Both a null date and the 01/01/1900 value are shown as an empty cell.
                    If Format(rsConsulta.Fields("dataem").Value, "dd/MM/yyyy") <> "01/01/1900" Then
                        strData = Format(rsConsulta.Fields("dataem").Value, "dd/MM/yyyy")
                    End If
                End If

                ' A null flgst is treated as an empty string, so it falls into PENDENTE below.
                totalParcela = IIf(IsDBNull(rsConsulta.Fields("flgst").Value), "", rsConsulta.Fields("flgst").Value)
                ' Each invoice's valortot goes into one status bucket: P is paid, C is cancelled
                ' and empty is pending. R, J and any other code go to nTotalDiversos, and an
                ' unlisted code is shown as its raw letter.
                If totalParcela = "P" Then
                    strStatus = "PAGO"
                    nTotalPagas += rsConsulta.Fields("valortot").Value
                ElseIf totalParcela = "C" Then
                    strStatus = "CANCELADO"
                    nTotalCanceladas += rsConsulta.Fields("valortot").Value
                ElseIf totalParcela = "R" Then
                    strStatus = "RESERVA"
                    nTotalDiversos += rsConsulta.Fields("valortot").Value
                ElseIf totalParcela = "J" Then
                    strStatus = "JUDICE"
                    nTotalDiversos += rsConsulta.Fields("valortot").Value
                ElseIf totalParcela = "" Then
                    strStatus = "PENDENTE"
                    nASerPaga += rsConsulta.Fields("valortot").Value
                Else
                    strStatus = totalParcela
                    nTotalDiversos += rsConsulta.Fields("valortot").Value
                End If

                Dim cpfCnpj As String = ""

                If Len(rsConsulta.Fields("cpf_cnpj").Value) > 0 Then
                    ' An 11-character value is masked as a CPF, so "12345678901" becomes
                    ' "123.456.789-01". Any other non-empty length gets the CNPJ mask, so
                    ' "11222333000144" becomes "11.222.333/0001-44".
                    If Len(rsConsulta.Fields("cpf_cnpj").Value) = 11 Then
                        cpfCnpj = Mid(rsConsulta.Fields("cpf_cnpj").Value, 1, 3) & "." & _
                                  Mid(rsConsulta.Fields("cpf_cnpj").Value, 4, 3) & "." & _
                                  Mid(rsConsulta.Fields("cpf_cnpj").Value, 7, 3) & "-" & _
                                  Mid(rsConsulta.Fields("cpf_cnpj").Value, 10, 2)
                    Else
                        cpfCnpj = Mid(rsConsulta.Fields("cpf_cnpj").Value, 1, 2) & "." & _
                                  Mid(rsConsulta.Fields("cpf_cnpj").Value, 3, 3) & "." & _
                                  Mid(rsConsulta.Fields("cpf_cnpj").Value, 6, 3) & "/" & _
                                  Mid(rsConsulta.Fields("cpf_cnpj").Value, 9, 4) & "-" & _
                                  Mid(rsConsulta.Fields("cpf_cnpj").Value, 13, 2)
                    End If
                End If

                ' Columns must follow the dgvNotas design order. The ICMS total cell is computed
                ' here as valor_icms1 + valor_icms2.
                dgvNotas.Rows.Add(rsConsulta.Fields("numnf").Value, _
                                    cpfCnpj, _
                                    strData, _
                                    rsConsulta.Fields("uf").Value, _
                                    Format(rsConsulta.Fields("valortot").Value, "Standard"), _
                                    rsConsulta.Fields("cfop").Value, _
                                    Format(rsConsulta.Fields("base_icms1").Value, "Standard"), _
                                    rsConsulta.Fields("aliquota_icms1").Value, _
                                    Format(rsConsulta.Fields("valor_icms1").Value, "Standard"), _
                                    Format(rsConsulta.Fields("base_icms2").Value, "Standard"), _
                                    rsConsulta.Fields("aliquota_icms2").Value, _
                                    Format(rsConsulta.Fields("valor_icms2").Value, "Standard"), _
                                    Format(rsConsulta.Fields("valor_icms1").Value + rsConsulta.Fields("valor_icms2").Value, "Standard"), _
                                    strStatus)

                nTotalNotas += 1
                nValorTotal += rsConsulta.Fields("valortot").Value
                ' Adds the same sum as the grid's ICMS total column, so lblTotalICMS matches that
                ' column added up.
                nTotalICMS += rsConsulta.Fields("valor_icms1").Value + rsConsulta.Fields("valor_icms2").Value

                rsConsulta.MoveNext()
            Loop

            rsConsulta.Close()
        End If

        ' EXIBINDO OS DADOS DO TOTAL DA CONSULTA
        lblTotal.Text = nTotalNotas
        lblTotalValor.Text = Format(nValorTotal, "Standard")
        lblValorPagas.Text = Format(nTotalPagas, "Standard")
        lblValorPendentes.Text = Format(nASerPaga, "Standard")
        lblTotalCanceladas.Text = Format(nTotalCanceladas, "Standard")
        lblTotalDiversos.Text = Format(nTotalDiversos, "Standard")
        lblTotalICMS.Text = Format(nTotalICMS, "Standard")

        Me.Enabled = True

        frmAguarde.Close()
    End Sub
End Class
