Option Strict Off
Option Explicit On

Partial Public Class dsFiscal
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataTableEncerramentoServicoDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataTableEncerramentoServicoRow)
        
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
            attribute2.FixedValue = "DataTableEncerramentoServicoDataTable"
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
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class DataTableCIAPRow
        Inherits Global.System.Data.DataRow
        
        Private tableDataTableCIAP As DataTableCIAPDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDataTableCIAP = CType(Me.Table,DataTableCIAPDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property razao_social() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.razao_socialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'razao_social' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.razao_socialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property inscricao_estadual() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.inscricao_estadualColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'inscricao_estadual' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.inscricao_estadualColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property nome_fornecedor() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.nome_fornecedorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'nome_fornecedor' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.nome_fornecedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property numero_nf() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.numero_nfColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'numero_nf' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.numero_nfColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property numero_lre() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.numero_lreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'numero_lre' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.numero_lreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property folha_lre() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.folha_lreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'folha_lre' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.folha_lreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data_entrada() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data_entradaColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data_entrada' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data_entradaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property valor_nf() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.valor_nfColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'valor_nf' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.valor_nfColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property id() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.idColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'id' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data01() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data01' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data02() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data02' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data03() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data03Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data03' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data04() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data04Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data04' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data05() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data05Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data05' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data06() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data06Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data06' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data07() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data07Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data07' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data08() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data08Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data08' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data09() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data09Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data09' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data09Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data10() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data10' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data11() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data11' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data12() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data12' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data13() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data13' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data14() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data14' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data15() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data15' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data16() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data16' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data17() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data17' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data18() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data18' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data19() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data19' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data20() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data20' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data21() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data21' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data22() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data22' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data23() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data23' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data24() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data24' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data25() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data25' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data25Column) = value
            End Set
        End Property
        
    End Class
    
End Class
