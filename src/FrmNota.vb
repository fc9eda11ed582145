' Declares part of a Windows Forms form. Its controls are declared WithEvents so that handlers can
' bind to them with Handles. It also holds fixed integer constants giving column positions 0
' through 22 for product line data such as codes, quantities, values and tax amounts.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmNota
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtIsentasTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btEstornar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents txtValorTotalMaterial As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' The indices run contiguously from 0, and each one is a literal. Inserting a column means
    ''' renumbering every later constant by hand.
    ''' </summary>
    Const coluna_codProduto As Integer = 0
    Const coluna_produto As Integer = 1
    Const coluna_ncm As Integer = 2
    Const coluna_cfop As Integer = 3
    Const coluna_cst As Integer = 4
    Const coluna_unidade As Integer = 5
    Const coluna_quantidade As Integer = 6
    Const coluna_valor As Integer = 7
    Const coluna_total As Integer = 8
    Const coluna_isentas As Integer = 9
    Const coluna_outras As Integer = 10
    Const coluna_base_pis_cofins As Integer = 11
    ''' <summary>
    ''' Each tax has a percentage column followed directly by its value column, for example PIS at
    ''' 12 and 13.
    ''' </summary>
    Const coluna_pis_perc As Integer = 12
    Const coluna_pis_valor As Integer = 13
    Const coluna_cofins_perc As Integer = 14
    Const coluna_cofins_valor As Integer = 15
    Const coluna_ipi_perc As Integer = 16
    Const coluna_ipi_valor As Integer = 17
    Const coluna_icms_st_perc As Integer = 18
    Const coluna_icms_st_valor As Integer = 19
    Const coluna_difal_perc As Integer = 20
    Const coluna_difal_valor As Integer = 21
    ''' <summary>
    ''' This is the highest index, so any grid using these positions needs at least 23 columns.
    ''' </summary>
    Const coluna_vOrigem As Integer = 22

End Class
