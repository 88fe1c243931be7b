Imports ADODB

''' <summary>
''' Login dialog. It checks the entered credentials against the User table, then checks that the
''' user's level has a UserLevel row with data = 1. On success it fills the public fields
''' KaryawanID, nama, level and user and closes, and the calling form reads those fields. Both ADODB
''' connections are borrowed from the FormMain passed to the constructor. Enter in the username box
''' moves to the password box, and Enter in the password box submits.
''' </summary>
Public Class FormLogin
    Public conn As ADODB.Connection
    Public conn_temp As ADODB.Connection

    Public Sub New(ByVal frmMain As FormMain)
        MyBase.New()

        ' frmMain must not be Nothing, because its connections are read right away.
        formMain = frmMain
        conn = formMain.conn
        conn_temp = formMain.conn_temp

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Close the form when Escape is pressed.
        If (msg.Msg = 256) Or (msg.Msg = 260) Then
            Select Case keyData
                Case Keys.Escape
                    Me.Close()
            End Select
        End If
        ' The base handler still runs for every key, so keys other than Escape are processed
        ' normally.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub TextUsername_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextUsername.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            TextPassword.Select()
        End If
    End Sub

    Private Sub TextPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextPassword.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Masuk()
        End If
    End Sub

    Private Sub ButtonMasuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMasuk.Click
        Masuk()
    End Sub

    ''' <summary>
    ''' Does the two-step check. On any failure it shows a message and returns with the form still
    ''' open.
    ''' </summary>
    Private Sub Masuk()
        If TextUsername.Text = "" Then
            MsgBox("Username can't be empty")
            Highlight_Text(TextUsername)
            Exit Sub
        End If
        If TextPassword.Text = "" Then
            MsgBox("Password can't be empty")
            Highlight_Text(TextPassword)
            Exit Sub
        End If

        ' The ? placeholders are positional. The three appended parameters are username, password,
        ' then the password again, so the password box accepts either the stored PASSWORD or the
        ' user's NoID.
        query = "SELECT [User].Nama 'User', Level, [User].Karyawan_ID, Karyawan.Nama " _
            & "FROM [User] LEFT JOIN Karyawan ON [User].Karyawan_ID = " _
            & "Karyawan.Karyawan_ID " _
            & "WHERE [User].Nama = ? " _
            & "AND ([PASSWORD] = ? " _
            & "OR NoID = ?" _
        & ") "
        Dim cmdLogin As New ADODB.Command
        cmdLogin.ActiveConnection = conn
        cmdLogin.CommandText = query
        cmdLogin.Parameters.Append(TextParameter(cmdLogin, TextUsername.Text))
        cmdLogin.Parameters.Append(TextParameter(cmdLogin, TextPassword.Text))
        cmdLogin.Parameters.Append(TextParameter(cmdLogin, TextPassword.Text))
        rs = cmdLogin.Execute()
        ' EOF on the first read means no row matched, so both boxes are cleared and focus returns
        ' to the username box.
        If rs.EOF = True Then
            rs.Close()
            MsgBox("Can't find your username/password")
            TextUsername.Text = ""
            TextPassword.Text = ""
            TextUsername.Select()
            Exit Sub
        End If
        ' Only the first matching row is read. These fields are assigned before the level check,
        ' so they keep these values even when authorization then fails.
        KaryawanID = IP(rs.Fields("Karyawan_ID").Value)
        nama = IP(rs.Fields("Nama").Value)
        level = IP(rs.Fields("Level").Value)
        user = IP(rs.Fields("User").Value)
        ' The raw Level value is kept as a string to feed the parameter of the second query.
        Dim levelValue As String = Convert.ToString(rs.Fields("Level").Value)
        rs.Close()

        query = "SELECT * FROM UserLevel WHERE Level = ? and data = 1 "
        Dim cmdLevel As New ADODB.Command
        cmdLevel.ActiveConnection = conn
        cmdLevel.CommandText = query
        cmdLevel.Parameters.Append(TextParameter(cmdLevel, levelValue))
        rs = cmdLevel.Execute()
        If rs.EOF = True Then
            rs.Close()
            MsgBox("User does not have authorization")
            TextPassword.Text = ""
            Highlight_Text(TextUsername)
            Exit Sub
        End If
        rs.Close()
        Me.Close()
    End Sub

    Private Function TextParameter(ByVal cmd As ADODB.Command, ByVal value As String) As ADODB.Parameter
        If value Is Nothing Then value = ""
        ' Size is the text length but at least 1. For example, "abc" gives size 3, and an empty or
        ' Nothing value becomes "" with size 1.
        Return cmd.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, value.Length), value)
    End Function

    Private Sub ButtonBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatal.Click
        ' Cancel ends the whole application, not just this dialog.
        Application.Exit()
    End Sub

    Private Sub TextUsername_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextUsername.Click
        Highlight_Text(TextUsername)
    End Sub

    Private Sub TextUsername_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextUsername.Enter
        Highlight_Text(TextUsername)
    End Sub

    Private Sub TextPassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPassword.Click
        Highlight_Text(TextPassword)
    End Sub

    Private Sub TextPassword_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPassword.Enter
        Highlight_Text(TextPassword)
    End Sub

    Public formMain As FormMain

    Public rs As ADODB.Recordset
    Private query As String
    Public KaryawanID, level, nama, user As String


End Class
