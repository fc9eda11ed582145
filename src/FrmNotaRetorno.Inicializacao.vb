Imports System.Reflection

''' <summary>
''' A return note: FrmNota's note, kept in `nota` with tipo_nota 2. The designer builds FrmNota's controls under the same names;
''' they are handed to FrmNota's fields, so FrmNota's code (its Handles included) runs on them.
''' </summary>
Partial Public Class FrmNotaRetorno

    Public Sub New()
        MyBase.New(True)
        InitializeComponent()
        For Each controle In GetType(FrmNotaRetorno).GetProperties(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            GetType(FrmNota).GetProperty(controle.Name, BindingFlags.Instance Or BindingFlags.NonPublic)?.SetValue(Me, controle.GetValue(Me))
        Next
        OpenFileDialog1 = ofd
    End Sub

    ''' <summary>Runs after FrmNota's Load: the form's one note type.</summary>
    Private Sub FrmNotaRetorno_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        cmbTipoNota.Items(0) = Format(2, "00") & " - Retorno"
        cmbTipoNota.SelectedIndex = 0
    End Sub

End Class
