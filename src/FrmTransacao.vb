' Maintains the transacao table from a Windows form. It loads one row by id into text boxes, a
' check box and twelve two-option combos, saves the form back as an insert or an update, deletes
' the loaded row, and replaces the whole table from a fixed-width text file. txtCodigoPrincipal is
' the shared state: it is filled only after a row is loaded or inserted, and whether it is empty
' decides if Salvar updates or inserts and if Excluir may run. carregarCombos must run on Load
' before Localizar or Salvar, because both map database values to combo items through the
' two-digit prefix such as "01 - ".
Imports Modulos

Public Class FrmTransacao

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
    Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click
        Importar()
    End Sub
    ''' <summary>
    ''' Works only on the row held in txtCodigoPrincipal, not on whatever is typed in txtCodigo. It
    ''' asks for confirmation first. If Executar returns False it exits without clearing, so the
    ''' form still shows the row; on success the form is cleared.
    ''' </summary>
    Private Sub Excluir()

        Dim sqlDel As String

        If txtCodigoPrincipal.Text.Length <= 0 Then
            MsgBox("É necessário informar uma Transação antes de excluir.", vbExclamation, "Informação requerida")
            Exit Sub
        Else
            If MsgBox("Deseja realmente excluir essa Transação?", vbQuestion + vbYesNo, "Excluir Transação") = vbNo Then
                Exit Sub
            End If

            ' The id is the zero-padded text kept in txtCodigoPrincipal, for example "00042",
            ' placed into the SQL as it stands.
            sqlDel = "delete from transacao where id=" & txtCodigoPrincipal.Text

            If Not classMySQL.Executar(sqlDel, True, True, 0) Then
                Exit Sub
            End If

            Call classPrincipal.LimparForm(Me)


            MsgBox("Transação excluída com sucesso.", vbInformation, "Confirmação")

        End If
    End Sub
    ''' <summary>
    ''' Public, and its name is what PesquisaSimples hands to the search form as the method to call
    ''' back. It clears the form before querying, so an id with no row, or a failed query, leaves a
    ''' blank form with txtCodigoPrincipal empty.
    ''' </summary>
    Public Sub Localizar(id As Double)
        Dim sqlSel As String
        Dim rstTemp As New ADODB.Recordset
        sqlSel = "select *  from `transacao`" & _
                 " where `id`=" & id
        Call classPrincipal.LimparForm(Me)

            If Not classMySQL.Consultar(sqlSel, rstTemp, True, True) Then
                Exit Sub
            End If

            If rstTemp.RecordCount > 0 Then

                ' Pads the id to five digits, so 42 shows as "00042". Filling txtCodigoPrincipal
                ' too makes the next Salvar an update and allows Excluir.
                txtCodigo.Text = Format(id, "00000")
                txtCodigoPrincipal.Text = txtCodigo.Text
                txtDescricao.Text = rstTemp.Fields("descricao").Value & ""

                ' Only the value 1 checks the box; Salvar writes 2 for unchecked, and any other
                ' value also unchecks it.
                If rstTemp.Fields("ativo").Value = 1 Then
                    chkAtivo.Checked = True
                Else
                    chkAtivo.Checked = False
                End If


                ' Each non-null code is turned into a two-digit prefix and searched in its combo.
                ' A stored 2 becomes "02 - ", which matches "02 - NÃO" at index 1. A value with no
                ' matching item makes FindString return -1, which leaves the combo with no
                ' selection.
                If Not IsDBNull(rstTemp.Fields("contas_pagar").Value) Then
                    CmbContasAPagar.SelectedIndex = CmbContasAPagar.FindString(Format(rstTemp.Fields("contas_pagar").Value, "00") + " - ")
                End If

                If Not IsDBNull(rstTemp.Fields("inss").Value) Then
                    cmbInss.SelectedIndex = cmbInss.FindString(Format(rstTemp.Fields("inss").Value, "00") + " - ")
                End If

                If Not IsDBNull(rstTemp.Fields("pis").Value) Then
                    cmbPis.SelectedIndex = cmbPis.FindString(Format(rstTemp.Fields("pis").Value, "00") + " - ")
                End If

                If Not IsDBNull(rstTemp.Fields("cofins").Value) Then
                    cmbCofins.SelectedIndex = cmbCofins.FindString(Format(rstTemp.Fields("cofins").Value, "00") + " - ")
                End If

                If Not IsDBNull(rstTemp.Fields("cs_II").Value) Then
                    cmbCsII.SelectedIndex = cmbCsII.FindString(Format(rstTemp.Fields("cs_II").Value, "00") + " - ")
                End If

                If Not IsDBNull(rstTemp.Fields("irrf").Value) Then
                    cmbIrrf.SelectedIndex = cmbIrrf.FindString(Format(rstTemp.Fields("irrf").Value, "00") + " - ")
                End If

                If Not IsDBNull(rstTemp.Fields("icms").Value) Then
                    cmbIcms.SelectedIndex = cmbIcms.FindString(Format(rstTemp.Fields("icms").Value, "00") + " - ")
                End If

                If Not IsDBNull(rstTemp.Fields("livro").Value) Then
                    cmbLivro.SelectedIndex = cmbLivro.FindString(Format(rstTemp.Fields("livro").Value, "00") + " - ")
                End If

                If Not IsDBNull(rstTemp.Fields("lancto").Value) Then
                    cmbLancamento.SelectedIndex = cmbLancamento.FindString(Format(rstTemp.Fields("lancto").Value, "00") + " - ")
                End If

                If Not IsDBNull(rstTemp.Fields("est").Value) Then
                    cmbEsp.SelectedIndex = cmbEsp.FindString(Format(rstTemp.Fields("est").Value, "00") + " - ")
                End If

                If Not IsDBNull(rstTemp.Fields("iss").Value) Then
                    cmbIss.SelectedIndex = cmbIss.FindString(Format(rstTemp.Fields("iss").Value, "00") + " - ")
                End If

                If Not IsDBNull(rstTemp.Fields("con").Value) Then
                    cmbCon.SelectedIndex = cmbCon.FindString(Format(rstTemp.Fields("con").Value, "00") + " - ")
                End If

                ' Concatenating with "" turns a DBNull value into an empty string instead of
                ' failing on assignment.
                txtContaCredito.Text = rstTemp.Fields("conta_credito").Value & ""
                txtContaDebito.Text = rstTemp.Fields("conta_debito").Value & ""
                txtTipo.Text = rstTemp.Fields("tipo").Value & ""

            End If

    End Sub
    ''' <summary>
    ''' Replaces the whole table. Every row is deleted before the file is read, so if any later
    ''' insert fails, the rows inserted so far stay in the table and the failure message is shown.
    ''' Exit Try jumps to the Finally block with sucesso still False.
    ''' </summary>
    Private Sub Importar()



        'É claro tem que abrir
        ofd.Title = "Abir arquivo texto de transações"
        ofd.Filter = "Arquivos Textos (*.txt)|*.txt"


        If ofd.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        Dim arquivo As String
        arquivo = ofd.FileName
        ' Once the dialog returns, a file that no longer exists ends the import silently, with no
        ' message.
        If Not IO.File.Exists(arquivo) Then Exit Sub


        Dim Frm As New Apoio.UI.frmAguarde
        Dim ler As IO.StreamReader = Nothing
        Dim sucesso As Boolean = False

        Frm.Show(Me)
        ' The form stays disabled while the wait window is open. Finally re-enables it and closes
        ' that window on every exit path, including exceptions, which then propagate without
        ' reaching the message boxes below.
        Me.Enabled = False

        Try
        If IO.File.Exists(arquivo) Then


            Dim sqlCommand As String
            Dim cod As Double
            Dim ativo As Integer
            Dim desc As String
            Dim sqlIsert As String
            Dim str As String

            'apaga todos os dados da tabela
            sqlCommand = "delete from transacao"
            ' If the delete fails, nothing is read or inserted, and the failure message follows.
            If Not classMySQL.Executar(sqlCommand, True, True, 0) Then Exit Try

            sqlCommand = "analyze table transacao"
            ' The result of this call is ignored, so the import continues even if it fails.
            Call classMySQL.Executar(sqlCommand, True, True, 0)

            ler = New IO.StreamReader(arquivo, System.Text.Encoding.UTF8)

            cod = 0
            ativo = 0
            desc = ""
            sqlIsert = ""
            str = ""


            ' Reading stops at the first empty line. Any lines after it are skipped, and the
            ' import still counts as successful.
            Do While ler.EndOfStream = False

                str = ler.ReadLine

                If str <> "" Then

                    ' Fixed-width layout: characters 1–4 hold the id, 5–10 the active flag, and 11
                    ' onward the description. For example, "0042000001Venda" gives cod 42, ativo 1
                    ' and desc "Venda". The text-to-number conversions are implicit, so
                    ' non-numeric or missing digits throw an exception.
                    cod = Mid(str, 1, 4)
                    ativo = Mid(str, 5, 6)
                    desc = Mid(str, 11)

                    sqlIsert = "insert into transacao set "
                    ' cod is a Double, and whole values print without decimals, so 42 is written
                    ' as id=42.
                    sqlIsert = sqlIsert & "id=" & cod & ","
                    sqlIsert = sqlIsert & "ativo=" & ativo & ","
                    sqlIsert = sqlIsert & "descricao='" & TextoSql(desc) & "'"
                    If Not classMySQL.Executar(sqlIsert, True, True, 0) Then Exit Try
                Else
                    Exit Do
                End If
            Loop
            ' Reached only when every non-empty line before the end, or before the first blank
            ' line, was inserted.
            sucesso = True


        End If

        Finally
            If ler IsNot Nothing Then ler.Close()

            Me.Enabled = True
            Frm.Close()
        End Try

        If sucesso Then
            MsgBox("Importação realizada com sucesso.", vbInformation, "Importação")
        Else
            MsgBox("Falha na importação das transações.", vbCritical, "Importação")
        End If

    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        Call Excluir()
    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Call PesquisaSimples()
    End Sub
    ''' <summary>
    ''' Configures the search form with this form, the name of the callback method, the table, the
    ''' sort column and the three column sets from modVariavelPesq. Show(Me) is modeless, so this
    ''' returns at once and the chosen row arrives later through Localizar.
    ''' </summary>
    Private Sub PesquisaSimples()
        'para ser chamado no botão pesquisar 
        Dim Frm As New Apoio.UI.frmPesquisaSimples

        Frm.p1FormOrigem = Me
        Frm.p2MetodoOrigem = "Localizar"
        Frm.p3Tabela = "transacao"
        Frm.p5OrdemListagem = "`id`"
        Frm.p6Colunas = modVariavelPesq.transacaoPesqP6
        Frm.p7ColunasLista = modVariavelPesq.transacaoPesqP7
        Frm.p8ColunasFiltro = modVariavelPesq.transacaoPesqP8

        Frm.Show(Me)
    End Sub
    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown

        Select Case e.KeyCode

            Case Keys.Enter
                If txtCodigo.Text.Length > 0 Then
                    ' The typed text is converted implicitly to the Double parameter, so "42"
                    ' loads id 42.
                    Call Localizar(txtCodigo.Text)
                End If
            Case Keys.F3
                Call PesquisaSimples()
        End Select

    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Call classPrincipal.SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub


    ''' <summary>
    ''' Checks the fields in order: code present, code numeric, description present. In update mode
    ''' the SET list has no id, so a changed txtCodigo is not saved, and the row is found by
    ''' txtCodigoPrincipal. In insert mode the typed code becomes the id.
    ''' </summary>
    Private Sub Salvar()


        Dim sqlSave As String
        Dim sqlSel As String
        Dim rstTemp As ADODB.Recordset
        Dim codigo As Long


        sqlSave = ""
        sqlSel = ""


        If txtCodigo.Text.Length <= 0 Then
            MsgBox("Código obrigatório.", vbOKOnly + vbCritical, "Fiscal.Net")
            Exit Sub
        End If

        ' TryParse rejects text such as "12a", and values outside the Long range.
        If Not Long.TryParse(txtCodigo.Text, codigo) Then
            MsgBox("Código inválido.", vbOKOnly + vbCritical, "Fiscal.Net")
            txtCodigo.Focus()
            Exit Sub
        End If


        If txtDescricao.Text.Length <= 0 Then
            MsgBox("Descrição obrigatório.", vbOKOnly + vbCritical, "Fiscal.Net")
            Exit Sub
        End If


        If txtCodigoPrincipal.Text.Length > 0 Then
            sqlSave = "update transacao set "
        Else
            'VERIFICAR SE O CÓDIGO JÁ EXISTE
            rstTemp = New ADODB.Recordset
            ' Duplicate ids are checked only for new records; in update mode the id is never
            ' changed.
            sqlSel = "SELECT * FROM transacao WHERE id = " & CStr(codigo)
            Call classMySQL.Consultar(sqlSel, rstTemp, True, True)

            If rstTemp.RecordCount > 0 Then
                MsgBox("Código já existe na base de dados.", vbOKOnly + vbCritical, "Fiscal.Net")
                txtCodigo.Focus()
                Exit Sub
            End If


            sqlSave = "insert into transacao set "
            sqlSave = sqlSave & "id=" & CStr(codigo) & ","

        End If


        sqlSave = sqlSave & "descricao='" & TextoSql(txtDescricao.Text) & "',"

        If chkAtivo.Checked = True Then
            sqlSave = sqlSave & "ativo = 1, "
        Else
            ' Unchecked is stored as 2, not 0, matching the "02" code the combos use for NÃO.
            sqlSave = sqlSave & "ativo = 2, "

        End If



        ' A combo with empty Text is left out of the SET list, so an update keeps that column's
        ' current value. Otherwise the first two characters of the selected item are written as a
        ' number, for example "02 - NÃO" gives contas_pagar=02.
        If CmbContasAPagar.Text.Length > 0 Then
            sqlSave = sqlSave & "contas_pagar=" & Microsoft.VisualBasic.Left(CmbContasAPagar.SelectedItem, 2) & ","
        End If

        If cmbInss.Text.Length > 0 Then
            sqlSave = sqlSave & "inss=" & Microsoft.VisualBasic.Left(cmbInss.SelectedItem, 2) & ","
        End If

        If cmbPis.Text.Length > 0 Then
            sqlSave = sqlSave & "pis=" & Microsoft.VisualBasic.Left(cmbPis.SelectedItem, 2) & ","
        End If

        If cmbCsII.Text.Length > 0 Then
            sqlSave = sqlSave & "cs_II=" & Microsoft.VisualBasic.Left(cmbCsII.SelectedItem, 2) & ","
        End If

        If cmbLancamento.Text.Length > 0 Then
            sqlSave = sqlSave & "lancto=" & Microsoft.VisualBasic.Left(cmbLancamento.SelectedItem, 2) & ","
        End If

        If cmbIrrf.Text.Length > 0 Then
            sqlSave = sqlSave & "irrf=" & Microsoft.VisualBasic.Left(cmbIrrf.SelectedItem, 2) & ","
        End If

        If cmbIcms.Text.Length > 0 Then
            sqlSave = sqlSave & "icms=" & Microsoft.VisualBasic.Left(cmbIcms.SelectedItem, 2) & ","
        End If

        If cmbEsp.Text.Length > 0 Then
            sqlSave = sqlSave & "est=" & Microsoft.VisualBasic.Left(cmbEsp.SelectedItem, 2) & ","
        End If

        If cmbCofins.Text.Length > 0 Then
            sqlSave = sqlSave & "cofins=" & Microsoft.VisualBasic.Left(cmbCofins.SelectedItem, 2) & ","
        End If

        If cmbIss.Text.Length > 0 Then
            sqlSave = sqlSave & "iss=" & Microsoft.VisualBasic.Left(cmbIss.SelectedItem, 2) & ","
        End If

        If cmbCon.Text.Length > 0 Then
            sqlSave = sqlSave & "con=" & Microsoft.VisualBasic.Left(cmbCon.SelectedItem, 2) & ","
        End If

        If cmbLivro.Text.Length > 0 Then
            sqlSave = sqlSave & "livro=" & Microsoft.VisualBasic.Left(cmbLivro.SelectedItem, 2) & ","
        End If

        ' These three are always appended, so the statement always ends with a comma, which the
        ' next step removes: "...tipo='X'," becomes "...tipo='X'".
        sqlSave = sqlSave & "conta_credito='" & TextoSql(txtContaCredito.Text) & "',"
        sqlSave = sqlSave & "conta_debito='" & TextoSql(txtContaDebito.Text) & "',"
        sqlSave = sqlSave & "tipo='" & TextoSql(txtTipo.Text) & "',"

        If Microsoft.VisualBasic.Right(sqlSave, 1) = "," Then
            sqlSave = Microsoft.VisualBasic.Left(sqlSave, Len(sqlSave) - 1)

        End If

        ' The WHERE clause is added only in update mode; in insert mode the statement carries its
        ' own id.
        If txtCodigoPrincipal.Text.Length > 0 Then
            sqlSave = sqlSave & " where `id`=" & txtCodigoPrincipal.Text
        End If

            If Not classMySQL.Executar(sqlSave, True, True, 0) Then
                Exit Sub
            Else

                ' Only after an insert, the code is padded to five digits, so "42" becomes
                ' "00042". Storing it in txtCodigoPrincipal turns later saves into updates and
                ' enables Excluir. The same success text is shown for updates.
                If txtCodigoPrincipal.Text.Length <= 0 Then
                    txtCodigoPrincipal.Text = txtCodigo.Text.PadLeft(5, "0")
                    txtCodigo.Text = txtCodigoPrincipal.Text
                End If


                MsgBox("Transação incluída com sucesso.", vbInformation, "Salvo com sucesso")
            End If

    End Sub

    ''' <summary>
    ''' Returns "" for Nothing. Otherwise it doubles each backslash and then each single quote, so
    ''' O'Brien becomes O''Brien and C:\x becomes C:\\x inside a quoted SQL literal.
    ''' </summary>
    Private Function TextoSql(ByVal valor As String) As String
        If valor Is Nothing Then
            Return ""
        End If
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        Call classPrincipal.LimparForm(Me)
    End Sub

    Private Sub FrmTransacao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The combos must hold their items before any row is loaded or saved.
        Call carregarCombos()


    End Sub

    ''' <summary>
    ''' Clears first, so a repeated call does not duplicate items. Each combo ends up with "01 -
    ''' SIM" at index 0 and "02 - NÃO" at index 1. Localizar searches for these prefixes, and Salvar
    ''' reads them back as the stored value.
    ''' </summary>
    Private Sub carregarCombos()

        Call limparCombos()

        CmbContasAPagar.Items.Add(Format(1, "00") + " - SIM")
        CmbContasAPagar.Items.Add(Format(2, "00") + " - NÃO")

        cmbInss.Items.Add(Format(1, "00") + " - SIM")
        cmbInss.Items.Add(Format(2, "00") + " - NÃO")

        cmbPis.Items.Add(Format(1, "00") + " - SIM")
        cmbPis.Items.Add(Format(2, "00") + " - NÃO")

        cmbCsII.Items.Add(Format(1, "00") + " - SIM")
        cmbCsII.Items.Add(Format(2, "00") + " - NÃO")

        cmbIrrf.Items.Add(Format(1, "00") + " - SIM")
        cmbIrrf.Items.Add(Format(2, "00") + " - NÃO")

        cmbLancamento.Items.Add(Format(1, "00") + " - SIM")
        cmbLancamento.Items.Add(Format(2, "00") + " - NÃO")

        cmbIcms.Items.Add(Format(1, "00") + " - SIM")
        cmbIcms.Items.Add(Format(2, "00") + " - NÃO")

        cmbEsp.Items.Add(Format(1, "00") + " - SIM")
        cmbEsp.Items.Add(Format(2, "00") + " - NÃO")

        cmbCofins.Items.Add(Format(1, "00") + " - SIM")
        cmbCofins.Items.Add(Format(2, "00") + " - NÃO")

        cmbIss.Items.Add(Format(1, "00") + " - SIM")
        cmbIss.Items.Add(Format(2, "00") + " - NÃO")

        cmbCon.Items.Add(Format(1, "00") + " - SIM")
        cmbCon.Items.Add(Format(2, "00") + " - NÃO")

        cmbLivro.Items.Add(Format(1, "00") + " - SIM")
        cmbLivro.Items.Add(Format(2, "00") + " - NÃO")

    End Sub
    ''' <summary>
    ''' Removes the items only. The selection is lost with them, and the form's text boxes are not
    ''' touched.
    ''' </summary>
    Private Sub limparCombos()

        CmbContasAPagar.Items.Clear()

        cmbInss.Items.Clear()

        cmbPis.Items.Clear()

        cmbCsII.Items.Clear()

        cmbLancamento.Items.Clear()
        cmbIrrf.Items.Clear()

        cmbIcms.Items.Clear()
        cmbEsp.Items.Clear()
        cmbCofins.Items.Clear()
        cmbIss.Items.Clear()
        cmbCon.Items.Clear()

        cmbLivro.Items.Clear()

    End Sub

End Class
