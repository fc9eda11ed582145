' Form for viewing, saving and deleting the note-numbering setting kept in the numeracaoNota
' table. On load it fills the type combo with its two options, then copies the table's current row
' into the fields. Whether txtCodigoPrincipal holds an id decides the path: filled means a row
' exists, so Save updates it and Delete removes it; empty means Save inserts one.
Imports Modulos

Public Class FrmNumeracaoNota
    Private Sub FrmNumeracaoNota_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        carregarTipoNumeracao()
        carregarInformacoesNumeracao()
    End Sub
    ''' <summary>
    ''' Format(1, "00") yields "01", so the items read "01 - SIM" and "02 - NÃO"; FindString matches
    ''' by prefix, so "SIM" is the default.
    ''' </summary>
    Private Sub carregarTipoNumeracao()
        cmbNumeracaoUnica.Items.Clear()
        cmbNumeracaoUnica.Items.Add(Format(1, "00") & " - SIM")
        cmbNumeracaoUnica.Items.Add(Format(2, "00") & " - NÃO")
        cmbNumeracaoUnica.SelectedIndex = cmbNumeracaoUnica.FindString("01")
    End Sub
    ''' <summary>
    ''' Only the recordset's current row is read. If the table is empty the fields and the default
    ''' combo choice stay as they are; if the query fails the number box is set to 0.
    ''' </summary>
    Private Sub carregarInformacoesNumeracao()
        Dim strSql = "select * from numeracaoNota"
        Dim rsNumeracao As ADODB.Recordset
        rsNumeracao = New ADODB.Recordset
        If classMySQL.Consultar(strSql, rsNumeracao, True, True) Then
            If rsNumeracao.RecordCount > 0 Then
                txtCodigoPrincipal.Text = rsNumeracao.Fields("id").Value
                txtNumeroSaida.Text = rsNumeracao.Fields("numeroSaida").Value
                If Not IsDBNull(rsNumeracao.Fields("tipoNumeracao").Value) Then
                    ' A stored value of 2 becomes "02 - ", which matches "02 - NÃO". A null value
                    ' keeps the default choice.
                    cmbNumeracaoUnica.SelectedIndex = cmbNumeracaoUnica.FindString(Format(rsNumeracao.Fields("tipoNumeracao").Value, "00") & " - ")
                End If
            End If
        Else
            txtNumeroSaida.Text = 0
        End If
    End Sub
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        Excluir()
    End Sub

    Private Sub Excluir()
        ' An empty id means no saved row is loaded, so there is nothing to delete.
        If Not (txtCodigoPrincipal.Text.Length > 0) Then
            MsgBox("É necessário informar uma numeração antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        If MsgBox("Deseja realmente excluir essa numeração?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Excluir numeração") = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim strsql As String
        strsql = "delete from numeracaoNota where id=" & txtCodigoPrincipal.Text
        If classMySQL.Executar(strsql, True, True, 0) Then
            classPrincipal.LimparForm(Me)
            MsgBox("Numeração excluída com sucesso.", MsgBoxStyle.Information, "Confirmação")
        End If
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub
    Private Sub Salvar()
        Dim strSql As String

        ' A filled id updates that row; an empty one inserts a new row.
        If (txtCodigoPrincipal.Text.Length > 0) Then
            strSql = "update numeracaoNota set "
            ' Val reads only the leading numeric part of the text, so "" gives 0 and "12abc" gives
            ' 12.
            strSql = strSql & "numeroSaida=" & Val(txtNumeroSaida.Text) & ","
            ' Only the exact text "01 - SIM" stores 1; any other combo text stores 2.
            If (cmbNumeracaoUnica.Text = "01 - SIM") Then
                strSql = strSql & "tipoNumeracao=1"
            Else
                strSql = strSql & "tipoNumeracao=2"
            End If
            strSql = strSql & " where id=" & txtCodigoPrincipal.Text
        Else
            strSql = "insert into numeracaoNota set "
            ' Insert always writes id 1, so the table is meant to hold a single row.
            ' txtCodigoPrincipal is filled after a successful insert, so a second save before
            ' reopening takes the update branch.
            strSql = strSql & "id=1,"
            strSql = strSql & "numeroSaida=" & Val(txtNumeroSaida.Text) & ","
            If (cmbNumeracaoUnica.Text = "01 - SIM") Then
                strSql = strSql & "tipoNumeracao=1"
            Else
                strSql = strSql & "tipoNumeracao=2"
            End If
        End If
        If classMySQL.Executar(strSql, True, True, 0) Then
            ' After an update the id is already filled, so this line changes nothing.
            If txtCodigoPrincipal.Text.Length = 0 Then txtCodigoPrincipal.Text = "1"
            MsgBox("Numeração incluído com sucesso.", MsgBoxStyle.Information, "Salvo com sucesso")
        End If
    End Sub

    Private Sub txtNumeroSaida_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumeroSaida.KeyPress
        ' Each keystroke in the number box is passed to classPrincipal.SomenteInteger before it
        ' reaches the text.
        classPrincipal.SomenteInteger(e.KeyChar, txtNumeroSaida, False)
    End Sub
End Class
