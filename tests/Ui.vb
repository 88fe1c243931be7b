Imports System.Reflection

' Test helper: drives a form as a person would. Click raises a control's Click; Answering runs an action
' and answers each modal dialog it opens (message forms are recorded in Said and answered yes/no, a PIN
' form gets the PIN typed, any other dialog goes to the caller's own answer).
Public Class Ui
    Public Shared ReadOnly Said As New List(Of String)

    Public Shared Sub Click(form As Object, name As String)
        Dim c As Control = Part(form, name)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ' Presses a report viewer's Print button.
    Public Shared Sub Print(viewer As Control)
        viewer.Controls.OfType(Of ToolStrip)().Single().Items(0).PerformClick()
    End Sub

    ' Clicks a line of a grid as a person does on screen: the line is scrolled into view, the grid takes the focus
    ' and the mouse goes down and up on the line's first cell.
    Public Shared Sub ClickRow(g As DataGrid, row As Integer)
        g.Refresh()
        If TypeOf g Is NorroRel.MyDataGrid Then CType(g, NorroRel.MyDataGrid).ScrollToRow(row)
        Dim cell = g.GetCellBounds(row, 0)
        g.Focus()
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, cell.X + 2, cell.Y + 2, 0)
        For Each m In {"OnMouseDown", "OnClick", "OnMouseUp"}
            GetType(Control).GetMethod(m, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {If(m = "OnClick", EventArgs.Empty, e)})
        Next
    End Sub

    ' Presses a key on a control as the message loop hands it on: through the control's own key processing.
    Public Shared Sub Key(c As Control, key As Keys)
        c.PreProcessMessage(Message.Create(c.Handle, &H100, New IntPtr(key), IntPtr.Zero))
    End Sub

    ' A form's control by name; the designer declares them Friend, which late binding does not reach.
    Public Shared Function Part(form As Object, name As String) As Control
        Return CType(form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(form), Control)
    End Function

    Public Shared Sub Answering(action As Action, Optional yes As Boolean = True, Optional pin As String = Nothing, Optional other As Action(Of Form) = Nothing)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                    If f.GetType().GetProperty("TextKeterangan", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public) IsNot Nothing Then
                        Said.Add(Part(f, "TextKeterangan").Text)
                        CallByName(f, "Answer", CallType.Let, yes)
                        f.Close()
                    ElseIf pin IsNot Nothing AndAlso f.GetType().Name = "FormPassword" Then
                        Part(f, "TextPassword").Text = pin
                        Click(f, "ButtonMasuk")
                    ElseIf other IsNot Nothing Then
                        other(f)
                    End If
                Next
            End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub
End Class
