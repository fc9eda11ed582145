' Stand-in for the maker's UI library (Apoio.UI), which can't be had here: the report window. The report
' engine is a stand-in too (CrystalDecisions), so this shows what the report was given: its file name,
' its parameters, and the rows of its data source and of its subreports.
Imports CrystalDecisions.CrystalReports.Engine

Namespace Apoio.UI

    Public Class frmRelatorio
        Inherits Form

        Public Property cryRpt As ReportDocument

        Public Sub New()
            Text = "Relatório"
            Size = New Size(900, 600)
            StartPosition = FormStartPosition.CenterScreen
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            Text = "Relatório - " & System.IO.Path.GetFileName(cryRpt.FileName)
            Dim abas As New TabControl With {.Dock = DockStyle.Fill}
            Dim parametros As New DataTable
            parametros.Columns.Add("Parâmetro")
            parametros.Columns.Add("Valor")
            For Each parametro In cryRpt.ParameterValues
                parametros.Rows.Add(parametro.Key, parametro.Value)
            Next
            Aba(abas, "Parâmetros", parametros)
            Aba(abas, "Dados", cryRpt.DataSource)
            For Each nome In cryRpt.SubreportNames
                Aba(abas, "Sub-relatório " & nome, cryRpt.Subreports(nome).DataSource)
            Next
            Controls.Add(abas)
            Controls.Add(New Label With {.Text = "Arquivo: " & cryRpt.FileName, .Dock = DockStyle.Top, .Height = 24})
        End Sub

        ''' <summary>A tab with the rows of a DataTable (the stand-in keeps a Recordset as a DataTable copy); empty for anything else.</summary>
        Private Shared Sub Aba(ByVal abas As TabControl, ByVal titulo As String, ByVal fonte As Object)
            Dim dados = If(TryCast(fonte, DataTable), New DataTable)
            Dim pagina As New TabPage(titulo & " (" & dados.Rows.Count & ")")
            pagina.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .DataSource = dados, .ReadOnly = True,
                .AllowUserToAddRows = False})
            abas.TabPages.Add(pagina)
        End Sub
    End Class

End Namespace
