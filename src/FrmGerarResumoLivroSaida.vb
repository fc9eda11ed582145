' Lets the user enter a month and year, then runs one of two sets of database routines for that
' period inside one MySQL transaction. The constructor's flag picks the set: the three totals
' routines or the three import routines. The first routine to fail stops the rest, and the batch
' is then committed or rolled back.
Imports Modulos

Public Class FrmGerarResumoLivroSaida
    ''' <summary>True when opened to generate the totals by rate, CFOP and ICMS ST; else it imports the month's billing.</summary>
    Dim blnTotais As Boolean = False

    Public Sub New(Optional ByVal totais As Boolean = False)
        ' Chamada necessária para o Windows Form Designer.
        InitializeComponent()

        blnTotais = totais
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btGerar_Click(sender As Object, e As EventArgs) Handles btGerar.Click
        If (txtMesAno.Text.Length <= 0) Then
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        Else
            ' The box holds the month, then the year (MMYYYY), so 032024 becomes 01/03/2024,
            ' giving IsDate a full date to check.
            Dim comp As String = "01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)
            If Not IsDate(comp) Then
                MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
                txtMesAno.Focus()
                Exit Sub
            End If

            Dim ano As String = Mid(txtMesAno.Text, 3, 4)
            Dim mes As String = Mid(txtMesAno.Text, 1, 2)
            ' Year comes first for the routines, so 032024 gives 202403.
            Dim anomes As String = ano & mes
            Dim apoio As New Apoio.UI.frmAguarde
            Dim iniciouTransacao As Boolean = True
            Me.Enabled = False
            apoio.Show(Me)
            ' From here the flag tracks overall success: False skips every routine and leads to
            ' the rollback.
            iniciouTransacao = classMySQL.Executar("START TRANSACTION;", True, True, 0)
            If (iniciouTransacao = True) Then
                If blnTotais Then
                    ' AndAlso stops at the first routine returning False, so later ones never run
                    ' and earlier work is rolled back below.
                    iniciouTransacao = gerarTotalAliquota(anomes) AndAlso gerarTotalCFOP(anomes) AndAlso gerarTotalICMS_ST(anomes)
                Else
                    iniciouTransacao = importarFaturamento(anomes) AndAlso importarIsentas(anomes) AndAlso importarDiferidos(anomes)
                End If
            End If
            If (iniciouTransacao = True) Then
                classMySQL.Executar("COMMIT;", True, True, 0)
                MsgBox("Importação finalizada com sucesso.", MsgBoxStyle.Information, "Fiscal")
            Else
                classMySQL.Executar("ROLLBACK;", True, True, 0)
                MsgBox("Erro na importação.", MsgBoxStyle.Critical, "Fiscal")
            End If
            Me.Enabled = True
            apoio.Close()
        End If
    End Sub

    Private Sub txtMesAno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMesAno.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter in the month box runs the same validation and generation as the
            ' button.
            btGerar.PerformClick()
        End If
    End Sub
End Class
