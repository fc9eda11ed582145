Imports Modulos

''' <summary>
''' The taxes launched for the E116 record (imposto_lancado), read by Consultas › Bloco E. One form for
''' both menu items: the month's total of a tax (no note) or the tax of one note (the note goes in
''' observacao). A row is known by its month, tax and note; saving it again replaces it.
''' </summary>
Public Class FrmImpostoLancado

    ''' <summary>
    ''' Set only in the constructor. It decides whether the note field is shown, whether Salvar
    ''' requires a note, and which rows Listar shows: rows with a note, or rows without one.
    ''' </summary>
    Private porNota As Boolean

    Public Sub New(Optional ByVal porNota As Boolean = False)
        ' Chamada necessária para o Windows Form Designer.
        InitializeComponent()

        Me.porNota = porNota
        ' The title suffix is the only visible difference between the two menu entries, since both
        ' open this same form.
        Me.Text &= IIf(porNota, " - Por nota", " - Total do mês")
        Label6.Visible = porNota
        txtObservacao.Visible = porNota
    End Sub

    Private Sub btFechar_Click(sender As Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(sender As Object, e As System.EventArgs) Handles btNovo.Click
        classPrincipal.LimparForm(GroupBox1)
        ' With no tax chosen, both Salvar and Excluir refuse to run until the user picks one
        ' again.
        cboTipoImposto.SelectedIndex = -1
        dgvImpostos.Rows.Clear()
    End Sub

    ''' <summary>The mask keeps only the digits, month then year: "032024" is 202403 and "03/2024".</summary>
    Private Function AnoMes() As Integer
        ' CInt raises an error unless these six characters are digits. Salvar checks the text as a
        ' date before calling this; Excluir and the Enter key check only its length.
        Return CInt(Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2))
    End Function

    Private Function MesAnoFormatado() As String
        ' Used both to validate the month, by prefixing a day, and as the stored mes_ano_formatado
        ' value.
        Return Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)
    End Function

    Private Sub btSalvar_Click(sender As Object, e As System.EventArgs) Handles btSalvar.Click
        ' Every check runs and appends its line, so one message box lists all missing fields at
        ' once.
        Dim mensagem As String = ""
        ' Prefixing day 01 lets IsDate check the month and year together, as in "01/03/2024".
        If Not IsDate("01/" & MesAnoFormatado()) Then mensagem &= "O Campo mês/ano é obrigátorio" & vbCrLf
        If cboTipoImposto.SelectedIndex < 0 Then mensagem &= "O Campo imposto é obrigátorio" & vbCrLf
        If txtReceita.Text.Length = 0 Then mensagem &= "O Campo código de receita é obrigátorio" & vbCrLf
        If Not IsDate(txtDataVencto.Text) Then mensagem &= "O Campo vencimento é obrigátorio" & vbCrLf
        If Not IsNumeric(txtValor.Text) Then mensagem &= "O Campo valor é obrigátorio" & vbCrLf
        If porNota AndAlso txtObservacao.Text.Trim.Length = 0 Then mensagem &= "O Campo nota é obrigátorio" & vbCrLf
        If mensagem <> "" Then
            MsgBox(mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        ' The order matches @p0 to @p6. The tax is stored 1-based, so combo index 0 is saved as 1,
        ' and Listar subtracts 1 to get the item back.
        Dim valores As Object() = {AnoMes(), cboTipoImposto.SelectedIndex + 1, txtObservacao.Text.Trim, Val(txtReceita.Text),
                                   CDate(txtDataVencto.Text), CDec(txtValor.Text), MesAnoFormatado()}
        ' The delete and the insert use the same key, so saving replaces an existing row. ifnull
        ' makes a NULL note and an empty note count as the same key.
        classMySQL.Executar("delete from imposto_lancado where anomes=@p0 and tipo_imposto=@p1 and ifnull(observacao,'')=@p2", True, True, 0, valores)
        ' The grid is refreshed only when the insert reports success.
        If classMySQL.Executar("insert into imposto_lancado set anomes=@p0, tipo_imposto=@p1, observacao=@p2, id_receita=@p3, data_vencto=@p4, valor=@p5, mes_ano_formatado=@p6", True, True, 0, valores) Then
            MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Confirmação")
            Call Listar()
        End If
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As System.EventArgs) Handles btExcluir.Click
        If txtMesAno.Text.Length < 6 OrElse cboTipoImposto.SelectedIndex < 0 Then
            MsgBox("É necessário informar um registro antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir esse registro?", vbQuestion + vbYesNo, "Excluir Registro") = vbNo Then
            Exit Sub
        End If

        ' Deletes by the same month, tax and note key that Salvar uses, taking only the first
        ' three parameters.
        classMySQL.Executar("delete from imposto_lancado where anomes=@p0 and tipo_imposto=@p1 and ifnull(observacao,'')=@p2", True, True, 0,
                            {AnoMes(), cboTipoImposto.SelectedIndex + 1, txtObservacao.Text.Trim})
        Call Listar()
        MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
    End Sub

    ''' <summary>Lists the month's rows of this form's kind (with a note or without one).</summary>
    Private Sub Listar()
        Dim rs As New ADODB.Recordset
        dgvImpostos.Rows.Clear()
        ' The expression (ifnull(observacao,'')<>'') is 1 for rows with a note and 0 otherwise.
        ' Comparing it with porNota keeps the per-note rows and the monthly-total rows in separate
        ' forms.
        If classMySQL.Consultar("select * from imposto_lancado where anomes=@p0 and (ifnull(observacao,'')<>'')=@p1 order by tipo_imposto, observacao",
                                rs, True, True, {AnoMes(), porNota}) Then
            Do While Not rs.EOF
                ' The Tipo cell holds the combo item itself, which lets the double-click reselect
                ' it. Appending "" turns a NULL observacao into an empty string.
                dgvImpostos.Rows.Add(cboTipoImposto.Items(rs.Fields("tipo_imposto").Value - 1), rs.Fields("id_receita").Value,
                                     Format(rs.Fields("data_vencto").Value, "dd/MM/yyyy"), Format(rs.Fields("valor").Value, "Standard"),
                                     rs.Fields("observacao").Value & "")
                rs.MoveNext()
            Loop
        End If
    End Sub

    Private Sub txtMesAno_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtMesAno.KeyDown
        ' The list is loaded only once all six month and year digits are typed.
        If e.KeyCode = Keys.Enter AndAlso txtMesAno.Text.Length = 6 Then
            Call Listar()
        End If
    End Sub

    ''' <summary>
    ''' The month is not copied from the row; it stays as typed in txtMesAno, which is what Listar
    ''' queried.
    ''' </summary>
    Private Sub dgvImpostos_DoubleClick(sender As Object, e As System.EventArgs) Handles dgvImpostos.DoubleClick
        If dgvImpostos.CurrentRow Is Nothing Then Exit Sub
        With dgvImpostos.CurrentRow
            cboTipoImposto.SelectedItem = .Cells(colTipo.Index).Value
            txtReceita.Text = .Cells(colReceita.Index).Value
            txtDataVencto.Text = .Cells(colVencimento.Index).Value
            txtValor.Text = .Cells(colValor.Index).Value
            ' Loading the note restores the full key, so Salvar then replaces this row and Excluir
            ' deletes it.
            txtObservacao.Text = .Cells(colObservacao.Index).Value
        End With
    End Sub

    Private Sub txtReceita_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtReceita.KeyPress
        Call classPrincipal.SomenteInteger(e.KeyChar, txtReceita, False)
    End Sub
End Class
