' Edits one record of the `cadastro_reinf_r_2010` table and logs a matching R-2010 entry in
' `eventos_reinf` each time that record is saved. On load, the two combos are filled and the boxes
' get their defaults. Two search forms get this form plus the name of a Public method, Localizar
' or LocalizarFornecedor, and those methods load a record or a supplier into the boxes. salvar
' validates through VerificarCampos, then sends an INSERT when txtCodigoPrincipal is empty and an
' UPDATE otherwise, and then inserts or updates the event row. The bDuplicar flag links
' btDuplicar, Localizar and salvar so that a loaded record is saved as a new copy.
Imports ADODB
Imports Modulos


Public Class FrmCadastroR2010

    ''' <summary>
    ''' carregarCombos runs first so that iniciarDados clears the selection of combos that already
    ''' hold their items.
    ''' </summary>
    Private Sub FrmCadastroR2010_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        carregarCombos()

        iniciarDados()

    End Sub

    ''' <summary>
    ''' Resets the form to a blank new record. Both btNovo and the Load event use it. It also clears
    ''' bDuplicar, which ends any pending duplication.
    ''' </summary>
    Private Sub iniciarDados()

        ' Value boxes start at "0,00" with a comma decimal, the form FormatarValor expects. For
        ' example, "0,00" becomes "0.00" and parses as 0.
        txtValorBase.Text = "0,00"
        txtValorBruto.Text = "0,00"
        txtValorRetencaoNotaFiscal.Text = "0,00"
        txtValorNota.Text = "0,00"
        txtValorRetencaoServico.Text = "0,00"
        txtValorRetencaoPrincipal.Text = "0,00"
        txtNumero.Text = ""
        txtValorRetencaoSubcontratado.Text = "0,00"
        txtValorRetencaoAdicional.Text = "0,00"
        txtSerie.Text = ""
        txtObservacao.Text = ""
        txtCodigoFornecedorDestino.Text = ""
        txtDescricaoFornencedorDestino.Text = ""
        txtCNPJFornec.Text = ""
        txtMesAno.Text = ""

        ' An index of -1 leaves a combo with no selection, so VerificarCampos will demand a choice
        ' before saving.
        cboConstrucao.SelectedIndex = -1
        cboCprb.SelectedIndex = -1

        txtCodigoPrincipal.Text = ""

        bDuplicar = False
    End Sub


    Private Sub carregarCombos()

        carregarConstrucao()
        carregarCPRB()

    End Sub

    ''' <summary>
    ''' Each item starts with a one-digit code followed by " - ". salvar stores only the first
    ''' character of the selected item, and Localizar finds the item again with FindString(code
    ''' &amp; " - "). Codes therefore have to stay single digits.
    ''' </summary>
    Private Sub carregarConstrucao()

        cboConstrucao.Items.Clear()

        cboConstrucao.Items.Add(Format(0, "0") & " - Não é obra de construção civil ou não está sujeita a matrícula de obra")
        cboConstrucao.Items.Add(Format(1, "0") & " - Obra de Construção Civil - Empreitada Total")
        cboConstrucao.Items.Add(Format(2, "0") & " - Obra de Construção Civil - Empreitada Parcial")

    End Sub

    ''' <summary>
    ''' Uses the same "digit - text" layout as carregarConstrucao. salvar stores the leading digit,
    ''' 0 or 1, in the `cprb` column.
    ''' </summary>
    Private Sub carregarCPRB()

        cboCprb.Items.Clear()

        cboCprb.Items.Add(Format(0, "0") & " - Não é contribuinte da Contribuição Previdenciária sobre a Receita Bruta (CPRB) - Retenção 11%")
        cboCprb.Items.Add(Format(1, "0") & " - Contribuinte da Contribuição Previdenciária sobre a Receita Bruta (CPRB) - Retenção 3,5%")

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        excluir()
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        salvar()
    End Sub

    ''' <summary>
    ''' Deletes the loaded record by its id. An empty code box means no record is loaded, so nothing
    ''' is deleted. This method issues no statement against `eventos_reinf`.
    ''' </summary>
    Private Sub excluir()

        If txtCodigoPrincipal.Text.Length <= 0 Then

            MsgBox("É necessário informar um registro antes de excluir.", vbExclamation, "Informação requerida")

        Else

            If MsgBox("Deseja realmente excluir esse registro?", vbQuestion + vbYesNo, "Excluir registro") = vbNo Then
                Exit Sub
            End If

            Dim sSQL As String
            sSQL = "DELETE FROM `cadastro_reinf_r_2010` WHERE `id`=" & txtCodigoPrincipal.Text
            ' If Executar returns False, the method exits before the form is cleared, so the
            ' record stays on screen.
            If Not classMySQL.Executar(sSQL, True, True, 0) Then Exit Sub

            ' Limpa form
            classPrincipal.LimparForm(Me)

            MsgBox("Registro excluído com sucesso.", vbInformation + vbOKOnly, "Confirmação")

        End If

    End Sub

    ''' <summary>
    ''' Validates the boxes and writes the record. It then finds the default company and the next
    ''' event id, and inserts or updates the `eventos_reinf` row for this record and competência.
    ''' Finally it writes the id back into txtCodigoPrincipal, so the next save becomes an UPDATE.
    ''' </summary>
    Private Sub salvar()

        Dim mensagem As String = ""
        Dim sSQL As String
        Dim anoMes As Integer


        If Not VerificarCampos(mensagem) Then
            MsgBox(mensagem, vbExclamation + vbOKOnly, "Informação requerida")
        Else

            ' Turns the competência text into a year-then-month integer. For "032024", Mid(3,4)
            ' gives "2024" and Mid(1,2) gives "03", so the result is 202403. The first six
            ' characters must be digits in month-year order, or the conversion to Integer throws.
            anoMes = Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)

            ' NOVO, então, verificar se dados já existe na tabela, verificando pela NF e CNPJ prestador e competencia
            If bDuplicar = True Then
                ' This check runs only while bDuplicar is set. It blocks a copy whose CNPJ,
                ' competência, NF number and series already exist. Once the check passes, the code
                ' box is cleared so the copy is inserted as a new row.
                If VerificarDocJaExiste() = True Then
                    MsgBox("Documento já existe para este CPF e esta competência, não é possível prosseguir!", vbExclamation + vbOKOnly, "Fiscal.Net")
                    Exit Sub
                Else
                    txtCodigoPrincipal.Text = ""
                End If
            End If

            ' An empty code box means a new row. The INSERT ... SET form lets one column list
            ' serve both statement kinds.
            If txtCodigoPrincipal.Text.Trim() <> "" Then
                sSQL = "UPDATE `cadastro_reinf_r_2010` SET " & vbNewLine
            Else
                sSQL = "INSERT INTO `cadastro_reinf_r_2010` SET " & vbNewLine
            End If

            ' Takes the first character of the selected item. "1 - Obra de Construção Civil -
            ' Empreitada Total" becomes 1.
            sSQL &= "`construcao_civil`=" & Strings.Left(CStr(cboConstrucao.SelectedItem), 1) & "," & vbNewLine
            sSQL &= "`cprb`=" & Strings.Left(CStr(cboCprb.SelectedItem), 1) & ", " & vbNewLine

            ' An empty value box leaves its column out of the statement, so an UPDATE keeps the
            ' stored value. FormatarValor turns "1.234,56" into 1234.56.
            If txtValorBase.Text.Length > 0 Then
                sSQL &= "`valor_base`=" & FormatarValor(txtValorBase.Text) & ", " & vbNewLine
            End If

            If txtValorBruto.Text.Length > 0 Then
                sSQL &= "`valor_bruto`=" & FormatarValor(txtValorBruto.Text) & ", " & vbNewLine
            End If

            If txtValorRetencaoNotaFiscal.Text.Length > 0 Then
                sSQL &= "`valor_retencao_nota_fiscal`=" & FormatarValor(txtValorRetencaoNotaFiscal.Text) & ", " & vbNewLine
            End If

            If txtValorRetencaoServico.Text.Length > 0 Then
                sSQL &= "`valor_retencao_servico`=" & FormatarValor(txtValorRetencaoServico.Text) & ", " & vbNewLine
            End If

            If txtValorRetencaoPrincipal.Text.Length > 0 Then
                sSQL &= "`valor_retencao_principal`=" & FormatarValor(txtValorRetencaoPrincipal.Text) & ", " & vbNewLine
            End If

            If txtValorRetencaoSubcontratado.Text.Length > 0 Then
                sSQL &= "`valor_retencao_subcontratado`=" & FormatarValor(txtValorRetencaoSubcontratado.Text) & ", " & vbNewLine
            End If

            If txtValorRetencaoAdicional.Text.Length > 0 Then
                ' The txtValorRetencaoAdicional box maps to the `valor_retencao_efetuada` column.
                ' Localizar reads that column back into the same box.
                sSQL &= "`valor_retencao_efetuada`=" & FormatarValor(txtValorRetencaoAdicional.Text) & ", " & vbNewLine
            End If

            If txtValorNota.Text.Length > 0 Then
                sSQL &= "`valor_nf`=" & FormatarValor(txtValorNota.Text) & ", " & vbNewLine
            End If

            ' VerificarCampos has already run Long.TryParse on this text and on the supplier code,
            ' so Long.Parse does not throw here.
            sSQL &= "`numero_nf`=" & Long.Parse(txtNumero.Text) & "," & vbNewLine
            sSQL &= "`serie_nf`='" & EscaparTexto(txtSerie.Text) & "'," & vbNewLine
            sSQL &= "`observacao`='" & EscaparTexto(txtObservacao.Text) & "'," & vbNewLine
            ' The date is written as yyyy-MM-dd, whatever the display format of the picker.
            sSQL &= "`data_nf`='" & Format(txtDataNota.Value, "yyyy-MM-dd") & "'," & vbNewLine
            sSQL &= "`mes_ano`='" & EscaparTexto(txtMesAno.Text) & "'," & vbNewLine
            sSQL &= "`id_fornecedor`=" & Long.Parse(txtCodigoFornecedorDestino.Text) & "," & vbNewLine
            sSQL &= "`nome`='" & EscaparTexto(txtDescricaoFornencedorDestino.Text) & "'," & vbNewLine
            sSQL &= "`cnpj`='" & EscaparTexto(txtCNPJFornec.Text) & "'," & vbNewLine
            ' This last assignment has no trailing comma, so the optional WHERE clause can follow
            ' directly.
            sSQL &= "`ano_mes`=" & anoMes & " " & vbNewLine

            ' Goes with the UPDATE branch above. When the code is empty, no WHERE is added and the
            ' statement stays an INSERT.
            If txtCodigoPrincipal.Text.Length > 0 Then
                sSQL &= " WHERE `id`=" & txtCodigoPrincipal.Text
            End If

            ' If the record statement fails, the method stops here, and no event is logged and no
            ' success message is shown.
            If Not classMySQL.Executar(sSQL, True, True, 0) Then
                Exit Sub
            End If


            ' registra o evento no monitor de transmissão, sobretudo por conta do período de apuração que deve ser sempre o ano_mes retornado
            Dim iCount As Integer = 0
            ' iIdEvento stays 0 when no event row matches. That value sends the code to the INSERT
            ' branch below.
            Dim iIdEvento As Integer = 0
            Dim iId As Integer = 0
            Dim iIdEmpresa As Integer = 0
            Dim sStatus As String = "PendenteEnvio"
            Dim rsSelect As New Recordset

            ' For an insert, the id comes from getLastInsertID, called right after the INSERT and
            ' before any event statement runs. For an update, it is the code already in the box.
            If txtCodigoPrincipal.Text.Trim() = "" Then
                iId = getLastInsertID("cadastro_reinf_r_2010")
            Else
                iId = txtCodigoPrincipal.Text
            End If

            ' recupera a empresa default
            sSQL = "SELECT MAX(IFNULL(`id`,0)) id FROM `empresa` "
            ' The query returns the highest company id. On an empty table MAX yields NULL, reading
            ' it into an Integer throws, and the Catch sets the id to 0.
            classMySQL.Consultar(sSQL, rsSelect, True, True)
            If rsSelect.RecordCount > 0 Then
                Try
                    iIdEmpresa = rsSelect.Fields("id").Value
                Catch ex As Exception
                    iIdEmpresa = 0
                End Try
            End If
            ' rsSelect is reused for all three queries, so it is closed before each new Consultar
            ' call.
            If Not rsSelect Is Nothing Then
                rsSelect.Close()
            End If

            ' recupera o maior id de evento já registrado
            sSQL = "SELECT MAX(IFNULL(`id`,0)) id FROM `eventos_reinf` "
            ' The highest existing event id is read here and incremented later to form the new id.
            ' For example, 41 becomes 42, and an empty table gives 0 + 1 = 1.
            classMySQL.Consultar(sSQL, rsSelect, True, True)
            If rsSelect.RecordCount > 0 Then
                Try
                    iCount = rsSelect.Fields("id").Value
                Catch ex As Exception
                    iCount = 0
                End Try
            End If
            If Not rsSelect Is Nothing Then
                rsSelect.Close()
            End If

            ' verifica se o evento já consta no monitor
            sSQL = "SELECT * FROM `eventos_reinf` "
            ' An event is matched by its "R-2010" prefix, the record id and the year-month. If the
            ' competência of a saved record changes, for example from 202403 to 202404, nothing
            ' matches and a second event row is inserted.
            sSQL &= "WHERE substring(evento,1,6) = 'R-2010' "
            sSQL &= "AND identificador = '" & iId & "' "
            sSQL &= "AND info_complementar = '" & anoMes & "' "
            classMySQL.Consultar(sSQL, rsSelect, True, True)
            If rsSelect.RecordCount > 0 Then
                Try
                    iIdEvento = rsSelect.Fields("id").Value
                Catch ex As Exception
                    iIdEvento = 0
                End Try
            End If
            If Not rsSelect Is Nothing Then
                rsSelect.Close()
            End If

            ' Any exception while logging the event is caught and dropped. The record is already
            ' saved and the success message still appears.
            Try

                ' incrementa iCount que será o id do evento
                iCount += 1

                ' se já existe registro no monitor, faz apenas uma atualização dos dados
                If iIdEvento > 0 Then
                    ' atualiza o status do evento no monitor
                    sSQL = "UPDATE `eventos_reinf` SET "
                    ' An existing event only has its status set back to PendenteEnvio. Its
                    ' description, date and key stay unchanged.
                    sSQL &= "status = '" & sStatus & "' "
                    sSQL &= "WHERE id = '" & iIdEvento & "' "
                    classMySQL.Executar(sSQL, True, True, 0)
                Else
                    ' se não existe ainda, faz a inserção do novo registro
                    sSQL = "INSERT INTO `eventos_reinf` ("
                    ' The event text starts with "R-2010 - ...", which is what the
                    ' substring(evento,1,6) lookup above matches. The supplier name is appended in
                    ' upper case.
                    sSQL &= "`id`, `evento`, `status`, `data`, `id_empresa`, `identificador`, `pkey`, `info_complementar`) VALUES ("
                    sSQL &= iCount & ", "
                    sSQL &= "'R-2010 - Retenção Contribuição Previdenciária - Serviços Tomados. - " & EscaparTexto(txtDescricaoFornencedorDestino.Text.Trim().ToUpper) & "', "
                    sSQL &= "'" & sStatus & "', "
                    sSQL &= "'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', "
                    sSQL &= iIdEmpresa & ", "
                    sSQL &= "'" & iId & "', "
                    ' Each inserted event gets a new GUID as its pkey. If GetGUID fails, it
                    ' returns an empty string.
                    sSQL &= "'" & GetGUID() & "', "
                    sSQL &= "'" & anoMes & "') "
                    classMySQL.Executar(sSQL, True, True, 0)
                End If

            Catch ex As Exception

            End Try

            ' Writing the id back makes the next save an UPDATE of this row. Clearing bDuplicar
            ' ends the copy mode.
            txtCodigoPrincipal.Text = iId
            bDuplicar = False
            MsgBox("Registro salvo com sucesso.", vbInformation + vbOKOnly, "Sucesso ao salvar")

        End If

    End Sub
    ''' <summary>
    ''' Backslashes are doubled, and single quotes are doubled too, so text can go inside a '...'
    ''' SQL literal. For example, O'Neil\ becomes O''Neil\\.
    ''' </summary>
    Private Function EscaparTexto(ByVal texto As String) As String
        Return Replace(Replace(texto, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Turns a Brazilian-style amount into an invariant decimal string. Thousands dots are removed
    ''' and the comma becomes a point, so "1.234,56" gives "1234.56". It returns Nothing when
    ''' parsing fails, and VerificarCampos treats that as non-numeric.
    ''' </summary>
    Private Function FormatarValor(ByVal texto As String) As String
        Dim valor As Decimal
        If Not Decimal.TryParse(Replace(Replace(texto, ".", ""), ",", "."), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, valor) Then
            Return Nothing
        End If
        Return valor.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Returns a new GUID as text, or an empty string if generation throws.
    ''' </summary>
    Public Function GetGUID() As String
        Dim s As String = String.Empty
        Try
            s = System.Guid.NewGuid().ToString
        Catch ex As Exception
            s = String.Empty
        End Try
        Return s
    End Function

    ''' <summary>
    ''' Runs every check instead of stopping at the first failure, so all problems reach the user in
    ''' one message. The function returns True only if no check set its name to False.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean

        VerificarCampos = True

        ' The competência is only checked for being present, not for its format. salvar's
        ' year-month conversion depends on that format.
        If txtMesAno.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = "O Campo competência é obrigátorio" & vbNewLine
        End If

        Dim numeroInteiro As Long

        If txtCodigoFornecedorDestino.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O campo fornecedor é obrigátorio" & vbNewLine
        ElseIf Not Long.TryParse(txtCodigoFornecedorDestino.Text, numeroInteiro) Then
            VerificarCampos = False
            mensagem = mensagem & "O campo fornecedor deve ser numérico" & vbNewLine
        End If

        If txtNumero.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O campo numero da NF é obrigátorio" & vbNewLine
        ElseIf Not Long.TryParse(txtNumero.Text, numeroInteiro) Then
            VerificarCampos = False
            mensagem = mensagem & "O campo numero da NF deve ser numérico" & vbNewLine
        End If

        ' One message covers all seven listed boxes, and Exit For stops after the first bad one.
        ' txtValorNota is checked on its own further down.
        For Each campo As TextBox In New TextBox() {txtValorBase, txtValorBruto, txtValorRetencaoNotaFiscal, txtValorRetencaoServico, txtValorRetencaoPrincipal, txtValorRetencaoSubcontratado, txtValorRetencaoAdicional}
            If campo.Text.Length > 0 AndAlso FormatarValor(campo.Text) Is Nothing Then
                VerificarCampos = False
                mensagem = mensagem & "Os campos de valores devem ser numéricos" & vbNewLine
                Exit For
            End If
        Next

        If cboConstrucao.SelectedIndex < 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O campo construção civil é obrigátorio" & vbNewLine
        End If

        If cboCprb.SelectedIndex < 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O campo CPRB é obrigátorio" & vbNewLine
        End If

        If txtSerie.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O campo série da NF é obrigátorio" & vbNewLine
        End If

        ' The nota value is required and must be non-zero. The default "0,00" from iniciarDados
        ' fails here, so the user has to enter an amount.
        If txtValorNota.Text.Length <= 0 Then
            VerificarCampos = False
            mensagem = mensagem & "O campo valor da NF é obrigátorio" & vbNewLine
        ElseIf FormatarValor(txtValorNota.Text) Is Nothing Then
            VerificarCampos = False
            mensagem = mensagem & "O campo valor da NF deve ser numérico" & vbNewLine
        Else
            If CDbl(txtValorNota.Text) = 0 Then
                VerificarCampos = False
                mensagem = mensagem & "O campo valor da NF não pode ser 0(zero)." & vbNewLine
            End If
        End If

    End Function
    Private Sub btPesquisaFornecedorDestino_Click(sender As Object, e As EventArgs) Handles btPesquisaFornecedorDestino.Click
        PesquisaFornecedor()
    End Sub

    ''' <summary>
    ''' Opens the supplier search on the `fornecedor` table in the strBD_Almox database, filtered by
    ''' "fornecedor=1". The method name given here must match the Public LocalizarFornecedor below.
    ''' </summary>
    Private Sub PesquisaFornecedor()

        Dim p As New Apoio.UI.frmPesquisaSimples

        p.p1FormOrigem = Me
        p.p2MetodoOrigem = "LocalizarFornecedor"
        p.p3Tabela = classPrincipal.strBD_Almox & ".`fornecedor`"
        p.p4CriterioOpcional = "fornecedor=1"
        p.p5OrdemListagem = "`id`"
        p.p6Colunas = modVariavelPesq.p6Fornec
        p.p7ColunasLista = modVariavelPesq.p7Fornec
        p.p8ColunasFiltro = modVariavelPesq.p8Fornec

        p.p9RetornarResultado = True

        p.Show(Me)

    End Sub

    Private Sub btLimpaFornecedorDestino_Click(sender As Object, e As EventArgs) Handles btLimpaFornecedorDestino.Click
        txtCodigoFornecedorDestino.Text = ""
        txtDescricaoFornencedorDestino.Text = ""
        txtCNPJFornec.Text = ""
    End Sub

    ''' <summary>
    ''' Fills the supplier code, name and CNPJ only when a `fornecedor` row exists for the id. If no
    ''' row matches, the boxes keep their previous text.
    ''' </summary>
    Public Sub LocalizarFornecedor(ByVal id As Double)
        Dim sSQL As String
        Dim rs As New Recordset

        sSQL = "Select * FROM " & classPrincipal.strBD_Almox & ".`fornecedor`  WHERE id = " & id & " "
        If classMySQL.Consultar(sSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtCodigoFornecedorDestino.Text = id
                txtDescricaoFornencedorDestino.Text = rs.Fields("nome").Value.ToString
                txtCNPJFornec.Text = rs.Fields("cnpj").Value.ToString

            End If
            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' LimparForm runs first and iniciarDados then puts back the "0,00" defaults, cleared combos
    ''' and a false bDuplicar.
    ''' </summary>
    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        classPrincipal.LimparForm(Me)
        iniciarDados()
    End Sub

    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        PesquisaSimples()
    End Sub

    ''' <summary>
    ''' Opens the record search, which calls back Localizar by the name set below. btPesquisar and
    ''' btDuplicar both use it, and bDuplicar decides how the chosen record loads.
    ''' </summary>
    Private Sub PesquisaSimples()

        Dim f As New Apoio.UI.frmPesquisaSimples

        f.p1FormOrigem = Me

        f.p2MetodoOrigem = "Localizar"
        f.p3Tabela = "cadastro_reinf_r_2010"
        f.p5OrdemListagem = "`id`"
        f.p6Colunas = modVariavelPesq.r2010PesqP6
        f.p7ColunasLista = modVariavelPesq.r2010PesqP7
        f.p8ColunasFiltro = modVariavelPesq.r2010PesqP8

        f.Show(Me)

    End Sub

    ''' <summary>
    ''' Loads a saved record into the form by id. Supplier name and CNPJ come from the current
    ''' `fornecedor` row through LocalizarFornecedor, not from the `nome` and `cnpj` columns of the
    ''' record.
    ''' </summary>
    Public Sub Localizar(id As Double)

        Dim sSQL As String
        Dim rs As New Recordset

        ' Limpa campos do form
        classPrincipal.LimparForm(Me)

        sSQL = "SELECT * "
        sSQL &= "FROM `cadastro_reinf_r_2010` "
        sSQL &= "WHERE `id` = " & id & " "

        If classMySQL.Consultar(sSQL, rs, True, True) Then
            ' During duplication the code box stays empty, so salvar inserts a new row. Otherwise
            ' it holds the record id, and both assignments below write the same value.
            If rs.RecordCount > 0 Then

                ' Cod. registro
                If bDuplicar = False Then
                    txtCodigoPrincipal.Text = id
                Else
                    txtCodigoPrincipal.Text = ""
                End If

                If bDuplicar = False Then
                    txtCodigoPrincipal.Text = rs.Fields("id").Value
                End If

                ' FindString returns -1 when no item starts with the stored code and " - ". The
                ' combo is then left empty, and validation asks for it again.
                cboConstrucao.SelectedIndex = cboConstrucao.FindString(Format(rs.Fields("construcao_civil").Value, "0") & " - ")
                cboCprb.SelectedIndex = cboCprb.FindString(Format(rs.Fields("cprb").Value, "0") & " - ")

                txtMesAno.Text = rs.Fields("mes_ano").Value

                LocalizarFornecedor(rs.Fields("id_fornecedor").Value)

                ' A NULL amount shows as "0,00". Other amounts are formatted with "Standard", and
                ' FormatarValor later parses them back.
                If Not IsDBNull(rs.Fields("valor_base").Value) Then
                    txtValorBase.Text = Format(rs.Fields("valor_base").Value, "Standard")
                Else
                    txtValorBase.Text = "0,00"
                End If

                If Not IsDBNull(rs.Fields("valor_bruto").Value) Then
                    txtValorBruto.Text = Format(rs.Fields("valor_bruto").Value, "Standard")
                Else
                    txtValorBruto.Text = "0,00"
                End If

                If Not IsDBNull(rs.Fields("valor_retencao_nota_fiscal").Value) Then
                    txtValorRetencaoNotaFiscal.Text = Format(rs.Fields("valor_retencao_nota_fiscal").Value, "Standard")
                Else
                    txtValorRetencaoNotaFiscal.Text = "0,00"
                End If

                If Not IsDBNull(rs.Fields("valor_retencao_servico").Value) Then
                    txtValorRetencaoServico.Text = Format(rs.Fields("valor_retencao_servico").Value, "Standard")
                Else
                    txtValorRetencaoServico.Text = "0,00"
                End If

                If Not IsDBNull(rs.Fields("valor_retencao_principal").Value) Then
                    txtValorRetencaoPrincipal.Text = Format(rs.Fields("valor_retencao_principal").Value, "Standard")
                Else
                    txtValorRetencaoPrincipal.Text = "0,00"
                End If

                If Not IsDBNull(rs.Fields("valor_retencao_subcontratado").Value) Then
                    txtValorRetencaoSubcontratado.Text = Format(rs.Fields("valor_retencao_subcontratado").Value, "Standard")
                Else
                    txtValorRetencaoSubcontratado.Text = "0,00"
                End If

                If Not IsDBNull(rs.Fields("valor_retencao_efetuada").Value) Then
                    txtValorRetencaoAdicional.Text = Format(rs.Fields("valor_retencao_efetuada").Value, "Standard")
                Else
                    txtValorRetencaoAdicional.Text = "0,00"
                End If

                If Not IsDBNull(rs.Fields("valor_nf").Value) Then
                    txtValorNota.Text = Format(rs.Fields("valor_nf").Value, "Standard")
                Else
                    txtValorNota.Text = "0,00"
                End If

                txtNumero.Text = rs.Fields("numero_nf").Value
                txtSerie.Text = rs.Fields("serie_nf").Value
                txtObservacao.Text = rs.Fields("observacao").Value
                txtDataNota.Value = Format(rs.Fields("data_nf").Value, "dd/MM/yyyy")

            End If
            rs.Close()
        End If

    End Sub

    ''' <summary>
    ''' These KeyPress handlers pass each keystroke to classPrincipal helpers. VerificarCampos still
    ''' re-checks the text at save time.
    ''' </summary>
    Private Sub txtNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtNumero, False)
    End Sub

    Private Sub txtCodigoFornecedorDestino_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoFornecedorDestino.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCodigoFornecedorDestino, False)
    End Sub

    Private Sub txtValorNota_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorNota.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtValorNota, False)
    End Sub

    Private Sub txtValorBruto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorBruto.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtValorBruto, False)
    End Sub

    Private Sub txtValorRetencaoServico_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorRetencaoServico.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtValorRetencaoServico, False)
    End Sub

    Private Sub txtValorRetencaoPrincipal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorRetencaoPrincipal.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtValorRetencaoPrincipal, False)
    End Sub

    Private Sub txtValorRetencaoNotaFiscal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorRetencaoNotaFiscal.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtValorRetencaoNotaFiscal, False)
    End Sub

    Private Sub txtValorBase_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorBase.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtValorBase, False)
    End Sub

    Private Sub txtValorRetencaoSubcontratado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorRetencaoSubcontratado.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtValorRetencaoSubcontratado, False)
    End Sub

    Private Sub txtValorRetencaoAdicional_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorRetencaoAdicional.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtValorRetencaoAdicional, False)
    End Sub

    Private Sub txtCodigoFornecedorDestino_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoFornecedorDestino.KeyDown
        ' Enter on a non-empty supplier code looks up the supplier directly. SuppressKeyPress
        ' keeps the Enter key from being passed on to the text box.
        If txtCodigoFornecedorDestino.Text <> "" And e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            LocalizarFornecedor(txtCodigoFornecedorDestino.Text)
        End If
    End Sub

    ''' <summary>
    ''' Set by btDuplicar and read by Localizar and salvar. It is cleared by iniciarDados and after
    ''' a successful save.
    ''' </summary>
    Private bDuplicar As Boolean = False

    Private Sub btDuplicar_Click(sender As Object, e As EventArgs) Handles btDuplicar.Click

        ' The flag stays set until the copy is saved or iniciarDados runs again. Until then, salvar
        ' treats the loaded record as a copy.
        bDuplicar = True
        ' The record picked in the search is loaded by Localizar with the flag already set, so its
        ' code box stays empty.
        PesquisaSimples()

    End Sub

    ''' <summary>
    ''' Reports whether a row already exists with the same CNPJ, year-month, NF number and series.
    ''' It returns False when the query call returns False or when an exception is thrown, so salvar
    ''' then goes on.
    ''' </summary>
    Private Function VerificarDocJaExiste() As Boolean

        ' Assigning Nothing to a Boolean gives False. That is the result whenever the If block
        ' below does not run.
        VerificarDocJaExiste = Nothing

        Try

            Dim rs As New Recordset
            Dim sSQL As String
            Dim anoMes As Integer

            ' Must derive the year-month exactly as salvar does, so that it matches the stored
            ' `ano_mes` values.
            anoMes = Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)

            sSQL = "SELECT * " & vbNewLine
            sSQL &= "FROM `cadastro_reinf_r_2010` " & vbNewLine
            sSQL &= "WHERE `cnpj` = '" & EscaparTexto(txtCNPJFornec.Text) & "' " & vbNewLine
            sSQL &= "AND `ano_mes` = '" & anoMes & "' " & vbNewLine
            sSQL &= "AND `numero_nf` = '" & EscaparTexto(txtNumero.Text) & "' " & vbNewLine
            sSQL &= "AND `serie_nf` = '" & EscaparTexto(txtSerie.Text) & "'" & vbNewLine

            If classMySQL.Consultar(sSQL, rs, True, True) Then
                If rs.RecordCount > 0 Then
                    VerificarDocJaExiste = True
                    rs.Close()
                    Exit Function
                Else
                    VerificarDocJaExiste = False
                    rs.Close()
                    Exit Function
                End If
            End If

        Catch ex As Exception

            VerificarDocJaExiste = False

        End Try

    End Function

End Class
