' Holds the designer-side half of a Windows Forms window: it declares the toolbar buttons, group
' boxes, labels, text boxes, masked box and combo boxes the form shows, plus public fields for an
' output folder, a file name and two identification strings. The constructor builds the controls,
' and the Dispose override releases the designer's component container before the base form tears
' itself down. Code in other parts of the partial class can react to these controls and read or
' set the public fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmGeracaoArquivoDime
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in any part of this partial class attach with a Handles clause, and
    ''' Friend lets other code in the same assembly reach each control directly.
    ''' </summary>
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btGerar As System.Windows.Forms.Button
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNomeContribuinte As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroInscricao As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbApuracaoConsolidada As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbPorteEmpresa As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbRegimeApuracao As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoDeclaracao As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbApuracaoCentralizada As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbTransferenciaCreditoPeriodo As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbSubstitutoTributario As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbMovimento As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbCreditosIncentivosFiscais As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbCreditosPresumidos As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbTemEscritaContabil As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btLimpar As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtQuantidadeTrab As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtIdentificacaoRegime As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtValor2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtIdentificacaoRegime2 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnDiretorio As System.Windows.Forms.Button
    Friend WithEvents txtArquivo As System.Windows.Forms.TextBox
    Friend WithEvents btGrupoInventario As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label

    ''' <summary>
    ''' Built from the running program's folder and ends in a backslash, so a file name can be
    ''' appended directly; for example, a startup path of X:\Prog gives
    ''' X:\Prog\ArquivosGerados\DIME\. It is evaluated when the instance is created, before the
    ''' constructor body runs.
    ''' </summary>
    Public Diretorio As String = Application.StartupPath & "\ArquivosGerados\DIME\"
    ''' <summary>
    ''' Starts empty, and nothing shown here assigns it.
    ''' </summary>
    Public NomeArquivo As String = String.Empty

    ''' <summary>
    ''' Public strings that stay Nothing until other code assigns them; nothing shown here reads
    ''' them.
    ''' </summary>
    Public v046_Identificacao As String
    Public v046_Identificacao2 As String

    ''' <summary>
    ''' The field initializers above have already run when InitializeComponent is called, so
    ''' Diretorio is set before any control exists.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed resources are freed only on an explicit Dispose call, and the AndAlso check
            ' skips the container when the designer never created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base form is still disposed even if releasing the component
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
