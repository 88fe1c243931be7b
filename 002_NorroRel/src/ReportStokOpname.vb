' Typed report class for the stock count sheet, whose .rpt layout is not in the tree. The Crystal stand-in
' (stubs/CrystalDecisions) renders it as plain text: its parameter fields and text objects come
' into being when the caller names them (FormPrint.vb, FormPrint.StockCountSales.vb, FormStokOpname.PrintAndSchedule.vb: parameters ID, tanggal, Lokasi; text object TextID).
Public Class ReportStokOpname
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
