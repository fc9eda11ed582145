Imports Modulos
Imports ADODB
Imports System.Threading
Imports fiscal.Utilitario

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btImprimir As System.Windows.Forms.Button
    Friend WithEvents btPararThread As System.Windows.Forms.Button

	''' <summary>
	''' Built from Application.StartupPath with a trailing backslash, so a file name can be appended
	''' directly; the initializer runs once per form instance.
	''' </summary>
	Public Diretorio As String = Application.StartupPath & "\ArquivosGerados\REINF\"
	Public NomeArquivo As String = String.Empty
	Public NomeArquivoRetorno As String = String.Empty
	Public DiretorioCompleto As String = String.Empty
	Public NomeCompleto As String = String.Empty

	Public vIdArquivo As Long = 0

	Public sql As String = String.Empty
	Public zero As String = String.Empty
	Public tagAssinar As String = String.Empty

	Public vAmbiente As String = String.Empty

	Public ideEventoverProc As String = String.Empty
	Public ideEmpregadortpInsc As String = "1"

	Public data_inclusao As String = String.Empty

    ''' <summary>
    ''' One comma-separated string rather than a collection, so any lookup must work on the text.
    ''' </summary>
    Public naturezasJuridicas As String = "1015,1040,1074,1104,1139,1163,1198,1252,1287,1317,1341"

	Public versao_manual As String = "2.1.02"

    Public arquivo_xml_gerado As String = String.Empty

    Public reinfPendenteEnvio As String = "PendenteEnvio"

	''' <summary>
	''' These fields have no As clause, so they are typed Object rather than String.
	''' </summary>
	Public cnpj_sw_house  = "00000000000000"
	Public nome_sw_house  = "SOFTWARE HOUSE EXEMPLO LTDA"
	Public contato_sw_house  = "NOME DO CONTATO"
	Public fone_sw_house  = "11900000000"
	Public token_sw_house  = "<SW_HOUSE_TOKEN>"

	''' <summary>
	''' Field initializers run before the constructor body, so each form creates its own client
	''' before InitializeComponent runs.
	''' </summary>
	Public eReinf As ReinfClientX.spdReinfClientX = New ReinfClientX.spdReinfClientXClass

    	''' <summary>
    	''' Like the fields above, these have no As clause and are typed Object.
    	''' </summary>
    	Public TIPOEVENTORETIFICACAO = 2
    	Public TIPOEVENTOEXCLUSAO = 3

    Public vCodigo As String
	Private T1 As Thread

	Public vEventoIdentificacao As String = String.Empty
    Public vTipoEventoIdentificacao As Integer = 4

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose and only when the container was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
