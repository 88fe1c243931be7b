Imports ADODB
Imports System.Net
Imports System.IO
Imports System.Data.DataTable
Imports System.Net.Mail
Imports System.ComponentModel

''' <summary>
''' Drives a chained update check: it reads permission and version text from the update site,
''' downloads an application archive, checks the build against the database log, then downloads a
''' second file. Every failure path clears formMain.onupdate and hides the form.
''' </summary>
Public Class FormProgress
    ''' <summary>
    ''' The owning sales form supplies the version label and the database connection, and holds the
    ''' onupdate flag that this form resets when a stage ends.
    ''' </summary>
    Public formMain As FormPenjualan
    ''' <summary>
    ''' Set when a newer version is found; db_DownloadFileCompleted offers to run the updater only
    ''' while this is True.
    ''' </summary>
    Public StatusUpdate As Boolean = False
    Public Sub New(ByVal frmMain As FormPenjualan)
        formMain = frmMain
        InitializeComponent()
    End Sub

    Private Sub FormProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the form in the top-right corner of the primary screen.
        Me.SetDesktopLocation(Screen.PrimaryScreen.Bounds.Width - Me.Width, 0)
    End Sub

    Public Sub Cek_Application()
        Try
            Dim sContent As String
            Dim reader As System.IO.StreamReader
            Dim request As System.Net.HttpWebRequest = HttpWebRequest.Create(My.Settings.UpdateSite & "Permission.txt")
            Dim response As System.Net.HttpWebResponse = request.GetResponse
            reader = New System.IO.StreamReader(response.GetResponseStream)
            sContent = reader.ReadToEnd
            reader.Close()
            response.Close()

            ' The spaces around GID make this a whole-token match, so the permission text must
            ' contain the upper-cased id with a space on each side of it.
            If sContent.ToUpper.IndexOf(" " & GID.ToUpper & " ") >= 0 Then
                request = HttpWebRequest.Create(My.Settings.UpdateSite & "Version.txt")
                response = request.GetResponse
                reader = New System.IO.StreamReader(response.GetResponseStream)
                Dim sContentVer As String = reader.ReadToEnd
                reader.Close()
                response.Close()
                Dim sVer As String = formMain.LabelVer.Text
                ' This is a substring test: if the label's version text appears anywhere in
                ' Version.txt, the app counts as current and nothing more runs. onupdate is left
                ' as it was.
                If sContentVer.Contains(sVer) Then
                    Exit Sub
                Else
                    Me.Visible = True
                    StatusUpdate = True
                    ' Start returns at once, and the remaining work continues in the download
                    ' event handlers.
                    Start()
                End If
            Else
                formMain.onupdate = False
                Me.Visible = False
            End If
        Catch ex As Exception
            formMain.onupdate = False
            Me.Visible = False
        End Try
    End Sub

    Public Sub Start()
        Try
            Dim client As New WebClient
            AddHandler client.DownloadProgressChanged, AddressOf client_ProgressChanged
            AddHandler client.DownloadFileCompleted, AddressOf client_DownloadFileCompleted
            ' The archive is saved in the startup folder as up.osn.
            client.DownloadFileAsync(New Uri(My.Settings.UpdateSite & "settleUP.rar"), Application.StartupPath & "\up.osn")
        Catch ex As Exception
            formMain.onupdate = False
            Me.Visible = False
        End Try
    End Sub

    Public Sub client_ProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        Try
            Dim bytesIn As Double = Double.Parse(e.BytesReceived.ToString())
            Dim totalBytes As Double = Double.Parse(e.TotalBytesToReceive.ToString())
            ' For example, 512000 of 2048000 bytes gives 25, which the bar shows as 25. When the
            ' server sends no length, TotalBytesToReceive is -1 and the percentage is negative, so
            ' setting the bar throws and the Catch hides the form.
            Dim percentage As Double = bytesIn / totalBytes * 100
            ProgressBar1.Value = Integer.Parse(Math.Truncate(percentage).ToString())
        Catch ex As Exception
            formMain.onupdate = False
            Me.Visible = False
        End Try
    End Sub

    Public Sub client_DownloadFileCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        Try
            ' A failed or cancelled archive download ends the whole update run here, before the
            ' build check.
            If e.Error IsNot Nothing OrElse e.Cancelled Then
                formMain.onupdate = False
                Me.Visible = False
                Exit Sub
            End If
            Dim request As System.Net.HttpWebRequest = HttpWebRequest.Create(My.Settings.UpdateSite & "Build.txt")
            Dim response As System.Net.HttpWebResponse = request.GetResponse
            Dim reader As System.IO.StreamReader
            reader = New System.IO.StreamReader(response.GetResponseStream)
            Dim sContentBuild As String = reader.ReadToEnd
            reader.Close()
            response.Close()
            Dim rs As New Recordset
            ' The stored HO id is compared with Build.txt. A missing log row is handled like a
            ' differing build, and both cases start the second download.
            Dim strsql As String = "select id from log where modul = 'HO' "
            SQLCommand(formMain.conn, rs, strsql)
            If Not rs.EOF Then
                ' The raw Build.txt content is compared as read, including any trailing line
                ' break, against the stored field value.
                If rs.Fields(0).Value <> sContentBuild Then
                    Me.Visible = True
                    StartDatabase()
                    StatusUpdate = True
                End If
            Else
                Me.Visible = True
                StatusUpdate = True
                StartDatabase()
            End If
            rs.Close()
        Catch ex As Exception
            formMain.onupdate = False
            Me.Visible = False
        End Try
    End Sub

    Public Sub StartDatabase()
        Try
            Dim client As New WebClient
            AddHandler client.DownloadProgressChanged, AddressOf db_ProgressChanged
            AddHandler client.DownloadFileCompleted, AddressOf db_DownloadFileCompleted
            ' This second download is saved as SU.osn beside the executable and reports progress
            ' on the same ProgressBar1 as the first.
            client.DownloadFileAsync(New Uri(My.Settings.UpdateSite & "SU.osn"), Application.StartupPath & "\SU.osn")
        Catch ex As Exception
            formMain.onupdate = False
            Me.Visible = False
        End Try
    End Sub

    Public Sub db_ProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        Try
            Dim bytesIn As Double = Double.Parse(e.BytesReceived.ToString())
            Dim totalBytes As Double = Double.Parse(e.TotalBytesToReceive.ToString())
            Dim percentage As Double = bytesIn / totalBytes * 100
            ProgressBar1.Value = Integer.Parse(Math.Truncate(percentage).ToString())
        Catch ex As Exception
            formMain.onupdate = False
            Me.Visible = False
        End Try
    End Sub

    Public Sub db_DownloadFileCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        Try
            ' The prompt appears only if this download succeeded and an update was flagged
            ' earlier. In every other case the handler just resets the state and hides the form.
            If e.Error Is Nothing AndAlso Not e.Cancelled AndAlso StatusUpdate = True Then
                Dim MsgWarningApa As New FormWarningBorder
                MsgWarningApa.LabelJudul.Text = "Attention"
                MsgWarningApa.TextKeterangan.Text = "There's update, do you want to close the program and do the update?"
                MsgWarningApa.ShowDialog()
                If MsgWarningApa.Answer Then
                    ' Starts Updater.exe from the startup folder without waiting for it; this form
                    ' does not close the program itself.
                    Shell(Application.StartupPath & "\Updater.exe", AppWinStyle.NormalFocus)
                End If
            End If
            ' Runs whether or not the user accepted, so onupdate is cleared once the chain
            ' finishes.
            formMain.onupdate = False
            Me.Visible = False
        Catch ex As Exception
            formMain.onupdate = False
            Me.Visible = False
        End Try
    End Sub
End Class
