' Typed report class for the damaged-stock result, whose .rpt layout is not in the tree. The Crystal stand-in
' (stubs/CrystalDecisions) renders it as plain text: its parameter fields and text objects come
' into being when the caller names them (FormPrint.vb: parameter user; text object TextParam).
Public Class ReportHasilStokRusak
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
