Imports System.Drawing
Imports System.Windows.Forms

Public Class MyDataGrid
    Inherits DataGrid
    Public Sub ScrollToRow(ByVal row As Integer)
        ' An empty grid gives row -1, which Mono's grid takes as its first visible row and fails on.
        If Not (MyBase.DataSource Is Nothing) AndAlso row >= 0 Then
            ' The grid's own scroll handler is called with the target row as the new value. This
            ' needs a data source.
            Me.GridVScrolled(Me, New ScrollEventArgs(ScrollEventType.LargeIncrement, row))
        End If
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
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' WParam holds the key code without modifiers, so Enter with Shift also becomes Tab.
        If msg.WParam.ToInt32() = CInt(Keys.Enter) Then
            SendKeys.Send("{Tab}")
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

End Class
