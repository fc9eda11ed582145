<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfigEncerramentoInventario
    Inherits FrmConfigEncerramentoServico

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'FrmConfigEncerramentoInventario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(400, 268)
        Me.Name = "FrmConfigEncerramentoInventario"
        Me.Text = "Termo de Encerramento do Inventário"
        Me.TipoLivro = "Inventario"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
