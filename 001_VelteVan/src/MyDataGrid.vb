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
            '----- Scroll the datagrid to the specified row --------
            GridVScrolled(Me, New ScrollEventArgs(ScrollEventType.LargeIncrement, row))
        End If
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

End Class
