Public Class FormWarningBorder
    Public Answer As Boolean

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        Answer = True
        Me.Close()
    End Sub
    Private Sub ButtonBatal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonBatal.Click
        Answer = False
        Me.Close()
    End Sub
End Class
