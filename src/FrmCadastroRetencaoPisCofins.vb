' Keeps monthly PIS and COFINS retention records in the retencao_pis_cofins table. On load the
' grid is filled newest first. Saving validates the fields, rejects a competence that already
' exists, inserts the row, then reloads the grid and clears the inputs. Deleting uses the integer
' anomes key, which carregarLista places in grid column 0.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports ADODB

Public Class FrmCadastroRetencaoPisCofins

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub txtPis_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPis.KeyPress
        ' Each amount box sends its keystrokes to the shared SomenteDouble helper; txtCofins and
        ' txtBase do the same.
        SomenteDouble(e.KeyChar, txtPis, False)
    End Sub

    Private Sub txtCofins_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCofins.KeyPress
        SomenteDouble(e.KeyChar, txtCofins, False)
    End Sub

    Private Sub FrmCadastroRetencaoPisCofins_Load(sender As Object, e As EventArgs) Handles Me.Load
        carregarLista()
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        excluir()
    End Sub

    Private Sub limparCampos()
        txtMesAno.Text = ""
        ' Amounts reset to comma-decimal text, the same format Salvar later converts by swapping
        ' the comma for a dot.
        txtPis.Text = "0,00"
        txtCofins.Text = "0,00"
        txtBase.Text = "0,00"
    End Sub

    Private Sub carregarLista()
        Dim msgAguarde As Apoio.UI.frmAguarde = New Apoio.UI.frmAguarde
        Dim sql As String
        Dim rst As New Recordset

        ' The form stays disabled behind the wait dialog while the grid loads, and is re-enabled
        ' whether or not the query returned rows.
        Me.Enabled = False
        msgAguarde.Show(Me)

        ' Clearing first keeps a reload after save or delete from appending duplicate rows.
        dgvBloco1.Rows.Clear()

        ' Because anomes is stored as yyyymm, descending order puts the latest competence first.
        sql = "SELECT * FROM `retencao_pis_cofins` ORDER BY `anomes` desc"
        If Consultar(sql, rst, True, True) Then

            Do Until rst.EOF

                ' Column order matters: excluir reads the key from column 0. The "Standard" format
                ' shows amounts with two decimals.
                dgvBloco1.Rows.Add(rst.Fields("anomes").Value, _
                                   rst.Fields("mes_ano").Value, _
                                   Format(rst.Fields("base").Value, "Standard"), _
                                   Format(rst.Fields("valor_pis").Value, "Standard"), _
                                   Format(rst.Fields("valor_cofins").Value, "Standard"))

                rst.MoveNext()
            Loop
            dgvBloco1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            rst.Close()

        End If

        Me.Enabled = True
        msgAguarde.Close()

    End Sub

    ''' <summary>
    ''' Messages are appended, so the caller must pass an empty or existing string. Competence is
    ''' only checked for exactly six characters, read as MMYYYY.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean

        VerificarCampos = True

        ' Each failing check appends its message, so every failing field's text is shown.
        If Not (txtMesAno.Text.Length = 6) Then
            VerificarCampos = False
            mensagem &= "O Campo competência é obrigátorio." & vbCrLf
        End If

        If Not (txtBase.Text.Length > 0) Then
            VerificarCampos = False
            mensagem &= "O Campo valor da base de calculo é obrigátorio." & vbCrLf
        End If

        If Not (txtPis.Text.Length > 0) Then
            VerificarCampos = False
            mensagem &= "O Campo valor do PIS é obrigátorio." & vbCrLf
        End If

        If Not (txtCofins.Text.Length > 0) Then
            VerificarCampos = False
            mensagem &= "O Campo valor do COFINS é obrigátorio." & vbCrLf
        End If

    End Function

    ''' <summary>
    ''' Unlike VerificarCampos, this assigns the message instead of appending it. Salvar calls it
    ''' only after validation passed, so nothing is lost.
    ''' </summary>
    Private Function VerificarCodigo(ByRef mensagem As String) As Boolean
        VerificarCodigo = True
        Dim sql As String
        Dim rst As New Recordset
        Dim anomes As Integer

        ' Example: "032024" gives "2024" & "03" = "202403", which is implicitly converted to the
        ' Integer 202403.
        anomes = Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)

        sql = "SELECT `anomes` FROM `retencao_pis_cofins` WHERE `anomes` = " & anomes

        Consultar(sql, rst, True, True)
        If rst.RecordCount > 0 Then
            VerificarCodigo = False
            mensagem = "Existe um registro cadastrado com essa competência."
        End If
        rst.Close()
    End Function


    Private Sub Salvar()
        Dim sql As String
        Dim mensagem As String = ""
        Dim anomes As Integer
        Dim mes_ano As String

        If VerificarCampos(mensagem) = False Then
            MsgBox(mensagem, vbExclamation, "Informação requerida")
            Exit Sub
        End If

        anomes = Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)
        ' The same input yields the display text "03/2024", which is stored alongside the key.
        mes_ano = Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)

        If VerificarCodigo(mensagem) = False Then
            MsgBox(mensagem, vbExclamation, "Informação requerida")
            Exit Sub
        Else


            sql = "INSERT INTO `retencao_pis_cofins` SET "
            sql += "`anomes`=" & anomes & ","
            sql += "`mes_ano`='" & mes_ano & "',"
            ' For example, "1234,56" becomes "1234.56", and Val returns 1234.56. Invariant
            ' formatting keeps the dot in the SQL text whatever the machine culture is.
            sql += "`base`=" & Val(Replace(txtBase.Text.Trim, ",", ".")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            sql += "`valor_pis`=" & Val(Replace(txtPis.Text.Trim, ",", ".")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            sql += "`valor_cofins`=" & Val(Replace(txtCofins.Text.Trim, ",", ".")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "

            ' If Executar reports failure, the grid and fields are left as they were.
            If Executar(sql, True, True, 0) = False Then
                Exit Sub
            End If

            MsgBox("Registro salvo com sucesso.", vbInformation, "Sucesso ao salvar")
            carregarLista()
            limparCampos()

        End If
    End Sub


    Private Sub excluir()
        Dim sql As String
        Dim id As String

        If (dgvBloco1.Rows.Count > 0) Then
            ' The key comes from column 0 of the current row, which is the anomes value loaded by
            ' carregarLista.
            id = dgvBloco1(0, dgvBloco1.CurrentRow.Index).Value

            sql = "DELETE FROM `retencao_pis_cofins` WHERE `anomes`=" & id
            If Executar(sql, True, True, 0) = False Then
                Exit Sub
            End If

            MsgBox("Registro excluído com sucesso.", vbInformation, "Confirmação")
            carregarLista()
            limparCampos()
        Else
            ' Reached when the grid has no rows, so there is no current row to read.
            MsgBox("Não existe itens para exclusão !", vbInformation, "Atenção")
        End If
    End Sub

    Private Sub txtBase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBase.KeyPress
        SomenteDouble(e.KeyChar, txtBase, False)
    End Sub
End Class
