' Typed report class for the stock count schedule, whose .rpt layout is not in the tree. The Crystal stand-in
' (stubs/CrystalDecisions) renders it as plain text: its parameter fields and text objects come
' into being when the caller names them (FormPrint.vb: parameters Lokasi, tanggal).
Public Class ReportJadwalStokOpname
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
