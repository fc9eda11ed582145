<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfigEncerramentoApuracaoICMS1
    Inherits FrmConfigEncerramentoServico

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'FrmConfigEncerramentoApuracaoICMS1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(400, 268)
        Me.Name = "FrmConfigEncerramentoApuracaoICMS1"
        Me.Text = "Termo de Encerramento do Livro de Apuração do ICMS"
        Me.TipoLivro = "ApuracaoICMS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
