Imports System.data.sqlClient
Imports System.data.odbc
Imports System.IO.Ports
Imports System.Threading
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security.AccessControl

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.PanelMenu = New System.Windows.Forms.Panel
        Me.TextCari = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.PanelPaket = New System.Windows.Forms.Panel
        Me.TextP = New System.Windows.Forms.TextBox
        Me.ButtonNextPaket = New System.Windows.Forms.Button
        Me.ButtonAmountPaket = New System.Windows.Forms.Button
        Me.TextPIDP3 = New System.Windows.Forms.TextBox
        Me.TextPIDP2 = New System.Windows.Forms.TextBox
        Me.TextPIDP1 = New System.Windows.Forms.TextBox
        Me.TextPIDUtama = New System.Windows.Forms.TextBox
        Me.TextP3 = New System.Windows.Forms.TextBox
        Me.TextP2 = New System.Windows.Forms.TextBox
        Me.TextP1 = New System.Windows.Forms.TextBox
        Me.TextUtama = New System.Windows.Forms.TextBox
        Me.TextUtamaPilih = New System.Windows.Forms.TextBox
        Me.ButtonUtamaNext = New System.Windows.Forms.Button
        Me.ButtonNext3 = New System.Windows.Forms.Button
        Me.ButtonNext2 = New System.Windows.Forms.Button
        Me.ButtonNext1 = New System.Windows.Forms.Button
        Me.LabelGaris2 = New System.Windows.Forms.Label
        Me.LabelGaris1 = New System.Windows.Forms.Label
        Me.LabelP3Pilih = New System.Windows.Forms.Label
        Me.LabelP2Pilih = New System.Windows.Forms.Label
        Me.LabelP1Pilih = New System.Windows.Forms.Label
        Me.ButtonP3_6 = New System.Windows.Forms.Button
        Me.ButtonP3_5 = New System.Windows.Forms.Button
        Me.ButtonP3_4 = New System.Windows.Forms.Button
        Me.ButtonP3_3 = New System.Windows.Forms.Button
        Me.ButtonP3_2 = New System.Windows.Forms.Button
        Me.ButtonP3_1 = New System.Windows.Forms.Button
        Me.ButtonP2_6 = New System.Windows.Forms.Button
        Me.ButtonP2_5 = New System.Windows.Forms.Button
        Me.ButtonP2_4 = New System.Windows.Forms.Button
        Me.ButtonP2_3 = New System.Windows.Forms.Button
        Me.ButtonP2_2 = New System.Windows.Forms.Button
        Me.ButtonP2_1 = New System.Windows.Forms.Button
        Me.ButtonP1_6 = New System.Windows.Forms.Button
        Me.ButtonP1_5 = New System.Windows.Forms.Button
        Me.ButtonP1_4 = New System.Windows.Forms.Button
        Me.ButtonP1_3 = New System.Windows.Forms.Button
        Me.ButtonP1_2 = New System.Windows.Forms.Button
        Me.ButtonP1_1 = New System.Windows.Forms.Button
        Me.ButtonUtama2 = New System.Windows.Forms.Button
        Me.ButtonUtama1 = New System.Windows.Forms.Button
        Me.LabelP1 = New System.Windows.Forms.Label
        Me.LabelGaris3 = New System.Windows.Forms.Label
        Me.LabelP3 = New System.Windows.Forms.Label
        Me.LabelP2 = New System.Windows.Forms.Label
        Me.ButtonRefresh = New System.Windows.Forms.Button
        Me.PanelFood = New System.Windows.Forms.Panel
        Me.LabelInfo1 = New System.Windows.Forms.Label
        Me.ButtonFood1 = New System.Windows.Forms.Button
        Me.LabelInfo30 = New System.Windows.Forms.Label
        Me.LabelInfo29 = New System.Windows.Forms.Label
        Me.LabelInfo28 = New System.Windows.Forms.Label
        Me.LabelInfo27 = New System.Windows.Forms.Label
        Me.LabelInfo26 = New System.Windows.Forms.Label
        Me.LabelInfo25 = New System.Windows.Forms.Label
        Me.LabelInfo24 = New System.Windows.Forms.Label
        Me.LabelInfo23 = New System.Windows.Forms.Label
        Me.LabelInfo22 = New System.Windows.Forms.Label
        Me.LabelInfo21 = New System.Windows.Forms.Label
        Me.LabelInfo20 = New System.Windows.Forms.Label
        Me.LabelInfo19 = New System.Windows.Forms.Label
        Me.LabelInfo18 = New System.Windows.Forms.Label
        Me.LabelInfo17 = New System.Windows.Forms.Label
        Me.LabelInfo16 = New System.Windows.Forms.Label
        Me.LabelInfo15 = New System.Windows.Forms.Label
        Me.LabelInfo14 = New System.Windows.Forms.Label
        Me.LabelInfo13 = New System.Windows.Forms.Label
        Me.LabelInfo12 = New System.Windows.Forms.Label
        Me.LabelInfo11 = New System.Windows.Forms.Label
        Me.LabelInfo10 = New System.Windows.Forms.Label
        Me.LabelInfo9 = New System.Windows.Forms.Label
        Me.LabelInfo8 = New System.Windows.Forms.Label
        Me.LabelInfo7 = New System.Windows.Forms.Label
        Me.LabelInfo6 = New System.Windows.Forms.Label
        Me.LabelInfo5 = New System.Windows.Forms.Label
        Me.LabelInfo4 = New System.Windows.Forms.Label
        Me.LabelInfo3 = New System.Windows.Forms.Label
        Me.LabelInfo2 = New System.Windows.Forms.Label
        Me.ButtonFood30 = New System.Windows.Forms.Button
        Me.ButtonFood25 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.ButtonFood29 = New System.Windows.Forms.Button
        Me.ButtonFood28 = New System.Windows.Forms.Button
        Me.ButtonFood26 = New System.Windows.Forms.Button
        Me.ButtonFood27 = New System.Windows.Forms.Button
        Me.ButtonFood24 = New System.Windows.Forms.Button
        Me.ButtonFood23 = New System.Windows.Forms.Button
        Me.ButtonFood21 = New System.Windows.Forms.Button
        Me.ButtonFood22 = New System.Windows.Forms.Button
        Me.TextFood = New System.Windows.Forms.TextBox
        Me.ButtonFood20 = New System.Windows.Forms.Button
        Me.ButtonFood19 = New System.Windows.Forms.Button
        Me.ButtonFood17 = New System.Windows.Forms.Button
        Me.ButtonFood18 = New System.Windows.Forms.Button
        Me.ButtonNextFood = New System.Windows.Forms.Button
        Me.ButtonPrevFood = New System.Windows.Forms.Button
        Me.ButtonFood16 = New System.Windows.Forms.Button
        Me.ButtonFood15 = New System.Windows.Forms.Button
        Me.ButtonFood13 = New System.Windows.Forms.Button
        Me.ButtonFood14 = New System.Windows.Forms.Button
        Me.ButtonFood12 = New System.Windows.Forms.Button
        Me.ButtonFood11 = New System.Windows.Forms.Button
        Me.ButtonFood9 = New System.Windows.Forms.Button
        Me.ButtonFood10 = New System.Windows.Forms.Button
        Me.ButtonFood8 = New System.Windows.Forms.Button
        Me.ButtonFood7 = New System.Windows.Forms.Button
        Me.ButtonFood5 = New System.Windows.Forms.Button
        Me.ButtonFood6 = New System.Windows.Forms.Button
        Me.ButtonFood4 = New System.Windows.Forms.Button
        Me.ButtonFood3 = New System.Windows.Forms.Button
        Me.ButtonFood2 = New System.Windows.Forms.Button
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.ButtonFOC = New System.Windows.Forms.Button
        Me.DataGridTransaksi = New VelteVan.MyDataGrid
        Me.LabelNama = New System.Windows.Forms.Label
        Me.LabelEditMode = New System.Windows.Forms.Label
        Me.TextID = New System.Windows.Forms.TextBox
        Me.TextStart = New System.Windows.Forms.TextBox
        Me.LabelJumlah = New System.Windows.Forms.Label
        Me.TextJumlahPilih = New System.Windows.Forms.TextBox
        Me.TextFoodPilih = New System.Windows.Forms.TextBox
        Me.TextKategoriPilih = New System.Windows.Forms.TextBox
        Me.TextLocationPilih = New System.Windows.Forms.TextBox
        Me.LabelDuration = New System.Windows.Forms.Label
        Me.ButtonBatal = New System.Windows.Forms.Button
        Me.LabelStart = New System.Windows.Forms.Label
        Me.ButtonMasuk = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ButtonVoid = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextTotalRupiah = New System.Windows.Forms.TextBox
        Me.TextTotalItem = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.ButtonKasir = New System.Windows.Forms.Button
        Me.TextNotesPilih = New System.Windows.Forms.TextBox
        Me.ButtonNotes = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.ButtonPrint = New System.Windows.Forms.Button
        Me.PanelKategori = New System.Windows.Forms.Panel
        Me.ButtonKategori8 = New System.Windows.Forms.Button
        Me.ButtonKategori7 = New System.Windows.Forms.Button
        Me.ButtonKategori5 = New System.Windows.Forms.Button
        Me.ButtonKategori6 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonNextKategori = New System.Windows.Forms.Button
        Me.TextKategori = New System.Windows.Forms.TextBox
        Me.ButtonKategori4 = New System.Windows.Forms.Button
        Me.ButtonKategori3 = New System.Windows.Forms.Button
        Me.ButtonKategori1 = New System.Windows.Forms.Button
        Me.ButtonKategori2 = New System.Windows.Forms.Button
        Me.Label31 = New System.Windows.Forms.Label
        Me.PanelLocation = New System.Windows.Forms.Panel
        Me.ButtonLocation4 = New System.Windows.Forms.Button
        Me.TextLocation = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonLocation3 = New System.Windows.Forms.Button
        Me.ButtonLocation1 = New System.Windows.Forms.Button
        Me.ButtonLocation2 = New System.Windows.Forms.Button
        Me.ButtonNextLocation = New System.Windows.Forms.Button
        Me.Label30 = New System.Windows.Forms.Label
        Me.LabelHarga = New System.Windows.Forms.Label
        Me.LabelPilihan = New System.Windows.Forms.Label
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonUbah = New System.Windows.Forms.Button
        Me.PanelDigit = New System.Windows.Forms.Panel
        Me.LabelJumlahPilih = New System.Windows.Forms.Label
        Me.Button3Digit = New System.Windows.Forms.Button
        Me.Button2Digit = New System.Windows.Forms.Button
        Me.LabelIDHariMeja = New System.Windows.Forms.Label
        Me.LabelMeja = New System.Windows.Forms.Label
        Me.PanelPrint = New System.Windows.Forms.Panel
        Me.TextIDPrint = New System.Windows.Forms.TextBox
        Me.TextTipePrint = New System.Windows.Forms.TextBox
        Me.ButtonCloseBon = New System.Windows.Forms.Button
        Me.ButtonCetakBon = New System.Windows.Forms.Button
        Me.CRViewer1 = New VelteVan.CReport
        Me.ComboBon = New System.Windows.Forms.ComboBox
        Me.PanelNumpad = New System.Windows.Forms.Panel
        Me.ButtonNum00 = New System.Windows.Forms.Button
        Me.ButtonNumDel = New System.Windows.Forms.Button
        Me.ButtonNum4 = New System.Windows.Forms.Button
        Me.ButtonNum0 = New System.Windows.Forms.Button
        Me.ButtonNum5 = New System.Windows.Forms.Button
        Me.ButtonNum7 = New System.Windows.Forms.Button
        Me.ButtonNum6 = New System.Windows.Forms.Button
        Me.ButtonNum8 = New System.Windows.Forms.Button
        Me.ButtonNum3 = New System.Windows.Forms.Button
        Me.ButtonNum9 = New System.Windows.Forms.Button
        Me.ButtonNum2 = New System.Windows.Forms.Button
        Me.ButtonNum1 = New System.Windows.Forms.Button
        Me.PanelLevel = New System.Windows.Forms.Panel
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.ButtonKasirMenu = New System.Windows.Forms.Button
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.ButtonCloseLevel = New System.Windows.Forms.Button
        Me.PanelOption = New System.Windows.Forms.Panel
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.ButtonTanpaMeja = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.ButtonDineIn = New System.Windows.Forms.Button
        Me.PanelPilih = New System.Windows.Forms.Panel
        Me.Label48 = New System.Windows.Forms.Label
        Me.PanelLantai = New System.Windows.Forms.Panel
        Me.ButtonKembali = New System.Windows.Forms.Button
        Me.ButtonLevelNext = New System.Windows.Forms.Button
        Me.ButtonLevelPrev = New System.Windows.Forms.Button
        Me.TextLevel = New System.Windows.Forms.TextBox
        Me.PanelMeja = New System.Windows.Forms.Panel
        Me.PanelAktif = New System.Windows.Forms.Panel
        Me.TextMulai = New System.Windows.Forms.Label
        Me.TextPIC = New System.Windows.Forms.Label
        Me.TextTamu = New System.Windows.Forms.Label
        Me.ButtonAktif = New System.Windows.Forms.Button
        Me.ButtonPasif = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.ButtonLDel = New System.Windows.Forms.Button
        Me.ButtonLBatal = New System.Windows.Forms.Button
        Me.ButtonL4 = New System.Windows.Forms.Button
        Me.ButtonL0 = New System.Windows.Forms.Button
        Me.ButtonL5 = New System.Windows.Forms.Button
        Me.ButtonL7 = New System.Windows.Forms.Button
        Me.ButtonL6 = New System.Windows.Forms.Button
        Me.ButtonL8 = New System.Windows.Forms.Button
        Me.ButtonL3 = New System.Windows.Forms.Button
        Me.ButtonL9 = New System.Windows.Forms.Button
        Me.ButtonL2 = New System.Windows.Forms.Button
        Me.ButtonL1 = New System.Windows.Forms.Button
        Me.TextPassword = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.PanelKasirMenu = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.ButtonZ = New System.Windows.Forms.Button
        Me.ButtonX = New System.Windows.Forms.Button
        Me.Label60 = New System.Windows.Forms.Label
        Me.PanelZ = New System.Windows.Forms.Panel
        Me.TextPos = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.ButtonPrintZ = New System.Windows.Forms.Button
        Me.DataGridZ = New VelteVan.MyDataGrid
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.ButtonCloseKasirMenu = New System.Windows.Forms.Button
        Me.PanelOpening = New System.Windows.Forms.Panel
        Me.TextNamaOpening = New System.Windows.Forms.TextBox
        Me.TextJumlahOpening = New System.Windows.Forms.TextBox
        Me.ButtonY = New System.Windows.Forms.Button
        Me.ButtonOpening = New System.Windows.Forms.Button
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.PanelInfoBaru = New System.Windows.Forms.Panel
        Me.LabelDineIn = New System.Windows.Forms.Label
        Me.ButtonDeleteTable = New System.Windows.Forms.Button
        Me.PanelTable = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.ComboMejaBaru = New System.Windows.Forms.ComboBox
        Me.TextJumlahBaru = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.LabelInfoBaru = New System.Windows.Forms.Label
        Me.ButtonCancelBaru = New System.Windows.Forms.Button
        Me.TextNamaBaru = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.ButtonOKBaru = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TextAddress = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextPhone = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextPICBaru = New System.Windows.Forms.TextBox
        Me.LabelID = New System.Windows.Forms.Label
        Me.PanelKey = New System.Windows.Forms.Panel
        Me.ButtonKeyEnter = New System.Windows.Forms.Button
        Me.ButtonKeyESC = New System.Windows.Forms.Button
        Me.ButtonKeyDel = New System.Windows.Forms.Button
        Me.ButtonKeySpace = New System.Windows.Forms.Button
        Me.ButtonKeyTab = New System.Windows.Forms.Button
        Me.ButtonKeyM = New System.Windows.Forms.Button
        Me.ButtonKeyN = New System.Windows.Forms.Button
        Me.ButtonKeyB = New System.Windows.Forms.Button
        Me.ButtonKeyV = New System.Windows.Forms.Button
        Me.ButtonKeyC = New System.Windows.Forms.Button
        Me.ButtonKeyX = New System.Windows.Forms.Button
        Me.ButtonKeyZ = New System.Windows.Forms.Button
        Me.ButtonKeyL = New System.Windows.Forms.Button
        Me.ButtonKeyK = New System.Windows.Forms.Button
        Me.ButtonKeyJ = New System.Windows.Forms.Button
        Me.ButtonKeyH = New System.Windows.Forms.Button
        Me.ButtonKeyG = New System.Windows.Forms.Button
        Me.ButtonKeyF = New System.Windows.Forms.Button
        Me.ButtonKeyD = New System.Windows.Forms.Button
        Me.ButtonKeyS = New System.Windows.Forms.Button
        Me.ButtonKeyA = New System.Windows.Forms.Button
        Me.ButtonKeyP = New System.Windows.Forms.Button
        Me.ButtonKeyO = New System.Windows.Forms.Button
        Me.ButtonKeyI = New System.Windows.Forms.Button
        Me.ButtonKeyU = New System.Windows.Forms.Button
        Me.ButtonKeyY = New System.Windows.Forms.Button
        Me.ButtonKeyT = New System.Windows.Forms.Button
        Me.ButtonKeyR = New System.Windows.Forms.Button
        Me.ButtonKeyE = New System.Windows.Forms.Button
        Me.ButtonKeyW = New System.Windows.Forms.Button
        Me.ButtonKeyQ = New System.Windows.Forms.Button
        Me.ButtonKey0 = New System.Windows.Forms.Button
        Me.ButtonKey9 = New System.Windows.Forms.Button
        Me.ButtonKey8 = New System.Windows.Forms.Button
        Me.ButtonKey7 = New System.Windows.Forms.Button
        Me.ButtonKey6 = New System.Windows.Forms.Button
        Me.ButtonKey5 = New System.Windows.Forms.Button
        Me.ButtonKey4 = New System.Windows.Forms.Button
        Me.ButtonKey3 = New System.Windows.Forms.Button
        Me.ButtonKey2 = New System.Windows.Forms.Button
        Me.ButtonKey1 = New System.Windows.Forms.Button
        Me.PanelNotes = New System.Windows.Forms.Panel
        Me.TextNotes = New System.Windows.Forms.TextBox
        Me.PanelKasir = New System.Windows.Forms.Panel
        Me.PanelDenomination = New System.Windows.Forms.Panel
        Me.ButtonOther = New System.Windows.Forms.Button
        Me.ButtonCash10 = New System.Windows.Forms.Button
        Me.ButtonCash9 = New System.Windows.Forms.Button
        Me.ButtonCash8 = New System.Windows.Forms.Button
        Me.ButtonCash7 = New System.Windows.Forms.Button
        Me.ButtonCash6 = New System.Windows.Forms.Button
        Me.ButtonCash5 = New System.Windows.Forms.Button
        Me.ButtonCash4 = New System.Windows.Forms.Button
        Me.ButtonCash3 = New System.Windows.Forms.Button
        Me.ButtonCash2 = New System.Windows.Forms.Button
        Me.ButtonCash1 = New System.Windows.Forms.Button
        Me.Label52 = New System.Windows.Forms.Label
        Me.PanelPromo = New System.Windows.Forms.Panel
        Me.TextOtorisasi = New System.Windows.Forms.TextBox
        Me.TextPromoPilih = New System.Windows.Forms.TextBox
        Me.TextPromo = New System.Windows.Forms.TextBox
        Me.ButtonPromo5 = New System.Windows.Forms.Button
        Me.ButtonNextPromo = New System.Windows.Forms.Button
        Me.ButtonPromo2 = New System.Windows.Forms.Button
        Me.ButtonPromo4 = New System.Windows.Forms.Button
        Me.ButtonPromo1 = New System.Windows.Forms.Button
        Me.ButtonPromo3 = New System.Windows.Forms.Button
        Me.ButtonPromo6 = New System.Windows.Forms.Button
        Me.Label25 = New System.Windows.Forms.Label
        Me.ComboPromo = New System.Windows.Forms.ComboBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TextPayPilih = New System.Windows.Forms.TextBox
        Me.TextPay = New System.Windows.Forms.TextBox
        Me.DataGridPembayaran = New VelteVan.MyDataGrid
        Me.ComboBayar = New System.Windows.Forms.ComboBox
        Me.ButtonPay6 = New System.Windows.Forms.Button
        Me.ButtonPay5 = New System.Windows.Forms.Button
        Me.ButtonPay4 = New System.Windows.Forms.Button
        Me.ButtonPay3 = New System.Windows.Forms.Button
        Me.ButtonPay2 = New System.Windows.Forms.Button
        Me.ButtonNextPay = New System.Windows.Forms.Button
        Me.ButtonPay1 = New System.Windows.Forms.Button
        Me.TextPosPembayaran = New System.Windows.Forms.TextBox
        Me.TextBayar = New System.Windows.Forms.TextBox
        Me.TextPembayaranID = New System.Windows.Forms.TextBox
        Me.ButtonAddBayar = New System.Windows.Forms.Button
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.ButtonVoidPembayaran = New System.Windows.Forms.Button
        Me.TextNotesBayar = New System.Windows.Forms.TextBox
        Me.TextTotalBayar = New System.Windows.Forms.TextBox
        Me.ButtonEditBayar = New System.Windows.Forms.Button
        Me.TextTaxC = New System.Windows.Forms.TextBox
        Me.TextServiceC = New System.Windows.Forms.TextBox
        Me.PanelSplit = New System.Windows.Forms.Panel
        Me.Label43 = New System.Windows.Forms.Label
        Me.LabelUnGrup = New System.Windows.Forms.Label
        Me.LabelAll = New System.Windows.Forms.Label
        Me.LabelInfoBill7 = New System.Windows.Forms.Label
        Me.LabelInfoBill6 = New System.Windows.Forms.Label
        Me.LabelInfoBill5 = New System.Windows.Forms.Label
        Me.LabelInfoBill4 = New System.Windows.Forms.Label
        Me.LabelInfoBill3 = New System.Windows.Forms.Label
        Me.ButtonBill7 = New System.Windows.Forms.Button
        Me.ButtonBill6 = New System.Windows.Forms.Button
        Me.ButtonBill5 = New System.Windows.Forms.Button
        Me.ButtonBill4 = New System.Windows.Forms.Button
        Me.LabelInfoBill2 = New System.Windows.Forms.Label
        Me.ButtonUnGrup = New System.Windows.Forms.Button
        Me.LabelInfoBill1 = New System.Windows.Forms.Label
        Me.ButtonBill3 = New System.Windows.Forms.Button
        Me.ButtonBill2 = New System.Windows.Forms.Button
        Me.ButtonBill1 = New System.Windows.Forms.Button
        Me.ButtonAll = New System.Windows.Forms.Button
        Me.TextListID = New System.Windows.Forms.TextBox
        Me.LabelMejaC = New System.Windows.Forms.Label
        Me.ButtonJoinBill = New System.Windows.Forms.Button
        Me.DataGridList = New VelteVan.MyDataGrid
        Me.Label27 = New System.Windows.Forms.Label
        Me.TextKembaliC = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.TextBayarC = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextGrandTotalC = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextIDC = New System.Windows.Forms.TextBox
        Me.LabelStartC = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.TextTotalC = New System.Windows.Forms.TextBox
        Me.DataGridOrder = New VelteVan.MyDataGrid
        Me.LabelNamaC = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ButtonBack = New System.Windows.Forms.Button
        Me.ButtonBayarC = New System.Windows.Forms.Button
        Me.ButtonCloseC = New System.Windows.Forms.Button
        Me.ButtonPrintC = New System.Windows.Forms.Button
        Me.LabelIDHariKasir = New System.Windows.Forms.Label
        Me.LabelVer = New System.Windows.Forms.Label
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.PanelMenu.SuspendLayout()
        Me.PanelPaket.SuspendLayout()
        Me.PanelFood.SuspendLayout()
        CType(Me.DataGridTransaksi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.PanelKategori.SuspendLayout()
        Me.PanelLocation.SuspendLayout()
        Me.PanelDigit.SuspendLayout()
        Me.PanelPrint.SuspendLayout()
        Me.PanelNumpad.SuspendLayout()
        Me.PanelLevel.SuspendLayout()
        Me.PanelOption.SuspendLayout()
        Me.PanelPilih.SuspendLayout()
        Me.PanelLantai.SuspendLayout()
        Me.PanelMeja.SuspendLayout()
        Me.PanelAktif.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.PanelKasirMenu.SuspendLayout()
        Me.PanelZ.SuspendLayout()
        CType(Me.DataGridZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelOpening.SuspendLayout()
        Me.PanelInfoBaru.SuspendLayout()
        Me.PanelTable.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelKey.SuspendLayout()
        Me.PanelNotes.SuspendLayout()
        Me.PanelKasir.SuspendLayout()
        Me.PanelDenomination.SuspendLayout()
        Me.PanelPromo.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.DataGridPembayaran, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSplit.SuspendLayout()
        CType(Me.DataGridList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        'Timer1
        Me.Timer1.Interval = 1000
        'Label8
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkGray
        Me.Label8.Location = New System.Drawing.Point(8, 896)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(992, 8)
        Me.Label8.TabIndex = 462
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label39
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(8, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(136, 24)
        Me.Label39.TabIndex = 465
        Me.Label39.Text = "settle"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label47
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(56, 8)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(224, 40)
        Me.Label47.TabIndex = 464
        Me.Label47.Text = "UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label5
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1040, 56)
        Me.Label5.TabIndex = 463
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'PanelMenu
        Me.PanelMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.PanelMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMenu.Controls.Add(Me.TextCari)
        Me.PanelMenu.Controls.Add(Me.Label62)
        Me.PanelMenu.Controls.Add(Me.PanelPaket)
        Me.PanelMenu.Controls.Add(Me.ButtonRefresh)
        Me.PanelMenu.Controls.Add(Me.PanelFood)
        Me.PanelMenu.Controls.Add(Me.Label53)
        Me.PanelMenu.Controls.Add(Me.ButtonFOC)
        Me.PanelMenu.Controls.Add(Me.DataGridTransaksi)
        Me.PanelMenu.Controls.Add(Me.LabelNama)
        Me.PanelMenu.Controls.Add(Me.LabelEditMode)
        Me.PanelMenu.Controls.Add(Me.TextID)
        Me.PanelMenu.Controls.Add(Me.TextStart)
        Me.PanelMenu.Controls.Add(Me.LabelJumlah)
        Me.PanelMenu.Controls.Add(Me.TextJumlahPilih)
        Me.PanelMenu.Controls.Add(Me.TextFoodPilih)
        Me.PanelMenu.Controls.Add(Me.TextKategoriPilih)
        Me.PanelMenu.Controls.Add(Me.TextLocationPilih)
        Me.PanelMenu.Controls.Add(Me.LabelDuration)
        Me.PanelMenu.Controls.Add(Me.ButtonBatal)
        Me.PanelMenu.Controls.Add(Me.LabelStart)
        Me.PanelMenu.Controls.Add(Me.ButtonMasuk)
        Me.PanelMenu.Controls.Add(Me.Label12)
        Me.PanelMenu.Controls.Add(Me.Label11)
        Me.PanelMenu.Controls.Add(Me.ButtonVoid)
        Me.PanelMenu.Controls.Add(Me.Label6)
        Me.PanelMenu.Controls.Add(Me.TextTotalRupiah)
        Me.PanelMenu.Controls.Add(Me.TextTotalItem)
        Me.PanelMenu.Controls.Add(Me.Label4)
        Me.PanelMenu.Controls.Add(Me.Panel7)
        Me.PanelMenu.Controls.Add(Me.PanelKategori)
        Me.PanelMenu.Controls.Add(Me.PanelLocation)
        Me.PanelMenu.Controls.Add(Me.LabelHarga)
        Me.PanelMenu.Controls.Add(Me.LabelPilihan)
        Me.PanelMenu.Controls.Add(Me.ButtonCancel)
        Me.PanelMenu.Controls.Add(Me.ButtonUbah)
        Me.PanelMenu.Controls.Add(Me.PanelDigit)
        Me.PanelMenu.Controls.Add(Me.LabelIDHariMeja)
        Me.PanelMenu.Controls.Add(Me.LabelMeja)
        Me.PanelMenu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelMenu.Location = New System.Drawing.Point(8, 64)
        Me.PanelMenu.Name = "PanelMenu"
        Me.PanelMenu.Size = New System.Drawing.Size(1016, 672)
        Me.PanelMenu.TabIndex = 466
        Me.PanelMenu.Visible = False
        'TextCari
        Me.TextCari.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextCari.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextCari.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.TextCari.ForeColor = System.Drawing.Color.White
        Me.TextCari.Location = New System.Drawing.Point(480, 128)
        Me.TextCari.Name = "TextCari"
        Me.TextCari.ReadOnly = True
        Me.TextCari.Size = New System.Drawing.Size(264, 29)
        Me.TextCari.TabIndex = 516
        'Label62
        Me.Label62.BackColor = System.Drawing.Color.Black
        Me.Label62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label62.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.White
        Me.Label62.Location = New System.Drawing.Point(432, 128)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(72, 29)
        Me.Label62.TabIndex = 517
        Me.Label62.Text = "Filter"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'PanelPaket
        Me.PanelPaket.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.PanelPaket.Controls.Add(Me.TextP)
        Me.PanelPaket.Controls.Add(Me.ButtonNextPaket)
        Me.PanelPaket.Controls.Add(Me.ButtonAmountPaket)
        Me.PanelPaket.Controls.Add(Me.TextPIDP3)
        Me.PanelPaket.Controls.Add(Me.TextPIDP2)
        Me.PanelPaket.Controls.Add(Me.TextPIDP1)
        Me.PanelPaket.Controls.Add(Me.TextPIDUtama)
        Me.PanelPaket.Controls.Add(Me.TextP3)
        Me.PanelPaket.Controls.Add(Me.TextP2)
        Me.PanelPaket.Controls.Add(Me.TextP1)
        Me.PanelPaket.Controls.Add(Me.TextUtama)
        Me.PanelPaket.Controls.Add(Me.TextUtamaPilih)
        Me.PanelPaket.Controls.Add(Me.ButtonUtamaNext)
        Me.PanelPaket.Controls.Add(Me.ButtonNext3)
        Me.PanelPaket.Controls.Add(Me.ButtonNext2)
        Me.PanelPaket.Controls.Add(Me.ButtonNext1)
        Me.PanelPaket.Controls.Add(Me.LabelGaris2)
        Me.PanelPaket.Controls.Add(Me.LabelGaris1)
        Me.PanelPaket.Controls.Add(Me.LabelP3Pilih)
        Me.PanelPaket.Controls.Add(Me.LabelP2Pilih)
        Me.PanelPaket.Controls.Add(Me.LabelP1Pilih)
        Me.PanelPaket.Controls.Add(Me.ButtonP3_6)
        Me.PanelPaket.Controls.Add(Me.ButtonP3_5)
        Me.PanelPaket.Controls.Add(Me.ButtonP3_4)
        Me.PanelPaket.Controls.Add(Me.ButtonP3_3)
        Me.PanelPaket.Controls.Add(Me.ButtonP3_2)
        Me.PanelPaket.Controls.Add(Me.ButtonP3_1)
        Me.PanelPaket.Controls.Add(Me.ButtonP2_6)
        Me.PanelPaket.Controls.Add(Me.ButtonP2_5)
        Me.PanelPaket.Controls.Add(Me.ButtonP2_4)
        Me.PanelPaket.Controls.Add(Me.ButtonP2_3)
        Me.PanelPaket.Controls.Add(Me.ButtonP2_2)
        Me.PanelPaket.Controls.Add(Me.ButtonP2_1)
        Me.PanelPaket.Controls.Add(Me.ButtonP1_6)
        Me.PanelPaket.Controls.Add(Me.ButtonP1_5)
        Me.PanelPaket.Controls.Add(Me.ButtonP1_4)
        Me.PanelPaket.Controls.Add(Me.ButtonP1_3)
        Me.PanelPaket.Controls.Add(Me.ButtonP1_2)
        Me.PanelPaket.Controls.Add(Me.ButtonP1_1)
        Me.PanelPaket.Controls.Add(Me.ButtonUtama2)
        Me.PanelPaket.Controls.Add(Me.ButtonUtama1)
        Me.PanelPaket.Controls.Add(Me.LabelP1)
        Me.PanelPaket.Controls.Add(Me.LabelGaris3)
        Me.PanelPaket.Controls.Add(Me.LabelP3)
        Me.PanelPaket.Controls.Add(Me.LabelP2)
        Me.PanelPaket.Location = New System.Drawing.Point(0, 368)
        Me.PanelPaket.Name = "PanelPaket"
        Me.PanelPaket.Size = New System.Drawing.Size(424, 296)
        Me.PanelPaket.TabIndex = 511
        Me.PanelPaket.Visible = False
        'TextP
        Me.TextP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextP.Location = New System.Drawing.Point(0, 264)
        Me.TextP.Name = "TextP"
        Me.TextP.Size = New System.Drawing.Size(8, 22)
        Me.TextP.TabIndex = 515
        Me.TextP.Text = "0"
        Me.TextP.Visible = False
        'ButtonNextPaket
        Me.ButtonNextPaket.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonNextPaket.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNextPaket.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonNextPaket.ForeColor = System.Drawing.Color.Black
        Me.ButtonNextPaket.Location = New System.Drawing.Point(8, 264)
        Me.ButtonNextPaket.Name = "ButtonNextPaket"
        Me.ButtonNextPaket.Size = New System.Drawing.Size(88, 24)
        Me.ButtonNextPaket.TabIndex = 514
        Me.ButtonNextPaket.Text = "Next"
        Me.ButtonNextPaket.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonNextPaket.UseVisualStyleBackColor = False
        Me.ButtonNextPaket.Visible = False
        'ButtonAmountPaket
        Me.ButtonAmountPaket.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonAmountPaket.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAmountPaket.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAmountPaket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonAmountPaket.Location = New System.Drawing.Point(8, 8)
        Me.ButtonAmountPaket.Name = "ButtonAmountPaket"
        Me.ButtonAmountPaket.Size = New System.Drawing.Size(48, 40)
        Me.ButtonAmountPaket.TabIndex = 513
        Me.ButtonAmountPaket.TabStop = False
        Me.ButtonAmountPaket.Text = "##"
        Me.ButtonAmountPaket.UseVisualStyleBackColor = False
        'TextPIDP3
        Me.TextPIDP3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPIDP3.Location = New System.Drawing.Point(88, 264)
        Me.TextPIDP3.Name = "TextPIDP3"
        Me.TextPIDP3.Size = New System.Drawing.Size(13, 22)
        Me.TextPIDP3.TabIndex = 512
        Me.TextPIDP3.Visible = False
        'TextPIDP2
        Me.TextPIDP2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPIDP2.Location = New System.Drawing.Point(88, 184)
        Me.TextPIDP2.Name = "TextPIDP2"
        Me.TextPIDP2.Size = New System.Drawing.Size(13, 22)
        Me.TextPIDP2.TabIndex = 511
        Me.TextPIDP2.Visible = False
        'TextPIDP1
        Me.TextPIDP1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPIDP1.Location = New System.Drawing.Point(88, 104)
        Me.TextPIDP1.Name = "TextPIDP1"
        Me.TextPIDP1.Size = New System.Drawing.Size(13, 22)
        Me.TextPIDP1.TabIndex = 510
        Me.TextPIDP1.Visible = False
        'TextPIDUtama
        Me.TextPIDUtama.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPIDUtama.Location = New System.Drawing.Point(40, 8)
        Me.TextPIDUtama.Name = "TextPIDUtama"
        Me.TextPIDUtama.Size = New System.Drawing.Size(13, 22)
        Me.TextPIDUtama.TabIndex = 509
        Me.TextPIDUtama.Visible = False
        'TextP3
        Me.TextP3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextP3.Location = New System.Drawing.Point(88, 232)
        Me.TextP3.Name = "TextP3"
        Me.TextP3.Size = New System.Drawing.Size(13, 22)
        Me.TextP3.TabIndex = 508
        Me.TextP3.Visible = False
        'TextP2
        Me.TextP2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextP2.Location = New System.Drawing.Point(88, 152)
        Me.TextP2.Name = "TextP2"
        Me.TextP2.Size = New System.Drawing.Size(13, 22)
        Me.TextP2.TabIndex = 507
        Me.TextP2.Visible = False
        'TextP1
        Me.TextP1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextP1.Location = New System.Drawing.Point(88, 72)
        Me.TextP1.Name = "TextP1"
        Me.TextP1.Size = New System.Drawing.Size(13, 22)
        Me.TextP1.TabIndex = 506
        Me.TextP1.Visible = False
        'TextUtama
        Me.TextUtama.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextUtama.Location = New System.Drawing.Point(24, 8)
        Me.TextUtama.Name = "TextUtama"
        Me.TextUtama.Size = New System.Drawing.Size(13, 22)
        Me.TextUtama.TabIndex = 505
        Me.TextUtama.Visible = False
        'TextUtamaPilih
        Me.TextUtamaPilih.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextUtamaPilih.Location = New System.Drawing.Point(8, 8)
        Me.TextUtamaPilih.Name = "TextUtamaPilih"
        Me.TextUtamaPilih.Size = New System.Drawing.Size(13, 22)
        Me.TextUtamaPilih.TabIndex = 504
        Me.TextUtamaPilih.Visible = False
        'ButtonUtamaNext
        Me.ButtonUtamaNext.BackColor = System.Drawing.Color.Black
        Me.ButtonUtamaNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonUtamaNext.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonUtamaNext.ForeColor = System.Drawing.Color.Silver
        Me.ButtonUtamaNext.Location = New System.Drawing.Point(72, 8)
        Me.ButtonUtamaNext.Name = "ButtonUtamaNext"
        Me.ButtonUtamaNext.Size = New System.Drawing.Size(28, 40)
        Me.ButtonUtamaNext.TabIndex = 497
        Me.ButtonUtamaNext.Text = "<"
        Me.ButtonUtamaNext.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ButtonUtamaNext.UseVisualStyleBackColor = False
        Me.ButtonUtamaNext.Visible = False
        'ButtonNext3
        Me.ButtonNext3.BackColor = System.Drawing.Color.Black
        Me.ButtonNext3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNext3.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonNext3.ForeColor = System.Drawing.Color.Silver
        Me.ButtonNext3.Location = New System.Drawing.Point(392, 232)
        Me.ButtonNext3.Name = "ButtonNext3"
        Me.ButtonNext3.Size = New System.Drawing.Size(28, 56)
        Me.ButtonNext3.TabIndex = 496
        Me.ButtonNext3.Text = ">"
        Me.ButtonNext3.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonNext3.UseVisualStyleBackColor = False
        Me.ButtonNext3.Visible = False
        'ButtonNext2
        Me.ButtonNext2.BackColor = System.Drawing.Color.Black
        Me.ButtonNext2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNext2.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonNext2.ForeColor = System.Drawing.Color.Silver
        Me.ButtonNext2.Location = New System.Drawing.Point(392, 152)
        Me.ButtonNext2.Name = "ButtonNext2"
        Me.ButtonNext2.Size = New System.Drawing.Size(28, 56)
        Me.ButtonNext2.TabIndex = 495
        Me.ButtonNext2.Text = ">"
        Me.ButtonNext2.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonNext2.UseVisualStyleBackColor = False
        Me.ButtonNext2.Visible = False
        'ButtonNext1
        Me.ButtonNext1.BackColor = System.Drawing.Color.Black
        Me.ButtonNext1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNext1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonNext1.ForeColor = System.Drawing.Color.Silver
        Me.ButtonNext1.Location = New System.Drawing.Point(392, 72)
        Me.ButtonNext1.Name = "ButtonNext1"
        Me.ButtonNext1.Size = New System.Drawing.Size(28, 56)
        Me.ButtonNext1.TabIndex = 494
        Me.ButtonNext1.Text = ">"
        Me.ButtonNext1.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonNext1.UseVisualStyleBackColor = False
        Me.ButtonNext1.Visible = False
        'LabelGaris2
        Me.LabelGaris2.BackColor = System.Drawing.Color.White
        Me.LabelGaris2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGaris2.ForeColor = System.Drawing.Color.White
        Me.LabelGaris2.Location = New System.Drawing.Point(8, 144)
        Me.LabelGaris2.Name = "LabelGaris2"
        Me.LabelGaris2.Size = New System.Drawing.Size(344, 1)
        Me.LabelGaris2.TabIndex = 490
        Me.LabelGaris2.Visible = False
        'LabelGaris1
        Me.LabelGaris1.BackColor = System.Drawing.Color.White
        Me.LabelGaris1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGaris1.ForeColor = System.Drawing.Color.White
        Me.LabelGaris1.Location = New System.Drawing.Point(8, 64)
        Me.LabelGaris1.Name = "LabelGaris1"
        Me.LabelGaris1.Size = New System.Drawing.Size(344, 1)
        Me.LabelGaris1.TabIndex = 488
        Me.LabelGaris1.Visible = False
        'LabelP3Pilih
        Me.LabelP3Pilih.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelP3Pilih.ForeColor = System.Drawing.Color.LightGray
        Me.LabelP3Pilih.Location = New System.Drawing.Point(8, 232)
        Me.LabelP3Pilih.Name = "LabelP3Pilih"
        Me.LabelP3Pilih.Size = New System.Drawing.Size(88, 56)
        Me.LabelP3Pilih.TabIndex = 487
        Me.LabelP3Pilih.Text = "No Topping"
        'LabelP2Pilih
        Me.LabelP2Pilih.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelP2Pilih.ForeColor = System.Drawing.Color.LightGray
        Me.LabelP2Pilih.Location = New System.Drawing.Point(8, 152)
        Me.LabelP2Pilih.Name = "LabelP2Pilih"
        Me.LabelP2Pilih.Size = New System.Drawing.Size(88, 56)
        Me.LabelP2Pilih.TabIndex = 486
        Me.LabelP2Pilih.Text = "No Topping"
        'LabelP1Pilih
        Me.LabelP1Pilih.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelP1Pilih.ForeColor = System.Drawing.Color.LightGray
        Me.LabelP1Pilih.Location = New System.Drawing.Point(8, 72)
        Me.LabelP1Pilih.Name = "LabelP1Pilih"
        Me.LabelP1Pilih.Size = New System.Drawing.Size(88, 56)
        Me.LabelP1Pilih.TabIndex = 485
        Me.LabelP1Pilih.Text = "No Topping"
        'ButtonP3_6
        Me.ButtonP3_6.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP3_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP3_6.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP3_6.ForeColor = System.Drawing.Color.White
        Me.ButtonP3_6.Location = New System.Drawing.Point(296, 264)
        Me.ButtonP3_6.Name = "ButtonP3_6"
        Me.ButtonP3_6.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP3_6.TabIndex = 39
        Me.ButtonP3_6.Text = "Button15"
        Me.ButtonP3_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP3_6.UseVisualStyleBackColor = False
        Me.ButtonP3_6.Visible = False
        'ButtonP3_5
        Me.ButtonP3_5.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP3_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP3_5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP3_5.ForeColor = System.Drawing.Color.White
        Me.ButtonP3_5.Location = New System.Drawing.Point(200, 264)
        Me.ButtonP3_5.Name = "ButtonP3_5"
        Me.ButtonP3_5.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP3_5.TabIndex = 38
        Me.ButtonP3_5.Text = "Button6"
        Me.ButtonP3_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP3_5.UseVisualStyleBackColor = False
        Me.ButtonP3_5.Visible = False
        'ButtonP3_4
        Me.ButtonP3_4.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP3_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP3_4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP3_4.ForeColor = System.Drawing.Color.White
        Me.ButtonP3_4.Location = New System.Drawing.Point(104, 264)
        Me.ButtonP3_4.Name = "ButtonP3_4"
        Me.ButtonP3_4.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP3_4.TabIndex = 37
        Me.ButtonP3_4.Text = "Button6"
        Me.ButtonP3_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP3_4.UseVisualStyleBackColor = False
        Me.ButtonP3_4.Visible = False
        'ButtonP3_3
        Me.ButtonP3_3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP3_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP3_3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP3_3.ForeColor = System.Drawing.Color.White
        Me.ButtonP3_3.Location = New System.Drawing.Point(296, 232)
        Me.ButtonP3_3.Name = "ButtonP3_3"
        Me.ButtonP3_3.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP3_3.TabIndex = 36
        Me.ButtonP3_3.Text = "Button6"
        Me.ButtonP3_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP3_3.UseVisualStyleBackColor = False
        Me.ButtonP3_3.Visible = False
        'ButtonP3_2
        Me.ButtonP3_2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP3_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP3_2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP3_2.ForeColor = System.Drawing.Color.White
        Me.ButtonP3_2.Location = New System.Drawing.Point(200, 232)
        Me.ButtonP3_2.Name = "ButtonP3_2"
        Me.ButtonP3_2.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP3_2.TabIndex = 35
        Me.ButtonP3_2.Text = "Button6"
        Me.ButtonP3_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP3_2.UseVisualStyleBackColor = False
        Me.ButtonP3_2.Visible = False
        'ButtonP3_1
        Me.ButtonP3_1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP3_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP3_1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP3_1.ForeColor = System.Drawing.Color.White
        Me.ButtonP3_1.Location = New System.Drawing.Point(104, 232)
        Me.ButtonP3_1.Name = "ButtonP3_1"
        Me.ButtonP3_1.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP3_1.TabIndex = 34
        Me.ButtonP3_1.Text = "Button6"
        Me.ButtonP3_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP3_1.UseVisualStyleBackColor = False
        Me.ButtonP3_1.Visible = False
        'ButtonP2_6
        Me.ButtonP2_6.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP2_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP2_6.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP2_6.ForeColor = System.Drawing.Color.White
        Me.ButtonP2_6.Location = New System.Drawing.Point(296, 184)
        Me.ButtonP2_6.Name = "ButtonP2_6"
        Me.ButtonP2_6.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP2_6.TabIndex = 33
        Me.ButtonP2_6.Text = "Button9"
        Me.ButtonP2_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP2_6.UseVisualStyleBackColor = False
        Me.ButtonP2_6.Visible = False
        'ButtonP2_5
        Me.ButtonP2_5.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP2_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP2_5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP2_5.ForeColor = System.Drawing.Color.White
        Me.ButtonP2_5.Location = New System.Drawing.Point(200, 184)
        Me.ButtonP2_5.Name = "ButtonP2_5"
        Me.ButtonP2_5.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP2_5.TabIndex = 32
        Me.ButtonP2_5.Text = "Button6"
        Me.ButtonP2_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP2_5.UseVisualStyleBackColor = False
        Me.ButtonP2_5.Visible = False
        'ButtonP2_4
        Me.ButtonP2_4.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP2_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP2_4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP2_4.ForeColor = System.Drawing.Color.White
        Me.ButtonP2_4.Location = New System.Drawing.Point(104, 184)
        Me.ButtonP2_4.Name = "ButtonP2_4"
        Me.ButtonP2_4.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP2_4.TabIndex = 31
        Me.ButtonP2_4.Text = "Button6"
        Me.ButtonP2_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP2_4.UseVisualStyleBackColor = False
        Me.ButtonP2_4.Visible = False
        'ButtonP2_3
        Me.ButtonP2_3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP2_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP2_3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP2_3.ForeColor = System.Drawing.Color.White
        Me.ButtonP2_3.Location = New System.Drawing.Point(296, 152)
        Me.ButtonP2_3.Name = "ButtonP2_3"
        Me.ButtonP2_3.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP2_3.TabIndex = 30
        Me.ButtonP2_3.Text = "Button6"
        Me.ButtonP2_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP2_3.UseVisualStyleBackColor = False
        Me.ButtonP2_3.Visible = False
        'ButtonP2_2
        Me.ButtonP2_2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP2_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP2_2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP2_2.ForeColor = System.Drawing.Color.White
        Me.ButtonP2_2.Location = New System.Drawing.Point(200, 152)
        Me.ButtonP2_2.Name = "ButtonP2_2"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
        Me.InitializeComponentPart7()
    End Sub

End Class
