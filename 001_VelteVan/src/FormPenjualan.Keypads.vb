Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.Odbc

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

#Region "textbox,datagrid operation"

    Private Sub Display_PilihanMenu()
        Dim cm As CurrencyManager
        Dim name As String
        Dim RS As New ADODB.Recordset
        Dim IsDicount As Boolean
        ' Whatever was picked into TextFoodPilih is echoed to the label, and the quantity is reset
        ' to 1 so each new pick starts from a single unit.
        LabelPilihan.Text = TextFoodPilih.Text
        TextJumlahPilih.Text = "1"
        name = IP(TextFoodPilih.Text)
        IsDicount = False
        ' A " *" marker means the pick is a unit conversion, not the base item. The test is > 0
        ' rather than >= 0, so a marker at position 0 is ignored. For an IP result such as "KOPI
        ' *BOX", the name becomes "KOPI" and, in the Else branch below, the unit becomes "BOX"
        ' (the text after marker index 4 + 2).
        If IP(TextFoodPilih.Text).ToString.IndexOf(" *") > 0 Then
            name = name.Substring(0, name.IndexOf(" *"))
            IsDicount = True
        End If

        ' The price lookup, the detail insert and the panel switching all run only while the
        ' category panel is showing. The grid refresh at the end runs either way.
        If PanelKategori.Visible Then
            If IsDicount = False Then
                ' Plain items take HargaJual from MasterBarang. Converted units read the price
                ' from conversibarang, matched on both item name and unit1.
                query = "select HargaJual from MasterBarang where nama = '" & name & "' "
            Else
                Dim unit As String
                unit = IP(TextFoodPilih.Text).ToString.Substring(IP(TextFoodPilih.Text).ToString.IndexOf(" *") + 2)
                query = "select c.harga from conversibarang c left join " & _
                "masterbarang on c.masterbarang_id = masterbarang.masterbarang_id where nama = '" & name & "' and unit1 = '" & unit & "' "
            End If
            SQLCommand(conn, RS, query)

            ' When no row matches, LabelHarga keeps whatever text it held before, so a stale price
            ' can stay on screen.
            If Not RS.EOF Then
                LabelHarga.Text = "Rp." & Angka(IA(RS.Fields(0).Value))
            End If

            Dim str As String
            ' One generated transaksidetail ID is both shown in TextID and passed to Masuk_Detail,
            ' which keeps the on-screen ID and the inserted detail row in step.
            str = Generate_ID(conn, "transaksidetail")

            TextID.Text = str

            Masuk_Detail(str)

            ' All three input panels are hidden first, so that exactly one layout comes back on
            ' when the item is found. If the statuspaket lookup returns no row, all three stay
            ' hidden.
            PanelNumpad.Visible = False
            PanelDigit.Visible = False
            PanelPaket.Visible = False

            ' RS is reused for a second query. A statuspaket of 1 opens the package panel; any
            ' other value opens the numeric pad and digit panels for entering a quantity.
            query = "select statuspaket from MasterBarang where nama = '" & name & "' "
            SQLCommand(conn, RS, query)

            If Not RS.EOF Then
                If IA(RS.Fields(0).Value) = 1 Then
                    PanelPaket.Visible = True
                Else
                    PanelNumpad.Visible = True
                    PanelDigit.Visible = True
                End If
            End If

        End If

        ' The detail grid is reloaded for the transaction in TextIDC after the insert, so the new
        ' line is visible.
        Fill_TransaksiDetail(TextIDC.Text)

        ' The CurrencyManager gives the bound row count. Scrolling to that count moves the grid to
        ' its last, newest row.
        cm = CType(Me.BindingContext(Me.DataGridTransaksi.DataSource, Me.DataGridTransaksi.DataMember), CurrencyManager)
        DataGridTransaksi.ScrollToRow(cm.Count)

    End Sub

#End Region

#Region "Variabel Keterangan"

    Private Sub TextJumlahPilih_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextJumlahPilih.TextChanged
        ' A quantity that IA turns into 0, such as an empty box after every digit has been
        ' deleted, is shown as "1 x" rather than "0 x".
        If IA(TextJumlahPilih.Text) = 0 Then
            LabelJumlah.Text = "1 x"
        Else
            LabelJumlah.Text = TextJumlahPilih.Text & " x"
        End If
    End Sub

#End Region

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        ' The edit-mode label and its Ubah/Cancel buttons are hidden before Call_CancelBaru runs,
        ' so the form does not keep showing edit controls after closing.
        LabelEditMode.Visible = False
        ButtonUbah.Visible = False
        ButtonCancel.Visible = False

        Call_CancelBaru()
    End Sub


    ''' <summary>
    ''' Totals are computed from the rows currently in the transaction grid's bound view. It returns
    ''' True when the totals were written. On any exception the Catch swallows it and the function
    ''' falls through, returning Boolean's default, False, with the totals left unchanged.
    ''' </summary>
    Private Function Calculate_Netto() As Boolean
        Try

            Dim cm As CurrencyManager
            cm = CType(Me.BindingContext(Me.DataGridTransaksi.DataSource, Me.DataGridTransaksi.DataMember), CurrencyManager)
            Dim data As DataView = CType(cm.List, DataView)
            Dim row As DataRow
            Dim i As Integer = 0
            Dim T1 As Double = 0
            Dim T2 As Double = 0
            ' Rows are walked in view order through the CurrencyManager. Rows whose No contains
            ' "P" count toward the rupiah total but not toward the item count.
            While i < cm.Count
                row = data.Item(i).Row
                If IP(row("No").ToString).ToString.IndexOf("P") < 0 Then
                    T1 += IA(row("Qty").ToString)
                End If
                ' Each line adds Qty × Harga × (1 − Disc/100). For example, Qty 2, Harga 10000 and
                ' Disc 10 give 2 × 10000 × 0.9 = 18000.
                T2 += (IA(row("Qty").ToString) * IA(row("Harga").ToString) * (1 - (IA(row("Disc").ToString) / 100)))

                i += 1
            End While
            TextTotalItem.Text = Angka(T1)
            TextTotalRupiah.Text = Angka(T2)
            Return True
        Catch ex As Exception

        End Try

    End Function

#Region "tombol num,key,notes,printing"


    ''' <summary>
    ''' A pressed digit goes to whichever screen is active, checked in a fixed order: new-info
    ''' panel, menu, cashier, then the Z grid. The first visible panel wins, so overlapping visible
    ''' panels send input only to the earliest one.
    ''' </summary>
    Private Sub Enter_NumPad(ByVal B As Button)

        If PanelInfoBaru.Visible Then
            TextJumlahBaru.Text = TextJumlahBaru.Text & B.Text
        ElseIf PanelMenu.Visible Then
            Input_Jumlah(B.Text)
        ElseIf PanelKasir.Visible Then
            ' Lavender background marks the active field on the cashier screen. Without it, digits
            ' go to the payment amount.
            If TextNotesBayar.BackColor = Color.Lavender Then
                TextNotesBayar.Text = TextNotesBayar.Text & B.Text
            Else
                TextTotalBayar.Text = TextTotalBayar.Text & B.Text
            End If
        ElseIf PanelKasirMenu.Visible And PanelZ.Visible Then
            Dim cm As CurrencyManager
            cm = CType(Me.BindingContext(Me.DataGridZ.DataSource, Me.DataGridZ.DataMember), CurrencyManager)
            Dim data As DataView = CType(cm.List, DataView)
            Dim row As DataRow

            ' A Position of -1 means the Z grid has no current row, so there is no Jumlah cell to
            ' edit.
            If cm.Position = -1 Then Exit Sub
            ' The row index comes from TextPos.Text rather than cm.Position, so TextPos must hold
            ' a valid index into the view. The digit is appended as text to the Jumlah cell, which
            ' means the "00" key adds two characters.
            row = data.Item(TextPos.Text).Row
            row("Jumlah") = row("Jumlah") & B.Text

        End If

    End Sub

    ''' <summary>
    ''' Deletion follows the same panel order as Enter_NumPad. It removes the last character of the
    ''' field that would have received a digit, and does nothing when that field is already empty.
    ''' </summary>
    Private Sub Delete_NumPad()
        If PanelInfoBaru.Visible Then
            If TextJumlahBaru.Text.Length > 0 Then
                TextJumlahBaru.Text = TextJumlahBaru.Text.Remove(TextJumlahBaru.Text.Length - 1, 1)
            End If
        ElseIf PanelMenu.Visible Then
            If TextJumlahPilih.Text.Length > 0 Then
                TextJumlahPilih.Text = TextJumlahPilih.Text.Remove(TextJumlahPilih.Text.Length - 1, 1)
            End If
        ElseIf PanelKasir.Visible Then
            If TextNotesBayar.BackColor = Color.Lavender Then
                If TextNotesBayar.Text.Length > 0 Then
                    TextNotesBayar.Text = TextNotesBayar.Text.Remove(TextNotesBayar.Text.Length - 1, 1)
                End If
            Else
                If TextTotalBayar.Text.Length > 0 Then
                    TextTotalBayar.Text = TextTotalBayar.Text.Remove(TextTotalBayar.Text.Length - 1, 1)
                End If
            End If
        ElseIf PanelKasirMenu.Visible And PanelZ.Visible Then
            Dim cm As CurrencyManager
            cm = CType(Me.BindingContext(Me.DataGridZ.DataSource, Me.DataGridZ.DataMember), CurrencyManager)
            Dim data As DataView = CType(cm.List, DataView)
            Dim row As DataRow

            If cm.Position = -1 Then Exit Sub
            row = data.Item(TextPos.Text).Row
            ' Jumlah is handled as a string through late binding, trimming one character the way
            ' the other fields do.
            If row("Jumlah").Length > 0 Then
                row("Jumlah") = row("Jumlah").Remove(row("Jumlah").Length - 1, 1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Letter, Space and Tab keys append to the active text target. Space and Tab become a blank
    ''' and a tab character, and every other key appends its caption in upper case.
    ''' </summary>
    Private Sub Enter_KeyPad(ByVal B As Button)
        If PanelInfoBaru.Visible Then
            If B.Text = "Space" Then
                ' Each Lavender-marked field receives the character on its own test, so if more
                ' than one were marked, all of them would grow together.
                If TextNamaBaru.BackColor = Color.Lavender Then TextNamaBaru.Text = TextNamaBaru.Text & " "
                If TextPhone.BackColor = Color.Lavender Then TextPhone.Text = TextPhone.Text & " "
                If TextAddress.BackColor = Color.Lavender Then TextAddress.Text = TextAddress.Text & " "
            ElseIf B.Text = "Tab" Then
                If TextNamaBaru.BackColor = Color.Lavender Then TextNamaBaru.Text = TextNamaBaru.Text & vbTab
                If TextPhone.BackColor = Color.Lavender Then TextPhone.Text = TextPhone.Text & vbTab
                If TextAddress.BackColor = Color.Lavender Then TextAddress.Text = TextAddress.Text & vbTab

            Else
                If TextNamaBaru.BackColor = Color.Lavender Then TextNamaBaru.Text = TextNamaBaru.Text & B.Text.ToUpper
                If TextPhone.BackColor = Color.Lavender Then TextPhone.Text = TextPhone.Text & B.Text.ToUpper
                If TextAddress.BackColor = Color.Lavender Then TextAddress.Text = TextAddress.Text & B.Text.ToUpper
            End If
        ElseIf PanelMenu.Visible Then
            ' In the menu, an open notes panel takes priority. Otherwise TextCari's ReadOnly flag
            ' picks the target: when read-only, typing edits LabelNama; when editable, typing
            ' extends the search text.
            If PanelNotes.Visible Then
                If B.Text = "Space" Then
                    TextNotes.Text = TextNotes.Text & " "
                ElseIf B.Text = "Tab" Then
                    TextNotes.Text = TextNotes.Text & vbTab
                Else
                    TextNotes.Text = TextNotes.Text & B.Text.ToUpper
                End If
            Else
                If TextCari.ReadOnly = True Then
                    If B.Text = "Space" Then
                        LabelNama.Text = LabelNama.Text & " "
                    ElseIf B.Text = "Tab" Then
                        LabelNama.Text = LabelNama.Text & vbTab
                    Else
                        LabelNama.Text = LabelNama.Text & B.Text.ToUpper
                    End If
                Else
                    If B.Text = "Space" Then
                        TextCari.Text = TextCari.Text & " "
                    ElseIf B.Text = "Tab" Then
                        TextCari.Text = TextCari.Text & vbTab
                    Else
                        TextCari.Text = TextCari.Text & B.Text.ToUpper
                    End If
                End If
            End If
        ElseIf PanelKasir.Visible And PanelNotes.Visible Then
            If B.Text = "Space" Then
                TextNotes.Text = TextNotes.Text & " "
            ElseIf B.Text = "Tab" Then
                TextNotes.Text = TextNotes.Text & vbTab
            Else
                TextNotes.Text = TextNotes.Text & B.Text.ToUpper
            End If
        End If

    End Sub

    ''' <summary>
    ''' Backspace follows the same routing as Enter_KeyPad and removes one trailing character from
    ''' each target that has text.
    ''' </summary>
    Private Sub Delete_KeyPad()
        If PanelInfoBaru.Visible Then
            For Each t As TextBox In {TextNamaBaru, TextPhone, TextAddress}
                If t.BackColor = Color.Lavender AndAlso t.Text.Length > 0 Then t.Text = t.Text.Remove(t.Text.Length - 1, 1)
            Next
        ElseIf PanelMenu.Visible Then
            If PanelNotes.Visible Then
                If TextNotes.Text.Length > 0 Then
                    TextNotes.Text = TextNotes.Text.Remove(TextNotes.Text.Length - 1, 1)
                End If
            Else
                If TextCari.ReadOnly = True Then
                    If LabelNama.Text.Length > 0 Then
                        LabelNama.Text = LabelNama.Text.Remove(LabelNama.Text.Length - 1, 1)
                    End If
                Else
                    If TextCari.Text.Length > 0 Then
                        TextCari.Text = TextCari.Text.Remove(TextCari.Text.Length - 1, 1)
                    End If
                End If
            End If
        ElseIf PanelKasir.Visible And PanelNotes.Visible Then
            If TextNotes.Text.Length > 0 Then
                TextNotes.Text = TextNotes.Text.Remove(TextNotes.Text.Length - 1, 1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter commits what was typed, based on which screen is active. PanelKey is hidden at the end
    ''' in every branch, including the new-info panel, which commits nothing here.
    ''' </summary>
    Private Sub EnterKeyPad()
        Dim RS As ADODB.Recordset
        If PanelInfoBaru.Visible Then

        ElseIf PanelMenu.Visible Then
            If PanelNotes.Visible Then
                Edit_Notes(TextNotes.Text)
            Else
                If TextCari.ReadOnly = True Then
                    ' With the search box locked, Enter saves LabelNama into the name column of
                    ' the current transaction, identified by TextIDC.
                    query = "update transaksi set name = '" & IP(LabelNama.Text) & "' " & _
                    "where transaksi_id = '" & TextIDC.Text & "' "
                    conn.Execute(query)

                    PanelKey.Visible = False

                Else
                    ' An empty search commits nothing, but the box is locked again either way,
                    ' which sends later keystrokes to LabelNama.
                    If TextCari.Text <> "" Then
                        Set_InitialFood()
                    End If
                    TextCari.ReadOnly = True
                End If
            End If

        ElseIf PanelKasir.Visible Then
            PanelKey.Visible = False
            PanelNotes.Visible = False
            ' StatusOtorisasi, set elsewhere, decides what the typed notes authorise. PAYMENT
            ' passes them to Payment_FOC, and PROGRAM treats them as the authorisation text for
            ' the selected promotion.
            If StatusOtorisasi = "PAYMENT" Then
                Payment_FOC(IP(TextNotes.Text))
            ElseIf StatusOtorisasi = "PROGRAM" Then
                RS = New ADODB.Recordset
                TextOtorisasi.Text = TextNotes.Text
                ' keterangan is stored as "<promo> [<authorisation>]", with single quotes doubled
                ' in both parts so they survive inside the SQL literal.
                query = "update transaksi set keterangan = '" & ComboPromo.Text.Replace("'", "''") & " [" & TextOtorisasi.Text.Replace("'", "''") & "]" & "' where transaksi_id = '" & TextIDC.Text & "' "
                ExecuteQuery(conn, query)

                ' Only a program whose tanggalmulai..tanggalselesai range includes today and whose
                ' name matches the combo is applied. The first matching row's ID goes to
                ' Set_Discount; with no match, the keterangan is still saved but no discount is
                ' set.
                query = "select programdiscount_id, statusotorisasi from programdiscount where tanggalmulai <= '" & Format_Date(Now.Date) & "' and tanggalselesai >= '" & Format_Date(Now.Date) & "' and program = '" & ComboPromo.Text.Replace("'", "''") & "' "

                SQLCommand(conn, RS, query)
                If Not RS.EOF Then
                    Set_Discount(RS.Fields("programdiscount_id").Value)
                End If
            End If
        End If
        PanelKey.Visible = False
    End Sub

    ''' <summary>
    ''' ESC works in two stages. A field with text is cleared first, and pressing ESC again on an
    ''' empty field closes or commits.
    ''' </summary>
    Private Sub EscKeyPad()
        If PanelInfoBaru.Visible Then
            ' The target defaults to the name field, and later Lavender checks override it, so
            ' Address wins over Phone and Phone wins over Nama.
            Dim typed As TextBox = TextNamaBaru
            If TextPhone.BackColor = Color.Lavender Then typed = TextPhone
            If TextAddress.BackColor = Color.Lavender Then typed = TextAddress
            If typed.Text = "" Then
                PanelKey.Visible = False
            Else
                typed.Text = ""
            End If
        ElseIf PanelMenu.Visible Then
            If PanelNotes.Visible Then
                ' An empty notes box is passed to Edit_Notes, so a second ESC commits empty notes.
                If TextNotes.Text = "" Then
                    Edit_Notes(TextNotes.Text)

                Else
                    TextNotes.Text = ""
                End If
            Else
                ' When LabelNama is being edited, ESC saves the name just as Enter does. It does
                ' not discard it.
                If TextCari.ReadOnly = True Then
                    query = "update transaksi set name = '" & IP(LabelNama.Text) & "' " & _
                    "where transaksi_id = '" & TextIDC.Text & "' "
                    conn.Execute(query)

                    PanelKey.Visible = False
                    Exit Sub
                Else
                    ' Leaving search mode clears the query and locks the box, so later keys go
                    ' back to LabelNama.
                    TextCari.Text = ""
                    TextCari.ReadOnly = True
                    PanelKey.Visible = False
                End If
            End If
        ElseIf PanelKasir.Visible Then
            ' On the cashier screen ESC only closes the keypad and notes, with no authorisation
            ' applied.
            PanelKey.Visible = False
            PanelNotes.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This toggles LabelJumlahPilih between the "##" marker and "1"; pressing it again restores
    ''' "1".
    ''' </summary>
    Private Sub Button2Digit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2Digit.Click
        If LabelJumlahPilih.Text = "##" Then
            LabelJumlahPilih.Text = "1"
        Else
            LabelJumlahPilih.Text = "##"
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as Button2Digit, using the "###" marker.
    ''' </summary>
    Private Sub Button3Digit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3Digit.Click
        If LabelJumlahPilih.Text = "###" Then
            LabelJumlahPilih.Text = "1"
        Else
            LabelJumlahPilih.Text = "###"
        End If
    End Sub


    Private Sub PanelNumpad_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelNumpad.VisibleChanged
        ' The panel is raised when shown, so overlapping panels on the form cannot cover it.
        If PanelNumpad.Visible = True Then PanelNumpad.BringToFront()
    End Sub

    Private Sub PanelNotes_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelNotes.VisibleChanged
        If PanelNotes.Visible = True Then PanelNotes.BringToFront()
    End Sub

    Private Sub PanelKey_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelKey.VisibleChanged
        If PanelKey.Visible = True Then PanelKey.BringToFront()
    End Sub

    ''' <summary>
    ''' Each digit button passes itself, and Enter_NumPad appends the button's Text, so a key's
    ''' caption is the value it enters.
    ''' </summary>
    Private Sub ButtonNum1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNum1.Click
        Enter_NumPad(ButtonNum1)
    End Sub

    Private Sub ButtonNum2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNum2.Click
        Enter_NumPad(ButtonNum2)
    End Sub

    Private Sub ButtonNum3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNum3.Click
        Enter_NumPad(ButtonNum3)
    End Sub

    Private Sub ButtonNum4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNum4.Click
        Enter_NumPad(ButtonNum4)
    End Sub

    Private Sub ButtonNum5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNum5.Click
        Enter_NumPad(ButtonNum5)
    End Sub

    Private Sub ButtonNum6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNum6.Click
        Enter_NumPad(ButtonNum6)
    End Sub

    Private Sub ButtonNum7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNum7.Click
        Enter_NumPad(ButtonNum7)
    End Sub

    Private Sub ButtonNum8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNum8.Click
        Enter_NumPad(ButtonNum8)
    End Sub

    Private Sub ButtonNum9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNum9.Click
        Enter_NumPad(ButtonNum9)
    End Sub

    Private Sub ButtonNum0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNum0.Click
        Enter_NumPad(ButtonNum0)
    End Sub

    Private Sub ButtonNum00_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNum00.Click
        Enter_NumPad(ButtonNum00)
    End Sub

    Private Sub ButtonNumDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNumDel.Click
        Delete_NumPad()
    End Sub

    ''' <summary>
    ''' Letter and digit keys forward their own button, and Enter_KeyPad uses the caption as the
    ''' character to append.
    ''' </summary>
    Private Sub ButtonKey1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKey1.Click
        Enter_KeyPad(ButtonKey1)
    End Sub

    Private Sub ButtonKey2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKey2.Click
        Enter_KeyPad(ButtonKey2)
    End Sub

    Private Sub ButtonKey3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKey3.Click
        Enter_KeyPad(ButtonKey3)
    End Sub

    Private Sub ButtonKey4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKey4.Click
        Enter_KeyPad(ButtonKey4)
    End Sub

    Private Sub ButtonKey5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKey5.Click
        Enter_KeyPad(ButtonKey5)
    End Sub

    Private Sub ButtonKey6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKey6.Click
        Enter_KeyPad(ButtonKey6)
    End Sub

    Private Sub ButtonKey7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKey7.Click
        Enter_KeyPad(ButtonKey7)
    End Sub

    Private Sub ButtonKey8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKey8.Click
        Enter_KeyPad(ButtonKey8)
    End Sub

    Private Sub ButtonKey9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKey9.Click
        Enter_KeyPad(ButtonKey9)
    End Sub

    Private Sub ButtonKey0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKey0.Click
        Enter_KeyPad(ButtonKey0)
    End Sub

    Private Sub ButtonKeyA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyA.Click
        Enter_KeyPad(ButtonKeyA)
    End Sub

    Private Sub ButtonKeyB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyB.Click
        Enter_KeyPad(ButtonKeyB)
    End Sub

    Private Sub ButtonKeyC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyC.Click
        Enter_KeyPad(ButtonKeyC)
    End Sub

    Private Sub ButtonKeyD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyD.Click
        Enter_KeyPad(ButtonKeyD)
    End Sub

    Private Sub ButtonKeyE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyE.Click
        Enter_KeyPad(ButtonKeyE)
    End Sub

    Private Sub ButtonKeyF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyF.Click
        Enter_KeyPad(ButtonKeyF)
    End Sub

    Private Sub ButtonKeyG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyG.Click
        Enter_KeyPad(ButtonKeyG)
    End Sub

    Private Sub ButtonKeyH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyH.Click
        Enter_KeyPad(ButtonKeyH)
    End Sub

    Private Sub ButtonKeyI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyI.Click
        Enter_KeyPad(ButtonKeyI)
    End Sub

    Private Sub ButtonKeyJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyJ.Click
        Enter_KeyPad(ButtonKeyJ)
    End Sub

    Private Sub ButtonKeyK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyK.Click
        Enter_KeyPad(ButtonKeyK)
    End Sub

    Private Sub ButtonKeyL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyL.Click
        Enter_KeyPad(ButtonKeyL)
    End Sub

    Private Sub ButtonKeyM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyM.Click
        Enter_KeyPad(ButtonKeyM)
    End Sub

    Private Sub ButtonKeyN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyN.Click
        Enter_KeyPad(ButtonKeyN)
    End Sub

    Private Sub ButtonKeyO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyO.Click
        Enter_KeyPad(ButtonKeyO)
    End Sub

    Private Sub ButtonKeyP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyP.Click
        Enter_KeyPad(ButtonKeyP)
    End Sub

    Private Sub ButtonKeyQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyQ.Click
        Enter_KeyPad(ButtonKeyQ)
    End Sub

    Private Sub ButtonKeyR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyR.Click
        Enter_KeyPad(ButtonKeyR)
    End Sub

    Private Sub ButtonKeyS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyS.Click
        Enter_KeyPad(ButtonKeyS)
    End Sub

    Private Sub ButtonKeyT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyT.Click
        Enter_KeyPad(ButtonKeyT)
    End Sub

    Private Sub ButtonKeyU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyU.Click
        Enter_KeyPad(ButtonKeyU)
    End Sub

    Private Sub ButtonKeyV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyV.Click
        Enter_KeyPad(ButtonKeyV)
    End Sub

    Private Sub ButtonKeyW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyW.Click
        Enter_KeyPad(ButtonKeyW)
    End Sub

    Private Sub ButtonKeyX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyX.Click
        Enter_KeyPad(ButtonKeyX)
    End Sub

    Private Sub ButtonKeyY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyY.Click
        Enter_KeyPad(ButtonKeyY)
    End Sub

    Private Sub ButtonKeyZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyZ.Click
        Enter_KeyPad(ButtonKeyZ)
    End Sub

    ''' <summary>
    ''' Space and Tab are recognised by the exact captions "Space" and "Tab", so changing those
    ''' button texts would make them type the words instead.
    ''' </summary>
    Private Sub ButtonKeySpace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeySpace.Click
        Enter_KeyPad(ButtonKeySpace)
    End Sub

    Private Sub ButtonKeyTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyTab.Click
        Enter_KeyPad(ButtonKeyTab)
    End Sub

    Private Sub ButtonKeyDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyDel.Click
        Delete_KeyPad()
    End Sub

    ''' <summary>
    ''' Enter and ESC go to EscKeyPad/EnterKeyPad, which decide between committing, clearing and
    ''' closing.
    ''' </summary>
    Private Sub ButtonKeyEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyEnter.Click
        EnterKeyPad()
    End Sub

    Private Sub ButtonKeyESC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyESC.Click
        EscKeyPad()
    End Sub

    ''' <summary>
    ''' This shows the time elapsed since the start time in TextStart as hh:mm:ss.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim s As Long
        Dim hr As String
        Dim mn As String
        Dim sc As String

        ' The current time is rebuilt from its parts and parsed by CDate, so the difference is
        ' counted in whole seconds.
        s = DateDiff(DateInterval.Second, CDate(TextStart.Text), CDate(Now.Year & "-" & Now.Month & "-" & Now.Day & " " & Now.Hour & ":" & Now.Minute & ":" & Now.Second))

        ' For example, s = 3725 gives hr 1, mn 125 \ 60 = 2 and sc 5, displayed as "01:02:05".
        ' Hours do not wrap at 24, so 90000 seconds shows "25:00:00".
        hr = s \ 3600

        mn = (s Mod 3600) \ 60
        sc = (s Mod 3600) Mod 60
        ' The numbers are converted to strings so that single digits can be padded to two
        ' characters. Three-digit hours are left as they are.
        If hr.Length = 1 Then hr = "0" & hr
        If mn.Length = 1 Then mn = "0" & mn
        If sc.Length = 1 Then sc = "0" & sc

        LabelDuration.Text = hr & ":" & mn & ":" & sc
    End Sub

    ''' <summary>
    ''' Each tick advances counterupdate. On the tick where it reaches exactly 3600 while onupdate
    ''' is False, CheckForUpdates runs once.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        counterupdate = counterupdate + 1

        If counterupdate = 3600 And onupdate = False Then
            CheckForUpdates()

            ' The counter is reset and onupdate is set, so while that flag stays True this branch
            ' is skipped and the check is not repeated from here.
            counterupdate = 0
            onupdate = True
        End If


    End Sub
#End Region
End Class
