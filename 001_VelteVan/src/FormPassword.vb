Imports ADODB

''' <summary>
''' A keypad-driven authorization prompt: after the form closes, the caller reads Answer to learn
''' whether the entered code belongs to a user whose level grants the permission named in Level.
''' </summary>
Public Class FormPassword
    Public formMain As FormPenjualan
    ''' <summary>
    ''' Taken from the owning FormPenjualan in the constructor, so the queries here run on the main
    ''' form's connection.
    ''' </summary>
    Public conn As ADODB.Connection
    Dim query As String
    ''' <summary>
    ''' Inserted as-is as the column selected from UserLevel, so it must name a permission column
    ''' before ButtonMasuk is pressed.
    ''' </summary>
    Public Level As String = ""
    ''' <summary>
    ''' Set True only after Set_Password passes both checks, and False by Batal; a failed check
    ''' leaves it unchanged.
    ''' </summary>
    Public Answer As Boolean
#Region "Load Data"

    Sub New(ByVal frmMain As FormPenjualan)
        formMain = frmMain

        conn = formMain.conn
        InitializeComponent()

    End Sub
#End Region

#Region "Control"
    Private Sub ButtonMasuk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonMasuk.Click
        Set_Password()
    End Sub
    Private Sub ButtonBatal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonBatal.Click
        Answer = False
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Two-step check: first find the user, then read the permission flag for that user's level.
    ''' </summary>
    Private Sub Set_Password()
        Dim rs As New ADODB.Recordset, RsUser As New ADODB.Recordset

        If IP(TextPassword.Text) = "" Then WarningMsgBox("Please input a password") : Exit Sub

        ' The input is matched against either the password or NoID, so either value admits the
        ' user, and only the first matching row's Level is used.
        query = "SELECT [User].Nama 'User', Level, [User].Karyawan_ID, Karyawan.Nama FROM [User] " & _
            "LEFT JOIN Karyawan ON [User].Karyawan_ID = Karyawan.Karyawan_ID " & _
            "WHERE [PASSWORD] = '" & IP(TextPassword.Text) & "' " & _
            "OR NoID = '" & IP(TextPassword.Text) & "' "
        SQLCommand(conn, rs, query)

        ' With no matching row the form stays open so the user can try again.
        If rs.EOF Then
            rs.Close()
            WarningMsgBox("Cound not find the user or wrong password")
            Exit Sub
        End If

        ' Level is read into the query before rs is closed, because the field is needed after the
        ' first recordset is released.
        query = "SELECT " & Level & " FROM UserLevel WHERE Level = '" & IP(rs.Fields("Level").Value) & "' "
        rs.Close()
        SQLCommand(conn, RsUser, query)
        ' Fields(0) is the permission column named by Level; a value of 0 denies access and any
        ' other value grants it.
        If RsUser.Fields(0).Value = 0 Then RsUser.Close() : WarningMsgBox("User does not have authorization!") : Exit Sub
        RsUser.Close()
        Answer = True
        Me.Close()

    End Sub

    Private Sub ButtonLBatal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLBatal.Click
        TextPassword.Text = ""
    End Sub

    Private Sub ButtonL1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonL1.Click
        TextPassword.Text = TextPassword.Text & "1"
    End Sub

    Private Sub ButtonL2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonL2.Click
        TextPassword.Text = TextPassword.Text & "2"
    End Sub

    Private Sub ButtonL3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonL3.Click
        TextPassword.Text = TextPassword.Text & "3"
    End Sub

    Private Sub ButtonL4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonL4.Click
        TextPassword.Text = TextPassword.Text & "4"
    End Sub

    Private Sub ButtonL5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonL5.Click
        TextPassword.Text = TextPassword.Text & "5"
    End Sub

    Private Sub ButtonL6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonL6.Click
        TextPassword.Text = TextPassword.Text & "6"
    End Sub

    Private Sub ButtonL7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonL7.Click
        TextPassword.Text = TextPassword.Text & "7"
    End Sub

    Private Sub ButtonL8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonL8.Click
        TextPassword.Text = TextPassword.Text & "8"
    End Sub

    Private Sub ButtonL9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonL9.Click
        TextPassword.Text = TextPassword.Text & "9"
    End Sub

    Private Sub ButtonL0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonL0.Click
        TextPassword.Text = TextPassword.Text & "0"
    End Sub
    ''' <summary>
    ''' The guard is needed because Remove with a start index of -1 on an empty string throws.
    ''' </summary>
    Private Sub ButtonLDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLDel.Click
        If TextPassword.Text.Length > 0 Then _
        TextPassword.Text = TextPassword.Text.Remove(TextPassword.Text.Length - 1, 1)
    End Sub


End Class
