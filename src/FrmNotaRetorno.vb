' Designer-generated partial form that extends FrmNota with a few extra controls and a fixed set
' of named positions. The WithEvents fields let methods with Handles clauses receive these
' controls' events. The Private constants give integer positions 0 through 22, in declaration
' order, so code in this class can refer to a position by name instead of by a literal number.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmNotaRetorno
    Inherits FrmNota

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles clauses on these controls receive their
    ''' events.
    ''' </summary>
    Friend WithEvents txtNrConhecimentoFrete As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents observacao As System.Windows.Forms.TabPage
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents txtInfoCpl As System.Windows.Forms.TextBox
    Friend WithEvents txtObservacao As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' Values run consecutively from 0 with no gaps, so inserting a position in the middle means
    ''' renumbering every constant after it.
    ''' </summary>
    Private Const coluna_codProduto As Integer = 0
    Private Const coluna_produto As Integer = 1
    Private Const coluna_ncm As Integer = 2
    Private Const coluna_cfop As Integer = 3
    Private Const coluna_cst As Integer = 4
    Private Const coluna_unidade As Integer = 5
    Private Const coluna_quantidade As Integer = 6
    Private Const coluna_valor As Integer = 7
    Private Const coluna_total As Integer = 8
    Private Const coluna_isentas As Integer = 9
    Private Const coluna_outras As Integer = 10
    Private Const coluna_base_pis_cofins As Integer = 11
    Private Const coluna_pis_perc As Integer = 12
    Private Const coluna_pis_valor As Integer = 13
    Private Const coluna_cofins_perc As Integer = 14
    Private Const coluna_cofins_valor As Integer = 15
    Private Const coluna_ipi_perc As Integer = 16
    Private Const coluna_ipi_valor As Integer = 17
    Private Const coluna_icms_st_perc As Integer = 18
    Private Const coluna_icms_st_valor As Integer = 19
    Private Const coluna_difal_perc As Integer = 20
    Private Const coluna_difal_valor As Integer = 21
    ''' <summary>
    ''' The highest value is 22, so the set covers 23 positions in all.
    ''' </summary>
    Private Const coluna_vOrigem As Integer = 22

End Class
