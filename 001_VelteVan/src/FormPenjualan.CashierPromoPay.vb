' Prepares the cashier view of one open transaction and drives its promotion and payment-type
' pickers. Set_Kasir loads the promo list, the transaction's saved program, the active payment
' types and the open-order grid, then fills the header labels for the transaction whose ID is
' already in TextIDC. Promotions and payment types each show at most six at a time on fixed
' buttons. A text box holds the page offset (TextPromo, TextPay), the Display_ method queries one
' page by dense rank, the Create_ method paints one button per row, and the Set_...Aktif method
' highlights one button and copies its caption into the selection box (TextPromoPilih,
' TextPayPilih). StatusCreatePromo must be 1 while the saved promotion is loaded, so that the
' selection is not echoed into ComboPromo. Picking a payment type then decides which entry panel
' is shown, and it may ask for a note or a password, or add a fixed charge.
Imports ADODB
Imports System.Math
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pads txt on the left with spaces up to n characters, or cuts it to its first n characters
    ''' when it is already n long or longer. For example, ("12", 5) gives "   12" and ("ABCDEFG", 3)
    ''' gives "ABC". The return type is left undeclared, so callers receive an Object.
    ''' </summary>
    Public Function Give_Space_Before(ByVal txt As String, ByVal n As Integer)
        If Len(txt) < n Then
            ' Each pass adds one space and at most n - Len(txt) passes are needed, so n iterations
            ' always reach the width; the early exit stops once it is reached.
            For i = 1 To n
                If Len(txt) >= n Then
                    Exit For
                Else
                    txt = " " & txt
                End If
            Next
        Else
            ' Also reached when the length equals n, where Substring(0, n) returns the text
            ' unchanged.
            txt = txt.Substring(0, n)
        End If
        Give_Space_Before = txt
    End Function

    ''' <summary>
    ''' Right-padding mirror of Give_Space_Before: ("12", 5) gives "12   ", and ("ABCDEFG", 3) is
    ''' still cut to "ABC".
    ''' </summary>
    Public Function Give_Space_After(ByVal txt As String, ByVal n As Integer)
        If Len(txt) < n Then
            For i = 1 To n
                If Len(txt) >= n Then
                    Exit For
                Else
                    txt = txt & " "
                End If
            Next
        Else
            txt = txt.Substring(0, n)
        End If
        Give_Space_After = txt
    End Function

    ''' <summary>
    ''' Loads the cashier panel for the transaction whose ID is already in TextIDC. Meja is the
    ''' table number; an empty Meja changes the grid filter and hides the split panel. Every query
    ''' below reuses the one recordset rs and the shared query string.
    ''' </summary>
    Private Sub Set_Kasir(ByVal Meja As String)
        Dim rs As New Recordset

        ' Reset here, so a value of 1 seen after Fill_OrderDetail further down can only come from
        ' calls made during this load.
        StatusSplit = 0
        TextOtorisasi.Text = ""

        ' PROMO ---------------------------------------------------------------------------------------------------------------------------------
        PanelPromo.Visible = False
        ' The combo gets a blank first entry, then "X", then every program active today; "X" is
        ' added only when at least one program is active.
        ComboPromo.Items.Clear()
        ComboPromo.Items.Add("")
        ' A program counts as active when today lies between its start and end dates inclusive;
        ' rows with an empty program name are excluded.
        query = "select distinct program from programdiscount where tanggalmulai <= '" & Format_Date(Now.Date) & "' and tanggalselesai >= '" & Format_Date(Now.Date) & "' and program <> '' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            PanelPromo.Visible = True
            ComboPromo.Items.Add("X")
            Do While rs.EOF = False
                ComboPromo.Items.Add(rs.Fields("program").Value)
                rs.Move(1)
            Loop
        End If

        ' Held at 1 while the saved promotion is loaded so TextPromoPilih_TextChanged does not
        ' copy it into ComboPromo. It is cleared only after Display_Promo, which can also change
        ' TextPromoPilih through Set_PromoAktif.
        StatusCreatePromo = 1
        ' The left join keeps the transaction row even without a programdiscount; program then
        ' comes back empty and the selection falls back to "X".
        query = "select program from transaksi left join programdiscount on transaksi.programdiscount_id = programdiscount.programdiscount_id where transaksi_id = '" & Replace(TextIDC.Text, "'", "''") & "' "
        SQLCommand(conn, rs, query)
        If IP(rs.Fields("program").Value) <> "" Then
            TextPromoPilih.Text = IP(rs.Fields("program").Value)
        Else
            TextPromoPilih.Text = "X"
        End If
        Call Display_Promo()
        StatusCreatePromo = 0

        ' Hidden unless more than six programs are active, six being the number of promo buttons;
        ' with exactly six, one page holds them all.
        ButtonNextPromo.Visible = False
        query = "select count(distinct program) from programdiscount where tanggalmulai <= '" & Format_Date(Now.Date) & "' and tanggalselesai >= '" & Format_Date(Now.Date) & "' and program <> '' "
        SQLCommand(conn, rs, query)
        If IA(rs.Fields(0).Value) > 6 Then
            ButtonNextPromo.Visible = True
        End If
        ' ---------------------------------------------------------------------------------------------------------------------------------------

        ' TIPE PEMBAYARAN -----------------------------------------------------------------------------------------------------------------------
        ComboBayar.Items.Clear()
        ComboBayar.Items.Add("")

        ' Only active payment types (statusaktif = 1) are listed, after a blank first entry.
        query = "select distinct tipepembayaran from tipepembayaran where statusaktif = 1 "
        SQLCommand(conn, rs, query)
        Do While rs.EOF = False
            ComboBayar.Items.Add(rs.Fields("tipepembayaran").Value)
            rs.Move(1)
        Loop

        ' CASH is preselected in both the combo and TextPayPilih before Display_Pay runs, so
        ' Create_Pay highlights the CASH button if it is on the current page.
        ComboBayar.Text = "CASH"
        TextPayPilih.Text = "CASH"
        Call Display_Pay()

        ButtonNextPay.Visible = False
        query = "select count(distinct tipepembayaran) from tipepembayaran where statusaktif = 1 "
        SQLCommand(conn, rs, query)
        If IA(rs.Fields(0).Value) > 6 Then
            ButtonNextPay.Visible = True
        End If

        Call Display_Cash()
        ' ---------------------------------------------------------------------------------------------------------------------------------------

        If Meja <> "" Then
            ' With a table, the grid lists the other open, unpaid transactions (statusselesai = 0,
            ' jumlahbayar = 0) on tables other than this one. Without a table it lists unpaid
            ' transactions with statusselesai = 100 instead. Both lists are ordered by transaction
            ' ID.
            query = "select transaksi_id, transaksi.Name, Nomor 'Table' from transaksi left join meja on transaksi.meja_id = meja.meja_id where nomor <> '" & Replace(Meja, "'", "''") & "' and statusselesai = 0 and jumlahbayar = 0 order by transaksi_id "
        Else
            query = "select transaksi_id, transaksi.Name, Nomor 'Table' from transaksi left join meja on transaksi.meja_id = meja.meja_id where statusselesai = 100 and jumlahbayar = 0 order by transaksi_id "
        End If
        Call Enable_Grid(query)

        ' Re-reads the transaction by the ID in TextIDC; the fields below are read directly, so
        ' this load expects that row to exist and still have statusselesai = 0.
        query = "select transaksi.* from transaksi left join meja on transaksi.meja_id = meja.meja_id where statusselesai = 0 and transaksi_id = '" & Replace(TextIDC.Text, "'", "''") & "' "
        SQLCommand(conn, rs, query)

        LabelMejaC.Text = Meja
        LabelNamaC.Text = rs.Fields("Name").Value
        ' Only the time of day of the start timestamp is shown, as HH:mm:ss.
        LabelStartC.Text = Format(rs.Fields("tanggalin").Value, "HH:mm:ss")
        TextIDC.Text = rs.Fields("transaksi_id").Value
        LabelIDHariKasir.Text = rs.Fields("IDHari").Value
        ' Appending an empty string turns a database null in keterangan into empty text.
        TextOtorisasi.Text = rs.Fields("keterangan").Value & ""

        ' Splitting is offered only when the transaction sits at a table.
        If Meja = "" Then
            PanelSplit.Visible = False
        Else
            PanelSplit.Visible = True
        End If

        TextBayar.Text = ""

        Call Fill_OrderDetail(TextIDC.Text)

        ' Printing and adding a payment are hidden when one of the calls since the reset above has
        ' set StatusSplit to 1.
        If StatusSplit = 1 Then
            ButtonPrintC.Visible = False
            ButtonAddBayar.Visible = False
        Else
            ButtonPrintC.Visible = True
            ButtonAddBayar.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Shows one page of up to six active programs on ButtonPromo1 to ButtonPromo6, starting after
    ''' the offset in TextPromo, and marks the one equal to TextPromoPilih.
    ''' </summary>
    Private Sub Display_Promo()
        ButtonPromo1.Visible = False
        ButtonPromo2.Visible = False
        ButtonPromo3.Visible = False
        ButtonPromo4.Visible = False
        ButtonPromo5.Visible = False
        ButtonPromo6.Visible = False

        ' i counts the buttons filled so far. j records the page slot of the selected program and
        ' stays -1 when that program is not on this page.
        Dim i, j As Int32
        Dim rs As New Recordset

        i = 0
        j = -1
        ' dense_rank over program gives repeated program names the same rank, and distinct then
        ' collapses the repeats, so ranks number the distinct programs 1, 2, 3 and so on. With
        ' TextPromo = "6" the page holds ranks 7 to 12.
        query = "select * from (" _
              & "select distinct program, dense_rank() over (order by program) rownumber from programdiscount where program <> '' and tanggalmulai <= '" & Format_Date(Now.Date) & "' " _
              & "and tanggalselesai >= '" & Format_Date(Now.Date) & "') t " _
              & "where t.rownumber between " & IA(TextPromo.Text) + 1 & " AND " & IA(TextPromo.Text) + 6 & " "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            Do While rs.EOF = False
                Call Create_Promo(rs, i)

                If TextPromoPilih.Text = rs.Fields("program").Value Then
                    j = i
                End If

                i = i + 1
                rs.Move(1)
            Loop

            ' An "X" row is drawn in the next free slot. Create_Promo ignores slot 6, so the "X"
            ' button appears only on a page with fewer than six programs. When the page query
            ' returns nothing, no button is shown at all.
            query = "SELECT 'X' AS PROGRAM "
            SQLCommand(conn, rs, query)
            Call Create_Promo(rs, i)

            ' Set_PromoAktif is called only for a real program found on this page; an "X"
            ' selection is highlighted by Create_Promo's own comparison instead.
            If j <> -1 Then
                Call Set_PromoAktif(j)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills button counter + 1 (counter 0 to 5) with the current row's Program value. The button
    ''' gets Popup style when that value equals TextPromoPilih and Flat otherwise, and any other
    ''' counter changes nothing.
    ''' </summary>
    Private Sub Create_Promo(ByVal rs As Recordset, ByVal counter As Int32)

        Dim rs1 As New Recordset
        If counter = 0 Then
            ButtonPromo1.Visible = True
            ButtonPromo1.Text = rs.Fields("Program").Value
            If rs.Fields("Program").Value = TextPromoPilih.Text Then
                ButtonPromo1.FlatStyle = FlatStyle.Popup
            Else
                ButtonPromo1.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 1 Then
            ButtonPromo2.Visible = True
            ButtonPromo2.Text = rs.Fields("Program").Value
            If rs.Fields("Program").Value = TextPromoPilih.Text Then
                ButtonPromo2.FlatStyle = FlatStyle.Popup
            Else
                ButtonPromo2.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 2 Then
            ButtonPromo3.Visible = True
            ButtonPromo3.Text = rs.Fields("Program").Value
            If rs.Fields("Program").Value = TextPromoPilih.Text Then
                ButtonPromo3.FlatStyle = FlatStyle.Popup
            Else
                ButtonPromo3.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 3 Then
            ButtonPromo4.Visible = True
            ButtonPromo4.Text = rs.Fields("Program").Value
            If rs.Fields("Program").Value = TextPromoPilih.Text Then
                ButtonPromo4.FlatStyle = FlatStyle.Popup
            Else
                ButtonPromo4.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 4 Then
            ButtonPromo5.Visible = True
            ButtonPromo5.Text = rs.Fields("Program").Value
            If rs.Fields("Program").Value = TextPromoPilih.Text Then
                ButtonPromo5.FlatStyle = FlatStyle.Popup
            Else
                ButtonPromo5.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 5 Then
            ButtonPromo6.Visible = True
            ButtonPromo6.Text = rs.Fields("Program").Value
            If rs.Fields("Program").Value = TextPromoPilih.Text Then
                ButtonPromo6.FlatStyle = FlatStyle.Popup
            Else
                ButtonPromo6.FlatStyle = FlatStyle.Flat
            End If
        End If

    End Sub

    Private Sub ButtonNextPromo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNextPromo.Click
        Dim rs As New Recordset

        ' The count uses the same filter as the page query in Display_Promo, so the wrap point
        ' matches the highest rank.
        query = "select count(distinct program) from programdiscount where program <> '' and tanggalmulai <= '" & Format_Date(Now.Date) & "' and tanggalselesai >= '" & Format_Date(Now.Date) & "' "
        SQLCommand(conn, rs, query)
        ' Wraps to the first page once the next offset would reach the number of programs. Example
        ' with 14 programs: offset 6 moves to 12 (ranks 13 and 14), then 12 + 6 = 18 >= 14 resets
        ' it to 0.
        If IA(TextPromo.Text) + 6 >= rs.Fields(0).Value Then
            TextPromo.Text = "0"
        Else
            TextPromo.Text = IA(TextPromo.Text) + 6
        End If

        Call Display_Promo()
    End Sub

    ''' <summary>
    ''' Each of the six click handlers passes its button's zero-based slot to Set_PromoAktif.
    ''' </summary>
    Private Sub ButtonPromo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPromo1.Click
        Set_PromoAktif(0)
    End Sub

    Private Sub ButtonPromo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPromo2.Click
        Set_PromoAktif(1)
    End Sub

    Private Sub ButtonPromo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPromo3.Click
        Set_PromoAktif(2)
    End Sub

    Private Sub ButtonPromo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPromo4.Click
        Set_PromoAktif(3)
    End Sub

    Private Sub ButtonPromo5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPromo5.Click
        Set_PromoAktif(4)
    End Sub

    Private Sub ButtonPromo6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPromo6.Click
        Set_PromoAktif(5)
    End Sub

    ''' <summary>
    ''' Clears the highlight from all six promo buttons, then highlights the one at counter and
    ''' copies its caption to TextPromoPilih. That change also updates ComboPromo unless
    ''' StatusCreatePromo is 1. A counter outside 0 to 5 leaves every button flat and the selection
    ''' unchanged.
    ''' </summary>
    Private Sub Set_PromoAktif(ByVal counter As Int32)
        ButtonPromo1.FlatStyle = FlatStyle.Flat
        ButtonPromo2.FlatStyle = FlatStyle.Flat
        ButtonPromo3.FlatStyle = FlatStyle.Flat
        ButtonPromo4.FlatStyle = FlatStyle.Flat
        ButtonPromo5.FlatStyle = FlatStyle.Flat
        ButtonPromo6.FlatStyle = FlatStyle.Flat
        If counter = 0 Then
            ButtonPromo1.FlatStyle = FlatStyle.Popup
            TextPromoPilih.Text = ButtonPromo1.Text
        ElseIf counter = 1 Then
            ButtonPromo2.FlatStyle = FlatStyle.Popup
            TextPromoPilih.Text = ButtonPromo2.Text
        ElseIf counter = 2 Then
            ButtonPromo3.FlatStyle = FlatStyle.Popup
            TextPromoPilih.Text = ButtonPromo3.Text
        ElseIf counter = 3 Then
            ButtonPromo4.FlatStyle = FlatStyle.Popup
            TextPromoPilih.Text = ButtonPromo4.Text
        ElseIf counter = 4 Then
            ButtonPromo5.FlatStyle = FlatStyle.Popup
            TextPromoPilih.Text = ButtonPromo5.Text
        ElseIf counter = 5 Then
            ButtonPromo6.FlatStyle = FlatStyle.Popup
            TextPromoPilih.Text = ButtonPromo6.Text
        End If
    End Sub

    ''' <summary>
    ''' Keeps ComboPromo in step with button choices; skipped while StatusCreatePromo is 1 during
    ''' Set_Kasir.
    ''' </summary>
    Private Sub TextPromoPilih_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextPromoPilih.TextChanged
        If StatusCreatePromo = 0 Then
            ComboPromo.Text = TextPromoPilih.Text
        End If
    End Sub

    ''' <summary>
    ''' Payment-type counterpart of Display_Promo. It shows ranks TextPay + 1 to TextPay + 6 with no
    ''' "X" slot, and the selected type is highlighted only by Create_Pay's comparison with
    ''' TextPayPilih.
    ''' </summary>
    Private Sub Display_Pay()
        ButtonPay1.Visible = False
        ButtonPay2.Visible = False
        ButtonPay3.Visible = False
        ButtonPay4.Visible = False
        ButtonPay5.Visible = False
        ButtonPay6.Visible = False

        Dim i As Int32
        Dim rs As New Recordset

        i = 0
        query = "select * from (" _
              & "select distinct tipepembayaran, dense_rank() over (order by tipepembayaran) rownumber from tipepembayaran where statusaktif = 1) t " _
              & "where t.rownumber between " & IA(TextPay.Text) + 1 & " AND " & IA(TextPay.Text) + 6 & " "
        SQLCommand(conn, rs, query)
        Do While rs.EOF = False
            Call Create_Pay(rs, i)

            i = i + 1
            rs.Move(1)
        Loop
    End Sub

    ''' <summary>
    ''' Same slot mapping as Create_Promo, using the tipepembayaran column: counter 0 to 5 fills
    ''' ButtonPay1 to ButtonPay6, and other values are ignored.
    ''' </summary>
    Private Sub Create_Pay(ByVal rs As Recordset, ByVal counter As Int32)

        Dim rs1 As New Recordset
        If counter = 0 Then
            ButtonPay1.Visible = True
            ButtonPay1.Text = rs.Fields("tipepembayaran").Value
            If rs.Fields("tipepembayaran").Value = TextPayPilih.Text Then
                ButtonPay1.FlatStyle = FlatStyle.Popup
            Else
                ButtonPay1.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 1 Then
            ButtonPay2.Visible = True
            ButtonPay2.Text = rs.Fields("tipepembayaran").Value
            If rs.Fields("tipepembayaran").Value = TextPayPilih.Text Then
                ButtonPay2.FlatStyle = FlatStyle.Popup
            Else
                ButtonPay2.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 2 Then
            ButtonPay3.Visible = True
            ButtonPay3.Text = rs.Fields("tipepembayaran").Value
            If rs.Fields("tipepembayaran").Value = TextPayPilih.Text Then
                ButtonPay3.FlatStyle = FlatStyle.Popup
            Else
                ButtonPay3.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 3 Then
            ButtonPay4.Visible = True
            ButtonPay4.Text = rs.Fields("tipepembayaran").Value
            If rs.Fields("tipepembayaran").Value = TextPayPilih.Text Then
                ButtonPay4.FlatStyle = FlatStyle.Popup
            Else
                ButtonPay4.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 4 Then
            ButtonPay5.Visible = True
            ButtonPay5.Text = rs.Fields("tipepembayaran").Value
            If rs.Fields("tipepembayaran").Value = TextPayPilih.Text Then
                ButtonPay5.FlatStyle = FlatStyle.Popup
            Else
                ButtonPay5.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 5 Then
            ButtonPay6.Visible = True
            ButtonPay6.Text = rs.Fields("tipepembayaran").Value
            If rs.Fields("tipepembayaran").Value = TextPayPilih.Text Then
                ButtonPay6.FlatStyle = FlatStyle.Popup
            Else
                ButtonPay6.FlatStyle = FlatStyle.Flat
            End If
        End If

    End Sub

    Private Sub ButtonNextPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNextPay.Click
        Dim rs As New Recordset

        query = "select count(distinct tipepembayaran) from tipepembayaran where statusaktif = 1 "
        SQLCommand(conn, rs, query)
        ' Same wrap rule as the promo pages. With 8 active types the offset goes from 0 to 6
        ' (ranks 7 and 8), then 6 + 6 = 12 >= 8 sends it back to 0.
        If IA(TextPay.Text) + 6 >= rs.Fields(0).Value Then
            TextPay.Text = "0"
        Else
            TextPay.Text = IA(TextPay.Text) + 6
        End If

        Call Display_Pay()
    End Sub

    ''' <summary>
    ''' Each of the six handlers passes its button's zero-based slot to Set_PayAktif.
    ''' </summary>
    Private Sub ButtonPay1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPay1.Click
        Set_PayAktif(0)
    End Sub

    Private Sub ButtonPay2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPay2.Click
        Set_PayAktif(1)
    End Sub

    Private Sub ButtonPay3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPay3.Click
        Set_PayAktif(2)
    End Sub

    Private Sub ButtonPay4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPay4.Click
        Set_PayAktif(3)
    End Sub

    Private Sub ButtonPay5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPay5.Click
        Set_PayAktif(4)
    End Sub

    Private Sub ButtonPay6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPay6.Click
        Set_PayAktif(5)
    End Sub

    ''' <summary>
    ''' Highlights the chosen payment button, stores its caption in TextPayPilih and picks the entry
    ''' method from that name. CASH, a name starting with FOC, and a name starting with V. each get
    ''' their own handling; every other type uses the numpad.
    ''' </summary>
    Private Sub Set_PayAktif(ByVal counter As Int32)
        Dim rs As New Recordset

        ButtonPay1.FlatStyle = FlatStyle.Flat
        ButtonPay2.FlatStyle = FlatStyle.Flat
        ButtonPay3.FlatStyle = FlatStyle.Flat
        ButtonPay4.FlatStyle = FlatStyle.Flat
        ButtonPay5.FlatStyle = FlatStyle.Flat
        ButtonPay6.FlatStyle = FlatStyle.Flat

        ' Numpad shown and denomination panel hidden as the default for any type not handled
        ' below.
        PanelNumpad.Visible = True
        PanelDenomination.Visible = False

        If counter = 0 Then
            ButtonPay1.FlatStyle = FlatStyle.Popup
            TextPayPilih.Text = ButtonPay1.Text
        ElseIf counter = 1 Then
            ButtonPay2.FlatStyle = FlatStyle.Popup
            TextPayPilih.Text = ButtonPay2.Text
        ElseIf counter = 2 Then
            ButtonPay3.FlatStyle = FlatStyle.Popup
            TextPayPilih.Text = ButtonPay3.Text
        ElseIf counter = 3 Then
            ButtonPay4.FlatStyle = FlatStyle.Popup
            TextPayPilih.Text = ButtonPay4.Text
        ElseIf counter = 4 Then
            ButtonPay5.FlatStyle = FlatStyle.Popup
            TextPayPilih.Text = ButtonPay5.Text
        ElseIf counter = 5 Then
            ButtonPay6.FlatStyle = FlatStyle.Popup
            TextPayPilih.Text = ButtonPay6.Text
        End If

        ' Comparisons use the upper-cased name, so "cash" or "Foc..." also match; the lookup
        ' queries below use the name exactly as stored.
        If (TextPayPilih.Text).ToUpper = "CASH" Then
            PanelNumpad.Visible = False
            PanelDenomination.Visible = True
        Else

            ' IndexOf returning 0 means the name starts with FOC.
            If (TextPayPilih.Text).ToUpper.IndexOf("FOC") = 0 Then
                PanelNumpad.Visible = False

                query = "select company from tipepembayaran where tipepembayaran = '" & Replace(TextPayPilih.Text, "'", "''") & "' "
                SQLCommand(conn, rs, query)

                ' A FOC type with a non-empty company asks for a note. StatusOtorisasi is set to
                ' "PAYMENT" and the notes and key panels open with an empty note.
                If IP(rs.Fields(0).Value) <> "" Then
                    StatusOtorisasi = "PAYMENT"
                    PanelNotes.Visible = True
                    PanelKey.Visible = True
                    TextNotes.Text = ""
                Else
                    ' Without a company, a password at level "SPV" is required. Only a true Answer
                    ' goes on to Payment_FOC. Otherwise the selection reverts to CASH and
                    ' Display_Pay repaints the buttons from TextPayPilih, so the FOC button loses
                    ' its highlight.
                    Dim formpass As New FormPassword(Me)
                    formpass.Level = "SPV"
                    formpass.ShowDialog()
                    If formpass.Answer = True Then
                        Payment_FOC("")
                    Else
                        TextPayPilih.Text = "CASH"
                        PanelNumpad.Visible = False
                        PanelDenomination.Visible = True
                        Call Display_Pay()
                    End If
                End If

            ElseIf (TextPayPilih.Text).ToUpper.IndexOf("V.") = 0 Then

                ' A type starting with V. is looked up for a charge. A non-zero charge is written
                ' to TextTotalBayar, added at once through Call_AddBayar, and the numpad is
                ' hidden. With a zero charge or no matching row, the numpad set earlier stays
                ' visible.
                query = "select charge from tipepembayaran where tipepembayaran = '" & Replace(TextPayPilih.Text, "'", "''") & "' "
                SQLCommand(conn, rs, query)
                If rs.EOF = False Then
                    If IA(rs.Fields("charge").Value) <> 0 Then
                        TextTotalBayar.Text = Angka(IA(rs.Fields("charge").Value))
                        Call Call_AddBayar()
                        PanelNumpad.Visible = False
                    End If
                End If

            Else
                ' Every other payment type is entered by hand on the numpad.
                PanelNumpad.Visible = True
            End If

        End If


    End Sub

End Class
