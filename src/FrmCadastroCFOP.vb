' Maintains the cfop table from a Windows form by loading a record by id, saving it as an update
' or an insert, deleting it, or replacing the whole table from a text file. A record is loaded
' either from the code box or from a search window. The txtCodigoPrincipal box is the shared
' state: Localizar fills it from the loaded row, Salvar uses it to choose update over insert and
' fills it after an insert, and Excluir refuses to run while it is empty. All SQL is built as text
' and run through classMySQL, and descriptions pass through EscaparTexto first.
Imports Modulos

Public Class FrmCadastroCFOP

    Private Sub btFechar_Click(sender As Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btImportar_Click(sender As Object, e As System.EventArgs) Handles btImportar.Click
        Call Importar()
    End Sub

    ''' <summary>
    ''' Deletes the row whose id is in txtCodigoPrincipal, not whatever is typed in txtCodigo, so a
    ''' record must have been loaded or saved before it can be removed.
    ''' </summary>
    Private Sub Excluir()
        'verifica se esta tentando excluir
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar um CFOP antes de excluir.", vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        End If

        'solicita confirmação do usuario
        If MsgBox("Deseja realmente excluir esse CFOP?", vbQuestion + vbYesNo, "Excluir CFOP") = vbNo Then
            Exit Sub
        End If

        'exclui a CFOP
        Dim sql As String
        sql = "delete from cfop where id=" & txtCodigoPrincipal.Text
        classMySQL.Executar(sql, True, True, 0)

        'limpar o formulario
        classPrincipal.LimparForm(Me)

        'emite a mensagem de sucesso
        MsgBox("CFOP excluído com sucesso.", vbInformation + vbOKOnly, "Confirmação")
    End Sub

    ''' <summary>
    ''' Clears the form first and fills the fields only when a row is found, so an unknown id leaves
    ''' the fields as LimparForm set them. Callers pass txtCodigo.Text, which is converted
    ''' implicitly to this Double parameter.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim sql As String
        Dim rst As New ADODB.Recordset

        'sql
        sql = "select *  from cfop where `id`=" & id

        'limpar tela
        classPrincipal.LimparForm(Me)

        'consulta
        If classMySQL.Consultar(sql, rst, True, True) Then
            With rst
                If .RecordCount > 0 Then
                    'preenche os campos da tela
                    txtCodigo.Text = .Fields("id").Value
                    txtCFOP.Text = .Fields("cfop").Value
                    txtCodigoPrincipal.Text = .Fields("id").Value
                    ' Appending an empty string turns a null descricao into an empty string, while
                    ' id and cfop are assigned directly.
                    txtDescricao.Text = .Fields("descricao").Value & ""
                End If
            End With
        End If
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As System.EventArgs) Handles btExcluir.Click
        Call Excluir()
    End Sub

    Private Sub btPesquisar_Click(sender As Object, e As System.EventArgs) Handles btPesquisar.Click
        Call PesquisaSimples()
    End Sub
    Private Sub PesquisaSimples()
        ' Localizar is handed over by name as a string together with this form, so this text must
        ' match that public method's name for the search window to reach it.
        With New Apoio.UI.frmPesquisaSimples
            .p1FormOrigem = Me
            .p2MetodoOrigem = "Localizar"
            .p3Tabela = "cfop"
            .p5OrdemListagem = "`id`"
            .p6Colunas = cfopPesqP6
            .p7ColunasLista = cfopPesqP7
            .p8ColunasFiltro = cfopPesqP8
            .Show(Me)
        End With
    End Sub

    ''' <summary>
    ''' Enter loads the typed id only when the box is not empty, and F3 opens the same search window
    ''' as the Pesquisar button.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCodigo.Text.Length > 0 Then
                'abre o registro digitado
                Call Localizar(txtCodigo.Text)
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            'abre formulario de pesquisa
            PesquisaSimples()
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Call classPrincipal.SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        Call Salvar()
    End Sub

    ''' <summary>
    ''' Checks run in order (code present, description present, code and CFOP numeric), and the
    ''' first failure shows its message and stops without touching the database.
    ''' </summary>
    Private Sub Salvar()
        Dim sql As String = ""
        Dim oSql As String
        Dim podeIncluir As Boolean = True

        'validação
        If txtCodigo.Text.Length = 0 Then
            MsgBox("Código obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If txtDescricao.Text.Length = 0 Then
            MsgBox("Descrição obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        If Not IsNumeric(txtCodigo.Text) OrElse Not IsNumeric(txtCFOP.Text) Then
            MsgBox("Código e CFOP devem ser numéricos.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If

        ' A filled txtCodigoPrincipal means the record already exists, so the update keys on that
        ' id and ignores any different value typed in txtCodigo.
        If txtCodigoPrincipal.Text.Length > 0 Then
            'executa o comando de update
            sql = "update cfop set "
            sql &= "cfop=" & txtCFOP.Text & ","
            sql &= "descricao='" & EscaparTexto(txtDescricao.Text) & "' "
            sql &= "where id=" & txtCodigoPrincipal.Text
        Else
            'executa o comando de insert
            'verifica se já existe 
            Dim rst As New ADODB.Recordset
            ' Before inserting, the typed id is looked up, and a match blocks the insert and
            ' returns focus to the code box instead of overwriting the row.
            oSql = "SELECT * FROM cfop WHERE id = " & txtCodigo.Text
            Call classMySQL.Consultar(oSql, rst, True, True)
            If rst.RecordCount > 0 Then
                podeIncluir = False
                MsgBox("CFOP já existe na base de dados.", MsgBoxStyle.Critical, "Fiscal.Net")
                txtCodigo.Focus()
            Else

                podeIncluir = True
                sql = "insert into cfop set "
                sql &= "id=" & txtCodigo.Text & ","
                sql &= "cfop=" & txtCFOP.Text & ","
                sql &= "descricao='" & EscaparTexto(txtDescricao.Text) & "' "
            End If
        End If


        If podeIncluir Then
            If classMySQL.Executar(sql, True, True, 0) Then
                'verifica se é inclusão
                If txtCodigoPrincipal.Text.Length = 0 Then
                    'preenchhe o codigo principal
                    txtCodigoPrincipal.Text = txtCodigo.Text.PadLeft(5, "0")
                    ' txtCodigoPrincipal was just set to the code padded to five digits (for
                    ' example, 12 becomes 00012), and copying it back keeps both boxes equal so
                    ' the next save takes the update path.
                    txtCodigo.Text = txtCodigoPrincipal.Text
                End If

                'so fica aqui se conseguiu executar o SQL com sucesso
                MsgBox("CFOP incluída com sucesso.", vbInformation + vbOKOnly, "Salvo com sucesso")
            End If
        End If
    End Sub

    Private Sub btNovo_Click(sender As System.Object, e As System.EventArgs) Handles btNovo.Click
        classPrincipal.LimparForm(Me)
    End Sub

    ''' <summary>
    ''' Doubles backslashes and then single quotes so the text fits inside a quoted SQL literal:
    ''' it's a\b becomes it''s a\\b. Nothing yields an empty string.
    ''' </summary>
    Private Function EscaparTexto(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Replaces the entire table with the lines of a chosen text file. The form stays disabled
    ''' while the wait window is shown and is re-enabled after reading ends.
    ''' </summary>
    Private Sub Importar()
        'permitir que o usuario possa escolher o arquivo
        ofd.Title = "Abir arquivo texto de CFOP"
        ofd.Filter = "Arquivos Textos (*.txt)|*.txt"
        If ofd.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        Dim arq As String = ofd.FileName
        Dim falhou As Boolean = False

        Dim frm As New Apoio.UI.frmAguarde
        frm.Show(Me)
        Me.Enabled = False

        If IO.File.Exists(arq) Then
            'exclui os dados para fazer a importacao e libera a tabela com analyze table cfop;
            classMySQL.Executar("delete from cfop", True, True, 0)
            classMySQL.Executar("analyze table cfop", True, True, 0)

            'inicia o processo de importacao
            Dim reader As New IO.StreamReader(arq, System.Text.Encoding.UTF8)
            Dim cfop As Integer = 0
            Dim descricao As String = ""
            Dim sql As String = ""
            Dim conta As String = ""
            Dim registro As Integer = 0

            Try
            Do While Not reader.EndOfStream
                'pega registro
                registro += 1
                conta = reader.ReadLine

                'verifica se fim do arquivo (sem instrucao a ser importada)
                If conta = "" Then
                    ' The first empty line ends the import even if more lines follow it.
                    Exit Do
                End If

                'começa a importar
                If Not Integer.TryParse(Mid(conta, 1, 4), cfop) Then
                    Continue Do
                End If
                descricao = Mid(conta, 5)

                'gera o sql
                sql = "insert into cfop set "
                sql &= "id=" & registro & ","
                sql &= "cfop=" & cfop & ","
                sql &= "descricao='" & EscaparTexto(descricao) & "'"

                ' A failed insert sets falhou and leaves the loop, which suppresses the success
                ' message at the end.
                If Not classMySQL.Executar(sql, True, True, 0) Then falhou = True : Exit Do

                'termina a importacao
            Loop
            Finally
                ' Finally closes the file even when an exception leaves the loop.
                reader.Close()
            End Try
        End If

        Me.Enabled = True
        frm.Close()
        'fim rotina de importacao
        If Not falhou Then MsgBox("Importação realizada com sucesso.", vbInformation + vbOKOnly, "Importação")
    End Sub
End Class
