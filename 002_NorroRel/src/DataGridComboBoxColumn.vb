' Shows a NoKeyUpCombo over a Windows Forms DataGrid text column so that cells are edited through
' a combo box. Edit places the combo over the cell's text box and hides the box. A key press or a
' committed selection marks the cell as edited, and the value reaches the row through Commit or
' when the combo loses focus. These paths share the _isEditing flag so the text is written once,
' while _source and _rowNum remember the cell that Edit opened.
Imports System.Windows.Forms

Public Class DataGridComboBoxColumn : Inherits DataGridTextBoxColumn

    Public WithEvents ColumnComboBox As NoKeyUpCombo
    Private WithEvents _source As CurrencyManager = Nothing
    Private _rowNum As Integer
    Private _isEditing As Boolean = False
    ''' <summary>
    ''' conn and tipeX are only passed on to the combo's constructor.
    ''' </summary>
    Public conn As ADODB.Connection
    Public tipeX As Integer

    Public Sub New(ByVal cn As ADODB.Connection, ByVal tp As Integer)
        conn = cn
        tipeX = tp
        ColumnComboBox = New NoKeyUpCombo(conn, tipeX)
        ' Any key press or committed list selection counts as a change and tells the grid the
        ' column is being edited.
        AddHandler ColumnComboBox.KeyPress, _
          New KeyPressEventHandler(AddressOf KeyPressBox)
        AddHandler ColumnComboBox.Leave, _
          New EventHandler(AddressOf LeaveComboBox)
        AddHandler ColumnComboBox.SelectionChangeCommitted, _
          New EventHandler(AddressOf ComboStartEditing)
    End Sub

    Private Sub KeyPressBox(ByVal sender As Object, _
           ByVal e As System.Windows.Forms.KeyPressEventArgs)
        _isEditing = True
        MyBase.ColumnStartedEditing(sender)
    End Sub

    Protected Overloads Overrides Sub Edit( _
    ByVal source As CurrencyManager, _
    ByVal rowNum As Integer, _
    ByVal bounds As Rectangle, _
    ByVal readOnly1 As Boolean, _
    ByVal instantText As String, _
    ByVal cellIsVisible As Boolean)

        MyBase.Edit(source, rowNum, bounds, readOnly1, _
          instantText, cellIsVisible)

        _rowNum = rowNum
        _source = source
        ' A read-only cell keeps the base text box, and no combo is shown.
        _isEditing = Not readOnly1
        If readOnly1 Then Return

        ColumnComboBox.Parent = TextBox.Parent
        ColumnComboBox.Location = TextBox.Location
        ' The width follows the cell, while the height stays the combo's own.
        ColumnComboBox.Size = New Size(TextBox.Size.Width, _
          ColumnComboBox.Size.Height)
        ColumnComboBox.Text = TextBox.Text
        ColumnComboBox.FlatStyle = FlatStyle.Flat
        TextBox.Visible = False
        ColumnComboBox.Visible = True
        ColumnComboBox.BringToFront()
        ColumnComboBox.Focus()

    End Sub

    Protected Overloads Overrides Function Commit( _
        ByVal dataSource As CurrencyManager, _
        ByVal rowNum As Integer) As Boolean

        ' Writes only when edited and the row still exists; for example, rowNum 5 on a source of 5
        ' rows is skipped. It returns True either way, so the grid never refuses the commit.
        If _isEditing AndAlso rowNum < dataSource.Count Then
            _isEditing = False
            SetColumnValueAtRow(dataSource, rowNum, ColumnComboBox.Text)
        End If

        Return True

    End Function

    Private Sub ComboStartEditing( _
           ByVal sender As Object, _
           ByVal e As System.EventArgs)

        _isEditing = True
        MyBase.ColumnStartedEditing(sender)

    End Sub

    Private Sub LeaveComboBox(ByVal sender As Object, _
      ByVal e As EventArgs)

        Try
            ' Leave carries no cell, so this uses the row and source saved by the last Edit.
            ' Clearing the flag keeps a later Commit from writing the value again.
            If _isEditing Then
                SetColumnValueAtRow(_source, _rowNum, ColumnComboBox.Text)
                _isEditing = False
                Invalidate()
            End If

            ' Hides even when nothing changed. Any exception here is discarded and the combo hidden.
            ColumnComboBox.Hide()

        Catch ex As Exception
            _isEditing = False
            ColumnComboBox.Hide()
        End Try


    End Sub

End Class
