Imports System.Data.SqlClient
Imports VelteVan

' Test helper for the point of sale: master data as the back office stores it (FormPrinterName, FormMasterBarang,
' FormPaket, FormResep and FormMeja write these same positional rows), made once with ids of its own (B-9xx),
' FormPenjualan opened as the program opens it, and the PIN pad and table map used as a person uses them.
Public Class Pos
    Public Const Pin As String = "1111"
    Public Const Level As String = "9"
    Public Const Table1 As String = "91"
    Public Const Table2 As String = "92"
    Public Const FoodGroup As String = "POS FOOD"
    Public Const DrinkGroup As String = "POS DRINK"
    Public Const RawGroup As String = "POS RAW"
    Public Const Kitchen As String = "POS-KITCHEN"
    Public Const Label As String = "POS-LABEL"
    Public Const Food1 As String = "Pos Nasi Goreng"
    Public Const Food2 As String = "Pos Mie Ayam"
    Public Const Drink As String = "Pos Es Teh"
    Public Const DrinkJug As String = "Pos Es Teh *JUG"
    Public Const Recipe As String = "Pos Nasi Campur"
    Public Const Package As String = "Pos Paket Hemat"
    Public Const Raw As String = "Pos Beras"

    Private Shared made As Boolean

    ' Item rows: id, name, group, unit, price, package, inventory, recipe, for sale.
    Private Shared ReadOnly Items As Object()() = {
        New Object() {"B-901", Food1, FoodGroup, "PORSI", 25000, 0, 1, 0, 1},
        New Object() {"B-902", Food2, FoodGroup, "PORSI", 20000, 0, 1, 0, 1},
        New Object() {"B-903", Drink, DrinkGroup, "GLS", 8000, 0, 1, 0, 1},
        New Object() {"B-904", Recipe, FoodGroup, "PORSI", 30000, 0, 0, 1, 1},
        New Object() {"B-905", Package, FoodGroup, "PAKET", 45000, 1, 0, 0, 1},
        New Object() {"B-906", Raw, RawGroup, "KG", 0, 0, 1, 0, 0}}

    Public Shared Sub Ensure()
        If made Then Return
        Dim kitchenId = Printer("POS KITCHEN", Kitchen)
        Dim labelId = Printer("POS BAR LABEL", Label)
        For Each g In {New Object() {FoodGroup, "200;120;40", kitchenId}, New Object() {DrinkGroup, "40;120;200", labelId}, New Object() {RawGroup, "90;90;90", 0}}
            If Rows("SELECT Grup FROM Grup WHERE Grup = @p1", g(0)).Rows.Count = 0 Then Exec("INSERT INTO GRUP VALUES (@p1, @p2, @p3)", g)
        Next
        For Each i In Items
            If Rows("SELECT MasterBarang_ID FROM MasterBarang WHERE MasterBarang_ID = @p1", i(0)).Rows.Count = 0 Then
                Exec("INSERT INTO MasterBarang VALUES (@p1, @p2, '', @p3, '', '', @p4, 0, 0, 0, 0, 0, 0, @p5, @p6, @p7, 1, @p8, 0, @p9, @p10, 0, 0)",
                     i(0), i(1), i(2), i(3), i(4), If(CStr(i(2)) = DrinkGroup, "40;120;200", "200;120;40"), i(5), i(6), i(7), i(8))
                Exec("INSERT INTO BARANG VALUES (@p1, @p2, 0, '')", i(0), i(0))
            End If
        Next
        If Rows("SELECT MasterBarang_ID FROM ConversiBarang WHERE MasterBarang_ID = 'B-903'").Rows.Count = 0 Then
            Exec("INSERT INTO CONVERSIBARANG VALUES ('B-903', '1', 'JUG', '4', 'GLS', '28000', '1')")
        End If
        If Rows("SELECT Paket_ID FROM Paket WHERE Paket_ID = 'B-905'").Rows.Count = 0 Then
            Exec("INSERT INTO PAKET VALUES ('B-905', 'B-905')")
            Exec("INSERT INTO PAKETDETAIL VALUES (@p1, 'B-901', 1, 1, 'SAME GROUP', 1, 'PORSI', 'B-905')", NextId("PaketDetail"))
            Exec("INSERT INTO PAKETDETAIL VALUES (@p1, 'B-903', 1, 1, 'SAME GROUP', 0, 'GLS', 'B-905')", NextId("PaketDetail"))
        End If
        If Rows("SELECT Resep_ID FROM Resep WHERE Resep_ID = 'B-904'").Rows.Count = 0 Then
            Exec("INSERT INTO RESEP VALUES ('B-904', 'B-904')")
            Exec("INSERT INTO RESEPDETAIL VALUES (@p1, 'B-906', 'BB', 0.2, 'KG', 1, 'B-904')", NextId("ResepDetail"))
        End If
        For Each m In {New Object() {"B-991", Table1, 4, 40, 60, 120, 90}, New Object() {"B-992", Table2, 2, 200, 60, 120, 90}}
            If Rows("SELECT Meja_ID FROM Meja WHERE Meja_ID = @p1", m(0)).Rows.Count = 0 Then
                Exec("INSERT INTO Meja VALUES (@p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)", m(0), m(1), m(2), m(3), m(4), m(5), m(6), Level)
            End If
        Next
        made = True
    End Sub

    Private Shared Function Printer(name As String, location As String) As Integer
        If Rows("SELECT PrinterName_ID FROM PrinterName WHERE PrinterName = @p1", name).Rows.Count = 0 Then
            Exec("INSERT INTO PRINTERNAME VALUES (@p1, @p2, '', 1)", name, location)
        End If
        Return CInt(Rows("SELECT PrinterName_ID FROM PrinterName WHERE PrinterName = @p1", name).Rows(0)(0))
    End Function

    Private Shared Function NextId(table As String) As Integer
        Return CInt(Rows("SELECT ISNULL(MAX(" & table & "_ID), 0) + 1 FROM " & table).Rows(0)(0))
    End Function

    ' Ends every open order on a table of this helper's, with its lines, so a test starts on a free table.
    Public Shared Sub FreeTable(nomor As String)
        For Each r As DataRow In Rows("SELECT Transaksi_ID FROM Transaksi LEFT JOIN Meja ON Transaksi.Meja_ID = Meja.Meja_ID WHERE Meja.Nomor = @p1 AND StatusSelesai = 0", nomor).Rows
            For Each t In {"TransaksiPaketDetail", "TransaksiResepDetail", "TransaksiDetail", "Transaksi"}
                Exec("DELETE FROM " & t & " WHERE Transaksi_ID = @p1", r(0))
            Next
        Next
    End Sub

    ' FormPenjualan as the program starts it: its Load connects and draws the first level of tables.
    Public Shared Function Open() As FormPenjualan
        Ensure()
        Dim f As New FormPenjualan
        f.Show()
        Return f
    End Function

    ' Types the PIN on the table map's pad.
    Public Shared Sub Login(f As FormPenjualan)
        Ui.Click(f, "ButtonLBatal")
        For Each c In Pin
            Ui.Click(f, "ButtonL" & c)
        Next
    End Sub

    ' The table map's button for a table of level 9 (free: "91" & vbCrLf & "4 Person"; occupied: "91").
    Public Shared Function TableButton(f As FormPenjualan, nomor As String) As Button
        ShowLevel(f)
        Return f.PanelMeja.Controls.OfType(Of Button)().First(Function(b) b.Text = nomor OrElse b.Text.StartsWith(nomor & vbCrLf))
    End Function

    ' The black info strip above an occupied table.
    Public Shared Function InfoStrip(f As FormPenjualan, nomor As String) As Panel
        ShowLevel(f)
        Return f.PanelMeja.Controls.OfType(Of Panel)().First(Function(p) p.Name = nomor)
    End Function

    Private Shared Sub ShowLevel(f As FormPenjualan)
        Dim n = 0
        While f.TextLevel.Text <> Level AndAlso n < 50
            Ui.Click(f, "ButtonLevelNext")
            n += 1
        End While
        If n = 0 Then Ui.Click(f, "ButtonLevelNext") : Ui.Click(f, "ButtonLevelPrev")
    End Sub

    ' Logs in, opens a new order on a free table for a guest and lands on the order screen; returns Transaksi_ID.
    Public Shared Function OpenTable(f As FormPenjualan, nomor As String, guest As String) As String
        FreeTable(nomor)
        Login(f)
        Press(TableButton(f, nomor))
        f.TextNamaBaru.Text = guest
        Ui.Click(f, "ButtonOKBaru")
        Return f.TextIDC.Text
    End Function

    ' Picks an item on the order screen: its group first, then the item's button on the first page.
    Public Shared Sub AddItem(f As FormPenjualan, name As String)
        Dim group = CStr(Rows("SELECT Grup FROM MasterBarang WHERE Nama = @p1", name.Split({" *"}, StringSplitOptions.None)(0)).Rows(0)(0))
        If f.TextKategoriPilih.Text <> group Then Ui.Click(f, Category(f, group).Name)
        f.TextCari.Text = ""
        Ui.Click(f, Button(f, "ButtonFood", 30, name).Name)
    End Sub

    ' The button of a group on the category bar, paging on with ButtonNextKategori while other groups fill it.
    Public Shared Function Category(f As FormPenjualan, group As String) As Button
        For n = 0 To 50
            Dim b = Enumerable.Range(1, 8).Select(Function(i) CType(Ui.Part(f, "ButtonKategori" & i), Button)).FirstOrDefault(Function(x) x.Visible AndAlso x.Text = group)
            If b IsNot Nothing Then Return b
            Ui.Click(f, "ButtonNextKategori")
        Next
        Throw New InvalidOperationException("no category button shows " & group)
    End Function

    ' Raises a control's Click, for the buttons the program makes at run time (tables).
    Public Shared Sub Press(c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Public Shared Function Button(f As FormPenjualan, prefix As String, count As Integer, text As String) As Button
        For i = 1 To count
            Dim b = CType(Ui.Part(f, prefix & i), Button)
            If b.Visible AndAlso b.Text = text Then Return b
        Next
        Throw New InvalidOperationException("no " & prefix & " shows " & text & "; shown: " & String.Join(", ", Enumerable.Range(1, count).Select(Function(i) Ui.Part(f, prefix & i)).Where(Function(b) b.Visible).Select(Function(b) b.Text)))
    End Function

    Public Shared Function Rows(sql As String, ParamArray values As Object()) As DataTable
        Using c As New SqlConnection("Data Source=127.0.0.1\SQLEXPRESS;Initial Catalog=settleUP;User Id=tests;Password=tests;")
            c.Open()
            Dim t As New DataTable
            Using cmd = Command(c, sql, values)
                t.Load(cmd.ExecuteReader())
            End Using
            Return t
        End Using
    End Function

    Public Shared Sub Exec(sql As String, ParamArray values As Object())
        Using c As New SqlConnection("Data Source=127.0.0.1\SQLEXPRESS;Initial Catalog=settleUP;User Id=tests;Password=tests;")
            c.Open()
            Using cmd = Command(c, sql, values)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Private Shared Function Command(c As SqlConnection, sql As String, values As Object()) As SqlCommand
        Dim cmd As New SqlCommand(sql, c)
        For i = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & (i + 1), values(i))
        Next
        Return cmd
    End Function
End Class
