' Builds two Crystal reports, a stock-count list and an item-sales summary, by staging rows in the
' scratch table Print on conn_temp and then showing a report in the form's viewer. Each method
' empties Print, reads source rows from the main connection conn through SQLCommand into the
' shared recordset rs, and inserts one Print row per source row with SQL built as text. It then
' creates the report object, sets its parameters and assigns it to CrystalReportViewer. Both
' methods overwrite the shared query, rs and rs1 members, so anything else that uses them loses
' its contents.
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

Partial Public Class FormPrint
    Inherits System.Windows.Forms.Form

#Region "Print Report"

    ''' <summary>
    ''' Filters on CONVERT(VARCHAR(10),TANGGAL,20), which is yyyy-mm-dd text, so the range is
    ''' inclusive by whole day and is correct only if Format_Date yields that same text shape.
    ''' </summary>
    Public Sub Create_Stok_Opname(ByVal dari As Date, ByVal sampai As Date)

        ' Clears the rows of any earlier report so they do not mix with this one.
        query = "DELETE FROM Print"
        conn_temp.Execute(query)

        Dim r As ReportStokOpname
        Dim F1 As ParameterDiscreteValue
        Dim myParams As ParameterValues

        Dim hsl As Double
        Dim jumlahoriginal As String
        Dim beda As String
        Dim nama As String
        Dim stokopname_id As String


        Me.Cursor = Cursors.WaitCursor
        ' The left joins start from stokopname, so a count header with no detail rows still
        ' produces a row whose item fields are empty; rows come out ordered by name.
        query = "select barcode, nama, HargaJual, sd.jumlah, sd.beda, satuan from stokopname s left join stokopnamedetail sd on s.stokopname_id= sd.stokopname_id left join barang b on sd.barang_id = b.barang_id left join masterbarang mb on b.masterbarang_id = mb.masterbarang_id WHERE CONVERT(VARCHAR(10),TANGGAL, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),TANGGAL, 20) <= '" & Format_Date(sampai) & "' order by nama "
        SQLCommand(conn, rs, query)
        With rs
            While Not .EOF
                ' The barcode is what ends up in the stokopname_id variable; doubling each single
                ' quote keeps a value like O'Neil from ending the SQL literal early.
                stokopname_id = Replace(IP(.Fields("barcode").Value), "'", "''")
                nama = Replace(IP(.Fields("nama").Value), "'", "''")
                jumlahoriginal = IA(.Fields("jumlah").Value)
                beda = IA(.Fields("beda").Value)
                hsl = IA(.Fields("HargaJual").Value)

                ' Positional insert: name, barcode, unit, a run of empty text fields, two zeros,
                ' selling price, counted quantity, difference and a trailing zero, so column order
                ' must match the Print table's layout.
                query = "INSERT INTO Print VALUES ('" & nama & "','" & stokopname_id & "','" & Replace(IP(.Fields("SATUAN").Value), "'", "''") & "','','','','','','','','','','','',0,0," & hsl & "," & jumlahoriginal & "," & beda & ",0)"
                conn_temp.Execute(query)

                .Move(1)
            End While
        End With

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)


        r = New ReportStokOpname
        F1 = New ParameterDiscreteValue
        myParams = New ParameterValues

        ' The range parameter is built by concatenating Date values, so its text follows the
        ' current culture's date format; ID and Lokasi are given empty strings.
        F1.Value = ""
        myParams.Add(F1)
        r.DataDefinition.ParameterFields("ID").ApplyCurrentValues(myParams)

        F1.Value = dari & " - " & sampai
        myParams.Add(F1)
        r.DataDefinition.ParameterFields("tanggal").ApplyCurrentValues(myParams)

        F1.Value = ""
        myParams.Add(F1)
        r.DataDefinition.ParameterFields("Lokasi").ApplyCurrentValues(myParams)

        CrystalReportViewer.ReportSource = r
        CrystalReportViewer.Zoom(1)
        Me.Cursor = Cursors.Default


    End Sub
    ''' <summary>
    ''' Empty barang, grup or program means that filter is not applied; perGrup only changes the
    ''' TIPE parameter and the title. Regular sale lines and package lines are processed in two
    ''' separate passes, so an item sold both ways gets two Print rows.
    ''' </summary>
    Public Sub Create_Item_Sales(ByVal perGrup As Boolean, ByVal dari As Date, ByVal sampai As Date, ByVal barang As String, ByVal grup As String, ByVal program As String)

        query = "DELETE FROM Print"
        conn_temp.Execute(query)

        Dim r As Report_ItemSales
        Dim F1 As ParameterDiscreteValue
        Dim t As CrystalDecisions.CrystalReports.Engine.TextObject
        Dim myParams As ParameterValues

        Dim jum, hsl, disc, qty, foc_harga As Double
        Dim _kode, _nama, _grup As String

        Me.Cursor = Cursors.WaitCursor
        ' Aggregates per barcode, name and group. Example: 3 units at 10000 with DISKON 10 give
        ' JUMLAH 3, GROSS 30000, DISCOUNT 3000.
        query = "SELECT BARCODE, MB.NAMA, GRUP, SUM(TD.JUMLAH) JUMLAH, " & _
                "SUM(TD.JUMLAH*TD.HARGA) GROSS, " & _
                "SUM(TD.JUMLAH*TD.HARGA*((DISKON/100))) DISCOUNT " & _
                "FROM TRANSAKSI T LEFT JOIN TRANSAKSIDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
                "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID "

        ' The join is added only when a program is chosen, because the Program filter further down
        ' needs it; with that filter, transactions without a matching program drop out even though
        ' the join is a left join.
        If program <> "" Then
            query &= "LEFT JOIN PROGRAMDISCOUNT ON T.PROGRAMDISCOUNT_ID = PROGRAMDISCOUNT.PROGRAMDISCOUNT_ID "
        End If

        ' Only transactions with STATUSSELESAI = 1 and lines with a non-zero price count.
        query &= "WHERE CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND T.STATUSSELESAI = 1 AND HARGA <> 0 "

        If barang <> "" Then
            query &= "AND MB.NAMA = '" & Replace(barang, "'", "''") & "' "
        End If

        If grup <> "" Then
            query &= "AND MB.GRUP = '" & Replace(grup, "'", "''") & "' "
        End If

        If program <> "" Then
            query &= "AND Program = '" & Replace(program, "'", "''") & "' "
        End If

        query &= "GROUP BY BARCODE, MB.NAMA, GRUP ORDER BY GRUP, MB.NAMA "
        SQLCommand(conn, rs, query)
        With rs
            While Not .EOF
                ' These quote-escaped values are reused as literals in the two follow-up queries
                ' and in the insert.
                _kode = Replace(.Fields("BARCODE").Value, "'", "''")
                _nama = Replace(.Fields("NAMA").Value, "'", "''")
                _grup = Replace(.Fields("GRUP").Value, "'", "''")
                jum = IA(.Fields("JUMLAH").Value)
                ' In this pass qty holds the gross amount and jum the quantity; the insert writes
                ' jum first, then qty.
                qty = IA(.Fields("GROSS").Value)
                disc = IA(.Fields("DISCOUNT").Value)
                foc_harga = 0

                ' Gross value of the free-of-charge lines (STATUSFOC = 1) for this same item under
                ' the same filters; the program filter is a subquery here instead of a join. If no
                ' such lines exist, no row comes back and foc_harga stays 0.
                query = "SELECT SUM(TD.JUMLAH*TD.HARGA) " & _
                          "FROM TRANSAKSI T LEFT JOIN TRANSAKSIDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
                          "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' " & _
                          "AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND BARCODE = '" & _kode & "' AND MB.NAMA = '" & _nama & "' AND MB.GRUP = '" & _grup & "' AND STATUSFOC = 1 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
                If program <> "" Then
                    query &= "AND T.PROGRAMDISCOUNT_ID IN (SELECT PROGRAMDISCOUNT_ID FROM PROGRAMDISCOUNT WHERE Program = '" & Replace(program, "'", "''") & "') "
                End If
                query &= "GROUP BY BARCODE, MB.NAMA, GRUP ORDER BY GRUP, MB.NAMA "
                SQLCommand(conn, rs1, query)
                If Not rs1.EOF Then
                    foc_harga = IA(rs1.Fields(0).Value)
                End If


                ' Discount given on free-of-charge lines is subtracted so the reported discount
                ' excludes them. Example: DISCOUNT 5000 with 1000 of it on FOC lines leaves disc
                ' at 4000.
                query = "SELECT SUM(TD.JUMLAH*TD.HARGA*((DISKON/100))) " & _
                        "FROM TRANSAKSI T LEFT JOIN TRANSAKSIDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
                        "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' " & _
                        "AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND BARCODE = '" & _kode & "' AND MB.NAMA = '" & _nama & "' AND MB.GRUP = '" & _grup & "' AND STATUSFOC = 1 AND TD.DISKON <> 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
                If program <> "" Then
                    query &= "AND T.PROGRAMDISCOUNT_ID IN (SELECT PROGRAMDISCOUNT_ID FROM PROGRAMDISCOUNT WHERE Program = '" & Replace(program, "'", "''") & "') "
                End If
                query &= "GROUP BY BARCODE, MB.NAMA, GRUP ORDER BY GRUP, MB.NAMA "
                SQLCommand(conn, rs1, query)
                If Not rs1.EOF Then
                    disc -= IA(rs1.Fields(0).Value)
                End If

                ' Column order is group, barcode, name, empty text fields, quantity, gross,
                ' discount net of FOC, FOC gross, 0, 0.
                query = "INSERT INTO Print VALUES ('" & _grup & "','" & _kode & "','" & _nama & "','','','','','','','','','','','',"
                ' InvariantCulture makes the decimal separator a period, so the numbers stay valid
                ' SQL whatever the machine's regional settings.
                query &= jum.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & qty.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & disc.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & foc_harga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,0)"
                conn_temp.Execute(query)
                .Move(1)
            End While
        End With

        'PAKET
        query = "SELECT BARCODE, MB.NAMA, GRUP, SUM(TD.JUMLAH) JUMLAH, " & _
                "SUM(TD.JUMLAH*TD.HARGA) GROSS, " & _
                "SUM(TD.JUMLAH*TD.HARGA*((TD.DISKON/100))) DISCOUNT " & _
                "FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
                "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID "

        If program <> "" Then
            query &= "LEFT JOIN PROGRAMDISCOUNT ON T.PROGRAMDISCOUNT_ID = PROGRAMDISCOUNT.PROGRAMDISCOUNT_ID "
        End If

        ' Package lines come from TRANSAKSIPAKETDETAIL and are further limited to STATUSOPENITEM =
        ' 0; the other filters match the regular pass.
        query &= "WHERE STATUSOPENITEM = 0 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND T.STATUSSELESAI = 1 AND TD.HARGA <> 0 "
        If barang <> "" Then
            query &= "AND MB.NAMA = '" & Replace(barang, "'", "''") & "' "
        End If

        If grup <> "" Then
            query &= "AND MB.GRUP = '" & Replace(grup, "'", "''") & "' "
        End If

        If program <> "" Then
            query &= "AND Program = '" & Replace(program, "'", "''") & "' "
        End If

        query &= "GROUP BY BARCODE, MB.NAMA, GRUP ORDER BY GRUP, MB.NAMA "
        SQLCommand(conn, rs, query)
        With rs
            While Not .EOF
                _kode = Replace(.Fields("BARCODE").Value, "'", "''")
                _nama = Replace(.Fields("NAMA").Value, "'", "''")
                _grup = Replace(.Fields("GRUP").Value, "'", "''")
                ' Here qty holds the quantity and hsl the gross amount, the reverse of the first
                ' pass, yet the insert still writes quantity before gross.
                qty = IA(.Fields("JUMLAH").Value)
                hsl = IA(.Fields("GROSS").Value)
                disc = IA(.Fields("DISCOUNT").Value)
                foc_harga = 0

                ' Same free-of-charge gross lookup as the first pass, run against package lines
                ' with the STATUSOPENITEM = 0 restriction.
                query = "SELECT SUM(TD.JUMLAH*TD.HARGA) " & _
                          "FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
                          "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE STATUSOPENITEM = 0 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' " & _
                          "AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND BARCODE = '" & _kode & "' AND MB.NAMA = '" & _nama & "' AND MB.GRUP = '" & _grup & "' AND STATUSFOC = 1 AND T.STATUSSELESAI = 1 AND TD.HARGA <> 0 "
                If program <> "" Then
                    query &= "AND T.PROGRAMDISCOUNT_ID IN (SELECT PROGRAMDISCOUNT_ID FROM PROGRAMDISCOUNT WHERE Program = '" & Replace(program, "'", "''") & "') "
                End If
                query &= "GROUP BY BARCODE, MB.NAMA, GRUP ORDER BY GRUP, MB.NAMA "
                SQLCommand(conn, rs1, query)
                If Not rs1.EOF Then
                    foc_harga = IA(rs1.Fields(0).Value)
                End If

                ' Same free-of-charge discount subtraction as the first pass, applied to package
                ' lines.
                query = "SELECT SUM(TD.JUMLAH*TD.HARGA*((TD.DISKON/100))) " & _
                        "FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
                        "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE STATUSOPENITEM = 0 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' " & _
                        "AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND BARCODE = '" & _kode & "' AND MB.NAMA = '" & _nama & "' AND MB.GRUP = '" & _grup & "' AND STATUSFOC = 1 AND TD.DISKON <> 0 AND T.STATUSSELESAI = 1 AND TD.HARGA <> 0 "
                If program <> "" Then
                    query &= "AND T.PROGRAMDISCOUNT_ID IN (SELECT PROGRAMDISCOUNT_ID FROM PROGRAMDISCOUNT WHERE Program = '" & Replace(program, "'", "''") & "') "
                End If
                query &= "GROUP BY BARCODE, MB.NAMA, GRUP ORDER BY GRUP, MB.NAMA "
                SQLCommand(conn, rs1, query)
                If Not rs1.EOF Then
                    disc -= IA(rs1.Fields(0).Value)
                End If

                ' Same column layout as the regular-sales insert, so both passes land in the
                ' report as ordinary rows.
                query = "INSERT INTO Print VALUES ('" & _grup & "','" & _kode & "','" & _nama & "','','','','','','','','','','','',"
                query &= qty.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & hsl.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & disc.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & foc_harga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,0)"
                conn_temp.Execute(query)
                .Move(1)
            End While
        End With

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)

        r = New Report_ItemSales
        F1 = New ParameterDiscreteValue
        myParams = New ParameterValues

        ' The ID parameter carries the date range in the short date format ("d").
        F1.Value = Format(dari, "d") & " - " & Format(sampai, "d")
        myParams.Add(F1)
        r.DataDefinition.ParameterFields("ID").ApplyCurrentValues(myParams)

        ' TIPE receives the Boolean perGrup directly.
        F1.Value = perGrup
        myParams.Add(F1)
        r.DataDefinition.ParameterFields("TIPE").ApplyCurrentValues(myParams)

        ' Text1 is the report's title object; its text is set from perGrup and the program filter.
        t = CType(r.ReportDefinition.ReportObjects.Item("Text1"), CrystalDecisions.CrystalReports.Engine.TextObject)

        If perGrup = False Then
            t.Text = "Item Sales"
        Else
            t.Text = "Group Item Sales"
        End If
        ' The chosen program name is appended to the title so a filtered report is labelled as
        ' such.
        If program <> "" Then
            t.Text &= " [Program : " & program & "] "
        End If

        CrystalReportViewer.ReportSource = r
        CrystalReportViewer.Zoom(1)
        Me.Cursor = Cursors.Default

    End Sub
#End Region

End Class
