''' <summary>
''' Arguments of FormattableTextBoxColumn.SetCellFormat: the cell being painted, and the brushes,
''' font and flags a handler may supply for it.
''' </summary>
Public Class DataGridFormatCellEventArgs
    Inherits EventArgs

    Private _row As Integer
    Private _column As Integer
    Private _value As Object

    Public BackBrush As Brush
    Public ForeBrush As Brush
    Public TextFont As Font
    Public UseBaseClassDrawing As Boolean = True
    Public BackBrushDispose As Boolean
    Public ForeBrushDispose As Boolean
    Public TextFontDispose As Boolean

    Public Sub New(ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
        _row = row
        _column = col
        _value = value
    End Sub

    Public ReadOnly Property Row() As Integer
        Get
            Return _row
        End Get
    End Property

    Public ReadOnly Property Column() As Integer
        Get
            Return _column
        End Get
    End Property

    Public ReadOnly Property CurrentCellValue() As Object
        Get
            Return _value
        End Get
    End Property
End Class
