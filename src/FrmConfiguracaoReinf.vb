Imports Modulos

''' <summary>
''' Edits the one configuracoes_reinf row that the EFD-Reinf generation reads: the environment (its first
''' two characters are the tpAmb code), the certificate name, the declarant's CNPJ/CPF (read from its
''' sixth character on, after the five-character type) and the prefix (verProc).
''' </summary>
Public Class FrmConfiguracaoReinf

    Private Sub FrmConfiguracaoReinf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rst As New ADODB.Recordset
        ' Loads the lowest-id row, if any. The environment combo is matched on the first two
        ' characters of the stored value. The type is the first five characters trimmed and
        ' matched exactly, so "CPF  12345678901" gives "CPF" and "12345678901".
        If classMySQL.Consultar("SELECT * FROM `configuracoes_reinf` ORDER BY `id` LIMIT 1", rst, True, True) AndAlso rst.RecordCount > 0 Then
            txtCodigoPrincipal.Text = rst.Fields("id").Value
            cboAmbiente.SelectedIndex = cboAmbiente.FindString(Strings.Left(rst.Fields("ambiente").Value & "", 2))
            txtCertificado.Text = rst.Fields("certificado").Value & ""
            cboTipoInscricao.SelectedIndex = cboTipoInscricao.FindStringExact(Strings.Left(rst.Fields("cnpj_cpf").Value & "", 5).Trim)
            txtCnpjCpf.Text = Mid(rst.Fields("cnpj_cpf").Value & "", 6)
            txtPrefixo.Text = rst.Fields("prefixo").Value & ""
        End If
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Dim mensagem As String = ""
        ' All missing fields are gathered into one message, so the user sees every problem at once
        ' and nothing is saved.
        If cboAmbiente.SelectedIndex < 0 Then mensagem &= "Ambiente obrigatório." & vbCrLf
        If txtCertificado.Text.Trim.Length = 0 Then mensagem &= "Certificado digital obrigatório." & vbCrLf
        If cboTipoInscricao.SelectedIndex < 0 OrElse txtCnpjCpf.Text.Trim.Length = 0 Then mensagem &= "CNPJ/CPF obrigatório." & vbCrLf
        If txtPrefixo.Text.Trim.Length = 0 Then mensagem &= "Prefixo obrigatório." & vbCrLf
        If mensagem.Length > 0 Then
            MsgBox(mensagem, MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' PadRight(5) keeps the type at five characters so the number always starts at the sixth,
        ' as the load expects. @p4 is used only by the UPDATE.
        Dim valores As Object() = {cboAmbiente.Text, txtCertificado.Text.Trim, cboTipoInscricao.Text.PadRight(5) & txtCnpjCpf.Text.Trim, txtPrefixo.Text.Trim, txtCodigoPrincipal.Text}
        Dim sql As String = "`configuracoes_reinf` SET `ambiente`=@p0, `certificado`=@p1, `cnpj_cpf`=@p2, `prefixo`=@p3"
        If txtCodigoPrincipal.Text.Length > 0 Then
            sql = "UPDATE " & sql & " WHERE `id`=@p4"
        Else
            sql = "INSERT INTO " & sql
        End If
        If classMySQL.Executar(sql, True, True, 0, valores) Then
            ' After an insert the new id is put into txtCodigoPrincipal, so a second save updates
            ' the same row instead of inserting another.
            If txtCodigoPrincipal.Text.Length = 0 Then txtCodigoPrincipal.Text = getLastInsertID("configuracoes_reinf")
            ' The R-1000 event of the month, pending for the generation (listed by info_complementar yyyyMM).
            RegistrarEventoReinf("R-1000 - Informações do contribuinte. - " & txtCnpjCpf.Text.Trim, txtCodigoPrincipal.Text, Format(Date.Today, "yyyyMM"))
            MsgBox("Configuração salva com sucesso.", vbInformation + vbOKOnly, "Salvo com sucesso")
        End If
    End Sub

    Private Sub txtCnpjCpf_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCnpjCpf.KeyPress
        ' Both the number and the prefix go through classPrincipal.SomenteInteger on each key
        ' press.
        classPrincipal.SomenteInteger(e.KeyChar, txtCnpjCpf, False)
    End Sub

    Private Sub txtPrefixo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrefixo.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtPrefixo, False)
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
End Class
