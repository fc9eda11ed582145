''' <summary>
''' Form that sets up one year of the service book. On load it shows the year given to the
''' constructor, sets the first page to 2 and proposes a book number based on the previous year's
''' December row in livro_servico. On save it checks whether the typed year already has any row. If
''' it has none, it inserts twelve month rows that share the book number, have consecutive pages and
''' carry the logged-in user. All database access goes through Modulos.classMySQL.Consultar and
''' Executar.
''' </summary>
Public Class FrmCriarLivro

    ''' <summary>
    ''' Year passed to the constructor; it stays empty when the parameterless constructor is used.
    ''' </summary>
    Dim str_ano As String = ""
    Private Sub FrmCriarLivro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The year must be set before verificarLivro, which reads it back from txtAno.
        Me.txtAno.Text = str_ano
        Me.txtPagina.Text = "2"
        'Carregar o numero do livro
        verificarLivro()

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Only stores the year, because the text boxes are filled in Load.
    ''' </summary>
    Public Sub New(Optional ByVal ano As String = "")

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        str_ano = ano

    End Sub

    Private Sub verificarLivro()
        ' VERIFICAR LIVRO PARA CRIAÇÃO DO ANO
        Try
            Dim int_ano As Integer
            ' Implicit string-to-Integer conversion, so year text N gives N - 1. Empty or
            ' non-numeric text throws, the catch below shows the message, and txtLivro keeps its
            ' value.
            int_ano = txtAno.Text - 1
            Dim sSQL_livro As String
            Dim rst_livro As ADODB.Recordset
            rst_livro = New ADODB.Recordset
            ' The previous year's month 12 row holds the last book number used, so the next book
            ' is that value plus one (livro 4 gives 5).
            sSQL_livro = "SELECT * FROM livro_servico WHERE ano = " & int_ano & " AND id_mes=12 "
            If Modulos.classMySQL.Consultar(sSQL_livro, rst_livro, True, True) Then
                If rst_livro.RecordCount > 0 Then
                    txtLivro.Text = rst_livro("livro").Value + 1
                Else
                    ' With no December row for the previous year, numbering restarts at book 1.
                    txtLivro.Text = 1
                End If
            Else
                ' A failed query also falls back to book 1.
                txtLivro.Text = 1
            End If
            Try
                ' Errors while closing are swallowed so they cannot replace the book number
                ' already shown.
                If Not rst_livro Is Nothing Then rst_livro.Close()
            Catch ex As Exception

            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Backslashes are doubled before quotes, so the backslash-free quote escapes are not doubled
    ''' again. For example, it's becomes it''s. Nothing is returned unchanged.
    ''' </summary>
    Private Function EscaparSQL(ByVal valor As String) As String
        If valor Is Nothing Then Return valor
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click

        Try

            Dim sSQL As String
            Dim rst As ADODB.Recordset
            rst = New ADODB.Recordset
            Dim bolEncontrou As Boolean = False

            'VERIFICAR SE JA EXISTE ANO
            Dim int_pagina As Integer = txtPagina.Text
            ' Any row for the year counts as existing, even if only some months were created.
            sSQL = "Select * From livro_servico Where ano ='" & EscaparSQL(txtAno.Text) & "'"
            If Modulos.classMySQL.Consultar(sSQL, rst, True, True) Then
                If rst.RecordCount > 0 Then bolEncontrou = True Else bolEncontrou = False
            Else
                bolEncontrou = False
            End If
            ''
            Try
                If Not rst Is Nothing Then rst.Close()
            Catch ex As Exception

            End Try
            ''
            If Not bolEncontrou Then

                'CRIAR O ANO INTEIRO
                Dim cont As Integer = 0
                Dim mes As String

                ' cont runs from 1 to 12. It picks the month name and is stored as id_mes, so 12
                ' matches the December lookup in verificarLivro.
                For i As Integer = 0 To 11
                    cont = cont + 1
                    If (cont = 1) Then
                        mes = "Janeiro"
                    ElseIf (cont = 2) Then
                        mes = "Fevereiro"
                    ElseIf (cont = 3) Then
                        mes = "Março"
                    ElseIf (cont = 4) Then
                        mes = "Abril"
                    ElseIf (cont = 5) Then
                        mes = "Maio"
                    ElseIf (cont = 6) Then
                        mes = "Junho"
                    ElseIf (cont = 7) Then
                        mes = "Julho"
                    ElseIf (cont = 8) Then
                        mes = "Agosto"
                    ElseIf (cont = 9) Then
                        mes = "Setembro"
                    ElseIf (cont = 10) Then
                        mes = "Outubro"
                    ElseIf (cont = 11) Then
                        mes = "Novembro"
                    Else
                        mes = "Dezembro"
                    End If

                    ' Uses MySQL INSERT ... SET syntax. ano, livro and pagina are written
                    ' unquoted, as numbers.
                    sSQL = "INSERT INTO livro_servico set "
                    sSQL = sSQL & "ano = " & txtAno.Text & ", "
                    sSQL = sSQL & "id_mes = " & cont & ", "
                    sSQL = sSQL & "mes = '" & mes & "', "
                    sSQL = sSQL & "livro = " & txtLivro.Text & ", "
                    sSQL = sSQL & "pagina = " & int_pagina & ", "
                    sSQL = sSQL & "cod_usuario = " & Modulos.classPrincipal.usuario.id & ", "
                    sSQL = sSQL & "nome = '" & EscaparSQL(Modulos.classPrincipal.usuario.nome) & "', "
                    sSQL = sSQL & "login_usuario = '" & EscaparSQL(Modulos.classPrincipal.usuario.login) & "' "

                    ' The loop stops at the first failed insert. Months already inserted remain,
                    ' so a later save for the same year reaches the already-exists message.
                    If Not Modulos.classMySQL.Executar(sSQL, True, True, 0) Then
                        MsgBox("Problemas ao abrir a Livro e página para esse ano.", MsgBoxStyle.Exclamation, "Processo cancelado")
                        Exit Sub
                    End If

                    ' Each month gets the next page, so a start of 2 gives January 2 through
                    ' December 13.
                    int_pagina = int_pagina + 1
                Next
                'FIM
            Else
                ' When the year already exists, nothing is inserted.
                MsgBox("Já existe esse ano cadastrado na base de dados.", MsgBoxStyle.Critical, "Fiscal")
                Exit Sub
            End If

            MsgBox("Configuração do livro e pagina para o ano de " & txtAno.Text & " salvo com sucessos.", MsgBoxStyle.Information, "Fiscal")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub txtLivro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLivro.KeyPress
        ' Both number boxes pass every keystroke and their own text box to SomenteInteger with
        ' False.
        Call SomenteInteger(e.KeyChar, txtLivro, False)
    End Sub

    Private Sub txtPagina_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPagina.KeyPress
        Call SomenteInteger(e.KeyChar, txtPagina, False)
    End Sub
End Class
