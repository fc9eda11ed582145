Partial Class FrmConfigucaoECF
    Inherits System.Windows.Forms.Form

End Class
