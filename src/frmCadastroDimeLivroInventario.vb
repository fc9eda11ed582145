' Sets up a data-entry form whose behaviour here is closing the form and handling keystrokes in
' sixteen text boxes: fourteen named under Grupo80 and Grupo81, plus txtCodigo and
' txtNumeroInscricao. Each box has its own KeyPress handler, and all of them run the same logic.
' Enter is swallowed and turned into a Tab, so the user steps through the fields in tab order.
' Every other character goes to classPrincipal.SomenteDouble together with the box and False. The
' handlers share no state and run independently, so where Enter lands depends only on the
' controls' TabIndex values. Any error is shown in a message box that names the handler, and it is
' not rethrown.
Imports Modulos

Partial Public Class frmCadastroDimeLivroInventario
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Me.Close raises the form's closing events. A form opened with Show is then disposed, while
    ''' one opened with ShowDialog is only hidden, so its caller still owns it and must dispose it.
    ''' </summary>
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Handles clause binds this routine to txtGrupo80_EstoqueFin only. Renaming that control
    ''' means editing this clause too, and the same holds for every handler below.
    ''' </summary>
    Private Sub txtGrupo80_EstoqueFin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo80_EstoqueFin.KeyPress
        Try
            ' In KeyPress, the Enter key arrives as the carriage return Chr(13).
            If e.KeyChar = Chr(13) Then
                ' Replacing the character with Chr(0) keeps the text box from acting on the Enter
                ' keystroke itself, so no line break or other Enter behaviour reaches the box.
                e.KeyChar = Chr(0)
                ' SendKeys queues a Tab keystroke to the active window, which moves focus to the
                ' next control by TabIndex. If this box is last in the order, focus wraps to the
                ' first tabbable control.
                SendKeys.Send("{TAB}")
            Else
                ' Every key other than Enter reaches this call, control characters such as
                ' Backspace included, together with the box itself and False. This handler does
                ' not restrict the character on its own.
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo80_EstoqueFin, False)
            End If
        Catch ex As Exception
            ' Err.Description holds the message of the exception just caught, and appending
            ' vbNullString adds nothing. Because the error is only shown, the key event simply
            ' ends.
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo80_EstoqueFin_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The logic is the same as in the EstoqueFin handler. The pattern is copied rather than
    ''' shared, so a change to it has to be repeated in each of the sixteen handlers.
    ''' </summary>
    Private Sub txtGrupo80_EstoqueIni_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo80_EstoqueIni.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo80_EstoqueIni, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo80_EstoqueIni_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only two things differ from the handlers above: the box passed to SomenteDouble and the
    ''' routine name in the error text.
    ''' </summary>
    Private Sub txtGrupo80_ReceitaBruta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo80_ReceitaBruta.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo80_ReceitaBruta, False)
            End If
        Catch ex As Exception
            ' The routine name in this message is a literal string. A copied handler must have it
            ' edited, or errors will name the wrong field.
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo80_ReceitaBruta_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The Grupo81 handlers start here. They differ from the Grupo80 ones only in the control each
    ''' is bound to and passes on.
    ''' </summary>
    Private Sub txtGrupo81_ContasReceber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo81_ContasReceber.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo81_ContasReceber, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo81_ContasReceber_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtGrupo81_ContasReceberRealizavel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo81_ContasReceberRealizavel.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo81_ContasReceberRealizavel, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo81_ContasReceberRealizavel_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtGrupo81_Diferido_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo81_Diferido.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo81_Diferido, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo81_Diferido_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtGrupo81_Disponibilidades_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo81_Disponibilidades.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo81_Disponibilidades, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo81_Disponibilidades_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Estoque and OutrosEstoques are separate boxes with separate handlers, even though their
    ''' logic matches.
    ''' </summary>
    Private Sub txtGrupo81_Estoque_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo81_Estoque.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo81_Estoque, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo81_Estoque_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtGrupo81_Imobilizado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo81_Imobilizado.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo81_Imobilizado, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo81_Imobilizado_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtGrupo81_Intangivel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo81_Intangivel.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo81_Intangivel, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo81_Intangivel_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtGrupo81_Investimentos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo81_Investimentos.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo81_Investimentos, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo81_Investimentos_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtGrupo81_OutrasContas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo81_OutrasContas.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo81_OutrasContas, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo81_OutrasContas_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtGrupo81_OutrasContasRealizavel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo81_OutrasContasRealizavel.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo81_OutrasContasRealizavel, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo81_OutrasContasRealizavel_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtGrupo81_OutrosEstoques_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo81_OutrosEstoques.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo81_OutrosEstoques, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo81_OutrosEstoques_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' txtCodigo goes through the same SomenteDouble call with False as the amount fields, so it
    ''' gets the same treatment for every non-Enter key.
    ''' </summary>
    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtCodigo, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtCodigo_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' txtNumeroInscricao is handled like the numeric boxes above. Giving it different character
    ''' rules means replacing this call, not touching the Enter branch.
    ''' </summary>
    Private Sub txtNumeroInscricao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumeroInscricao.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtNumeroInscricao, False)
            End If
        Catch ex As Exception
            ' As in every handler here, the exception is not rethrown, so nothing outside the form
            ' learns that this keystroke failed.
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtNumeroInscricao_KeyPress" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
