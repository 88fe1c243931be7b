' Exports selected groups of master data to a head-office folder and shows a history of those
' exports. Each checked group's rows are read through the main form's ADODB connection and written
' to comma-separated text files. The files are zipped into SU.osn and copied, with Build.txt, to
' HODirectory. Then the working files are deleted and a log row is added. The log grid is filled
' separately by a SqlDataAdapter on myConn, on load and again after each successful export. Two
' checkbox handlers force the item master export on whenever bundles or recipes are chosen.
Imports System.Data.SqlClient
Imports Zip = Ionic.Zip
Imports ADODB

Public Class FormSynchronHO
    Inherits System.Windows.Forms.Form

    Dim dtDetail As New DataGridTableStyle
    ''' <summary>
    ''' Borrowed from the main form in the constructor, so every export query runs on that shared
    ''' connection; nothing in this form closes it.
    ''' </summary>
    Dim conn As Connection
    Dim frmMain As FormMain
    ''' <summary>
    ''' Shared by the grid loader and every export step, and overwritten before each use, so it only
    ''' ever holds the most recent statement.
    ''' </summary>
    Dim query As String = ""
    Dim rs1 As New Recordset, rs2 As New Recordset, rs3 As New Recordset, rs4 As New Recordset

    Public Sub New(ByVal fMain As FormMain)
        MyBase.New()

        Me.frmMain = fMain
        ' Must be set before any button can be clicked, because the export handler passes this
        ' connection to every SQLCommand call.
        Me.conn = frmMain.conn

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub FormSynchronHO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lihat_Data()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch on each call: a fresh DataSet, a cleared set of table styles,
    ''' and a newly built style with four columns.
    ''' </summary>
    Sub Lihat_Data()
        Dim ds As New DataSet
        ds.Clear()
        DataGridLog.TableStyles.Clear()
        ' Style 108 turns the time into hh:mi:ss, e.g. 14:05:09. Sorting by date and then time,
        ' newest first, with TOP 30 keeps only the 30 latest head-office entries.
        query = "SELECT TOP 30 Activity, Nama, Tanggal, CONVERT(VARCHAR(8),Jam,108) Jam FROM LOG WHERE Modul = 'HO' ORDER BY TANGGAL DESC, JAM DESC "
        Dim dataAdapter As New SqlDataAdapter(query, myConn)
        dataAdapter.Fill(ds, "LOG")

        DataGridLog.DataSource = ds
        DataGridLog.DataMember = "LOG"

        'Definisi table style grid
        Dim tableStyle As New DataGridTableStyle
        ' This must equal the table name given to Fill and to DataMember ("LOG"); otherwise the
        ' grid ignores the style and shows default columns.
        tableStyle.MappingName = "LOG"
        tableStyle.PreferredRowHeight = 12
        ' Activity text is the longest field, so it gets the widest column, 400, with multiline
        ' word wrap turned on.
        Dim Column0 As New MultiLineColumn
        With Column0
            .MappingName = "Activity"
            .HeaderText = "Activity"
            .TextBox.Multiline = True
            .TextBox.WordWrap = True
            .Width = 400
        End With
        tableStyle.GridColumnStyles.Add(Column0)

        Dim Column1 As New MultiLineColumn
        With Column1
            .MappingName = "Nama"
            .HeaderText = "Nama"
            .Width = 90
        End With
        tableStyle.GridColumnStyles.Add(Column1)

        Dim Column2 As New DataGridTextBoxColumn
        With Column2
            .MappingName = "Tanggal"
            .HeaderText = "Tanggal"
            .Width = 80
        End With
        tableStyle.GridColumnStyles.Add(Column2)

        Dim Column3 As New DataGridTextBoxColumn
        With Column3
            .MappingName = "Jam"
            .HeaderText = "Jam"
            .Width = 70
        End With
        tableStyle.GridColumnStyles.Add(Column3)

        'masukkan data grid
        DataGridLog.TableStyles.Clear()
        ' The table style collection rejects a second style with the same MappingName, so the
        ' Clear just before this line is what lets the method run again after an export.
        DataGridLog.TableStyles.Add(tableStyle)
        Set_Color_Grid(tableStyle)
        ' Forces a repaint so the new style and rows appear right away.
        DataGridLog.Invalidate()
    End Sub
    ''' <summary>
    ''' Runs the whole export only after confirmation. It writes the files, zips them, copies them
    ''' to the head office, and only after a successful copy deletes the files, logs and refreshes.
    ''' </summary>
    Private Sub ButtonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSend.Click
        ' descItem gathers readable group names for the log, e.g. Master plus Member checked gives
        ' "Master, Member". The one recordset rs is reused for every query.
        Dim rs As New Recordset, descItem As String = ""
        If AskMsgBox("Do you to synchron data?") Then
            ' Written on every confirmed run, even when Master is unchecked. It holds milliseconds
            ' since midnight, e.g. 13:00:00 gives 46800000. All files here use relative paths, so
            ' they land in the current working directory.
            Using outfileBuild As System.IO.StreamWriter = New System.IO.StreamWriter("Build.txt")
                outfileBuild.WriteLine(Now.TimeOfDay.TotalMilliseconds)
            End Using
            ' Master
            If CBMaster.Checked Then
                descItem += "Master"
                Using outfileMaster As System.IO.StreamWriter = New System.IO.StreamWriter("Master.txt")
                    ' The first line is a header. In each data line, text columns are wrapped in
                    ' single quotes and numeric or flag columns are written bare, in the same
                    ' order as the header.
                    outfileMaster.WriteLine("Nama,Grup,SubGrup,Barcode,Satuan,HargaJual,Warna,StatusPaket,StatusAktif,StatusInventory,StatusOpenItem,StatusResep,StatusJual,StatusOutOfOrder,StatusPosisiStok,OpenItem,JumlahOpen")
                    ' The LEFT JOINs mean an item with several OpenItem rows appears once per row,
                    ' and an item with none gets empty OpenItem and JumlahOpen values. Rows are
                    ' sorted by StatusOpenItem and then by name.
                    query = "select M.Nama, M.Grup, M.SubGrup, M.Barcode, M.Satuan, M.HargaJual, M.Warna, M.StatusPaket, M.StatusAktif, M.StatusInventory, M.StatusOpenItem, M.StatusResep, M.StatusJual, M.StatusOutOfOrder, M.StatusPosisiStok, O.Nama OpenItem, OpenItem.Jumlah JumlahOpen FROM MasterBarang M LEFT JOIN OpenItem ON M.MasterBarang_ID = OpenItem.MasterBarang_ID LEFT JOIN MasterBarang O ON OpenItem.IndukBarang_ID = O.MasterBarang_ID order by M.StatusOpenItem, M.nama "
                    SQLCommand(conn, rs, query)
                    While Not rs.EOF
                        outfileMaster.WriteLine(String.Format("'{0}','{1}','{2}','{3}','{4}',{5},'{6}',{7},{8},{9},{10},{11},{12},{13},{14},'{15}',{16}", rs(0).Value, rs(1).Value, rs(2).Value, rs(3).Value, rs(4).Value, rs(5).Value, rs(6).Value, rs(7).Value, rs(8).Value, rs(9).Value, rs(10).Value, rs(11).Value, rs(12).Value, rs(13).Value, rs(14).Value, rs(15).Value, rs(16).Value))
                        ' Advances one record; without it the EOF test never becomes true and the
                        ' loop never ends.
                        rs.Move(1)
                    End While
                End Using

                Using outfileConversion As System.IO.StreamWriter = New System.IO.StreamWriter("Conversion.txt")
                    outfileConversion.WriteLine("Nama,Jumlah1,Unit1,Jumlah2,Unit2,Harga,StatusJual")
                    ' Conversion rows carry the item's name rather than its ID, taken from the
                    ' joined MasterBarang row.
                    query = "select M.Nama, Jumlah1, Unit1, Jumlah2, Unit2, C.Harga, C.StatusJual FROM ConversiBarang C LEFT JOIN MasterBarang M ON C.MasterBarang_ID = M.MasterBarang_ID order by M.nama "
                    SQLCommand(conn, rs, query)
                    While Not rs.EOF
                        outfileConversion.WriteLine(String.Format("'{0}',{1},'{2}',{3},'{4}',{5},{6}", rs(0).Value, rs(1).Value, rs(2).Value, rs(3).Value, rs(4).Value, rs(5).Value, rs(6).Value))
                        rs.Move(1)
                    End While
                End Using
            End If

            ' Paket
            If CBPaket.Checked Then
                ' A separator is added only when an earlier group already wrote a name, so the
                ' list never starts with a comma.
                If descItem.Length > 0 Then descItem += ", "
                descItem += "Bundle"
                Using outfileBundle As System.IO.StreamWriter = New System.IO.StreamWriter("Paket.txt")
                    outfileBundle.WriteLine("Nama")
                    query = "select M.Nama FROM Paket P LEFT JOIN MasterBarang M ON P.MasterBarang_ID = M.MasterBarang_ID order by M.nama "
                    SQLCommand(conn, rs, query)
                    While Not rs.EOF
                        outfileBundle.WriteLine(String.Format("'{0}'", rs(0).Value))
                        rs.Move(1)
                    End While
                End Using

                Using outfileBundleDetail As System.IO.StreamWriter = New System.IO.StreamWriter("PaketDetail.txt")
                    outfileBundleDetail.WriteLine("Nama,Jumlah,StatusVisible,StatusChange,StatusMain,Unit,Paket")
                    ' Sorted by the bundle's own item name (U), so all component lines of one
                    ' bundle come out together, each tagged with that bundle name in the last
                    ' column.
                    query = "select M.Nama, P.Jumlah, P.StatusVisible, P.StatusChange, P.StatusMain, P.Unit, U.Nama Paket FROM PaketDetail P LEFT JOIN MasterBarang M ON P.MasterBarang_ID = M.MasterBarang_ID LEFT JOIN Paket ON P.Paket_ID = Paket.Paket_ID LEFT JOIN MasterBarang U ON Paket.MasterBarang_ID = U.MasterBarang_ID order by U.nama "
                    SQLCommand(conn, rs, query)
                    While Not rs.EOF
                        outfileBundleDetail.WriteLine(String.Format("'{0}',{1},{2},'{3}',{4},'{5}','{6}'", rs(0).Value, rs(1).Value, rs(2).Value, rs(3).Value, rs(4).Value, rs(5).Value, rs(6).Value))
                        rs.Move(1)
                    End While
                End Using
            End If

            ' Resep
            If CBResep.Checked Then
                If descItem.Length > 0 Then descItem += ", "
                descItem += "Recipe"
                Using outfileRecipe As System.IO.StreamWriter = New System.IO.StreamWriter("Resep.txt")
                    outfileRecipe.WriteLine("Nama")
                    query = "select M.Nama FROM Resep P LEFT JOIN MasterBarang M ON P.MasterBarang_ID = M.MasterBarang_ID order by M.nama "
                    SQLCommand(conn, rs, query)
                    While Not rs.EOF
                        outfileRecipe.WriteLine(String.Format("'{0}'", rs(0).Value))
                        rs.Move(1)
                    End While
                End Using

                Using outfileRecipeDetail As System.IO.StreamWriter = New System.IO.StreamWriter("ResepDetail.txt")
                    outfileRecipeDetail.WriteLine("Nama,Type,Jumlah,Unit,Rasio,Resep")
                    ' Same layout as the bundle detail: each component line names its ingredient
                    ' item and, last, the recipe item it belongs to, grouped by recipe name.
                    query = "select M.Nama, P.Type, P.Jumlah, P.Unit, P.Rasio, U.Nama Resep FROM ResepDetail P LEFT JOIN MasterBarang M ON P.MasterBarang_ID = M.MasterBarang_ID LEFT JOIN Resep ON P.Resep_ID = Resep.Resep_ID LEFT JOIN MasterBarang U ON Resep.MasterBarang_ID = U.MasterBarang_ID order by U.nama "
                    SQLCommand(conn, rs, query)
                    While Not rs.EOF
                        outfileRecipeDetail.WriteLine(String.Format("'{0}','{1}',{2},'{3}',{4},'{5}'", rs(0).Value, rs(1).Value, rs(2).Value, rs(3).Value, rs(4).Value, rs(5).Value))
                        rs.Move(1)
                    End While
                End Using
            End If

            ' Discount
            If CBDiscount.Checked Then
                If descItem.Length > 0 Then descItem += ", "
                descItem += "Promotion"
                Using outfilePromotion As System.IO.StreamWriter = New System.IO.StreamWriter("Diskon.txt")
                    outfilePromotion.WriteLine("Program,TanggalMulai,TanggalSelesai,StatusSelesai,StatusOtorisasi")
                    query = "select Program, TanggalMulai, TanggalSelesai, StatusSelesai, StatusOtorisasi FROM ProgramDiscount order by Program "
                    SQLCommand(conn, rs, query)
                    While Not rs.EOF
                        ' The date columns go out unquoted through String.Format's default
                        ' conversion, so their text follows the current culture settings.
                        outfilePromotion.WriteLine(String.Format("'{0}',{1},{2},{3},{4}", rs(0).Value, rs(1).Value, rs(2).Value, rs(3).Value, rs(4).Value))
                        rs.Move(1)
                    End While
                End Using

                Using outfilePromotionDetail As System.IO.StreamWriter = New System.IO.StreamWriter("DiskonDetail.txt")
                    outfilePromotionDetail.WriteLine("Tipe,Deskripsi,Diskon,Program")
                    ' Each detail line names its programme by text, taken from the joined
                    ' ProgramDiscount row, and lines are grouped by programme.
                    query = "select Tipe, Deskripsi, Diskon, M.Program FROM ProgramDiscountDetail P LEFT JOIN ProgramDiscount M ON P.ProgramDiscount_ID = M.ProgramDiscount_ID order by M.Program "
                    SQLCommand(conn, rs, query)
                    While Not rs.EOF
                        outfilePromotionDetail.WriteLine(String.Format("'{0}','{1}',{2},'{3}'", rs(0).Value, rs(1).Value, rs(2).Value, rs(3).Value))
                        rs.Move(1)
                    End While
                End Using
            End If

            ' Pembayaran
            If CBPembayaran.Checked Then
                If descItem.Length > 0 Then descItem += ", "
                descItem += "Payment"
                Using outfilePayment As System.IO.StreamWriter = New System.IO.StreamWriter("Pembayaran.txt")
                    outfilePayment.WriteLine("TipePembayaran,Charge,Company,Catatan,StatusAktif")
                    query = "select TipePembayaran, Charge, Company, Catatan, StatusAktif FROM TipePembayaran order by TipePembayaran "
                    SQLCommand(conn, rs, query)
                    While Not rs.EOF
                        ' Charge and StatusAktif are written bare; payment type, company and note
                        ' are quoted.
                        outfilePayment.WriteLine(String.Format("'{0}',{1},'{2}','{3}',{4}", rs(0).Value, rs(1).Value, rs(2).Value, rs(3).Value, rs(4).Value))
                        rs.Move(1)
                    End While
                End Using
            End If

            ' Member
            If CBMember.Checked Then
                If descItem.Length > 0 Then descItem += ", "
                descItem += "Member"
                Using outfileMember As System.IO.StreamWriter = New System.IO.StreamWriter("Member.txt")
                    outfileMember.WriteLine("Nomor,Nama,Grup,Alamat1,Alamat2,Alamat3,Kota,KodePos,Telepon,HP,Pin,Fax,Email,TanggalLahir,JumlahPoint,ExpiredDate,StatusAktif")
                    query = "select Nomor,Nama,Grup,Alamat1,Alamat2,Alamat3,Kota,KodePos,Telepon,HP,Pin,Fax,Email,TanggalLahir,JumlahPoint,ExpiredDate,StatusAktif FROM Member order by Nama "
                    SQLCommand(conn, rs, query)
                    While Not rs.EOF
                        ' The first thirteen fields are quoted text. Birth date, points, expiry
                        ' date and active flag are written bare, in header order.
                        outfileMember.WriteLine(String.Format("'{0}','{1}','{2}','{3}','{4}','{5}','{6}','{7}','{8}','{9}','{10}','{11}','{12}',{13},{14},{15},{16}", rs(0).Value, rs(1).Value, rs(2).Value, rs(3).Value, rs(4).Value, rs(5).Value, rs(6).Value, rs(7).Value, rs(8).Value, rs(9).Value, rs(10).Value, rs(11).Value, rs(12).Value, rs(13).Value, rs(14).Value, rs(15).Value, rs(16).Value))
                        rs.Move(1)
                    End While
                End Using
            End If

            Dim stzFileName As String
            Dim stzDirectoryPath As String
            ' The archive name and Build.txt are also the exact names copied and deleted further
            ' down, so all three places must change together.
            stzFileName = "SU.osn"
            stzDirectoryPath = Application.StartupPath
            Using zip1 As Zip.ZipFile = New Zip.ZipFile()
                ' Each file is added only when its group is checked, matching the files written
                ' above. Build.txt goes into the archive only with Master. With nothing checked,
                ' an empty archive is still saved.
                If CBMaster.Checked Then zip1.AddFile("Build.txt")
                If CBMaster.Checked Then zip1.AddFile("Master.txt")
                If CBMaster.Checked Then zip1.AddFile("Conversion.txt")
                If CBPaket.Checked Then zip1.AddFile("Paket.txt")
                If CBPaket.Checked Then zip1.AddFile("PaketDetail.txt")
                If CBResep.Checked Then zip1.AddFile("Resep.txt")
                If CBResep.Checked Then zip1.AddFile("ResepDetail.txt")
                If CBDiscount.Checked Then zip1.AddFile("Diskon.txt")
                If CBDiscount.Checked Then zip1.AddFile("DiskonDetail.txt")
                If CBPembayaran.Checked Then zip1.AddFile("Pembayaran.txt")
                If CBMember.Checked Then zip1.AddFile("Member.txt")

                ' Saved relative to the current directory, next to the text files it was built
                ' from.
                zip1.Save(stzFileName)
            End Using

            ' HODirectory must already exist. If it doesn't, the handler stops here, before
            ' deleting files or logging. The working files are left behind, and the next run
            ' overwrites them.
            If System.IO.Directory.Exists(HODirectory) Then
                ' Passing True overwrites the archive and build stamp left in the head-office
                ' folder by an earlier export.
                System.IO.File.Copy("SU.osn", HODirectory & "\SU.osn", True)
                System.IO.File.Copy("Build.txt", HODirectory & "\Build.txt", True)
            Else
                ShowMsgBox("Head office directory not found: " & HODirectory)
                Exit Sub
            End If
            ' Delete File
            If System.IO.File.Exists("Build.txt") Then System.IO.File.Delete("Build.txt")
            ' Every known file name is checked, not just the checked groups, so leftovers from an
            ' earlier run that stopped at the directory check are cleared too.
            If System.IO.File.Exists("Master.txt") Then System.IO.File.Delete("Master.txt")
            If System.IO.File.Exists("Conversion.txt") Then System.IO.File.Delete("Conversion.txt")
            If System.IO.File.Exists("Paket.txt") Then System.IO.File.Delete("Paket.txt")
            If System.IO.File.Exists("PaketDetail.txt") Then System.IO.File.Delete("PaketDetail.txt")
            If System.IO.File.Exists("Resep.txt") Then System.IO.File.Delete("Resep.txt")
            If System.IO.File.Exists("ResepDetail.txt") Then System.IO.File.Delete("ResepDetail.txt")
            If System.IO.File.Exists("Diskon.txt") Then System.IO.File.Delete("Diskon.txt")
            If System.IO.File.Exists("DiskonDetail.txt") Then System.IO.File.Delete("DiskonDetail.txt")
            If System.IO.File.Exists("Pembayaran.txt") Then System.IO.File.Delete("Pembayaran.txt")
            If System.IO.File.Exists("Member.txt") Then System.IO.File.Delete("Member.txt")
            If System.IO.File.Exists("SU.osn") Then System.IO.File.Delete("SU.osn")
            ' Logged with module "HO" and today's date only, the same module Lihat_Data filters
            ' on, so this entry shows up when the grid is refreshed.
            Insert_Log(conn, descItem, frmMain.userLevel.nama, "HO", Now.Date)


            ShowMsgBox("DONE!")
            Lihat_Data()
        End If
    End Sub

    Private Sub CBPaket_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBPaket.CheckedChanged
        ' Bundle details refer to items by name, so choosing bundles also turns on the item master
        ' export. Unchecking bundles leaves Master checked.
        If CBPaket.Checked Then CBMaster.Checked = True
    End Sub

    Private Sub CBResep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBResep.CheckedChanged
        ' Recipe details also refer to items by name, so choosing recipes turns Master on in the
        ' same one-way fashion.
        If CBResep.Checked Then CBMaster.Checked = True
    End Sub
End Class
