' Builds a PDF report of sellable, active master items that had no sales, for one chosen date.
' Unsold_Items empties the scratch tables Print and PRINT2 and queries the sales data twice: once
' for the date itself, and once for the three days before it. Each item found is written to PRINT2
' with a 'V' in the column for its window. Those rows are then merged into one row per item in
' Print, and the report's date and branch parameters are set before the report is exported to
' disk.
Imports System.Data.SqlClient
Imports VelteVan.Module1
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    Public Sub Unsold_Items(ByVal dari As Date)
        Dim Con, Con2, Con3 As New SqlConnection("Data Source=" & IPServer & "\SQLEXPRESS;Initial Catalog=settleUP;User Id=root;Password=<password>;")

        Dim rd As SqlDataReader
        Dim RS2 As New ADODB.Recordset

        Dim theReport As Report_UnsoldItems

        Dim DiskOpts As DiskFileDestinationOptions
        Dim ExportOpts As ExportOptions
        Dim ExportPath As String
        Dim PdfName As String
        Dim IDValue As ParameterDiscreteValue
        Dim curParamValue As ParameterValues

        ' Both scratch tables are emptied first, so rows from an earlier run never mix into this
        ' report.
        query = "DELETE FROM Print"
        conn_temp.Execute(query)

        query = "DELETE FROM PRINT2"
        conn_temp.Execute(query)

        Cursor = Cursors.WaitCursor

        ' The inner query finds master items sold on the date. The right outer join keeps every
        ' master item, and the ISNULL test keeps only those with no match. Only the first ten
        ' characters of style 20 are compared, so the time of day is ignored.
        query = "SELECT GRUP, NAMA FROM " & _
        "( SELECT MASTERBARANG.MASTERBARANG_ID, TD.TRANSAKSI_ID FROM TRANSAKSIDETAIL TD " & _
        "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
        "LEFT JOIN TRANSAKSI T ON TD.TRANSAKSI_ID = T.TRANSAKSI_ID " & _
        "LEFT JOIN MASTERBARANG ON B.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID " & _
        "WHERE  CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(dari) & "' ) TEMP " & _
        "RIGHT OUTER JOIN MASTERBARANG ON TEMP.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID " & _
        "WHERE(STATUSJUAL = 1 And STATUSAKTIF = 1 And ISNULL(TEMP.MASTERBARANG_ID,'') = '') " & _
        "ORDER BY GRUP, NAMA "
        SQLCommand2(Con, rd, query)

        While rd.Read
            ' Single quotes in the name and group are doubled. The 'V' in the third column marks
            ' the item as unsold on the date, and the remaining columns are filled with blanks and
            ' zeros.
            query = "INSERT INTO PRINT2 VALUES ('" & Replace(rd.Item("NAMA") & "", "'", "''") & "','" & Replace(rd.Item("GRUP") & "", "'", "''") & "','V','','','','','','','','','','','',0,0,0,0,0,0)"
            conn_temp.Execute(query)
        End While

        ' For a date of the 10th, dari2 is the 7th, so the second query covers the 7th, 8th and
        ' 9th (at least dari2 and before dari) and leaves out the date itself.
        Dim dari2 As Date = DateAdd(DateInterval.Day, -3, dari)

        query = "SELECT GRUP, NAMA FROM " & _
        "( SELECT MASTERBARANG.MASTERBARANG_ID, TD.TRANSAKSI_ID FROM TRANSAKSIDETAIL TD " & _
        "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
        "LEFT JOIN TRANSAKSI T ON TD.TRANSAKSI_ID = T.TRANSAKSI_ID " & _
        "LEFT JOIN MASTERBARANG ON B.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID " & _
        "WHERE CONVERT(VARCHAR(10),tanggalout, 20) < '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari2) & "' ) TEMP " & _
        "RIGHT OUTER JOIN MASTERBARANG ON TEMP.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID " & _
        "WHERE(STATUSJUAL = 1 And STATUSAKTIF = 1 And ISNULL(TEMP.MASTERBARANG_ID,'') = '') " & _
        "ORDER BY GRUP, NAMA "
        SQLCommand2(Con, rd, query)

        While rd.Read
            ' Here the 'V' goes in the fourth column instead, marking the item as unsold in the
            ' prior three days.
            query = "INSERT INTO PRINT2 VALUES ('" & Replace(rd.Item("NAMA") & "", "'", "''") & "','" & Replace(rd.Item("GRUP") & "", "'", "''") & "','','V','','','','','','','','','','',0,0,0,0,0,0)"
            conn_temp.Execute(query)
        End While

        ' An item can appear in both passes and so get two rows. Grouping on name and group with
        ' MAX merges them, because 'V' sorts above an empty string. For example, rows
        ' ('X','G','V','') and ('X','G','','V') give A='V' and B='V'.
        query = "SELECT FIELD01, FIELD02, MAX(FIELD03) AS A, MAX(FIELD04) AS B FROM PRINT2 GROUP BY FIELD02, FIELD01 "

        SQLCommand(conn_temp, RS2, query)

        While RS2.EOF = False
            query = "INSERT INTO PRINT VALUES ('" & Replace(RS2.Fields("FIELD01").Value & "", "'", "''") & "','" & Replace(RS2.Fields("FIELD02").Value & "", "'", "''") & "','" & _
            IP(RS2.Fields("A").Value) & "','" & IP(RS2.Fields("B").Value) & "','','','','','','','','','','',0,0,0,0,0,0)"
            conn_temp.Execute(query)

            RS2.Move(1)
        End While

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, RS2, query)

        theReport = New Report_UnsoldItems
        IDValue = New ParameterDiscreteValue
        curParamValue = New ParameterValues

        ' Format "d" gives the short date pattern of the current culture. The parameter names used
        ' here must match those defined in the report.
        IDValue.Value = Format(dari, "d")
        curParamValue.Add(IDValue)
        theReport.DataDefinition.ParameterFields.Item("ID").ApplyCurrentValues(curParamValue)

        query = "SELECT * FROM BRANCH "
        SQLCommand2(Con, rd, query)

        IDValue = New ParameterDiscreteValue
        curParamValue = New ParameterValues
        ' Only the first BRANCH row is used. An empty table leaves the location blank.
        If rd.Read Then
            IDValue.Value = rd.Item("NAME") & vbCrLf & rd.Item("ADDRESS")
        Else
            IDValue.Value = ""
        End If

        curParamValue.Add(IDValue)
        theReport.DataDefinition.ParameterFields.Item("Lokasi").ApplyCurrentValues(curParamValue)

        PdfName = "UnSold.pdf"
        ' The file is written to the process's current directory, so where it lands depends on the
        ' working directory at the time of the call.
        ExportPath = System.IO.Directory.GetCurrentDirectory & "\" & PdfName

        DiskOpts = New DiskFileDestinationOptions
        DiskOpts.DiskFileName = ExportPath

        With theReport
            ExportOpts = .ExportOptions
            With ExportOpts
                .DestinationOptions = DiskOpts
                .ExportDestinationType = ExportDestinationType.DiskFile
                .ExportFormatType = ExportFormatType.PortableDocFormat
            End With
            .Export()
        End With
        Cursor = Cursors.Default
    End Sub

End Class
