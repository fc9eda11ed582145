' Fills the event list when the form loads and works out the next file number for an event. The
' load handler calls CarregarEventos, which replaces the list with a fixed set of event codes.
' VerificarUltimoArquivoEnviado reads the highest ID from a per-event table through
' Modulos.classMySQL and returns the number after it.
Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

#Region "Métodos"

    Private Sub FrmGeracaoArquivoEFDReinf_Load(sender As Object, e As EventArgs) Handles Me.Load
        CarregarEventos()
    End Sub

    ''' <summary>
    ''' Clearing first keeps repeated calls from duplicating entries.
    ''' </summary>
    Private Sub CarregarEventos()
        Try

            Me.lvEventos.Items.Clear()

            Me.lvEventos.Items.Add("R-1000")
            Me.lvEventos.Items.Add("R-1050")
            Me.lvEventos.Items.Add("R-1070")
            Me.lvEventos.Items.Add("R-2010")
            Me.lvEventos.Items.Add("R-2098")
            Me.lvEventos.Items.Add("R-2099")
            Me.lvEventos.Items.Add("R-4010")
            Me.lvEventos.Items.Add("R-4020")
            Me.lvEventos.Items.Add("R-4040")
            Me.lvEventos.Items.Add("R-4080")
            Me.lvEventos.Items.Add("R-4099")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Function VerificarUltimoArquivoEnviado(varEvento As String) As Long
        Try

            Dim strSQL As String = String.Empty : Dim Rst As ADODB.Recordset = New ADODB.Recordset
            Dim varIDArquivo As Long = 0
            ' The event text is appended as is to the table name, and doubling backticks keeps it
            ' inside the quoted identifier.
            strSQL = "Select MAX(ID) As ID From `arquivo_reinf_r_" & Replace(varEvento, "`", "``") & "` "

            If Modulos.classMySQL.Consultar(strSQL, Rst, True, True) Then
                If Not Rst.EOF Then
                    ' An empty table gives a NULL maximum, read as 0, so the result is 1; a
                    ' maximum of 41 gives 42.
                    varIDArquivo = IIf(IsDBNull(Rst.Fields("ID").Value), "0", Rst.Fields("ID").Value)
                    varIDArquivo += 1
                Else
                    varIDArquivo = 1
                End If
            Else
                varIDArquivo = 1
            End If

            If Not Rst Is Nothing Then Rst.Close()

            Return varIDArquivo
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Leaving here returns the Long default, so callers get 0 after an error.
            Exit Function
        End Try
    End Function

#End Region

End Class
