Imports ADODB

Public Class FormMain
    Public conn As ADODB.Connection
    Public conn_temp As ADODB.Connection
    Public userLevel As New UserLevel
    Public frmPrint As FormPrint

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        Set_Connection()

        conn = New ADODB.Connection
        conn.ConnectionString = "Driver={SQL Server};" & _
                                "Server=" & IPServer & "\SQLEXPRESS;" & _
                                "Database=settleUP;" & _
                                "User Id=root;Password=<password>;DataTypeCompatibility=80;"
        conn.Open()

        conn_temp = New ADODB.Connection
        conn_temp.ConnectionString = "DSN=OTemp"
        conn_temp.Open()

        ' FormLogin only closes itself on a good login; Esc and Cancel leave the level unchecked,
        ' so the UserLevel row with Data = 1 is read again here.
        Dim frmLogin As New FormLogin(Me)
        frmLogin.ShowDialog()

        If frmLogin.level IsNot Nothing Then
            Dim cmdLevel As New ADODB.Command
            cmdLevel.ActiveConnection = conn
            cmdLevel.CommandText = "SELECT * FROM UserLevel WHERE Level = ? and data = 1 "
            cmdLevel.Parameters.Append(cmdLevel.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, frmLogin.level.Length), frmLogin.level))
            rs = cmdLevel.Execute()
        End If
        ' Cancel has already called Application.Exit, which disposes this form; End stops the
        ' program before the form is shown.
        If frmLogin.level Is Nothing OrElse rs.EOF Then
            End
        End If
        userLevel.InputValue(rs)
        userLevel.SetNama(frmLogin.KaryawanID, frmLogin.nama, frmLogin.user)

        frmPrint = New FormPrint(Me)
        Me.Text = "NorroRel - " & userLevel.nama
    End Sub

    Private Sub MenuMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMaster.Click
        Dim f As New FormMaster(Me)
        f.Show()
    End Sub

    Private Sub MenuMasterBarang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMasterBarang.Click
        Dim f As New FormMasterBarang(Me)
        f.Show()
    End Sub

    Private Sub MenuBarang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBarang.Click
        Dim f As New FormBarang(Me)
        f.Show()
    End Sub

    Private Sub MenuMeja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMeja.Click
        Dim f As New FormMeja(Me)
        f.Show()
    End Sub

    Private Sub MenuPaket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPaket.Click
        Dim f As New FormPaket(Me)
        f.Show()
    End Sub

    Private Sub MenuResep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuResep.Click
        Dim f As New FormResep(Me)
        f.Show()
    End Sub

    Private Sub MenuTipePembayaran_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTipePembayaran.Click
        Dim f As New FormTipePembayaran(Me)
        f.Show()
    End Sub

    Private Sub MenuPrinterName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPrinterName.Click
        Dim f As New FormPrinterName(Me)
        f.Show()
    End Sub

    Private Sub MenuCashDenomination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCashDenomination.Click
        Dim f As New FormCashDenomination(Me)
        f.Show()
    End Sub

    Private Sub MenuPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPO.Click
        Dim f As New FormPO(Me)
        f.Show()
    End Sub

    Private Sub MenuPembelian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPembelian.Click
        Dim f As New FormPembelian(Me)
        f.Show()
    End Sub

    Private Sub MenuPengeluaran_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPengeluaran.Click
        Dim f As New FormPengeluaran(Me)
        f.Show()
    End Sub

    Private Sub MenuStokOpname_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStokOpname.Click
        Dim f As New FormStokOpname(Me)
        f.Show()
    End Sub

    Private Sub MenuStokRusak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStokRusak.Click
        Dim f As New FormStokRusak(Me)
        f.Show()
    End Sub

    Private Sub MenuSynchron_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSynchron.Click
        Dim f As New FormSynchron(Me)
        f.Show()
    End Sub

    Private Sub MenuSynchronHO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSynchronHO.Click
        Dim f As New FormSynchronHO(Me)
        f.Show()
    End Sub
End Class
