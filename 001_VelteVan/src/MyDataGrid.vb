Imports System.Windows.Forms

Public Class MyDataGrid
    Inherits DataGrid

    Public Sub New()
        ' FormPenjualan_Load widens the vertical scroll bar through Controls(1). On Windows the
        ' grid holds its two scroll bars there; on Mono they are kept apart, so they are added.
        If Not Controls.Contains(VertScrollBar) Then Controls.AddRange(New Control() {HorizScrollBar, VertScrollBar})
    End Sub

    Public Sub ScrollToRow(ByVal row As Integer)
        ' With no data source there are no rows to scroll.
        If Not (Me.DataSource Is Nothing) Then
            MakeRows()
            '----- Scroll the datagrid to the specified row --------
            ' Windows stops at the last page; Mono scrolls past it and shows no rows, so the row is held there.
            If Not VertScrollBar.Visible Then row = 0 Else row = Math.Min(row, VertScrollBar.Maximum - VertScrollBar.LargeChange + 1)
            GridVScrolled(Me, New ScrollEventArgs(ScrollEventType.LargeIncrement, row))
        End If
    End Sub

    ' On Mono a first row added to an empty list moves the current cell before the grid has made a row for it;
    ' that throws inside the grid and the rows are never made, so the row is not drawn. They are made here.
    Private Sub MakeRows()
        Dim made = TryCast(GetType(DataGrid).GetField("rows", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(Me), Array)
        If made IsNot Nothing AndAlso ListManager IsNot Nothing AndAlso made.Length < ListManager.Count Then GetType(DataGrid).GetMethod("RecreateDataGridRows", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Me, New Object() {True})
    End Sub

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        MakeRows()
        MyBase.OnPaint(pe)
    End Sub

    Protected Overrides Sub OnMouseMove( _
    ByVal e As System.Windows.Forms.MouseEventArgs)
        '------ disable the built-in row resizing feature --------
        Dim hti As DataGrid.HitTestInfo
        hti = HitTest(New System.Drawing.Point(e.X, e.Y))

        ' Returning before the base call stops the grid from starting a row resize here.
        If hti.Type = DataGrid.HitTestType.RowResize Then
            Return
        End If
        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, _
      ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' WParam carries the bare key code, so Enter with Shift or Ctrl also becomes Tab;
        ' returning True keeps the grid from handling Enter itself.
        If msg.WParam.ToInt32 = CInt(Keys.Enter) Then
            SendKeys.Send("{Tab}")
            ProcessCmdKey = True
        Else
            ProcessCmdKey = MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' On Mono, a row added to an empty grid on screen can leave the grid's CurrentCell setter
        ' marked busy for good, so no click moves the current cell. No setter runs while a click
        ' comes in, so the mark is cleared first.
        Dim busy = GetType(DataGrid).GetField("setting_current_cell", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If busy IsNot Nothing Then busy.SetValue(Me, False)
        MyBase.OnMouseDown(e)
    End Sub

End Class
