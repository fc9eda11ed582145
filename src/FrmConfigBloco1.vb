Imports Modulos

''' <summary>
''' The answers of register 1010 for a competência: which registers of block 1 the month has ("S") or not ("N").
''' Each check box names its column of config_bloco_1010 in its Tag.
''' </summary>
Public Class FrmConfigBloco1

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        classPrincipal.LimparForm(Me)
    End Sub

    ''' <summary>The competência MMYYYY as the stored YYYYMM key, e.g. "032024" becomes 202403.</summary>
    Private Function Referencia() As Integer
        ' The month and year swap places so that the keys sort by date when read as integers. For
        ' example, 122023 becomes 202312, which is below 202401.
        Return CInt(Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2))
    End Function

    Private Function Indicadores() As IEnumerable(Of CheckBox)
        ' Only the check boxes placed directly in GroupBox1 take part. Each one's Tag must be a
        ' column of config_bloco_1010. Their order in the controls collection sets the parameter
        ' numbers in btSalvar_Click.
        Return GroupBox1.Controls.OfType(Of CheckBox)()
    End Function

    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        ' The search runs only on Enter with all six characters typed.
        If e.KeyCode = Keys.Enter AndAlso txtMesAno.Text.Length = 6 Then Localizar(Referencia())
    End Sub

    ''' <summary>Shows the answers saved for a month; a month with none shows every box unticked.</summary>
    Public Sub Localizar(ByVal anoMes As Integer)
        Dim rs As New ADODB.Recordset
        ' Every box is unticked first, so a month with no row, or a failed query, does not keep
        ' the ticks of the month shown before.
        For Each chk In Indicadores()
            chk.Checked = False
        Next
        If classMySQL.Consultar("SELECT * FROM `config_bloco_1010` WHERE `ano_mes`=@p0", rs, True, True, {anoMes}) Then
            If rs.RecordCount > 0 Then
                For Each chk In Indicadores()
                    ' Appending "" turns a null into an empty string, so a null, or any value
                    ' other than "S", leaves the box unticked.
                    chk.Checked = (rs(CStr(chk.Tag)).Value & "") = "S"
                Next
            End If
            rs.Close()
        End If
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        If txtMesAno.Text.Length <> 6 Then
            MsgBox("O campo competência é obrigatório.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        Dim valores As New List(Of Object) From {Referencia()}
        Dim sql As String = "INSERT INTO `config_bloco_1010` SET `ano_mes`=@p0"
        For Each chk In Indicadores()
            ' Each number is taken before its value is added, so it equals that value's index.
            ' With three boxes the SQL gets @p1, @p2 and @p3, and valores holds four items, with
            ' the month at index 0.
            sql &= ", `" & CStr(chk.Tag) & "`=@p" & valores.Count
            valores.Add(If(chk.Checked, "S", "N"))
        Next

        ' Saving removes the month's existing row and inserts a new one. AndAlso skips the insert
        ' when the delete fails.
        If classMySQL.Executar("DELETE FROM `config_bloco_1010` WHERE `ano_mes`=@p0", True, True, 0, {Referencia()}) AndAlso
            classMySQL.Executar(sql, True, True, 0, valores.ToArray()) Then
            MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")
        End If
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        If txtMesAno.Text.Length <> 6 Then
            MsgBox("É necessário informar a competência antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        If MsgBox("Deseja realmente excluir a configuração dessa competência?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Excluir") = MsgBoxResult.No Then
            Exit Sub
        End If
        If classMySQL.Executar("DELETE FROM `config_bloco_1010` WHERE `ano_mes`=@p0", True, True, 0, {Referencia()}) Then
            ' The form is cleared only when the delete succeeded.
            classPrincipal.LimparForm(Me)
            MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
        End If
    End Sub
End Class
