' Edits the layout of Meja rows: each level's rows are drawn as flat buttons placed by their X, Y,
' width and height inside PanelMeja, and clicking one loads that row into the text boxes for
' editing. Level navigation, Enter in TextLevel and the Cancel reset all redraw through
' Display_MejaLevel, so saved changes show up right away. Every save passes Check_Value first.
' ButtonTambah then inserts a row under a generated ID, while ButtonSet replaces the selected row
' by deleting it and reinserting it under the same ID. ButtonGet's caption acts as a capture flag
' that lets a click on the panel fill X and Y.
Imports ADODB
Imports System
Imports system.Drawing.Printing
Imports System.Drawing.Graphics
Imports System.Data.SqlClient

''' <summary>
''' The form is in one of two modes. In add mode TextID is empty and ButtonTambah is shown. In edit
''' mode TextID holds the selected Meja_ID and ButtonSet is shown. Aktif_Click enters edit mode and
''' ButtonCancel_Click returns to add mode.
''' </summary>
Public Class FormMeja
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Both connections are taken from the main form in the constructor, and every query in this
    ''' form runs on conn.
    ''' </summary>
    Public conn, conn_temp As ADODB.Connection
    Private query As String
    Dim keychange As Boolean
    Public tCust As New DataTable
    Public DataSet As New DataSet
    Public tCustC As New DataTable
    Public DataSetC As New DataSet
    Dim dsPembayaran As New DataSet
    Dim tCustPembayaran As New DataTable
    Dim ds As New DataSet
    Dim adap As New SqlClient.SqlDataAdapter
    Dim dgts As New DataGridTableStyle
    Public KaryawanID As String
    Public level, nama, user As String
    Public userLevel As New UserLevel
    Dim StatusSplit As Integer = 0

    Public Sub New(ByVal frmMain As FormMain)
        MyBase.New()
        FormMain = frmMain
        conn = FormMain.conn
        conn_temp = FormMain.conn_temp
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Opens on the first level in the sort order and draws its rows. If anything throws, the
    ''' message is shown and the form closes rather than staying half loaded.
    ''' </summary>
    Private Sub FormPenjualan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim rs As New ADODB.Recordset

            query = "select Level from Meja order by Level "
            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                TextLevel.Text = IP(rs.Fields(0).Value)
                Display_MejaLevel(TextLevel.Text)
            End If
        Catch ex As Exception
            ShowMsgBox(Err.Description) : Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Redraws the current level each time the level panel becomes visible again.
    ''' </summary>
    Private Sub PanelLevel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelLevel.VisibleChanged

        If PanelLevel.Visible Then Display_MejaLevel(TextLevel.Text)
    End Sub
    ''' <summary>
    ''' Rebuilds PanelMeja from scratch for one level, creating one button per Meja row whose Level
    ''' matches. Single quotes in the level are doubled so they stay inside the SQL literal.
    ''' </summary>
    Private Sub Display_MejaLevel(ByVal Level As String)
        Dim rs, rs1 As New ADODB.Recordset

        ' Disposing a control removes it from its parent's Controls, so the loop always disposes
        ' index 0 until the collection is empty. A For Each over the same collection would skip
        ' every second control.
        While PanelMeja.Controls.Count > 0
            PanelMeja.Controls(0).Dispose()
        End While

        query = "select * from Meja where Level = '" & Replace(Level, "'", "''") & "' "
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            Create_MejaAktif(rs, rs1)

            rs.Move(1)
        End While
    End Sub
    ''' <summary>
    ''' The button is added to PanelMeja before SetBounds, so X and Y are panel coordinates, the
    ''' same space that PanelMeja_MouseUp writes into TextX and TextY. The button text is the row's
    ''' Nomor, which Aktif_Click later uses to find the row again.
    ''' </summary>
    Private Sub Create_MejaAktif(ByVal rs As ADODB.Recordset, ByVal rs1 As ADODB.Recordset)
        Dim rs0 As New ADODB.Recordset
        Dim btn0 As Button
        btn0 = New Button
        PanelMeja.Controls.Add(btn0)
        btn0.SetBounds(rs.Fields("X").Value, rs.Fields("Y").Value, CInt(rs.Fields("width").Value), CInt(rs.Fields("height").Value))
        btn0.BackColor = Color.SteelBlue
        btn0.FlatStyle = FlatStyle.Flat
        btn0.Font = New Font("Tahoma", 14.25, FontStyle.Regular, GraphicsUnit.Point, 0)
        btn0.ForeColor = Color.White
        btn0.Text = rs.Fields("Nomor").Value
        AddHandler btn0.Click, AddressOf Aktif_Click
    End Sub
    ''' <summary>
    ''' Moves to the next lower level and wraps around. For example, with levels 1, 2 and 3,
    ''' pressing it on level 1 finds nothing lower, so the fallback query selects the highest level,
    ''' 3.
    ''' </summary>
    Private Sub ButtonLevelPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLevelPrev.Click
        Dim rs As New ADODB.Recordset

        query = "select top 1 level from meja where level < '" & IP(TextLevel.Text) & "' " & _
                "order by level desc "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            TextLevel.Text = rs.Fields("level").Value
            Display_MejaLevel(TextLevel.Text)
        Else
            query = "select top 1 level from meja order by level desc "
            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                TextLevel.Text = rs.Fields("level").Value
                Display_MejaLevel(TextLevel.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of ButtonLevelPrev_Click. It moves to the next higher level and wraps from the
    ''' highest level back to the lowest.
    ''' </summary>
    Private Sub ButtonLevelNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLevelNext.Click
        Dim rs As New ADODB.Recordset

        query = "select top 1 level from meja where level > '" & IP(TextLevel.Text) & "' " & _
                "order by level "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            TextLevel.Text = rs.Fields("level").Value
            Display_MejaLevel(TextLevel.Text)
        Else
            query = "select top 1 level from meja order by level "
            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                TextLevel.Text = rs.Fields("level").Value
                Display_MejaLevel(TextLevel.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Finds the row by the clicked button's Nomor, copies it into the edit fields and switches to
    ''' edit mode by hiding ButtonTambah and showing ButtonSet. This lookup relies on Nomor being
    ''' unique, which Check_Value enforces on every save.
    ''' </summary>
    Private Sub Aktif_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rs As New ADODB.Recordset
        Dim btn As Button = CType(sender, Button) 'tahu data pengirim

        query = "select * from meja where nomor = '" & Replace(btn.Text, "'", "''") & "' "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            TextID.Text = rs.Fields("Meja_ID").Value
            TextNomor.Text = rs.Fields("Nomor").Value
            TextKursi.Text = rs.Fields("Kursi").Value
            TextX.Text = IA(rs.Fields("X").Value)
            TextY.Text = IA(rs.Fields("Y").Value)
            TextWidth.Text = IA(rs.Fields("Width").Value)
            TextHeight.Text = IA(rs.Fields("Height").Value)

            ButtonTambah.Visible = False
            ButtonSet.Visible = True
        End If

    End Sub
    Private Sub PanelMeja_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelMeja.MouseUp


        ' Only while capture mode is on (caption "Cancel") does a release on the panel's own
        ' surface set X and Y. The mouse position is already relative to PanelMeja, matching the
        ' coordinates used in SetBounds.
        If ButtonGet.Text = "Cancel" Then
            Static cc As Integer = 1

            TextX.Text = e.X
            TextY.Text = e.Y

        End If


    End Sub
    ''' <summary>
    ''' Toggles capture mode. The caption itself is the state that PanelMeja_MouseUp and
    ''' ButtonCancel_Click read and reset.
    ''' </summary>
    Private Sub ButtonGet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGet.Click
        If ButtonGet.Text = "Get" Then
            ButtonGet.Text = "Cancel"
        Else
            ButtonGet.Text = "Get"
        End If
    End Sub
    Private Sub TextLevel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextLevel.KeyDown
        If e.KeyCode = Keys.Enter Then
            Display_MejaLevel(TextLevel.Text)
        End If
    End Sub
    ''' <summary>
    ''' Pressing Enter validates the width before resizing the preview. Empty or non-numeric input
    ''' leaves the preview unchanged.
    ''' </summary>
    Private Sub TextWidth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextWidth.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextWidth.Text = "" Then
                WarningMsgBox("Silahkan isi WIDTH")
                Exit Sub
            End If
            If Not IsNumeric(IA(TextWidth.Text)) Then
                WarningMsgBox("Format salah")
                Exit Sub
            End If

            Preview_Meja()
        End If
    End Sub
    Private Sub TextHeight_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextHeight.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextHeight.Text = "" Then
                WarningMsgBox("Silahkan isi HEIGHT")
                Exit Sub
            End If
            If Not IsNumeric(IA(TextHeight.Text)) Then
                WarningMsgBox("Format salah")
                Exit Sub
            End If

            Preview_Meja()
        End If
    End Sub
    Private Sub ButtonPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPreview.Click
        Preview_Meja()
    End Sub
    ''' <summary>
    ''' Gives ButtonPreview the typed size, so the user can judge the dimensions before saving.
    ''' </summary>
    Private Sub Preview_Meja()
        ButtonPreview.Height = IA(TextHeight.Text)
        ButtonPreview.Width = IA(TextWidth.Text)
    End Sub
    ''' <summary>
    ''' Returns to add mode and clears the identity and position fields. Width and height are left
    ''' as they are, so the next table can reuse that size. It also turns capture mode off and
    ''' redraws the level so any saved change appears.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ButtonTambah.Visible = True
        ButtonSet.Visible = False

        TextID.Text = ""
        TextNomor.Text = ""
        TextKursi.Text = ""
        TextX.Text = ""
        TextY.Text = ""
        ButtonGet.Text = "Get"

        Display_MejaLevel(TextLevel.Text)
    End Sub
    ''' <summary>
    ''' Checks the fields in a fixed order: Nomor, height, width, X, Y, then seats. The first
    ''' failure shows a message, highlights that box and returns False, so only one problem is
    ''' reported at a time.
    ''' </summary>
    Private Function Check_Value() As Boolean
        If TextNomor.Text = "" Then
            WarningMsgBox("Silahkan isi nomor")
            Highlight_Text(TextNomor)
            Return False
        End If

        If TextHeight.Text = "" Then
            WarningMsgBox("Silahkan isi HEIGHT")
            Highlight_Text(TextHeight)
            Return False
        End If
        If Not IsNumeric(IA(TextHeight.Text)) Then
            WarningMsgBox("Format salah")
            Highlight_Text(TextHeight)
            Return False
        End If

        If TextWidth.Text = "" Then
            WarningMsgBox("Silahkan isi WIDTH")
            Highlight_Text(TextWidth)
            Return False
        End If
        If Not IsNumeric(IA(TextWidth.Text)) Then
            WarningMsgBox("Format salah")
            Highlight_Text(TextWidth)
            Return False
        End If

        If TextX.Text = "" Then
            WarningMsgBox("Silahkan isi X")
            Highlight_Text(TextX)
            Return False
        End If
        If Not IsNumeric(IA(TextX.Text)) Then
            WarningMsgBox("Format salah")
            Highlight_Text(TextX)
            Return False
        End If
        If TextY.Text = "" Then
            WarningMsgBox("Silahkan isi Y")
            Highlight_Text(TextY)
            Return False
        End If
        If Not IsNumeric(IA(TextY.Text)) Then
            WarningMsgBox("Format salah")
            Highlight_Text(TextY)
            Return False
        End If

        If TextKursi.Text = "" Then
            WarningMsgBox("Silahkan isi # person")
            Highlight_Text(TextKursi)
            Return False
        End If
        If Not IsNumeric(IA(TextKursi.Text)) Then
            WarningMsgBox("Format salah")
            Highlight_Text(TextKursi)
            Return False
        End If

        ' Rejects a Nomor already used by another row. In edit mode the row's own Meja_ID is
        ' excluded, so saving table 5 unchanged passes while renaming another table to 5 fails.
        Dim rs As New ADODB.Recordset
        query = "select nomor from meja where nomor = '" & IP(TextNomor.Text) & "' "
        If TextID.Text <> "" Then
            query = query & "and meja_id <> '" & Replace(TextID.Text, "'", "''") & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            WarningMsgBox("Meja sudah ada")
            Highlight_Text(TextNomor)
            Return False
        End If

        Return True

    End Function
    Private Sub ButtonTambah_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTambah.Click
        If Not Check_Value() Then Exit Sub

        Dim ID As String
        ' The VALUES list is positional (ID, Nomor, seats, X, Y, width, height, level), so it
        ' depends on the Meja column order. The level comes from TextLevel, placing the new row on
        ' the level currently shown.
        ID = Generate_ID(conn, "Meja")
        query = "INSERT INTO Meja VALUES ('" & ID & "'," + _
                                     "'" & IP(TextNomor.Text) & "'," & _
                IA(TextKursi.Text) & "," & _
                IA(TextX.Text) & "," & _
                IA(TextY.Text) & "," & _
                IA(TextWidth.Text) & "," & _
                IA(TextHeight.Text) & ",'" & _
                IP(TextLevel.Text) & "')"
        conn.Execute(query)

        ' Reuses the Cancel handler to clear the form, return to add mode and redraw the level
        ' with the new button.
        ButtonCancel_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Updates the row by deleting it and inserting it again under the same Meja_ID with the edited
    ''' values. The column order is the same as in ButtonTambah_Click.
    ''' </summary>
    Private Sub ButtonSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSet.Click
        If Not Check_Value() Then Exit Sub

        query = "delete from meja where meja_id = '" & Replace(TextID.Text, "'", "''") & "' "
        conn.Execute(query)

        query = "INSERT INTO Meja VALUES ('" & Replace(TextID.Text, "'", "''") & "'," + _
                                     "'" & IP(TextNomor.Text) & "'," & _
                IA(TextKursi.Text) & "," & _
                IA(TextX.Text) & "," & _
                IA(TextY.Text) & "," & _
                IA(TextWidth.Text) & "," & _
                IA(TextHeight.Text) & ",'" & _
                IP(TextLevel.Text) & "')"
        conn.Execute(query)

        ButtonCancel_Click(sender, e)
    End Sub

End Class
