' Loads one month's stored figures from the livro_inventario_dime table into the form's text
' boxes. CarregarCampos turns the month/year typed in txtMesAno into an integer key and queries
' the table through classMySQL.Consultar. It then copies each column of the first row returned
' into its text box as a two-decimal string with "." as the decimal mark. The boxes and columns
' share the prefixes grupo80 through grupo84. Any exception is caught here and shown in a message
' box, so the caller never sees it.
Imports Modulos

Partial Public Class frmCadastroDimeLivroInventario
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Takes its input from txtMesAno rather than from arguments, so it must run after that box
    ''' holds a month/year in the layout read below. It only writes text boxes and returns nothing,
    ''' so a caller learns of a failure only through the message box.
    ''' </summary>
    Private Sub CarregarCampos()
        Try
            Dim mySQL As String = String.Empty
            ' Consultar fills this recordset, and the recordset is closed at the end of the Try
            ' block.
            Dim myRset As New ADODB.Recordset

            Dim myAuxMesAno As Integer
            ' Builds a year-then-month key from the last four characters followed by the first
            ' two. Both operands are strings, so + joins them before CInt runs. For example, text
            ' whose first two characters are "12" and whose last four are "3456" gives "345612"
            ' and then 345612. Characters between those two parts, such as a separator, are
            ' ignored. A text shorter than four characters is taken whole by Right. If the joined
            ' text is not a number, CInt throws, control goes to the Catch, and no box changes.
            myAuxMesAno = CInt(Microsoft.VisualBasic.Right(Me.txtMesAno.Text, 4) + Microsoft.VisualBasic.Left(Me.txtMesAno.Text, 2))

            ' The query is built piece by piece. vbNewLine only breaks the SQL text into lines and
            ' does not change its meaning.
            mySQL = ""
            mySQL = mySQL & "Select * " & vbNewLine
            ' The table name is qualified with the database name held in
            ' classPrincipal.mySqlDataBase and backquoted in MySQL style.
            mySQL = mySQL & "From " & classPrincipal.mySqlDataBase & ".`livro_inventario_dime` " & vbNewLine
            ' "1 = 1" is always true, so every real condition can be added with the same "And"
            ' prefix.
            mySQL = mySQL & "Where 1 = 1 " & vbNewLine
            ' The key goes in as text between single quotes. Because it comes from CInt, it holds
            ' only digits and possibly a leading minus sign.
            mySQL = mySQL & "And `mesano_ref` = '" & myAuxMesAno & "' " & vbNewLine

            ' Fields are read only when Consultar returns True. When it returns False, every box
            ' keeps what it held before, and no message is shown here.
            If classMySQL.Consultar(mySQL, myRset, True, True) Then
                ' Only the current row, the first one returned, is read, and any further matching
                ' rows are ignored. When no row matches, the boxes are not cleared, so they still
                ' show whatever figures were loaded before.
                If Not myRset.EOF Then
                    ' Every line below follows the same pattern. A NULL column shows "0.00"; If
                    ' evaluates only the branch the test picks, so CDbl never sees the NULL. A
                    ' value CDbl cannot read raises an exception that goes to the Catch, leaving
                    ' this box and all later boxes untouched. Convert.ToString and CDbl both use
                    ' the current culture. The two Replace calls assume "." groups
                    ' thousands and "," marks decimals, so 1234567.891 formats as "1.234.567,89"
                    ' and ends as "1234567.89". A negative value keeps its leading minus. N2
                    ' rounds to two decimals before the separators are swapped.
                    Me.txtGrupo80_EstoqueIni.Text = If(IsDBNull(myRset.Fields("grupo80_estoque_inicial").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo80_estoque_inicial").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo80_EstoqueFin.Text = If(IsDBNull(myRset.Fields("grupo80_estoque_final").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo80_estoque_final").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo80_ReceitaBruta.Text = If(IsDBNull(myRset.Fields("grupo80_receita_bruta").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo80_receita_bruta").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    ' Group 81 starts here. Its boxes are filled in the same order as the
                    ' statements below, which matters when an exception stops the sequence
                    ' partway.
                    Me.txtGrupo81_Disponibilidades.Text = If(IsDBNull(myRset.Fields("grupo81_disponibilidades").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo81_disponibilidades").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo81_ContasReceber.Text = If(IsDBNull(myRset.Fields("grupo81_contas_receber_circulante").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo81_contas_receber_circulante").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo81_Estoque.Text = If(IsDBNull(myRset.Fields("grupo81_estoque").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo81_estoque").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo81_OutrosEstoques.Text = If(IsDBNull(myRset.Fields("grupo81_outros_estoques").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo81_outros_estoques").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo81_OutrasContas.Text = If(IsDBNull(myRset.Fields("grupo81_outras_contas_circulante").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo81_outras_contas_circulante").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo81_ContasReceberRealizavel.Text = If(IsDBNull(myRset.Fields("grupo81_contas_receber_realizavel").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo81_contas_receber_realizavel").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo81_OutrasContasRealizavel.Text = If(IsDBNull(myRset.Fields("grupo81_outras_contas_realizavel").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo81_outras_contas_realizavel").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo81_Investimentos.Text = If(IsDBNull(myRset.Fields("grupo81_investimentos").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo81_investimentos").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo81_Imobilizado.Text = If(IsDBNull(myRset.Fields("grupo81_imobilizado").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo81_imobilizado").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo81_Diferido.Text = If(IsDBNull(myRset.Fields("grupo81_diferido").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo81_diferido").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo81_Intangivel.Text = If(IsDBNull(myRset.Fields("grupo81_intangivel").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo81_intangivel").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    ' Group 82 starts here, and every box in it uses the same NULL and formatting
                    ' rule as group 80.
                    Me.txtGrupo82_Fornecedores.Text = If(IsDBNull(myRset.Fields("grupo82_fornecedores").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo82_fornecedores").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo82_Emprestimos.Text = If(IsDBNull(myRset.Fields("grupo82_emprestimos").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo82_emprestimos").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo82_OutrasContas.Text = If(IsDBNull(myRset.Fields("grupo82_outras_contas_circulante").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo82_outras_contas_circulante").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo82_CapitalSocial.Text = If(IsDBNull(myRset.Fields("grupo82_capital_social").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo82_capital_social").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo82_OutrasContasPatrimonio.Text = If(IsDBNull(myRset.Fields("grupo82_outras_contas_patrimonio").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo82_outras_contas_patrimonio").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    ' The column name in this line is spelled "patromonio", unlike the other
                    ' patrimonio columns. The string must match the table's column exactly, or
                    ' Fields raises an error and this box and all the later ones stay unchanged.
                    Me.txtGrupo82_OutrasContasPatrimonioNegativo.Text = If(IsDBNull(myRset.Fields("grupo82_outras_contas_patromonio_neg").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo82_outras_contas_patromonio_neg").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    ' Group 83 totals such as net revenue and gross profit are shown as stored.
                    ' Nothing here recomputes them from the other group 83 columns, so the screen
                    ' shows whatever relation the stored row has.
                    Me.txtGrupo83_ReceitaBruta.Text = If(IsDBNull(myRset.Fields("grupo83_receita_bruta").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo83_receita_bruta").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo83_Deducoes.Text = If(IsDBNull(myRset.Fields("grupo83_deducoes").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo83_deducoes").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo83_ReceitaLiquida.Text = If(IsDBNull(myRset.Fields("grupo83_receita_liquida").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo83_receita_liquida").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    ' The box txtGrupo83_CustoVendas is filled from the column
                    ' grupo83_custo_servicos. This line is the only link between that box and that
                    ' column, so renaming either side means editing it here.
                    Me.txtGrupo83_CustoVendas.Text = If(IsDBNull(myRset.Fields("grupo83_custo_servicos").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo83_custo_servicos").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo83_LucroBruto.Text = If(IsDBNull(myRset.Fields("grupo83_lucro_bruto").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo83_lucro_bruto").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo83_DespesasOperacionais.Text = If(IsDBNull(myRset.Fields("grupo83_despesas_operacionais").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo83_despesas_operacionais").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo83_LucroOperacional.Text = If(IsDBNull(myRset.Fields("grupo83_lucro_operacional").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo83_lucro_operacional").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo83_ReceitasNaoOperacionais.Text = If(IsDBNull(myRset.Fields("grupo83_receitas_nao_operacionais").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo83_receitas_nao_operacionais").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo83_DespesasNaoOperacionais.Text = If(IsDBNull(myRset.Fields("grupo83_despesas_nao_operacionais").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo83_despesas_nao_operacionais").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo83_ResultadoAntesIR.Text = If(IsDBNull(myRset.Fields("grupo83_result_antes_ir").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo83_result_antes_ir").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo83_ProvisaoParaIR.Text = If(IsDBNull(myRset.Fields("grupo83_provisao_para_ir").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo83_provisao_para_ir").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo83_ResultadoAposIR.Text = If(IsDBNull(myRset.Fields("grupo83_result_apos_ir").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo83_result_apos_ir").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo83_LucroExercicio.Text = If(IsDBNull(myRset.Fields("grupo83_lucro_exercicio").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo83_lucro_exercicio").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    ' Group 84 is the last group filled. A failure in any earlier line leaves all
                    ' of these boxes as they were.
                    Me.txtGrupo84_ProLabore.Text = If(IsDBNull(myRset.Fields("grupo84_pro_labore").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_pro_labore").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo84_ComissoesSalarios.Text = If(IsDBNull(myRset.Fields("grupo84_comissoes_salarios").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_comissoes_salarios").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo84_EncargosSociais.Text = If(IsDBNull(myRset.Fields("grupo84_encargos_sociais").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_encargos_sociais").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo84_TributosFederais.Text = If(IsDBNull(myRset.Fields("grupo84_tributos_federais").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_tributos_federais").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo84_TributosEstaduais.Text = If(IsDBNull(myRset.Fields("grupo84_tributos_estaduais").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_tributos_estaduais").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo84_TributosMunicipais.Text = If(IsDBNull(myRset.Fields("grupo84_tributos_municipais").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_tributos_municipais").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo84_Combustiveis.Text = If(IsDBNull(myRset.Fields("grupo84_combustiveis").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_combustiveis").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo84_AguaTelefone.Text = If(IsDBNull(myRset.Fields("grupo84_agua_telefone").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_agua_telefone").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo84_EnergiaEletrica.Text = If(IsDBNull(myRset.Fields("grupo84_energia_eletrica").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_energia_eletrica").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo84_Alugueis.Text = If(IsDBNull(myRset.Fields("grupo84_alugueis").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_alugueis").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo84_Seguros.Text = If(IsDBNull(myRset.Fields("grupo84_seguros").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_seguros").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo84_FretesCarretos.Text = If(IsDBNull(myRset.Fields("grupo84_fretes_carretos").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_fretes_carretos").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo84_ServicosProfissionais.Text = If(IsDBNull(myRset.Fields("grupo84_servicos_profissionais").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_servicos_profissionais").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo84_DespesasFinanceiras.Text = If(IsDBNull(myRset.Fields("grupo84_despesas_financeiras").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_despesas_financeiras").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                    Me.txtGrupo84_OutrasDespesas.Text = If(IsDBNull(myRset.Fields("grupo84_outras_despesas").Value) = True, "0.00", CDbl(Convert.ToString(myRset.Fields("grupo84_outras_despesas").Value)).ToString("N2").Replace(".", "").Replace(",", "."))
                End If
            End If

            ' Runs in both the row-found and no-row paths. Because it sits inside the Try, it is
            ' reached only when no earlier statement threw.
            If Not myRset Is Nothing Then myRset.Close()
        Catch ex As Exception
            ' Inside a Catch block, Err.Description holds the message of the caught exception. The
            ' routine label in the text is written exactly as shown. The error is only displayed
            ' and not rethrown, so execution returns to the caller normally with some boxes
            ' possibly updated and others not.
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: VerificarCamposGravacao" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
