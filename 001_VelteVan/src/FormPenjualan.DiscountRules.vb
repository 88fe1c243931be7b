' Applies a discount program to the open order shown in the form, and handles a few payment-panel
' controls. Set_Discount records the program on the transaction and zeroes the discount of every
' unfinished detail line and its package sub-lines. It then walks the lines again, writes each
' discount from the ProgramDiscountDetail rules, and finally reloads the order grid through
' Fill_OrderDetail. Rules are tried in a fixed order for each line, and because later matches
' overwrite the same row, the last matching rule wins. The button and text handlers only toggle
' panels, default the payment method and format the typed payment amount.
Imports ADODB

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    'up 1.2
    Private Sub Set_Discount(ByVal pid As String)
        ' An empty pid clears the program: the transaction gets an empty id, unfinished lines are
        ' reset to zero, and no rule is looked up, so they stay at zero. rs walks the detail
        ' lines, rs2 is reused for every rule or cost lookup, rs3 walks package sub-lines and rs4
        ' holds a unit conversion factor.
        Dim rs As New ADODB.Recordset
        Dim rs2 As New ADODB.Recordset
        Dim rs3 As New ADODB.Recordset
        Dim rs4 As New ADODB.Recordset
        Dim sName As String
        Dim iDiscount As Double
        Dim bPackageItemSpecial As Boolean
        Dim sPackageItemSpecialUnit As String
        ' Quotes are doubled because ids and names are pasted into SQL text literals.
        Dim sIDC As String = Replace(TextIDC.Text, "'", "''")

        pid = Replace(pid, "'", "''")

        query = "update transaksi set programdiscount_id = '" & pid & "' where transaksi_id = '" & sIDC & "' "
        ExecuteQuery(conn, query)

        ' Only unfinished lines (statusselesai = 0) are reset. Finished lines keep whatever
        ' discount they already have, and the rule pass below also leaves them alone.
        query = "select transaksidetail_id from transaksidetail where transaksi_id = '" & sIDC & "' and statusselesai = 0 "
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            ' Both the line and its package sub-lines are zeroed, so a rule that no longer matches
            ' leaves no old discount behind.
            query = "update transaksidetail set diskon = 0 where transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' "
            ExecuteQuery(conn, query)
            query = "update transaksipaketdetail set diskon = 0 where transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' "
            ExecuteQuery(conn, query)
            rs.Move(1)
        End While

        ' This second pass reads every line of the transaction. The joins supply the price, item
        ' name and group that the rules match on.
        query = "select statusselesai, transaksidetail_id, harga, nama, grup from transaksidetail " & _
            "left join barang on transaksidetail.barang_id = barang.barang_id " & _
            "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
            "where transaksi_id = '" & sIDC & "' "
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            iDiscount = 0 'up 30
            sName = IP(rs.Fields("Nama").Value) 'up 30
            bPackageItemSpecial = False 'up 30
            sPackageItemSpecialUnit = "" 'up 30
            ' A name such as 'Soap *BOX' marks a line sold in another unit: sName becomes 'Soap'
            ' for the rule and cost lookups, and the text after ' *' ('BOX') is kept as the unit
            ' for the conversion lookup. IndexOf > 0 requires the marker to come after at least
            ' one character.
            If IP(rs.Fields("Nama").Value).ToString.IndexOf(" *") > 0 Then 'up 30
                sName = sName.Substring(0, sName.IndexOf(" *")) 'up 30
                sPackageItemSpecialUnit = IP(rs.Fields("Nama").Value).ToString.Substring(IP(rs.Fields("Nama").Value).ToString.IndexOf(" *") + 2) 'up 30
                bPackageItemSpecial = True 'up 30
            End If 'up 30
            sName = Replace(sName, "'", "''")
            sPackageItemSpecialUnit = Replace(sPackageItemSpecialUnit, "'", "''")

            ' Rules run only for unfinished lines and only when a program is given.
            If IA(rs.Fields("statusselesai").Value) = 0 AndAlso Not pid = "" Then 'up 30
                ' Exclusions come first. A 'Not Name' row whose deskripsi equals the name, or is
                ' the literal '%', forces the discount to 0 and no other rule is tried. This is an
                ' equality test, so a '%' row matches every item.
                query = "select Diskon from ProgramDiscountDetail where tipe = 'Not Name' and (deskripsi = '" & sName & "' or deskripsi = '%') and ProgramDiscount_ID = '" & pid & "' " 'up 30
                SQLCommand(conn, rs2, query) 'biasa 10
                If Not rs2.EOF Then
                    query = "update transaksidetail set diskon = 0 where transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' "
                    ExecuteQuery(conn, query)
                Else
                    ' The same exclusion is checked by the item's group. Appending "" turns a null
                    ' group into an empty string before escaping.
                    query = "select Diskon from ProgramDiscountDetail where tipe = 'Not Category' and (deskripsi = '" & Replace(rs.Fields("grup").Value & "", "'", "''") & "' or deskripsi = '%') " & _
                        "and ProgramDiscount_ID = '" & pid & "' "
                    SQLCommand(conn, rs2, query) 'biasa 10
                    If Not rs2.EOF Then
                        query = "update transaksidetail set diskon = 0 where transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' "
                        ExecuteQuery(conn, query)
                    Else
                        ' From here, every matching rule writes to the same row in turn: Name,
                        ' Category, Name Capital, Category Capital. A later match therefore
                        ' overrides an earlier one; for example, Name 5 and Category 10 leave 10.
                        query = "select Diskon from ProgramDiscountDetail where tipe = 'Name' and (deskripsi = '" & sName & "' or deskripsi = '%') and ProgramDiscount_ID = '" & pid & "' " 'up 30
                        SQLCommand(conn, rs2, query) 'up 30
                        If Not rs2.EOF Then
                            iDiscount = IA(rs2.Fields("diskon").Value)
                            query = "update transaksidetail set diskon = " & iDiscount & " " & _
                                "where transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' "
                            ExecuteQuery(conn, query)
                        End If
                        query = "select Diskon from ProgramDiscountDetail where tipe = 'Category' and (deskripsi = '" & Replace(rs.Fields("grup").Value & "", "'", "''") & "' or deskripsi = '%') " & _
                            "and ProgramDiscount_ID = '" & pid & "' " 'up 30
                        SQLCommand(conn, rs2, query) 'up 30
                        If Not rs2.EOF Then
                            iDiscount = IA(rs2.Fields("diskon").Value)
                            query = "update transaksidetail set diskon = " & iDiscount & " " & _
                                "where transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' "
                            ExecuteQuery(conn, query)
                        End If

                        'up 21
                        query = "select Diskon from ProgramDiscountDetail where tipe = 'Name Capital' and (deskripsi = '" & sName & "' or deskripsi = '%') and ProgramDiscount_ID = '" & pid & "' " 'up 30
                        SQLCommand(conn, rs2, query)
                        If Not rs2.EOF Then
                            ' Capital rules ignore the rule's Diskon and instead set a discount
                            ' that brings the price down to the last purchase cost. Example: harga
                            ' 10000 and cost 7500 give (10000 - 7500) / 10000 * 100 = 25. A cost
                            ' of 0 or less leaves the row as it was.
                            query = "select HargaBeliTerakhir from MasterBarang where nama = '" & sName & "' "
                            SQLCommand(conn, rs2, query)
                            If IA(rs2.Fields("HargaBeliTerakhir").Value) > 0 Then
                                If bPackageItemSpecial = True Then 'up 30
                                    ' For a unit line, the base cost is scaled by jumlah2 /
                                    ' jumlah1 from the conversion row whose unit1 is the marker
                                    ' unit. With cost 2000, a factor of 12 and harga 30000, the
                                    ' discount is (30000 - 24000) / 30000 * 100 = 20.
                                    query = "select (c.jumlah2 / c.jumlah1) from masterbarang " & _
                                        "left join conversibarang c on masterbarang.masterbarang_id = c.masterbarang_id and unit1 = '" & sPackageItemSpecialUnit & "' " & _
                                        "where nama = '" & sName & "' " 'up 30
                                    SQLCommand(conn, rs4, query) 'up 30
                                    iDiscount = (IA(rs.Fields("harga").Value) - (IA(rs2.Fields("HargaBeliTerakhir").Value) * IA(rs4.Fields(0).Value))) / IA(rs.Fields("harga").Value) * 100 'up 30
                                Else 'up 30
                                    iDiscount = (IA(rs.Fields("harga").Value) - IA(rs2.Fields("HargaBeliTerakhir").Value)) / IA(rs.Fields("harga").Value) * 100
                                End If 'up 30

                                ' When no conversion row exists, the left join yields null and the
                                ' update is skipped. OrElse keeps rs4 from being read for ordinary
                                ' lines.
                                If Not bPackageItemSpecial OrElse Not IsDBNull(rs4.Fields(0).Value) Then
                                    ' Invariant culture keeps a decimal point in the number
                                    ' written into the SQL.
                                    query = "update transaksidetail set diskon = " & iDiscount.ToString(System.Globalization.CultureInfo.InvariantCulture) & " " & _
                                        "where transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' "
                                    ExecuteQuery(conn, query)
                                End If
                            End If
                        End If

                        ' Category Capital is tried after Name Capital, so when both match, its
                        ' result is the one that stays on the row.
                        query = "select Diskon from ProgramDiscountDetail where tipe = 'Category Capital' and (deskripsi = '" & Replace(rs.Fields("grup").Value & "", "'", "''") & "' or deskripsi = '%') " & _
                            "and ProgramDiscount_ID = '" & pid & "' "
                        SQLCommand(conn, rs2, query)
                        If Not rs2.EOF Then
                            ' As for Name Capital, a unit line takes its base item's cost times
                            ' the unit's conversion.
                            query = "select HargaBeliTerakhir from MasterBarang where nama = '" & sName & "' "
                            SQLCommand(conn, rs2, query)
                            If IA(rs2.Fields("HargaBeliTerakhir").Value) > 0 Then
                                If bPackageItemSpecial = True Then
                                    query = "select (c.jumlah2 / c.jumlah1) from masterbarang " & _
                                        "left join conversibarang c on masterbarang.masterbarang_id = c.masterbarang_id and unit1 = '" & sPackageItemSpecialUnit & "' " & _
                                        "where nama = '" & sName & "' "
                                    SQLCommand(conn, rs4, query)
                                    iDiscount = (IA(rs.Fields("harga").Value) - (IA(rs2.Fields("HargaBeliTerakhir").Value) * IA(rs4.Fields(0).Value))) / IA(rs.Fields("harga").Value) * 100
                                Else
                                    iDiscount = (IA(rs.Fields("harga").Value) - IA(rs2.Fields("HargaBeliTerakhir").Value)) / IA(rs.Fields("harga").Value) * 100
                                End If
                                If Not bPackageItemSpecial OrElse Not IsDBNull(rs4.Fields(0).Value) Then
                                    query = "update transaksidetail set diskon = " & iDiscount.ToString(System.Globalization.CultureInfo.InvariantCulture) & " " & _
                                        "where transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' "
                                    ExecuteQuery(conn, query)
                                End If
                            End If
                        End If
                    End If
                End If

                ' Package sub-lines of this detail line get the same rule order, matched on each
                ' sub-item's own name and group. No unit-marker handling applies to them.
                query = "select transaksipaketdetail.jumlah * (harga * (1 - (diskon/100))) as tot, transaksipaketdetail_id, harga, nama, grup from transaksipaketdetail " & _
                    "left join barang on transaksipaketdetail.barang_id = barang.barang_id " & _
                    "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                    "where transaksi_id = '" & sIDC & "' " & _
                    "and transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' "
                SQLCommand(conn, rs3, query)
                While Not rs3.EOF
                    ' The discount is reset for each sub-line so a value from the previous
                    ' sub-line is not carried over.
                    iDiscount = 0

                    If Not pid = "" Then
                        query = "select Diskon from ProgramDiscountDetail where tipe = 'Not Name' and (deskripsi = '" & Replace(rs3.Fields("nama").Value & "", "'", "''") & "' or deskripsi = '%') " & _
                            "and ProgramDiscount_ID = '" & pid & "' "
                        SQLCommand(conn, rs2, query)
                        ' A 'Not Name' or 'Not Category' match zeroes only this sub-line; its
                        ' siblings are still evaluated.
                        If Not rs2.EOF Then
                            query = "update transaksipaketdetail set diskon = 0 where transaksipaketdetail_id = '" & rs3.Fields("transaksipaketdetail_id").Value & "' "
                            ExecuteQuery(conn, query)
                        Else
                            query = "select Diskon from ProgramDiscountDetail where tipe = 'Not Category' and (deskripsi = '" & Replace(rs3.Fields("grup").Value & "", "'", "''") & "' or deskripsi = '%') " & _
                                "and ProgramDiscount_ID = '" & pid & "' "
                            SQLCommand(conn, rs2, query)
                            If Not rs2.EOF Then
                                query = "update transaksipaketdetail set diskon = 0 where transaksipaketdetail_id = '" & rs3.Fields("transaksipaketdetail_id").Value & "' "
                                ExecuteQuery(conn, query)
                            Else
                                query = "select Diskon from ProgramDiscountDetail where tipe = 'Name' and (deskripsi = '" & Replace(rs3.Fields("nama").Value & "", "'", "''") & "' or deskripsi = '%') " & _
                                    "and ProgramDiscount_ID = '" & pid & "' "
                                SQLCommand(conn, rs2, query)
                                If Not rs2.EOF Then
                                    iDiscount = IA(rs2.Fields("diskon").Value)
                                    query = "update transaksipaketdetail set diskon = " & iDiscount & " " & _
                                        "where transaksipaketdetail_id = '" & rs3.Fields("transaksipaketdetail_id").Value & "' "
                                    ExecuteQuery(conn, query)
                                End If
                                query = "select Diskon from ProgramDiscountDetail where tipe = 'Category' and (deskripsi = '" & Replace(rs3.Fields("grup").Value & "", "'", "''") & "' or deskripsi = '%') " & _
                                    "and ProgramDiscount_ID = '" & pid & "' "
                                SQLCommand(conn, rs2, query)
                                If Not rs2.EOF Then
                                    iDiscount = IA(rs2.Fields("diskon").Value)
                                    query = "update transaksipaketdetail set diskon = " & iDiscount & " " & _
                                        "where transaksipaketdetail_id = '" & rs3.Fields("transaksipaketdetail_id").Value & "' "
                                    ExecuteQuery(conn, query)
                                End If
                                query = "select Diskon from ProgramDiscountDetail where tipe = 'Name Capital' and (deskripsi = '" & Replace(rs3.Fields("nama").Value & "", "'", "''") & "' or deskripsi = '%') " & _
                                    "and ProgramDiscount_ID = '" & pid & "' "
                                SQLCommand(conn, rs2, query)
                                If Not rs2.EOF Then
                                    query = "select HargaBeliTerakhir from MasterBarang where nama = '" & Replace(rs3.Fields("nama").Value & "", "'", "''") & "' "
                                    SQLCommand(conn, rs2, query)
                                    ' Here a zero sub-line price also skips the update, so the
                                    ' division never runs on it.
                                    If IA(rs2.Fields("HargaBeliTerakhir").Value) > 0 AndAlso IA(rs3.Fields("harga").Value) <> 0 Then
                                        iDiscount = (IA(rs3.Fields("harga").Value) - IA(rs2.Fields("HargaBeliTerakhir").Value)) / IA(rs3.Fields("harga").Value) * 100
                                        query = "update transaksipaketdetail set diskon = " & iDiscount.ToString(System.Globalization.CultureInfo.InvariantCulture) & " " & _
                                            "where transaksipaketdetail_id = '" & rs3.Fields("transaksipaketdetail_id").Value & "' "
                                        ExecuteQuery(conn, query)
                                    End If
                                End If
                                query = "select Diskon from ProgramDiscountDetail where tipe = 'Category Capital' and (deskripsi = '" & Replace(rs3.Fields("grup").Value & "", "'", "''") & "' or deskripsi = '%') " & _
                                    "and ProgramDiscount_ID = '" & pid & "' "
                                SQLCommand(conn, rs2, query)
                                If Not rs2.EOF Then
                                    query = "select HargaBeliTerakhir from MasterBarang where nama = '" & Replace(rs3.Fields("nama").Value & "", "'", "''") & "' "
                                    SQLCommand(conn, rs2, query)
                                    If IA(rs2.Fields("HargaBeliTerakhir").Value) > 0 AndAlso IA(rs3.Fields("harga").Value) <> 0 Then
                                        iDiscount = (IA(rs3.Fields("harga").Value) - IA(rs2.Fields("HargaBeliTerakhir").Value)) / IA(rs3.Fields("harga").Value) * 100
                                        query = "update transaksipaketdetail set diskon = " & iDiscount.ToString(System.Globalization.CultureInfo.InvariantCulture) & " " & _
                                            "where transaksipaketdetail_id = '" & rs3.Fields("transaksipaketdetail_id").Value & "' "
                                        ExecuteQuery(conn, query)
                                    End If
                                End If
                            End If
                        End If
                    End If

                    rs3.Move(1)
                End While
            End If

            rs.Move(1)
        End While
        ' Reloads the order detail display so the rewritten discounts appear.
        Call Fill_OrderDetail(TextIDC.Text)
    End Sub

#Region "BUTTON"
    ''' <summary>
    ''' Clicking the payment-method box opens its list and shows the numpad.
    ''' </summary>
    Private Sub ComboBayar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBayar.Click
        ComboBayar.DroppedDown = True
        PanelNumpad.Visible = True
    End Sub

    Private Sub ButtonBayarC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonBayarC.Click
        ' Switches from the print panel to the numpad for entering the payment.
        PanelPrint.Visible = False
        PanelNumpad.Visible = True
        ' Defaults the payment method to CASH when none has been chosen.
        If ComboBayar.Text = "" Then
            ComboBayar.Text = "CASH"
        End If
    End Sub

    Private Sub TextBayarC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBayarC.TextChanged
        ' Only whole numbers are reformatted; text containing '.' is left as typed. FormatNumber
        ' with 0 decimals and digit grouping turns '1234567' into '1,234,567' under a
        ' comma-grouping culture. The caret is then moved to the end, because replacing Text would
        ' otherwise leave it away from where the user is typing.
        If IsNumeric(TextBayarC.Text) And Not TextBayarC.Text = "" Then
            Dim tmp As Double = TextBayarC.Text.IndexOf(".")
            If tmp < 0 Then
                TextBayarC.Text = FormatNumber(TextBayarC.Text, 0, , , TriState.True)
                TextBayarC.SelectionStart = Len(TextBayarC.Text)
            End If
        End If
    End Sub
#End Region
End Class
