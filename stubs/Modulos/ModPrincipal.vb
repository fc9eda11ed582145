' Stand-in for the maker's Modulos library, which can't be had here: the program's settings kept in the database
' (table `configuracoes` of the program's own database; classPrincipal.SetConfig writes them) and the id of the last insert.
Namespace Modulos

    Public Module ModPrincipal

        ''' <summary>The value of a setting; padrao when the setting is not in the table.</summary>
        Public Function getConfig(ByVal nome As String, ByVal padrao As String) As String
            Dim rs As ADODB.Recordset = Nothing
            If Not classMySQL.Consultar("SELECT `valorPar` FROM `configuracoes` WHERE `nome` = @p0", rs, True, True, {nome}) OrElse rs.RecordCount = 0 Then
                Return padrao
            End If
            Return Convert.ToString(rs.Fields(0).Value)
        End Function

        ''' <summary>The id the last insert into tabela was given (callers ask right after inserting, on the same connection).</summary>
        Public Function getLastInsertID(ByVal tabela As String) As Integer
            Dim rs As ADODB.Recordset = Nothing
            If Not classMySQL.Consultar("SELECT LAST_INSERT_ID()", rs, True, True) Then Return 0
            Return CInt(rs.Fields(0).Value)
        End Function

    End Module

End Namespace
