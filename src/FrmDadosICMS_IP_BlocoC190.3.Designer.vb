Partial Class FrmDadosICMS_IP_BlocoC190
    Inherits System.Windows.Forms.Form

End Class
