' Typed report class for the purchase order, whose .rpt layout is not in the tree. The Crystal stand-in
' (stubs/CrystalDecisions) renders it as plain text: its parameter fields and text objects come
' into being when the caller names them (FormPO.vb: parameters ID, USER, TANGGAL, KUNCI, Supplier, Alamat, Term).
Public Class ReportPO
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
