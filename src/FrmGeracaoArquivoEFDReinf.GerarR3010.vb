' Adds a Boolean method to the form, taking an optional event type and receipt.
Imports ADODB

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    Function GerarR3010(Optional ByVal vTipoDeEvento As Integer = 1, Optional ByVal vRecibo As String = "") As Boolean

    End Function


End Class
