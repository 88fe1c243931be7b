Imports System.Drawing
Imports System.Windows.Forms

Public Class MyDataGrid
    Inherits DataGrid
    ' Windows takes the data source the grid already shows as no change. Mono binds it again with an empty
    ' DataMember, which empties the column styles of the table style in use, so the list shows no columns.
    Public Shadows Property DataSource As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(ByVal value As Object)
            If value IsNot MyBase.DataSource Then MyBase.DataSource = value
        End Set
    End Property

    ' Windows moves the current cell again when a CurrentCellChanged handler sets it, so an entry form's step to
    ' the new row past a line's last column is taken while the grid is in use, and leaving the grid drops the
    ' untouched new row. Mono ignores that move; the same step then comes later from the form's own call (Save,
    ' Update) with the grid left, and the row Mono adds for it stays and is saved empty. A new row added by a
    ' move made from outside the grid is dropped here, which is where Windows ends up. Entering the grid is no
    ' move from outside: Mono raises Enter before the grid has the focus, with the grid already the active control.
    Public Shadows Property CurrentCell As DataGridCell
        Get
            Return MyBase.CurrentCell
        End Get
        Set(ByVal value As DataGridCell)
            Dim active = GetContainerControl()?.ActiveControl
            Dim left = Not ContainsFocus AndAlso active IsNot Me AndAlso Not Contains(active)
            MyBase.CurrentCell = value
            If left AndAlso ListManager IsNot Nothing AndAlso ListManager.Position >= 0 AndAlso TypeOf ListManager.Current Is DataRowView AndAlso CType(ListManager.Current, DataRowView).IsNew Then ListManager.CancelCurrentEdit()
        End Set
    End Property

    Public Sub ScrollToRow(ByVal row As Integer)
        ' An empty grid gives row -1, which Mono's grid takes as its first visible row and fails on.
        If Not (MyBase.DataSource Is Nothing) AndAlso row >= 0 Then
            ' The grid's own scroll handler is called with the target row as the new value. This
            ' needs a data source.
            MakeRows()
            Me.GridVScrolled(Me, New ScrollEventArgs(ScrollEventType.LargeIncrement, row))
        End If
    End Sub

    ' On Mono a list filled from empty moves the current cell before the grid has made rows for it; that
    ' throws inside the grid and the rows are never made, so no row is drawn. They are made here.
    Private Sub MakeRows()
        Dim made = TryCast(GetType(DataGrid).GetField("rows", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(Me), Array)
        If made IsNot Nothing AndAlso ListManager IsNot Nothing AndAlso made.Length < ListManager.Count Then GetType(DataGrid).GetMethod("RecreateDataGridRows", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Me, New Object() {True})
    End Sub

    Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
        MakeRows()
        MyBase.OnPaint(pe)
    End Sub

    ' Entering the grid starts editing the current cell, which needs its row; a list filled while hidden is
    ' entered before it is painted. A read-only grid of an empty list has no row: Mono's grid edits row 0 anyway
    ' and fails after the Enter event is raised, marked as editing, so leaving the grid would fail too. Windows
    ' edits nothing there. A list filled from empty is entered with the grid's current row as its current one, as
    ' a click makes it (OnMouseDown).
    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        MakeRows()
        If ListManager IsNot Nothing AndAlso ListManager.Position < 0 Then MakeCurrent(CurrentCell.RowNumber)
        Try
            MyBase.OnEnter(e)
        Catch ex As IndexOutOfRangeException When ListManager IsNot Nothing AndAlso ListManager.Count = 0
            GetType(DataGrid).GetField("is_editing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Me, False)
        End Try
    End Sub

    ' A grid with no list yet, such as a detail grid before a line is picked, has nothing to end on leaving. Mono's
    ' grid ends the list's edit anyway and fails after the Leave event is raised.
    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        Try
            MyBase.OnLeave(e)
        Catch ex As NullReferenceException When ListManager Is Nothing
        End Try
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim hti As DataGrid.HitTestInfo = MyBase.HitTest(New Point(e.X, e.Y))
        Select Case hti.Type
            ' Mouse moves over row borders are not passed to the base grid, so row resizing does
            ' not start there.
            Case DataGrid.HitTestType.RowResize
                Return
        End Select
        MyBase.OnMouseMove(e)
    End Sub

    ' The item search's list leaves Return to its form, which picks the row with it.
    Public Property EnterIsTab As Boolean = True

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' WParam holds the key code without modifiers, so Enter with Shift also becomes Tab. The grid takes that Tab
        ' itself, as it takes a typed one: Mono does not deliver a Tab sent with SendKeys to the grid.
        If EnterIsTab AndAlso msg.WParam.ToInt32() = CInt(Keys.Enter) Then
            ProcessDialogKey(Keys.Tab)
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ' Windows' grid deletes rows on the Delete key only where the list allows deleting; Mono deletes anyway,
    ' and the list's refusal ends the program. There the key is not handed to the grid.
    Private Function NoDelete(ByVal key As Keys) As Boolean
        Return (key And Keys.KeyCode) = Keys.Delete AndAlso TypeOf ListManager?.List Is System.ComponentModel.IBindingList AndAlso Not CType(ListManager.List, System.ComponentModel.IBindingList).AllowRemove
    End Function

    ' A read-only grid of an empty list has no cell to move to. Mono's grid moves there anyway, edits the missing row
    ' and adds a row to the list, and fails; the key is not handed to it there.
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        If [ReadOnly] AndAlso ListManager IsNot Nothing AndAlso ListManager.Count = 0 Then Return True
        Return Not NoDelete(keyData) AndAlso MyBase.ProcessDialogKey(keyData)
    End Function

    Protected Overrides Function ProcessKeyPreview(ByRef m As Message) As Boolean
        Return Not (m.Msg = &H100 AndAlso NoDelete(CType(m.WParam.ToInt32(), Keys))) AndAlso MyBase.ProcessKeyPreview(m)
    End Function

    ' A click in a list with no rows, or in a grid with no list yet, does nothing on Windows. Mono raises Click
    ' there, and the forms' Click handlers read a current row that is not there.
    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        If ListManager IsNot Nothing AndAlso ListManager.Count > 0 Then MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The throw that MakeRows mends also leaves the grid's CurrentCell setter marked busy for good, so no
        ' click would move the current cell or the list's position. No setter runs while a click comes in.
        Dim busy = GetType(DataGrid).GetField("setting_current_cell", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If busy IsNot Nothing Then busy.SetValue(Me, False)
        MyBase.OnMouseDown(e)
        ' Windows makes the clicked row the list's current one before Click is raised. When an emptied list is
        ' filled, Mono leaves the list's position at -1 while the grid shows row 0 as current, and a click on that
        ' cell, or on no row, moves nothing. The clicked row, or else the grid's current one, is made current here.
        Dim hit = HitTest(e.X, e.Y)
        MakeCurrent(If(hit.Type = HitTestType.Cell OrElse hit.Type = HitTestType.RowHeader, hit.Row, CurrentCell.RowNumber))
    End Sub

    Private Sub MakeCurrent(ByVal row As Integer)
        If ListManager IsNot Nothing AndAlso row < ListManager.Count AndAlso ListManager.Position <> row Then ListManager.Position = row
    End Sub

End Class
