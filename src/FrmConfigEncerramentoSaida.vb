' The closing term of another book: FrmConfigEncerramentoServico with TipoLivro = "Saida".
Public Class FrmConfigEncerramentoSaida
End Class
