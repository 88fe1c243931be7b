' Implements the view, edit and print side of a purchase receipt (Penerimaan), keyed by the
' receipt number in TextNP. Fill_LihatGrid shows a read-only summary of the receipt's lines. Edit
' mode runs Input_Data for the header fields and then Fill_Datagrid_Edit for the line rows.
' ButtonUbah_Click first reverses stock and PO quantities through Barang_Adjustment, then deletes
' the stored rows, and then has Save_Value write them again from the form. Print rebuilds a
' temporary Print table on conn_temp and binds a ReportPembelianAkt to the viewer; ButtonP_Click
' later prints that same report held in cc.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Partial Public Class FormPembelian
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, for example O'Neil
    ''' becomes O''Neil; Nothing and DBNull both yield an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return Replace(CStr(value), "'", "''")
    End Function

    Public Sub Fill_LihatGrid()
        Dim ts As DataGridTableStyle
        Dim rs As New ADODB.Recordset

        ' Lines with the same barcode, name, price, unit and group are merged and their quantities
        ' summed. CONVERT style 1 adds thousands separators, so a quantity of 1234 shows as
        ' 1,234.00. On the price, REPLACE then strips the trailing cents, so 15000 shows as
        ' 15,000.
        query = "SELECT Barcode, Nama Item_Name,Grup, CONVERT(varchar, CAST(Sum(P.Jumlah) AS money), 1) Qty, P.Unit, "
        query += "REPLACE(CONVERT(VARCHAR(20), (CAST(HARGA AS MONEY)), 1), '.00', '') as 'Net Price' "
        query += "FROM PenerimaanDetail AS P LEFT JOIN Barang AS B ON P.Barang_ID = B.Barang_ID LEFT JOIN MasterBarang MB ON B.MasterBarang_ID = MB.MasterBarang_ID WHERE P.Penerimaan_ID = @id "
        query += "GROUP BY Barcode, Nama, Harga, P.Unit,Grup "

        ' Clearing the dataset stops a refill from appending to old rows. Clearing the styles is
        ' needed because a second style with the same MappingName cannot be added.
        dsdetail.Clear()
        DataGridPODetail.TableStyles.Clear()

        ' Unlike the other queries here, this one runs on myConn through ADO.NET and passes the id
        ' as a parameter instead of escaping it.
        adapDetail = New SqlClient.SqlDataAdapter(query, myConn)
        adapDetail.SelectCommand.Parameters.AddWithValue("@id", TextNP.Text)
        adapDetail.Fill(dsdetail, "Table_PO_Detail")

        DataGridPODetail.DataSource = dsdetail
        DataGridPODetail.DataMember = "Table_PO_Detail"

        ts = New DataGridTableStyle
        ts.MappingName = "Table_PO_Detail"
        DataGridPODetail.TableStyles.Add(ts)

        Set_Color_Grid(ts)
        ' Column indexes follow the SELECT order: 0 Barcode, 1 Item_Name, 2 Grup, 3 Qty, 4 Unit, 5
        ' Net Price. The two numeric text columns are right-aligned.
        ts.GridColumnStyles(0).Width = -1
        ts.GridColumnStyles(1).Width = 270
        ts.GridColumnStyles(2).Width = 120
        ts.GridColumnStyles(3).Width = 80
        ts.GridColumnStyles(3).Alignment = HorizontalAlignment.Right
        ts.GridColumnStyles(4).Width = 60
        ts.GridColumnStyles(5).Width = 80
        ts.GridColumnStyles(5).Alignment = HorizontalAlignment.Right
    End Sub

    Private Sub ButtonLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLog.Click
        If TextNP.Text = "" Then
            ShowMsgBox("Please select data")
            Exit Sub
        End If
        ' Opens the log form modally for this receipt number, with "Penerimaan" as the table
        ' argument.
        Dim f As New FormLog(TextNP.Text, "Penerimaan")
        f.ShowDialog()
    End Sub

    Private Sub ButtonEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.Click
        Dim rs As New ADODB.Recordset

        If TextNP.Text = "" Then
            WarningMsgBox("Please select data")
            Exit Sub
        End If

        ' Order matters here: Input_Data clears the form and loads the header before the line rows
        ' are appended to tCust. The cell-change handler is then run as if the user had moved the
        ' cursor.
        Input_Data()
        Fill_Datagrid_Edit()
        DataGridPO_CurrentCellChanged(sender, e)
    End Sub

    Public Sub Input_Data()
        Dim rs As New ADODB.Recordset
        Dim rs2 As New ADODB.Recordset

        ' Switches the form into edit mode: the update and cancel buttons are shown, and the new
        ' and delete buttons are hidden.
        Clear_Data()
        ButtonEdit.Enabled = False
        ButtonUbah.Visible = True
        ButtonBatal.Visible = True
        LabelEdit.Visible = True
        ButtonMasuk.Visible = False
        ButtonHapus.Visible = False
        Buat_Panel()

        query = "SELECT * FROM Penerimaan WHERE Penerimaan_ID = '" & SqlText(TextNP.Text) & "'"
        SQLCommand(conn, rs, query)
        If rs.EOF Then
            ShowMsgBox("Purchasing " & TextNP.Text & " cannot be found")
            Exit Sub
        End If

        TextNomorPenerimaan.Text = rs("Penerimaan_ID").Value
        DateTimeTanggal.Value = rs("TANGGAL").Value
        TextNoSuratJalan.Text = IP(rs("NOSURATJALAN").Value)
        TextNoID.Text = rs("PO_ID").Value
        TextKeterangan.Text = IP(rs("KETERANGAN").Value)

        ' The supplier name is reached through the receipt's PO. If that join finds no row,
        ' ComboDari keeps the value that Clear_Data left.
        query = "SELECT NAMA FROM PO, SUPPLIER WHERE PO.SUPPLIER_ID = SUPPLIER.SUPPLIER_ID AND PO_ID = '" & SqlText(rs("PO_ID").Value) & "' "
        SQLCommand(conn, rs2, query)
        If Not rs2.EOF Then ComboDari.Text = rs2("NAMA").Value Else Exit Sub
    End Sub

    Public Sub Fill_Datagrid_Edit()
        ' The ORDER BY on PenerimaanDetail_ID keeps the edit grid in the order the lines were
        ' entered. Column 0 of each new row is left blank, and column 6 holds the Barang_ID needed
        ' when the row is saved again.
        query = "SELECT P.Barang_ID, Barcode, Nama, Grup, P.Jumlah, Satuan, Harga FROM PenerimaanDetail AS P LEFT JOIN Barang AS B ON P.Barang_ID = B.Barang_ID LEFT JOIN MasterBarang MB ON B.MasterBarang_ID = MB.MasterBarang_ID WHERE P.Penerimaan_ID = '" & SqlText(TextNP.Text) & "' ORDER BY PenerimaanDetail_ID "
        Dim ds As DataSet
        Dim rs As New ADODB.Recordset
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            Dim dr As DataRow
            dr = tCust.NewRow
            dr(0) = ""
            dr(1) = IP(rs("Nama").Value)
            dr(2) = IP(rs("Grup").Value)
            dr(3) = Angka(IA(rs("Jumlah").Value))
            dr(4) = IP(rs("Satuan").Value)
            dr(5) = IA(rs("Harga").Value)
            dr(6) = IP(rs("Barang_ID").Value)
            tCust.Rows.Add(dr)
            rs.Move(1)
        End While

        Dim cm As CurrencyManager
        ' Fetches the DataView behind DataGridPO and turns off row deletion on it while editing.
        cm = BindingContext(DataGridPO.DataSource, DataGridPO.DataMember)
        Dim dv As DataView
        dv = cm.List
        dv.AllowDelete = False
        Call Clean_Up(0)
    End Sub

    Private Sub ButtonBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatal.Click
        Default_Value()
        ' After the reset, a fresh receipt number is requested from Generate_Nomor for the
        ' currently selected date.
        TextNomorPenerimaan.Text = Generate_Nomor(conn, DateTimeTanggal.Value, "Penerimaan", "B")
    End Sub

    Public Sub Default_Value()
        Clear_Data()
        ButtonEdit.Enabled = True
        LabelEdit.Visible = False
        ButtonUbah.Visible = False
        ButtonBatal.Visible = False
        ButtonMasuk.Visible = True
        ButtonHapus.Visible = True
    End Sub

    Private Sub ButtonUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUbah.Click
        If Check_Value() Then
            Try
                Dim action As String = "Editing Purchasing"

                ' Barang_Adjustment must run before the DELETEs, because it reads the stored
                ' detail rows to know what to reverse. Save_Value then inserts the edited header
                ' and lines under the same number in TextNomorPenerimaan.
                DataGridPO_CurrentCellChanged(sender, e)
                Barang_Adjustment()

                query = "DELETE FROM Penerimaan WHERE Penerimaan_ID = '" & SqlText(TextNomorPenerimaan.Text) & "' "
                conn.Execute(query)

                query = "DELETE FROM PenerimaanDetail WHERE Penerimaan_ID = '" & SqlText(TextNomorPenerimaan.Text) & "' "
                conn.Execute(query)

                Save_Value()

                Insert_Log(conn, action, formMain.userLevel.nama, "Penerimaan", TextNomorPenerimaan.Text)

                ShowMsgBox("Purchasing is successfully updated")
                ' On success the form returns to new-entry mode, and the PO search is refreshed.
                ButtonBatal_Click(sender, e)
                ButtonCariPO_Click(sender, e)
            Catch ex As Exception
                ShowMsgBox("Error when updating Purchasing data. " & ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Walks the stored lines of the receipt and undoes each one's effect. For a line with Jumlah
    ''' 10, it calls AddPembelian(-10, receipt date) and passes -10 to Pengurangan_PO for the same
    ''' PO and item.
    ''' </summary>
    Public Sub Barang_Adjustment()
        Dim rs As New ADODB.Recordset
        Dim rs2 As New ADODB.Recordset

        query = "SELECT Barang_ID, Jumlah, Harga, Tanggal, PO_ID FROM PenerimaanDetail LEFT JOIN Penerimaan ON PenerimaanDetail.Penerimaan_ID = Penerimaan.Penerimaan_ID WHERE PenerimaanDetail.Penerimaan_ID = '" & SqlText(TextNomorPenerimaan.Text) & "'"
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            Dim masterBarang As String = ""
            ' The Barang row is mapped to its MasterBarang_ID, because the Barang object is built
            ' from the master id.
            query = "SELECT MASTERBARANG_ID FROM BARANG WHERE BARANG_ID = '" & SqlText(IP(rs("Barang_ID").Value)) & "' "
            SQLCommand(conn, rs2, query)
            If Not rs2.EOF Then masterBarang = IP(rs2(0).Value)
            Dim itemBarang As New Barang(conn, masterBarang)
            itemBarang.AddPembelian(-1 * IA(rs("Jumlah").Value), CDate(rs("Tanggal").Value))
            Pengurangan_PO(rs("PO_ID").Value, itemBarang.Barcode, itemBarang.Nama, itemBarang.Grup, itemBarang.Satuan, -1 * IA(rs("Jumlah").Value))
            rs.Move(1)
        End While
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        If TextNP.Text = "" Then
            ShowMsgBox("Please select data")
            Exit Sub
        End If
        Print(TextNP.Text)
    End Sub

    Public Sub Print(ByVal id As String)
        Dim rs, rs2, rs3 As New ADODB.Recordset
        Dim _Param As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim _pValues As CrystalDecisions.Shared.ParameterValues

        Me.Cursor = Cursors.WaitCursor

        ' The Print table on conn_temp is shared scratch space, so it is emptied before each
        ' report is built.
        query = "DELETE FROM Print"
        conn_temp.Execute(query)

        ' Lines are grouped by item, so two lines of the same item become one print row with
        ' summed Jumlah. The price comes from the HargaBeli column, not from the detail's Harga.
        query = "SELECT Barcode, Nama, SUM(P.Jumlah) Jumlah, HargaBeli, Satuan FROM PenerimaanDetail AS P LEFT JOIN barang AS B ON P.Barang_ID = B.Barang_ID LEFT JOIN MasterBarang MB ON B.MasterBarang_ID = MB.MasterBarang_ID WHERE P.Penerimaan_ID = '" & SqlText(id) & "' GROUP BY Barcode, Nama, HargaBeli, Satuan "
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            ' Values are positional. Name, unit and barcode fill the first three text fields, and
            ' HargaBeli and Jumlah fill the second and third of the last four numeric fields, so
            ' this must match the Print table's column order.
            query = "INSERT INTO Print VALUES ('" & SqlText(IP(rs("Nama").Value)) & "','" & SqlText(IP(rs("Satuan").Value)) & "','" & SqlText(IP(rs("Barcode").Value)) & "','','','','','','','','','','','',0,0,"
            query &= "0," & IA(rs("HargaBeli").Value) & "," & IA(rs("Jumlah").Value) & ",0)"
            conn_temp.Execute(query)
            rs.Move(1)
        End While

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)

        query = "SELECT * FROM Penerimaan WHERE Penerimaan_ID = '" & SqlText(id) & "' "
        SQLCommand(conn, rs2, query)

        ' The header is checked only after the temp table is filled. On a missing receipt, the
        ' cursor is restored before leaving.
        If rs2.EOF Then
            Me.Cursor = Cursors.Default
            ShowMsgBox("Data not found")
            Exit Sub
        End If

        cc = New ReportPembelianAkt

        ' Report parameters are set one by one: the receipt id, the logged-in user's name, the
        ' receipt date, NoFaktur taken from NoSuratJalan, and Keterangan.
        _Param = New CrystalDecisions.Shared.ParameterDiscreteValue
        _pValues = New CrystalDecisions.Shared.ParameterValues
        _Param.Value = id
        _pValues.Add(_Param)
        cc.DataDefinition.ParameterFields("ID").ApplyCurrentValues(_pValues)

        _Param.Value = formMain.userLevel.nama
        _pValues.Add(_Param)
        cc.DataDefinition.ParameterFields("USER").ApplyCurrentValues(_pValues)

        _Param.Value = rs2("TANGGAL").Value
        _pValues.Add(_Param)
        cc.DataDefinition.ParameterFields("TANGGAL").ApplyCurrentValues(_pValues)

        _Param.Value = IP(rs2("NoSuratJalan").Value)
        _pValues.Add(_Param)
        cc.DataDefinition.ParameterFields("NoFaktur").ApplyCurrentValues(_pValues)

        _Param.Value = IP(rs2("Keterangan").Value)
        _pValues.Add(_Param)
        cc.DataDefinition.ParameterFields("Keterangan").ApplyCurrentValues(_pValues)

        Cetak_Panel()
        ' Points the report's connection at conn for this receipt before the viewer shows it at
        ' zoom level 1.
        CRViewer2.Set_Connection(conn, id, "Penerimaan", cc)
        CRViewer2.ReportSource = cc
        CRViewer2.Zoom(1)

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ButtonP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonP.Click
        Dim doc As New System.Drawing.Printing.PrintDocument
        Dim papersizetoSet As CrystalDecisions.Shared.PaperSize

        Dim i As Integer = 0
        ' With no printer installed the paper list cannot be read, and the paper size stays 0.
        Try
            ' Scans the installed paper sizes by name. If none is named A4 1/2, papersizetoSet
            ' also stays 0.
            While i <= doc.PrinterSettings.PaperSizes.Count - 1
                If doc.PrinterSettings.PaperSizes(i).PaperName = "A4 1/2" Then
                    ' The public Kind property reports driver-defined sizes only as Custom, so the
                    ' raw kind value is taken for Crystal's PaperSize.
                    papersizetoSet = doc.PrinterSettings.PaperSizes(i).RawKind
                    Exit While
                Else
                    i += 1
                End If
            End While
        Catch ex As System.Drawing.Printing.InvalidPrinterException
        End Try

        ' cc holds a ReportPembelianAkt only after Print has run, so this check requires a receipt
        ' to have been previewed first.
        If Not TypeOf cc Is ReportPembelianAkt Then
            ShowMsgBox("Please select data")
            Exit Sub
        End If

        cc.PrintOptions.PaperSize = papersizetoSet
        ' Sends one uncollated copy straight to the printer, with page range 0 to 0, and then
        ' invokes the viewer's own print command.
        cc.PrintToPrinter(1, False, 0, 0)
        CRViewer2.PrintReport()
    End Sub

    Private Sub nametxt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextNoSuratJalan.KeyDown, ComboTahun.KeyDown, ComboBulan.KeyDown, DateTimeTanggal.KeyDown, TextKeterangan.KeyDown
        ' Pressing Enter in these header fields moves focus to the next control, as Tab would.
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{Tab}")
    End Sub

End Class
