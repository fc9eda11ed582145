Imports System.Linq
Imports Modulos.modErros
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos.Dialogos
Imports System.Runtime.InteropServices.Marshal
Imports Modulos.classImportacao

Partial Public Class FrmCadastroR4010
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called back by the dependent-type search form, which finds it by this name. Both boxes are
    ''' blanked first, so an id with no row leaves the dependent type empty, and VerificarCampos
    ''' then refuses to add the dependent.
    ''' </summary>
    Public Sub LocalizarTipoDependente(id As Double)
        Dim sql As String = "SELECT `descricao` FROM `tipo_dependente` WHERE `id`=" & id
        Dim rst As New ADODB.Recordset
        txtIdTipoDependente.Text = ""
        txtTipoDependente.Text = ""

        If Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                ' The id is padded to two digits, so 3 becomes "03" and 12 stays "12"; this text
                ' becomes grid column 2 and later rel_dep.
                txtIdTipoDependente.Text = Format(id, "00")
                txtTipoDependente.Text = rst("descricao").Value & ""
            End If
            rst.Close()
        End If
    End Sub

    ''' <summary>
    ''' Adds one dependent to the grid only, in memory; nothing reaches the database until salvar,
    ''' which rewrites every dependent from the grid.
    ''' </summary>
    Private Sub btAddFilho_Click(sender As Object, e As EventArgs) Handles btAddFilho.Click
        Dim msg As String = ""

        'Verifica se todos campos obrigatórios foram preenchidos
        If Not VerificarCampos(msg) Then
            MsgBox(msg, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        ' The literal "SIM" is what salvar looks for in column 5 (and in column 7 for the plan) to
        ' store 'S'; any other text is stored as 'N'.
        Dim sdeducao As String
        If chkDeducao.Checked Then
            sdeducao = "SIM"
        Else
            sdeducao = "NÃO"
        End If

        Dim splano As String
        If chkPlanoSaude.Checked Then
            splano = "SIM"
        Else
            splano = "NÃO"
        End If

        ' Column order is fixed because salvar reads cells by index: 0 name, 1 CPF, 2 type id, 3
        ' type description, 4 amount, 5 deduction flag, 6 deduction amount, 7 plan flag, 8 plan
        ' amount. The amount texts are later read with "." as the thousands separator and "," as
        ' the decimal separator.
        dgvDependente.Rows.Add(txtNomeFilho.Text, txtCpfFilho.Text, txtIdTipoDependente.Text, txtTipoDependente.Text, Format(txtValorFilho.Text, "Standard"), sdeducao, Format(txtValorDeducao.Text, "Standard"), splano, Format(txtValorPlano.Text, "Standard"))
        limpaDependente()
    End Sub

    ''' <summary>
    ''' Removing a row changes only the grid; the stored dependents are replaced on the next save.
    ''' With no current row nothing happens.
    ''' </summary>
    Private Sub btDelFilho_Click(sender As Object, e As EventArgs) Handles btDelFilho.Click
        If dgvDependente.CurrentRow IsNot Nothing Then dgvDependente.Rows.Remove(dgvDependente.CurrentRow)
    End Sub

    ''' <summary>
    ''' Runs on load and on each change of chkDeducao. Unchecking disables the deduction amount and
    ''' forces it to "0,00", so a dependent added without the deduction carries a zero amount in
    ''' column 6.
    ''' </summary>
    Private Sub verificarDeducao()
        If chkDeducao.Checked Then
            txtValorDeducao.Enabled = True
        Else
            txtValorDeducao.Enabled = False
            txtValorDeducao.Text = "0,00"
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the health-plan amount and chkPlanoSaude, feeding grid column 8.
    ''' </summary>
    Private Sub verificarPlanoSaude()
        If chkPlanoSaude.Checked Then
            txtValorPlano.Enabled = True
        Else
            txtValorPlano.Enabled = False
            txtValorPlano.Text = "0,00"
        End If
    End Sub

    Private Sub chkDeducao_CheckedChanged(sender As Object, e As EventArgs) Handles chkDeducao.CheckedChanged
        verificarDeducao()
    End Sub

    Private Sub chkPlanoSaude_CheckedChanged(sender As Object, e As EventArgs) Handles chkPlanoSaude.CheckedChanged
        verificarPlanoSaude()
    End Sub

    Private Sub limpaDependente()
        txtNomeFilho.Text = ""
        txtCpfFilho.Text = ""
        txtIdTipoDependente.Text = ""
        txtTipoDependente.Text = ""
        ' The deduction and plan amounts aren't cleared here directly: unchecking the boxes raises
        ' CheckedChanged, whose handlers disable those boxes and set them to "0,00". A box that
        ' was already unchecked raises nothing, but its amount was zeroed when it became
        ' unchecked.
        chkDeducao.Checked = False
        chkPlanoSaude.Checked = False
        txtValorFilho.Text = "0,00"
    End Sub

    ''' <summary>
    ''' Checks every rule rather than stopping at the first failure, so mensagem ends with one line
    ''' per problem. The name message assigns instead of appending, so whatever mensagem held on
    ''' entry is dropped only when the name is missing; btAddFilho passes an empty string.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean

        Dim ret As Boolean = True

        'Campo NOME
        If txtNomeFilho.Text.Length = 0 Then
            ret = False
            mensagem = "O Campo nome é obrigátorio" & vbCrLf
        End If

        'Campo TIPO DEPENDENTE
        If txtIdTipoDependente.Text.Length = 0 Then
            ret = False
            mensagem = mensagem & "O Campo tipo de dependente é obrigátorio" & vbCrLf
        End If


        'Campo Cpf Dependente
        If txtCpfFilho.Text.Length = 0 Then
            ret = False
            mensagem = mensagem & "O Campo CPF é obrigátorio" & vbCrLf
        Else
            ' Calc_CPF reads characters 1 to 11 by position, so the CPF has to be the bare 11
            ' digits for the check digits to line up.
            If Not Calc_CPF(txtCpfFilho.Text) Then
                ret = False
                mensagem = mensagem & "Número CPF inválido !" & vbCrLf
            End If
        End If

        'Campo VALOR
        If txtValorFilho.Text.Length = 0 Then
            ret = False
            mensagem = mensagem & "O Campo valor é obrigátorio" & vbCrLf
        Else
            ' The text is compared with the number 0, so Visual Basic converts it: "0,00" equals
            ' zero and is rejected, while text that can't be read as a number throws instead of
            ' adding a message.
            If txtValorFilho.Text = 0 Then
                ret = False
                mensagem = mensagem & "O Campo valor não pode ser 0,00" & vbCrLf
            End If
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Checks the two CPF check digits. The first uses digits 1 to 9 weighted 10 down to 2; the
    ''' second uses digits 1 to 10 weighted 11 down to 2, so it includes the entered first check
    ''' digit. Each digit is (sum × 10) mod 11, with 10 becoming 0. Non-digits, and characters past
    ''' the end of a short string, read as 0 through Val and Mid, so bad input doesn't throw as it
    ''' does in efetivaValidacao.
    ''' </summary>
    Public Function Calc_CPF(ByVal valor As String) As Boolean
        Dim total As Integer
        Dim total2 As Integer
        Dim calculo As Integer = 10
        Dim dv1 As Integer
        Dim dv2 As Integer
        Dim i As Integer
        Dim Result As Boolean
        For i = 1 To 9
            total = total + Val(Microsoft.VisualBasic.Mid(valor, i, 1)) * calculo
            calculo = calculo - 1
        Next i
        calculo = 11
        For i = 1 To 10
            total2 = total2 + Val(Microsoft.VisualBasic.Mid(valor, i, 1)) * calculo
            calculo = calculo - 1
        Next i
        ' Worked example: digits 1,1,1,4,4,4,7,7,7 sum to 162; 1620 mod 11 is 3, so the 10th digit
        ' must be 3. With that 3 the second sum is 204; 2040 mod 11 is 5, so the 11th digit must
        ' be 5.
        dv1 = (total * 10) Mod 11
        dv2 = (total2 * 10) Mod 11
        If dv1 = 10 Then dv1 = 0
        If dv2 = 10 Then dv2 = 0
        Result = True
        ' Both comparisons run; either mismatch makes the result False.
        If Val(Microsoft.VisualBasic.Mid(valor, 10, 1)) <> dv1 Then Result = False
        If Val(Microsoft.VisualBasic.Mid(valor, 11, 1)) <> dv2 Then Result = False
        Calc_CPF = Result
    End Function

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        salvar()
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        excluir()
    End Sub

    ''' <summary>
    ''' Saves in this order: validation, the competence-closing check, the optional duplicate check,
    ''' one UPDATE or INSERT on pagamento_beneficiario, then the dependents replaced from the grid
    ''' and the pending event registered. Each failed check exits before any statement is sent.
    ''' </summary>
    Private Sub salvar()

        Dim sql As String = ""
        Dim sqlExcluir As String
        Dim id As Integer
        Dim pagamentoExiste As Boolean = True
        Dim ano_mes As Integer
        If txtMesAno.Text.Length > 0 Then
            ' txtMesAno is read as MMYYYY with no separator: characters 3 to 6 (the year) come
            ' first, then 1 to 2 (the month), so "123456" becomes 345612. With an empty box
            ' ano_mes stays 0, but validation then stops the save.
            ano_mes = CInt(Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2))
        End If

        'Verifica se todos campos obrigatórios foram preenchidos
        If Not VerificarCamposSalvar(sql) Then
            MsgBox(sql, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        Else
            strRetornoComp = VerificarFechCompetencia(txtMesAno.Text)

            ' Only 2 and 3 stop the save; code 2 gets a message here, code 3 returns silently, and
            ' any other value continues.
            If strRetornoComp = 2 Then
                MsgBox("Fechamento da competência já concluída, não é possível prosseguir!", vbExclamation, "Fiscal.Net")
                Exit Sub

            ElseIf strRetornoComp = 3 Then
                Exit Sub
            End If
        End If

        'Verifica se documento já existe
        If bDuplicar = True Then
            If VerificarDocJaExiste() Then
                MsgBox("Documento já existe para este CPF e esta competência, não é possível prosseguir!", vbExclamation, "Fiscal.Net")
                Exit Sub
            End If
        End If

        'Se o código no campo estiver vazio insere registro.
        If txtCodigoPrincipal.Text.Trim <> "" Then
            pagamentoExiste = True
            sql = "UPDATE `pagamento_beneficiario` SET "
        Else
            pagamentoExiste = False
            sql = "INSERT INTO `pagamento_beneficiario` SET "
        End If

        'cpf 
        sql &= "`cpf_benef`='" & Replace(txtCPF.Text, "'", "''") & "',"
        'nome
        sql &= "`nome_benef`='" & Replace(txtNome.Text.Trim, "'", "''") & "',"
        'natureza de rendimento
        sql &= "`natRend`=" & NumeroSql(txtCodigoNaturezaRedimento.Text.Trim) & ","
        'id da natureza de rendimento
        sql &= "`id_nat_rendimento`=" & NumeroSql(txtIdNaturezaRendimento.Text) & ","
        'data pagamento
        sql &= "`dtFG`='" & Format(txtDataPagamento.Value, "yyyy-MM-dd") & "',"

        ' VAMOS PEGAR OS VALORES DO PROCESSO DE RRA
        sql &= "`vlrRendBruto`=" & NumeroSql(Replace(Replace(txtValor.Text, ".", ""), ",", ".")) & ", "
        ' VALOR RENDIMENTO TRIBUTAVAL
        sql &= "`vlrRendTributavel`=" & NumeroSql(Replace(Replace(txtRendimentotributaval.Text, ".", ""), ",", ".")) & ", "
        ' VALOR RETIDO
        sql &= "`vlrRetidoFonte`=" & NumeroSql(Replace(Replace(txtRetidoIR.Text, ".", ""), ",", ".")) & ", "
        sql &= "`indTpDeducao`=" & Modulos.classPrincipal.GetValorComboBoxDDS(cboIndTpDeducao, 0) & ","
        ' VALOR DEDUCAO
        sql &= "`vlrDeducao`=" & NumeroSql(Replace(Replace(txtDeducao.Text, ".", ""), ",", ".")) & ", "
        sql &= "`tpIsencao`=" & Modulos.classPrincipal.GetValorComboBoxDDS(cboTpIsencao, 0) & ","
        ' VALOR ISENCAO
        sql &= "`vlrIsento`=" & NumeroSql(Replace(Replace(txtIsento.Text, ".", ""), ",", ".")) & ", "
        ' The coded combos store only the first character of the selected entry, which is the code
        ' because each entry starts with it and " - ", so "2 - Judicial" gives 2. When the combo
        ' is empty the column is left out: an UPDATE keeps the stored value and an INSERT leaves
        ' it to the table.
        If cboTipoProcesso.Text.Length > 0 Then
            sql &= "`tpProcRRA`=" & Mid(cboTipoProcesso.SelectedItem, 1, 1) & ","
        End If
        ' VALOR CUSTAS 
        sql &= "`vlrDespCustas`=" & NumeroSql(Replace(Replace(txtCustas.Text, ".", ""), ",", ".")) & ", "
        ' VALOR DESPESAS ADVOCATICIAS 
        sql &= "`vlrDespAdvogados`=" & NumeroSql(Replace(Replace(txtDespesasAdv.Text, ".", ""), ",", ".")) & ", "
        If cboTipoAdv.Text.Length > 0 Then
            sql &= "`tpInscAdv`=" & Mid(cboTipoAdv.SelectedItem, 1, 1) & ","
        End If
        ' CPF DO ADVOGADO
        sql &= "`nrInscAdv`='" & Replace(txtCpfAdv.Text, "'", "''") & "',"
        ' PROCESSO
        sql &= "`nrProc`='" & Replace(txtProcesso.Text.Trim, "'", "''") & "',"

        ' FORMA TRIBUTACAO
        If cboFormaTributacao.Text.Length > 0 Then
            sql &= "`frmTribut`=" & Modulos.classPrincipal.GetValorComboBoxDDS(cboFormaTributacao, 0) & ","
        End If

        ' NIF QUANDO PREENCHIDO O PAIS NAO SERA BRASIL
        If cboNif.Text.Length > 0 Then
            sql &= "`indNIF`=" & Mid(cboNif.SelectedItem, 1, 1) & ","
        End If

        ' TIPO ASSISTENCIA MEDICA, REEMBOLSO
        If cboTipoAssMedica.Text.Length > 0 Then
            sql &= "`tpInscReemb`=" & Mid(cboTipoAssMedica.SelectedItem, 1, 1) & ","
        End If

        ' Every fragment before the last column ends in a comma, the optional ones included,
        ' because nr_registro_ons closes the list without one.
        sql &= "`ano_mes`=" & ano_mes & ", "
        ' PLANO SAUDE QUANDO TIVER CO-PARTICIPACAO
        sql &= "`nrInscSaude`= '" & Replace(DesFormatar(txtCNPJ_PS_Titular.Text), "'", "''") & "', "

        If txtValor_PS_Titular.Text.Length > 0 Then
            ' Amounts are typed with "." for thousands and "," for decimals; removing the dots and
            ' turning the comma into a point gives invariant text, so "1.234,56" becomes "1234.56"
            ' before NumeroSql parses it.
            sql &= "`vlrSaude`= " & NumeroSql(Replace(Replace(txtValor_PS_Titular.Text, ".", ""), ",", ".")) & ", "
        End If

        ' ONS DO PLANO DE SAUDE INDICADO ACIMA
        sql &= "`nr_registro_ons`= '" & Replace(Replace(Replace(txtONS_PS_Titular.Text, ".", ""), ",", "."), "'", "''") & "' "

        'Se o código estiver preenchido, atualiza.
        If txtCodigoPrincipal.Text.Length > 0 Then
            ' The WHERE clause is appended only for an update and must follow the final column,
            ' which has no trailing comma.
            sql &= " WHERE `id`=" & NumeroSql(txtCodigoPrincipal.Text)
        End If

        ' When Executar fails nothing else runs, and this method shows no message of its own.
        If Executar(sql, True, True, 0) Then

            'Obter o id do registro inserido ou alterado
            If txtCodigoPrincipal.Text.Trim = "" Then
                ' A new row takes its id from getLastInsertID on pagamento_beneficiario; an
                ' existing one keeps the id from the form, converted from text.
                id = getLastInsertID("pagamento_beneficiario")
            Else
                id = txtCodigoPrincipal.Text
            End If

            ' EXCLUI QUAISQUER DEPENDENTES JA INSERIDOS E REGRAVA ABAIXO
            sqlExcluir = "DELETE FROM `pagamento_beneficiario_dependente` WHERE `id_pagamento_beneficiario`=" & id
            ' Dependents are replaced wholesale: every stored row for this payment is deleted and
            ' the grid is written again, so rows removed from the grid disappear here. The result
            ' of the delete isn't checked.
            Modulos.classMySQL.Executar(sqlExcluir, True, True, 0)

            ' REGRAVA CASO ESTEJA ALTERANDO E ACRESCENTA O QUE FOR NOVO
            Dim linha As System.Windows.Forms.DataGridViewRow
            For Each linha In dgvDependente.Rows
                ' Rows with an empty name cell are skipped.
                If linha.Cells(0).Value.ToString() <> "" Then
                    sql = "INSERT INTO `pagamento_beneficiario_dependente` SET "
                    ' ID DO PAGAMENTO
                    sql &= "`id_pagamento_beneficiario`=" & id & ", "
                    ' CPF DO DEPENDENTE        
                    sql &= "`cpf_dep`='" & Replace(linha.Cells(1).Value.ToString(), "'", "''") & "', "
                    sql &= "`rel_dep`='" & Replace(linha.Cells(2).Value.ToString(), "'", "''") & "', "
                    sql &= "`descr_dep`='" & Replace(linha.Cells(3).Value.ToString(), "'", "''") & "', "
                    ' Grid amounts go through the same dot-and-comma conversion as the form
                    ' amounts before NumeroSql.
                    sql &= "`vlr_dep`='" & NumeroSql(Replace(Replace(linha.Cells(4).Value.ToString(), ".", ""), ",", ".")) & "', "
                    ' DEDUCAO SUSPENSAO 
                    If linha.Cells(5).Value.ToString() = "SIM" Then
                        sql &= "`deducao_suspensa`='S', "
                    Else
                        sql &= "`deducao_suspensa`='N', "
                    End If
                    ' VALOR DEDUCAO SUSPENSAO
                    sql &= "`vlr_deducao_suspensa`='" & NumeroSql(Replace(Replace(linha.Cells(6).Value.ToString(), ".", ""), ",", ".")) & "', "
                    ' PLANO SAUDE COLETIVO 
                    If linha.Cells(7).Value.ToString() = "SIM" Then
                        sql &= "`plano_saude_coletivo`='S', "
                    Else
                        sql &= "`plano_saude_coletivo`='N', "
                    End If
                    ' VALOR PLANO SAUDE COLETIVO      
                    sql &= "`vlr_plano_saude_coletivo`='" & NumeroSql(Replace(Replace(linha.Cells(8).Value.ToString(), ".", ""), ",", ".")) & "', "
                    ' NOME DO DEPENDENTE
                    sql &= "`nome`='" & Replace(linha.Cells(0).Value.ToString(), "'", "''") & "' "

                    ' A failed insert stops the loop: dependents already written stay, and the
                    ' event registration and the id write-back below don't happen.
                    If Not Executar(sql, True, True, 0) Then
                        MsgBox("Problemas ao gravar as informações dos calculos DRP-DRC.", MsgBoxStyle.Exclamation, "Sistema Exemplo")
                        Exit Sub
                    End If
                End If
            Next

            ' GRAVA O EVENTO PENDENTE CASO NAO EXISTA
            RegistrarEventoReinf("R-4010 - Pagamentos/créditos a Beneficiário Pessoa Física. - " & txtNome.Text.Trim.ToUpper(), id, ano_mes)

            ' Writing the id back makes the next save of this form an UPDATE of the same row
            ' instead of a second INSERT.
            txtCodigoPrincipal.Text = id

            MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")
        End If
    End Sub

    ''' <summary>
    ''' Returns a new GUID in the default hyphenated form of 32 hex digits, or an empty string if
    ''' creating it throws.
    ''' </summary>
    Public Function GetGUID() As String

        Dim guid As String = String.Empty

        Try
            guid = System.Guid.NewGuid().ToString()

        Catch ex As Exception
            guid = String.Empty
        End Try

        Return guid
    End Function

    ''' <summary>
    ''' Turns text into a number literal for SQL. Blank text gives "0"; otherwise Decimal.Parse with
    ''' the invariant culture expects "." as the decimal point, so callers convert the comma first,
    ''' and text that isn't a number throws FormatException rather than reaching the statement. The
    ''' Decimal keeps the scale it was given, so "1234.50" comes back as "1234.50".
    ''' </summary>
    Private Shared Function NumeroSql(valor As String) As String
        If Trim(valor) = "" Then Return "0"
        Dim numero As Decimal = Decimal.Parse(valor.Trim(), System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture)
        Return numero.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Deleting needs a loaded record, an open competence and then the user's confirmation.
    ''' Dependents are deleted before the payment row they point to, and the form is then reset in
    ''' the same order as Novo.
    ''' </summary>
    Private Sub excluir()
        Dim sql As String

        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar um registro antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        Else
            strRetornoComp = VerificarFechCompetencia(txtMesAno.Text)

            If strRetornoComp = 2 Then
                MsgBox("Fechamento da competência já concluída, não é possível prosseguir!", vbExclamation, "Fiscal.Net")
                Exit Sub

            ElseIf strRetornoComp = 3 Then
                Exit Sub
            End If
        End If

        If MsgBox("Deseja realmente excluir esse registro?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Excluir registro") = MsgBoxResult.No Then Exit Sub

        ' EXCLUI DOC -  DEPENDENTEDAS INFORMAÇÕES DO CALCULO DRP-DRC DA PESSOA
        sql = "DELETE FROM `pagamento_beneficiario_dependente` WHERE `id_pagamento_beneficiario`=" & NumeroSql(txtCodigoPrincipal.Text)
        Modulos.classMySQL.Executar(sql, True, True, 0)

        ' EXCLUI DOC 
        sql = "DELETE FROM `pagamento_beneficiario` WHERE `id`=" & NumeroSql(txtCodigoPrincipal.Text)
        Modulos.classMySQL.Executar(sql, True, True, 0)

        LimparForm(Me)
        dgvDependente.Rows.Clear()
        iniciarCamposValores()

        MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
    End Sub

    ''' <summary>
    ''' Same accumulating style as VerificarCampos, but every message appends, so the caller's
    ''' buffer must start empty; salvar passes sql while it is still "".
    ''' </summary>
    Private Function VerificarCamposSalvar(ByRef mensagem As String) As Boolean

        Dim ret As Boolean = True


        'Campo CPF
        If txtCPF.Text.Length = 0 Then
            ret = False
            mensagem = mensagem & "O Campo CPF é obrigátorio" & vbCrLf
        Else
            If Not Calc_CPF(txtCPF.Text) Then
                ret = False
                mensagem = mensagem & "Número CPF inválido !" & vbCrLf
            End If
        End If

        'Campo NOME
        If txtNome.Text.Length = 0 Then
            ret = False
            mensagem = mensagem & "O Campo nome é obrigátorio" & vbCrLf
        End If

        'Campo ANO/MES
        If txtMesAno.Text.Length = 0 Then
            ret = False
            mensagem = mensagem & "O Campo mês/ano é obrigátorio" & vbCrLf
        End If

        'Campo VALOR
        If txtValor.Text.Length = 0 Then
            ret = False
            mensagem = mensagem & "O Campo valor é obrigátorio" & vbCrLf
        Else
            ' As with the dependent's amount, the text is converted for the comparison with 0, so
            ' "0,00" is rejected.
            If txtValor.Text = 0 Then
                ret = False
                mensagem = mensagem & "O Campo valor não pode ser 0,00" & vbCrLf
            End If
        End If

        'Campo rendimento tributável
        If txtRendimentotributaval.Text.Length = 0 Then
            ret = False
            mensagem = mensagem & "O Campo rendimento tributável é obrigátorio" & vbCrLf
        Else
            If txtRendimentotributaval.Text = 0 Then
                ret = False
                mensagem = mensagem & "O Campo rendimento tributável não pode ser 0,00" & vbCrLf
            End If
        End If

        'Campo valor IR retido 
        If txtRetidoIR.Text.Length = 0 Then
            ret = False
            mensagem = mensagem & "O Campo valor IR retido é obrigátorio" & vbCrLf
        Else
            If txtRetidoIR.Text = 0 Then
                ret = False
                mensagem = mensagem & "O Campo valor IR retido  não pode ser 0,00" & vbCrLf
            End If
        End If

        'Campo NATUREZA DO RENDIMENTO
        If txtCodigoNaturezaRedimento.Text.Length = 0 Then
            ret = False
            mensagem = mensagem & "O Campo natureza de rendimento é obrigátorio" & vbCrLf
        End If

        ' VERIFICA SE CNPJ DO PLANO DE SAUDE ESTA CORRETO
        If Replace(DesFormatar(txtCNPJ_PS_Titular.Text), " ", "") <> "" Then
            If Not efetivaValidacao(DesFormatar(txtCNPJ_PS_Titular.Text)) Then
                ret = False
                mensagem = mensagem & "Número CNPJ da operadora de plano de saúde para o títular inválido !" & vbCrLf
            Else
                ' A valid CNPJ requires a plan amount; exactly "0,00" or an empty box counts as
                ' missing.
                If txtValor_PS_Titular.Text = "0,00" Or txtValor_PS_Titular.Text = "" Then
                    ret = False
                    mensagem = mensagem & "O Campo valor do plano de saúde para o títular é obrigátorio" & vbCrLf
                End If
            End If
        End If

        Return ret
    End Function

    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        ' Clearing bDuplicar means a record loaded through this search is saved without the
        ' existence check.
        bDuplicar = False
        PesquisaSimples()
    End Sub

    ''' <summary>
    ''' The search form receives this form and the method name "Localizar" to call with the chosen
    ''' record, listed by id and then by beneficiary name.
    ''' </summary>
    Private Sub PesquisaSimples()
        Dim form As New Apoio.UI.frmPesquisaSimples

        form.p1FormOrigem = Me
        form.p2MetodoOrigem = "Localizar"
        form.p3Tabela = "pagamento_beneficiario"
        form.p5OrdemListagem = "`id`,`nome_benef`"
        form.p6Colunas = beneficiarioPesqP6
        form.p7ColunasLista = beneficiarioPesqP7
        form.p8ColunasFiltro = beneficiarioPesqP8

        form.Show(Me)

    End Sub


End Class
