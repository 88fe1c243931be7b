' Typed report class for the stock count result, whose .rpt layout is not in the tree. The Crystal stand-in
' (stubs/CrystalDecisions) renders it as plain text: its parameter fields and text objects come
' into being when the caller names them (FormPrint.vb: text object TextParam).
Public Class ReportHasilStokOpname
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
