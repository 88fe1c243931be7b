' Exports a chosen date range from the database into a new Excel workbook, then either opens the
' folder holding it or starts a Thunderbird message with it attached. The constructor takes the
' main form's ADODB connection, and every export step runs against that connection. Lihat_Data
' shows the latest synchronisation log in the grid. It runs when the form loads and again after
' each export, so the entry written by Insert_Log appears straight away.
Imports System.IO

Public Class FormSynchron

#Region " Windows Form Designer generated code "

    Public Sub New(ByVal fMain As FormMain)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        frmMain = fMain
        ' The connection must be copied before any handler runs, because the export and the branch
        ' lookup both use conn.
        conn = frmMain.conn
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region
    Private dtDetail As New System.Windows.Forms.DataGridTableStyle
    Dim conn As ADODB.Connection
    Dim frmMain As FormMain
    Dim query As String = ""
    Dim rs1 As New ADODB.Recordset
    Dim rs2 As New ADODB.Recordset
    Dim rs3 As New ADODB.Recordset
    Dim rs4 As New ADODB.Recordset
 
    Private Sub FormSynchron_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lihat_Data()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch on every call, so repeated refreshes do not pile up table
    ''' styles.
    ''' </summary>
    Sub Lihat_Data()
        Dim ds As New DataSet()
        ds.Clear()
        DataGridLog.TableStyles.Clear()

        ' Rows come newest first, and the top 30 are kept; style 108 turns Jam into hh:mm:ss text.
        query = "SELECT TOP 30 Activity, Nama, Tanggal, CONVERT(VARCHAR(8),Jam,108) Jam FROM LOG " & _
        "WHERE Modul = 'SYNCHRON' ORDER BY TANGGAL DESC, JAM DESC "
        Dim myDa As New SqlClient.SqlDataAdapter(query, myConn)
        myDa.Fill(ds, "LOG")
        DataGridLog.DataSource = ds
        DataGridLog.DataMember = "LOG"

        Dim tsL As New DataGridTableStyle()
        ' MappingName has to equal the table name passed to Fill, or the grid ignores this style.
        tsL.MappingName = "LOG"
        tsL.PreferredRowHeight = 12

        Dim cs1 As New MultiLineColumn
        With cs1
            .MappingName = "Activity"
            .HeaderText = "Activity"
            .TextBox.Multiline = True
            .TextBox.WordWrap = True
            .Width = 400
        End With
        tsL.GridColumnStyles.Add(cs1)

        Dim cs2 As New MultiLineColumn
        With cs2
            .MappingName = "Nama"
            .HeaderText = "Nama"
            .Width = 90
        End With
        tsL.GridColumnStyles.Add(cs2)

        Dim cs3 As New DataGridTextBoxColumn
        With cs3
            .MappingName = "Tanggal"
            .HeaderText = "Tanggal"
            .Width = 80
        End With
        tsL.GridColumnStyles.Add(cs3)

        Dim cs4 As New DataGridTextBoxColumn
        With cs4
            .MappingName = "Jam"
            .HeaderText = "Jam"
            .Width = 70
        End With
        tsL.GridColumnStyles.Add(cs4)

        DataGridLog.TableStyles.Clear()
        DataGridLog.TableStyles.Add(tsL)
        Set_Color_Grid(tsL)
        DataGridLog.Invalidate()
    End Sub

    Private Sub ButtonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSend.Click
        Dim kirim As Boolean = False
        ' A yes answer means email mode, where the workbook goes in the current directory; no
        ' means the user picks a folder.
        If AskMsgBox("Do you to send to email?") Then kirim = True
        Me.Cursor = Cursors.WaitCursor
        Dim conX As New ADODB.Connection
        Dim path As String = ""

        ' The name has no zero padding, so day 5 of month 3 gives "5-3-" followed by the year and
        ' ".xls".
        path = path & DateDari.Value.Day & "-" & DateDari.Value.Month & "-" & DateDari.Value.Year & ".xls"
        If kirim Then
            ' The path is still relative here, so Dir checks it against the current directory,
            ' which is the same place Kill resolves it against.
            If Dir(Directory.GetCurrentDirectory() & "\" & path) <> "" Then
                Try
                    Kill(path)
                Catch ex As Exception
                    ShowMsgBox("File is begin used! Stop Process copying the Excel!")
                    Return
                End Try
            End If
        Else
            If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' A three-character path is a drive root such as "C:\", which already ends in a
                ' backslash.
                If FolderBrowserDialog1.SelectedPath.Length = 3 Then
                    path = FolderBrowserDialog1.SelectedPath & path
                Else
                    path = FolderBrowserDialog1.SelectedPath & "\" & path
                End If

                If Dir(path) <> "" Then
                    If Not AskMsgBox("File " & path & " is existed. Do you want to delete the file?") Then
                        Return
                    Else
                        Try
                            Kill(path)
                        Catch ex As Exception
                            ShowMsgBox("File is begin used! Stop Process copying the Excel!")
                            Return
                        End Try
                    End If
                End If
            Else
                Return
            End If
        End If

        conX = New ADODB.Connection
        conX.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Extended Properties=Excel 8.0;" & _
            "Data Source=" & path
        ' Opening the Jet connection on a file that does not exist yet creates the workbook, which
        ' is why any old copy is deleted first.
        conX.Open()

        Create_Sheets(conX)

        ' Create_Sheets runs before the data transfer, and both use the same open workbook
        ' connection.
        Kirim_Data(conn, conX, DateDari.Value, DateSampai.Value)

        ' The module is passed as "SYNCHRON", the same value Lihat_Data filters on, so this entry
        ' shows in the grid.
        Insert_Log(conn, DateDari.Text & " - " & DateSampai.Text, My.Forms.FormMain.userLevel.nama, "SYNCHRON", DateDari.Text)

        conX.Close()
        Me.Cursor = Cursors.Default

        If Not kirim Then
            Process.Start("explorer.exe", FolderBrowserDialog1.SelectedPath)
        Else
            Dim subject As String = "Report " & DateDari.Text & " - " & DateSampai.Text & " ["
            query = "SELECT * FROM BRANCH "
            SQLCommand(conn, rs1, query)
            If Not rs1.EOF Then
                ' Only the first BRANCH row is used. With no rows, the subject ends at the open
                ' bracket.
                subject = subject & (rs1.Fields("NAME").Value & " : " & rs1.Fields("ADDRESS").Value & "] ")
            End If
            ' Double quotes are removed because the compose argument below is itself wrapped in
            ' double quotes.
            subject = subject.Replace(Chr(34), "")

            Dim mailCmd As String
            ' Shell throws when the executable is missing, which sends control to the second
            ' install location.
            Try
                mailCmd = "C:\Program Files (x86)\Mozilla Thunderbird\thunderbird.exe "
                Shell(mailCmd & " -compose " & Chr(34) & "to='',subject='" & subject & _
                        "',body='" & subject & "',attachment=" & Directory.GetCurrentDirectory() & "\" & path & Chr(34), AppWinStyle.MinimizedFocus)
            Catch ex As Exception
                Try
                    mailCmd = "C:\Program Files\Mozilla Thunderbird\thunderbird.exe "
                    Shell(mailCmd & " -compose " & Chr(34) & "to='',subject='" & subject & _
                         "',body='" & subject & "',attachment=" & Directory.GetCurrentDirectory() & "\" & path & Chr(34), AppWinStyle.MinimizedFocus)
                Catch ex2 As Exception
                    ShowMsgBox("Please install Thunderbird mail. If so, please re-install to default location (eg : C:\Program Files\Mozilla Thunderbird\thunderbird.exe")
                End Try
            End Try
        End If
        ' Refreshes the grid so it includes the log entry just written.
        Lihat_Data()
    End Sub
End Class
