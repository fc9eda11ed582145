Partial Public Class dsFiscal
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataTableCIAPRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data26() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data26' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data27() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data27' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data28() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data28' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data29() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data29' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data30() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data30' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data31() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data31' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data32() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data32Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data32' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data32Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data33() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data33Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data33' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data33Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data34() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data34Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data34' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data34Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data35() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data35Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data35' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data35Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data36() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data36Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data36' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data36Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data37() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data37Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data37' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data37Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data38() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data38Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data38' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data38Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data39() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data39Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data39' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data39Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data40() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data40Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data40' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data40Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data41() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data41Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data41' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data41Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data42() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data42Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data42' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data42Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data43() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data43Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data43' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data43Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data44() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data44Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data44' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data44Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data45() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data45Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data45' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data45Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data46() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data46Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data46' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data46Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data47() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data47Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data47' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data47Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property data48() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.data48Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'data48' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.data48Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property valor_icms() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.valor_icmsColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'valor_icms' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.valor_icmsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property meses() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mesesColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'meses' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mesesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes01() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes01' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes02() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes02' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes03() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes03Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes03' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes04() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes04Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes04' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes05() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes05Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes05' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes06() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes06Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes06' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes07() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes07Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes07' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes08() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes08Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes08' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes09() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes09Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes09' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes09Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes10() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes10' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes11() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes11' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes12() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes12' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes13() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes13' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes14() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes14' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes14Column) = value
            End Set
        End Property
        
    End Class
    
End Class
