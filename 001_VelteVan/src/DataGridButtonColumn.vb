Imports System.drawing
Imports System.windows.forms
Imports System.ComponentModel

''' <summary>
''' Component wrapper. ButtonColumn and DataGridColumnClickArgs hold the behaviour.
''' </summary>
Public Class DataGridButtonColumn

    Inherits System.ComponentModel.Component

#Region "Variables and Objects"

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

#End Region
    ''' <summary>
    ''' Read-only text column drawn as buttons. Edit is empty, so the text box editor never opens.
    ''' Click reports the row and column.
    ''' </summary>
    Public Class ButtonColumn
        Inherits DataGridTextBoxColumn

        'Draw button
        Private c As Integer
        Private rectPaint As New Rectangle
        ''' <summary>
        ''' Copied from the TextBox font when the column is created, so later changes to
        ''' TextBox.Font don't reach it.
        ''' </summary>
        Private fnt As New Font(TextBox.Font.Name, TextBox.Font.Size, FontStyle.Regular)

        'Mouse click handling
        WithEvents dg As DataGrid
        WithEvents tmrRedraw As New Timer
        Private ptRedraw As Point
        Private mcBack As Color = Color.DimGray
        Private mcFore As Color = Color.White

        'Events
        Public Event Click(ByVal sender As Object, ByVal e As DataGridColumnClickArgs)


#Region "Custom properties"

        'Properties are Font, BackColor, ForeColor

        ' Dummy overridden method to disable editing
        Protected Overrides Sub Edit(ByVal source As _
            CurrencyManager, ByVal rowNum As Integer, ByVal _
            bounds As Rectangle, ByVal [readOnly] As Boolean, _
            ByVal instantText As String, ByVal cellIsVisible As _
            Boolean)

        End Sub

        Sub New()

            'Handle MouseDown events on textbox
            AddHandler TextBox.MouseDown, AddressOf dg_MouseDown
            ' The pressed look is cleared 600 ms after a press, when the timer repaints the cell.
            tmrRedraw.Interval = 600
        End Sub   ' New

        ''' <summary>
        ''' Runs once per press. It turns itself off, then invalidates the cell recorded at mouse
        ''' down. DataGridTableStyle must be set by then.
        ''' </summary>
        Private Sub tmrRedraw_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRedraw.Tick
            tmrRedraw.Enabled = False
            Dim r As Rectangle
            r = DataGridTableStyle.DataGrid.GetCellBounds(ptRedraw.Y, ptRedraw.X)
            DataGridTableStyle.DataGrid.Invalidate(r)
        End Sub  'tmrRedraw_Tick

        ' MouseUp is handled by the datagrid
        Private Sub dg_MouseUp(ByVal sender As Object, ByVal e As _
            MouseEventArgs) Handles dg.MouseUp
            Dim pt As Point
            pt = New Point(e.X, e.Y)
            With dg.HitTest(pt)
                ' Fires only when the release lands on a cell in the column last pressed, and that
                ' column is this one. The row comes from the release point, so it can differ from the pressed row.
                If .Column = c And c = DataGridTableStyle.GridColumnStyles.IndexOf(Me) And .Type = System.Windows.Forms.DataGrid.HitTestType.Cell Then
                    RaiseEvent Click(Me, New DataGridColumnClickArgs( _
                        .Row, c))
                End If
            End With
        End Sub

        ' MouseDown capture - sets the dg to the datagrid being 
        ' clicked, finds the column and Row (putting these into c and r)
        Private Sub dg_MouseDown(ByVal sender As Object, ByVal e As _
            MouseEventArgs) Handles dg.MouseDown
            ' The first press arrives through the TextBox handler added in New. Assigning dg then
            ' hooks the grid's MouseDown and MouseUp through WithEvents.
            If TypeOf sender Is DataGrid Then
                dg = CType(sender, DataGrid)
            Else
                dg = DirectCast(CType(sender, System.Windows.Forms.TextBox).Parent, DataGrid)
            End If

            Dim pt As Point
            pt = New Point(e.X, e.Y)

            With dg.HitTest(pt)
                ' Overwritten on every press, including presses outside any cell.
                c = .Column

                ptRedraw = New Point(.Column, .Row)
                ' Started even when the press misses a cell.
                tmrRedraw.Enabled = True

                'This is a hack to repaint Paint the pressed button
                If .Type = System.Windows.Forms.DataGrid.HitTestType.Cell Then
                    Dim r As Rectangle
                    r = dg.GetCellBounds(.Row, .Column)
                    ' Draws straight onto the grid surface, so the next repaint wipes it out. The
                    ' band spans the full grid width from 2 px above the cell, and its height is
                    ' r.Top + 3: a cell at y 40 gives a band from 38 that is 43 px high.
                    Dim rcDC As Graphics = dg.CreateGraphics
                    Dim br As New SolidBrush(Color.LightGray)
                    rcDC.FillRectangle(br, New Rectangle(0, r.Y - 2, dg.Width, r.Top + 3))
                    br.Dispose()
                    rcDC.Dispose()
                End If

                'repaint as button is unclicked 
                If .Type = System.Windows.Forms.DataGrid.HitTestType.Cell Then
                    Dim r As Rectangle  'for this column and row
                    r = dg.GetCellBounds(.Row, .Column)
                    Dim rcDC As Graphics = dg.CreateGraphics
                    Dim br As New SolidBrush(Color.LightGray)
                    rcDC.FillRectangle(br, New Rectangle(0, r.Y - 2, dg.Width, r.Top + 3))
                    br.Dispose()
                    rcDC.Dispose()
                End If
            End With
        End Sub 'DG_mouseDown

        'property exposing the font of the button.
        Public Property Font() As Font
            Get
                Return fnt
            End Get
            Set(ByVal Value As Font)
                fnt = Value
            End Set
        End Property   ' Font

        'property exposing the back color of the button.
        Public Property BackColor() As Color
            Get
                Return mcBack
            End Get
            Set(ByVal Value As Color)
                mcBack = Value
            End Set
        End Property   ' BackColor

        'property exposing the foreground color of the button.
        Public Property ForeColor() As Color
            Get
                Return mcFore
            End Get
            Set(ByVal Value As Color)
                mcFore = Value
            End Set
        End Property   ' ForeColor

#End Region

    End Class  'ButtonColumn


    ''' <summary>
    ''' Row and Column are the grid indexes from HitTest.
    ''' </summary>
    Public Class DataGridColumnClickArgs
        Inherits EventArgs
        Private mintRow, mintCol As Integer

        'new click event args class to pass row and column
        Public Sub New(ByVal row As Integer, ByVal col As Integer)
            mintRow = row
            mintCol = col
        End Sub
        'property for row
        Public ReadOnly Property Row() As Integer
            Get
                Return mintRow
            End Get
        End Property

        'property for columnt
        Public ReadOnly Property Column() As Integer
            Get
                Return mintCol
            End Get
        End Property

    End Class

End Class  'DataGridButtonColumn
