' Stand-in for COM ADO (ADODB), which can't be had here: a client-side Recordset over an ADO.NET DataTable,
' with only the members fiscal.NET calls. Modulos.classMySQL.Consultar fills it through Open(DataTable).
Imports System.Data

Namespace ADODB

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    <System.Reflection.DefaultMember("Item")>
    Public Class Recordset
        Private _table As DataTable
        Private _position As Integer

        ''' <summary>Opens the recordset on query results; the cursor stands on the first row.</summary>
        Public Sub Open(ByVal table As DataTable)
            _table = table
            _position = 0
        End Sub

        Public Sub Close()
            If _table Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            _table = Nothing
        End Sub

        Public ReadOnly Property State As Integer
            Get
                Return If(_table Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                ' Here this always gives the row count, whereas ADO gives -1 when the cursor type
                ' cannot report it, as with a forward-only cursor.
                Return OpenTable.Rows.Count
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return _position >= OpenTable.Rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return _position < 0 OrElse OpenTable.Rows.Count = 0
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            _position += 1
        End Sub

        Public Sub MovePrevious()
            If BOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            _position -= 1
        End Sub

        Public Sub MoveFirst()
            If OpenTable IsNot Nothing Then _position = 0
        End Sub

        Public Sub MoveLast()
            _position = OpenTable.Rows.Count - 1
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        ''' <summary>rs(name) and rs!name: the field, typed Object so that it converts as its value wherever the code passes it.</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As Object
            Get
                Return Fields(index)
            End Get
        End Property

        Friend ReadOnly Property OpenTable As DataTable
            Get
                If _table Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
                Return _table
            End Get
        End Property

        Friend ReadOnly Property Position As Integer
            Get
                Return _position
            End Get
        End Property
    End Class

    <System.Reflection.DefaultMember("Item")>
    Public Class Fields
        Private ReadOnly _owner As Recordset

        Friend Sub New(ByVal owner As Recordset)
            _owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _owner.OpenTable.Columns.Count
            End Get
        End Property

        ''' <summary>A field by name (any case) or by position.</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As Field
            Get
                Dim table = _owner.OpenTable
                Dim column As DataColumn
                If TypeOf index Is String Then
                    column = table.Columns(CStr(index))
                Else
                    column = If(CInt(index) >= 0 AndAlso CInt(index) < table.Columns.Count, table.Columns(CInt(index)), Nothing)
                End If
                If column Is Nothing Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & CStr(index))
                Return New Field(_owner, column)
            End Get
        End Property
    End Class

    ''' <summary>A column of the current row. Converts as its Value does, as a COM Field does through its default value.</summary>
    Public Class Field
        Implements IConvertible

        Private ReadOnly _owner As Recordset
        Private ReadOnly _column As DataColumn

        Friend Sub New(ByVal owner As Recordset, ByVal column As DataColumn)
            _owner = owner
            _column = column
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _column.ColumnName
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                Dim table = _owner.OpenTable
                If _owner.Position < 0 OrElse _owner.Position >= table.Rows.Count Then
                    Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
                End If
                Return table.Rows(_owner.Position)(_column)
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Convert.ToString(Value)
        End Function

        Private Function Inner() As IConvertible
            Return If(TryCast(Value, IConvertible), DirectCast(String.Empty, IConvertible))
        End Function

        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return Inner.GetTypeCode()
        End Function
        Public Function ToBoolean(p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return Inner.ToBoolean(p)
        End Function
        Public Function ToByte(p As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return Inner.ToByte(p)
        End Function
        Public Function ToChar(p As IFormatProvider) As Char Implements IConvertible.ToChar
            Return Inner.ToChar(p)
        End Function
        Public Function ToDateTime(p As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return Inner.ToDateTime(p)
        End Function
        Public Function ToDecimal(p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return Inner.ToDecimal(p)
        End Function
        Public Function ToDouble(p As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return Inner.ToDouble(p)
        End Function
        Public Function ToInt16(p As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return Inner.ToInt16(p)
        End Function
        Public Function ToInt32(p As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return Inner.ToInt32(p)
        End Function
        Public Function ToInt64(p As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return Inner.ToInt64(p)
        End Function
        Public Function ToSByte(p As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return Inner.ToSByte(p)
        End Function
        Public Function ToSingle(p As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return Inner.ToSingle(p)
        End Function
        Public Overloads Function ToString(p As IFormatProvider) As String Implements IConvertible.ToString
            Return Inner.ToString(p)
        End Function
        Public Function ToType(conversionType As Type, p As IFormatProvider) As Object Implements IConvertible.ToType
            Return Inner.ToType(conversionType, p)
        End Function
        Public Function ToUInt16(p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return Inner.ToUInt16(p)
        End Function
        Public Function ToUInt32(p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return Inner.ToUInt32(p)
        End Function
        Public Function ToUInt64(p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return Inner.ToUInt64(p)
        End Function
    End Class

End Namespace
