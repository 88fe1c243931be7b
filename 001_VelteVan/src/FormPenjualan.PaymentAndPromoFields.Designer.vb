Partial Class FormPenjualan
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextPay As System.Windows.Forms.TextBox
    Friend WithEvents TextPromoPilih As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPay2 As System.Windows.Forms.Button
    Friend WithEvents ButtonNextPay As System.Windows.Forms.Button
    Friend WithEvents ButtonPay1 As System.Windows.Forms.Button
    Friend WithEvents ButtonPay6 As System.Windows.Forms.Button
    Friend WithEvents ButtonPay5 As System.Windows.Forms.Button
    Friend WithEvents ButtonPay4 As System.Windows.Forms.Button
    Friend WithEvents ButtonPay3 As System.Windows.Forms.Button
    Friend WithEvents TextBayar As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPromo5 As System.Windows.Forms.Button
    Friend WithEvents ButtonPromo4 As System.Windows.Forms.Button
    Friend WithEvents ButtonPromo3 As System.Windows.Forms.Button
    Friend WithEvents ButtonPromo6 As System.Windows.Forms.Button
    Friend WithEvents ButtonPromo2 As System.Windows.Forms.Button
    Friend WithEvents ButtonNextPromo As System.Windows.Forms.Button
    Friend WithEvents ButtonPromo1 As System.Windows.Forms.Button
    Friend WithEvents PanelPromo As System.Windows.Forms.Panel
    Friend WithEvents ButtonDeleteTable As System.Windows.Forms.Button
    Friend WithEvents PanelDigit As System.Windows.Forms.Panel
    Friend WithEvents LabelJumlahPilih As System.Windows.Forms.Label
    Friend WithEvents Button3Digit As System.Windows.Forms.Button
    Friend WithEvents Button2Digit As System.Windows.Forms.Button
    Friend WithEvents TextPosPembayaran As System.Windows.Forms.TextBox
    Friend WithEvents TextTipePrint As System.Windows.Forms.TextBox
    Friend WithEvents TextIDPrint As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextPassword As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ButtonLDel As System.Windows.Forms.Button
    Friend WithEvents ButtonLBatal As System.Windows.Forms.Button
    Friend WithEvents ButtonL4 As System.Windows.Forms.Button
    Friend WithEvents ButtonL5 As System.Windows.Forms.Button
    Friend WithEvents ButtonL7 As System.Windows.Forms.Button
    Friend WithEvents ButtonL6 As System.Windows.Forms.Button
    Friend WithEvents ButtonL8 As System.Windows.Forms.Button
    Friend WithEvents ButtonL3 As System.Windows.Forms.Button
    Friend WithEvents ButtonL9 As System.Windows.Forms.Button
    Friend WithEvents ButtonL2 As System.Windows.Forms.Button
    Friend WithEvents ButtonL1 As System.Windows.Forms.Button
    Friend WithEvents ButtonFOC As System.Windows.Forms.Button
    Friend WithEvents ButtonL0 As System.Windows.Forms.Button
    Friend WithEvents PanelSplit As System.Windows.Forms.Panel
    Friend WithEvents ButtonAll As System.Windows.Forms.Button
    Friend WithEvents ButtonBill3 As System.Windows.Forms.Button
    Friend WithEvents ButtonBill2 As System.Windows.Forms.Button
    Friend WithEvents ButtonBill1 As System.Windows.Forms.Button
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents LabelUnGrup As System.Windows.Forms.Label
    Friend WithEvents LabelAll As System.Windows.Forms.Label
    Friend WithEvents LabelInfoBill7 As System.Windows.Forms.Label

End Class
