' Maintains monthly gross revenue records in the `renda_bruta` table, where each row is keyed by
' an integer `ano_mes` in yyyymm form. On load, carregarLista fills the grid. Saving runs
' VerificarCampos, then the duplicate check in VerificarCodigo, then an INSERT. After a successful
' insert or delete, the grid is reloaded and the inputs are reset.
Imports ADODB
Imports Apoio.UI
Imports Modulos

Public Class FrmCadastroReceitaBruta

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor.KeyPress
        SomenteDouble(e.KeyChar, txtValor, False)
    End Sub

    Private Sub FrmCadastroReceitaBruta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarLista()
    End Sub

    Private Sub carregarLista()
        Dim Carregando = New frmAguarde
        Dim Consulta As String
        Dim Rst As New Recordset


        ' Locks the form while the wait dialog is shown; it is re-enabled at the end.
        Me.Enabled = False
        Carregando.Show(Me)

        dgvBloco1.Rows.Clear()
        Consulta = "SELECT * FROM `renda_bruta` ORDER BY `ano_mes`"
        If (Consultar(Consulta, Rst, True, True)) Then
            Dim periodo As String
            Do While Not (Rst.EOF)
                ' Turns the stored yyyymm key into mm/yyyy for display, e.g. 202403 becomes
                ' "03/2024".
                periodo = Mid(Rst("ano_mes").Value, 5, 2) & "/" & Mid(Rst("ano_mes").Value, 1, 4)
                ' The third column keeps the raw key, which btExcluir_Click reads to build its
                ' DELETE.
                Me.dgvBloco1.Rows.Add(periodo, Format(Rst("valor").Value, "Standard"), Rst("ano_mes").Value)
                Rst.MoveNext()
            Loop

            Me.dgvBloco1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            Rst.Close()
        End If

        Me.Enabled = True
        Carregando.Close()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Salvar()

    End Sub

    Private Sub limparCampos()
        txtMesAno.Text = ""
        ' Resets the value to the zero text that VerificarCampos rejects, so a new amount must be
        ' typed.
        txtValor.Text = "0,00"
    End Sub
    Private Sub Salvar()
        Dim Mensagem As String = ""
        Dim referencia As Integer

        If Not VerificarCampos(Mensagem) Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
        Else
            Mensagem = ""
            ' Reorders six-digit mmyyyy input into the yyyymm key, e.g. "032024" becomes "2024" &
            ' "03" = 202403.
            referencia = CInt(Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2))

            If Not VerificarCodigo(Mensagem) Then
                MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Else
                Dim strSql As String
                strSql = "INSERT INTO `renda_bruta` SET "
                strSql &= "`ano_mes`=" & referencia & ","
                ' CDbl parses in the current culture, while the invariant culture keeps a dot as
                ' the decimal separator in the SQL literal.
                strSql &= "`valor`=" & CDbl(txtValor.Text.Trim).ToString(Globalization.CultureInfo.InvariantCulture) & " "

                If Executar(strSql, True, True, 0) Then
                    MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")
                    carregarLista()
                    limparCampos()

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs every check and appends one message line per failure, so the user sees all problems at
    ''' once.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        VerificarCampos = True

        If (txtMesAno.Text.Length < 6) Then
            VerificarCampos = False
            mensagem = "O Campo competência é obrigátorio." & vbNewLine
        End If

        If (txtValor.Text.Length <= 0) Then
            VerificarCampos = False
            mensagem = mensagem & "O Campo valor é obrigátorio." & vbNewLine
        Else
            ' A value that parses to zero is rejected, as well as an empty field.
            If (CDbl(txtValor.Text) = 0) Then
                VerificarCampos = False
                mensagem = mensagem & "O Campo valor não pode ser 0,00 (zero)." & vbNewLine
            End If
        End If

    End Function
    Private Function VerificarCodigo(ByRef mensagem As String) As Boolean
        Dim Rst As New Recordset
        Dim Consulta As String
        VerificarCodigo = True
        ' Builds the key the same way as Salvar so the lookup matches what would be inserted.
        Dim referencia As Integer = CInt(Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2))
        Consulta = "SELECT `ano_mes` FROM `renda_bruta` WHERE `ano_mes` = " & referencia
        Call Consultar(Consulta, Rst, True, True)

        ' Any matching row means this month already has an entry, so the insert is refused.
        If (Rst.RecordCount > 0) Then
            VerificarCodigo = False
            mensagem = "Existe um registro cadastrado com essa competência."
        End If
        Rst.Close()
    End Function

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        If (dgvBloco1.Rows.Count > 0) Then
            ' Deletes by the key in column 2 of the selected row, not by the formatted period
            ' text.
            Dim ano_mes As String = CStr(CInt(dgvBloco1.Item(2, dgvBloco1.CurrentRow.Index).Value))
            Dim strSql = "DELETE FROM `renda_bruta` WHERE `ano_mes`=" & ano_mes & " "
            If Executar(strSql, True, True, 0) Then

                MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
                carregarLista()
                limparCampos()
            End If
        Else
            MsgBox("Não existe itens para exclusão !", MsgBoxStyle.Information, "Atenção")

        End If
    End Sub
End Class
