Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes today's posted sales into the workbook fileName in the current folder, for the
    ''' end-of-day mail: sheet SLPOSA holds the sold lines, SLPOSB the payments per bill and
    ''' payment type, SLPOSC the groups of the sold items.
    ''' </summary>
    Private Sub SendExcel(ByVal conn As ADODB.Connection, ByVal fileName As String)
        Dim conX As New ADODB.Connection
        Dim rs1 As New ADODB.Recordset, rs2 As New ADODB.Recordset, rs3 As New ADODB.Recordset
        Dim grup As New List(Of String)
        Dim box As Barang
        Dim tgl, cust, sql As String
        Dim qty, price, vTot, ppn, tax, svc, service As Double

        If Dir(System.IO.Directory.GetCurrentDirectory() & "\" & fileName) <> "" Then
            Try
                Kill(fileName)
            Catch ex As Exception
                ShowMsgBox("File is begin used! Stop Process copying the Excel!")
                Exit Sub
            End Try
        End If

        conX.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Extended Properties=Excel 8.0;" & _
            "Data Source=" & fileName
        conX.Open()
        conX.Execute("CREATE TABLE SLPOSA (StoreCode memo, TransDate memo, ProdCode memo, CatName memo, " & _
            "TransQty Double, TransBruto Double, DiscPrice Double, FgSls memo, SalesNo memo, Covers Double, " & _
            "FOCType Double, ReceiptNo memo, POSID memo, TableNo memo, TransSeq Double, [Group] memo, Department memo) ")
        conX.Execute("CREATE TABLE SLPOSB (StoreCode memo, TransDate memo, PaymentType memo, TransBruto Double, " & _
            "DiscPrice Double, ServCharge Double, GovTax Double, TransNetto Double, SalesNo memo, Covers Double, " & _
            "FOCType Double, ReceiptNo memo, POSID memo, TableNo memo, TransSeq Double) ")
        conX.Execute("CREATE TABLE SLPOSC (GroupCode memo, GroupName memo, DepartmentCode memo, DepartmentName memo) ")

        query = "SELECT * FROM TRANSAKSI WHERE STATUSSELESAI = 1 AND STATUSPOSTING = 1 " & _
                "AND CONVERT(VARCHAR(10),TANGGALOUT, 20) = '" & Format_Date(Now.Date) & "' ORDER BY TRANSAKSI_ID "
        SQLCommand(conn, rs1, query)
        While Not rs1.EOF
            tgl = Format_Date(CDate(rs1.Fields("TANGGALOUT").Value)).Replace("-", "")
            cust = IP(Cari_Nama(conn, "MEJA", "NOMOR", IP(rs1.Fields("MEJA_ID").Value)))

            query = "SELECT * FROM TRANSAKSIDETAIL WHERE TRANSAKSI_ID = '" & IP(rs1.Fields("TRANSAKSI_ID").Value) & "' AND JUMLAH <> 0 "
            SQLCommand(conn, rs2, query)
            While Not rs2.EOF
                box = New Barang(conn, IP(rs2.Fields("BARANG_ID").Value))
                qty = IA(rs2.Fields("JUMLAH").Value)
                price = IA(rs2.Fields("HARGA").Value)
                If qty < 0 Then price = price * -1
                If Not grup.Contains(box.Grup) Then grup.Add(box.Grup)
                sql = "INSERT INTO SLPOSA VALUES ('" & GID & "','" & tgl & "','" & Replace(box.Barcode, "'", "''") & "','" & _
                    Replace(box.Nama, "'", "''") & "'," & qty & "," & price & "," & IA(rs2.Fields("DISKON").Value) / 100 * price & ",'Y','" & _
                    IP(rs1.Fields("TRANSAKSI_ID").Value) & "'," & IA(rs1.Fields("JUMLAHORANG").Value) & "," & IA(rs2.Fields("STATUSFOC").Value) & ",'" & _
                    IP(rs1.Fields("TRANSAKSI_ID").Value) & "." & IA(rs2.Fields("NOSPLIT").Value) & "','" & IP(rs1.Fields("NOMESIN").Value) & "','" & _
                    Replace(cust, "'", "''") & "',1,'" & GID & "-" & (grup.IndexOf(box.Grup) + 1) & "','000')"
                conX.Execute(sql)
                rs2.Move(1)
            End While

            query = "SELECT NOSPLIT, TIPEPEMBAYARAN, SUM(JUMLAHBAYAR) JUMLAHBAYAR FROM PEMBAYARAN WHERE TRANSAKSI_ID = '" & IP(rs1.Fields("TRANSAKSI_ID").Value) & "' " & _
                "GROUP BY NOSPLIT, TIPEPEMBAYARAN ORDER BY NOSPLIT "
            SQLCommand(conn, rs3, query)
            While Not rs3.EOF
                vTot = IA(rs3.Fields("JUMLAHBAYAR").Value)
                ppn = vTot
                tax = 0
                If IA(rs1.Fields("PPN1").Value) <> 0 Then
                    ppn = vTot / (1 + (IA(rs1.Fields("PPN1").Value) / 100))
                    tax = ppn * (IA(rs1.Fields("PPN1").Value) / 100)
                End If
                svc = ppn
                service = 0
                If IA(rs1.Fields("SERVICE").Value) <> 0 Then
                    svc = ppn / (1 + (IA(rs1.Fields("SERVICE").Value) / 100))
                    service = svc * (IA(rs1.Fields("SERVICE").Value) / 100)
                End If
                sql = "INSERT INTO SLPOSB VALUES ('" & GID & "','" & tgl & "','" & Replace(Strings.Left(IP(rs3.Fields("TIPEPEMBAYARAN").Value), 20), "'", "''") & "'," & _
                    svc & ",0," & service & "," & tax & "," & vTot & ",'" & IP(rs1.Fields("TRANSAKSI_ID").Value) & "'," & IA(rs1.Fields("JUMLAHORANG").Value) & "," & _
                    IIf(IP(rs3.Fields("TIPEPEMBAYARAN").Value).ToUpper.StartsWith("FOC"), 1, 0) & ",'" & IP(rs1.Fields("TRANSAKSI_ID").Value) & "." & _
                    IA(rs3.Fields("NOSPLIT").Value) & "','" & IP(rs1.Fields("NOMESIN").Value) & "','" & Replace(cust, "'", "''") & "',1)"
                conX.Execute(sql)
                rs3.Move(1)
            End While
            rs1.Move(1)
        End While

        For i As Integer = 0 To grup.Count - 1
            conX.Execute("INSERT INTO SLPOSC VALUES ('" & GID & "-" & (i + 1) & "','" & Replace(grup(i), "'", "''") & "','000','')")
        Next
        conX.Close()
    End Sub

End Class
