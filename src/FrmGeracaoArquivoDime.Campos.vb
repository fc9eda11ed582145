' Lets the user fill and check the header data for a DIME declaration before the file is
' generated. On load, every option list is filled and then given a default choice. The company
' comes from a search form that calls back into Localizar by name. Localizar then reads the
' company row and, when a month/year is typed, loads that period's special-regime identification
' and values into the form and into the v046_Identificacao / v046_Identificacao2 variables.
' VerificarParametros gathers every empty or unselected required field into one message and
' returns whether generation may go on.
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.validaTexto
Imports Modulos.classMySQL
Imports Modulos.mdlHTML
Imports Modulos.Constantes
Imports Modulos.SPEDRFDPisConfins

Imports System.Data

Partial Public Class FrmGeracaoArquivoDime
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks each required input in a fixed order and appends its label to strCampo. auxCampo acts
    ''' as a flag: the first missing label goes in bare, and each later one gets ", " and a line
    ''' break in front. For example, with Código and Movimento missing, strCampo becomes "Código, "
    ''' + CRLF + "Movimento". Returns True only when no check added a label.
    ''' </summary>
    Public Function VerificarParametros() As Boolean
        Try
            Dim strCampo As String = String.Empty
            Dim auxCampo As Integer = 0

            Me.Cursor = Cursors.WaitCursor

            ' Text boxes count as missing only when exactly empty, so a box holding only spaces
            ' passes this check.
            If txtCodigo.Text = "" Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Código"
                Else
                    strCampo &= "Código"
                End If
                auxCampo = 1
            End If

            If txtNumeroInscricao.Text = "" Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Número de Inscrição"
                Else
                    strCampo &= "Número de Inscrição"
                End If
                auxCampo = 1
            End If

            If txtNomeContribuinte.Text = "" Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Nome do contribuinte"
                Else
                    strCampo &= "Nome do contribuinte"
                End If
                auxCampo = 1
            End If

            ' A SelectedIndex of -1 means nothing is chosen. CarregarCampos preselects every
            ' combo, so these checks normally trip only after LimparCampos has cleared the
            ' selections.
            If cmbTipoDeclaracao.SelectedIndex = -1 Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Tipo de Declaração"
                Else
                    strCampo &= "Tipo de Declaração"
                End If
                auxCampo = 1
            End If

            If cmbRegimeApuracao.SelectedIndex = -1 Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Regime de Apuração"
                Else
                    strCampo &= "Regime de Apuração"
                End If
                auxCampo = 1
            End If

            If cmbPorteEmpresa.SelectedIndex = -1 Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Porte da Empresa"
                Else
                    strCampo &= "Porte da Empresa"
                End If
                auxCampo = 1
            End If

            If cmbApuracaoConsolidada.SelectedIndex = -1 Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Apuração Consolidada"
                Else
                    strCampo &= "Apuração Consolidada"
                End If
                auxCampo = 1
            End If

            If cmbApuracaoCentralizada.SelectedIndex = -1 Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Apuração Centralizada"
                Else
                    strCampo &= "Apuração Centralizada"
                End If
                auxCampo = 1
            End If

            If cmbTransferenciaCreditoPeriodo.SelectedIndex = -1 Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Transferência de Créditos no Período"
                Else
                    strCampo &= "Transferência de Créditos no Período"
                End If
                auxCampo = 1
            End If

            If cmbCreditosPresumidos.SelectedIndex = -1 Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Tem Créditos Presumidos"
                Else
                    strCampo &= "Tem Créditos Presumidos"
                End If
                auxCampo = 1
            End If

            If cmbCreditosIncentivosFiscais.SelectedIndex = -1 Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Tem Créditos por Incentivos Fiscais"
                Else
                    strCampo &= "Tem Créditos por Incentivos Fiscais"
                End If
                auxCampo = 1
            End If

            If cmbMovimento.SelectedIndex = -1 Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Movimento"
                Else
                    strCampo &= "Movimento"
                End If
                auxCampo = 1
            End If

            If cmbSubstitutoTributario.SelectedIndex = -1 Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Substituto Tributário"
                Else
                    strCampo &= "Substituto Tributário"
                End If
                auxCampo = 1
            End If

            If cmbTemEscritaContabil.SelectedIndex = -1 Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Tem Escrita Contábil"
                Else
                    strCampo &= "Tem Escrita Contábil"
                End If
                auxCampo = 1
            End If

            ' Only emptiness is checked here, because the KeyPress handler below already filters
            ' what can be typed into this box.
            If txtQuantidadeTrab.Text = "" Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Quantidade de trabalhadores na atividade"
                Else
                    strCampo &= "Quantidade de trabalhadores na atividade"
                End If
                auxCampo = 1
            End If

            If txtIdentificacaoRegime.Text = "" Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "Identificação Regime/Autorização Especial"
                Else
                    strCampo &= "Identificação Regime/Autorização Especial"
                End If
                auxCampo = 1
            End If

            ' An empty value and a zero value add different labels, so the message tells the user
            ' which of the two cases applies.
            If txtValor.Text = "" Then
                If auxCampo = 1 Then
                    strCampo &= ", " & vbCrLf & "O valor da identificação Regime/Autorização Especial"
                Else
                    strCampo &= "O valor da identificação Regime/Autorização Especial"
                End If
                auxCampo = 1
            Else
                ' The text is compared with a number, so VB converts it first. Any text that
                ' converts to zero, such as "0", is rejected. Text that cannot be converted raises
                ' an exception, which the Catch below turns into a message and a False result.
                If txtValor.Text = 0.0 Then

                    If auxCampo = 1 Then
                        strCampo &= ", " & vbCrLf & "O valor da identificação Regime/Autorização Especial não pode ser 0,00"
                    Else
                        strCampo &= "O valor da identificação Regime/Autorização Especial não pode ser 0,00"
                    End If
                    auxCampo = 1

                End If
            End If


            ' Every missing label is shown in one dialog ending with a period. Focus then goes to
            ' the month/year box, whichever field was missing.
            If auxCampo = 1 Then
                Call MsgBox("Campos abaixo não foram preenchidos/ selecionados, não é possível prosseguir:" & vbCrLf & vbCrLf & strCampo & "." _
                            , vbCritical, "Fiscal.Net")
                Me.Cursor = Cursors.Default
                Me.txtMesAno.Focus()
                Return False
            End If

            Return True
        Catch ex As Exception
            ' Any exception ends as False after showing its message and resetting the wait cursor.
            Me.Cursor = Cursors.Default
            Call MsgBox(ex.Message, vbCritical, "Fiscal.Net")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Opens the company lookup; the chosen row comes back later through Localizar.
    ''' </summary>
    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        Call PesquisaSimples()
    End Sub

    ''' <summary>
    ''' Called back by the search form, using the name set in PesquisaSimples. It reads the empresa
    ''' row whose id matches and copies its id, state registration and company name into the form.
    ''' When the query succeeds but finds no row, the fields keep their current values. Only a
    ''' failed query clears them.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rs As Recordset = New Recordset()
        Try
            Dim vSql As String = "select * from empresa where id='" & id & "'"
            If classMySQL.Consultar(vSql, rs, True, True) Then
                If (rs.RecordCount > 0) Then
                    txtCodigo.Text = rs.Fields("id").Value
                    txtNumeroInscricao.Text = rs.Fields("inscricao_estadual").Value
                    txtNomeContribuinte.Text = rs.Fields("razao_social").Value

                    'Carregar dados 
                    If txtMesAno.Text.Length > 0 Then
                        Call CarregarIdentificacaoRegimeEspecial(txtMesAno.Text)
                    End If

                End If
                rs.Close()
            Else
                txtCodigo.Text = ""
                txtNumeroInscricao.Text = ""
                txtNomeContribuinte.Text = ""
            End If
        Catch ex As Exception
            ' A failure while reading the fields can leave the recordset open; it is closed here
            ' before the error is shown.
            If rs.State = ObjectStateEnum.adStateOpen Then
                rs.Close()
            End If
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Sets up the generic search form: this form is the caller, "Localizar" is the method to
    ''' invoke, and the table is empresa ordered by `id`. The column lists come from
    ''' modVariavelPesq. The form is shown modeless and owned by this one, so this method returns at
    ''' once and the selection arrives asynchronously.
    ''' </summary>
    Private Sub PesquisaSimples()

        Dim obFormPesquisa As New Apoio.UI.frmPesquisaSimples
        obFormPesquisa.p1FormOrigem = Me
        obFormPesquisa.p2MetodoOrigem = "Localizar"

        obFormPesquisa.p3Tabela = "empresa"
        obFormPesquisa.p5OrdemListagem = "`id`"
        obFormPesquisa.p6Colunas = modVariavelPesq.empresaPesqP6
        obFormPesquisa.p7ColunasLista = modVariavelPesq.empresaPesqP7
        obFormPesquisa.p8ColunasFiltro = modVariavelPesq.empresaPesqP8
        obFormPesquisa.Show(Me)

    End Sub

    ''' <summary>
    ''' Must run before CarregarCampos, which selects fixed indexes that only exist once these lists
    ''' are filled. Errors from any loader are silently ignored.
    ''' </summary>
    Private Sub CarregarCombos()
        Try
            Call CarregarTipoDeclaracao()
            Call CarregarRegimeApuracao()
            Call CarregarPorteEmpresa()
            Call CarregarApuracaoConsolidada()
            Call CarregarApuracaoCentralizada()
            Call CarregarTransferenciaCreditoPeriodo()
            Call CarregarCreditosPresumidos()
            Call CarregarCreditosIncentivosFiscais()
            Call CarregarMovimento()
            Call CarregarSubstitutoTributario()
            Call CarregarTemEscritaContabil()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each loader clears its list before adding items, so calling it again does not duplicate
    ''' entries. Format(1, "00") yields "01", so items read like "01 - Normal".
    ''' </summary>
    Private Sub CarregarTipoDeclaracao()
        Try

            cmbTipoDeclaracao.Items.Clear()

            cmbTipoDeclaracao.Items.Add(Format(1, "00") & " - Normal")
            cmbTipoDeclaracao.Items.Add(Format(2, "00") & " - Encerramento de Atividades")
            cmbTipoDeclaracao.Items.Add(Format(3, "00") & " - Enquadramento no Simples Nacional")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CarregarRegimeApuracao()
        Try

            cmbRegimeApuracao.Items.Clear()

            ' The codes here are 02 and 09, so index 0 maps to code 02 and index 1 to code 09. The
            ' index does not equal the code.
            cmbRegimeApuracao.Items.Add(Format(2, "00") & " - Normal")
            cmbRegimeApuracao.Items.Add(Format(9, "00") & " - Produtor Primário")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CarregarPorteEmpresa()
        Try

            cmbPorteEmpresa.Items.Clear()

            ' This list has a single item, so index 0 is the only possible choice.
            cmbPorteEmpresa.Items.Add(Format(1, "00") & " - Não se aplica")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CarregarApuracaoConsolidada()
        Try

            cmbApuracaoConsolidada.Items.Clear()

            ' The three codes 01 to 03 sit at indexes 0 to 2.
            cmbApuracaoConsolidada.Items.Add(Format(1, "00") & " - Não é apuração consolidada")
            cmbApuracaoConsolidada.Items.Add(Format(2, "00") & " - É estabelecimento consolidador")
            cmbApuracaoConsolidada.Items.Add(Format(3, "00") & " - É estabelecimento consolidado")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CarregarApuracaoCentralizada()
        Try

            cmbApuracaoCentralizada.Items.Clear()

            cmbApuracaoCentralizada.Items.Add(Format(1, "00") & " - Não se aplica")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CarregarTransferenciaCreditoPeriodo()
        Try

            cmbTransferenciaCreditoPeriodo.Items.Clear()

            ' Five options with codes 01 to 05 at indexes 0 to 4.
            cmbTransferenciaCreditoPeriodo.Items.Add(Format(1, "00") & " - Não apurou ou reservou nem recebeu créditos")
            cmbTransferenciaCreditoPeriodo.Items.Add(Format(2, "00") & " - Apurou ou reservou créditos")
            cmbTransferenciaCreditoPeriodo.Items.Add(Format(3, "00") & " - Recebeu créditos")
            cmbTransferenciaCreditoPeriodo.Items.Add(Format(4, "00") & " - Apurou ou reservou e recebeu créditos")
            cmbTransferenciaCreditoPeriodo.Items.Add(Format(5, "00") & " - Apuração e reserva crédito sistema cooperativo agropecuário")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CarregarCreditosPresumidos()
        Try

            cmbCreditosPresumidos.Items.Clear()

            cmbCreditosPresumidos.Items.Add(Format(1, "00") & " - Não se aplica")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CarregarCreditosIncentivosFiscais()
        Try

            cmbCreditosIncentivosFiscais.Items.Clear()

            cmbCreditosIncentivosFiscais.Items.Add(Format(1, "00") & " - Não se aplica")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CarregarMovimento()
        Try

            cmbMovimento.Items.Clear()

            ' CarregarCampos selects index 2 here, which is "03 - Com movimento".
            cmbMovimento.Items.Add(Format(1, "00") & " - Sem movimento e sem saldos")
            cmbMovimento.Items.Add(Format(2, "00") & " - Sem movimento e com saldos")
            cmbMovimento.Items.Add(Format(3, "00") & " - Com movimento")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CarregarSubstitutoTributario()
        Try

            cmbSubstitutoTributario.Items.Clear()

            ' The default index 2 set by CarregarCampos picks "03 - Substituído solidário".
            cmbSubstitutoTributario.Items.Add(Format(1, "00") & " - Sim")
            cmbSubstitutoTributario.Items.Add(Format(2, "00") & " - Não")
            cmbSubstitutoTributario.Items.Add(Format(3, "00") & " - Substituído solidário")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CarregarTemEscritaContabil()
        Try

            cmbTemEscritaContabil.Items.Clear()

            ' Index 0, "01 - Sim é o estabelecimento principal", is the default chosen in
            ' CarregarCampos.
            cmbTemEscritaContabil.Items.Add(Format(1, "00") & " - Sim é o estabelecimento principal")
            cmbTemEscritaContabil.Items.Add(Format(2, "00") & " - Não")
            cmbTemEscritaContabil.Items.Add(Format(3, "00") & " - Sim, dados informados no estabelecimento principal")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists are filled first and defaults selected second. Any exception in either step is
    ''' swallowed, so the form opens even if that setup fails.
    ''' </summary>
    Private Sub FrmGeracaoArquivoDime_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            Call CarregarCombos()

            Call CarregarCampos()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btLimpar_Click(sender As Object, e As EventArgs) Handles btLimpar.Click
        Call LimparCampos()
    End Sub

    ''' <summary>
    ''' Looks up information_schema.tables for the table name, in the given schema or in
    ''' strBancoDados when none is given. Backslashes and single quotes in the names are escaped
    ''' before they go into the SQL. Returns True when a row is found and False when none is found
    ''' or an exception occurs. When Consultar itself returns False, no Return runs, so the Object
    ''' result is Nothing.
    ''' </summary>
    Function ExisteTabela(varNomeTabela As Object, Optional varNomeBanco As Object = "") As Object
        'Essa função verifica se uma determinada tabela existe

        Dim ds As DataSet = New DataSet()
        Dim rsQuery As Recordset = New Recordset()
        Try
            Dim varSql As Object = "Select * "

            varSql += "From information_schema.tables "
            varSql += "Where 1 = 1 "
            varSql += "And table_name = '" & Replace(Replace(CStr(varNomeTabela), "\", "\\"), "'", "''") & "'"

            If varNomeBanco <> "" Then
                varSql += "And TABLE_SCHEMA = '" & Replace(Replace(CStr(varNomeBanco), "\", "\\"), "'", "''") & "' "
            Else
                varSql += "And TABLE_SCHEMA = '" + strBancoDados + "' "
            End If

            If Consultar(varSql, rsQuery, True, True) Then
                If rsQuery.RecordCount = 0 Then
                    Return False
                Else
                    Return True
                End If
            End If
        Catch ex As Exception
            Return False
        Finally
            ' Runs on every path, including the Returns inside Try, so the recordset is never left
            ' open here.
            If rsQuery.State = ObjectStateEnum.adStateOpen Then
                rsQuery.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Empties the header text boxes and deselects every combo, but leaves the list items in place.
    ''' txtQuantidadeTrab, txtValor and txtValor2 are not cleared. After this, VerificarParametros
    ''' reports every combo until the user picks again.
    ''' </summary>
    Private Sub LimparCampos()
        Try
            txtCodigo.Text = ""
            txtMesAno.Text = ""
            txtArquivo.Text = ""
            txtNumeroInscricao.Text = ""
            txtNomeContribuinte.Text = ""

            txtIdentificacaoRegime.Text = ""
            txtIdentificacaoRegime2.Text = ""

            cmbTipoDeclaracao.SelectedIndex = -1
            cmbRegimeApuracao.SelectedIndex = -1
            cmbPorteEmpresa.SelectedIndex = -1
            cmbApuracaoConsolidada.SelectedIndex = -1
            cmbApuracaoCentralizada.SelectedIndex = -1
            cmbTransferenciaCreditoPeriodo.SelectedIndex = -1
            cmbCreditosPresumidos.SelectedIndex = -1
            cmbCreditosIncentivosFiscais.SelectedIndex = -1
            cmbMovimento.SelectedIndex = -1
            cmbSubstitutoTributario.SelectedIndex = -1
            cmbTemEscritaContabil.SelectedIndex = -1




            Me.txtMesAno.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Default choices. Most combos take index 0, the first code. Movimento and Substituto
    ''' Tributário take index 2, their third code.
    ''' </summary>
    Private Sub CarregarCampos()
        Try
            cmbTipoDeclaracao.SelectedIndex = 0
            cmbRegimeApuracao.SelectedIndex = 0
            cmbPorteEmpresa.SelectedIndex = 0
            cmbApuracaoConsolidada.SelectedIndex = 0
            cmbApuracaoCentralizada.SelectedIndex = 0
            cmbTransferenciaCreditoPeriodo.SelectedIndex = 0
            cmbCreditosPresumidos.SelectedIndex = 0
            cmbCreditosIncentivosFiscais.SelectedIndex = 0
            cmbMovimento.SelectedIndex = 2
            cmbSubstitutoTributario.SelectedIndex = 2
            cmbTemEscritaContabil.SelectedIndex = 0

            Me.txtMesAno.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The key is suppressed when SoNumeros returns True. The EnterToTab check can only add
    ''' suppression; it never undoes the first result.
    ''' </summary>
    Private Sub txtQuantidadeTrab_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQuantidadeTrab.KeyPress
        e.Handled = SoNumeros(e.KeyChar, txtQuantidadeTrab)
        If EnterToTab(Asc(e.KeyChar)) Then e.Handled = True
    End Sub

    Private Sub txtIdentificacaoRegime_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIdentificacaoRegime.KeyPress
        e.Handled = SoNumeros(e.KeyChar, txtIdentificacaoRegime)
        If EnterToTab(Asc(e.KeyChar)) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Fills the special-regime identifications and values for the period in anoMes, read as
    ''' MMYYYY. The shared v046_Identificacao / v046_Identificacao2 variables are kept in step with
    ''' the text boxes. A database row overrides what was typed. With no row, typed identifications
    ''' stay, and empty ones become "" in the box and 0 in the variable.
    ''' </summary>
    Private Sub CarregarIdentificacaoRegimeEspecial(anoMes As String)
        Try
            Dim vSql As String
            Dim rsA As New ADODB.Recordset

            Dim auxIdentificacao = String.Empty
            Dim auxIdentificacao2 = String.Empty

            ' Reorders MMYYYY into YYYYMM. For example, "032024" gives Mid(3,4) = "2024" plus
            ' Mid(1,2) = "03", so "202403", the form that ano_mes is compared against.
            Dim auxAnoMes = Mid(anoMes, 3, 4) & Mid(anoMes, 1, 2)

            ' Without a company code no query runs; only the empty-identification defaults below
            ' are applied.
            If txtCodigo.Text <> "" Then

                ' Empty values are seeded with "0,00". A row found below replaces them.
                If (txtValor.Text = "") Then
                    txtValor.Text = "0,00"
                End If

                If (txtValor2.Text = "") Then
                    txtValor2.Text = "0,00"
                End If

                ' Typed identifications first seed both the variable and the value written back at
                ' the end. A found row overrides them.
                If txtIdentificacaoRegime.Text <> "" Then
                    v046_Identificacao = txtIdentificacaoRegime.Text
                    auxIdentificacao = txtIdentificacaoRegime.Text
                End If

                If txtIdentificacaoRegime2.Text <> "" Then
                    v046_Identificacao2 = txtIdentificacaoRegime2.Text
                    auxIdentificacao2 = txtIdentificacaoRegime2.Text
                End If

                ' auxAnoMes is concatenated unquoted, so it is compared as a number, and the
                ' filter uses ano_mes only.
                vSql = "SELECT * FROM `regime_especial_dime` WHERE `ano_mes` = " & auxAnoMes
                If Consultar(vSql, rsA, True, True) Then
                    If Not rsA.EOF Then

                        ' The database is null-tolerant here. A null identification becomes "" for
                        ' the text box but "0" for the shared variable, so the two can differ.
                        auxIdentificacao = IIf(IsDBNull(rsA.Fields("identificacao_regime_especial").Value), "", rsA.Fields("identificacao_regime_especial").Value).ToString().Trim()
                        v046_Identificacao = IIf(IsDBNull(rsA.Fields("identificacao_regime_especial").Value), "0", rsA.Fields("identificacao_regime_especial").Value).ToString().Trim()

                        ' Quantity is taken from the row only when the user has not typed one; the
                        ' values below are overwritten unconditionally.
                        If Not (txtQuantidadeTrab.Text.Length > 0) Then
                            txtQuantidadeTrab.Text = IIf(IsDBNull(rsA.Fields("quantidade_funcionario").Value), "", rsA.Fields("quantidade_funcionario").Value).ToString().Trim()
                        End If

                        txtValor.Text = IIf(IsDBNull(rsA.Fields("valor").Value), "", rsA.Fields("valor").Value).ToString().Trim()

                        auxIdentificacao2 = IIf(IsDBNull(rsA.Fields("identificacao_regime_especial2").Value), "", rsA.Fields("identificacao_regime_especial2").Value).ToString().Trim()
                        v046_Identificacao2 = IIf(IsDBNull(rsA.Fields("identificacao_regime_especial2").Value), "0", rsA.Fields("identificacao_regime_especial2").Value).ToString().Trim()
                        txtValor2.Text = IIf(IsDBNull(rsA.Fields("valor2").Value), "", rsA.Fields("valor2").Value).ToString().Trim()


                    Else

                        ' No row for the period: identifications the user typed are kept, and
                        ' empty ones are reset to "" and 0.
                        If txtIdentificacaoRegime.Text = "" Then
                            auxIdentificacao = ""
                            v046_Identificacao = 0
                        End If

                        If txtIdentificacaoRegime2.Text = "" Then
                            auxIdentificacao2 = ""
                            v046_Identificacao2 = 0
                        End If

                    End If
                Else
                    ' The same reset applies when the query itself fails.
                    If txtIdentificacaoRegime.Text = "" Then
                        auxIdentificacao = ""
                        v046_Identificacao = 0
                    End If

                    If txtIdentificacaoRegime2.Text = "" Then
                        auxIdentificacao2 = ""
                        v046_Identificacao2 = 0
                    End If

                End If

                If rsA IsNot Nothing Then
                    rsA.Close()
                End If
            Else
                ' The same reset applies when no company is selected.
                If txtIdentificacaoRegime.Text = "" Then
                    auxIdentificacao = ""
                    v046_Identificacao = 0
                End If

                If txtIdentificacaoRegime2.Text = "" Then
                    auxIdentificacao2 = ""
                    v046_Identificacao2 = 0
                End If
            End If

            ' Writes the resolved identifications back on every branch, so a row's values replace
            ' whatever was typed.
            txtIdentificacaoRegime.Text = auxIdentificacao
            txtIdentificacaoRegime2.Text = auxIdentificacao2
        Catch ex As Exception
            ' Any error, including a failed field read, is reported and leaves whichever fields
            ' were already updated as they are.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
