' Typed report class for the daily turnover, whose .rpt layout is not in the tree. The Crystal stand-in
' (stubs/CrystalDecisions) renders it as plain text: its parameter fields and text objects come
' into being when the caller names them (FormPrint.TurnoverMenuStaff.vb: text object TextTanggal).
Public Class Report_OmsetPerHari
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
