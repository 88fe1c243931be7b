Imports System.IO
Imports System.Math

Module Module1

    ''' <summary>
    ''' Set by Set_Connection from the server name on the first line of connect.osn.
    ''' </summary>
    Public ConnectionString As String
    ''' <summary>
    ''' Opened in Set_Connection and not closed anywhere in this module.
    ''' </summary>
    Public myConn As System.Data.SqlClient.SqlConnection
    ''' <summary>
    ''' Becomes True only when the fifth line of connect.osn is non-empty. If the file is shorter,
    ''' ReadLine returns Nothing, which VB string comparison treats as equal to "", so the flag
    ''' stays False.
    ''' </summary>
    Public StatusHO As Boolean = False
    Public IPServer, GID, NoMesin, gambarDirectory, HODirectory As String
    ''' <summary>
    ''' Taken from the sixth line of connect.osn.
    ''' </summary>
    Public LID As String

    Public Sub Set_Connection()
        Dim xfile As FileStream = Nothing
        Try
            ' GetCurrentDirectory is the process working directory, which is not necessarily the
            ' folder of the executable.
            xfile = New FileStream(Directory.GetCurrentDirectory() + "\connect.osn", FileMode.Open, FileAccess.Read)
            Dim s As New StreamReader(xfile)

            IPServer = s.ReadLine
            ' "\SQLEXPRESS" is appended to the first line, so that line must hold only the host
            ' name or address, not an instance name.
            ConnectionString = "Server=" + IPServer + "\SQLEXPRESS;Database=settleUP;User Id=root;Password=<password>"
            myConn = New SqlClient.SqlConnection(ConnectionString)
            myConn.Open()


            GID = s.ReadLine
            NoMesin = s.ReadLine
            gambarDirectory = s.ReadLine
            HODirectory = s.ReadLine
            LID = s.ReadLine

            If HODirectory <> "" Then
                StatusHO = True
            End If
        Catch ex As Exception
            WarningMsgBox(ex.Message)

            ' Application.Exit returns normally, so the Finally block below still runs after it.
            Application.Exit()
        Finally
            ' xfile is still Nothing when the FileStream constructor itself threw.
            If xfile IsNot Nothing Then xfile.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Late-bound through Object, so AA can be any control with SelectionStart, SelectionLength,
    ''' Text and Focus, such as a TextBox. A wrong type fails only at run time.
    ''' </summary>
    Public Sub Highlight_Text(ByVal AA As Object)
        '----------Blok Text
        AA.SelectionStart = 0
        AA.SelectionLength = Len(AA.Text)
        AA.Focus()
    End Sub

    ''' <summary>
    ''' Acts as a numeric keystroke filter: blank text is cleared, text that stops being numeric
    ''' loses its last character, and whole numbers are regrouped with thousands separators.
    ''' </summary>
    Public Sub Text_Changed(ByVal AA As Object)
        'Harus ada kode di isi textbox
        'Untuk hanya angka
        'Harus ada prosedure Text_changed di "Leave"
        If IP(AA.Text) = "" Then
            ' IP trims its input, so text made only of spaces is also cleared here.
            AA.Text = ""
        ElseIf Not IsNumeric(AA.Text) Then
            ' Only the final character is removed, which assumes the invalid character was the
            ' last one typed. For example, "12a" becomes "12".
            AA.Text = AA.Text.Substring(0, AA.Text.Length - 1)
        ElseIf IsNumeric(AA.Text) And AA.Text <> "" Then
            ' IndexOf returns -1 when there is no "."; a Double is enough for that test.
            Dim a As Double = AA.Text.IndexOf(".")
            ' Text that contains "." is left alone, because FormatNumber with zero decimals would
            ' round away a fraction that is still being typed.
            If a < 0 Then
                ' The grouping character comes from the current culture. With "," grouping, "1234"
                ' becomes "1,234"; typing 5 then gives "1,2345", which is still numeric and is
                ' regrouped as "12,345".
                AA.Text = FormatNumber(AA.Text, 0, , , TriState.True)
                'blok text
                AA.SelectionStart = Len(AA.Text)
            End If
        End If
    End Sub

    '=============== MSG BOX =====================
    Public Sub ShowMsgBox(ByVal msg As String)
        ' Create a new instance of the form to be displayed.
        Dim displayForm As New FormWarning
        displayForm.LabelJudul.Text = "Attention"
        displayForm.TextKeterangan.Text = msg
        ' With the cancel button hidden only one button remains, and the form's answer is never
        ' read.
        displayForm.ButtonBatal.Visible = False

        ' Show displayForm as a modal dialog box.
        displayForm.ShowDialog()
    End Sub
    Public Sub WarningMsgBox(ByVal msg As String)
        ' Create a new instance of the form to be displayed.
        Dim displayForm As New FormWarning
        ' Differs from ShowMsgBox only in the red-on-white title.
        displayForm.LabelJudul.BackColor = Color.White
        displayForm.LabelJudul.ForeColor = Color.Red
        displayForm.LabelJudul.Text = "Attention"
        displayForm.TextKeterangan.Text = msg
        displayForm.ButtonBatal.Visible = False

        ' Show displayForm as a modal dialog box.
        displayForm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Cancel stays visible. The result is read from Answer after the modal ShowDialog returns, so
    ''' it is whatever FormWarning stored before it closed.
    ''' </summary>
    Public Function AskMsgBox(ByVal msg As String) As Boolean
        ' Create a new instance of the form to be displayed.
        Dim displayForm As New FormWarning
        displayForm.LabelJudul.Text = "Attention!"
        displayForm.TextKeterangan.Text = msg

        ' Show displayForm as a modal dialog box.
        displayForm.ShowDialog()
        Return displayForm.Answer
    End Function
    ''' <summary>
    ''' Same as AskMsgBox but shown through FormWarningEmail, whose Answer is returned.
    ''' </summary>
    Public Function AskMsgBoxEmail(ByVal msg As String) As Boolean
        ' Create a new instance of the form to be displayed.
        Dim displayForm As New FormWarningEmail
        displayForm.LabelJudul.Text = "Attention!"
        displayForm.TextKeterangan.Text = msg

        ' Show displayForm as a modal dialog box.
        displayForm.ShowDialog()
        Return displayForm.Answer
    End Function
    '==================== MSG BOX END ================
    Public Function ANN(ByVal conn As ADODB.Connection, ByVal db As String) As String
        ' Builds a comma-separated list of the column names returned by SHOW COLUMNS for the table
        ' named in db.
        ANN = ""
        Dim s As String = ""
        Dim rs As ADODB.Recordset = New ADODB.Recordset

        s = "SHOW COLUMNS FROM " + db + " "

        ' SQLCommand takes rs ByRef and replaces it, so the recordset created above is not the one
        ' that is read.
        SQLCommand(conn, rs, s)
        ' This Move(1) runs before the loop, so the first returned row is never added. For columns
        ' A, B and C the result is "B,C".
        rs.Move(1)
        While Not rs.EOF
            If ANN <> "" Then
                ANN = ANN + ","
            End If
            ANN = ANN & rs.Fields(0).Value
            rs.Move(1)
        End While
    End Function

    ''' <summary>
    ''' Every call builds a fresh Recordset and hands it back through the ByRef rs.
    ''' </summary>
    Public Sub SQLCommand(ByVal conn As ADODB.Connection, ByRef rs As ADODB.Recordset, ByVal query As String)
        rs = New ADODB.Recordset
        rs.CursorLocation = 3
        rs.CursorType = 0 ' Forward Only - Read Only
        rs.LockType = 1
        ' Passing -1 for the cursor and lock arguments leaves them unspecified in ADO, so the
        ' CursorType and LockType values set above are the ones used.
        rs.Open(query, conn, -1, -1)
    End Sub
    ''' <summary>
    ''' The previous reader is closed first. Because readers here are opened with CloseConnection,
    ''' closing it also closes conn, which the Open below needs.
    ''' </summary>
    Public Sub SQLCommand2(ByVal conn As SqlClient.SqlConnection, ByRef rs As SqlClient.SqlDataReader, ByVal query As String)
        Try
            ' Errors are swallowed, so a reader that is Nothing or already closed does not stop
            ' the call.
            rs.Close()
        Catch ex As Exception

        End Try

        ' Precondition: conn must be closed. SqlConnection.Open throws on a connection that is
        ' already open.
        conn.Open()
        Dim objRS As New SqlClient.SqlCommand 'Buat jadi command
        objRS = New SqlClient.SqlCommand(query, conn)
        ' With CloseConnection, closing this reader closes conn, returning it to the state the
        ' next call expects.
        rs = objRS.ExecuteReader(CommandBehavior.CloseConnection)
    End Sub
    ''' <summary>
    ''' Unlike SQLCommand2, this does not open conn; the caller must pass an open OleDb connection.
    ''' </summary>
    Public Sub OLECommand(ByVal conn As OleDb.OleDbConnection, ByRef rs As OleDb.OleDbDataReader, ByVal query As String)
        Try
            rs.Close()
        Catch ex As Exception

        End Try

        Dim objRS As New OleDb.OleDbCommand 'Buat jadi command
        ' The whole statement is uppercased, including quoted literals, so WHERE x = 'abc' is sent
        ' as WHERE X = 'ABC'.
        objRS = New OleDb.OleDbCommand(query.ToUpper, conn)
        rs = objRS.ExecuteReader
    End Sub
    Public Sub OLEExecute(ByVal conn As OleDb.OleDbConnection, ByVal query As String)
        Dim objRS As New OleDb.OleDbCommand 'Buat jadi command
        ' The same uppercasing applies here, so values written by this statement are stored in
        ' upper case.
        objRS = New OleDb.OleDbCommand(query.ToUpper, conn)
        objRS.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Strips spaces and the punctuation listed below, e.g. "AB-12/3.4" becomes "AB1234".
    ''' </summary>
    Public Function TrimText(ByVal text As String) As String
        text = text.Replace(" ", "")
        text = text.Replace(".", "")
        text = text.Replace("'", "")
        text = text.Replace("_", "")
        text = text.Replace("-", "")
        text = text.Replace("/", "")
        text = text.Replace("\", "")
        text = text.Replace(",", "")
        text = text.Replace(";", "")
        text = text.Replace("""", "")
        Return text
    End Function

    ''' <summary>
    ''' Untyped parameter, so any object is accepted and compared late-bound. DBNull and "" both
    ''' give "".
    ''' </summary>
    Function IP(ByVal a) 'InputString (Buat Inputan DB)
        If IsDBNull(a) Then
            IP = ""
        ElseIf a = "" Then
            IP = ""
        Else
            ' Single quotes become backticks rather than doubled quotes as in IT, and the result
            ' is trimmed, so "  it's " gives "it`s".
            a = Trim(Replace(a, "'", "`"))
            IP = a
        End If
    End Function
    ''' <summary>
    ''' DBNull or an empty string gives 0; any other value goes through CDbl.
    ''' </summary>
    Function IA(ByVal a) 'InputAngka (Buat Inputan DB)
        If IsDBNull(a) Then
            IA = 0
        ElseIf a.ToString = "" Then
            IA = 0
        Else
            Try
                IA = CDbl(a)
            Catch ex As Exception
                WarningMsgBox("Ada angka yang salah")
                ' The function returns Object, so a value CDbl cannot convert comes back as an
                ' empty string, not a number.
                IA = ""
            End Try
        End If
    End Function
    '-------------- Inisialisasi Waktu
    Public Sub Input_Time_Combo(ByVal BulanCombo As ComboBox, ByVal TahunCombo As ComboBox)
        Dim t As Integer
        ' tahunan is a String, so the arithmetic below relies on implicit conversion to a number.
        Dim tahunan As String = Now.Year()
        t = tahunan - 5

        ' t starts five years back and is incremented before each Add, so this loop adds the four
        ' previous years and the current one.
        While t <> tahunan
            t += 1
            TahunCombo.Items.Add(CStr(t))
        End While

        t = tahunan

        ' This loop adds only the following year, giving six entries in all, from four years back
        ' to one year ahead.
        While t <> tahunan + 1
            t += 1
            TahunCombo.Items.Add(CStr(t))
        End While

        TahunCombo.Text = tahunan

        ' The spellings here, including "Nopember", must match Month_String3 exactly for a
        ' selected month to map back to its number.
        BulanCombo.Items.Add("Januari")
        BulanCombo.Items.Add("Februari")
        BulanCombo.Items.Add("Maret")
        BulanCombo.Items.Add("April")
        BulanCombo.Items.Add("Mei")
        BulanCombo.Items.Add("Juni")
        BulanCombo.Items.Add("Juli")
        BulanCombo.Items.Add("Agustus")
        BulanCombo.Items.Add("September")
        BulanCombo.Items.Add("Oktober")
        BulanCombo.Items.Add("Nopember")
        BulanCombo.Items.Add("Desember")


        BulanCombo.Text = Month_String2(Now.Month)
    End Sub

    ''' <summary>
    ''' 0 is Minggu and 1 to 6 run from Senin to Sabtu, which matches DayOfWeek numbering (Sunday =
    ''' 0). Values outside 0 to 6 give "".
    ''' </summary>
    Public Function Hari_String(ByVal i As Integer) As String
        Select Case i
            Case 1
                Hari_String = "Senin"
            Case 2
                Hari_String = "Selasa"
            Case 3
                Hari_String = "Rabu"
            Case 4
                Hari_String = "Kamis"
            Case 5
                Hari_String = "Jumat"
            Case 6
                Hari_String = "Sabtu"
            Case 0
                Hari_String = "Minggu"
            Case Else
                Hari_String = ""
        End Select
    End Function
    ''' <summary>
    ''' Maps 1 to 12 to Indonesian month names; any other number gives "".
    ''' </summary>
    Public Function Month_String2(ByVal i As Integer) As String
        Select Case i
            Case 1
                Month_String2 = "Januari"
            Case 2
                Month_String2 = "Februari"
            Case 3
                Month_String2 = "Maret"
            Case 4
                Month_String2 = "April"
            Case 5
                Month_String2 = "Mei"
            Case 6
                Month_String2 = "Juni"
            Case 7
                Month_String2 = "Juli"
            Case 8
                Month_String2 = "Agustus"
            Case 9
                Month_String2 = "September"
            Case 10
                Month_String2 = "Oktober"
            Case 11
                Month_String2 = "Nopember"
            Case 12
                Month_String2 = "Desember"
            Case Else
                Month_String2 = ""
        End Select
    End Function
    ''' <summary>
    ''' There is no Case Else, so a name that matches none of these returns the Integer default, 0.
    ''' </summary>
    Public Function Month_String3(ByVal i As String) As Integer
        Select Case i
            Case "Januari"
                Month_String3 = 1
            Case "Februari"
                Month_String3 = 2
            Case "Maret"
                Month_String3 = 3
            Case "April"
                Month_String3 = 4
            Case "Mei"
                Month_String3 = 5
            Case "Juni"
                Month_String3 = 6
            Case "Juli"
                Month_String3 = 7
            Case "Agustus"
                Month_String3 = 8
            Case "September"
                Month_String3 = 9
            Case "Oktober"
                Month_String3 = 10
            Case "Nopember"
                Month_String3 = 11
            Case "Desember"
                Month_String3 = 12
        End Select
    End Function

    ''' <summary>
    ''' English counterpart of Month_String2, with "" outside 1 to 12.
    ''' </summary>
    Public Function Month_String4(ByVal i As Integer) As String
        Select Case i
            Case 1
                Month_String4 = "January"
            Case 2
                Month_String4 = "February"
            Case 3
                Month_String4 = "March"
            Case 4
                Month_String4 = "April"
            Case 5
                Month_String4 = "May"
            Case 6
                Month_String4 = "June"
            Case 7
                Month_String4 = "July"
            Case 8
                Month_String4 = "August"
            Case 9
                Month_String4 = "September"
            Case 10
                Month_String4 = "October"
            Case 11
                Month_String4 = "November"
            Case 12
                Month_String4 = "December"
            Case Else
                Month_String4 = ""
        End Select
    End Function

    '=======================================================
    Public Function Generate_Table(ByVal ss As String, ByRef counter As Integer) As String
        ' Uses the counter, then advances it for the caller through ByRef. For example, "T" with
        ' counter 3 returns "T3" and leaves counter at 4.
        ss = ss & counter
        counter = counter + 1
        Return ss
    End Function

    '=========================================================================
    'D A T A      G R I D S

    Public Sub Set_Color_Grid(ByRef dgts As DataGridTableStyle)
        dgts.AlternatingBackColor = Color.WhiteSmoke
        dgts.BackColor = Color.Gainsboro
        dgts.ForeColor = Color.Black
        dgts.GridLineColor = Color.LightGray
        dgts.HeaderForeColor = Color.LightGray
        dgts.HeaderBackColor = Color.Black
        dgts.LinkColor = Color.DarkSlateBlue
        dgts.SelectionBackColor = Color.LightSteelBlue
        dgts.SelectionForeColor = Color.Black
    End Sub


    '=========================================================================
    'L O G 
    Public Sub Insert_Log(ByVal conn As ADODB.Connection, ByVal activity As String, ByVal User As String, ByVal modul As String, ByVal ID As String)
        ' WaktuReal receives the date and Tanggal the time, neither zero-padded, e.g. month 3 day
        ' 7 gives "-3-7".
        Dim WaktuReal, Tanggal As String
        WaktuReal = Now.Year & "-" & Now.Month & "-" & Now.Day
        Tanggal = Now.Hour & ":" & Now.Minute & ":" & Now.Second

        Dim s As String

        ' There is no column list, so the LOG table's columns must be in this order: ID, activity,
        ' user, date, time, module, ID text. The key is the current highest LOG_ID plus one.
        s = "INSERT INTO LOG VALUES (" & Generate_DetailID(conn, "LOG") & ",'" & IP(activity) & "','" & Replace(User, "'", "''") & "','" & WaktuReal & "','" & Tanggal & "','" & Replace(modul, "'", "''") & "','" & Replace(ID, "'", "''") & "')"


        conn.Execute(s)

    End Sub
    ''' <summary>
    ''' Produces yyyy-MM-dd with zero padding, e.g. month 3 day 7 gives "-03-07" after the year.
    ''' Anything that is not a date gives "".
    ''' </summary>
    Public Function Format_Date(ByVal obj) As String
        If IsDate(obj) Then
            Dim MyDate As Date
            MyDate = CDate(obj)
            Dim tanggal, bulan As String
            bulan = ""
            If MyDate.Month < 10 Then
                bulan = "0"
            End If
            bulan &= MyDate.Month
            tanggal = ""
            If MyDate.Day < 10 Then
                tanggal = "0"
            End If
            tanggal &= MyDate.Day
            Format_Date = MyDate.Year & "-" & bulan & "-" & tanggal
        Else
            Format_Date = ""
        End If
    End Function
    ''' <summary>
    ''' Groups the whole-number part and keeps everything from the "." onward as typed. For example,
    ''' "001234.50" gives "1,234.50" with "," grouping; non-numeric or empty input gives "".
    ''' </summary>
    Public Function Angka(ByVal X As String) As String
        ' fungsi pemberian pemisahan ribuan serta menghilangkan angka nol di depan
        If IsNumeric(X) = True And X <> "" Then
            Dim a As Double
            a = X.IndexOf(".")
            If a < 0 Then
                Angka = FormatNumber(X, 0, , , TriState.True)
            Else
                Angka = FormatNumber(X.Substring(0, a), 0, , , TriState.True)
                Angka = Angka & X.Substring(a)
            End If
        Else
            Angka = ""
        End If
    End Function


    ''' <summary>
    ''' Converts a number to uppercase Indonesian words by splitting it into three-digit groups from
    ''' the right and spelling each group with Angka_Ratusan.
    ''' </summary>
    Public Function Angka_Huruf(ByVal angka As Double) As String
        Dim iLen As Integer

        Dim SAngka As String = ""
        Dim sPecahan As String = ""
        Dim sFungsi As String = ""
        Dim spjkl As String = ""
        Dim sDesimal As String = ""
        Dim SisaKoma As Integer = 0
        Dim wLoop As Integer = 0
        Dim HasilBilanganKoma As String = ""

        If Not IsDBNull(angka) Then

            ' The Double becomes a string in the current culture, and the split below looks for
            ' "."; with a comma decimal separator no fraction is found.
            spjkl = angka

            For iLen = 1 To Len(spjkl)
                If Mid(spjkl, iLen, 1) = "." Then Exit For
                sDesimal &= Mid(spjkl, iLen, 1)
            Next

            SAngka = IP(sDesimal)

            ' If no "." was found, the loop ended at Len + 1, so this is skipped. Otherwise
            ' sPecahan receives the characters after the dot.
            If iLen <= Len(spjkl) Then
                sPecahan = Right$(spjkl, Len(spjkl) - iLen)
            End If

            If Len(SAngka) > 3 Then

                ' For "1500" this is 1, so the loop below runs twice: "500" first, then "1".
                SisaKoma = Len(SAngka) \ 3

                For iLen = 1 To SisaKoma + 1

                    sDesimal = Right(SAngka, 3)

                    ' When the digit count is a multiple of three, the final pass finds SAngka
                    ' already empty. For "123456" the third pass gets "" and does nothing.
                    If sDesimal <> "" Then

                        If sDesimal <> "000" Then

                            ' Only groups 2 to 4 get a scale word; a group of "000" adds no words
                            ' at all.
                            Select Case iLen
                                Case 2

                                    HasilBilanganKoma = "Ribu " & HasilBilanganKoma
                                Case 3

                                    HasilBilanganKoma = "Juta " & HasilBilanganKoma
                                Case 4

                                    HasilBilanganKoma = "Milyar " & HasilBilanganKoma
                            End Select

                            ' "1500" builds "Lima Ratus " on the first pass, then "Satu Ribu Lima
                            ' Ratus ".
                            HasilBilanganKoma = Angka_Ratusan(sDesimal) & HasilBilanganKoma
                        End If


                        ' sFungsi collects the digits again with "." between groups. It is
                        ' returned only when no words were produced.
                        If Len(SAngka) > 3 Then
                            SAngka = Left$(SAngka, Len(SAngka) - 3)
                            sFungsi = "." & sDesimal & sFungsi
                        Else
                            sFungsi = SAngka & sFungsi
                            SAngka = ""
                        End If

                    End If
                Next

            Else
                sFungsi = SAngka
                HasilBilanganKoma = Angka_Ratusan(SAngka)
            End If

            ' The fraction is appended as raw digits after "Koma", not spelled out: 12.5 gives
            ' "DUA BELAS KOMA 5".
            If sPecahan <> "" Then
                sFungsi &= "," & sPecahan
                If HasilBilanganKoma <> "" Then HasilBilanganKoma &= "Koma " & sPecahan
            End If

            ' A zero whole part yields no words, so 0.5 falls back to sFungsi and returns "0,5".
            If HasilBilanganKoma <> "" Then
                Angka_Huruf = HasilBilanganKoma.ToUpper
            Else
                Angka_Huruf = sFungsi.ToUpper
            End If

        Else
            Angka_Huruf = ""
        End If
    End Function
    ''' <summary>
    ''' Gives an SQL literal: DBNull or "" becomes the bare word NULL; otherwise the text is quoted
    ''' with inner quotes doubled, so "it's" becomes "'it''s'".
    ''' </summary>
    Public Function IT(ByVal a) 'InputTime (Buat Inputan DB)
        If IsDBNull(a) OrElse a = "" Then
            IT = "NULL"
        Else
            IT = "'" & Replace(a, "'", "''") & "'"
        End If
    End Function

    ''' <summary>
    ''' For WHERE clauses: in SQL "= NULL" never matches, so an empty value becomes "IS NULL"
    ''' instead.
    ''' </summary>
    Public Function IST(ByVal a) 'InputTime (Buat Inputan DB)
        If IsDBNull(a) OrElse a = "" Then
            IST = "IS NULL"
        Else
            IST = "= '" & Replace(a, "'", "''") & "'"
        End If
    End Function

    ''' <summary>
    ''' Pads to three characters, then walks from the units digit (asal 3) through the tens (asal 2)
    ''' to the hundreds (asal 1), putting each word in front of the words already built. The input
    ''' should hold at most three digits.
    ''' </summary>
    Public Function Angka_Ratusan(ByVal txt As String) As String

        Dim asal As Integer
        Dim asal_teks As Integer
        Dim sInteger As String = ""
        Dim satudigit As String = ""
        Dim angkahu As String = ""

        asal_teks = txt.Length

        While asal_teks < 3
            txt = "0" + txt
            asal_teks = txt.Length
        End While

        asal = asal_teks

        While asal > 0
            satudigit = txt.Substring(asal - 1, 1)

            If Not satudigit = "0" Then

                If (asal = 2) Then
                    If Not satudigit = "1" Then
                        sInteger = "Puluh "
                    End If
                ElseIf asal = 1 Then
                    sInteger = "Ratus "
                Else
                    sInteger = ""
                End If

                ' A tens digit of 1 combines with the units words already built. For example,
                ' "115" gives "Lima " then "Lima Belas " and finally "Seratus Lima Belas ".
                If ((asal = 2) And (satudigit = "1")) Then
                    If (txt.Substring(2, 1) = "0") Then
                        angkahu = "Sepuluh "
                    Else
                        angkahu = angkahu + "Belas "
                        ' The units pass for "11" produced "Satu ", so "Satu Belas " is replaced
                        ' with "Sebelas ".
                        If angkahu.ToUpper = "SATU BELAS " Then
                            angkahu = "Sebelas "
                        End If
                    End If
                ElseIf ((asal = 3) And (satudigit = "1")) Then
                    ' A lone units 1 becomes "Satu ", because Bilangan_Angka's "Se" only works as
                    ' a prefix.
                    angkahu = "Satu " + angkahu
                Else
                    angkahu = Bilangan_Angka(satudigit) + sInteger + angkahu
                End If
            End If
            asal -= 1
        End While

        Return angkahu

    End Function

    ''' <summary>
    ''' "1" maps to "Se" with no trailing space so it joins the following scale word, as in "Se" +
    ''' "Ratus " = "Seratus ". Non-digit input gives "".
    ''' </summary>
    Public Function Bilangan_Angka(ByVal txt As String) As String

        Dim teks As String = ""

        If txt = "1" Then
            teks = "Se"
        ElseIf txt = "2" Then
            teks = "Dua "
        ElseIf txt = "3" Then
            teks = "Tiga "
        ElseIf txt = "4" Then
            teks = "Empat "
        ElseIf txt = "5" Then
            teks = "Lima "
        ElseIf txt = "6" Then
            teks = "Enam "
        ElseIf txt = "7" Then
            teks = "Tujuh "
        ElseIf txt = "8" Then
            teks = "Delapan "
        ElseIf txt = "9" Then
            teks = "Sembilan "
        ElseIf txt = "0" Then
            teks = ""
        End If

        Return teks

    End Function

    ''' <summary>
    ''' Lists column names from INFORMATION_SCHEMA for the table named in db; the name is quoted
    ''' with inner quotes doubled.
    ''' </summary>
    Public Function AN(ByVal conn As ADODB.Connection, ByVal db As String) As String
        AN = ""
        Dim s As String = ""
        Dim rs As ADODB.Recordset = New ADODB.Recordset

        s = "SELECT COLUMN_NAME FROM INFORMATION_SCHEMA.Columns WHERE TABLE_NAME = '" + Replace(db, "'", "''") + "' "

        SQLCommand(conn, rs, s)
        ' As in ANN, this first Move skips the first returned column name.
        rs.Move(1)
        While Not rs.EOF
            If AN <> "" Then
                AN = AN + ","
            End If
            AN = AN & rs.Fields(0).Value
            rs.Move(1)
        End While
    End Function

    ''' <summary>
    ''' Returns the highest db_ID plus one, or 1 for an empty table; the table must have a numeric
    ''' column named db &amp; "_ID". For example, a highest LOG_ID of 41 gives 42.
    ''' </summary>
    Public Function Generate_DetailID(ByVal conn As ADODB.Connection, ByVal db As String) As Integer
        Dim hasil As String = ""
        Dim s As String = ""
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        Dim x As Integer

        s = "SELECT TOP 1 " & db & "_ID FROM " & db & " ORDER BY " & db & "_ID DESC "

        SQLCommand(conn, rs, s)
        If rs.EOF Then
            hasil = 1
        Else
            x = IA(rs.Fields(0).Value)
            hasil = x + 1
        End If
        rs.Close()
        Return hasil
    End Function

    ''' <summary>
    ''' The running number is taken from the third character on, both by SUBSTRING(...,3,20), which
    ''' is 1-based, and by Substring(2), which is 0-based. This matches IDs stored as GID &amp; "-"
    ''' &amp; number only when GID is one character: "A-041" yields 41, giving "A-042".
    ''' </summary>
    Public Function Generate_ID(ByVal conn As ADODB.Connection, ByVal db As String) As String
        Generate_ID = ""
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        Dim c As Double
        Dim cs, hs, d As String
        Dim constrot As String

        constrot = ""

        d = "SELECT top 1 " & db & "_ID FROM " & db & " WHERE " & db & "_ID LIKE '" & GID & "%' ORDER BY CAST(SUBSTRING(" & db & "_ID,3,20) AS DECIMAL) DESC "

        SQLCommand(conn, rs, d)
        If rs.EOF Then
            ' No matching row starts the sequence at "001", so the first key is GID & "-001".
            Generate_ID = constrot & "001"
        Else
            hs = IP(rs.Fields(0).Value).ToString.Substring(2)
            c = CDbl(hs)
            c += 1
            cs = CStr(c)

            While Len(cs) < 3
                cs = "0" & cs
            End While

            Generate_ID = constrot & cs

        End If
        rs.Close()
        Generate_ID = GID & "-" & Generate_ID

    End Function
    ''' <summary>
    ''' The prefix is GID &amp; Awalan &amp; the last two year digits. The search uses only that
    ''' prefix, so the counter continues across months of the same year; the month and "." are added
    ''' afterwards.
    ''' </summary>
    Public Function Generate_Nomor(ByVal conn As ADODB.Connection, ByVal Tanggal As Date, ByVal Modul As String, ByVal Awalan As String) As String
        Dim s As String
        Dim rs As ADODB.Recordset = New ADODB.Recordset


        Generate_Nomor = GID & Awalan & Tanggal.Year.ToString.Substring(2)

        ' SUBSTRING(...,8,10) and Substring(7) both read from the eighth character, which lands on
        ' the five-digit counter only when GID and Awalan total two characters: 2 prefix + 2 year
        ' + 2 month + ".".
        s = "SELECT TOP 1 " & Modul & "_ID FROM " & Modul & " WHERE " & Modul & "_ID Like '" & Generate_Nomor & "%' ORDER BY CAST(SUBSTRING(" & Modul & "_ID,8,10) AS DECIMAL) DESC "

        SQLCommand(conn, rs, s)

        Dim m As Integer = Tanggal.Month
        If m < 10 Then Generate_Nomor += "0"
        Generate_Nomor &= CStr(m)
        Generate_Nomor += "."

        If rs.EOF Then
            Generate_Nomor = Generate_Nomor & "00001"
        Else
            Dim hs As String = rs.Fields(0).Value
            Dim c As Double
            ' For example, a last ID ending ".00041" gives 41 here, and the new number ends
            ' ".00042".
            c = IA(hs.Substring(7))
            c += 1
            Dim cs As String = CStr(c)

            While Len(cs) < 5
                cs = "0" & cs
            End While

            Generate_Nomor = Generate_Nomor & cs

        End If
        rs.Close()

    End Function

    ''' <summary>
    ''' Returns the first db_ID whose field equals nama, or "" when none matches. db and field go
    ''' into the SQL unquoted and must be real identifiers.
    ''' </summary>
    Public Function Cari_ID(ByVal conn As ADODB.Connection, ByVal db As String, ByVal field As String, ByVal nama As String)
        Dim s As String = ""
        Dim rs As ADODB.Recordset = New ADODB.Recordset

        s = "SELECT " & db & "_ID FROM " & db & " WHERE " & field & " = '" & Replace(nama, "'", "''") & "' "

        SQLCommand(conn, rs, s)

        Dim hasil As Object = ""
        If Not rs.EOF Then hasil = rs.Fields(0).Value
        rs.Close()
        Return hasil

    End Function
    ''' <summary>
    ''' Reverse lookup of Cari_ID: returns field for the row whose db_ID equals id, or "" when no
    ''' row matches.
    ''' </summary>
    Public Function Cari_Nama(ByVal conn As ADODB.Connection, ByVal db As String, ByVal field As String, ByVal id As String)
        Dim s As String = ""
        Dim rs As ADODB.Recordset = New ADODB.Recordset

        s = "SELECT " & field & " FROM " & db & " WHERE " & db & "_ID = '" & Replace(id, "'", "''") & "' "

        SQLCommand(conn, rs, s)

        Dim hasil As Object = ""
        If Not rs.EOF Then hasil = rs.Fields(0).Value
        rs.Close()
        Return hasil

    End Function
    ''' <summary>
    ''' Compares the current rows of rsA and rsB by field position, so both must share the same
    ''' column order. Each difference is listed as "name [old] ==&gt; [new]".
    ''' </summary>
    Public Sub Cari_Perbedaan3(ByVal conn As ADODB.Connection, ByVal rsA As ADODB.Recordset, ByVal rsB As ADODB.Recordset, ByRef perubahan As String)
        Dim s As String = ""
        Dim i As Integer = 0
        perubahan = ""
        'Bandingkan satu per satu
        While i < rsA.Fields.Count
            ' A field that is NULL on either side is skipped, so a change to or from NULL is never
            ' reported.
            If Not IsDBNull(rsA.Fields(i).Value) AndAlso Not IsDBNull(rsB.Fields(i).Value) Then
                If rsA.Fields(i).Value <> rsB.Fields(i).Value Then
                    If perubahan <> "" Then
                        perubahan = perubahan & vbNewLine
                    End If
                    Dim namafield As String = rsA.Fields(i).Name
                    perubahan = perubahan & namafield & " [" & rsA.Fields(i).Value & "] ==> [" & rsB.Fields(i).Value & "] "
                End If

            End If
            i = i + 1
        End While

    End Sub
    ''' <summary>
    ''' Pairs rows by position, not by key, and prefixes each difference with the first field of
    ''' rsA's row. Both recordsets are left at EOF afterwards.
    ''' </summary>
    Public Sub Cari_Perbedaan4(ByVal conn As ADODB.Connection, ByVal rsA As ADODB.Recordset, ByVal rsB As ADODB.Recordset, ByRef perubahan As String)
        Dim s As String = ""
        Dim i As Integer = 0
        Dim k As Integer = 0
        perubahan = ""
        'Bandingkan satu per satu
        While Not rsA.EOF And Not rsB.EOF
            i = 0
            While i < rsA.Fields.Count
                If Not IsDBNull(rsA.Fields(i).Value) AndAlso Not IsDBNull(rsB.Fields(i).Value) Then
                    If rsA.Fields(i).Value <> rsB.Fields(i).Value Then
                        If perubahan <> "" Then
                            perubahan = perubahan & vbNewLine
                        End If
                        Dim namafield As String = rsA.Fields(i).Name
                        perubahan = perubahan & rsA.Fields(0).Value & " " & namafield & " [" & rsA.Fields(i).Value & "] ==> [" & rsB.Fields(i).Value & "] "
                    End If

                End If
                i = i + 1
            End While
            rsA.Move(1)
            rsB.Move(1)
        End While

        ' Rows left only in rsA are reported as "Hapus data" with their first field.
        While Not rsA.EOF
            If perubahan <> "" Then
                perubahan = perubahan & vbNewLine
            End If
            perubahan = perubahan & "Hapus data " & rsA.Fields(0).Value
            rsA.Move(1)
        End While

        ' Rows left only in rsB are reported as "Tambah data" with the first field's name and
        ' value.
        While Not rsB.EOF
            If perubahan <> "" Then
                perubahan = perubahan & vbNewLine
            End If
            Dim namafield As String = rsB.Fields(0).Name
            perubahan = perubahan & "Tambah data " & namafield & " " & rsB.Fields(0).Value
            rsB.Move(1)
        End While

    End Sub

    ''' <summary>
    ''' q may hold several statements; all of them are sent as one batch between BEGIN and COMMIT.
    ''' </summary>
    Public Sub ExecuteQuery(ByVal conn As ADODB.Connection, ByVal q As String)

        Dim s As String = ""
        s = "BEGIN TRANSACTION; "
        s = s & q & "; "
        s &= "COMMIT TRANSACTION; "
        conn.Execute(s)
    End Sub


    ''' <summary>
    ''' Unlike the string-built lookups, this query binds the name through an ADO parameter; Nothing
    ''' is treated as "".
    ''' </summary>
    Public Function Set_Supplier_ID(ByVal conn As ADODB.Connection, ByVal nama As String) As String
        Dim cmd As New ADODB.Command
        Dim rs As ADODB.Recordset
        If nama Is Nothing Then nama = ""

        cmd.ActiveConnection = conn
        cmd.CommandText = "SELECT Supplier_ID FROM Supplier WHERE Nama = ? "
        ' The parameter size is kept at 1 or more, so an empty name still gets a positive length.
        cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, nama.Length), nama))
        rs = cmd.Execute()

        ' Returns the first matching Supplier_ID after IP, or "" when no supplier has this name.
        If Not rs.EOF Then Return IP(rs.Fields(0).Value)
        Return ""
    End Function


End Module
