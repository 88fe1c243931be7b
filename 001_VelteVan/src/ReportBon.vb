' Typed report class for the receipt (bill), whose .rpt layout is not in the tree. The Crystal stand-in
' (stubs/CrystalDecisions) renders it as plain text: its parameter fields and text objects come
' into being when the caller names them (FormPenjualan.BillPrint.vb: parameters ID, PIC, Meja, Nama, service1, PPN, DineIn, PrintIDKasir, Info, InfoBawah, Bayar, Keterangan, ChangeStr, ChangeJml).
Public Class ReportBon
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
