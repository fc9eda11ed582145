' The closing term of another book: FrmConfigEncerramentoServico with TipoLivro = "Entrada".
Public Class FrmConfigEncerramentoEntrada
End Class
