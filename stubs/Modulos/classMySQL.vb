' Stand-in for the maker's Modulos library, which can't be had here: runs the program's SQL on the
' MariaDB/MySQL server named in fiscal.ini through MySqlConnector, over one connection that is reused.
Imports System.Data
Imports MySqlConnector

Namespace Modulos

    Public Module classMySQL
        Private _conexao As MySqlConnection

        ''' <summary>The one open connection; opened on first use and again after it drops.</summary>
        Friend Function Conexao() As MySqlConnection
            If _conexao Is Nothing OrElse _conexao.State <> ConnectionState.Open Then
                Dim texto As New MySqlConnectionStringBuilder With {
                    .Server = Configuracao.Valor("servidor", "127.0.0.1"),
                    .Port = CUInt(Configuracao.Valor("porta", "3306")),
                    .UserID = Configuracao.Valor("usuario", "root"),
                    .Password = Configuracao.Valor("senha", ""),
                    .Database = Configuracao.Valor("mySqlDataBase", "fiscal"),
                    .CharacterSet = "utf8mb4",
                    .AllowUserVariables = True,
                    .ConvertZeroDateTime = True,
                    .AllowZeroDateTime = False}
                _conexao = New MySqlConnection(texto.ConnectionString)
                _conexao.Open()
            End If
            Return _conexao
        End Function

        Private Function Comando(ByVal sql As String, ByVal parametros As Object()) As MySqlCommand
            Dim cmd As New MySqlCommand(sql, Conexao())
            If parametros IsNot Nothing Then
                For i = 0 To parametros.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, If(parametros(i), DBNull.Value))
                Next
            End If
            Return cmd
        End Function

        ''' <summary>Runs a query and opens rs on its rows. Values of new SQL go in parametros as @p0, @p1 ...
        ''' Returns False when the query fails: mostrarErro shows the server's message (the callers that pass True
        ''' mostly just leave, those that call with the SQL alone show their own), registrarErro writes it to stderr.</summary>
        Public Function Consultar(ByVal sql As String, ByRef rs As ADODB.Recordset, Optional ByVal mostrarErro As Boolean = False,
                                  Optional ByVal registrarErro As Boolean = True, Optional ByVal parametros As Object() = Nothing) As Boolean
            Dim tabela = LerTabela(sql, mostrarErro, registrarErro, parametros)
            If tabela Is Nothing Then Return False
            If rs Is Nothing Then rs = New ADODB.Recordset
            rs.Open(tabela)
            Return True
        End Function

        ''' <summary>Shows the rows of a query in a grid, one column per column of the query.</summary>
        Public Sub FillDataGrid(ByVal sql As String, ByVal grid As DataGridView)
            Dim tabela = LerTabela(sql, True, True, Nothing)
            If tabela IsNot Nothing Then grid.DataSource = tabela
        End Sub

        ''' <summary>The rows of a query; Nothing when it fails.</summary>
        Friend Function LerTabela(ByVal sql As String, ByVal mostrarErro As Boolean, ByVal registrarErro As Boolean,
                                ByVal parametros As Object()) As DataTable
            Try
                Dim resultado As New DataTable()
                Using cmd = Comando(sql, parametros), leitor As New MySqlDataAdapter(cmd)
                    leitor.Fill(resultado)
                End Using
                Return resultado
            Catch ex As Exception
                Erro(ex, sql, mostrarErro, registrarErro)
                Return Nothing
            End Try
        End Function

        ''' <summary>Runs a statement; linhasAfetadas gets the rows it matched. Values of new SQL go in parametros.
        ''' START TRANSACTION, COMMIT and ROLLBACK sent here act on the one connection every call shares.</summary>
        Public Function Executar(ByVal sql As String, Optional ByVal mostrarErro As Boolean = False, Optional ByVal registrarErro As Boolean = True,
                             Optional ByRef linhasAfetadas As Object = Nothing, Optional ByVal parametros As Object() = Nothing) As Boolean
            Try
                Using cmd = Comando(sql, parametros)
                    linhasAfetadas = cmd.ExecuteNonQuery()
                End Using
                Return True
            Catch ex As Exception
                Erro(ex, sql, mostrarErro, registrarErro)
                Return False
            End Try
        End Function

        Private Sub Erro(ByVal ex As Exception, ByVal sql As String, ByVal mostrar As Boolean, ByVal registrar As Boolean)
            If registrar Then Console.Error.WriteLine("classMySQL: " & ex.Message & Environment.NewLine & sql)
            If mostrar Then
                MsgBox("Erro ao acessar o banco de dados:" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "MySQL")
            End If
        End Sub
    End Module

End Namespace
