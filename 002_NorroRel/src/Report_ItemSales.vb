' Typed report class for the item sales, whose .rpt layout is not in the tree. The Crystal stand-in
' (stubs/CrystalDecisions) renders it as plain text: its parameter fields and text objects come
' into being when the caller names them (FormPrint.StockCountSales.vb: parameters ID, TIPE; text object Text1).
Public Class Report_ItemSales
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
