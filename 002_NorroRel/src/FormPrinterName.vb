' Maintains a table of printers, each with a name, location, note and active flag, through a grid
' that can be filtered plus an add/edit panel. The grid is read with a SqlDataAdapter, while the
' duplicate checks, inserts and updates run as ADO commands on the connection taken from the main
' form. Double-clicking a row copies it into the edit fields and switches the form from adding to
' updating. Every grid reload runs Clear_Set first, which returns the form to add mode. The name
' and location as loaded are kept in the "Before" text boxes so the update can find the original
' row.
Imports System.Data.SqlClient

Public Class FormPrinterName
    Public formMain As FormMain
    Public conn As ADODB.Connection
    Public conn_temp As ADODB.Connection
    Dim rs1 As New ADODB.Recordset
    Dim rs2 As New ADODB.Recordset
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

    Private dsHarga As New DataSet
    Private dsGrup As New DataSet
    Private dsConversiBarang As New DataSet

    Private dsMaster As New DataSet

    ''' <summary>
    ''' The connections are copied from the main form before InitializeComponent runs, so both ADO
    ''' handles are already set when any control event fires.
    ''' </summary>
    Public Sub New(ByVal frmMain As FormMain)
        formMain = frmMain
        conn = formMain.conn
        conn_temp = formMain.conn_temp
        InitializeComponent()

    End Sub

    Sub FormMasterBarang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Fill_DataGridPrinter()
        ' Set to 1 only once the first grid load has finished.
        statusLoad = 1
    End Sub
#Region "PEGAWAI"
    Private Sub Printer_Panel()
        PanelPrinter.Visible = True
        Fill_DataGridPrinter()
    End Sub
#End Region

    ''' <summary>
    ''' F1 opens the printer panel, and that also reloads the grid and clears the edit fields. All
    ''' other keys fall through the Select with nothing done.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.F1
                Printer_Panel()
        End Select
    End Function
#Region "CUSTOMER"


    ''' <summary>
    ''' Each keystroke in the search box reloads the grid, so the filter updates as the user types.
    ''' Because Clear_Set runs on each reload, any edit in progress is discarded.
    ''' </summary>
    Private Sub TextPrinterOut_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPrinterOut.TextChanged
        Fill_DataGridPrinter()
        TextPrinterOut.Select()
    End Sub

    Public Sub Fill_DataGridPrinter()
        ' Clearing here means that every reload, whether from search, filter, load or save, leaves
        ' the form in add mode.
        Clear_Set()
        query = "SELECT DISTINCT PRINTERNAME AS 'PRINTER NAME', LOCATION, CATATAN AS NOTE, STATUSAKTIF AS ACTIVE, PRINTERNAME_ID AS ID FROM PRINTERNAME WHERE PRINTERNAME <> '' AND LOCATION <> '' "

        If TextPrinterOut.Text <> "" Then
            ' The search text is bound as a parameter and never spliced into the SQL. For example,
            ' searching HP binds the LIKE pattern "%" & IP("HP") & "%".
            query &= "AND PRINTERNAME LIKE @PrinterName "
        End If

        If CBAktifCari.Checked Then
            query &= "AND STATUSAKTIF = 1 "
        End If

        query &= "ORDER BY PRINTERNAME "

        dsGrup.Clear()
        DataGridPrinter.TableStyles.Clear()
        ' A new adapter is built on each call, so the parameter collection never carries over from
        ' an earlier search.
        adapGrup = New SqlDataAdapter(query, myConn)
        If TextPrinterOut.Text <> "" Then
            adapGrup.SelectCommand.Parameters.AddWithValue("@PrinterName", "%" & IP(TextPrinterOut.Text) & "%")
        End If
        adapGrup.Fill(dsGrup, "Table_Printer")
        DataGridPrinter.DataSource = dsGrup
        DataGridPrinter.DataMember = "Table_Printer"

        Dim BarangTableStyle = New DataGridTableStyle
        BarangTableStyle.MappingName = "Table_Printer"
        DataGridPrinter.TableStyles.Add(BarangTableStyle)
        Set_Color_Grid(BarangTableStyle)
        ' The widths follow the SELECT column order. ACTIVE and ID get width 0, so they stay in
        ' the bound row but are not shown.
        BarangTableStyle.GridColumnStyles.Item(0).Width = 150
        BarangTableStyle.GridColumnStyles.Item(1).Width = 250
        BarangTableStyle.GridColumnStyles.Item(2).Width = 300
        BarangTableStyle.GridColumnStyles.Item(3).Width = 0
        BarangTableStyle.GridColumnStyles.Item(4).Width = 0

    End Sub

    Private Sub DataGridGrup_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPrinter.MouseWheel
        ' Focusing the grid lets the wheel scroll it.
        DataGridPrinter.Select()
    End Sub
    Private Sub DataGridGrup_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPrinter.MouseUp
        Dim myPoint As New Point
        myPoint.X = e.X
        myPoint.Y = e.Y

        Dim ht As DataGrid.HitTestInfo
        ht = DataGridPrinter.HitTest(myPoint)

        ' Only a click on a data cell selects its whole row. Clicks on headers or empty space
        ' leave the selection unchanged.
        If ht.Type = DataGrid.HitTestType.Cell Then
            DataGridPrinter.CurrentCell = New DataGridCell(ht.Row, ht.Column)

            DataGridPrinter.Select(ht.Row)
        End If
    End Sub
    Private Sub DataGridGrup_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPrinter.DoubleClick
        Try
            Dim cm As CurrencyManager
            ' The current row is read through the binding's CurrencyManager, so it follows the
            ' grid's position even after sorting, because the DataView is indexed by that
            ' position.
            cm = CType(BindingContext(DataGridPrinter.DataSource, DataGridPrinter.DataMember), CurrencyManager)
            Dim drv As DataRow
            Dim dv As DataView
            dv = cm.List
            drv = dv.Item(cm.Position).Row
            TextPrinterName.Text = IP(drv(0).ToString)
            ' The Before copies keep the original name and location, which ButtonSetPrinter_Click
            ' uses to find the row to update.
            TextPrinterNameBefore.Text = IP(drv(0).ToString)
            TextLocation.Text = IP(drv(1).ToString)
            TextLocationBefore.Text = IP(drv(1).ToString)
            TextNote.Text = IP(drv(2).ToString)
            CBAktif.CheckState = IA(drv(3))
            ButtonTambahPrinter.Visible = False
            ButtonSetPrinter.Visible = True
        Catch ex As Exception
            ' Reached, for example, when the grid has no rows and there is no current position to
            ' read.
            ShowMsgBox("Printer Name cannot be empty")
        End Try
    End Sub
#End Region

    Private Sub Clear_Set()
        TextPrinterName.Text = ""
        TextPrinterNameBefore.Text = ""

        TextLocation.Text = ""
        TextLocationBefore.Text = ""

        TextNote.Text = ""

        CBAktif.Checked = True

        ButtonTambahPrinter.Visible = True
        ButtonSetPrinter.Visible = False

    End Sub

    ''' <summary>
    ''' Each value is converted to a string and appended as a positional wide-text input parameter,
    ''' bound to the ? markers in order. The size is at least 1, so "" gets size 1 and "Epson" gets
    ''' size 5.
    ''' </summary>
    Private Function CreateCommand(ByVal sql As String, ByVal ParamArray values() As Object) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = conn
        cmd.CommandText = sql
        For Each value As Object In values
            Dim text As String = CStr(value)
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(text)), text))
        Next
        Return cmd
    End Function

    Private Sub ButtonTambahPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTambahPrinter.Click
        If TextPrinterName.Text = "" Then
            ShowMsgBox("Printer name cannot be empty")
        ElseIf TextLocation.Text = "" Then
            ShowMsgBox("Location cannot be empty")
        Else
            query = "select * from PRINTERNAME where PRINTERNAME = ? "
            ' The name must be unique before inserting. An open recordset that is not at EOF means
            ' the name is already used.
            rs1 = CreateCommand(query, IP(TextPrinterName.Text)).Execute()
            If rs1.EOF = False Then
                rs1.Close()
                ShowMsgBox("Printer name is already exist")
                Exit Sub
            End If
            rs1.Close()

            ' The VALUES list relies on the table's own column order of name, location, note and
            ' active flag. The active flag is concatenated into the SQL and is not passed as a
            ' parameter.
            query = "INSERT INTO PRINTERNAME VALUES (?,?,?," & IA(CBAktif.CheckState) & ")"
            CreateCommand(query, IP(TextPrinterName.Text), IP(TextLocation.Text), IP(TextNote.Text)).Execute()

            ShowMsgBox("Data are successfully added")

            Dim cm As CurrencyManager
            cm = CType(BindingContext(DataGridPrinter.DataSource, DataGridPrinter.DataMember), CurrencyManager)
            ' The position is saved before the reload resets the binding, so the view can scroll
            ' back to roughly the same place.
            Dim curRow As Integer = cm.Position

            Fill_DataGridPrinter()

            DataGridPrinter.ScrollToRow(curRow)

            Clear_Set()

        End If
    End Sub
    Private Sub ButtonBatalPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatalPrinter.Click
        Clear_Set()

        ButtonTambahPrinter.Visible = True
        ButtonSetPrinter.Visible = False

    End Sub
    Private Sub ButtonSetPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetPrinter.Click
        Dim tempGrup As New ADODB.Recordset
        If TextPrinterName.Text = "" Or TextLocation.Text = "" Then
            ShowMsgBox("Printer name and Location cannot be empty")
        Else
            ' Excluding the original name lets a row keep its own name without being reported as a
            ' duplicate. Only a clash with a different printer is rejected.
            query = "select PRINTERNAME from PRINTERNAME where PRINTERNAME = ? AND PRINTERNAME <> ? "
            tempGrup = CreateCommand(query, IP(TextPrinterName.Text), IP(TextPrinterNameBefore.Text)).Execute()

            ' If the entered name belongs to another printer, nothing changes. If not, the row
            ' found by the loaded name and location is updated and renamed.
            If tempGrup.EOF = False Then
                tempGrup.Close()
                ShowMsgBox("Printer name is already exist")
                Exit Sub
            Else
                tempGrup.Close()
                query = "UPDATE PRINTERNAME SET PRINTERNAME= ?,LOCATION= ?, CATATAN= ?, STATUSAKTIF= " & IA(CBAktif.CheckState) & "  WHERE PRINTERNAME = ? " & _
                        "AND LOCATION = ? "
                CreateCommand(query, IP(TextPrinterName.Text), IP(TextLocation.Text), IP(TextNote.Text), IP(TextPrinterNameBefore.Text), IP(TextLocationBefore.Text)).Execute()
                ShowMsgBox("Data is updated")
            End If

            Clear_Set()

            ButtonTambahPrinter.Visible = True
            ButtonSetPrinter.Visible = False

            Dim cm As CurrencyManager
            cm = CType(BindingContext(DataGridPrinter.DataSource, DataGridPrinter.DataMember), CurrencyManager)
            Dim curRow As Integer = cm.Position

            Fill_DataGridPrinter()
            DataGridPrinter.ScrollToRow(curRow)

        End If
    End Sub


    Private Sub CBAktifCari_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBAktifCari.CheckedChanged
        Fill_DataGridPrinter()
        CBAktifCari.Select()
    End Sub

    Private Sub nametxt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextPrinterName.KeyDown, TextNote.KeyDown, TextLocation.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves the focus to the next control in tab order, wrapping around at the end,
            ' so the fields can be filled without the mouse.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

End Class
