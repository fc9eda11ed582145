Partial Class frmCadastroDimeLivroInventario
    Inherits System.Windows.Forms.Form

End Class
