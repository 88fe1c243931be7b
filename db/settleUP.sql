CREATE TABLE MASTER (
    Service FLOAT NOT NULL DEFAULT 0,
    PPN1 FLOAT NOT NULL DEFAULT 0,
    PPN2 FLOAT NOT NULL DEFAULT 0,
    PPN3 FLOAT NOT NULL DEFAULT 0,
    PrintIDKasir INT NOT NULL DEFAULT 0,
    NoKasir INT NOT NULL DEFAULT 0,
    PrintCaptainOrder INT NOT NULL DEFAULT 0
);

CREATE TABLE BRANCH (
    Name VARCHAR(255),
    Address VARCHAR(255),
    City VARCHAR(255),
    Phone VARCHAR(255),
    Email VARCHAR(255),
    Info1 VARCHAR(255),
    Info2 VARCHAR(255),
    Info3 VARCHAR(1000)
);

CREATE TABLE [User] (
    Nama VARCHAR(255),
    Password VARCHAR(255),
    NoID VARCHAR(255),
    Level VARCHAR(255),
    Karyawan_ID VARCHAR(50)
);

CREATE TABLE UserLevel (
    Level VARCHAR(255) NOT NULL PRIMARY KEY,
    Transaksi INT NOT NULL DEFAULT 0,
    Refund INT NOT NULL DEFAULT 0,
    Void INT NOT NULL DEFAULT 0,
    Kasir INT NOT NULL DEFAULT 0,
    SPV INT NOT NULL DEFAULT 0,
    BuatPembelian INT NOT NULL DEFAULT 0,
    EditPembelian INT NOT NULL DEFAULT 0,
    Menu INT NOT NULL DEFAULT 0,
    Stok INT NOT NULL DEFAULT 0,
    Komposisi INT NOT NULL DEFAULT 0,
    Data INT NOT NULL DEFAULT 0,
    Report INT NOT NULL DEFAULT 0
);

CREATE TABLE Karyawan (
    Karyawan_ID VARCHAR(50) NOT NULL,
    Nama VARCHAR(255)
);

CREATE TABLE Member (
    Member_ID VARCHAR(50) NOT NULL,
    Nomor VARCHAR(255),
    Nama VARCHAR(255),
    Grup VARCHAR(255),
    Alamat1 VARCHAR(255),
    Alamat2 VARCHAR(255),
    Alamat3 VARCHAR(255),
    Kota VARCHAR(255),
    KodePos VARCHAR(255),
    Telepon VARCHAR(255),
    HP VARCHAR(255),
    Pin VARCHAR(255),
    Fax VARCHAR(255),
    Email VARCHAR(255),
    TanggalLahir DATETIME,
    JumlahPoint FLOAT NOT NULL DEFAULT 0,
    ExpiredDate DATETIME,
    StatusAktif INT NOT NULL DEFAULT 0
);

CREATE TABLE Supplier (
    Supplier_ID VARCHAR(50) NOT NULL,
    Nama VARCHAR(255),
    Alamat1 VARCHAR(255),
    TOC INT NOT NULL DEFAULT 0,
    StatusAktif INT NOT NULL DEFAULT 0
);

CREATE TABLE Bank (
    Bank_ID VARCHAR(50) NOT NULL
);

CREATE TABLE Meja (
    Meja_ID VARCHAR(50) NOT NULL PRIMARY KEY,
    Nomor VARCHAR(255),
    Kursi INT NOT NULL DEFAULT 0,
    X INT NOT NULL DEFAULT 0,
    Y INT NOT NULL DEFAULT 0,
    Width INT NOT NULL DEFAULT 0,
    Height INT NOT NULL DEFAULT 0,
    Level VARCHAR(255)
);

CREATE TABLE Gudang (
    Gudang_ID VARCHAR(50) NOT NULL PRIMARY KEY,
    Gudang VARCHAR(255)
);

CREATE TABLE Grup (
    Grup VARCHAR(255) NOT NULL,
    Warna VARCHAR(255),
    PrinterName_ID INT NOT NULL DEFAULT 0,
    Grup_ID VARCHAR(50)
);

CREATE TABLE PrinterName (
    PrinterName_ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PrinterName VARCHAR(255),
    Location VARCHAR(255),
    Catatan VARCHAR(255),
    StatusAktif INT NOT NULL DEFAULT 0
);

CREATE TABLE MasterBarang (
    MasterBarang_ID VARCHAR(50) NOT NULL PRIMARY KEY,
    Nama VARCHAR(255),
    NamaLain VARCHAR(255),
    Grup VARCHAR(255),
    SubGrup VARCHAR(255),
    Barcode VARCHAR(255),
    Satuan VARCHAR(255),
    MinimumStok FLOAT NOT NULL DEFAULT 0,
    MaksimumStok FLOAT NOT NULL DEFAULT 0,
    ReTransaksiPoint FLOAT NOT NULL DEFAULT 0,
    ToleranceSupplier FLOAT NOT NULL DEFAULT 0,
    HargaBeli FLOAT NOT NULL DEFAULT 0,
    HargaBeliTerakhir FLOAT NOT NULL DEFAULT 0,
    HargaJual FLOAT NOT NULL DEFAULT 0,
    Warna VARCHAR(255),
    StatusPaket INT NOT NULL DEFAULT 0,
    StatusAktif INT NOT NULL DEFAULT 0,
    StatusInventory INT NOT NULL DEFAULT 0,
    StatusOpenItem INT NOT NULL DEFAULT 0,
    StatusResep INT NOT NULL DEFAULT 0,
    StatusJual INT NOT NULL DEFAULT 0,
    StatusOutOfOrder INT NOT NULL DEFAULT 0,
    StatusPosisiStok INT NOT NULL DEFAULT 0
);

CREATE TABLE Barang (
    Barang_ID VARCHAR(50) NOT NULL,
    MasterBarang_ID VARCHAR(50),
    Jumlah FLOAT NOT NULL DEFAULT 0,
    Gudang_ID VARCHAR(50),
    Kode VARCHAR(255),
    Barang VARCHAR(255)
);

CREATE TABLE ConversiBarang (
    ConversiBarang_ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    MasterBarang_ID VARCHAR(50),
    Jumlah1 FLOAT NOT NULL DEFAULT 0,
    Unit1 VARCHAR(255),
    Jumlah2 FLOAT NOT NULL DEFAULT 0,
    Unit2 VARCHAR(255),
    Harga FLOAT NOT NULL DEFAULT 0,
    StatusJual INT NOT NULL DEFAULT 0
);

CREATE TABLE OpenItem (
    MasterBarang_ID VARCHAR(50),
    IndukBarang_ID VARCHAR(50),
    Jumlah FLOAT NOT NULL DEFAULT 0,
    StatusKategoriSama INT NOT NULL DEFAULT 0
);

CREATE TABLE Paket (
    Paket_ID VARCHAR(50) NOT NULL,
    MasterBarang_ID VARCHAR(50)
);

CREATE TABLE PaketDetail (
    PaketDetail_ID INT NOT NULL PRIMARY KEY,
    MasterBarang_ID VARCHAR(50),
    Jumlah FLOAT NOT NULL DEFAULT 0,
    StatusVisible INT NOT NULL DEFAULT 0,
    StatusChange VARCHAR(255),
    StatusMain INT NOT NULL DEFAULT 0,
    Unit VARCHAR(255),
    Paket_ID VARCHAR(50)
);

CREATE TABLE Resep (
    Resep_ID VARCHAR(50) NOT NULL,
    MasterBarang_ID VARCHAR(50)
);

CREATE TABLE ResepDetail (
    ResepDetail_ID INT NOT NULL PRIMARY KEY,
    MasterBarang_ID VARCHAR(50),
    Type VARCHAR(255),
    Jumlah FLOAT NOT NULL DEFAULT 0,
    Unit VARCHAR(255),
    Rasio FLOAT NOT NULL DEFAULT 0,
    Resep_ID VARCHAR(50)
);

CREATE TABLE SaldoBarang (
    SaldoBarang_ID INT NOT NULL PRIMARY KEY,
    Barang_ID VARCHAR(50),
    TahunBulan VARCHAR(4),
    Pembelian FLOAT NOT NULL DEFAULT 0,
    Retur FLOAT NOT NULL DEFAULT 0,
    Penjualan FLOAT NOT NULL DEFAULT 0,
    Refund FLOAT NOT NULL DEFAULT 0
);

CREATE TABLE Transaksi (
    Transaksi_ID VARCHAR(50) NOT NULL,
    IDHari INT NOT NULL DEFAULT 0,
    NoMesin VARCHAR(255),
    TanggalIn DATETIME,
    TanggalOut DATETIME,
    Meja_ID VARCHAR(50),
    Member_ID VARCHAR(50),
    Name VARCHAR(255),
    Address VARCHAR(255),
    Phone VARCHAR(255),
    JumlahOrang INT NOT NULL DEFAULT 0,
    Karyawan_ID VARCHAR(50),
    Kasir_ID VARCHAR(50),
    Service FLOAT NOT NULL DEFAULT 0,
    PPN1 FLOAT NOT NULL DEFAULT 0,
    PPN2 FLOAT NOT NULL DEFAULT 0,
    PPN3 FLOAT NOT NULL DEFAULT 0,
    Discount FLOAT NOT NULL DEFAULT 0,
    Total FLOAT NOT NULL DEFAULT 0,
    JumlahBayar FLOAT NOT NULL DEFAULT 0,
    ProgramDiscount_ID VARCHAR(50),
    StatusDineIn INT NOT NULL DEFAULT 0,
    StatusSelesai INT NOT NULL DEFAULT 0,
    StatusPosting INT NOT NULL DEFAULT 0,
    Keterangan VARCHAR(255)
);

CREATE TABLE TransaksiDetail (
    TransaksiDetail_ID VARCHAR(50) NOT NULL PRIMARY KEY,
    Barang_ID VARCHAR(50),
    Jumlah FLOAT NOT NULL DEFAULT 0,
    Harga FLOAT NOT NULL DEFAULT 0,
    Diskon FLOAT NOT NULL DEFAULT 0,
    Catatan VARCHAR(255),
    NoSplit INT NOT NULL DEFAULT 0,
    Tanggal DATETIME,
    StatusCetak INT NOT NULL DEFAULT 0,
    StatusSelesai INT NOT NULL DEFAULT 0,
    StatusFOC INT NOT NULL DEFAULT 0,
    Transaksi_ID VARCHAR(50)
);

CREATE TABLE TransaksiPaketDetail (
    TransaksiPaketDetail_ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Barang_ID VARCHAR(50),
    Jumlah FLOAT NOT NULL DEFAULT 0,
    Harga FLOAT NOT NULL DEFAULT 0,
    Diskon FLOAT NOT NULL DEFAULT 0,
    Catatan VARCHAR(255),
    StatusVisible INT NOT NULL DEFAULT 0,
    StatusChange VARCHAR(255),
    StatusMain INT NOT NULL DEFAULT 0,
    StatusDisplay INT NOT NULL DEFAULT 0,
    Paket_ID VARCHAR(50),
    TransaksiDetail_ID VARCHAR(50),
    Transaksi_ID VARCHAR(50),
    StatusFOC INT NOT NULL DEFAULT 0
);

CREATE TABLE TransaksiResepDetail (
    TransaksiResepDetail_ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Barang_ID VARCHAR(50),
    Jumlah FLOAT NOT NULL DEFAULT 0,
    Resep_ID VARCHAR(50),
    Transaksi_ID VARCHAR(50)
);

CREATE TABLE Pembayaran (
    Pembayaran_ID VARCHAR(50) NOT NULL,
    Tanggal DATETIME,
    Transaksi_ID VARCHAR(50),
    NoSplit INT NOT NULL DEFAULT 0,
    TipePembayaran VARCHAR(255),
    NomorKartu VARCHAR(255),
    Text7 VARCHAR(255),
    Text8 VARCHAR(255),
    Keterangan VARCHAR(255),
    Catatan VARCHAR(255),
    JumlahBayar FLOAT NOT NULL DEFAULT 0,
    Num12 FLOAT NOT NULL DEFAULT 0,
    Karyawan_ID VARCHAR(50),
    Text14 VARCHAR(255)
);

CREATE TABLE TipePembayaran (
    TipePembayaran_ID VARCHAR(50) NOT NULL PRIMARY KEY,
    TipePembayaran VARCHAR(255),
    Charge FLOAT NOT NULL DEFAULT 0,
    Company VARCHAR(255),
    Catatan VARCHAR(255),
    StatusAktif INT NOT NULL DEFAULT 0
);

CREATE TABLE CashDenomination (
    CashDenomination_ID INT NOT NULL PRIMARY KEY,
    Value FLOAT NOT NULL DEFAULT 0,
    Status INT NOT NULL DEFAULT 0
);

CREATE TABLE ProgramDiscount (
    ProgramDiscount_ID VARCHAR(50) NOT NULL PRIMARY KEY,
    Program VARCHAR(255),
    TanggalMulai DATETIME,
    TanggalSelesai DATETIME,
    StatusSelesai INT NOT NULL DEFAULT 0,
    StatusOtorisasi INT NOT NULL DEFAULT 0
);

CREATE TABLE ProgramDiscountDetail (
    ProgramDiscount_ID VARCHAR(50),
    Tipe VARCHAR(255),
    Deskripsi VARCHAR(255),
    Diskon FLOAT NOT NULL DEFAULT 0
);

CREATE TABLE PO (
    PO_ID VARCHAR(50) NOT NULL,
    Tanggal DATETIME,
    Supplier_ID VARCHAR(50),
    Keterangan VARCHAR(255),
    KeteranganBatal VARCHAR(255),
    StatusBatal INT NOT NULL DEFAULT 0
);

CREATE TABLE PODetail (
    PODetail_ID INT NOT NULL PRIMARY KEY,
    BarangMaster_ID VARCHAR(50),
    Jumlah FLOAT NOT NULL DEFAULT 0,
    Harga FLOAT NOT NULL DEFAULT 0,
    JumlahDatang FLOAT NOT NULL DEFAULT 0,
    JumlahBatal FLOAT NOT NULL DEFAULT 0,
    PO_ID VARCHAR(50)
);

CREATE TABLE Penerimaan (
    Penerimaan_ID VARCHAR(50) NOT NULL,
    Tanggal DATETIME,
    PO_ID VARCHAR(50),
    NoSuratJalan VARCHAR(255),
    Keterangan VARCHAR(255)
);

CREATE TABLE PenerimaanDetail (
    PenerimaanDetail_ID INT NOT NULL PRIMARY KEY,
    Barang_ID VARCHAR(50),
    Jumlah FLOAT NOT NULL DEFAULT 0,
    Unit VARCHAR(255),
    Harga FLOAT NOT NULL DEFAULT 0,
    Penerimaan_ID VARCHAR(50)
);

CREATE TABLE Pengeluaran (
    Pengeluaran_ID VARCHAR(50) NOT NULL,
    Tanggal DATETIME,
    Gudang_ID VARCHAR(50),
    NoSuratJalan VARCHAR(255),
    Keterangan VARCHAR(255)
);

CREATE TABLE PengeluaranDetail (
    PengeluaranDetail_ID INT NOT NULL PRIMARY KEY,
    Barang_ID VARCHAR(50),
    Jumlah FLOAT NOT NULL DEFAULT 0,
    Unit VARCHAR(255),
    Harga FLOAT NOT NULL DEFAULT 0,
    Pengeluaran_ID VARCHAR(50)
);

CREATE TABLE StokOpname (
    StokOpname_ID VARCHAR(50) NOT NULL PRIMARY KEY,
    Tanggal DATETIME,
    Gudang_ID VARCHAR(50)
);

CREATE TABLE StokOpnameDetail (
    StokOpnameDetail_ID INT,
    Barang_ID VARCHAR(50),
    Jumlah FLOAT NOT NULL DEFAULT 0,
    Beda FLOAT NOT NULL DEFAULT 0,
    StokOpname_ID VARCHAR(50)
);

CREATE TABLE StokRusak (
    StokRusak_ID VARCHAR(50) NOT NULL PRIMARY KEY,
    Tanggal DATETIME,
    Gudang_ID VARCHAR(50),
    Keterangan VARCHAR(255)
);

CREATE TABLE StokRusakDetail (
    StokRusakDetail_ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Barang_ID VARCHAR(50),
    Jumlah FLOAT NOT NULL DEFAULT 0,
    StokRusak_ID VARCHAR(50)
);

CREATE TABLE Log (
    Log_ID INT NOT NULL,
    Activity VARCHAR(255),
    Nama VARCHAR(255),
    Tanggal DATETIME,
    Jam DATETIME,
    Modul VARCHAR(255),
    ID VARCHAR(255)
);

CREATE TABLE [Print] (
    Print_ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID VARCHAR(255),
    Modul VARCHAR(255),
    Jumlah INT NOT NULL DEFAULT 0
);

CREATE TABLE SLPOSA (
    StoreCode VARCHAR(255),
    TransDate VARCHAR(255),
    ProdCode VARCHAR(255),
    CatName VARCHAR(255),
    TransQty FLOAT,
    TransBruto FLOAT,
    DiscPrice FLOAT,
    FgSls VARCHAR(255),
    SalesNo VARCHAR(255),
    Covers FLOAT,
    FOCType FLOAT,
    ReceiptNo VARCHAR(255),
    POSID VARCHAR(255),
    TableNo VARCHAR(255),
    TransSeq FLOAT,
    [Group] VARCHAR(255),
    Department VARCHAR(255)
);

CREATE TABLE SLPOSB (
    StoreCode VARCHAR(255),
    TransDate VARCHAR(255),
    PaymentType VARCHAR(255),
    TransBruto FLOAT,
    DiscPrice FLOAT,
    ServCharge FLOAT,
    GovTax FLOAT,
    TransNetto FLOAT,
    SalesNo VARCHAR(255),
    ReceiptNo VARCHAR(255),
    POSID VARCHAR(255),
    TransSeq FLOAT
);

CREATE TABLE SLPOSC (
    GroupCode VARCHAR(255),
    GroupName VARCHAR(255),
    DepartmentCode VARCHAR(255),
    DepartmentName VARCHAR(255)
);

CREATE TABLE Lokasi (
    Lokasi_ID VARCHAR(50) NOT NULL PRIMARY KEY,
    Lokasi VARCHAR(255)
);

CREATE TABLE StokOpnameTemp (
    StokOpnameTemp_ID INT NOT NULL PRIMARY KEY,
    Tanggal DATETIME,
    Lokasi_ID VARCHAR(50)
);

CREATE TABLE StokOpnameTempDetail (
    StokOpnameTempDetail_ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Barang_ID VARCHAR(50),
    Jumlah FLOAT NOT NULL DEFAULT 0,
    Jumlah2 FLOAT NOT NULL DEFAULT 0,
    Jumlah3 FLOAT NOT NULL DEFAULT 0,
    StokOpnameTemp_ID INT
);

CREATE TABLE JadwalStokOpname (
    JadwalStokOpname_ID VARCHAR(50) NOT NULL PRIMARY KEY,
    Tanggal DATETIME,
    NomorJadwal INT NOT NULL DEFAULT 0,
    Selesai INT NOT NULL DEFAULT 0,
    Lokasi_ID VARCHAR(50)
);

CREATE TABLE JadwalStokOpnameDetail (
    JadwalStokOpnameDetail_ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Barang_ID VARCHAR(50),
    JadwalStokOpname_ID VARCHAR(50)
);

CREATE TABLE Mutasi (
    Mutasi_ID VARCHAR(50) NOT NULL PRIMARY KEY,
    DariGudang_ID VARCHAR(50)
);

CREATE TABLE MutasiDetail (
    Mutasi_ID VARCHAR(50),
    Barang_ID VARCHAR(50),
    Jumlah FLOAT NOT NULL DEFAULT 0
);

CREATE TABLE TipePembayaranDetail (
    TipePembayaranDetail_ID INT NOT NULL PRIMARY KEY,
    TipePembayaran_ID VARCHAR(50),
    MasterBarang_ID VARCHAR(50)
);

INSERT INTO MASTER (Service, PPN1, PPN2, PPN3, PrintIDKasir, NoKasir, PrintCaptainOrder) VALUES (0, 10, 0, 0, 0, 1, 0);

INSERT INTO BRANCH (Name, Address, City, Phone, Email, Info1, Info2, Info3) VALUES ('OUTLET', '', '', '', '', '', '', '');

INSERT INTO Karyawan (Karyawan_ID, Nama) VALUES ('B-001', 'ADMIN');

INSERT INTO UserLevel (Level, Transaksi, Refund, Void, Kasir, SPV, BuatPembelian, EditPembelian, Menu, Stok, Komposisi, Data, Report) VALUES ('ADMIN', 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1);

INSERT INTO [User] (Nama, Password, NoID, Level, Karyawan_ID) VALUES ('ADMIN', '1234', '1111', 'ADMIN', 'B-001');

INSERT INTO Gudang (Gudang_ID, Gudang) VALUES ('B', 'OUTLET');

INSERT INTO Lokasi (Lokasi_ID, Lokasi) VALUES ('B', 'OUTLET');

INSERT INTO TipePembayaran (TipePembayaran_ID, TipePembayaran, Charge, Company, Catatan, StatusAktif) VALUES ('B-001', 'CASH', 0, '', '', 1);

INSERT INTO Meja (Meja_ID, Nomor, Kursi, X, Y, Width, Height, Level) VALUES ('B-001', '1', 4, 40, 40, 120, 90, '1');
INSERT INTO Meja (Meja_ID, Nomor, Kursi, X, Y, Width, Height, Level) VALUES ('B-002', '2', 4, 200, 40, 120, 90, '1');
INSERT INTO Meja (Meja_ID, Nomor, Kursi, X, Y, Width, Height, Level) VALUES ('B-003', '3', 2, 40, 170, 120, 90, '1');
INSERT INTO Meja (Meja_ID, Nomor, Kursi, X, Y, Width, Height, Level) VALUES ('B-004', '4', 6, 200, 170, 120, 90, '1');
