' Windows form for maintaining rows of the `retencao_recebimento` table. It loads one row by id,
' saves it as an INSERT or UPDATE, and deletes it. Each successful save also adds or refreshes a
' pending R-4080 row in `eventos_reinf`. Lookups open a shared search form that is given this form
' and the name of a public method; Localizar fills every field and calls
' LocalizarNaturezaRendimento for the income-nature fields. Saving and deleting first check the
' period against `fechamento_competencia` through VerificarFechCompetencia. SQL is built by string
' concatenation, with NumeroSQL and TextoSQL shaping the numeric and text values.
Imports ADODB
Imports Modulos
Imports Modulos.classPrincipal
Imports Modulos.classMascaras
Imports Modulos.classMySQL
Imports ModPrincipal
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports System.Drawing.Printing
Imports System.Globalization

Public Class FrmcadastroR4080
    ''' <summary>
    ''' Holds the last code from VerificarFechCompetencia (1 open, 2 closed, 3 query error). salvar
    ''' and excluir overwrite it before they branch on it.
    ''' </summary>
    Private strRetornoComp As Integer = 0
    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
    Private Sub FrmcadastroR4080_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarTipoProcesso()
        iniciarCamposValores()
    End Sub
    ''' <summary>
    ''' Resets the six money boxes to "0,00" so they are never empty after load, Novo or delete.
    ''' VerificarCampos still rejects zero in the three main amounts, so the user must type real
    ''' values.
    ''' </summary>
    Private Sub iniciarCamposValores()
        txtValorBruto.Text = "0,00"
        txtValorBase.Text = "0,00"
        txtValorImposto.Text = "0,00"
        txtValorBaseSusp.Text = "0,00"
        txtValorRetencaoSusp.Text = "0,00"
        txtValorDepositoSusp.Text = "0,00"
    End Sub
    ''' <summary>
    ''' Each item begins with its numeric code and " - ". Localizar finds items through that prefix
    ''' and salvar reads back the first character, so the format must stay as it is.
    ''' </summary>
    Private Sub carregarTipoProcesso()
        Me.cboTipoProcesso.Items.Clear()
        Me.cboTipoProcesso.Items.Add(Format(1, "0") + " - Administrativo")
        Me.cboTipoProcesso.Items.Add(Format(2, "0") + " - Judicial")
    End Sub
    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        LimparForm(Me)
        iniciarCamposValores()
    End Sub
    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        salvar()
    End Sub
    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        excluir()
    End Sub
    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        PesquisaSimples()
    End Sub
    Private Sub btPesqNaturezaRendimento_Click(sender As Object, e As EventArgs) Handles btPesqNaturezaRendimento.Click
        PesquisaSimplesNaturezaRendimento()
    End Sub
    ''' <summary>
    ''' Clears only the four income-nature fields; the rest of the form is kept.
    ''' </summary>
    Private Sub btLimparNaturezaRendimento_Click(sender As Object, e As EventArgs) Handles btLimparNaturezaRendimento.Click
        Me.txtCodigoNaturezaRedimento.Text = ""
        Me.txtDescNaturezaRendimento.Text = ""
        Me.txtPeriodo.Text = ""
        Me.txtCodigoReceita.Text = ""
    End Sub
    Private Sub PesquisaSimplesNaturezaRendimento()
        Dim P As New Apoio.UI.frmPesquisaSimples
        P.p1FormOrigem = Me
        ' The method is named as text, so this string must match the public
        ' LocalizarNaturezaRendimento exactly, including its single numeric parameter.
        P.p2MetodoOrigem = "LocalizarNaturezaRendimento"
        P.p3Tabela = "natureza_rendimento_4080"
        P.p5OrdemListagem = "`codigo`"
        P.p6Colunas = natRendR4080PesqP6
        P.p7ColunasLista = natRendR4080PesqP7
        P.p8ColunasFiltro = natRendR4080PesqP8
        P.Show(Me)
    End Sub
    ''' <summary>
    ''' Clears the four fields first, so an unknown code leaves them empty rather than showing stale
    ''' data from an earlier lookup.
    ''' </summary>
    Public Sub LocalizarNaturezaRendimento(id As Double)
        Dim Select_Principal As String = "SELECT * FROM `natureza_rendimento_4080` WHERE `codigo`=" & id
        Dim rsPrincipal As New Recordset
        Me.txtCodigoNaturezaRedimento.Text = ""
        Me.txtDescNaturezaRendimento.Text = ""
        Me.txtPeriodo.Text = ""
        Me.txtCodigoReceita.Text = ""
        If Consultar(Select_Principal, rsPrincipal, True, True) Then
            If rsPrincipal.RecordCount > 0 Then
                Me.txtCodigoNaturezaRedimento.Text = rsPrincipal.Fields("codigo").Value
                Me.txtDescNaturezaRendimento.Text = rsPrincipal.Fields("descricao").Value
                Me.txtPeriodo.Text = rsPrincipal.Fields("periodo").Value
                Me.txtCodigoReceita.Text = rsPrincipal.Fields("cod_receita").Value
            End If
            rsPrincipal.Close()
        End If
    End Sub
    Private Sub PesquisaSimples()
        Dim P As New Apoio.UI.frmPesquisaSimples
        P.p1FormOrigem = Me
        P.p2MetodoOrigem = "Localizar"
        P.p3Tabela = "retencao_recebimento"
        P.p5OrdemListagem = "`id`"
        P.p6Colunas = retRecebimentoPesqP6
        P.p7ColunasLista = retRecebimentoPesqP7
        P.p8ColunasFiltro = retRecebimentoPesqP8
        P.Show(Me)
    End Sub
    ''' <summary>
    ''' LimparForm runs before the query, so an id with no row leaves a blank form.
    ''' </summary>
    Public Sub Localizar(id As Double)
        Dim Select_Principal As String
        Dim rsPrincipal As New Recordset
        LimparForm(Me)
        Select_Principal = "SELECT * FROM `retencao_recebimento` WHERE `id` = " & id & " "
        If Consultar(Select_Principal, rsPrincipal, True, True) Then
            If rsPrincipal.RecordCount > 0 Then
                ' ano_mes is stored as YYYYMM and shown as MM/YYYY; for example, 202403 becomes
                ' "03/2024".
                Dim competencia As String = Mid(rsPrincipal.Fields("ano_mes").Value, 5, 2) + "/" + Mid(rsPrincipal.Fields("ano_mes").Value, 1, 4)
                txtMesAno.Text = competencia
                txtCodigoPrincipal.Text = id
                txtCNPJ.Text = rsPrincipal.Fields("cnpjFont").Value
                LocalizarNaturezaRendimento(rsPrincipal.Fields("natRend").Value)
                txtObseervacao.Text = rsPrincipal.Fields("observ").Value
                dtpRecebimento.Value = rsPrincipal.Fields("dtFG").Value
                ' The "Standard" format gives two decimals with group separators in the current
                ' culture, which matches the "0,00" defaults.
                txtValorBruto.Text = Format(rsPrincipal.Fields("vlrBruto").Value, "Standard")
                txtValorBase.Text = Format(rsPrincipal.Fields("vlrBaseIR").Value, "Standard")
                txtValorImposto.Text = Format(rsPrincipal.Fields("vlrIR").Value, "Standard")
                ' tpProcRet may be NULL when no process type was saved; in that case the combo is
                ' left unselected.
                If Not IsDBNull(rsPrincipal.Fields("tpProcRet").Value) Then
                    Dim tipoProcesso As Integer = CInt(rsPrincipal.Fields("tpProcRet").Value)
                    ' FindString with "1 - " or "2 - " selects the matching item; an unknown code
                    ' gives -1, which clears the selection.
                    Me.cboTipoProcesso.SelectedIndex = Me.cboTipoProcesso.FindString(Format(tipoProcesso, "0") + " - ")
                End If
                txtNumeroProcesso.Text = rsPrincipal.Fields("nrProcRet").Value
                txtCodigoSuspensao.Text = rsPrincipal.Fields("codSusp").Value
                txtValorBaseSusp.Text = Format(rsPrincipal.Fields("vlrBaseSuspIR").Value, "Standard")
                txtValorRetencaoSusp.Text = Format(rsPrincipal.Fields("vlrNIR").Value, "Standard")
                txtValorDepositoSusp.Text = Format(rsPrincipal.Fields("vlrDepIR").Value, "Standard")
            End If
            rsPrincipal.Close()
        End If
    End Sub
    ''' <summary>
    ''' Checks the two CNPJ check digits with the modulus-11 rule. Input must be at least 14 digits
    ''' already stripped of punctuation by DesFormatar; characters past the 14th are ignored.
    ''' </summary>
    Private Function efetivaValidacao(ByVal cnpj As String) As Boolean
        Dim mult(13) As Integer
        Dim soma As Integer
        Dim dig13, dig14 As Integer

        ' Expects 14 digits after DesFormatar. Shorter text or a position that is not a digit is
        ' treated as an invalid tax id.
        If cnpj.Length < mult.Length Then Return False
        ' Loads the 14 characters into mult as single digits and returns False at the first
        ' non-digit.
        For nCount = 0 To mult.Length - 1
            If Not Integer.TryParse(cnpj.Substring(nCount, 1), mult(nCount)) Then Return False
        Next

        ' First check digit: weights 5,4,3,2,9,8,7,6,5,4,3,2 over the first 12 digits. For
        ' 11222333000181, the sum is 102.
        soma = mult(0) * 5 + mult(1) * 4 + mult(2) * 3 + mult(3) * 2 + _
            mult(4) * 9 + mult(5) * 8 + mult(6) * 7 + mult(7) * 6 + _
            mult(8) * 5 + mult(9) * 4 + mult(10) * 3 + mult(11) * 2

        ' Remainder of soma divided by 11; for 102 this gives 102 - 99 = 3.
        soma = soma - (11 * (Int(soma / 11)))

        ' A remainder of 0 or 1 gives digit 0; otherwise the digit is 11 minus the remainder. For
        ' 3 this gives 8, which matches the 13th digit of the example.
        If soma = 0 Or soma = 1 Then
            dig13 = 0
        Else
            dig13 = 11 - soma
        End If

        If dig13 = mult(12) Then

            ' Second check digit: weights 6,5,4,3,2,9,8,7,6,5,4,3,2 over 13 digits, including the
            ' first check digit. In the example the sum is 120, the remainder is 10 and the digit
            ' is 1, so the example is valid.
            soma = mult(0) * 6 + mult(1) * 5 + mult(2) * 4 + mult(3) * 3 + _
                mult(4) * 2 + mult(5) * 9 + mult(6) * 8 + mult(7) * 7 + _
                mult(8) * 6 + mult(9) * 5 + mult(10) * 4 + mult(11) * 3 + _
                mult(12) * 2

            soma = soma - (11 * (Int(soma / 11)))

            If soma = 0 Or soma = 1 Then
                dig14 = 0
            Else
                dig14 = 11 - soma
            End If

            If dig14 = mult(13) Then
                efetivaValidacao = True
            Else
                efetivaValidacao = False
            End If

        Else
            efetivaValidacao = False
        End If

    End Function
    ''' <summary>
    ''' Parses text in the current culture and writes it with a '.' decimal separator for SQL. Under
    ''' pt-BR, "1.234,56" becomes "1234.56". Text that does not parse becomes "0".
    ''' </summary>
    Private Function NumeroSQL(ByVal texto As String) As String
        Dim valor As Double
        If Double.TryParse(texto, NumberStyles.Number, CultureInfo.CurrentCulture, valor) Then
            Return valor.ToString(CultureInfo.InvariantCulture)
        End If
        Return "0"
    End Function
    ''' <summary>
    ''' Doubles backslashes and single quotes so the value fits inside a quoted MySQL literal;
    ''' d'agua becomes d''agua.
    ''' </summary>
    Private Function TextoSQL(ByVal texto As String) As String
        Return Replace(Replace(texto, "\", "\\"), "'", "''")
    End Function
    ''' <summary>
    ''' Order: validate fields, stop if the period is closed or the check failed, write the record,
    ''' then add or refresh its pending event row. The success message shows only when the record
    ''' write succeeds.
    ''' </summary>
    Private Sub salvar()
        Dim mensagem As String = ""
        Dim instrucao_SQL As String
        Dim competencia As Integer
        Dim idInsert As Integer = 0
        If Me.txtMesAno.Text.Length > 0 Then
            ' Reads characters 3–6 as the year and 1–2 as the month. Text laid out as MMYYYY, such
            ' as 032024, joins into "202403" and converts to the integer 202403.
            competencia = Mid(txtMesAno.Text, 3, 4) + Mid(txtMesAno.Text, 1, 2)
        End If
        If Not VerificarCampos(mensagem) Then
            MsgBox(mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Return
        Else
            ' Code 3 means the query failed. VerificarFechCompetencia either already showed the
            ' error or returned without a message, so salvar exits silently.
            strRetornoComp = VerificarFechCompetencia(Me.txtMesAno.Text)
            If strRetornoComp = 2 Then
                MsgBox("Fechamento da competência já concluída, não é possível prosseguir!", MsgBoxStyle.Exclamation, "Fiscal.Net")
                Exit Sub
            ElseIf strRetornoComp = 3 Then
                Exit Sub
            End If
            ' A filled id box means editing, so the statement is an UPDATE. Otherwise MySQL's
            ' INSERT ... SET form is used, so the column list below serves both cases.
            If Not txtCodigoPrincipal.Text.Trim = "" Then
                instrucao_SQL = "UPDATE `retencao_recebimento` SET "
            Else
                instrucao_SQL = "INSERT INTO `retencao_recebimento` SET "
            End If

            ' The CNPJ is stored as bare digits; the validation has already proved there are 14
            ' digits.
            instrucao_SQL &= "`cnpjFont`='" & DesFormatar(Me.txtCNPJ.Text) & "',"
            instrucao_SQL &= "`natRend`=" & Me.txtCodigoNaturezaRedimento.Text & ","
            instrucao_SQL &= "`observ`='" & TextoSQL(Me.txtObseervacao.Text.Trim) & "',"
            instrucao_SQL &= "`dtFG`='" & Format(Me.dtpRecebimento.Value, "yyyy-MM-dd") & "',"
            instrucao_SQL &= "`vlrBruto`=" & NumeroSQL(Me.txtValorBruto.Text) & ", "
            instrucao_SQL &= "`vlrBaseIR`=" & NumeroSQL(Me.txtValorBase.Text) & ", "
            instrucao_SQL &= "`vlrIR`=" & NumeroSQL(Me.txtValorImposto.Text) & ", "
            ' tpProcRet is written only when a type is chosen, so an UPDATE without a selection
            ' keeps the stored value.
            If Me.cboTipoProcesso.Text.Length > 0 Then
                instrucao_SQL &= "`tpProcRet`=" & Strings.Left(Me.cboTipoProcesso.SelectedItem, 1) & ","
            End If
            instrucao_SQL &= "`nrProcRet`='" & TextoSQL(Me.txtNumeroProcesso.Text.Trim) & "',"
            instrucao_SQL &= "`codSusp`='" & TextoSQL(Me.txtCodigoSuspensao.Text.Trim) & "',"
            ' An empty suspension box is saved as 0 rather than left out.
            If Me.txtValorBaseSusp.Text.Length > 0 Then
                instrucao_SQL &= "`vlrBaseSuspIR`=" & NumeroSQL(Me.txtValorBaseSusp.Text) & ", "
            Else
                instrucao_SQL &= "`vlrBaseSuspIR`=0, "
            End If
            If Me.txtValorRetencaoSusp.Text.Length > 0 Then
                instrucao_SQL &= "`vlrNIR`=" & NumeroSQL(Me.txtValorRetencaoSusp.Text) & ", "
            Else
                instrucao_SQL &= "`vlrNIR`=0, "
            End If
            If Me.txtValorDepositoSusp.Text.Length > 0 Then
                instrucao_SQL &= "`vlrDepIR`=" & NumeroSQL(Me.txtValorDepositoSusp.Text) & ", "
            Else
                instrucao_SQL &= "`vlrDepIR`=0, "
            End If
            instrucao_SQL &= "`ano_mes`=" & competencia & " "

            ' The WHERE clause is added only for UPDATE, matching the choice made above.
            If Me.txtCodigoPrincipal.Text.Length > 0 Then
                instrucao_SQL &= " WHERE `id`=" & Me.txtCodigoPrincipal.Text
            End If

            If Not classMySQL.Executar(instrucao_SQL, True, True, 0) Then
                Exit Sub
            Else
                ' A new row takes its id from getLastInsertID; an edited row keeps the id already
                ' on screen.
                If Me.txtCodigoPrincipal.Text.Trim = "" Then
                    idInsert = ModPrincipal.getLastInsertID("retencao_recebimento")
                Else
                    idInsert = CInt(Me.txtCodigoPrincipal.Text)
                End If
                Dim id_empresa As Integer = 0
                Dim id_eventos_reinf As Integer = 0
                Dim id_evento_reinf As Integer = 0
                Dim status As String = "PendenteEnvio"
                Dim chave As String = String.Empty
                Dim rs As New Recordset
                ' MAX(IFNULL(`id`,0)) is NULL on an empty table. CInt then throws, and the Catch
                ' turns that into 0.
                chave = "SELECT MAX(IFNULL(`id`,0)) id FROM `empresa` "
                Consultar(chave, rs, True, True)
                If rs.RecordCount > 0 Then
                    Try
                        id_empresa = CInt(rs.Fields("id").Value)
                    Catch ex As Exception
                        id_empresa = 0
                    End Try
                End If
                If Not rs Is Nothing Then rs.Close()
                ' Highest event id so far; the new event gets this value plus one, so on an empty
                ' table the first event is id 1.
                chave = "SELECT MAX(IFNULL(`id`,0)) id FROM `eventos_reinf` "
                Consultar(chave, rs, True, True)
                If rs.RecordCount > 0 Then
                    Try
                        id_eventos_reinf = CInt(rs.Fields("id").Value)
                    Catch ex As Exception
                        id_eventos_reinf = 0
                    End Try
                End If
                If Not rs Is Nothing Then rs.Close()
                ' Looks for a pending R-4080 event with the same record id and period. Re-saving
                ' while it is still pending reuses that row instead of adding a second one.
                chave = "SELECT * FROM `eventos_reinf` "
                chave &= "WHERE substring(evento,1,6) = 'R-4080' "
                chave &= "AND identificador = '" & idInsert & "' "
                chave &= "AND info_complementar = '" & competencia & "' "
                chave &= "AND status = '" & status & "' "
                Consultar(chave, rs, True, True)
                If rs.RecordCount > 0 Then
                    Try
                        id_evento_reinf = CInt(rs.Fields("id").Value)
                    Catch ex As Exception
                        id_evento_reinf = 0
                    End Try
                End If
                If Not rs Is Nothing Then rs.Close()
                ' Any exception in the event step is caught and discarded, so the record save
                ' still ends with the success message.
                Try
                    id_eventos_reinf += 1
                    ' An existing pending event only has its status set again; otherwise a new
                    ' event row is inserted.
                    If id_evento_reinf > 0 Then
                        instrucao_SQL = "UPDATE `eventos_reinf` SET "
                        instrucao_SQL &= "status = '" & status & "' "
                        instrucao_SQL &= "WHERE id = '" & id_evento_reinf & "' "
                        classMySQL.Executar(instrucao_SQL, True, True, 0)
                    Else
                        ' The new event stores the record id in identificador and the YYYYMM
                        ' period in info_complementar, which are the same keys the lookup above
                        ' filters on. It also stores a fresh GUID in pkey and the current time in
                        ' `data`.
                        instrucao_SQL = "INSERT INTO `eventos_reinf` ("
                        instrucao_SQL &= "`id`, `evento`, `status`, `data`, `id_empresa`, `identificador`, `pkey`, `info_complementar`) VALUES ("
                        instrucao_SQL &= id_eventos_reinf & ", "
                        instrucao_SQL &= "'R-4080 - Retenção no Recebimento. - Processo: " & TextoSQL(Me.txtNumeroProcesso.Text.Trim) & "',"
                        instrucao_SQL &= "'" & status & "', "
                        instrucao_SQL &= "'" & Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss") & "', "
                        instrucao_SQL &= id_empresa & ", "
                        instrucao_SQL &= "'" & idInsert & "', "
                        instrucao_SQL &= "'" & GetGUID() & "', "
                        instrucao_SQL &= "'" & competencia & "') "
                        classMySQL.Executar(instrucao_SQL, True, True, 0)
                    End If
                Catch ex As Exception
                End Try
                ' Putting the id on screen makes the next save an UPDATE of the same row.
                Me.txtCodigoPrincipal.Text = idInsert
            End If
            MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")
            Return
        End If
    End Sub
    ''' <summary>
    ''' Returns a new GUID in its standard text form, or an empty string if creating it throws.
    ''' </summary>
    Function GetGUID() As String
        Dim guidStr As String = String.Empty
        Try
            Dim novoGuid As Guid = Guid.NewGuid()
            guidStr = novoGuid.ToString()
        Catch ex As Exception
            guidStr = String.Empty
        End Try
        GetGUID = guidStr
    End Function
    ''' <summary>
    ''' Runs every check and does not stop at the first failure, so the message collects one line
    ''' per problem. The result is False if any check failed.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        VerificarCampos = True
        If Not Me.txtMesAno.Text.Length > 0 Then
            VerificarCampos = False
            mensagem &= "O campo mês/ano é obrigátorio" & vbCrLf
        End If
        If Not Me.txtCNPJ.Text.Length > 0 Then
            VerificarCampos = False
            mensagem &= "O campo CNPJ é obrigátorio" & vbCrLf
        Else
            Dim cnpjN As Boolean = efetivaValidacao(DesFormatar(Me.txtCNPJ.Text))
            If Not cnpjN Then
                VerificarCampos = False
                mensagem &= "Número CNPJ inválido !" & vbCrLf
            End If
        End If
        If Not Me.txtCodigoNaturezaRedimento.Text.Length > 0 Then
            VerificarCampos = False
            mensagem &= "O campo natureza do rendimento é obrigátorio" & vbCrLf
        End If
        If Not Me.txtValorBruto.Text.Length > 0 Then
            VerificarCampos = False
            mensagem &= "O campo valor bruto é obrigátorio" & vbCrLf
        Else
            ' CDbl follows the current culture; with a comma decimal, "0,00" is zero and is
            ' rejected.
            If CDbl(Me.txtValorBruto.Text) = 0 Then
                VerificarCampos = False
                mensagem &= "O campo valor bruto não pode ser 0,00" & vbCrLf
            End If
        End If
        If Not Me.txtValorBase.Text.Length > 0 Then
            VerificarCampos = False
            mensagem &= "O campo valor base de IR é obrigátorio" & vbCrLf
        Else
            If CDbl(Me.txtValorBase.Text) = 0 Then
                VerificarCampos = False
                mensagem &= "O campo valor base de IR não pode ser 0,00" & vbCrLf
            End If
        End If
        If Not Me.txtValorImposto.Text.Length > 0 Then
            VerificarCampos = False
            mensagem &= "O campo valor do imposto é obrigátorio" & vbCrLf
        Else
            If CDbl(Me.txtValorImposto.Text) = 0 Then
                VerificarCampos = False
                mensagem &= "O campo valor do imposto não pode ser 0,00" & vbCrLf
            End If
        End If
    End Function
    ''' <summary>
    ''' Strips mask punctuation: "11.222.333/0001-81" becomes "11222333000181". Other characters are
    ''' kept.
    ''' </summary>
    Public Function DesFormatar(texto) As String
        DesFormatar = texto.Replace("(", "").Replace(")", "").Replace(".", "").Replace("-", "").Replace("/", "").Replace(":", "").Replace(",", "")
    End Function
    ''' <summary>
    ''' Needs a loaded record and an open period, then asks for confirmation before deleting. The
    ''' form is reset only after the DELETE succeeds.
    ''' </summary>
    Private Sub excluir()
        If Not Me.txtCodigoPrincipal.Text.Length > 0 Then
            MsgBox("É necessário informar um registro antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Return
        End If
        ' The period checked is whatever txtMesAno shows, so it is the loaded record's period
        ' unless the user has edited it.
        strRetornoComp = VerificarFechCompetencia(Me.txtMesAno.Text)
        If strRetornoComp = 2 Then
            MsgBox("Fechamento da competência já concluída, não é possível prosseguir!", MsgBoxStyle.Exclamation, "Fiscal.Net")
            Exit Sub
        ElseIf strRetornoComp = 3 Then
            Exit Sub
        End If
        If MsgBox("Deseja realmente excluir esse registro?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Excluir registro") = MsgBoxResult.No Then
            Return
        End If
        Dim instrucao_SQL As String = "DELETE FROM `retencao_recebimento` WHERE `id`=" & Me.txtCodigoPrincipal.Text
        If Not classMySQL.Executar(instrucao_SQL, True, True, 0) Then
            Exit Sub
        End If
        LimparForm(Me)
        iniciarCamposValores()
        MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
    End Sub
    ''' <summary>
    ''' Each KeyPress handler passes the typed character and its own text box to a shared module
    ''' routine, integer for the code box and double for the money boxes.
    ''' </summary>
    Private Sub txtCodigoNaturezaRedimento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoNaturezaRedimento.KeyPress
        SomenteInteger(e.KeyChar, Me.txtCodigoNaturezaRedimento, False)
    End Sub
    Private Sub txtValorBruto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorBruto.KeyPress
        SomenteDouble(e.KeyChar, Me.txtValorBruto, False)
    End Sub
    Private Sub txtValorBase_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorBase.KeyPress
        SomenteDouble(e.KeyChar, Me.txtValorBase, False)
    End Sub
    Private Sub txtValorImposto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorImposto.KeyPress
        SomenteDouble(e.KeyChar, Me.txtValorImposto, False)
    End Sub
    Private Sub txtValorBaseSusp_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorBaseSusp.KeyPress
        SomenteDouble(e.KeyChar, Me.txtValorBaseSusp, False)
    End Sub
    Private Sub txtValorRetencaoSusp_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorRetencaoSusp.KeyPress
        SomenteDouble(e.KeyChar, Me.txtValorRetencaoSusp, False)
    End Sub
    Private Sub txtValorDepositoSusp_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorDepositoSusp.KeyPress
        SomenteDouble(e.KeyChar, Me.txtValorDepositoSusp, False)
    End Sub
    ''' <summary>
    ''' Returns 2 if a closed row with a non-empty closing value exists for the year and month, and
    ''' 1 if not. It returns 3 when the query fails or throws; only an exception shows a message
    ''' box.
    ''' </summary>
    Private Function VerificarFechCompetencia(ByVal strCompetencia As String) As Integer
        Try
            Dim rsCadastro As New Recordset
            Dim strSQL As String
            ' Takes the last four characters as the year and the first two as the month, so
            ' "03/2024" gives ano 2024 and mes 03.
            Dim ano As String = Strings.Right(strCompetencia, 4)
            Dim mes As String = Strings.Left(strCompetencia, 2)
            strSQL = "SELECT * "
            strSQL &= "FROM `fechamento_competencia` "
            strSQL &= "WHERE `fechado` = '1' "
            strSQL &= "AND `ano` = '" + ano & "' "
            strSQL &= "AND `mes` = '" + mes & "' "
            ' A row flagged as closed but with an empty or NULL `fechamento` does not count as
            ' closed.
            strSQL &= "AND IFNULL(`fechamento`,'') <> '' "
            If Consultar(strSQL, rsCadastro, True, True) Then
                Dim fechado As Boolean = rsCadastro.RecordCount > 0
                rsCadastro.Close()
                If fechado Then
                    Return 2
                Else
                    Return 1 'não existe fechamento de competência
                End If
            End If
            ' Reached when Consultar returns False; no message is shown for this path.
            Return 3 'erro na pesquisa
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 3 'erro na pesquisa
        End Try
    End Function
End Class
