' Loads one `pagamento_beneficiario` row and its dependent rows into this form, and supports
' duplicating a record and checking whether one already exists. `Localizar` clears the form,
' copies the header fields from the row into text boxes and combos, then fills the dependents
' grid. `btDuplicar_Click` sets the shared `bDuplicar` flag before opening the search, and
' `Localizar` reads that flag to decide whether the record key is kept. The remaining handlers
' clear lookup fields or pass keystrokes to the `SomenteInteger` and `SomenteDouble` helpers, and
' `VerificarDocJaExiste` looks for a row with the same CPF and competence.
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports ADODB
Imports Apoio.UI.IBPTax
Imports CrystalDecisions.Shared
Imports GemBox.Spreadsheet
Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Partial Public Class FrmCadastroR4010
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from the row whose `id` matches, or leaves it cleared when the query fails or
    ''' finds nothing. The numeric id is concatenated straight into both SQL statements.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim strSQL As String

        Dim rs As New Recordset
        Dim rs_dependende As New Recordset

        Call LimparForm(Me)

        strSQL = "SELECT * FROM `pagamento_beneficiario` WHERE `id` = " & id & " "

        If Consultar(strSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then

                ' `ano_mes` is stored as year followed by month, so "202403" gives `Mid(5,2)` =
                ' "03" and `Mid(1,4)` = "2024", which display as "03/2024".
                Dim strCompetencia As String = Mid(rs!ano_mes, 5, 2) & "/" & Mid(rs!ano_mes, 1, 4)

                ' When duplicating, the key box is left empty, so the form holds the copied data
                ' without the source row's id.
                If bDuplicar = False Then
                    txtCodigoPrincipal.Text = id
                Else
                    txtCodigoPrincipal.Text = ""
                End If

                txtCPF.Text = rs!cpf_benef
                txtNome.Text = rs!nome_benef
                Call LocalizarNaturezaRendimento(rs!id_nat_rendimento)

                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                txtDataPagamento.Value = rs!dtFG

                ' A null gross amount leaves the box blank, while null taxable and withheld
                ' amounts below show "0,00".
                If Not IsDBNull(rs!vlrRendBruto) Then
                    txtValor.Text = Format(rs!vlrRendBruto, "Standard")
                End If

                If Not IsDBNull(rs!vlrRendTributavel) Then
                    txtRendimentotributaval.Text = Format(rs!vlrRendTributavel, "Standard")
                Else
                    txtRendimentotributaval.Text = "0,00"
                End If

                If Not IsDBNull(rs!vlrRetidoFonte) Then
                    txtRetidoIR.Text = Format(rs!vlrRetidoFonte, "Standard")
                Else
                    txtRetidoIR.Text = "0,00"
                End If

                ' These four amounts are formatted with no null check. "Standard" gives thousands
                ' separators and two decimals.
                txtDeducao.Text = Format(rs!vlrDeducao, "Standard")

                txtIsento.Text = Format(rs!vlrIsento, "Standard")

                txtCustas.Text = Format(rs!vlrDespCustas, "Standard")
                txtDespesasAdv.Text = Format(rs!vlrDespAdvogados, "Standard")

                If Not IsDBNull(rs!nrProc) Then
                    txtProcesso.Text = rs!nrProc
                End If

                If Not IsDBNull(rs!nrInscAdv) Then
                    txtCpfAdv.Text = rs!nrInscAdv
                End If

                txtMesAno.Text = strCompetencia

                ' -----------------------------------------------------------------

                If Not IsDBNull(rs!indTpDeducao) Then
                    cboIndTpDeducao.SelectedIndex = GetSelectedIndexComboBoxDDS(cboIndTpDeducao, rs!indTpDeducao)
                End If

                If Not IsDBNull(rs!tpIsencao) Then
                    cboTpIsencao.SelectedIndex = GetSelectedIndexComboBoxDDS(cboTpIsencao, rs!tpIsencao)
                End If

                If Not IsDBNull(rs!frmTribut) Then
                    cboFormaTributacao.SelectedIndex = GetSelectedIndexComboBoxDDS(cboFormaTributacao, rs!frmTribut)
                End If

                If Not IsDBNull(rs!tpProcRRA) Then
                    ' The combo items start with their code and " - ", so a stored 2 selects the
                    ' first item beginning with "2 - ". `FindString` returns -1 when nothing
                    ' matches, and that clears the selection.
                    cboTipoProcesso.SelectedIndex = cboTipoProcesso.FindString(Format(rs!tpProcRRA, "0") & " - ")
                End If

                If Not IsDBNull(rs!tpInscAdv) Then
                    cboTipoAdv.SelectedIndex = cboTipoAdv.FindString(Format(rs!tpInscAdv, "0") & " - ")
                End If

                If Not IsDBNull(rs!indNIF) Then
                    cboNif.SelectedIndex = cboNif.FindString(Format(rs!indNIF, "0") & " - ")
                End If

                If Not IsDBNull(rs!tpInscReemb) Then
                    cboTipoAssMedica.SelectedIndex = cboTipoAssMedica.FindString(Format(rs!tpInscReemb, "0") & " - ")
                End If

                ' Unlike the other optional fields, the health provider registration box is set to
                ' empty when the column is null.
                If Not IsDBNull(rs!nrInscSaude) Then
                    txtCNPJ_PS_Titular.Text = rs!nrInscSaude
                Else
                    txtCNPJ_PS_Titular.Text = ""
                End If

                If Not IsDBNull(rs!nr_registro_ons) Then
                    txtONS_PS_Titular.Text = rs!nr_registro_ons
                End If

                If Not IsDBNull(rs!vlrsaude) Then
                    txtValor_PS_Titular.Text = Format(rs!vlrsaude, "Standard")
                End If
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                dgvDependente.Rows.Clear()

                ' Dependents are linked to the payment through `id_pagamento_beneficiario`, and
                ' they are loaded only after the header row is found.
                strSQL = "SELECT * FROM pagamento_beneficiario_dependente WHERE id_pagamento_beneficiario = " & id & " "

                If Consultar(strSQL, rs_dependende, True, True) Then
                    If rs_dependende.RecordCount > 0 Then
                        Dim strDependente As String
                        Dim strPlanosaude As String

                        Do While Not rs_dependende.EOF

                            ' Only the exact value "S" shows as "SIM". Any other value, including
                            ' null, shows as "NÃO".
                            If rs_dependende!rel_dep = "S" Then
                                strDependente = "SIM"
                            Else
                                strDependente = "NÃO"
                            End If

                            If rs_dependende!plano_saude_coletivo = "S" Then
                                strPlanosaude = "SIM"
                            Else
                                strPlanosaude = "NÃO"
                            End If

                            ' Column order must match the grid. The raw `rel_dep` value goes into
                            ' the third column, and its SIM/NÃO text goes into the sixth.
                            dgvDependente.Rows.Add(rs_dependende!nome, rs_dependende!cpf_dep, rs_dependende!rel_dep, rs_dependende!descr_dep,
                                                   Format(rs_dependende!vlr_dep, "Standard"), strDependente,
                                                   Format(rs_dependende!vlr_deducao_suspensa, "Standard"), strPlanosaude, Format(rs_dependende!vlr_plano_saude_coletivo, "Standard"))

                            ' Without advancing the cursor, the `EOF` test never becomes true and
                            ' the loop never ends.
                            rs_dependende.MoveNext()
                        Loop
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears every natural-of-income field together, including the hidden id, so no stale id
    ''' remains tied to a cleared description.
    ''' </summary>
    Private Sub btLimparNaturezaRendimento_Click(sender As System.Object, e As System.EventArgs) Handles btLimparNaturezaRendimento.Click
        txtCodigoNaturezaRedimento.Text = ""
        txtDescNaturezaRendimento.Text = ""
        txtTribucaoExterior.Text = ""
        txtTributos.Text = ""
        txtPeriodo.Text = ""
        txtCodigoReceita.Text = ""
        txtIdNaturezaRendimento.Text = ""
    End Sub

    ''' <summary>
    ''' Clears the dependent type id and its description as a pair.
    ''' </summary>
    Private Sub btDelTipo_Click(sender As System.Object, e As System.EventArgs) Handles btDelTipo.Click
        txtIdTipoDependente.Text = ""
        txtTipoDependente.Text = ""
    End Sub

    ''' <summary>
    ''' Integer-only code field; each keystroke goes to `SomenteInteger`.
    ''' </summary>
    Private Sub txtCodigoNaturezaRedimento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoNaturezaRedimento.KeyPress
        SomenteInteger(e.KeyChar, txtCodigoNaturezaRedimento, False)
    End Sub

    ''' <summary>
    ''' Monetary fields use `SomenteDouble` instead.
    ''' </summary>
    Private Sub txtCustas_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustas.KeyPress
        SomenteDouble(e.KeyChar, txtCustas, False)
    End Sub

    Private Sub txtDespesasAdv_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDespesasAdv.KeyPress
        SomenteDouble(e.KeyChar, txtDespesasAdv, False)
    End Sub

    Private Sub txtIdTipoDependente_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdTipoDependente.KeyPress
        SomenteInteger(e.KeyChar, txtIdTipoDependente, False)
    End Sub

    Private Sub txtRendimentotributaval_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtRendimentotributaval.KeyPress
        SomenteDouble(e.KeyChar, txtRendimentotributaval, False)
    End Sub

    Private Sub txtRetidoIR_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetidoIR.KeyPress
        SomenteDouble(e.KeyChar, txtRetidoIR, False)
    End Sub

    ''' <summary>
    ''' The flag must be set before the search, because `Localizar` reads it to blank the record
    ''' key.
    ''' </summary>
    Private Sub btDuplicar_Click(sender As System.Object, e As System.EventArgs) Handles btDuplicar.Click
        bDuplicar = True

        Call PesquisaSimples()
    End Sub

    ''' <summary>
    ''' Returns True only when the query runs and finds at least one row for this CPF and
    ''' competence. A failed query ends without a Return, so the Boolean default False is returned.
    ''' A conversion error is caught and also gives False.
    ''' </summary>
    Private Function VerificarDocJaExiste() As Boolean
        Try
            Dim rs As New Recordset
            Dim strCampoVerifReg As String
            Dim intCompetencia As Integer

            ' Expects the month in the first two characters and the year in characters 3 to 6. For
            ' example, "032024" gives "2024" & "03" = 202403, which matches the stored `ano_mes`
            ' form. Text that `CInt` cannot parse raises an exception, which is handled as False.
            intCompetencia = CInt(Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2))

            '''''''''''''''''''''''''''''''''''''''''''''''''''''
            strCampoVerifReg = "SELECT * "
            strCampoVerifReg += "FROM `pagamento_beneficiario` "
            ' Backslashes and single quotes are doubled so that the typed CPF remains one MySQL
            ' string literal.
            strCampoVerifReg += "WHERE `cpf_benef` = '" & Replace(Replace(txtCPF.Text, "\", "\\"), "'", "''") & "' "
            ' The competence integer is compared as a quoted string against `ano_mes`.
            strCampoVerifReg += "AND `ano_mes` = '" & intCompetencia & "' "
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            If Consultar(strCampoVerifReg, rs, True, True) Then
                If rs.RecordCount > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else

            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' ONS registration number accepts integer keystrokes only.
    ''' </summary>
    Private Sub txtONS_PS_Titular_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtONS_PS_Titular.KeyPress
        SomenteInteger(e.KeyChar, txtONS_PS_Titular, False)
    End Sub

    ''' <summary>
    ''' The health plan amount for the holder accepts decimal keystrokes.
    ''' </summary>
    Private Sub txtValor_PS_Titular_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor_PS_Titular.KeyPress
        SomenteDouble(e.KeyChar, txtValor_PS_Titular, False)
    End Sub

End Class
