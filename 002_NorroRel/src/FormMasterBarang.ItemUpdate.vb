Imports System.Math
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FormMasterBarang
    Inherits System.Windows.Forms.Form

    Private Sub ButtonSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSet.Click
        Dim rs2 As New ADODB.Recordset
        Dim grup As CurrencyManager
        Dim tmp As Integer


        ' Every check from here to the open-item lookup runs before any database write. Any failed
        ' check shows a message and leaves every table untouched.
        If TextSetNama.Text = "" Then
            ShowMsgBox("Name cannot be empty")
            Exit Sub
        End If

        If ComboSetGrup.Text = "" Then
            ShowMsgBox("Group cannot be empty")
            Exit Sub
        End If

        ' This is the first of six numeric checks: minimum and maximum stock, selling price,
        ' capital price, re-transaction point and supplier tolerance. The text is passed through
        ' IA before IsNumeric tests it.
        If Not (IsNumeric(IA(TextMinStok.Text))) Then
            ShowMsgBox("Minimum stock must be a number")
            Exit Sub
        End If

        If Not (IsNumeric(IA(TextMaxStok.Text))) Then
            ShowMsgBox("Maximum stock must be a number")
            Exit Sub
        End If

        If Not (IsNumeric(IA(TextPrice.Text))) Then
            ShowMsgBox("Selling Price must be a number")
            Exit Sub
        End If

        If Not (IsNumeric(IA(TextCapital.Text))) Then
            ShowMsgBox("Capital Price must be a number")
            Exit Sub
        End If

        If Not (IsNumeric(IA(TextTransaksiPoint.Text))) Then
            ShowMsgBox("Re transaction point must be a number")
            Exit Sub
        End If

        If Not (IsNumeric(IA(TextToleranceSupplier.Text))) Then
            ShowMsgBox("Tolerance supplier must be a number")
            Exit Sub
        End If

        ' An empty item box forces the open-item checkbox off. This means the branch at the DELETE
        ' below can still remove an existing OPENITEM link when the text fields are filled.
        If ComboItem.Text = "" Then
            CBOpen.CheckState = CheckState.Unchecked
        Else
            ' The chosen parent item must exist by name with StatusOpenItem = 0. If no such row
            ' exists, focus returns to the item box and the update is abandoned.
            query = "select masterbarang_id from masterbarang where nama = '" & IP(ComboItem.Text) & "' " & _
                "and statusopenitem = 0 "
            SQLCommand(conn, rs1, query)
            If rs1.EOF Then
                ShowMsgBox("Item can not be found or can not open item either")
                ComboItem.Select()
                Exit Sub
            End If
        End If


        If ComboItem.Text = "" And CBOpen.CheckState = CheckState.Checked Then
            CBOpen.CheckState = CheckState.Unchecked
        ElseIf CBOpen.CheckState = CheckState.Checked And IP(TextMBID.Text) <> "" And IP(TextItemAsal.Text) <> "" And IP(TextItem.Text) <> "" Then
            ' Both an original parent (TextItemAsal) and a new one are known, so the existing link
            ' row is repointed to the new parent and quantity. It is found by the old parent and
            ' TextMBID.
            query = "UPDATE OPENITEM SET IndukBarang_ID = '" & IP(TextItem.Text) & "', Jumlah = " & IA(TextJumlah.Text) & ", " & _
                    "StatusKategoriSama = 1 WHERE IndukBarang_ID = '" & IP(TextItemAsal.Text) & "' " & _
                    "AND MasterBarang_ID = '" & IP(TextMBID.Text) & "' "
            conn.Execute(query)

        ElseIf CBOpen.CheckState = CheckState.Checked And IP(TextItemAsal.Text) = "" And IP(TextItem.Text) <> "" And IP(TextMBID.Text) <> "" Then
            ' There is no original parent, so a new link row is inserted. It takes the item id,
            ' the parent, the quantity and 1 in the fourth column.
            query = "INSERT INTO OpenItem VALUES('" & IP(TextMBID.Text) & "','" & IP(TextItem.Text) & "'," & IA(TextJumlah.Text) & ",1) "
            conn.Execute(query)

        ElseIf CBOpen.CheckState = CheckState.Unchecked And IP(TextItem.Text) <> "" And IP(TextItemAsal.Text) <> "" And IP(TextMBID.Text) <> "" Then
            ' Unchecking open-item removes the link identified by the original parent and the item
            ' id.
            query = "DELETE FROM OPENITEM WHERE IndukBarang_ID = '" & IP(TextItemAsal.Text) & "' " & _
                    "AND MasterBarang_ID = '" & IP(TextMBID.Text) & "' "
            conn.Execute(query)

        End If

        Dim tipe As String = IP(ComboUnit.Text)

        ' An empty unit box falls back to "PCS", so Satuan is never stored blank from this form.
        If tipe <> "" Then
            tipe = IP(ComboUnit.Text)
        Else
            tipe = "PCS"
        End If

        query = "UPDATE masterbarang SET Nama = '" & IP(TextSetNama.Text) & "', " & _
        "NamaLain = '" & IP(TextSetNamaLain.Text) & "', " & _
        "Grup = '" & IP(ComboSetGrup.Text) & "', " & _
        "SubGrup = '" & IP(ComboSetSubGrup.Text) & "', " & _
        "Barcode = '" & IP(TextBarCode.Text) & "', " & _
        "Satuan = '" & tipe & "', " & _
        "MinimumStok = " & IA(TextMinStok.Text) & ", " & _
        "MaksimumStok = " & IA(TextMaxStok.Text) & ", " & _
        "HargaJual = " & IA(TextPrice.Text) & ", " & _
        "HargaBeliTerakhir = " & IA(TextCapital.Text) & ", " & _
        "ReTransaksiPoint = " & IA(TextTransaksiPoint.Text) & ", " & _
        "ToleranceSupplier = " & IA(TextToleranceSupplier.Text) & ", " & _
        "Warna = '" & IP(TextWarna.Text) & "', " & _
        "StatusPaket = " & IA(CBPaket.CheckState) & ", " & _
        "StatusAktif = " & IA(CBAktif.CheckState) & ", " & _
        "StatusInventory = " & IA(CBInventory.CheckState) & ", " & _
        "StatusOpenItem = " & IA(CBOpen.CheckState) & ", " & _
        "StatusResep = " & IA(CBResep.CheckState) & ", " & _
        "StatusJual = " & IA(CBJual.CheckState) & ", " & _
        "StatusOutOfOrder = " & IA(CBOutOfOrder.CheckState) & ", " & _
        "StatusPosisiStok = " & IA(CBCheck.CheckState) & " " & _
        "WHERE Nama = '" & IP(TextNamaAsal.Text) & "' " & _
        "AND NamaLain = '" & IP(TextSetNamaLainAsal.Text) & "' " & _
        "AND Grup = '" & IP(TextGrupAsal.Text) & "' " & _
        "AND SubGrup = '" & IP(TextSubGrupAsal.Text) & "' " & _
        "AND Barcode = '" & IP(TextBarCodeAsal.Text) & "' " & _
        "AND Satuan = '" & IP(TextUnitAsal.Text) & "' " & _
        "AND MinimumStok = " & IA(TextMinStokAsal.Text) & " " & _
        "AND MaksimumStok = " & IA(TextMaxStokAsal.Text) & " " & _
        "AND HargaJual = " & IA(TextPriceAsal.Text) & " " & _
        "AND HargaBeliTerakhir = " & IA(TextCapitalAwal.Text) & " " & _
        "AND ReTransaksiPoint = " & IA(TextTransaksiPointAsal.Text) & " " & _
        "AND ToleranceSupplier = " & IA(TextToleranceSupplierAsal.Text) & " " & _
        "AND Warna = '" & IP(TextWarnaAsal.Text) & "' "



        conn.Execute(query)

        ' Same group with a new colour recolours the GRUP row and every item of that group that
        ' had the old colour. For example, Drinks/Red to Blue turns all Red items in Drinks Blue.
        If IP(ComboSetGrup.Text) = IP(TextGrupAsal.Text) And IP(TextWarna.Text) <> IP(TextWarnaAsal.Text) Then
            query = "UPDATE GRUP SET Warna = '" & IP(TextWarna.Text) & "' " & _
                    "WHERE Grup = '" & IP(TextGrupAsal.Text) & "' " & _
                    "AND Warna = '" & IP(TextWarnaAsal.Text) & "' "
            conn.Execute(query)

            query = "UPDATE MASTERBARANG SET Warna = '" & IP(TextWarna.Text) & "' " & _
                    "WHERE Grup = '" & IP(TextGrupAsal.Text) & "' " & _
                    "AND Warna = '" & IP(TextWarnaAsal.Text) & "' "
            conn.Execute(query)

        ElseIf IP(ComboSetGrup.Text) <> IP(TextGrupAsal.Text) And IP(TextWarna.Text) = IP(TextWarnaAsal.Text) Then
            query = "select * from GRUP where Grup = '" & IP(ComboSetGrup.Text) & "' "
            SQLCommand(conn, rs1, query)
            If Not rs1.EOF Then
                query = "UPDATE GRUP SET Warna = '" & IP(TextWarna.Text) & "' " & _
                        "WHERE Grup = '" & IP(ComboSetGrup.Text) & "' "
                conn.Execute(query)

                query = "UPDATE MASTERBARANG SET Warna = '" & IP(TextWarna.Text) & "' " & _
                        "WHERE Grup = '" & IP(ComboSetGrup.Text) & "' "
                conn.Execute(query)

            Else

                query = "UPDATE GRUP SET Grup = '" & IP(ComboSetGrup.Text) & "' " & _
                    "WHERE Grup = '" & IP(TextGrupAsal.Text) & "' " & _
                    "AND Warna = '" & IP(TextWarnaAsal.Text) & "' "
                conn.Execute(query)

                query = "UPDATE MASTERBARANG SET Grup = '" & IP(ComboSetGrup.Text) & "' " & _
                    "WHERE Grup = '" & IP(TextGrupAsal.Text) & "' " & _
                    "AND Warna = '" & IP(TextWarnaAsal.Text) & "' "
                conn.Execute(query)
            End If


        ElseIf IP(ComboSetGrup.Text) <> IP(TextGrupAsal.Text) And IP(TextWarna.Text) <> IP(TextWarnaAsal.Text) Then
            ' Both group and colour changed, so a GRUP row is added only when that exact name and
            ' colour pair is absent. The third column is stored as an empty string. When neither
            ' value changed, no group table work is done.
            query = "select * from GRUP where Grup = '" & IP(ComboSetGrup.Text) & "' " & _
                        " AND Warna = '" & IP(TextWarna.Text) & "'  "
            SQLCommand(conn, rs1, query)

            If rs1.EOF Then
                query = "INSERT INTO GRUP VALUES('" & IP(ComboSetGrup.Text) & "','" & IP(TextWarna.Text) & "','') "
                conn.Execute(query)
            End If


        End If
        ' Items whose SubGrup equals the item's old name are relabelled with the new name. This
        ' keeps them attached after a rename.
        query = "UPDATE MASTERBARANG SET SUBGRUP = '" & IP(TextSetNama.Text) & "' " & _
                  "WHERE SUBGRUP = '" & IP(TextNamaAsal.Text) & "' "
        conn.Execute(query)
        Update_DataConversiBarang()
        ' The grid's current position is read from the binding manager before Fill_DataGridStok
        ' rebinds it. ScrollToRow then returns the user to the same row index.
        grup = BindingContext(DataGridStok.DataSource, DataGridStok.DataMember)
        tmp = grup.Position
        Fill_DataGridStok()
        DataGridStok.ScrollToRow(tmp)
        ' The edit boxes are cleared, and the combos and conversion grid are rebuilt, so the next
        ' edit starts from fresh *Asal values.
        Clear_Set()
        Add_Combo()
        Fill_DataGridConversiBarang()

        ShowMsgBox("Data is updated")
        ' The colour button is reset to black so it no longer shows the colour of the item just
        ' saved.
        ButtonWarna.BackColor = Color.Black
    End Sub


End Class
