' Stand-in for the maker's UI library (Apoio.UI), which can't be had here: the small "please wait" window
' a form shows while it works.
Namespace Apoio.UI

    Public Class frmAguarde
        Inherits Form

        Public Sub New()
            Me.New("Aguarde, processando...")
        End Sub

        Public Sub New(ByVal texto As String)
            Text = "Aguarde"
            FormBorderStyle = FormBorderStyle.FixedToolWindow
            ControlBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(320, 80)
            Controls.Add(New Label With {.Text = texto, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
        End Sub

        ''' <summary>Shows the window and paints it at once: the caller goes on working without
        ''' returning to the message loop.</summary>
        Public Overloads Sub Show(ByVal owner As IWin32Window)
            MyBase.Show(owner)
            Refresh()
        End Sub
    End Class

End Namespace
