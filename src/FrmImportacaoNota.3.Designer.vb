Partial Class FrmImportacaoNota
    Inherits System.Windows.Forms.Form

End Class
