' Stand-in for Crystal Reports' ReportDocument (CrystalDecisions.CrystalReports.Engine), which can't be had here.
' It renders nothing: it keeps the report's file name, its data sources (its own and each subreport's) and its
' parameter values, so that Apoio.UI.frmRelatorio can show them. The .rpt file itself is not read.
Imports System.Collections.Generic
Imports System.Data

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Private _fileName As String
        Private _dataSource As Object
        Private ReadOnly _subreports As New Dictionary(Of String, ReportDocument)(StringComparer.OrdinalIgnoreCase)

        Public ReadOnly Property ParameterValues As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Public ReadOnly Property FileName As String
            Get
                Return _fileName
            End Get
        End Property

        ''' <summary>What SetDataSource was given; a Recordset is kept as a DataTable copy of its rows.</summary>
        Public ReadOnly Property DataSource As Object
            Get
                Return _dataSource
            End Get
        End Property

        ''' <summary>Keeps the report's path. A missing file is no error: the .rpt files are not in the repository.</summary>
        Public Sub Load(ByVal fileName As String)
            _fileName = fileName
        End Sub

        ''' <summary>A Recordset is read at once into a DataTable, as the callers close it right after.</summary>
        Public Sub SetDataSource(ByVal dataSource As Object)
            Dim recordset = TryCast(dataSource, ADODB.Recordset)
            _dataSource = If(recordset Is Nothing, dataSource, CopiarRegistros(recordset))
        End Sub

        Public Sub SetParameterValue(ByVal name As String, ByVal value As Object)
            ParameterValues(name) = value
        End Sub

        ''' <summary>The subreport of that name, kept from its first use on.</summary>
        Public ReadOnly Property Subreports(ByVal name As String) As ReportDocument
            Get
                If Not _subreports.ContainsKey(name) Then
                    Dim subreport As New ReportDocument
                    subreport._fileName = name
                    _subreports.Add(name, subreport)
                End If
                Return _subreports(name)
            End Get
        End Property

        Public ReadOnly Property SubreportNames As IEnumerable(Of String)
            Get
                Return _subreports.Keys
            End Get
        End Property

        ''' <summary>Nothing is held open here: the .rpt file is never read.</summary>
        Public Sub Dispose()
        End Sub

        Private Shared Function CopiarRegistros(ByVal recordset As ADODB.Recordset) As DataTable
            Dim linhas As New List(Of Object())
            recordset.MoveFirst()
            Do Until recordset.EOF
                Dim valores(recordset.Fields.Count - 1) As Object
                For indice = 0 To valores.Length - 1
                    valores(indice) = recordset.Fields(indice).Value
                Next
                linhas.Add(valores)
                recordset.MoveNext()
            Loop
            recordset.MoveFirst()

            ' Each column takes the type of its first non-null value.
            Dim tabela As New DataTable
            For indice = 0 To recordset.Fields.Count - 1
                Dim tipo As Type = GetType(Object)
                For Each valores In linhas
                    If Not Convert.IsDBNull(valores(indice)) AndAlso valores(indice) IsNot Nothing Then
                        tipo = valores(indice).GetType()
                        Exit For
                    End If
                Next
                tabela.Columns.Add(recordset.Fields(indice).Name, tipo)
            Next
            For Each valores In linhas
                tabela.Rows.Add(valores)
            Next
            Return tabela
        End Function
    End Class

End Namespace
