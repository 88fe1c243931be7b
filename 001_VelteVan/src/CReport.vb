' Counts how often each ID and module pair has been printed, keeping the tally in the JUMLAH
' column of the PRINT table. Set_Connection must run first: it stores the connection, keys and
' report, then sets the report's TextPrint object from the current count. PrintReportSS records
' one more print by inserting a row with count 1 or incrementing the existing row. The module
' value XXX turns off both counting and labelling.
Imports ADODB
Imports VelteVan.Module1
Imports CrystalDecisions.CrystalReports.Engine
Imports VelteVan.clsCrystalReport
Imports CrystalDecisions.Shared

Public Class CReport
    Inherits CrystalDecisions.Windows.Forms.CrystalReportViewer
    Dim conn As ADODB.Connection
    Dim modulID, modul, user As String
    Dim rpt As Object

    Sub Set_Connection(ByVal cn As ADODB.Connection, ByVal ID As String, ByVal mdl As String, ByVal nama As String, ByVal cc As Object)
        conn = cn
        modulID = ID
        modul = mdl
        user = nama
        rpt = cc

        ' Example: a stored JUMLAH of 2 gives jml 3 and the label *Re-Print #2*; no row gives jml
        ' 1 and an empty label.
        If modul <> "XXX" Then
            Dim rs As New ADODB.Recordset
            Dim Sqls As String
            Dim jml As Double = 0
            Sqls = "SELECT * FROM [PRINT] WHERE ID = '" & IP(modulID) & "' " & _
                    "AND MODUL = '" & IP(modul) & "' "
            SQLCommand(conn, rs, Sqls)
            If rs.EOF Then
                jml = 1
            Else
                jml = IA(rs("JUMLAH").Value) + 1
            End If
            rs.Close()
            Dim objField As TextObject = rpt.ReportDefinition.ReportObjects.Item("TextPrint")
            If jml = 1 Then
                objField.Text = ""
            Else
                objField.Text = "*Re-Print #" & (jml - 1) & "*"
            End If
        End If
    End Sub

    Sub PrintReportSS()
        Dim Sqls As String
        Dim rs As ADODB.Recordset = New ADODB.Recordset

        If modul <> "XXX" Then
            Sqls = "SELECT * FROM [PRINT] WHERE ID = '" & IP(modulID) & "' " & _
                    "AND MODUL = '" & IP(modul) & "' "
            SQLCommand(conn, rs, Sqls)
            If rs.EOF Then
                rs.Close()
                Sqls = "INSERT INTO [PRINT] (" & AN(conn, "PRINT") & ") VALUES " & _
                       "('" & Replace(modulID, "'", "''") & "','" & Replace(modul, "'", "''") & "',1)"
                conn.Execute(Sqls)
            Else
                ' Relies on the first column of the found row being its PRINT_ID key.
                Sqls = "UPDATE [PRINT] SET JUMLAH = JUMLAH + 1 WHERE PRINT_ID = " & rs(0).Value
                rs.Close()
                conn.Execute(Sqls)
            End If
        End If
    End Sub
End Class
