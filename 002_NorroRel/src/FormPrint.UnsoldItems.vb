' Builds the unsold-items report for one day. Unsold_Items empties two scratch tables on conn_temp
' and reads master items from conn. Items unsold on the chosen day are marked in one column of
' Print2, and items unsold over the three days before it are marked in the next column. These rows
' are merged per item into Print, and the Crystal report shows them with the date and branch
' details as parameters.
Imports System.Data.SqlClient
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports System.String
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports ADODB

Partial Public Class FormPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every single quote so a name containing an apostrophe can sit inside a quoted SQL
    ''' literal.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Fills the scratch tables for date dari, then binds a new Report_UnsoldItems to the viewer.
    ''' </summary>
    Public Sub Unsold_Items(ByVal dari As Date)
        ' Both scratch tables are emptied first so rows from an earlier run are not merged into
        ' this report.
        query = "DELETE FROM Print"
        conn_temp.Execute(query)
        query = "DELETE FROM Print2"
        conn_temp.Execute(query)
        Me.Cursor = Cursors.WaitCursor
        ' The right outer join plus the empty TEMP.MASTERBARANG_ID test keeps only sellable,
        ' active master items with no transaction line on that day, compared on the date text of
        ' tanggalout.
        query = "SELECT GRUP, NAMA FROM ( " & _
        "SELECT MASTERBARANG.MASTERBARANG_ID, TD.TRANSAKSI_ID FROM TRANSAKSIDETAIL TD LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID" & _
        " LEFT JOIN TRANSAKSI T ON TD.TRANSAKSI_ID = T.TRANSAKSI_ID LEFT JOIN MASTERBARANG ON B.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID" & _
        " WHERE  CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(dari) & "' ) TEMP RIGHT OUTER JOIN MASTERBARANG ON TEMP.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID" & _
        " WHERE(STATUSJUAL = 1 And STATUSAKTIF = 1 And ISNULL(TEMP.MASTERBARANG_ID,'') = '')" & _
        " ORDER BY GRUP, NAMA "
        SQLCommand(conn, rs1, query)
        While rs1.EOF = False
            ' A 'V' in the third column marks the item as unsold on dari itself.
            query = "INSERT INTO PRINT2 VALUES ('" & SqlText(rs1.Fields("NAMA").Value) & "','" & _
                SqlText(rs1.Fields("GRUP").Value) & "','V','','','','','','','','','','','',0,0,0,0,0,0)"
            conn_temp.Execute(query)
            rs1.Move(1)
        End While
        Dim bat As Date
        ' With dari on the 10th, bat is the 7th, so the window covers the 7th, 8th and 9th,
        ' because the upper bound excludes dari.
        bat = DateAdd(DateInterval.Day, -3, dari)
        query = "SELECT GRUP, NAMA FROM ( " & _
        "SELECT MASTERBARANG.MASTERBARANG_ID, TD.TRANSAKSI_ID FROM TRANSAKSIDETAIL TD LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID" & _
        " LEFT JOIN TRANSAKSI T ON TD.TRANSAKSI_ID = T.TRANSAKSI_ID LEFT JOIN MASTERBARANG ON B.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID" & _
        " WHERE CONVERT(VARCHAR(10),tanggalout, 20) < '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(bat) & "' ) TEMP RIGHT OUTER JOIN MASTERBARANG ON TEMP.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID" & _
        " WHERE(STATUSJUAL = 1 And STATUSAKTIF = 1 And ISNULL(TEMP.MASTERBARANG_ID,'') = '')" & _
        " ORDER BY GRUP, NAMA "
        SQLCommand(conn, rs1, query)
        While rs1.EOF = False
            ' A 'V' in the fourth column marks the item as unsold over the preceding three days.
            query = "INSERT INTO PRINT2 VALUES ('" & SqlText(rs1.Fields("NAMA").Value) & "','" & _
                SqlText(rs1.Fields("GRUP").Value) & "','','V','','','','','','','','','','',0,0,0,0,0,0)"
            conn_temp.Execute(query)
            rs1.Move(1)
        End While
        ' An item can appear in both passes. Grouping by name and group with MAX keeps 'V' over
        ' the empty string, so the merged row carries both marks.
        query = "SELECT FIELD01, FIELD02, MAX(FIELD03) AS A, MAX(FIELD04) AS B FROM PRINT2" & _
        " GROUP BY FIELD02, FIELD01 "
        SQLCommand(conn_temp, rs1, query)
        While rs1.EOF = False
            query = "INSERT INTO PRINT VALUES ('" & SqlText(rs1.Fields("FIELD01").Value) & "','" & _
                SqlText(rs1.Fields("FIELD02").Value) & "','" & IP(rs1.Fields("A").Value) & "','" & IP(rs1.Fields("B").Value) & "','','','','','','','','','','',0,0,0,0,0,0)"
            conn_temp.Execute(query)
            rs1.Move(1)
        End While
        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)

        Dim report As Report_UnsoldItems
        Dim ParamDiscreteValueID As ParameterDiscreteValue
        Dim ParamFieldsID As ParameterValues
        report = New Report_UnsoldItems()
        ParamDiscreteValueID = New ParameterDiscreteValue()
        ParamFieldsID = New ParameterValues()
        ' The report's ID parameter receives dari in short date format.
        ParamDiscreteValueID.Value = Format(dari, "d")
        ParamFieldsID.Add(ParamDiscreteValueID)
        report.DataDefinition.ParameterFields("ID").ApplyCurrentValues(ParamFieldsID)

        query = "SELECT * FROM BRANCH "
        SQLCommand(conn, rs1, query)
        ParamDiscreteValueID = New ParameterDiscreteValue()
        ParamFieldsID = New ParameterValues()
        ' Only the current row of BRANCH is read, and its name and address are joined by a line
        ' break for the Lokasi parameter.
        ParamDiscreteValueID.Value = rs1.Fields("NAME").Value & vbNewLine & rs1.Fields("ADDRESS").Value
        ParamFieldsID.Add(ParamDiscreteValueID)
        report.DataDefinition.ParameterFields("Lokasi").ApplyCurrentValues(ParamFieldsID)

        CrystalReportViewer.ReportSource = report
        CrystalReportViewer.Zoom(1)
        Me.Cursor = Cursors.Default
    End Sub
End Class
