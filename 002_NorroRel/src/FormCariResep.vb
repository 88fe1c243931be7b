Imports System.Data.SqlClient
Imports ADODB

''' <summary>
''' Item lookup dialog: the grid lists active MASTERBARANG rows filtered by TextBarang, and a second
''' panel composes a new Barang row. The caller reads the return fields after the form closes. They
''' stay empty when nothing was picked.
''' </summary>
Public Class FormCariResep

    Inherits System.Windows.Forms.Form
    Public formMain As FormMain
    Public conn As ADODB.Connection
    ''' <summary>
    ''' Shared ADODB recordset reused by every lookup query. Each SQLCommand call replaces its
    ''' contents, so read it before the next query runs.
    ''' </summary>
    Dim rs1 As New Recordset
    Dim rs2 As New Recordset
    Dim query As String

    ''' <summary>
    ''' Refilled on every search. Fill_DataGrid clears it first so old rows do not pile up under
    ''' Table_Barang.
    ''' </summary>
    Dim ds As New DataSet
    Dim adap As New SqlDataAdapter
    Private Tipe As String
    Private StatusRetail As Integer

    ''' <summary>
    ''' Autocomplete gate shared by TextMerk and ComboUnit. The KeyDown handlers set it False on
    ''' Back, Delete or Space, so the next text change only resets it instead of completing the text
    ''' the user just shortened.
    ''' </summary>
    Dim keyChange As Boolean

    ''' <summary>
    ''' Results for the caller. Every path that sets them sets returnMerk to "" except ButtonSimpan.
    ''' </summary>
    Public returnKode As String = ""
    Public returnBarang As String = ""
    Public returnMerk As String = ""
    Public returnGrup As String = ""
    Public returnUnit As String = ""

    Private Sub FormCariResep_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Fill_DataGrid()
        ComboTipe.Text = Tipe
    End Sub

    ''' <summary>
    ''' The connection is taken from the main form before InitializeComponent. Tipe is only stored
    ''' here and is copied into ComboTipe in the Load handler.
    ''' </summary>
    Public Sub New(ByVal frmMain As FormMain, ByVal TP As String, ByVal Retail As Integer)
        formMain = frmMain
        conn = formMain.conn
        Tipe = TP
        StatusRetail = Retail


        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Loads the Grup, Merk and Unit lists with distinct non-empty values from Barang for IDs
    ''' starting with GID. Each list starts with a blank entry so "no value" can be chosen.
    ''' </summary>
    Sub Add_Combo()
        ComboGrup.Items.Clear()
        ComboGrup.Items.Add("")
        query = "SELECT DISTINCT Grup FROM Barang WHERE Grup <> '' AND Barang_ID LIKE '" & GID & "%' ORDER BY Grup "
        SQLCommand(conn, rs1, query)
        Do While Not rs1.EOF
            ComboGrup.Items.Add(rs1(0).Value)
            rs1.Move(1)
        Loop

        TextMerk.Items.Clear()
        TextMerk.Items.Add("")
        query = "SELECT DISTINCT Merk FROM Barang WHERE Merk <> '' AND Barang_ID LIKE '" & GID & "%' ORDER BY Merk "
        SQLCommand(conn, rs1, query)
        Do While Not rs1.EOF
            TextMerk.Items.Add(rs1(0).Value)
            rs1.Move(1)
        Loop

        ComboUnit.Items.Clear()
        ComboUnit.Items.Add("")
        query = "SELECT DISTINCT Unit FROM Barang WHERE Unit <> '' AND Barang_ID LIKE '" & GID & "%' ORDER BY Unit "
        SQLCommand(conn, rs1, query)
        Do While Not rs1.EOF
            ComboUnit.Items.Add(rs1(0).Value)
            rs1.Move(1)
        Loop
    End Sub

    ''' <summary>
    ''' Escape closes the form and consumes the key. Enter returns False when the new-item panel is
    ''' visible or TextBarang has focus, which leaves the key to those controls. TextBarang_KeyDown
    ''' handles Enter for the search box.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        'Handles key press event
        Dim mystatus As Boolean = False

        Select Case keyData
            Case Keys.Escape
                Me.Close()
                mystatus = True

            Case Keys.Return
                If PanelBaru.Visible = True Then
                    Return False
                End If

                If TextBarang.Focused = True Then
                    Return False
                End If

                ' TextBox1 and TextBox2 hold the name and ID of the row under the grid cursor. The
                ' row is looked up again by both values, and the form only closes if it still
                ' exists. The key counts as handled either way.
                If TextBox1.Text <> "" Then
                    query = "select * from masterbarang where masterbarang_id = '" & IP(TextBox2.Text) & "' " & _
                            "and nama = '" & IP(TextBox1.Text) & "' "
                    SQLCommand(conn, rs1, query)
                    If Not rs1.EOF Then
                        returnKode = rs1("masterbarang_id").Value.ToString
                        returnBarang = rs1("nama").Value.ToString
                        returnMerk = ""
                        returnGrup = rs1("grup").Value.ToString
                        returnUnit = rs1("satuan").Value.ToString

                        Me.Close()
                    End If
                End If
                mystatus = True
        End Select

        Return mystatus

    End Function

    Sub Fill_DataGrid()
        query = "SELECT MASTERBARANG_ID, NAMA, NAMALAIN, GRUP, SUBGRUP, BARCODE, SATUAN, STATUSPAKET 'PAKET', STATUSINVENTORY 'INVENTORY', STATUSOPENITEM 'OPEN ITEM', STATUSRESEP 'RESEP' FROM MASTERBARANG WHERE STATUSAKTIF = 1"
        If TextBarang.Text <> "" Then
            query &= "AND (Nama LIKE '%' + @Barang + '%' " & _
                     "OR NamaLain LIKE @Barang + '%') "
        End If
        query &= "ORDER BY MASTERBARANG_ID, NAMA "

        ds.Clear()
        ' Old table styles are cleared so that only the new style mapped to Table_Barang applies
        ' after the refill.
        DataGrid1.TableStyles.Clear()

        adap = New SqlDataAdapter(query, myConn)
        If TextBarang.Text <> "" Then
            adap.SelectCommand.Parameters.AddWithValue("@Barang", TextBarang.Text)
        End If
        adap.Fill(ds, "Table_Barang")
        DataGrid1.DataSource = ds
        DataGrid1.DataMember = "Table_Barang"
        Dim Tablestyles As New DataGridTableStyle
        Tablestyles.MappingName = "Table_Barang"
        DataGrid1.TableStyles.Add(Tablestyles)
        Set_Color_Grid(Tablestyles)

        With Tablestyles
            .AllowSorting = True

            '"ID,NAME,NAMALAIN,GRUP,SUBGRUP,BARCODE,SATUAN,PAKET,INVENTORY,OPEN_ITEM,RESEP"
            .GridColumnStyles(0).Width = 0
            .GridColumnStyles(1).Width = 200
            .GridColumnStyles(2).Width = 150
            .GridColumnStyles(3).Width = 80
            .GridColumnStyles(4).Width = 80
            .GridColumnStyles(5).Width = 80
            .GridColumnStyles(6).Width = 80
            .GridColumnStyles(7).Width = 60
            .GridColumnStyles(8).Width = 70
            .GridColumnStyles(9).Width = 70
            .GridColumnStyles(10).Width = 60
        End With
    End Sub

    ''' <summary>
    ''' Keeps the whole row highlighted and copies its ID and name into TextBox2 and TextBox1. The
    ''' Enter handling in ProcessCmdKey reads those two boxes.
    ''' </summary>
    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        DataGrid1.Select(DataGrid1.CurrentRowIndex)

        Dim cm As CurrencyManager
        cm = Me.BindingContext(DataGrid1.DataSource, DataGrid1.DataMember)
        Dim dv As DataView
        dv = cm.List
        Dim Row As DataRow
        ' The row is read through the DataView at the CurrencyManager position. This gives the row
        ' shown at that spot even after a column sort.
        Row = dv.Item(cm.Position).Row

        TextBox1.Text = IP(Row(1).ToString)
        TextBox2.Text = IP(Row(0).ToString)
    End Sub

    Private Sub DataGrid1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseUp
        Dim mypoint As Point
        mypoint = New Point(e.X, e.Y)
        Dim myHITTESTINFO As System.Windows.Forms.DataGrid.HitTestInfo
        myHITTESTINFO = DataGrid1.HitTest(mypoint)
        ' Only a click on a cell moves the cursor. Clicks on headers or empty space leave the
        ' selection as it was.
        If myHITTESTINFO.Type = DataGrid.HitTestType.Cell Then
            DataGrid1.CurrentCell = New DataGridCell(myHITTESTINFO.Row, myHITTESTINFO.Column)
            DataGrid1.Select(myHITTESTINFO.Row)
        End If
    End Sub

    Private Sub DataGrid1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseWheel
        ' Gives the grid focus so the wheel scrolls the grid instead of the control that had
        ' focus.
        DataGrid1.Select()
    End Sub

    ''' <summary>
    ''' Picks the row under the cursor and closes. If reading the row throws, for example on an
    ''' empty grid, a warning is shown and the form stays open.
    ''' </summary>
    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick

        Try
            Dim cm As CurrencyManager
            cm = Me.BindingContext(DataGrid1.DataSource, DataGrid1.DataMember)
            Dim dv As DataView
            dv = cm.List
            Dim Row As DataRow
            Row = dv.Item(cm.Position).Row

            returnKode = Row(0).ToString
            returnBarang = Row(1).ToString
            returnMerk = ""
            returnGrup = Row(3).ToString
            returnUnit = Row(6).ToString

            Me.Close()
        Catch ex As Exception
            WarningMsgBox("Data Konsumen masih kosong")
        End Try

    End Sub

    ''' <summary>
    ''' Re-queries on every keystroke, then puts focus back in the search box so typing can
    ''' continue.
    ''' </summary>
    Private Sub TextBarang_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBarang.TextChanged
        Fill_DataGrid()
        TextBarang.Select()
    End Sub

    Private Sub TextBarang_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBarang.Click
        Highlight_Text(TextBarang)
    End Sub
    ''' <summary>
    ''' Clears the stale row choice so that Enter pressed after a new search cannot return a row
    ''' picked earlier.
    ''' </summary>
    Private Sub TextBarang_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBarang.Enter
        TextBox1.Text = ""
        TextBox2.Text = ""
        Highlight_Text(TextBarang)
    End Sub

    Private Sub TextBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBarang.KeyDown
        ' Down moves into the grid. Enter takes the first row of the current view, which is the
        ' top of the displayed order.
        If e.KeyCode = Keys.Down Then
            DataGrid1.Select()
        ElseIf e.KeyCode = Keys.Enter Then
            Dim cm As CurrencyManager
            cm = Me.BindingContext(DataGrid1.DataSource, DataGrid1.DataMember)
            Dim dv As DataView
            dv = cm.List
            If cm.Count >= 1 Then
                Dim Row As DataRow
                Row = dv.Item(0).Row

                ' With an empty search the form still closes but the return fields stay unchanged,
                ' so the caller gets no item.
                If TextBarang.Text <> "" Then
                    returnKode = Row(0).ToString
                    returnBarang = Row(1).ToString
                    returnMerk = ""
                    returnGrup = Row(3).ToString
                    returnUnit = Row(6).ToString
                End If

                Close()
            End If
        End If
    End Sub

    Private Sub TextMerk_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextMerk.TextChanged
        Dim ix As String
        Dim query As String
        Dim rs As New Recordset

        If keyChange = False Then
            keyChange = True
            Exit Sub
        Else
            If TextMerk.Text = "" Then
                Exit Sub
            Else
                ix = TextMerk.Text
                ' An exact match is tried first, then a prefix match. For example, typing "Ab"
                ' with no exact "Ab" finds "Abc". The text becomes "Abc" with the selection
                ' starting at 2, so the untyped tail is highlighted and the next keystroke
                ' replaces it.
                query = "SELECT MERK FROM BARANG WHERE MERK Like '" & IP(ix) & "' LIMIT 1"
                SQLCommand(conn, rs, query)
                If rs.EOF = True Then
                    query = "SELECT MERK FROM BARANG WHERE MERK Like '" & IP(ix) & "%' LIMIT 1"
                    SQLCommand(conn, rs, query)
                End If
                If Not rs.EOF Then
                    TextMerk.Text = IP(rs(0).Value)
                    TextMerk.SelectionStart = Len(ix)
                    TextMerk.SelectionLength = Len(TextMerk.Text)
                End If
                If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            End If
        End If
    End Sub

    Private Sub TextMerk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextMerk.KeyDown
        ' These keys shorten or split the text, so the following TextChanged must not autocomplete
        ' it back.
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = False
        ElseIf e.KeyCode = Keys.Enter Then
            ComboGrup.Select()
        End If
    End Sub

    Private Sub ComboUnit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboUnit.TextChanged
        Dim ix As String
        Dim query As String
        Dim rs As New Recordset

        If keyChange = False Then
            keyChange = True
            Exit Sub
        Else
            If ComboUnit.Text = "" Then
                Exit Sub
            Else
                ix = ComboUnit.Text
                ' Same two-step lookup as TextMerk, against the Unit column.
                query = "SELECT Unit FROM BARANG WHERE Unit Like '" & IP(ix) & "' LIMIT 1"
                SQLCommand(conn, rs, query)
                If rs.EOF = True Then
                    query = "SELECT Unit FROM BARANG WHERE Unit Like '" & IP(ix) & "%' LIMIT 1"
                    SQLCommand(conn, rs, query)
                End If
                If Not rs.EOF Then
                    ComboUnit.Text = IP(rs(0).Value)
                    ComboUnit.SelectionStart = Len(ix)
                    ComboUnit.SelectionLength = Len(ComboUnit.Text)
                End If
                If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            End If
        End If
    End Sub

    Private Sub ComboUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboUnit.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = False
        ElseIf e.KeyCode = Keys.Enter Then
            ButtonSimpan.Select()
        End If
    End Sub

    ''' <summary>
    ''' Enter steps through the new-item fields in order: TextKode, TextNama, TextMerk, ComboGrup,
    ''' ComboUnit, then ButtonSimpan.
    ''' </summary>
    Private Sub TextKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextNama.Select()
        End If
    End Sub

    Private Sub TextNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextMerk.Select()
        End If
    End Sub

    Private Sub ComboGrup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboGrup.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboUnit.Select()
        End If
    End Sub

    Private Sub ButtonSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSimpan.Click
        ' A name is required. An existing Barang row with the same name is rejected, and the name
        ' is highlighted for correction.
        If TextNama.Text = "" Then
            WarningMsgBox("Nama kosong")
            TextNama.Select()
            Exit Sub
        End If

        query = "select * from barang where barang = '" & IP(TextNama.Text) & "' "

        SQLCommand(conn, rs1, query)
        If Not rs1.EOF Then
            WarningMsgBox("Item sudah ada")
            Highlight_Text(TextNama)
            Exit Sub
        End If

        ' The new row's key comes from Generate_ID, and StatusRetail from the constructor fills
        ' one of the status values. Column order follows the Barang table, since no column list is
        ' given.
        query = "INSERT INTO Barang VALUES('" & Generate_ID(conn, "Barang") & "','" & IP(TextKode.Text) & "','" & IP(TextNama.Text) & "','" & _
                IP(ComboTipe.Text) & "','" & IP(TextMerk.Text) & "','" & IP(ComboGrup.Text) & "','','','','','','','," & _
                GID & ",'',0,'" & IP(ComboUnit.Text) & "',0,0,0," & StatusRetail & ",1)"

        ' The caller gets the typed code from TextKode, not the generated ID, along with the typed
        ' name, merk, group and unit.
        returnKode = IP(TextKode.Text)
        returnBarang = IP(TextNama.Text)
        returnMerk = IP(TextMerk.Text)
        returnGrup = IP(ComboGrup.Text)
        returnUnit = IP(ComboUnit.Text)

        Close()
    End Sub

End Class
