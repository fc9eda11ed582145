Option Strict Off
Option Explicit On

Partial Public Class dsFiscal
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataTableCIAPDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataTableCIAPRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnrazao_social = New Global.System.Data.DataColumn("razao_social", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrazao_social)
            Me.columninscricao_estadual = New Global.System.Data.DataColumn("inscricao_estadual", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninscricao_estadual)
            Me.columnnome_fornecedor = New Global.System.Data.DataColumn("nome_fornecedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnome_fornecedor)
            Me.columnnumero_nf = New Global.System.Data.DataColumn("numero_nf", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnumero_nf)
            Me.columnnumero_lre = New Global.System.Data.DataColumn("numero_lre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnumero_lre)
            Me.columnfolha_lre = New Global.System.Data.DataColumn("folha_lre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfolha_lre)
            Me.columndata_entrada = New Global.System.Data.DataColumn("data_entrada", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata_entrada)
            Me.columnvalor_nf = New Global.System.Data.DataColumn("valor_nf", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_nf)
            Me.columnid = New Global.System.Data.DataColumn("id", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid)
            Me.columndata01 = New Global.System.Data.DataColumn("data01", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata01)
            Me.columndata02 = New Global.System.Data.DataColumn("data02", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata02)
            Me.columndata03 = New Global.System.Data.DataColumn("data03", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata03)
            Me.columndata04 = New Global.System.Data.DataColumn("data04", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata04)
            Me.columndata05 = New Global.System.Data.DataColumn("data05", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata05)
            Me.columndata06 = New Global.System.Data.DataColumn("data06", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata06)
            Me.columndata07 = New Global.System.Data.DataColumn("data07", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata07)
            Me.columndata08 = New Global.System.Data.DataColumn("data08", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata08)
            Me.columndata09 = New Global.System.Data.DataColumn("data09", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata09)
            Me.columndata10 = New Global.System.Data.DataColumn("data10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata10)
            Me.columndata11 = New Global.System.Data.DataColumn("data11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata11)
            Me.columndata12 = New Global.System.Data.DataColumn("data12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata12)
            Me.columndata13 = New Global.System.Data.DataColumn("data13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata13)
            Me.columndata14 = New Global.System.Data.DataColumn("data14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata14)
            Me.columndata15 = New Global.System.Data.DataColumn("data15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata15)
            Me.columndata16 = New Global.System.Data.DataColumn("data16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata16)
            Me.columndata17 = New Global.System.Data.DataColumn("data17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata17)
            Me.columndata18 = New Global.System.Data.DataColumn("data18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata18)
            Me.columndata19 = New Global.System.Data.DataColumn("data19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata19)
            Me.columndata20 = New Global.System.Data.DataColumn("data20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata20)
            Me.columndata21 = New Global.System.Data.DataColumn("data21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata21)
            Me.columndata22 = New Global.System.Data.DataColumn("data22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata22)
            Me.columndata23 = New Global.System.Data.DataColumn("data23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata23)
            Me.columndata24 = New Global.System.Data.DataColumn("data24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata24)
            Me.columndata25 = New Global.System.Data.DataColumn("data25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata25)
            Me.columndata26 = New Global.System.Data.DataColumn("data26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata26)
            Me.columndata27 = New Global.System.Data.DataColumn("data27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata27)
            Me.columndata28 = New Global.System.Data.DataColumn("data28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata28)
            Me.columndata29 = New Global.System.Data.DataColumn("data29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata29)
            Me.columndata30 = New Global.System.Data.DataColumn("data30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata30)
            Me.columndata31 = New Global.System.Data.DataColumn("data31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata31)
            Me.columndata32 = New Global.System.Data.DataColumn("data32", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata32)
            Me.columndata33 = New Global.System.Data.DataColumn("data33", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata33)
            Me.columndata34 = New Global.System.Data.DataColumn("data34", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata34)
            Me.columndata35 = New Global.System.Data.DataColumn("data35", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata35)
            Me.columndata36 = New Global.System.Data.DataColumn("data36", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata36)
            Me.columndata37 = New Global.System.Data.DataColumn("data37", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata37)
            Me.columndata38 = New Global.System.Data.DataColumn("data38", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata38)
            Me.columndata39 = New Global.System.Data.DataColumn("data39", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata39)
            Me.columndata40 = New Global.System.Data.DataColumn("data40", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata40)
            Me.columndata41 = New Global.System.Data.DataColumn("data41", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata41)
            Me.columndata42 = New Global.System.Data.DataColumn("data42", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata42)
            Me.columndata43 = New Global.System.Data.DataColumn("data43", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata43)
            Me.columndata44 = New Global.System.Data.DataColumn("data44", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata44)
            Me.columndata45 = New Global.System.Data.DataColumn("data45", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata45)
            Me.columndata46 = New Global.System.Data.DataColumn("data46", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata46)
            Me.columndata47 = New Global.System.Data.DataColumn("data47", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata47)
            Me.columndata48 = New Global.System.Data.DataColumn("data48", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata48)
            Me.columnvalor_icms = New Global.System.Data.DataColumn("valor_icms", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_icms)
            Me.columnmeses = New Global.System.Data.DataColumn("meses", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmeses)
            Me.columnmes01 = New Global.System.Data.DataColumn("mes01", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes01)
            Me.columnmes02 = New Global.System.Data.DataColumn("mes02", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes02)
            Me.columnmes03 = New Global.System.Data.DataColumn("mes03", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes03)
            Me.columnmes04 = New Global.System.Data.DataColumn("mes04", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes04)
            Me.columnmes05 = New Global.System.Data.DataColumn("mes05", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes05)
            Me.columnmes06 = New Global.System.Data.DataColumn("mes06", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes06)
            Me.columnmes07 = New Global.System.Data.DataColumn("mes07", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes07)
            Me.columnmes08 = New Global.System.Data.DataColumn("mes08", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes08)
            Me.columnmes09 = New Global.System.Data.DataColumn("mes09", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes09)
            Me.columnmes10 = New Global.System.Data.DataColumn("mes10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes10)
            Me.columnmes11 = New Global.System.Data.DataColumn("mes11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes11)
            Me.columnmes12 = New Global.System.Data.DataColumn("mes12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes12)
            Me.columnmes13 = New Global.System.Data.DataColumn("mes13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes13)
            Me.columnmes14 = New Global.System.Data.DataColumn("mes14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes14)
            Me.columnmes15 = New Global.System.Data.DataColumn("mes15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes15)
            Me.columnmes16 = New Global.System.Data.DataColumn("mes16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes16)
            Me.columnmes17 = New Global.System.Data.DataColumn("mes17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes17)
            Me.columnmes18 = New Global.System.Data.DataColumn("mes18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes18)
            Me.columnmes19 = New Global.System.Data.DataColumn("mes19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes19)
            Me.columnmes20 = New Global.System.Data.DataColumn("mes20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes20)
            Me.columnmes21 = New Global.System.Data.DataColumn("mes21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes21)
            Me.columnmes22 = New Global.System.Data.DataColumn("mes22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes22)
            Me.columnmes23 = New Global.System.Data.DataColumn("mes23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes23)
            Me.columnmes24 = New Global.System.Data.DataColumn("mes24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes24)
            Me.columnmes25 = New Global.System.Data.DataColumn("mes25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes25)
            Me.columnmes26 = New Global.System.Data.DataColumn("mes26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes26)
            Me.columnmes27 = New Global.System.Data.DataColumn("mes27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes27)
            Me.columnmes28 = New Global.System.Data.DataColumn("mes28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes28)
            Me.columnmes29 = New Global.System.Data.DataColumn("mes29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes29)
            Me.columnmes30 = New Global.System.Data.DataColumn("mes30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes30)
            Me.columnmes31 = New Global.System.Data.DataColumn("mes31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes31)
            Me.columnmes32 = New Global.System.Data.DataColumn("mes32", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes32)
            Me.columnmes33 = New Global.System.Data.DataColumn("mes33", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes33)
            Me.columnmes34 = New Global.System.Data.DataColumn("mes34", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes34)
            Me.columnmes35 = New Global.System.Data.DataColumn("mes35", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes35)
            Me.columnmes36 = New Global.System.Data.DataColumn("mes36", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes36)
            Me.columnmes37 = New Global.System.Data.DataColumn("mes37", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes37)
            Me.columnmes38 = New Global.System.Data.DataColumn("mes38", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes38)
            Me.columnmes39 = New Global.System.Data.DataColumn("mes39", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes39)
            Me.columnmes40 = New Global.System.Data.DataColumn("mes40", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes40)
            Me.columnmes41 = New Global.System.Data.DataColumn("mes41", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes41)
            Me.columnmes42 = New Global.System.Data.DataColumn("mes42", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes42)
            Me.columnmes43 = New Global.System.Data.DataColumn("mes43", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes43)
            Me.columnmes44 = New Global.System.Data.DataColumn("mes44", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes44)
            Me.columnmes45 = New Global.System.Data.DataColumn("mes45", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes45)
            Me.columnmes46 = New Global.System.Data.DataColumn("mes46", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes46)
            Me.columnmes47 = New Global.System.Data.DataColumn("mes47", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes47)
            Me.columnmes48 = New Global.System.Data.DataColumn("mes48", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes48)
            Me.columnlogoEmp = New Global.System.Data.DataColumn("logoEmp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogoEmp)
            Me.columnrazaoEmp = New Global.System.Data.DataColumn("razaoEmp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrazaoEmp)
            Me.columncnpjEmp = New Global.System.Data.DataColumn("cnpjEmp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncnpjEmp)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewDataTableCIAPRow() As DataTableCIAPRow
            Return CType(Me.NewRow,DataTableCIAPRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataTableCIAPRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataTableCIAPRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DataTableCIAPRowChangedEvent) Is Nothing) Then
                RaiseEvent DataTableCIAPRowChanged(Me, New DataTableCIAPRowChangeEvent(CType(e.Row,DataTableCIAPRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DataTableCIAPRowChangingEvent) Is Nothing) Then
                RaiseEvent DataTableCIAPRowChanging(Me, New DataTableCIAPRowChangeEvent(CType(e.Row,DataTableCIAPRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DataTableCIAPRowDeletedEvent) Is Nothing) Then
                RaiseEvent DataTableCIAPRowDeleted(Me, New DataTableCIAPRowChangeEvent(CType(e.Row,DataTableCIAPRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DataTableCIAPRowDeletingEvent) Is Nothing) Then
                RaiseEvent DataTableCIAPRowDeleting(Me, New DataTableCIAPRowChangeEvent(CType(e.Row,DataTableCIAPRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemoveDataTableCIAPRow(ByVal row As DataTableCIAPRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsFiscal = New dsFiscal()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "DataTableCIAPDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class DataTableResumoICMSDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataTableResumoICMSRow)
        
        Private columnmes_ano As Global.System.Data.DataColumn
        
        Private columnqtde_nf As Global.System.Data.DataColumn
        
        Private columnvalor_inicial_credito As Global.System.Data.DataColumn
        
        Private columnvalor_total_notas As Global.System.Data.DataColumn
        
        Private columnvalor_isentas As Global.System.Data.DataColumn
        
        Private columnvalor_despesas_icms As Global.System.Data.DataColumn
        
        Private columntotal_credito As Global.System.Data.DataColumn
        
        Private columnvalor_curto_prazo As Global.System.Data.DataColumn
        
        Private columntotal_cred_curto_prazo As Global.System.Data.DataColumn
        
        Private columnvalor_longo_prazo As Global.System.Data.DataColumn
        
        Private columnvalor_total As Global.System.Data.DataColumn
        
        Private columnlogoEmp As Global.System.Data.DataColumn
        
        Private columnrazaoEmp As Global.System.Data.DataColumn
        
        Private columncnpjEmp As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DataTableResumoICMS"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property mes_anoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes_ano
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property qtde_nfColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqtde_nf
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property valor_inicial_creditoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor_inicial_credito
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property valor_total_notasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor_total_notas
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property valor_isentasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor_isentas
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property valor_despesas_icmsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor_despesas_icms
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property total_creditoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_credito
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property valor_curto_prazoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor_curto_prazo
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event DataTableResumoICMSRowChanging As DataTableResumoICMSRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event DataTableResumoICMSRowChanged As DataTableResumoICMSRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event DataTableResumoICMSRowDeleting As DataTableResumoICMSRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event DataTableResumoICMSRowDeleted As DataTableResumoICMSRowChangeEventHandler
        
    End Class
    
End Class
