' Maintains the PIS/COFINS rate table in MySQL, with one row per competence month keyed by an
' integer `ano_mes` in YYYYMM form. On load and after every insert or delete, carregarDados
' refills the grid from the table, newest first. Salvar validates the fields, rejects a month that
' already exists, then inserts the four rates; excluir deletes the month of the grid's current
' row. Rate text passes through NumeroSQL, so both comma and dot decimals are written to SQL with
' a dot.
Imports Modulos
Imports Modulos.classPrincipal
Public Class FrmCadastroAliquota

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub txtAliquotaPIS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAliquotaPIS.KeyPress
        SomenteDouble(e.KeyChar, txtAliquotaPIS, False)
    End Sub

    Private Sub txtAliquotaCOFINS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAliquotaCOFINS.KeyPress
        SomenteDouble(e.KeyChar, txtAliquotaCOFINS, False)
    End Sub

    Private Sub txtAliquotaDiferenciadaPIS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAliquotaDiferenciadaPIS.KeyPress
        SomenteDouble(e.KeyChar, txtAliquotaDiferenciadaPIS, False)
    End Sub

    Private Sub txtAliquotaDiferenciadaCOFINS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAliquotaDiferenciadaCOFINS.KeyPress
        SomenteDouble(e.KeyChar, txtAliquotaDiferenciadaCOFINS, False)
    End Sub

    Private Sub FrmCadastroAliquota_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        carregarDados()

    End Sub

    ''' <summary>
    ''' Disables the form and shows a wait window while the query runs. Both are undone at the end,
    ''' even when the query fails.
    ''' </summary>
    Private Sub carregarDados()
        Dim Frm As New Apoio.UI.frmAguarde
        Dim SQL As String
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        Dim anoCompete As String

        Me.Enabled = False
        Frm.Show(Me)

        dgvBloco1.Rows.Clear()

        ' `ano_mes` is an integer in YYYYMM form, so descending numeric order is also
        ' newest-month-first.
        SQL = "SELECT * FROM `aliquota_pis_cofins` ORDER BY `ano_mes` desc"
        If classMySQL.Consultar(SQL, rs, True, True) Then
            While rs.EOF = False
                ' Turns the stored YYYYMM value into MM/YYYY for display. Characters 5–6 give the
                ' month and characters 1–4 give the year. Column 0 keeps the raw value, which
                ' excluir reads back.
                anoCompete = Mid(rs("ano_mes").Value, 5, 2) & "/" & Mid(rs("ano_mes").Value, 1, 4)
                Me.dgvBloco1.Rows.Add(rs("ano_mes").Value, anoCompete, Format(rs("aliquota_pis").Value, "Standard"), Format(rs("aliquota_cofins").Value, "Standard"), Format(rs("aliquota_pis_diferenciada").Value, "Standard"), Format(rs("aliquota_cofins_diferenciada").Value, "Standard"))
                rs.MoveNext()
            End While
            dgvBloco1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            rs.Close()
        End If

        Me.Enabled = True
        Frm.Close()
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    ''' <summary>
    ''' VerificarCampos must run before VerificarCodigo. VerificarCodigo applies CInt to txtMesAno,
    ''' and only after the first check has the text been confirmed numeric and at least six
    ''' characters long.
    ''' </summary>
    Private Sub Salvar()
        Dim strSQL As String = ""
        Dim mensagem As String = ""

        If VerificarCampos(mensagem) = False Then
            MsgBox(mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        If VerificarCodigo(mensagem) = False Then
            MsgBox(mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        ' The field is typed as MMYYYY. Characters 3–6 (year) are joined with characters 1–2
        ' (month) to rebuild the YYYYMM key used by the table.
        Dim anoMes = CInt(Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2))

        strSQL = "INSERT INTO `aliquota_pis_cofins` SET "
        strSQL = strSQL & "`ano_mes`=" & anoMes & ", "
        strSQL = strSQL & "`aliquota_pis`=" & NumeroSQL(txtAliquotaPIS.Text) & ", "
        strSQL = strSQL & "`aliquota_cofins`=" & NumeroSQL(txtAliquotaCOFINS.Text) & ", "
        strSQL = strSQL & "`aliquota_pis_diferenciada`=" & NumeroSQL(txtAliquotaDiferenciadaPIS.Text) & ", "
        strSQL = strSQL & "`aliquota_cofins_diferenciada`=" & NumeroSQL(txtAliquotaDiferenciadaCOFINS.Text) & " "

        If classMySQL.Executar(strSQL, True, True, 0) Then
            MsgBox("Aliquota incluída com sucesso.", MsgBoxStyle.Information, "Salvo com sucesso")
        End If

        ' The fields are cleared and the grid reloaded whether or not Executar succeeded.
        limparCampos()
        carregarDados()
    End Sub

    ''' <summary>
    ''' Swaps commas for dots and parses with the invariant culture. For example, "1,65" and "1.65"
    ''' both yield "1.65". Text that does not parse, such as "1.234,5" (which becomes "1.234.5"),
    ''' yields the bare SQL literal NULL.
    ''' </summary>
    Private Function NumeroSQL(ByVal texto As String) As String
        Dim valor As Double
        If Double.TryParse(Replace(texto, ",", "."), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, valor) Then
            Return valor.ToString(Globalization.CultureInfo.InvariantCulture)
        End If
        Return "NULL"
    End Function

    ''' <summary>
    ''' Returns False when a row with the same YYYYMM key already exists, which blocks duplicate
    ''' competences. The result depends only on RecordCount; the return value of Consultar is not
    ''' examined.
    ''' </summary>
    Private Function VerificarCodigo(ByRef mensagem As String) As Boolean
        Dim resultado As Boolean = True
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        Dim SQL As String
        Dim anoMes = CInt(Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2))

        SQL = "SELECT `ano_mes` FROM `aliquota_pis_cofins` WHERE `ano_mes` = " & anoMes
        classMySQL.Consultar(SQL, rs, True, True)

        If rs.RecordCount > 0 Then
            resultado = False
            mensagem = "Existe um registro cadastrado com essa competência."
        End If
        rs.Close()

        Return resultado
    End Function

    ''' <summary>
    ''' Collects every failing rule into mensagem before returning, so the user sees all problems at
    ''' once. The first assignment replaces mensagem, and later ones append to it.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean

        Dim resultado As Boolean = True
        If txtMesAno.Text.Length < 6 OrElse Not IsNumeric(txtMesAno.Text) Then
            resultado = False
            mensagem = ("Mês/Ano competência é obrigatório." & vbNewLine)
        End If

        If txtAliquotaPIS.Text.Length > 0 = False Then
            resultado = False
            mensagem = (mensagem & "O Campo aliquota do PIS é obrigátorio." & vbNewLine)
        Else
            ' The zero check applies only to the two regular rates. The differentiated PIS and
            ' COFINS rates are only required to be non-empty, so zero is accepted for them.
            If txtAliquotaPIS.Text = 0 Then
                resultado = False
                mensagem = (mensagem & "O Campo aliquota do PIS não pode ser zero." & vbNewLine)
            End If
        End If

        If txtAliquotaCOFINS.Text.Length > 0 = False Then
            resultado = False
            mensagem = (mensagem & "O Campo aliquota do COFINS é obrigátorio." & vbNewLine)
        Else
            If txtAliquotaCOFINS.Text = 0 Then
                resultado = False
                mensagem = (mensagem & "O Campo aliquota do COFINS não pode ser zero." & vbNewLine)
            End If
        End If

        If txtAliquotaDiferenciadaPIS.Text.Length > 0 = False Then
            resultado = False
            mensagem = (mensagem & "O Campo aliquota do PIS diferenciado é obrigátorio." & vbNewLine)
        End If

        If txtAliquotaDiferenciadaCOFINS.Text.Length > 0 = False Then
            resultado = False
            mensagem = (mensagem & "O Campo aliquota do COFINS diferenciado é obrigátorio." & vbNewLine)
        End If

        Return resultado
    End Function

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        excluir()
    End Sub

    ''' <summary>
    ''' The key comes from column 0 of the current row, which holds the raw YYYYMM value.
    ''' FullRowSelect, set by carregarDados, makes the whole row the visible selection.
    ''' </summary>
    Private Sub excluir()
        If dgvBloco1.Rows.Count > 0 Then

            Dim anoMes As String = CStr(dgvBloco1(0, dgvBloco1.CurrentRow.Index).Value)
            Dim strSQL As String = "DELETE FROM `aliquota_pis_cofins` WHERE `ano_mes`=" & anoMes

            If classMySQL.Executar(strSQL, True, True, 0) Then
                MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
            End If
            ' The grid is reloaded before the fields are cleared, and this happens even if the
            ' delete did not succeed.
            carregarDados()
            limparCampos()
        Else
            MsgBox("Não existe itens para exclusão !", MsgBoxStyle.Information, "Atenção")
        End If
    End Sub

    Private Sub limparCampos()
        txtMesAno.Text = ""
        txtAliquotaPIS.Text = ""
        txtAliquotaCOFINS.Text = ""
        txtAliquotaDiferenciadaPIS.Text = ""
        txtAliquotaDiferenciadaCOFINS.Text = ""
    End Sub


End Class
