' Event handlers for a DIME generation screen. Generating first checks the parameters, then saves
' the special-regime figures for the chosen period into `regime_especial_dime`, then calls
' GerarArquivo with the period text. Every number bound for SQL goes through ValorNumericoSQL,
' which throws when input will not parse, and the calling method's Catch turns that into a message
' box. The period key `ano_mes` is rebuilt from txtMesAno each time. CriarTabelaEntrada and
' ExcluirTabela create and drop a work table in the database named by strBancoDados.
Imports System.Data.OleDb
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos.classLogicaBancoDeDados
Imports Modulos.classConstantes
Imports Modulos.classeGeraDime
Imports Modulos.classFTP

Partial Public Class FrmGeracaoArquivoDime
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts or updates the single `regime_especial_dime` row for the period: UPDATE when the
    ''' lookup finds a row, INSERT when it finds none or when the lookup itself returns False.
    ''' Nothing is sent to the database if any field fails to parse.
    ''' </summary>
    Private Sub AtualizarIdentificacaoRegimeEspecial()
        Try
            Dim SQL As String
            Dim rec As New Recordset
            ' Built by taking characters 3–6 of txtMesAno followed by characters 1–2, so the
            ' text's first two characters move to the end (text ABCDEF becomes CDEFAB) and the key
            ' sorts by its leading four characters.
            Dim AnoMes As String
            '------------------------------------------------
            AnoMes = Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)
            '------------------------------------------------
            If txtIdentificacaoRegime2.Text = "" Then txtIdentificacaoRegime2.Text = "0"
            '------------------------------------------------
            AnoMes = ValorNumericoSQL(AnoMes)
            ' Only txtIdentificacaoRegime2 is defaulted to "0" when blank; a blank value in any of
            ' the other fields fails to parse, and the resulting FormatException skips the save
            ' and shows its message.
            Dim IdentificacaoRegime As String = ValorNumericoSQL(txtIdentificacaoRegime.Text.Trim)
            ' Commas become periods because the invariant-culture parse accepts only '.', so
            ' "12,50" becomes "12.50" and is kept as 12.50. Text with a thousands separator, such
            ' as "1.234,56", turns into "1.234.56" and is rejected.
            Dim Valor As String = ValorNumericoSQL(Replace(txtValor.Text.Trim, ",", "."))
            Dim IdentificacaoRegime2 As String = ValorNumericoSQL(txtIdentificacaoRegime2.Text.Trim)
            Dim Valor2 As String = ValorNumericoSQL(Replace(txtValor2.Text.Trim, ",", "."))
            ' The parse allows a decimal point, so a fractional count such as "3.5" passes and is
            ' stored as 3.5.
            Dim QuantidadeTrab As String = ValorNumericoSQL(txtQuantidadeTrab.Text.Trim)
            '------------------------------------------------
            SQL = "SELECT * FROM `regime_especial_dime` WHERE `ano_mes` = " & AnoMes
            ' Only the existence of a row is used from this query; its columns are never read.
            If Consultar(SQL, rec, True, True) Then
                If Not rec.EOF Then
                    SQL = "UPDATE `regime_especial_dime` SET " & vbNewLine
                    SQL = SQL & "`identificacao_regime_especial` = " & IdentificacaoRegime & ", " & vbNewLine
                    SQL = SQL & "`valor` = " & Valor & ", " & vbNewLine
                    SQL = SQL & "`identificacao_regime_especial2` = " & IdentificacaoRegime2 & ", " & vbNewLine
                    SQL = SQL & "`valor2` = " & Valor2 & ", " & vbNewLine
                    SQL = SQL & "`quantidade_funcionario` = " & QuantidadeTrab & " " & vbNewLine
                    SQL = SQL & "WHERE `ano_mes` = " & AnoMes
                Else
                    ' MySQL's INSERT ... SET form, naming each column like the UPDATE above, so
                    ' the two branches differ only by the `ano_mes` assignment and the WHERE
                    ' clause.
                    SQL = "INSERT INTO `regime_especial_dime` SET " & vbNewLine
                    SQL = SQL & "`ano_mes` = " & AnoMes & ", " & vbNewLine
                    SQL = SQL & "`identificacao_regime_especial` = " & IdentificacaoRegime & ", " & vbNewLine
                    SQL = SQL & "`valor` = " & Valor & ", " & vbNewLine
                    SQL = SQL & "`identificacao_regime_especial2` = " & IdentificacaoRegime2 & ", " & vbNewLine
                    SQL = SQL & "`valor2` = " & Valor2 & ", " & vbNewLine
                    SQL = SQL & "`quantidade_funcionario` = " & QuantidadeTrab & " " & vbNewLine
                End If
                ' The recordset is closed before the write is executed.
                If rec.State = ObjectStateEnum.adStateOpen Then rec.Close()
            Else
                ' Reached when Consultar returns False, so a failed lookup still attempts an
                ' insert.
                SQL = "INSERT INTO `regime_especial_dime` SET " & vbNewLine
                SQL = SQL & "`ano_mes` = " & AnoMes & ", " & vbNewLine
                SQL = SQL & "`identificacao_regime_especial` = " & IdentificacaoRegime & ", " & vbNewLine
                SQL = SQL & "`valor` = " & Valor & ", " & vbNewLine
                SQL = SQL & "`identificacao_regime_especial2` = " & IdentificacaoRegime2 & ", " & vbNewLine
                SQL = SQL & "`valor2` = " & Valor2 & ", " & vbNewLine
                SQL = SQL & "`quantidade_funcionario` = " & QuantidadeTrab & " " & vbNewLine
            End If
            '------------------------------------------------
            If Not Executar(SQL, True, True, 0) Then
                ' Shown when Executar returns False; parse errors never get here because they
                ' throw before this step.
                MsgBox("Ocorreu erro na atualização das informaçõeso.", MsgBoxStyle.Critical, "Fiscal.Net")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Turns user text into a numeric literal of digits, an optional leading minus and an optional
    ''' point, which can be spliced directly into SQL text.
    ''' </summary>
    Private Function ValorNumericoSQL(ByVal valor As String) As String
        Dim numero As Decimal
        ' Leading or trailing whitespace, thousands separators, exponents and currency symbols are
        ' all rejected, as is an empty string. Callers therefore trim first.
        If Not Decimal.TryParse(valor, System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, numero) Then
            Throw New FormatException("Valor numérico inválido: " & valor)
        End If
        ' Formatting with the invariant culture keeps '.' as the separator whatever the machine's
        ' culture. Decimal keeps the input's scale, so "5.00" stays "5.00".
        Return numero.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Strips parentheses, periods, hyphens, slashes, colons and commas so masked text becomes bare
    ''' characters; spaces and letters stay. The parameter has no type, so Replace is bound at run
    ''' time and a non-String argument fails only when called.
    ''' </summary>
    Function DesFormatar(texto) As String
        Return texto.Replace("(", "").Replace(")", "").Replace(".", "").Replace("-", "").Replace("/", "").Replace(":", "").Replace(",", "")
    End Function

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor.KeyPress
        SomenteDouble(e.KeyChar, txtValor, False)
    End Sub

    Private Sub txtIdentificacaoRegime2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIdentificacaoRegime2.KeyPress
        ' When EnterToTab returns True for the key's code, the key is suppressed regardless of
        ' what SoNumeros decided.
        e.Handled = SoNumeros(e.KeyChar, txtIdentificacaoRegime2)
        If EnterToTab(Asc(e.KeyChar)) Then e.Handled = True
    End Sub

    Private Sub txtValor2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor2.KeyPress
        SomenteDouble(e.KeyChar, txtValor2, False)
    End Sub

    Private Sub btnDiretorio_Click(sender As System.Object, e As System.EventArgs) Handles btnDiretorio.Click
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            '-----------------------------------------------
            SaveFileDialog1.Filter = "txt files (*.txt)|*.txt"
            SaveFileDialog1.FilterIndex = 2
            SaveFileDialog1.RestoreDirectory = True
            '-----------------------------------------------
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' Only the chosen path is recorded here; no file is created until generation.
                txtArquivo.Text = SaveFileDialog1.FileName
            Else : Return
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Checks the four header fields in order and stops at the first empty one. It then passes
    ''' copies of their text to the inventory form, opens it modally on its first tab and disposes
    ''' it after it closes.
    ''' </summary>
    Private Sub btGrupoInventario_Click(sender As System.Object, e As System.EventArgs) Handles btGrupoInventario.Click
        Try
            If txtMesAno.Text = "" Then
                MsgBox("O campo mês/ano deve ser preenchido.", MsgBoxStyle.Critical, "Fiscal.Net")
                Exit Sub
            End If
            If txtCodigo.Text = "" Then
                MsgBox("O campo código deve ser preenchido.", MsgBoxStyle.Critical, "Fiscal.Net")
                Exit Sub
            End If
            If txtNumeroInscricao.Text = "" Then
                MsgBox("O campo número de inscrição deve ser preenchido.", MsgBoxStyle.Critical, "Fiscal.Net")
                Exit Sub
            End If
            If txtNomeContribuinte.Text = "" Then
                MsgBox("O campo nome do contribuinte deve ser preenchido.", MsgBoxStyle.Critical, "Fiscal.Net")
                Exit Sub
            End If
            '------------------------------------------------
            With New frmCadastroDimeLivroInventario
                .txtMesAno.Text = txtMesAno.Text
                .txtCodigo.Text = txtCodigo.Text
                .txtNumeroInscricao.Text = txtNumeroInscricao.Text
                .txtNomeContribuinte.Text = txtNomeContribuinte.Text
                .tcGrupo80.SelectedIndex = 0
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' VerificarParametros gates everything. GerarArquivo runs whether or not the regime save
    ''' succeeded, because AtualizarIdentificacaoRegimeEspecial reports its errors itself and
    ''' returns nothing.
    ''' </summary>
    Private Sub btGerar_Click(sender As Object, e As EventArgs) Handles btGerar.Click
        If Not VerificarParametros() Then Exit Sub
        Call AtualizarIdentificacaoRegimeEspecial()
        Call GerarArquivo(txtMesAno.Text)
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The INSERT ... SELECT statements of GerarArquivo give no column list, so the columns stand
    ''' in the order of their values there.
    ''' </summary>
    Function CriarTabelaEntrada(ByVal varNomeTabela As String) As Boolean
        ' The table is qualified with strBancoDados and has no IF NOT EXISTS clause, so the call
        ' returns Executar's False when the table is already there. The amount columns hold up to
        ' 13 integer digits and 2 decimals.
        Dim instrucao As String = "CREATE TABLE " & strBancoDados & "." & varNomeTabela & " ("
        instrucao &= "CFOP int, ValorContabil decimal(15,2), BaseCalculo decimal(15,2), ImpostoCreditado decimal(15,2), "
        instrucao &= "IsentasNaoTributadas decimal(15,2), Outras decimal(15,2), BaseCalculoImpostoRetido decimal(15,2), "
        instrucao &= "ImpostoRetido decimal(15,2), DiferencaAliquota decimal(15,2), BaseCalculoICMS_ST decimal(15,2), "
        instrucao &= "DataNF date, UF varchar(2), EnergiaEletrica decimal(15,2), OutrosProdutos decimal(15,2))"
        Return Executar(instrucao, True, True, 0)
    End Function

    ''' <summary>
    ''' Drops the table qualified with the same strBancoDados prefix used in CriarTabelaEntrada.
    ''' With no IF EXISTS clause, dropping a table that does not exist yields Executar's result for
    ''' a failed statement.
    ''' </summary>
    Function ExcluirTabela(ByVal varNomeTabela As String) As Boolean
        Return Executar("DROP TABLE " & strBancoDados & "." & varNomeTabela, True, True, 0)
    End Function
End Class
