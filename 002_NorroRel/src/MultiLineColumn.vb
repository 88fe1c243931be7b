''' <summary>
''' A text column that wraps its text inside the cell instead of cutting it at the cell's edge.
''' Row height stays the grid's; lines that do not fit are clipped at the bottom.
''' </summary>
Public Class MultiLineColumn
    Inherits DataGridTextBoxColumn

    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, _
                ByVal source As CurrencyManager, ByVal rowNum As Integer, _
                ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        Dim value As Object = GetColumnValueAtRow(source, rowNum)
        Dim theText As String = ""
        If Not IsDBNull(value) AndAlso value IsNot Nothing Then
            theText = value.ToString()
        End If

        g.FillRectangle(backBrush, bounds)
        Dim sf As New StringFormat
        If alignToRight Then
            sf.FormatFlags = StringFormatFlags.DirectionRightToLeft
        End If
        g.DrawString(theText, Me.DataGridTableStyle.DataGrid.Font, foreBrush, _
                     New RectangleF(bounds.X, bounds.Y, bounds.Width, bounds.Height), sf)
        sf.Dispose()
    End Sub
End Class
