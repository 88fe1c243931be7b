' Asks what a report of FormPrint takes before FormMain's Reports menu runs it: a date range (or one
' date), up to three choices with a caption each (typed or picked; empty means all) and one option.
Public Class FormReportFilter
    Private combos() As ComboBox
    Private labels() As Label
    Private asked As Integer
    Private duaTanggal As Boolean = True

    Public Sub New(ByVal judul As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Text = judul.Replace("&", "")
        combos = New ComboBox() {Combo1, Combo2, Combo3}
        labels = New Label() {Label1, Label2, Label3}
    End Sub

    ' Shows the next choice under its caption, with a fixed list; the first item is chosen.
    Public Function Ask(ByVal judul As String, ByVal ParamArray pilihan() As String) As ComboBox
        Dim c As ComboBox = combos(asked)
        labels(asked).Text = judul
        labels(asked).Visible = True
        c.Items.AddRange(pilihan)
        If c.Items.Count > 0 Then c.SelectedIndex = 0
        c.Visible = True
        asked = asked + 1
        Return c
    End Function

    ' The same, the list read from the first column of query, after an empty item (all).
    Public Function AskList(ByVal judul As String, ByVal conn As ADODB.Connection, ByVal query As String) As ComboBox
        Dim rs As ADODB.Recordset = Nothing
        Dim c As ComboBox = Ask(judul, "")
        SQLCommand(conn, rs, query)
        Do Until rs.EOF
            c.Items.Add(CStr(rs.Fields(0).Value & ""))
            rs.Move(1)
        Loop
        Return c
    End Function

    Public Sub AskCheck(ByVal judul As String)
        CheckPilihan.Text = judul
        CheckPilihan.Visible = True
    End Sub

    ' For a report of one day.
    Public Sub OneDate()
        duaTanggal = False
        LabelDari.Text = "Date"
        LabelSampai.Visible = False
        DateSampai.Visible = False
    End Sub

    Public ReadOnly Property Dari() As Date
        Get
            Return DateDari.Value.Date
        End Get
    End Property

    Public ReadOnly Property Sampai() As Date
        Get
            If duaTanggal Then Return DateSampai.Value.Date
            Return DateDari.Value.Date
        End Get
    End Property

    ' The text of choice n (0 to 2).
    Public Function Nilai(ByVal n As Integer) As String
        Return Trim(combos(n).Text)
    End Function

    Public ReadOnly Property Pilihan() As Boolean
        Get
            Return CheckPilihan.Checked
        End Get
    End Property

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
