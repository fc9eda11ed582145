<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVisualizadorXML
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.WebB1 = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'WebB1
        '
        Me.WebB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebB1.Location = New System.Drawing.Point(0, 0)
        Me.WebB1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebB1.Name = "WebB1"
        Me.WebB1.ScriptErrorsSuppressed = True
        Me.WebB1.Size = New System.Drawing.Size(800, 450)
        Me.WebB1.TabIndex = 1
        Me.WebB1.Url = New System.Uri("http://validadornfe.tecnospeed.com.br/", System.UriKind.Absolute)
        '
        'FrmVisualizadorXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.WebB1)
        Me.Name = "FrmVisualizadorXML"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visualizador de Arquivo XML"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WebB1 As System.Windows.Forms.WebBrowser
End Class
