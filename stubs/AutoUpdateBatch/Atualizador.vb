' Stand-in for the maker's update client (namespace AutoUpdateBatch), which can't be had here. The real one asks the
' maker's update server whether a build of a system newer than the running one is published. No update server is
' reachable from here, so a check never finds an update: it answers that no server could be reached and invents no
' version.
Namespace AutoUpdateBatch

    Public Class Atualizador

        ''' <summary>Whether the update server has a build of the system (selteza.sistemas id) newer than versaoAtual;
        ''' mensagem says what was found. Here always False: no update server answers.</summary>
        Public Shared Function VerificarAtualizacao(ByVal idSistema As Integer, ByVal versaoAtual As String, ByRef mensagem As String) As Boolean
            mensagem = "Não foi possível verificar atualizações: nenhum servidor de atualização está acessível. Versão em uso: " & versaoAtual & "."
            Return False
        End Function

    End Class

End Namespace
