Imports ADODB

Partial Public Class FormStokOpname
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splits the grid rows into schedules inside one transaction, with up to Ceiling(rows ÷ days)
    ''' items each. For example, 10 rows over 3 days gives Ceiling 4, so the schedules get 4, 4 and
    ''' 2 items. Rows whose item cannot be found are skipped and are not counted.
    ''' </summary>
    Private Sub ButtonMasukJadwal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMasukJadwal.Click

        Dim CurrencyManagerJ As CurrencyManager = CType(BindingContext(DataGridJadwal.DataSource, DataGridJadwal.DataMember), CurrencyManager)
        Dim DataViewJ As DataView = CType(CurrencyManagerJ.List, DataView)

        Dim i As Integer = 0

        If CurrencyManagerJ.Count = 0 Then
            WarningMsgBox("Data masih kosong")
            Exit Sub
        End If

        Dim Ceiling As Double
        Dim LokasiID As String
        Dim JumlahPerJadwal As Integer
        Dim ID As String
        Dim NomorJadwal As Integer
        Dim BarangID As String
        Dim Kode As String
        Dim Barang As String

        Try

            ' BEGIN, COMMIT and ROLLBACK are sent as plain statements on conn. Any exception rolls
            ' back every header and detail written so far and shows the error text.
            conn.Execute("BEGIN")

            ID = Generate_ID(conn, "JadwalStokOpname")
            ' JumlahPerJadwal starts at 1 and is incremented after each inserted detail. When it
            ' reaches Ceiling + 1, the current schedule holds Ceiling items.
            Ceiling = Math.Ceiling(CurrencyManagerJ.Count / IA(TextSelesai.Text))
            JumlahPerJadwal = 1
            NomorJadwal = 1
            LokasiID = ""

            query = "select Lokasi_ID from Lokasi where Lokasi = '" & IP(ComboLokasiJadwal.Text) & "' "
            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                LokasiID = rs.Fields(0).Value
            End If

            ' Header values are positional: id, today's date, schedule number, day count, location
            ' id.
            query = "INSERT INTO JadwalStokOpname VALUES ('" & ID & "','" & Format_Date(Now.Date) & "'," & _
                        NomorJadwal & "," & IA(TextSelesai.Text) & ",'" & LokasiID & "')"
            conn.Execute(query)

            While i < CurrencyManagerJ.Count
                Kode = IP(DataViewJ(i).Row.Item(0).ToString())
                Barang = IP(DataViewJ(i).Row.Item(1).ToString())

                BarangID = ""
                ' The item is looked up by barcode and name together, limited to the location or
                ' an empty Gudang_ID. Only the first matching row is used.
                query = "select barang_id from barang left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where barcode = '" & Kode & "' and Nama = '" & Barang & "' and Gudang_ID IN ('', '" & LokasiID & "') "
                SQLCommand(conn, rs, query)

                If Not rs.EOF Then
                    BarangID = IP(rs.Fields(0).Value)

                    query = "INSERT INTO JadwalStokOpnameDetail (" & AN(conn, "JadwalStokOpnameDetail") & ") VALUES " & _
                            "('" & BarangID & "','" & ID & "')"
                    conn.Execute(query)

                    JumlahPerJadwal = JumlahPerJadwal + 1

                    'jika jumlah per jadwal bukan per barang maka dihapus if ini
                    If TextKodeJadwal.Text = "" Then

                        ' The i < Count - 1 check stops a new, empty header from being created
                        ' after the last row has filled a schedule exactly.
                        If JumlahPerJadwal = Ceiling + 1 AndAlso i < CurrencyManagerJ.Count - 1 Then
                            ID = Generate_ID(conn, "JadwalStokOpname")
                            NomorJadwal = NomorJadwal + 1
                            JumlahPerJadwal = 1

                            query = "INSERT INTO JadwalStokOpname VALUES ('" & ID & "','" & Format_Date(Now.Date) & "'," & _
                                        NomorJadwal & "," & IA(TextSelesai.Text) & ",'" & LokasiID & "')"
                            conn.Execute(query)
                        End If
                    End If
                End If

                i = i + 1
            End While
            conn.Execute("COMMIT")
        Catch ex As Exception
            conn.Execute("ROLLBACK")
            WarningMsgBox("Error ditemukan pada saat menyimpan StokOpname. " + ex.Message)
            Exit Sub
        End Try

        ' After the commit, the form is reset and DateTimeJadwal is set to today, so the print
        ' that follows lists every schedule created today for this location.
        ShowMsgBox("Data berhasil dimasukkan")

        Call dsJadwal.Clear()
        TextKodeJadwal.Text = ""
        LabelJumlah.Text = ""
        TextIDJadwal.Text = ""
        DateTimeJadwal.Value = Now.Date
        Call ButtonPrintJadwal_Click(sender, e)

    End Sub

    Private Sub ButtonPrintJadwal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintJadwal.Click

        Dim Nama As String
        Dim Kode As String
        Dim Barang As String
        Dim Harga As Double

        query = "DELETE FROM Print"
        conn_temp.Execute(query)

        query = "select jd.JadwalStokOpname_id id, barcode kode, nama Barang, HargaJual from JadwalStokOpnameDetail jd " & _
                "left join JadwalStokOpname j on jd.JadwalStokOpname_id = j.JadwalStokOpname_id left join barang on jd.barang_id = barang.barang_id left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                "left join Lokasi on j.Lokasi_ID = Lokasi.Lokasi_ID " & _
                "where tanggal = '" & Format_Date(DateTimeJadwal.Value) & "' " & _
                "and Lokasi = '" & IP(ComboLokasiJadwal.Text) & "' "
        ' When no schedule id is given, every schedule on the chosen date and location is printed.
        If TextIDJadwal.Text <> "" Then
            query = query & "and jd.JadwalStokOpname_id = '" & IP(TextIDJadwal.Text) & "' "
        End If
        SQLCommand(conn, rs, query)

        While Not rs.EOF
            Kode = IP(rs.Fields("kode").Value)
            Barang = IP(rs.Fields("Barang").Value)
            Harga = IA(rs.Fields("HargaJual").Value)
            Nama = IP(rs.Fields("id").Value)

            ' In this layout the fourth slot carries the schedule id and only the price slot is
            ' numeric. Quantity and difference are printed as 0.
            query = "INSERT INTO Print VALUES ('" & Barang & "','" & Kode & "','','" & Nama & "','','','','','','','','','','',0,0," & Harga & ",0,0,0)"
            conn_temp.Execute(query)

            rs.Move(1)
        End While

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)

        Try
            FormMain.frmPrint.Visible = True
            FormMain.frmPrint.Focus()
            FormMain.frmPrint.Print_JadwalStokOpname(IP(ComboLokasiJadwal.Text), DateTimeJadwal.Value)
        Catch ex As Exception
            ' Same fallback as ButtonCetakHasil: only Err.Number 5 rebuilds and shows a new print
            ' form.
            If Err.Number = 5 Then
                FormMain.frmPrint = New FormPrint(FormMain)
                FormMain.frmPrint.Show()
                FormMain.frmPrint.Print_JadwalStokOpname(IP(ComboLokasiJadwal.Text), DateTimeJadwal.Value)
            End If
        End Try
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click

        Dim LokasiID As String = ""

        query = "select Lokasi_ID from Lokasi where Lokasi = '" & IP(ComboLokasiJadwal.Text) & "' "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            LokasiID = rs.Fields(0).Value
        End If

        ' The join deletes each matching schedule header together with its detail rows. A header
        ' with no detail rows does not satisfy the join and stays. An unknown location name
        ' compares Lokasi_ID with an empty string.
        query = "delete JadwalStokOpnameDetail, JadwalStokOpname from JadwalStokOpnameDetail, JadwalStokOpname " & _
                "where JadwalStokOpnameDetail.JadwalStokOpname_id = JadwalStokOpname.JadwalStokOpname_id and tanggal = '" & Format_Date(DateTimeJadwal.Value) & "' " & _
                "and Lokasi_ID = '" & LokasiID & "' "

        If TextIDJadwal.Text <> "" Then
            query = query & "and JadwalStokOpnameDetail.JadwalStokOpname_id = '" & IP(TextIDJadwal.Text) & "' "
        End If

        conn.Execute(query)

        TextIDJadwal.Text = ""
        ShowMsgBox("Jadwal Stok Opname berhasil dihapus")

    End Sub

End Class
