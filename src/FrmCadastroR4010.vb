' Declares the designer-generated controls for this form: a dependents grid with nine text columns
' and a button beside it, combo boxes, plain and masked text boxes grouped in group boxes, a
' duplicate toolbar button, and two private working fields.
#Region "IMPORTS"

Imports Modulos.ClassControleForm
Imports Modulos.Biblioteca
Imports Apoio.UI.wcbFiltro
Imports Apoio.UI.FuncoesUI
Imports Modulos.AdoDataObject
Imports Modulos.Treeview
Imports Modulos.Mensagem

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCadastroR4010
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses, and Friend makes
    ''' each control reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents btAddFilho As System.Windows.Forms.Button
    Friend WithEvents dgvDependente As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The order of these field declarations does not set the order in which the grid shows its
    ''' columns.
    ''' </summary>
    Friend WithEvents column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboFormaTributacao As System.Windows.Forms.ComboBox
    Friend WithEvents cboTipoProcesso As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Being a MaskedTextBox, this control checks input against its mask, while the plain TextBox
    ''' fields nearby accept any text.
    ''' </summary>
    Friend WithEvents txtCpfAdv As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtProcesso As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' These plain TextBox amounts arrive as strings, so any numeric conversion has to happen
    ''' wherever they are read.
    ''' </summary>
    Friend WithEvents txtDespesasAdv As System.Windows.Forms.TextBox
    Friend WithEvents txtCustas As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboTipoAdv As System.Windows.Forms.ComboBox
    Friend WithEvents txtRetidoIR As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtRendimentotributaval As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' As a ToolStripButton, this raises Click from a tool strip rather than from the form's own
    ''' controls.
    ''' </summary>
    Friend WithEvents btDuplicar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCNPJ_PS_Titular As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtValor_PS_Titular As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtONS_PS_Titular As System.Windows.Forms.TextBox

    'DECLARAÇÃO DE VARIÁVEIS
    Dim strRetornoComp As Integer
    ''' <summary>
    ''' As a Boolean field, this starts as False on each new instance of the form.
    ''' </summary>
    Dim bDuplicar As Boolean 'Duplicar Evento

End Class
