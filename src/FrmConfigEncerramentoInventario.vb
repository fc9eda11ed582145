' The closing term of another book: FrmConfigEncerramentoServico with TipoLivro = "Inventario".
Public Class FrmConfigEncerramentoInventario
End Class
