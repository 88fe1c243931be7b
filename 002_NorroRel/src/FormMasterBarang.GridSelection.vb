' Keeps two DataGrids on the item form, DataGridStok and DataGridGrup, tied to the edit controls
' beside them. A mouse-up on a cell moves the grid's current cell and selects its row, and this
' sets the CurrencyManager position that the double-click handlers read. A double-click on
' DataGridStok first runs Clear_Set, then copies the picked row's columns into paired controls. It
' then looks up one name and one list in the database through the shared conn and query. A
' double-click on DataGridGrup fills the group controls, looks up a printer name and paints a
' colour swatch. The two TextChanged handlers add digit grouping to whole numbers as they are
' typed.
Partial Public Class FormMasterBarang
    Inherits System.Windows.Forms.Form

    Private Sub DataGridGrup_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridGrup.MouseWheel
        ' Giving the grid focus lets the wheel scroll it even when the pointer is only hovering
        ' over it.
        DataGridGrup.Select()
    End Sub
    Private Sub DataGridStok_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridStok.MouseUp
        Dim thisHitTestInfo As DataGrid.HitTestInfo
        Dim objPoint As New System.Drawing.Point(e.X, e.Y)
        ' HitTest turns the click point into a grid region, so clicks on headers or empty space
        ' are ignored.
        thisHitTestInfo = DataGridStok.HitTest(objPoint)
        With thisHitTestInfo
            If .Type = DataGrid.HitTestType.Cell Then
                ' Setting CurrentCell moves the binding position to this row, and the DoubleClick
                ' handler depends on that.
                DataGridStok.CurrentCell = New DataGridCell(.Row, .Column)
                DataGridStok.Select(.Row)
            End If
        End With
    End Sub
    Private Sub DataGridGrup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridGrup.MouseUp
        Dim thisHitTestInfo As DataGrid.HitTestInfo
        Dim objPoint As New System.Drawing.Point(e.X, e.Y)
        ' Same steps as DataGridStok_MouseUp, so the group double-click reads the clicked row.
        thisHitTestInfo = DataGridGrup.HitTest(objPoint)
        With thisHitTestInfo
            If .Type = DataGrid.HitTestType.Cell Then
                DataGridGrup.CurrentCell = New DataGridCell(.Row, .Column)
                DataGridGrup.Select(.Row)
            End If
        End With
    End Sub
    Private Sub DataGridStok_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridStok.DoubleClick
        ' Clearing first means no field keeps a value from an earlier row, and it also restores
        ' the buttons before they are swapped below.
        Clear_Set()

        Dim cm As CurrencyManager
        cm = CType(Me.BindingContext(DataGridStok.DataSource, DataGridStok.DataMember), CurrencyManager)

        Dim dr As DataRow
        Dim drv As DataView = CType(cm.List, DataView)
        ' The current position is the row picked in DataGridStok_MouseUp. An empty view leaves
        ' Position at -1, and there is no row to read.
        If cm.Position = -1 Then Exit Sub
        dr = drv.Item(cm.Position).Row

        ' Each column goes into two controls. Both start equal, and Clear_Set blanks both.
        TextSetNama.Text = IP(dr.Item(0).ToString)
        TextNamaAsal.Text = IP(dr.Item(0).ToString)

        TextSetNamaLain.Text = IP(dr.Item(1).ToString)
        TextSetNamaLainAsal.Text = IP(dr.Item(1).ToString)

        ComboSetGrup.Text = IP(dr.Item(2).ToString)
        TextGrupAsal.Text = IP(dr.Item(2).ToString)

        ComboSetSubGrup.Text = IP(dr.Item(3).ToString)
        TextSubGrupAsal.Text = IP(dr.Item(3).ToString)

        TextBarCode.Text = IP(dr.Item(4).ToString)
        TextBarCodeAsal.Text = IP(dr.Item(4).ToString)

        ComboUnit.Text = IP(dr.Item(5).ToString)
        TextUnitAsal.Text = IP(dr.Item(5).ToString)

        TextMinStok.Text = IA(dr.Item(6).ToString)
        TextMinStokAsal.Text = IA(dr.Item(6).ToString)

        TextMaxStok.Text = IA(dr.Item(7).ToString)
        TextMaxStokAsal.Text = IA(dr.Item(7).ToString)

        ' Columns 8 and 24 are passed through Angka before display, unlike the other numeric
        ' columns.
        TextPrice.Text = Angka(IA(dr.Item(8).ToString))
        TextPriceAsal.Text = Angka(IA(dr.Item(8).ToString))

        TextTransaksiPoint.Text = IA(dr.Item(9).ToString)
        TextTransaksiPointAsal.Text = IA(dr.Item(9).ToString)

        TextToleranceSupplier.Text = IA(dr.Item(10).ToString)
        TextToleranceSupplierAsal.Text = IA(dr.Item(10).ToString)

        TextWarna.Text = IP(dr.Item(11).ToString)
        TextWarnaAsal.Text = IP(dr.Item(11).ToString)

        TextItem.Text = IP(dr.Item(12).ToString)
        TextItemAsal.Text = IP(dr.Item(12).ToString)

        ' CheckState takes the integer directly, so 0, 1 and 2 map to Unchecked, Checked and
        ' Indeterminate.
        CBPaket.CheckState = CInt(dr.Item(13))
        CBAktif.Checked = CBool(dr.Item(14))
        CBInventory.Checked = CBool(dr.Item(15))
        CBOpen.Checked = CBool(dr.Item(16))
        CBResep.Checked = CBool(dr.Item(17))
        CBJual.Checked = CBool(dr.Item(18))
        CBOutOfOrder.Checked = CBool(dr.Item(19))
        TextMBID.Text = CStr(dr.Item(20))

        CBCheck.CheckState = CInt(dr.Item(23))

        TextCapital.Text = Angka(IA(dr.Item(24).ToString))
        TextCapitalAwal.Text = Angka(IA(dr.Item(24).ToString))

        Dim rs As ADODB.Recordset
        Dim rs2 As ADODB.Recordset
        rs = New ADODB.Recordset
        rs2 = New ADODB.Recordset

        ' Column 12, copied into TextItemAsal above, is used as a MasterBarang_ID. The matching
        ' Nama goes into ComboItem, and when nothing matches ComboItem keeps the blank set by
        ' Clear_Set.
        query = "SELECT Nama FROM MasterBarang WHERE MasterBarang_ID = '" & IP(TextItemAsal.Text) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            ComboItem.Text = rs.Fields(0).Value
        End If

        ' Runs after TextMBID and the other fields are filled, so the conversion grid is loaded
        ' for the row shown.
        Call Fill_DataGridConversiBarang()

        ' Switches the form from adding to setting an existing item. Clear_Set switches it back.
        ButtonTambah.Visible = False
        ButtonSet.Visible = True
    End Sub

    Private Sub DataGridGrup_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridGrup.DoubleClick
        Try
            Dim cm As CurrencyManager
            cm = CType(Me.BindingContext(DataGridGrup.DataSource, DataGridGrup.DataMember), CurrencyManager)

            Dim drv As DataView = CType(cm.List, DataView)

            Dim rs As New ADODB.Recordset
            Dim dr As DataRow
            ' Any exception in this block, such as reading a row from an empty view, lands in the
            ' Catch below.
            dr = drv.Item(cm.Position).Row

            TextGrupIn.Text = IP(dr.Item(0).ToString)
            Text1.Text = IP(dr.Item(0).ToString)

            TextWarnaIn.Text = IP(dr.Item(1).ToString)
            Text2.Text = IP(dr.Item(1).ToString)

            ' Column 2 is a numeric printer ID. When no printer matches, both printer controls are
            ' blanked rather than left with an old value.
            query = "SELECT PRINTERNAME FROM PRINTERNAME WHERE PRINTERNAME_ID = " & IA(dr.Item(2).ToString) & " "
            SQLCommand(conn, rs, query)

            If rs.EOF = False Then
                ComboPrinterName.Text = IP(rs.Fields(0).Value)
                TextPrinterName.Text = IP(rs.Fields(0).Value)
            Else
                ComboPrinterName.Text = ""
                TextPrinterName.Text = ""
            End If

            Dim colorText As String = TextWarnaIn.Text
            ' The colour text must hold three integers separated by ";". For example "255;128;0"
            ' gives Color.FromArgb(255, 128, 0). Fewer parts, non-numbers or values outside 0–255
            ' throw and end in the message below.
            Dim colorParts() As String = colorText.Split(";")
            Dim r, g, b As Integer
            r = CInt(colorParts(0))
            g = CInt(colorParts(1))
            b = CInt(colorParts(2))
            TextColorIn.BackColor = Color.FromArgb(r, g, b)

            ' Only reached when the whole row loaded, so the buttons switch to setting mode only
            ' on success.
            ButtonTambahGrup.Visible = False
            ButtonSetGrup.Visible = True

        Catch ex As Exception
            ShowMsgBox("Group data cannot be empty")
        End Try
    End Sub

    Private Sub Clear_Set()
        TextSetNama.Text = ""
        TextNamaAsal.Text = ""
        TextSetNamaLain.Text = ""
        TextSetNamaLainAsal.Text = ""
        ComboSetGrup.Text = ""
        TextGrupAsal.Text = ""
        TextGrupIn.Text = ""
        Text1.Text = ""
        ComboSetSubGrup.Text = ""
        TextSubGrupAsal.Text = ""
        TextBarCode.Text = ""
        TextBarCodeAsal.Text = ""
        ' Resets to the form's default values rather than empty ones: unit "PCS", active checked
        ' and quantity 1.
        ComboUnit.Text = "PCS"
        TextUnitAsal.Text = ""
        TextMinStok.Text = ""
        TextMinStokAsal.Text = ""
        TextMaxStok.Text = ""
        TextMaxStokAsal.Text = ""
        TextPrice.Text = ""
        TextPriceAsal.Text = ""
        TextTransaksiPoint.Text = ""
        TextTransaksiPointAsal.Text = ""
        TextToleranceSupplier.Text = ""
        TextToleranceSupplierAsal.Text = ""
        TextMBID.Text = ""
        TextWarnaAsal.Text = ""
        Text2.Text = ""
        CBPaket.Checked = False
        CBAktif.Checked = True
        CBInventory.Checked = False
        CBOpen.Checked = False
        CBResep.Checked = False
        CBJual.Checked = False
        CBOutOfOrder.Checked = False
        ComboItem.Text = ""
        TextItem.Text = ""
        TextMBID.Text = ""
        TextItemAsal.Text = ""
        TextCapital.Text = ""
        TextCapitalAwal.Text = ""

        ButtonTambah.Visible = True
        ButtonSet.Visible = False
        ' Resets both sets of add/set buttons, so the item and group editors both return to adding
        ' mode.
        ButtonTambahGrup.Visible = True
        ButtonSetGrup.Visible = False

        PanelOpenItem.Visible = False

        TextJumlah.Text = 1

        ComboPrinterName.Text = ""
        TextPrinterName.Text = ""
    End Sub

    Private Sub TextPrice_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextPrice.TextChanged
        ' The text is formatted only when it is a whole number. Input that already contains "." is
        ' left alone so decimals can still be typed.
        If IsNumeric(TextPrice.Text) And TextPrice.Text <> "" Then

            Dim decimalPlaces As Double = TextPrice.Text.IndexOf(".")
            If decimalPlaces < 0 Then
                ' For example, 1234 becomes 1,234 where the comma is the group separator. The new
                ' text raises this event again, but the grouped text still has no "." and formats
                ' to the same string.
                TextPrice.Text = FormatNumber(TextPrice.Text, NumDigitsAfterDecimal:=0, GroupDigits:=TriState.True) 'add comma 
                ' Replacing Text resets the caret, so it is moved back to the end and typing can
                ' continue.
                TextPrice.SelectionStart = Len(TextPrice.Text)
            End If

        End If
    End Sub
    Private Sub TextCapital_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextCapital.TextChanged
        ' Works the same way as TextPrice_TextChanged, applied to TextCapital.
        If IsNumeric(TextCapital.Text) And TextCapital.Text <> "" Then

            Dim decimalPlaces As Double = TextCapital.Text.IndexOf(".")
            If decimalPlaces < 0 Then
                TextCapital.Text = FormatNumber(TextCapital.Text, NumDigitsAfterDecimal:=0, GroupDigits:=TriState.True) 'add comma 
                TextCapital.SelectionStart = Len(TextCapital.Text)
            End If

        End If
    End Sub

End Class
