' Typed report class for the goods receipt, whose .rpt layout is not in the tree. The Crystal stand-in
' (stubs/CrystalDecisions) renders it as plain text: its parameter fields and text objects come
' into being when the caller names them (FormPembelian.EditAndPrint.vb: parameters ID, USER, TANGGAL, NoFaktur, Keterangan).
Public Class ReportPembelianAkt
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
