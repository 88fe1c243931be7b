' Pages a package sale's components three rows at a time and, for the second and third row on the
' current page, pages the list of allowed substitute items six at a time. The page offsets live in
' text boxes: TextP for components, and TextP2 and TextP3 for the two substitute slots. The
' handlers share state only through those boxes and the form's query field. Showing PanelPaket
' resets every offset to 0 and decides whether the component pager button appears. Each button
' handler then advances or wraps one offset and calls Display_Paket.
Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Advances the substitute page for the second row of the current component page. It rebuilds
    ''' that row's substitute list only to learn its RecordCount, which bounds the six-row step.
    ''' </summary>
    Private Sub ButtonNext2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext2.Click
        Dim cek As New ADODB.Recordset
        Dim detail As New ADODB.Recordset
        Dim rs As New ADODB.Recordset
        Dim statuschange As Object

        ' With TextID empty nothing runs, so the offset keeps its value.
        If Not TextID.Text = "" Then
            ' Ranks the visible, non-main, changeable components by detail id and keeps the three
            ' on the current component page, so TextP at 3 returns ranks 4 to 6. The filters match
            ' the count query in ButtonNextPaket_Click, so both page through the same rows.
            query = "select * from (" & _
            "select mb.nama, mb.grup, mb.subgrup, statuschange, dense_rank() over (order by pd.transaksipaketdetail_id) rownumber " & _
            "from transaksipaketdetail pd left join barang on pd.barang_id = barang.barang_id " & _
            "left join masterbarang mb on barang.masterbarang_id = mb.masterbarang_id " & _
            "where transaksidetail_id = '" & IP(TextID.Text) & "' " & _
            "and statusmain <> 1 and statusvisible = 1 " & _
            "and statuschange <> 'NONE') t " & _
            "where t.rownumber between " & IA(TextP.Text) + 1 & " AND " & IA(TextP.Text) + 3 & " "


            SQLCommand(conn, detail, query)
            ' One forward move from the starting record selects the window's second row, the slot
            ' this button serves.
            detail.Move(1)
            statuschange = detail.Fields("statuschange").Value

            ' SAME GROUP offers every active item in the component's grup, and SAME DEPARTMENT
            ' also requires the same subgrup.
            If statuschange = "SAME GROUP" Then
                ' The second half of the UNION ALL adds sellable conversion units, named as the
                ' item name plus ' *' and the unit. Single quotes in grup are doubled so the value
                ' stays one SQL literal.
                query = "select distinct nama, namalain from masterbarang where statusaktif = 1 and grup = '" & Replace(detail.Fields("grup").Value & "", "'", "''") & "' " & _
                "UNION ALL " & _
                "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                "where c.statusjual = 1 and m.statusaktif = 1 " & _
                "and grup = '" & Replace(detail.Fields("grup").Value & "", "'", "''") & "' "
                SQLCommand(conn, rs, query)
            ElseIf statuschange = "SAME DEPARTMENT" Then
                query = "select distinct nama, namalain from masterbarang where statusaktif = 1 and grup = '" & Replace(detail.Fields("grup").Value & "", "'", "''") & "' " & _
                "and subgrup = '" & Replace(detail.Fields("subgrup").Value & "", "'", "''") & "' " & _
                "UNION ALL " & _
                "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                "where c.statusjual = 1 and m.statusaktif = 1 " & _
                "and grup = '" & Replace(detail.Fields("grup").Value & "", "'", "''") & "' " & _
                "and subgrup = '" & Replace(detail.Fields("subgrup").Value & "", "'", "''") & "' "
                SQLCommand(conn, rs, query)
            End If

            ' Substitutes page six at a time and wrap to 0. With 14 substitutes the offset goes 0,
            ' 6, 12, then back to 0 because 18 >= 14.
            If IA(TextP2.Text) + 6 >= rs.RecordCount Then
                TextP2.Text = "0"
            Else
                TextP2.Text = IA(TextP2.Text) + 6
            End If

            Display_Paket()
        End If

    End Sub

    ''' <summary>
    ''' Works the same as ButtonNext2_Click but serves the window's third row. Its offset is kept in
    ''' TextP3, so each slot holds its own substitute page.
    ''' </summary>
    Private Sub ButtonNext3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext3.Click
        Dim cek As New ADODB.Recordset
        Dim detail As New ADODB.Recordset
        Dim rs As New ADODB.Recordset
        Dim statuschange As Object

        If Not TextID.Text = "" Then
            query = "select * from (" & _
            "select mb.nama, mb.grup, mb.subgrup, statuschange, dense_rank() over (order by pd.transaksipaketdetail_id) rownumber " & _
            "from transaksipaketdetail pd left join barang on pd.barang_id = barang.barang_id " & _
            "left join masterbarang mb on barang.masterbarang_id = mb.masterbarang_id " & _
            "where transaksidetail_id = '" & IP(TextID.Text) & "' " & _
            "and statusmain <> 1 and statusvisible = 1 " & _
            "and statuschange <> 'NONE') t " & _
            "where t.rownumber between " & IA(TextP.Text) + 1 & " AND " & IA(TextP.Text) + 3 & " "


            SQLCommand(conn, detail, query)
            ' Two forward moves select the third row of the current window.
            detail.Move(1)
            detail.Move(1)
            statuschange = detail.Fields("statuschange").Value

            If statuschange = "SAME GROUP" Then
                query = "select distinct nama, namalain from masterbarang where statusaktif = 1 and grup = '" & Replace(detail.Fields("grup").Value & "", "'", "''") & "' " & _
                "UNION ALL " & _
                "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                "where c.statusjual = 1 and m.statusaktif = 1 " & _
                "and grup = '" & Replace(detail.Fields("grup").Value & "", "'", "''") & "' "
                SQLCommand(conn, rs, query)
            ElseIf statuschange = "SAME DEPARTMENT" Then
                query = "select distinct nama, namalain from masterbarang where statusaktif = 1 and grup = '" & Replace(detail.Fields("grup").Value & "", "'", "''") & "' " & _
                "and subgrup = '" & Replace(detail.Fields("subgrup").Value & "", "'", "''") & "' " & _
                "UNION ALL " & _
                "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                "where c.statusjual = 1 and m.statusaktif = 1 " & _
                "and grup = '" & Replace(detail.Fields("grup").Value & "", "'", "''") & "' " & _
                "and subgrup = '" & Replace(detail.Fields("subgrup").Value & "", "'", "''") & "' "
                SQLCommand(conn, rs, query)
            End If

            If IA(TextP3.Text) + 6 >= rs.RecordCount Then
                TextP3.Text = "0"
            Else
                TextP3.Text = IA(TextP3.Text) + 6
            End If

            Display_Paket()
        End If

    End Sub

    ''' <summary>
    ''' Pages the component list. The count uses the same filters as the ranked window, so the wrap
    ''' point matches the rows that window can return.
    ''' </summary>
    Private Sub ButtonNextPaket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNextPaket.Click
        Dim cek As New ADODB.Recordset

        query = "select count(mb.nama) from transaksipaketdetail pd left join barang on pd.barang_id = barang.barang_id " & _
        "left join masterbarang mb on barang.masterbarang_id = mb.masterbarang_id " & _
        "where transaksidetail_id = '" & IP(TextID.Text) & "' " & _
        "and statusmain <> 1 and statusvisible = 1 " & _
        "and statuschange <> 'NONE' "
        SQLCommand(conn, cek, query)

        ' Components page three at a time and wrap to 0. With 7 components TextP goes 0, 3, 6,
        ' then back to 0 because 9 >= 7.
        If IA(TextP.Text) + 3 >= cek.Fields(0).Value Then
            TextP.Text = "0"
        Else
            TextP.Text = IA(TextP.Text) + 3
        End If

        Display_Paket()
    End Sub

    ''' <summary>
    ''' Runs on both show and hide, but only showing resets the offsets.
    ''' </summary>
    Private Sub PanelPaket_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelPaket.VisibleChanged
        If PanelPaket.Visible Then
            Dim cek As New ADODB.Recordset

            ' All four offsets return to 0, so a newly shown package starts at its first page of
            ' components and of each substitute slot.
            TextP1.Text = "0"
            TextP2.Text = "0"
            TextP3.Text = "0"
            TextP.Text = "0"
            ButtonNextPaket.Visible = False

            query = "select count(mb.nama) from transaksipaketdetail pd left join barang on pd.barang_id = barang.barang_id " & _
            "left join masterbarang mb on barang.masterbarang_id = mb.masterbarang_id " & _
            "where transaksidetail_id = '" & IP(TextID.Text) & "' " & _
            "and statusmain <> 1 and statusvisible = 1 " & _
            "and statuschange <> 'NONE' "
            SQLCommand(conn, cek, query)

            ' One page holds three components, so the pager is shown only when more exist. With
            ' exactly 3 components it stays hidden.
            If IA(cek.Fields(0).Value) > 3 Then
                ButtonNextPaket.Visible = True
            End If

            Display_Paket()

        End If

    End Sub

End Class
