' Extends the Crystal Reports viewer so that each print of a record is counted in the PRINT table,
' keyed by an ID and a module string. Set_Connection stores the connection, key and report object,
' reads the stored count and writes a reprint label into the report's TextPrint object. The print
' methods then insert or increment that row. Set_Connection must run first because both print
' paths rely on the fields it sets, and a module of "XXX" skips all counting.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

Public Class CReport : Inherits CrystalReportViewer

    Private conn As ADODB.Connection
    Private modulID As String
    Private modul As String
    ''' <summary>
    ''' Late bound, so any object works if it exposes ReportDefinition.ReportObjects containing a
    ''' TextObject named TextPrint.
    ''' </summary>
    Private rpt As Object

    Public Sub Set_Connection(ByVal cn As ADODB.Connection, ByVal ID As String, ByVal mdl As String, ByVal cc As Object)
        conn = cn
        modulID = ID
        modul = mdl
        rpt = cc
        If modul <> "XXX" Then
            Dim SSQL As String
            Dim RPrint As New ADODB.Recordset
            ' ln is the number this print would be: a missing row gives 1, and a stored JUMLAH of
            ' 2 gives 3.
            Dim ln As Double = 0
            SSQL = "SELECT * FROM PRINT WHERE ID = '" & IP(modulID) & "' " & _
            "AND MODUL = '" & IP(modul) & "' "
            SQLCommand(conn, RPrint, SSQL)
            If RPrint.EOF Then
                ln = 1
            Else
                ln = IA(RPrint.Fields("JUMLAH").Value) + 1
            End If
            RPrint.Close()

            With rpt.ReportDefinition.ReportObjects
                Dim txt As TextObject = CType(.Item("TextPrint"), TextObject)
                ' The label counts earlier prints, so ln 3 shows reprint number 2, while a first
                ' print clears any text already in the object.
                If ln <> 1 Then
                    txt.Text = "*Pencetakan ulang ke-" & ln - 1 & "*"
                Else
                    txt.Text = ""
                End If
            End With

        End If

    End Sub

    ''' <summary>
    ''' Records the print without calling the base viewer's PrintReport, unlike PrintReportSS.
    ''' </summary>
    Public Overrides Sub PrintReport()

        Dim SSQL As String
        Dim RPrint As New ADODB.Recordset
        If modul <> "XXX" Then
            SSQL = "SELECT * FROM PRINT WHERE ID = '" & IP(modulID) & "' " & _
            "AND MODUL = '" & IP(modul) & "' "
            SQLCommand(conn, RPrint, SSQL)
            ' The first print of this ID and module inserts a row with count 1. Later prints add
            ' one to JUMLAH on the found row, taking its first column as PRINT_ID.
            If RPrint.EOF Then
                SSQL = "INSERT INTO PRINT (" & ANN(conn, "PRINT") & ") VALUES ('" & _
                               IP(modulID) & "','" & IP(modul) & "',1)"
                conn.Execute(SSQL)
            Else
                SSQL = "UPDATE PRINT SET JUMLAH = JUMLAH + 1 WHERE PRINT_ID = " & _
                       RPrint.Fields(0).Value
                conn.Execute(SSQL)
            End If
            RPrint.Close()
        End If


    End Sub

    ''' <summary>
    ''' Counts exactly as PrintReport does, then hands the printing to the base viewer, so the count
    ''' is written before printing starts.
    ''' </summary>
    Public Sub PrintReportSS()

        Dim SSQL As String
        Dim RPrint As New ADODB.Recordset
        If modul <> "XXX" Then
            SSQL = "SELECT * FROM PRINT WHERE ID = '" & IP(modulID) & "' " & _
            "AND MODUL = '" & IP(modul) & "' "
            SQLCommand(conn, RPrint, SSQL)
            If RPrint.EOF Then
                SSQL = "INSERT INTO PRINT (" & ANN(conn, "PRINT") & ") VALUES ('" & _
                               IP(modulID) & "','" & IP(modul) & "',1)"
                conn.Execute(SSQL)
            Else
                SSQL = "UPDATE PRINT SET JUMLAH = JUMLAH + 1 WHERE PRINT_ID = " & _
                       RPrint.Fields(0).Value
                conn.Execute(SSQL)
            End If
            RPrint.Close()
        End If

        MyBase.PrintReport()

    End Sub


End Class
