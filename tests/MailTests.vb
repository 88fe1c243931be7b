Imports System.Reflection

' VelteVan's end-of-day mail: SendExcel writes today's sales into d-m-yyyy.xls in the current folder (the
' sheets FormSynchron writes), and FormPenjualan.SendEmail hands it to Thunderbird - the stand-in of
' stubs/Thunderbird, found on PATH, which writes thunderbird.txt.
<Collection("db")>
Public Class MailTests
    Private ReadOnly main As NorroRel.FormMain

    Public Sub New(db As Db)
        SyncData.StandInsOnPath()
        main = SyncData.Main()
    End Sub

    Private Shared Function TodaysFile() As String
        Return Now.Day & "-" & Now.Month & "-" & Now.Year & ".xls"
    End Function

    <Fact>
    Public Sub SendExcel_writes_todays_sales_into_the_workbook()
        Dim sale = SyncData.AddSale(Now.Date)
        VelteVan.ModulExcelSend.SendExcel(main.conn, TodaysFile())
        Dim book = SyncData.Sheets(TodaysFile())
        Assert.Equal({"SLPOSA", "SLPOSB", "SLPOSC"}, book.Keys.ToArray())
        Assert.Contains(book("SLPOSA"), Function(r) r(2) = "SYNC" & sale.Item AndAlso r(4) = "2" AndAlso r(5) = "25000" AndAlso r(11) = sale.Transaksi & ".0")
        Assert.Contains(book("SLPOSB"), Function(r) r(2) = "CASH" AndAlso r(7) = "55000" AndAlso r(8) = sale.Transaksi)
        Assert.Contains(book("SLPOSC"), Function(r) r(1) = "SYNC GRUP " & sale.Item)
    End Sub

    <Fact>
    Public Sub EndOfDay_mail_goes_to_Thunderbird_with_the_workbook()
        Dim sale = SyncData.AddSale(Now.Date)
        Dim before As Object
        Using cmd As New Data.SqlClient.SqlCommand("SELECT Info3 FROM BRANCH", VelteVan.Module1.myConn)
            before = cmd.ExecuteScalar()
        End Using
        SyncData.Exec("UPDATE BRANCH SET Info3 = @p1", "boss@example.com" & vbCrLf & "owner@example.com")
        Try
            Using f As New VelteVan.FormPenjualan()
                f.conn = main.conn
                f.conn_temp = New ADODB.Connection
                f.conn_temp.ConnectionString = "DSN=OTemp"
                f.conn_temp.Open()
                Dim seen = SyncData.Answering({True}, Sub() GetType(VelteVan.FormPenjualan).GetMethod("SendEmail", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(f, Nothing))
                Assert.Equal({"Do you want to send it to email?"}, seen)
            End Using
        Finally
            SyncData.Exec("UPDATE BRANCH SET Info3 = @p1", If(before Is Nothing OrElse IsDBNull(before), "", before))
        End Try
        Dim mail = SyncData.WaitForLine("thunderbird.txt", "boss@example.com;owner@example.com")
        Assert.Contains(vbTab & "subject=Report ", mail)
        Assert.Contains("attachment=file:///" & Directory.GetCurrentDirectory() & "\" & TodaysFile() & ",file:///" & Directory.GetCurrentDirectory() & "\UnSold.pdf", mail)
        Assert.Contains(SyncData.Sheets(TodaysFile())("SLPOSA"), Function(r) r(8) = sale.Transaksi)
    End Sub
End Class
