' Typed report class for the damaged-stock note, whose .rpt layout is not in the tree. The Crystal stand-in
' (stubs/CrystalDecisions) renders it as plain text: its parameter fields and text objects come
' into being when the caller names them (FormPrint.vb: parameters ID, tanggal, Keterangan, Lokasi).
Public Class ReportStokRusak
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
