' Keeps a per-ID print count in the PRINT table and builds the raw command text for a small label.
' SetConnection stores the ID, module name and user in module-level fields. PrintReportNoCC reads
' the ID and module back from those fields, so SetConnection must run first or the count goes to
' the wrong row. A module name of "XXX" skips the table in both. Print_Stiker uses none of that
' state: it wraps the item name over two lines and stamps the current date and time into a fixed
' template.
Option Strict Off
Option Explicit On
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine

Module PrintModule
    Public modulID As String
    Public modul As String
    Public user As String

    Public Sub SetConnection(ByVal cn As Connection, ByVal ID As String, ByVal mdl As String, ByVal nama As String)
        modulID = ID
        modul = mdl
        user = nama
        If modul <> "XXX" Then
            Dim rs As New Recordset
            Dim SQLstr As String
            Dim JML1 As Double
            JML1 = 0
            SQLstr = "SELECT * FROM [PRINT] WHERE ID = '" & IP(modulID) & "' " & _
                "AND MODUL = '" & IP(modul) & "' "
            SQLCommand(cn, rs, SQLstr)
            If rs.EOF = True Then
                JML1 = 1
            Else
                JML1 = IA(rs.Fields("JUMLAH").Value) + 1
            End If
            rs.Close()
        End If
    End Sub

    Public Sub PrintReportNoCC(ByVal cn As Connection)
        Dim rs As New Recordset
        Dim SQLstr As String
        If modul <> "XXX" Then
            SQLstr = "SELECT * FROM [PRINT] WHERE ID = '" & IP(modulID) & "' " & _
                "AND MODUL = '" & IP(modul) & "' "
            SQLCommand(cn, rs, SQLstr)
            ' No row yet for this ID and module, so a new one starts its count at 1. Quotes in the
            ' values are doubled so they stay inside the SQL literals.
            If rs.EOF = True Then
                SQLstr = "INSERT INTO [PRINT] (" & AN(cn, "PRINT") & ") VALUES ('" & Replace(modulID, "'", "''") & "','" & Replace(modul, "'", "''") & "',1)"
                cn.Execute(SQLstr)
            Else
                ' Otherwise the count is raised inside the database, keyed on the first column of
                ' the row just read. The value read is not used for the sum.
                SQLstr = "UPDATE [PRINT] SET JUMLAH = JUMLAH + 1 WHERE PRINT_ID = " & rs.Fields(0).Value
                cn.Execute(SQLstr)
            End If
            rs.Close()
        End If
    End Sub
    Public Function Print_Stiker(ByVal Nama As String, ByVal Item As String, ByVal Paket1 As String, ByVal Paket2 As String, ByVal Paket3 As String) As String

        Dim Strings() As String = Item.Split(" ")
        Dim index As Integer = 0
        Dim Line1 As String = ""
        Dim Line2 As String = ""
        Dim X As String
        Dim Waktu As String
        For Each X In Strings
            If index = 0 Then
                Line1 = X
                index += 1
            ElseIf index = 1 Then
                ' Words join the first line while it stays under 22 characters. The first word
                ' that would reach 22 starts the second line, and every later word goes there with
                ' no limit. Example: "Nasi Goreng Spesial Pedas" gives "Nasi Goreng Spesial" (19)
                ' and "Pedas", since adding that word would make 25.
                If (Line1 & " " & X).ToString.Length < 22 Then
                    Line1 = Line1 & " " & X
                Else
                    index = 2
                    Line2 = X
                End If
            ElseIf index = 2 Then
                Line2 = Line2 & " " & X
            End If
        Next
        Waktu = ""
        ' Hour and minute are padded to two digits, so 9:05 becomes "09:05".
        If Now.Hour < 10 Then
            Waktu = Waktu & "0"
        End If
        Waktu = Waktu & Now.Hour
        Waktu = Waktu & ":"
        If Now.Minute < 10 Then
            Waktu = Waktu & "0"
        End If
        Waktu = Waktu & Now.Minute
        ' The template text is sent as it stands; only the two item lines, the name, the three
        ' package lines and the date-time are filled in.
        Print_Stiker = "<xpml><page quantity='0' pitch='30.0 mm'></xpml>" & Chr(2) & "n" & vbNewLine & _
            Chr(2) & "M0500" & vbNewLine & _
            Chr(2) & "O0220" & vbNewLine & _
            Chr(2) & "V0" & vbNewLine & _
            Chr(2) & "f318" & vbNewLine & _
            Chr(2) & "SE" & vbNewLine & _
            Chr(1) & "D" & vbNewLine & _
            "<xpml></page></xpml>" & _
            "<xpml><page quantity='1' pitch='30.0 mm'></xpml>" & Chr(2) & "L" & vbNewLine & _
            "D11" & vbNewLine & _
            "PE" & vbNewLine & _
            "A2" & vbNewLine & _
            "1911A0800790012" & Line1 & vbNewLine & _
            "1911A0800670012" & Line2 & vbNewLine & _
            "1911A0600530013" & Paket1 & vbNewLine & _
            "1911A0800940012" & Nama & vbNewLine & _
            "1911A0600420012" & Paket2 & vbNewLine & _
            "1911A0600320012" & Paket3 & vbNewLine & _
            "1911A0600970072" & Format(Now.Date, "dd/MM/yy") & " " & Waktu & vbNewLine & _
            "Q0001" & vbNewLine & _
            "E" & vbNewLine & _
            "<xpml></page></xpml><xpml><end/></xpml>"
    End Function

End Module
