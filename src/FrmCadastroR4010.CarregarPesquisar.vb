' Runs the R-4010 registration form's startup, lookup and input handling. On load it fills the
' combo boxes, clears the form, writes "0,00" into the amount boxes, then calls verificarDeducao
' and verificarPlanoSaude, so each step works on what the one before it left. The lookup buttons
' open a non-modal simple-search window that gets this form and a method name as text.
' LocalizarNaturezaRendimento then fills the income-nature boxes from the table row with that id.
' The amount boxes filter each keystroke through SomenteDouble, and the CNPJ check uses the
' standard modulo-11 check digits.
Imports Modulos
Imports Modulos.classPrincipal
Imports System.Data.OleDb
Imports GemBox.Spreadsheet
Imports Modulos.modVariavelPesq

Partial Public Class FrmCadastroR4010
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The parameter has no type, so Replace is late-bound on whatever is passed. Removing the
    ''' comma too means "1.234,56" becomes "123456", so this suits document numbers such as
    ''' "11.222.333/0001-81" → "11222333000181" rather than amounts.
    ''' </summary>
    Public Function DesFormatar(ByVal texto) As String
        Return texto.Replace("(", "").Replace(")", "").Replace(".", "").Replace("-", "").Replace("/", "").Replace(":", "").Replace(",", "")
    End Function

    ''' <summary>
    ''' Expects at least 14 characters, all digits (already stripped, e.g. by DesFormatar), and
    ''' reads only the first 14. A shorter string makes Substring throw, and a non-digit makes CInt
    ''' throw, instead of returning False.
    ''' </summary>
    Private Function efetivaValidacao(ByVal cnpj As String) As Boolean
        Dim digitos() As Integer = New Integer(13) {}
        Dim soma, resto As Integer
        Dim dv1, dv2 As Integer

        For count = 0 To digitos.Length - 1
            digitos(count) = CInt(cnpj.Substring(count, 1))
        Next

        ' First check digit: the first 12 digits are weighted 5,4,3,2,9,8,7,6,5,4,3,2. For
        ' 11222333000181 the sum is 102.
        soma = (digitos(0) * 5) +
                       (digitos(1) * 4) +
                       (digitos(2) * 3) +
                       (digitos(3) * 2) +
                       (digitos(4) * 9) +
                       (digitos(5) * 8) +
                       (digitos(6) * 7) +
                       (digitos(7) * 6) +
                       (digitos(8) * 5) +
                       (digitos(9) * 4) +
                       (digitos(10) * 3) +
                       (digitos(11) * 2)

        ' This is soma Mod 11 written with Int. For 102: 102 − 99 = 3.
        resto = soma - (11 * Int(soma / 11))

        ' A remainder of 0 or 1 gives digit 0; otherwise the digit is 11 − remainder. For 3 that
        ' is 8, which matches digits(12) in the example.
        If resto = 0 Or resto = 1 Then
            dv1 = 0
        Else
            dv1 = 11 - resto
        End If

        If dv1 = digitos(12) Then

            ' Second check digit: the first 13 digits, including the verified first check digit,
            ' are weighted 6 down to 2 and then 9 down to 2. In the example the sum is 120 and 120
            ' Mod 11 = 10, so dv2 = 1, which equals digits(13), and the result is True.
            soma = (digitos(0) * 6) +
                  (digitos(1) * 5) +
                  (digitos(2) * 4) +
                  (digitos(3) * 3) +
                  (digitos(4) * 2) +
                  (digitos(5) * 9) +
                  (digitos(6) * 8) +
                  (digitos(7) * 7) +
                  (digitos(8) * 6) +
                  (digitos(9) * 5) +
                  (digitos(10) * 4) +
                  (digitos(11) * 3) +
                  (digitos(12) * 2)

            resto = soma - (11 * Int(soma / 11))

            If resto = 0 Or resto = 1 Then
                dv2 = 0
            Else
                dv2 = 11 - resto
            End If

            If dv2 = digitos(13) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Order matters: carregarCombos ends with LimparForm, so the zero amounts must be written
    ''' after it or they would be cleared.
    ''' </summary>
    Private Sub FrmCadastroR4010_Load(ByVal sender As System.Object,
                                      ByVal e As System.EventArgs) Handles MyBase.Load
        carregarCombos()
        iniciarCamposValores()
        verificarDeducao()
        verificarPlanoSaude()
    End Sub

    Private Sub iniciarCamposValores()
        Me.txtValor.Text = "0,00"
        Me.txtValor_PS_Titular.Text = "0,00"
        Me.txtValorDeducao.Text = "0,00"
        Me.txtValorPlano.Text = "0,00"
        Me.txtValorFilho.Text = "0,00"

        ' Amounts use a comma as the decimal separator, matching the "0,00" format used above.
        Me.txtDeducao.Text = "0,00"
        Me.txtIsento.Text = "0,00"
        Me.txtCustas.Text = "0,00"
        Me.txtDespesasAdv.Text = "0,00"
        Me.txtRendimentotributaval.Text = "0,00"
        Me.txtRetidoIR.Text = "0,00"
        ' Reset on every new entry as well as on load, since btNovo also calls this routine.
        bDuplicar = False
    End Sub

#Region "CARREGAMENTO DE COMBOS"

    Private Sub carregarCombos()
        carregarIndTpDeducao()
        carregarTpIsencao()
        carregarTipoProcesso()
        carregarTipoAdvogado()
        carregarTipoAssMedica()
        carregarNif()
        carregarFormaTributacao()

        ' Clears the whole form only after all lists are filled. Later code must therefore restore
        ' its defaults after this call, not before it.
        LimparForm(Me)
    End Sub

    Private Sub carregarFormaTributacao()
        ' The table-backed combos each take their table, key column and text column in MySQL
        ' back-quoted form, sorted by `id` ascending.
        CarregaTabelaComboBox(cboFormaTributacao, "`forma_tributacao`", "`id`", "`descricao`", "", "`id`", "ASC", Nothing, True)
    End Sub

    Private Sub carregarIndTpDeducao()
        CarregaTabelaComboBox(cboIndTpDeducao, "`indTpDeducao`", "`id`", "`descricao`", "", "`id`", "ASC", Nothing, True)
    End Sub

    Private Sub carregarTpIsencao()
        CarregaTabelaComboBox(cboTpIsencao, "`tpIsencao`", "`id`", "`descricao`", "", "`id`", "ASC", Nothing, True)
    End Sub

    Private Sub carregarTipoProcesso()
        cboTipoProcesso.Items.Clear()
        ' Each fixed item starts with its numeric code ("1 - ..."), so the code can be read from
        ' the text.
        cboTipoProcesso.Items.Add(Format(1, "0") & " - Administrativo")
        cboTipoProcesso.Items.Add(Format(2, "0") & " - Judicial")
    End Sub

    Private Sub carregarTipoAdvogado()
        cboTipoAdv.Items.Clear()
        cboTipoAdv.Items.Add(Format(1, "0") & " - Física")
        cboTipoAdv.Items.Add(Format(2, "0") & " - Judírica")
    End Sub

    Private Sub carregarTipoAssMedica()
        cboTipoAssMedica.Items.Clear()
        ' The codes here are in the opposite order to cboTipoAdv: 1 is the legal-entity option and
        ' 2 the individual. Reusing code that reads one combo for the other would swap them.
        cboTipoAssMedica.Items.Add(Format(1, "0") & " - Judírica")
        cboTipoAssMedica.Items.Add(Format(2, "0") & " - Física")
    End Sub

    Private Sub carregarNif()
        cboNif.Items.Clear()
        cboNif.Items.Add(Format(1, "0") & " - Beneficiário com NIF")
        cboNif.Items.Add(Format(2, "0") & " - Beneficiário dispensado do NIF")
        cboNif.Items.Add(Format(3, "0") & " - País não exige NIF")
    End Sub

#End Region

#Region "TOOLTIP"

#Region "CONSULTA"


    Private Sub btPesqNaturezaRendimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqNaturezaRendimento.Click
        PesquisaSimplesNaturezaRendimento()
    End Sub

    Private Sub PesquisaSimplesNaturezaRendimento()
        Dim frm As New Apoio.UI.frmPesquisaSimples
        frm.p1FormOrigem = Me
        ' The target is named as text. Renaming LocalizarNaturezaRendimento, or changing its
        ' Public access or its Double parameter, means changing this string as well.
        frm.p2MetodoOrigem = "LocalizarNaturezaRendimento"
        frm.p3Tabela = "natureza_rendimento_4010"
        frm.p5OrdemListagem = "`id`"
        frm.p6Colunas = naturezaRendimentoPesqP6
        frm.p7ColunasLista = naturezaRendimentoPesqP7
        frm.p8ColunasFiltro = naturezaRendimentoPesqP8
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Clears every box first, so an id that finds no row leaves them all empty. The recordset is
    ''' closed only when Consultar succeeds.
    ''' </summary>
    Public Sub LocalizarNaturezaRendimento(ByVal id As Double)
        Dim SQL As String
        Dim rst As New ADODB.Recordset

        ' The id is joined into the SQL as a number; for example, 5 gives "... WHERE `id`=5".
        SQL = "SELECT * FROM `natureza_rendimento_4010` WHERE `id`=" & id

        Me.txtCodigoNaturezaRedimento.Text = ""
        Me.txtDescNaturezaRendimento.Text = ""
        Me.txtTribucaoExterior.Text = ""
        Me.txtTributos.Text = ""
        Me.txtPeriodo.Text = ""
        Me.txtCodigoReceita.Text = ""
        Me.txtIdNaturezaRendimento.Text = ""

        If classMySQL.Consultar(SQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Me.txtCodigoNaturezaRedimento.Text = rst.Fields("codigo").Value
                Me.txtDescNaturezaRendimento.Text = rst.Fields("descricao").Value
                ' Only the exact value "S" shows "SIM". Any other value, including an empty one,
                ' shows "NÃO".
                If rst.Fields("tributacaoExterior").Value = "S" Then
                    Me.txtTribucaoExterior.Text = "SIM"
                Else
                    Me.txtTribucaoExterior.Text = "NÃO"
                End If
                Me.txtTributos.Text = rst.Fields("tributo").Value
                Me.txtPeriodo.Text = rst.Fields("periodo").Value
                Me.txtCodigoReceita.Text = rst.Fields("cod_receita").Value
                ' The row id is kept in its own box, separate from the display code in
                ' txtCodigoNaturezaRedimento.
                Me.txtIdNaturezaRendimento.Text = id
            End If
            rst.Close()
        End If
    End Sub

#End Region

#Region "AÇÔES BOTÕES"

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub


    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        ' Same order as on load: clear first (LimparForm leaves the dependents' grid), then put the zero amounts back.
        LimparForm(Me)
        dgvDependente.Rows.Clear()
        iniciarCamposValores()
    End Sub

#End Region

#End Region

#Region "EVENTOS"

    Private Sub txtValorFilho_KeyPress(ByVal sender As Object,
                                       ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorFilho.KeyPress
        ' Each amount box passes its own TextBox, so SomenteDouble can judge the key against that
        ' box's current text.
        SomenteDouble(e.KeyChar, Me.txtValorFilho, False)
    End Sub

    Private Sub txtValorDeducao_KeyPress(ByVal sender As Object,
                                         ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorDeducao.KeyPress
        SomenteDouble(e.KeyChar, Me.txtValorDeducao, False)
    End Sub

    Private Sub txtValorPlano_KeyPress(ByVal sender As Object,
                                       ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorPlano.KeyPress
        SomenteDouble(e.KeyChar, Me.txtValorPlano, False)
    End Sub

    Private Sub txtValor_KeyPress(ByVal sender As Object,
                                  ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress
        SomenteDouble(e.KeyChar, Me.txtValor, False)
    End Sub

    Private Sub txtDeducao_KeyPress(ByVal sender As Object,
                                    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDeducao.KeyPress
        SomenteDouble(e.KeyChar, Me.txtDeducao, False)
    End Sub

    Private Sub txtIsento_KeyPress(ByVal sender As Object,
                                   ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIsento.KeyPress
        SomenteDouble(e.KeyChar, Me.txtIsento, False)
    End Sub

#End Region

#Region "AÇÕES BOTÔES"
    Private Sub btAddTipo_Click(ByVal sender As System.Object,
                                ByVal e As System.EventArgs) Handles btAddTipo.Click
        PesquisaSimplesTipoDependente()
    End Sub

    Private Sub PesquisaSimplesTipoDependente()
        Dim frm As New Apoio.UI.frmPesquisaSimples
        frm.p1FormOrigem = Me
        frm.p2MetodoOrigem = "LocalizarTipoDependente"
        frm.p3Tabela = "tipo_dependente"
        ' Rows are listed by id and then by description. Show(Me) makes the search window owned by
        ' this form without blocking it.
        frm.p5OrdemListagem = "`id`,`descricao`"
        frm.p6Colunas = tipoDependentePesqP6
        frm.p7ColunasLista = tipoDependentePesqP7
        frm.p8ColunasFiltro = tipoDependentePesqP8
        frm.Show(Me)
    End Sub

#End Region

End Class
