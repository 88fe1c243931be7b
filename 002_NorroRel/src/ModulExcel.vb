' Drives a late-bound Excel instance to build a report from ADO recordsets and single values.
' Set_Export_Report must run first, because it creates the application, workbook and first sheet
' held in the shared XL, wb and ws, and every other method writes through these. Add_Sheet moves
' ws to a new sheet, and the writers fill and format whatever sheet ws holds. Open_Excel hands the
' visible workbook to the user and clears all three references, so nothing more can be written
' until Set_Export_Report runs again.
Imports ADODB
Module ModulExcel
    Private XL As Excel.Application
    Private wb As Excel.Workbook
    Private ws As Excel.Worksheet

    Sub Set_Export_Report()
        ' Calls into Excel from this thread then run under the en-US culture instead of the
        ' machine's own.
        Threading.Thread.CurrentThread.CurrentCulture = _
           New Globalization.CultureInfo("en-US")
        XL = CreateObject("Excel.Application")
        XL.Visible = True
        wb = XL.Workbooks.Add
        ws = wb.ActiveSheet
    End Sub
    Sub Add_Sheet(ByVal Nama As String)
        ' The new sheet becomes ws, so later writes go to it and not to the earlier sheet.
        ws = wb.Worksheets.Add
        ws.Name = Nama
    End Sub

    ''' <summary>
    ''' Writes from the recordset's current row to its end, with fields across and records down.
    ''' Cells takes row then column, so x=2 and y=5 with three fields puts the first record in B5:D5
    ''' and the next in B6:D6. The recordset is left at EOF.
    ''' </summary>
    Sub Export_To_Excel(ByVal x As Double, ByVal y As Double, ByVal rs As Recordset) 'tanpa border
        Dim i, j As Double
        Dim fcount As Double
        fcount = rs.Fields.Count
        j = 0
        Do While Not rs.EOF
            For i = 0 To fcount - 1
                ws.Cells(y + j, x + i).Value = rs.Fields(i).Value
            Next i
            j += 1
            rs.Move(1)
        Loop
    End Sub
    Sub Export_To_Excel2(ByVal x As Double, ByVal y As Double, ByVal rs As Recordset) 'dengan border
        Dim i, j As Double
        Dim fcount As Double
        Dim rec As Double
        Dim isHead As Boolean
        fcount = rs.Fields.Count
        j = 0
        isHead = True
        rec = rs.RecordCount
        Do While Not rs.EOF
                For i = 0 To fcount - 1
                    ws.Cells(y + j, x + i).Value = rs.Fields(i).Value
                Next i
            j += 1
            rs.Move(1)
        Loop

        ' This ignores x and y and covers columns A to D from row 1 down to RecordCount + 1, read
        ' before the loop; with 5 records that is A1:D6.
        ws.Range("A1:A" & rec + 1).ColumnWidth = 10
        ws.Range("A1:A" & rec + 1).HorizontalAlignment = Excel.Constants.xlLeft
        ws.Range("B1:B" & rec + 1).ColumnWidth = 30
        ws.Range("C1:C" & rec + 1).ColumnWidth = 7
        ws.Range("A1:D1").Font.Bold = True
        ws.Range("A1:D" & rec + 1).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
    End Sub
    Sub Add_To_Excel(ByVal x As Double, ByVal y As Double, ByVal txt As String)

        ws.Cells(y, x).Value = txt
    End Sub

    Sub Add_Line(ByVal rg As String)
        ws.Range(rg).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlContinuous
    End Sub

    Sub Add_To_Excel2(ByVal x As Double, ByVal y As Double, ByVal size As Integer, ByVal bold As Boolean, ByVal underline As Boolean, ByVal alignment As String)

        ws.Cells(y, x).Font.Size = size
        ws.Cells(y, x).Font.Bold = bold
        ws.Cells(y, x).Font.Underline = underline
        ' The check ignores case, and any value other than RIGHT or CENTER leaves the cell's
        ' alignment as it was.
        If alignment.ToUpper = "RIGHT" Then
            ws.Cells(y, x).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
        ElseIf alignment.ToUpper = "CENTER" Then
            ws.Cells(y, x).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        End If
    End Sub
    Sub Set_BackGroundColor(ByVal x As Double, ByVal y As Double, ByVal Color As String)
        ws.Cells(y, x).Interior.Color = Color
    End Sub

    Sub Add_To_Excel3(ByVal dari As String, ByVal sampai As String)
        ws.Range(dari & ":" & sampai).Font.Name = "Tahoma"
        ws.Range(dari & ":" & sampai).RowHeight = 10.5
        ws.Range(dari & ":" & sampai).Font.Size = 7
    End Sub
    Sub Add_To_Excel_W(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer)
        ws.Cells(y, x).ColumnWidth = width
    End Sub
    Sub Open_Excel()
        XL.Visible = True
        XL.UserControl = True
        ws = Nothing
        wb = Nothing
        XL = Nothing
    End Sub


End Module
