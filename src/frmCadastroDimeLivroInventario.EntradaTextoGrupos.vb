Imports Modulos.classPrincipal
Imports System.IO.Ports
Imports System
Imports Modulos.BancoDados
Imports System.Data.SqlClient
Imports Modulos.ModRotinas

Partial Public Class frmCadastroDimeLivroInventario
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every field handler on this screen follows one pattern: Enter moves to the next control, and
    ''' any other key goes to SomenteDouble. A field without its own handler gets neither behaviour.
    ''' </summary>
    Private Sub txtNomeContribuinte_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNomeContribuinte.KeyPress
        ' The Try covers both branches, so an exception raised by SendKeys.Send or by
        ' SomenteDouble lands in the Catch below instead of leaving the event handler. The
        ' KeyPress event then finishes with whatever KeyChar holds at that point.
        Try
            ' Enter arrives in KeyPress as a carriage return, which is why Keys.Return is
            ' converted with ChrW before comparing against KeyChar.
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                ' KeyChar is overwritten here, before the Tab is queued. This branch is entered
                ' only for the carriage return, so SomenteDouble never receives the Enter key from
                ' this field.
                e.KeyChar = ""
                ' The Tab keystroke is queued and processed after this handler returns, so the
                ' next field is chosen by the controls' TabIndex order, not by the order the
                ' handlers are written in this file.
                SendKeys.Send("{TAB}")
            Else
                ' The same three-argument call is used for every field here, with the box itself
                ' passed alongside the key.
                SomenteDouble(e.KeyChar, txtNomeContribuinte, False)
            End If
        Catch Ex As Exception
            ' Inside a VB Catch block Err is filled from the caught exception, so Err.Description
            ' carries its message. The routine name is literal text and has to be edited by hand
            ' whenever a handler is copied or renamed.
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtNomeContribuinte_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only Enter is acted on here; every other key reaches tcGrupo80 unchanged, because no
    ''' SomenteDouble call is made for it.
    ''' </summary>
    Private Sub tcGrupo80_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tcGrupo80.KeyPress
        ' tcGrupo80's Try wraps only the Enter test and has no Else. Characters other than Enter
        ' leave the event untouched, and the control applies its own default handling to them.
        Try
            ' This is the same comparison as in the text fields. Keys.Return is 13, so ChrW gives
            ' the carriage return that KeyPress delivers for either Enter key, main or keypad.
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                ' Same queued Tab as the text fields, so Enter on tcGrupo80 also advances by
                ' TabIndex.
                SendKeys.Send("{TAB}")
            End If
        Catch Ex As Exception
            ' The dialog text joins Err.Description with the literal handler name, so the user
            ' sees which control's handler failed. MessageBox.Show is modal, and the handler
            ' returns only after OK is clicked.
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: tcGrupo80_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Group 82 amounts start here. Each box has its own handler instead of a shared one, so a new
    ''' amount field needs a new handler with its own Handles clause.
    ''' </summary>
    Private Sub txtGrupo82_CapitalSocial_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo82_CapitalSocial.KeyPress
        ' Worked example: typing 5 gives KeyChar "5", which is not ChrW(13), so the key goes to
        ' SomenteDouble with txtGrupo82_CapitalSocial. Pressing Enter gives ChrW(13), so the key
        ' is replaced and a Tab is queued instead.
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                ' SendKeys.Send sends keystrokes to whichever application is active. Advancing
                ' with Enter therefore relies on this form still being active when the queued Tab
                ' is processed.
                SendKeys.Send("{TAB}")
            Else
                ' False is passed for every field on this screen; a new field should pass the same
                ' value to be filtered the same way.
                SomenteDouble(e.KeyChar, txtGrupo82_CapitalSocial, False)
            End If
        Catch Ex As Exception
            ' The Catch only shows a message. Nothing in this handler restores KeyChar or focus,
            ' so whatever state the failing call left behind stands.
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo82_CapitalSocial_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, binds this routine to
    ''' txtGrupo82_Emprestimos.KeyPress. The control named there and the one passed to SomenteDouble
    ''' below have to be the same box.
    ''' </summary>
    Private Sub txtGrupo82_Emprestimos_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo82_Emprestimos.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                ' The box is named directly rather than taken from sender. A copied handler
                ' therefore filters whichever control is written here, even if its Handles clause
                ' names a different one.
                SomenteDouble(e.KeyChar, txtGrupo82_Emprestimos, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo82_Emprestimos_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' There are only two paths: Enter, and every other character. Control characters such as
    ''' Backspace (character 8) also raise KeyPress, so they too go to SomenteDouble together with
    ''' txtGrupo82_Fornecedores.
    ''' </summary>
    Private Sub txtGrupo82_Fornecedores_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo82_Fornecedores.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                ' The handler itself rejects nothing. Which characters txtGrupo82_Fornecedores
                ' keeps is decided entirely by what SomenteDouble does with the key and the box.
                SomenteDouble(e.KeyChar, txtGrupo82_Fornecedores, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo82_Fornecedores_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Keys that produce no character, such as arrows, Delete or function keys, do not raise
    ''' KeyPress. They never reach this handler or SomenteDouble.
    ''' </summary>
    Private Sub txtGrupo82_OutrasContas_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo82_OutrasContas.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                ' The handler reads nothing back from SomenteDouble and takes no action after the
                ' call. Any effect on what txtGrupo82_OutrasContas accepts happens inside that
                ' call.
                SomenteDouble(e.KeyChar, txtGrupo82_OutrasContas, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo82_OutrasContas_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only typed characters pass through this handler. Text assigned in code or pasted from the
    ''' clipboard is not fed through KeyPress character by character, so SomenteDouble does not see
    ''' the pasted text itself.
    ''' </summary>
    Private Sub txtGrupo82_OutrasContasPatrimonio_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo82_OutrasContasPatrimonio.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo82_OutrasContasPatrimonio, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo82_OutrasContasPatrimonio_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' This field has no sign handling of its own. A minus key goes to SomenteDouble with False,
    ''' like every other field here, so any rule about negative values is decided in that call.
    ''' </summary>
    Private Sub txtGrupo82_OutrasContasPatrimonioNegativo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo82_OutrasContasPatrimonioNegativo.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo82_OutrasContasPatrimonioNegativo, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo82_OutrasContasPatrimonioNegativo_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Group 84 handlers are interleaved with group 83 ones in this file; that ordering has no
    ''' effect on which field Enter moves to next.
    ''' </summary>
    Private Sub txtGrupo84_AguaTelefone_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo84_AguaTelefone.KeyPress
        ' The group 84 block begins here. Each handler matches the group 82 ones except for the
        ' control in the Handles clause, the box passed to SomenteDouble, and the literal in the
        ' Catch.
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo84_AguaTelefone, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo84_AguaTelefone_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Enter on txtGrupo84_Alugueis advances by TabIndex like everywhere else, so adding or
    ''' reordering fields means adjusting TabIndex values in the designer, not moving handlers in
    ''' this file.
    ''' </summary>
    Private Sub txtGrupo84_Alugueis_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo84_Alugueis.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo84_Alugueis, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo84_Alugueis_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Like its neighbours, this handler never sets e.Handled itself. Whether a character is kept
    ''' rests on what SomenteDouble does with the arguments it is given.
    ''' </summary>
    Private Sub txtGrupo84_Combustiveis_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo84_Combustiveis.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo84_Combustiveis, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_Combustiveis_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Group 83 fields use exactly the same Enter and filter handling as groups 82 and 84.
    ''' </summary>
    Private Sub txtGrupo83_CustoVendas_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo83_CustoVendas.KeyPress
        ' Group 83 starts with the same Try wrapper. A failure in one field's handler affects only
        ' that keystroke, and the next key press runs the handler again from the top.
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo83_CustoVendas, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_CustoVendas_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The Enter test comes first in every handler. Reversing the order would send the carriage
    ''' return to SomenteDouble before the Tab is queued.
    ''' </summary>
    Private Sub txtGrupo83_Deducoes_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo83_Deducoes.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo83_Deducoes, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_Deducoes_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' This group 84 field sits among the group 83 handlers in the file. That position has no
    ''' effect on focus order, which follows TabIndex.
    ''' </summary>
    Private Sub txtGrupo84_DespesasFinanceiras_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo84_DespesasFinanceiras.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo84_DespesasFinanceiras, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_DespesasFinanceiras_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The same three arguments are passed as for every other amount field: the key, this box, and
    ''' False.
    ''' </summary>
    Private Sub txtGrupo83_DespesasNaoOperacionais_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo83_DespesasNaoOperacionais.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo83_DespesasNaoOperacionais, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_DespesasNaoOperacionais_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' A failure inside SendKeys.Send is caught here as well. In that case the key has already been
    ''' overwritten, so Enter neither moves focus nor reaches the box.
    ''' </summary>
    Private Sub txtGrupo84_EncargosSociais_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo84_EncargosSociais.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo84_EncargosSociais, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo84_EncargosSociais_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' txtGrupo84_EnergiaEletrica needs its own Handles clause. A control left without one raises
    ''' KeyPress with no Tab advance and no filtering.
    ''' </summary>
    Private Sub txtGrupo84_EnergiaEletrica_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo84_EnergiaEletrica.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo84_EnergiaEletrica, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo84_EnergiaEletrica_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' This handler follows the same two-branch pattern as the others in group 84.
    ''' </summary>
    Private Sub txtGrupo84_FretesCarretos_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo84_FretesCarretos.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo84_FretesCarretos, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_FretesCarretos_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing here reads or writes txtGrupo83_LucroBruto's Text. Any value shown in the box is
    ''' produced elsewhere, and this routine affects only keystrokes.
    ''' </summary>
    Private Sub txtGrupo83_LucroBruto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo83_LucroBruto.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo83_LucroBruto, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_LucroBruto_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' txtGrupo83_LucroExercicio goes through the same filter as every other amount box. No field
    ''' on this screen gets a different third argument.
    ''' </summary>
    Private Sub txtGrupo83_LucroExercicio_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo83_LucroExercicio.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo83_LucroExercicio, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_LucroExercicio_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' When the user presses Enter here, the handler replaces the key and queues one Tab. Focus
    ''' then moves to the control with the next TabIndex once the message queue is processed.
    ''' </summary>
    Private Sub txtGrupo83_LucroOperacional_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo83_LucroOperacional.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo83_LucroOperacional, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_LucroOperacional_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' txtGrupo84_OutrasDespesas is the last group 84 field in this file. Its handler is identical
    ''' in shape to the others, so changes to the pattern must be repeated here as well.
    ''' </summary>
    Private Sub txtGrupo84_OutrasDespesas_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo84_OutrasDespesas.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo84_OutrasDespesas, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo84_OutrasDespesas_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each handler duplicates the same body. Changing the Enter behaviour or the filter call means
    ''' editing every one of them, including this one.
    ''' </summary>
    Private Sub txtGrupo83_ProvisaoParaIR_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo83_ProvisaoParaIR.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo83_ProvisaoParaIR, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_ProvisaoParaIR_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' txtGrupo83_ReceitaBruta's handler does not consult any other field. Each box is filtered on
    ''' its own keystroke with no cross-field checks.
    ''' </summary>
    Private Sub txtGrupo83_ReceitaBruta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo83_ReceitaBruta.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                SomenteDouble(e.KeyChar, txtGrupo83_ReceitaBruta, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_ReceitaBruta_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' This is the last handler in the file, and the class adds nothing after it. Every field
    ''' handled here shares the Enter-to-Tab behaviour and the SomenteDouble call.
    ''' </summary>
    Private Sub txtGrupo83_ReceitaLiquida_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo83_ReceitaLiquida.KeyPress
        Try
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.KeyChar = ""
                SendKeys.Send("{TAB}")
            Else
                ' The box named here must match the one in the Handles clause above, as in every
                ' other handler.
                SomenteDouble(e.KeyChar, txtGrupo83_ReceitaLiquida, False)
            End If
        Catch Ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: txtGrupo83_ReceitaLiquida_KeyPress" & "", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
