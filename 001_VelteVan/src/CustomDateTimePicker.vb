' Date picker whose key messages go directly to its own ProcessKeyEventArgs handling.
Imports System.Windows.Forms

Public Class CustomDateTimePicker
    Inherits DateTimePicker

    Protected Overrides Function ProcessKeyMessage(ByRef m As System.Windows.Forms.Message) As Boolean
        Return Me.ProcessKeyEventArgs(m)
    End Function
End Class
