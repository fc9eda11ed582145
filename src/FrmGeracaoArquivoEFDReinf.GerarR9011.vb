' Two event-generating functions share one error path: any exception is shown in an error dialog,
' the cursor is reset and the call reports failure with False. A small helper supplies a fresh
' GUID string.
Imports System.Security.Cryptography
Imports ADODB
Imports ADODB.DataTypeEnum
Imports Apoio.BDDiversos
Imports fiscal.NET.DFCom
Imports Interop.ReinfClientX
Imports Modulos

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    Public Function GerarR9011(Optional vTipoDeEvento As Integer = 1, Optional vRecibo As String = "") As Boolean

        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Puts the cursor back to the default so the form does not keep a cursor set before
            ' the error.
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

    Public Function GerarR9015(Optional vTipoDeEvento As Integer = 1, Optional vRecibo As String = "") As Boolean

        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

    Public Function GetGUID() As String

        Dim vGUID As String = String.Empty

        Try
            ' ToString gives the hyphenated 36-character form, grouped as 8-4-4-4-12 hex digits.
            vGUID = Guid.NewGuid.ToString

        Catch ex As Exception
            ' On failure callers get an empty string, so they should check for it before using the
            ' value as an identifier.
            vGUID = String.Empty
        End Try

        Return vGUID
    End Function


End Class
