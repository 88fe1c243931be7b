Imports System.Data.SqlClient
Imports Ionic.Zip
Imports NPOI.HSSF.UserModel

' NorroRel's sync jobs, opened from FormMain's menu: FormSynchron (a date's sales to d-m-yyyy.xls, logged as SYNCHRON, then the folder
' opened in Explorer or the file mailed through Thunderbird) and FormSynchronHO (master data zipped into
' SU.osn and copied to the head-office folder, logged as HO). Explorer and Thunderbird are the stand-ins
' of stubs/Explorer and stubs/Thunderbird, found on PATH; they write explorer.txt / thunderbird.txt.
<Collection("db")>
Public Class SyncTests
    ''' <summary>
    ''' This is the default FormMain instance set up by SyncData.Main, shared by every test in the
    ''' class.
    ''' </summary>
    Private ReadOnly main As NorroRel.FormMain

    Public Sub New(db As Db)
        ' The stubs go on PATH before any form starts Explorer or Thunderbird.
        SyncData.StandInsOnPath()
        main = SyncData.Main()
    End Sub

    <Fact>
    Public Sub Synchron_lists_past_sends()
        Dim day = SyncData.FreeDay()
        ' The activity text is unique to this test through the day's ticks, and is logged under
        ' SYNCHRON.
        VelteVan.Module1.Insert_Log(main.conn, "listed " & day.Ticks, "TESTER", "SYNCHRON", "x")
        Using f = SyncData.FromMenu(Of NorroRel.FormSynchron)(main.MenuSynchron)
            Dim grid = CType(f.DataGridLog.DataSource, DataSet).Tables("LOG")
            ' The form lists between 1 and 30 log rows, and the new row must be among them.
            Assert.InRange(grid.Rows.Count, 1, 30)
            Assert.Contains(grid.Rows.Cast(Of DataRow), Function(r) CStr(r("Activity")) = "listed " & day.Ticks)
        End Using
    End Sub

    <Fact>
    Public Sub Synchron_mails_a_dates_sales_through_Thunderbird()
        Dim day = SyncData.FreeDay()
        Dim sale = SyncData.AddSale(day)
        ' The file name has no zero padding: 5 March 2041 gives 5-3-2041.xls.
        Dim file = day.Day & "-" & day.Month & "-" & day.Year & ".xls"
        Dim seen As List(Of String)
        Using f = SyncData.FromMenu(Of NorroRel.FormSynchron)(main.MenuSynchron)
            f.DateDari.Value = day
            f.DateSampai.Value = day
            ' Answering True to the question sends the workbook by mail. The returned list holds
            ' every message text shown.
            seen = SyncData.Answering({True}, Sub() f.ButtonSend.PerformClick())
            Dim grid = CType(f.DataGridLog.DataSource, DataSet).Tables("LOG")
            ' The send is logged as the two date texts joined by " - ".
            Assert.Contains(grid.Rows.Cast(Of DataRow), Function(r) CStr(r("Activity")) = f.DateDari.Text & " - " & f.DateSampai.Text)
        End Using
        Assert.Equal({"Do you to send to email?"}, seen)

        Dim book = SyncData.Sheets(file)
        ' One SLPOSA row must equal this whole array, compared through RowComparer by content and
        ' order. GrupNo is the group's position in AddSale's listing.
        Assert.Contains({"B", day.ToString("yyyyMMdd"), "SYNC" & sale.Item, "Sync item " & sale.Item, "2", "25000", "2500", "Y", sale.Transaksi, "3", "0", sale.Transaksi & ".0", "1", "1", "1", "B-" & sale.GrupNo, "000"}, book("SLPOSA"), New RowComparer)
        ' SLPOSB holds the CASH payment of 55000, and SLPOSC the sale's group.
        Assert.Contains(book("SLPOSB"), Function(r) r(2) = "CASH" AndAlso r(7) = "55000" AndAlso r(8) = sale.Transaksi AndAlso r(11) = sale.Transaksi & ".0")
        Assert.Contains(book("SLPOSC"), Function(r) r(1) = "SYNC GRUP " & sale.Item)

        ' The mail stub runs on its own, so its line is polled for. The attachment is the workbook
        ' in the current directory.
        Dim mail = SyncData.WaitForLine("thunderbird.txt", "attachment=" & Directory.GetCurrentDirectory() & "\" & file)
        ' The line starts with an empty recipient, a tab, then a subject beginning "Report ".
        Assert.StartsWith("to=" & vbTab & "subject=Report ", mail)
    End Sub

    <Fact>
    Public Sub Synchron_saves_to_a_folder_and_opens_it_in_Explorer()
        Dim day = SyncData.FreeDay()
        Dim sale = SyncData.AddSale(day)
        ' The folder name carries the day's ticks, so each run writes to its own folder.
        Dim folder = Directory.CreateDirectory(Path.Combine(Directory.GetCurrentDirectory(), "export-" & day.Ticks)).FullName
        Dim seen As List(Of String)
        Using f = SyncData.FromMenu(Of NorroRel.FormSynchron)(main.MenuSynchron)
            f.DateDari.Value = day
            f.DateSampai.Value = day
            ' The folder browser is preset. Answering confirms it through its OK button.
            f.FolderBrowserDialog1.SelectedPath = folder
            ' False declines the mail question, so the workbook goes to the chosen folder instead.
            seen = SyncData.Answering({False}, Sub() f.ButtonSend.PerformClick())
        End Using
        Assert.Equal({"Do you to send to email?"}, seen)
        Dim book = SyncData.Sheets(Path.Combine(folder, day.Day & "-" & day.Month & "-" & day.Year & ".xls"))
        Assert.Contains(book("SLPOSA"), Function(r) r(8) = sale.Transaksi)
        ' The Explorer stub's whole line equals the folder path.
        Assert.Equal(folder, SyncData.WaitForLine("explorer.txt", folder))
    End Sub

    <Fact>
    Public Sub SynchronHO_zips_the_master_data_to_the_head_office_folder_and_logs_it()
        Dim day = SyncData.FreeDay()
        Dim sale = SyncData.AddSale(day)
        ' The head-office folder is fresh for each run and is set through HODirectory.
        Dim ho = Directory.CreateDirectory(Path.Combine(Directory.GetCurrentDirectory(), "ho-" & day.Ticks)).FullName
        VelteVan.Module1.HODirectory = ho
        Dim seen As List(Of String)
        Using f = SyncData.FromMenu(Of NorroRel.FormSynchronHO)(main.MenuSynchronHO)
            ' Two True answers: one for the confirmation and one for the DONE! message.
            seen = SyncData.Answering({True, True}, Sub() f.ButtonSend.PerformClick())
            Dim grid = CType(f.DataGridLog.DataSource, DataSet).Tables("LOG")
            ' Row 0 of the log list is the entry just made, naming the six data sets sent and the
            ' user TESTER.
            Assert.Equal("Master, Bundle, Recipe, Promotion, Payment, Member", CStr(grid.Rows(0)("Activity")))
            Assert.Equal("TESTER", CStr(grid.Rows(0)("Nama")))
        End Using
        Assert.Equal({"Do you to synchron data?", "DONE!"}, seen)

        ' Build.txt is copied next to the package.
        Assert.True(IO.File.Exists(Path.Combine(ho, "Build.txt")))
        Using zip = ZipFile.Read(Path.Combine(ho, "SU.osn"))
            ' Entry names are sorted ordinally so exactly these eleven files are compared,
            ' whatever order the zip holds them in.
            Assert.Equal({"Build.txt", "Conversion.txt", "Diskon.txt", "DiskonDetail.txt", "Master.txt", "Member.txt", "Paket.txt", "PaketDetail.txt", "Pembayaran.txt", "Resep.txt", "ResepDetail.txt"},
                         zip.EntryFileNames.OrderBy(Function(n) n, StringComparer.Ordinal).ToArray())
            Using s As New MemoryStream
                zip("Master.txt").Extract(s)
                ' Master.txt carries the item's name and group as quoted values.
                Assert.Contains("'Sync item " & sale.Item & "','SYNC GRUP " & sale.Item & "',", Text.Encoding.UTF8.GetString(s.ToArray()))
            End Using
        End Using
        ' The text files and the package are removed from the current folder afterwards.
        Assert.False(IO.File.Exists("Master.txt"))
        Assert.False(IO.File.Exists("SU.osn"))

        ' With the head-office folder missing, the package stays here and DONE is not said.
        VelteVan.Module1.HODirectory = ho & "-missing"
        Using f = SyncData.FromMenu(Of NorroRel.FormSynchronHO)(main.MenuSynchronHO)
            seen = SyncData.Answering({True, True}, Sub() f.ButtonSend.PerformClick())
        End Using
        ' Existence is read before the delete, and the delete comes before the asserts, so a
        ' failed assert never leaves SU.osn behind.
        Dim kept = IO.File.Exists("SU.osn")
        IO.File.Delete("SU.osn")
        ' The second message names the missing folder in place of DONE!.
        Assert.Equal({"Do you to synchron data?", "Head office directory not found: " & ho & "-missing"}, seen)
        Assert.True(kept)
    End Sub

    ''' <summary>
    ''' Compares workbook rows as whole string arrays.
    ''' </summary>
    Private Class RowComparer
        Implements IEqualityComparer(Of String())
        Public Overloads Function Equals(a As String(), b As String()) As Boolean Implements IEqualityComparer(Of String()).Equals
            ' Cells must match one by one, in order and in count.
            Return a.SequenceEqual(b)
        End Function
        Public Overloads Function GetHashCode(a As String()) As Integer Implements IEqualityComparer(Of String()).GetHashCode
            ' Length serves as the hash: arrays equal under SequenceEqual always have the same
            ' length, so they share a hash, as IEqualityComparer requires.
            Return a.Length
        End Function
    End Class
End Class

' Shared by SyncTests and MailTests: sales made with parameterised SQL, the stand-ins on PATH, a NorroRel
' FormMain without its login, modal message boxes answered from a timer, and the written workbook read back.
Friend Module SyncData
    ''' <summary>
    ''' A single generator serves all tests. Each use is locked because Random is not thread-safe.
    ''' </summary>
    Private ReadOnly rnd As New Random()

    ''' <summary>
    ''' Holds the keys AddSale created, for the assertions.
    ''' </summary>
    Friend Class Sale
        Public Transaksi As String
        Public Item As String
        ''' <summary>
        ''' The group's 1-based position in the listing AddSale reads; it stays 0 if the group is
        ''' not found.
        ''' </summary>
        Public GrupNo As Integer
    End Class

    ' A day no other run uses, so a date range holds only this test's sale.
    Function FreeDay() As Date
        SyncLock rnd
            ' Next excludes its upper bound, so the day is 1 Jan 2040 plus 0 to 19,999 days.
            Return New Date(2040, 1, 1).AddDays(rnd.Next(0, 20000))
        End SyncLock
    End Function

    ' One finished sale on that day: 2 x 25,000 of a new item in a new group, 10% discount, 10% tax,
    ' paid 55,000 in CASH at table 1 (Meja B-001), 3 guests, machine 1.
    Function AddSale(day As Date) As Sale
        Dim token As String
        SyncLock rnd
            ' The token is the current ticks followed by a number from 100 to 998. Every key and
            ' name of the sale is built from it.
            token = Date.Now.Ticks.ToString() & rnd.Next(100, 999)
        End SyncLock
        Dim s As New Sale With {.Item = token, .Transaksi = "SY" & token}
        ' A new group, then a master item priced 25000, then its stock row at B holding 0.
        Exec("INSERT INTO Grup (Grup, Warna, PrinterName_ID) VALUES (@p1, '', 0)", "SYNC GRUP " & s.Item)
        Exec("INSERT INTO MasterBarang (MasterBarang_ID, Nama, NamaLain, Grup, SubGrup, Barcode, Satuan, HargaJual, Warna, StatusAktif, StatusJual) VALUES (@p1, @p2, '', @p3, '', @p4, 'PCS', 25000, '', 1, 1)",
             "SYM" & s.Item, "Sync item " & s.Item, "SYNC GRUP " & s.Item, "SYNC" & s.Item)
        Exec("INSERT INTO Barang (Barang_ID, MasterBarang_ID, Jumlah, Gudang_ID) VALUES (@p1, @p2, 0, 'B')", "SYB" & s.Item, "SYM" & s.Item)
        ' The header is dated noon of the day: 3 guests, PPN1 10, total and payment 55000, marked
        ' finished and posted.
        Exec("INSERT INTO Transaksi (Transaksi_ID, IDHari, NoMesin, TanggalIn, TanggalOut, Meja_ID, Member_ID, Name, Address, Phone, JumlahOrang, Karyawan_ID, Kasir_ID, Service, PPN1, Total, JumlahBayar, StatusDineIn, StatusSelesai, StatusPosting, Keterangan) " &
             "VALUES (@p1, 1, '1', @p2, @p2, 'B-001', '', '', '', '', 3, 'B-001', 'B-001', 0, 10, 55000, 55000, 1, 1, 1, '')", s.Transaksi, day.AddHours(12))
        ' One line of 2 at 25000 with Diskon 10, at the same noon.
        Exec("INSERT INTO TransaksiDetail (TransaksiDetail_ID, Barang_ID, Jumlah, Harga, Diskon, Catatan, NoSplit, Tanggal, StatusCetak, StatusSelesai, StatusFOC, Transaksi_ID) VALUES (@p1, @p2, 2, 25000, 10, '', 0, @p3, 1, 1, 0, @p4)",
             s.Transaksi & "-1", "SYB" & s.Item, day.AddHours(12), s.Transaksi)
        ' A single CASH payment of 55000 on split 0.
        Exec("INSERT INTO Pembayaran (Pembayaran_ID, Tanggal, Transaksi_ID, NoSplit, TipePembayaran, JumlahBayar, Karyawan_ID) VALUES (@p1, @p2, @p3, 0, 'CASH', 55000, 'B-001')",
             s.Transaksi & "-P", day.AddHours(12), s.Transaksi)
        ' Groups are read without ORDER BY, in whatever order the server returns them. i counts
        ' rows from 1, so GrupNo ends as this group's position.
        Using cmd As New SqlCommand("SELECT Grup FROM Grup", VelteVan.Module1.myConn), r = cmd.ExecuteReader()
            Dim i = 0
            While r.Read()
                i += 1
                If CStr(r(0)) = "SYNC GRUP " & s.Item Then s.GrupNo = i
            End While
        End Using
        Return s
    End Function

    Sub Exec(sql As String, ParamArray values As Object())
        Using cmd As New SqlCommand(sql, VelteVan.Module1.myConn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & (i + 1), values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' Puts stubs/Thunderbird/bin and stubs/Explorer/bin on PATH, building them when a test run did not.
    Sub StandInsOnPath()
        ' These are the two folders prepended to PATH.
        Dim bins = {Path.Combine(Db.Root, "stubs", "Thunderbird", "bin"), Path.Combine(Db.Root, "stubs", "Explorer", "bin")}
        For Each p In {"Thunderbird", "Explorer"}
            If Not IO.File.Exists(Path.Combine(Db.Root, "stubs", p, "bin", If(p = "Explorer", "explorer.exe", "C:\Program Files (x86)\Mozilla Thunderbird\thunderbird.exe"))) Then
                ' A missing stub is built with dotnet build, with its artifacts under
                ' settleup-standins in the temp folder. The loop waits for each build to finish.
                Dim build = Process.Start(New ProcessStartInfo("dotnet", "build """ & Path.Combine(Db.Root, "stubs", p, p & ".vbproj") & """ --artifacts-path """ & Path.Combine(Path.GetTempPath(), "settleup-standins") & """") With {.UseShellExecute = False})
                build.WaitForExit()
            End If
        Next
        Dim search = Environment.GetEnvironmentVariable("PATH")
        ' The folders are prepended only when the first is absent, so making SyncTests once per
        ' test does not grow PATH. Placed first, they are found before any other program of the
        ' same name.
        If Not search.Contains(bins(0)) Then Environment.SetEnvironmentVariable("PATH", String.Join(Path.PathSeparator, bins) & Path.PathSeparator & search)
    End Sub

    ' NorroRel's FormMain (the default instance, which FormSynchron reads the user from), with the
    ' connections its Load would open and a user, without showing the login.
    Function Main() As NorroRel.FormMain
        Dim m = Global.NorroRel.My.MyProject.Forms.FormMain
        ' The connection and user are set only on the first call. Later calls return the same
        ' instance with its connection still open.
        If m.conn Is Nothing Then
            m.conn = New ADODB.Connection
            m.conn.ConnectionString = "Driver={SQL Server};Server=" & VelteVan.Module1.IPServer & "\SQLEXPRESS;Database=settleUP;User Id=root;Password=<password>;DataTypeCompatibility=80;"
            m.conn.Open()
            m.userLevel.SetNama("B-001", "TESTER", "ADMIN")
        End If
        Return m
    End Function

    ' Opens a form the way the user does, from FormMain's menu, and returns it.
    Function FromMenu(Of T As Form)(item As ToolStripMenuItem) As T
        ' The click is followed by DoEvents so the form is listed before Last picks the newest one
        ' of type T.
        item.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ' Runs act; every FormWarning it shows is answered from a timer with the next answer (True = OK),
    ' and any other dialog (the folder browser) is confirmed with its OK button. Returns the messages.
    Function Answering(answers As IEnumerable(Of Boolean), act As Action) As List(Of String)
        Dim seen As New List(Of String)
        ' Answers are taken in order. Once none are left, every FormWarning gets OK.
        Dim left As New Queue(Of Boolean)(answers)
        ' A Windows Forms timer ticks on the UI thread. A modal dialog opened inside act keeps the
        ' message loop running, so the handler can click while act waits.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' ToList takes a snapshot, because clicking a button closes a form
                               ' and would otherwise change the collection mid-loop.
                               For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                   If TypeOf f Is VelteVan.FormWarning AndAlso f.Visible Then
                                       Dim w = CType(f, VelteVan.FormWarning)
                                       seen.Add(w.TextKeterangan.Text)
                                       ' AndAlso dequeues an answer only when one is left. False
                                       ' clicks Batal; True, or no answer left, clicks OK.
                                       If left.Count > 0 AndAlso Not left.Dequeue() Then w.ButtonBatal.PerformClick() Else w.ButtonOK.PerformClick()
                                   ElseIf TypeOf f Is VelteVan.FormWarningEmail AndAlso f.Visible Then
                                       Dim w = CType(f, VelteVan.FormWarningEmail)
                                       seen.Add(w.TextKeterangan.Text)
                                       If left.Count > 0 AndAlso Not left.Dequeue() Then w.ButtonBatal.PerformClick() Else w.ButtonOK.PerformClick()
                                   ElseIf f.Modal AndAlso f.Visible Then
                                       ' Any other modal form is searched through all nested
                                       ' controls for a button whose text is exactly OK.
                                       Dim ok = All(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "OK")
                                       If ok IsNot Nothing Then ok.PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            ' This runs in Finally, so the timer stops even when act throws and cannot click a
            ' later test's dialogs.
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    Private Function All(c As Control) As IEnumerable(Of Control)
        ' Walks depth-first: each control, then all its descendants, recursively.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ' The stand-ins run on their own: waits for the line naming every one of parts.
    Function WaitForLine(file As String, ParamArray parts As String()) As String
        ' Polls for up to 20 seconds, every 200 ms, rereading the whole file each time. The last
        ' line containing every part is returned.
        Dim until = Date.Now.AddSeconds(20)
        While Date.Now < until
            If IO.File.Exists(file) Then
                Dim line = IO.File.ReadAllLines(file).LastOrDefault(Function(l) parts.All(Function(p) l.Contains(p)))
                If line IsNot Nothing Then Return line
            End If
            Threading.Thread.Sleep(200)
        End While
        ' An xUnit exception reports the timeout as a test failure naming the file and the parts.
        Throw New Xunit.Sdk.XunitException("no line with " & String.Join(", ", parts) & " in " & file)
    End Function

    ' Every sheet of an .xls as rows of cell texts, header row left out.
    Function Sheets(file As String) As Dictionary(Of String, List(Of String()))
        Dim result As New Dictionary(Of String, List(Of String()))
        Using s = IO.File.OpenRead(file)
            Dim book As New HSSFWorkbook(s)
            For i = 0 To book.NumberOfSheets - 1
                Dim sheet = book.GetSheetAt(i)
                Dim rows As New List(Of String())
                ' LastCellNum of the header row is one past its last cell index, so it serves as
                ' the column count for every row.
                Dim width = sheet.GetRow(0).LastCellNum
                ' Rows 1 to LastRowNum inclusive skip the header, and a missing cell becomes "".
                For r = 1 To sheet.LastRowNum
                    Dim row = sheet.GetRow(r)
                    rows.Add(Enumerable.Range(0, width).Select(Function(c) If(row.GetCell(c) Is Nothing, "", row.GetCell(c).ToString())).ToArray())
                Next
                ' Sheets are keyed by name, as in SLPOSA, SLPOSB and SLPOSC.
                result(sheet.SheetName) = rows
            Next
        End Using
        Return result
    End Function
End Module
