<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfigEncerramentoEntrada
    Inherits FrmConfigEncerramentoServico

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'FrmConfigEncerramentoEntrada
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(400, 268)
        Me.Name = "FrmConfigEncerramentoEntrada"
        Me.Text = "Termo de Encerramento do Livro de Entrada"
        Me.TipoLivro = "Entrada"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
