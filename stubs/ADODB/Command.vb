' Stand-in for ADODB (COM, absent under Mono): a Command binds its positional ? markers to
' SqlClient parameters @p1..@pN and runs on its connection's session.
Imports System.Data.SqlClient
Imports System.Text

Public Class Command
    Public Property ActiveConnection As Connection
    Public Property CommandText As String = ""
    Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdUnknown
    Public ReadOnly Property Parameters As New ParameterCollection

    ''' <summary>
    ''' Only Value is kept, and Name, Type, Direction and Size are dropped, where ADO stores all of
    ''' them on the Parameter.
    ''' </summary>
    Public Function CreateParameter(Optional Name As String = "", Optional Type As DataTypeEnum = DataTypeEnum.adEmpty, Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
        Return New Parameter With {.Value = Value}
    End Function

    ' The result of a statement without rows is a closed Recordset, as in ADO.
    Public Function Execute() As Recordset
        Dim rs As New Recordset
        rs.Load(Build())
        Return rs
    End Function

    Friend Function Build() As SqlCommand
        If ActiveConnection Is Nothing Then Throw New InvalidOperationException("The connection cannot be used to perform this operation.")
        Dim sb As New StringBuilder
        Dim n = 0
        Dim quote As Char = Nothing
        For Each c In CommandText
            If quote <> Nothing Then
                If c = quote Then quote = Nothing
                sb.Append(c)
            ElseIf c = "'"c OrElse c = """"c Then
                quote = c
                sb.Append(c)
            ElseIf c = "["c Then
                quote = "]"c
                sb.Append(c)
            ElseIf c = "?"c Then
                n += 1
                sb.Append("@p" & n)
            Else
                sb.Append(c)
            End If
        Next
        If n <> Parameters.List.Count Then Throw New ArgumentException("The command has " & n & " markers but " & Parameters.List.Count & " parameters.")
        Dim cmd = ActiveConnection.NewCommand(sb.ToString())
        For i = 0 To n - 1
            Dim v = Parameters.List(i).Value
            ' Every parameter is sent to the server as NVARCHAR whatever type CreateParameter was
            ' given, where ADO sends the declared type.
            cmd.Parameters.Add(New SqlParameter("@p" & (i + 1), SqlDbType.NVarChar) With {.Value = If(v Is Nothing, DBNull.Value, v)})
        Next
        Return cmd
    End Function

    Public Class ParameterCollection
        Friend ReadOnly List As New List(Of Parameter)
        Public Sub Append(p As Parameter)
            List.Add(p)
        End Sub
    End Class
End Class

Public Class Parameter
    Public Property Value As Object
End Class
