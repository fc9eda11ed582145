' Stand-in for the maker's Modulos library, which can't be had here.
' The settings file beside the program (fiscal.ini: one "key=value" a line, "#" starts a comment):
' the database server, its databases and the signed-in user.
Imports System.IO

Namespace Modulos

    Friend Module Configuracao
        Private _valores As Dictionary(Of String, String)

        Friend Function Valor(ByVal chave As String, ByVal padrao As String) As String
            If _valores Is Nothing Then
                Dim valores As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Dim arquivo = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fiscal.ini")
                If File.Exists(arquivo) Then
                    For Each linha In File.ReadAllLines(arquivo)
                        Dim i = linha.IndexOf("="c)
                        If i > 0 AndAlso Not linha.TrimStart().StartsWith("#") Then
                            valores(linha.Substring(0, i).Trim()) = linha.Substring(i + 1).Trim()
                        End If
                    Next
                End If
                _valores = valores
            End If
            Dim resultado As String = Nothing
            Return If(_valores.TryGetValue(chave, resultado), resultado, padrao)
        End Function
    End Module

End Namespace
