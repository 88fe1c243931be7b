' The update question (FormProgress): the message form with a border, shown modal.
Public Class FormWarningBorder
    Inherits FormWarning

    Public Sub New()
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
    End Sub
End Class
