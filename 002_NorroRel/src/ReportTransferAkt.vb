' Typed report class for the stock transfer, whose .rpt layout is not in the tree. The Crystal stand-in
' (stubs/CrystalDecisions) renders it as plain text: its parameter fields and text objects come
' into being when the caller names them (FormPengeluaran.vb: parameters ID, USER, TANGGAL, NoFaktur, Keterangan).
Public Class ReportTransferAkt
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
