' A combo box that, when built with a type above zero, completes typed text from the database.
' Each text change takes the alphabetically first name that matches the text, first exactly and
' then as a prefix, from the table the type selects, writes it into the box and selects the added
' part. KeyDown and TextChanged share keychange: Backspace, Delete or Space clear it, and the next
' text change only sets it again, so that edit is not completed. Tab key messages are swallowed,
' while Up and Down pass to the list.
Imports System
Imports System.Windows.Forms
Imports ADODB
Public Class NoKeyUpCombo
    Inherits ComboBox
    Dim WM_KEYUP As Integer = &H101
    Dim conn As New Connection
    Dim keychange As Integer
    Dim query As String
    Dim tipe As Integer
    ''' <summary>
    ''' tp selects the lookup: 1 to 4 each choose a table and filter in the text handler, and 0 or
    ''' less turns completion off.
    ''' </summary>
    Public Sub New(ByVal cn As Connection, ByVal tp As Integer)
        conn = cn
        keychange = 0
        tipe = tp
    End Sub

    'FILTER TAB ***************************************************************************************
    Protected Overrides Function ProcessKeyMessage(ByRef m As Message) As Boolean
        Dim k As Keys = CType(m.WParam.ToInt32, Keys)

        Select Case k
            ' Returning True marks any key message carrying Tab's code as handled, so the combo
            ' never acts on Tab.
            Case Keys.Tab
                Return True
            Case Keys.Down, Keys.Up
                Return False
            Case Else
                Return MyBase.ProcessKeyMessage(m)
        End Select
    End Function

    Protected Overrides Function IsInputKey(ByVal key As System.Windows.Forms.Keys) As Boolean
        Select Case key
            ' As input keys, Up and Down reach the combo instead of moving focus to another
            ' control.
            Case Keys.Down, Keys.Up
                Return True
            Case Else
                Return MyBase.IsInputKey(key)
        End Select
    End Function
    '*************************************************************************************************
    'FILTER EDIT COMBOBOX*****************************************************************************
    Private Sub NoKeyUpCombo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Dim str As String
        Dim rs As New Recordset
        If tipe > 0 Then
            ' The first change after construction, or after a Back, Delete or Space key, only
            ' re-arms the flag and completes nothing.
            If keychange = 0 Then
                keychange = 1
                Exit Sub
            End If

            If Me.Text = "" Then
                Exit Sub
            End If

            str = Me.Text
            If tipe = 1 Then
                ' No wildcard is added to the typed text here, so this query matches the whole
                ' typed text.
                query = "SELECT TOP 1 Nama FROM MasterBarang WHERE Nama Like '" & IP(str) & "' and masterbarang_id like '" & GID & "%' and statusaktif = 1 ORDER BY Nama "
            ElseIf tipe = 2 Then
                query = "SELECT TOP 1 Grup FROM Grup WHERE Grup Like '" & IP(str) & "' ORDER BY Grup "
            ElseIf tipe = 3 Then
                query = "SELECT TOP 1 Nama FROM MasterBarang WHERE Nama Like '" & IP(str) & "' AND STATUSAKTIF = 1 ORDER BY Nama "
            ElseIf tipe = 4 Then
                query = "SELECT TOP 1 Nama FROM MasterBarang WHERE Nama Like '" & IP(str) & "' AND STATUSAKTIF = 1 AND StatusPaket = 0 AND StatusResep = 0 ORDER BY Nama "
            End If
            SQLCommand(conn, rs, query)
            If rs.EOF Then
                If tipe = 1 Then
                    query = "SELECT TOP 1 Nama FROM MasterBarang WHERE Nama Like '" & IP(str) & "%' and masterbarang_id like '" & GID & "%' and statusaktif = 1 ORDER BY Nama "
                ElseIf tipe = 2 Then
                    query = "SELECT TOP 1 Grup FROM Grup WHERE Grup Like '" & IP(str) & "%' ORDER BY Grup "
                ElseIf tipe = 3 Then
                    query = "SELECT TOP 1 Nama FROM MasterBarang WHERE Nama Like '" & IP(str) & "%' AND STATUSAKTIF = 1 ORDER BY Nama "
                ElseIf tipe = 4 Then
                    query = "SELECT TOP 1 Nama FROM MasterBarang WHERE Nama Like '" & IP(str) & "%' AND STATUSAKTIF = 1 AND StatusPaket = 0 AND StatusResep = 0 ORDER BY Nama "
                End If
            End If
            ' When the first query found a row, query is unchanged and the same query runs again.
            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                Me.Text = rs.Fields(0).Value
                ' If "par" is typed and "Paracetamol" is found, the caret sits after the three
                ' typed letters and the rest is selected, so further typing replaces the
                ' suggestion.
                Me.SelectionStart = Len(str)
                Me.SelectionLength = Len(Me.Text)
            End If
        End If
    End Sub

    Private Sub NoKeyUpCombo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If tipe > 0 Then
            If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
                keychange = 0
            End If
        End If
    End Sub
    '*************************************************************************************************
End Class
