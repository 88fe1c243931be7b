' Drives menu picking on the sales form: paging through a list of menu entries shown on 30
' buttons, choosing one entry, typing its quantity digit by digit, and saving quantity or notes to
' the transaction detail row named in TextID. The two paging handlers keep the current offset as
' text in TextFood. Both count matching entries with the same filter, search text first and
' category second, before redrawing with Display_Food. Set_FoodAktif marks the chosen button and
' hands its caption to Display_PilihanMenu. Input_Jumlah fills the '#' placeholders in
' LabelJumlahPilih and calls Call_Edit_Jumlah once the last one is filled. Call_Edit_Jumlah and
' Edit_Notes build SQL strings in the shared query field, run them on conn, then reload the grid
' with Fill_TransaksiDetail and scroll it to the end.
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO.Ports
Imports VelteVan.ButtonFlatHook
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the list back one page of 30 entries. TextFood holds the offset of the first entry
    ''' shown, as text, and both paging handlers read and write it before redrawing.
    ''' </summary>
    Private Sub ButtonPrevFood_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevFood.Click
        Dim Rst As ADODB.Recordset = New ADODB.Recordset

        ' With the list at the first page, Previous does not step back but jumps to an offset
        ' taken from the count of distinct active names and unit variants divided by 900 with
        ' integer division. For example, 1850 give 2, and fewer than 900 give 0.
        If IA(TextFood.Text) = 0 Then
            ' The count must use the same conditions as ButtonNextFood_Click, so that both
            ' handlers measure the same set of entries; change the two together.
            query = "select count(distinct entry) from " & MenuEntries & "where statusaktif = 1 "

            ' Search text takes precedence: when TextCari has text the category is ignored, and
            ' TextKategoriPilih filters by group only when the search box is empty. With both
            ' empty, every active entry is counted.
            If TextCari.Text <> "" Then
                ' Single quotes are doubled so that a search such as it's stays inside the SQL
                ' string literal instead of ending it.
                query = query + "and nama like '%" + TextCari.Text.Replace("'", "''") + "%' "
            ElseIf TextKategoriPilih.Text <> "" Then
                query = query + "and grup = '" + TextKategoriPilih.Text.Replace("'", "''") + "' "
            End If

            ' These conditions are added whichever filter was chosen, so open items and entries
            ' not for sale never enter the count.
            query = query + "and statusopenitem = 0 And statusjual = 1 "

            SQLCommand(conn, Rst, query)
            ' The count comes back in the first field, and the integer quotient is stored in
            ' TextFood as the new offset.
            TextFood.Text = IA(Rst.Fields(0).Value) \ 900
        Else
            ' Any other offset steps back one page, for example 60 to 30 and 30 to 0.
            TextFood.Text = IA(TextFood.Text) - 30
        End If

        ' The list is redrawn in both branches, only after TextFood holds its new value.
        Display_Food(False)
    End Sub


    ''' <summary>
    ''' Advances the list one page of 30 entries and wraps to the first page past the end. It builds
    ''' the same filtered count as ButtonPrevFood_Click, because the wrap test needs the total
    ''' number of matching entries.
    ''' </summary>
    Private Sub ButtonNextFood_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNextFood.Click
        Dim Rst As ADODB.Recordset = New ADODB.Recordset

        ' Unit variants count as entries, as Display_Food lists them.
        query = "select count(distinct entry) from " & MenuEntries & "where statusaktif = 1 "

        If TextCari.Text <> "" Then
            ' Same precedence as in ButtonPrevFood_Click: a name search replaces the category
            ' filter rather than combining with it.
            query = query + "and nama like '%" + TextCari.Text.Replace("'", "''") + "%' "
        ElseIf TextKategoriPilih.Text <> "" Then
            query = query + "and grup = '" + TextKategoriPilih.Text.Replace("'", "''") + "' "
        End If

        query = query + "and statusopenitem = 0 And statusjual = 1 "
        ' Runs the count before the offset is touched, so the comparison below uses the current
        ' offset.
        SQLCommand(conn, Rst, query)

        ' The offset wraps to 0 when the next page would start at or beyond the count. For example,
        ' with 65 entries, offset 30 moves to 60 and offset 60 wraps to 0; with 60 entries, offset 30
        ' wraps to 0.
        If IA(TextFood.Text) + 30 >= Rst.Fields(0).Value Then
            ' With no matching entries the count is 0, so any offset lands here and the list
            ' restarts at 0.
            TextFood.Text = "0"
        Else
            ' For example, offset 30 becomes 60 when more than 60 entries match.
            TextFood.Text = IA(TextFood.Text) + 30
        End If

        ' Redraws with the offset just stored.
        Display_Food(False)
    End Sub

    ''' <summary>
    ''' Each of the 30 click handlers passes its button's zero-based position, so ButtonFoodN sends
    ''' N - 1.
    ''' </summary>
    Private Sub ButtonFood1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood1.Click
        Set_FoodAktif(0)
    End Sub

    Private Sub ButtonFood2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood2.Click
        Set_FoodAktif(1)
    End Sub

    Private Sub ButtonFood3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood3.Click
        Set_FoodAktif(2)
    End Sub

    Private Sub ButtonFood4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood4.Click
        Set_FoodAktif(3)
    End Sub

    Private Sub ButtonFood5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood5.Click
        Set_FoodAktif(4)
    End Sub

    Private Sub ButtonFood6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood6.Click
        Set_FoodAktif(5)
    End Sub

    Private Sub ButtonFood7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood7.Click
        Set_FoodAktif(6)
    End Sub

    Private Sub ButtonFood8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood8.Click
        Set_FoodAktif(7)
    End Sub

    Private Sub ButtonFood9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood9.Click
        Set_FoodAktif(8)
    End Sub

    Private Sub ButtonFood10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood10.Click
        Set_FoodAktif(9)
    End Sub

    Private Sub ButtonFood11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood11.Click
        Set_FoodAktif(10)
    End Sub

    Private Sub ButtonFood12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood12.Click
        Set_FoodAktif(11)
    End Sub

    Private Sub ButtonFood13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood13.Click
        Set_FoodAktif(12)
    End Sub

    Private Sub ButtonFood14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood14.Click
        Set_FoodAktif(13)
    End Sub

    Private Sub ButtonFood15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood15.Click
        Set_FoodAktif(14)
    End Sub

    Private Sub ButtonFood16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood16.Click
        Set_FoodAktif(15)
    End Sub

    Private Sub ButtonFood17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood17.Click
        Set_FoodAktif(16)
    End Sub

    Private Sub ButtonFood18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood18.Click
        Set_FoodAktif(17)
    End Sub

    Private Sub ButtonFood19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood19.Click
        Set_FoodAktif(18)
    End Sub

    Private Sub ButtonFood20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood20.Click
        Set_FoodAktif(19)
    End Sub

    Private Sub ButtonFood21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood21.Click
        Set_FoodAktif(20)
    End Sub

    Private Sub ButtonFood22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood22.Click
        Set_FoodAktif(21)
    End Sub

    Private Sub ButtonFood23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood23.Click
        Set_FoodAktif(22)
    End Sub

    Private Sub ButtonFood24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood24.Click
        Set_FoodAktif(23)
    End Sub

    Private Sub ButtonFood25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood25.Click
        Set_FoodAktif(24)
    End Sub

    Private Sub ButtonFood26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood26.Click
        Set_FoodAktif(25)
    End Sub

    Private Sub ButtonFood27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood27.Click
        Set_FoodAktif(26)
    End Sub

    Private Sub ButtonFood28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood28.Click
        Set_FoodAktif(27)
    End Sub

    Private Sub ButtonFood29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood29.Click
        Set_FoodAktif(28)
    End Sub

    Private Sub ButtonFood30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFood30.Click
        Set_FoodAktif(29)
    End Sub

    ''' <summary>
    ''' Marks one of the 30 menu buttons as the current choice and starts option display for it.
    ''' counter is zero-based, so 0 means ButtonFood1 and 29 means ButtonFood30.
    ''' </summary>
    Private Sub Set_FoodAktif(ByVal counter As Integer)
        ' The panel is disabled while styles change and the choice is handled, so further clicks
        ' on the panel are not taken until the end of this method.
        PanelFood.Enabled = False

        ' Every button is reset to Flat first, so after this method at most one button, the one
        ' chosen below, shows Popup.
        ButtonFood1.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood2.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood3.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood4.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood5.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood6.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood7.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood8.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood9.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood10.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood11.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood12.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood13.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood14.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood15.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood16.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood17.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood18.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood19.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood20.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood21.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood22.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood23.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood24.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood25.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood26.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood27.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood28.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood29.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonFood30.FlatStyle = Windows.Forms.FlatStyle.Flat

        ' Clearing the search text means the next Prev or Next count filters by TextKategoriPilih,
        ' if it is set, instead of by name, since those handlers test TextCari first.
        TextCari.Text = ""

        ' A counter outside 0 to 29 matches no branch: all buttons stay flat and the selection
        ' fields keep their text.
        If counter = 0 Then
            If ButtonFood1.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ' Popup style is how the chosen button stands out from the 29 flat ones.
                ButtonFood1.FlatStyle = FlatStyle.Popup
                ' The button's caption becomes the selected item name.
                TextFoodPilih.Text = ButtonFood1.Text
                ' The quantity is cleared for the new choice, while TextNotesPilih is left as it
                ' was in this branch.
                TextJumlahPilih.Text = ""
                ' Called only after the name and quantity fields are set, so they already hold the
                ' new choice when it runs.
                Display_PilihanMenu()
            End If
        ElseIf counter = 1 Then
            If ButtonFood2.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood2.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood2.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 2 Then
            If ButtonFood3.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood3.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood3.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 3 Then
            If ButtonFood4.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood4.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood4.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 4 Then
            If ButtonFood5.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood5.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood5.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 5 Then
            If ButtonFood6.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood6.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood6.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 6 Then
            If ButtonFood7.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood7.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood7.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 7 Then
            If ButtonFood8.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood8.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood8.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 8 Then
            If ButtonFood9.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood9.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood9.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 9 Then
            If ButtonFood10.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood10.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood10.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 10 Then
            If ButtonFood11.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood11.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood11.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 11 Then
            If ButtonFood12.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood12.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood12.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 12 Then
            If ButtonFood13.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood13.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood13.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 13 Then
            If ButtonFood14.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood14.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood14.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 14 Then
            If ButtonFood15.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood15.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood15.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 15 Then
            If ButtonFood16.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood16.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood16.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 16 Then
            If ButtonFood17.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood17.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood17.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 17 Then
            If ButtonFood18.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood18.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood18.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 18 Then
            If ButtonFood19.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood19.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood19.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 19 Then
            If ButtonFood20.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood20.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood20.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 20 Then
            If ButtonFood21.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood21.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood21.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 21 Then
            If ButtonFood22.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood22.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood22.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 22 Then
            If ButtonFood23.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood23.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood23.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 23 Then
            If ButtonFood24.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood24.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood24.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 24 Then
            If ButtonFood25.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood25.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood25.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 25 Then
            If ButtonFood26.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood26.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood26.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 26 Then
            If ButtonFood27.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood27.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood27.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 27 Then
            If ButtonFood28.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood28.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood28.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 28 Then
            If ButtonFood29.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood29.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood29.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        ElseIf counter = 29 Then
            If ButtonFood30.FlatStyle = FlatStyle.Popup Then
                TextFoodPilih.Text = ""
                TextJumlahPilih.Text = ""
                TextNotesPilih.Text = ""
            Else
                ButtonFood30.FlatStyle = FlatStyle.Popup
                TextFoodPilih.Text = ButtonFood30.Text
                TextJumlahPilih.Text = ""
                Display_PilihanMenu()
            End If
        End If

        ' Re-enabled only once the chosen branch, including Display_PilihanMenu, has returned.
        PanelFood.Enabled = True
    End Sub


    ''' <summary>
    ''' Fills LabelJumlahPilih one digit at a time. The label's length fixes how many digits the
    ''' quantity has, and each '#' marks a digit still to be typed. The key replaces the first '#'
    ''' from the left, and only the key that fills the last position commits the number through
    ''' Call_Edit_Jumlah. A label of two or three characters with no '#' left ignores the key, as
    ''' does any length above three.
    ''' </summary>
    Private Sub Input_Jumlah(ByVal Jumlah As Integer)
        Dim Rst As ADODB.Recordset = New ADODB.Recordset

        If LabelJumlahPilih.Text.Length = 1 Then
            ' A one-character label is replaced and committed on every key, whether or not it held
            ' '#'.
            LabelJumlahPilih.Text = Jumlah

            ' Call_Edit_Jumlah takes an Integer, so the label text is converted on the call; '07'
            ' would arrive as 7.
            Call_Edit_Jumlah(LabelJumlahPilih.Text)

        ElseIf LabelJumlahPilih.Text.Length = 2 Then
            If LabelJumlahPilih.Text.Substring(0, 1) = "#" Then
                ' First digit of a two-digit quantity: '##' with 4 becomes '4#'. Nothing is saved
                ' yet because the second position is still open.
                LabelJumlahPilih.Text = Jumlah & "#"
            ElseIf LabelJumlahPilih.Text.Substring(1, 1) = "#" Then
                ' Second digit completes the label: '4#' with 2 becomes '42'.
                LabelJumlahPilih.Text = LabelJumlahPilih.Text.Substring(0, 1) & Jumlah

                ' Commits the finished two-digit value, 42 in the example above.
                Call_Edit_Jumlah(LabelJumlahPilih.Text)

            End If
        ElseIf LabelJumlahPilih.Text.Length = 3 Then
            If LabelJumlahPilih.Text.Substring(0, 1) = "#" Then
                ' First of three digits: '###' with 1 becomes '1##'.
                LabelJumlahPilih.Text = Jumlah & "##"
            ElseIf LabelJumlahPilih.Text.Substring(1, 1) = "#" Then
                ' Middle digit: '1##' with 2 becomes '12#'. The trailing '#' is kept so the next
                ' key lands in the third position.
                LabelJumlahPilih.Text = LabelJumlahPilih.Text.Substring(0, 1) & Jumlah & "#"
            ElseIf LabelJumlahPilih.Text.Substring(2, 1) = "#" Then
                ' Last digit: '12#' with 5 becomes '125'.
                LabelJumlahPilih.Text = LabelJumlahPilih.Text.Substring(0, 2) & Jumlah

                ' Commits the three-digit value, 125 in the example above.
                Call_Edit_Jumlah(LabelJumlahPilih.Text)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes a new quantity to the transaction detail row named by TextID and keeps that row's
    ''' package lines in step. Nothing is written when TextID is empty, when no row has that ID, or
    ''' when the row's statuscetak is not 0.
    ''' </summary>
    Private Sub Call_Edit_Jumlah(ByVal Jumlah As Integer)
        If TextID.Text <> "" Then
            Dim Rst As ADODB.Recordset = New ADODB.Recordset

            ' The select runs before the update, and the ratio below is taken from the quantity it
            ' returned, so the package lines scale from the old value.
            query = "select jumlah, statuscetak from transaksidetail where transaksidetail_id = '" & TextID.Text.Replace("'", "''") & "' "
            SQLCommand(conn, Rst, query)
            ' EOF is False only when a row with that ID was found.
            If Rst.EOF = False Then
                ' Only statuscetak 0 allows the change; any other value leaves the row and its
                ' package lines as they are.
                If Rst.Fields("statuscetak").Value = 0 Then
                    ' Jumlah is an Integer, so it goes into the SQL as a bare number with no
                    ' quotes and no decimal separator.
                    query = "update transaksidetail set jumlah = " & Jumlah & " where transaksidetail_id = '" & TextID.Text.Replace("'", "''") & "' "
                    ExecuteQuery(conn, query)

                    ' Package detail lines are scaled by the ratio of new to old quantity. In VB,
                    ' "/" is floating-point division, so the ratio can be fractional. For example,
                    ' going from 2 to 6 gives 3, so a package line of 4 becomes 12. Going from 2
                    ' to 3 gives 1.5, written with a point whatever the machine's culture. From 0
                    ' there is no ratio, so each line is set from its quantity in the package, the
                    ' main dish from the package's main row.
                    If IA(Rst.Fields("jumlah").Value) <> 0 Then
                        query = "update transaksipaketdetail set jumlah = jumlah * (" & CDbl(Jumlah / IA(Rst.Fields("jumlah").Value)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ") " & _
                                "where transaksidetail_id = '" & TextID.Text.Replace("'", "''") & "' "
                    Else
                        ' For example, with a new quantity of 3 and a package row listing 2, the
                        ' line becomes 6. The correlated subquery takes, for each line, the
                        ' paketdetail rows of the same package and the same statusmain, limited to
                        ' the main row or to rows whose masterbarang_id matches the line's item,
                        ' and uses the largest quantity if several match.
                        query = "update transaksipaketdetail set jumlah = " & Jumlah & " * (select max(pd.jumlah) from paketdetail pd, barang b " & _
                                "where b.barang_id = transaksipaketdetail.barang_id and pd.paket_id = transaksipaketdetail.paket_id and pd.statusmain = transaksipaketdetail.statusmain " & _
                                "and (pd.statusmain = 1 or pd.masterbarang_id = b.masterbarang_id)) where transaksidetail_id = '" & TextID.Text.Replace("'", "''") & "' "
                    End If
                    ' Runs whichever package statement was built above, after the detail row
                    ' itself has been updated.
                    ExecuteQuery(conn, query)

                    ' Reloads the grid for TextIDC so it shows the new quantity.
                    Fill_TransaksiDetail(TextIDC.Text)

                    ' The CurrencyManager is fetched after the reload, so Count reflects the
                    ' refreshed rows and scrolling by it moves the grid to the end of the list.
                    Dim currMgr As CurrencyManager = Me.BindingContext(DataGridTransaksi.DataSource, DataGridTransaksi.DataMember)
                    DataGridTransaksi.ScrollToRow(currMgr.Count)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves Notes as the catatan of the detail row named by TextID, reloads and scrolls the grid
    ''' as Call_Edit_Jumlah does, then closes note entry. Unlike Call_Edit_Jumlah, no statuscetak
    ''' check is made, so the note is written whatever that flag holds.
    ''' </summary>
    Private Sub Edit_Notes(ByVal Notes As String)
        ' With TextID empty nothing is saved, and the note text and all four panels stay as they
        ' are.
        If TextID.Text <> "" Then
            ' Notes pass through IP, while the row ID has its single quotes doubled inline.
            query = "update transaksidetail set catatan = '" & IP(Notes) & "' " & _
                    "where transaksidetail_id = '" & TextID.Text.Replace("'", "''") & "' "
            ExecuteQuery(conn, query)

            ' Reloaded after the update so the grid shows the saved note.
            Fill_TransaksiDetail(TextIDC.Text)

            ' Same scroll to the end of the refreshed list as in Call_Edit_Jumlah.
            Dim currMgr As CurrencyManager = Me.BindingContext(DataGridTransaksi.DataSource, DataGridTransaksi.DataMember)
            DataGridTransaksi.ScrollToRow(currMgr.Count)

            ' The note entry is reset and the note, key, numpad and digit panels are hidden only
            ' after the save and reload.
            TextNotesPilih.Text = ""
            PanelNotes.Visible = False
            PanelKey.Visible = False
            PanelNumpad.Visible = False
            PanelDigit.Visible = False
        End If
    End Sub

End Class
