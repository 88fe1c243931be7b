''' <summary>
''' VelteVan's SQLCommand under its short name. Files that import System.Data.SqlClient would
''' otherwise read SQLCommand as the SqlCommand class, because a type in an imported namespace
''' comes before a module member of a referenced assembly; a module of this project comes first.
''' </summary>
Module ModulSQL
    Public Sub SQLCommand(ByVal conn As ADODB.Connection, ByRef rs As ADODB.Recordset, ByVal query As String)
        VelteVan.Module1.SQLCommand(conn, rs, query)
    End Sub
End Module
