Imports ADODB
Imports Modulos

Partial Public Class frmCadastroDimeLivroInventario
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The period's row id is looked up first, so txtCodigoLivro already holds it when
    ''' CarregarCampos runs and when the admin-only field is shown.
    ''' </summary>
    Private Sub frmCadastroDimeLivroInventario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call Me.VerificarRegistro()
            Call Me.CarregarCampos()


            ' Only a login equal to ADMIN, in any letter case, sees the book code field.
            If classPrincipal.usuario.login.ToUpper = "ADMIN" Then
                txtCodigoLivro.Visible = True
            End If

        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: frmCadastroDimeLivroInventario_Load" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the id of the livro_inventario_dime row for the month in txtMesAno into txtCodigoLivro,
    ''' or leaves it empty. GravarRegistro reads that field to choose between INSERT and UPDATE, so
    ''' this must run before any save.
    ''' </summary>
    Private Sub VerificarRegistro()
        Try
            Dim strSQL As String = String.Empty
            Dim recTemp As New Recordset
            ' The mask text must hold the month in its first two characters and the year in its
            ' last four. They are joined year first, so "03/2024" gives 202403. Empty or partial
            ' text makes CInt throw, which the catch below reports.
            Dim intMesAno As Integer = CInt(Microsoft.VisualBasic.Right(txtMesAno.Text, 4) & Microsoft.VisualBasic.Left(txtMesAno.Text, 2))

            ' This is cleared before the query, so a failure part-way leaves the field empty
            ' instead of showing an earlier month's code.
            txtCodigoLivro.Text = ""

            strSQL = "Select `id` As Codigo " & vbNewLine
            strSQL &= "From " & classPrincipal.mySqlDataBase & ".`livro_inventario_dime` " & vbNewLine
            ' The period is compared as quoted text, but it comes from an Integer, so only digits
            ' reach the SQL.
            strSQL &= "Where `mesano_ref` = '" & intMesAno & "' " & vbNewLine

            ' If the query fails, the field stays empty, and the next save inserts a new row.
            If classMySQL.Consultar(strSQL, recTemp, True, True) Then
                ' Only the first matching row is read. An empty field means no book exists for
                ' that period.
                If Not recTemp.EOF Then
                    ' A null id becomes an empty string, the same as when no row is found.
                    txtCodigoLivro.Text = IIf(IsDBNull(recTemp.Fields("Codigo").Value), "", recTemp.Fields("Codigo").Value).ToString.Trim()
                Else
                    txtCodigoLivro.Text = ""
                End If
            Else
                txtCodigoLivro.Text = ""
            End If
            If Not recTemp Is Nothing Then recTemp.Close()

        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: frmCadastroDimeLivroInventario_Load" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the period first, then the taxpayer code. The first empty one shows its warning and
    ''' returns False, so only one message appears per attempt.
    ''' </summary>
    Private Function VerificarCamposGravacao() As Boolean
        Try
            If txtMesAno.Text = "" Then
                MsgBox("Período de referência não localizado!", MsgBoxStyle.Exclamation, "Fiscal.Net")
                Return False
            End If

            If txtCodigo.Text = "" Then
                MsgBox("Contribuinte não localizado!", MsgBoxStyle.Exclamation, "Fiscal.Net")
                Return False
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: VerificarCamposGravacao" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns False and warns when the month is closed. Also returns False on any error. Returns
    ''' True otherwise.
    ''' </summary>
    Private Function VerificarFechamentoCompetencia() As Boolean
        Try
            Dim strSQL As String = String.Empty
            Dim recTemp As New Recordset
            ' A year that is not numeric makes CInt throw. The catch then returns False, so a bad
            ' period blocks the save just as a closed month does.
            Dim iAno As Integer = CInt(Microsoft.VisualBasic.Right(txtMesAno.Text, 4))
            ' The month is embedded as text, so backslashes and single quotes are escaped first.
            ' The year needs no escaping because it is an Integer.
            Dim sMes As String = Microsoft.VisualBasic.Left(txtMesAno.Text, 2).Replace("\", "\\").Replace("'", "''")

            strSQL = ""
            strSQL &= "Select * " & vbNewLine
            strSQL &= "From " & classPrincipal.mySqlDataBase & ".`fechamento_competencia` " & vbNewLine
            strSQL &= "Where 1 = 1 " & vbNewLine
            ' The year is compared as quoted text, as the month is on the next line.
            strSQL &= "And `ano` = '" & iAno & "' " & vbNewLine
            strSQL &= "And `mes` = '" & sMes & "' " & vbNewLine
            ' A null fechado counts as open.
            strSQL &= "And Ifnull(`fechado`,'0') = '1' " & vbNewLine

            ' A failed query is not treated as closed. Control falls through to the final Return
            ' True.
            If classMySQL.Consultar(strSQL, recTemp, True, True) Then
                If Not recTemp.EOF Then
                    MsgBox("Competência já fechada!", MsgBoxStyle.Exclamation, "Fiscal.Net")
                    ' The recordset is closed here because this path returns before the close
                    ' further down.
                    recTemp.Close()
                    Return False
                End If
            End If
            If Not recTemp Is Nothing Then recTemp.Close()

            Return True

        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: VerificarCamposGravacao" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each amount box with the column of livro_inventario_dime it is kept in, in CarregarCampos's
    ''' order.
    ''' </summary>
    Private Function CamposGrupos() As Object(,)
        ' Column 0 is the table column and column 1 is the TextBox; each of the 48 rows is one
        ' field. GravarRegistro and btLimpar_Click both walk the rows by index, so adding a field
        ' needs only a new row here. The row order also sets the parameter numbers in the saved
        ' statement.
        Return New Object(,) { _
            {"grupo80_estoque_inicial", txtGrupo80_EstoqueIni}, {"grupo80_estoque_final", txtGrupo80_EstoqueFin}, _
            {"grupo80_receita_bruta", txtGrupo80_ReceitaBruta}, {"grupo81_disponibilidades", txtGrupo81_Disponibilidades}, _
            {"grupo81_contas_receber_circulante", txtGrupo81_ContasReceber}, {"grupo81_estoque", txtGrupo81_Estoque}, _
            {"grupo81_outros_estoques", txtGrupo81_OutrosEstoques}, {"grupo81_outras_contas_circulante", txtGrupo81_OutrasContas}, _
            {"grupo81_contas_receber_realizavel", txtGrupo81_ContasReceberRealizavel}, _
            {"grupo81_outras_contas_realizavel", txtGrupo81_OutrasContasRealizavel}, _
            {"grupo81_investimentos", txtGrupo81_Investimentos}, {"grupo81_imobilizado", txtGrupo81_Imobilizado}, _
            {"grupo81_diferido", txtGrupo81_Diferido}, {"grupo81_intangivel", txtGrupo81_Intangivel}, _
            {"grupo82_fornecedores", txtGrupo82_Fornecedores}, {"grupo82_emprestimos", txtGrupo82_Emprestimos}, _
            {"grupo82_outras_contas_circulante", txtGrupo82_OutrasContas}, {"grupo82_capital_social", txtGrupo82_CapitalSocial}, _
            {"grupo82_outras_contas_patrimonio", txtGrupo82_OutrasContasPatrimonio}, _
            {"grupo82_outras_contas_patromonio_neg", txtGrupo82_OutrasContasPatrimonioNegativo}, _
            {"grupo83_receita_bruta", txtGrupo83_ReceitaBruta}, {"grupo83_deducoes", txtGrupo83_Deducoes}, _
            {"grupo83_receita_liquida", txtGrupo83_ReceitaLiquida}, {"grupo83_custo_servicos", txtGrupo83_CustoVendas}, _
            {"grupo83_lucro_bruto", txtGrupo83_LucroBruto}, {"grupo83_despesas_operacionais", txtGrupo83_DespesasOperacionais}, _
            {"grupo83_lucro_operacional", txtGrupo83_LucroOperacional}, _
            {"grupo83_receitas_nao_operacionais", txtGrupo83_ReceitasNaoOperacionais}, _
            {"grupo83_despesas_nao_operacionais", txtGrupo83_DespesasNaoOperacionais}, _
            {"grupo83_result_antes_ir", txtGrupo83_ResultadoAntesIR}, {"grupo83_provisao_para_ir", txtGrupo83_ProvisaoParaIR}, _
            {"grupo83_result_apos_ir", txtGrupo83_ResultadoAposIR}, {"grupo83_lucro_exercicio", txtGrupo83_LucroExercicio}, _
            {"grupo84_pro_labore", txtGrupo84_ProLabore}, {"grupo84_comissoes_salarios", txtGrupo84_ComissoesSalarios}, _
            {"grupo84_encargos_sociais", txtGrupo84_EncargosSociais}, {"grupo84_tributos_federais", txtGrupo84_TributosFederais}, _
            {"grupo84_tributos_estaduais", txtGrupo84_TributosEstaduais}, _
            {"grupo84_tributos_municipais", txtGrupo84_TributosMunicipais}, {"grupo84_combustiveis", txtGrupo84_Combustiveis}, _
            {"grupo84_agua_telefone", txtGrupo84_AguaTelefone}, {"grupo84_energia_eletrica", txtGrupo84_EnergiaEletrica}, _
            {"grupo84_alugueis", txtGrupo84_Alugueis}, {"grupo84_seguros", txtGrupo84_Seguros}, _
            {"grupo84_fretes_carretos", txtGrupo84_FretesCarretos}, _
            {"grupo84_servicos_profissionais", txtGrupo84_ServicosProfissionais}, _
            {"grupo84_despesas_financeiras", txtGrupo84_DespesasFinanceiras}, _
            {"grupo84_outras_despesas", txtGrupo84_OutrasDespesas} _
        }
    End Function

    Private Sub GravarRegistro()
        Dim campos = CamposGrupos()
        ' The period is built the same way as in VerificarRegistro, year then month, so "03/2024"
        ' is stored as "202403" and matches that lookup.
        Dim valores As New List(Of Object) From {CInt(Microsoft.VisualBasic.Right(txtMesAno.Text, 4) & Microsoft.VisualBasic.Left(txtMesAno.Text, 2)).ToString()}
        Dim sql As String = If(txtCodigoLivro.Text = "", "INSERT INTO ", "UPDATE ") & classPrincipal.mySqlDataBase & ".`livro_inventario_dime` SET `mesano_ref` = @p0"
        For i = 0 To campos.GetUpperBound(0)
            ' The boxes show "0,00" when empty and a typed "1.234,56", read as the pt-BR amount; "1234.56" when loaded, read with the point.
            Dim texto As String = CType(campos(i, 1), TextBox).Text
            valores.Add(If(texto.Contains(","), CDec(texto), Val(texto)))
            ' Each parameter's number is taken right after its value is added, so the value's
            ' index in valores and the @p name always agree.
            sql &= ", `" & campos(i, 0) & "` = @p" & valores.Count - 1
        Next
        ' Only a known id adds the WHERE clause. Without it, an UPDATE statement would change
        ' every row of the table.
        If txtCodigoLivro.Text <> "" Then
            valores.Add(CInt(txtCodigoLivro.Text))
            sql &= " WHERE `id` = @p" & valores.Count - 1
        End If
        ' After a successful save the id is read again, so a just-inserted row's id is shown. A
        ' second save for the same month then updates that row instead of inserting another.
        If classMySQL.Executar(sql, True, True, 0, valores.ToArray()) Then
            Call VerificarRegistro()
            MsgBox("Registro gravado com sucesso.", MsgBoxStyle.Information, "Fiscal.Net")
        End If
    End Sub

    ''' <summary>
    ''' Sets every amount box listed in CamposGrupos to "0,00", the form GravarRegistro reads with
    ''' CDec. The period, taxpayer and id fields are left as they are.
    ''' </summary>
    Private Sub btLimpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimpar.Click
        Dim campos = CamposGrupos()
        For i = 0 To campos.GetUpperBound(0)
            CType(campos(i, 1), TextBox).Text = "0,00"
        Next
    End Sub
End Class
