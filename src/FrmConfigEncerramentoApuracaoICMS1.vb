' The closing term of another book: FrmConfigEncerramentoServico with TipoLivro = "ApuracaoICMS".
Public Class FrmConfigEncerramentoApuracaoICMS1
End Class
