Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills one menu slot from the current row of rs. A counter from 0 to 29 selects
    ''' ButtonFood(counter + 1) and LabelInfo(counter + 1). For any other counter the lookups below
    ''' still run, but no control changes. The colour and flags come from the masterbarang row whose
    ''' nama equals the item name with any " *" suffix removed. So every sized variant of one item
    ''' shares the same colour and badge flags, and only the stock figure differs per unit.
    ''' </summary>
    Private Sub Create_Food(ByVal rs As Recordset, ByVal counter As Integer)
        ' A new Recordset for each call receives the masterbarang row for this item. The colour,
        ' the stock-query decision and every badge test read from it, so it stays open through all
        ' thirty slot branches and is closed only at the end of the method. It is a local object,
        ' so each call runs its own masterbarang query even when the same item appears in several
        ' slots.
        Dim rs2 As Recordset = New Recordset
        ' Holds the stock figure. It is passed to SQLCommand only when statusinventory is 1. For
        ' any other item it is created but never opened here, which is why the close at the end
        ' tests its State before calling Close.
        Dim rsBarang As Recordset = New Recordset
        Dim strNamaTanpaSize As String
        ' Double because the sized-unit query multiplies by a jumlah1 / jumlah2 ratio that can be
        ' fractional. The query result is floored before it is stored here, so a converted figure
        ' such as 7.5 is kept as 7.
        Dim curJumlah As Double

        ' Stays 0 when the item is not inventory-tracked or when the stock query returns no row.
        ' An inventory item with no barang row therefore shows a badge of 0, not a blank one.
        curJumlah = 0
        ' This is the lookup name. It goes through IP, while the button caption and the selection
        ' check below use the raw field value. The caption keeps any " *unit" suffix; this
        ' variable loses it.
        strNamaTanpaSize = IP(rs.Fields("Nama").Value)

        ' Records whether the name had a size suffix. The same IndexOf test that shortens the
        ' lookup name sets it, and later it selects the plain stock query or the unit-converted
        ' one, so the two decisions cannot disagree.
        Dim myIndex1 As Boolean = False
        ' A size suffix counts only when " *" appears after the first character. IndexOf > 0 means
        ' a name that starts with " *" is looked up whole, and myIndex1 stays False.
        If IP(rs.Fields("Nama").Value).ToString.IndexOf(" *") > 0 Then
            ' Cuts at the first " *". For "Item *Box" the base name is "Item". Any later " *"
            ' belongs to the unit part, not the base name.
            strNamaTanpaSize = strNamaTanpaSize.Substring(0, strNamaTanpaSize.IndexOf(" *"))
            ' From here on the stripped name and the raw field differ. The stripped name feeds
            ' both WHERE clauses; the raw field feeds the caption, the unit text and the selection
            ' test. For "Item *Box" the queries look for "Item" while the button reads "Item
            ' *Box".
            myIndex1 = True
        End If

        ' Single quotes in the name are doubled so the name can sit inside the SQL literal. The
        ' name must match masterbarang.nama exactly, apart from the stripped suffix.
        query = "select warna, statuspaket, statusinventory, statusoutoforder from masterbarang where nama = '" & Replace(strNamaTanpaSize, "'", "''") & "' "
        ' The fields below are read from whatever row rs2 is positioned on. If several
        ' masterbarang rows share this name, only that one row sets the colour and flags.
        SQLCommand(conn, rs2, query)

        ' Fields(0) is warna only because it is the first column in the select list above.
        ' Reordering that list changes which value reaches Warna.
        Dim MyWarna = New Warna(rs2.Fields(0).Value)

        ' Only inventory-tracked items cost the extra stock query. For other items curJumlah is
        ' never read, because the stock badge branch needs the same flag.
        If IA(rs2.Fields("statusinventory").Value) = 1 Then

            ' Picks the stock source: for "Item" the first query runs, for "Item *Box" the second.
            ' Both filter on the same stripped name, so the two variants read the same barang
            ' rows, and the sized one differs only by the conversion factor applied to jumlah.
            If myIndex1 = False Then
                ' Unsized item: the stock count is barang.jumlah as stored, with no unit
                ' conversion.
                query = "select jumlah from barang left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where nama = '" & Replace(strNamaTanpaSize, "'", "''") & "' "
            Else
                ' The unit text is everything after " *". IndexOf + 2 skips the space and the
                ' asterisk. For "Item *Box" this gives "Box". It reads the raw field again rather
                ' than strNamaTanpaSize, because that variable has already lost the suffix.
                Dim mystrNamaTanpaSize2 As String = IP(rs.Fields("Nama").Value).ToString.Substring(IP(rs.Fields("Nama").Value).ToString.IndexOf(" *") + 2)
                ' Stock is expressed in the selected unit by scaling barang.jumlah with jumlah1 /
                ' jumlah2 from the conversibarang row whose unit1 is that unit. For example,
                ' jumlah 10 with jumlah1 3 and jumlah2 1 gives 30. Because conversibarang is
                ' left-joined, a unit with no conversion row leaves c.jumlah1 NULL, and under SQL
                ' rules the whole product is then NULL.
                query = "select barang.jumlah * (c.jumlah1 / c.jumlah2) from barang left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id left join conversibarang c on masterbarang.masterbarang_id = c.masterbarang_id and unit1 = '" & Replace(mystrNamaTanpaSize2, "'", "''") & "' where nama = '" & Replace(strNamaTanpaSize, "'", "''") & "' "
            End If
            ' Runs whichever stock query was built above into rsBarang. query is assigned but not
            ' declared in this method, so when the method returns it holds the last SQL built
            ' here. That is this stock query for inventory items, and the masterbarang lookup
            ' otherwise.
            SQLCommand(conn, rsBarang, query)
            ' With no matching stock row, curJumlah keeps its 0. If several rows match, only the
            ' row rsBarang is positioned on is used.
            If rsBarang.EOF = False Then
                ' The value passes through IA and is then floored, so a fractional stock is
                ' rounded down. A result of 3.5 shows as 3, and 0.9 shows as 0. Math.Floor rounds
                ' toward negative infinity, so -2.5 becomes -3, not -2.
                curJumlah = Math.Floor((IA(rsBarang.Fields(0).Value)))
            End If
        End If

        ' Each branch below is the same block for one slot. Any change to colour, badge or
        ' highlight rules has to be repeated in all thirty branches to keep the slots consistent.
        If counter = 0 Then
            ' Nothing in this method ever sets Visible to False on a button or label. Hiding slots
            ' that are not filled is left to whatever runs before these calls.
            ButtonFood1.Visible = True
            ' The caption is the full name, including any " *unit" suffix. Under Option Strict Off
            ' the field value is converted to text implicitly.
            ButtonFood1.Text = rs.Fields("Nama").Value
            ' CByte throws an OverflowException when a colour component lies outside 0–255. Every
            ' component from Warna must fit a byte, or filling the slot fails here.
            ButtonFood1.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            ' The badge is shown when at least one of the three flags equals exactly 1. Any other
            ' value, such as 2, counts as off.
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                ' The label is only ever made visible, never hidden. When no flag is 1, its
                ' Visible, Text and BackColor stay as they were before this call.
                LabelInfo1.Visible = True
                ' Badge priority: out of order (X, Firebrick) wins over package (P,
                ' DarkGoldenrod), which wins over stock (count, SteelBlue). An item flagged both
                ' out of order and inventory-tracked shows X, not its stock. Reordering these
                ' tests changes which badge wins.
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    ' Out-of-order badge. In each of the three badge branches Text and BackColor
                    ' are set together, so a label reused from an earlier call never pairs a new
                    ' letter with the old colour. Example: statusoutoforder 1 and statuspaket 1
                    ' still give X on Firebrick.
                    LabelInfo1.Text = "X"
                    ' The three badge colours are fixed System.Drawing named colours. They do not
                    ' depend on the item's Warna, so only the button, not the label, reflects the
                    ' masterbarang colour.
                    LabelInfo1.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    ' Package badge, reached only when statusoutoforder is not 1. An item with
                    ' statuspaket 1 and statusinventory 1 shows P. Its stock query still ran
                    ' above, because that query depends only on statusinventory, but the figure is
                    ' not displayed.
                    LabelInfo1.Text = "P"
                    LabelInfo1.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    ' A Double assigned to Text is converted implicitly under Option Strict Off.
                    ' After flooring it has no fractional part, so 12 shows as "12".
                    LabelInfo1.Text = curJumlah
                    ' SteelBlue marks a stock count. Reaching this branch means statusinventory is
                    ' 1, the same test that ran the stock query, so curJumlah here is either the
                    ' floored query result or 0 when rsBarang had no row.
                    LabelInfo1.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            ' The selected item is the one whose full name, including any size suffix, equals
            ' TextFoodPilih.Text. Two sizes of one item are therefore highlighted separately.
            ' Popup marks the selected button; every other button filled here is reset to Flat, so
            ' calling this for each slot moves the highlight.
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ' In Windows Forms a Popup button is drawn flat until the pointer moves over it,
                ' then appears raised. The BackColor set above is kept in both styles, so the item
                ' colour stays visible on the selected slot.
                ButtonFood1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ' The else is needed because a button keeps its FlatStyle between calls. Without
                ' it, a slot that once held the selected item would stay Popup after another row,
                ' or another selection, is loaded into it.
                ButtonFood1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 1 Then
            ' Slot for counter 1, the same steps as counter 0 applied to ButtonFood2 and
            ' LabelInfo2.
            ButtonFood2.Visible = True
            ' The caption is replaced on each call with this counter and nothing clears it first,
            ' so ButtonFood2 shows the row most recently passed with counter 1.
            ButtonFood2.Text = rs.Fields("Nama").Value
            ' Color.FromArgb with three arguments gives an opaque colour with alpha 255. With
            ' Merah 255, Hijau 128 and Biru 0, each component passes CByte unchanged and
            ' ButtonFood2 gets the colour (255, 128, 0).
            ButtonFood2.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            ' VB's Or does not short-circuit, so all three flag fields are read and passed to IA
            ' on every call, even when the first one already equals 1. The nested chain below
            ' reads the same fields again instead of caching them in local variables.
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo2.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    ' Trace for counter 1: a row with statusoutoforder 1 lands here. LabelInfo2
                    ' reads X on Firebrick, and the statuspaket and statusinventory tests of this
                    ' If chain are not evaluated.
                    LabelInfo2.Text = "X"
                    LabelInfo2.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo2.Text = "P"
                    LabelInfo2.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    ' Trace: an unsized inventory item with barang.jumlah 7.6 floors to 7, so
                    ' LabelInfo2 shows 7 on SteelBlue. A stock of 0 still shows 0, because the
                    ' badge is not hidden for an empty stock.
                    LabelInfo2.Text = curJumlah
                    LabelInfo2.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            ' Trace for counter 1: with TextFoodPilih.Text equal to "Item *Box", a row named "Item
            ' *Box" turns ButtonFood2 Popup. Rows named "Item" or "Item *Pcs" leave it Flat, even
            ' though they share the same colour and flags.
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ' Only ButtonFood2 changes here. The other twenty-nine buttons are untouched by
                ' this call, so each one's style reflects whatever its own last call set.
                ButtonFood2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 2 Then
            ' Slot for counter 2 (ButtonFood3, LabelInfo3). The numbering rule holds for every
            ' branch: the control suffix is always counter + 1.
            ButtonFood3.Visible = True
            ButtonFood3.Text = rs.Fields("Nama").Value
            ButtonFood3.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                ' Trace for counter 2: a package item with statuspaket 1 and the other two flags 0
                ' makes LabelInfo3 visible and takes the P branch below. No stock query ran for
                ' it, so curJumlah stays 0 and is not read.
                LabelInfo3.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo3.Text = "X"
                    LabelInfo3.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo3.Text = "P"
                    LabelInfo3.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo3.Text = curJumlah
                    LabelInfo3.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 3 Then
            ' Visible is set before the caption and colour. If CByte later fails on an
            ' out-of-range component, ButtonFood4 is already visible with its new caption, but it
            ' keeps its previous back colour and FlatStyle.
            ButtonFood4.Visible = True
            ButtonFood4.Text = rs.Fields("Nama").Value
            ButtonFood4.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            ' IA is applied to each flag before the comparison, so the test sees IA's result, not
            ' the raw column. Counting this test and the nested chain, the flags go through IA
            ' three to six times within one slot branch.
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo4.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo4.Text = "X"
                    LabelInfo4.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    ' Trace for counter 3: statusoutoforder 0 and statuspaket 1 reach this branch,
                    ' so LabelInfo4 shows P on DarkGoldenrod whatever statusinventory holds.
                    LabelInfo4.Text = "P"
                    LabelInfo4.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo4.Text = curJumlah
                    LabelInfo4.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 4 Then
            ButtonFood5.Visible = True
            ButtonFood5.Text = rs.Fields("Nama").Value
            ButtonFood5.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            ' Trace for counter 4: if IA returns 2, 0 and 0 for statuspaket, statusinventory and
            ' statusoutoforder, none equals 1. This test is then False, and LabelInfo5 is left
            ' exactly as the previous call left it.
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo5.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo5.Text = "X"
                    LabelInfo5.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo5.Text = "P"
                    LabelInfo5.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo5.Text = curJumlah
                    LabelInfo5.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 5 Then
            ' Counter 5 fills ButtonFood6. The counter-to-control mapping exists only in these
            ' ElseIf branches, and nothing computes a control from the counter, so a new slot
            ' needs its own branch naming its own button and label.
            ButtonFood6.Visible = True
            ButtonFood6.Text = rs.Fields("Nama").Value
            ButtonFood6.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo6.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo6.Text = "X"
                    LabelInfo6.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo6.Text = "P"
                    LabelInfo6.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo6.Text = curJumlah
                    LabelInfo6.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 6 Then
            ButtonFood7.Visible = True
            ButtonFood7.Text = rs.Fields("Nama").Value
            ButtonFood7.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo7.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    ' Trace for counter 6: statusoutoforder 1, statusinventory 1 and a stock of
                    ' 12. The stock query ran and curJumlah is 12, but LabelInfo7 shows X on
                    ' Firebrick and the 12 is not used.
                    LabelInfo7.Text = "X"
                    LabelInfo7.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo7.Text = "P"
                    LabelInfo7.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo7.Text = curJumlah
                    LabelInfo7.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 7 Then
            ButtonFood8.Visible = True
            ' Trace for counter 7: this caption is assigned before the colour. If Merah were 300,
            ' CByte would throw on the next line after ButtonFood8 already showed the new name,
            ' and the badge and style steps of this branch would not run.
            ButtonFood8.Text = rs.Fields("Nama").Value
            ButtonFood8.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo8.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo8.Text = "X"
                    LabelInfo8.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo8.Text = "P"
                    LabelInfo8.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo8.Text = curJumlah
                    LabelInfo8.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 8 Then
            ' Visible is set to True even when the slot is already visible. Calling this again
            ' with counter 8 leaves ButtonFood9 visible and only refreshes its caption, colour,
            ' badge and style.
            ButtonFood9.Visible = True
            ButtonFood9.Text = rs.Fields("Nama").Value
            ButtonFood9.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo9.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo9.Text = "X"
                    LabelInfo9.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo9.Text = "P"
                    LabelInfo9.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    ' Trace for counter 8 with a sized row "Item *Box": barang.jumlah 4, jumlah1 6
                    ' and jumlah2 2 give 4 * 3 = 12, so LabelInfo9 shows 12 on SteelBlue.
                    LabelInfo9.Text = curJumlah
                    LabelInfo9.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 9 Then
            ButtonFood10.Visible = True
            ButtonFood10.Text = rs.Fields("Nama").Value
            ButtonFood10.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo10.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo10.Text = "X"
                    LabelInfo10.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo10.Text = "P"
                    LabelInfo10.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo10.Text = curJumlah
                    LabelInfo10.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            ' Trace for counter 9: ButtonFood10 held the item that matches TextFoodPilih.Text.
            ' When the next pass places a different item at counter 9, this test fails and the
            ' else turns ButtonFood10 back to Flat.
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 10 Then
            ' The branch body depends on counter only through the control names. The same row
            ' therefore gives the same caption, colour, badge and style in ButtonFood11 as in any
            ' other slot.
            ButtonFood11.Visible = True
            ButtonFood11.Text = rs.Fields("Nama").Value
            ButtonFood11.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo11.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo11.Text = "X"
                    LabelInfo11.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo11.Text = "P"
                    LabelInfo11.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo11.Text = curJumlah
                    LabelInfo11.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 11 Then
            ButtonFood12.Visible = True
            ButtonFood12.Text = rs.Fields("Nama").Value
            ButtonFood12.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo12.Visible = True
                ' Trace for counter 11: a row whose statusoutoforder gives 1 under IA, with the
                ' other two giving 0, still passes the Or test above, because one flag is enough.
                ' LabelInfo12 then shows X.
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo12.Text = "X"
                    LabelInfo12.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo12.Text = "P"
                    LabelInfo12.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo12.Text = curJumlah
                    LabelInfo12.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            ' Trace for counter 11: when TextFoodPilih.Text changes and the slots are filled
            ' again, this test is re-evaluated against the new text. ButtonFood12 follows the new
            ' selection without any separate reset.
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 12 Then
            ButtonFood13.Visible = True
            ButtonFood13.Text = rs.Fields("Nama").Value
            ' With Merah 0, Hijau 0 and Biru 0, CByte passes each zero and ButtonFood13 gets
            ' opaque black (0, 0, 0). A negative component such as -1 would throw here instead.
            ButtonFood13.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo13.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo13.Text = "X"
                    LabelInfo13.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo13.Text = "P"
                    LabelInfo13.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo13.Text = curJumlah
                    LabelInfo13.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 13 Then
            ButtonFood14.Visible = True
            ButtonFood14.Text = rs.Fields("Nama").Value
            ButtonFood14.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo14.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo14.Text = "X"
                    LabelInfo14.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo14.Text = "P"
                    LabelInfo14.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    ' Trace for counter 13: a stock query result of 0.9 floors to 0, and
                    ' LabelInfo14 shows 0 on SteelBlue, the same as an item with no barang row at
                    ' all.
                    LabelInfo14.Text = curJumlah
                    LabelInfo14.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 14 Then
            ButtonFood15.Visible = True
            ButtonFood15.Text = rs.Fields("Nama").Value
            ButtonFood15.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                ' LabelInfo15 is made visible before its text is set. The nested tests below
                ' repeat the same three IA comparisons as the outer Or, so with the same results
                ' one of the three branches matches and sets the text.
                LabelInfo15.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo15.Text = "X"
                    LabelInfo15.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo15.Text = "P"
                    LabelInfo15.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo15.Text = curJumlah
                    LabelInfo15.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 15 Then
            ' Trace for counter 14: an item named " *Box" keeps its whole name for both lookups,
            ' because IndexOf returns 0. masterbarang must then hold " *Box" itself for
            ' ButtonFood16 to take its colour from it.
            ButtonFood16.Visible = True
            ButtonFood16.Text = rs.Fields("Nama").Value
            ButtonFood16.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo16.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo16.Text = "X"
                    LabelInfo16.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo16.Text = "P"
                    LabelInfo16.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo16.Text = curJumlah
                    LabelInfo16.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 16 Then
            ButtonFood17.Visible = True
            ButtonFood17.Text = rs.Fields("Nama").Value
            ButtonFood17.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo17.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo17.Text = "X"
                    LabelInfo17.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo17.Text = "P"
                    LabelInfo17.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    ' Trace for counter 16: take a sized row "Item *Pcs" whose unit Pcs has no
                    ' conversibarang row. The query yields a NULL product, and curJumlah then
                    ' takes Math.Floor of whatever IA returns for that NULL.
                    LabelInfo17.Text = curJumlah
                    LabelInfo17.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 17 Then
            ButtonFood18.Visible = True
            ButtonFood18.Text = rs.Fields("Nama").Value
            ' MyWarna is built once per call, before the branches, so the Warna constructor runs
            ' once per row. Each slot then reads its Merah, Hijau and Biru for the button colour.
            ButtonFood18.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo18.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo18.Text = "X"
                    LabelInfo18.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo18.Text = "P"
                    LabelInfo18.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo18.Text = curJumlah
                    LabelInfo18.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 18 Then
            ButtonFood19.Visible = True
            ButtonFood19.Text = rs.Fields("Nama").Value
            ButtonFood19.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            ' Trace for counter 18: an item flagged only statusinventory 1, with stock 5, passes
            ' this test through its third operand. It skips the X and P branches and shows 5 on
            ' SteelBlue in LabelInfo19.
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo19.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo19.Text = "X"
                    LabelInfo19.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo19.Text = "P"
                    LabelInfo19.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo19.Text = curJumlah
                    LabelInfo19.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 19 Then
            ' The method itself imposes no order on the counters. A caller may fill slots in any
            ' sequence, or fill one slot alone, and ButtonFood20 is set only when counter is 19.
            ButtonFood20.Visible = True
            ButtonFood20.Text = rs.Fields("Nama").Value
            ' Trace: the sized variants "Item *Box" and "Item *Pcs", placed at counters 19 and 20,
            ' both look up masterbarang "Item". ButtonFood20 and ButtonFood21 therefore get the
            ' same back colour.
            ButtonFood20.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo20.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo20.Text = "X"
                    LabelInfo20.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo20.Text = "P"
                    LabelInfo20.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo20.Text = curJumlah
                    LabelInfo20.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 20 Then
            ButtonFood21.Visible = True
            ButtonFood21.Text = rs.Fields("Nama").Value
            ButtonFood21.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo21.Visible = True
                ' The order of these tests sets the badge, not the order of fields in the select
                ' list. Swapping the X and P tests here alone would make this slot show P for an
                ' item that the other slots show as X.
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo21.Text = "X"
                    LabelInfo21.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo21.Text = "P"
                    LabelInfo21.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo21.Text = curJumlah
                    LabelInfo21.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 21 Then
            ButtonFood22.Visible = True
            ButtonFood22.Text = rs.Fields("Nama").Value
            ButtonFood22.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo22.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo22.Text = "X"
                    LabelInfo22.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo22.Text = "P"
                    LabelInfo22.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo22.Text = curJumlah
                    LabelInfo22.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 22 Then
            ButtonFood23.Visible = True
            ButtonFood23.Text = rs.Fields("Nama").Value
            ' Trace for counter 22: a Warna component of 255 is the largest CByte accepts. A value
            ' of 256 makes this line throw before LabelInfo23 or the FlatStyle is touched.
            ButtonFood23.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo23.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    ' Trace: the same item placed at counters 22 and 23 gets the same X badge in
                    ' LabelInfo23 and LabelInfo24. The flags come only from rs2, and rs2 is
                    ' queried again by name on each call.
                    LabelInfo23.Text = "X"
                    LabelInfo23.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo23.Text = "P"
                    LabelInfo23.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo23.Text = curJumlah
                    LabelInfo23.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 23 Then
            ButtonFood24.Visible = True
            ButtonFood24.Text = rs.Fields("Nama").Value
            ' Trace for counter 23: a Warna giving (10, 20, 30) yields an opaque ButtonFood24
            ' background of exactly those components, because CByte changes nothing for values
            ' already within 0 to 255.
            ButtonFood24.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo24.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo24.Text = "X"
                    LabelInfo24.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo24.Text = "P"
                    LabelInfo24.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo24.Text = curJumlah
                    LabelInfo24.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 24 Then
            ' Trace for counter 24: for an item named Kid's Tea, the lookup text becomes Kid''s
            ' Tea inside the SQL literal, and it still matches the stored Kid's Tea.
            ButtonFood25.Visible = True
            ButtonFood25.Text = rs.Fields("Nama").Value
            ButtonFood25.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo25.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo25.Text = "X"
                    LabelInfo25.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo25.Text = "P"
                    LabelInfo25.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    ' curJumlah is computed once per call, before any branch, so the same figure
                    ' reaches whichever LabelInfo the counter picks. For counter 24 that label is
                    ' LabelInfo25.
                    LabelInfo25.Text = curJumlah
                    LabelInfo25.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 25 Then
            ' For counter 25, and for any other value, at most one branch of this chain runs,
            ' because each ElseIf tests a distinct constant against the unchanged counter.
            ButtonFood26.Visible = True
            ButtonFood26.Text = rs.Fields("Nama").Value
            ButtonFood26.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo26.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo26.Text = "X"
                    LabelInfo26.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo26.Text = "P"
                    LabelInfo26.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo26.Text = curJumlah
                    LabelInfo26.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 26 Then
            ButtonFood27.Visible = True
            ButtonFood27.Text = rs.Fields("Nama").Value
            ButtonFood27.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo27.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo27.Text = "X"
                    LabelInfo27.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo27.Text = "P"
                    LabelInfo27.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo27.Text = curJumlah
                    LabelInfo27.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            ' Trace for counter 26: after this branch sets ButtonFood27 to Popup, the slot
            ' selected earlier returns to Flat only if this method is also called for that slot's
            ' counter.
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 27 Then
            ButtonFood28.Visible = True
            ButtonFood28.Text = rs.Fields("Nama").Value
            ' Trace for counter 27: a Merah of 128.6 from Warna would become 129, because CByte
            ' rounds a fractional value to the nearest whole number, with exact halves going to
            ' the even neighbour.
            ButtonFood28.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo28.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo28.Text = "X"
                    LabelInfo28.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo28.Text = "P"
                    LabelInfo28.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    ' Trace for counter 27: a converted stock of -0.5 floors to -1, so LabelInfo28
                    ' shows -1 on SteelBlue.
                    LabelInfo28.Text = curJumlah
                    LabelInfo28.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 28 Then
            ButtonFood29.Visible = True
            ButtonFood29.Text = rs.Fields("Nama").Value
            ButtonFood29.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo29.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    LabelInfo29.Text = "X"
                    LabelInfo29.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo29.Text = "P"
                    LabelInfo29.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    LabelInfo29.Text = curJumlah
                    LabelInfo29.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            ' Trace for counter 28: a row named "Item *Box " with a trailing space does not equal
            ' a TextFoodPilih.Text of "Item *Box", so ButtonFood29 stays Flat.
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ButtonFood29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 29 Then
            ' Last slot, for counter 29. No branch matches a counter above 29 or below 0, so such
            ' calls leave every control unchanged.
            ButtonFood30.Visible = True
            ButtonFood30.Text = rs.Fields("Nama").Value
            ' The byte-range rule for the colour components applies here as in every slot.
            ButtonFood30.BackColor = System.Drawing.Color.FromArgb(CByte(MyWarna.Merah), CByte(MyWarna.Hijau), CByte(MyWarna.Biru))
            ' Trace for counter 29 with all three flags at 1: the Or is True, LabelInfo30 becomes
            ' visible, and the chain below stops at X.
            If IA(rs2.Fields("statuspaket").Value) = 1 Or IA(rs2.Fields("statusinventory").Value) = 1 Or IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                LabelInfo30.Visible = True
                If IA(rs2.Fields("statusoutoforder").Value) = 1 Then
                    ' Trace for counter 29 with statusoutoforder 1: LabelInfo30 reads X on
                    ' Firebrick. The last slot keeps the same badge priority as the first.
                    LabelInfo30.Text = "X"
                    LabelInfo30.BackColor = System.Drawing.Color.Firebrick
                ElseIf IA(rs2.Fields("statuspaket").Value) = 1 Then
                    LabelInfo30.Text = "P"
                    LabelInfo30.BackColor = System.Drawing.Color.DarkGoldenrod
                ElseIf IA(rs2.Fields("statusinventory").Value) = 1 Then
                    ' As in every slot, this shows the floored stock figure computed above. It is
                    ' 0 when no stock row was found.
                    LabelInfo30.Text = curJumlah
                    LabelInfo30.BackColor = System.Drawing.Color.SteelBlue
                End If
            End If
            ' This selection test compares the full name, as in the other slots. Only an exact
            ' text match gets the Popup style.
            If rs.Fields("Nama").Value = TextFoodPilih.Text Then
                ButtonFood30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Else
                ' After calls for counters 0 to 29 in one pass, the Popup buttons are exactly
                ' those whose caption equals TextFoodPilih.Text. There can be more than one if the
                ' same name fills two slots.
                ButtonFood30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End If
        End If

        ' rsBarang was passed to SQLCommand only in the inventory branch, so its State is tested
        ' first. In ADO, calling Close on a recordset that is not open raises an error.
        If rsBarang.State = ObjectStateEnum.adStateOpen Then rsBarang.Close()
        ' rs2 is closed last, after every slot branch has read its flags. Moving this close above
        ' the branches would make their Fields reads fail on a closed recordset. The two closes
        ' are independent of each other, so their relative order does not matter.
        If rs2.State = ObjectStateEnum.adStateOpen Then rs2.Close()

    End Sub

End Class
