' Validates required fields and passes the reporting period, two configuration values and a code
' taken from the selected finality item to SPED_Bloco0. A wait dialog is shown and the form is
' disabled while this runs. Separate helpers count a month's rows in the two summary tables, and
' run importarFaturamento inside a MySQL transaction.
Imports Modulos

Partial Public Class frmSPED_EFDContribuicoes
    Inherits System.Windows.Forms.Form

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    'Início - Verificação dos resumos (Faturamento, Aquisição)
    Private Function VerificarResumos(ByVal ano_mes As String) As Boolean
        Dim ret As Boolean = False
        Dim rst As New ADODB.Recordset
        Dim sql As String

        ' Backslashes and single quotes are doubled so the value stays inside the SQL string
        ' literal.
        sql = "SELECT COUNT(ano_mes) contador FROM `resumo_aliquota` WHERE `ano_mes` = '" & Replace(Replace(ano_mes, "\", "\\"), "'", "''") & "'"
        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                ' A zero count jumps to the end and returns False without checking resumo_cfop.
                If rst.Fields("contador").Value > 0 Then
                    ret = True
                Else
                    rst.Close()
                    GoTo Resumo_FAT
                End If
            End If
            rst.Close()
        End If

        'Resumo aquisicao
        sql = "SELECT COUNT(ano_mes) contador FROM `resumo_cfop` WHERE `ano_mes` = '" & Replace(Replace(ano_mes, "\", "\\"), "'", "''") & "'"
        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                ' Reached only if the first query failed, returned no rows, or counted rows. A
                ' zero count here still forces False.
                If rst.Fields("contador").Value > 0 Then
                    ret = True
                Else
                    ret = False
                    rst.Close()
                    GoTo Resumo_FAT
                End If
            End If
            rst.Close()
        End If

Resumo_FAT:

        VerificarResumos = ret
    End Function

    Private Sub gerarResumos(ByVal ano_mes As String)
        ' The transaction lets the faturamento rows be committed or discarded as one unit.
        classMySQL.Executar("START TRANSACTION;", True, True, 0)
        'Resumo faturamento
        If Not importarFaturamento(ano_mes) Then
            'Cancelar
            MsgBox("Problemas ao gravar as informações do Resumo Faturamento.", vbCritical, "Fiscal")
            classMySQL.Executar("ROLLBACK;", True, True, 0)
            Exit Sub
        Else
            classMySQL.Executar("COMMIT;", True, True, 0)

        End If

    End Sub

    Private Sub btGerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGerar.Click
        Dim frm As New Apoio.UI.frmAguarde
        Dim msg As String
        Dim arquivoImportacao As String
        Dim rst As New ADODB.Recordset

        frm.Show(Me)
        ' Each exit path below re-enables the form and closes the wait dialog.
        Me.Enabled = False

        msg = ""
        'Verificar campos obrigatorios
        If Not VerificarCampos(msg) Then
            MsgBox(msg, vbExclamation + vbOKOnly, "Informação requerida")
            Me.Enabled = True
            frm.Close()
            Exit Sub
        End If

        Dim empresaRio As String
        Dim blocoHSigla As String

        empresaRio = getConfig("empresa.fiscal.rio", "")
        blocoHSigla = getConfig("blocoH.sigla", "")

        ' Mid takes the item text's second character, so text starting "01" gives 1. CInt throws
        ' if that character is not a digit.
        Call SPED_Bloco0(CInt(Mid(CStr(cbFinalidade.SelectedItem), 2, 1)), txtMesAno.Text, empresaRio, blocoHSigla)


        Me.Enabled = True
        frm.Close()
    End Sub

End Class
