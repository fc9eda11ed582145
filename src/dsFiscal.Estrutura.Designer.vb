Option Strict Off
Option Explicit On

Partial Public Class dsFiscal
    Inherits Global.System.Data.DataSet
    
    Private tableDataTableCIAP As DataTableCIAPDataTable
    
    Private tableDataTableResumoICMS As DataTableResumoICMSDataTable
    
    Private tableDataTableDemostrativoDime As DataTableDemostrativoDimeDataTable
    
    Private tableDataTableDemostrativoDime_Pag1 As DataTableDemostrativoDime_Pag1DataTable
    
    Private tableDataTableEncerramentoServico As DataTableEncerramentoServicoDataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public ReadOnly Property DataTableCIAP() As DataTableCIAPDataTable
        Get
            Return Me.tableDataTableCIAP
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public ReadOnly Property DataTableResumoICMS() As DataTableResumoICMSDataTable
        Get
            Return Me.tableDataTableResumoICMS
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public ReadOnly Property DataTableDemostrativoDime() As DataTableDemostrativoDimeDataTable
        Get
            Return Me.tableDataTableDemostrativoDime
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public ReadOnly Property DataTableDemostrativoDime_Pag1() As DataTableDemostrativoDime_Pag1DataTable
        Get
            Return Me.tableDataTableDemostrativoDime_Pag1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public ReadOnly Property DataTableEncerramentoServico() As DataTableEncerramentoServicoDataTable
        Get
            Return Me.tableDataTableEncerramentoServico
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsFiscal = CType(MyBase.Clone,dsFiscal)
        cln.InitVars
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Friend Sub InitVars()
        Me.tableDataTableCIAP = CType(MyBase.Tables("DataTableCIAP"),DataTableCIAPDataTable)
        If (Not (Me.tableDataTableCIAP) Is Nothing) Then
            Me.tableDataTableCIAP.InitVars
        End If
        Me.tableDataTableResumoICMS = CType(MyBase.Tables("DataTableResumoICMS"),DataTableResumoICMSDataTable)
        If (Not (Me.tableDataTableResumoICMS) Is Nothing) Then
            Me.tableDataTableResumoICMS.InitVars
        End If
        Me.tableDataTableDemostrativoDime = CType(MyBase.Tables("DataTableDemostrativoDime"),DataTableDemostrativoDimeDataTable)
        If (Not (Me.tableDataTableDemostrativoDime) Is Nothing) Then
            Me.tableDataTableDemostrativoDime.InitVars
        End If
        Me.tableDataTableDemostrativoDime_Pag1 = CType(MyBase.Tables("DataTableDemostrativoDime_Pag1"),DataTableDemostrativoDime_Pag1DataTable)
        If (Not (Me.tableDataTableDemostrativoDime_Pag1) Is Nothing) Then
            Me.tableDataTableDemostrativoDime_Pag1.InitVars
        End If
        Me.tableDataTableEncerramentoServico = CType(MyBase.Tables("DataTableEncerramentoServico"),DataTableEncerramentoServicoDataTable)
        If (Not (Me.tableDataTableEncerramentoServico) Is Nothing) Then
            Me.tableDataTableEncerramentoServico.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "dsFiscal"
        Me.tableDataTableCIAP = New DataTableCIAPDataTable()
        MyBase.Tables.Add(Me.tableDataTableCIAP)
        Me.tableDataTableResumoICMS = New DataTableResumoICMSDataTable()
        MyBase.Tables.Add(Me.tableDataTableResumoICMS)
        Me.tableDataTableDemostrativoDime = New DataTableDemostrativoDimeDataTable()
        MyBase.Tables.Add(Me.tableDataTableDemostrativoDime)
        Me.tableDataTableDemostrativoDime_Pag1 = New DataTableDemostrativoDime_Pag1DataTable()
        MyBase.Tables.Add(Me.tableDataTableDemostrativoDime_Pag1)
        Me.tableDataTableEncerramentoServico = New DataTableEncerramentoServicoDataTable()
        MyBase.Tables.Add(Me.tableDataTableEncerramentoServico)
    End Sub
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub DataTableCIAPRowChangeEventHandler(ByVal sender As Object, ByVal e As DataTableCIAPRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub DataTableResumoICMSRowChangeEventHandler(ByVal sender As Object, ByVal e As DataTableResumoICMSRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub DataTableDemostrativoDimeRowChangeEventHandler(ByVal sender As Object, ByVal e As DataTableDemostrativoDimeRowChangeEvent)
    
    Partial Public Class DataTableCIAPDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataTableCIAPRow)
        
        Private columnrazao_social As Global.System.Data.DataColumn
        
        Private columninscricao_estadual As Global.System.Data.DataColumn
        
        Private columnnome_fornecedor As Global.System.Data.DataColumn
        
        Private columnnumero_nf As Global.System.Data.DataColumn
        
        Private columnnumero_lre As Global.System.Data.DataColumn
        
        Private columnfolha_lre As Global.System.Data.DataColumn
        
        Private columndata_entrada As Global.System.Data.DataColumn
        
        Private columnvalor_nf As Global.System.Data.DataColumn
        
        Private columnid As Global.System.Data.DataColumn
        
        Private columndata01 As Global.System.Data.DataColumn
        
        Private columndata02 As Global.System.Data.DataColumn
        
        Private columndata03 As Global.System.Data.DataColumn
        
        Private columndata04 As Global.System.Data.DataColumn
        
        Private columndata05 As Global.System.Data.DataColumn
        
        Private columndata06 As Global.System.Data.DataColumn
        
        Private columndata07 As Global.System.Data.DataColumn
        
        Private columndata08 As Global.System.Data.DataColumn
        
        Private columndata09 As Global.System.Data.DataColumn
        
        Private columndata10 As Global.System.Data.DataColumn
        
        Private columndata11 As Global.System.Data.DataColumn
        
        Private columndata12 As Global.System.Data.DataColumn
        
        Private columndata13 As Global.System.Data.DataColumn
        
        Private columndata14 As Global.System.Data.DataColumn
        
        Private columndata15 As Global.System.Data.DataColumn
        
        Private columndata16 As Global.System.Data.DataColumn
        
        Private columndata17 As Global.System.Data.DataColumn
        
        Private columndata18 As Global.System.Data.DataColumn
        
        Private columndata19 As Global.System.Data.DataColumn
        
        Private columndata20 As Global.System.Data.DataColumn
        
        Private columndata21 As Global.System.Data.DataColumn
        
        Private columndata22 As Global.System.Data.DataColumn
        
        Private columndata23 As Global.System.Data.DataColumn
        
        Private columndata24 As Global.System.Data.DataColumn
        
        Private columndata25 As Global.System.Data.DataColumn
        
        Private columndata26 As Global.System.Data.DataColumn
        
        Private columndata27 As Global.System.Data.DataColumn
        
        Private columndata28 As Global.System.Data.DataColumn
        
        Private columndata29 As Global.System.Data.DataColumn
        
        Private columndata30 As Global.System.Data.DataColumn
        
        Private columndata31 As Global.System.Data.DataColumn
        
        Private columndata32 As Global.System.Data.DataColumn
        
        Private columndata33 As Global.System.Data.DataColumn
        
        Private columndata34 As Global.System.Data.DataColumn
        
        Private columndata35 As Global.System.Data.DataColumn
        
        Private columndata36 As Global.System.Data.DataColumn
        
        Private columndata37 As Global.System.Data.DataColumn
        
        Private columndata38 As Global.System.Data.DataColumn
        
        Private columndata39 As Global.System.Data.DataColumn
        
        Private columndata40 As Global.System.Data.DataColumn
        
        Private columndata41 As Global.System.Data.DataColumn
        
        Private columndata42 As Global.System.Data.DataColumn
        
        Private columndata43 As Global.System.Data.DataColumn
        
        Private columndata44 As Global.System.Data.DataColumn
        
        Private columndata45 As Global.System.Data.DataColumn
        
        Private columndata46 As Global.System.Data.DataColumn
        
        Private columndata47 As Global.System.Data.DataColumn
        
        Private columndata48 As Global.System.Data.DataColumn
        
        Private columnvalor_icms As Global.System.Data.DataColumn
        
        Private columnmeses As Global.System.Data.DataColumn
        
        Private columnmes01 As Global.System.Data.DataColumn
        
        Private columnmes02 As Global.System.Data.DataColumn
        
        Private columnmes03 As Global.System.Data.DataColumn
        
        Private columnmes04 As Global.System.Data.DataColumn
        
        Private columnmes05 As Global.System.Data.DataColumn
        
        Private columnmes06 As Global.System.Data.DataColumn
        
        Private columnmes07 As Global.System.Data.DataColumn
        
        Private columnmes08 As Global.System.Data.DataColumn
        
        Private columnmes09 As Global.System.Data.DataColumn
        
        Private columnmes10 As Global.System.Data.DataColumn
        
        Private columnmes11 As Global.System.Data.DataColumn
        
        Private columnmes12 As Global.System.Data.DataColumn
        
        Private columnmes13 As Global.System.Data.DataColumn
        
        Private columnmes14 As Global.System.Data.DataColumn
        
        Private columnmes15 As Global.System.Data.DataColumn
        
        Private columnmes16 As Global.System.Data.DataColumn
        
        Private columnmes17 As Global.System.Data.DataColumn
        
        Private columnmes18 As Global.System.Data.DataColumn
        
        Private columnmes19 As Global.System.Data.DataColumn
        
        Private columnmes20 As Global.System.Data.DataColumn
        
        Private columnmes21 As Global.System.Data.DataColumn
        
        Private columnmes22 As Global.System.Data.DataColumn
        
        Private columnmes23 As Global.System.Data.DataColumn
        
        Private columnmes24 As Global.System.Data.DataColumn
        
        Private columnmes25 As Global.System.Data.DataColumn
        
        Private columnmes26 As Global.System.Data.DataColumn
        
        Private columnmes27 As Global.System.Data.DataColumn
        
        Private columnmes28 As Global.System.Data.DataColumn
        
        Private columnmes29 As Global.System.Data.DataColumn
        
        Private columnmes30 As Global.System.Data.DataColumn
        
        Private columnmes31 As Global.System.Data.DataColumn
        
        Private columnmes32 As Global.System.Data.DataColumn
        
        Private columnmes33 As Global.System.Data.DataColumn
        
        Private columnmes34 As Global.System.Data.DataColumn
        
        Private columnmes35 As Global.System.Data.DataColumn
        
        Private columnmes36 As Global.System.Data.DataColumn
        
        Private columnmes37 As Global.System.Data.DataColumn
        
        Private columnmes38 As Global.System.Data.DataColumn
        
        Private columnmes39 As Global.System.Data.DataColumn
        
        Private columnmes40 As Global.System.Data.DataColumn
        
        Private columnmes41 As Global.System.Data.DataColumn
        
        Private columnmes42 As Global.System.Data.DataColumn
        
        Private columnmes43 As Global.System.Data.DataColumn
        
        Private columnmes44 As Global.System.Data.DataColumn
        
        Private columnmes45 As Global.System.Data.DataColumn
        
        Private columnmes46 As Global.System.Data.DataColumn
        
        Private columnmes47 As Global.System.Data.DataColumn
        
        Private columnmes48 As Global.System.Data.DataColumn
        
        Private columnlogoEmp As Global.System.Data.DataColumn
        
        Private columnrazaoEmp As Global.System.Data.DataColumn
        
        Private columncnpjEmp As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DataTableCIAP"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property razao_socialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrazao_social
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property inscricao_estadualColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninscricao_estadual
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property nome_fornecedorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnome_fornecedor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property numero_nfColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnumero_nf
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property numero_lreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnumero_lre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property folha_lreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfolha_lre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data_entradaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndata_entrada
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property valor_nfColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor_nf
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata32
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata33
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata34
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata35
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata36
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata37
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata38
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata39
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata40
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata41
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata42
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata43
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data44Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata44
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data45Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata45
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data46Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata46
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data47Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata47
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property data48Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndata48
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property valor_icmsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor_icms
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mesesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmeses
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes32
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes33
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes34
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes35
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes36
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes37
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes38
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes39
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes40
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes41
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes42
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes43
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes44Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes44
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes45Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes45
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes46Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes46
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes47Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes47
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes48Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes48
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property logoEmpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlogoEmp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property razaoEmpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrazaoEmp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property cnpjEmpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncnpjEmp
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event DataTableCIAPRowChanging As DataTableCIAPRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event DataTableCIAPRowChanged As DataTableCIAPRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event DataTableCIAPRowDeleting As DataTableCIAPRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event DataTableCIAPRowDeleted As DataTableCIAPRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnrazao_social = MyBase.Columns("razao_social")
            Me.columninscricao_estadual = MyBase.Columns("inscricao_estadual")
            Me.columnnome_fornecedor = MyBase.Columns("nome_fornecedor")
            Me.columnnumero_nf = MyBase.Columns("numero_nf")
            Me.columnnumero_lre = MyBase.Columns("numero_lre")
            Me.columnfolha_lre = MyBase.Columns("folha_lre")
            Me.columndata_entrada = MyBase.Columns("data_entrada")
            Me.columnvalor_nf = MyBase.Columns("valor_nf")
            Me.columnid = MyBase.Columns("id")
            Me.columndata01 = MyBase.Columns("data01")
            Me.columndata02 = MyBase.Columns("data02")
            Me.columndata03 = MyBase.Columns("data03")
            Me.columndata04 = MyBase.Columns("data04")
            Me.columndata05 = MyBase.Columns("data05")
            Me.columndata06 = MyBase.Columns("data06")
            Me.columndata07 = MyBase.Columns("data07")
            Me.columndata08 = MyBase.Columns("data08")
            Me.columndata09 = MyBase.Columns("data09")
            Me.columndata10 = MyBase.Columns("data10")
            Me.columndata11 = MyBase.Columns("data11")
            Me.columndata12 = MyBase.Columns("data12")
            Me.columndata13 = MyBase.Columns("data13")
            Me.columndata14 = MyBase.Columns("data14")
            Me.columndata15 = MyBase.Columns("data15")
            Me.columndata16 = MyBase.Columns("data16")
            Me.columndata17 = MyBase.Columns("data17")
            Me.columndata18 = MyBase.Columns("data18")
            Me.columndata19 = MyBase.Columns("data19")
            Me.columndata20 = MyBase.Columns("data20")
            Me.columndata21 = MyBase.Columns("data21")
            Me.columndata22 = MyBase.Columns("data22")
            Me.columndata23 = MyBase.Columns("data23")
            Me.columndata24 = MyBase.Columns("data24")
            Me.columndata25 = MyBase.Columns("data25")
            Me.columndata26 = MyBase.Columns("data26")
            Me.columndata27 = MyBase.Columns("data27")
            Me.columndata28 = MyBase.Columns("data28")
            Me.columndata29 = MyBase.Columns("data29")
            Me.columndata30 = MyBase.Columns("data30")
            Me.columndata31 = MyBase.Columns("data31")
            Me.columndata32 = MyBase.Columns("data32")
            Me.columndata33 = MyBase.Columns("data33")
            Me.columndata34 = MyBase.Columns("data34")
            Me.columndata35 = MyBase.Columns("data35")
            Me.columndata36 = MyBase.Columns("data36")
            Me.columndata37 = MyBase.Columns("data37")
            Me.columndata38 = MyBase.Columns("data38")
            Me.columndata39 = MyBase.Columns("data39")
            Me.columndata40 = MyBase.Columns("data40")
            Me.columndata41 = MyBase.Columns("data41")
            Me.columndata42 = MyBase.Columns("data42")
            Me.columndata43 = MyBase.Columns("data43")
            Me.columndata44 = MyBase.Columns("data44")
            Me.columndata45 = MyBase.Columns("data45")
            Me.columndata46 = MyBase.Columns("data46")
            Me.columndata47 = MyBase.Columns("data47")
            Me.columndata48 = MyBase.Columns("data48")
            Me.columnvalor_icms = MyBase.Columns("valor_icms")
            Me.columnmeses = MyBase.Columns("meses")
            Me.columnmes01 = MyBase.Columns("mes01")
            Me.columnmes02 = MyBase.Columns("mes02")
            Me.columnmes03 = MyBase.Columns("mes03")
            Me.columnmes04 = MyBase.Columns("mes04")
            Me.columnmes05 = MyBase.Columns("mes05")
            Me.columnmes06 = MyBase.Columns("mes06")
            Me.columnmes07 = MyBase.Columns("mes07")
            Me.columnmes08 = MyBase.Columns("mes08")
            Me.columnmes09 = MyBase.Columns("mes09")
            Me.columnmes10 = MyBase.Columns("mes10")
            Me.columnmes11 = MyBase.Columns("mes11")
            Me.columnmes12 = MyBase.Columns("mes12")
            Me.columnmes13 = MyBase.Columns("mes13")
            Me.columnmes14 = MyBase.Columns("mes14")
            Me.columnmes15 = MyBase.Columns("mes15")
            Me.columnmes16 = MyBase.Columns("mes16")
            Me.columnmes17 = MyBase.Columns("mes17")
            Me.columnmes18 = MyBase.Columns("mes18")
            Me.columnmes19 = MyBase.Columns("mes19")
            Me.columnmes20 = MyBase.Columns("mes20")
            Me.columnmes21 = MyBase.Columns("mes21")
            Me.columnmes22 = MyBase.Columns("mes22")
            Me.columnmes23 = MyBase.Columns("mes23")
            Me.columnmes24 = MyBase.Columns("mes24")
            Me.columnmes25 = MyBase.Columns("mes25")
            Me.columnmes26 = MyBase.Columns("mes26")
            Me.columnmes27 = MyBase.Columns("mes27")
            Me.columnmes28 = MyBase.Columns("mes28")
            Me.columnmes29 = MyBase.Columns("mes29")
            Me.columnmes30 = MyBase.Columns("mes30")
            Me.columnmes31 = MyBase.Columns("mes31")
            Me.columnmes32 = MyBase.Columns("mes32")
            Me.columnmes33 = MyBase.Columns("mes33")
            Me.columnmes34 = MyBase.Columns("mes34")
            Me.columnmes35 = MyBase.Columns("mes35")
            Me.columnmes36 = MyBase.Columns("mes36")
            Me.columnmes37 = MyBase.Columns("mes37")
            Me.columnmes38 = MyBase.Columns("mes38")
            Me.columnmes39 = MyBase.Columns("mes39")
            Me.columnmes40 = MyBase.Columns("mes40")
            Me.columnmes41 = MyBase.Columns("mes41")
            Me.columnmes42 = MyBase.Columns("mes42")
            Me.columnmes43 = MyBase.Columns("mes43")
            Me.columnmes44 = MyBase.Columns("mes44")
            Me.columnmes45 = MyBase.Columns("mes45")
            Me.columnmes46 = MyBase.Columns("mes46")
            Me.columnmes47 = MyBase.Columns("mes47")
            Me.columnmes48 = MyBase.Columns("mes48")
            Me.columnlogoEmp = MyBase.Columns("logoEmp")
            Me.columnrazaoEmp = MyBase.Columns("razaoEmp")
            Me.columncnpjEmp = MyBase.Columns("cnpjEmp")
        End Sub
        
    End Class
    
    Partial Public Class DataTableResumoICMSDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataTableResumoICMSRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnmes_ano = MyBase.Columns("mes_ano")
            Me.columnqtde_nf = MyBase.Columns("qtde_nf")
            Me.columnvalor_inicial_credito = MyBase.Columns("valor_inicial_credito")
            Me.columnvalor_total_notas = MyBase.Columns("valor_total_notas")
            Me.columnvalor_isentas = MyBase.Columns("valor_isentas")
            Me.columnvalor_despesas_icms = MyBase.Columns("valor_despesas_icms")
            Me.columntotal_credito = MyBase.Columns("total_credito")
            Me.columnvalor_curto_prazo = MyBase.Columns("valor_curto_prazo")
            Me.columntotal_cred_curto_prazo = MyBase.Columns("total_cred_curto_prazo")
            Me.columnvalor_longo_prazo = MyBase.Columns("valor_longo_prazo")
            Me.columnvalor_total = MyBase.Columns("valor_total")
            Me.columnlogoEmp = MyBase.Columns("logoEmp")
            Me.columnrazaoEmp = MyBase.Columns("razaoEmp")
            Me.columncnpjEmp = MyBase.Columns("cnpjEmp")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnmes_ano = New Global.System.Data.DataColumn("mes_ano", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes_ano)
            Me.columnqtde_nf = New Global.System.Data.DataColumn("qtde_nf", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqtde_nf)
            Me.columnvalor_inicial_credito = New Global.System.Data.DataColumn("valor_inicial_credito", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_inicial_credito)
            Me.columnvalor_total_notas = New Global.System.Data.DataColumn("valor_total_notas", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_total_notas)
            Me.columnvalor_isentas = New Global.System.Data.DataColumn("valor_isentas", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_isentas)
            Me.columnvalor_despesas_icms = New Global.System.Data.DataColumn("valor_despesas_icms", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_despesas_icms)
            Me.columntotal_credito = New Global.System.Data.DataColumn("total_credito", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_credito)
            Me.columnvalor_curto_prazo = New Global.System.Data.DataColumn("valor_curto_prazo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_curto_prazo)
            Me.columntotal_cred_curto_prazo = New Global.System.Data.DataColumn("total_cred_curto_prazo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_cred_curto_prazo)
            Me.columnvalor_longo_prazo = New Global.System.Data.DataColumn("valor_longo_prazo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_longo_prazo)
            Me.columnvalor_total = New Global.System.Data.DataColumn("valor_total", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_total)
            Me.columnlogoEmp = New Global.System.Data.DataColumn("logoEmp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogoEmp)
            Me.columnrazaoEmp = New Global.System.Data.DataColumn("razaoEmp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrazaoEmp)
            Me.columncnpjEmp = New Global.System.Data.DataColumn("cnpjEmp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncnpjEmp)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataTableResumoICMSRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataTableResumoICMSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DataTableResumoICMSRowChanged(Me, New DataTableResumoICMSRowChangeEvent(CType(e.Row,DataTableResumoICMSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DataTableResumoICMSRowChanging(Me, New DataTableResumoICMSRowChangeEvent(CType(e.Row,DataTableResumoICMSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DataTableResumoICMSRowDeleted(Me, New DataTableResumoICMSRowChangeEvent(CType(e.Row,DataTableResumoICMSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DataTableResumoICMSRowDeleting(Me, New DataTableResumoICMSRowChangeEvent(CType(e.Row,DataTableResumoICMSRow), e.Action))
        End Sub
        
    End Class
    
    Partial Public Class DataTableDemostrativoDimeDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataTableDemostrativoDimeRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DataTableDemostrativoDime"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
    End Class
    
    Partial Public Class DataTableDemostrativoDime_Pag1DataTable
        Inherits Global.System.Data.TypedTableBase(Of DataTableDemostrativoDime_Pag1Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnnaturezaSaida = MyBase.Columns("naturezaSaida")
            Me.columnvalorContabilSaida = MyBase.Columns("valorContabilSaida")
            Me.columnbcICMSSaida = MyBase.Columns("bcICMSSaida")
            Me.columnvalorICMSSaida = MyBase.Columns("valorICMSSaida")
            Me.columnicmsOutrosSaida = MyBase.Columns("icmsOutrosSaida")
            Me.columnbcICMSSTSaida = MyBase.Columns("bcICMSSTSaida")
            Me.columnicmsSTSaida = MyBase.Columns("icmsSTSaida")
            Me.columndifAliquotaSaida = MyBase.Columns("difAliquotaSaida")
            Me.columnicmsIsentosSaida = MyBase.Columns("icmsIsentosSaida")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnnaturezaSaida = New Global.System.Data.DataColumn("naturezaSaida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnaturezaSaida)
            Me.columnvalorContabilSaida = New Global.System.Data.DataColumn("valorContabilSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalorContabilSaida)
            Me.columnbcICMSSaida = New Global.System.Data.DataColumn("bcICMSSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbcICMSSaida)
            Me.columnvalorICMSSaida = New Global.System.Data.DataColumn("valorICMSSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalorICMSSaida)
            Me.columnicmsOutrosSaida = New Global.System.Data.DataColumn("icmsOutrosSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicmsOutrosSaida)
            Me.columnbcICMSSTSaida = New Global.System.Data.DataColumn("bcICMSSTSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbcICMSSTSaida)
            Me.columnicmsSTSaida = New Global.System.Data.DataColumn("icmsSTSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicmsSTSaida)
            Me.columndifAliquotaSaida = New Global.System.Data.DataColumn("difAliquotaSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndifAliquotaSaida)
            Me.columnicmsIsentosSaida = New Global.System.Data.DataColumn("icmsIsentosSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicmsIsentosSaida)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataTableDemostrativoDime_Pag1Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataTableDemostrativoDime_Pag1Row)
        End Function
        
    End Class
    
    Partial Public Class DataTableEncerramentoServicoDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataTableEncerramentoServicoRow)
        
        Private columnrazao_social As Global.System.Data.DataColumn
        
        Private columncnpj As Global.System.Data.DataColumn
        
        Private columninscricao_estadual As Global.System.Data.DataColumn
        
        Private columnendereco As Global.System.Data.DataColumn
        
        Private columncidade As Global.System.Data.DataColumn
        
        Private columnestado As Global.System.Data.DataColumn
        
        Private columnlivro As Global.System.Data.DataColumn
        
        Private columnfolha_inicial As Global.System.Data.DataColumn
        
        Private columnfolha_final As Global.System.Data.DataColumn
        
        Private columndata_inicial As Global.System.Data.DataColumn
        
        Private columndata_final As Global.System.Data.DataColumn
        
        Private columnresponsavel As Global.System.Data.DataColumn
        
        Private columncpf_responsavel As Global.System.Data.DataColumn
        
        Private columncontador As Global.System.Data.DataColumn
        
        Private columncpf_contador As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DataTableEncerramentoServico"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnrazao_social = MyBase.Columns("razao_social")
            Me.columncnpj = MyBase.Columns("cnpj")
            Me.columninscricao_estadual = MyBase.Columns("inscricao_estadual")
            Me.columnendereco = MyBase.Columns("endereco")
            Me.columncidade = MyBase.Columns("cidade")
            Me.columnestado = MyBase.Columns("estado")
            Me.columnlivro = MyBase.Columns("livro")
            Me.columnfolha_inicial = MyBase.Columns("folha_inicial")
            Me.columnfolha_final = MyBase.Columns("folha_final")
            Me.columndata_inicial = MyBase.Columns("data_inicial")
            Me.columndata_final = MyBase.Columns("data_final")
            Me.columnresponsavel = MyBase.Columns("responsavel")
            Me.columncpf_responsavel = MyBase.Columns("cpf_responsavel")
            Me.columncontador = MyBase.Columns("contador")
            Me.columncpf_contador = MyBase.Columns("cpf_contador")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnrazao_social = New Global.System.Data.DataColumn("razao_social", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrazao_social)
            Me.columncnpj = New Global.System.Data.DataColumn("cnpj", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncnpj)
            Me.columninscricao_estadual = New Global.System.Data.DataColumn("inscricao_estadual", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninscricao_estadual)
            Me.columnendereco = New Global.System.Data.DataColumn("endereco", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnendereco)
            Me.columncidade = New Global.System.Data.DataColumn("cidade", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncidade)
            Me.columnestado = New Global.System.Data.DataColumn("estado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnestado)
            Me.columnlivro = New Global.System.Data.DataColumn("livro", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlivro)
            Me.columnfolha_inicial = New Global.System.Data.DataColumn("folha_inicial", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfolha_inicial)
            Me.columnfolha_final = New Global.System.Data.DataColumn("folha_final", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfolha_final)
            Me.columndata_inicial = New Global.System.Data.DataColumn("data_inicial", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata_inicial)
            Me.columndata_final = New Global.System.Data.DataColumn("data_final", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata_final)
            Me.columnresponsavel = New Global.System.Data.DataColumn("responsavel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnresponsavel)
            Me.columncpf_responsavel = New Global.System.Data.DataColumn("cpf_responsavel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncpf_responsavel)
            Me.columncontador = New Global.System.Data.DataColumn("contador", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncontador)
            Me.columncpf_contador = New Global.System.Data.DataColumn("cpf_contador", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncpf_contador)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataTableEncerramentoServicoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataTableEncerramentoServicoRow)
        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class DataTableDemostrativoDimeRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class DataTableDemostrativoDime_Pag1Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class DataTableResumoICMSRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class DataTableEncerramentoServicoRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class DataTableCIAPRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As DataTableCIAPRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As DataTableCIAPRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As DataTableCIAPRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class DataTableResumoICMSRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As DataTableResumoICMSRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As DataTableResumoICMSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As DataTableResumoICMSRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class DataTableDemostrativoDimeRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As DataTableDemostrativoDimeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As DataTableDemostrativoDimeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As DataTableDemostrativoDimeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
        
    End Class
    
End Class
