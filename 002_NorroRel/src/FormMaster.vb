' Loads the Service, PPN1, PPN2, PPN3, NoKasir, PrintIDKasir and PrintCaptainOrder columns from
' the MASTER table into the form's text boxes and check boxes, and writes edited values back.
' Fill_DataMaster runs on load, on cancel and after each successful save, so after any of these
' the controls show what the database holds. The connections come from the FormMain passed to the
' constructor.
Imports System.Data.SqlClient
Imports ADODB.CursorTypeEnum
Imports ADODB.LockTypeEnum

Public Class FormMaster
    Public formMain As FormMain
    Public conn As ADODB.Connection
    Public conn_temp As ADODB.Connection
    Dim rs1 As ADODB.Recordset = New ADODB.RecordsetClass
    Dim rs2 As ADODB.Recordset = New ADODB.RecordsetClass
    Dim query As String
    Dim ds As New DataSet
    Dim adap As New SqlDataAdapter
    Dim adapHarga As New SqlDataAdapter
    Dim adapGrup As New SqlDataAdapter
    Dim adapMaster As New SqlDataAdapter
    Dim adapConversiBarang As New SqlDataAdapter
    Dim statusLoad As Integer = 0

    Dim keyChange As Boolean
    Public tCust As New DataTable
    Public DataSet As New DataSet
    Dim dsHarga As New DataSet
    Dim dsGrup As New DataSet
    Dim dsConversiBarang As New DataSet
    Dim dsMaster As New DataSet


    Public Sub New(ByVal frmMain As FormMain)
        formMain = frmMain
        ' Every query in this form goes through conn, so it must be open before the form loads.
        conn = formMain.conn
        conn_temp = formMain.conn_temp
        InitializeComponent()
    End Sub

    Private Sub FormMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Fill_DataMaster()
        ' statusLoad becomes 1 only after the first fill has finished.
        statusLoad = 1
    End Sub

    Public Sub Fill_DataMaster()

        Dim rs As ADODB.Recordset = New ADODB.RecordsetClass
        query = "SELECT TOP 1 Service,PPN1,PPN2,PPN3,PrintIDKasir,NoKasir,PrintCaptainOrder FROM MASTER"
        Call SQLCommand(conn, rs, query)
        ' If MASTER has no rows, EOF is true and the controls keep whatever they already showed.
        If rs.EOF = False Then
            TextService.Text = rs.Fields(0).Value
            TextPPN1.Text = rs.Fields(1).Value
            TextPPN2.Text = rs.Fields(2).Value
            TextPPN3.Text = rs.Fields(3).Value
            ' The stored integer is cast to CheckState, so 0 gives Unchecked and 1 gives Checked.
            CBPrintIDKasir.CheckState = rs.Fields(4).Value
            TextNoKasir.Text = rs.Fields(5).Value
            CBCaptainOrder.CheckState = rs.Fields(6).Value
        End If
    End Sub

    Private Sub ButtonBatalMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatalMaster.Click
        ' Cancel discards unsaved edits by reloading the stored values.
        Fill_DataMaster()
    End Sub

    Private Sub ButtonSetMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetMaster.Click
        Dim rsm As ADODB.Recordset = New ADODB.RecordsetClass
        Dim rs As ADODB.Recordset = New ADODB.RecordsetClass
        ' The checks run in order and stop at the first non-numeric field; on any failure only
        ' that message shows and nothing is written.
        If Not IsNumeric(IA(TextService.Text)) Then
            ShowMsgBox("Service must be a number")

        ElseIf Not IsNumeric(IA(TextPPN1.Text)) Then
            ShowMsgBox("PPN1 must be a number")

        ElseIf Not IsNumeric(IA(TextPPN2.Text)) Then
            ShowMsgBox("PPN2 must be a number")

        ElseIf Not IsNumeric(IA(TextPPN3.Text)) Then
            ShowMsgBox("PPN3 must be a number")

        ElseIf Not IsNumeric(IA(TextNoKasir.Text)) Then
            ShowMsgBox("Start Day must be a number")

        Else
            ' With no WHERE clause, the update sets these columns on every row of MASTER, while
            ' Fill_DataMaster reads only the first row.
            query = "UPDATE MASTER SET Service = '" & IA(TextService.Text) & "' " &
                                    ", PPN1 = '" & IA(TextPPN1.Text) & "' " &
                                    ", PPN2 = '" & IA(TextPPN2.Text) & "' " &
                                    ", PPN3 = '" & IA(TextPPN3.Text) & "' " &
                                    ", PrintIDKasir = '" & IA(CBPrintIDKasir.CheckState) & "' " &
                                    ", NoKasir = '" & IA(TextNoKasir.Text) & "' " &
                                    ", PrintCaptainOrder = '" & IA(CBCaptainOrder.CheckState) & "' "
            conn.Execute(query)
            ShowMsgBox("Data is updated")
            ' Reloading shows the values as the database stored them.
            Fill_DataMaster()
        End If
    End Sub

    Private Sub nametxt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextService.KeyDown, TextPPN1.KeyDown, TextPPN2.KeyDown, TextPPN3.KeyDown, TextNoKasir.KeyDown
        ' Enter moves focus to the next tab-stop control, wrapping after the last one, like Tab.
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub
End Class
