' Stand-in for ADODB (COM, absent under Mono): a Recordset is the whole first result set, read at
' Open into memory, so other statements can run on the same connection while it is walked.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.CompilerServices

Public Class Recordset
    Private names() As String
    Private rows As List(Of Object())
    Private pos As Integer

    ''' <summary>
    ''' These three are stored but never read, and Open ignores its own cursor, lock and Options
    ''' arguments, because every row is loaded at once. A forward-only recordset here can still move
    ''' backward, where ADO would refuse.
    ''' </summary>
    Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
    Public Property CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly
    Public Property LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly

    Public Sub Open(Source As Object, Optional ActiveConnection As Object = Nothing, Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional Options As Integer = -1)
        If names IsNot Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
        Dim cmd = TryCast(Source, Command)
        If cmd IsNot Nothing Then
            Load(cmd.Build())
        Else
            Dim conn = TryCast(ActiveConnection, Connection)
            If conn Is Nothing Then Throw New ArgumentException("The connection cannot be used to perform this operation.")
            Load(conn.NewCommand(CStr(Source)))
        End If
    End Sub

    Friend Sub Load(cmd As SqlCommand)
        Using cmd
            Using r = cmd.ExecuteReader()
                Do
                    If r.FieldCount > 0 AndAlso names Is Nothing Then
                        Dim n(r.FieldCount - 1) As String
                        For i = 0 To n.Length - 1
                            n(i) = r.GetName(i)
                        Next
                        rows = New List(Of Object())
                        While r.Read()
                            Dim v(n.Length - 1) As Object
                            r.GetValues(v)
                            rows.Add(v)
                        End While
                        names = n
                        pos = 0
                    End If
                Loop While r.NextResult()
            End Using
        End Using
    End Sub

    Public ReadOnly Property State As ObjectStateEnum
        Get
            Return If(names Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
        End Get
    End Property

    Public Sub Close()
        CheckOpen()
        names = Nothing
        rows = Nothing
    End Sub

    Public ReadOnly Property EOF As Boolean
        Get
            CheckOpen()
            Return pos >= rows.Count
        End Get
    End Property

    ''' <summary>
    ''' This always gives the true row count, where ADO gives -1 for a forward-only server-side
    ''' cursor.
    ''' </summary>
    Public ReadOnly Property RecordCount As Integer
        Get
            CheckOpen()
            Return rows.Count
        End Get
    End Property

    Public Sub Move(NumRecords As Integer)
        CheckOpen()
        If pos >= rows.Count Then Throw NoRecord()
        ' The position is clamped. A move before the first row stays on row 0 with no BOF state,
        ' where ADO would set BOF, and a move past the last row gives EOF as in ADO.
        pos = Math.Max(0, Math.Min(rows.Count, pos + NumRecords))
    End Sub

    Public ReadOnly Property Fields As FieldCollection
        Get
            CheckOpen()
            Return New FieldCollection(Me)
        End Get
    End Property

    ' rs(x) and rs!x
    Default Public ReadOnly Property Item(Index As Object) As Field
        Get
            Return Fields(Index)
        End Get
    End Property

    Private Sub CheckOpen()
        If names Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
    End Sub

    Private Shared Function NoRecord() As Exception
        Return New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
    End Function

    Public Class FieldCollection
        Private ReadOnly rs As Recordset
        Friend Sub New(rs As Recordset)
            Me.rs = rs
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return rs.names.Length
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Dim i As Integer = -1
                If TypeOf Index Is String Then
                    i = Array.FindIndex(rs.names, Function(n) String.Equals(n, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Else
                    i = CInt(Index)
                End If
                If i < 0 OrElse i >= rs.names.Length Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
                Return New Field(rs, i)
            End Get
        End Property
    End Class

    ' A Field reads the current row when asked, as ADO's does, and converts to its value where
    ' the code uses it bare (rs!x & "", IA(rs!x), CDate(rs!x), rs!x = "FOC").
    Public Class Field
        Implements IConvertible
        Private ReadOnly rs As Recordset
        Private ReadOnly index As Integer
        Friend Sub New(rs As Recordset, index As Integer)
            Me.rs = rs
            Me.index = index
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return rs.names(index)
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                If rs.names Is Nothing Then rs.CheckOpen()
                If rs.pos >= rs.rows.Count Then Throw NoRecord()
                Return rs.rows(rs.pos)(index)
            End Get
        End Property

        Private Shared Function V(o As Object) As Object
            Dim f = TryCast(o, Field)
            Return If(f Is Nothing, o, f.Value)
        End Function

        Public Overrides Function ToString() As String
            Return Conversions.ToString(If(TypeOf Value Is DBNull, "", Value))
        End Function

        Public Shared Operator &(a As Field, b As Object) As Object
            Return Operators.ConcatenateObject(V(a), V(b))
        End Operator
        Public Shared Operator &(a As Object, b As Field) As Object
            Return Operators.ConcatenateObject(V(a), V(b))
        End Operator
        Public Shared Operator &(a As Field, b As Field) As Object
            Return Operators.ConcatenateObject(V(a), V(b))
        End Operator
        ' A NULL field compares as "" (IP() tests rs!x = "" after IsDBNull, which a Field passes).
        Public Shared Operator =(a As Field, b As Object) As Object
            Return Operators.CompareObjectEqual(N(a), N(b), False)
        End Operator
        Public Shared Operator <>(a As Field, b As Object) As Object
            Return Operators.CompareObjectNotEqual(N(a), N(b), False)
        End Operator
        Private Shared Function N(o As Object) As Object
            Dim x = V(o)
            Return If(TypeOf x Is DBNull AndAlso TypeOf o Is Field, "", x)
        End Function
        Public Shared Narrowing Operator CType(f As Field) As String
            Return Conversions.ToString(f.Value)
        End Operator
        Public Shared Narrowing Operator CType(f As Field) As Double
            Return Conversions.ToDouble(f.Value)
        End Operator
        Public Shared Narrowing Operator CType(f As Field) As Date
            Return Conversions.ToDate(f.Value)
        End Operator

        Private Function Conv() As IConvertible
            Return DirectCast(Value, IConvertible)
        End Function
        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return Convert.GetTypeCode(Value)
        End Function
        Public Function ToBoolean(p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return Conversions.ToBoolean(Value)
        End Function
        Public Function ToChar(p As IFormatProvider) As Char Implements IConvertible.ToChar
            Return Conversions.ToChar(Value)
        End Function
        Public Function ToSByte(p As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return Conversions.ToSByte(Value)
        End Function
        Public Function ToByte(p As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return Conversions.ToByte(Value)
        End Function
        Public Function ToInt16(p As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return Conversions.ToShort(Value)
        End Function
        Public Function ToUInt16(p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return Conversions.ToUShort(Value)
        End Function
        Public Function ToInt32(p As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return Conversions.ToInteger(Value)
        End Function
        Public Function ToUInt32(p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return Conversions.ToUInteger(Value)
        End Function
        Public Function ToInt64(p As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return Conversions.ToLong(Value)
        End Function
        Public Function ToUInt64(p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return Conversions.ToULong(Value)
        End Function
        Public Function ToSingle(p As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return Conversions.ToSingle(Value)
        End Function
        Public Function ToDouble(p As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return Conversions.ToDouble(Value)
        End Function
        Public Function ToDecimal(p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return Conversions.ToDecimal(Value)
        End Function
        Public Function ToDateTime(p As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return Conversions.ToDate(Value)
        End Function
        Public Function ToString1(p As IFormatProvider) As String Implements IConvertible.ToString
            Return ToString()
        End Function
        Public Function ToType(t As Type, p As IFormatProvider) As Object Implements IConvertible.ToType
            Return Convert.ChangeType(Value, t, p)
        End Function
    End Class
End Class

Public Class RecordsetClass
    Inherits Recordset
End Class
