' Stand-in for the maker's Modulos library, which can't be had here: key checks for text boxes, used from KeyPress handlers.
Namespace Modulos

    Public Module validaTexto

        ''' <summary>True when the key must be refused (callers set e.Handled with it): anything but a digit or a control key.</summary>
        Public Function SoNumeros(ByVal tecla As Char, ByVal caixa As TextBoxBase) As Boolean
            Return Not (Char.IsDigit(tecla) OrElse Char.IsControl(tecla))
        End Function

        ''' <summary>Enter moves on to the next field of the active window in tab order, as Tab does; True when the key was Enter.</summary>
        Public Function EnterToTab(ByVal codigoTecla As Integer) As Boolean
            If codigoTecla <> Keys.Enter Then Return False
            Dim janela = Form.ActiveForm
            If janela IsNot Nothing Then janela.SelectNextControl(janela.ActiveControl, True, True, True, True)
            Return True
        End Function

    End Module

End Namespace
