' Display_Paket rebuilds the package-choice panel of the sales form. It first hides every slot
' control and clears the chosen-item and PID text boxes, then reads the package lines of the
' current transaction detail: the main line goes to slot 0 and up to three secondary lines go to
' slots 1 to 3. Each line whose change rule is "SAME GROUP" or "SAME DEPARTMENT" gets a page of
' alternative product names, each handed to Create_Paket with its slot and position. Page offsets
' come from TextUtama, TextP and TextP1 to TextP3, and every query runs through SQLCommand on the
' shared conn and query fields. EscapeSql makes the group and subgroup values safe to place inside
' quoted SQL literals.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Math
Imports ADODB
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.VisualBasic

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Concatenating with an empty string turns Nothing into "" before quoting. Each single quote
    ''' is then doubled, so a group such as O'Neil becomes O''Neil and stays inside the surrounding
    ''' '...' literal.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As Object) As String
        Return Replace("" & value, "'", "''")
    End Function

    ''' <summary>
    ''' The method has no return value and works only through form controls. Its result is which
    ''' buttons and labels are visible, plus whatever Create_Paket puts on them. Call it again after
    ''' changing any offset box to show another page.
    ''' </summary>
    Private Sub Display_Paket()
        Dim rs, RsP, RsP1 As Recordset
        Dim nomor As Integer
        rs = New Recordset
        RsP = New Recordset
        RsP1 = New Recordset

        nomor = 0

        ' Every slot control is hidden before anything is queried. A slot from an earlier call
        ' therefore does not stay visible when the new data has fewer lines or shorter lists.
        ButtonUtama1.Visible = False
        ButtonUtama2.Visible = False
        ButtonUtamaNext.Visible = False

        LabelP1.Visible = False
        LabelGaris1.Visible = False
        ButtonP1_1.Visible = False
        ButtonP1_2.Visible = False
        ButtonP1_3.Visible = False
        ButtonP1_4.Visible = False
        ButtonP1_5.Visible = False
        ButtonP1_6.Visible = False
        ButtonNext1.Visible = False

        LabelP2.Visible = False
        LabelGaris2.Visible = False
        ButtonP2_1.Visible = False
        ButtonP2_2.Visible = False
        ButtonP2_3.Visible = False
        ButtonP2_4.Visible = False
        ButtonP2_5.Visible = False
        ButtonP2_6.Visible = False
        ButtonNext2.Visible = False

        LabelP3.Visible = False
        LabelGaris3.Visible = False
        ButtonP3_1.Visible = False
        ButtonP3_2.Visible = False
        ButtonP3_3.Visible = False
        ButtonP3_4.Visible = False
        ButtonP3_5.Visible = False
        ButtonP3_6.Visible = False
        ButtonNext3.Visible = False


        ' The chosen-name and PID boxes are reset on every call. The PID boxes are only cleared
        ' here and never filled by this method.
        TextUtamaPilih.Text = ""
        LabelP1Pilih.Text = ""
        LabelP2Pilih.Text = ""
        LabelP3Pilih.Text = ""

        TextPIDUtama.Text = ""
        TextPIDP1.Text = ""
        TextPIDP2.Text = ""
        TextPIDP3.Text = ""


        ' When the panel is hidden, or no detail id is set, the call ends after the reset and the
        ' panel stays empty.
        If PanelPaket.Visible = True Then
            If TextID.Text = "" Then Exit Sub

            ' Main line of the package: statusmain = 1, visible, and with a change rule other than
            ' 'NONE'. Only the first returned row drives slot 0.
            query = "select mb.nama, mb.grup, mb.subgrup, statuschange from transaksipaketdetail pd " & _
                "left join barang on pd.barang_id = barang.barang_id " & _
                "left join masterbarang mb on barang.masterbarang_id = mb.masterbarang_id " & _
                "where transaksidetail_id = '" & IP(TextID.Text) & "' " & _
                "and statusmain = 1 and statusvisible = 1 " & _
                "and statuschange <> 'NONE' "
            Call SQLCommand(conn, RsP, query)
            If Not RsP.EOF Then
                ' More than two main rows also shows the slot-0 Next button, independent of how
                ' many alternatives exist.
                If RsP.RecordCount > 2 Then
                    ButtonUtamaNext.Visible = True
                End If

                ' Only the two listed rules produce buttons. Any other statuschange value leaves
                ' slot 0 empty.
                Select Case RsP.Fields("statuschange").Value
                    Case "SAME GROUP"
                        ' Unpaged count query. It combines active products of the group with
                        ' sellable conversion units, and conversion rows appear as the product
                        ' name followed by " *" and the unit, with an empty namalain.
                        query = "select distinct nama, namalain from masterbarang " & _
                        "where statusaktif = 1 and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' " & _
                        "UNION ALL " & _
                        "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                        "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                        "where c.statusjual = 1 and m.statusaktif = 1 " & _
                        "and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' "
                        Call SQLCommand(conn, RsP1, query)

                        ' Slot 0 shows two alternatives per page, so more than two rows in the
                        ' full list means another page exists.
                        If RsP1.RecordCount > 2 Then
                            ButtonUtamaNext.Visible = True
                        End If

                        ' Paged version of the same list. Rows are ranked by nama with dense_rank,
                        ' so equal names share one rank and a page can hold more than two rows.
                        ' For an offset of 2, ranks 3 and 4 are returned.
                        query = "select * from (select *, dense_rank() over (order by nama) as rownumber " & _
                              "from (select distinct nama, namalain from masterbarang " & _
                              "where statusaktif = 1 and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' "
                        query = query & "UNION ALL " & _
                                "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                                "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                                "where c.statusjual = 1 and m.statusaktif = 1 " & _
                                "and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' "
                        ' The page window is the offset plus 1 through the offset plus 2. Closing
                        ' ") t" and ") u" wraps the union so the rank can be filtered.
                        query = query & ") t " & _
                          ") u where u.rownumber between " & IA(TextUtama.Text) + 1 & " AND " & IA(TextUtama.Text) + 2 & " "
                        Call SQLCommand(conn, RsP1, query)

                        ' The chosen main-item name is set only when the page has rows. Buttons
                        ' are created for slot 0 with positions 0, 1 and so on in rank order.
                        If Not RsP1.EOF Then
                            nomor = 0
                            TextUtamaPilih.Text = RsP.Fields("nama").Value
                            While Not RsP1.EOF
                                Call Create_Paket(RsP1, 0, nomor)
                                nomor = nomor + 1
                                RsP1.Move(1)
                            End While
                        End If
                    ' Same flow as "SAME GROUP", with the list further narrowed to the line's
                    ' subgroup in both parts of the union.
                    Case "SAME DEPARTMENT"
                        query = "select distinct nama, namalain from masterbarang " & _
                        "where statusaktif = 1 and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' " & _
                        "and subgrup = '" & EscapeSql(RsP.Fields("subgrup").Value) & "' " & _
                        "UNION ALL " & _
                        "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                        "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                        "where c.statusjual = 1 and m.statusaktif = 1 " & _
                        "and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' " & _
                        "and subgrup = '" & EscapeSql(RsP.Fields("subgrup").Value) & "' "
                        Call SQLCommand(conn, RsP1, query)

                        ' The Next rule here is also "more than two", because slot 0 keeps its
                        ' two-per-page layout.
                        If RsP1.RecordCount > 2 Then
                            ButtonUtamaNext.Visible = True
                        End If

                        ' The rank window and the two-row page size match the group case; only the
                        ' subgroup filter differs.
                        query = "select * from (select *, dense_rank() over (order by nama) as rownumber " & _
                              "from (select distinct nama, namalain from masterbarang " & _
                              "where statusaktif = 1  and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' "
                        query = query & "and subgrup = '" & EscapeSql(RsP.Fields("subgrup").Value) & "' "
                        query = query & "UNION ALL " & _
                                "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                                "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                                "where c.statusjual = 1 and m.statusaktif = 1 " & _
                                "and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' " & _
                                "and subgrup = '" & EscapeSql(RsP.Fields("subgrup").Value) & "' "
                        query = query & ") t " & _
                          ") u where u.rownumber between " & IA(TextUtama.Text) + 1 & " AND " & IA(TextUtama.Text) + 2 & " "
                        Call SQLCommand(conn, RsP1, query)

                        ' The result is shown the same way as for the group case, so slot 0 looks
                        ' identical under either rule.
                        If Not RsP1.EOF Then
                            nomor = 0
                            TextUtamaPilih.Text = RsP.Fields("nama").Value
                            While Not RsP1.EOF
                                Call Create_Paket(RsP1, 0, nomor)
                                nomor = nomor + 1
                                RsP1.Move(1)
                            End While
                        End If
                End Select
            End If

            ' Secondary lines (statusmain <> 1) are numbered by dense_rank over their detail id.
            ' Three are taken from offset TextP. For an offset of 3, lines ranked 4 to 6 go to
            ' slots 1 to 3.
            query = "select * from (select mb.nama, mb.grup, mb.subgrup, statuschange, dense_rank() over (order by pd.transaksipaketdetail_id) rownumber from transaksipaketdetail pd " & _
            "left join barang on pd.barang_id = barang.barang_id " & _
            "left join masterbarang mb on barang.masterbarang_id = mb.masterbarang_id " & _
            "where transaksidetail_id = '" & IP(TextID.Text) & "' " & _
            "and statusmain <> 1 and statusvisible = 1 " & _
            "and statuschange <> 'NONE') t " & _
            "where t.rownumber between " & IA(TextP.Text) + 1 & " AND " & IA(TextP.Text) + 3 & " "
            ' RsP is reused here, which replaces the main-line recordset read above.
            Call SQLCommand(conn, RsP, query)
            Dim len As Integer
            ' len is the slot number, from 1 to 3. It selects which Next button, label set and
            ' offset box belong to the current line.
            len = 1

            ' The len <= 3 check caps the loop at three slots even if the query returns more rows.
            While Not RsP.EOF And len <= 3

                Select Case RsP.Fields("statuschange").Value
                    Case "SAME GROUP"
                        ' Unpaged group list for this secondary line. It has the same shape as the
                        ' main-slot count query.
                        query = "select distinct nama, namalain from masterbarang " & _
                            "where statusaktif = 1 and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' "
                        query = query & "UNION ALL " & _
                            "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                            "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                            "where c.statusjual = 1 and m.statusaktif = 1 " & _
                            "and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' "
                        Call SQLCommand(conn, RsP1, query)

                        ' Secondary slots show six alternatives per page. Only the Next button of
                        ' the current slot is shown when the full list exceeds six.
                        If RsP1.RecordCount > 6 Then
                            If len = 1 Then
                                ButtonNext1.Visible = True
                            ElseIf len = 2 Then
                                ButtonNext2.Visible = True
                            ElseIf len = 3 Then
                                ButtonNext3.Visible = True
                            End If
                        End If

                        ' Paged group list. The closing of the derived tables is added below,
                        ' because the window depends on the slot.
                        query = "select * from (select *, dense_rank() over (order by nama) as rownumber " & _
                            "from (select distinct nama, namalain from masterbarang " & _
                            "where statusaktif = 1  and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' "
                        query = query & "UNION ALL " & _
                            "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                            "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                            "where c.statusjual = 1 and m.statusaktif = 1 " & _
                            "and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' "

                        ' Each slot pages independently through its own offset box, six ranks at a
                        ' time. With TextP2 at 6, slot 2 gets ranks 7 to 12.
                        If len = 1 Then
                            query = query & ") t " & _
                           ") u where u.rownumber between " & IA(TextP1.Text) + 1 & " AND " & IA(TextP1.Text) + 6 & " "

                        ElseIf len = 2 Then
                            query = query & ") t " & _
                          ") u where u.rownumber between " & IA(TextP2.Text) + 1 & " AND " & IA(TextP2.Text) + 6 & " "

                        ElseIf len = 3 Then
                            query = query & ") t " & _
                          ") u where u.rownumber between " & IA(TextP3.Text) + 1 & " AND " & IA(TextP3.Text) + 6 & " "

                        End If

                        Call SQLCommand(conn, RsP1, query)

                        ' The slot caption shows the line's group and the chosen-name label shows
                        ' the line's own product. These controls are only shown when the page has
                        ' rows.
                        If Not RsP1.EOF Then
                            nomor = 0
                            If len = 1 Then
                                LabelP1Pilih.Text = RsP.Fields("nama").Value
                                LabelP1.Visible = True
                                LabelP1.Text = RsP.Fields("grup").Value
                                LabelGaris1.Visible = True
                            ElseIf len = 2 Then
                                LabelP2Pilih.Text = RsP.Fields("nama").Value
                                LabelP2.Visible = True
                                LabelP2.Text = RsP.Fields("grup").Value
                                LabelGaris2.Visible = True
                            ElseIf len = 3 Then
                                LabelP3Pilih.Text = RsP.Fields("nama").Value
                                LabelP3.Visible = True
                                LabelP3.Text = RsP.Fields("grup").Value
                                LabelGaris3.Visible = True
                            End If

                            While Not RsP1.EOF
                                ' Buttons are created with slot number len (1 to 3), while the
                                ' main line uses 0. Positions restart at 0 for each slot.
                                Call Create_Paket(RsP1, len, nomor)
                                nomor = nomor + 1
                                RsP1.Move(1)
                            End While
                        End If

                    ' Department rule for a secondary line: the same steps as the group case, with
                    ' the subgroup filter added to both parts of the union.
                    Case "SAME DEPARTMENT"

                        ' The count query uses the same filters as the paged query below, so the
                        ' Next decision matches the rows that can actually be paged.
                        query = "select distinct nama, namalain from masterbarang " & _
                            "where statusaktif = 1 and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' " & _
                            "and subgrup = '" & EscapeSql(RsP.Fields("subgrup").Value) & "' "
                        query = query & "UNION ALL " & _
                            "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                            "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                            "where c.statusjual = 1 and m.statusaktif = 1 " & _
                            "and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' " & _
                            "and subgrup = '" & EscapeSql(RsP.Fields("subgrup").Value) & "' "
                        Call SQLCommand(conn, RsP1, query)

                        ' The six-per-page Next rule applies here as well.
                        If RsP1.RecordCount > 6 Then
                            If len = 1 Then
                                ButtonNext1.Visible = True
                            ElseIf len = 2 Then
                                ButtonNext2.Visible = True
                            ElseIf len = 3 Then
                                ButtonNext3.Visible = True
                            End If
                        End If

                        query = "select * from (select *, dense_rank() over (order by nama) as rownumber " & _
                            "from (select distinct nama, namalain from masterbarang " & _
                            "where statusaktif = 1 and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' " & _
                            "and subgrup = '" & EscapeSql(RsP.Fields("subgrup").Value) & "' "
                        query = query & "UNION ALL " & _
                             "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                             "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                             "where c.statusjual = 1 and m.statusaktif = 1 " & _
                             "and grup = '" & EscapeSql(RsP.Fields("grup").Value) & "' " & _
                             "and subgrup = '" & EscapeSql(RsP.Fields("subgrup").Value) & "' "

                        ' The offset box for the window is chosen by slot in the same way as in
                        ' the group case.
                        If len = 1 Then
                            query = query & ") t " & _
                           ") u where u.rownumber between " & IA(TextP1.Text) + 1 & " AND " & IA(TextP1.Text) + 6 & " "

                        ElseIf len = 2 Then

                            query = query & ") t " & _
                            ") u where u.rownumber between " & IA(TextP2.Text) + 1 & " AND " & IA(TextP2.Text) + 6 & " "

                        ElseIf len = 3 Then
                            query = query & ") t " & _
                          ") u where u.rownumber between " & IA(TextP3.Text) + 1 & " AND " & IA(TextP3.Text) + 6 & " "

                        End If

                        Call SQLCommand(conn, RsP1, query)

                        ' Captions, chosen-name labels and buttons are filled in the same way as
                        ' for the group rule.
                        If Not RsP1.EOF Then
                            nomor = 0
                            If len = 1 Then
                                LabelP1Pilih.Text = RsP.Fields("nama").Value
                                LabelP1.Visible = True
                                LabelP1.Text = RsP.Fields("grup").Value
                                LabelGaris1.Visible = True
                            ElseIf len = 2 Then
                                LabelP2Pilih.Text = RsP.Fields("nama").Value
                                LabelP2.Visible = True
                                LabelP2.Text = RsP.Fields("grup").Value
                                LabelGaris2.Visible = True
                            ElseIf len = 3 Then
                                LabelP3Pilih.Text = RsP.Fields("nama").Value
                                LabelP3.Visible = True
                                LabelP3.Text = RsP.Fields("grup").Value
                                LabelGaris3.Visible = True
                            End If

                            While Not RsP1.EOF
                                Call Create_Paket(RsP1, len, nomor)
                                nomor = nomor + 1
                                RsP1.Move(1)
                            End While
                        End If
                End Select
                ' The slot number advances for every line, whichever branch ran. A line with an
                ' unmatched rule leaves its slot hidden, and the next line takes the following
                ' slot.
                len = len + 1
                RsP.Move(1)
            End While
        End If
    End Sub
End Class
