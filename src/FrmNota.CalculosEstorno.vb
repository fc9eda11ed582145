' Checks the product-line fields, and keeps three amount triples consistent as focus leaves their
' boxes: the invoice totals, the item totals and the freight values, each split into total, exempt
' and other. In each triple the total drives the split: other becomes total minus exempt, and a
' blank or non-positive total resets all three boxes to zero. The amounts exist only as text in
' the boxes. VB converts them implicitly for comparison and subtraction, and Format "Standard"
' writes them back with two decimals. The file also looks up supplier and material rows. The
' reversal reads the posted figures back from the same invoice boxes, reduces resumo_aliquota,
' then reduces resumo_cfop, then unlocks the note, and it stops at the first failed write.
Imports Modulos
Imports ADODB

Partial Public Class FrmNota
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one line per missing or invalid field to mensagem, keeping the caller's text, and
    ''' returns False if any check fails. Every check runs, so several gaps are reported together.
    ''' The one exception is the description check: it sits in an ElseIf, so it is reached only when
    ''' the material code is filled.
    ''' </summary>
    Private Function VerificarCamposProdutos(ByRef mensagem As String) As Boolean
        Dim resultado As Boolean = True

        If txtCodigoMaterial.Text.Length <= 0 Then
            mensagem &= "O campo código do material é obrigátorio!" & vbNewLine
            resultado = False

        ElseIf txtDescrMaterial.Text.Length <= 0 Then
            mensagem &= "O campo descrição do material é obrigátorio!" & vbNewLine
            resultado = False
        End If


        If txtNCM.Text.Length <= 0 Then
            mensagem &= "O campo NCM é obrigátorio!" & vbNewLine
            resultado = False
        End If

        If txtCstIcms.Text.Length <= 0 Then
            mensagem &= "O campo CST é obrigátorio!" & vbNewLine
            resultado = False
        End If

        If txtMaterialCFOP.Text.Length <= 0 Then
            mensagem &= "O campo CFOP é obrigátorio!" & vbNewLine
            resultado = False
        End If

        If txtQtdeMaterial.Text.Length <= 0 Then
            mensagem &= "O campo quantidade é obrigátorio!" & vbNewLine
            resultado = False
        Else
            ' The text is compared with a number, so VB converts it first; under a decimal-comma
            ' culture "0", "0,0" and "0,00" all count as zero.
            If txtQtdeMaterial.Text = 0 Then
                mensagem &= "O campo quantidade não pode ser 0(zero)!" & vbNewLine
                resultado = False
            End If
        End If

        If txtValorUnitMaterial.Text.Length <= 0 Then
            mensagem &= "O campo valor unitário é obrigátorio!" & vbNewLine
            resultado = False
        Else
            If txtValorUnitMaterial.Text = 0 Then
                mensagem &= "O campo valor unitário não pode ser 0(zero)!" & vbNewLine
                resultado = False
            End If
        End If

        If cboOrigem.Text.Length <= 0 Then
            mensagem &= "O campo oreigem do material é obrigátorio!" & vbNewLine
            resultado = False
        End If

        Return resultado
    End Function

    ''' <summary>
    ''' Resets the invoice and freight triples to zero in the decimal-comma form the boxes display;
    ''' the item boxes are left as they are.
    ''' </summary>
    Private Sub limparValores()
        Me.txtTotalNota.Text = "0,00"
        Me.txtIsentasTotal.Text = "0,00"
        Me.txtOutrasTotal.Text = "0,00"

        Me.txtValorFrete.Text = "0,00"
        Me.txtIsentasTransporte.Text = "0,00"
        Me.txtOutrasTransportes.Text = "0,00"
    End Sub

    Private Sub txtTotalNota_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalNota.KeyPress
        ' Each invoice-amount box hands every keystroke to classPrincipal.SomenteDouble together
        ' with the box itself.
        classPrincipal.SomenteDouble(e.KeyChar, txtTotalNota, False)
    End Sub

    Private Sub txtIsentasTotal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIsentasTotal.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtIsentasTotal, False)
    End Sub

    Private Sub txtOutrasTotal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOutrasTotal.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtOutrasTotal, False)
    End Sub

    ''' <summary>
    ''' Leaving the total or the exempt box recomputes other from them; the other box has its own
    ''' handler because it derives in the opposite direction.
    ''' </summary>
    Private Sub txtTotalNota_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalNota.LostFocus
        calcularIsentasOutras()
    End Sub

    Private Sub txtIsentasTotal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIsentasTotal.LostFocus
        calcularIsentasOutras()
    End Sub

    Private Sub txtOutrasTotal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOutrasTotal.LostFocus
        ' Works the reverse way from calcularIsentasOutras. A positive other wins, and exempt
        ' becomes total minus other. Only when other is not positive does exempt drive other, and
        ' with both at zero the whole total goes to other. Example: total 1000 and other 250 give
        ' exempt 750,00.
        If txtTotalNota.Text.Length > 0 Then
            If txtTotalNota.Text > 0 Then
                txtTotalNota.Text = Format(txtTotalNota.Text, "Standard")
                If txtOutrasTotal.Text > 0 Then
                    txtIsentasTotal.Text = txtTotalNota.Text - txtOutrasTotal.Text
                    txtOutrasTotal.Text = Format(txtOutrasTotal.Text, "Standard")
                    txtIsentasTotal.Text = Format(txtIsentasTotal.Text, "Standard")
                Else
                    If txtIsentasTotal.Text > 0 Then
                        txtOutrasTotal.Text = txtTotalNota.Text - txtIsentasTotal.Text
                        txtOutrasTotal.Text = Format(txtOutrasTotal.Text, "Standard")
                        txtIsentasTotal.Text = Format(txtIsentasTotal.Text, "Standard")
                    Else
                        txtOutrasTotal.Text = txtTotalNota.Text
                        txtOutrasTotal.Text = Format(txtOutrasTotal.Text, "Standard")
                    End If
                End If
            Else
                ' A total that is not positive clears the whole triple instead of leaving old
                ' exempt and other values behind.
                txtTotalNota.Text = Format("0", "Standard")
                txtOutrasTotal.Text = Format("0", "Standard")
                txtIsentasTotal.Text = Format("0", "Standard")
            End If
        Else
            txtTotalNota.Text = Format("0", "Standard")
            txtOutrasTotal.Text = Format("0", "Standard")
            txtIsentasTotal.Text = Format("0", "Standard")
        End If
    End Sub

    ''' <summary>
    ''' The total drives the split: other is total minus exempt when exempt is positive, otherwise
    ''' other takes the whole total. Example: total 100 with exempt 30 gives other 70,00; total 100
    ''' with exempt empty gives other 100,00. Exempt is not compared with the total, so exempt 120
    ''' on total 100 yields other -20,00. The formatted texts are read back as numbers by the next
    ''' calculation.
    ''' </summary>
    Private Sub calcularIsentasOutras()
        If txtTotalNota.Text.Length > 0 Then
            If txtTotalNota.Text > 0 Then
                txtTotalNota.Text = Format(txtTotalNota.Text, "Standard")

                ' AndAlso tests Length first, so an empty exempt box counts as zero and is never
                ' converted.
                If txtIsentasTotal.Text.Length > 0 AndAlso txtIsentasTotal.Text > 0 Then
                    txtOutrasTotal.Text = txtTotalNota.Text - txtIsentasTotal.Text
                    txtOutrasTotal.Text = Format(txtOutrasTotal.Text, "Standard")
                    txtIsentasTotal.Text = Format(txtIsentasTotal.Text, "Standard")
                Else
                    txtOutrasTotal.Text = txtTotalNota.Text
                    txtOutrasTotal.Text = Format(txtOutrasTotal.Text, "Standard")
                End If
            Else
                txtTotalNota.Text = Format("0", "Standard")
                txtOutrasTotal.Text = Format("0", "Standard")
                txtIsentasTotal.Text = Format("0", "Standard")
            End If
        Else
            ' An empty total also zeroes all three boxes, so leaving a blank total shows 0,00
            ' everywhere.
            txtTotalNota.Text = Format("0", "Standard")
            txtOutrasTotal.Text = Format("0", "Standard")
            txtIsentasTotal.Text = Format("0", "Standard")
        End If
    End Sub

    ''' <summary>
    ''' Leaving the item total or the item exempt box recomputes the item other through
    ''' calcularIsentasOutrasMateriais.
    ''' </summary>
    Private Sub txtValorTotalItemMaterial_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorTotalItemMaterial.LostFocus
        calcularIsentasOutrasMateriais()
    End Sub

    Private Sub txtValorIsentasItemMaterial_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorIsentasItemMaterial.LostFocus
        calcularIsentasOutrasMateriais()
    End Sub

    ''' <summary>
    ''' Same rule as for the invoice totals: leaving the "other" field derives exempt from it. If
    ''' "other" is zero, it derives "other" from exempt, just like
    ''' calcularIsentasOutrasMateriais.
    ''' </summary>
    Private Sub txtValorOutrasItemMaterial_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorOutrasItemMaterial.LostFocus
        If txtValorTotalItemMaterial.Text.Length > 0 Then
            If txtValorTotalItemMaterial.Text > 0 Then
                txtValorTotalItemMaterial.Text = Format(txtValorTotalItemMaterial.Text, "Standard")

                ' Example: item total 500 and other 120 give exempt 380,00. With other empty or
                ' zero and exempt 80, other becomes 420,00.
                If txtValorOutrasItemMaterial.Text.Length > 0 AndAlso txtValorOutrasItemMaterial.Text > 0 Then
                    txtValorIsentasItemMaterial.Text = txtValorTotalItemMaterial.Text - txtValorOutrasItemMaterial.Text
                    txtValorOutrasItemMaterial.Text = Format(txtValorOutrasItemMaterial.Text, "Standard")
                    txtValorIsentasItemMaterial.Text = Format(txtValorIsentasItemMaterial.Text, "Standard")
                ElseIf txtValorIsentasItemMaterial.Text > 0 Then
                    txtValorOutrasItemMaterial.Text = txtValorTotalItemMaterial.Text - txtValorIsentasItemMaterial.Text
                    txtValorOutrasItemMaterial.Text = Format(txtValorOutrasItemMaterial.Text, "Standard")
                    txtValorIsentasItemMaterial.Text = Format(txtValorIsentasItemMaterial.Text, "Standard")
                Else
                    txtValorOutrasItemMaterial.Text = txtValorTotalItemMaterial.Text
                    txtValorOutrasItemMaterial.Text = Format(txtValorOutrasItemMaterial.Text, "Standard")
                End If
            Else
                txtValorTotalItemMaterial.Text = Format("0", "Standard")
                txtValorOutrasItemMaterial.Text = Format("0", "Standard")
                txtValorIsentasItemMaterial.Text = Format("0", "Standard")
            End If
        Else
            txtValorTotalItemMaterial.Text = Format("0", "Standard")
            txtValorOutrasItemMaterial.Text = Format("0", "Standard")
            txtValorIsentasItemMaterial.Text = Format("0", "Standard")
        End If
    End Sub

    ''' <summary>
    ''' Applies the calcularIsentasOutras rule to the item boxes. A positive exempt is subtracted
    ''' from the item total to give other; otherwise other copies the total. A blank or non-positive
    ''' total zeroes all three boxes.
    ''' </summary>
    Private Sub calcularIsentasOutrasMateriais()
        If txtValorTotalItemMaterial.Text.Length > 0 Then
            If txtValorTotalItemMaterial.Text > 0 Then
                txtValorTotalItemMaterial.Text = Format(txtValorTotalItemMaterial.Text, "Standard")

                If txtValorIsentasItemMaterial.Text.Length > 0 AndAlso txtValorIsentasItemMaterial.Text > 0 Then
                    txtValorOutrasItemMaterial.Text = txtValorTotalItemMaterial.Text - txtValorIsentasItemMaterial.Text
                    txtValorOutrasItemMaterial.Text = Format(txtValorOutrasItemMaterial.Text, "Standard")
                    txtValorIsentasItemMaterial.Text = Format(txtValorIsentasItemMaterial.Text, "Standard")
                Else
                    txtValorOutrasItemMaterial.Text = txtValorTotalItemMaterial.Text
                    txtValorOutrasItemMaterial.Text = Format(txtValorOutrasItemMaterial.Text, "Standard")
                End If
            Else
                txtValorTotalItemMaterial.Text = Format("0", "Standard")
                txtValorOutrasItemMaterial.Text = Format("0", "Standard")
                txtValorIsentasItemMaterial.Text = Format("0", "Standard")
            End If
        Else
            txtValorTotalItemMaterial.Text = Format("0", "Standard")
            txtValorOutrasItemMaterial.Text = Format("0", "Standard")
            txtValorIsentasItemMaterial.Text = Format("0", "Standard")
        End If
    End Sub

    ''' <summary>
    ''' The freight triple (freight value, exempt, other) follows the same total-driven rule through
    ''' calcularIsentasOutrasFrete.
    ''' </summary>
    Private Sub txtValorFrete_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorFrete.LostFocus
        calcularIsentasOutrasFrete()
    End Sub

    Private Sub txtIsentasTransporte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIsentasTransporte.LostFocus
        calcularIsentasOutrasFrete()
    End Sub

    ''' <summary>
    ''' Unlike the invoice and item other boxes, this one does not derive exempt from other. Other
    ''' is recomputed as freight minus exempt, so a typed other value is replaced. When exempt is
    ''' not positive, other becomes the whole freight.
    ''' </summary>
    Private Sub txtOutrasTransportes_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOutrasTransportes.LostFocus
        If txtValorFrete.Text.Length > 0 Then
            If txtValorFrete.Text > 0 Then
                txtValorFrete.Text = Format(txtValorFrete.Text, "Standard")
                If txtIsentasTransporte.Text > 0 Then
                    txtOutrasTransportes.Text = txtValorFrete.Text - txtIsentasTransporte.Text
                    txtOutrasTransportes.Text = Format(txtOutrasTransportes.Text, "Standard")
                    txtIsentasTransporte.Text = Format(txtIsentasTransporte.Text, "Standard")
                Else
                    txtOutrasTransportes.Text = txtValorFrete.Text
                    txtOutrasTransportes.Text = Format(txtOutrasTransportes.Text, "Standard")
                End If
            Else
                txtValorFrete.Text = Format("0", "Standard")
                txtOutrasTransportes.Text = Format("0", "Standard")
                txtIsentasTransporte.Text = Format("0", "Standard")
            End If
        Else
            txtValorFrete.Text = Format("0", "Standard")
            txtOutrasTransportes.Text = Format("0", "Standard")
            txtIsentasTransporte.Text = Format("0", "Standard")
        End If
    End Sub

    ''' <summary>
    ''' Example: freight 45,50 with exempt 10 gives other 35,50; with exempt empty, other becomes
    ''' 45,50.
    ''' </summary>
    Private Sub calcularIsentasOutrasFrete()
        If txtValorFrete.Text.Length > 0 Then
            If txtValorFrete.Text > 0 Then
                txtValorFrete.Text = Format(txtValorFrete.Text, "Standard")

                If txtIsentasTransporte.Text.Length > 0 AndAlso txtIsentasTransporte.Text > 0 Then
                    txtOutrasTransportes.Text = txtValorFrete.Text - txtIsentasTransporte.Text
                    txtOutrasTransportes.Text = Format(txtOutrasTransportes.Text, "Standard")
                    txtIsentasTransporte.Text = Format(txtIsentasTransporte.Text, "Standard")
                Else
                    txtOutrasTransportes.Text = txtValorFrete.Text
                    txtOutrasTransportes.Text = Format(txtOutrasTransportes.Text, "Standard")
                End If
            Else
                txtValorFrete.Text = Format("0", "Standard")
                txtOutrasTransportes.Text = Format("0", "Standard")
                txtIsentasTransporte.Text = Format("0", "Standard")
            End If
        Else
            txtValorFrete.Text = Format("0", "Standard")
            txtOutrasTransportes.Text = Format("0", "Standard")
            txtIsentasTransporte.Text = Format("0", "Standard")
        End If
    End Sub

    ''' <summary>
    ''' Prepares text for a single-quoted MySQL literal. Backslashes are doubled because MySQL
    ''' treats backslash as an escape character inside string literals by default. Single quotes are
    ''' doubled so they stay inside the literal. Example: a\'b becomes a\\''b. Neither replacement
    ''' produces the other's character, so their order does not change the result.
    ''' </summary>
    Private Function EscaparSQL(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Ignores punctuation on the stored side only: dots, dashes and slashes are stripped from the
    ''' cnpj column, but the argument is compared as given. The caller must therefore pass digits
    ''' alone; for example, stored 12.345.678/0001-00 matches 12345678000100. On a match,
    ''' LocalizarDestinatario receives the id of the first row returned and the function returns
    ''' True. No row, or a failed query, returns False.
    ''' </summary>
    Private Function buscarFornecedor(ByVal cnpjFornecedor As String) As Boolean
        Dim resultado As Boolean = False
        Dim SQL As String
        Dim rstAux As New ADODB.Recordset

        SQL = "SELECT * FROM " & Modulos.classPrincipal.strBD_Almox & ".`fornecedor` " & vbNewLine

        SQL &= "WHERE REPLACE(REPLACE(REPLACE(`cnpj`, '.', ''),'-',''),'/','') = '" & EscaparSQL(cnpjFornecedor) & "' "

        If Modulos.classMySQL.Consultar(SQL, rstAux, True, True) Then
            If rstAux.RecordCount > 0 Then
                LocalizarDestinatario(rstAux.Fields("id").Value)
                resultado = True
            End If
            rstAux.Close()
        End If

        Return resultado
    End Function

    ''' <summary>
    ''' Fetches the material whose id equals the given code and fills the two ByRef outputs. They
    ''' are written only when a row exists, so on False they keep whatever the caller passed in.
    ''' </summary>
    Private Function buscarMaterial(ByVal codigoMaterial As String, ByRef descricaoProduto As String, ByRef unidadeProduto As String) As Boolean
        Dim resultado As Boolean = False
        Dim SQL As String
        Dim rstAux As New ADODB.Recordset
        SQL = "SELECT * FROM " & Modulos.classPrincipal.strBD_Almox & ".`material` " & _
            "WHERE id = '" & EscaparSQL(codigoMaterial) & "'"
        If Modulos.classMySQL.Consultar(SQL, rstAux, True, True) Then
            If rstAux.RecordCount > 0 Then
                ' A NULL description becomes a visible warning text, so the item line never shows
                ' blank; a NULL unit becomes an empty string.
                descricaoProduto = IIf(IsDBNull(rstAux.Fields("descricao").Value), "<Descrição não encontrada; Verifique o cadastro do material!>", rstAux.Fields("descricao").Value)
                unidadeProduto = IIf(IsDBNull(rstAux.Fields("unidade").Value), "", rstAux.Fields("unidade").Value)
                resultado = True
            End If
            rstAux.Close()
        End If
        Return resultado
    End Function

    ''' <summary>
    ''' Reverses a posted note. It subtracts the total, exempt and other amounts shown in the
    ''' invoice boxes from the rate-0 row of resumo_aliquota and from the resumo_cfop row for the
    ''' note's CFOP and destination state. It then clears bloquear on the note and reloads it. The
    ''' steps run in that order and any failure exits at once.
    ''' </summary>
    Private Sub btEstornar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEstornar.Click
        Dim SQL As String
        Dim rs As New Recordset
        Dim ano, mes As String

        ' ano_mes is the four-digit year followed by the zero-padded month, so month 7 appends 07
        ' to the year. It is concatenated unquoted, so the column is compared as a number.
        ano = Year(txtDataNota.Value)
        mes = Format(Month(txtDataNota.Value), "00")

        ' These hold the current summary amounts read below; a NULL column leaves its variable at
        ' 0, so the subtraction starts from zero.
        Dim Contabil_Saida_Aliquota As Double = 0
        Dim Contabil_Saida_CFOP As Double = 0
        Dim Isentas_Saida_Aliquota As Double = 0
        Dim Isentas_Saida_CFOP As Double = 0
        Dim Outras_Saida_Aliquota As Double = 0
        Dim Outras_Saida_CFOP As Double = 0

        ' Only a posted note (loaded with bloquear = 1, so Salvar is disabled) has amounts in the
        ' summaries; a new or already reversed note would take them off again.
        If btSalvar.Enabled Then
            MsgBox("Somente uma nota lançada pode ser estornada.", MsgBoxStyle.Exclamation, "Fiscal")
            Exit Sub
        End If

        'atualizar o relatório de saidas por aliquota
        SQL = "SELECT * FROM `resumo_aliquota` " & _
        "WHERE `ano_mes` = " & ano & mes & " AND `aliquota` = 0"

        If Modulos.classMySQL.Consultar(SQL, rs, True, True) Then
            If rs.RecordCount > 0 Then

                'verifica se os campos estão vazios
                If Not IsDBNull(rs.Fields("valor_contabil").Value) Then
                    Contabil_Saida_Aliquota = rs.Fields("valor_contabil").Value
                End If
                If Not IsDBNull(rs.Fields("outras").Value) Then
                    Outras_Saida_Aliquota = rs.Fields("outras").Value
                End If
                If Not IsDBNull(rs.Fields("isentas").Value) Then
                    Isentas_Saida_Aliquota = rs.Fields("isentas").Value
                End If

                SQL = "UPDATE `resumo_aliquota` SET " & vbNewLine
                ' The subtraction yields a Double, which becomes text in the current culture.
                ' Under a decimal-comma culture the comma is swapped for the dot that SQL expects.
                ' Example: 1500,75 minus 200,25 gives 1300,5, written as 1300.5.
                SQL &= "`valor_contabil`=" & Replace(Contabil_Saida_Aliquota - txtTotalNota.Text, ",", ".") & ", " & vbNewLine
                SQL &= "`outras`=" & Replace(Outras_Saida_Aliquota - txtOutrasTotal.Text, ",", ".") & ", " & vbNewLine
                SQL &= "`isentas`=" & Replace(Isentas_Saida_Aliquota - txtIsentasTotal.Text, ",", ".") & " " & vbNewLine
                SQL &= " WHERE `ano_mes`=" & ano & mes & " AND `aliquota`= 0 "

            End If
            ' Executar runs whatever SQL holds at this point. On failure the recordset is closed
            ' and the handler stops before the CFOP summary and the note are touched.
            If Not Modulos.classMySQL.Executar(SQL, True, True, 0) Then
                rs.Close()
                MsgBox("Problemas ao atualizar as informações referente as notas de saída por aliquota.", MsgBoxStyle.Critical, "Fiscal")
                Exit Sub
            End If

            rs.Close()
        End If

        'atualizar o relatório de saidas por CFOP
        Dim cfop As String = Mid(txtIdNaturezaOperacao.Text, 1, 1) & "." &
            Mid(txtIdNaturezaOperacao.Text, 2, 3)

        SQL = "SELECT * FROM `resumo_cfop` " & _
            "WHERE `ano_mes` = " & ano & mes & " AND `cfop` = '" & EscaparSQL(cfop) & "' AND `uf` = '" & Replace(Mid(cmbDestEstado.SelectedItem, 6), "'", "''") & "'"

        If Modulos.classMySQL.Consultar(SQL, rs, True, True) Then
            If rs.RecordCount > 0 Then

                'verifica se os campos estão vazios
                If Not IsDBNull(rs.Fields("valor_contabil").Value) Then
                    Contabil_Saida_CFOP = rs.Fields("valor_contabil").Value
                End If
                If Not IsDBNull(rs.Fields("outras").Value) Then
                    Outras_Saida_CFOP = rs.Fields("outras").Value
                End If
                If Not IsDBNull(rs.Fields("isentas").Value) Then
                    Isentas_Saida_CFOP = rs.Fields("isentas").Value
                End If

                SQL = "UPDATE `resumo_cfop` SET " & vbNewLine
                ' Uses the same subtraction and comma-to-dot rewrite as the rate summary, applied
                ' to this month's CFOP and state row.
                SQL &= "`valor_contabil`=" & Replace(Contabil_Saida_CFOP - txtTotalNota.Text, ",", ".") & ", " & vbNewLine
                SQL &= "`isentas`=" & Replace(Isentas_Saida_CFOP - txtIsentasTotal.Text, ",", ".") & "," & vbNewLine
                SQL &= "`outras`=" & Replace(Outras_Saida_CFOP - txtOutrasTotal.Text, ",", ".") & " " & vbNewLine
                SQL &= " WHERE `ano_mes` = " & ano & mes & " AND `cfop` = '" & EscaparSQL(cfop) & "' AND `uf` = '" & Replace(Mid(cmbDestEstado.SelectedItem, 6), "'", "''") & "'"

            End If
            ' A failure here exits after the rate summary has already been reduced, and the note
            ' stays locked.
            If Not Modulos.classMySQL.Executar(SQL, True, True, 0) Then
                rs.Close()
                MsgBox("Problemas ao atualizar as informações referente as notas de saída por CFOP.", MsgBoxStyle.Critical, "Fiscal")
                Exit Sub
            End If

            rs.Close()
        End If

        'atualizar a nota 
        SQL = "UPDATE `nota` SET `bloquear` = 0  WHERE `id` = '" & EscaparSQL(txtCodigoPrincipal.Text) & "'"

        ' Runs only after both summaries were reduced. Per the rule above btEstornar, a note with
        ' bloquear = 0 loads with Salvar enabled, so a second reversal click exits early.
        If Not Modulos.classMySQL.Executar(SQL, True, True, 0) Then
            ' Both earlier paths already close rs, and closing an ADO recordset that is already
            ' closed raises an error, hence the state test.
            If rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
            MsgBox("Problemas ao atualizar as informações referente a nota de saída.", MsgBoxStyle.Critical, "Fiscal")
            Exit Sub
        Else
            ' Reloads the note by the same id, so the form reflects the cleared bloquear before
            ' any further click.
            Localizar(txtCodigoPrincipal.Text)
        End If


    End Sub

End Class
