Partial Public Class dsFiscal
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataTableDemostrativoDimeDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataTableDemostrativoDimeRow)
        
        Private columnlogoEmp As Global.System.Data.DataColumn
        
        Private columnrazaoEmp As Global.System.Data.DataColumn
        
        Private columncnpjEmp As Global.System.Data.DataColumn
        
        Private columnmes_ano As Global.System.Data.DataColumn
        
        Private columnqtdeTrab As Global.System.Data.DataColumn
        
        Private columnnaturezaEntrada As Global.System.Data.DataColumn
        
        Private columnvalorContabilEntrada As Global.System.Data.DataColumn
        
        Private columnbcICMSEntrada As Global.System.Data.DataColumn
        
        Private columnvalorICMSEntrada As Global.System.Data.DataColumn
        
        Private columnicmsIsentosEntrada As Global.System.Data.DataColumn
        
        Private columnicmsOutrosEntrada As Global.System.Data.DataColumn
        
        Private columnbcICMSSTEntrada As Global.System.Data.DataColumn
        
        Private columnicmsSTEntrada As Global.System.Data.DataColumn
        
        Private columndifAliquotaEntrada As Global.System.Data.DataColumn
        
        Private columnvalorContabilSaida As Global.System.Data.DataColumn
        
        Private columnbcICMSSaida As Global.System.Data.DataColumn
        
        Private columnvalorICMSSaida As Global.System.Data.DataColumn
        
        Private columnicmsIsentosSaida As Global.System.Data.DataColumn
        
        Private columnicmsOutrosSaida As Global.System.Data.DataColumn
        
        Private columnbcICMSSTSaida As Global.System.Data.DataColumn
        
        Private columnicmsSTSaida As Global.System.Data.DataColumn
        
        Private columndifAliquotaSaida As Global.System.Data.DataColumn
        
        Private columnnaturezaSaida As Global.System.Data.DataColumn

        Private columnusuario As Global.System.Data.DataColumn

        Private columntipo As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event DataTableDemostrativoDimeRowChanging As DataTableDemostrativoDimeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event DataTableDemostrativoDimeRowChanged As DataTableDemostrativoDimeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event DataTableDemostrativoDimeRowDeleting As DataTableDemostrativoDimeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event DataTableDemostrativoDimeRowDeleted As DataTableDemostrativoDimeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property icmsSTSaidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnicmsSTSaida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property difAliquotaSaidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndifAliquotaSaida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property naturezaSaidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnaturezaSaida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property usuarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnusuario
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property tipoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntipo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As DataTableDemostrativoDimeRow
            Get
                Return CType(Me.Rows(index),DataTableDemostrativoDimeRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddDataTableDemostrativoDimeRow(ByVal row As DataTableDemostrativoDimeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddDataTableDemostrativoDimeRow( _
                    ByVal logoEmp() As Byte,  _
                    ByVal razaoEmp As String,  _
                    ByVal cnpjEmp As String,  _
                    ByVal mes_ano As String,  _
                    ByVal qtdeTrab As String,  _
                    ByVal naturezaEntrada As String,  _
                    ByVal valorContabilEntrada As Double,  _
                    ByVal bcICMSEntrada As Double,  _
                    ByVal valorICMSEntrada As Double,  _
                    ByVal icmsIsentosEntrada As Double,  _
                    ByVal icmsOutrosEntrada As Double,  _
                    ByVal bcICMSSTEntrada As Double,  _
                    ByVal icmsSTEntrada As Double,  _
                    ByVal difAliquotaEntrada As Double,  _
                    ByVal valorContabilSaida As Double,  _
                    ByVal bcICMSSaida As Double,  _
                    ByVal valorICMSSaida As Double,  _
                    ByVal icmsIsentosSaida As Double,  _
                    ByVal icmsOutrosSaida As Double,  _
                    ByVal bcICMSSTSaida As Double,  _
                    ByVal icmsSTSaida As Double,  _
                    ByVal difAliquotaSaida As Double,  _
                    ByVal naturezaSaida As String,  _
                    ByVal usuario As String,  _
                    ByVal tipo As Short) _
                    As DataTableDemostrativoDimeRow
            Dim rowDataTableDemostrativoDimeRow As DataTableDemostrativoDimeRow = CType(Me.NewRow,DataTableDemostrativoDimeRow)
            Dim columnValuesArray() As Object = New Object() {logoEmp, razaoEmp, cnpjEmp, mes_ano, qtdeTrab, naturezaEntrada, valorContabilEntrada, bcICMSEntrada, valorICMSEntrada, icmsIsentosEntrada, icmsOutrosEntrada, bcICMSSTEntrada, icmsSTEntrada, difAliquotaEntrada, valorContabilSaida, bcICMSSaida, valorICMSSaida, icmsIsentosSaida, icmsOutrosSaida, bcICMSSTSaida, icmsSTSaida, difAliquotaSaida, naturezaSaida, usuario, tipo}
            rowDataTableDemostrativoDimeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDataTableDemostrativoDimeRow)
            Return rowDataTableDemostrativoDimeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DataTableDemostrativoDimeDataTable = CType(MyBase.Clone,DataTableDemostrativoDimeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DataTableDemostrativoDimeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnlogoEmp = MyBase.Columns("logoEmp")
            Me.columnrazaoEmp = MyBase.Columns("razaoEmp")
            Me.columncnpjEmp = MyBase.Columns("cnpjEmp")
            Me.columnmes_ano = MyBase.Columns("mes_ano")
            Me.columnqtdeTrab = MyBase.Columns("qtdeTrab")
            Me.columnnaturezaEntrada = MyBase.Columns("naturezaEntrada")
            Me.columnvalorContabilEntrada = MyBase.Columns("valorContabilEntrada")
            Me.columnbcICMSEntrada = MyBase.Columns("bcICMSEntrada")
            Me.columnvalorICMSEntrada = MyBase.Columns("valorICMSEntrada")
            Me.columnicmsIsentosEntrada = MyBase.Columns("icmsIsentosEntrada")
            Me.columnicmsOutrosEntrada = MyBase.Columns("icmsOutrosEntrada")
            Me.columnbcICMSSTEntrada = MyBase.Columns("bcICMSSTEntrada")
            Me.columnicmsSTEntrada = MyBase.Columns("icmsSTEntrada")
            Me.columndifAliquotaEntrada = MyBase.Columns("difAliquotaEntrada")
            Me.columnvalorContabilSaida = MyBase.Columns("valorContabilSaida")
            Me.columnbcICMSSaida = MyBase.Columns("bcICMSSaida")
            Me.columnvalorICMSSaida = MyBase.Columns("valorICMSSaida")
            Me.columnicmsIsentosSaida = MyBase.Columns("icmsIsentosSaida")
            Me.columnicmsOutrosSaida = MyBase.Columns("icmsOutrosSaida")
            Me.columnbcICMSSTSaida = MyBase.Columns("bcICMSSTSaida")
            Me.columnicmsSTSaida = MyBase.Columns("icmsSTSaida")
            Me.columndifAliquotaSaida = MyBase.Columns("difAliquotaSaida")
            Me.columnnaturezaSaida = MyBase.Columns("naturezaSaida")
            Me.columnusuario = MyBase.Columns("usuario")
            Me.columntipo = MyBase.Columns("tipo")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnlogoEmp = New Global.System.Data.DataColumn("logoEmp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogoEmp)
            Me.columnrazaoEmp = New Global.System.Data.DataColumn("razaoEmp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrazaoEmp)
            Me.columncnpjEmp = New Global.System.Data.DataColumn("cnpjEmp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncnpjEmp)
            Me.columnmes_ano = New Global.System.Data.DataColumn("mes_ano", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes_ano)
            Me.columnqtdeTrab = New Global.System.Data.DataColumn("qtdeTrab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqtdeTrab)
            Me.columnnaturezaEntrada = New Global.System.Data.DataColumn("naturezaEntrada", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnaturezaEntrada)
            Me.columnvalorContabilEntrada = New Global.System.Data.DataColumn("valorContabilEntrada", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalorContabilEntrada)
            Me.columnbcICMSEntrada = New Global.System.Data.DataColumn("bcICMSEntrada", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbcICMSEntrada)
            Me.columnvalorICMSEntrada = New Global.System.Data.DataColumn("valorICMSEntrada", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalorICMSEntrada)
            Me.columnicmsIsentosEntrada = New Global.System.Data.DataColumn("icmsIsentosEntrada", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicmsIsentosEntrada)
            Me.columnicmsOutrosEntrada = New Global.System.Data.DataColumn("icmsOutrosEntrada", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicmsOutrosEntrada)
            Me.columnbcICMSSTEntrada = New Global.System.Data.DataColumn("bcICMSSTEntrada", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbcICMSSTEntrada)
            Me.columnicmsSTEntrada = New Global.System.Data.DataColumn("icmsSTEntrada", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicmsSTEntrada)
            Me.columndifAliquotaEntrada = New Global.System.Data.DataColumn("difAliquotaEntrada", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndifAliquotaEntrada)
            Me.columnvalorContabilSaida = New Global.System.Data.DataColumn("valorContabilSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalorContabilSaida)
            Me.columnbcICMSSaida = New Global.System.Data.DataColumn("bcICMSSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbcICMSSaida)
            Me.columnvalorICMSSaida = New Global.System.Data.DataColumn("valorICMSSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalorICMSSaida)
            Me.columnicmsIsentosSaida = New Global.System.Data.DataColumn("icmsIsentosSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicmsIsentosSaida)
            Me.columnicmsOutrosSaida = New Global.System.Data.DataColumn("icmsOutrosSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicmsOutrosSaida)
            Me.columnbcICMSSTSaida = New Global.System.Data.DataColumn("bcICMSSTSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbcICMSSTSaida)
            Me.columnicmsSTSaida = New Global.System.Data.DataColumn("icmsSTSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicmsSTSaida)
            Me.columndifAliquotaSaida = New Global.System.Data.DataColumn("difAliquotaSaida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndifAliquotaSaida)
            Me.columnnaturezaSaida = New Global.System.Data.DataColumn("naturezaSaida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnaturezaSaida)
            Me.columnusuario = New Global.System.Data.DataColumn("usuario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnusuario)
            Me.columntipo = New Global.System.Data.DataColumn("tipo", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntipo)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewDataTableDemostrativoDimeRow() As DataTableDemostrativoDimeRow
            Return CType(Me.NewRow,DataTableDemostrativoDimeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataTableDemostrativoDimeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataTableDemostrativoDimeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DataTableDemostrativoDimeRowChanged(Me, New DataTableDemostrativoDimeRowChangeEvent(CType(e.Row,DataTableDemostrativoDimeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DataTableDemostrativoDimeRowChanging(Me, New DataTableDemostrativoDimeRowChangeEvent(CType(e.Row,DataTableDemostrativoDimeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DataTableDemostrativoDimeRowDeleted(Me, New DataTableDemostrativoDimeRowChangeEvent(CType(e.Row,DataTableDemostrativoDimeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DataTableDemostrativoDimeRowDeleting(Me, New DataTableDemostrativoDimeRowChangeEvent(CType(e.Row,DataTableDemostrativoDimeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemoveDataTableDemostrativoDimeRow(ByVal row As DataTableDemostrativoDimeRow)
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
            attribute2.FixedValue = "DataTableDemostrativoDimeDataTable"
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
    Partial Public Class DataTableDemostrativoDime_Pag1DataTable
        Inherits Global.System.Data.TypedTableBase(Of DataTableDemostrativoDime_Pag1Row)
        
        Private columnnaturezaSaida As Global.System.Data.DataColumn
        
        Private columnvalorContabilSaida As Global.System.Data.DataColumn
        
        Private columnbcICMSSaida As Global.System.Data.DataColumn
        
        Private columnvalorICMSSaida As Global.System.Data.DataColumn
        
        Private columnicmsOutrosSaida As Global.System.Data.DataColumn
        
        Private columnbcICMSSTSaida As Global.System.Data.DataColumn
        
        Private columnicmsSTSaida As Global.System.Data.DataColumn
        
        Private columndifAliquotaSaida As Global.System.Data.DataColumn
        
        Private columnicmsIsentosSaida As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DataTableDemostrativoDime_Pag1"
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
        
    End Class
    
End Class
