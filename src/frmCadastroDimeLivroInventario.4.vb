Imports ADODB
Imports Modulos

Partial Public Class frmCadastroDimeLivroInventario
    Inherits System.Windows.Forms.Form

    Private Sub frmCadastroDimeLivroInventario_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Call Me.VerificarRegistro()
            Call Me.CarregarCampos()


            ' Only a login equal to ADMIN, in any letter case, sees the book code field.
            If classPrincipal.usuario.login.ToUpper = "ADMIN" Then
                txtCodigoLivro.Visible = True
            End If

        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: frmCadastroDimeLivroInventario_Load" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub VerificarRegistro()
        Try
            Dim strSQL As String = String.Empty
            Dim recTemp As New Recordset
            ' The mask text must hold the month in its first two characters and the year in its
            ' last four. They are joined year first, so "03/2024" gives 202403. Empty or partial
            ' text makes CInt throw, which the catch below reports.
            Dim intMesAno As Integer = CInt(Microsoft.VisualBasic.Right(txtMesAno.Text, 4) & Microsoft.VisualBasic.Left(txtMesAno.Text, 2))

            ' This is cleared before the query, so a failure part-way leaves the field empty
            ' instead of showing an earlier month's code.
            txtCodigoLivro.Text = ""

            strSQL = "Select `id` As Codigo " & vbNewLine
            strSQL &= "From " & classPrincipal.mySqlDataBase & ".`livro_inventario_dime` " & vbNewLine
            strSQL &= "Where `mesano_ref` = '" & intMesAno & "' " & vbNewLine

            If classMySQL.Consultar(strSQL, recTemp, True, True) Then
                ' Only the first matching row is read. An empty field means no book exists for
                ' that period.
                If Not recTemp.EOF Then
                    txtCodigoLivro.Text = IIf(IsDBNull(recTemp.Fields("Codigo").Value), "", recTemp.Fields("Codigo").Value).ToString.Trim()
                Else
                    txtCodigoLivro.Text = ""
                End If
            Else
                txtCodigoLivro.Text = ""
            End If
            If Not recTemp Is Nothing Then recTemp.Close()

        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: frmCadastroDimeLivroInventario_Load" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function VerificarCamposGravacao() As Boolean
        Try
            If txtMesAno.Text = "" Then
                MsgBox("Período de referência não localizado!", MsgBoxStyle.Exclamation, "Fiscal.Net")
                Return False
            End If

            If txtCodigo.Text = "" Then
                MsgBox("Contribuinte não localizado!", MsgBoxStyle.Exclamation, "Fiscal.Net")
                Return False
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: VerificarCamposGravacao" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns False and warns when the month is closed. Also returns False on any error. Returns
    ''' True otherwise.
    ''' </summary>
    Private Function VerificarFechamentoCompetencia() As Boolean
        Try
            Dim strSQL As String = String.Empty
            Dim recTemp As New Recordset
            Dim iAno As Integer = CInt(Microsoft.VisualBasic.Right(txtMesAno.Text, 4))
            ' The month is embedded as text, so backslashes and single quotes are escaped first.
            ' The year needs no escaping because it is an Integer.
            Dim sMes As String = Microsoft.VisualBasic.Left(txtMesAno.Text, 2).Replace("\", "\\").Replace("'", "''")

            strSQL = ""
            strSQL &= "Select * " & vbNewLine
            strSQL &= "From " & classPrincipal.mySqlDataBase & ".`fechamento_competencia` " & vbNewLine
            strSQL &= "Where 1 = 1 " & vbNewLine
            strSQL &= "And `ano` = '" & iAno & "' " & vbNewLine
            strSQL &= "And `mes` = '" & sMes & "' " & vbNewLine
            ' A null fechado counts as open.
            strSQL &= "And Ifnull(`fechado`,'0') = '1' " & vbNewLine

            If classMySQL.Consultar(strSQL, recTemp, True, True) Then
                If Not recTemp.EOF Then
                    MsgBox("Competência já fechada!", MsgBoxStyle.Exclamation, "Fiscal.Net")
                    Return False
                End If
            End If
            If Not recTemp Is Nothing Then recTemp.Close()

            Return True

        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: VerificarCamposGravacao" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

End Class
