''' <summary>
''' Arguments of FormattableTextBoxColumn.SetCellFormat: the brushes, font and flags a handler may
''' supply for the cell being painted. The column hands over the cell's row, column and value, which no
''' handler reads.
''' </summary>
Public Class DataGridFormatCellEventArgs
    Inherits EventArgs

    Public BackBrush As Brush
    Public ForeBrush As Brush
    Public TextFont As Font
    Public UseBaseClassDrawing As Boolean = True
    Public BackBrushDispose As Boolean
    Public ForeBrushDispose As Boolean
    Public TextFontDispose As Boolean

    Public Sub New(ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
    End Sub
End Class
