' Lists the energy invoices for one billing month and shows them in a grid. The user types the
' month and year in txtMesAno as MMYYYY, then clicks btImportar or presses Enter. The date is
' checked, and then buscarNotas queries the billing database and fills dgvNotas. Double-clicking a
' row takes the invoice number from its first column and opens FrmConsultaItem.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports ADODB
Imports Apoio.UI
Public Class FrmNotaEnergia

    Private Sub btImportar_Click(sender As System.Object, e As System.EventArgs) Handles btImportar.Click

        'TESTA SE FOI CARREGADO O CAMPO MES/ANO
        If txtMesAno.Text.Length <= 0 Then
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        'TRANSFORMAR MES/ANO PARA DATA
        Dim strData As String
        ' Turns the MMYYYY text into a first-of-month date for checking, e.g. "032024" becomes
        ' "01/03/2024".
        strData = "01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)

        'VALIDA PARA VER SE REALMENTE O MES/ANO É UMA DATA VÁLIDA
        If Not IsDate(strData) Then
            MsgBox("Mês/Ano não está com o dados corretos.", vbExclamation, "Fiscal.NET")
            txtMesAno.Focus()
            Exit Sub
        Else
            Call buscarNotas()
        End If



    End Sub
    Private Sub buscarNotas()
        Dim vbAguarde As New frmAguarde
        ' Rearranges the text into year then month so it matches anomes_fat, e.g. "032024" becomes
        ' 202403.
        Dim intMesAno As Integer = Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)
        Dim strdata As String
        Dim strdatapagto As String
        Dim rsNotas As Recordset = New Recordset
        Dim sql As String
        Dim intQto As Integer = 0
        Dim strStaus As String


        ' The form stays disabled behind the wait window until the end of this method, which runs
        ' whether or not the query succeeds.
        Me.Enabled = False
        vbAguarde.Show(Me)
       
        ' Clearing first keeps repeated searches from piling rows onto earlier results.
        dgvNotas.Rows.Clear()

        sql = "SELECT `nf`.`numnf`, `nf`.`codClas`, `nf`.`datavenc`, `nf`.`dataem`, `nf`.`datapag`, `nf`.`flgst`, `nf`.`zona`, " & vbCrLf


        sql &= " `nf`.`livro`, `nf`.`conta`, `nf`.`rota`, `nf`.`unid_id`, `nf`.`valorliq`, `nf`.`anomes_fat`, `u`.`nome` " & vbCrLf
        sql &= "FROM `" & strBD_Faturamento & "`.`nf` nf "
        ' The LEFT JOIN keeps invoices that have no matching consumer unit on zona, livro and
        ' conta; for those, nome comes back null.
        sql &= "LEFT JOIN `" & strBD_Faturamento & "`.`uc_faturamento` u ON (`u`.`zona` = `nf`.`zona` AND `u`.`livro` = `nf`.`livro` AND `u`.`conta` = `nf`.`conta`) " & vbCrLf
        sql &= "WHERE `nf`.`anomes_fat` =  " & intMesAno & " ORDER BY `numnf` "

        If Consultar(sql, rsNotas, True, True) Then
            While Not rsNotas.EOF
                ' Turns the stored year-month back into MM/YYYY for display, e.g. 202403 becomes
                ' "03/2024".
                strdata = Mid(rsNotas.Fields("anomes_fat").Value, 5, 2) & "/" & Mid(rsNotas.Fields("anomes_fat").Value, 1, 4)
                strdatapagto = ""

                ' A null payment date and the 1900 date both leave the payment column blank.
                If Not IsDBNull(rsNotas.Fields("datapag").Value) Then
                    If Format(rsNotas.Fields("datapag").Value, "dd/MM/yyyy") <> "01/01/1900" Then 'se a data for 1900 não mostro
                        strdatapagto = Format(rsNotas.Fields("datapag").Value, "dd/MM/yyyy")
                    End If
                End If

                ' A null status becomes empty text so that it maps to PENDENTE. Codes not listed
                ' below are shown unchanged.
                strStaus = IIf(IsDBNull(rsNotas.Fields("flgst").Value), "", rsNotas.Fields("flgst").Value)
                Select Case strStaus
                    Case "P"
                        strStaus = "PAGO"
                    Case "C"
                        strStaus = "CANCELADO"
                    Case "R"
                        strStaus = "RESERVA"
                    Case "J"
                        strStaus = "JUDICE"
                    Case Else
                        strStaus = IIf(strStaus = "", "PENDENTE", strStaus)
                End Select

                ' The values go in grid column order. Column 0 must stay numnf, because the
                ' double-click handler reads it from there.
                dgvNotas.Rows.Add(rsNotas.Fields("numnf").Value, _
                                  rsNotas.Fields("codClas").Value, _
                                  strdata, _
                                  Format(rsNotas.Fields("valorliq").Value, "Standard"), _
                                  rsNotas.Fields("zona").Value, _
                                  rsNotas.Fields("livro").Value, _
                                  rsNotas.Fields("conta").Value, _
                                  rsNotas.Fields("rota").Value, _
                                  Format(rsNotas.Fields("dataem").Value, "dd/MM/yyyy"), _
                                  Format(rsNotas.Fields("datavenc").Value, "dd/MM/yyyy"), _
                                  strdatapagto, _
                                  strStaus, _
                                  rsNotas.Fields("nome").Value)

                intQto += 1
                rsNotas.MoveNext()
            End While

            rsNotas.Close()
        End If
        ' Shows the number of rows loaded, which is 0 if the query failed.
        lblTotal.Text = intQto

        Me.Enabled = True
        vbAguarde.Close()

    End Sub

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub dgvNotas_DoubleClick(sender As Object, e As System.EventArgs) Handles dgvNotas.DoubleClick
        If dgvNotas.Rows.Count > 0 Then
            ' Stores the invoice number in CODIGO_NOTA_IMPORTADA before opening the item dialog
            ' modally.
            CODIGO_NOTA_IMPORTADA = dgvNotas(0, dgvNotas.CurrentRow.Index).Value
            FrmConsultaItem.ShowDialog()
        Else
            MsgBox("Não existe itens para visualização !", MsgBoxStyle.Information, "Atenção")
        End If
    End Sub

    Private Sub txtMesAno_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtMesAno.KeyDown
        ' Enter runs the same checks and search as the button.
        If e.KeyCode = Keys.Return Then
            btImportar.PerformClick()
        End If
    End Sub
End Class
