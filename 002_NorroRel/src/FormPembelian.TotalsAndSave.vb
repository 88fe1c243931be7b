Imports Microsoft.VisualBasic.DateAndTime
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Partial Public Class FormPembelian
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds up quantity times price over every grid row, takes off the discount percent, adds the
    ''' extra charge, then adds PPN as a percent of that result. For example, rows of 2 × 5000 and 1
    ''' × 3000 give 13000. A discount of 10 gives 11700, an extra charge of 300 gives 12000, and PPN
    ''' 10 adds 1200, for a total of 13200.
    ''' </summary>
    Public Sub Hitung_Harga()
        Dim CurrencyManager1 As CurrencyManager = CType(Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager)
        Dim myDataView As DataView = CType(CurrencyManager1.List, DataView)
        Dim i As Integer
        Dim PPN As Double
        Dim Sum As Double = 0

        For i = 0 To CurrencyManager1.Count - 1
            ' A blank cell passes this check. Only non-blank text that fails IsNumeric stops the
            ' loop.
            If Not IsNumeric(IA(myDataView(i).Row("Jumlah").ToString)) And myDataView(i).Row("Jumlah").ToString <> "" Then
                ShowMsgBox("Qty must be a number")
                DataGridPO.Select(i)
                DataGridPO.ScrollToRow(i)
                ' Leaving here skips the rest of the method, so TextTotalItem and TextTotal keep
                ' their earlier values.
                Exit Sub
            End If
            If Not IsNumeric(IA(myDataView(i).Row("Harga").ToString)) And myDataView(i).Row("Harga").ToString <> "" Then
                ShowMsgBox("Price must be a number")
                DataGridPO.Select(i)
                DataGridPO.ScrollToRow(i)
                Exit Sub
            End If
            Sum += IA(myDataView(i).Row("Jumlah")) * IA(myDataView(i).Row("Harga"))
        Next

        ' The count is the number of rows, including rows whose item name is still blank.
        TextTotalItem.Text = Angka(CurrencyManager1.Count)

        ' The discount applies to the item sum only, because the extra charge is added after it.
        Sum *= (1 - CDbl(IA(TextDiscount.Text)) / 100)

        Sum += IA(TextTambahan.Text)

        ' PPN is taken on the discounted sum plus the extra charge.
        PPN = (CDbl(IA(TextPPN.Text)) / 100) * Sum

        Sum += PPN

        TextTotal.Text = Angka(Sum)
    End Sub

    Private Sub TextNoID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextNoID.KeyDown
        ' Either key empties the whole PO ID list at once, so PO IDs appended by
        ' ButtonAmbilPO_Click can only be removed all together.
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then TextNoID.Text = ""
    End Sub

    Private Sub TextTotalItem_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTotalItem.TextChanged
        ' Numeric text with no "." is rewritten by FormatNumber with 0 decimals and digit
        ' grouping. The caret is put back at the end because replacing Text moves it. Text
        ' containing "." is left as typed. TextPPN, TextTambahan and TextTotal repeat this
        ' pattern.
        If IsNumeric(TextTotalItem.Text) And TextTotalItem.Text <> "" Then
            Dim pos As Double = TextTotalItem.Text.IndexOf(".")
            If pos < 0 Then
                TextTotalItem.Text = FormatNumber(TextTotalItem.Text, 0, , , True)
                TextTotalItem.SelectionStart = Len(TextTotalItem.Text)
            End If
        End If
    End Sub

    Private Sub TextDiscount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextDiscount.TextChanged
        ' Any discount edit reruns the grid cell handler, which ends in Hitung_Harga and so
        ' refreshes the total. When the grid has no rows, that handler exits before it reaches
        ' Hitung_Harga.
        DataGridPO_CurrentCellChanged(sender, e)
    End Sub

    Private Sub TextPPN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPPN.TextChanged
        ' Only numeric, non-empty PPN text triggers a recount, so clearing the field keeps the old
        ' total. TextTambahan, by contrast, recounts on every change.
        If IsNumeric(TextPPN.Text) And TextPPN.Text <> "" Then
            Dim pos As Double = TextPPN.Text.IndexOf(".")
            If pos < 0 Then
                TextPPN.Text = FormatNumber(TextPPN.Text, 0, , , True)
                TextPPN.SelectionStart = Len(TextPPN.Text)
            End If
            DataGridPO_CurrentCellChanged(sender, e)
        End If
    End Sub

    Private Sub TextTambahan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTambahan.TextChanged
        If IsNumeric(TextTambahan.Text) And TextTambahan.Text <> "" Then
            Dim pos As Double = TextTambahan.Text.IndexOf(".")
            If pos < 0 Then
                TextTambahan.Text = FormatNumber(TextTambahan.Text, 0, , , True)
                TextTambahan.SelectionStart = Len(TextTambahan.Text)
            End If
        End If
        DataGridPO_CurrentCellChanged(sender, e)
    End Sub

    Private Sub TextTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTotal.TextChanged
        ' The total is only reformatted here. Nothing is recomputed.
        If IsNumeric(TextTotal.Text) And TextTotal.Text <> "" Then
            Dim pos As Double = TextTotal.Text.IndexOf(".")
            If pos < 0 Then
                TextTotal.Text = FormatNumber(TextTotal.Text, 0, , , True)
                TextTotal.SelectionStart = Len(TextTotal.Text)
            End If
        End If
    End Sub

    Public Sub Clear_Data()
        Dim CurrencyManager1 As CurrencyManager = CType(Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager)
        Dim myDataView As DataView = CType(CurrencyManager1.List, DataView)
        Dim i As Integer = CurrencyManager1.Count - 1
        ' The view must allow deletion, or the RemoveAt calls below would fail.
        myDataView.AllowDelete = True
        ' Rows are removed from the last index down, so each RemoveAt leaves the indexes still to
        ' be removed unchanged.
        While i > -1
            CurrencyManager1.RemoveAt(i)
            i -= 1
        End While

        ' After load StatusLoad is 1, so this refreshes only the supplier lists and keeps the
        ' warehouse choices.
        Call Add_Combo()
        ComboDari.Text = ""
        ' The value is built as text from today's date, hour and minute, so seconds are dropped.
        ' It becomes a Date through VB's implicit conversion under the current culture.
        DateTimeTanggal.Value = Now.Date & ", " & Now.Hour & ":" & Now.Minute
        DateTimeJatuhTempo.Value = Now.Date
        TextNoSuratJalan.Text = ""
        TextFaktur.Text = ""
        TextNoID.Text = ""
        TextKeterangan.Text = ""
        ' Each assignment raises that field's TextChanged handler. With the grid already empty,
        ' the grid handler they call exits before any recount, so TextTotalItem and TextTotal are
        ' set to "0" directly.
        TextPPN.Text = "0"
        TextDiscount.Text = "0"
        TextTambahan.Text = "0"
        TextTotalItem.Text = "0"
        TextTotal.Text = "0"
    End Sub

    Private Sub ButtonHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHapus.Click
        Dim Yakin1 As Boolean
        Dim msg1 As String
        msg1 = "Sure you want to clear all?"
        Yakin1 = AskMsgBox(msg1)

        If Yakin1 Then Call Clear_Data()
    End Sub

    ''' <summary>
    ''' Returns -1 at the first row with a blank item name or a quantity that fails IsNumeric, after
    ''' selecting and scrolling to that row. Otherwise it returns 1, including for an empty grid.
    ''' Fill_Value calls it only to point the user at such a row.
    ''' </summary>
    Public Function Clean_Up(ByVal tipe As Integer) As Integer
        Dim CurrencyManager1 As CurrencyManager = CType(Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager)
        Dim myDataView As DataView = CType(CurrencyManager1.List, DataView)
        Dim i As Integer

        Dim Nama As String
        Dim Qty As String

        For i = 0 To CurrencyManager1.Count - 1
            Nama = myDataView(i).Row(1).ToString
            Qty = myDataView(i).Row(3).ToString

            If Nama = "" Then
                ShowMsgBox("Item can not be empty")
                DataGridPO.Select(i)
                DataGridPO.ScrollToRow(i)
                Clean_Up = -1
                Exit Function
            End If

            If Not IsNumeric(IA(Qty)) Then
                ShowMsgBox("Qty must be a number")
                DataGridPO.Select(i)
                DataGridPO.ScrollToRow(i)
                Clean_Up = -1
                Exit Function
            End If
        Next
        Clean_Up = 1
    End Function

    ''' <summary>
    ''' Checks run in order, and the first failure returns False: the row check through Clean_Up, a
    ''' recount, a duplicate permit number, an empty grid, then each row's name and group against
    ''' inventory items.
    ''' </summary>
    Public Function Check_Value() As Boolean
        Dim cekdata As Integer = Clean_Up(0)
        Dim rs As New ADODB.Recordset
        Dim rs2 As New ADODB.Recordset

        If cekdata < 0 Then
            Check_Value = False
            Exit Function
        End If

        Call Hitung_Harga()

        If IP(TextNoSuratJalan.Text) <> "" Then
            ' The current receipt number is excluded, so a receipt never clashes with its own
            ' permit number.
            query = "SELECT NOSURATJALAN FROM PENERIMAAN WHERE NOSURATJALAN = '" & IP(TextNoSuratJalan.Text) & "' " & _
                    "AND PENERIMAAN_ID <> '" & IP(TextNomorPenerimaan.Text) & "' "

            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                ShowMsgBox("Permit Number already exist in database")
                Highlight_Text(TextNoSuratJalan)
                Check_Value = False
                Exit Function
            End If
        End If

        Dim CurrencyManager1 As CurrencyManager = CType(Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager)
        Dim myDataView As DataView = CType(CurrencyManager1.List, DataView)
        Dim i As Integer

        Dim PO_ID As String
        Dim Nama As String
        Dim Grup As String
        Dim Satuan As String

        ' Clean_Up returns 1 for an empty grid, so an empty grid is caught only here.
        If CurrencyManager1.Count <= 0 Then
            WarningMsgBox("Items must be filled")
            DataGridPO.Select()
            Check_Value = False
            Exit Function
        End If

        For i = 0 To CurrencyManager1.Count - 1
            PO_ID = IP(myDataView(i).Row(0).ToString)
            Nama = IP(myDataView(i).Row(1).ToString)
            Grup = IP(myDataView(i).Row(2).ToString)
            Satuan = IP(myDataView(i).Row(4).ToString)

            If Nama = "" Then
                ShowMsgBox("Item can not be empty")
                DataGridPO.Select(i)
                DataGridPO.ScrollToRow(i)
                Check_Value = False
                Exit Function
            End If

            ' This lookup matches both name and group and requires STATUSINVENTORY = 1 but not
            ' STATUSAKTIF, unlike the lookups in the grid cell handler.
            query = "SELECT MasterBarang_ID FROM MasterBarang WHERE Nama = '" & Nama & "' AND Grup = '" & Grup & "' AND STATUSINVENTORY = 1  "

            SQLCommand(conn, rs, query)

            If rs.EOF Then
                ShowMsgBox("Item not found or not an inventory item")
                DataGridPO.Select(i)
                DataGridPO.ScrollToRow(i)
                Check_Value = False
                Exit Function
            End If

        Next
        Check_Value = True
    End Function

    ''' <summary>
    ''' Returns True at the first row whose non-zero price differs from the latest non-zero purchase
    ''' price recorded for that item name before the form's date. For example, a last price of 5000
    ''' against 5500 now, or against 4500, gives True. Rows priced 0, or with no earlier purchase,
    ''' are skipped, so a list of new items gives False.
    ''' </summary>
    Public Function Check_KenaikanHarga() As Boolean
        Dim rs As New ADODB.Recordset

        Dim CurrencyManager1 As CurrencyManager = CType(Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager)
        Dim myDataView As DataView = CType(CurrencyManager1.List, DataView)
        Dim i As Integer

        Dim Nama As String
        Dim Harga As Double

        For i = 0 To CurrencyManager1.Count - 1
            Nama = IP(myDataView(i).Row(1).ToString)
            Harga = IA(myDataView(i).Row(5).ToString)

            If Harga <> 0 Then
                ' CONVERT style 20 turns TANGGAL into yyyy-mm-dd text, which is compared as a
                ' string against Format_Date's output with a strict less-than.
                query = "select TOP 1 hargabeli from PenerimaanDetail pd left join barang b on pd.barang_id = b.barang_id left join masterbarang mb on b.masterbarang_id = mb.masterbarang_id " & _
                        "left join Penerimaan p on pd.Penerimaan_ID = p.Penerimaan_ID " & _
                        "where CONVERT(VARCHAR(10),TANGGAL, 20) < '" & Format_Date(DateTimeTanggal.Value) & "' and nama = '" & Nama & "' and hargabeli <> 0 order by tanggal desc "
                SQLCommand(conn, rs, query)

                If Not rs.EOF Then
                    If IA(rs!hargabeli.Value) <> Harga Then
                        Return True
                    End If
                End If
            End If
        Next
        Return False
    End Function

    Private Sub ButtonMasuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMasuk.Click
        ' Nothing is written unless validation passes. The cell handler is rerun first, so the
        ' current row and the totals are up to date before saving.
        If Check_Value() = True Then
            Try
                Call DataGridPO_CurrentCellChanged(sender, e)
                ' The receipt number is regenerated from the date picker just before saving,
                ' because the date may have changed since the form loaded.
                TextNomorPenerimaan.Text = Generate_Nomor(conn, DateTimeTanggal.Value, "Penerimaan", "B")
                Call Save_Value()
                Call Insert_Log(conn, "Creating Purchasing", formMain.userLevel.nama, "Penerimaan", TextNomorPenerimaan.Text)
                ShowMsgBox("Purchasing is successfully saved")
                ' After a successful save, the form is cleared and a fresh number is generated for
                ' the next receipt. If any step throws, the message is shown and the entered data
                ' stays on the form.
                Call Clear_Data()
                Call Add_Combo()

                TextNomorPenerimaan.Text = Generate_Nomor(conn, DateTimeTanggal.Value, "Penerimaan", "B")
                ComboDari.Select()

            Catch ex As Exception
                ShowMsgBox("Error when saving Purchasing data. " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub Save_Value()
        Dim CurrencyManager1 As CurrencyManager
        Dim myDataView As DataView

        Dim pos As Integer
        Dim tglJam As String
        Dim tgl As String
        Dim jam As String
        Dim Supplier_ID As String
        Dim Termin_ID As String
        Dim Gudang_ID As String = GID
        Dim i As Integer
        Dim rs As New ADODB.Recordset
        Dim rs2 As New ADODB.Recordset
        Dim Barang As Barang

        ' The "G" format puts the date before the first space and the time after it. The date part
        ' goes through Format_Date, the time part is kept as written, and the two are joined again
        ' in the insert.
        tglJam = Format(DateTimeTanggal.Value, "G")
        pos = tglJam.IndexOf(" ")
        tgl = Format_Date(tglJam.Substring(0, pos))
        jam = tglJam.Substring(pos + 1)

        Supplier_ID = ""
        Termin_ID = ""

        If ComboDari.Text <> "" Then
            Supplier_ID = Set_Supplier_ID(conn, IP(ComboDari.Text))
        End If

        query = "SELECT Gudang_ID FROM Gudang WHERE Gudang = '" & IP(ComboGudang.Text) & "' "

        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            Gudang_ID = rs(0).Value
        End If

        ' The values are positional, so their order must match the Penerimaan table's columns:
        ' receipt number, date and time, PO ID list, permit number, notes.
        query = "INSERT INTO Penerimaan VALUES ('" & TextNomorPenerimaan.Text & "','" & tgl & " " & jam & "','" & _
                IP(TextNoID.Text) & "','" & IP(TextNoSuratJalan.Text) & "','" & IP(TextKeterangan.Text) & "')"

        conn.Execute(query)

        CurrencyManager1 = CType(Me.BindingContext(Me.DataGridPO.DataSource, Me.DataGridPO.DataMember), CurrencyManager)
        myDataView = CType(CurrencyManager1.List, DataView)

        Dim PO_ID As String
        Dim Nama As String
        Dim Grup As String
        Dim Qty As Double
        Dim Satuan As String
        Dim Harga As Double

        ' Each row is handled in a fixed order. The stock record for name, group and unit takes
        ' the purchase, the PO lines are booked, the detail row is inserted with that record's
        ' Barang_ID, and the last purchase price is updated.
        For i = 0 To CurrencyManager1.Count - 1
            PO_ID = IP(myDataView(i).Row(0).ToString)
            Nama = IP(myDataView(i).Row(1).ToString)
            Grup = IP(myDataView(i).Row(2).ToString)
            Qty = IA(myDataView(i).Row(3).ToString)
            Satuan = IP(myDataView(i).Row(4).ToString)
            Harga = IA(myDataView(i).Row("Harga"))

            Barang = New Barang(conn, Nama, Grup, Satuan, 0)

            Barang.AddPembelian(Qty, DateTimeTanggal.Value)

            ' The whole space-separated PO list is passed, so the quantity is booked against
            ' whichever listed PO has a matching line.
            Pengurangan_PO(TextNoID.Text, PO_ID, Nama, Grup, Satuan, Qty)

            query = "INSERT INTO PenerimaanDetail VALUES (" & Generate_DetailID(conn, "PenerimaanDetail") & ",'" & Barang.Barang_ID & "'," & Qty & ",'" & Satuan & "'," & Harga & ",'" & TextNomorPenerimaan.Text & "')"

            conn.Execute(query)

            ' A price of 0 leaves the stored last purchase price as it was.
            If Harga <> 0 Then
                query = "UPDATE MASTERBARANG SET HARGABELITERAKHIR = " & Harga & " WHERE MASTERBARANG_ID = '" & Barang.MasterBarang_ID & "' "
                conn.Execute(query)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Splits the PO list on single spaces and searches each PO for a detail line with the same
    ''' name, group and unit. The whole quantity goes to one line and is not spread across lines.
    ''' For example, with line A at 10 of 10 received and line B at 2 of 5, receiving 3 skips A and
    ''' raises B to 5.
    ''' </summary>
    Public Sub Pengurangan_PO(ByVal po_id As String, ByVal Barcode As String, ByVal Nama As String, ByVal Grup As String, ByVal Satuan As String, ByVal jumlah As Double)
        Dim rs As New ADODB.Recordset

        Dim spasi As String = " "
        Dim sList As Char() = spasi.ToCharArray
        Dim sListPO As String() = Nothing

        sListPO = po_id.Split(sList)

        Dim i As Integer
        Dim lastID As String = ""

        For i = 0 To sListPO.Length - 1
            query = "SELECT POD.* FROM PODETAIL POD, MasterBarang B WHERE POD.BarangMaster_ID = B.MasterBarang_ID AND PO_ID = '" & IP(sListPO(i)) & "' " & _
                    "AND Nama = '" & Nama & "' AND Grup = '" & Grup & "' AND Satuan = '" & Satuan & "' "
            SQLCommand(conn, rs, query)
            ' A line books on the first matching PO line that still awaits goods (a reversal on the
            ' first that has received some); when none does, the last match takes it.
            While Not rs.EOF
                lastID = rs!PODETAIL_ID.Value
                ' Exit For leaves both the While and the For, so the search stops at the first
                ' qualifying line across all listed POs. If none qualifies, lastID ends at the
                ' last match seen.
                If (jumlah > 0 And IA(rs!JUMLAH.Value) > IA(rs!JUMLAHDATANG.Value)) Or (jumlah < 0 And IA(rs!JUMLAHDATANG.Value) > 0) Then Exit For
                rs.Move(1)
            End While
        Next
        ' With no matching line in any listed PO, no PO detail is updated.
        If lastID = "" Then Exit Sub

        query = "UPDATE PODETAIL SET JUMLAHDATANG = JUMLAHDATANG + " & jumlah & " WHERE PODETAIL_ID = " & lastID
        conn.Execute(query)
    End Sub

    Private Sub ComboDariLihat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboDariLihat.TextChanged
        Dim rs As New ADODB.Recordset
        Dim formerText As String

        ' keychange is shared with ComboDari, so a Backspace, Delete or Space in either combo
        ' skips the next completion in whichever of the two changes next.
        If Not keychange Then
            keychange = True
            Exit Sub
        End If
        If ComboDariLihat.Text = "" Then Exit Sub

        formerText = ComboDariLihat.Text

        ' Completion follows ComboDari_TextChanged: an exact match is tried first, then the typed
        ' text as a prefix.
        query = "SELECT TOP 1 NAMA FROM SUPPLIER WHERE NAMA Like '" & IP(formerText) & "' AND STATUSAKTIF = 1 ORDER BY NAMA "

        SQLCommand(conn, rs, query)

        If rs.EOF Then
            query = "SELECT TOP 1 NAMA FROM SUPPLIER WHERE NAMA Like '" & IP(formerText) & "%' AND STATUSAKTIF = 1 ORDER BY NAMA "

            SQLCommand(conn, rs, query)
        End If

        If Not rs.EOF Then
            ComboDariLihat.Text = rs(0).Value
            ComboDariLihat.SelectionStart = Len(formerText)
            ComboDariLihat.SelectionLength = Len(ComboDariLihat.Text)
        End If

    End Sub

    Private Sub ComboDariLihat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboDariLihat.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then keychange = False
    End Sub

    Private Sub ButtonCariPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCariPO.Click
        Call Cari_PO()
    End Sub

    ''' <summary>
    ''' Lists the receipts of the year in ComboTahun, narrowed to one month when ComboBulan isn't
    ''' blank, newest ID first. The blank month entry added at load is what allows a whole-year
    ''' search.
    ''' </summary>
    Public Sub Cari_PO()
        DataGridPOLihat.TableStyles.Clear()
        dsdetail.Clear()
        Dim Month_Number As Integer = Month_String3(ComboBulan.Text)
        ' ComboTahun.Text is converted to Integer implicitly, so non-numeric text throws here.
        Dim Tahun As Integer = ComboTahun.Text

        query = "SELECT Penerimaan_ID AS ID, CONVERT(VARCHAR(10),TANGGAL, 103) 'Date', NoSuratJalan 'Permit Number', PO_ID 'PO ID', Keterangan Notes "
        query &= "FROM Penerimaan AS P WHERE YEAR(TANGGAL) = " & Tahun & " "

        If ComboBulan.Text <> "" Then
            query &= " AND MONTH(TANGGAL) = " & Month_Number & " "
        End If

        query &= "ORDER BY Penerimaan_ID DESC "
        Call Enable_Grid(query)
    End Sub

    Public Sub Enable_Grid(ByVal query As String)
        Dim myTableStyle1 As DataGridTableStyle
        ds.Clear()
        DataGridPOLihat.TableStyles.Clear()

        ' The review grid is filled through an SqlDataAdapter on myConn, not through the ADO
        ' connection used for the other queries.
        adap = New SqlClient.SqlDataAdapter(query, myConn)
        adap.Fill(ds, "Table_PO")

        DataGridPOLihat.DataSource = ds
        DataGridPOLihat.DataMember = "Table_PO"
        myTableStyle1 = New DataGridTableStyle
        myTableStyle1.MappingName = "Table_PO"

        ' The style has no column styles of its own, so the grid creates one per column when the
        ' style is added, and the widths below can only be set after this. The five widths follow
        ' the column order of the Cari_PO query: ID, Date, Permit Number, PO ID, Notes.
        DataGridPOLihat.TableStyles.Add(myTableStyle1)

        Set_Color_Grid(myTableStyle1)

        myTableStyle1.GridColumnStyles(0).Width = 85
        myTableStyle1.GridColumnStyles(1).Width = 70
        myTableStyle1.GridColumnStyles(2).Width = 110
        myTableStyle1.GridColumnStyles(3).Width = 200
        myTableStyle1.GridColumnStyles(4).Width = 120

    End Sub

    Private Sub DataGridPOLihat_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPOLihat.MouseWheel
        ' Wheel movement over the grid gives it focus.
        DataGridPOLihat.Select()
    End Sub

    Private Sub DataGridPOLihat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPOLihat.Click
        Dim CurrencyManager1 As CurrencyManager
        CurrencyManager1 = CType(Me.BindingContext(DataGridPOLihat.DataSource, DataGridPOLihat.DataMember), CurrencyManager)

        Dim myDataView As DataView
        myDataView = CType(CurrencyManager1.List, DataView)

        Dim PBRow As DataRow
        PBRow = myDataView(CurrencyManager1.Position).Row

        ' The receipt ID in column 0 of the current row is copied into TextNP, and then
        ' Fill_LihatGrid is called.
        TextNP.Text = PBRow(0).ToString

        Call Fill_LihatGrid()
    End Sub

    Private Sub DataGridPOLihat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPOLihat.MouseUp
        Dim p As Point = New Point(e.X, e.Y)
        Dim myHitTest As DataGrid.HitTestInfo
        myHitTest = DataGridPOLihat.HitTest(p)

        ' Only a mouse-up on a cell counts. The current cell and the selection are moved to the
        ' hit row first, so the Click handler reads that row through Position.
        If myHitTest.Type = DataGrid.HitTestType.Cell Then
            DataGridPOLihat.CurrentCell = New DataGridCell(myHitTest.Row, myHitTest.Column)
            DataGridPOLihat.Select(myHitTest.Row)
            Call DataGridPOLihat_Click(sender, e)
        End If
    End Sub

    Private Sub DataGridPODetail_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPODetail.MouseWheel
        DataGridPODetail.Select()
    End Sub

End Class
