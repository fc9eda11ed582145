''' <summary>
''' Closes or reopens a month in fechamento_competencia. The forms that change a month's data refuse
''' a closed one (fechado 1 and fechamento filled in), and the forms that propose a month take the
''' open one, so closing a month opens the next.
''' </summary>
Public Class FrmFechamentoCompetencia

    Private Sub FrmFechamentoCompetencia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        listar()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub btFecharMes_Click(sender As Object, e As EventArgs) Handles btFecharMes.Click
        gravar(1, Format(Now, "dd/MM/yyyy HH:mm") & " " & classPrincipal.usuario.login)
    End Sub

    Private Sub btReabrir_Click(sender As Object, e As EventArgs) Handles btReabrir.Click
        gravar(0, Nothing)
    End Sub

    ''' <summary>
    ''' Writes the state of the month typed (its row is added when missing). Closing it also adds the
    ''' next month, open, when that month has no row yet.
    ''' </summary>
    Private Sub gravar(ByVal fechado As Integer, ByVal fechamento As String)
        Dim inicio As Date
        If Not Date.TryParseExact(txtMesAno.Text, "MMyyyy", Nothing, Globalization.DateTimeStyles.None, inicio) Then
            MsgBox("Informe a competência (mês/ano).", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        Dim linhas As Object = 0
        If classMySQL.Executar("UPDATE `fechamento_competencia` SET `fechado` = @p2, `fechamento` = @p3 WHERE `ano` = @p0 AND `mes` = @p1", True, True, linhas, {inicio.Year, Format(inicio, "MM"), fechado, fechamento}) AndAlso linhas = 0 Then
            classMySQL.Executar("INSERT INTO `fechamento_competencia` (`ano`, `mes`, `fechado`, `fechamento`) VALUES (@p0, @p1, @p2, @p3)", True, True, 0, {inicio.Year, Format(inicio, "MM"), fechado, fechamento})
        End If
        If fechado = 1 Then
            classMySQL.Executar("INSERT INTO `fechamento_competencia` (`ano`, `mes`, `fechado`) SELECT @p0, @p1, 0 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM `fechamento_competencia` WHERE `ano` = @p0 AND `mes` = @p1)", True, True, 0, {inicio.AddMonths(1).Year, Format(inicio.AddMonths(1), "MM")})
        End If
        listar()
    End Sub

    Private Sub listar()
        PreencherGrade(dgvFechamento, lblTotal, "SELECT `ano`, `mes`, IFNULL(`fechado`, 0), `fechamento` FROM `fechamento_competencia` ORDER BY `ano` DESC, `mes` DESC", Nothing)
    End Sub

    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        If txtMesAno.Text <> String.Empty AndAlso e.KeyCode = Keys.Enter Then btFecharMes.PerformClick()
    End Sub
End Class
