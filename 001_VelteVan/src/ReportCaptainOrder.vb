' Typed report class for the captain-order summary, whose .rpt layout is not in the tree. The Crystal stand-in
' (stubs/CrystalDecisions) renders it as plain text: its parameter fields and text objects come
' into being when the caller names them (FormPenjualan.KitchenTickets.vb: parameters PIC, Meja, Nama, Info).
Public Class ReportCaptainOrder
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
