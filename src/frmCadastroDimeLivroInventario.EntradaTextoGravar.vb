' Gives the group 83 and group 84 value boxes of the inventory form one shared keyboard behaviour,
' and wires up the save button. Every KeyPress handler turns Enter into a move to the next control
' and hands any other key to classPrincipal.SomenteDouble, along with its own text box and False.
' An exception inside a handler is caught and shown in a message box that names the routine, so
' the form stays open. Saving runs two Boolean checks in a fixed order and writes the record only
' when both pass.
Imports Modulos

Partial Public Class frmCadastroDimeLivroInventario
    Inherits System.Windows.Forms.Form

#Region "ENTRADA DE TEXTO"
    ''' <summary>
    ''' Handles the txtGrupo83_ReceitasNaoOperacionais box. Every handler below repeats this pattern
    ''' and differs only in the control passed on and the routine name in the error text.
    ''' </summary>
    Private Sub txtGrupo83_ReceitasNaoOperacionais_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo83_ReceitasNaoOperacionais.KeyPress
        Try
            ' Chr(13) is the carriage return that the Enter key produces.
            If (e.KeyChar = Chr(13)) Then
                ' Replacing the character with Chr(0) keeps Enter from reaching the text box, so
                ' the box does not treat it as typed input.
                e.KeyChar = Chr(0)
                ' SendKeys queues a Tab keystroke, so focus moves to the next control in tab
                ' order. Changing the form's TabIndex values changes where Enter leads.
                SendKeys.Send("{TAB}")
            Else
                ' Every other key, Backspace and other control characters included, goes with this
                ' box and False to the shared classPrincipal.SomenteDouble routine that every
                ' handler in this region calls.
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo83_ReceitasNaoOperacionais, False)
            End If
        Catch ex As Exception
            ' In a Catch block Err.Description holds the message of the exception just caught. The
            ' routine name in the text shows which box failed.
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_ReceitasNaoOperacionais_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The Handles clause binds this handler to txtGrupo83_ResultadoAntesIR. If that control is
    ''' renamed, the clause must be renamed too or the code no longer compiles.
    ''' </summary>
    Private Sub txtGrupo83_ResultadoAntesIR_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo83_ResultadoAntesIR.KeyPress
        Try
            If (e.KeyChar = Chr(13)) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo83_ResultadoAntesIR, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_ResultadoAntesIR_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' If an exception occurs here, the handler only shows the message and drops the Enter or
    ''' filter handling for that one keypress.
    ''' </summary>
    Private Sub txtGrupo83_ResultadoAposIR_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo83_ResultadoAposIR.KeyPress
        Try
            If (e.KeyChar = Chr(13)) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo83_ResultadoAposIR, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_ResultadoAposIR_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' The group 84 handlers start here and have the same shape. A change to the Enter behaviour
    ''' needs the same edit in every copy.
    ''' </summary>
    Private Sub txtGrupo84_Seguros_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo84_Seguros.KeyPress
        Try
            If (e.KeyChar = Chr(13)) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo84_Seguros, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo84_Seguros_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    Private Sub txtGrupo84_ServicosProfissionais_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo84_ServicosProfissionais.KeyPress
        Try
            If (e.KeyChar = Chr(13)) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo84_ServicosProfissionais, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo84_ServicosProfissionais_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    Private Sub txtGrupo84_TributosEstaduais_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo84_TributosEstaduais.KeyPress
        Try
            If (e.KeyChar = Chr(13)) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo84_TributosEstaduais, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo84_TributosEstaduais_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    Private Sub txtGrupo84_TributosFederais_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo84_TributosFederais.KeyPress
        Try
            If (e.KeyChar = Chr(13)) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo84_TributosFederais, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo84_TributosFederais_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub txtGrupo84_TributosMunicipais_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo84_TributosMunicipais.KeyPress
        Try
            If (e.KeyChar = Chr(13)) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo84_TributosMunicipais, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo84_TributosMunicipais_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' This group 83 box comes after group 84 handlers in the file. Handler order in the source
    ''' does not affect tab order or event wiring.
    ''' </summary>
    Private Sub txtGrupo83_DespesasOperacionais_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo83_DespesasOperacionais.KeyPress
        Try
            If (e.KeyChar = Chr(13)) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo83_DespesasOperacionais, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_DespesasOperacionais_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    Private Sub txtGrupo84_ProLabore_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo84_ProLabore.KeyPress
        Try
            If (e.KeyChar = Chr(13)) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo84_ProLabore, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo84_ProLabore" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub txtGrupo84_ComissoesSalarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo84_ComissoesSalarios.KeyPress
        Try
            If (e.KeyChar = Chr(13)) Then
                e.KeyChar = Chr(0)
                SendKeys.Send("{TAB}")
            Else
                classPrincipal.SomenteDouble(e.KeyChar, txtGrupo84_ComissoesSalarios, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo84_ComissoesSalarios_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
#End Region

#Region "GRAVAR"
    ''' <summary>
    ''' Saving goes through a chain of gates. Each check returns a Boolean, and a False exits the
    ''' click before anything is written.
    ''' </summary>
    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Try
            If Not VerificarCamposGravacao() Then Exit Sub

            ' This check runs only when the field check returned True. A False here also ends the
            ' click without saving.
            If Not VerificarFechamentoCompetencia() Then Exit Sub

            ' This call runs only when both checks returned True. If it throws, the exception
            ' lands in the Catch below instead of leaving the click handler.
            GravarRegistro()
        Catch ex As Exception
            ' The message names btSalvar_Click even when the exception was raised inside one of
            ' the three routines it calls and not caught there.
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: btSalvar_Click" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
