' Typed report class for the stock card, whose .rpt layout is not in the tree. The Crystal stand-in
' (stubs/CrystalDecisions) renders it as plain text: its parameter fields and text objects come
' into being when the caller names them (FormPrint.StockCard.vb: parameter TipeLaporan; text object TextTanggal).
Public Class Report_KartuStok
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
