' The update question (FormProgress): the message form with a border, shown modeless and on top.
Public Class FormWarningBorder
    Inherits FormWarning

    Public Sub New()
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Text = "Attention"
        Me.TopMost = True
    End Sub
End Class
