' Stand-in for Excel (a host program, reached through Microsoft.Office.Interop.Excel and
' CreateObject("Excel.Application")). Only the members ModulExcel.vb calls are here. Cell values
' are kept in memory; when the workbook is handed to the user (UserControl = True) every sheet is
' written as tab-separated text to excel\<time>.txt under the current directory.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application"), ComVisible(True)> _
    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks
        Private _userControl As Boolean

        Public Property UserControl As Boolean
            Get
                Return _userControl
            End Get
            Set(ByVal value As Boolean)
                _userControl = value
                If value Then Workbooks.Write()
            End Set
        End Property
    End Class

    Public Class Workbooks
        Private ReadOnly books As New List(Of Workbook)

        Public Function Add() As Workbook
            Dim wb As New Workbook
            books.Add(wb)
            Return wb
        End Function

        Friend Sub Write()
            Dim folder As String = Path.Combine(Directory.GetCurrentDirectory(), "excel")
            Directory.CreateDirectory(folder)
            For i As Integer = 0 To books.Count - 1
                Dim file As String = Path.Combine(folder, DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & (i + 1) & ".txt")
                Using w As New StreamWriter(file)
                    books(i).Write(w)
                End Using
            Next
        End Sub
    End Class

    Public Class Workbook
        Public ReadOnly Property Worksheets As New Sheets
        Public ReadOnly Property ActiveSheet As Worksheet

        Public Sub New()
            ActiveSheet = Worksheets.Add()
        End Sub

        Friend Sub Write(ByVal w As TextWriter)
            For Each ws As Worksheet In Worksheets.Items
                ws.Write(w)
            Next
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly Items As New List(Of Worksheet)

        Public Function Add() As Worksheet
            Dim ws As New Worksheet
            ws.Name = "Sheet" & (Items.Count + 1)
            Items.Add(ws)
            Return ws
        End Function
    End Class

    Public Class Worksheet
        Public Property Name As String
        Friend ReadOnly Values As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, Object))

        Public ReadOnly Property Cells(ByVal row As Object, ByVal column As Object) As Range
            Get
                ' Each call gives a fresh Range, so formatting set through it (Font, Borders,
                ' Interior, widths, alignment) is kept nowhere, unlike Excel, where it stays on
                ' the cells.
                Return New Range(Me, CInt(row), CInt(column))
            End Get
        End Property

        Public ReadOnly Property Range(ByVal address As Object) As Range
            Get
                ' Any address gives a range with no cell, whose Value reads as Nothing and ignores
                ' writes, unlike Excel, where the address names real cells.
                Return New Range(Me, 0, 0)
            End Get
        End Property

        Friend Sub Write(ByVal w As TextWriter)
            w.WriteLine("[" & Name & "]")
            For Each row As KeyValuePair(Of Integer, SortedDictionary(Of Integer, Object)) In Values
                Dim line As New List(Of String)
                For c As Integer = 1 To row.Value.Keys.Max()
                    Dim v As Object = Nothing
                    row.Value.TryGetValue(c, v)
                    line.Add(If(v Is Nothing OrElse IsDBNull(v), "", Convert.ToString(v)))
                Next
                w.WriteLine(String.Join(vbTab, line))
            Next
        End Sub
    End Class

    ''' <summary>
    ''' One cell (row and column above 0) or an address; only a cell keeps its Value.
    ''' </summary>
    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly row, column As Integer

        Friend Sub New(ByVal ws As Worksheet, ByVal r As Integer, ByVal c As Integer)
            sheet = ws
            row = r
            column = c
        End Sub

        Public Property Value As Object
            Get
                Dim v As Object = Nothing
                If sheet.Values.ContainsKey(row) Then sheet.Values(row).TryGetValue(column, v)
                Return v
            End Get
            Set(ByVal v As Object)
                ' Row or column 0 is silently ignored here, where Excel raises an error for such a
                ' cell.
                If row < 1 OrElse column < 1 Then Exit Property
                If Not sheet.Values.ContainsKey(row) Then sheet.Values(row) = New SortedDictionary(Of Integer, Object)
                sheet.Values(row)(column) = v
            End Set
        End Property

        Public Property ColumnWidth As Object
        Public Property RowHeight As Object
        Public Property HorizontalAlignment As Object
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Borders As New Borders
        Public ReadOnly Property Interior As New Interior
    End Class

    Public Class Font
        Public Property Name As Object
        Public Property Size As Object
        Public Property Bold As Object
        Public Property Underline As Object
    End Class

    Public Class Borders
        Public Property LineStyle As Object

        Default Public ReadOnly Property Item(ByVal index As XlBordersIndex) As Border
            Get
                ' A new Border each time, so a LineStyle set through it is lost, unlike Excel.
                Return New Border
            End Get
        End Property
    End Class

    Public Class Border
        Public Property LineStyle As Object
    End Class

    Public Class Interior
        Public Property Color As Object
    End Class

    Public Enum Constants
        xlLeft = -4131
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlBordersIndex
        xlEdgeTop = 8
    End Enum

    Public Enum XlHAlign
        xlHAlignCenter = -4108
        xlHAlignRight = -4152
    End Enum

End Namespace
