' Maintains rows of the regime_especial_dime table, each keyed by an integer year-month, through a
' Windows form. Salvar builds a yyyymm key from the month/year field. It inserts a new row after
' checking that the key is unused, or updates the row whose key is held in txtCodigoPrincipal.
' Excluir deletes by that same key. Localizar, whose name is handed to the search form opened by
' PesquisaSimples, reloads the fields and fills txtCodigoPrincipal, so a later save becomes an
' update instead of an insert.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports ADODB
Public Class FrmCadastroDimeRegimeEspecial46
    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        Excluir()
    End Sub
    Private Sub Excluir()
        Dim strsql As String
        Dim blnt As Boolean
        Dim lngAfectados As Integer
        ' An empty key means no record is loaded, because txtCodigoPrincipal is filled only by
        ' Localizar or by a successful insert.
        If txtCodigoPrincipal.Text.Length <= 0 Then
            MsgBox("É necessário informar um registro antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        If MsgBox("Deseja realmente excluir esse registro?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Excluir") = MsgBoxResult.No Then Exit Sub

        ' The key goes into the SQL unquoted, so it must be the numeric yyyymm text set by
        ' Localizar or Salvar.
        strsql = "delete from regime_especial_dime where ano_mes=" & txtCodigoPrincipal.Text
        blnt = Executar(strsql, True, True, lngAfectados)
        If Not blnt Then Exit Sub
        ' The form is cleared only when Executar reports success, so a failed delete leaves the
        ' record on screen.
        Call LimparForm(Me)
        Call MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
    End Sub
    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        LimparForm(Me)
    End Sub
    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so the text fits inside a single-quoted MySQL literal,
    ''' e.g. O'Neil becomes O''Neil.
    ''' </summary>
    Private Function TextoSql(ByVal texto As String) As String
        Return Replace(Replace(texto, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Keeps digits, dots and minus signs, turns commas into dots and drops everything else, so "R$
    ''' 12,50" becomes 12.50.
    ''' </summary>
    Private Function NumeroSql(ByVal texto As String) As String
        Dim resultado As String = ""
        For Each caractere As Char In texto
            If caractere = ","c Then
                resultado &= "."
            ElseIf Char.IsDigit(caractere) OrElse caractere = "."c OrElse caractere = "-"c Then
                resultado &= caractere
            End If
        Next
        ' When no usable character remains, the column is written as SQL NULL rather than an empty
        ' value.
        If resultado.Length = 0 Then Return "NULL"
        Return resultado
    End Function

    Private Sub Salvar()
        Dim blnt As Boolean
        Dim strsql As String
        Dim rst As Recordset
        Dim lngAfectados As Integer
        Dim ano_mes As Integer
        Dim ano As String
        Dim mes As String
        Dim strsqlQRY As String
        strsql = ""
        strsqlQRY = ""
        ' Expects month then year with no separator, at least six characters and numeric as a
        ' whole.
        If (txtMesAno.Text.Length < 6 OrElse Not IsNumeric(txtMesAno.Text)) Then
            MsgBox("Mês/Ano é obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If
        ' Splits the entry and swaps the parts, so "032024" gives ano "2024" and mes "03", and
        ' ano_mes becomes 202403.
        ano = Mid(txtMesAno.Text, 3, 4)
        mes = Mid(txtMesAno.Text, 1, 2)
        ano_mes = CInt(ano & mes)
        blnt = True


        ' In the update path the WHERE clause uses the loaded key, not ano_mes, so editing the
        ' month of a loaded record does not move it to another competency.
        If txtCodigoPrincipal.Text.Length > 0 Then
            strsql = "UPDATE regime_especial_dime SET " & vbCrLf
            strsql = strsql & "identificacao_regime_especial='" & TextoSql(txtIdentificacaoRegime.Text) & "', " & vbCrLf
            strsql = strsql & "valor=" & NumeroSql(txtValor.Text) & ", " & vbCrLf
            strsql = strsql & "identificacao_regime_especial2='" & TextoSql(txtIdentificacaoRegime2.Text) & "', " & vbCrLf
            strsql = strsql & "valor2=" & NumeroSql(txtValor2.Text) & " " & vbCrLf
            strsql = strsql & "WHERE ano_mes=" & txtCodigoPrincipal.Text

            'Update
        Else
            'Insert
            rst = New Recordset
            strsqlQRY = "SELECT ano_mes FROM regime_especial_dime WHERE ano_mes=" & ano_mes

            ' The insert runs only when no row already has this key. On a duplicate, focus returns
            ' to the month field and nothing is written.
            blnt = Consultar(strsqlQRY, rst, True, True)
            If rst.RecordCount > 0 Then
                MsgBox("Registro já existe na base de dados para essa competência.", MsgBoxStyle.Critical, "Fiscal.Net")
                txtMesAno.Focus()
                Exit Sub
            Else
                ' Uses MySQL's INSERT ... SET form, which takes the same column=value pairs as the
                ' UPDATE above.
                strsql = "insert into regime_especial_dime set "
                strsql = strsql & "ano_mes=" & ano_mes & "," & vbCrLf
                strsql = strsql & "identificacao_regime_especial='" & TextoSql(txtIdentificacaoRegime.Text) & "', " & vbCrLf
                strsql = strsql & "valor=" & NumeroSql(txtValor.Text) & ", " & vbCrLf
                strsql = strsql & "identificacao_regime_especial2='" & TextoSql(txtIdentificacaoRegime2.Text) & "', " & vbCrLf
                strsql = strsql & "valor2=" & NumeroSql(txtValor2.Text) & " " & vbCrLf
            End If

        End If
        If Executar(strsql, True, True, lngAfectados) Then
            MsgBox("Registro incluído com sucesso.", MsgBoxStyle.Information, "Salvo com sucesso")
            ' Storing the new key here makes the next save of this form an UPDATE of the row just
            ' inserted.
            If txtCodigoPrincipal.Text.Length <= 0 Then txtCodigoPrincipal.Text = CStr(ano_mes)
        End If

    End Sub
    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        PesquisaSimples()

    End Sub

    Private Sub PesquisaSimples()
        ' The search form receives this form, the name of the method to call, the table, the sort
        ' column and column lists kept elsewhere. Show(Me) opens it without blocking.
        Dim frmPesquisa As New Apoio.UI.frmPesquisaSimples
        frmPesquisa.p1FormOrigem = Me
        frmPesquisa.p2MetodoOrigem = "Localizar"
        frmPesquisa.p3Tabela = "regime_especial_dime"
        frmPesquisa.p5OrdemListagem = "`ano_mes`"
        frmPesquisa.p6Colunas = dimeRegimeEspecialPesqP6
        frmPesquisa.p7ColunasLista = dimeRegimeEspecialPesqP7
        frmPesquisa.p8ColunasFiltro = dimeRegimeEspecialPesqP8
        frmPesquisa.Show(Me)
    End Sub
    Private Sub txtIdentificacaoRegime_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIdentificacaoRegime.KeyPress
        SomenteInteger(e.KeyChar, txtIdentificacaoRegime, False)
    End Sub

    Private Sub txtIdentificacaoRegime2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIdentificacaoRegime2.KeyPress
        SomenteInteger(e.KeyChar, txtIdentificacaoRegime2, False)
    End Sub

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor.KeyPress
        SomenteDouble(e.KeyChar, txtValor, False)
    End Sub

    Private Sub txtValor2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor2.KeyPress
        SomenteDouble(e.KeyChar, txtValor2, False)
    End Sub

    Public Sub Localizar(id As Double)
        Dim blnt As Boolean
        Dim rst As Recordset
        Dim strsql As String
        strsql = "select * from `regime_especial_dime` where `ano_mes`=" & id

        rst = New Recordset

        ' The form is cleared before the query, so an unknown key leaves every field empty and no
        ' key set.
        Call LimparForm(Me)

        blnt = Consultar(strsql, rst, True, True)

        If blnt Then
            If rst.RecordCount > 0 Then
                ' Rebuilds the display value from the key, so 202403 becomes "03/2024".
                txtMesAno.Text = Mid(CStr(id), 5, 2) & "/" & Mid(CStr(id), 1, 4)
                txtCodigoPrincipal.Text = CStr(id)
                txtIdentificacaoRegime.Text = CStr(rst.Fields("identificacao_regime_especial").Value)
                txtValor.Text = CStr(rst.Fields("valor").Value)
                txtIdentificacaoRegime2.Text = CStr(rst.Fields("identificacao_regime_especial2").Value)
                txtValor2.Text = CStr(rst.Fields("valor2").Value)
            End If
        End If
    End Sub

End Class
