Option Strict Off
Option Explicit On

Partial Public Class dsFiscal
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataTableCIAPRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes15() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes15' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes16() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes16' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes17() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes17' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes18() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes18' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes19() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes19' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes20() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes20' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes21() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes21' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes22() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes22' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes23() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes23' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes24() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes24' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes25() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes25' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes26() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes26' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes27() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes27' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes28() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes28' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes29() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes29' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes30() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes30' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes31() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes31' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes32() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes32Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes32' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes32Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes33() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes33Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes33' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes33Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes34() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes34Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes34' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes34Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes35() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes35Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes35' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes35Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes36() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes36Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes36' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes36Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes37() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes37Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes37' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes37Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes38() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes38Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes38' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes38Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes39() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes39Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes39' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes39Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes40() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes40Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes40' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes40Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes41() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes41Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes41' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes41Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes42() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes42Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes42' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes42Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes43() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes43Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes43' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes43Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes44() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes44Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes44' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes44Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes45() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes45Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes45' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes45Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes46() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes46Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes46' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes46Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes47() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes47Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes47' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes47Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property mes48() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.mes48Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'mes48' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.mes48Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property logoEmp() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.logoEmpColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'logoEmp' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.logoEmpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property razaoEmp() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.razaoEmpColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'razaoEmp' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.razaoEmpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property cnpjEmp() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataTableCIAP.cnpjEmpColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("O valor da coluna 'cnpjEmp' na tabela 'DataTableCIAP' é DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataTableCIAP.cnpjEmpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Israzao_socialNull() As Boolean
            Return Me.IsNull(Me.tableDataTableCIAP.razao_socialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Setrazao_socialNull()
            Me(Me.tableDataTableCIAP.razao_socialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Isinscricao_estadualNull() As Boolean
            Return Me.IsNull(Me.tableDataTableCIAP.inscricao_estadualColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Setinscricao_estadualNull()
            Me(Me.tableDataTableCIAP.inscricao_estadualColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
